''' <summary>
''' Holds the program-wide state and constants for talking to an MCP39F511 energy meter. Because it
''' is a Module, every member is shared and reachable from any code in the project without
''' qualification. Export options are kept as bit-flag words, such as CsvXlsxParameters and
''' CsvXlsxSeparators, built from power-of-two constants with Or and tested with And. Sampled
''' readings go into fixed-layout structures, raw first and then rescaled. Register addresses,
''' command bytes and bit masks describe the device's register map and serial protocol.
''' </summary>
Module Variables

#Region "Variables"

#Region "ComboBoxFileCvs e Xlsx"
    'BYTE PER DEFINIRE I PARAMETRI CHE SI VUOLE SALVARE NEL FILE
    Public CsvXlsxParameters As UInt16
    'SE questo è settato allora viene salvato il parametro nella stringa per il file
    Public Const CSV_FORMAT As Integer = 1
    ''' <summary>
    ''' Each constant is a distinct power of two, so flags combine with Or into CsvXlsxParameters
    ''' and are tested with And. For example, XLSX_FORMAT Or SAVE_VOLTAGE Or SAVE_FREQ gives 2 + 4 +
    ''' 16 = 22, and 22 And SAVE_CURRENT is 0, so current is not saved.
    ''' </summary>
    Public Const XLSX_FORMAT As Integer = 2
    Public Const SAVE_VOLTAGE As Integer = 4
    Public Const SAVE_CURRENT As Integer = 8
    Public Const SAVE_FREQ As Integer = 16
    Public Const SAVE_POWER_FACTOR As Integer = 32
    Public Const SAVE_APPARENT_POWER As Integer = 64
    Public Const SAVE_ACTIVE_POWER As Integer = 128
    Public Const SAVE_REACTIVE_POWER As Integer = 256
    Public Const SAVE_IMP_ACTIVE_ENERGY As Integer = 512
    Public Const SAVE_EXP_ACTIVE_ENERGY As Integer = 1024
    Public Const SAVE_IMP_REACTIVE_ENERGY As Integer = 2048
    ''' <summary>
    ''' This is bit 12, so all thirteen flags together total 8191 and fit in the 16-bit
    ''' CsvXlsxParameters with bits 13 to 15 still free.
    ''' </summary>
    Public Const SAVE_EXP_REACTIVE_ENERGY As Integer = 4096

    'BYTE PER DEFINIRE I SEPARATORI DELLE COLONNE NEL FILE
    Public CsvXlsxSeparators As UInt16
    'SE questo è settato viene utilizzato quel delimitatore 
    Public Const SELECT_COMMA_SEP As Integer = 1 '"COMMA"
    ''' <summary>
    ''' The five separator choices are likewise single bits, 1 to 16, held in CsvXlsxSeparators and
    ''' tested with And.
    ''' </summary>
    Public Const SELECT_SEMICOLON_SEP As Integer = 2 '"SEMICOLON"
    Public Const SELECT_HASHTAG As Integer = 4 '"HASHTAG"
    Public Const SELECT_SLASH As Integer = 8 '"SLASH"
    Public Const SELECT_BACKSLASH As Integer = 16 '"BACKSLASH"

    ''' <summary>
    ''' Holds one of the three bits 1, 2 or 4; the SampleRate enum members take these same values,
    ''' so the word can be compared directly with an enum member.
    ''' </summary>
    Public CsvXlsxSampleRate As UInt16
    Public Const SAMPLE_RATE_1SEC As Integer = 1
    Public Const SAMPLE_RATE_10SEC As Integer = 2
    Public Const SAMPLE_RATE_60SEC As Integer = 4

    ''' <summary>
    ''' The sample-rate bits as the graph timer tests them: TwoSec stores a sample on every
    ''' one-second tick, OneSec and half_sec only when tmr_SaveTick raised SaveDataArray.
    ''' </summary>
    Public Enum SampleRate
        ''' <summary>
        ''' Each member is bound to its constant, so changing a SAMPLE_RATE constant changes the
        ''' enum value along with it.
        ''' </summary>
        TwoSec = SAMPLE_RATE_1SEC
        OneSec = SAMPLE_RATE_10SEC
        half_sec = SAMPLE_RATE_60SEC
    End Enum

    ''' <summary>
    ''' Threshold register addresses: thresholds starts the 12-byte block of the sag, surge,
    ''' over-current and over-power limits, Threshold_1 to Threshold_4 in that order;
    ''' LineThresholdValue is the over-temperature limit.
    ''' </summary>
    Public Enum MCP39F511_Reg As UInt16
        ''' <summary>
        ''' thresholds and Threshold_1 share the value &amp;HA0, so they name the same address and
        ''' compare equal; both also equal VOLTAGE_SAG_LIMIT_ADD further down.
        ''' </summary>
        thresholds = &HA0
        Threshold_1 = &HA0
        Threshold_2 = &HA2
        Threshold_3 = &HA4
        ''' <summary>
        ''' Same value as OVERPOWER_LIMIT_ADD; Threshold_2 and Threshold_3 likewise match
        ''' VOLTAGE_SURGE_LIMIT_ADD and OVERCURRENT_LIMIT_ADD.
        ''' </summary>
        Threshold_4 = &HA8
        ''' <summary>
        ''' Same value as OVERTEMPERATURE_LIMIT_ADD.
        ''' </summary>
        LineThresholdValue = &HD8
    End Enum

    ''' <summary>
    ''' With both checkboxes ticked the word is 1 Or 2 = 3, and And with each DATA_TYPE constant
    ''' tests the two choices separately.
    ''' </summary>
    Public CsvXlsxDataType As UInt16
    'CsvXlsxDataType.checkBox(0) => RAW_DATA (1)
    'CsvXlsxDataType.checkBox(1) => RESCALED_DATA (2)
    Public Const DATA_TYPE_RAW As Integer = 1
    Public Const DATA_TYPE_RESCALED As Integer = 2

    'PATH IN CUI salvare i file csv o xlsx che è stato settato nelle opzioni
    Public PathToSaveCsvXlsxFile As String

#End Region

#Region "RAW_DATA"

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until it is allocated with ReDim. Its index
    ''' IndexRawDataArray is an SByte, which spans -128 to 127 and so covers the 60 slots allowed by
    ''' MAX_RAW_DATA_ARRAY.
    ''' </summary>
    Public RawData_Array() As MCP39F511_RawData_Structure

    'INDICE PER INDICIZZARE LA STRUTTURA RawData_Array
    Public IndexRawDataArray As SByte

    'QUANDO QUESTA VARIABILE E' ABILITATA
    'SI SALVANO I DATI CONTENUTI NELLA STRUTTURA RawData_Array NEL FILE CSV o XLSX
    Public SaveDataArray As Boolean

    'NUMERO MASSIMO DI CAMPIONI CHE POSSONO ESSERE SALVATI NELLA STRUTTURA
    Public Const MAX_RAW_DATA_ARRAY As Integer = 60

