' Handles the min/max register tab: it reads the two pointer words and their recorded minimum and
' maximum values from the device, shows each value scaled for the quantity its pointer selects,
' and writes the pointers back. A read goes from the read button through two read requests into
' UpdateMinMaxRegisters. That method decodes bytes from Class_COM.MCP39F511_Array, sets each combo
' box through UpdateCmbMinMaxRegisters, and then uses the combo selection to choose the scale.
' Combo and checkbox changes keep the register table, the grid and the ChkMinMaxReg bit mask in
' step. The file also holds a factory-defaults restore and a write-all button.
Imports MCP39Fxxx_Driver
Imports MCP39Fxxx_Driver.Class_COM

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    ' Read the Max and Min values registers
    Private Sub cmd_ReadMinMaxReg_Click(sender As Object, e As EventArgs) Handles cmd_ReadMinMaxReg.Click

        ' Both requests and the decode run only when a device is found and no output-register read
        ' is running; otherwise the user gets the communication error message instead.
        If (DeviceFounded = True) And (ReadOutputRegistersInProgress = False) Then

            ' Select register
            Address = MINMAX_POINTER_1_ADD
            ' The pointer area is read first, 4 bytes, which covers both 2-byte pointer words.
            ReadByte = 4
            Send_Cmd_ReadData_Request()

            ' Select output registers
            Address = MINIMUM_RECORD_1_ADD
            ' The 24 bytes read from the first minimum record hold the recorded values that
            ' UpdateMinMaxRegisters decodes below.
            ReadByte = 24
            Send_Cmd_ReadData_Request()

            ' Decoding comes only after both requests, because it reads pointer and record bytes
            ' from the same shared array.
            UpdateMinMaxRegisters()
        Else
            CommErrorMessage()
        End If

    End Sub

    ''' <summary>
    ''' Always returns True. The pointers must be decoded before the value blocks, because each
    ''' Select Case branches on the combo index that UpdateCmbMinMaxRegisters has just set.
    ''' </summary>
    Private Function UpdateMinMaxRegisters() As Boolean

        Dim TempData As UInt16
        Dim TempData2 As UInt32
        Dim PFData As Integer

        ' The low byte is at 212 and the high byte at 213. For example, bytes &H12 and &H00 give
        ' &H0012, which selects index 5, "P:".
        TempData = Class_COM.MCP39F511_Array(212) + (CUInt(Class_COM.MCP39F511_Array(213)) << 8)
        ' Setting SelectedIndex raises SelectedIndexChanged whenever the index changes, so
        ' cmb_MaxMinSelectRegister also runs and rewrites entry 69 with the same hex text.
        UpdateCmbMinMaxRegisters(TempData, 0)
        ' "X4" pads to four uppercase hex digits, so 18 is shown as 0x0012, the same format
        ' cmb_MaxMinSelectRegister writes.
        dgv_AllRegisters.Item(3, 69).Value = "0x" & TempData.ToString("X4")
        MCP39F511_Array(69).RegValue = "0x" & TempData.ToString("X4")

        ' Same little-endian decode for the second pointer word, whose value drives combo box 1
        ' and register-table entry 70.
        TempData = Class_COM.MCP39F511_Array(214) + (CUInt(Class_COM.MCP39F511_Array(215)) << 8)
        UpdateCmbMinMaxRegisters(TempData, 1)
        dgv_AllRegisters.Item(3, 70).Value = "0x" & TempData.ToString("X4")
        MCP39F511_Array(70).RegValue = "0x" & TempData.ToString("X4")

        ' Each recorded value is a 4-byte little-endian unsigned number. Its divisor depends on
        ' the quantity: /100 turns a raw 23012 into 230.12, /1000 turns a raw 50012 into 50.012,
        ' AnaIn is shown raw, and PF is converted by CalcPowerFactor.
        Select Case MinMaxConfRegComboBox(0).SelectedIndex
            Case 0, 5, 6, 7 ' Vrms:, P:, Q:, S:
                ' For the first pointer, bytes 62 to 65 fill text box 11 and bytes 78 to 81 (16
                ' bytes further on) fill text box 12.
                TempData2 = Class_COM.MCP39F511_Array(62) + (CUInt(Class_COM.MCP39F511_Array(63)) << 8) + (CUInt(Class_COM.MCP39F511_Array(64)) << 16) + (CUInt(Class_COM.MCP39F511_Array(65)) << 24)
                OutputRegTextBox(11).Text = CStr(TempData2 / 100)

                TempData2 = Class_COM.MCP39F511_Array(78) + (CUInt(Class_COM.MCP39F511_Array(79)) << 8) + (CUInt(Class_COM.MCP39F511_Array(80)) << 16) + (CUInt(Class_COM.MCP39F511_Array(81)) << 24)
                OutputRegTextBox(12).Text = CStr(TempData2 / 100)

            Case 1, 4 ' Freq:, Irms:
                TempData2 = Class_COM.MCP39F511_Array(62) + (CUInt(Class_COM.MCP39F511_Array(63)) << 8) + (CUInt(Class_COM.MCP39F511_Array(64)) << 16) + (CUInt(Class_COM.MCP39F511_Array(65)) << 24)
                OutputRegTextBox(11).Text = CStr(TempData2 / 1000)

                TempData2 = Class_COM.MCP39F511_Array(78) + (CUInt(Class_COM.MCP39F511_Array(79)) << 8) + (CUInt(Class_COM.MCP39F511_Array(80)) << 16) + (CUInt(Class_COM.MCP39F511_Array(81)) << 24)
                OutputRegTextBox(12).Text = CStr(TempData2 / 1000)

            Case 2 '"AnaIn:"
                TempData2 = Class_COM.MCP39F511_Array(62) + (CUInt(Class_COM.MCP39F511_Array(63)) << 8) + (CUInt(Class_COM.MCP39F511_Array(64)) << 16) + (CUInt(Class_COM.MCP39F511_Array(65)) << 24)
                OutputRegTextBox(11).Text = CStr(TempData2)

                TempData2 = Class_COM.MCP39F511_Array(78) + (CUInt(Class_COM.MCP39F511_Array(79)) << 8) + (CUInt(Class_COM.MCP39F511_Array(80)) << 16) + (CUInt(Class_COM.MCP39F511_Array(81)) << 24)
                OutputRegTextBox(12).Text = CStr(TempData2)

            Case 3 '"PF:"
                ' The raw 4-byte value goes to CalcPowerFactor as an Integer, and its result is
                ' shown as the text.
                PFData = Class_COM.MCP39F511_Array(62) + (CUInt(Class_COM.MCP39F511_Array(63)) << 8) + (CUInt(Class_COM.MCP39F511_Array(64)) << 16) + (CUInt(Class_COM.MCP39F511_Array(65)) << 24)
                OutputRegTextBox(11).Text = CalcPowerFactor(PFData, 0)

                PFData = Class_COM.MCP39F511_Array(78) + (CUInt(Class_COM.MCP39F511_Array(79)) << 8) + (CUInt(Class_COM.MCP39F511_Array(80)) << 16) + (CUInt(Class_COM.MCP39F511_Array(81)) << 24)
                OutputRegTextBox(12).Text = CalcPowerFactor(PFData, 0)

            ' Index 8 is the disabled pointer (value 0), so a dash replaces both values. If the
            ' combo index matches no case, the text boxes keep their previous contents.
            Case 8 '    "---:"
                OutputRegTextBox(11).Text = "-"
                OutputRegTextBox(12).Text = "-"
        End Select

        ' Same decoding for the second pointer, from bytes 66 to 69 and 82 to 85, into text boxes
        ' 13 and 14.
        Select Case MinMaxConfRegComboBox(1).SelectedIndex
            Case 0, 5, 6, 7 ' Vrms:, P:, Q:, S:
                TempData2 = Class_COM.MCP39F511_Array(66) + (CUInt(Class_COM.MCP39F511_Array(67)) << 8) + (CUInt(Class_COM.MCP39F511_Array(68)) << 16) + (CUInt(Class_COM.MCP39F511_Array(69)) << 24)
                OutputRegTextBox(13).Text = CStr(TempData2 / 100)

                TempData2 = Class_COM.MCP39F511_Array(82) + (CUInt(Class_COM.MCP39F511_Array(83)) << 8) + (CUInt(Class_COM.MCP39F511_Array(84)) << 16) + (CUInt(Class_COM.MCP39F511_Array(85)) << 24)
                OutputRegTextBox(14).Text = CStr(TempData2 / 100)

            Case 1, 4 ' Freq:, Irms:
                TempData2 = Class_COM.MCP39F511_Array(66) + (CUInt(Class_COM.MCP39F511_Array(67)) << 8) + (CUInt(Class_COM.MCP39F511_Array(68)) << 16) + (CUInt(Class_COM.MCP39F511_Array(69)) << 24)
                OutputRegTextBox(13).Text = CStr(TempData2 / 1000)

                TempData2 = Class_COM.MCP39F511_Array(82) + (CUInt(Class_COM.MCP39F511_Array(83)) << 8) + (CUInt(Class_COM.MCP39F511_Array(84)) << 16) + (CUInt(Class_COM.MCP39F511_Array(85)) << 24)
                OutputRegTextBox(14).Text = CStr(TempData2 / 1000)

            Case 2 '"AnaIn:"
                TempData2 = Class_COM.MCP39F511_Array(66) + (CUInt(Class_COM.MCP39F511_Array(67)) << 8) + (CUInt(Class_COM.MCP39F511_Array(68)) << 16) + (CUInt(Class_COM.MCP39F511_Array(69)) << 24)
                OutputRegTextBox(13).Text = CStr(TempData2)

                TempData2 = Class_COM.MCP39F511_Array(82) + (CUInt(Class_COM.MCP39F511_Array(83)) << 8) + (CUInt(Class_COM.MCP39F511_Array(84)) << 16) + (CUInt(Class_COM.MCP39F511_Array(85)) << 24)
                OutputRegTextBox(14).Text = CStr(TempData2)

            Case 3 '"PF:"
                PFData = Class_COM.MCP39F511_Array(66) + (CUInt(Class_COM.MCP39F511_Array(67)) << 8) + (CUInt(Class_COM.MCP39F511_Array(68)) << 16) + (CUInt(Class_COM.MCP39F511_Array(69)) << 24)
                OutputRegTextBox(13).Text = CalcPowerFactor(PFData, 0)

                PFData = Class_COM.MCP39F511_Array(82) + (CUInt(Class_COM.MCP39F511_Array(83)) << 8) + (CUInt(Class_COM.MCP39F511_Array(84)) << 16) + (CUInt(Class_COM.MCP39F511_Array(85)) << 24)
                OutputRegTextBox(14).Text = CalcPowerFactor(PFData, 0)

            Case 8 '    "---:"
                OutputRegTextBox(13).Text = "-"
                OutputRegTextBox(14).Text = "-"
        End Select

        Return True
    End Function

    ' Write the Max and Min values registers
    Private Sub cmd_WriteMinMaxRegisters_Click(sender As Object, e As EventArgs) Handles cmd_WriteMinMaxReg.Click

        ' CompileData runs before the device check, so it runs even when the write is then
        ' refused.
        CompileData()

        If (DeviceFounded = True) And (ReadOutputRegistersInProgress = False) Then

            ' Only the pointers whose checkbox is ticked are written. Each gets its own 2-byte
            ' write followed by its own save to flash, so ticking both sends two write-and-save
            ' pairs.
            For Count1 = 0 To MinMaxConfRegCheckBox.Length - 1
                If (MinMaxConfRegCheckBox(Count1).Checked = True) Then
                    Select Case Count1
                        Case 0
                            Address = MINMAX_POINTER_1_ADD
                            WriteByte = 2
                        Case 1
                            Address = MINMAX_POINTER_2_ADD
                            WriteByte = 2
                    End Select
                    Send_Cmd_WriteData_Request()
                    Send_Cmd_SaveToFlash_Request()
                End If
            Next
        Else
            CommErrorMessage()
        End If

    End Sub

    ''' <summary>
    ''' Turns a raw pointer word into a combo index and label text. The order is &amp;H6, &amp;H8,
    ''' &amp;HA, &amp;HC, &amp;HE, &amp;H12, &amp;H16, &amp;H1A, then &amp;H0 at index 8. A value
    ''' outside this set leaves the combo and label as they were. Always returns True.
    ''' </summary>
    Private Function UpdateCmbMinMaxRegisters(ByVal TempData As UInt16, ByVal Index As Byte) As Boolean

        Select Case TempData
            Case (&H6)
                MinMaxConfRegComboBox(Index).SelectedIndex = 0
                MinMaxTypeConfRegLabel(Index).Text = "Vrms:"
            Case (&H8)
                MinMaxConfRegComboBox(Index).SelectedIndex = 1
                MinMaxTypeConfRegLabel(Index).Text = "Freq:"
            Case (&HA)
                MinMaxConfRegComboBox(Index).SelectedIndex = 2
                MinMaxTypeConfRegLabel(Index).Text = "AnaIn:"
            Case (&HC)
                MinMaxConfRegComboBox(Index).SelectedIndex = 3
                MinMaxTypeConfRegLabel(Index).Text = "PF:"
            Case (&HE)
                MinMaxConfRegComboBox(Index).SelectedIndex = 4
                MinMaxTypeConfRegLabel(Index).Text = "Irms:"
            Case (&H12)
                MinMaxConfRegComboBox(Index).SelectedIndex = 5
                MinMaxTypeConfRegLabel(Index).Text = "P:"
            Case (&H16)
                MinMaxConfRegComboBox(Index).SelectedIndex = 6
                MinMaxTypeConfRegLabel(Index).Text = "Q:"
            Case (&H1A)
                MinMaxConfRegComboBox(Index).SelectedIndex = 7
                MinMaxTypeConfRegLabel(Index).Text = "S:"
            Case (&H0)   ' Means register disabled
                MinMaxConfRegComboBox(Index).SelectedIndex = 8
                MinMaxTypeConfRegLabel(Index).Text = "---:"
        End Select

        Return True
    End Function

    Private Sub chk_MinMaxRegisters(sender As Object, e As EventArgs) Handles chk_MinMax2.CheckedChanged, chk_MinMax1.CheckedChanged
        ' While Abort_Event is True, checkbox changes leave ChkMinMaxReg and Project_Modified
        ' untouched.
        If (Abort_Event = True) Then Exit Sub

        ' The checkbox that raised the event is found by matching its Name, and its array position
        ' becomes the bit number.
        For Count = 0 To UBound(MinMaxConfRegCheckBox)
            If (MinMaxConfRegCheckBox(Count).Name = CType(sender, CheckBox).Name) Then
                If (MinMaxConfRegCheckBox(Count).Checked = True) Then
                    ' Ticking checkbox 1 sets bit 1: ChkMinMaxReg Or 2.
                    ChkMinMaxReg = ChkMinMaxReg Or (1 << Count)
                Else

                    ' Unticking clears the same bit: And Not 2 leaves every other bit as it was.
                    ChkMinMaxReg = ChkMinMaxReg And Not (1 << Count)
                End If
                Project_Modified = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' The reverse of UpdateCmbMinMaxRegisters: it maps the chosen combo index back to the pointer
    ''' word, updates the type label, and stores the word as hex text in the register table and the
    ''' grid.
    ''' </summary>
    Private Sub cmb_MaxMinSelectRegister(sender As Object, e As EventArgs) Handles cmb_MaxMin1SelectRegister.SelectedIndexChanged, cmb_MaxMin2SelectRegister.SelectedIndexChanged
        Dim TempData As UInt16 = 0

        For Count = 0 To UBound(MinMaxConfRegComboBox)
            ' The sender is matched by Name to decide which pointer (0 or 1) is being edited.
            If (MinMaxConfRegComboBox(Count).Name = CType(sender, ComboBox).Name) Then
                Select Case Count
                    Case 0
                        Select Case cmb_MaxMin1SelectRegister.SelectedIndex
                            Case (0)
                                TempData = &H6  'Vrms:
                                lbl_MinMax1Type.Text = "Vrms:"
                            Case (1)
                                TempData = &H8  'Freq:
                                lbl_MinMax1Type.Text = "Freq:"
                            Case (2)
                                TempData = &HA  'AnaIn:
                                lbl_MinMax1Type.Text = "AnaIn:"
                            Case (3)
                                TempData = &HC  'PF:
                                lbl_MinMax1Type.Text = "PF:"
                            Case (4)
                                TempData = &HE  'Irms:
                                lbl_MinMax1Type.Text = "Irms:"
                            Case (5)
                                TempData = &H12 'P:
                                lbl_MinMax1Type.Text = "P:"
                            Case (6)
                                TempData = &H16 'Q:
                                lbl_MinMax1Type.Text = "Q:"
                            Case (7)
                                TempData = &H1A 'S:
                                lbl_MinMax1Type.Text = "S:"
                            Case (8)
                                TempData = &H0 '---:
                                lbl_MinMax1Type.Text = "---:"
                        End Select
                        ' The label is already updated at this point. The table and the grid are
                        ' written only once the register table exists.
                        If (MCP39F511_Array Is Nothing = True) Then Exit Sub
                        ' Index 4 gives &HE, which becomes the text "0x000E", the same format
                        ' UpdateMinMaxRegisters produces with "X4".
                        MCP39F511_Array(69).RegValue = "0x" & Convert.ToString(CInt(TempData), 16).PadLeft(4, "0"c).ToUpper
                        dgv_AllRegisters.Item(3, 69).Value = MCP39F511_Array(69).RegValue

                    Case 1
                        Select Case cmb_MaxMin2SelectRegister.SelectedIndex
                            Case (0)
                                TempData = &H6   'Vrms:
                                lbl_MinMax2Type.Text = "Vrms:"
                            Case (1)
                                TempData = &H8   'Freq:
                                lbl_MinMax2Type.Text = "Freq:"
                            Case (2)
                                TempData = &HA   'AnaIn:
                                lbl_MinMax2Type.Text = "AnaIn:"
                            Case (3)
                                TempData = &HC   'PF:
                                lbl_MinMax2Type.Text = "PF:"
                            Case (4)
                                TempData = &HE   'Irms:
                                lbl_MinMax2Type.Text = "Irms:"
                            Case (5)
                                TempData = &H12  'P:
                                lbl_MinMax2Type.Text = "P:"
                            Case (6)
                                TempData = &H16  'Q:
                                lbl_MinMax2Type.Text = "Q:"
                            Case (7)
                                TempData = &H1A  'S:
                                lbl_MinMax2Type.Text = "S:"
                            Case (8)
                                TempData = &H0  '---:
                                lbl_MinMax2Type.Text = "---:"
                        End Select
                        ' Same guard for the second pointer, whose text goes to entry 70 and grid
                        ' row 70.
                        If (MCP39F511_Array Is Nothing = True) Then Exit Sub
                        MCP39F511_Array(70).RegValue = "0x" & Convert.ToString(CInt(TempData), 16).PadLeft(4, "0"c).ToUpper
                        dgv_AllRegisters.Item(3, 70).Value = MCP39F511_Array(70).RegValue
                End Select
                ' Project_Modified is set even if the table is missing, because this line comes
                ' before the later guard.
                Project_Modified = True
                If (MCP39F511_Array Is Nothing = True) Then Exit Sub
            End If
        Next

    End Sub

    Private Sub cmd_FactoryParameters_Click(sender As Object, e As EventArgs) Handles cmd_FactoryParameters.Click
        Dim Answer As Integer
        ' Nothing is sent unless the user answers Yes.
        Answer = MsgBox("Do you want to retrieve the factory default calibration values?", vbQuestion + vbYesNo, "Warnings")
        If (Answer = vbYes) Then

            If (DeviceFounded = True) And (ReadOutputRegistersInProgress = False) Then

                'Hidden register
                Class_COM.MCP39F511_Array(94) = 165
                Class_COM.MCP39F511_Array(95) = 165

                ' ------------  Write  ------------
                Address = CALIBRATION_REGISTER_DELIMITER_ADD
                WriteByte = 2
                Send_Cmd_WriteData_Request()
                ' The write is saved to flash, and then every register is read again so the form
                ' shows the values the device now holds.
                Send_Cmd_SaveToFlash_Request()

                cmd_ReadAllRegisters.PerformClick()
            Else
                CommErrorMessage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Write buttons are clicked in sequence: calibration, design configuration, min/max, then the
    ''' threshold form's event threshold. Each handler makes its own device check.
    ''' </summary>
    Private Sub cmd_WriteAll_Click(sender As Object, e As EventArgs) Handles cmd_WriteAll.Click
        cmd_WriteCalibrationRegisters.PerformClick()
        cmd_WriteDesignConfigurationRegisters.PerformClick()
        cmd_WriteMinMaxReg.PerformClick()

        With frm_SetThreshold
            .cmd_WriteEventThreshold.PerformClick()
        End With
    End Sub
End Class
