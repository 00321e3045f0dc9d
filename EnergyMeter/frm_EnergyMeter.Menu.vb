' Handles the energy meter form's menu and toolbar actions: saving the register configuration to
' XML, opening and closing the serial link to the MCP39F511, starting and stopping periodic reads,
' and resetting readouts and charts. Save and Save As both end in Open_SaveFileDialog when no
' existing file is known, and every write goes through WriteXmlFileMCP39F511 with Project_Modified
' cleared first and set again on failure. The shared flag ReadOutputRegistersInProgress gates the
' rest: start sets it and enables the graph-read and save timers, stop clears it and disables the
' save timer, and reset and settings do nothing useful while it is set. The save timer raises
' SaveDataArray for other code to consume.
Imports System.IO
Imports MCP39Fxxx_Driver
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

#Region "Menu"

    ''' <summary>
    ''' When File_Open is False the path fields and modified flag are cleared so no earlier project
    ''' stays referenced; the result is True in every case, meaning the caller should abort.
    ''' </summary>
    Private Function Failed_OpenFile() As Boolean
        If File_Open = False Then
            Project_Modified = False
            Project_Full_Path = ""
            Project_Path_Name = ""
            Project_File_Name = ""
        End If
        ' Return true for abort this procedure
        Return True
    End Function

    Private Sub smnu_SaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smnu_SaveFile.Click
        ' The stored path is written directly only when it is set and the file still exists; a
        ' first save, a path cleared to "" by Failed_OpenFile, or a deleted file all fall through
        ' to the dialog, behaving like Save As.
        If Project_Full_Path IsNot Nothing Then
            If IO.File.Exists(Project_Full_Path) Then

                ' The flag is cleared before writing and restored only on failure, so a failed
                ' write leaves the project marked as modified. This path passes True where the
                ' dialog path passes False.
                Project_Modified = False
                If Not WriteXmlFileMCP39F511(Project_Full_Path, True) Then
                    Project_Modified = True
                    MsgBox("Writing error, registers configuration not saved", MsgBoxStyle.Critical, "Error")
                End If
            Else
                Open_SaveFileDialog()
            End If
        Else
            Open_SaveFileDialog()
        End If
    End Sub


    Private Sub smnu_SaveAsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smnu_SaveAsFile.Click
        Open_SaveFileDialog()
    End Sub

    ''' <summary>
    ''' Returns True whether the user confirmed or cancelled, so callers cannot tell from the result
    ''' whether anything was saved.
    ''' </summary>
    Private Function Open_SaveFileDialog() As Boolean
        Dim dlg_Result As System.Windows.Forms.DialogResult

        ' ********************************* Settings Dialog Box **********************************
        sfd_Save_Project.Title = "Save Registers configuration"
        ' Opens in the folder of the current project; with an empty path the dialog uses its own
        ' default folder.
        sfd_Save_Project.InitialDirectory = Project_Path_Name
        sfd_Save_Project.Filter = "xml files (*.xml) | *.xml"
        sfd_Save_Project.FilterIndex = 2

        ' ****************************** Default Name On Dialog Box **********************************
        If Project_File_Name IsNot Nothing Then
            sfd_Save_Project.FileName = Project_File_Name
        End If

        ' ***************************** display the SaveFileDialog ***********************************
        dlg_Result = sfd_Save_Project.ShowDialog()

        ' *********************************** OK BUTTON ******************************************
        Select Case dlg_Result

            ' Only OK updates the three path fields and writes; Cancel leaves the path fields and
            ' Project_Modified as they were.
            Case System.Windows.Forms.DialogResult.OK
                Project_Full_Path = sfd_Save_Project.FileName
                ' The folder part, e.g. "D:\cfg" from "D:\cfg\meter.xml", reused as the next
                ' dialog's starting folder.
                Project_Path_Name = Path.GetDirectoryName(sfd_Save_Project.FileName)
                ' The name without its directory, e.g. "meter.xml" from "D:\cfg\meter.xml".
                Project_File_Name = Path.GetFileName(Project_Full_Path)

                Project_Modified = False
                If Not WriteXmlFileMCP39F511(Project_Full_Path, False) Then
                    Project_Modified = True
                    MsgBox("Writing error, registers configuration not saved", MsgBoxStyle.Critical, "Error")
                End If

                ' CANCEL BUTTON 
            Case System.Windows.Forms.DialogResult.Cancel

        End Select

        Return (True)
    End Function

    Private Sub smnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smnu_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Device identity and protocol timeout are set only after a COM port search succeeds, and
    ''' before the RS232 form is opened.
    ''' </summary>
    Private Sub smnu_OpenCommunication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smnu_OpenCommunication.Click
        If Class_COM.PC_Search_Com() Then
            Class_COM.DeviceID = "EM01"
            Class_COM.DeviceName = "MCP39F511"
            Class_COM.ProtocolTimeOut = 1000
            Class_COM.Open_FrmRS232()
        End If
    End Sub

    Private Sub smnu_CloseCommunication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smnu_CloseCommunication.Click
        ' Closing is attempted only on an open port; port selection is then re-enabled so another
        ' port can be chosen.
        If Class_COM.IsOpen_COM() Then
            Class_COM.Close_COM()
            Class_COM.Enable_Select_COM()
        End If
    End Sub

    ''' <summary>
    ''' Picks its message from ReadOutputRegistersInProgress alone: not reading is reported as no
    ''' link, reading as link already active. Always returns True.
    ''' </summary>
    Public Function CommErrorMessage() As Boolean
        If Not ReadOutputRegistersInProgress = True Then
            MsgBox("The communication between PC and MCP39F511 is not activated yet. Activate it using Communication menu", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Notice")
        Else
            MsgBox("The communication between PC and MCP39F511 is already activated", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Notice")
        End If
        Return (True)
    End Function


#End Region


#Region "Action Menu"

    Private Sub pct_Trash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_Trash.Click

        ' Reset is refused while reading runs; otherwise the chart x position and raw-data index
        ' restart at 0 and every readout and chart is cleared.
        If ReadOutputRegistersInProgress = True Then
            MsgBox("For reset graph data is necessary stop the communication with the device first", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Notice")
        Else
            Chart_x_Value = 0
            IndexRawDataArray = 0

            ' Reset label value
            Select Case VoltageDecimals
                ' Each readout's decimal setting picks a zero-padded format, e.g. VoltageDecimals
                ' 2 gives "000.00"; a setting outside 0 to 3 matches no case and leaves that label
                ' showing its last value.
                Case 0
                    lbl_VoltageRms.Text = (0).ToString("000")
                Case 1
                    lbl_VoltageRms.Text = (0).ToString("000.0")
                Case 2
                    lbl_VoltageRms.Text = (0).ToString("000.00")
                Case 3
                    lbl_VoltageRms.Text = (0).ToString("000.000")
            End Select

            Select Case CurrentDecimals
                Case 0
                    lbl_CurrentRms.Text = (0).ToString("00")
                Case 1
                    lbl_CurrentRms.Text = (0).ToString("00.0")
                Case 2
                    lbl_CurrentRms.Text = (0).ToString("00.00")
                Case 3
                    lbl_CurrentRms.Text = (0).ToString("00.000")
            End Select

            Select Case FrequencyDecimals
                Case 0
                    lbl_Frequency.Text = (0).ToString("00")
                Case 1
                    lbl_Frequency.Text = (0).ToString("00.0")
                Case 2
                    lbl_Frequency.Text = (0).ToString("00.00")
                Case 3
                    lbl_Frequency.Text = (0).ToString("00.000")
            End Select

            Select Case PowerFactorDecimals
                Case 0
                    ' Power factor is reset with a leading minus sign, e.g. "-0.00" for two
                    ' decimals.
                    lbl_PowerFactor.Text = "-" & (0).ToString("0")
                Case 1
                    lbl_PowerFactor.Text = "-" & (0).ToString("0.0")
                Case 2
                    lbl_PowerFactor.Text = "-" & (0).ToString("0.00")
                Case 3
                    lbl_PowerFactor.Text = "-" & (0).ToString("0.000")
            End Select

            Select Case ApparentPowerDecimals
                Case 0
                    ' Power readouts keep six integer digits, e.g. "000000.0" with one decimal.
                    lbl_ApparentPower.Text = (0).ToString("000000")
                Case 1
                    lbl_ApparentPower.Text = (0).ToString("000000.0")
                Case 2
                    lbl_ApparentPower.Text = (0).ToString("000000.00")
                Case 3
                    lbl_ApparentPower.Text = (0).ToString("000000.000")
            End Select

            Select Case ActivePowerDecimals
                Case 0
                    lbl_ActivePower.Text = (0).ToString("000000")
                Case 1
                    lbl_ActivePower.Text = (0).ToString("000000.0")
                Case 2
                    lbl_ActivePower.Text = (0).ToString("000000.00")
                Case 3
                    lbl_ActivePower.Text = (0).ToString("000000.000")
            End Select


            Select Case ReactivePowerDecimals
                Case 0
                    lbl_ReactivePower.Text = (0).ToString("000000")
                Case 1
                    lbl_ReactivePower.Text = (0).ToString("000000.0")
                Case 2
                    lbl_ReactivePower.Text = (0).ToString("000000.00")
                Case 3
                    lbl_ReactivePower.Text = (0).ToString("000000.000")
            End Select

            ' Voltage Chart reset data
            chrt_Voltage.Series(0).Points.Clear()

            ' The X range restarts at 0 to match Chart_x_Value, which was just reset to 0.
            chrt_Voltage.ChartAreas(0).AxisX.Minimum = 0
            chrt_Voltage.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE

            chrt_Voltage.ChartAreas(0).AxisY.Minimum = MIN_Y_VALUE_VOLTAGE
            chrt_Voltage.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_VOLTAGE

            ' Current Chart reset data
            chrt_Current.Series(0).Points.Clear()

            chrt_Current.ChartAreas(0).AxisX.Minimum = 0
            chrt_Current.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE

            ' Current and power use axes symmetric around zero, while voltage uses its own minimum
            ' and maximum.
            chrt_Current.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_CURRENT
            chrt_Current.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_CURRENT

            ' PowerChart
            chrt_Power.Series(0).Points.Clear()
            chrt_Power.Series(1).Points.Clear()
            chrt_Power.Series(2).Points.Clear()

            chrt_Power.ChartAreas(0).AxisX.Minimum = 0
            chrt_Power.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE

            chrt_Power.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_POWER
            chrt_Power.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_POWER


            ' EnergyChart
            chrt_Energy.Series(0).Points.Clear()
            chrt_Energy.Series(1).Points.Clear()
            chrt_Energy.Series(2).Points.Clear()
            chrt_Energy.Series(3).Points.Clear()

            ' The energy chart gets a fixed 0 to 5 Y range; its X axis is left as it was.
            chrt_Energy.ChartAreas(0).AxisY.Minimum = 0
            chrt_Energy.ChartAreas(0).AxisY.Maximum = 5

            '****** Voltage chart ******
            ' Add data to graphic Voltage (time, value) for initial view
            chrt_Voltage.Series(0).Points.AddXY(0, 0)

            ' Add data to graphic Current (time, value) for initial view
            chrt_Current.Series(0).Points.AddXY(0, 0)

            ' Add data to Power graphic (time, value) for initial view
            chrt_Power.Series(0).Points.AddXY(0, 0)
            ' One zero point per series gives each chart something to draw after the reset; energy
            ' series start at x 1 rather than 0.
            chrt_Power.Series(1).Points.AddXY(0, 0)
            chrt_Power.Series(2).Points.AddXY(0, 0)

            ' Add data to Energy graphic (time, value) for initial view
            chrt_Energy.Series(0).Points.AddXY(1, 0)
            chrt_Energy.Series(1).Points.AddXY(1, 0)
            chrt_Energy.Series(2).Points.AddXY(1, 0)
            chrt_Energy.Series(3).Points.AddXY(1, 0)

        End If
    End Sub

    ''' <summary>
    ''' Starting requires a found device and no read already running; any other case shows
    ''' CommErrorMessage.
    ''' </summary>
    Private Sub pct_StartReadData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pct_StartReadData.Click
        ' Start Reading Registers only if is, not already, started and device is selected
        If Class_COM.DeviceFounded = True And ReadOutputRegistersInProgress = False Then

            ' The flag is set before the timers are enabled, so the other actions see reading as
            ' active from here on.
            ReadOutputRegistersInProgress = True

            tmr_ReadRegistersForGraph.Enabled = True

            '****************************** Enable Save Data Timer ***********************
            tmr_SaveTick.Enabled = True
            ' For a Forms timer Start is the same as setting Enabled to True, so this repeats the
            ' previous line.
            tmr_SaveTick.Start()
            '******************************************************************************

        Else
            CommErrorMessage()
        End If

    End Sub

    Private Sub pct_StopReadData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pct_StopReadData.Click
        If ReadOutputRegistersInProgress = True Then
            ' Only the save timer is disabled here; tmr_ReadRegistersForGraph keeps its current
            ' Enabled state.
            ReadOutputRegistersInProgress = False

            '******************************* Disable save timer *********************
            tmr_SaveTick.Enabled = False
            tmr_SaveTick.Stop()
            '*************************************************************
        End If

    End Sub

    Private Sub pct_SettingsData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pct_SettingsData.Click
        ' While reading runs the settings form is simply not shown, with no message.
        If Not ReadOutputRegistersInProgress = True Then
            frm_SettingsDataOutput.Show()
        Else
        End If
    End Sub

    Private Sub tmr_SaveTick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr_SaveTick.Tick

        ' Ticks are ignored while the graph-read timer is disabled.
        If tmr_ReadRegistersForGraph.Enabled = False Then

        Else

            ' The timer is disabled while its interval changes and re-enabled after, so the new
            ' interval applies from the next tick.
            tmr_SaveTick.Enabled = False

            ' Rate codes 1, 2 and 4 give 1, 10 and 60 seconds; any other code keeps the current
            ' interval.
            Select Case CsvXlsxSampleRate
                Case 1
                    tmr_SaveTick.Interval = 1000     '1 second
                Case 2
                    tmr_SaveTick.Interval = 10000     '10 second
                Case 4
                    tmr_SaveTick.Interval = 60000      '60 second
            End Select

            ' Raised on every accepted tick; other code consumes the flag and records a sample.
            SaveDataArray = True

            tmr_SaveTick.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' The test uses mask &amp;H8000; a set mask gives a negative result, a clear one a positive
    ''' result, each scaled to 0 to 1.000 with three decimals.
    ''' </summary>
    Private Function CalcPowerFactorForSaveData(ByVal PowerFactor As UInt32) As Double
        ' Bit 16 = 0          = Lead
        ' Bit 16 = 1          = Lag
        ' Bit 15->0           = Absolute value of power factor 0 to 0x8000 -> 0 to 1.000
        'Return value = - for LAG and + for LEAD
        If (PowerFactor And &H8000US) > 0 Then  ' Check if LAG or LEAD
            ' Two's-complement negation within 16 bits: 0xC000 (49152) Xor 65535 gives 16383, plus
            ' 1 gives 16384, which then becomes -0.5.
            PowerFactor = (PowerFactor Xor 65535) + 1
            PowerFactor *= 3051
            PowerFactor = Round(PowerFactor / 100000)

            Return (-1 * PowerFactor / 1000)

        Else
            ' 3051/100000 maps full scale near 1000: 32768 × 3051 = 99,975,168, / 100000 rounds to
            ' 1000, giving 1.000; 16384 gives 499.87584, rounded to 500, giving 0.5.
            PowerFactor *= 3051
            PowerFactor = Round(PowerFactor / 100000)

            Return (PowerFactor / 1000)

        End If
    End Function


#End Region

End Class