#End Region

#Region "RESCALED_DATA"
    ''' <summary>
    ''' Same field layout as the raw structure, but the seven measured quantities are Double so they
    ''' can carry scaled, fractional values; the time and energy fields keep their raw types.
    ''' </summary>
    Public RescaledData_Array() As MCP39F511_RescaledData_Structure

#End Region

    'IN QUESTA VARIABILE SI SALVA IL BYTE DEL CONFIGURATION REGISTER 
    'DA SALVARE NEL PROGETTO.EMMC
    Public Chart_x_Value As UInteger
    ''' <summary>
    ''' UInteger holds all 32 bits of the 4-byte event configuration register at
    ''' EVENT_CONFIGURATION_ADD, so the EVENT masks below apply to it directly.
    ''' </summary>
    Public TempEventConfigurationReister As UInteger
    ''' <summary>
    ''' Holds all 4 bytes of the system configuration register at SYSTEM_CONFIGURATION_ADD, the
    ''' register that the masks from VREFEXT_MASK to CONF_REG_MASK split into fields.
    ''' </summary>
    Public TempSystemConfigurationRegister As UInteger

#Region "PATH_Variables"

    Public Project_Full_Path As String
    Public Project_Path_Name As String
    Public Project_File_Name As String

    Public Open_Cvs_Full_Path As String
    Public Open_Cvs_Path_Name As String
    Public Open_Cvs_File_Name As String

