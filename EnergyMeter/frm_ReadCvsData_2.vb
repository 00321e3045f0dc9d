' Loads a delimited meter log chosen by the user and plots frequency and power factor against each
' row's timestamp, plus four energy columns as points at one shared X position. On load the radio
' buttons are gathered into arrays and their defaults are set while Abort_Event is raised, so the
' CheckedChanged handlers ignore those changes; then the tooltips and the chart axes are set up.
' The separator buttons set CvsSeparator, which ReadCsvDataFromFile passes to the parser on the
' next read. The raw/rescaled buttons decide how each value is scaled, and changing them clears
' the charts. The open-file handler sets the shared path fields and calls the reader, and
' Failed_OpenCvsFile blanks those fields on failure unless File_Open is set.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Holds the state shared by the handlers: the two radio-button arrays, the separator used by the
''' next read and the title captured at load.
''' </summary>
Public Class frm_ReadCvsData_2
    Private ToolTips As New ToolTip
    ''' <summary>
    ''' Index 0 is raw data and index 1 is rescaled data; ReadCsvDataFromFile tests only index 1 to
    ''' choose the scaling.
    ''' </summary>
    Private DataRadioButton() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The index order must match the Select Case in rdo_CvsSelect_CheckedChanged, which maps 0 to
    ''' comma through 4 to backslash.
    ''' </summary>
    Private CvsRadioButton() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Read only when a file is parsed, so changing the separator affects the next file opened and
    ''' not the data already plotted.
    ''' </summary>
    Dim CvsSeparator As String
    Private FormTitle As String

    ''' <summary>
    ''' The arrays must be filled before InitializeArrayOfObject and InitializeTooltips index them,
    ''' so the call order matters.
    ''' </summary>
    Private Sub frm_ReadCsvDataVoltageCurrent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateArrayOfObject()
        InitializeArrayOfObject()
        InitializeTooltips()

        ' These axis ranges and placeholder points repeat the ones in ClearGraph; the two places
        ' must be kept in step.
        chrt_Frequency.ChartAreas(0).AxisX.Minimum = 0.0
        chrt_Frequency.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Frequency.ChartAreas(0).AxisY.Minimum = -5.0
        chrt_Frequency.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_FREQUENCY

        chrt_PowerFactor.ChartAreas(0).AxisX.Minimum = 0.0
        chrt_PowerFactor.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_PowerFactor.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_POWER_FACTOR
        chrt_PowerFactor.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_POWER_FACTOR

        chrt_Energy.ChartAreas(0).AxisY.Minimum = 0.0
        chrt_Energy.ChartAreas(0).AxisY.Maximum = 5.0

        ' One point at the origin per line chart, so each chart has a point before any file is
        ' read.
        chrt_Frequency.Series(0).Points.AddXY(0.0, 0.0)
        chrt_PowerFactor.Series(0).Points.AddXY(0.0, 0.0)

        ' Each of the four energy series gets a zero point at X = 1, the same position every
        ' energy value is later added at.
        chrt_Energy.Series(0).Points.AddXY(1.0, 0.0)
        chrt_Energy.Series(1).Points.AddXY(1.0, 0.0)
        chrt_Energy.Series(2).Points.AddXY(1.0, 0.0)
        chrt_Energy.Series(3).Points.AddXY(1.0, 0.0)

        ' Captured once, so each opened file replaces the path suffix in the title instead of
        ' appending to it.
        FormTitle = Me.Text
    End Sub

    Private Sub frm_ReadCsvDataVoltageCurrent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frm_ReadCsvDataVoltageCurrent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Function CreateArrayOfObject() As Boolean
        ' ReDim with an upper bound of 1 gives two elements; the separator array below gets five.
        ReDim DataRadioButton(1)
        '
        DataRadioButton(0) = rdo_RawData
        DataRadioButton(1) = rdo_RescaledData
        '
        ReDim CvsRadioButton(4)
        '
        CvsRadioButton(0) = rdo_Comma
        CvsRadioButton(1) = rdo_Semicolon
        CvsRadioButton(2) = rdo_Hashtag
        CvsRadioButton(3) = rdo_Slash
        CvsRadioButton(4) = rdo_Backslash
        '
        Return (True)
    End Function

    Private Function InitializeArrayOfObject() As Boolean
        ' Raised so that setting Checked below does not run the CheckedChanged handlers, which
        ' would clear the charts or change the separator; it is lowered again at the end.
        Abort_Event = True
        '
        '***************************************************************************************************************
        '** Data type selected in "Load Data" group box
        '** Possible values:
        '**               - 0 (raw data)
        '**               - 1 (processed data)
        '**         Default value:            1 (processed data)
        '***************************************************************************************************************
        ' 
        DataRadioButton(1).Checked = True
        '
        '***************************************************************************************************************
        '** CVS type selected in "Select CVS files and source" group box
        '** Possible values:
        '**               - 0 (, comma separator)
        '**               - 1 (; semicolon separator)
        '**               - 2 (# hashtag separator)
        '**               - 3 (/ slash separator)
        '**               - 4 (\ backslash separator)
        '**         Default value:            1 (; semicolon separator)
        '***************************************************************************************************************
        '
        CvsRadioButton(1).Checked = True                    ' DO NOT CHANGE
        ' Set directly because the suppressed handler would not set it; the value must match the
        ' button checked above.
        CvsSeparator = ";"
        '
        '***************************************************************************************************************
        '** End default values change here
        '***************************************************************************************************************
        Abort_Event = False
        '
        Return (True)
    End Function

    Private Function InitializeTooltips() As Boolean
        ' Delays are in milliseconds: a tip appears after one second and stays for five.
        ToolTips.AutoPopDelay = 5000
        ToolTips.InitialDelay = 1000
        ToolTips.ReshowDelay = 500
        ToolTips.ShowAlways = True
        '
        ' Set up the ToolTip text for the object.
        '
        ' Data frame
        ToolTips.SetToolTip(DataRadioButton(0), "Selects this option if data saved into the CSV file they weren't rescaled")
        ToolTips.SetToolTip(DataRadioButton(1), "Selects this option if data saved into the CSV file they were rescaled")
        '
        ' CVS frame
        ToolTips.SetToolTip(CvsRadioButton(0), "Select the 'Comma' separator for CVS file")
        ToolTips.SetToolTip(CvsRadioButton(1), "Select the 'Semicolon' separator for CVS file")
        ToolTips.SetToolTip(CvsRadioButton(2), "Select the 'Hashtag' separator for CVS file")
        ToolTips.SetToolTip(CvsRadioButton(3), "Select the 'Slash' separator for CVS filed")
        ToolTips.SetToolTip(CvsRadioButton(4), "Select the 'Backslash' separator for CVS file")
        '
        Return (True)
    End Function

    ''' <summary>
    ''' Shows the open dialog; every path that does not end in a read calls Failed_OpenCvsFile.
    ''' </summary>
    Private Sub pct_ReadCsvFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_ReadCsvFile.Click
        ofd_CsvFile.Title = "Open cvs file"
        ofd_CsvFile.InitialDirectory = Project_Path_Name                ' Default directory
        ofd_CsvFile.Filter = "csv files (*.csv) | *.csv"
        ofd_CsvFile.FilterIndex = 2
        ofd_CsvFile.FileName = ""
        Select Case ofd_CsvFile.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                If ofd_CsvFile.FileName Is Nothing = True Then
                    Failed_OpenCvsFile()
                ElseIf StrComp(Path.GetExtension(ofd_CsvFile.FileName), ".csv", Microsoft.VisualBasic.CompareMethod.Text) = 0 Then
                    ' Reached only when the extension matches .csv ignoring case, so DATA.CSV is
                    ' accepted; the three shared path fields are set together.
                    Open_Cvs_Full_Path = ofd_CsvFile.FileName
                    Open_Cvs_Path_Name = Path.GetDirectoryName(ofd_CsvFile.FileName)
                    Open_Cvs_File_Name = Path.GetFileName(ofd_CsvFile.FileName)
                    ' Builds today's name as a four-digit year, two-digit month and two-digit day
                    ' followed by .csv; that file is refused while ReadOutputRegistersInProgress
                    ' is True.
                    If StrComp(Open_Cvs_File_Name, Now.Year.ToString("0000") & Now.Month.ToString("00") & Now.Day.ToString("00") & ".csv", Microsoft.VisualBasic.CompareMethod.Text) = 0 Then
                        If ReadOutputRegistersInProgress = True Then
                            MsgBox("Data reading in progress, it isn't possible to read this file", MsgBoxStyle.Critical, "Error")
                            Failed_OpenCvsFile()
                            Exit Sub
                        End If
                    End If
                    ' The title is updated before reading, so it shows the path even when the read
                    ' then fails.
                    Me.Text = FormTitle & " - File opened: " & Open_Cvs_Full_Path
                    ' On failure the charts keep whatever points were added before the error.
                    If ReadCsvDataFromFile(Open_Cvs_Full_Path) = False Then
                        MsgBox("Reading error, file corrupted", MsgBoxStyle.Critical, "Error")
                        Failed_OpenCvsFile()
                    End If
                Else
                    Failed_OpenCvsFile()
                End If
            Case Windows.Forms.DialogResult.Cancel
                Failed_OpenCvsFile()
            Case Else
                Failed_OpenCvsFile()
        End Select
    End Sub

    ''' <summary>
    ''' Blanks the three path fields only when File_Open is False; otherwise they keep the values
    ''' just set. It always returns True.
    ''' </summary>
    Private Function Failed_OpenCvsFile() As Boolean
        If File_Open = False Then
            Open_Cvs_Full_Path = ""
            Open_Cvs_Path_Name = ""
            Open_Cvs_File_Name = ""
        End If
        Return (True)
    End Function

    Private Sub pct_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pct_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the charts, then parses the file with the current separator, skipping the first
    ''' parsed line as a header. Columns are taken by position: 0 is the timestamp, 3 frequency, 4
    ''' power factor, and 8 to 11 the four energy values. It returns False when any exception other
    ''' than a malformed line escapes.
    ''' </summary>
    Public Function ReadCsvDataFromFile(ByVal Path As String) As Boolean
        ' Column index within the current row, reset to 0 for each row.
        Dim Count As UShort
        ' Number of lines parsed so far; 0 marks the header line.
        Dim CountLine As Integer
        Dim LineRead As String
        ' Kept across rows, so when column 0 is not a date the previous row's timestamp, or the
        ' default date on the first row, becomes the X value.
        Dim BufferDataDate As Date

        Count = 0
        CountLine = 0
        '
        ClearGraph()
        '
        Try
        Using Reader As New FileIO.TextFieldParser(Path)

            Reader.TextFieldType = FileIO.FieldType.Delimited
            ' A single separator string is used, the one selected by the radio buttons.
            Reader.SetDelimiters(CvsSeparator)

            Dim Currentrow As String()
            ' Loop through all fields in the file. 
            ' If any lines are corrupt, report an error and continue parsing.
            While Not Reader.EndOfData
                Try
                    Currentrow = Reader.ReadFields()
                    Count = 0
                    ' Only lines after the header are plotted; its fields are read and ignored.
                    If CountLine > 0 Then
                        For Each LineRead In Currentrow
                            Select Case Count
                                Case 0
                                    If IsDate(LineRead) = True Then
                                        BufferDataDate = CDate(LineRead)
                                    End If
                                Case 3  ' Frequency
                                    If IsNumeric(LineRead) = True Then
                                        If DataRadioButton(1).Checked = True Then
                                            chrt_Frequency.Series(0).Points.AddXY(BufferDataDate, CDbl(LineRead))
                                        Else
                                            ' Raw values are divided by ten to the power
                                            ' FrequencyDecimals; for example 5000 with 2 decimals
                                            ' plots 50.
                                            chrt_Frequency.Series(0).Points.AddXY(BufferDataDate, CDbl(LineRead) / 10 ^ FrequencyDecimals)
                                        End If
                                        ' Once the line count passes the axis maximum, the maximum
                                        ' grows by 10 for that row.
                                        If CountLine > chrt_Frequency.ChartAreas(0).AxisX.Maximum Then
                                            chrt_Frequency.ChartAreas(0).AxisX.Maximum = chrt_Frequency.ChartAreas(0).AxisX.Maximum + 10
                                        End If
                                    End If
                                Case 4  ' Power Factor
                                    If IsNumeric(LineRead) = True Then
                                        If DataRadioButton(1).Checked = True Then
                                            chrt_PowerFactor.Series(0).Points.AddXY(BufferDataDate, CDbl(LineRead))
                                        Else
                                            ' For example, a raw 950 with 3 decimals plots 0.95.
                                            chrt_PowerFactor.Series(0).Points.AddXY(BufferDataDate, CDbl(LineRead) / (10 ^ PowerFactorDecimals))
                                        End If
                                        If CountLine > chrt_PowerFactor.ChartAreas(0).AxisX.Maximum Then
                                            chrt_PowerFactor.ChartAreas(0).AxisX.Maximum = chrt_PowerFactor.ChartAreas(0).AxisX.Maximum + 10
                                        End If
                                    End If
                                Case 8  ' Import Active Energy
                                    If IsNumeric(LineRead) = True Then
                                        If DataRadioButton(1).Checked = True Then
                                            ' Rescaled values are plotted unchanged; every energy
                                            ' value goes at X = 1, so each row adds another point
                                            ' at that same position.
                                            chrt_Energy.Series(0).Points.AddXY(1.0, CDbl(LineRead))
                                        Else
                                            ' The raw counter is divided by 3600. For example,
                                            ' 7200 plots 2. CULng accepts only values that fit an
                                            ' unsigned long; other values fail the whole file.
                                            chrt_Energy.Series(0).Points.AddXY(1.0, CULng(LineRead) / (60 * 60))
                                        End If
                                    End If
                                Case 9  ' Export Active Energy
                                    If IsNumeric(LineRead) = True Then
                                        If DataRadioButton(1).Checked = True Then
                                            chrt_Energy.Series(1).Points.AddXY(1.0, CDbl(LineRead))
                                        Else
                                            chrt_Energy.Series(1).Points.AddXY(1.0, CULng(LineRead) / (60 * 60))
                                        End If
                                    End If
                                Case 10 ' Import Reactive Energy
                                    If IsNumeric(LineRead) = True Then
                                        If DataRadioButton(1).Checked = True Then
                                            chrt_Energy.Series(2).Points.AddXY(1.0, CDbl(LineRead))
                                        Else
                                            chrt_Energy.Series(2).Points.AddXY(1.0, CULng(LineRead) / (60 * 60))
                                        End If
                                    End If
                                Case 11 ' Export Reactive Energy
                                    If IsNumeric(LineRead) = True Then
                                        If DataRadioButton(1).Checked = True Then
                                            chrt_Energy.Series(3).Points.AddXY(1.0, CDbl(LineRead))
                                        Else
                                            chrt_Energy.Series(3).Points.AddXY(1.0, CULng(LineRead) / (60 * 60))
                                        End If
                                    End If
                            End Select
                            '
                            Count = Count + 1
                        Next
                    End If
                    ' A malformed line goes to the Catch before this step and is not counted, so if
                    ' the header is malformed the next line is skipped as the header.
                    CountLine = CountLine + 1
                Catch ex As FileIO.MalformedLineException
                    ' The message is shown, and parsing continues with the next line.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using
        Catch ex As Exception
            ' A file that cannot be read, or a value that does not convert, is reported as a
            ' failure.
            Return (False)
        End Try
        ' Reached only after every line has been read or skipped as malformed.
        Return (True)

    End Function

    ''' <summary>
    ''' Both the button being unchecked and the one being checked raise this event; the Checked test
    ''' keeps only the new choice.
    ''' </summary>
    Private Sub rdo_CvsSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Comma.CheckedChanged, rdo_Semicolon.CheckedChanged, rdo_Hashtag.CheckedChanged, rdo_Slash.CheckedChanged, rdo_Backslash.CheckedChanged
        If Abort_Event = True Then Exit Sub
        '
        For s = 0 To UBound(CvsRadioButton)
            ' Buttons are matched by Name, so each button in the array must have a distinct name.
            If CvsRadioButton(s).Name = CType(sender, RadioButton).Name Then
                If CvsRadioButton(s).Checked = True Then
                    Select Case s
                        Case 0
                            CvsSeparator = ","
                        Case 1
                            CvsSeparator = ";"
                        Case 2
                            CvsSeparator = "#"
                        Case 3
                            CvsSeparator = "/"
                        Case 4
                            CvsSeparator = "\"
                    End Select
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switching the scaling clears the plotted points without reading the file again; the file
    ''' must be reopened to plot it with the new scaling.
    ''' </summary>
    Private Sub rdo_SelectData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_RescaledData.CheckedChanged, rdo_RawData.CheckedChanged
        If Abort_Event = True Then Exit Sub
        '
        For s = 0 To UBound(DataRadioButton)
            If DataRadioButton(s).Name = CType(sender, RadioButton).Name Then
                If DataRadioButton(s).Checked = True Then
                    ClearGraph()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the plots only; the path fields and title keep the last file.
    ''' </summary>
    Private Sub cmd_Trash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Trash.Click
        ClearGraph()
    End Sub

    ''' <summary>
    ''' Restores the state set at load: empty series, default axis ranges and one placeholder point
    ''' per series. It always returns True.
    ''' </summary>
    Private Function ClearGraph() As Boolean
        chrt_Frequency.Series(0).Points.Clear()
        chrt_Frequency.ChartAreas(0).AxisX.Minimum = 0.0
        chrt_Frequency.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_Frequency.ChartAreas(0).AxisY.Minimum = -5.0
        chrt_Frequency.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_FREQUENCY
        chrt_PowerFactor.Series(0).Points.Clear()
        chrt_PowerFactor.ChartAreas(0).AxisX.Minimum = 0.0
        chrt_PowerFactor.ChartAreas(0).AxisX.Maximum = MAX_X_VALUE
        chrt_PowerFactor.ChartAreas(0).AxisY.Minimum = -MAX_Y_VALUE_POWER_FACTOR
        chrt_PowerFactor.ChartAreas(0).AxisY.Maximum = MAX_Y_VALUE_POWER_FACTOR
        '
        chrt_Energy.Series(0).Points.Clear()
        chrt_Energy.Series(1).Points.Clear()
        chrt_Energy.Series(2).Points.Clear()
        chrt_Energy.Series(3).Points.Clear()
        chrt_Energy.ChartAreas(0).AxisY.Minimum = 0.0
        chrt_Energy.ChartAreas(0).AxisY.Maximum = 5.0
        '
        chrt_Frequency.Series(0).Points.AddXY(0.0, 0.0)
        chrt_PowerFactor.Series(0).Points.AddXY(0.0, 0.0)
        '
        chrt_Energy.Series(0).Points.AddXY(1.0, 0.0)
        chrt_Energy.Series(1).Points.AddXY(1.0, 0.0)
        chrt_Energy.Series(2).Points.AddXY(1.0, 0.0)
        chrt_Energy.Series(3).Points.AddXY(1.0, 0.0)
        '
        Return (True)
    End Function

End Class
