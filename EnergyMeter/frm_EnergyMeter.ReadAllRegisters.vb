' Reads the device's whole register area over the serial link in eight back-to-back byte-range
' requests, then decodes the bytes into 76 register values and shows them. The click handler first
' checks Class_COM.DeviceFounded and Variables.ReadOutputRegistersInProgress. Only when a device
' is present and no other read is running does it send the requests; otherwise it calls
' CommErrorMessage. Decoding reads Class_COM.MCP39F511_Array by byte offset and assembles 16-, 32-
' or 64-bit little-endian values. Each value is formatted as padded hex or binary text, and the
' same string goes to column 3 of its dgv_AllRegisters row and to the RegValue of the matching
' Variables.MCP39F511_Array entry. When the table is full, the handler calls
' UpdateCalibrationRegisters and UpdateDesignConfigurationRegisters.
Imports MCP39Fxxx_Driver

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

#Region "Read All Registers..."

    'Read All registers
    Private Sub cmd_ReadAllRegisters_Click(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles cmd_ReadAllRegisters.Click

        ' Scratch value reused for every 16-bit register. Each block overwrites it before
        ' formatting, so nothing carries over from one register to the next. The 32- and 64-bit
        ' registers use Local_Uint32 and Local_Uint64, which are declared further down.
        Dim Local_UInt16 As UInt16

        ' And evaluates both operands. When no device has been found, or another output-register
        ' read is running, nothing is sent and neither the grid nor the stored table changes; the
        ' Else branch only reports the error.
        If (Class_COM.DeviceFounded = True) And (Variables.ReadOutputRegistersInProgress = False) Then

            'Address 0x0000, Length 0x1E
            Class_COM.Address = 0
            ' Each request sets Address and ReadByte before calling Send_Cmd_ReadData_Request, so
            ' the call uses the pair set just above it. The eight ranges are contiguous: each
            ' Address equals the previous Address plus the previous ReadByte (0+30=30, 30+32=62,
            ' up to 190+32=222). The lengths add up to 30+6×32+4 = 226 bytes, covering offsets 0
            ' to 225, which are exactly the offsets decoded below.
            Class_COM.ReadByte = 30
            ' The decoding below indexes Class_COM.MCP39F511_Array by the same byte offsets
            ' requested here. It therefore depends on this call and the seven that follow having
            ' placed their bytes at those offsets before the first decode step runs.
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x001E, Length 0x20
            Class_COM.Address = 30
            ' Every chunk boundary falls between two registers, never inside one. The first 30
            ' bytes end with the 32-bit register shown in row 10 (offsets 26 to 29), and this
            ' chunk starts with the 64-bit register of row 11 at offset 30. Keep this when
            ' changing a length, otherwise one multi-byte value would be assembled from two
            ' requests.
            Class_COM.ReadByte = 32
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x003E, Length 0x20
            Class_COM.Address = 62
            Class_COM.ReadByte = 32
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x005E, Length 0x20
            Class_COM.Address = 94
            Class_COM.ReadByte = 32
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x007E, Length 0x20
            Class_COM.Address = 126
            Class_COM.ReadByte = 32
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x009E, Length 0x20
            Class_COM.Address = 158
            Class_COM.ReadByte = 32
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x00BE, Length 0x20
            Class_COM.Address = 190
            Class_COM.ReadByte = 32
            Class_COM.Send_Cmd_ReadData_Request()

            'Address 0x00DE, Length 0x04
            Class_COM.Address = 222
            ' The final request is only 4 bytes long and reaches offset 225, the high byte of the
            ' last 16-bit register, which is decoded into row 75.
            Class_COM.ReadByte = 4
            Class_COM.Send_Cmd_ReadData_Request()

            '0x0000	REGMAP revision register
            Local_UInt16 = Class_COM.MCP39F511_Array(0) + Class_COM.MCP39F511_Array(1) * 256
            ' 16-bit registers are little-endian: the lower index holds the low byte, and the next
            ' index is multiplied by 256. For example, 0x34 at index 0 and 0x12 at index 1 give
            ' 0x34 + 0x12×256 = 0x1234, shown as "0x1234". X4 pads to four digits, so 5 shows as
            ' "0x0005".
            dgv_AllRegisters.Rows(0).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            ' The grid row number and the Variables.MCP39F511_Array index are the register's
            ' position in the list (0 to 75), not its byte offset. From row 7 on they differ from
            ' the offsets, because wider registers take 4 or 8 bytes. The grid and the table
            ' always receive the identical string.
            Variables.MCP39F511_Array(0).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x0001	System config register
            Local_UInt16 = Class_COM.MCP39F511_Array(2) + Class_COM.MCP39F511_Array(3) * 256
            ' This register is shown in binary instead of hex. Convert.ToString with base 2 drops
            ' leading zeros, so PadLeft(16) restores the full width: a value of 5 becomes
            ' "0b0000000000000101".
            dgv_AllRegisters.Rows(1).Cells(3).Value = "0b" & Convert.ToString(Local_UInt16, 2).PadLeft(16, "0"c)
            Variables.MCP39F511_Array(1).RegValue = "0b" & Convert.ToString(Local_UInt16, 2).PadLeft(16, "0"c)

            '0x0002	Design configuration register 0
            Local_UInt16 = Class_COM.MCP39F511_Array(4) + Class_COM.MCP39F511_Array(5) * 256
            ' Rows 2 to 6 follow the same 16-bit pattern, each starting two bytes after the
            ' previous one, so together they use offsets 4 to 13.
            dgv_AllRegisters.Rows(2).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(2).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x0003	Design configuration register 1
            Local_UInt16 = Class_COM.MCP39F511_Array(6) + Class_COM.MCP39F511_Array(7) * 256
            dgv_AllRegisters.Rows(3).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(3).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x0004	ADC GAIN register A
            Local_UInt16 = Class_COM.MCP39F511_Array(8) + Class_COM.MCP39F511_Array(9) * 256
            dgv_AllRegisters.Rows(4).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(4).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x0005	ADC GAIN register B
            Local_UInt16 = Class_COM.MCP39F511_Array(10) + Class_COM.MCP39F511_Array(11) * 256
            dgv_AllRegisters.Rows(5).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(5).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x0006	Calibration configuration register
            Local_UInt16 = Class_COM.MCP39F511_Array(12) + Class_COM.MCP39F511_Array(13) * 256
            dgv_AllRegisters.Rows(6).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(6).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x0007 - System status register (INT)
            Dim Local_Uint32 As UInt32
            ' 32-bit registers take four consecutive bytes, lowest first. Each higher byte is
            ' converted with CUInt before shifting so that the shifts by 8, 16 and 24 and the sum
            ' are done in 32-bit unsigned arithmetic; for a Byte operand, Visual Basic masks a
            ' shift count to 0–7. Bytes 0x78, 0x56, 0x34, 0x12 at offsets 14 to 17 give
            ' 0x12345678.
            Local_Uint32 = Class_COM.MCP39F511_Array(14) + (CUInt(Class_COM.MCP39F511_Array(15)) << 8) + (CUInt(Class_COM.MCP39F511_Array(16)) << 16) + (CUInt(Class_COM.MCP39F511_Array(17)) << 24)
            ' X8 pads to eight hex digits, so the whole register width shows even when its upper
            ' bytes are zero, for example "0x000000FF".
            dgv_AllRegisters.Rows(7).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(7).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0008	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint32 = Class_COM.MCP39F511_Array(18) + (CUInt(Class_COM.MCP39F511_Array(19)) << 8) + (CUInt(Class_COM.MCP39F511_Array(20)) << 16) + (CUInt(Class_COM.MCP39F511_Array(21)) << 24)
            dgv_AllRegisters.Rows(8).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(8).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0009	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint32 = Class_COM.MCP39F511_Array(22) + (CUInt(Class_COM.MCP39F511_Array(23)) << 8) + (CUInt(Class_COM.MCP39F511_Array(24)) << 16) + (CUInt(Class_COM.MCP39F511_Array(25)) << 24)
            dgv_AllRegisters.Rows(9).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(9).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x000A	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint32 = Class_COM.MCP39F511_Array(26) + (CUInt(Class_COM.MCP39F511_Array(27)) << 8) + (CUInt(Class_COM.MCP39F511_Array(28)) << 16) + (CUInt(Class_COM.MCP39F511_Array(29)) << 24)
            dgv_AllRegisters.Rows(10).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(10).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x000B	Register locations for pin-for-pin compatibility with MCP3905
            Dim Local_Uint64 As UInt64
            ' 64-bit registers take eight bytes, and CULng widens each higher byte so the shifts
            ' by 32 to 56 stay within UInt64. This one uses offsets 30 to 37, the start of the
            ' second request. The four 64-bit registers in rows 11 to 14 end at offset 61, exactly
            ' where the third request begins.
            Local_Uint64 = Class_COM.MCP39F511_Array(30) + (CULng(Class_COM.MCP39F511_Array(31)) << 8) + (CULng(Class_COM.MCP39F511_Array(32)) << 16) + (CULng(Class_COM.MCP39F511_Array(33)) << 24) +
                           (CULng(Class_COM.MCP39F511_Array(34)) << 32) + (CULng(Class_COM.MCP39F511_Array(35)) << 40) + (CULng(Class_COM.MCP39F511_Array(36)) << 48) + (CULng(Class_COM.MCP39F511_Array(37)) << 56)
            ' X16 gives sixteen hex digits, so a value of 1 is shown as "0x0000000000000001".
            dgv_AllRegisters.Rows(11).Cells(3).Value = "0x" & Local_Uint64.ToString("X16")
            Variables.MCP39F511_Array(11).RegValue = "0x" & Local_Uint64.ToString("X16")

            '0x000C	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint64 = Class_COM.MCP39F511_Array(38) + (CULng(Class_COM.MCP39F511_Array(39)) << 8) + (CULng(Class_COM.MCP39F511_Array(40)) << 16) + (CULng(Class_COM.MCP39F511_Array(41)) << 24) +
                           (CULng(Class_COM.MCP39F511_Array(42)) << 32) + (CULng(Class_COM.MCP39F511_Array(43)) << 40) + (CULng(Class_COM.MCP39F511_Array(44)) << 48) + (CULng(Class_COM.MCP39F511_Array(45)) << 56)
            dgv_AllRegisters.Rows(12).Cells(3).Value = "0x" & Local_Uint64.ToString("X16")
            Variables.MCP39F511_Array(12).RegValue = "0x" & Local_Uint64.ToString("X16")

            '0x000D	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint64 = Class_COM.MCP39F511_Array(46) + (CULng(Class_COM.MCP39F511_Array(47)) << 8) + (CULng(Class_COM.MCP39F511_Array(48)) << 16) + (CULng(Class_COM.MCP39F511_Array(49)) << 24) +
                           (CULng(Class_COM.MCP39F511_Array(50)) << 32) + (CULng(Class_COM.MCP39F511_Array(51)) << 40) + (CULng(Class_COM.MCP39F511_Array(52)) << 48) + (CULng(Class_COM.MCP39F511_Array(53)) << 56)
            dgv_AllRegisters.Rows(13).Cells(3).Value = "0x" & Local_Uint64.ToString("X16")
            Variables.MCP39F511_Array(13).RegValue = "0x" & Local_Uint64.ToString("X16")

            '0x000E	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint64 = Class_COM.MCP39F511_Array(54) + (CULng(Class_COM.MCP39F511_Array(55)) << 8) + (CULng(Class_COM.MCP39F511_Array(56)) << 16) + (CULng(Class_COM.MCP39F511_Array(57)) << 24) +
                           (CULng(Class_COM.MCP39F511_Array(58)) << 32) + (CULng(Class_COM.MCP39F511_Array(59)) << 40) + (CULng(Class_COM.MCP39F511_Array(60)) << 48) + (CULng(Class_COM.MCP39F511_Array(61)) << 56)
            dgv_AllRegisters.Rows(14).Cells(3).Value = "0x" & Local_Uint64.ToString("X16")
            Variables.MCP39F511_Array(14).RegValue = "0x" & Local_Uint64.ToString("X16")

            '0x000F	Register locations for pin-for-pin compatibility with MCP3905
            Local_Uint32 = Class_COM.MCP39F511_Array(62) + (CUInt(Class_COM.MCP39F511_Array(63)) << 8) + (CUInt(Class_COM.MCP39F511_Array(64)) << 16) + (CUInt(Class_COM.MCP39F511_Array(65)) << 24)
            ' Rows 15 to 22 return to 32-bit fields and use offsets 62 to 93, which is exactly the
            ' 32 bytes of the third request.
            dgv_AllRegisters.Rows(15).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(15).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0010	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(66) + (CUInt(Class_COM.MCP39F511_Array(67)) << 8) + (CUInt(Class_COM.MCP39F511_Array(68)) << 16) + (CUInt(Class_COM.MCP39F511_Array(69)) << 24)
            dgv_AllRegisters.Rows(16).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(16).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0011	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(70) + (CUInt(Class_COM.MCP39F511_Array(71)) << 8) + (CUInt(Class_COM.MCP39F511_Array(72)) << 16) + (CUInt(Class_COM.MCP39F511_Array(73)) << 24)
            dgv_AllRegisters.Rows(17).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(17).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0012	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(74) + (CUInt(Class_COM.MCP39F511_Array(75)) << 8) + (CUInt(Class_COM.MCP39F511_Array(76)) << 16) + (CUInt(Class_COM.MCP39F511_Array(77)) << 24)
            dgv_AllRegisters.Rows(18).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(18).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0013	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(78) + (CUInt(Class_COM.MCP39F511_Array(79)) << 8) + (CUInt(Class_COM.MCP39F511_Array(80)) << 16) + (CUInt(Class_COM.MCP39F511_Array(81)) << 24)
            dgv_AllRegisters.Rows(19).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(19).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0014	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(82) + (CUInt(Class_COM.MCP39F511_Array(83)) << 8) + (CUInt(Class_COM.MCP39F511_Array(84)) << 16) + (CUInt(Class_COM.MCP39F511_Array(85)) << 24)
            dgv_AllRegisters.Rows(20).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(20).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0015	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(86) + (CUInt(Class_COM.MCP39F511_Array(87)) << 8) + (CUInt(Class_COM.MCP39F511_Array(88)) << 16) + (CUInt(Class_COM.MCP39F511_Array(89)) << 24)
            dgv_AllRegisters.Rows(21).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(21).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0016	Waveform storage register
            Local_Uint32 = Class_COM.MCP39F511_Array(90) + (CUInt(Class_COM.MCP39F511_Array(91)) << 8) + (CUInt(Class_COM.MCP39F511_Array(92)) << 16) + (CUInt(Class_COM.MCP39F511_Array(93)) << 24)
            dgv_AllRegisters.Rows(22).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(22).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x0017 Isolation register IrmsA
            Local_UInt16 = Class_COM.MCP39F511_Array(94) + Class_COM.MCP39F511_Array(95) * 256
            ' Row 23 is the first register of the fourth request (address 94). Widths change often
            ' from here on, so each block's offsets follow on from the one before: this 16-bit
            ' value uses offsets 94 and 95, and the next block starts at 96.
            dgv_AllRegisters.Rows(23).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(23).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x018 Isolation register IrmsB
            Local_UInt16 = Class_COM.MCP39F511_Array(96) + Class_COM.MCP39F511_Array(97) * 256
            dgv_AllRegisters.Rows(24).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(24).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x019 Isolation register VrmsA
            Local_UInt16 = Class_COM.MCP39F511_Array(98) + Class_COM.MCP39F511_Array(99) * 256
            dgv_AllRegisters.Rows(25).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(25).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x01A Isolation register PhasorAngleVrmsA
            Local_UInt16 = Class_COM.MCP39F511_Array(100) + Class_COM.MCP39F511_Array(101) * 256
            dgv_AllRegisters.Rows(26).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(26).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x01B Isolation register DCBuspercent
            Local_UInt16 = Class_COM.MCP39F511_Array(102) + Class_COM.MCP39F511_Array(103) * 256
            dgv_AllRegisters.Rows(27).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(27).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x01C Isolation register ActivePowerA
            Local_Uint32 = Class_COM.MCP39F511_Array(104) + (CUInt(Class_COM.MCP39F511_Array(105)) << 8) + (CUInt(Class_COM.MCP39F511_Array(106)) << 16) + (CUInt(Class_COM.MCP39F511_Array(107)) << 24)
            ' Rows 28 to 30 are 32-bit values at offsets 104 to 115. The layout then goes back to
            ' 16 bits for rows 31 to 33, at offsets 116 to 121.
            dgv_AllRegisters.Rows(28).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(28).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x01D Isolation register ActivePowerB
            Local_Uint32 = Class_COM.MCP39F511_Array(108) + (CUInt(Class_COM.MCP39F511_Array(109)) << 8) + (CUInt(Class_COM.MCP39F511_Array(110)) << 16) + (CUInt(Class_COM.MCP39F511_Array(111)) << 24)
            dgv_AllRegisters.Rows(29).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(29).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x01E Isolation register ReactivePowerA
            Local_Uint32 = Class_COM.MCP39F511_Array(112) + (CUInt(Class_COM.MCP39F511_Array(113)) << 8) + (CUInt(Class_COM.MCP39F511_Array(114)) << 16) + (CUInt(Class_COM.MCP39F511_Array(115)) << 24)
            dgv_AllRegisters.Rows(30).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(30).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x01F Isolation register ReactivePowerB
            Local_UInt16 = Class_COM.MCP39F511_Array(116) + Class_COM.MCP39F511_Array(117) * 256
            dgv_AllRegisters.Rows(31).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(31).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x20 Isolation register PowerFactor A
            Local_UInt16 = Class_COM.MCP39F511_Array(118) + Class_COM.MCP39F511_Array(119) * 256
            dgv_AllRegisters.Rows(32).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(32).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x21 Isolation register PowerFactor B
            Local_UInt16 = Class_COM.MCP39F511_Array(120) + Class_COM.MCP39F511_Array(121) * 256
            dgv_AllRegisters.Rows(33).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(33).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x22 Isolation register LineFrequency
            Local_Uint32 = Class_COM.MCP39F511_Array(122) + (CUInt(Class_COM.MCP39F511_Array(123)) << 8) + (CUInt(Class_COM.MCP39F511_Array(124)) << 16) + (CUInt(Class_COM.MCP39F511_Array(125)) << 24)
            ' Shown in binary over 32 digits. CLng widens the value to Long, which the base-2
            ' overload of Convert.ToString accepts, and the value stays non-negative, so bit 31
            ' appears as a leading 1 in the padded string. This register uses offsets 122 to 125,
            ' so the fourth request ends exactly with it.
            dgv_AllRegisters.Rows(34).Cells(3).Value = "0b" & Convert.ToString(CLng(Local_Uint32), 2).PadLeft(32, "0"c)
            Variables.MCP39F511_Array(34).RegValue = "0b" & Convert.ToString(CLng(Local_Uint32), 2).PadLeft(32, "0"c)

            '0x23	Energy accumulation configuration (Status)
            Local_Uint32 = Class_COM.MCP39F511_Array(126) +
                           (CUInt(Class_COM.MCP39F511_Array(127)) << 8) +
                           (CUInt(Class_COM.MCP39F511_Array(128)) << 16) +
                           (CUInt(Class_COM.MCP39F511_Array(129)) << 24)
            ' Before display the value is masked with &H1FFF0FFF, which clears bits 12 to 15 and
            ' 29 to 31 and keeps the rest. The grid and the stored RegValue both get the masked
            ' text. Example: raw 0xFFFFFFFF becomes 0x1FFF0FFF, printed as
            ' "0b00011111111111110000111111111111". This is the first register of the fifth
            ' request (address 126).
            dgv_AllRegisters.Rows(35).Cells(3).Value = "0b" & Convert.ToString(Local_Uint32 And &H1FFF0FFF, 2).PadLeft(32, "0"c)
            Variables.MCP39F511_Array(35).RegValue = "0b" & Convert.ToString(Local_Uint32 And &H1FFF0FFF, 2).PadLeft(32, "0"c)

            '0x24	Temperature register
            Local_Uint32 = Class_COM.MCP39F511_Array(130) +
                           (CUInt(Class_COM.MCP39F511_Array(131)) << 8) +
                           (CUInt(Class_COM.MCP39F511_Array(132)) << 16) +
                           (CUInt(Class_COM.MCP39F511_Array(133)) << 24)
            ' As with the other hex-formatted registers, the value is shown as raw register bits,
            ' with no scaling or sign handling applied.
            dgv_AllRegisters.Rows(36).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(36).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x25 Energy output
            Local_Uint32 = Class_COM.MCP39F511_Array(134) + (CUInt(Class_COM.MCP39F511_Array(135)) << 8) + (CUInt(Class_COM.MCP39F511_Array(136)) << 16) + (CUInt(Class_COM.MCP39F511_Array(137)) << 24)
            dgv_AllRegisters.Rows(37).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(37).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x26   Voltage range monitor	07C1	N/A	N/A	RO
            Local_UInt16 = Class_COM.MCP39F511_Array(138) + Class_COM.MCP39F511_Array(139) * 256
            ' A single 16-bit register at offsets 138 and 139 sits between 32-bit ones, so the
            ' following 32-bit block starts at offset 140.
            dgv_AllRegisters.Rows(38).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(38).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x27   Fault monitor register                                   70000000h         Yes          0x00000000       _RO
            Local_Uint32 = Class_COM.MCP39F511_Array(140) + (CUInt(Class_COM.MCP39F511_Array(141)) << 8) + (CUInt(Class_COM.MCP39F511_Array(142)) << 16) + (CUInt(Class_COM.MCP39F511_Array(143)) << 24)
            dgv_AllRegisters.Rows(39).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(39).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x28   A Register reserved for future use (BIST Results for Samurai)                                0x00000001               N/A                         ‐              XXXX              RO
            Local_Uint32 = Class_COM.MCP39F511_Array(144) + (CUInt(Class_COM.MCP39F511_Array(145)) << 8) + (CUInt(Class_COM.MCP39F511_Array(146)) << 16) + (CUInt(Class_COM.MCP39F511_Array(147)) << 24)
            dgv_AllRegisters.Rows(40).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(40).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x29   Presence detection register                     N/A                0x3C08                 Yes                   0x3C08         XXXX    _RW
            Local_UInt16 = Class_COM.MCP39F511_Array(148) + Class_COM.MCP39F511_Array(149) * 256 'Cumulative Line Energy Presence and Duration Detection
            dgv_AllRegisters.Rows(41).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(41).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x2A	Cumulative line energy accumulation value REGION A
            Local_Uint32 = Class_COM.MCP39F511_Array(150) + (CUInt(Class_COM.MCP39F511_Array(151)) << 8) + (CUInt(Class_COM.MCP39F511_Array(152)) << 16) + (CUInt(Class_COM.MCP39F511_Array(153)) << 24)
            dgv_AllRegisters.Rows(42).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(42).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x2B   Cumulative line energy presence and duration detection (Cumulative Line Energy Presence and Duration Detection)	N/A	32-bit Unsigned Value(Seconds)	N/A	RO
            Local_Uint32 = Class_COM.MCP39F511_Array(154) + (CUInt(Class_COM.MCP39F511_Array(155)) << 8) + (CUInt(Class_COM.MCP39F511_Array(156)) << 16) + (CUInt(Class_COM.MCP39F511_Array(157)) << 24)
            ' Rows 42 and 43 are 32-bit values at offsets 150 to 157, the last bytes of the fifth
            ' request. Row 44 starts the sixth request at address 158.
            dgv_AllRegisters.Rows(43).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(43).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x2C Isolated Register Noise Gating
            Local_UInt16 = Class_COM.MCP39F511_Array(158) + Class_COM.MCP39F511_Array(159) * 256
            dgv_AllRegisters.Rows(44).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(44).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x2D Isolated Register reactive noise level (RO Ext ?)
            Local_UInt16 = Class_COM.MCP39F511_Array(160) + Class_COM.MCP39F511_Array(161) * 256
            dgv_AllRegisters.Rows(45).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(45).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x2E Isolated Register reactive offset
            Local_UInt16 = Class_COM.MCP39F511_Array(162) + Class_COM.MCP39F511_Array(163) * 256
            dgv_AllRegisters.Rows(46).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(46).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x2F	Cumulative line energy accumulation value REGION B
            Local_Uint32 = Class_COM.MCP39F511_Array(164) + (CUInt(Class_COM.MCP39F511_Array(165)) << 8) + (CUInt(Class_COM.MCP39F511_Array(166)) << 16) + (CUInt(Class_COM.MCP39F511_Array(167)) << 24)
            dgv_AllRegisters.Rows(47).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(47).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x30	Cumulative line energy accumulation value REGION C
            Local_Uint32 = Class_COM.MCP39F511_Array(168) + (CUInt(Class_COM.MCP39F511_Array(169)) << 8) + (CUInt(Class_COM.MCP39F511_Array(170)) << 16) + (CUInt(Class_COM.MCP39F511_Array(171)) << 24)
            dgv_AllRegisters.Rows(48).Cells(3).Value = "0x" & Local_Uint32.ToString("X8")
            Variables.MCP39F511_Array(48).RegValue = "0x" & Local_Uint32.ToString("X8")

            '0x31 isolated sample register A
            Local_UInt16 = Class_COM.MCP39F511_Array(172) + Class_COM.MCP39F511_Array(173) * 256
            ' From row 49 to row 75 every register is 16 bits, two bytes each, starting at offset
            ' 172. Row n reads offset 172 + 2×(n − 49) and the one after it. For row 57 that gives
            ' 188 and 189, the last bytes of the sixth request.
            dgv_AllRegisters.Rows(49).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(49).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x32 isolated sample register B
            Local_UInt16 = Class_COM.MCP39F511_Array(174) + Class_COM.MCP39F511_Array(175) * 256
            dgv_AllRegisters.Rows(50).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(50).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x33 isolated sample register C
            Local_UInt16 = Class_COM.MCP39F511_Array(176) + Class_COM.MCP39F511_Array(177) * 256
            dgv_AllRegisters.Rows(51).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(51).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x34 isolated sample register D
            Local_UInt16 = Class_COM.MCP39F511_Array(178) + Class_COM.MCP39F511_Array(179) * 256
            dgv_AllRegisters.Rows(52).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(52).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x35 isolated sample register E
            Local_UInt16 = Class_COM.MCP39F511_Array(180) + Class_COM.MCP39F511_Array(181) * 256
            dgv_AllRegisters.Rows(53).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(53).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x36 isolated sample register F
            Local_UInt16 = Class_COM.MCP39F511_Array(182) + Class_COM.MCP39F511_Array(183) * 256
            dgv_AllRegisters.Rows(54).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(54).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x37 isolated sample resister G
            Local_UInt16 = Class_COM.MCP39F511_Array(184) + Class_COM.MCP39F511_Array(185) * 256
            dgv_AllRegisters.Rows(55).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(55).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x38 isolated sample resister H
            Local_UInt16 = Class_COM.MCP39F511_Array(186) + Class_COM.MCP39F511_Array(187) * 256
            dgv_AllRegisters.Rows(56).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(56).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x39 isolated sample resister I
            Local_UInt16 = Class_COM.MCP39F511_Array(188) + Class_COM.MCP39F511_Array(189) * 256
            dgv_AllRegisters.Rows(57).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(57).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x3A sample register J
            Local_UInt16 = Class_COM.MCP39F511_Array(190) + Class_COM.MCP39F511_Array(191) * 256
            ' Row 58 is the first register of the seventh request (address 190), which carries
            ' rows 58 to 73, two bytes each.
            dgv_AllRegisters.Rows(58).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(58).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x3B sample register K
            Local_UInt16 = Class_COM.MCP39F511_Array(192) + Class_COM.MCP39F511_Array(193) * 256
            dgv_AllRegisters.Rows(59).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(59).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x3C sample register L
            Local_UInt16 = Class_COM.MCP39F511_Array(194) + Class_COM.MCP39F511_Array(195) * 256
            dgv_AllRegisters.Rows(60).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(60).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x3D sample register M
            Local_UInt16 = Class_COM.MCP39F511_Array(196) + Class_COM.MCP39F511_Array(197) * 256
            dgv_AllRegisters.Rows(61).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(61).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x3E sample register N
            Local_UInt16 = Class_COM.MCP39F511_Array(198) + Class_COM.MCP39F511_Array(199) * 256
            dgv_AllRegisters.Rows(62).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(62).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x3F sample register O
            Local_UInt16 = Class_COM.MCP39F511_Array(200) + Class_COM.MCP39F511_Array(201) * 256
            dgv_AllRegisters.Rows(63).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(63).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x40 sample register P
            Local_UInt16 = Class_COM.MCP39F511_Array(202) + Class_COM.MCP39F511_Array(203) * 256
            dgv_AllRegisters.Rows(64).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(64).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x41 sample register Q
            Local_UInt16 = Class_COM.MCP39F511_Array(204) + Class_COM.MCP39F511_Array(205) * 256
            dgv_AllRegisters.Rows(65).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(65).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x42 sample register R
            Local_UInt16 = Class_COM.MCP39F511_Array(206) + Class_COM.MCP39F511_Array(207) * 256
            dgv_AllRegisters.Rows(66).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(66).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x43 sample register s
            Local_UInt16 = Class_COM.MCP39F511_Array(208) + Class_COM.MCP39F511_Array(209) * 256
            dgv_AllRegisters.Rows(67).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(67).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x44 sample register t
            Local_UInt16 = Class_COM.MCP39F511_Array(210) + Class_COM.MCP39F511_Array(211) * 256
            dgv_AllRegisters.Rows(68).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(68).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x45 Sample register u
            Local_UInt16 = Class_COM.MCP39F511_Array(212) + Class_COM.MCP39F511_Array(213) * 256
            dgv_AllRegisters.Rows(69).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(69).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x46 sample register v
            Local_UInt16 = Class_COM.MCP39F511_Array(214) + Class_COM.MCP39F511_Array(215) * 256
            dgv_AllRegisters.Rows(70).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(70).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x47 sample register w
            Local_UInt16 = Class_COM.MCP39F511_Array(216) + Class_COM.MCP39F511_Array(217) * 256
            dgv_AllRegisters.Rows(71).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(71).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x48 sample register x
            Local_UInt16 = Class_COM.MCP39F511_Array(218) + Class_COM.MCP39F511_Array(219) * 256
            dgv_AllRegisters.Rows(72).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(72).RegValue = "0x" & Local_UInt16.ToString("X4")

            '0x49 sample register y
            Local_UInt16 = Class_COM.MCP39F511_Array(220) + Class_COM.MCP39F511_Array(221) * 256
            dgv_AllRegisters.Rows(73).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(73).RegValue = "0x" & Local_UInt16.ToString("X4")

            '4A sample register z
            Local_UInt16 = Class_COM.MCP39F511_Array(222) + Class_COM.MCP39F511_Array(223) * 256
            ' Row 74 reads offsets 222 and 223, the first two bytes of the final 4-byte request.
            dgv_AllRegisters.Rows(74).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(74).RegValue = "0x" & Local_UInt16.ToString("X4")

            '4B sample register A.
            Local_UInt16 = Class_COM.MCP39F511_Array(224) + Class_COM.MCP39F511_Array(225) * 256
            ' Row 75 is the last entry written. Its offsets 224 and 225 end the 226-byte range
            ' requested above, so nothing past index 225 of Class_COM.MCP39F511_Array is read. The
            ' two tab update calls that follow run only in this branch, after all 76 RegValue
            ' entries are set, and are skipped when the read is refused.
            dgv_AllRegisters.Rows(75).Cells(3).Value = "0x" & Local_UInt16.ToString("X4")
            Variables.MCP39F511_Array(75).RegValue = "0x" & Local_UInt16.ToString("X4")

            '--Update tab Calibration Registers
            UpdateCalibrationRegisters()

            '--Update tab Design Configuration Registers
            UpdateDesignConfigurationRegisters()
        Else
            ' Reached when no device has been found or an output-register read is already in
            ' progress. The same message covers both cases, no request is sent, and the grid and
            ' stored values keep whatever they held before.
            CommErrorMessage()
        End If
    End Sub

#End Region

End Class
