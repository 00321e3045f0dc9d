Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports EnergyMeter

''' <summary>
''' The Graphs tab: live reading, the data-output settings, the CSV and XLSX logs and the two CSV
''' viewers, through the forms' own handlers against the chip stand-in.
''' </summary>
<Collection("Serial link")>
Public Class GraphAndLoggingTests

    ''' <summary>
    ''' PictureBox has no PerformClick, so the protected OnClick is raised by reflection and the
    ''' form's click handler runs.
    ''' </summary>
    Private Shared Sub Click(picture As PictureBox)
        MeterSession.Raise(picture, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>One cycle of the graph timer, as when it fires.</summary>
    Private Shared Sub Tick(s As MeterSession)
        ' Calls the timer's protected OnTick directly, so one graph cycle runs at once on the test
        ' thread without waiting for the interval or pumping messages.
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s.Form.tmr_ReadRegistersForGraph, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Late-bound access to the chart, returning the Y value of the newest point in the given
    ''' series.
    ''' </summary>
    Private Shared Function LastY(chart As Object, series As Integer) As Double
        Dim points = chart.Series(series).Points
        Return points(points.Count - 1).YValues(0)
    End Function

    ''' <summary>
    ''' The labels pad to fixed widths: voltage gets two decimals in "230.00", current three in
    ''' "01.234", and active power pads to "000250.00".
    ''' </summary>
    <Fact>
    Public Sub StartReadingPlotsTheReadingsAndTrashResetsThem()
        Using s As New MeterSession()
            Click(s.Form.pct_StartReadData)
            MeterSession.WaitFor(Function() s.Form.chrt_Voltage.Series(0).Points.Count > 2)
            Assert.Equal("230.00", s.Form.lbl_VoltageRms.Text)
            Assert.Equal("01.234", s.Form.lbl_CurrentRms.Text)
            Assert.Equal("000250.00", s.Form.lbl_ActivePower.Text)
            Assert.Equal(230.0, LastY(s.Form.chrt_Voltage, 0))
            Assert.Equal(250.0, LastY(s.Form.chrt_Power, 1))
            Assert.Equal(500.0, LastY(s.Form.chrt_Energy, 0))
            ' Trash while reading only shows a "Notice" dialog. After the stop below, it resets
            ' labels and charts without any dialog.
            Assert.Equal({"Notice"}, MeterSession.Answering(DialogResult.OK, Sub() Click(s.Form.pct_Trash)))

            ' Each power axis follows its own decimals; the charts keep their last points only.
            Dim power = s.Form.chrt_Power
            ' Zero reactive-power decimals change that series' scale; one tick must then widen the
            ' axis so the newest point of series 2 still fits.
            Variables.ReactivePowerDecimals = 0
            Tick(s)
            Assert.True(power.ChartAreas(0).AxisY.Maximum >= LastY(power, 2))
            Variables.ApparentPowerDecimals = 0
            For i = 1 To 26
                Tick(s)
            Next
            Assert.True(power.ChartAreas(0).AxisY.Maximum >= LastY(power, 0))
            ' After 27 ticks plus the points plotted since start, each power series holds 25
            ' points, while energy series 3 stays at one point.
            Assert.Equal({25, 25, 25}, {power.Series(0).Points.Count, power.Series(1).Points.Count, power.Series(2).Points.Count})
            Assert.Equal(1, s.Form.chrt_Energy.Series(3).Points.Count)

            Click(s.Form.pct_StopReadData)
            ' Stop takes effect on the timer asynchronously, so WaitFor pumps events until it is
            ' disabled.
            MeterSession.WaitFor(Function() Not s.Form.tmr_ReadRegistersForGraph.Enabled)
            Click(s.Form.pct_Trash)
            Assert.Equal("000.00", s.Form.lbl_VoltageRms.Text)
            Assert.Equal(1, s.Form.chrt_Voltage.Series(0).Points.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsDriveTheDailyLogsAndTheViewersPlotThem()
        Dim folder = Path.Combine(Path.GetTempPath(), "meter-logs-" & Guid.NewGuid().ToString("N"))
        ' The path is joined by plain concatenation, matching how the program names the settings
        ' file it reads and writes. Its shipped text is kept so the Finally block can restore it
        ' after OK rewrites it.
        Dim settingsFile = AppDomain.CurrentDomain.BaseDirectory & "CsvXlsxSettings.xml"
        Dim shipped = File.ReadAllText(settingsFile)
        Try
            Using s As New MeterSession()
                ' The shipped settings: CSV, semicolon, a sample a second, raw data.
                Assert.Equal({1, 2, 1, 1}, {Variables.CsvXlsxParameters, Variables.CsvXlsxSeparators, Variables.CsvXlsxSampleRate, Variables.CsvXlsxDataType})

                Click(s.Form.pct_SettingsData)
                Dim settings = EnergyMeter.My.MyProject.Forms.frm_SettingsDataOutput
                ' The dialog opens showing the shipped settings: CSV, semicolon, one sample a
                ' second and raw data.
                Assert.True(settings.chk_CsvFormat.Checked And settings.rdo_Semicolon.Checked And settings.rdo_SampleSec.Checked And settings.rdo_RawFormat.Checked)
                For Each box In settings.CsvchkBox
                    box.Checked = True
                Next
                settings.rdo_RescaledFormat.Checked = True
                Variables.PathToSaveCsvXlsxFile = folder
                settings.cmd_OK.PerformClick()
                ' Ticking every column box and pressing OK saves the parameters as 8191, with
                ' every bit from 0 to 12 set. The rescaled choice becomes data type 2.
                Assert.Contains("<CsvXlsxParameters>8191</CsvXlsxParameters>", File.ReadAllText(settingsFile))
                Assert.Contains("<PathToSaveCsvXlsxFile>" & folder & "</PathToSaveCsvXlsxFile>", File.ReadAllText(settingsFile))
                Assert.Equal(2, Variables.CsvXlsxDataType)

                Click(s.Form.pct_StartReadData)
                For i = 1 To 60
                    Tick(s)
                Next
                ' Daily logs sit under folder/yyyy/MM_MonthName/yyyyMMdd, with the month name in
                ' invariant culture; the .csv and .xlsx share that stem.
                Dim day = Path.Combine(folder, Date.Now.ToString("yyyy"), Date.Now.ToString("MM") & "_" & Globalization.CultureInfo.InvariantCulture.DateTimeFormat.GetMonthName(Date.Now.Month), Date.Now.ToString("yyyyMMdd"))
                Dim lines = File.ReadAllLines(day & ".csv")
                Assert.Equal("TimeStamp;Voltage;Current;Frequency;Power Factor;Apparent Power;Active Power;Reactive Power;Imported Active Energy;Exported Active Energy;Imported Reactive Energy;Exported Reactive Energy", lines(0))
                ' There are 62 lines: the header plus 61 data rows after 60 ticks. The last row
                ' carries the rescaled readings in the header's column order.
                Assert.Equal(62, lines.Length)
                Assert.Equal({"230", "1.234", "50", "0.98", "255", "250", "50", "500", "0", "3", "0"}, lines(61).Split(";"c).Skip(1))

                ' Today's file is refused while reading.
                Click(s.Form.pct_RecallCsvData)
                Dim viewer = EnergyMeter.My.MyProject.Forms.frm_ReadCsvData
                ' The file dialog is filled by Choose, then the refusal shows as "Error", answered
                ' OK. The viewer's chart keeps its single starting point.
                Assert.Equal({"Open cvs file", "Error"}, MeterSession.Answering(DialogResult.OK, Sub() Click(viewer.pct_ReadCsvFile), MeterSession.Choose(viewer.ofd_CsvFile, day & ".csv")))
                Assert.Equal(1, viewer.chrt_Voltage.Series(0).Points.Count)

                For i = 1 To 60
                    Tick(s)
                Next
                Click(s.Form.pct_StopReadData)
                ' Sixty more ticks add sixty rows: 62 + 60 = 122 lines.
                Assert.Equal(122, File.ReadAllLines(day & ".csv").Length)
                Using book = SpreadsheetDocument.Open(day & ".xlsx", False)
                    Dim rows = book.WorkbookPart.WorksheetParts.First().Worksheet.Descendants(Of Row)().ToList()
                    ' The workbook holds 121 rows, one fewer than the CSV's lines. Its last row
                    ' has voltage and current in the third and fourth cells.
                    Assert.Equal(121, rows.Count)
                    Assert.Equal({"230", "1.234"}, rows(120).Elements(Of Cell)().Skip(2).Take(2).Select(Function(c) c.CellValue.Text))
                    Assert.Equal("0", rows(120).Elements(Of Cell)().Last().CellValue.Text)
                End Using

                ' Once reading has stopped, the same file opens with only the file dialog and no
                ' error.
                Assert.Equal({"Open cvs file"}, MeterSession.Answering(DialogResult.OK, Sub() Click(viewer.pct_ReadCsvFile), MeterSession.Choose(viewer.ofd_CsvFile, day & ".csv")))
                Assert.Equal(121, viewer.chrt_Voltage.Series(0).Points.Count)
                Assert.Equal(230.0, LastY(viewer.chrt_Voltage, 0))
                Assert.Equal(50.0, LastY(viewer.chrt_Power, 2))
                ' The viewer's trash control returns its charts to one point.
                Click(viewer.cmd_Trash)
                Assert.Equal(1, viewer.chrt_Voltage.Series(0).Points.Count)

                ' A full day logged every second.
                Dim fullDay = Path.Combine(folder, "fullday.csv")
                ' A header plus 86400 copies of the last row stands for a day sampled every
                ' second, since 24 × 3600 = 86400.
                File.WriteAllLines(fullDay, lines.Take(1).Concat(Enumerable.Repeat(lines(61), 86400)))
                Assert.Equal({"Open cvs file"}, MeterSession.Answering(DialogResult.OK, Sub() Click(viewer.pct_ReadCsvFile), MeterSession.Choose(viewer.ofd_CsvFile, fullDay)))
                ' The whole day is plotted: 86401 points, one more than the data rows.
                Assert.Equal(86401, viewer.chrt_Voltage.Series(0).Points.Count)
                viewer.Dispose()

                Click(s.Form.pct_RecallCsvData2)
                Dim viewer2 = EnergyMeter.My.MyProject.Forms.frm_ReadCvsData_2
                ' The second viewer plots frequency, power factor and energy from the same daily
                ' file.
                MeterSession.Answering(DialogResult.OK, Sub() Click(viewer2.pct_ReadCsvFile), MeterSession.Choose(viewer2.ofd_CsvFile, day & ".csv"))
                Assert.Equal(50.0, LastY(viewer2.chrt_Frequency, 0))
                Assert.Equal(0.98, LastY(viewer2.chrt_PowerFactor, 0))
                Assert.Equal(500.0, LastY(viewer2.chrt_Energy, 0))
                Assert.Equal({"Open cvs file"}, MeterSession.Answering(DialogResult.OK, Sub() Click(viewer2.pct_ReadCsvFile), MeterSession.Choose(viewer2.ofd_CsvFile, fullDay)))
                Assert.Equal(86401, viewer2.chrt_Frequency.Series(0).Points.Count)
                viewer2.Dispose()
            End Using
        Finally
            File.WriteAllText(settingsFile, shipped)
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' The added map line changes one register, so power factor reads 49152 raw and -0.5 rescaled;
    ''' only voltage and power factor are selected, with a comma separator.
    ''' </summary>
    <Fact>
    Public Sub ColumnsSeparatorAndDataTypeShapeTheSavedRows()
        Dim folder = Path.Combine(Path.GetTempPath(), "meter-logs-" & Guid.NewGuid().ToString("N"))
        Try
            Using s As New MeterSession("0C: 00 C0")
                Variables.PathToSaveCsvXlsxFile = folder
                Variables.CsvXlsxParameters = Variables.CSV_FORMAT Or Variables.SAVE_VOLTAGE Or Variables.SAVE_POWER_FACTOR
                Variables.CsvXlsxSeparators = Variables.SELECT_COMMA_SEP
                Variables.CsvXlsxDataType = Variables.DATA_TYPE_RAW
                Click(s.Form.pct_StartReadData)
                For i = 1 To 60
                    Tick(s)
                Next
                ' The data type is switched mid-run, so rows 1 to 61 are raw and the rows after
                ' them rescaled.
                Variables.CsvXlsxDataType = Variables.DATA_TYPE_RESCALED
                For i = 1 To 60
                    Tick(s)
                Next
                Click(s.Form.pct_StopReadData)
                Dim lines = File.ReadAllLines(Directory.GetFiles(folder, "*.csv", SearchOption.AllDirectories).Single())
                ' Unselected columns keep their place and hold a filler mark instead of a value,
                ' while raw voltage 23000 is written unscaled.
                Assert.Equal({"23000", "§§§§", "§§§§", "49152", "§§§§"}, lines(61).Split(","c).Skip(1).Take(5))
                ' The same readings rescaled become 230 and -0.5.
                Assert.Equal({"230", "§§§§", "§§§§", "-0.5", "§§§§"}, lines(121).Split(","c).Skip(1).Take(5))
                ' A row always has 12 fields, the timestamp plus 11 column slots, whatever columns
                ' are selected.
                Assert.Equal(12, lines(121).Split(","c).Length)
            End Using
        Finally
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        End Try
    End Sub

End Class
