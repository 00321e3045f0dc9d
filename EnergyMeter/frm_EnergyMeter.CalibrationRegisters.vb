' Handles the ten calibration register inputs of the energy meter form, and reads the design
' configuration registers from the device through Class_COM. A box's position in CalibRegTextBox
' and CalibRegCheckBox sets its register width and its device address. Together with
' CALIBRATE_REGISTERS_OFFSET, that position also sets its row in both the form's MCP39F511_Array
' and dgv_AllRegisters, so the two arrays and the Select cases here must keep the same order.
' Typed values are filtered on KeyPress, then clamped to range and encoded as hex on LostFocus,
' and only checked registers are sent when the write button is clicked. The read button sends
' three read requests, then decodes the raw bytes left in Class_COM.MCP39F511_Array into text
' boxes, check boxes, combo boxes, the grid and the register table; user edits set
' Project_Modified.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports MCP39Fxxx_Driver

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

#Region "EVENT -> Calibration Registers"
    '******************************************************************************************************
    '* EVENT -> Calibration Registers
    '******************************************************************************************************
    Private Sub txt_CalibrationRegisters_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ApparentPowerDivisor.LostFocus, txt_PhaseCompensation.LostFocus, txt_DcOffsetCurrent.LostFocus, txt_OffsetReactivePower.LostFocus, txt_OffsetActivePower.LostFocus, txt_OffsetCurrentRMS.LostFocus, txt_GainReactivePower.LostFocus, txt_GainActivePower.LostFocus, txt_GainVoltageRMS.LostFocus, txt_GainCurrentRMS.LostFocus
        ' Stores the edited text of one calibration box in the register table and the grid. The
        ' sender is found by name in CalibRegTextBox, and its index picks the encoding: 0 to 3 and
        ' 9 are unsigned 16-bit, 4 to 6 are signed 32-bit, and 7 and 8 are signed 16-bit.
        Dim Cntr As Integer

        For Cntr = 0 To UBound(CalibRegTextBox)
            If CalibRegTextBox(Cntr).Name = CType(sender, TextBox).Name Then
                ' An empty box or a lone minus sign is left as typed and nothing is stored, so the
                ' register keeps its previous RegValue.
                If CalibRegTextBox(Cntr).Text = "" Or CalibRegTextBox(Cntr).Text = "-" Then Return

                Select Case Cntr
                    Case 0 To 3, 9
                        ' Unsigned registers can't hold a sign, so any minus is dropped rather
                        ' than refused; for example, -12 in box 2 becomes 12 and is stored as
                        ' 0x000C.
                        If InStr(1, CalibRegTextBox(Cntr).Text, "-") > 0 Then CalibRegTextBox(Cntr).Text = Replace(CalibRegTextBox(Cntr).Text, "-", "")
                        ' CDbl raises InvalidCastException on text that is not a number, so the
                        ' box must hold numeric text by now. A value above the limit is replaced
                        ' by the limit itself, and the user sees that value in the box.
                        If CDbl(CalibRegTextBox(Cntr).Text) > MAX_16BIT_UNSIGNED Then CalibRegTextBox(Cntr).Text = MAX_16BIT_UNSIGNED
                        ' The same hex string goes to the register table and to column 3 of the
                        ' grid at the same row, which keeps both in step.
                        MCP39F511_Array(Cntr + CALIBRATE_REGISTERS_OFFSET).RegValue = "0x" + CUShort(CalibRegTextBox(Cntr).Text).ToString("X4")
                        dgv_AllRegisters.Item(3, Cntr + CALIBRATE_REGISTERS_OFFSET).Value = "0x" + CUShort(CalibRegTextBox(Cntr).Text).ToString("X4")
                    Case 4 To 6
                        ' Values are clamped at both ends before CInt, so the conversion can't
                        ' overflow. Negative values are written in two's complement, so -1 is
                        ' stored as 0xFFFFFFFF.
                        If CDbl(CalibRegTextBox(Cntr).Text) > MAX_32BIT_SIGNED_P Then CalibRegTextBox(Cntr).Text = MAX_32BIT_SIGNED_P
                        If CDbl(CalibRegTextBox(Cntr).Text) < MAX_32BIT_SIGNED_N Then CalibRegTextBox(Cntr).Text = MAX_32BIT_SIGNED_N
                        MCP39F511_Array(Cntr + CALIBRATE_REGISTERS_OFFSET).RegValue = "0x" + CInt(CalibRegTextBox(Cntr).Text).ToString("X8")
                        dgv_AllRegisters.Item(3, Cntr + CALIBRATE_REGISTERS_OFFSET).Value = "0x" + CInt(CalibRegTextBox(Cntr).Text).ToString("X8")
                    Case 7 To 8
                        If CDbl(CalibRegTextBox(Cntr).Text) > MAX_16BIT_SIGNED_P Then CalibRegTextBox(Cntr).Text = MAX_16BIT_SIGNED_P
                        If CDbl(CalibRegTextBox(Cntr).Text) < MAX_16BIT_SIGNED_N Then CalibRegTextBox(Cntr).Text = MAX_16BIT_SIGNED_N
                        ' CShort followed by X4 gives the 16-bit two's complement form, so -1
                        ' becomes 0xFFFF and 100 becomes 0x0064.
                        MCP39F511_Array(Cntr + CALIBRATE_REGISTERS_OFFSET).RegValue = "0x" + CShort(CalibRegTextBox(Cntr).Text).ToString("X4")
                        dgv_AllRegisters.Item(3, Cntr + CALIBRATE_REGISTERS_OFFSET).Value = "0x" + CShort(CalibRegTextBox(Cntr).Text).ToString("X4")
                End Select

                ' Set only for the box that matched, and only after a value has been stored.
                Project_Modified = True
            End If
        Next

    End Sub

    Private Sub txt_CalibrationRegisters_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_ApparentPowerDivisor.KeyPress, txt_PhaseCompensation.KeyPress, txt_DcOffsetCurrent.KeyPress, txt_OffsetReactivePower.KeyPress, txt_OffsetActivePower.KeyPress, txt_OffsetCurrentRMS.KeyPress, txt_GainReactivePower.KeyPress, txt_GainActivePower.KeyPress, txt_GainVoltageRMS.KeyPress, txt_GainCurrentRMS.KeyPress
        ' Filters keystrokes for the calibration boxes. A key for which Process_Number_Only
        ' returns False goes on to the minus, backspace and Enter/Esc/Tab checks, and a key that
        ' passes none of them is swallowed by setting e.Handled. On Enter only the upper limit is
        ' enforced; the lower limit and the write to the register table are left to the LostFocus
        ' handler.
        Dim Cntr_1 As Integer

        If Process_Number_Only(e) = False Then
            If Process_Minus_Only(e) Then
                For Cntr_1 = 0 To UBound(CalibRegTextBox)
                    If CalibRegTextBox(Cntr_1).Name = CType(sender, TextBox).Name Then
                        If Process_Minus_Only(e) Then
                            ' A minus is accepted only as the first character of an empty box;
                            ' once the box holds any text, a minus is swallowed.
                            If CalibRegTextBox(Cntr_1).TextLength >= 1 Then
                                e.Handled = True
                                Return
                            Else
                                ' In an empty box the minus is swallowed for the unsigned
                                ' registers, 0 to 3 and 9. For the signed ones it is let through,
                                ' because the handler returns without setting Handled.
                                Select Case Cntr_1
                                    Case 0 To 3, 9
                                        CalibRegTextBox(Cntr_1).Text = ""
                                        e.Handled = True
                                        Return
                                    Case Else
                                        Return
                                End Select

                            End If
                        End If

                        Select Case Cntr_1
                            Case 4 To 6
                                If CDbl(CalibRegTextBox(Cntr_1).Text) < MAX_32BIT_SIGNED_N Then CalibRegTextBox(Cntr_1).Text = MAX_32BIT_SIGNED_N
                                Project_Modified = True
                                Return
                            Case 7 To 8
                                If CDbl(CalibRegTextBox(Cntr_1).Text) < MAX_16BIT_SIGNED_N Then CalibRegTextBox(Cntr_1).Text = MAX_16BIT_SIGNED_N
                                Project_Modified = True
                                Return
                                '-------------------------------------------------------------------
                        End Select
                    End If
                Next
            End If

            ' Keys accepted by Process_CancBackSpace_Only pass through untouched. Keys accepted by
            ' Process_EnterEscTab_Only go on to the Enter check below, and every other key that
            ' failed the number test is discarded.
            If Process_CancBackSpace_Only(e) Then Return
            If Not (Process_EnterEscTab_Only(e)) Then
                e.Handled = True
                Return
            End If

        End If

        ' Keys.Enter and the carriage-return character both have the value 13, so this catches the
        ' Enter key. The text is only clamped here; the value reaches the register table when the
        ' box loses focus.
        If Asc(e.KeyChar) = Keys.Enter Then
            For Cntr_1 = 0 To UBound(CalibRegTextBox)
                If CalibRegTextBox(Cntr_1).Name = CType(sender, TextBox).Name Then
                    Select Case Cntr_1
                        Case 0 To 3, 9
                            ' A box holding only a minus sign, or nothing at all, is left alone
                            ' because it can't be converted.
                            If CalibRegTextBox(Cntr_1).Text.Length > 0 And CalibRegTextBox(Cntr_1).Text = "-" Then
                                Return
                            End If
                            If CalibRegTextBox(Cntr_1).Text = "" Then Return
                            If CDbl(CalibRegTextBox(Cntr_1).Text) > MAX_16BIT_UNSIGNED Then CalibRegTextBox(Cntr_1).Text = MAX_16BIT_UNSIGNED
                            '-----------------------------------------------------------------------------------------
                        Case 4 To 6
                            If CalibRegTextBox(Cntr_1).Text.Length > 0 And CalibRegTextBox(Cntr_1).Text = "-" Then
                                Return
                            End If
                            If CalibRegTextBox(Cntr_1).Text = "" Then Return
                            ' Only the upper bound is applied on Enter; a signed value below
                            ' MAX_32BIT_SIGNED_N or MAX_16BIT_SIGNED_N is corrected later by
                            ' LostFocus.
                            If CDbl(CalibRegTextBox(Cntr_1).Text) > MAX_32BIT_SIGNED_P Then CalibRegTextBox(Cntr_1).Text = MAX_32BIT_SIGNED_P
                            '-----------------------------------------------------------------------------------------
                        Case 7 To 8
                            If CalibRegTextBox(Cntr_1).Text.Length > 0 And CalibRegTextBox(Cntr_1).Text = "-" Then
                                Return
                            End If
                            If CalibRegTextBox(Cntr_1).Text = "" Then Return
                            If CDbl(CalibRegTextBox(Cntr_1).Text) > MAX_16BIT_SIGNED_P Then CalibRegTextBox(Cntr_1).Text = MAX_16BIT_SIGNED_P
                            '-----------------------------------------------------------------------------------------
                    End Select

                    ' Set whenever the matching box passes the empty and minus checks, even if the
                    ' clamp changed nothing.
                    Project_Modified = True
                End If
            Next
        End If

    End Sub

    Private Sub txt_CalibrationRegisters_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ApparentPowerDivisor.TextChanged, txt_PhaseCompensation.TextChanged, txt_DcOffsetCurrent.TextChanged, txt_OffsetReactivePower.TextChanged, txt_OffsetActivePower.TextChanged, txt_OffsetCurrentRMS.TextChanged, txt_GainReactivePower.TextChanged, txt_GainActivePower.TextChanged, txt_GainVoltageRMS.TextChanged, txt_GainCurrentRMS.TextChanged
        Dim Cntr As Integer

        If Abort_Event Then Return
        Try
            For Cntr = 0 To UBound(CalibRegTextBox)
                If StrComp(CalibRegTextBox(Cntr).Name, CType(sender, TextBox).Name, vbTextCompare) = 0 Then
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub chk_CalibrationRegisters_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ApparentPowerDivisor.CheckedChanged, chk_PhaseCompensation.CheckedChanged, chk_DcOffsetCurrent.CheckedChanged, chk_OffsetReactivePower.CheckedChanged, chk_OffsetActivePower.CheckedChanged, chk_OffsetCurrentRMS.CheckedChanged, chk_GainReactivePower.CheckedChanged, chk_GainActivePower.CheckedChanged, chk_GainVoltageRMS.CheckedChanged, chk_GainCurrentRMS.CheckedChanged
        ' Keeps ChkCalRegValue as a bit mask of the checked calibration boxes, with bit n
        ' mirroring CalibRegCheckBox(n).
        Dim cntr As Integer

        ' While Abort_Event is set, check changes leave both the mask and Project_Modified
        ' untouched.
        If Abort_Event Then Return

        For cntr = 0 To UBound(CalibRegCheckBox)
            If CalibRegCheckBox(cntr).Name = CType(sender, CheckBox).Name Then
                If CalibRegCheckBox(cntr).Checked Then
                    ' For box 3, 1 << 3 is 8, so checking it ORs in &H8 and unchecking it ANDs
                    ' with Not 8, which clears only that bit. CUShort narrows the Integer result
                    ' back to 16 bits.
                    ChkCalRegValue = CUShort(ChkCalRegValue Or (1 << cntr))
                Else
                    ChkCalRegValue = CUShort(ChkCalRegValue And (Not (1 << cntr)))
                End If
                Project_Modified = True
            End If
        Next

    End Sub

    Private Sub cmd_WriteCalibrationRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_WriteCalibrationRegisters.Click
        ' Sends every checked calibration register to the device, and follows each write with a
        ' save-to-flash request, so each register is saved to flash as soon as it is written.
        Dim Cntr As Integer

        ' CompileData runs before the connection check, so it also runs when the write is refused.
        CompileData()
        ' Writes are sent only when a device has been found and no output register read is in
        ' progress; otherwise CommErrorMessage is called instead.
        If Class_COM.DeviceFounded = True And ReadOutputRegistersInProgress = False Then
            '--------------------------------------------------------------------------------------------
            'Calibration Registers : Gain Current RMS, Gain Voltage RMS, Gain Active Power, gain Reactive Power, Gain Apparent Power Divisor
            '                        Offset Current RMS, Offset Active Power, Offset Reactive Power
            '                        Phase Compensation, DC Offset Current
            '--------------------------------------------------------------------------------------------
            For Cntr = 0 To CalibRegCheckBox.Length - 1
                ' Unchecked registers are skipped. WriteByte is the byte count and matches the
                ' widths used on LostFocus: 4 bytes for boxes 4 to 6 and 2 bytes for all the rest.
                If CalibRegCheckBox(Cntr).Checked Then
                    Select Case Cntr
                        Case 0
                            Class_COM.Address = GAIN_CURRENT_RMS_ADD
                            Class_COM.WriteByte = 2
                        Case 1
                            Class_COM.Address = GAIN_VOLTAGE_RMS_ADD
                            Class_COM.WriteByte = 2
                        Case 2
                            Class_COM.Address = GAIN_ACTIVE_POWER_ADD
                            Class_COM.WriteByte = 2
                        Case 3
                            Class_COM.Address = GAIN_REACTIVE_POWER_ADD
                            Class_COM.WriteByte = 2
                        Case 4
                            Class_COM.Address = OFFSET_CURRENT_RMS_ADD
                            Class_COM.WriteByte = 4
                        Case 5
                            Class_COM.Address = OFFSET_ACTIVE_POWER_ADD
                            Class_COM.WriteByte = 4
                        Case 6
                            Class_COM.Address = OFFSET_REACTIVE_POWER_ADD
                            Class_COM.WriteByte = 4
                        Case 7
                            Class_COM.Address = DC_OFFSET_CURRENT_ADD
                            Class_COM.WriteByte = 2
                        Case 8
                            Class_COM.Address = PHASE_COMPENSATION_ADD
                            Class_COM.WriteByte = 2
                        Case 9
                            Class_COM.Address = APPARENT_POWER_DIVISOR_ADD
                            Class_COM.WriteByte = 2
                    End Select
                    ' Address and WriteByte are set just before each pair of requests, so both
                    ' calls use the register chosen in this pass of the loop.
                    Class_COM.Send_Cmd_WriteData_Request()
                    Class_COM.Send_Cmd_SaveToFlash_Request()
                End If
            Next

        Else
            Call CommErrorMessage()
        End If

    End Sub

