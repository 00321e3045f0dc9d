Imports MCP39Fxxx_Driver

''' <summary>
''' The port window as the program opens it (Communication > Open communication) against the chip
''' stand-in.
''' </summary>
<Collection("Serial link")>
Public Class SerialLinkTests

    Private Shared Function OpenPortWindow() As frm_COM
        Assert.True(Class_COM.PC_Search_Com())
        Class_COM.ProtocolTimeOut = 500
        Class_COM.Open_FrmRS232()
        Dim window = Class_COM.frmCOM
        window.txt_CMD_Type.Text = ""
        window.rch_Logger.Text = ""
        Return window
    End Function

    <Fact>
    Public Sub OpenFindsTheChipShowsItsIdAndReadsRegisters()
        Using New ChipStandIn()
            Dim window = OpenPortWindow()
            Assert.Equal(ChipStandIn.Device, window.cmb_SelectCom.Text)
            Assert.Equal("115200", window.txt_BaudRate.Text)
            window.cmd_StartLogger.PerformClick()
            window.cmd_OpenCOM.PerformClick()
            Assert.True(Class_COM.DeviceFounded)
            Assert.True(Class_COM.IsOpen_COM())
            ' The firmware answer carries the ID bytes 14 FA low byte first, and the box shows
            ' them as FA14.
            Assert.Equal("FA14", window.txt_Device_ID.Text)
            Assert.Contains("Port " & ChipStandIn.Device & " Opened", window.txt_CMD_Type.Text)
            Assert.Contains("TX Data - 0xA5 0x08 0x41 0x00 0x04 0x4E 0x02 0x42", window.rch_Logger.Text)
            Assert.Contains("RX Data - 0x06 0x05 0x14 0xFA 0x19", window.rch_Logger.Text)

            Class_COM.Address = &H6
            Class_COM.ReadByte = 2
            ' 0x77 is placed just past the two-byte block as a sentinel. If it were overwritten,
            ' the read would have spilled beyond the requested bytes.
            Class_COM.MCP39F511_Array(8) = &H77
            Assert.True(Class_COM.Send_Cmd_ReadData_Request())
            ' The two bytes read from 0x06 are put together low byte first: D8 + (59 << 8) =
            ' 0x59D8.
            Assert.Equal(&H59D8, Class_COM.MCP39F511_Array(6) + (CInt(Class_COM.MCP39F511_Array(7)) << 8))
            ' The checksum after the block does not land in the next register.
            Assert.Equal(CByte(&H77), Class_COM.MCP39F511_Array(8))

            window.cmd_CloseCOM.PerformClick()
            Assert.False(Class_COM.IsOpen_COM())
            Assert.True(window.cmd_OpenCOM.Enabled)
            ' After closing, the automatic search finds the chip again on the same line.
            window.cmd_AutoCOM.PerformClick()
            Assert.True(Class_COM.DeviceFounded)
            window.cmd_StopLogger.PerformClick()
            window.cmd_CloseCOM.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub AnotherVersionIsRefusedAndThePortClosed()
        Using New ChipStandIn({"04: 01 00"})
            Dim window = OpenPortWindow()
            window.cmd_OpenCOM.PerformClick()
            Assert.Contains("Incompatible device found", window.txt_CMD_Type.Text)
            Assert.False(Class_COM.DeviceFounded)
            Assert.False(Class_COM.IsOpen_COM())
            Assert.True(window.cmd_OpenCOM.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NoAnswerAfterThreeTriesIsDeviceNotFound()
        Dim window As frm_COM
        Using New ChipStandIn(silent:=True)
            window = OpenPortWindow()
            window.cmd_OpenCOM.PerformClick()
            ' Every retry logs "REQUEST FW REV", and a silent chip gets exactly three before
            ' "Device not found".
            Assert.Equal(3, CountOf(window.txt_CMD_Type.Text, "REQUEST FW REV"))
            Assert.Contains("Device not found", window.txt_CMD_Type.Text)
            Assert.False(Class_COM.DeviceFounded)
            Assert.False(Class_COM.IsOpen_COM())
        End Using
        ' With the line gone the listed port fails to open: no device either.
        Assert.Equal({"COM Error"}, MeterSession.Answering(DialogResult.OK, AddressOf window.cmd_OpenCOM.PerformClick))
        ' The second attempt fails to open the port and shows a "COM Error" box, and the device
        ' stays not found.
        Assert.False(Class_COM.DeviceFounded)
    End Sub

    <Fact>
    Public Sub TimeOutBoxStaysWithinItsLimits()
        Dim window = Class_COM.frmCOM
        ' The box's change handler clamps 20000 to 10000, and text that is not a number falls back
        ' to 500.
        window.txt_TimeOut.Text = "20000"
        Assert.Equal(10000, Class_COM.ProtocolTimeOut)
        window.txt_TimeOut.Text = "abc"
        Assert.Equal("500", window.txt_TimeOut.Text)
        ' The key filter turns away letters and accepts keypad digits.
        Assert.False(mod_Function.RS232_Process_Number_Only(New KeyEventArgs(Keys.A)))
        Assert.True(mod_Function.RS232_Process_Number_Only(New KeyEventArgs(Keys.NumPad7)))
    End Sub

    Private Shared Function CountOf(text As String, part As String) As Integer
        ' Each occurrence removed shortens the text by part.Length, so for "ab ab" and "ab" the
        ' result is (5 − 1) \ 2 = 2. The part must not be empty.
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

End Class
