' Settings form for the data-output file: which quantities to write, the CSV/XLSX format, the
' separator, the sampling rate, raw or rescaled values, and the target folder. On load it fills
' control arrays, applies defaults, then overwrites them from the XML settings file when that file
' reads successfully. Each control's position in its array is its bit position in a shared
' bitmask: CsvXlsxParameters, CsvXlsxSeparators, CsvXlsxSampleRate or CsvXlsxDataType. The
' CheckedChanged handlers keep those masks in step with the UI. OK writes the masks back to the
' XML file.
Imports System.IO

Public Class frm_SettingsDataOutput
    Private ToolTips As New ToolTip()
    ''' <summary>
    ''' Array order fixes the bit layout of the masks, so reordering entries changes what the saved
    ''' settings mean.
    ''' </summary>
    Public CsvchkBox() As System.Windows.Forms.CheckBox
    Public CsvRdoBox() As System.Windows.Forms.RadioButton
    Public CsvRdoBoxSample() As System.Windows.Forms.RadioButton
    Public CsvRdoBoxDataType() As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Abort_Event stays True from defaults through loading, so the CheckedChanged handlers return
    ''' early and do not rewrite the masks while the form sets its own controls.
    ''' </summary>
    Private Sub frm_SettingsDataOutput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Create the array of components accessed in a generic way
        CreateArrayOfObject()

        ' Avoids Events associated to components
        Abort_Event = True

        ' Initialize the array of components
        InitializeArrayOfObject()

        ' When the read fails, the defaults set just above stay on screen.
        If ReadXmlFileCsvXlsx(AppDomain.CurrentDomain.BaseDirectory + "CsvXlsxSettings.xml") Then
            LoadParameters()
        End If

        ' Initialize Tooltips of controls
        InitializeTooltips()

        ' Allows Events
        Abort_Event = False
    End Sub

    ''' <summary>
    ''' Index i of each array maps to bit 1 &lt;&lt; i in its mask. For example, chk_Voltage at
    ''' index 2 is value 4, and rdo_Semicolon at index 1 is value 2.
    ''' </summary>
    Private Function CreateArrayOfObject() As Boolean
        ' chkBox contains the reference to checkbox components 
        CsvchkBox = New CheckBox() {chk_CsvFormat, chk_XlsFormat, chk_Voltage, chk_Current, chk_Freq, chk_PowerFactor, chk_S, chk_P, chk_Q, _
                                    chk_ImpActiveEnergy, chk_ExpActiveEnergy, chk_ImpReactiveEnergy, chk_ExpReactiveEnergy}

        ' rdoBox contains the reference to radiobutton components 
        CsvRdoBox = New RadioButton() {rdo_Comma, rdo_Semicolon, rdo_Hashtag, rdo_Slash, rdo_Backslash}

        ' rdoBoxSample contains the reference to radiobutton components 
        CsvRdoBoxSample = New RadioButton() {rdo_SampleSec, rdo_Sample10Sec, rdo_Sample60Sec}

        ' rdoBoxDataType contains the reference to radiobutton components 
        CsvRdoBoxDataType = New RadioButton() {rdo_RawFormat, rdo_RescaledFormat}

        Return True

    End Function

    ''' <summary>
    ''' Defaults are CSV on, all quantities off, semicolon separator, one sample per second, raw
    ''' data and an empty path label.
    ''' </summary>
    Private Function InitializeArrayOfObject() As Boolean
        ' Initialize the buttons using the array containing their reference
        For i As Integer = 0 To CsvchkBox.Length - 1
            CsvchkBox(i).Checked = False
        Next
        CsvchkBox(0).Checked = True

        CsvRdoBox(1).Checked = True

        ' Selects a sample/sec as default 
        CsvRdoBoxSample(0).Checked = True

        CsvRdoBoxDataType(0).Checked = True

        lbl_Path.Text = ""

        Return True
    End Function

    ''' <summary>
    ''' Every control is set from its mask, so a mask of 0 leaves the whole group unchecked and
    ''' replaces the defaults.
    ''' </summary>
    Private Function LoadParameters() As Boolean
        Dim PathLenght As Double = 0.0

        For i As Integer = 0 To CsvchkBox.Length - 1
            ' CsvchkBox has 13 entries, so bits 0 to 12 fit in UInt16. A nonzero AND means that
            ' control's bit is set.
            If (CsvXlsxParameters And CType((1 << i), UInt16)) > 0 Then
                CsvchkBox(i).Checked = True
            Else
                CsvchkBox(i).Checked = False
            End If
        Next

        For i As Integer = 0 To CsvRdoBox.Length - 1
            If (CsvXlsxSeparators And CType((1 << i), UInt16)) > 0 Then
                CsvRdoBox(i).Checked = True
            Else
                CsvRdoBox(i).Checked = False
            End If
        Next

        For i As Integer = 0 To CsvRdoBoxSample.Length - 1
            If (CsvXlsxSampleRate And CType((1 << i), UInt16)) > 0 Then
                CsvRdoBoxSample(i).Checked = True
            Else
                CsvRdoBoxSample(i).Checked = False
            End If
        Next

        For i As Integer = 0 To CsvRdoBoxDataType.Length - 1
            If (CsvXlsxDataType And CType((1 << i), UInt16)) > 0 Then
                CsvRdoBoxDataType(i).Checked = True
            Else
                CsvRdoBoxDataType(i).Checked = False
            End If
        Next

        ' Without a stored path the label keeps the empty text from InitializeArrayOfObject.
        If PathToSaveCsvXlsxFile Is Nothing Then
            Return True
        Else
            lbl_Path.Text = PathToSaveCsvXlsxFile
            ' Paths over 40 characters are shortened for the label. PathLenght is length/40, and
            ' removing 40*(PathLenght-1) characters, which is length-40, keeps the last 40. For a
            ' 50-character path that is 1.25, so 10 characters go. The second step puts the first
            ' 3 characters and "..." before them, giving 46 characters.
            If (PathToSaveCsvXlsxFile.Length > 40) Then
                PathLenght = (PathToSaveCsvXlsxFile.Length / 40)

                lbl_Path.Text = PathToSaveCsvXlsxFile.Remove(0, CInt(40 * (PathLenght - 1)))
                lbl_Path.Text = PathToSaveCsvXlsxFile.Remove(3, PathToSaveCsvXlsxFile.Length - 3) + "..." + lbl_Path.Text

            End If
            Return True
        End If
    End Function

    Private Function InitializeTooltips() As Boolean
        ' Delays are in milliseconds: the tip shows after 1 s, stays 5 s and reappears 0.5 s after
        ' moving between controls. ShowAlways shows tips even when the form is not active.
        ToolTips.AutoPopDelay = 5000
        ToolTips.InitialDelay = 1000
        ToolTips.ReshowDelay = 500
        ToolTips.ShowAlways = True

        ToolTips.SetToolTip(CsvchkBox(0), "Selects CVS format")
        ToolTips.SetToolTip(CsvchkBox(1), "Selects XLSX format")
        ToolTips.SetToolTip(CsvchkBox(2), "Add 'voltage' to output file")
        ToolTips.SetToolTip(CsvchkBox(3), "Add 'current' to output file")
        ToolTips.SetToolTip(CsvchkBox(4), "Add 'frequency' to output file")
        ToolTips.SetToolTip(CsvchkBox(5), "Add 'power factor' to output file")
        ToolTips.SetToolTip(CsvchkBox(6), "Add 'apparent power' to output file")
        ToolTips.SetToolTip(CsvchkBox(7), "Add 'active power' to output file")
        ToolTips.SetToolTip(CsvchkBox(8), "Add 'reactive power' to output file")
        ToolTips.SetToolTip(CsvchkBox(9), "Add 'import active energy' to output file")
        ToolTips.SetToolTip(CsvchkBox(10), "Add 'export active energy' to output file")
        ToolTips.SetToolTip(CsvchkBox(11), "Add 'import reactive energy' to output file")
        ToolTips.SetToolTip(CsvchkBox(12), "Add 'export reactive energy' to output file")

        ToolTips.SetToolTip(CsvRdoBox(0), "Selects'comma' separator")
        ToolTips.SetToolTip(CsvRdoBox(1), "Selects'semicolon' separator")
        ToolTips.SetToolTip(CsvRdoBox(2), "Selects'hastag' separator")
        ToolTips.SetToolTip(CsvRdoBox(3), "Selects'slash' separator")
        ToolTips.SetToolTip(CsvRdoBox(4), "Selects'backslash' separator")

        ' Each rate option's tooltip states both the capture interval and the save interval. Both
        ' grow by the same factor from one option to the next.
        ToolTips.SetToolTip(CsvRdoBoxSample(0), "Captures a sample every seconds. Saves into file every 60 seconds")
        ToolTips.SetToolTip(CsvRdoBoxSample(1), "Captures a sample every 10 seconds. Saves into file every 600 seconds")
        ToolTips.SetToolTip(CsvRdoBoxSample(2), "Captures a sample every 60 seconds. Saves into file every 3600 seconds")

        ToolTips.SetToolTip(CsvRdoBoxDataType(0), "Saves original data received from MCP39F511")
        ToolTips.SetToolTip(CsvRdoBoxDataType(1), "Saves data received from MCP39F511 after rescaling")

        ToolTips.SetToolTip(cmd_SelectPath, "Selects a path where to save samples acquired")
        Return True
    End Function

    ''' <summary>
    ''' One handler serves every checkbox. It finds the sender's index by comparing control names,
    ''' then sets or clears that single bit, leaving the other bits unchanged.
    ''' </summary>
    Private Sub chk_CvsParameters(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                chk_CsvFormat.CheckedChanged, chk_XlsFormat.CheckedChanged, _
                                chk_Current.CheckedChanged, chk_Freq.CheckedChanged, chk_P.CheckedChanged, chk_PowerFactor.CheckedChanged, chk_Q.CheckedChanged, _
                                chk_S.CheckedChanged, chk_Voltage.CheckedChanged, chk_ExpActiveEnergy.CheckedChanged, chk_ExpReactiveEnergy.CheckedChanged, _
                                chk_ImpActiveEnergy.CheckedChanged, chk_ImpReactiveEnergy.CheckedChanged

        If Abort_Event Then
            Exit Sub
        End If


        ' Any output setting change resets IndexRawDataArray to 0. The same reset happens in all
        ' four handlers.
        IndexRawDataArray = 0

        For i As Integer = 0 To UBound(CsvchkBox)

            If CsvchkBox(i).Name = CType(sender, CheckBox).Name Then
                If CsvchkBox(i).Checked Then
                    CsvXlsxParameters = (CsvXlsxParameters Or 1 << i)
                Else
                    CsvXlsxParameters = CsvXlsxParameters And Not (1 << i)
                End If
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the selection moves, the radio button being unchecked and the one being checked each
    ''' raise CheckedChanged. One clears its bit and the other sets its bit, so the mask follows the
    ''' selection.
    ''' </summary>
    Private Sub rdo_CvsSeparators(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Comma.CheckedChanged, rdo_Semicolon.CheckedChanged, rdo_Hashtag.CheckedChanged, _
                                                    rdo_Slash.CheckedChanged, rdo_Backslash.CheckedChanged
        If Abort_Event Then
            Exit Sub
        End If

        IndexRawDataArray = 0

        For i As Integer = 0 To UBound(CsvRdoBox)

            If CsvRdoBox(i).Name = CType(sender, RadioButton).Name Then
                If CsvRdoBox(i).Checked Then
                    CsvXlsxSeparators = (CsvXlsxSeparators Or 1 << i)
                Else
                    CsvXlsxSeparators = CsvXlsxSeparators And Not (1 << i)
                End If
                Exit For

            End If

        Next
    End Sub

    ''' <summary>
    ''' Same index-to-bit scheme as the separators: bit 0 is 1 s, bit 1 is 10 s, bit 2 is 60 s.
    ''' </summary>
    Private Sub rdo_CvsSample(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_SampleSec.CheckedChanged, rdo_Sample10Sec.CheckedChanged, rdo_Sample60Sec.CheckedChanged
        If Abort_Event Then
            Exit Sub
        End If

        IndexRawDataArray = 0

        For i As Integer = 0 To UBound(CsvRdoBoxSample)

            If CsvRdoBoxSample(i).Name = CType(sender, RadioButton).Name Then
                If CsvRdoBoxSample(i).Checked Then
                    CsvXlsxSampleRate = (CsvXlsxSampleRate Or 1 << i)
                Else
                    CsvXlsxSampleRate = CsvXlsxSampleRate And Not (1 << i)
                End If
                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' Bit 0 is raw and bit 1 is rescaled, matching the tooltips below.
    ''' </summary>
    Private Sub rdo_CvsDataType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_RawFormat.CheckedChanged, rdo_RescaledFormat.CheckedChanged
        If Abort_Event Then
            Exit Sub
        End If

        IndexRawDataArray = 0

        For i As Integer = 0 To UBound(CsvRdoBoxDataType)

            If CsvRdoBoxDataType(i).Name = CType(sender, RadioButton).Name Then
                If CsvRdoBoxDataType(i).Checked Then
                    CsvXlsxDataType = (CsvXlsxDataType Or 1 << i)
                Else
                    CsvXlsxDataType = CsvXlsxDataType And Not (1 << i)
                End If
                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' All settings changed on this form reach the file only through OK; closing any other way
    ''' leaves the file as it was, although the masks have already changed.
    ''' </summary>
    Private Sub cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OK.Click
        WriteXmlFileCsvXlsx(AppDomain.CurrentDomain.BaseDirectory + "CsvXlsxSettings.xml")
        Me.Close()
    End Sub

    Private Sub cmd_SelectPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_SelectPath.Click
        Open_OpenFileDialog()
    End Sub

    ''' <summary>
    ''' A file dialog is used to pick a folder: the placeholder name "Folder Selection" plus
    ''' CheckFileExists and ValidateNames set False let the user confirm without choosing a real
    ''' file. Only the directory part of the returned name is kept.
    ''' </summary>
    Private Function Open_OpenFileDialog() As Boolean
        Dim dResult As DialogResult
        Dim LenghtPath As Double = 0.0

        ofd_OpenCsv.Title = "Select path to save CSV or XML files"
        ' With no saved path yet, browsing starts in Project_Path_Name.
        If (PathToSaveCsvXlsxFile Is Nothing) Then
            ofd_OpenCsv.InitialDirectory = Project_Path_Name
        Else
            ofd_OpenCsv.InitialDirectory = PathToSaveCsvXlsxFile
        End If
        ofd_OpenCsv.Filter = ""
        ofd_OpenCsv.FilterIndex = 2
        ofd_OpenCsv.FileName = "Folder Selection"
        ofd_OpenCsv.ShowReadOnly = False
        ofd_OpenCsv.ReadOnlyChecked = True
        ofd_OpenCsv.CheckPathExists = True
        ofd_OpenCsv.CheckFileExists = False
        ofd_OpenCsv.ValidateNames = False

        dResult = ofd_OpenCsv.ShowDialog()
        If dResult = Windows.Forms.DialogResult.OK Then
            If ofd_OpenCsv.CheckPathExists Then
                ' GetDirectoryName strips the placeholder file name and keeps only the folder the
                ' dialog was in.
                PathToSaveCsvXlsxFile = Path.GetDirectoryName(ofd_OpenCsv.FileName)
                lbl_Path.Text = PathToSaveCsvXlsxFile
                ' Same 40-character shortening as in LoadParameters: the first 3 characters,
                ' "...", then the last 40.
                If (PathToSaveCsvXlsxFile.Length > 40) Then
                    LenghtPath = (PathToSaveCsvXlsxFile.Length / 40)

                    lbl_Path.Text = PathToSaveCsvXlsxFile.Remove(0, CInt(40 * (LenghtPath - 1)))
                    lbl_Path.Text = PathToSaveCsvXlsxFile.Remove(3, PathToSaveCsvXlsxFile.Length - 3) + "..." + lbl_Path.Text
                End If
            Else
                PathToSaveCsvXlsxFile = ""
            End If
        Else

        End If
        ' On Cancel nothing changes, and the earlier path and label stay as they were.
        Return True
    End Function

End Class
