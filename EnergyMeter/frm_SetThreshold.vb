' Lets the user view, edit, read from the meter and write back five event thresholds: two
' word-sized voltage limits, two doubleword current and power limits, and a word-sized temperature
' limit. Each value is held in three places: a text box here, column 3 of
' frm_EnergyMeter.dgv_AllRegisters, and Variables.MCP39F511_Array. The device-read and edit paths
' update all three together, while loading fills the boxes from the grid. On load the control
' arrays are built, reset and then filled from the grid; device reads decode raw bytes from the
' driver buffer, and user edits are clamped and hex-encoded by SaveData. Which registers are
' written to the device is chosen by a bitmask in Variables.ChkThresholdValue, mirrored by the
' five check boxes.
Option Explicit On

Public Class frm_SetThreshold

    ''' <summary>
    ''' Index order matters across the form: 0 is sag, 1 surge, 2 over-current, 3 over-power and 4
    ''' over-temperature. SaveData's Select Case, the write loop's register choice and the
    ''' ChkThresholdValue bit numbers all rely on this order.
    ''' </summary>
    Public ThresholdRegTextBox() As TextBox
    ''' <summary>
    ''' Check box i pairs with text box i and with bit i of Variables.ChkThresholdValue.
    ''' </summary>
    Public ThresholdRegCheckBox() As CheckBox

    Dim ToolTips As New System.Windows.Forms.ToolTip()

