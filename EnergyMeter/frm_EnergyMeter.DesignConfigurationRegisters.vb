' Turns the form's design-configuration, system-configuration and event-configuration controls
' into register values. Each edit is checked, clamped to its register's width, stored as a hex or
' binary string in MCP39F511_Array and copied into column 3 of dgv_AllRegisters, and
' Project_Modified is raised. The system and event configuration registers are built bit by bit in
' TempSystemConfigurationRegister and TempEventConfigurationReister. Several handlers share these
' two fields, so each handler clears or sets only its own bits. Most change handlers return early
' while Abort_Event is set. Values reach the device only through the two buttons, which call
' CompileData first and need Class_COM.DeviceFounded with no output-register read in progress.
Imports MCP39Fxxx_Driver

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys rejected by all three Process_ helpers are swallowed by setting e.Handled. Keys
    ''' accepted by Process_CancBackSpace_Only return without further checks. On Enter the matching
    ''' box is only clamped and the project flagged; the register array and the grid are updated
    ''' later, in the LostFocus handler.
    ''' </summary>
    Private Sub txt_DesignConfigurationRegisters_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_VoltageRange.KeyPress, txt_CurrentRange.KeyPress, txt_PowerRange.KeyPress, txt_Range.KeyPress, txt_AccumulationIntervalParameter.KeyPress, txt_LineFrequencyReference.KeyPress, txt_CalibrationPowerReactive.KeyPress, txt_CalibrationPowerActive.KeyPress, txt_CalibrationVoltage.KeyPress, txt_CalibrationCurrent.KeyPress, txt_NoLoadThreshold.KeyPress
        Dim I As Integer


        If Not Process_Number_Only(e) Then
            If Process_CancBackSpace_Only(e) Then
                Exit Sub
            ElseIf Not Process_EnterEscTab_Only(e) Then
                e.Handled = True
                Exit Sub
            End If
        End If
        ' Only Enter (character 13) triggers clamping. The ranges chosen by I - 1 match those the
        ' LostFocus handler applies, so a value accepted here is not clamped again there.
        If Asc(e.KeyChar) = 13 Then
            For I = 0 To UBound(CalibRegTextBox)
                If DesignConfRegTextBox(I).Name = DirectCast(sender, TextBox).Name Then
                    If DesignConfRegTextBox(I).Text = "" Then Exit Sub
                    ' I - 1 groups the boxes. Boxes 1 to 3 are byte fields, boxes 4, 6 and 7 are
                    ' 32-bit, and boxes 5 and 8 to 10 are 16-bit. Box 0 gives -1, matches no case
                    ' and is never clamped. A value above the group's maximum is replaced by that
                    ' maximum, so typing 70000 into a 16-bit box leaves MAX_16BIT_UNSIGNED.
                    Select Case I - 1
                        Case 0, 1, 2
                            If CDbl(DesignConfRegTextBox(I).Text) > MAX_8BIT_UNSIGNED Then DesignConfRegTextBox(I).Text = MAX_8BIT_UNSIGNED
                        Case 3, 5, 6
                            If CDbl(DesignConfRegTextBox(I).Text) > &HFFFFFFFFL Then DesignConfRegTextBox(I).Text = &HFFFFFFFFL
                        Case 4, 7, 8, 9
                            If CDbl(DesignConfRegTextBox(I).Text) > MAX_16BIT_UNSIGNED Then DesignConfRegTextBox(I).Text = MAX_16BIT_UNSIGNED
                    End Select
                    Project_Modified = True
                End If
            Next I
        End If
    End Sub

    ''' <summary>
    ''' Moves the edited value into the register array. Minus signs are removed, the value is
    ''' clamped, and the result is turned into a fixed-width hex string. That string is stored at
    ''' the register's index in MCP39F511_Array and in the matching grid row.
    ''' </summary>
    Private Sub txt_DesignConfigurationRegisters_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txt_VoltageRange.LostFocus, txt_CurrentRange.LostFocus, txt_PowerRange.LostFocus, txt_Range.LostFocus, txt_AccumulationIntervalParameter.LostFocus, txt_LineFrequencyReference.LostFocus, txt_CalibrationPowerReactive.LostFocus, txt_CalibrationPowerActive.LostFocus, txt_CalibrationVoltage.LostFocus, txt_CalibrationCurrent.LostFocus, txt_NoLoadThreshold.LostFocus
        Dim I As Integer

        For I = 0 To UBound(DesignConfRegTextBox)
            If DesignConfRegTextBox(I).Name = DirectCast(sender, TextBox).Name Then

                ' Removing "-" keeps the later CUInt and CUShort conversions from failing on
                ' negative text; "-5" becomes "5".
                If InStr(1, DesignConfRegTextBox(I).Text, "-") > 0 Then DesignConfRegTextBox(I).Text = Replace(DesignConfRegTextBox(I).Text, "-", "")
                ' CDbl cannot parse an empty box, so the register keeps its previous value.
                If DesignConfRegTextBox(I).Text = "" Then Exit Sub

                ' Box 0 gives -1 and matches no case. Its text is only ever rebuilt from boxes 1
                ' to 3, so when box 0 loses focus the handler only sets Project_Modified.
                Select Case I - 1
                    Case 0, 1, 2
                        If CDbl(DesignConfRegTextBox(I).Text) > MAX_8BIT_UNSIGNED Then DesignConfRegTextBox(I).Text = MAX_8BIT_UNSIGNED
                        ' Boxes 1 to 3 together form one register: box 1 supplies bits 16 to 23,
                        ' box 2 bits 8 to 15 and box 3 bits 0 to 7. Example: 2, 3 and 4 give (2 <<
                        ' 16) + (3 << 8) + 4 = 131844. Box 0 shows 131844, and "0x00020304" is
                        ' stored at RANGE_OFFSET.
                        If CDbl(DesignConfRegTextBox(I).Text) >= 0 Then
                            Select Case I - 1
                                ' The three cases differ only in how the two neighbouring boxes
                                ' are reached relative to I, and all build the same value. A "-"
                                ' left in a neighbour is replaced by 0 first, so CUInt can parse
                                ' every part.
                                Case 0
                                    If InStr(1, DesignConfRegTextBox(I + 1).Text, "-") > 0 Then DesignConfRegTextBox(I + 1).Text = 0
                                    If InStr(1, DesignConfRegTextBox(I + 2).Text, "-") > 0 Then DesignConfRegTextBox(I + 2).Text = 0
                                    DesignConfRegTextBox(0).Text = (CUInt(DesignConfRegTextBox(I).Text) << 16) + (CUInt(DesignConfRegTextBox(I + 1).Text) << 8) + CUInt(DesignConfRegTextBox(I + 2).Text)
                                    MCP39F511_Array(RANGE_OFFSET).RegValue = "0x" + CUInt(DesignConfRegTextBox(0).Text).ToString("X8")
                                    dgv_AllRegisters.Item(3, RANGE_OFFSET).Value = "0x" + CUInt(DesignConfRegTextBox(0).Text).ToString("X8")
                                Case 1
                                    If InStr(1, DesignConfRegTextBox(I - 1).Text, "-") > 0 Then DesignConfRegTextBox(I - 1).Text = 0
                                    If InStr(1, DesignConfRegTextBox(I + 1).Text, "-") > 0 Then DesignConfRegTextBox(I + 1).Text = 0
                                    DesignConfRegTextBox(0).Text = (CUInt(DesignConfRegTextBox(I - 1).Text) << 16) + (CUInt(DesignConfRegTextBox(I).Text) << 8) + CUInt(DesignConfRegTextBox(I + 1).Text)
                                    MCP39F511_Array(RANGE_OFFSET).RegValue = "0x" + CUInt(DesignConfRegTextBox(0).Text).ToString("X8")
                                    dgv_AllRegisters.Item(3, RANGE_OFFSET).Value = "0x" + CUInt(DesignConfRegTextBox(0).Text).ToString("X8")
                                Case 2
                                    If InStr(1, DesignConfRegTextBox(I - 2).Text, "-") > 0 Then DesignConfRegTextBox(I - 2).Text = 0
                                    If InStr(1, DesignConfRegTextBox(I - 1).Text, "-") > 0 Then DesignConfRegTextBox(I - 1).Text = 0
                                    DesignConfRegTextBox(0).Text = (CUInt(DesignConfRegTextBox(I - 2).Text) << 16) + (CUInt(DesignConfRegTextBox(I - 1).Text) << 8) + CUInt(DesignConfRegTextBox(I).Text)
                                    MCP39F511_Array(RANGE_OFFSET).RegValue = "0x" + CUInt(DesignConfRegTextBox(0).Text).ToString("X8")
                                    dgv_AllRegisters.Item(3, RANGE_OFFSET).Value = "0x" + CUInt(DesignConfRegTextBox(0).Text).ToString("X8")
                            End Select
                        End If

                    ' 32-bit boxes go to register index I + RANGE_OFFSET - 3: box 4 goes to
                    ' RANGE_OFFSET + 1, box 6 to RANGE_OFFSET + 3 and box 7 to RANGE_OFFSET + 4.
                    ' They are written with eight hex digits, and the clamp to &HFFFFFFFF keeps
                    ' CUInt within UInt32.
                    Case 3, 5, 6
                        If CDbl(DesignConfRegTextBox(I).Text) > &HFFFFFFFFL Then DesignConfRegTextBox(I).Text = &HFFFFFFFFL
                        MCP39F511_Array(I + RANGE_OFFSET - 3).RegValue = "0x" + CUInt(DesignConfRegTextBox(I).Text).ToString("X8")
                        dgv_AllRegisters.Item(3, I + RANGE_OFFSET - 3).Value = "0x" + CUInt(DesignConfRegTextBox(I).Text).ToString("X8")
                    ' Boxes 5 and 8 follow the same index rule and land at RANGE_OFFSET + 2 and
                    ' RANGE_OFFSET + 5. They are written with four hex digits, and the
                    ' MAX_16BIT_UNSIGNED clamp bounds what reaches CUShort.
                    Case 4, 7
                        If CDbl(DesignConfRegTextBox(I).Text) > MAX_16BIT_UNSIGNED Then DesignConfRegTextBox(I).Text = MAX_16BIT_UNSIGNED
                        MCP39F511_Array(I + RANGE_OFFSET - 3).RegValue = "0x" + CUShort(DesignConfRegTextBox(I).Text).ToString("X4")
                        dgv_AllRegisters.Item(3, I + RANGE_OFFSET - 3).Value = "0x" + CUShort(DesignConfRegTextBox(I).Text).ToString("X4")
                    ' Box 9 uses I + RANGE_OFFSET - 1 instead of the -3 rule, so it lands at
                    ' RANGE_OFFSET + 8.
                    Case 8
                        If CDbl(DesignConfRegTextBox(I).Text) > MAX_16BIT_UNSIGNED Then DesignConfRegTextBox(I).Text = MAX_16BIT_UNSIGNED
                        MCP39F511_Array(I + RANGE_OFFSET - 1).RegValue = "0x" + CUShort(DesignConfRegTextBox(I).Text).ToString("X4")
                        dgv_AllRegisters.Item(3, I + RANGE_OFFSET - 1).Value = "0x" + CUShort(DesignConfRegTextBox(I).Text).ToString("X4")
                    ' Box 10 is stored at NO_LOAD_THRESHOLD_OFFSET, which does not depend on
                    ' RANGE_OFFSET.
                    Case 9
                        If CDbl(DesignConfRegTextBox(I).Text) > MAX_16BIT_UNSIGNED Then DesignConfRegTextBox(I).Text = MAX_16BIT_UNSIGNED
                        MCP39F511_Array(NO_LOAD_THRESHOLD_OFFSET).RegValue = "0x" + CUShort(DesignConfRegTextBox(I).Text).ToString("X4")
                        dgv_AllRegisters.Item(3, NO_LOAD_THRESHOLD_OFFSET).Value = "0x" + CUShort(DesignConfRegTextBox(I).Text).ToString("X4")
                End Select

                ' Set for any matching box, including box 0, whose register is not rewritten here.
                Project_Modified = True
            End If
        Next I
    End Sub

    Private Sub txt_DesignConfigurationRegisters_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_VoltageRange.TextChanged, txt_CurrentRange.TextChanged, txt_PowerRange.TextChanged, txt_Range.TextChanged, txt_AccumulationIntervalParameter.TextChanged, txt_LineFrequencyReference.TextChanged, txt_CalibrationPowerReactive.TextChanged, txt_CalibrationPowerActive.TextChanged, txt_CalibrationVoltage.TextChanged, txt_CalibrationCurrent.TextChanged, txt_NoLoadThreshold.TextChanged
        Dim I As Integer

        If Abort_Event Then Exit Sub

        Try

            For I = 0 To UBound(DesignConfRegTextBox)
                If StrComp(DesignConfRegTextBox(I).Name, DirectCast(sender, TextBox).Name, CompareMethod.Text) = 0 Then
                End If
            Next I

        Catch ex As Exception

        End Try
    End Sub

    Private Sub chk_DesignConfigurationRegisters_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Range.CheckedChanged, chk_AccumulationIntervalParameter.CheckedChanged, chk_LineFrequencyReference.CheckedChanged, chk_CalibrationPowerReactive.CheckedChanged, chk_CalibrationPowerActive.CheckedChanged, chk_CalibrationVoltage.CheckedChanged, chk_CalibrationCurrent.CheckedChanged, chk_NoLoadThreshold.CheckedChanged
        Dim I As Integer

        If Abort_Event Then Exit Sub

        For I = 0 To UBound(DesignConfRegCheckBox)
            If DesignConfRegCheckBox(I).Name = DirectCast(sender, CheckBox).Name Then
                If DesignConfRegCheckBox(I).Checked Then
                    ChkDesignConfReg = ChkDesignConfReg Or (1 << I)
                Else
                    ChkDesignConfReg = ChkDesignConfReg And Not (1 << I)
                End If
                Project_Modified = True
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Writes every checked design-configuration register, then always the system and event
    ''' configuration registers. Address and WriteByte are shared state on Class_COM, so each pair
    ''' is set just before Send_Cmd_WriteData_Request. Every write is followed by
    ''' Send_Cmd_SaveToFlash_Request.
    ''' </summary>
    Private Sub cmd_WriteDesignConfigurationRegisters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_WriteDesignConfigurationRegisters.Click
        Dim I As Integer

        ' CompileData runs before the device check, so it runs even when nothing is sent.
        CompileData()

        If Class_COM.DeviceFounded And Not ReadOutputRegistersInProgress Then
            For I = 0 To DesignConfRegCheckBox.Length - 1
                If DesignConfRegCheckBox(I).Checked Then
                    ' The check box's index picks the address and the byte count. Range,
                    ' calibration current and both calibration powers send 4 bytes. Calibration
                    ' voltage, line frequency reference, accumulation interval and no-load
                    ' threshold send 2 bytes.
                    Select Case I
                        Case 0
                            Class_COM.Address = RANGE_ADD
                            Class_COM.WriteByte = 4
                        Case 1
                            Class_COM.Address = CALIBRATION_CURRENT_ADD
                            Class_COM.WriteByte = 4
                        Case 2
                            Class_COM.Address = CALIBRATION_VOLTAGE_ADD
                            Class_COM.WriteByte = 2
                        Case 3
                            Class_COM.Address = CALIBRATION_ACTIVE_POWER_ADD
                            Class_COM.WriteByte = 4
                        Case 4
                            Class_COM.Address = CALIBRATION_REACTIVE_POWER_ADD
                            Class_COM.WriteByte = 4
                        Case 5
                            Class_COM.Address = LINE_FREQUENCY_REFERENCE_ADD
                            Class_COM.WriteByte = 2
                        Case 6
                            Class_COM.Address = ACCUMULATOR_INTERVAL_PARAMETER_ADD
                            Class_COM.WriteByte = 2
                        Case 7
                            Class_COM.Address = NO_LOAD_THRESHOLD_ADD
                            Class_COM.WriteByte = 2
                    End Select

                    Class_COM.Send_Cmd_WriteData_Request()
                    Class_COM.Send_Cmd_SaveToFlash_Request()

                End If
            Next I

            ' These two 4-byte registers are sent even when no box is checked. Bit edits made with
            ' the check boxes, combo boxes and VrefCal therefore reach the device on every press.
            Class_COM.Address = SYSTEM_CONFIGURATION_ADD
            Class_COM.WriteByte = 4
            Class_COM.Send_Cmd_WriteData_Request()
            Class_COM.Send_Cmd_SaveToFlash_Request()

            Class_COM.Address = EVENT_CONFIGURATION_ADD
            Class_COM.WriteByte = 4
            Class_COM.Send_Cmd_WriteData_Request()
            Class_COM.Send_Cmd_SaveToFlash_Request()
        Else
            ' Reached when no device is found or an output-register read is in progress; nothing
            ' is written.
            CommErrorMessage()
        End If

    End Sub

    Private Sub cmd_SetEventTheshold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_SetEventTheshold.Click
        frm_SetThreshold.Show()
    End Sub
    ''' <summary>
    ''' Each event check box's index sets its bit. Indices 0 to 11 use bits 0 to 11, and index 12
    ''' and above use bit I + 4, so bits 12 to 15 are skipped; index 12, for instance, sets bit 16.
    ''' The order of SystemEventRegCheckBox therefore fixes the bit positions. The result goes to
    ''' register entry 35.
    ''' </summary>
    Private Sub chk_EventConfigurationReister(ByVal sender As Object, ByVal e As EventArgs) Handles chk_OvertempPin2.CheckedChanged, chk_OvertempPin1.CheckedChanged, chk_VsurPin2.CheckedChanged, chk_VsagPin2.CheckedChanged, chk_OverpowPin2.CheckedChanged, chk_OvercurPin2.CheckedChanged, chk_OvercurPin1.CheckedChanged, chk_OverpowPin1.CheckedChanged, chk_VsurPin1.CheckedChanged, chk_VsagPin1.CheckedChanged, chk_OvertempCl.CheckedChanged, chk_OverpowCl.CheckedChanged, chk_OvercurCl.CheckedChanged, chk_VsurCl.CheckedChanged, chk_VsagCl.CheckedChanged, chk_OvertempLa.CheckedChanged, chk_VsurLa.CheckedChanged, chk_VsagLa.CheckedChanged, chk_OverpowLa.CheckedChanged, chk_OvercurLa.CheckedChanged, chk_OvertempTst.CheckedChanged, chk_VsurTst.CheckedChanged, chk_VsagTst.CheckedChanged, chk_OverpowTst.CheckedChanged, chk_OvercurTst.CheckedChanged
        Dim I As Integer

        If Abort_Event Then Exit Sub

        For I = 0 To UBound(SystemEventRegCheckBox)
            If SystemEventRegCheckBox(I).Name = DirectCast(sender, CheckBox).Name Then
                If SystemEventRegCheckBox(I).Checked Then
                    Select Case I
                        Case 0 To 11
                            TempEventConfigurationReister = TempEventConfigurationReister Or (1 << I)
                        Case 12 To 28
                            TempEventConfigurationReister = TempEventConfigurationReister Or (1 << I + 4)
                    End Select
                    ' PadLeft keeps 32 binary digits: with bits 0 and 16 set, the entry reads
                    ' "0b00000000000000010000000000000001".
                    MCP39F511_Array(35).RegValue = "0b" + Convert.ToString(TempEventConfigurationReister, 2).PadLeft(32, "0")
                    dgv_AllRegisters.Item(3, 35).Value = MCP39F511_Array(35).RegValue
                Else
                    Select Case I
                        Case 0 To 11
                            TempEventConfigurationReister = TempEventConfigurationReister And Not (1 << I)
                        Case 12 To 28
                            TempEventConfigurationReister = TempEventConfigurationReister And Not (1 << I + 4)
                    End Select
                    MCP39F511_Array(35).RegValue = "0b" + Convert.ToString(TempEventConfigurationReister, 2).PadLeft(32, "0")
                    dgv_AllRegisters.Item(3, 35).Value = MCP39F511_Array(35).RegValue
                End If
                Project_Modified = True
            End If
        Next I
    End Sub
    ''' <summary>
    ''' System-configuration check boxes set single bits. Index 0 sets bit 2, indices 1 and 2 set
    ''' bits 7 and 8, and indices 3 to 5 set bits 10 to 12. Entry 34 is shared with the combo-box
    ''' and VrefCal handlers, which change other bits of the same field.
    ''' </summary>
    Private Sub chk_SystemConfigurationRegister(ByVal sender As Object, ByVal e As EventArgs) Handles chk_TempComp.CheckedChanged, chk_ZcdDisable.CheckedChanged, chk_ZcdInv.CheckedChanged, chk_ZcdPuls.CheckedChanged, chk_SingleWire.CheckedChanged, chk_VrefExt.CheckedChanged
        Dim I As Integer

        If Abort_Event Then Exit Sub

        For I = 0 To UBound(SystemConfRegCheckBox)
            If SystemConfRegCheckBox(I).Name = DirectCast(sender, CheckBox).Name Then
                If SystemConfRegCheckBox(I).Checked Then
                    Select Case I
                        Case 0
                            TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (1 << 2)
                        Case 1, 2
                            TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (1 << I + 6)
                        Case 3, 4, 5
                            TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (1 << I + 7)
                    End Select
                    MCP39F511_Array(34).RegValue = "0b" + Convert.ToString(TempSystemConfigurationRegister, 2).PadLeft(32, "0")
                    dgv_AllRegisters.Item(3, 34).Value = MCP39F511_Array(34).RegValue
                Else
                    Select Case I
                        Case 0
                            TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (1 << 2)
                        Case 1, 2
                            TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (1 << I + 6)
                        Case 3, 4, 5
                            TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (1 << I + 7)
                    End Select
                    MCP39F511_Array(34).RegValue = "0b" + Convert.ToString(TempSystemConfigurationRegister, 2).PadLeft(32, "0")
                    dgv_AllRegisters.Item(3, 34).Value = MCP39F511_Array(34).RegValue
                End If
                Project_Modified = True
            End If
        Next I

    End Sub
    ''' <summary>
    ''' Each combo box owns a field of TempSystemConfigurationRegister. The field is cleared with
    ''' its mask, and then SelectedIndex, shifted into place, is ORed in. The fields are bits 3–4,
    ''' 5–6, 13–15, 24–26 and 27–29 for cases 0 to 4. SelectedIndex must fit its field: 0 to 3 for
    ''' two-bit fields and 0 to 7 for three-bit ones. Example: UART speed index 5 clears &amp;HE000
    ''' and then ORs in &amp;HA000.
    ''' </summary>
    Private Sub cmb_SystemConfRegComboBox(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_PgaCh1.SelectedIndexChanged, cmb_PgaCh0.SelectedIndexChanged, cmb_UartSpeed.SelectedIndexChanged, cmb_AdcReset.SelectedIndexChanged, cmb_AdcShutdown.SelectedIndexChanged
        Dim I As Integer

        If Abort_Event Then Exit Sub

        For I = 0 To UBound(SystemConfRegComboBox)
            If SystemConfRegComboBox(I).Name = DirectCast(sender, ComboBox).Name Then
                ' Each case reads a fixed control, not the sender. SystemConfRegComboBox must
                ' therefore list cmb_AdcShutdown, cmb_AdcReset, cmb_UartSpeed, cmb_PgaCh0 and
                ' cmb_PgaCh1 in that order.
                Select Case I
                    Case 0
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (3 << 3)
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (CUInt(cmb_AdcShutdown.SelectedIndex) << 3)
                    Case 1
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (3 << 5)
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (CUInt(cmb_AdcReset.SelectedIndex) << 5)
                    Case 2
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (7 << 13)
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (CUInt(cmb_UartSpeed.SelectedIndex) << 13)
                    Case 3
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (7 << 24)
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (CUInt(cmb_PgaCh0.SelectedIndex) << 24)
                    Case 4
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (7 << 27)
                        TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (CUInt(cmb_PgaCh1.SelectedIndex) << 27)
                End Select
                Project_Modified = True

                ' The shared field and Project_Modified are already updated, so the new bits stay
                ' in TempSystemConfigurationRegister. They reach entry 34 on the next handler that
                ' writes it.
                If MCP39F511_Array Is Nothing Then Exit Sub

                MCP39F511_Array(34).RegValue = "0b" + Convert.ToString(TempSystemConfigurationRegister, 2).PadLeft(32, "0")
                dgv_AllRegisters.Item(3, 34).Value = MCP39F511_Array(34).RegValue
            End If
        Next I

    End Sub
    ''' <summary>
    ''' VrefCal is bits 16 to 23 of the system configuration. Minus signs are removed and the value
    ''' is clamped to MAX_8BIT_UNSIGNED. The old byte is cleared with &amp;HFF &lt;&lt; 16 and the
    ''' new value ORed in; for example, 200 becomes &amp;H00C80000.
    ''' </summary>
    Private Sub txt_VrefCal_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txt_VrefCal.LostFocus

        If InStr(1, txt_VrefCal.Text, "-") > 0 Then txt_VrefCal.Text = Replace(txt_VrefCal.Text, "-", "")
        ' CDbl cannot parse an empty box, so the register keeps its previous value.
        If txt_VrefCal.Text = "" Then Exit Sub
        If CDbl(txt_VrefCal.Text) > MAX_8BIT_UNSIGNED Then txt_VrefCal.Text = MAX_8BIT_UNSIGNED

        TempSystemConfigurationRegister = TempSystemConfigurationRegister And Not (&HFF << 16)
        TempSystemConfigurationRegister = TempSystemConfigurationRegister Or (CUInt(txt_VrefCal.Text) << 16)

        MCP39F511_Array(34).RegValue = "0b" + Convert.ToString(TempSystemConfigurationRegister, 2).PadLeft(32, "0")
        dgv_AllRegisters.Item(3, 34).Value = MCP39F511_Array(34).RegValue
    End Sub

    ''' <summary>
    ''' Uses the same key filter as the design-register boxes. Enter only clamps the value and flags
    ''' the project, and the register itself is updated on LostFocus.
    ''' </summary>
    Private Sub txt_VrefCal_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_VrefCal.KeyPress
        If Not Process_Number_Only(e) Then
            If Process_CancBackSpace_Only(e) Then
                Exit Sub
            ElseIf Not Process_EnterEscTab_Only(e) Then
                e.Handled = True
                Exit Sub
            End If
        End If
        If Asc(e.KeyChar) = 13 Then
            If txt_VrefCal.Text = "" Then Exit Sub
            If CDbl(txt_VrefCal.Text) > MAX_8BIT_UNSIGNED Then txt_VrefCal.Text = MAX_8BIT_UNSIGNED
            Project_Modified = True
        End If
    End Sub
    Private Sub txt_VrefCal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_VrefCal.TextChanged
        If Abort_Event Then Exit Sub
    End Sub

    ''' <summary>
    ''' After confirmation, clears both min/max pointer entries 69 and 70 and their labels, and sets
    ''' both selectors to index 8. It then writes and saves the pointers and reads back the pointers
    ''' and records so the display matches the device.
    ''' </summary>
    Private Sub cmd_ResetMinMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_ResetMinMax.Click
        Dim Msgres As MsgBoxResult

        Msgres = MsgBox("Are you sure to reset Min/Max settings?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Question")

        If Msgres = MsgBoxResult.Ok Then
            lbl_MinMax1Type.Text = "---:"
            ' Convert.ToString(0, 16) yields "0", which is padded to "0x0000".
            MCP39F511_Array(69).RegValue = "0x" + Convert.ToString(0, 16).PadLeft(4, "0").ToUpper
            dgv_AllRegisters.Item(3, 69).Value = MCP39F511_Array(69).RegValue

            lbl_MinMax2Type.Text = "---:"
            MCP39F511_Array(70).RegValue = "0x" + Convert.ToString(0, 16).PadLeft(4, "0").ToUpper
            dgv_AllRegisters.Item(3, 70).Value = MCP39F511_Array(70).RegValue
            cmb_MaxMin1SelectRegister.SelectedIndex = 8
            cmb_MaxMin2SelectRegister.SelectedIndex = 8

            CompileData()

            If Class_COM.DeviceFounded And Not ReadOutputRegistersInProgress Then
                ' Writes four bytes from the first pointer's address and saves them to flash
                ' before the read-backs. The 4-byte pointer read and the 24-byte record read then
                ' return what the device now holds. UpdateMinMaxRegisters is called only after
                ' both read requests are sent.
                Class_COM.Address = MINMAX_POINTER_1_ADD
                Class_COM.WriteByte = 4
                Class_COM.Send_Cmd_WriteData_Request()
                Class_COM.Send_Cmd_SaveToFlash_Request()

                Class_COM.Address = MINMAX_POINTER_1_ADD
                Class_COM.ReadByte = 4
                Class_COM.Send_Cmd_ReadData_Request()

                Class_COM.Address = MINIMUM_RECORD_1_ADD
                Class_COM.ReadByte = 24
                Class_COM.Send_Cmd_ReadData_Request()

                UpdateMinMaxRegisters()
            Else
                CommErrorMessage()
            End If

        End If
    End Sub

End Class
