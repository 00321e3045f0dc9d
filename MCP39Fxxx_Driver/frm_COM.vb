' A serial-port form that opens a port picked from a list, or scans every listed port, and treats
' a port as holding a device only when a firmware revision request succeeds. It works through
' shared state (DeviceFounded, ProtocolTimeOut, EnableLogger and the receive buffer and counter)
' that other code reads. The auto-scan handler drives the open handler once per port and reads
' DeviceFounded to decide when to stop. Closing the form only hides it, so its controls and
' settings persist between uses.
Imports System.IO.Ports
Public Class frm_COM

    Private Sub frm_RS232_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Copies the shared timeout and device name into the boxes. In WinForms, Load runs only
        ' when the form is first shown, and hiding never reruns it.
        txt_TimeOut.Text = ProtocolTimeOut
        txt_DeviceName.Text = DeviceName

    End Sub

    Private Sub frm_RS232_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel the Close
        Me.Hide()
        ' Cancelling the close keeps this form instance alive, so the port state and log text
        ' survive a reopen.
        e.Cancel = True
    End Sub

    Private Sub frm_RS232_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub cmd_StartLogger_Click(sender As Object, e As EventArgs) Handles cmd_StartLogger.Click
        ' The two buttons are toggled opposite each other, so only the action that changes the
        ' current logger state can be clicked.
        EnableLogger = True
        cmd_StartLogger.Enabled = False
        cmd_StopLogger.Enabled = True
        rch_Logger.Enabled = True
    End Sub

    Private Sub cmd_StopLogger_Click(sender As Object, e As EventArgs) Handles cmd_StopLogger.Click
        EnableLogger = False
        cmd_StartLogger.Enabled = True
        cmd_StopLogger.Enabled = False
        rch_Logger.Enabled = False
    End Sub

    Private Sub cmd_OpenCOM_Click(sender As Object, e As EventArgs) Handles cmd_OpenCOM.Click

        ' Reset first, so a failed open or probe leaves it False. The auto-scan loop depends on
        ' this.
        DeviceFounded = False

        '--------------------------------------
        Update_txt_CMD_Type(txt_CMD_Type.Text & "Send command -> Open Port: " & cmb_SelectCom.Text & vbNewLine)
        '--------------------------------------

        If cmb_SelectCom.SelectedIndex >= 0 Then
            ' The list index is used as the port index. CByte fails on indices above 255.
            Open_COM(CByte(cmb_SelectCom.SelectedIndex))
        Else
            If cmb_SelectCom.Items.Count > 0 Then
                ' With no selection, the first listed port is tried.
                Open_COM(0)
            Else
                Update_txt_CMD_Type("COM ports not evailable" & vbNewLine)
                Exit Sub
            End If
        End If

        ' The probe runs only on a confirmed open. DeviceFounded becomes True only if the firmware
        ' revision request succeeds.
        If IsOpen_COM() Then
            '--------------------------------------
            Update_txt_CMD_Type("Port " & cmb_SelectCom.Text & " Opened" & vbNewLine)
            '--------------------------------------

            Disable_Select_COM()

            '/*********** Send Cmd Fw Revision */
            If Send_Cmd_FwRev_Request() = False Then
                DeviceFounded = False
                Exit Sub
            End If
            '/*********** */

            DeviceFounded = True
        End If

    End Sub

    Private Sub cmd_AutoCOM_Click(sender As Object, e As EventArgs) Handles cmd_AutoCOM.Click

        If cmb_SelectCom.Items.Count > 0 Then
            ' For example, with COM1 and COM3 listed, COM1 is opened and probed. If no device
            ' answers, COM3 is tried. The Text is set so the log messages name that port.
            For i As Integer = 0 To cmb_SelectCom.Items.Count - 1
                cmb_SelectCom.SelectedIndex = i
                cmb_SelectCom.Text = cmb_SelectCom.Items.Item(i).ToString
                cmd_OpenCOM_Click(sender, e)
                If DeviceFounded = True Then Exit Sub
            Next
        End If

    End Sub

    Sub cmd_CloseCOM_Click(sender As Object, e As EventArgs) Handles cmd_CloseCOM.Click

        If Close_COM() Then
            '--------------------------------------
            Update_txt_CMD_Type("Send command -> Close Port: " & cmb_SelectCom.Text & vbNewLine)
            '--------------------------------------
        End If

        ' Cleared whether or not Close_COM reported success.
        DeviceFounded = False

        txt_Device_ID.Text = ""
        txt_DeviceFW.Text = ""
        txt_DeviceName.Text = ""

        cmb_SelectCom.Focus()

        ' The port selection controls are re-enabled so another port can be chosen.
        cmb_SelectCom.Enabled = True
        cmd_OpenCOM.Enabled = True
        cmd_CloseCOM.Enabled = False
        cmd_AutoCOM.Enabled = True


    End Sub

    Private Sub txt_CMD_Type_MouseDown(sender As Object, e As MouseEventArgs) Handles txt_CMD_Type.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim result As Integer
            ' A right-click asks first, and only OK clears the text.
            result = MsgBox("Clear command sent to device?", MsgBoxStyle.OkCancel, "Warning")
            If result = vbOK Then
                txt_CMD_Type.Text = ""
            End If
        End If
    End Sub

    Private Sub rch_Logger_MouseDown(sender As Object, e As MouseEventArgs) Handles rch_Logger.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim result As Integer
            result = MsgBox("Clear command sent to device?", MsgBoxStyle.OkCancel, "Warning")
            If result = vbOK Then
                rch_Logger.Text = ""
            End If
        End If
    End Sub

    Private Sub txt_TimeOut_LostFocus(sender As Object, e As EventArgs) Handles txt_TimeOut.LostFocus
        ' The lower bound is applied only when focus leaves. For example, a blank box or "200"
        ' becomes 500, and "750" stays.
        If txt_TimeOut.Text = "" Then
            txt_TimeOut.Text = 500UI
        End If
        If CInt(txt_TimeOut.Text) < 500 Then
            txt_TimeOut.Text = 500UI
        End If
        ProtocolTimeOut = CInt(txt_TimeOut.Text)
    End Sub

    Private Sub txt_TimeOut_TextChanged(sender As Object, e As EventArgs) Handles txt_TimeOut.TextChanged
        ' Setting Text here raises TextChanged again, and the second pass sees a valid value. For
        ' example, "12000" becomes 10000, and any non-numeric text becomes 500. While typing, a
        ' value such as 3 is stored until focus leaves.
        If IsNumeric(txt_TimeOut.Text) Then
            If CDbl(txt_TimeOut.Text) > 10000 Then
                txt_TimeOut.Text = 10000UI
            End If
        Else
            txt_TimeOut.Text = 500UI
        End If
        ProtocolTimeOut = CInt(txt_TimeOut.Text)
    End Sub

    Private Sub txt_TimeOut_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_TimeOut.KeyDown
        ' Keys that RS232_Process_Number_Only rejects never reach the box.
        If RS232_Process_Number_Only(e) = False Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a worker thread. Up to Threshold bytes are read into
    ''' Protocol_DataIn at offset Counter_DataIn. The counter is then set to Threshold rather than
    ''' advanced, and any remaining input is discarded.
    ''' </summary>
    Private Sub SerialPort_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Select Case e.EventType
            '-----------------------------------------
            Case SerialData.Chars
                '-----------------------------------------
                SerialPort.Read(Protocol_DataIn, Counter_DataIn, Threshold)
                Counter_DataIn = Threshold
                SerialPort.DiscardInBuffer()

            Case SerialData.Eof
                '-----------------------------------------

        End Select

    End Sub

    Private Sub SerialPort_ErrorReceived(sender As Object, e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerialPort.ErrorReceived
        ' Every listed error type ends the handler without any action.
        Select Case e.EventType
            '-----------------------------------------
            Case SerialError.Frame
                '-----------------------------------------
                Exit Sub
                '-----------------------------------------
            Case SerialError.Overrun
                '-----------------------------------------
                Exit Sub
                '-----------------------------------------
            Case SerialError.RXOver
                '-----------------------------------------
                Exit Sub
                '-----------------------------------------
            Case SerialError.RXParity
                '-----------------------------------------
                Exit Sub
                '-----------------------------------------
            Case SerialError.TXFull
                '-----------------------------------------
        End Select

    End Sub


End Class