#End Region

#Region "Design Configuration Register Management"
    '****************************************************************************************
    ' Procedure Name     : cmd_ReadDesignConfigurationRegisters_Click()
    '
    ' Description        : Read Design Configuration Registers
    '
    ' Arguments          : None
    ' Return             : None
    '****************************************************************************************
    Private Sub cmd_ReadDesignConfigurationRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_ReadDesignConfigurationRegisters.Click

        ' Three reads fill Class_COM.MCP39F511_Array before the decode: a 28-byte block starting
        ' at the system configuration address, then 2 bytes each for the accumulator interval and
        ' the no-load threshold. Address and ReadByte are set again before each request.
        If Class_COM.DeviceFounded = True And ReadOutputRegistersInProgress = False Then
            Class_COM.Address = SYSTEM_CONFIGURATION_ADD
            Class_COM.ReadByte = 28
            Class_COM.Send_Cmd_ReadData_Request()
            Class_COM.Address = ACCUMULATOR_INTERVAL_PARAMETER_ADD
            Class_COM.ReadByte = 2
            Class_COM.Send_Cmd_ReadData_Request()
            Class_COM.Address = NO_LOAD_THRESHOLD_ADD
            Class_COM.ReadByte = 2
            Class_COM.Send_Cmd_ReadData_Request()
            ' Decoding follows the three requests directly and works on whatever bytes they left
            ' in the buffer.
            Call UpdateDesignConfigurationRegisters()
        Else
            Call CommErrorMessage()
        End If

    End Sub

    '****************************************************************************************
    ' Procedure Name     : UpdateDesignConfigurationRegisters()
    '
    ' Description        : Update the "Design Configuration Register" Text Boxes
    '
    ' Arguments          : None
    ' Return             : True
    '****************************************************************************************
    Private Function UpdateDesignConfigurationRegisters() As Boolean
        ' Decodes raw bytes from Class_COM.MCP39F511_Array, a byte buffer, into the form's
        ' controls. It also writes them to the form's own MCP39F511_Array register table and to
        ' dgv_AllRegisters, whose rows 34 to 41, 44 and 75 line up with each other. Multi-byte
        ' values are little-endian, so the lowest buffer index is the least significant byte.
        Dim TempData32bit As UInteger
        Dim TempData16Bit As UShort

        ' Example: bytes 122 to 125 holding 01 00 00 80 assemble to &H80000001. Offsets 122 to 149
        ' are exactly 28 bytes, the size of the block read from the system configuration address.
        TempData32bit = (CUInt(Class_COM.MCP39F511_Array(122)) + (CUInt(Class_COM.MCP39F511_Array(123)) << 8) + (CUInt(Class_COM.MCP39F511_Array(124)) << 16) + (CUInt(Class_COM.MCP39F511_Array(125)) << 24))
        TempSystemConfigurationRegister = TempData32bit
        ' The system configuration register is shown in binary, padded to 32 digits, rather than
        ' in hex. UpdateSystemConfReg then spreads its fields over the form's controls.
        dgv_AllRegisters.Item(3, 34).Value = "0b" + Convert.ToString(TempData32bit, 2).PadLeft(32, "0"c)
        MCP39F511_Array(34).RegValue = "0b" + Convert.ToString(TempData32bit, 2).PadLeft(32, "0"c)
        UpdateSystemConfReg(TempData32bit)

        TempData32bit = (CUInt(Class_COM.MCP39F511_Array(126)) + (CUInt(Class_COM.MCP39F511_Array(127)) << 8) + (CUInt(Class_COM.MCP39F511_Array(128)) << 16) + (CUInt(Class_COM.MCP39F511_Array(129)) << 24))
        ' The mask &H1FFF0FFF clears bits 12 to 15 and 29 to 31 before the value is stored, shown
        ' or decoded. That leaves the 25 bits that UpdateSystemEventReg maps to check boxes.
        TempEventConfigurationReister = TempData32bit And &H1FFF0FFF
        dgv_AllRegisters.Item(3, 35).Value = "0b" + Convert.ToString(TempData32bit And &H1FFF0FFF, 2).PadLeft(32, "0"c)
        MCP39F511_Array(35).RegValue = "0b" + Convert.ToString(TempData32bit And &H1FFF0FFF, 2).PadLeft(32, "0"c)
        UpdateSystemEventReg(TempData32bit And &H1FFF0FFF)

        ' Only the three bytes 130 to 132 form this value, and byte 133 is not used. Example:
        ' 130=&H10, 131=&H20 and 132=&H03 give &H032010, which box 0 shows as 204816.
        TempData32bit = (CUInt(Class_COM.MCP39F511_Array(130)) + (CUInt(Class_COM.MCP39F511_Array(131)) << 8) + (CUInt(Class_COM.MCP39F511_Array(132)) << 16))
        DesignConfRegTextBox(0).Text = TempData32bit
        dgv_AllRegisters.Item(3, 36).Value = "0x" + TempData32bit.ToString("X8")
        MCP39F511_Array(36).RegValue = "0x" + TempData32bit.ToString("X8")

        ' Boxes 1 to 3 show the same three bytes one at a time, most significant first; with the
        ' example above they read 3, 32 and 16.
        DesignConfRegTextBox(1).Text = CUInt(Class_COM.MCP39F511_Array(132))
        DesignConfRegTextBox(2).Text = CUInt(Class_COM.MCP39F511_Array(131))
        DesignConfRegTextBox(3).Text = CUInt(Class_COM.MCP39F511_Array(130))

        TempData32bit = (CUInt(Class_COM.MCP39F511_Array(134)) + (CUInt(Class_COM.MCP39F511_Array(135)) << 8) + (CUInt(Class_COM.MCP39F511_Array(136)) << 16) + (CUInt(Class_COM.MCP39F511_Array(137)) << 24))
        DesignConfRegTextBox(4).Text = TempData32bit
        dgv_AllRegisters.Item(3, 37).Value = "0x" + TempData32bit.ToString("X8")
        MCP39F511_Array(37).RegValue = "0x" + TempData32bit.ToString("X8")

        ' 16-bit values take two bytes the same way: &H34 at 138 and &H12 at 139 give &H1234,
        ' shown as 4660 and as 0x1234.
        TempData16Bit = (CUShort(Class_COM.MCP39F511_Array(138)) + (CUShort(Class_COM.MCP39F511_Array(139)) << 8))
        DesignConfRegTextBox(5).Text = TempData16Bit
        dgv_AllRegisters.Item(3, 38).Value = "0x" + TempData16Bit.ToString("X4")
        MCP39F511_Array(38).RegValue = "0x" + TempData16Bit.ToString("X4")

        ' Rows 39 and 40 use the same 32-bit layout as row 37, built from bytes 140 to 143 and 144
        ' to 147.
        TempData32bit = (CUInt(Class_COM.MCP39F511_Array(140)) + (CUInt(Class_COM.MCP39F511_Array(141)) << 8) + (CUInt(Class_COM.MCP39F511_Array(142)) << 16) + (CUInt(Class_COM.MCP39F511_Array(143)) << 24))
        DesignConfRegTextBox(6).Text = TempData32bit
        dgv_AllRegisters.Item(3, 39).Value = "0x" + TempData32bit.ToString("X8")
        MCP39F511_Array(39).RegValue = "0x" + TempData32bit.ToString("X8")

        TempData32bit = (CUInt(Class_COM.MCP39F511_Array(144)) + (CUInt(Class_COM.MCP39F511_Array(145)) << 8) + (CUInt(Class_COM.MCP39F511_Array(146)) << 16) + (CUInt(Class_COM.MCP39F511_Array(147)) << 24))
        DesignConfRegTextBox(7).Text = TempData32bit
        dgv_AllRegisters.Item(3, 40).Value = "0x" + TempData32bit.ToString("X8")
        MCP39F511_Array(40).RegValue = "0x" + TempData32bit.ToString("X8")

        TempData16Bit = (CUShort(Class_COM.MCP39F511_Array(148)) + (CUInt(Class_COM.MCP39F511_Array(149)) << 8))
        DesignConfRegTextBox(8).Text = TempData16Bit
        dgv_AllRegisters.Item(3, 41).Value = "0x" + TempData16Bit.ToString("X4")
        MCP39F511_Array(41).RegValue = "0x" + TempData16Bit.ToString("X4")

        ' Bytes 158 to 159 and 224 to 225 lie outside the 28-byte block. They feed grid rows 44
        ' and 75, so rows 42, 43 and 45 to 74 are not touched here.
        TempData16Bit = (CUShort(Class_COM.MCP39F511_Array(158)) + (CUShort(Class_COM.MCP39F511_Array(159)) << 8))
        DesignConfRegTextBox(9).Text = TempData16Bit
        dgv_AllRegisters.Item(3, 44).Value = "0x" + TempData16Bit.ToString("X4")
        MCP39F511_Array(44).RegValue = "0x" + TempData16Bit.ToString("X4")

        TempData16Bit = (CUShort(Class_COM.MCP39F511_Array(224)) + (CUShort(Class_COM.MCP39F511_Array(225)) << 8))
        DesignConfRegTextBox(10).Text = TempData16Bit
        dgv_AllRegisters.Item(3, 75).Value = "0x" + TempData16Bit.ToString("X4")
        MCP39F511_Array(75).RegValue = "0x" + TempData16Bit.ToString("X4")

        Return True
    End Function