#End Region

#Region "Structure"

    ''' <summary>
    ''' Field widths follow the spacing of the device addresses. Voltage (&amp;H6 to &amp;H8) is 2
    ''' bytes and a UInt16; ActivePower (&amp;H12 to &amp;H16) is 4 bytes and a UInteger; each
    ''' energy counter is 8 bytes (for example &amp;H1E to &amp;H26) and a ULong. PowerFactor is the
    ''' only signed field.
    ''' </summary>
    Public Structure MCP39F511_RawData_Structure
        Public TimeStampSecToDay As UInteger
        Public TimeStamp As String
        Public Voltage As UInt16
        Public Current As UInteger
        Public Frequency As UInt16
        Public PowerFactor As Integer
        Public ApparentPower As UInteger
        Public ActivePower As UInteger
        Public ReactivePower As UInteger
        Public ImpActiveEnergy As ULong
        Public ExpActiveEnergy As ULong
        Public ImpReactiveEnergy As ULong
        Public ExpReactiveEnergy As ULong
    End Structure

    Public Structure MCP39F511_RescaledData_Structure
        Public TimeStampSecToDay As UInteger
        Public TimeStamp As String
        Public Voltage As Double
        Public Current As Double
        Public Frequency As Double
        Public PowerFactor As Double
        Public ApparentPower As Double
        Public ActivePower As Double
        Public ReactivePower As Double
        Public ImpActiveEnergy As ULong
        Public ExpActiveEnergy As ULong
        Public ImpReactiveEnergy As ULong
        Public ExpReactiveEnergy As ULong
    End Structure

    ''' <summary>
    ''' One row of the register table. The address, access mode, type and value are all kept as
    ''' text, and RowColor holds the System.Drawing.Color for that row.
    ''' </summary>
    Public Structure MCP39F511_Structure
        Public RegName As String
        Public RegAddress As String
        Public RegFriendlyName As String
        Public RegReadWrite As String
        Public RegDataType As String
        Public RegValue As String
        Public RowColor As System.Drawing.Color
    End Structure

#End Region

