''' <summary>
''' Command codes and register addresses for the serial protocol. Addresses are byte offsets into
''' the device register map, and the gap to the next address is that register's width.
''' </summary>
Module mod_Const_COM

    '---------------------------------------------------------
    '   COM Protocol definition constants
    '---------------------------------------------------------
    Public Const RX_ACK As Byte = &H06              'Positive acknowledge
    Public Const RX_NACK As Byte = &H15             'Negative acknowledge
    Public Const RX_CHK_FAIL As Byte = &H51         'Checksum fail, resend
    Public Const HEADER_BYTE As Byte = &HA5

    ''' <summary>
    ''' Each command code is an ASCII letter, so &amp;H4E is "N" and &amp;H41 is "A" when a logged
    ''' frame is read as text.
    ''' </summary>
    Public Const REGISTER_READ_N As Byte = &H4E         'the number N of registers to read
    Public Const REGISTER_WRITE_N As Byte = &H4D        'the number N of registers to write, followed by N bytes to write
    Public Const SET_ADDRESS_POINTER As Byte = &H41     'used to reset the pointer back to the base of the instructions
    Public Const SAVE_REGISTER_TO_FLASH As Byte = &H53  'instructions are saved within EEPROM
    Public Const PAGE_READ_EEPROM As Byte = &H42        'not used yet, must not be delete
    Public Const PAGE_WRITE_EEPROM As Byte = &H50       'not used yet, must not be delete
    Public Const BULK_ERASE_EEPROM As Byte = &H4F       'not used yet, must not be delete

    ''' <summary>
    ''' The two gain commands differ only in the case bit &amp;H20: &amp;H5A is "Z" and &amp;H7A is
    ''' "z".
    ''' </summary>
    Public Const AUTO_CALIBRATE_GAIN As Byte = &H5A
    Public Const AUTO_CALIBRATE_REACTIVE_GAIN As Byte = &H7A
    Public Const AUTO_CALIBRATE_FREQUENCY As Byte = &H76

    '---------------------------------------------------------
    '   Data lenght definition constants
    '---------------------------------------------------------
    Public Const LEN_4_BYTE_DATA As Byte = 4
    Public Const LEN_8_BYTE_DATA As Byte = 8
    Public Const LEN_16_BYTE_DATA As Byte = 16
    Public Const LEN_32_BYTE_DATA As Byte = 32

    '---------------------------------------------------------
    '   MCP39Fx11 address definition constants
    '---------------------------------------------------------
    Public Const INSTRUCTION_POINTER_ADD As UInt16 = &H0                'R	    general purpose
    Public Const SYSTEM_STATUS_ADD As UInt16 = &H2                      'R	    general purpose
    Public Const SYSTEM_VERSION_ADD As UInt16 = &H4                     'R	    general purpose
    Public Const VOLTAGE_RMS_ADD As UInt16 = &H6                        'R	    Voltage
    Public Const LINE_FREQUENCY_ADD As UInt16 = &H8                     'R	    Frequency
    Public Const ANALOG_INPUT_VOLTAGE_ADD As UInt16 = &HA               'R	    Analog voltage input
    Public Const POWER_FACTOR_ADD As UInt16 = &HC                       'R	    Power Factor
    ''' <summary>
    ''' CURRENT_RMS spans 4 bytes, &amp;HE up to &amp;H12, so no constant sits at &amp;H10.
    ''' </summary>
    Public Const CURRENT_RMS_ADD As UInt16 = &HE                        'R	    Current
    Public Const ACTIVE_POWER_ADD As UInt16 = &H12                      'R	    Power
    Public Const REACTIVE_POWER_ADD As UInt16 = &H16                    'R	    Power
    Public Const APPARENT_POWER_ADD As UInt16 = &H1A                    'R	    Power
    ''' <summary>
    ''' The energy counters are 8 bytes wide: &amp;H1E to &amp;H26 is 8.
    ''' </summary>
    Public Const IMPORT_ACTIVE_ENERGY_COUNT_ADD As UInt16 = &H1E        'R	    Energy
    Public Const EXPORT_ACTIVE_ENERGY_COUNT_ADD As UInt16 = &H26        'R	    Energy
    Public Const IMPORT_REACTIVE_ENERGY_COUNT_ADD As UInt16 = &H2E      'R	    Energy
    Public Const EXPORT_REACTIVE_ENERGY_COUNT_ADD As UInt16 = &H36      'R	    Energy
    Public Const MINIMUM_RECORD_1_ADD As UInt16 = &H3E                  'R	    Min/Max Display
    Public Const MINIMUM_RECORD_2_ADD As UInt16 = &H42                  'R	    Min/Max Display
    ''' <summary>
    ''' Reserved entries fill the map so neighbouring widths stay readable. RESERVED_1 at &amp;H46
    ''' spans 4 bytes up to RESERVED_2 at &amp;H4A.
    ''' </summary>
    Public Const RESERVED_1_ADD As UInt16 = &H46                        'RW	reserved
    Public Const RESERVED_2_ADD As UInt16 = &H4A                        'RW	reserved
    Public Const MAXIMUM_RECORD_1_ADD As UInt16 = &H4E                  'R	    Min/Max Display
    Public Const MAXIMUM_RECORD_2_ADD As UInt16 = &H52                  'R	    Min/Max Display
    Public Const RESERVED_3_ADD As UInt16 = &H56                        'RW	reserved
    Public Const RESERVED_4_ADD As UInt16 = &H5A                        'RW	reserved
    ''' <summary>
    ''' The read-only measurement block ends here, and the writable calibration block begins at
    ''' &amp;H60.
    ''' </summary>
    Public Const CALIBRATION_REGISTER_DELIMITER_ADD As UInt16 = &H5E    'R	    general purpose
    Public Const GAIN_CURRENT_RMS_ADD As UInt16 = &H60                  'RW	Calibration
    Public Const GAIN_VOLTAGE_RMS_ADD As UInt16 = &H62                  'RW	Calibration
    Public Const GAIN_ACTIVE_POWER_ADD As UInt16 = &H64                 'RW	Calibration
    Public Const GAIN_REACTIVE_POWER_ADD As UInt16 = &H66               'RW	Calibration
    Public Const OFFSET_CURRENT_RMS_ADD As UInt16 = &H68                'RW	Calibration
    Public Const OFFSET_ACTIVE_POWER_ADD As UInt16 = &H6C               'RW	Calibration
    Public Const OFFSET_REACTIVE_POWER_ADD As UInt16 = &H70             'RW	Calibration
    Public Const DC_OFFSET_CURRENT_ADD As UInt16 = &H74                 'RW	Calibration
    Public Const PHASE_COMPENSATION_ADD As UInt16 = &H76                'RW	Calibration
    Public Const APPARENT_POWER_DIVISOR_ADD As UInt16 = &H78            'RW	general purpose
    Public Const SYSTEM_CONFIGURATION_ADD As UInt16 = &H7A              'RW	general purpose  (p.64)
    Public Const EVENT_CONFIGURATION_ADD As UInt16 = &H7E               'RW	general purpose
    ''' <summary>
    ''' RANGE spans 4 bytes, while CALIBRATION_VOLTAGE at &amp;H8A is only 2 bytes wide before
    ''' CALIBRATION_ACTIVE_POWER at &amp;H8C.
    ''' </summary>
    Public Const RANGE_ADD As UInt16 = &H82                             'RW	Device Range
    Public Const CALIBRATION_CURRENT_ADD As UInt16 = &H86               'RW	Device Range
    Public Const CALIBRATION_VOLTAGE_ADD As UInt16 = &H8A               'RW	Device Range
    Public Const CALIBRATION_ACTIVE_POWER_ADD As UInt16 = &H8C          'RW	Device Range
    Public Const CALIBRATION_REACTIVE_POWER_ADD As UInt16 = &H90        'RW	Device Range
    Public Const LINE_FREQUENCY_REFERENCE_ADD As UInt16 = &H94          'RW	Device Range
    Public Const RESERVED_5_ADD As UInt16 = &H96                        'reserved
    Public Const RESERVED_6_ADD As UInt16 = &H9A                        'reserved
    Public Const ACCUMULATOR_INTERVAL_PARAMETER_ADD As UInt16 = &H9E    'RW	Energy
    Public Const VOLTAGE_SAG_LIMIT_ADD As UInt16 = &HA0                 'RW	Thresholds
    Public Const VOLTAGE_SURGE_LIMIT_ADD As UInt16 = &HA2               'RW	Thresholds
    Public Const OVERCURRENT_LIMIT_ADD As UInt16 = &HA4                 'RW	Thresholds
    Public Const OVERPOWER_LIMIT_ADD As UInt16 = &HA8                   'RW	Thresholds
    ''' <summary>
    ''' RESERVED_7 to RESERVED_19 are consecutive 2-byte slots from &amp;HAC to &amp;HC4.
    ''' </summary>
    Public Const RESERVED_7_ADD As UInt16 = &HAC                        'RW	reserved
    Public Const RESERVED_8_ADD As UInt16 = &HAE                        'RW	reserved
    Public Const RESERVED_9_ADD As UInt16 = &HB0                        'RW	reserved
    Public Const RESERVED_10_ADD As UInt16 = &HB2                       'RW	reserved
    Public Const RESERVED_11_ADD As UInt16 = &HB4                       'RW	reserved
    Public Const RESERVED_12_ADD As UInt16 = &HB6                       'RW	reserved
    Public Const RESERVED_13_ADD As UInt16 = &HB8                       'RW	reserved
    Public Const RESERVED_14_ADD As UInt16 = &HBA                       'RW	reserved
    Public Const RESERVED_15_ADD As UInt16 = &HBC                       'RW	reserved
    Public Const RESERVED_16_ADD As UInt16 = &HBE                       'RW	reserved
    Public Const RESERVED_17_ADD As UInt16 = &HC0                       'RW	reserved
    Public Const RESERVED_18_ADD As UInt16 = &HC2                       'RW	reserved
    Public Const RESERVED_19_ADD As UInt16 = &HC4                       'RW	reserved
    Public Const TEMP_COMPENSATION_FOR_FREQUENCY_ADD As UInt16 = &HC6   'RW	Temperature Compensation
    Public Const TEMP_COMPENSATION_FOR_CURRENT_ADD As UInt16 = &HC8     'RW	Temperature Compensation
    Public Const TEMP_COMPENSATION_FOR_POWER_ADD As UInt16 = &HCA       'RW	Temperature Compensation
    Public Const AMBIENT_TEMP_REFERENCE_ADD As UInt16 = &HCC            'RW	Temperature Compensation
    Public Const PWM_PERIOD_ADD As UInt16 = &HCE                        'RW	PWM
    Public Const PWM_DUTY_CYCLE_ADD As UInt16 = &HD0                    'RW	PWM
    Public Const RESERVED_20_ADD As UInt16 = &HD2                       'RW	reserved
    Public Const MINMAX_POINTER_1_ADD As UInt16 = &HD4                  'RW	Min/Max Display
    Public Const MINMAX_POINTER_2_ADD As UInt16 = &HD6                  'RW	Min/Max Display
    Public Const OVERTEMPERATURE_LIMIT_ADD As UInt16 = &HD8             'RW	Thresholds
    Public Const RESERVED_21_ADD As UInt16 = &HDA                       'RW	reserved
    Public Const ENERGY_CONTROL_ADD As UInt16 = &HDC                    'RW	Energy
    Public Const PWM_CONTROL_ADD As UInt16 = &HDE                       'RW	PWM
    ''' <summary>
    ''' This is the highest address listed, so no following entry fixes its width.
    ''' </summary>
    Public Const NO_LOAD_THRESHOLD_ADD As UInt16 = &HE0                 'RW	Application Control

    '---------------------------------------------------------
    '   COM Protocol time out definitions
    '---------------------------------------------------------
    Public Const TIMEOUT_MIN As UInt16 = 500
    Public Const TIMEOUT_MAX As UInt16 = 10000

End Module
