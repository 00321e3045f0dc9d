Imports EnergyMeter
Imports MCP39Fxxx_Driver
Imports System.Drawing

''' <summary>
''' The jobs of the Registers tab, run through the main window's own handlers against the chip
''' stand-in.
''' </summary>
<Collection("Serial link")>
Public Class RegisterJobsTests

    ' Status bits 0, 4, 5 and 11; a negative power factor; a negative current offset and DC offset;
    ' Vref 165 with the external reference bit; event bits 0 and 17.
    Private Shared ReadOnly Own As String() = {"02: 31 08", "0C: 90 82", "68: FE FF FF FF", "74: FF FF", "7A: 04 00 A5 1B", "7E: 01 00 02 00"}

    <Fact>
    Public Sub ReadAllFillsTheGridAndTheBoxes()
        ' Own's register values go through one Read All click into both the register grid and the
        ' typed boxes. The offsets decode as signed numbers: the 32-bit word FE FF FF FF becomes
        ' -2 and the 16-bit FF FF becomes -1. Vref shows its byte 165 with the external tick set.
        Using s As New MeterSession(Own)
            s.Form.cmd_ReadAllRegisters.PerformClick()
            ' Column 3 of the grid holds each register's value as hex text. Row 3 shows 0x59D8,
            ' the same value the serial test reads from address 0x06.
            Assert.Equal("0x59D8", s.Form.dgv_AllRegisters.Item(3, 3).Value)
            Assert.Equal("32768", s.Form.txt_GainCurrentRMS.Text)
            Assert.Equal("-2", s.Form.txt_OffsetCurrentRMS.Text)
            Assert.Equal("-1", s.Form.txt_DcOffsetCurrent.Text)
            Assert.Equal("1000", s.Form.txt_CalibrationCurrent.Text)
            Assert.Equal("15", s.Form.txt_PowerRange.Text)
            Assert.Equal("18", s.Form.txt_VoltageRange.Text)
            Assert.Equal("165", s.Form.txt_VrefCal.Text)
            Assert.True(s.Form.chk_VrefExt.Checked)
            Assert.Equal(3, s.Form.cmb_PgaCh0.SelectedIndex)
            Assert.Equal(3, s.Form.cmb_PgaCh1.SelectedIndex)
            ' The event word Own sets (bits 0 and 17) ticks OvercurTst and VsurPin1 and leaves
            ' VsagTst clear.
            Assert.True(s.Form.chk_OvercurTst.Checked)
            Assert.True(s.Form.chk_VsurPin1.Checked)
            Assert.False(s.Form.chk_VsagTst.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub EveryRegisterJobIsRefusedWhenNoChipWasFound()
        Using s As New MeterSession(noChip:=True)
            ' With noChip set no device is marked as found. Each job button, the energy start and
            ' stop buttons among them, must raise exactly one "Notice" box, which Answering
            ' dismisses with OK.
            For Each button In {s.Form.cmd_ReadAllRegisters, s.Form.cmd_StartReadReg, s.Form.cmd_ReadCalibrationRegisters, s.Form.cmd_WriteCalibrationRegisters, s.Form.cmd_ReadDesignConfigurationRegisters, s.Form.cmd_WriteDesignConfigurationRegisters, s.Form.cmd_ReadMinMaxReg, s.Form.cmd_WriteMinMaxReg, s.Form.cmd_StartEnergyAccumulation, s.Form.cmd_StopAndResetEnergyAccumulation}
                Assert.Equal({"Notice"}, MeterSession.Answering(DialogResult.OK, AddressOf button.PerformClick))
            Next
            ' A refused Start Read must not leave the polling flag set, or later jobs would be
            ' turned away as busy.
            Assert.False(Variables.ReadOutputRegistersInProgress)
        End Using
    End Sub

    <Fact>
    Public Sub StartReadPollsValuesLedsAndSignsUntilStopped()
        Using s As New MeterSession(Own)
            Dim green = Color.FromArgb(0, 192, 0)
            s.Form.cmd_StartReadReg.PerformClick()
            ' The boxes show "-" until the first timer tick has read the output registers, so
            ' waiting for a change waits for one poll.
            MeterSession.WaitFor(Function() s.Form.txt_Vrms.Text <> "-")
            Assert.Equal("230", s.Form.txt_Vrms.Text)
            Assert.Equal("1.234", s.Form.txt_Irms.Text)
            Assert.Equal("50", s.Form.txt_Freq.Text)
            ' The power factor register 0x8290 is -32112 as a signed 16-bit value, and -32112 /
            ' 32768 ≈ -0.98.
            Assert.Equal("-0.98", s.Form.txt_PF.Text)
            Assert.Equal("250", s.Form.txt_P.Text)
            Assert.Equal("50", s.Form.txt_Q.Text)
            Assert.Equal("1800000", s.Form.txt_ImportActiveEnergy.Text)
            Dim leds = {s.Form.pct_Vsag, s.Form.pct_Vsurge, s.Form.pct_SignPa, s.Form.pct_SignPr, s.Form.pct_Event2}
            ' Pixel (4,4) of each lamp picture is sampled: green means lit. Own's status word
            ' 0x0831 has bits 0, 4, 5 and 11 set, which lights every lamp here except Vsurge.
            Assert.Equal({True, False, True, True, True}, leds.Select(Function(p) CType(p.BackgroundImage, Bitmap).GetPixel(4, 4) = green).ToArray())
            ' Row 1 shows the same status word as 16 binary digits: 0x0831 = 0b0000100000110001.
            Assert.Equal("0b0000100000110001", s.Form.dgv_AllRegisters.Item(3, 1).Value)
            ' Another job is refused while polling.
            Assert.Equal({"Notice"}, MeterSession.Answering(DialogResult.OK, AddressOf s.Form.cmd_ReadAllRegisters.PerformClick))
            s.Form.cmd_StopReadReg.PerformClick()
            ' Waiting for the timer to stop keeps a late tick from touching the form after the
            ' session is disposed.
            MeterSession.WaitFor(Function() Not s.Form.tmr_ReadOutputRegister.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ActivePowerIsNegativeWhenItsDirectionBitIsClear()
        ' The status word is 0 and the power factor register is 0x7D70 = 32112, so 32112 / 32768 ≈
        ' 0.98 is positive. Both power readings then come out negative.
        Using s As New MeterSession("02: 00 00", "0C: 70 7D")
            s.Form.cmd_StartReadReg.PerformClick()
            MeterSession.WaitFor(Function() s.Form.txt_P.Text <> "-")
            Assert.Equal("-250", s.Form.txt_P.Text)
            Assert.Equal("-50", s.Form.txt_Q.Text)
            Assert.Equal("0.98", s.Form.txt_PF.Text)
            s.Form.cmd_StopReadReg.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub EnergyAccumulationIsSwitchedThroughRegisterDC()
        Using s As New MeterSession()
            s.Form.cmd_StartEnergyAccumulation.PerformClick()
            ' Starting accumulation writes 1 into the 16-bit register at 0xDC, and stop-and-reset
            ' writes it back to 0.
            Assert.Equal(New Byte() {1, 0}, s.ChipBytes(&HDC, 2))
            s.Form.cmd_StopAndResetEnergyAccumulation.PerformClick()
            Assert.Equal(New Byte() {0, 0}, s.ChipBytes(&HDC, 2))
        End Using
    End Sub

    <Fact>
    Public Sub CalibrationEditsAreClampedAndTheTickedOnesWritten()
        Using s As New MeterSession(Own)
            s.Form.cmd_ReadAllRegisters.PerformClick()
            s.Form.cmd_ReadCalibrationRegisters.PerformClick()
            Assert.Equal("32768", s.Form.txt_GainVoltageRMS.Text)
            Assert.Equal("-2", s.Form.txt_OffsetCurrentRMS.Text)

            s.Form.txt_GainVoltageRMS.Text = ""
            ' The typed text ends with Enter, and the result lies outside the 16-bit range. The
            ' box settles at 65535, the largest unsigned 16-bit value.
            MeterSession.Type(s.Form.txt_GainVoltageRMS, "-7x0000" & ControlChars.Cr)
            Assert.Equal("65535", s.Form.txt_GainVoltageRMS.Text)
            MeterSession.LeaveBox(s.Form.txt_GainVoltageRMS)
            ' Leaving the box copies its value into row 25 of the grid as 0xFFFF.
            Assert.Equal("0xFFFF", s.Form.dgv_AllRegisters.Item(3, 25).Value)

            s.Form.txt_OffsetActivePower.Text = ""
            MeterSession.Type(s.Form.txt_OffsetActivePower, "-5")
            MeterSession.LeaveBox(s.Form.txt_OffsetActivePower)
            Assert.Equal("-5", s.Form.txt_OffsetActivePower.Text)
            ' The active power offset is a 32-bit signed register, so -5 is stored as its two's
            ' complement 0xFFFFFFFB.
            Assert.Equal("0xFFFFFFFB", s.Form.dgv_AllRegisters.Item(3, 29).Value)

            s.Form.txt_PhaseCompensation.Text = "-40000"
            MeterSession.LeaveBox(s.Form.txt_PhaseCompensation)
            ' Phase compensation is a signed 16-bit value: -40000 is clamped to -32768, and the
            ' edit marks the project modified.
            Assert.Equal("-32768", s.Form.txt_PhaseCompensation.Text)
            Assert.True(Variables.Project_Modified)

            s.Form.chk_GainVoltageRMS.Checked = True
            s.Form.chk_OffsetActivePower.Checked = True
            s.Form.cmd_WriteCalibrationRegisters.PerformClick()
            ' Only ticked boxes are written. At 0x60 the unchanged current gain 0x8000 (00 80) is
            ' followed by the edited voltage gain 0xFFFF, in little-endian order.
            Assert.Equal(New Byte() {0, &H80, &HFF, &HFF}, s.ChipBytes(&H60, 4))
            Assert.Equal(New Byte() {&HFB, &HFF, &HFF, &HFF}, s.ChipBytes(&H6C, 4))
            ' Phase compensation was edited but not ticked, so its chip bytes at 0x76 stay zero.
            Assert.Equal(New Byte() {0, 0}, s.ChipBytes(&H76, 2))
        End Using
    End Sub

    <Fact>
    Public Sub DesignConfigurationEditsUpdateTheWordsAndAreWritten()
        Using s As New MeterSession(Own)
            s.Form.cmd_ReadAllRegisters.PerformClick()
            s.Form.cmd_ReadDesignConfigurationRegisters.PerformClick()
            ' The range box shows the whole 32-bit word in decimal: 0x000F0C12 = 15·65536 + 12·256
            ' + 18 = 986130. That matches power range 15 and voltage range 18.
            Assert.Equal("986130", s.Form.txt_Range.Text)

            s.Form.txt_VoltageRange.Text = "20"
            MeterSession.LeaveBox(s.Form.txt_VoltageRange)
            ' A voltage range of 20 (0x14) replaces only the low byte: 0x000F0C12 becomes
            ' 0x000F0C14.
            Assert.Equal("0x000F0C14", s.Form.dgv_AllRegisters.Item(3, 36).Value)
            s.Form.txt_LineFrequencyReference.Text = "60000"
            MeterSession.LeaveBox(s.Form.txt_LineFrequencyReference)
            ' An emptied box keeps its register, on Enter and on leaving it.
            For Each box In {s.Form.txt_VoltageRange, s.Form.txt_VrefCal}
                box.Text = ""
                MeterSession.Type(box, ControlChars.Cr)
                MeterSession.LeaveBox(box)
            Next
            ' Emptying the boxes and pressing Enter or leaving must not clear the range word; it
            ' keeps 0x000F0C14.
            Assert.Equal("0x000F0C14", s.Form.dgv_AllRegisters.Item(3, 36).Value)

            s.Form.chk_VrefExt.Checked = False
            s.Form.chk_ZcdPuls.Checked = True
            s.Form.cmb_PgaCh1.SelectedIndex = 5
            s.Form.txt_VrefCal.Text = "300"
            MeterSession.LeaveBox(s.Form.txt_VrefCal)
            ' The Vref box holds one byte, so 300 is clamped to 255.
            Assert.Equal("255", s.Form.txt_VrefCal.Text)
            s.Form.chk_OvercurTst.Checked = False
            s.Form.chk_OvertempPin2.Checked = True
            ' The event word starts as 0x00020001. Unticking OvercurTst clears bit 0 and ticking
            ' OvertempPin2 sets bit 28, giving 0x10020000, shown as 32 binary digits.
            Assert.Equal("0b" & Convert.ToString(&H10020000, 2).PadLeft(32, "0"c), s.Form.dgv_AllRegisters.Item(3, 35).Value)

            s.Form.chk_Range.Checked = True
            s.Form.chk_LineFrequencyReference.Checked = True
            s.Form.cmd_WriteDesignConfigurationRegisters.PerformClick()
            ' The range word is written little-endian as 14 0C 0F 00, and 60000 = 0xEA60 becomes
            ' 60 EA at 0x94.
            Assert.Equal(New Byte() {&H14, &HC, &HF, 0}, s.ChipBytes(&H82, 4))
            Assert.Equal(New Byte() {&H60, &HEA}, s.ChipBytes(&H94, 2))
            ' Vref 255 lands as FF in the third byte of the word at 0x7A. The PGA and reference
            ' ticks change the other bytes from Own's 04 00 A5 1B.
            Assert.Equal(New Byte() {0, 8, &HFF, &H2B}, s.ChipBytes(&H7A, 4))
            Assert.Equal(New Byte() {0, 0, 2, &H10}, s.ChipBytes(&H7E, 4))
        End Using
    End Sub

    <Fact>
    Public Sub MinMaxSelectorsAreWrittenReadAndReset()
        Using s As New MeterSession("3E: 10 27 00 00", "4E: 20 4E 00 00", "D4: 0E 00 06 00")
            s.Form.cmd_ReadMinMaxReg.PerformClick()
            Assert.Equal(4, s.Form.cmb_MaxMin1SelectRegister.SelectedIndex)
            Assert.Equal("Irms:", s.Form.lbl_MinMax1Type.Text)
            ' The min and max registers hold 0x2710 = 10000 and 0x4E20 = 20000, which show as 10
            ' and 20 under the Irms label.
            Assert.Equal("10", s.Form.txt_Min1.Text)
            Assert.Equal("20", s.Form.txt_Max1.Text)

            s.Form.cmb_MaxMin2SelectRegister.SelectedIndex = 7
            ' Choosing entry 7 for the second selector writes 0x001A into grid row 70 at once.
            ' Only the ticked write sends it to the upper half of 0xD4.
            Assert.Equal("0x001A", s.Form.dgv_AllRegisters.Item(3, 70).Value)
            s.Form.chk_MinMax2.Checked = True
            s.Form.cmd_WriteMinMaxReg.PerformClick()
            Assert.Equal(New Byte() {&HE, 0, &H1A, 0}, s.ChipBytes(&HD4, 4))

            ' Reset asks a "Question" first. Answered OK, it zeroes both selectors on the chip and
            ' returns the first selector to entry 8 with its readings shown as "-".
            Assert.Equal({"Question"}, MeterSession.Answering(DialogResult.OK, AddressOf s.Form.cmd_ResetMinMax.PerformClick))
            Assert.Equal(New Byte() {0, 0, 0, 0}, s.ChipBytes(&HD4, 4))
            Assert.Equal(8, s.Form.cmb_MaxMin1SelectRegister.SelectedIndex)
            Assert.Equal("-", s.Form.txt_Min1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FactoryParametersAreReloadedAndReadBack()
        Using s As New MeterSession()
            ' The gain at 0x60 is written directly as 0x1234 first, so the reload that follows is
            ' seen to change it.
            Class_COM.MCP39F511_Array(&H60) = &H34
            Class_COM.MCP39F511_Array(&H61) = &H12
            Class_COM.Address = &H60
            Class_COM.WriteByte = 2
            Class_COM.Send_Cmd_WriteData_Request()
            Assert.Equal(New Byte() {&H34, &H12}, s.ChipBytes(&H60, 2))

            ' Factory reload raises a "Warnings" box and goes ahead on Yes. The chip then holds
            ' 0x8000 again, and the grid reads it back.
            Assert.Equal({"Warnings"}, MeterSession.Answering(DialogResult.Yes, AddressOf s.Form.cmd_FactoryParameters.PerformClick))
            Assert.Equal(New Byte() {0, &H80}, s.ChipBytes(&H60, 2))
            Assert.Equal("0x8000", s.Form.dgv_AllRegisters.Item(3, 24).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ThresholdWindowShowsReadsEditsAndWritesTheLimits()
        Using s As New MeterSession()
            s.Form.cmd_ReadAllRegisters.PerformClick()
            s.Form.cmd_SetEventTheshold.PerformClick()
            Dim window = EnergyMeter.My.MyProject.Forms.frm_SetThreshold
            Assert.Equal("10000", window.txt_VoltageSagLimit.Text)
            Assert.Equal("100", window.txt_OverTemperatureLimit.Text)

            window.txt_OverTemperatureLimit.Text = ""
            MeterSession.Type(window.txt_OverTemperatureLimit, "20a00" & ControlChars.Cr)
            ' However the letter is handled, the typed value is above 1023, and Enter clamps it to
            ' 1023. That is written as FF 03.
            Assert.Equal("1023", window.txt_OverTemperatureLimit.Text)
            window.txt_OverCurrentLimit.Text = "123456"
            MeterSession.LeaveBox(window.txt_OverCurrentLimit)
            window.txt_VoltageSagLimit.Text = ""
            MeterSession.Type(window.txt_VoltageSagLimit, ControlChars.Cr)
            MeterSession.LeaveBox(window.txt_VoltageSagLimit)
            ' The emptied sag box keeps its register at 0x2710 (10000) in row 45.
            Assert.Equal("0x2710", s.Form.dgv_AllRegisters.Item(3, 45).Value)
            window.chk_OverTemperatureLimit.Checked = True
            window.chk_OverCurrentLimit.Checked = True
            window.cmd_WriteEventThreshold.PerformClick()
            Assert.Equal(New Byte() {&HFF, 3}, s.ChipBytes(&HD8, 2))
            ' 123456 = 0x0001E240, written little-endian as 40 E2 01 00 at 0xA4. Only the two
            ' ticked limits are sent.
            Assert.Equal(New Byte() {&H40, &HE2, 1, 0}, s.ChipBytes(&HA4, 4))

            window.txt_OverCurrentLimit.Text = "1"
            window.cmd_ReadEventThreshold.PerformClick()
            ' Reading the thresholds back overwrites the local edit "1" with the value stored on
            ' the chip.
            Assert.Equal("123456", window.txt_OverCurrentLimit.Text)
            ' The threshold window lives on the My.Forms default instance, so it is disposed here
            ' so that the next test gets a fresh one.
            window.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub WriteAllWritesEveryTickedGroup()
        Using s As New MeterSession()
            s.Form.cmd_ReadAllRegisters.PerformClick()
            s.Form.cmd_SetEventTheshold.PerformClick()
            Dim window = EnergyMeter.My.MyProject.Forms.frm_SetThreshold
            window.txt_VoltageSagLimit.Text = "9000"
            MeterSession.LeaveBox(window.txt_VoltageSagLimit)
            window.chk_VoltageSagLimit.Checked = True
            s.Form.txt_GainCurrentRMS.Text = "30000"
            MeterSession.LeaveBox(s.Form.txt_GainCurrentRMS)
            s.Form.chk_GainCurrentRMS.Checked = True
            s.Form.txt_CalibrationVoltage.Text = "22000"
            MeterSession.LeaveBox(s.Form.txt_CalibrationVoltage)
            s.Form.chk_CalibrationVoltage.Checked = True
            s.Form.cmb_MaxMin1SelectRegister.SelectedIndex = 1
            s.Form.chk_MinMax1.Checked = True

            s.Form.cmd_WriteAll.PerformClick()
            ' Write All sends each ticked group. Current gain 30000 = 0x7530 becomes 30 75, and
            ' calibration voltage 22000 = 0x55F0 becomes F0 55.
            Assert.Equal(New Byte() {&H30, &H75}, s.ChipBytes(&H60, 2))
            Assert.Equal(New Byte() {&HF0, &H55}, s.ChipBytes(&H8A, 2))
            ' Selector entry 1 is stored as 8 in the low word at 0xD4, and the sag limit 9000 =
            ' 0x2328 goes to 0xA0.
            Assert.Equal(New Byte() {8, 0}, s.ChipBytes(&HD4, 2))
            Assert.Equal(New Byte() {&H28, &H23}, s.ChipBytes(&HA0, 2))
            window.Dispose()
        End Using
    End Sub

End Class
