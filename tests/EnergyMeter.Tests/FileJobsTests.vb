Imports System.IO
Imports EnergyMeter

''' <summary>
''' The File menu's register configuration files and the Set the Decimals window, through the
''' main window's own handlers.
''' </summary>
<Collection("Serial link")>
Public Class FileJobsTests

    ''' <summary>
    ''' Raises the box's lost-focus handler after setting the text, so the form stores the value as
    ''' when a user leaves the box; that handler also marks the project as modified.
    ''' </summary>
    Private Shared Sub Edit(box As TextBox, text As String)
        box.Text = text
        MeterSession.LeaveBox(box)
    End Sub

    ''' <summary>
    ''' One session runs Save As, Open, Save and a cancelled Open against the same temporary file.
    ''' Each step changes the values first, so a step that did nothing would fail.
    ''' </summary>
    <Fact>
    Public Sub SaveAsThenOpenRestoresValuesTicksAndDecimals()
        ' A fresh GUID in the name keeps runs apart, and the file is deleted after the session
        ' ends.
        Dim file = Path.Combine(Path.GetTempPath(), "meter-" & Guid.NewGuid().ToString("N") & ".xml")
        Using s As New MeterSession(noChip:=True)
            Edit(s.Form.txt_GainCurrentRMS, "1234")
            Edit(s.Form.txt_PhaseCompensation, "-3")
            s.Form.chk_GainCurrentRMS.Checked = True
            s.Form.chk_CalibrationCurrent.Checked = True
            s.Form.chk_VsagTst.Checked = True
            s.Form.cmb_PgaCh0.SelectedIndex = 1
            s.Form.cmb_MaxMin1SelectRegister.SelectedIndex = 5
            ' The voltage decimals are set directly on Variables, but they travel with the project
            ' file like the form's values do.
            Variables.VoltageDecimals = 1
            ' Save As shows only its file dialog, which Choose fills with the path. A successful
            ' save then clears Project_Modified.
            Assert.Equal({"Save Registers configuration"}, MeterSession.Answering(DialogResult.OK, AddressOf s.Form.smnu_SaveAsFile.PerformClick, MeterSession.Choose(s.Form.sfd_Save_Project, file)))
            Assert.True(IO.File.Exists(file))
            ' Captures the calibration-tick mask as the file holds it now, so the later plain Save
            ' can be checked for the same element.
            Dim ticks = "<CheckboxCalibrationRegisters>" & Variables.ChkCalRegValue & "<"
            Assert.False(Variables.Project_Modified)

            Edit(s.Form.txt_GainCurrentRMS, "5")
            ' A saved tick left ticked and one cleared must both come back from the file.
            s.Form.chk_CalibrationCurrent.Checked = False
            s.Form.chk_VsagTst.Checked = False
            s.Form.cmb_PgaCh0.SelectedIndex = 2
            s.Form.cmb_MaxMin1SelectRegister.SelectedIndex = 0
            Variables.VoltageDecimals = 2
            ' The pending changes first raise "Warnings", answered No through the default answer
            ' because the first before entry is Nothing. The open dialog is then filled by Choose;
            ' Take(1) checks only the first caption.
            Assert.Equal({"Warnings"}, MeterSession.Answering(DialogResult.No, AddressOf s.Form.smnu_OpenFile.PerformClick, Nothing, MeterSession.Choose(s.Form.ofd_Open_Project, file)).Take(1))

            Assert.Equal("1234", s.Form.txt_GainCurrentRMS.Text)
            Assert.Equal("-3", s.Form.txt_PhaseCompensation.Text)
            ' 1234 entered in decimal shows in the register grid as four hex digits: 1234 =
            ' 0x04D2.
            Assert.Equal("0x04D2", s.Form.dgv_AllRegisters.Item(3, 24).Value)
            Assert.True(s.Form.chk_GainCurrentRMS.Checked)
            Assert.True(s.Form.chk_CalibrationCurrent.Checked)
            Assert.True(s.Form.chk_VsagTst.Checked)
            Assert.Equal(1, s.Form.cmb_PgaCh0.SelectedIndex)
            Assert.Equal(5, s.Form.cmb_MaxMin1SelectRegister.SelectedIndex)
            Assert.Equal(1, Variables.VoltageDecimals)
            Assert.False(Variables.Project_Modified)

            ' Save writes to the open file without a dialog; a cancelled Open changes nothing.
            Edit(s.Form.txt_GainCurrentRMS, "5")
            ' With a project path already known, Save shows no dialog at all, so the list of
            ' answered captions is empty.
            Assert.Empty(MeterSession.Answering(DialogResult.Cancel, AddressOf s.Form.smnu_SaveFile.PerformClick))
            Assert.Contains("<RegValue>0x0005</RegValue>", IO.File.ReadAllText(file))
            Assert.Contains(ticks, IO.File.ReadAllText(file))
            Assert.False(Variables.Project_Modified)
            Edit(s.Form.txt_GainCurrentRMS, "6")
            ' No before entries are given, so both the warning and the open dialog get Cancel-free
            ' answers of No. The open dialog therefore returns without a file, and the edited text
            ' and project path must stay as they were.
            Assert.Equal({"Warnings", "Open Registers configuration"}, MeterSession.Answering(DialogResult.No, AddressOf s.Form.smnu_OpenFile.PerformClick))
            Assert.Equal("6", s.Form.txt_GainCurrentRMS.Text)
            Assert.Equal(file, Variables.Project_Full_Path)
        End Using
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' Cancel on the save warning keeps the window open, while No closes it without saving.
    ''' </summary>
    <Fact>
    Public Sub ExitAsksToSaveAModifiedProject()
        Using s As New MeterSession(noChip:=True)
            Edit(s.Form.txt_GainCurrentRMS, "7")
            Assert.True(Variables.Project_Modified)
            Assert.Equal({"Warnings"}, MeterSession.Answering(DialogResult.Cancel, AddressOf s.Form.smnu_Exit.PerformClick))
            Assert.True(s.Form.Visible)
            Assert.Equal({"Warnings"}, MeterSession.Answering(DialogResult.No, AddressOf s.Form.smnu_Exit.PerformClick))
            Assert.False(s.Form.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' The default map supplies the readings, so the rescaled outputs can be compared after the
    ''' decimals change.
    ''' </summary>
    <Fact>
    Public Sub DecimalsAreClampedAndRescaleTheOutputs()
        Using s As New MeterSession()
            s.Form.cmd_SetDecimals.PerformClick()
            Dim window = EnergyMeter.My.MyProject.Forms.frm_SetDecimals
            ' These are the seven default decimals, in the order of the window's DecimalsTextBox
            ' list.
            Assert.Equal({"2", "3", "3", "3", "2", "2", "2"}, window.DecimalsTextBox.Select(Function(b) b.Text).ToArray())
            window.txt_VoltageDecimals.Text = ""
            ' Type appends only characters the KeyPress handler leaves unhandled, so the letter is
            ' dropped. Enter then applies 7, which is clamped to 3.
            MeterSession.Type(window.txt_VoltageDecimals, "x7" & ControlChars.Cr)
            Assert.Equal("3", window.txt_VoltageDecimals.Text)
            Assert.Equal(3, Variables.VoltageDecimals)
            ' Leaving a box with -1 stores 1, and the decimals window also marks the project as
            ' modified.
            window.txt_CurrentDecimals.Text = "-1"
            MeterSession.LeaveBox(window.txt_CurrentDecimals)
            Assert.Equal(1, Variables.CurrentDecimals)
            Assert.True(Variables.Project_Modified)
            ' An emptied box keeps its setting, on Enter and on leaving it.
            window.txt_FrequencyDecimals.Text = ""
            MeterSession.Type(window.txt_FrequencyDecimals, ControlChars.Cr)
            MeterSession.LeaveBox(window.txt_FrequencyDecimals)
            Assert.Equal(3, Variables.FrequencyDecimals)
            window.txt_PowerFactorDecimals.Text = "2"
            MeterSession.LeaveBox(window.txt_PowerFactorDecimals)

            ' The outputs show "-" until the first read completes, so WaitFor pumps events until a
            ' value replaces it.
            s.Form.cmd_StartReadReg.PerformClick()
            MeterSession.WaitFor(Function() s.Form.txt_Vrms.Text <> "-")
            ' Each output follows the decimals chosen above, so voltage uses 3, current 1 and
            ' power factor 2.
            Assert.Equal("23", s.Form.txt_Vrms.Text)
            Assert.Equal("123.4", s.Form.txt_Irms.Text)
            Assert.Equal("0.98", s.Form.txt_PF.Text)
            ' frm_SetDecimals is a default instance that outlives the session, so it is disposed
            ' here.
            window.Dispose()
        End Using
    End Sub

End Class
