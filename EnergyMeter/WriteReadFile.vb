' Saves two groups of settings as XML and appends measurement samples to daily CSV or XLSX log
' files. The first settings group is the CSV/XLSX export options; the second is the
' MCP39F511_Array register table together with its display options. Every method works on
' module-level state: the CsvXlsx* option values, PathToSaveCsvXlsxFile, MCP39F511_Array, and the
' RawData_Array and RescaledData_Array sample buffers. Each XML reader finds values by the element
' names its writer uses, so each write/read pair must keep those names in step. WriteCsvFile and
' WriteXlsxFile each check their enable bit, get a dated path from CreateLogDirectory, and then
' either append to the day's file or start a new one; column selection comes from the bits of
' CsvXlsxParameters. The XLSX path copies a StartFile.xlsx template from the application folder
' and appends rows to its MCP39F511 sheet.
Imports System.IO
Imports System.Xml
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Spreadsheet
Imports DocumentFormat.OpenXml.Office
Imports DocumentFormat.OpenXml.Packaging
Module WriteReadFile

    ''' <summary> Write XML file with CSV/XLSX file parameters </summary>
    ''' <param name="FullPathFileName">Full path and File Name </param>
    ''' <returns>True</returns>
    Public Function WriteXmlFileCsvXlsx(ByVal FullPathFileName As String) As Boolean
        ' Indentation only changes layout; the reader locates every value by element name, so
        ' whitespace between elements does not affect what is read back.
        Dim settings As New XmlWriterSettings 'Prepare setting for Xml writer
        ' Any earlier settings file at this path is removed before the writer creates the new
        ' document.
        If (File.Exists(FullPathFileName)) Then File.Delete(FullPathFileName) 'Check if file exist, if yes delete 
        settings.Indent = True 'A bit nicer
        Dim writer As XmlWriter = XmlWriter.Create(FullPathFileName, settings) 'Create a new document
        With writer
            .WriteStartDocument() 'Start Document
            .WriteComment("CSV/XLSX Settings") 'Write a comment
            ' The root must stay CSV_XLSX: ReadXmlFileCsvXlsx selects /CSV_XLSX and changes
            ' nothing for a file whose root has another name.
            .WriteStartElement("CSV_XLSX") 'Root element
            'Define parameters 
            .WriteStartElement("CsvXlsxParameters")
            ' Each value becomes the text of its own child element; the reader assigns the
            ' InnerText of the same-named element back to the same variable.
            .WriteString(CsvXlsxParameters)
            .WriteEndElement()
            .WriteStartElement("CsvXlsxSeparators")
            .WriteString(CsvXlsxSeparators)
            .WriteEndElement()
            .WriteStartElement("CsvXlsxSampleRate")
            .WriteString(CsvXlsxSampleRate)
            .WriteEndElement()
            .WriteStartElement("CsvXlsxDataType")
            .WriteString(CsvXlsxDataType)
            .WriteEndElement()
            .WriteStartElement("PathToSaveCsvXlsxFile")
            .WriteString(PathToSaveCsvXlsxFile)
            .WriteEndElement()

            .WriteEndElement()
            .WriteEndDocument()
            ' Close flushes the writer and releases the file, so the settings are complete on disk
            ' only after this call.
            .Close()
        End With
        ' The result is always True; a bad path or a failed write surfaces as an exception from
        ' the writer rather than as False.
        Return True
    End Function

    ''' <summary> Read XML file for CSV/XLSX set parameters </summary>
    ''' <param name="FullPathFileName">Full path and File Name </param>
    ''' <returns>True if the file exists, otherwise False</returns>
    Public Function ReadXmlFileCsvXlsx(ByVal FullPathFileName As String) As Boolean
        Dim myNodeList As XmlNodeList 'List of nodes of XmlDocument
        If (File.Exists(FullPathFileName)) Then  'Check if file exists
            Dim xmlDoc As New Xml.XmlDocument 'Create XmlDocument
            xmlDoc.XmlResolver = Nothing 'Do not resolve external entities
            xmlDoc.Load(FullPathFileName)  'Load content of xml files into the xmlDocument  
            ' This is an absolute XPath from the document root, so it matches only when the root
            ' element is CSV_XLSX. Any other root, for example a register file loaded here, yields
            ' an empty list and leaves every setting unchanged.
            myNodeList = xmlDoc.DocumentElement.SelectNodes("/CSV_XLSX")  'Select node of Xml documet
            If myNodeList.Count > 0 Then  'If node exists then
                ' The same query is run again; a document has a single root, so the loop below
                ' runs at most once.
                Dim myRegNodeList As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("/CSV_XLSX")  'Create list with register programming values
                For Each RegNodeList As XmlNode In myRegNodeList       'Loop trough all items  
                    ' SelectSingleNode returns Nothing when a child element is absent, and reading
                    ' InnerText then throws NullReferenceException. All five elements are
                    ' therefore required, and any settings assigned before the missing one are
                    ' already overwritten.
                    CsvXlsxParameters = RegNodeList.SelectSingleNode("CsvXlsxParameters").InnerText
                    CsvXlsxSeparators = RegNodeList.SelectSingleNode("CsvXlsxSeparators").InnerText
                    CsvXlsxSampleRate = RegNodeList.SelectSingleNode("CsvXlsxSampleRate").InnerText
                    CsvXlsxDataType = RegNodeList.SelectSingleNode("CsvXlsxDataType").InnerText
                    PathToSaveCsvXlsxFile = RegNodeList.SelectSingleNode("PathToSaveCsvXlsxFile").InnerText

                Next
            End If
            ' True only means the file existed; it is returned even when the root did not match
            ' and nothing was loaded.
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary> Write XML file with all MCP39F511 registers configuration </summary>
    ''' <param name="FullPathFileName">Full path and File Name </param>
    ''' <returns>True</returns>
    Public Function WriteXmlFileMCP39F511(ByVal FullPathFileName As String, ByVal NewFile As Boolean) As Boolean
        ' When NewFile is False the existing file is deleted before writing, and File.Delete
        ' raises no error if the file is already missing. When NewFile is True the path is left as
        ' it is for XmlWriter.Create.
        If (NewFile = False) Then File.Delete(FullPathFileName) 'Check if file exist, if yes delete 
        Dim settings As New XmlWriterSettings 'Prepare setting for Xml writer

        settings.Indent = True 'A bit nicer
        Dim writer As XmlWriter = XmlWriter.Create(FullPathFileName, settings) 'Create a new document
        With writer
            .WriteStartDocument() 'Start Document
            .WriteComment("MCP39F511 Registers configuration") 'Write a comment
            ' ReadXmlFileMCP39F511 reads nothing unless the root element has this name.
            .WriteStartElement("MCP39F511") 'Root element
            'Write values for all registers
            For i = 0 To MCP39F511_Array.Length - 1
                ' RegName is used as an XML element name, so it must be a valid XML name or the
                ' writer rejects it and the document stays incomplete.
                .WriteStartElement(MCP39F511_Array(i).RegName)
                'Define parameters 
                .WriteStartElement("RegFriendlyName")
                .WriteString(MCP39F511_Array(i).RegFriendlyName)
                .WriteEndElement()
                .WriteStartElement("RegAddress")
                .WriteString(MCP39F511_Array(i).RegAddress)
                .WriteEndElement()
                .WriteStartElement("RegReadWrite")
                .WriteString(MCP39F511_Array(i).RegReadWrite)
                .WriteEndElement()
                .WriteStartElement("RegDataType")
                .WriteString(MCP39F511_Array(i).RegDataType)
                .WriteEndElement()
                .WriteStartElement("RegValue")
                .WriteString(MCP39F511_Array(i).RegValue)
                .WriteEndElement()
                .WriteStartElement("RowColor")
                ' RowColor is written here through ToString, but ReadXmlFileMCP39F511 does not
                ' read it back, so loading a file leaves each entry's RowColor as it was.
                .WriteString(MCP39F511_Array(i).RowColor.ToString)
                .WriteEndElement()

                .WriteEndElement()
            Next
            .WriteComment("Save checkbox status") 'Write a comment
            ' The CheckBox element stays open until after the seven decimals entries. The four
            ' checkbox states and all seven decimals values are therefore nested inside it, and
            ' the reader relies on this by reading all eleven from /MCP39F511/CheckBox.
            .WriteStartElement("CheckBox") 'Checkbox element
            'Write calibration register status
            .WriteStartElement("CheckboxCalibrationRegisters")
            .WriteString(ChkCalRegValue)
            .WriteEndElement()
            'Write design configuration register status
            .WriteStartElement("CheckboxDesignConfigurationRegisters")
            .WriteString(ChkDesignConfReg)
            .WriteEndElement()
            'Write min/max register status
            .WriteStartElement("CheckboxMinMaxRegisters")
            .WriteString(ChkMinMaxReg)
            .WriteEndElement()
            'Write threshold register status
            .WriteStartElement("CheckboxThresholdRegisters")
            .WriteString(ChkThresholdValue)
            .WriteEndElement()


            .WriteStartElement("TextBoxVoltageDecimals")
            .WriteString(VoltageDecimals)
            .WriteEndElement()
            .WriteStartElement("TextBoxCurrentDecimals")
            .WriteString(CurrentDecimals)
            .WriteEndElement()
            .WriteStartElement("TextBoxFrequencyDecimals")
            .WriteString(FrequencyDecimals)
            .WriteEndElement()
            .WriteStartElement("TextBoxPowerFactorDecimals")
            .WriteString(PowerFactorDecimals)
            .WriteEndElement()
            .WriteStartElement("TextApparentPowerDecimals")
            .WriteString(ApparentPowerDecimals)
            .WriteEndElement()
            .WriteStartElement("TextActivePowerDecimals")
            .WriteString(ActivePowerDecimals)
            .WriteEndElement()
            .WriteStartElement("TextReactivePowerDecimals")
            .WriteString(ReactivePowerDecimals)
            .WriteEndElement()
            ' Closes CheckBox; WriteEndDocument then closes the MCP39F511 root, which is still
            ' open.
            .WriteEndElement()
            .WriteEndDocument()
            .Close()
        End With
        Return True
    End Function

    ''' <summary> Read XML file with all MCP39F511 registers configuration </summary>
    ''' <param name="FullPathFileName">Full path and File Name </param>
    ''' <returns>True</returns>
    Public Function ReadXmlFileMCP39F511(ByVal FullPathFileName As String) As Boolean
        Dim myNodeList, myRegNodeList As XmlNodeList 'List of nodes of XmlDocument
        ' A missing file is not reported: execution falls through to the final Return True and all
        ' values stay unchanged.
        If (File.Exists(FullPathFileName)) Then  'Check if file exists
            Dim xmlDoc As New Xml.XmlDocument 'Create XmlDocument
            xmlDoc.XmlResolver = Nothing 'Do not resolve external entities
            xmlDoc.Load(FullPathFileName)  'Load content of xml files into the xmlDocument  
            ' Loading continues only when the root element is MCP39F511.
            myNodeList = xmlDoc.DocumentElement.SelectNodes("/MCP39F511")  'Select node of Xml documet
            If myNodeList.Count > 0 Then  'If node exists then
                ' Entries are matched by the RegName already held in MCP39F511_Array, so the array
                ' must contain its names before this call. A register with no matching element
                ' keeps its current values, and the file cannot add new entries.
                For index = 0 To MCP39F511_Array.Length - 1
                    ' If the file holds the same register element more than once, the inner loop
                    ' assigns each occurrence in turn and the last one wins.
                    myRegNodeList = xmlDoc.DocumentElement.SelectNodes("/MCP39F511/" & MCP39F511_Array(index).RegName)  'Create list with register programming values
                    For Each RegNodeList As XmlNode In myRegNodeList       'Loop trough all items  
                        ' Every register element needs all five children. A missing child makes
                        ' SelectSingleNode return Nothing and the InnerText access throw, after
                        ' earlier registers have already been updated.
                        MCP39F511_Array(index).RegFriendlyName = RegNodeList.SelectSingleNode("RegFriendlyName").InnerText
                        MCP39F511_Array(index).RegAddress = RegNodeList.SelectSingleNode("RegAddress").InnerText
                        MCP39F511_Array(index).RegReadWrite = RegNodeList.SelectSingleNode("RegReadWrite").InnerText
                        MCP39F511_Array(index).RegDataType = RegNodeList.SelectSingleNode("RegDataType").InnerText
                        MCP39F511_Array(index).RegValue = RegNodeList.SelectSingleNode("RegValue").InnerText
                    Next
                Next
                ' Display options come from the one CheckBox element written after the registers.
                ' If that element is absent the loop has no nodes and the options stay unchanged.
                myRegNodeList = xmlDoc.DocumentElement.SelectNodes("/MCP39F511/CheckBox")
                For Each RegNodeList As XmlNode In myRegNodeList       'Loop trough all items      
                    ChkCalRegValue = RegNodeList.SelectSingleNode("CheckboxCalibrationRegisters").InnerText
                    ChkDesignConfReg = RegNodeList.SelectSingleNode("CheckboxDesignConfigurationRegisters").InnerText
                    ChkMinMaxReg = RegNodeList.SelectSingleNode("CheckboxMinMaxRegisters").InnerText
                    ChkThresholdValue = RegNodeList.SelectSingleNode("CheckboxThresholdRegisters").InnerText
                    VoltageDecimals = RegNodeList.SelectSingleNode("TextBoxVoltageDecimals").InnerText
                    CurrentDecimals = RegNodeList.SelectSingleNode("TextBoxCurrentDecimals").InnerText
                    FrequencyDecimals = RegNodeList.SelectSingleNode("TextBoxFrequencyDecimals").InnerText
                    PowerFactorDecimals = RegNodeList.SelectSingleNode("TextBoxPowerFactorDecimals").InnerText
                    ApparentPowerDecimals = RegNodeList.SelectSingleNode("TextApparentPowerDecimals").InnerText
                    ActivePowerDecimals = RegNodeList.SelectSingleNode("TextActivePowerDecimals").InnerText
                    ReactivePowerDecimals = RegNodeList.SelectSingleNode("TextReactivePowerDecimals").InnerText
                Next
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Appends the current sample buffer to today's CSV file, writing a heading first when the file
    ''' is new; returns False only when CSV logging is disabled.
    ''' </summary>
    Public Function WriteCsvFile() As Boolean
        Dim FileNameFullPath As String = ""
        Dim objWriter As StreamWriter
        ' Bit 0 of CsvXlsxParameters enables CSV logging and bit 1 enables XLSX; bits 2 to 12 pick
        ' the measured quantities. For example, a value of 5 (bits 0 and 2) writes a CSV whose
        ' voltage column holds data.
        If (CsvXlsxParameters And 1) = 0 Then Return False
        ' FileType 1 selects the .csv extension, and the call also creates any missing base, year
        ' and month folders.
        FileNameFullPath = CreateLogDirectory(1)
        If (File.Exists(FileNameFullPath) = True) Then
            ' An existing day file only receives new rows, so the heading appears once, at its
            ' top.
            objWriter = File.AppendText(FileNameFullPath)
            Using (objWriter)
                objWriter.WriteLine(GenerateDataCvs())
            End Using
        Else
            objWriter = File.CreateText(FileNameFullPath)
            Using (objWriter)
                ' A new file gets the heading, then a blank line, then the rows.
                objWriter.WriteLine(CreateHeadingCsv())
                objWriter.WriteLine("")
                objWriter.WriteLine(GenerateDataCvs())
            End Using
        End If
        Return True
    End Function

    Public Function WriteXlsxFile() As Boolean
        Dim FileNameFullPath As String = ""
        Dim TestString As String = ""
        ' Bit 1 of CsvXlsxParameters enables XLSX logging.
        If (CsvXlsxParameters And 2) = 0 Then Return False
        FileNameFullPath = CreateLogDirectory(2)
        ' Whether the day file exists decides whether SaveDataXlsx first copies the template
        ' workbook into place.
        If (File.Exists(FileNameFullPath) = True) Then
            TestString = SaveDataXlsx(FileNameFullPath, False)
        Else
            TestString = SaveDataXlsx(FileNameFullPath, True)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds PathToSaveCsvXlsxFile/yyyy/MM_MonthName/yyyyMMdd plus an extension for the current
    ''' local time, creating the folders on the way.
    ''' </summary>
    Private Function CreateLogDirectory(ByVal FileType As UInt16) As String
        Dim FullDateString As String = "" 'Create name for Year/MonthNumber_MonthName/FileName
        Dim MonthString As String = ""
        Dim YearString As String = ""
        Dim FileNameString As String = ""

        ' Month runs from 1 to 12, so Month - 1 selects cases 0 to 11. Each case prefixes the
        ' two-digit month number; month 3 gives 03_March, which keeps the folders in calendar
        ' order when sorted by name.
        Select Case (DateTime.Now.Month - 1)
            Case 0
                MonthString = DateTime.Now.Month.ToString("00") & "_January"
            Case 1
                MonthString = DateTime.Now.Month.ToString("00") & "_February"
            Case 2
                MonthString = DateTime.Now.Month.ToString("00") & "_March"
            Case 3
                MonthString = DateTime.Now.Month.ToString("00") & "_April"
            Case 4
                MonthString = DateTime.Now.Month.ToString("00") & "_May"
            Case 5
                MonthString = DateTime.Now.Month.ToString("00") & "_June"
            Case 6
                MonthString = DateTime.Now.Month.ToString("00") & "_July"
            Case 7
                MonthString = DateTime.Now.Month.ToString("00") & "_August"
            Case 8
                MonthString = DateTime.Now.Month.ToString("00") & "_September"
            Case 9
                MonthString = DateTime.Now.Month.ToString("00") & "_October"
            Case 10
                MonthString = DateTime.Now.Month.ToString("00") & "_November"
            Case 11
                MonthString = DateTime.Now.Month.ToString("00") & "_December"
        End Select
        YearString = DateTime.Now.Year.ToString("0000")

        ' FileType is a bit mask: 1 gives .csv and 2 gives .xlsx. With both bits set the later
        ' test wins and .xlsx is used; with neither, the name stays empty and the returned path
        ' ends in the month folder plus a slash.
        If (FileType And &H1) > 0 Then
            FileNameString = DateTime.Now.Year.ToString("0000") & DateTime.Now.Month.ToString("00") & DateTime.Now.Day.ToString("00") & ".csv" 'Create CVS name
        End If
        If (FileType And &H2) > 0 Then
            FileNameString = DateTime.Now.Year.ToString("0000") & DateTime.Now.Month.ToString("00") & DateTime.Now.Day.ToString("00") & ".xlsx" 'Create XLSX name
        End If

        ' Each level is created separately when missing. Paths are joined with a forward slash,
        ' which Windows file APIs accept as a directory separator.
        If (Directory.Exists(PathToSaveCsvXlsxFile) = False) Then System.IO.Directory.CreateDirectory(PathToSaveCsvXlsxFile) 'Create base directory
        If (Directory.Exists(PathToSaveCsvXlsxFile & "/" & YearString) = False) Then System.IO.Directory.CreateDirectory(PathToSaveCsvXlsxFile & "/" & YearString) 'Create year directory
        If (Directory.Exists(PathToSaveCsvXlsxFile & "/" & YearString & "/" & MonthString) = False) Then System.IO.Directory.CreateDirectory(PathToSaveCsvXlsxFile & "/" & YearString & "/" & MonthString) 'Create month directory

        FullDateString = PathToSaveCsvXlsxFile & "/" & YearString & "/" & MonthString & "/" & FileNameString 'Create full name

        Return FullDateString
    End Function

    ''' <summary>
    ''' Returns the separator selected in CsvXlsxSeparators, where bits 0 to 4 stand for comma,
    ''' semicolon, hash, slash and backslash.
    ''' </summary>
    Private Function SelectSeparator() As String
        Dim returnString As String = ""
        Dim Decision As Integer
        For index = 0 To 7
            ' Decision is either 0 or 2^index, so Decision - 1 is -1 for a cleared bit, which
            ' matches no case. For a set bit it is 2^index - 1: bit 0 gives 0, bit 1 gives 1, bit
            ' 2 gives 3, bit 3 gives 7 and bit 4 gives 15; bits 5 to 7 give 31, 63 and 127 and
            ' match nothing.
            Decision = CsvXlsxSeparators And (1 << index)
            Select Case (Decision - 1)
                Case 0
                    returnString = ","
                Case 1
                    returnString = ";"
                Case 3
                    returnString = "#"
                Case 7
                    returnString = "/"
                Case 15
                    returnString = "\"
            End Select
        Next
        ' Later bits overwrite earlier ones, so the highest set bit among 0 to 4 wins; a value of
        ' 3 returns a semicolon. With none of those bits set the result is an empty string.
        Return returnString
       
    End Function

    ''' <summary>
    ''' The heading always names all twelve columns. Rows from GenerateDataCvs keep the same count
    ''' because deselected quantities are filled with a placeholder.
    ''' </summary>
    Private Function CreateHeadingCsv() As String 'Create string with table heading.
        Dim TempString As String = ""
        ' SelectSeparator is evaluated again for each join, but it depends only on
        ' CsvXlsxSeparators, so every join gets the same character.
        TempString = "TimeStamp" & SelectSeparator() & _
            "Voltage" & SelectSeparator() & "Current" & SelectSeparator() & "Frequency" & SelectSeparator() & _
            "Power Factor" & SelectSeparator() & "Apparent Power" & SelectSeparator() & "Active Power" & SelectSeparator() & _
            "Reactive Power" & SelectSeparator() & "Imported Active Energy" & SelectSeparator() & _
            "Exported Active Energy" & SelectSeparator() & "Imported Reactive Energy" & SelectSeparator() & _
            "Exported Reactive Energy"
        Return TempString
    End Function

    ''' <summary>
    ''' Builds one text line per sample, joined by new lines, so that WriteCsvFile can write the
    ''' whole block with a single WriteLine.
    ''' </summary>
    Private Function GenerateDataCvs() As String  'Check for parameters and create string  
        Dim TempString As String = ""
        Dim Decision As Integer
        ' The loop stops at Length - 2, so the last element of RawData_Array is not written.
        ' RescaledData_Array is read at the same index and must be at least that long.
        For index = 0 To RawData_Array.Length - 2
            TempString = TempString & RawData_Array(index).TimeStamp & SelectSeparator()
            ' Bits 2 to 12 of CsvXlsxParameters each select one quantity, in heading order.
            ' Decision is either 0 or exactly 1 << bit, so at most one branch below matches for
            ' each bit.
            For bit = 2 To 15
                Decision = CsvXlsxParameters And (1 << bit) 'Check bit setting
                If (Decision = &H04) Then 'Voltage
                    ' Bit 0 of CsvXlsxDataType selects the raw value; when it is clear, the
                    ' rescaled value at the same index is used. Every branch repeats this test.
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).Voltage.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).Voltage.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H08) Then 'Current
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).Current.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).Current.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H10) Then 'Frequency
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).Frequency.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).Frequency.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H20) Then 'Power Factor
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).PowerFactor.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).PowerFactor.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H40) Then 'Apparent Power
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ApparentPower.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ApparentPower.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H80) Then 'Active Power
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ActivePower.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ActivePower.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H100) Then 'Reactive Power
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ReactivePower.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ReactivePower.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H200) Then 'Imported Active Energy
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ImpActiveEnergy.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ImpActiveEnergy.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H400) Then 'Exported Active Energy
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ExpActiveEnergy.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ExpActiveEnergy.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H800) Then 'Imported Reactive Energy
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ImpReactiveEnergy.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ImpReactiveEnergy.ToString & SelectSeparator()
                    End If
                ElseIf (Decision = &H1000) Then 'Exported Reactive Energy
                    If (CsvXlsxDataType And &H1) > 0 Then
                        TempString = TempString & RawData_Array(index).ExpReactiveEnergy.ToString & SelectSeparator()
                    Else
                        TempString = TempString & RescaledData_Array(index).ExpReactiveEnergy.ToString & SelectSeparator()
                    End If
                ElseIf ((bit > 1 And bit < 13)) Then ' Critical error
                    TempString = TempString & "§§§§" & SelectSeparator()
                End If
            Next
            ' Exactly one character is removed, so this step relies on SelectSeparator returning a
            ' single character.
            TempString = TempString.Remove(TempString.Length - 1, 1) 'Remove last separator
            TempString = TempString & Environment.NewLine 'Add new line
        Next
        ' Drops the final new line so the caller's WriteLine ends the block
        ' with exactly one. With fewer than two elements in RawData_Array the loop never runs, and
        ' Remove on the empty string throws ArgumentOutOfRangeException.
        TempString = TempString.Remove(TempString.Length - Environment.NewLine.Length, Environment.NewLine.Length) 'Remove last new line
        Return TempString
    End Function

    ''' <summary>
    ''' Names thirteen columns, one more than the CSV heading because of TimeStampSecToDay. This
    ''' matches the field layout of GenerateDataXlsx and the thirteen columns sized in
    ''' SetColumsWidth.
    ''' </summary>
    Private Function CreateHeadingXlsx() As String 'Create string with table heading.
        Dim TempString As String = ""
        TempString = "TimeStamp, TimeStampSecToDay, Voltage, Current, Frequency, Power Factor, Apparent Power, Active Power, Reactive Power, Imported Active Energy, Exported Active Energy, Imported Reactive Energy, Exported Reactive Energy"
        Return TempString
    End Function

    ''' <summary>
    ''' Builds one row for the sample at Index. It always uses a comma and space as separator,
    ''' whatever CsvXlsxSeparators says, because SaveDataXlsx splits the row on commas.
    ''' </summary>
    Private Function GenerateDataXlsx(Index As Integer) As String  'Check for parameters and create string  
        Dim TempString As String = ""
        Dim Decision As Integer
        ' Each row starts with two time fields, the timestamp text and TimeStampSecToDay, giving
        ' thirteen fields in all with the eleven quantity columns.
        TempString = TempString & RawData_Array(Index).TimeStamp & ", " & RawData_Array(Index).TimeStampSecToDay.ToString & ", "
        ' Uses the same bit selection, raw-or-rescaled choice and placeholder rule as
        ' GenerateDataCvs.
        For bit = 2 To 15
            Decision = CsvXlsxParameters And (1 << bit)  'Check bit setting
            If (Decision = &H04) Then 'Voltage
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).Voltage.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).Voltage.ToString & ", "
                End If
            ElseIf (Decision = &H08) Then 'Current
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).Current.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).Current.ToString & ", "
                End If
            ElseIf (Decision = &H10) Then 'Frequency
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).Frequency.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).Frequency.ToString & ", "
                End If
            ElseIf (Decision = &H20) Then 'Power Factor
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).PowerFactor.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).PowerFactor.ToString & ", "
                End If
            ElseIf (Decision = &H40) Then 'Apparent Power
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ApparentPower.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ApparentPower.ToString & ", "
                End If
            ElseIf (Decision = &H80) Then 'Active Power
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ActivePower.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ActivePower.ToString & ", "
                End If
            ElseIf (Decision = &H100) Then 'Reactive Power
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ReactivePower.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ReactivePower.ToString & ", "
                End If
            ElseIf (Decision = &H200) Then 'Imported Active Energy
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ImpActiveEnergy.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ImpActiveEnergy.ToString & ", "
                End If
            ElseIf (Decision = &H400) Then 'Exported Active Energy
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ExpActiveEnergy.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ExpActiveEnergy.ToString & ", "
                End If
            ElseIf (Decision = &H800) Then 'Imported Reactive Energy
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ImpReactiveEnergy.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ImpReactiveEnergy.ToString & ", "
                End If
            ElseIf (Decision = &H1000) Then 'Exported Reactive Energy
                If (CsvXlsxDataType And &H1) > 0 Then
                    TempString = TempString & RawData_Array(Index).ExpReactiveEnergy.ToString & ", "
                Else
                    TempString = TempString & RescaledData_Array(Index).ExpReactiveEnergy.ToString & ", "
                End If
            ElseIf ((bit > 1 And bit < 13)) Then ' Critical error
                TempString = TempString & "§§§§" & ", "
            End If
        Next
        ' Together with the next two steps this drops the trailing comma and space: first the
        ' space, then the added new line along with the comma. The row ends with its last value
        ' and has no line break.
        TempString = TempString.Remove(TempString.Length - 1, 1) 'Remove last space
        TempString = TempString & Environment.NewLine 'Add new line 
        TempString = TempString.Remove(TempString.Length - Environment.NewLine.Length - 1, Environment.NewLine.Length + 1) 'Remove last separator "," and new line
        Return TempString
    End Function

    ''' <summary>
    ''' Appends one spreadsheet row per sample to the MCP39F511 sheet of the workbook at
    ''' FileNameFullPath; the returned string is always empty.
    ''' </summary>
    Private Function SaveDataXlsx(ByVal FileNameFullPath As String, ByVal NewDocument As Boolean) As String
        Dim TempString As String = ""
        If NewDocument Then
            ' A new day file starts as a copy of StartFile.xlsx from the application folder. If
            ' that template is absent nothing is copied, and the Open below finds no file at
            ' FileNameFullPath.
            If (File.Exists(AppDomain.CurrentDomain.BaseDirectory & "StartFile.xlsx")) Then
                File.Copy(AppDomain.CurrentDomain.BaseDirectory & "StartFile.xlsx", FileNameFullPath)  'Create a exact copy of "StartFile.xlsx"        
            End If
        End If

        Dim doc As SpreadsheetDocument = Nothing
        Using document As SpreadsheetDocument = SpreadsheetDocument.Open(FileNameFullPath, True)

        Dim wbPart As WorkbookPart = document.WorkbookPart
        ' The workbook must contain a sheet named exactly MCP39F511; otherwise the
        ' ArgumentException below is thrown before any data is written.
        Dim sheets As IEnumerable(Of Sheet) = document.WorkbookPart.Workbook.GetFirstChild(Of Sheets)().Elements(Of Sheet)().Where(Function(s) s.Name = "MCP39F511")
        If (sheets.Count() = 0) Then
            ' The specified worksheet does not exist.
            Throw New ArgumentException("SheetName")
        End If

        ' The sheet entry holds only a relationship id; the worksheet content is reached through
        ' the part that carries that id.
        Dim relationshipId As String = sheets.First().Id.Value
        Dim worksheetPart As WorksheetPart = document.WorkbookPart.GetPartById(relationshipId)
        Dim sheetData As SheetData = worksheetPart.Worksheet.GetFirstChild(Of SheetData)()

        ' Uses the same range as GenerateDataCvs, so the last element of RawData_Array is skipped
        ' here too.
        For Index = 0 To RawData_Array.Length - 2
            TempString = GenerateDataXlsx(Index)
            ' Splitting happens at every comma, so any field text containing a comma, such as a
            ' number formatted with a comma decimal separator, would spread into extra cells.
            ' Fields after the first keep a leading space until they are trimmed below.
            Dim stringData As String() = TempString.Split(",")
            Dim columnIndex As UInt16 = 0
            Dim rowInPage As New Row
            Dim newCell As New Cell
            ' New rows go after the rows already in SheetData, with no RowIndex or CellReference
            ' set, so their position comes from element order alone.
            sheetData.Append(rowInPage)
            For Each newVar As String In stringData
                newCell = New Cell()
                ' The first field, the timestamp, is always stored as text so that it is never
                ' converted to a number.
                If columnIndex = 0 Then
                    newCell.DataType = CellValues.String
                    newCell.CellValue = New CellValue(newVar.ToString())
                Else
                    ' Every column after the first becomes a number when it parses as one, with
                    ' its decimals, so "230.7" is stored as 230.7.
                    If IsNumeric(newVar.ToString().Trim()) Then
                        newCell.DataType = CellValues.Number
                        newCell.CellValue = New CellValue(CDbl(newVar.ToString().Trim()))
                    Else
                        newCell.DataType = CellValues.String
                        ' Non-numeric fields, including the placeholder for deselected quantities,
                        ' are stored as text.
                        newCell.CellValue = New CellValue(newVar.ToString().Trim())
                    End If
                End If

                columnIndex = columnIndex + 1
                rowInPage.Append(newCell)
            Next newVar
        Next

        ' Save the workbook.
        wbPart.Workbook.Save()
        document.Close()
        End Using

        Return ""
    End Function

    ''' <summary>
    ''' Min and Max are 1-based column numbers, so the six Column entries cover columns 1 to 13
    ''' without gaps, the same count as the XLSX heading. The widths are 14, 22, 10 for columns 3
    ''' and 4, 14, 18 for columns 6 to 9, and 30 for columns 10 to 13.
    ''' </summary>
    Private Function SetColumsWidth() As Columns
        Dim Conls As Columns
        Dim Col1, Col2, Col3, Col4, Col5, Col6 As Column
        Col1 = New Column() With {.Min = 1UI, .Max = 1UI, .Width = 14, .CustomWidth = True}
        Col2 = New Column() With {.Min = 2UI, .Max = 2UI, .Width = 22, .CustomWidth = True}
        Col3 = New Column() With {.Min = 3UI, .Max = 4UI, .Width = 10, .CustomWidth = True}
        Col4 = New Column() With {.Min = 5UI, .Max = 5UI, .Width = 14, .CustomWidth = True}
        Col5 = New Column() With {.Min = 6UI, .Max = 9UI, .Width = 18, .CustomWidth = True}
        Col6 = New Column() With {.Min = 10UI, .Max = 13UI, .Width = 30, .CustomWidth = True}
        Conls = New Columns(Col1, Col2, Col3, Col4, Col5, Col6)
        Return Conls
    End Function

    ''' <summary>
    ''' Cell formats refer to fonts, fills and borders by their position in these lists, so
    ''' reordering any list changes what each format shows.
    ''' </summary>
    Private Function SetStyleSheet() As Stylesheet
        Dim XmlStyleSheet As Stylesheet = Nothing
        Dim Fonts As Fonts
        Dim Fills As Fills
        Dim Borders As Borders
        Dim CellFormats As CellFormats
        ' Font 0 is the default font; font 1 is the bold white font that cell format 2 uses.
        Fonts = New Fonts(
            New Font(
                New FontName() With {.Val = "Times New Roman"},
                New FontSize() With {.Val = 10}
            ),
            New Font( 'Bold Font
                New FontName() With {.Val = "Arial"}, 'Font name
                New FontSize() With {.Val = 10}, 'Font Size
                New Bold(), 'Set to ones
                New Color() With {.Rgb = "FFFFFF"}
            ) 'White color
        )

        ' The first two fills are the None and Gray125 patterns that spreadsheet applications
        ' reserve at indexes 0 and 1, so the custom solid fill sits at index 2.
        Fills = New Fills(
            New Fill(New PatternFill() With {.PatternType = PatternValues.None}),
            New Fill(New PatternFill() With {.PatternType = PatternValues.Gray125}),
            New Fill(
                New PatternFill(
                    New ForegroundColor() With {
                    .Rgb = New HexBinaryValue() With {.Value = "57C0D7"}}) With {
                    .PatternType = PatternValues.Solid}
            ) 'Blue color
        ) 'Static Fill 2

        ' Border 0 is empty; border 1 draws thin lines in automatic colour on all four sides.
        Borders = New Borders(New Border(),
            New Border(
                New LeftBorder(
                    New Color() With {
                        .Auto = True
                        }) With {.Style = BorderStyleValues.Thin},
                New RightBorder(
                    New Color() With {
                        .Auto = True
                        }) With {.Style = BorderStyleValues.Thin},
                New TopBorder(
                    New Color() With {
                        .Auto = True
                        }) With {.Style = BorderStyleValues.Thin},
                New BottomBorder(
                    New Color() With {
                        .Auto = True
                        }) With {.Style = BorderStyleValues.Thin},
                New DiagonalBorder()))

        ' Format 0 is the default; format 1 adds the thin border to font 0; format 2 combines bold
        ' white font 1, solid fill 2 and the border. A cell chooses a format through its
        ' StyleIndex.
        CellFormats = New CellFormats(
                New CellFormat(), 'New Cell
                New CellFormat() With {
                        .FontId = 0,
                        .FillId = 0,
                        .BorderId = 1,
                        .ApplyBorder = True
                    }, 'Static Format=1
                New CellFormat() With {
                        .FontId = 1,
                        .FillId = 2,
                        .BorderId = 1,
                        .ApplyBorder = True,
                        .ApplyFill = True
                    }  'Static Format = 2
                )

        ' The children are passed in the order the spreadsheet schema expects: fonts, fills,
        ' borders, then cell formats.
        XmlStyleSheet = New Stylesheet(Fonts, 'FontList
                                       Fills, 'Fills List
                                       Borders, 'Borders List
                                       CellFormats) 'CellFormats List
        Return XmlStyleSheet
    End Function

End Module
