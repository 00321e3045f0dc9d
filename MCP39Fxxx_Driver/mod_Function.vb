''' <summary>
''' Runs checked request/response exchanges with the metering device over the serial port, and also
''' provides a digit-only key filter and a 16-bit hex formatter. Each request function first calls
''' its Set_Cmd_ routine to build the outgoing frame in Protocol_DataOut. It then sends that frame,
''' logs it, waits for a set number of reply bytes, logs the reply and checks it through
''' Counter_DataIn and Protocol_DataIn. Failed attempts are retried silently, and only the third
''' failure is reported and returns False. If IsOpen_COM is false, nothing is sent and True is
''' returned.
''' </summary>
Public Module mod_Function
    Dim frmCOM As New frm_COM()

    '-------------------------------------------------------------------------------------------------------------'
    '------------------------------------------- Application Function Part -------------------------------------'
    '-------------------------------------------------------------------------------------------------------------'
    Public Function Request_SaveToFlash() As Boolean
        Dim loopCounter As Integer

        If (IsOpen_COM()) Then
            Set_Cmd_SaveToFlash_Request()

            ' Attempts 0 and 1 fall through to the next attempt with no message; on attempt 2
            ' every failing branch returns, so the loop never finishes normally.
            For loopCounter = 0 To 2 Step 1
                Update_txt_CMD_Type("Send command: REQUEST SAVE TO FLASH" & vbCrLf)
                ' A single reply byte is expected, and only its acknowledge value is examined; no
                ' checksum is checked.
                Send_Data_COM(1, 0, Protocol_DataOut.Length, ProtocolTimeOut)
                Update_Logger_Output()

                Wait_Answer(1)
                Update_Logger_Input()

                If (Counter_DataIn >= 1) Then

                    If (Protocol_DataIn(0) = RX_ACK) Then
                        Return True
                    ElseIf (loopCounter = 2) Then
                        Update_txt_CMD_Type("Protocol Command Error" & vbCrLf)
                        ' Failures in save-to-flash and firmware-revision requests also close the
                        ' port and re-enable port selection; the read, write and EEPROM requests
                        ' leave the port open.
                        Enable_Select_COM()
                        Close_COM()
                        Return False
                    End If

                Else
                    If (loopCounter = 2) Then
                        Update_txt_CMD_Type("Device not found" & vbCrLf)
                        Enable_Select_COM()
                        Close_COM()
                        Return False
                    End If
                End If

            Next
        End If
        ' Reached only when the port was not open, so True here does not mean the device confirmed
        ' the save.
        Return True
    End Function

    Public Function Request_FwRev() As Boolean
        Dim loopCounter As Integer
        Dim ch_Temp As UInt16

        If (IsOpen_COM()) Then
            Set_Cmd_FwRev_Request()

            For loopCounter = 0 To 2 Step 1
                Update_txt_CMD_Type("Send command: REQUEST FW REV" & vbCrLf)
                ' A 5-byte reply is expected: byte 0 is the acknowledge, bytes 2 and 3 carry the
                ' version and the last byte is the checksum.
                Send_Data_COM(5, 0, Protocol_DataOut.Length, ProtocolTimeOut)
                Update_Logger_Output()

                Wait_Answer(5)
                Update_Logger_Input()
                If (Counter_DataIn >= 5) Then

                    ' Calc_Chk_In is given the index of the last received byte, and its result
                    ' must equal that byte before the reply is trusted.
                    ch_Temp = Calc_Chk_In(Counter_DataIn - 1)
                    If (ch_Temp = Protocol_DataIn(Counter_DataIn - 1)) Then

                        If (Protocol_DataIn(0) = RX_ACK) Then
                            ' The version is assembled little-endian, for example byte 2 = &H34
                            ' and byte 3 = &H12 give &H1234; the mask with 255 leaves a byte
                            ' unchanged.
                            ch_Temp = ((Protocol_DataIn(3) And 255) << 8) + Protocol_DataIn(2)

                            ' Any version other than MCP39F511_SystemVersion is treated as a wrong
                            ' device, so the port is closed and DeviceFounded is cleared.
                            If (ch_Temp <> MCP39F511_SystemVersion) Then
                                Update_txt_CMD_Type("Incompatible device found" & vbCrLf)
                                Enable_Select_COM()
                                Close_COM()
                                DeviceFounded = False
                                Return False
                            End If

                            ' The ID is shown as four uppercase hex digits with leading zeros
                            ' kept.
                            Class_COM.frmCOM.txt_Device_ID.Text = Convert_HexToString(ch_Temp)
                            Class_COM.frmCOM.txt_DeviceFW.Text = "###"
                            DeviceFounded = True
                            Return True
                        ElseIf (loopCounter = 2) Then
                            Update_txt_CMD_Type("Protocol Command Error" & vbCrLf)
                            Enable_Select_COM()
                            Close_COM()
                            Return False
                        End If
                    ElseIf (loopCounter = 2) Then
                        Update_txt_CMD_Type("Device Error -> checksum error" & vbCrLf)
                        Enable_Select_COM()
                        Close_COM()
                        Return False
                    End If
                ElseIf (loopCounter = 2) Then
                    Update_txt_CMD_Type("Device not found" & vbCrLf)
                    Enable_Select_COM()
                    Close_COM()
                    Return False
                End If

            Next
        End If
        Return True
    End Function

    Public Function Request_ReadData() As Boolean
        Dim loopCounter As Integer
        Dim loopCounter1 As Integer
        Dim ch_Temp As UInt16 = 0

        If (IsOpen_COM()) Then
            Set_Cmd_ReadData_Request()

            For loopCounter = 0 To 2 Step 1
                Update_txt_CMD_Type("Send command: READ DATA MCP39F511" & vbCrLf)
                ' The reply length is ReadByte data bytes plus three framing bytes: two before the
                ' data (byte 0 is the acknowledge) and the checksum after it.
                Send_Data_COM(ReadByte + 3, 0, Protocol_DataOut.Length, ProtocolTimeOut)
                Update_Logger_Output()

                Wait_Answer(ReadByte + 3)
                Update_Logger_Input()
                If (Counter_DataIn >= ReadByte + 3) Then

                    ch_Temp = Calc_Chk_In(Counter_DataIn - 1)
                    If (ch_Temp = Protocol_DataIn(Counter_DataIn - 1)) Then

                        If (Protocol_DataIn(0) = RX_ACK) Then

                            ' Data starts at reply index 2 and lands at offset Address in
                            ' MCP39F511_Array, for example Address = 6 and ReadByte = 4 copy reply
                            ' bytes 2 to 5 into elements 6 to 9. Address plus ReadByte must stay
                            ' within the array.
                            For loopCounter1 = 0 To ReadByte - 1 Step 1
                                MCP39F511_Array(loopCounter1 + Address) = Protocol_DataIn(loopCounter1 + 2)
                            Next
                            Return True

                        ElseIf (loopCounter = 2) Then
                            Update_txt_CMD_Type("Protocol Command Error" & vbCrLf)
                            Return False
                        End If
                    ElseIf (loopCounter = 2) Then
                        Update_txt_CMD_Type("Device Error -> checksum error" & vbCrLf)
                        Return False
                    End If
                ElseIf (loopCounter = 2) Then
                    Update_txt_CMD_Type("READ DATA command failure" & vbCrLf)
                    Return False
                End If

            Next
        End If
        Return True
    End Function

    Public Function Request_WriteData() As Boolean
        Dim loopCounter As Integer

        If (IsOpen_COM()) Then
            Set_Cmd_WriteData_Request()

            For loopCounter = 0 To 2 Step 1
                Update_txt_CMD_Type("Send command: WRITE DATA MCP39F511" & vbCrLf)
                ' A write is confirmed only by a single acknowledge byte, with no checksum.
                Send_Data_COM(1, 0, Protocol_DataOut.Length, ProtocolTimeOut)
                Update_Logger_Output()

                Wait_Answer(1)
                Update_Logger_Input()
                If (Counter_DataIn >= 1) Then

                    If (Protocol_DataIn(0) = RX_ACK) Then
                        Return True
                    ElseIf (loopCounter = 2) Then
                        Update_txt_CMD_Type("Protocol Command Error" & vbCrLf)
                        Return False
                    End If

                ElseIf (loopCounter = 2) Then
                    Update_txt_CMD_Type("WRITE DATA command failure" & vbCrLf)
                    Return False
                End If

            Next
        End If
        Return True
    End Function

    Public Function Write_EEprom() As Boolean
        Dim ch_Temp As UInt16 = 0
        Dim loopCounter As Integer

        If (IsOpen_COM()) Then
            Set_Cmd_Write_EEprom()

            For loopCounter = 0 To 2 Step 1
                Update_txt_CMD_Type("Send command: WRITE_EEPROM_PIC" & vbCrLf)
                ' Both length and checksum position here depend on DataIn_Lenght and the frame
                ' built by Set_Cmd_Write_EEprom, so these must agree.
                Send_Data_COM(DataIn_Lenght, 0, Protocol_DataOut.Length, ProtocolTimeOut)
                Update_Logger_Output()

                Wait_Answer(DataIn_Lenght)
                Update_Logger_Input()

                If (Counter_DataIn >= DataIn_Lenght) Then
                    ' Here the checksum is computed with Counter_DataIn itself and compared with
                    ' the byte at index 2, not with the last received byte.
                    ch_Temp = Calc_Chk_In(Counter_DataIn)

                    If (ch_Temp = Protocol_DataIn(2)) Then

                        If (Protocol_DataIn(0) = RX_ACK) Then
                            Return True

                        ElseIf (loopCounter = 2) Then
                            Update_txt_CMD_Type("Protocol Command Error" & vbCrLf)
                            Return False
                        End If

                    ElseIf (loopCounter = 2) Then
                        Update_txt_CMD_Type("Device Error -> checksum error" & vbCrLf)
                        Return False
                    End If

                ElseIf (loopCounter = 2) Then
                    Update_txt_CMD_Type("Write PIC EEprom command failure" & vbCrLf)
                    Return False
                End If

            Next
        End If
        Return True
    End Function

    Public Function Read_EEprom() As Boolean
        Dim ch_Temp As UInt16
        Dim loopOut_Counter As Integer
        Dim loopIn_Counter As Integer

        If (IsOpen_COM()) Then
            Set_Cmd_Read_EEprom()

            For loopOut_Counter = 0 To 2 Step 1
                Update_txt_CMD_Type("Send command: READ_EEPROM_PIC" & vbCrLf)
                Send_Data_COM(DataIn_Lenght, 0, Protocol_DataOut.Length, ProtocolTimeOut)
                Update_Logger_Output()

                Wait_Answer(DataIn_Lenght)
                Update_Logger_Input()

                If (Counter_DataIn >= DataIn_Lenght) Then
                    ch_Temp = Calc_Chk_In(Counter_DataIn)

                    ' The checksum is expected directly after the ReadByte data bytes, for example
                    ' ReadByte = 4 puts it at index 6.
                    If (ch_Temp = Protocol_DataIn((ReadByte + 2))) Then

                        If (Protocol_DataIn(0) = RX_ACK) Then

                            ' EEPROM data is copied to MCP39F511_EEPROM_Array starting at element
                            ' 0, not at Address.
                            For loopIn_Counter = 0 To ReadByte - 1 Step 1
                                MCP39F511_EEPROM_Array(loopIn_Counter) = Protocol_DataIn(loopIn_Counter + 2)
                            Next
                            Return True

                        ElseIf (loopOut_Counter = 2) Then
                            Update_txt_CMD_Type("Protocol Command Error" & vbCrLf)
                            Return False
                        End If

                    ElseIf (loopOut_Counter = 2) Then
                        Update_txt_CMD_Type("Device Error -> checksum error" & vbCrLf)
                        Return False
                    End If

                ElseIf (loopOut_Counter = 2) Then
                    Update_txt_CMD_Type("Read PIC EEprom command failure" & vbCrLf)
                    Return False
                End If

            Next
        End If
        Return True
    End Function

    Public Function RS232_Process_Number_Only(ByVal Key As System.Windows.Forms.KeyEventArgs) As Boolean
        Dim RS232_Process_Number_Only_OUT As Boolean
        Dim Key_Val As Integer

        RS232_Process_Number_Only_OUT = True
        Key_Val = Key.KeyValue
        ' Empty cases accept the key: top-row digits (48 to 57), numpad digits (96 to 105), Back,
        ' Delete, Home, End, Tab and Enter. Any other key returns False.
        Select Case Key_Val
            Case 48 To 57

            Case 96 To 105 ' Numpad Keys

            Case Keys.Back, Keys.Delete, Keys.Home, Keys.End

            Case Keys.Tab, Keys.Enter
            Case Else
                RS232_Process_Number_Only_OUT = False
        End Select

        Return (RS232_Process_Number_Only_OUT)
    End Function

    Public Function Convert_HexToString(ByVal Data As UInt16) As String
        Dim Ch As UInt16 = &HF000
        Dim loop_Counter As Integer
        Dim Bin As Byte = &H0
        Dim StrOut As String = ""

        ' The mask Ch starts on the top nibble and moves right four bits each pass, while the
        ' shift by 4 * loop_Counter brings that nibble down to 0 to 15. For example &H1A3F gives
        ' 1, A, 3, F and so returns "1A3F", and &H00A5 returns "00A5". The result always has four
        ' characters.
        For loop_Counter = 3 To 0 Step -1
            ' The And &HF keeps the shift count in range; for the counts used here (12, 8, 4 and
            ' 0) it changes nothing.
            Bin = CByte((Data And Ch) >> ((4 * loop_Counter) And &HF))
            Ch = Ch >> 4

            Select Case Bin
                Case 0 To 9
                    StrOut = StrOut & CStr(Bin)
                Case 10
                    StrOut = StrOut & "A"
                Case 11
                    StrOut = StrOut & "B"
                Case 12
                    StrOut = StrOut & "C"
                Case 13
                    StrOut = StrOut & "D"
                Case 14
                    StrOut = StrOut & "E"
                Case 15
                    StrOut = StrOut & "F"
            End Select


        Next
        Return StrOut
    End Function

End Module