#Region " Form "

    Private Sub frm_SetThreshold_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The arrays must be filled first, since every later step in this handler indexes them.
        CreateArrayOfObject()
        ' Resets every box to "-" and unticked before the next two calls load the stored text and
        ' ticks.
        InitializeArrayOfObject()
        InitializeTooltips()

        ' Text comes from the grid before the ticks are restored from the saved bitmask.
        UpdateThresholdRegistersByFile()
        UpdateFormCheckBox()
    End Sub

    Private Sub frm_SetThreshold_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub frm_SetThreshold_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Function CreateArrayOfObject() As Boolean
        ' ReDim with upper bound 4 gives five slots, one per threshold.
        ReDim ThresholdRegTextBox(4)

        ThresholdRegTextBox(0) = txt_VoltageSagLimit
        ThresholdRegTextBox(1) = txt_VoltageSurgeLimit
        ThresholdRegTextBox(2) = txt_OverCurrentLimit
        ThresholdRegTextBox(3) = txt_OverPowerLimit
        ThresholdRegTextBox(4) = txt_OverTemperatureLimit

        ReDim ThresholdRegCheckBox(4)
        ThresholdRegCheckBox(0) = chk_VoltageSagLimit
        ThresholdRegCheckBox(1) = chk_VoltageSurgeLimit
        ThresholdRegCheckBox(2) = chk_OverCurrentLimit
        ThresholdRegCheckBox(3) = chk_OverPowerLimit
        ThresholdRegCheckBox(4) = chk_OverTemperatureLimit

        Return True
    End Function

    Private Function InitializeArrayOfObject() As Boolean
        For i = 0 To ThresholdRegTextBox.Length - 1
            ThresholdRegTextBox(i).Text = "-"
        Next

        For i = 0 To ThresholdRegCheckBox.Length - 1
            ThresholdRegCheckBox(i).Checked = False
        Next

        Return True
    End Function

    Private Function InitializeTooltips() As Boolean

        ' Delays are in milliseconds: a tip appears after 1 s, stays for 5 s, and reappears after
        ' 0.5 s when moving between controls. ShowAlways keeps tips visible even when the form is
        ' not active.
        ToolTips.AutoPopDelay = 5000
        ToolTips.InitialDelay = 1000
        ToolTips.ReshowDelay = 500
        ToolTips.ShowAlways = True

        ToolTips.SetToolTip(ThresholdRegTextBox(0), "RMS Voltage threshold at which an event flag is recorded (V). Each of these limits are compared to the respective output registers of voltage, current and power. It is recommended that they have the same unit for comparison")
        ToolTips.SetToolTip(ThresholdRegTextBox(1), "RMS Voltage threshold at which an event flag is recorded (V). Each of these limits are compared to the respective output registers of voltage, current and power. It is recommended that they have the same unit for comparison")
        ToolTips.SetToolTip(ThresholdRegTextBox(2), "RMS Current threshold at which an event flag is recorded (I). Each of these limits are compared to the respective output registers of voltage, current and power. It is recommended that they have the same unit for comparison")
        ToolTips.SetToolTip(ThresholdRegTextBox(3), "Active Power Limit at which an event flag is recorded (W). Each of these limits are compared to the respective output registers of voltage, current and power. It is recommended that they have the same unit for comparison")
        ToolTips.SetToolTip(ThresholdRegTextBox(4), "Limit at which an Overtemperature event flag is recorded. Each of these limits are compared to the respective output registers of voltage, current and power. It is recommended that they have the same unit for comparison")

        For i = 0 To ThresholdRegCheckBox.Length - 1
            ToolTips.SetToolTip(ThresholdRegCheckBox(i), "Tick if you want to load this new value into associated register")
        Next

        Return True
    End Function

    ''' <summary>
    ''' Reads the hex strings stored in grid column 3 and shows them as decimals. Each cell is
    ''' expected to start with "0x"; Remove(0, 2) drops those two characters and the rest is parsed
    ''' in base 16, so "0x00FA" becomes "00FA" and then 250. Word thresholds are parsed as UInt16
    ''' and doubleword ones as UInt32.
    ''' </summary>
    Public Function UpdateThresholdRegistersByFile() As Boolean

        ' Raised so that setting Text below makes the TextChanged handler exit at once; it is
        ' lowered again at the end.
        Variables.Abort_Event = True

        Dim Str As String

        With frm_EnergyMeter

            Str = .dgv_AllRegisters.Item(3, 45).Value
            Str = Str.Remove(0, 2) 'Remove 0x
            ThresholdRegTextBox(0).Text = Convert.ToUInt16(Str, 16)

            Str = .dgv_AllRegisters.Item(3, 46).Value
            Str = Str.Remove(0, 2) 'Remove 0x
            ThresholdRegTextBox(1).Text = Convert.ToUInt16(Str, 16)

            Str = .dgv_AllRegisters.Item(3, 47).Value
            Str = Str.Remove(0, 2) 'Remove 0x
            ThresholdRegTextBox(2).Text = Convert.ToUInt32(Str, 16)

            Str = .dgv_AllRegisters.Item(3, 48).Value
            Str = Str.Remove(0, 2) 'Remove 0x
            ThresholdRegTextBox(3).Text = Convert.ToUInt32(Str, 16)

            ' The temperature threshold row is found through THREASHOLD_TEMP_OFFSET instead of
            ' continuing the run of rows 45 to 48.
            Str = .dgv_AllRegisters.Item(3, THREASHOLD_TEMP_OFFSET).Value
            Str = Str.Remove(0, 2) 'Remove 0x
            ThresholdRegTextBox(4).Text = Convert.ToUInt16(Str, 16)

        End With

        Variables.Abort_Event = False

        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the ticks from the bitmask: a set bit i means box i is ticked. For example,
    ''' ChkThresholdValue = 5 (binary 101) ticks boxes 0 and 2 and clears boxes 1, 3 and 4.
    ''' Abort_Event is raised around the loop so CheckedChanged does not write the same bits back
    ''' and mark the project modified.
    ''' </summary>
    Private Function UpdateFormCheckBox() As Boolean

        Variables.Abort_Event = True

        For i = 0 To ThresholdRegCheckBox.Length - 1

            ' Cleared first so a box whose bit is off ends up unticked even if it was ticked
            ' before.
            ThresholdRegCheckBox(i).Checked = False 'by Default
            If (Variables.ChkThresholdValue And (1 << i)) > 0 Then ThresholdRegCheckBox(i).Checked = True

        Next

        Variables.Abort_Event = False

        Return True
    End Function

    ''' <summary>
    ''' Copies the decimal text of box Index into the register model and the grid as a fixed-width
    ''' hex string, clamping it to the register's range first. The clamped value is also written
    ''' back into the box so the user sees what was stored. Project_Modified is set only when the
    ''' new hex string differs from the stored one, so saving an unchanged value leaves the flag
    ''' alone.
    ''' </summary>
    Private Function SaveData(ByVal Index As UShort) As Boolean

        ' CDbl cannot parse an empty box, so the register keeps its previous value.
        If ThresholdRegTextBox(Index).Text = "" Then Return True

        With frm_EnergyMeter

            Select Case Index
                Case 0, 1 'Word
                    ' Values above 65535 are replaced by MAX_16BIT_UNSIGNED before CUShort
                    ' converts them; a value of 1000, for example, becomes "0x03E8".
                    If CDbl(ThresholdRegTextBox(Index).Text) > Math.Pow(2, 16) - 1 Then ThresholdRegTextBox(Index).Text = MAX_16BIT_UNSIGNED
                    If (Variables.MCP39F511_Array(Index + THREASHOLD_OFFSET).RegValue <> "0x" + CUShort(ThresholdRegTextBox(Index).Text).ToString("X4")) Then
                        Variables.MCP39F511_Array(Index + THREASHOLD_OFFSET).RegValue = "0x" + CUShort(ThresholdRegTextBox(Index).Text).ToString("X4")
                        .dgv_AllRegisters.Item(3, Index + THREASHOLD_OFFSET).Value = "0x" + CUShort(ThresholdRegTextBox(Index).Text).ToString("X4")

                        Variables.Project_Modified = True
                    End If

                Case 2, 3 'DWord
                    ' Text above 4294967295 is capped to that value, which gives "0xFFFFFFFF"; a
                    ' value of 100000 becomes "0x000186A0".
                    If CDbl(ThresholdRegTextBox(Index).Text) > Math.Pow(2, 32) - 1 Then ThresholdRegTextBox(Index).Text = 4294967295L
                    If (Variables.MCP39F511_Array(Index + THREASHOLD_OFFSET).RegValue <> "0x" + CUInt(ThresholdRegTextBox(Index).Text).ToString("X8")) Then
                        Variables.MCP39F511_Array(Index + THREASHOLD_OFFSET).RegValue = "0x" + CUInt(ThresholdRegTextBox(Index).Text).ToString("X8")
                        .dgv_AllRegisters.Item(3, Index + THREASHOLD_OFFSET).Value = "0x" + CUInt(ThresholdRegTextBox(Index).Text).ToString("X8")

                        Variables.Project_Modified = True
                    End If

                Case 4 'Word
                    ' The temperature limit has its own ceiling, MAX_16BIT_OVERTEMP, and is stored
                    ' at THREASHOLD_TEMP_OFFSET rather than at Index + THREASHOLD_OFFSET.
                    If CDbl(ThresholdRegTextBox(Index).Text) > MAX_16BIT_OVERTEMP Then ThresholdRegTextBox(Index).Text = MAX_16BIT_OVERTEMP
                    If (Variables.MCP39F511_Array(THREASHOLD_TEMP_OFFSET).RegValue <> "0x" + CUShort(ThresholdRegTextBox(Index).Text).ToString("X4")) Then
                        Variables.MCP39F511_Array(THREASHOLD_TEMP_OFFSET).RegValue = "0x" + CUShort(ThresholdRegTextBox(Index).Text).ToString("X4")
                        .dgv_AllRegisters.Item(3, THREASHOLD_TEMP_OFFSET).Value = "0x" + CUShort(ThresholdRegTextBox(Index).Text).ToString("X4")

                        Variables.Project_Modified = True
                    End If
            End Select

        End With


        Return True
    End Function

    ''' <summary>
    ''' Reads all five thresholds from the device when it is connected and no output-register read
    ''' is running; otherwise the main form shows its communication error.
    ''' </summary>
    Private Sub cmd_ReadThresholdRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_ReadEventThreshold.Click


        If MCP39Fxxx_Driver.Class_COM.DeviceFounded And Not (Variables.ReadOutputRegistersInProgress) Then

            ' One 12-byte read covers the four contiguous thresholds: 2 + 2 + 4 + 4 bytes.
            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.thresholds
            MCP39Fxxx_Driver.Class_COM.ReadByte = 12
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()

            'Read Reg:0xD8
            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.LineThresholdValue

            ' The temperature threshold is read separately as 2 bytes because it sits at its own
            ' address.
            MCP39Fxxx_Driver.Class_COM.ReadByte = 2
            MCP39Fxxx_Driver.Class_COM.Send_Cmd_ReadData_Request()


            ' Decodes what the two requests above left in the driver's byte buffer, so those
            ' requests must come first.
            UpdateThresholdRegisters()

        Else
            frm_EnergyMeter.CommErrorMessage()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds each threshold from the driver's byte buffer, low byte first, and pushes the result
    ''' into the text box, grid column 3 and Variables.MCP39F511_Array, keeping all three in step.
    ''' For example, bytes 0x34 then 0x12 at thresholds and thresholds + 1 give 0x1234, which is
    ''' shown as 4660 and stored as "0x1234".
    ''' </summary>
    Private Function UpdateThresholdRegisters() As Boolean
        Dim Value As UInt16
        Dim Value32 As UInt32

        With frm_EnergyMeter

            ' The high byte is widened with CUInt before the shift by 8; the sum never exceeds
            ' 65535, so it fits in Value.
            Value = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 1)) << 8)
            ThresholdRegTextBox(0).Text = Value

            .dgv_AllRegisters.Item(3, 45).Value = "0x" + Value.ToString("X4")
            Variables.MCP39F511_Array(45).RegValue = "0x" + Value.ToString("X4")

            Value = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 2) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 3)) << 8)
            ThresholdRegTextBox(1).Text = Value

            .dgv_AllRegisters.Item(3, 46).Value = "0x" + Value.ToString("X4")
            Variables.MCP39F511_Array(46).RegValue = "0x" + Value.ToString("X4")


            ' Each byte is widened with CUInt before shifting, so the shifts by 16 and 24 act on an
            ' unsigned 32-bit value.
            Value32 = CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 4)) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 5)) << 8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 6)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 7)) << 24)
            ThresholdRegTextBox(2).Text = Value32

            .dgv_AllRegisters.Item(3, 47).Value = "0x" + Value32.ToString("X8")
            Variables.MCP39F511_Array(47).RegValue = "0x" + Value32.ToString("X8")


            ' Bytes 8 to 11 form the over-power limit, again low byte first.
            Value32 = CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 8)) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 9)) << 8) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 10)) << 16) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.thresholds + 11)) << 24)
            ThresholdRegTextBox(3).Text = Value32


            .dgv_AllRegisters.Item(3, 48).Value = "0x" + Value32.ToString("X8")
            Variables.MCP39F511_Array(48).RegValue = "0x" + Value32.ToString("X8")

            ' The temperature word comes from the separate LineThresholdValue read, not from the
            ' 12-byte block.
            Value = MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.LineThresholdValue) + (CUInt(MCP39Fxxx_Driver.Class_COM.MCP39F511_Array(MCP39F511_Reg.LineThresholdValue + 1)) << 8)
            ThresholdRegTextBox(4).Text = Value

            .dgv_AllRegisters.Item(3, THREASHOLD_TEMP_OFFSET).Value = "0x" + Value.ToString("X4")
            Variables.MCP39F511_Array(THREASHOLD_TEMP_OFFSET).RegValue = "0x" + Value.ToString("X4")

        End With

        Return True
    End Function

    ''' <summary>
    ''' When a box loses focus, any "-" characters, such as the initial placeholder, are stripped
    ''' and the value is saved. The loop finds the box's index by comparing control names.
    ''' </summary>
    Private Sub txt_ThresholdRegisters_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txt_VoltageSurgeLimit.LostFocus,
                                                                                                       txt_VoltageSagLimit.LostFocus,
                                                                                                       txt_OverTemperatureLimit.LostFocus,
                                                                                                       txt_OverPowerLimit.LostFocus,
                                                                                                       txt_OverCurrentLimit.LostFocus

        With frm_EnergyMeter

            For i = 0 To UBound(ThresholdRegTextBox)
                If ThresholdRegTextBox(i).Name = DirectCast(sender, System.Windows.Forms.TextBox).Name Then
                    If InStr(1, ThresholdRegTextBox(i).Text, "-") > 0 Then
                        ThresholdRegTextBox(i).Text = Replace(ThresholdRegTextBox(i).Text, "-", "")
                        ' Stripping counts as a change even if SaveData later finds the register
                        ' value unchanged.
                        Variables.Project_Modified = True
                    End If

                    ' A box left empty after stripping is passed to SaveData, which returns
                    ' without touching the register.
                    SaveData(i)
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Lets through keys accepted by the main form's helper filters and swallows all others by
    ''' setting Handled. Enter also saves the box at once, without waiting for focus to leave it.
    ''' </summary>
    Private Sub txt_ThresholdRegisters_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_VoltageSurgeLimit.KeyPress,
                                                                                                                                  txt_VoltageSagLimit.KeyPress,
                                                                                                                                  txt_OverTemperatureLimit.KeyPress,
                                                                                                                                  txt_OverPowerLimit.KeyPress,
                                                                                                                                  txt_OverCurrentLimit.KeyPress

        With frm_EnergyMeter

            If Not .Process_Number_Only(e) Then
                ' A key accepted here leaves the handler unhandled before the Enter check, so the
                ' box processes it normally.
                If .Process_CancBackSpace_Only(e) Then Exit Sub
                If Not .Process_EnterEscTab_Only(e) Then
                    e.Handled = True
                    Exit Sub
                End If
            End If

            ' Enter passes the filter above, so reaching this point with Enter saves the matching
            ' box.
            If Asc(e.KeyChar) = Keys.Enter Then

                For i = 0 To UBound(ThresholdRegTextBox)
                    If ThresholdRegTextBox(i).Name = DirectCast(sender, System.Windows.Forms.TextBox).Name Then SaveData(i)
                Next

            End If

        End With

    End Sub

    Private Sub txt_ThresholdRegisters_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_VoltageSurgeLimit.TextChanged,
                                                                                                                 txt_VoltageSagLimit.TextChanged,
                                                                                                                 txt_OverTemperatureLimit.TextChanged,
                                                                                                                 txt_OverPowerLimit.TextChanged,
                                                                                                                 txt_OverCurrentLimit.TextChanged

        If Variables.Abort_Event Then Exit Sub
        Try

            For i = 0 To UBound(ThresholdRegTextBox)
                If (StrComp(ThresholdRegTextBox(i).Name, DirectCast(sender, TextBox).Name, vbTextCompare)) = 0 Then

                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps bit i of ChkThresholdValue equal to the tick on box i: Or sets the bit and And Not
    ''' clears it. For example, with mask 5 (binary 101), unticking box 2 gives 5 And Not 4 = 1. The
    ''' handler is skipped while Abort_Event is raised, so only user clicks mark the project
    ''' modified.
    ''' </summary>
    Private Sub chk_ThresholdRegisters_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_VoltageSurgeLimit.CheckedChanged,
                                                                                                                    chk_VoltageSagLimit.CheckedChanged,
                                                                                                                    chk_OverTemperatureLimit.CheckedChanged,
                                                                                                                    chk_OverPowerLimit.CheckedChanged,
                                                                                                                    chk_OverCurrentLimit.CheckedChanged

        If Variables.Abort_Event Then Exit Sub

        For i = 0 To UBound(ThresholdRegCheckBox)

            If ThresholdRegCheckBox(i).Name = DirectCast(sender, System.Windows.Forms.CheckBox).Name Then

                If ThresholdRegCheckBox(i).Checked Then
                    Variables.ChkThresholdValue = Variables.ChkThresholdValue Or (1 << i)
                Else
                    Variables.ChkThresholdValue = Variables.ChkThresholdValue And Not (1 << i)
                End If

                Variables.Project_Modified = True

            End If

        Next
    End Sub

#End Region
    ''' <summary>
    ''' Writes each ticked threshold to the device and then requests a save to flash, one register
    ''' at a time.
    ''' </summary>
    Private Sub cmd_WriteThresholdRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_WriteEventThreshold.Click

        ' Called before the connection check, so it runs even when no device is found.
        frm_EnergyMeter.CompileData()

        If MCP39Fxxx_Driver.Class_COM.DeviceFounded And Not (Variables.ReadOutputRegistersInProgress) Then

            For i = 0 To ThresholdRegCheckBox.Length - 1
                If ThresholdRegCheckBox(i).Checked Then
                    'Write -Update in RAM
                    Select Case i
                        ' WriteByte is the register width: 2 bytes for the word thresholds and the
                        ' temperature limit, 4 bytes for the current and power limits.
                        Case 0
                            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.Threshold_1
                            MCP39Fxxx_Driver.Class_COM.WriteByte = 2
                        Case 1
                            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.Threshold_2
                            MCP39Fxxx_Driver.Class_COM.WriteByte = 2

                        Case 2
                            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.Threshold_3
                            MCP39Fxxx_Driver.Class_COM.WriteByte = 4

                        Case 3
                            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.Threshold_4
                            MCP39Fxxx_Driver.Class_COM.WriteByte = 4

                        Case 4
                            MCP39Fxxx_Driver.Class_COM.Address = MCP39F511_Reg.LineThresholdValue
                            MCP39Fxxx_Driver.Class_COM.WriteByte = 2
                    End Select

                    ' Each ticked register gets its write request followed by its own
                    ' save-to-flash request; unticked registers are neither written nor saved.
                    MCP39Fxxx_Driver.Class_COM.Send_Cmd_WriteData_Request()

                    ' Write & Save  In Flash
                    MCP39Fxxx_Driver.Class_COM.Send_Cmd_SaveToFlash_Request()

                End If
            Next

        Else
            frm_EnergyMeter.CommErrorMessage()
        End If

    End Sub

    ''' <summary>
    ''' Close goes through the form's normal close path, so the FormClosing and FormClosed handlers
    ''' still run.
    ''' </summary>
    Private Sub cmd_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Close.Click
        Me.Close()
    End Sub

End Class
