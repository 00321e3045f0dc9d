' Polls the meter's output registers on a form timer and turns the returned bytes into text boxes,
' LED images and the all-registers grid; it also starts or stops energy accumulation and reads the
' calibration registers. Each exchange sets Address and ReadByte (or WriteByte) on
' MCP39Fxxx_Driver.Class_COM, calls a Send_Cmd_* request, then reads the results back out of
' Class_COM.MCP39F511_Array at fixed indices, low byte first. Polling runs while
' Variables.ReadOutputRegistersInProgress is True: the start button sets it and enables the timer,
' each tick re-arms the timer, and the stop button only clears the flag so the next tick shuts the
' timer off. The write and calibration buttons show the communication error message instead of
' acting while that flag is set, so they never reuse the shared Address, byte counts and array
' during polling. Display precision comes from the per-quantity decimal settings in Variables.
Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    Private Sub pct_RecallCsvData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_RecallCsvData.Click
        frm_ReadCsvData.Show()
    End Sub

    Private Sub pct_RecallCsvData2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_RecallCsvData2.Click
        frm_ReadCvsData_2.Show()
    End Sub

    Private Sub cmd_SetDecimals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_SetDecimals.Click
        frm_SetDecimals.Show()
    End Sub


    ''' <summary>
    ''' The scaled value is a whole number of thousandths, shown with PowerFactorDecimals decimals;
    ''' only 0 to 3 produce text in string mode. Any other setting returns an empty string. In the
    ''' non-string mode the number is returned unformatted.
    ''' </summary>
    Private Function CalcPowerFactor(ByVal PowerFactor As Integer, ByVal StringFormat As Boolean) As String

        ' Tests bit 15 of the 16-bit raw value, since a nonzero And result counts as True.
        ' Inverting the low 16 bits and adding 1 turns a negative two's-complement value into its
        ' magnitude; for example 0xC000 gives 0x3FFF + 1 = 16384.
        If PowerFactor And &H8000 Then 'check sign, 0 = positive; 1 = negative 
            PowerFactor = (PowerFactor Xor &HFFFF) + 1 'perform 2's complement as per MCP39F511 datasheet
            ' Multiplying by 3051 then dividing by 100000 scales the raw count to thousandths.
            ' Because PowerFactor is an Integer, the Double quotient is rounded on assignment:
            ' 16384 * 3051 = 49,987,584, / 100000 = 499.87584, stored as 500, which reads as 0.500
            ' after the final division by 1000.
            PowerFactor = PowerFactor * 3051
            PowerFactor = PowerFactor / 100000 '3.051 * 10^-5
            ' String mode formats the thousandths with the configured number of decimals, so for
            ' magnitude 500 setting 2 yields "-0.50".
            If StringFormat Then
                Select Case Variables.PowerFactorDecimals
                    Case 0
                        Return "-" & (PowerFactor / 1000).ToString("0")
                    Case 1
                        Return "-" & (PowerFactor / 1000).ToString("0.0")
                    Case 2
                        Return "-" & (PowerFactor / 1000).ToString("0.00")
                    Case 3
                        Return "-" & (PowerFactor / 1000).ToString("0.000")
                    Case Else
                        Return ""
                End Select
            Else
                ' The Double is concatenated as text, so the number of digits is not controlled
                ' here; 500 yields "-0.5".
                Return "-" & PowerFactor / 1000
            End If
        Else
            ' Same scaling as the negative branch without the sign step; raw 0x7FFF gives 32767 *
            ' 3051 = 99,972,117, which rounds to 1000 and reads as 1 (or "1.000" with three
            ' decimals).
            PowerFactor = PowerFactor * 3051
            PowerFactor = PowerFactor / 100000 '3.051 * 10^-5
            If StringFormat Then
                Select Case Variables.PowerFactorDecimals
                    Case 0
                        Return (PowerFactor / 1000).ToString("0")
                    Case 1
                        Return (PowerFactor / 1000).ToString("0.0")
                    Case 2
                        Return (PowerFactor / 1000).ToString("0.00")
                    Case 3
                        Return (PowerFactor / 1000).ToString("0.000")
                    Case Else
                        Return ""
                End Select
            Else
                ' The Double result is converted implicitly to the String return type.
                Return PowerFactor / 1000
            End If
        End If
    End Function

    Private Sub cmd_StartReadReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_StartReadReg.Click
        ' Also lands in the error branch when polling is already running, so a second press never
        ' enables a second polling cycle.
        If MCP39Fxxx_Driver.Class_COM.DeviceFounded And Variables.ReadOutputRegistersInProgress = False Then
            Variables.ReadOutputRegistersInProgress = True
            tmr_ReadOutputRegister.Enabled = True
        Else
            CommErrorMessage()
        End If
    End Sub

    Private Sub cmd_StopReadReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_StopReadReg.Click
        ' Only clears the flag; the timer keeps its current state until its next tick sees the
        ' flag and disables itself.
        If Variables.ReadOutputRegistersInProgress Then
            Variables.ReadOutputRegistersInProgress = False
        End If
    End Sub

    ''' <summary>
    ''' One polling pass: three read requests, decode of status, measurement and energy registers,
    ''' then a re-arm of the timer.
    ''' </summary>
    Private Sub tmr_ReadOutputRegister_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_ReadOutputRegister.Tick
        Dim PowerDirectiongValue As Integer
        Dim ActivePowerIsPositive, ReactivePowerIsPositive As Boolean
        Dim RegBuffer16 As UInt16
        Dim RegBuffer32 As UInt32
        Dim RegBuffer64 As UInt64

        ' Both signs start False, so a cleared direction bit in the status word shows the matching
        ' power value as negative.
        ActivePowerIsPositive = False
        ReactivePowerIsPositive = False

        ' Stopping is completed here: a cleared flag disables the timer and leaves without any
        ' serial traffic.
        If Variables.ReadOutputRegistersInProgress = False Then
            tmr_ReadOutputRegister.Enabled = False
            tmr_ReadOutputRegister.Interval = 1000
            Exit Sub
        Else
            ' The timer is stopped for the whole pass and enabled again at the end, so the 1000 ms
            ' interval is counted from the end of one pass to the start of the next rather than
            ' between pass starts.
            tmr_ReadOutputRegister.Enabled = False
            tmr_ReadOutputRegister.Interval = 1000
        End If

        ' One 28-byte read supplies everything decoded up to the apparent power; the later code
        ' reads it from array indices 2 to 29.
        MCP39Fxxx_Driver.Class_COM.Address = SYSTEM_STATUS_ADD
        MCP39Fxxx_Driver.Class_COM.ReadByte = 28
        MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()
        ' CUInt widens the high byte before the shift; shifting a Byte by 8 would have its count
        ' masked to 0 and give the byte unchanged. Bytes 0x34, 0x12 give 0x1234.
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(2) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(3)) << 8)
        ' Shows the status word as 16 binary digits with leading zeros, for example 1 becomes
        ' 0b0000000000000001.
        dgv_AllRegisters.Item(3, 1).Value = "0b" & Convert.ToString(RegBuffer16, 2).PadLeft(16, "0")

        ' Every LED is first reset to grey so that a bit that clears between passes turns its LED
        ' off again.
        SystemStatusRegPctBox(0).BackgroundImage = My.Resources.grey_led_md_24x24
        If RegBuffer16 And 1 Then SystemStatusRegPctBox(0).BackgroundImage = My.Resources.green_led_md_24x24

        SystemStatusRegPctBox(1).BackgroundImage = My.Resources.grey_led_md_24x24
        If RegBuffer16 And 2 Then SystemStatusRegPctBox(1).BackgroundImage = My.Resources.green_led_md_24x24

        SystemStatusRegPctBox(2).BackgroundImage = My.Resources.grey_led_md_24x24
        If RegBuffer16 And 4 Then SystemStatusRegPctBox(2).BackgroundImage = My.Resources.green_led_md_24x24

        SystemStatusRegPctBox(3).BackgroundImage = My.Resources.grey_led_md_24x24
        If RegBuffer16 And 8 Then SystemStatusRegPctBox(3).BackgroundImage = My.Resources.green_led_md_24x24

        SystemStatusRegPctBox(4).BackgroundImage = My.Resources.grey_led_md_24x24
        ' Bit 4 also records the active power direction used when the active power text is built
        ' below.
        If RegBuffer16 And 16 Then
            ActivePowerIsPositive = True
            SystemStatusRegPctBox(4).BackgroundImage = My.Resources.green_led_md_24x24
        End If

        SystemStatusRegPctBox(5).BackgroundImage = My.Resources.grey_led_md_24x24
        ' Bit 5 likewise records the reactive power direction.
        If RegBuffer16 And 32 Then
            ReactivePowerIsPositive = True
            SystemStatusRegPctBox(5).BackgroundImage = My.Resources.green_led_md_24x24
        End If

        SystemStatusRegPctBox(6).BackgroundImage = My.Resources.grey_led_md_24x24
        If RegBuffer16 And 64 Then SystemStatusRegPctBox(6).BackgroundImage = My.Resources.green_led_md_24x24
        'bits 7 to 9 are reserved

        SystemStatusRegPctBox(7).BackgroundImage = My.Resources.grey_led_md_24x24
        ' Bits 10 and 11 drive LEDs 7 and 8, so LED index and bit number differ from here on.
        If RegBuffer16 And 1024 Then SystemStatusRegPctBox(7).BackgroundImage = My.Resources.green_led_md_24x24

        SystemStatusRegPctBox(8).BackgroundImage = My.Resources.grey_led_md_24x24
        If RegBuffer16 And 2048 Then SystemStatusRegPctBox(8).BackgroundImage = My.Resources.green_led_md_24x24

        'bits 12 to 15 are reserved

        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(6) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(7)) << 8)
        dgv_AllRegisters.Item(3, 3).Value = "0x" & RegBuffer16.ToString("X4")
        ' Divides the raw value by a power of ten; raw 2305 with one voltage decimal shows 230.5.
        OutputRegTextBox(0).Text = RegBuffer16 / (10 ^ Variables.VoltageDecimals)

        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(9)) << 8)
        dgv_AllRegisters.Item(3, 4).Value = "0x" & RegBuffer16.ToString("X4")
        OutputRegTextBox(1).Text = RegBuffer16 / (10 ^ Variables.FrequencyDecimals)

        ' Held in an Integer because CalcPowerFactor takes an Integer and does its own 16-bit sign
        ' handling.
        PowerDirectiongValue = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(12) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(13)) << 8)
        dgv_AllRegisters.Item(3, 6).Value = "0x" & PowerDirectiongValue.ToString("X4")
        ' The literal 0 is taken as False, so the power factor goes through the unformatted path
        ' and PowerFactorDecimals does not affect this text box.
        OutputRegTextBox(2).Text = CalcPowerFactor(PowerDirectiongValue, 0)

        ' Four bytes are combined low byte first into an unsigned 32-bit value; each upper byte is
        ' widened with CUInt before shifting.
        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(14)) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(15)) << 8) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(16)) << 16) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(17)) << 24)

        dgv_AllRegisters.Item(3, 7).Value = "0x" & RegBuffer32.ToString("X8")
        OutputRegTextBox(3).Text = RegBuffer32 / (10 ^ Variables.CurrentDecimals)

        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(18)) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(19)) << 8) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(20)) << 16) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(21)) << 24)
        dgv_AllRegisters.Item(3, 8).Value = "0x" & RegBuffer32.ToString("X8")
        OutputRegTextBox(4).Text = RegBuffer32 / (10 ^ Variables.ActivePowerDecimals)
        ' The register holds only a magnitude; the sign comes from status bit 4 read above, and
        ' the text is rebuilt with a leading minus when that bit was clear.
        If Not ActivePowerIsPositive Then OutputRegTextBox(4).Text = "-" & RegBuffer32 / (10 ^ Variables.ActivePowerDecimals)

        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(22)) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(23)) << 8) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(24)) << 16) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(25)) << 24)
        dgv_AllRegisters.Item(3, 9).Value = "0x" & RegBuffer32.ToString("X8")
        OutputRegTextBox(5).Text = RegBuffer32 / (10 ^ Variables.ReactivePowerDecimals)
        ' Same rule with status bit 5 for reactive power.
        If Not ReactivePowerIsPositive Then OutputRegTextBox(5).Text = "-" & RegBuffer32 / (10 ^ Variables.ReactivePowerDecimals)

        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(26)) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(27)) << 8) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(28)) << 16) +
                      (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(29)) << 24)
        dgv_AllRegisters.Item(3, 10).Value = "0x" & RegBuffer32.ToString("X8")
        ' Apparent power has no direction bit and is always shown unsigned.
        OutputRegTextBox(6).Text = RegBuffer32 / (10 ^ Variables.ApparentPowerDecimals)

        ' Second request of the pass, 32 bytes covering the four 64-bit counters read from indices
        ' 30 to 61.
        MCP39Fxxx_Driver.Class_COM.Address = IMPORT_ACTIVE_ENERGY_COUNT_ADD
        MCP39Fxxx_Driver.Class_COM.ReadByte = 32
        MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()

        ' CULng widens each byte so shifts of 32 to 56 bits stay inside a 64-bit value.
        RegBuffer64 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(30)) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(31)) << 8) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(32)) << 16) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(33)) << 24) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(34)) << 32) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(35)) << 40) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(36)) << 48) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(37)) << 56)
        ' The counters are shown as raw integers, with no decimal scaling.
        OutputRegTextBox(7).Text = RegBuffer64
        dgv_AllRegisters.Item(3, 11).Value = "0x" & RegBuffer64.ToString("X16")

        RegBuffer64 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(38)) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(39)) << 8) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(40)) << 16) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(41)) << 24) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(42)) << 32) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(43)) << 40) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(44)) << 48) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(45)) << 56)
        OutputRegTextBox(8).Text = RegBuffer64
        dgv_AllRegisters.Item(3, 12).Value = "0x" & RegBuffer64.ToString("X16")

        RegBuffer64 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(46)) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(47)) << 8) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(48)) << 16) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(49)) << 24) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(50)) << 32) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(51)) << 40) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(52)) << 48) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(53)) << 56)
        OutputRegTextBox(9).Text = RegBuffer64
        dgv_AllRegisters.Item(3, 13).Value = "0x" & RegBuffer64.ToString("X16")

        RegBuffer64 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(54)) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(55)) << 8) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(56)) << 16) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(57)) << 24) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(58)) << 32) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(59)) << 40) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(60)) << 48) +
                      (CULng(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(61)) << 56)
        OutputRegTextBox(10).Text = RegBuffer64
        dgv_AllRegisters.Item(3, 14).Value = "0x" & RegBuffer64.ToString("X16")

        ' Two further reads, 4 bytes and then 24 bytes, run before UpdateMinMaxRegisters is
        ' called.
        MCP39Fxxx_Driver.Class_COM.Address = MINMAX_POINTER_1_ADD
        MCP39Fxxx_Driver.Class_COM.ReadByte = 4
        MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()

        MCP39Fxxx_Driver.Class_COM.Address = MINIMUM_RECORD_1_ADD
        MCP39Fxxx_Driver.Class_COM.ReadByte = 24
        MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()

        UpdateMinMaxRegisters()

        ' Re-arming only at the end means an exception earlier in the pass leaves the timer
        ' disabled.
        tmr_ReadOutputRegister.Enabled = True
    End Sub

    Private Sub cmd_StartEnergyAccumulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_StartEnergyAccumulation.Click
        If MCP39Fxxx_Driver.Class_COM.DeviceFounded And Variables.ReadOutputRegistersInProgress = False Then
            MCP39Fxxx_Driver.Class_COM.Address = ENERGY_CONTROL_ADD
            ' The array is indexed by register address, so the two bytes are placed at Address and
            ' Address + 1 as low and high bytes; 1 followed by 0 forms the 16-bit value 1.
            MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39Fxxx_Driver.Class_COM.Address) = 1
            MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39Fxxx_Driver.Class_COM.Address + 1) = 0
            MCP39Fxxx_Driver.Class_COM.WriteByte = 2
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_WriteData_Request()
            ' The save-to-flash request is sent after the register write has gone out.
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_SaveToFlash_Request()
        Else
            CommErrorMessage()
        End If
    End Sub

    Private Sub cmd_StopAndResetEnergyAccumulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_StopAndResetEnergyAccumulation.Click
        If MCP39Fxxx_Driver.Class_COM.DeviceFounded And Variables.ReadOutputRegistersInProgress = False Then
            MCP39Fxxx_Driver.Class_COM.Address = ENERGY_CONTROL_ADD
            ' Same two-byte write as the start handler, but with value 0.
            MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39Fxxx_Driver.Class_COM.Address) = 0
            MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39Fxxx_Driver.Class_COM.Address + 1) = 0
            MCP39Fxxx_Driver.Class_COM.WriteByte = 2
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_WriteData_Request()
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_SaveToFlash_Request()
        Else
            CommErrorMessage()
        End If
    End Sub

    Private Sub cmd_ReadCalibrationRegisters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ReadCalibrationRegisters.Click
        If MCP39Fxxx_Driver.Class_COM.DeviceFounded And Variables.ReadOutputRegistersInProgress = False Then
            MCP39Fxxx_Driver.Class_COM.Address = CALIBRATION_REGISTER_DELIMITER_ADD
            ' Requests 28 bytes; UpdateCalibrationRegisters then reads the results from array
            ' indices 96 to 121.
            MCP39Fxxx_Driver.Class_COM.ReadByte = 28
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()
            UpdateCalibrationRegisters()
        Else
            CommErrorMessage()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Decodes ten calibration registers, writing each to a text box, to column 3 of grid rows 24
    ''' to 33, and as hex text to the RegValue of the Variables.MCP39F511_Array entry with the same
    ''' index as the grid row.
    ''' </summary>
    Private Function UpdateCalibrationRegisters() As Boolean
        Dim RegBuffer16 As UInt16
        Dim RegBuffer32 As UInt32

        'Address 0x5E (94) 
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(96) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(97)) << 8)
        ' Assigning the UInt16 to Text shows it as an unsigned decimal; these first four registers
        ' get no sign handling.
        CalibRegTextBox(0).Text = RegBuffer16
        dgv_AllRegisters.Item(3, 24).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(24).RegValue = "0x" & RegBuffer16.ToString("X4")

        'Address 0x60 (96) 
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(98) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(99)) << 8)
        CalibRegTextBox(1).Text = RegBuffer16
        dgv_AllRegisters.Item(3, 25).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(25).RegValue = "0x" & RegBuffer16.ToString("X4")

        '0x62 (98)
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(100) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(101)) << 8)
        CalibRegTextBox(2).Text = RegBuffer16
        dgv_AllRegisters.Item(3, 26).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(26).RegValue = "0x" & RegBuffer16.ToString("X4")

        '0x64 (100)
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(102) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(103)) << 8)
        CalibRegTextBox(3).Text = RegBuffer16
        dgv_AllRegisters.Item(3, 27).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(27).RegValue = "0x" & RegBuffer16.ToString("X4")

        '0x66 (102)
        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(104)) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(105)) << 8) +
       (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(106)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(107)) << 24)
        dgv_AllRegisters.Item(3, 28).Value = "0x" & RegBuffer32.ToString("X8")
        Variables.MCP39F511_Array(28).RegValue = "0x" & RegBuffer32.ToString("X8")


        ' The unsigned text is written first and is replaced only when the value is negative.
        CalibRegTextBox(4).Text = RegBuffer32
        ' The 64-bit mask and the zero-extended UInt32 leave only bit 31 to test, so this is the
        ' sign test of a 32-bit two's-complement value.
        If RegBuffer32 And &HFFFFFFFF80000000 Then
            ' Not and +1 give the magnitude, and adding the Integer 1 widens the sum to Long so
            ' 0x80000000 gives 2147483648 without overflow; 0xFFFFFF9C gives 99 + 1 = 100 and the
            ' next line shows "-100".
            CalibRegTextBox(4).Text = (Not RegBuffer32) + 1
            CalibRegTextBox(4).Text = "-" + CalibRegTextBox(4).Text
        End If


        '0x6A (106)
        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(108)) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(109)) << 8) +
       (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(110)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(111)) << 24)
        dgv_AllRegisters.Item(3, 29).Value = "0x" & RegBuffer32.ToString("X8")
        Variables.MCP39F511_Array(29).RegValue = "0x" & RegBuffer32.ToString("X8")
        CalibRegTextBox(5).Text = RegBuffer32
        ' Same signed 32-bit display rule as the previous register.
        If RegBuffer32 And &HFFFFFFFF80000000 Then
            CalibRegTextBox(5).Text = (Not RegBuffer32) + 1
            CalibRegTextBox(5).Text = "-" + CalibRegTextBox(5).Text
        End If


        '0x6E (110)
        RegBuffer32 = (MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(112)) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(113)) << 8) +
       (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(114)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(115)) << 24)
        dgv_AllRegisters.Item(3, 30).Value = "0x" & RegBuffer32.ToString("X8")
        Variables.MCP39F511_Array(30).RegValue = "0x" & RegBuffer32.ToString("X8")
        CalibRegTextBox(6).Text = RegBuffer32
        If RegBuffer32 And &HFFFFFFFF80000000 Then
            CalibRegTextBox(6).Text = (Not RegBuffer32) + 1
            CalibRegTextBox(6).Text = "-" + CalibRegTextBox(6).Text
        End If

        '0x72 (114)
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(116) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(117)) << 8)
        dgv_AllRegisters.Item(3, 31).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(31).RegValue = "0x" & RegBuffer16.ToString("X4")
        CalibRegTextBox(7).Text = RegBuffer16
        ' 16-bit signed register: bit 15 is the sign, and the Integer sum holds 32768 when the raw
        ' value is 0x8000. For example 0xFFF6 becomes 9 + 1 = 10, shown as "-10".
        If RegBuffer16 And &H8000 Then
            CalibRegTextBox(7).Text = (Not RegBuffer16) + 1
            CalibRegTextBox(7).Text = "-" + CalibRegTextBox(7).Text
        End If

        '0x74 (116)
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(118) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(119)) << 8)
        dgv_AllRegisters.Item(3, 32).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(32).RegValue = "0x" & RegBuffer16.ToString("X4")
        CalibRegTextBox(8).Text = RegBuffer16
        ' Same signed 16-bit display rule as the previous register.
        If RegBuffer16 And &H8000 Then
            CalibRegTextBox(8).Text = (Not RegBuffer16) + 1
            CalibRegTextBox(8).Text = "-" + CalibRegTextBox(8).Text
        End If

        '0x76 (118)
        RegBuffer16 = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(120) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(121)) << 8)
        ' The last register is shown unsigned, like the first four.
        CalibRegTextBox(9).Text = RegBuffer16
        dgv_AllRegisters.Item(3, 33).Value = "0x" & RegBuffer16.ToString("X4")
        Variables.MCP39F511_Array(33).RegValue = "0x" & RegBuffer16.ToString("X4")
        ' The nonzero value converts to True for the Boolean return type; the handler above
        ' ignores the result.
        Return 1
    End Function
End Class
