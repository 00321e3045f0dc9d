Imports KeyBoardClass
Imports MCP39Fxxx_Driver

''' <summary>
''' The key filters as the forms' KeyPress handlers call them, and the driver's frame builders.
''' Touching Class_COM creates its port window, so these need a display.
''' </summary>
<Collection("Serial link")>
Public Class LibraryTests

    ''' <summary>
    ''' Digits pass Number_Only, but '/' and ':', the ASCII neighbours of '0' and '9', fail.
    ''' Backspace (8) and cancel (24) pass while DEL (127) fails, and CR, Esc and Tab pass while LF
    ''' (10) fails.
    ''' </summary>
    <Fact>
    Public Sub KeyFiltersAcceptWhatTheCalibrationBoxesAllow()
        Dim k As New Key
        Assert.True(k.Number_Only(AscW("0"c)) And k.Number_Only(AscW("9"c)))
        Assert.False(k.Number_Only(AscW("a"c)) Or k.Number_Only(AscW("/"c)) Or k.Number_Only(AscW(":"c)))
        Assert.True(k.Minus_Only(AscW("-"c)))
        Assert.False(k.Minus_Only(AscW("+"c)))
        Assert.True(k.CancBackSpace_Only(8) And k.CancBackSpace_Only(24))
        Assert.False(k.CancBackSpace_Only(127))
        Assert.True(k.EnterEscTab_Only(13) And k.EnterEscTab_Only(27) And k.EnterEscTab_Only(9))
        Assert.False(k.EnterEscTab_Only(10))
        Assert.True(k.Hex_Number_Only(AscW("f"c)) And k.Hex_Number_Only(AscW("F"c)))
        Assert.False(k.Hex_Number_Only(AscW("G"c)))
        Assert.False(k.Allowed_Chars(32))
    End Sub

    <Fact>
    Public Sub ReadFrameCarriesAddressCountAndChecksum()
        ' Class_COM keeps Address, the counts and the outgoing frame in shared state, so each
        ' builder reads fields set just before it.
        Class_COM.Address = &H102
        Class_COM.ReadByte = 4
        Class_COM.Set_Cmd_ReadData_Request()
        ' The 16-bit address goes high byte first, 0x0102 as 1 then 2. The last byte is the sum of
        ' the others modulo 256: A5+08+41+01+02+4E+04 = 323, and 323 − 256 = 67 = 0x43.
        Assert.Equal(New Byte() {&HA5, 8, &H41, 1, 2, &H4E, 4, &H43}, Class_COM.Protocol_DataOut)
    End Sub

    <Fact>
    Public Sub WriteFrameCopiesTheRegisterImageAtItsAddress()
        ' The write frame copies WriteByte bytes of MCP39F511_Array from Address, here 1 and 0
        ' from 0xDC. Byte 1 holds the frame's length of 10.
        Class_COM.MCP39F511_Array(&HDC) = 1
        Class_COM.MCP39F511_Array(&HDD) = 0
        Class_COM.Address = &HDC
        Class_COM.WriteByte = 2
        Class_COM.Set_Cmd_WriteData_Request()
        Dim f = Class_COM.Protocol_DataOut
        Assert.Equal(New Byte() {&HA5, 10, &H41, 0, &HDC, &H4D, 2, 1, 0}, f.Take(9).ToArray())
        ' The final byte is the checksum of the nine before it, modulo 256.
        Assert.Equal(CByte(f.Take(9).Sum(Function(b) CInt(b)) Mod 256), f(9))
    End Sub

    <Fact>
    Public Sub FixedFramesAndChecksums()
        Class_COM.Set_Cmd_SaveToFlash_Request()
        ' The checksum again sums the earlier bytes: A5+04+53 = 252 = 0xFC.
        Assert.Equal(New Byte() {&HA5, 4, &H53, &HFC}, Class_COM.Protocol_DataOut)
        Class_COM.Set_Cmd_FwRev_Request()
        Assert.Equal(CByte(&H42), Class_COM.Protocol_DataOut(7))
        Class_COM.Set_Cmd_Read_EEprom()
        ' As in the other frames, byte 1 gives the frame's own length.
        Assert.Equal(Class_COM.Protocol_DataOut.Length, CInt(Class_COM.Protocol_DataOut(1)))
        Class_COM.Protocol_DataIn = New Byte() {6, 5, &H14, &HFA, 0}
        ' Calc_Chk_In(4) sums only the first four received bytes, not the fifth: 6+5+20+250 = 281,
        ' and 281 mod 256 = 25.
        Assert.Equal(CByte((6 + 5 + &H14 + &HFA) Mod 256), Class_COM.Calc_Chk_In(4))
    End Sub

    <Fact>
    Public Sub HexStringHasFourUpperCaseDigits()
        ' The output is always four upper-case hex digits with leading zeros, so 0xA3F gives
        ' "0A3F" and 0 gives "0000".
        Assert.Equal("FA14", mod_Function.Convert_HexToString(&HFA14))
        Assert.Equal("0A3F", mod_Function.Convert_HexToString(&HA3F))
        Assert.Equal("0000", mod_Function.Convert_HexToString(0))
    End Sub

End Class
