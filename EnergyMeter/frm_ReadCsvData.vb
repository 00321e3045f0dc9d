Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.FileIO

'----------------------------------------------------------------------------------------------
' Public class      : frm_ReadCsvData	          
' Description       : This file contains the code for manage the Read CVS data form
'----------------------------------------------------------------------------------------------


''' <summary>
''' Plots one CSV log per read on three charts: voltage, current, and apparent, active and reactive
''' power sharing one area. ClearGraph resets chart contents and axis ranges on every read, every
''' data type change and every trash click.
''' </summary>
Public Class frm_ReadCsvData
    Private ToolTips As New ToolTip
    Private DataRadioButton() As RadioButton
    Private CvsRadioButton() As RadioButton
    Private CvsSeparator As String
    Private FormTitle As String

    '----------------------------------------------------------------------------------------------
    ' Sub               : frm_ReadCsvDataVoltageCurrent_Load	          
    ' Description       : This function is called into the form load
    '----------------------------------------------------------------------------------------------
    Private Sub frm_ReadCsvDataVoltageCurrent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Perform form initialization penging all object
        CreateArrayOfObject()
        ' Must follow CreateArrayOfObject, since it indexes both arrays; InitializeTooltips below
        ' depends on them too.
        InitializeArrayOfObject()
        ' Initialize tooltips
        InitializeTooltips()
        '*****************************************************
        '*      Voltage Graph, Current Graph, Power Graph    *
        '*****************************************************
        ' Initialize axes for voltage, current and power measurements
        chrt_Voltage.ChartAreas(0).AxisX.Minimum = 0
        ' Same default ranges as in ClearGraph; keep both in step.
        chrt_Voltage.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Voltage.ChartAreas(0).AxisY.Minimum = MIN_Y_VALUE_VOLTAGE
        chrt_Voltage.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_VOLTAGE
        chrt_Current.ChartAreas(0).AxisX.Minimum = 0
        chrt_Current.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Current.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_CURRENT
        chrt_Current.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_CURRENT
        chrt_Power.ChartAreas(0).AxisX.Minimum = 0
        chrt_Power.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Power.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_POWER
        chrt_Power.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_POWER
        ' Add a point into the serie
        chrt_Voltage.Series(0).Points.AddXY(0, 0)
        chrt_Current.Series(0).Points.AddXY(0, 0)
        chrt_Power.Series(0).Points.AddXY(0, 0)
        chrt_Power.Series(1).Points.AddXY(0, 0)
        chrt_Power.Series(2).Points.AddXY(0, 0)
        '
        ' Save initial form title
        FormTitle = Me.Text
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Sub               : frm_ReadCsvDataVoltageCurrent_FormClosing	          
    ' Description       : This function is called before the form will close
    '----------------------------------------------------------------------------------------------
    Private Sub frm_ReadCsvDataVoltageCurrent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' No actions necessary
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Sub               : frm_ReadCsvDataVoltageCurrent_FormClosed	          
    ' Description       : This function is called when the form is closed
    '----------------------------------------------------------------------------------------------
    Private Sub frm_ReadCsvDataVoltageCurrent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' No additional actions necessary
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Function          : CreateArrayOfObject	          
    ' Description       : This function create an array of Radio Button
    '----------------------------------------------------------------------------------------------
    Private Function CreateArrayOfObject() As Boolean
        ' Define array of radio button
        DataRadioButton = {rdo_RawData, rdo_RescaledData}
        ' Order matters: each button's index is its Case number in rdo_CvsSelect_CheckedChanged
        ' and its tooltip index. DataRadioButton(1) is the test for rescaled data in
        ' ReadCsvDataFromFile.
        CvsRadioButton = {rdo_Comma, rdo_Semicolon, rdo_Hashtag, rdo_Slash, rdo_Backslash}
        ' return success
        Return True
    End Function

    '----------------------------------------------------------------------------------------------
    ' Function          : InitializeArrayOfObject	          
    ' Description       : Initialize array of radio button
    '----------------------------------------------------------------------------------------------
    Private Function InitializeArrayOfObject() As Boolean
        ' Set abort event true
        Abort_Event = True
        ' Select radio button
        DataRadioButton(1).Checked = True
        ' Index 1 is Rescaled data and Semicolon. The CheckedChanged handlers return early while
        ' Abort_Event is set, so CvsSeparator is assigned here to match the checked button; keep
        ' the two in step.
        CvsRadioButton(1).Checked = True
        CvsSeparator = ";"
        ' Set abort event false
        Abort_Event = False
        ' Return success
        Return True
    End Function

    '----------------------------------------------------------------------------------------------
    ' Function          : InitializeTooltips	          
    ' Description       : Initialize tooltips
    '----------------------------------------------------------------------------------------------
    Private Function InitializeTooltips() As Boolean
        ' Initialize settings
        ToolTips.AutoPopDelay = 5000
        ToolTips.InitialDelay = 1000
        ToolTips.ReshowDelay = 500
        ToolTips.ShowAlways = True
        ' Set up the ToolTip text for each radio button
        ToolTips.SetToolTip(DataRadioButton(0), "Selects this option if data saved into the CSV file they weren't rescaled")
        ToolTips.SetToolTip(DataRadioButton(1), "Selects this option if data saved into the CSV file they were rescaled")
        ToolTips.SetToolTip(CvsRadioButton(0), "Select the 'Comma' separator for CVS file")
        ToolTips.SetToolTip(CvsRadioButton(1), "Select the 'Semicolon' separator for CVS file")
        ToolTips.SetToolTip(CvsRadioButton(2), "Select the 'Hashtag' separator for CVS file")
        ToolTips.SetToolTip(CvsRadioButton(3), "Select the 'Slash' separator for CVS filed")
        ToolTips.SetToolTip(CvsRadioButton(4), "Select the 'Backslash' separator for CVS file")
        ' Return Success
        Return True
    End Function

    '----------------------------------------------------------------------------------------------
    ' Sub               : pct_ReadCsvFile_Click	          
    ' Description       : This sub is called when the open cvs file button is pressed
    '----------------------------------------------------------------------------------------------
    Private Sub pct_ReadCsvFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_ReadCsvFile.Click
        ' Show the open file dialog
        ofd_CsvFile.Title = "Open cvs file"
        ' Start from the folder where the project was opened
        ofd_CsvFile.InitialDirectory = Project_Path_Name
        ofd_CsvFile.Filter = "csv files (*.csv) | *.csv"
        ofd_CsvFile.FilterIndex = 2
        ' Clears the designer default "file.csv" so the dialog opens with an empty name.
        ofd_CsvFile.FileName = ""
        ' Show open dialog
        Select Case ofd_CsvFile.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                If ofd_CsvFile.FileName Is Nothing Then
                    ' Actually never happen
                    Failed_OpenCvsFile()
                    Exit Sub
                End If
                ' CompareMethod.Text makes the check case-insensitive, so ".CSV" is accepted as
                ' well.
                If StrComp(Path.GetExtension(ofd_CsvFile.FileName), ".csv", Microsoft.VisualBasic.CompareMethod.Text) <> 0 Then
                    ' File name not correct
                    Failed_OpenCvsFile()
                    Exit Sub
                End If
                ' file name correct non read file from disk
                Open_Cvs_Full_Path = ofd_CsvFile.FileName
                ' These globals and the title are updated before the file is read. On a later
                ' failure, Failed_OpenCvsFile clears the globals only when File_Open is False and
                ' leaves the title as it is.
                Open_Cvs_Path_Name = Path.GetDirectoryName(ofd_CsvFile.FileName)
                Open_Cvs_File_Name = Path.GetFileName(ofd_CsvFile.FileName)
                ' Actually, is possible that file open is the same as the file now saving.
                If StrComp(Open_Cvs_File_Name, Date.Now.Year.ToString("0000") + Date.Now.Month.ToString("00") + Date.Now.Day.ToString("00") + ".csv", Microsoft.VisualBasic.CompareMethod.Text) = 0 Then
                    ' Is the same file open, verify If the file is in use
                    If ReadOutputRegistersInProgress Then
                        ' It isn't possible to use the displayed file
                        MsgBox("Data reading in progress, it isn't possible to read this file", MsgBoxStyle.Critical, "Error")
                        ' Reached only for today's file name while ReadOutputRegistersInProgress
                        ' is set. That name is the year, month and day zero-padded to 4, 2 and 2
                        ' digits, followed by .csv. Files of other days are read regardless.
                        Failed_OpenCvsFile()
                        Exit Sub
                    End If
                End If
                ' Change form declaration
                Me.Text = FormTitle + " - File opened: " + Open_Cvs_Full_Path
                ' It is possible to read the file
                If Not ReadCsvDataFromFile(Open_Cvs_Full_Path) Then
                    ' File Cvs corrupted
                    MsgBox("Reading error, file corrupted", MsgBoxStyle.Critical, "Error")
                    Failed_OpenCvsFile()
                    Exit Sub
                End If
            Case Windows.Forms.DialogResult.Cancel
                ' Cancel leaves the charts and the title untouched.
                Failed_OpenCvsFile()
            Case Else
                Failed_OpenCvsFile()
        End Select
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Sub               : Failed_OpenCvsFile          
    ' Description       : Actions when openning file failed
    '----------------------------------------------------------------------------------------------
    Private Function Failed_OpenCvsFile() As Boolean
        ' Close file only if another file wasn't already opened
        If File_Open = False Then
            ' Initialize global variables for file management
            Open_Cvs_Full_Path = ""
            Open_Cvs_Path_Name = ""
            Open_Cvs_File_Name = ""
        End If
        ' Return success
        Return True
    End Function

    '----------------------------------------------------------------------------------------------
    ' Sub               : pct_Exit_Click	          
    ' Description       : This sub is called when the exit button is pressed
    '----------------------------------------------------------------------------------------------
    Private Sub pct_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_Exit.Click
        Me.Close()
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Sub               : ReadCsvDataFromFile          
    ' Description       : this sub acquire data from file
    '----------------------------------------------------------------------------------------------
    '
    Public Function ReadCsvDataFromFile(ByVal Path As String) As Boolean
        ' Inside this function the parameter Path hides System.IO.Path, so the name means the file
        ' path string here. Columns are read as 0 time, 1 voltage, 2 current, 5 apparent power, 6
        ' active power and 7 reactive power; all other columns are ignored. The first row read is
        ' taken as a header. A file that cannot be read, or a value that does not convert, returns
        ' False.
        Dim CurrentRow As String()
        Dim CurrentField As String
        Dim CurrentCol As UShort = 0
        Dim CurrentLine As Integer = 0
        Dim CurrentTime As Date
        ' Clear previous graph
        ClearGraph()
        Try
        Using MyReader As New TextFieldParser(Path)
            ' Read the entire cvs file
            MyReader.TextFieldType = FieldType.Delimited
            ' The separator is read only here. Changing the selection later affects the next file
            ' opened, not the charts already drawn.
            MyReader.SetDelimiters(CvsSeparator)
            '
            While Not MyReader.EndOfData
                Try
                    CurrentRow = MyReader.ReadFields()
                    ' Set this counter to zero
                    CurrentCol = 0
                    ' Skip the header line
                    If CurrentLine > 0 Then
                        For Each CurrentField In CurrentRow
                            Select Case CurrentCol
                                Case 0
                                    If IsDate(CurrentField) Then
                                        ' When column 0 is not a date, CurrentTime keeps the
                                        ' previous row's time, or the Date default on the first
                                        ' data row, and the row's values are still plotted.
                                        CurrentTime = CurrentField
                                    End If
                                Case 1
                                    If IsNumeric(CurrentField) Then
                                        If DataRadioButton(1).Checked Then
                                            ' To display correctly data rescale graph
                                            If (CType(CurrentField, UInt16) + 20) > chrt_Voltage.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Voltage.ChartAreas(0).AxisY.Maximum = CType(CurrentField, UInt16) + 20
                                            End If
                                            chrt_Voltage.Series(0).Points.AddXY(CurrentTime, CType(CurrentField, Double))
                                        Else
                                            ' Raw values are divided by 10 ^ VoltageDecimals. The
                                            ' axis check uses integer division, so only the whole
                                            ' part plus 20 counts. Example: 23015 with
                                            ' VoltageDecimals 2 is plotted as 230.15 and raises
                                            ' the maximum to 250 if it was lower. Within one file
                                            ' the maximum only grows.
                                            If ((CType(CType(CurrentField, Double) \ (10 ^ VoltageDecimals), UInt16)) + 20) > chrt_Voltage.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Voltage.ChartAreas(0).AxisY.Maximum = (CType(CType(CurrentField, Double) \ (10 ^ VoltageDecimals), UInt16)) + 20
                                            End If
                                            chrt_Voltage.Series(0).Points.AddXY(CurrentTime, CType(CurrentField, Double) / (10 ^ VoltageDecimals))
                                        End If
                                        ' To display correctly data rescale graph
                                        If CurrentLine > chrt_Voltage.ChartAreas(0).AxisX.Maximum Then
                                            chrt_Voltage.ChartAreas(0).AxisX.Maximum = chrt_Voltage.ChartAreas(0).AxisX.Maximum + 10
                                        End If
                                    End If
                                Case 2
                                    If IsNumeric(CurrentField) Then
                                        If DataRadioButton(1).Checked Then
                                            ' To display correctly data rescale graph
                                            If CType(CurrentField, Double) + 2 > chrt_Current.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Current.ChartAreas(0).AxisY.Maximum = CType(CurrentField, Double) + 2
                                            End If
                                            chrt_Current.Series(0).Points.AddXY(CurrentTime, CType(CurrentField, Double))
                                        Else
                                            If (CType(CType(CurrentField, Double) \ (10 ^ CurrentDecimals), UInt16)) + 2 > chrt_Current.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Current.ChartAreas(0).AxisY.Maximum = CType(CType(CurrentField, Double) \ (10 ^ CurrentDecimals), UInt16) + 2
                                            End If
                                            chrt_Current.Series(0).Points.AddXY(CurrentTime, CType(CurrentField, Double) / (10 ^ CurrentDecimals))
                                        End If
                                        ' To display correctly data rescale graph
                                        If CurrentLine > chrt_Current.ChartAreas(0).AxisX.Maximum Then
                                            chrt_Current.ChartAreas(0).AxisX.Maximum = chrt_Current.ChartAreas(0).AxisX.Maximum + 10
                                        End If
                                    End If
                                Case 5
                                    If IsNumeric(CurrentField) Then
                                        If DataRadioButton(1).Checked Then
                                            ' To display correctly data rescale graph
                                            If CType(CurrentField, Double) + 100 > chrt_Power.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Power.ChartAreas(0).AxisY.Maximum = CType(CurrentField, UInt16) + 100
                                            End If
                                            chrt_Power.Series(0).Points.AddXY(CurrentTime, CType(CurrentField, Double))
                                        Else
                                            If (CType(CType(CurrentField, Double) \ (10 ^ ApparentPowerDecimals), UInt16) + 100) > chrt_Power.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Power.ChartAreas(0).AxisY.Maximum = CType(CType(CurrentField, Double) \ (10 ^ ApparentPowerDecimals), UInt16) + 100
                                            End If
                                            chrt_Power.Series(0).Points.AddXY(CurrentTime, CType(CurrentField, Double) / (10 ^ ApparentPowerDecimals))
                                        End If
                                        ' To display correctly data rescale graph
                                        If CurrentLine > chrt_Power.ChartAreas(0).AxisX.Maximum Then
                                            chrt_Power.ChartAreas(0).AxisX.Maximum = chrt_Power.ChartAreas(0).AxisX.Maximum + 10
                                        End If
                                    End If
                                Case 6
                                    If IsNumeric(CurrentField) Then
                                        If DataRadioButton(1).Checked Then
                                            ' To display correctly data rescale graph
                                            If CType(CurrentField, Double) + 100 > chrt_Power.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Power.ChartAreas(0).AxisY.Maximum = CType(CurrentField, UInt16) + 100
                                            End If
                                            If CType(CurrentField, Double) - 100 < chrt_Power.ChartAreas(0).AxisY.Minimum Then
                                                chrt_Power.ChartAreas(0).AxisY.Minimum = CType(CurrentField, Int16) - 100
                                            End If
                                            chrt_Power.Series(1).Points.AddXY(CurrentTime, CType(CurrentField, Double))
                                        Else
                                            ' Here the integer quotient is not cast to UInt16, so
                                            ' negative raw values pass through. Example: -5000
                                            ' with ActivePowerDecimals 1 gives -500 and moves the
                                            ' minimum to -600.
                                            If (CType(CurrentField, Double) \ (10 ^ ActivePowerDecimals) + 100) > chrt_Power.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Power.ChartAreas(0).AxisY.Maximum = CType(CurrentField, Double) \ (10 ^ ActivePowerDecimals) + 100
                                            End If
                                            If (CType(CurrentField, Double) \ (10 ^ ActivePowerDecimals) - 100) < chrt_Power.ChartAreas(0).AxisY.Minimum Then
                                                chrt_Power.ChartAreas(0).AxisY.Minimum = CType(CurrentField, Double) \ (10 ^ ActivePowerDecimals) - 100
                                            End If
                                            ' CLng rounds the rescaled active power to a whole
                                            ' number, with halves going to the even value. With 2
                                            ' decimals, 12345 is plotted as 123 and 12350 as 124.
                                            chrt_Power.Series(1).Points.AddXY(CurrentTime, CLng(CType(CurrentField, Double) / (10 ^ ActivePowerDecimals)))
                                        End If
                                    End If
                                Case 7
                                    If IsNumeric(CurrentField) Then
                                        If DataRadioButton(1).Checked Then
                                            ' To display correctly data rescale graph
                                            If CType(CurrentField, Double) + 100 > chrt_Power.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Power.ChartAreas(0).AxisY.Maximum = CType(CurrentField, UInt16) + 100
                                            End If
                                            If CType(CurrentField, Double) - 100 < chrt_Power.ChartAreas(0).AxisY.Minimum Then
                                                chrt_Power.ChartAreas(0).AxisY.Minimum = CType(CurrentField, Int16) - 100
                                            End If
                                            chrt_Power.Series(2).Points.AddXY(CurrentTime, CType(CurrentField, Double))
                                        Else
                                            If (CType(CurrentField, Double) \ (10 ^ ReactivePowerDecimals) + 100) > chrt_Power.ChartAreas(0).AxisY.Maximum Then
                                                chrt_Power.ChartAreas(0).AxisY.Maximum = CType(CurrentField, Double) \ (10 ^ ReactivePowerDecimals) + 100
                                            End If
                                            If (CType(CurrentField, Double) \ (10 ^ ReactivePowerDecimals) - 100) < chrt_Power.ChartAreas(0).AxisY.Minimum Then
                                                chrt_Power.ChartAreas(0).AxisY.Minimum = CType(CurrentField, Double) \ (10 ^ ReactivePowerDecimals) - 100
                                            End If
                                            ' Same whole-number rounding as the active power
                                            ' series.
                                            chrt_Power.Series(2).Points.AddXY(CurrentTime, CLng(CType(CurrentField, Double) / (10 ^ ReactivePowerDecimals)))
                                        End If
                                    End If
                            End Select
                            CurrentCol = CurrentCol + 1
                        Next
                    End If
                    CurrentLine = CurrentLine + 1
                Catch ex As MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using
        Catch ex As Exception
            Return False
        End Try
        ' Return success
        Return True
    End Function

    '----------------------------------------------------------------------------------------------
    ' Sub               : rdo_CvsSelect_CheckedChanged   	          
    ' Description       : Manage CVS deparator selection
    '----------------------------------------------------------------------------------------------
    Private Sub rdo_CvsSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Comma.CheckedChanged, rdo_Semicolon.CheckedChanged,
    rdo_Hashtag.CheckedChanged, rdo_Slash.CheckedChanged, rdo_Backslash.CheckedChanged
        ' Verify global abort event variable
        If Abort_Event Then
            ' If abort event is set true
            Exit Sub
        End If
        ' no abort event, verify which one is selected
        For i As Integer = 0 To UBound(CvsRadioButton)
            ' CheckedChanged fires both for the button being cleared and for the one being set.
            ' Matching by Name and then testing Checked keeps only the newly selected one.
            If CvsRadioButton(i).Name = CType(sender, RadioButton).Name Then
                If CvsRadioButton(i).Checked Then
                    ' This is the selection
                    Select Case i
                        Case 0
                            CvsSeparator = ","
                        Case 1
                            CvsSeparator = ";"
                        Case 2
                            CvsSeparator = "#"
                        Case 3
                            CvsSeparator = "/"
                        Case 4
                            ' VB string literals have no escape sequences, so "\" is a single
                            ' backslash.
                            CvsSeparator = "\"
                        Case Else
                            ' No action
                    End Select
                End If
            End If
        Next
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Sub               : rdo_SelectData_CheckedChanged	          
    ' Description       : manage the check of the radio button that specify if the data are rescaled or not
    '----------------------------------------------------------------------------------------------
    Private Sub rdo_SelectData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_RawData.CheckedChanged, rdo_RescaledData.CheckedChanged
        ' check abort event variable
        If Abort_Event Then
            ' If true exit function
            Exit Sub
        End If
        ' It is possible to change status of radio button
        For i As Integer = 0 To UBound(DataRadioButton)
            ' Switching between raw and rescaled clears the charts without rereading; the file has
            ' to be opened again to plot it with the new scaling.
            If DataRadioButton(i).Name = CType(sender, RadioButton).Name Then
                ' I'm changing the radio button
                If DataRadioButton(i).Checked Then
                    ' Cancel all the data in graph
                    ClearGraph()
                End If
            End If
        Next
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Sub               : cmd_Trash_Click	          
    ' Description       : Clear the graphs
    '----------------------------------------------------------------------------------------------
    Private Sub cmd_Trash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Trash.Click
        ' Actually clear the graph
        ClearGraph()
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Function          : ClearGraph	          
    ' Description       : clear graphs and initialize the axes
    '----------------------------------------------------------------------------------------------
    Private Function ClearGraph() As Boolean
        '*****************************************************
        '*      Voltage Graph, Current Graph, Power Graph    *
        '*****************************************************
        ' Clear previous data from graph
        chrt_Voltage.Series(0).Points.Clear()
        ' Defaults must match those set in the Load handler.
        chrt_Voltage.ChartAreas(0).AxisX.Minimum = 0
        chrt_Voltage.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Voltage.ChartAreas(0).AxisY.Minimum = MIN_Y_VALUE_VOLTAGE
        chrt_Voltage.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_VOLTAGE
        chrt_Current.Series(0).Points.Clear()
        chrt_Current.ChartAreas(0).AxisX.Minimum = 0
        chrt_Current.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Current.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_CURRENT
        chrt_Current.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_CURRENT
        chrt_Power.Series(0).Points.Clear()
        chrt_Power.Series(1).Points.Clear()
        chrt_Power.Series(2).Points.Clear()
        chrt_Power.ChartAreas(0).AxisX.Minimum = 0
        chrt_Power.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Power.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_POWER
        chrt_Power.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_POWER
        '*****************************************************
        '*      Voltage Graph, Current Graph, Power Graph    *
        '*****************************************************
        ' Add a point into each serie
        chrt_Voltage.Series(0).Points.AddXY(0, 0)
        chrt_Current.Series(0).Points.AddXY(0, 0)
        chrt_Power.Series(0).Points.AddXY(0, 0)
        chrt_Power.Series(1).Points.AddXY(0, 0)
        chrt_Power.Series(2).Points.AddXY(0, 0)
        ' Return
        Return True
    End Function
End Class