#Region "Array"

    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until it is sized, one entry per register row.
    ''' </summary>
    Public MCP39F511_Array() As MCP39F511_Structure

#End Region

#Region "Abort_Event"
    Public Abort_Event As Boolean
#End Region

#Region "Read The Target"
    'QUESTA VARIABILE SERVE A INDICARE CHE SONO IN CORSO 
    'LE LETTURE DEI CONFIGURATION REGISTER E DEI TIMER
    Public ReadOutputRegistersInProgress As Boolean
#End Region

#Region "Check Tx/Rx"

    Public ChkCalRegValue As UInt16
    Public ChkDesignConfReg As UInt16
    Public ChkMinMaxReg As UInt16

    Public ChkThresholdValue As UInt16


    Public VoltageDecimals As UInt16
    Public CurrentDecimals As UInt16
    Public FrequencyDecimals As UInt16

    Public PowerFactorDecimals As UInt16
    Public ApparentPowerDecimals As UInt16

    Public ActivePowerDecimals As UInt16
    Public ReactivePowerDecimals As UInt16
#End Region

#Region "Variables"
    Public Project_Modified As Boolean
    Public File_Open As Boolean

#End Region

#Region "Offset Address"

    Public Const CALIBRATE_REGISTERS_OFFSET As Integer = 24
    Public Const RANGE_OFFSET As Integer = 36
    Public Const THREASHOLD_OFFSET As Integer = 45
    Public Const THREASHOLD_TEMP_OFFSET As Integer = 71
    Public Const NO_LOAD_THRESHOLD_OFFSET As Integer = 75

#End Region

#Region "Range of Values"

    Public Const MAX_X_VALUE As Integer = 25
    Public Const MAX_Y_VALUE_VOLTAGE As Integer = 230
    Public Const MIN_Y_VALUE_VOLTAGE As Integer = -10
    Public Const MAX_Y_VALUE_CURRENT As Integer = 1
    Public Const MAX_Y_VALUE_POWER As Integer = 100
    Public Const MAX_Y_VALUE_FREQUENCY As Integer = 70
    Public Const MAX_Y_VALUE_POWER_FACTOR As Integer = 2

    ''' <summary>
    ''' Each DEFAULT_*_DECIMAL below is 2 or 3, so none exceeds this limit.
    ''' </summary>
    Public Const MAX_DECIMALS As Integer = 3

    Public Const DEFAULT_VOLTAGE_DECIMAL As Integer = 2
    Public Const DEFAULT_CURRENT_DECIMAL As Integer = 3
    Public Const DEFAULT_FREQUENCY_DECIMAL As Integer = 3
    Public Const DEFAULT_POWER_FACTOR_DECIMAL As Integer = 3
    Public Const DEFAULT_POWER_DECIMAL As Integer = 2

    Public Const MAX_8BIT_UNSIGNED As Integer = 255
    Public Const MAX_8BIT_SIGNED_P As Integer = 127
    Public Const MAX_8BIT_SIGNED_N As Integer = -128
    ''' <summary>
    ''' 1023 is 2^10 - 1, the largest value that 10 bits can hold.
    ''' </summary>
    Public Const MAX_16BIT_OVERTEMP As Integer = 1023
    Public Const MAX_16BIT_UNSIGNED As Integer = 65535
    Public Const MAX_16BIT_SIGNED_P As Integer = 32767
    Public Const MAX_16BIT_SIGNED_N As Integer = -32768
    ''' <summary>
    ''' 4294967296 is 2^32; it must be a Long because it exceeds the Integer range.
    ''' </summary>
    Public Const MAX_32BIT_UNSIGNED As Long = 4294967296
    Public Const MAX_32BIT_SIGNED_P As Integer = 2147483647
    ''' <summary>
    ''' Typed Long because VB reads 2147483648 as a Long literal before the minus sign is applied.
    ''' </summary>
    Public Const MAX_32BIT_SIGNED_N As Long = -2147483648

#End Region

#End Region

#Region "Communication"

    ''' <summary>
    ''' RX_ACK and RX_NACK use the ASCII ACK (&amp;H06) and NAK (&amp;H15) control codes.
    ''' </summary>
    Public Const RX_ACK As Integer = &H6 'ACKNOWLEDGE - ricevuto senza errori
    Public Const RX_NACK As Integer = &H15 'NACK - ricevuto ma con qualche errore
    Public Const RX_CHK_FAIL As Integer = &H51 'CHECKSUM FAIL

    ''' <summary>
    ''' Some command codes share numbers with register addresses (REGISTER_READ_N and
    ''' MAXIMUM_RECORD_1_ADD are both &amp;H4E; AUTO_CALIBRATE_REACTIVE_GAIN and
    ''' SYSTEM_CONFIGURATION_ADD are both &amp;H7A), so only the constant name tells which is meant.
    ''' </summary>
    Public Const REGISTER_READ_N As Integer = &H4E
    Public Const REGISTER_WRITE_N As Integer = &H4D
    Public Const SET_ADDRESS_POINTER As Integer = &H41
    Public Const SAVE_REGISTER_TO_FLASH As Integer = &H53
    Public Const PAGE_READ_EEPROM As Integer = &H42
    Public Const PAGE_WRITE_EEPROM As Integer = &H50
    Public Const BULK_ERASE_EEPROM As Integer = &H4F

    Public Const AUTO_CALIBRATE_GAIN As Integer = &H5A
    Public Const AUTO_CALIBRATE_REACTIVE_GAIN As Integer = &H7A
    Public Const AUTO_CALIBRATE_FREQUENCY As Integer = &H76

#End Region

#Region "Variables Masked"

#Region "Register Address"

    ''' <summary>
    ''' Addresses are byte offsets, and the gap to the next address gives a register's width. For
    ''' example, VOLTAGE_RMS_ADD &amp;H6 to LINE_FREQUENCY_ADD &amp;H8 is 2 bytes, and
    ''' ACTIVE_POWER_ADD &amp;H12 to REACTIVE_POWER_ADD &amp;H16 is 4 bytes.
    ''' </summary>
    Public Const INSTRUCTION_POINTER_ADD As Integer = &H0 'Instruction pointer.
    Public Const SYSTEM_STATUS_ADD As Integer = &H2 'Persistent error and warning status bits.
    Public Const SYSTEM_VERSION_ADD As Integer = &H4 'Firmware Version and Revision number.
    Public Const VOLTAGE_RMS_ADD As Integer = &H6 'L - N voltage.
    Public Const LINE_FREQUENCY_ADD As Integer = &H8 'Line frequency.
    Public Const ANALOG_INPUT_VOLTAGE_ADD As Integer = &HA 'Digitized voltage present on the Vrefext / Vin pin.
    Public Const POWER_FACTOR_ADD As Integer = &HC 'True power factor.
    Public Const CURRENT_RMS_ADD As Integer = &HE 'Supply current.
    Public Const ACTIVE_POWER_ADD As Integer = &H12 'Active power.
    Public Const REACTIVE_POWER_ADD As Integer = &H16 'Calculated reactive power.
    Public Const APPARENT_POWER_ADD As Integer = &H1A 'Calculated apparent power.
    Public Const IMPORT_ACTIVE_ENERGY_COUNT_ADD As Integer = &H1E 'Imported active energy pulses.
    Public Const EXPORT_ACTIVE_ENERGY_COUNT_ADD As Integer = &H26 'Exported active energy pulses.
    Public Const IMPORT_REACTIVE_ENERGY_COUNT_ADD As Integer = &H2E 'Imported reactive energy pulses.
    Public Const EXPORT_REACTIVE_ENERGY_COUNT_ADD As Integer = &H36 'Exported reactive energy pulses.
    Public Const MINIMUM_RECORD_1_ADD As Integer = &H3E
    Public Const MINIMUM_RECORD_2_ADD As Integer = &H42
    Public Const RESERVED_1_ADD As Integer = &H46
    Public Const RESERVED_2_ADD As Integer = &H4A
    Public Const MAXIMUM_RECORD_1_ADD As Integer = &H4E
    Public Const MAXIMUM_RECORD_2_ADD As Integer = &H52
    Public Const RESERVED_3_ADD As Integer = &H56
    Public Const RESERVED_4_ADD As Integer = &H5A
    ''' <summary>
    ''' The calibration block begins here, and its first gain register follows 2 bytes later at
    ''' &amp;H60.
    ''' </summary>
    Public Const CALIBRATION_REGISTER_DELIMITER_ADD As Integer = &H5E 'Start of calibration registers.
    Public Const GAIN_CURRENT_RMS_ADD As Integer = &H60
    Public Const GAIN_VOLTAGE_RMS_ADD As Integer = &H62
    Public Const GAIN_ACTIVE_POWER_ADD As Integer = &H64
    Public Const GAIN_REACTIVE_POWER_ADD As Integer = &H66
    Public Const OFFSET_CURRENT_RMS_ADD As Integer = &H68
    Public Const OFFSET_ACTIVE_POWER_ADD As Integer = &H6C
    Public Const OFFSET_REACTIVE_POWER_ADD As Integer = &H70
    Public Const DC_OFFSET_CURRENT_ADD As Integer = &H74
    Public Const PHASE_COMPENSATION_ADD As Integer = &H76
    Public Const APPARENT_POWER_DIVISOR_ADD As Integer = &H78
    ''' <summary>
    ''' SYSTEM_CONFIGURATION_ADD (&amp;H7A) and EVENT_CONFIGURATION_ADD (&amp;H7E) are 4 bytes
    ''' apart, matching the 4-byte registers held in the UInteger temporaries above.
    ''' </summary>
    Public Const SYSTEM_CONFIGURATION_ADD As Integer = &H7A
    Public Const EVENT_CONFIGURATION_ADD As Integer = &H7E
    Public Const RANGE_ADD As Integer = &H82
    Public Const CALIBRATION_CURRENT_ADD As Integer = &H86
    Public Const CALIBRATION_VOLTAGE_ADD As Integer = &H8A
    Public Const CALIBRATION_ACTIVE_POWER_ADD As Integer = &H8C
    Public Const CALIBRATION_REACTIVE_POWER_ADD As Integer = &H90
    Public Const LINE_FREQUENCY_REFERENCE_ADD As Integer = &H94
    Public Const RESERVED_5_ADD As Integer = &H96
    Public Const RESERVED_6_ADD As Integer = &H9A
    Public Const ACCUMULATOR_INTERVAL_PARAMETER_ADD As Integer = &H9E
    ''' <summary>
    ''' These four limit addresses equal Threshold_1 to Threshold_4 in the MCP39F511_Reg enum.
    ''' </summary>
    Public Const VOLTAGE_SAG_LIMIT_ADD As Integer = &HA0
    Public Const VOLTAGE_SURGE_LIMIT_ADD As Integer = &HA2
    Public Const OVERCURRENT_LIMIT_ADD As Integer = &HA4
    Public Const OVERPOWER_LIMIT_ADD As Integer = &HA8
    Public Const RESERVED_7_ADD As Integer = &HAC
    Public Const RESERVED_8_ADD As Integer = &HAE
    Public Const RESERVED_9_ADD As Integer = &HB0
    Public Const RESERVED_10_ADD As Integer = &HB2
    Public Const RESERVED_11_ADD As Integer = &HB4
    Public Const RESERVED_12_ADD As Integer = &HB6
    Public Const RESERVED_13_ADD As Integer = &HB8
    Public Const RESERVED_14_ADD As Integer = &HBA
    Public Const RESERVED_15_ADD As Integer = &HBC
    Public Const RESERVED_16_ADD As Integer = &HBE
    Public Const RESERVED_17_ADD As Integer = &HC0
    Public Const RESERVED_18_ADD As Integer = &HC2
    Public Const RESERVED_19_ADD As Integer = &HC4
    Public Const TEMP_COMPENSATION_FOR_FREQUENCY_ADD As Integer = &HC6
    Public Const TEMP_COMPENSATION_FOR_CURRENT_ADD As Integer = &HC8
    Public Const TEMP_COMPENSATION_FOR_POWER_ADD As Integer = &HCA
    Public Const AMBIENT_TEMP_REFERENCE_ADD As Integer = &HCC
    Public Const PWM_PERIOD_ADD As Integer = &HCE
    Public Const PWM_DUTY_CYCLE_ADD As Integer = &HD0
    Public Const RESERVED_20_ADD As Integer = &HD2
    Public Const MINMAX_POINTER_1_ADD As Integer = &HD4
    Public Const MINMAX_POINTER_2_ADD As Integer = &HD6
    Public Const OVERTEMPERATURE_LIMIT_ADD As Integer = &HD8
    Public Const RESERVED_21_ADD As Integer = &HDA
    Public Const ENERGY_CONTROL_ADD As Integer = &HDC
    Public Const PWM_CONTROL_ADD As Integer = &HDE
    Public Const NO_LOAD_THRESHOLD_ADD As Integer = &HE0

#End Region

#Region "Event Configuration Register (0x7E) - EVENT_CONFIGURATION_ADD - 4 Byte"

    ''' <summary>
    ''' Single-bit masks at bits 0 to 6 and 10 to 11, tested with And. For example, &amp;H405 And
    ''' OVERCUR_MASK gives 4, so that bit is set, while &amp;H405 And VSURGE_MASK gives 0.
    ''' </summary>
    Public Const VSAG_MASK As Integer = &H1
    Public Const VSURGE_MASK As Integer = &H2
    Public Const OVERCUR_MASK As Integer = &H4
    Public Const OVERPOW_MASK As Integer = &H8
    Public Const SIGN_PA_MASK As Integer = &H10
    Public Const SIGN_PR_MASK As Integer = &H20
    Public Const OVERTEMP_MASK As Integer = &H40
    Public Const EVENT1_MASK As Integer = &H400
    Public Const EVENT2_MASK As Integer = &H800

#End Region

#Region "Configuration Register (0x7A) - SYSTEM_CONFIGURATION_ADD - 4 Byte"

    Public Const VREFEXT_MASK As Integer = &H4
    ''' <summary>
    ''' SHUTDOWN_MASK (bits 3 to 4), RESET_MASK (bits 5 to 6) and UART_MASK (bits 13 to 15) cover
    ''' several bits each, so a field value needs And and then a right shift. For example, &amp;H30
    ''' And SHUTDOWN_MASK is &amp;H10, and shifting right by 3 gives 2.
    ''' </summary>
    Public Const SHUTDOWN_MASK As Integer = &H18
    Public Const RESET_MASK As Integer = &H60
    Public Const TEMP_COMP_MASK As Integer = &H80
    Public Const SINGLE_WIRE_MASK As Integer = &H100
    Public Const ZCD_OUTPUT_DIS_MASK As Integer = &H400
    Public Const ZCD_PULS_MASK As Integer = &H800
    Public Const ZCD_INV_MASK As Integer = &H1000
    Public Const UART_MASK As Integer = &HE000


    ''' <summary>
    ''' VREFCAL_MASK covers bits 16 to 23, PGA_CH0_MASK bits 24 to 26 and PGA_CH1_MASK bits 27 to
    ''' 29. CONF_REG_MASK keeps bits 0 to 11 and 16 to 28 and clears all other bits.
    ''' </summary>
    Public Const VREFCAL_MASK As Integer = &HFF0000
    Public Const PGA_CH0_MASK As Integer = &H7000000
    Public Const PGA_CH1_MASK As Integer = &H38000000
    Public Const CONF_REG_MASK As Integer = &H1FFF0FFF

