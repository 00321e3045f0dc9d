' Edits the number of decimals used for seven measures: voltage, current, frequency, power factor,
' and apparent, active and reactive power. The values are kept in the shared settings imported
' from Variables. On load the seven text boxes are gathered into one array, and its index order is
' the key for every later step. The boxes are then filled from the shared values while Abort_Event
' is raised. An edit is committed when a box loses focus or Enter is pressed: the text is clamped
' to MAX_DECIMALS, and SaveData copies it to the matching setting, raising Project_Modified only
' when the value changes.
Imports EnergyMeter.Variables

Public Class frm_SetDecimals

    Dim ToolTips As ToolTip = New ToolTip
    ''' <summary>
    ''' Positions 0 to 6 match the Case numbers in SaveData and the tooltip order. The array is only
    ''' built during Load.
    ''' </summary>
    Public DecimalsTextBox() As TextBox

    Private Sub frm_SetDecimals_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Order matters: the later steps index DecimalsTextBox, so the array must exist first, and
        ' the stored values then overwrite the "-" placeholders.
        CreateArrayOfObject()
        InitializeArrayOfObject()
        InitializeTooltips()
        UpdateDecimalsByfile()

    End Sub
    Private Sub frm_SetDecimals_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Private Sub frm_SetDecimals_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
    Private Function CreateArrayOfObject() As Boolean
        ' An upper bound of 6 gives seven slots, 0 to 6, one per measure.
        ReDim DecimalsTextBox(6)
        DecimalsTextBox(0) = txt_VoltageDecimals
        DecimalsTextBox(1) = txt_CurrentDecimals
        DecimalsTextBox(2) = txt_FrequencyDecimals
        DecimalsTextBox(3) = txt_PowerFactorDecimals
        DecimalsTextBox(4) = txt_ApparentPowerDecimals
        DecimalsTextBox(5) = txt_ActivePowerDecimals
        DecimalsTextBox(6) = txt_ReactivePowerDecimals
        Return True
    End Function
    Private Function InitializeArrayOfObject() As Boolean
        ' Every box shows "-" until UpdateDecimalsByfile writes the stored values.
        For position = 0 To DecimalsTextBox.Length - 1
            DecimalsTextBox(position).Text = "-"
        Next
        Return True
    End Function
    Private Function InitializeTooltips() As Boolean

        ' All delays are in milliseconds; ShowAlways shows tips even when the form is not the
        ' active window.
        ToolTips.AutoPopDelay = 5000
        ToolTips.InitialDelay = 1000
        ToolTips.ReshowDelay = 500
        ToolTips.ShowAlways = True

        ToolTips.SetToolTip(DecimalsTextBox(0), "Sets decimals for Voltage measure")
        ToolTips.SetToolTip(DecimalsTextBox(1), "Sets decimals for Current measure")
        ToolTips.SetToolTip(DecimalsTextBox(2), "Sets decimals for Frequency measure")
        ToolTips.SetToolTip(DecimalsTextBox(3), "Sets decimals for Power Factor measure")
        ToolTips.SetToolTip(DecimalsTextBox(4), "Sets decimals for Apparent Power measure")
        ToolTips.SetToolTip(DecimalsTextBox(5), "Sets decimals for Active Power measure")
        ToolTips.SetToolTip(DecimalsTextBox(6), "Sets decimals for Reactive Power measure")

        Return True
    End Function
    Public Function UpdateDecimalsByfile() As Boolean
        ' Raising Abort_Event makes TextChanged return at once while the boxes are filled from
        ' code. It is cleared at the end so typing by the user is handled again.
        Abort_Event = True

        DecimalsTextBox(0).Text = CStr(VoltageDecimals)
        DecimalsTextBox(1).Text = CStr(CurrentDecimals)
        DecimalsTextBox(2).Text = CStr(FrequencyDecimals)
        DecimalsTextBox(3).Text = CStr(PowerFactorDecimals)
        DecimalsTextBox(4).Text = CStr(ApparentPowerDecimals)
        DecimalsTextBox(5).Text = CStr(ActivePowerDecimals)
        DecimalsTextBox(6).Text = CStr(ReactivePowerDecimals)

        Abort_Event = False
        Return True
    End Function
    ''' <summary>
    ''' Index selects the setting by array position. The text is converted with CUShort, so it must
    ''' hold a whole, non-negative number. For example, a box holding "2" while the setting is 3
    ''' stores 2 and sets Project_Modified; an equal value leaves the flag untouched.
    ''' </summary>
    Private Function SaveData(ByVal Index As UShort) As Boolean

        Select Case Index
            Case 0
                If VoltageDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    VoltageDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
            Case 1
                If CurrentDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    CurrentDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
            Case 2
                If FrequencyDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    FrequencyDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
            Case 3
                If PowerFactorDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    PowerFactorDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
            Case 4
                If ApparentPowerDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    ApparentPowerDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
            Case 5
                If ActivePowerDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    ActivePowerDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
            Case 6
                If ReactivePowerDecimals <> CUShort(DecimalsTextBox(Index).Text) Then
                    ReactivePowerDecimals = CUShort(DecimalsTextBox(Index).Text)
                    Project_Modified = True
                End If
        End Select

        Return True
    End Function

    Private Sub txt_DecimalsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_VoltageDecimals.LostFocus, txt_CurrentDecimals.LostFocus, txt_FrequencyDecimals.LostFocus, txt_PowerFactorDecimals.LostFocus, txt_ApparentPowerDecimals.LostFocus, txt_ActivePowerDecimals.LostFocus, txt_ReactivePowerDecimals.LostFocus
        Dim Ventana_Principal As frm_EnergyMeter = frm_EnergyMeter
        ' The sender is matched to its array slot by control Name, so the same index reaches
        ' SaveData.
        For Counter = 0 To UBound(DecimalsTextBox)

            If DecimalsTextBox(Counter).Name = CType(sender, TextBox).Name Then
                ' Every "-" is removed, so "-3" becomes "3", and the removal alone counts as a
                ' project change.
                If InStr(1, DecimalsTextBox(Counter).Text, "-", vbBinaryCompare) > 0 Then
                    DecimalsTextBox(Counter).Text = Replace(DecimalsTextBox(Counter).Text, "-", "")
                    Project_Modified = True
                End If
                ' CDbl cannot parse an empty box, so the setting keeps its previous value.
                If DecimalsTextBox(Counter).Text = "" Then Exit For
                ' A value above MAX_DECIMALS is replaced by the limit before saving, so a number
                ' one above the limit is stored as the limit itself.
                If CDbl(DecimalsTextBox(Counter).Text) > MAX_DECIMALS Then DecimalsTextBox(Counter).Text = MAX_DECIMALS

                SaveData(Counter)
            End If
        Next

        Ventana_Principal = Nothing

    End Sub
    Private Sub txt_DecimalsTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_VoltageDecimals.KeyPress, txt_CurrentDecimals.KeyPress, txt_FrequencyDecimals.KeyPress, txt_PowerFactorDecimals.KeyPress, txt_ApparentPowerDecimals.KeyPress, txt_ActivePowerDecimals.KeyPress, txt_ReactivePowerDecimals.KeyPress
        Dim Ventana_Principal As frm_EnergyMeter = frm_EnergyMeter

        ' A key rejected by Process_Number_Only gets a second check. If Process_CancBackSpace_Only
        ' returns True, the key passes untouched. Otherwise, any key that Process_EnterEscTab_Only
        ' rejects is swallowed by setting Handled.
        If Ventana_Principal.Process_Number_Only(e) = False Then
            If Ventana_Principal.Process_CancBackSpace_Only(e) = True Then Exit Sub
            If Ventana_Principal.Process_EnterEscTab_Only(e) = False Then
                e.Handled = True
                Exit Sub
            End If
        End If

        ' Enter commits the box like LostFocus does, with clamping and saving, but "-" characters
        ' are not removed here.
        If Asc(e.KeyChar) = Keys.Enter Then
            For Counter = 0 To UBound(DecimalsTextBox)
                If DecimalsTextBox(Counter).Name = CType(sender, TextBox).Name Then

                    If DecimalsTextBox(Counter).Text = "" Then Exit For
                    If CDbl(DecimalsTextBox(Counter).Text) > MAX_DECIMALS Then DecimalsTextBox(Counter).Text = MAX_DECIMALS
                    SaveData(Counter)
                End If
            Next
        End If

        Ventana_Principal = Nothing

    End Sub
    Private Sub txt_DecimalsTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_VoltageDecimals.TextChanged, txt_CurrentDecimals.TextChanged, txt_FrequencyDecimals.TextChanged, txt_PowerFactorDecimals.TextChanged, txt_ApparentPowerDecimals.TextChanged, txt_ActivePowerDecimals.TextChanged, txt_ReactivePowerDecimals.TextChanged
        ' UpdateDecimalsByfile sets this flag so that fills done from code are ignored.
        If Abort_Event = True Then Exit Sub

        Try
            For Counter = 0 To UBound(DecimalsTextBox)
                ' The comparison ignores case (CompareMethod.Text), unlike the plain Name equality
                ' used in the other handlers.
                If StrComp(DecimalsTextBox(Counter).Name, CType(sender, TextBox).Name, CompareMethod.Text) = 0 Then

                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmd_Close_Click(sender As Object, e As EventArgs) Handles cmd_Close.Click
        ' Values already committed stay in the shared settings; nothing further is saved on close.
        Me.Close()
    End Sub
End Class