#Region "UPDATE -> System Configuration Register"
    ''' <summary>
    ''' Spreads the system configuration register over the form's controls: six one-bit flags go to
    ''' check boxes, five multi-bit fields go to combo box indexes, and bits 16 to 23 go to
    ''' txt_VrefCal. Bits 0, 1, 9, 30 and 31 have no control here. The function always returns True.
    ''' </summary>
    Private Function UpdateSystemConfReg(ByVal TempData32Bit As UInteger) As Boolean

        ' Each box is cleared first and then set only if its bit is 1, so its final state matches
        ' the bit; boxes 0 to 5 follow bits 2, 7, 8, 10, 11 and 12.
        SystemConfRegCheckBox(0).Checked = False
        If (TempData32Bit And &H4) > 0 Then SystemConfRegCheckBox(0).Checked = True
        SystemConfRegCheckBox(1).Checked = False
        If (TempData32Bit And &H80) > 0 Then SystemConfRegCheckBox(1).Checked = True
        SystemConfRegCheckBox(2).Checked = False
        If (TempData32Bit And &H100) > 0 Then SystemConfRegCheckBox(2).Checked = True
        SystemConfRegCheckBox(3).Checked = False
        If (TempData32Bit And &H400) > 0 Then SystemConfRegCheckBox(3).Checked = True
        SystemConfRegCheckBox(4).Checked = False
        If (TempData32Bit And &H800) > 0 Then SystemConfRegCheckBox(4).Checked = True
        SystemConfRegCheckBox(5).Checked = False
        If (TempData32Bit And &H1000) > 0 Then SystemConfRegCheckBox(5).Checked = True

        ' Each field is masked and shifted down to a zero-based index: bits 3-4 and 5-6 give 0 to
        ' 3, and bits 13-15, 24-26 and 27-29 give 0 to 7. A combo box with fewer items than the
        ' field value throws ArgumentOutOfRangeException. Example: &H0A000018 gives 3 for combo 0,
        ' 2 for combo 3 and 1 for combo 4.
        SystemConfRegComboBox(0).SelectedIndex = (TempData32Bit And &H18) >> 3
        SystemConfRegComboBox(1).SelectedIndex = (TempData32Bit And &H60) >> 5
        SystemConfRegComboBox(2).SelectedIndex = (TempData32Bit And &HE000) >> 13
        SystemConfRegComboBox(3).SelectedIndex = (TempData32Bit And &H7000000) >> 24
        SystemConfRegComboBox(4).SelectedIndex = (TempData32Bit And &H38000000) >> 27

        ' Bits 16 to 23 give a value from 0 to 255; for example, &H005A0000 is shown as 90.
        txt_VrefCal.Text = (TempData32Bit And &HFF0000) >> 16

        Return True
    End Function

#End Region

#Region "UPDATE -> System Event Registers"
    ''' <summary>
    ''' Maps the 25 bits left by the &amp;H1FFF0FFF mask onto SystemEventRegCheckBox. Boxes 0 to 11
    ''' follow bits 0 to 11 and boxes 12 to 24 follow bits 16 to 28, so the bit position jumps by
    ''' four after box 11. Each box is cleared and then set from its bit, and the function always
    ''' returns True.
    ''' </summary>
    Private Function UpdateSystemEventReg(ByVal TempData32Bit As UInteger) As Boolean

        SystemEventRegCheckBox(0).Checked = False
        If (TempData32Bit And &H1) > 0 Then SystemEventRegCheckBox(0).Checked = True
        SystemEventRegCheckBox(1).Checked = False
        If (TempData32Bit And &H2) > 0 Then SystemEventRegCheckBox(1).Checked = True
        SystemEventRegCheckBox(2).Checked = False
        If (TempData32Bit And &H4) > 0 Then SystemEventRegCheckBox(2).Checked = True
        SystemEventRegCheckBox(3).Checked = False
        If (TempData32Bit And &H8) > 0 Then SystemEventRegCheckBox(3).Checked = True
        SystemEventRegCheckBox(4).Checked = False
        If (TempData32Bit And &H10) > 0 Then SystemEventRegCheckBox(4).Checked = True
        SystemEventRegCheckBox(5).Checked = False
        If (TempData32Bit And &H20) > 0 Then SystemEventRegCheckBox(5).Checked = True
        SystemEventRegCheckBox(6).Checked = False
        If (TempData32Bit And &H40) > 0 Then SystemEventRegCheckBox(6).Checked = True
        SystemEventRegCheckBox(7).Checked = False
        If (TempData32Bit And &H80) > 0 Then SystemEventRegCheckBox(7).Checked = True
        SystemEventRegCheckBox(8).Checked = False
        If (TempData32Bit And &H100) > 0 Then SystemEventRegCheckBox(8).Checked = True
        SystemEventRegCheckBox(9).Checked = False
        If (TempData32Bit And &H200) > 0 Then SystemEventRegCheckBox(9).Checked = True
        SystemEventRegCheckBox(10).Checked = False
        If (TempData32Bit And &H400) > 0 Then SystemEventRegCheckBox(10).Checked = True
        SystemEventRegCheckBox(11).Checked = False
        If (TempData32Bit And &H800) > 0 Then SystemEventRegCheckBox(11).Checked = True
        SystemEventRegCheckBox(12).Checked = False
        ' Box 12 starts the upper group at bit 16 (&H10000), passing over bits 12 to 15, which the
        ' caller's mask has already cleared.
        If (TempData32Bit And &H10000) > 0 Then SystemEventRegCheckBox(12).Checked = True
        SystemEventRegCheckBox(13).Checked = False
        If (TempData32Bit And &H20000) > 0 Then SystemEventRegCheckBox(13).Checked = True
        SystemEventRegCheckBox(14).Checked = False
        If (TempData32Bit And &H40000) > 0 Then SystemEventRegCheckBox(14).Checked = True
        SystemEventRegCheckBox(15).Checked = False
        If (TempData32Bit And &H80000) > 0 Then SystemEventRegCheckBox(15).Checked = True
        SystemEventRegCheckBox(16).Checked = False
        If (TempData32Bit And &H100000) > 0 Then SystemEventRegCheckBox(16).Checked = True
        SystemEventRegCheckBox(17).Checked = False
        If (TempData32Bit And &H200000) > 0 Then SystemEventRegCheckBox(17).Checked = True
        SystemEventRegCheckBox(18).Checked = False
        If (TempData32Bit And &H400000) > 0 Then SystemEventRegCheckBox(18).Checked = True
        SystemEventRegCheckBox(19).Checked = False
        If (TempData32Bit And &H800000) > 0 Then SystemEventRegCheckBox(19).Checked = True
        SystemEventRegCheckBox(20).Checked = False
        If (TempData32Bit And &H1000000) > 0 Then SystemEventRegCheckBox(20).Checked = True
        SystemEventRegCheckBox(21).Checked = False
        If (TempData32Bit And &H2000000) > 0 Then SystemEventRegCheckBox(21).Checked = True
        SystemEventRegCheckBox(22).Checked = False
        If (TempData32Bit And &H4000000) > 0 Then SystemEventRegCheckBox(22).Checked = True
        SystemEventRegCheckBox(23).Checked = False
        If (TempData32Bit And &H8000000) > 0 Then SystemEventRegCheckBox(23).Checked = True
        SystemEventRegCheckBox(24).Checked = False
        If (TempData32Bit And &H10000000) > 0 Then SystemEventRegCheckBox(24).Checked = True

        Return True
    End Function
#End Region

#End Region

End Class