#End Region

#Region "Threshold Testing Register"

    ''' <summary>
    ''' Each LA mask is its TST mask shifted left by 4; for example, OVERCUR_TST_MASK 1 gives
    ''' OVERCUR_LA_MASK &amp;H10.
    ''' </summary>
    Public Const OVERCUR_TST_MASK As Integer = &H1
    Public Const OVERPOW_TST_MASK As Integer = &H2
    Public Const VSAG_TST_MASK As Integer = &H4
    Public Const VSUR_TST_MASK As Integer = &H8
    Public Const OVERCUR_LA_MASK As Integer = &H10
    Public Const OVERPOW_LA_MASK As Integer = &H20
    Public Const VSAG_LA_MASK As Integer = &H40
    Public Const VSUR_LA_MASK As Integer = &H80

    ''' <summary>
    ''' The CL group orders its events as sag, surge, over-power, over-current, unlike the TST, LA
    ''' and PIN groups, so no single shift maps another group onto it.
    ''' </summary>
    Public Const VSAG_CL_MASK As Integer = &H100
    Public Const VSUR_CL_MASK As Integer = &H200

    Public Const OVERPOW_CL_MASK As Integer = &H400
    Public Const OVERCUR_CL_MASK As Integer = &H800

    ''' <summary>
    ''' The PIN1 masks sit at bits 16 to 19, and each PIN2 mask is its PIN1 mask shifted left by 4;
    ''' for example, &amp;H10000 becomes &amp;H100000.
    ''' </summary>
    Public Const VSAG_PIN1_MASK As Integer = &H10000
    Public Const VSURGE_PIN1_MASK As Integer = &H20000
    Public Const OVERCUR_PIN1_MASK As Integer = &H40000
    Public Const OVERPOW_PIN1_MASK As Integer = &H80000

    Public Const VSAG_PIN2_MASK As Integer = &H100000
    Public Const VSURGE_PIN2_MASK As Integer = &H200000
    Public Const OVERCUR_PIN2_MASK As Integer = &H400000
    Public Const OVERPOW_PIN2_MASK As Integer = &H800000

    ''' <summary>
    ''' The over-temperature bits run from 24 to 28. The highest, &amp;H10000000, is still below the
    ''' Integer sign bit, so every mask here is a positive Integer.
    ''' </summary>
    Public Const OVERTEMP_TST_MASK As Integer = &H1000000

    Public Const OVERTEMP_LA_MASK As Integer = &H2000000

    Public Const OVERTEMP_CL_MASK As Integer = &H4000000

    Public Const OVERTEMP_PIN1_MASK As Integer = &H8000000

    Public Const OVERTEMP_PIN2_MASK As Integer = &H10000000

#End Region

#End Region

End Module
