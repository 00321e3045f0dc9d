' Groups the form's separately designed controls and the seven-segment bitmaps into arrays so they
' can be handled by index, then resets those controls to a blank default look. CreateArrayOfObject
' must run before InitializeArrayOfObject, because the second only loops over arrays the first
' fills and would meet Nothing arrays otherwise. Each array's element order fixes the index of
' every control, so any code that indexes these arrays depends on it. Both functions return True
' in every case.
Partial Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    Private Function CreateArrayOfObject() As Boolean
        ' Resource seg_N sits at index N for N from 0 to 9, so a digit value can serve directly as
        ' its index. minusseg is at 10 and dpseg at 11.
        Me.SevenSegPctBox = New System.Drawing.Bitmap() {My.Resources.seg_0, My.Resources.seg_1, My.Resources.seg_2, My.Resources.seg_3, My.Resources.seg_4, My.Resources.seg_5, My.Resources.seg_6, My.Resources.seg_7, My.Resources.seg_8, My.Resources.seg_9, My.Resources.minusseg, My.Resources.dpseg}
        ' The arrays hold the same control instances as the fields, so anything set through an
        ' element changes the visible control.
        Me.RealTimeGraphPctBox = New System.Windows.Forms.PictureBox() {pct_StartReadData, pct_StopReadData, pct_SettingsData, pct_RecallCsvData, pct_RecallCsvData2, pct_Trash}
        Me.SystemStatusRegPctBox = New System.Windows.Forms.PictureBox() {pct_Vsag, pct_Vsurge, pct_Overcur, pct_Overpow, pct_SignPa, pct_SignPr, pct_Overtemp, pct_Event1, pct_Event2}
        Me.OutputRegTextBox = New System.Windows.Forms.TextBox() {txt_Vrms, txt_Freq, txt_PF, txt_Irms, txt_P, txt_Q, txt_S, txt_ImportActiveEnergy, txt_ExportActiveEnergy, txt_ImportReactiveEnergy, txt_ExportReactiveEnergy, txt_Min1, txt_Max1, txt_Min2, txt_Max2}
        ' This array and CalibRegCheckBox list the same ten registers in the same order, so index
        ' i in one pairs with index i in the other.
        Me.CalibRegTextBox = New System.Windows.Forms.TextBox() {txt_GainCurrentRMS, txt_GainVoltageRMS, txt_GainActivePower, txt_GainReactivePower, txt_OffsetCurrentRMS, txt_OffsetActivePower, txt_OffsetReactivePower, txt_DcOffsetCurrent, txt_PhaseCompensation, txt_ApparentPowerDivisor}
        ' This array has eleven entries but DesignConfRegCheckBox has eight, because there are no
        ' check boxes for the power, current and voltage ranges. A text box index therefore cannot
        ' be reused for the matching check box.
        Me.DesignConfRegTextBox = New System.Windows.Forms.TextBox() {txt_Range, txt_PowerRange, txt_CurrentRange, txt_VoltageRange, txt_CalibrationCurrent, txt_CalibrationVoltage, txt_CalibrationPowerActive, txt_CalibrationPowerReactive, txt_LineFrequencyReference, txt_AccumulationIntervalParameter, txt_NoLoadThreshold}
        Me.CalibRegCheckBox = New System.Windows.Forms.CheckBox() {chk_GainCurrentRMS, chk_GainVoltageRMS, chk_GainActivePower, chk_GainReactivePower, chk_OffsetCurrentRMS, chk_OffsetActivePower, chk_OffsetReactivePower, chk_DcOffsetCurrent, chk_PhaseCompensation, chk_ApparentPowerDivisor}
        Me.DesignConfRegCheckBox = New System.Windows.Forms.CheckBox() {chk_Range, chk_CalibrationCurrent, chk_CalibrationVoltage, chk_CalibrationPowerActive, chk_CalibrationPowerReactive, chk_LineFrequencyReference, chk_AccumulationIntervalParameter, chk_NoLoadThreshold}
        Me.SystemConfRegCheckBox = New System.Windows.Forms.CheckBox() {chk_VrefExt, chk_TempComp, chk_SingleWire, chk_ZcdDisable, chk_ZcdPuls, chk_ZcdInv}
        ' Twenty-five flags, grouped by suffix. The order is the index mapping that other code
        ' relies on.
        Me.SystemEventRegCheckBox = New System.Windows.Forms.CheckBox() {chk_OvercurTst, chk_OverpowTst, chk_VsagTst, chk_VsurTst, chk_OvercurLa, chk_OverpowLa, chk_VsagLa, chk_VsurLa, chk_VsagCl, chk_VsurCl, chk_OvercurCl, chk_OverpowCl, chk_VsagPin1, chk_VsurPin1, chk_OvercurPin1, chk_OverpowPin1, chk_VsagPin2, chk_VsurPin2, chk_OvercurPin2, chk_OverpowPin2, chk_OvertempTst, chk_OvertempLa, chk_OvertempCl, chk_OvertempPin1, chk_OvertempPin2}
        Me.MinMaxConfRegCheckBox = New System.Windows.Forms.CheckBox() {chk_MinMax1, chk_MinMax2}
        Me.SystemConfRegComboBox = New System.Windows.Forms.ComboBox() {cmb_AdcShutdown, cmb_AdcReset, cmb_UartSpeed, cmb_PgaCh0, cmb_PgaCh1}
        Me.MinMaxConfRegComboBox = New System.Windows.Forms.ComboBox() {cmb_MaxMin1SelectRegister, cmb_MaxMin2SelectRegister}
        Me.MinMaxTypeConfRegLabel = New System.Windows.Forms.Label() {lbl_MinMax1Type, lbl_MinMax2Type}
        Return True
    End Function

    Private Function InitializeArrayOfObject() As Boolean
        ' The grey LED image is the neutral state shown before any status has been read.
        For i As Integer = 0 To SystemStatusRegPctBox.Length - 1
            SystemStatusRegPctBox(i).BackgroundImage = My.Resources.grey_led_md_24x24
        Next
        For i As Integer = 0 To OutputRegTextBox.Length - 1
            ' The "-" placeholder marks a value not yet read. The same reset follows for the
            ' calibration and design text boxes.
            OutputRegTextBox(i).Text = "-"
        Next
        For i As Integer = 0 To CalibRegTextBox.Length - 1
            CalibRegTextBox(i).Text = "-"
        Next
        For i As Integer = 0 To DesignConfRegTextBox.Length - 1
            DesignConfRegTextBox(i).Text = "-"
        Next
        For i As Integer = 0 To CalibRegCheckBox.Length - 1
            CalibRegCheckBox(i).Checked = False
        Next
        ' txt_VrefCal belongs to none of the arrays, so it is reset here by itself.
        txt_VrefCal.Text = "-"
        For i As Integer = 0 To DesignConfRegCheckBox.Length - 1
            DesignConfRegCheckBox(i).Checked = False
        Next
        For i As Integer = 0 To SystemConfRegCheckBox.Length - 1
            SystemConfRegCheckBox(i).Checked = False
        Next
        For i As Integer = 0 To SystemEventRegCheckBox.Length - 1
            SystemEventRegCheckBox(i).Checked = False
        Next
        For i As Integer = 0 To MinMaxConfRegCheckBox.Length - 1
            MinMaxConfRegCheckBox(i).Checked = False
        Next
        For i As Integer = 0 To SystemConfRegComboBox.Length - 1
            ' Controls are matched by Name. Both PGA combo boxes start at index 3 and every other
            ' one at index 0, so each PGA list needs at least four items or setting SelectedIndex
            ' throws ArgumentOutOfRangeException.
            If SystemConfRegComboBox(i).Name <> cmb_PgaCh0.Name And SystemConfRegComboBox(i).Name <> cmb_PgaCh1.Name Then
                SystemConfRegComboBox(i).SelectedIndex = 0
            Else
                SystemConfRegComboBox(i).SelectedIndex = 3
            End If
        Next
        For i As Integer = 0 To MinMaxConfRegComboBox.Length - 1
            ' Both min/max register selectors start at their first entry.
            MinMaxConfRegComboBox(i).SelectedIndex = 0
        Next
        Return True
    End Function

End Class
