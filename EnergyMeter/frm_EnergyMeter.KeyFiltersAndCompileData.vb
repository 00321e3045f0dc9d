' Filters keystrokes for the form's input fields and packs the edited register values into a byte
' buffer. The four Process_ functions each build a KeyBoardClass.Key and pass it the UTF-16 code
' of the pressed character, returning that check's verdict so a KeyPress handler can decide
' whether to accept the key. CompileData reads the text value of each register entry in
' MCP39F511_Array, parses it and writes it little-endian into Class_COM.MCP39F511_Array at fixed
' offsets, so the register entries must hold their values before it is called.
Imports MCP39Fxxx_Driver
Imports KeyBoardClass
Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when Number_Only accepts the character code. A fresh Key object is created
    ''' on each call, so no state carries over between keystrokes.
    ''' </summary>
    Function Process_Number_Only(Key As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim CheckKey As New KeyBoardClass.Key

        ' AscW yields the UTF-16 code unit, so for example '5' arrives as 53 whatever the system
        ' code page is.
        If CheckKey.Number_Only(AscW(Key.KeyChar)) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern as Process_Number_Only but delegates to Minus_Only, so the result
    ''' is exactly that method's verdict for the key.
    ''' </summary>
    Function Process_Minus_Only(Key As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim CheckKey As New KeyBoardClass.Key

        If CheckKey.Minus_Only(AscW(Key.KeyChar)) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern but delegates to CancBackSpace_Only, passing the UTF-16 code of the
    ''' pressed character.
    ''' </summary>
    Function Process_CancBackSpace_Only(Key As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim CheckKey As New KeyBoardClass.Key

        If CheckKey.CancBackSpace_Only(AscW(Key.KeyChar)) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern but delegates to EnterEscTab_Only, passing the UTF-16 code of the
    ''' pressed character.
    ''' </summary>
    Function Process_EnterEscTab_Only(Key As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim CheckKey As New KeyBoardClass.Key

        If CheckKey.EnterEscTab_Only(AscW(Key.KeyChar)) = True Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Every block below uses one recipe: take RegValue, drop its first two characters, parse the
    ''' rest, then store the lowest byte at the lower buffer index. A null, too-short or unparsable
    ''' value throws out of the method. Earlier blocks have already stored their bytes by then, so
    ''' the buffer is left partly updated.
    ''' </summary>
    Function CompileData() As Boolean
        Dim tempData As String
        tempData = MCP39F511_Array(24).RegValue   '---> RMS-Voltage Gain
        ' Remove(0, 2) throws ArgumentOutOfRangeException when the string has fewer than two
        ' characters, so each RegValue must carry two leading characters ahead of its digits.
        tempData = tempData.Remove(0, 2)
        ' For example, the digits "1234" parse to 4660. And 255 keeps 0x34 (52) for index 96, and
        ' (4660 And 65280) >> 8 gives 0x12 (18) for index 97. A value above FFFF makes ToUInt16
        ' throw OverflowException.
        Class_COM.MCP39F511_Array(96) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(97) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(25).RegValue   '---> RMS-Current Gain
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(98) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(99) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(26).RegValue   '---> Active Power Gain
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(100) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(101) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(27).RegValue   '---> Reactive Power Gain
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(102) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(103) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(28).RegValue   '---> Voltage Sag Threshold
        tempData = tempData.Remove(0, 2)
        ' Each 32-bit register takes four bytes. The masks 255, 65280, 16711680 and 4278190080
        ' select bytes 0 to 3, and each shift moves the selected byte down into 0 to 255 before
        ' the Byte conversion. The string is parsed again for every byte, with the same result
        ' each time.
        Class_COM.MCP39F511_Array(104) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(105) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(106) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(107) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(29).RegValue   '---> Voltage Swell Threshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(108) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(109) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(110) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(111) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(30).RegValue   '---> Current Sag Threshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(112) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(113) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(114) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(115) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(31).RegValue   '---> Current Swell Threshold
        tempData = tempData.Remove(0, 2)
        ' Unlike the three thresholds before it, this one is parsed as 16-bit and fills only
        ' indices 116 and 117, so the next register starts at 118.
        Class_COM.MCP39F511_Array(116) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(117) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(32).RegValue   '---> Start-Up Threshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(118) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(119) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(33).RegValue   '---> No-Load Threshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(120) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(121) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(34).RegValue   '---> AlertsEn
        tempData = tempData.Remove(0, 2)
        ' AlertsEn and Alerts are parsed in base 2, so the remaining text must be binary digits,
        ' at most 32 of them. For example, "100000001" is 257, which gives bytes 1, 1, 0, 0 at
        ' indices 122 to 125.
        Class_COM.MCP39F511_Array(122) = CType(Convert.ToUInt32(tempData, 2) And 255, Byte)
        Class_COM.MCP39F511_Array(123) = CType((Convert.ToUInt32(tempData, 2) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(124) = CType((Convert.ToUInt32(tempData, 2) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(125) = CType((Convert.ToUInt32(tempData, 2) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(35).RegValue   '---> Alerts
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(126) = CType(Convert.ToUInt32(tempData, 2) And 255, Byte)
        Class_COM.MCP39F511_Array(127) = CType((Convert.ToUInt32(tempData, 2) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(128) = CType((Convert.ToUInt32(tempData, 2) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(129) = CType((Convert.ToUInt32(tempData, 2) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(36).RegValue   '---> EventStatus-flags
        tempData = tempData.Remove(0, 2)
        ' Only the three low bytes of the parsed value are copied into indices 130 to 132.
        Class_COM.MCP39F511_Array(130) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(131) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(132) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        ' The top byte is written as 0 whatever the parsed value holds, so bits 24 to 31 of
        ' EventStatus never reach the buffer.
        Class_COM.MCP39F511_Array(133) = 0

        tempData = MCP39F511_Array(37).RegValue   '---> ECCFlags
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(134) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(135) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(136) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(137) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(38).RegValue   '---> ECCBandwidth
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(138) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(139) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)


        tempData = MCP39F511_Array(39).RegValue   '---> CFCntFEThreshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(140) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(141) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(142) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(143) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(40).RegValue   '---> CFCntRmsThreshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(144) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(145) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(146) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(147) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(41).RegValue   '---> SigDiscardThreshold
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(148) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(149) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        ' The source index jumps from 41 to 44 and the buffer offset from 149 to 158, so indices
        ' 150 to 157 keep whatever they held before this call.
        tempData = MCP39F511_Array(44).RegValue   '---> TmpCoefficients
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(158) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(159) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)


        tempData = MCP39F511_Array(45).RegValue   '---> I2CSlaveAddress
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(160) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(161) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)


        tempData = MCP39F511_Array(46).RegValue   '---> NVMControlLck
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(162) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(163) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)


        tempData = MCP39F511_Array(47).RegValue   '---> NVMStatus
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(164) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(165) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(166) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(167) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        tempData = MCP39F511_Array(48).RegValue   '---> NVMWriteBuf
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(168) = CType(Convert.ToUInt32(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(169) = CType((Convert.ToUInt32(tempData, 16) And 65280) >> 8, Byte)
        Class_COM.MCP39F511_Array(170) = CType((Convert.ToUInt32(tempData, 16) And 16711680) >> 16, Byte)
        Class_COM.MCP39F511_Array(171) = CType((Convert.ToUInt32(tempData, 16) And 4278190080) >> 24, Byte)

        ' The source jumps to entry 69 and the buffer offset to 212, so offsets 172 to 211 are
        ' left untouched by this method.
        tempData = MCP39F511_Array(69).RegValue   '---> GainCtrlCoeff
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(212) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(213) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(70).RegValue   '---> HarmonicsGain
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(214) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(215) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        tempData = MCP39F511_Array(71).RegValue   '---> HarmonicsGainShift
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(216) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(217) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        ' CFGcommands, at entry 75, lands at offsets 224 and 225. Entries 72 to 74 and offsets 218
        ' to 223 are not written here.
        tempData = MCP39F511_Array(75).RegValue   '---> CFGcommands
        tempData = tempData.Remove(0, 2)
        Class_COM.MCP39F511_Array(224) = CType(Convert.ToUInt16(tempData, 16) And 255, Byte)
        Class_COM.MCP39F511_Array(225) = CType((Convert.ToUInt16(tempData, 16) And 65280) >> 8, Byte)

        ' The method returns True whenever it reaches this line. Failure is reported only through
        ' exceptions, never by returning False.
        Return True
    End Function

End Class
