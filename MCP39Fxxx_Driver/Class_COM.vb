''' <summary>
''' Drives a request/response serial link to a device through one shared form instance that owns the
''' SerialPort and all the display controls. PC_Search_Com fills the port list and loads default
''' settings, and Open_COM and Close_COM open and close the chosen port. Each Set_Cmd_* method
''' rebuilds Protocol_DataOut as a framed request ending in a sum-mod-256 checksum; Send_Data_COM or
''' Write_COM then transmits it, and Wait_Answer polls Counter_DataIn until enough bytes arrive or
''' Protocol_TimeOut milliseconds pass. The request fields (Address, ReadByte, WriteByte,
''' EepromPageNumber) and the data arrays are shared statics, so they must be set before the
''' matching Set_Cmd_* call. The logger methods dump the TX and RX buffers in hex.
''' </summary>
Public Class Class_COM

#Region " PRIVATE DECLARATION: COM "

    ''' <summary>
    ''' The single form instance through which every method here reaches the serial port, the port
    ''' list and the log boxes. Because it is Shared, all callers see the same port state and the
    ''' same text controls.
    ''' </summary>
    Public Shared WithEvents frmCOM As New frm_COM

#End Region

#Region " PROPERTIES FUNCTION: COM "

    Private Shared Selected_COM As String
    Private Shared Selected_BaudRate_COM As UInt32
    ''' <summary>
    ''' Set to 8 by PC_Search_Com and shown in txt_DataLength. The SerialPort itself gets its data
    ''' bits directly in that method.
    ''' </summary>
    Private Shared Selected_DataLenght_COM As Byte  ' Select the suitable value for used controller: 7,5,4...
    Private Shared Selected_ParityBit_COM As Byte  ' 0 -> No parity, 1 -> Even, 2 -> Odd, 3 -> Mark, 4 -> Space
    Private Shared Selected_StopBit_COM As Byte ' 0 -> One Stop Bit, 1-> One and Half Bit, 2 -> 2 Bit
    Private Shared Enable_Logger As Boolean

    Public ReadOnly Property COM() As String
        Get
            COM = Selected_COM
        End Get
    End Property

    Public Shared ReadOnly Property BaudRate_COM() As UInt32
        Get
            BaudRate_COM = Selected_BaudRate_COM
        End Get
    End Property

    Public Shared ReadOnly Property DataLenght_COM() As Byte
        Get
            DataLenght_COM = Selected_DataLenght_COM
        End Get
    End Property

    Public Shared ReadOnly Property ParityBit_COM() As Byte
        Get
            ParityBit_COM = Selected_ParityBit_COM
        End Get
    End Property

    Public Shared ReadOnly Property StopBit_COM() As Byte
        Get
            StopBit_COM = Selected_StopBit_COM
        End Get
    End Property

    Public Shared Property EnableLogger() As Boolean
        Get
            EnableLogger = Enable_Logger
        End Get
        Set(ByVal Value As Boolean)
            Enable_Logger = Value
        End Set
    End Property

    ''' <summary>
    ''' Reset to False by PC_Search_Com; otherwise it changes only through DeviceFounded.
    ''' </summary>
    Private Shared Protocol_Device_Founded As Boolean
    Private Shared SystemVersion_MCP39F511 As UInt16
    Private Shared Protocol_Device_ID As String
    Private Shared Protocol_Device_Name As String
    Private Shared Protocol_Device_FW As String
    Private Shared Protocol_Cmd_Code As Byte
    Private Shared Protocol_DataOut_Lenght As Byte
    Private Shared Protocol_DataIn_Lenght As Byte
    Private Shared Protocol_EepromPageNumber As Byte
    Private Shared Protocol_Address As UInt16
    Private Shared Protocol_Byte_To_Read As Byte
    Private Shared Protocol_Byte_To_Write As Byte
    Private Shared Protocol_Threshold As Byte
    ''' <summary>
    ''' Milliseconds that Wait_Answer adds to the current time to form its deadline. It is not given
    ''' a value in this class, so it must be set through ProtocolTimeOut before waiting.
    ''' </summary>
    Private Shared Protocol_TimeOut As Integer
    ''' <summary>
    ''' Outgoing frame. Every Set_Cmd_* method replaces it with a new array sized exactly to its
    ''' frame, and Write_COM sends a slice of it.
    ''' </summary>
    Public Shared Protocol_DataOut As Byte()
    ''' <summary>
    ''' Receive buffer. Each Set_Cmd_* method reallocates it with 129 elements (indices 0 to 128).
    ''' Update_Logger_Input prints only its first Counter_DataIn bytes.
    ''' </summary>
    Public Shared Protocol_DataIn As Byte()
    Public Shared Counter_DataOut As UInt16
    ''' <summary>
    ''' Reset to zero by Write_COM and by every Set_Cmd_* method. Wait_Answer stops once it reaches
    ''' the expected length.
    ''' </summary>
    Public Shared Counter_DataIn As UInt16
    Public Shared Update_CMD_Type_Log As Boolean
    ''' <summary>
    ''' 257 elements (indices 0 to 256), indexed by register address. Set_Cmd_WriteData_Request
    ''' copies WriteByte entries starting at Address, so Address + WriteByte - 1 must not exceed
    ''' 256.
    ''' </summary>
    Public Shared MCP39F511_Array(256) As Byte
    ''' <summary>
    ''' 513 elements, but Set_Cmd_Write_EEprom copies only indices 0 to 15, whatever the page number
    ''' is.
    ''' </summary>
    Public Shared MCP39F511_EEPROM_Array(512) As Byte

    Public Shared Property DeviceFounded() As Boolean
        Get
            DeviceFounded = Protocol_Device_Founded
        End Get
        Set(ByVal Value As Boolean)
            Protocol_Device_Founded = Value
        End Set
    End Property

    Public Shared Property ProtocolTimeOut() As Integer
        Get
            ProtocolTimeOut = Protocol_TimeOut
        End Get
        Set(ByVal Value As Integer)
            Protocol_TimeOut = Value
        End Set
    End Property

    Public Shared Property DeviceID() As String
        Get
            DeviceID = Protocol_Device_ID
        End Get
        Set(ByVal Value As String)
            Protocol_Device_ID = Value
        End Set
    End Property

    Public Shared Property MCP39F511_SystemVersion() As UInt16
        Get
            MCP39F511_SystemVersion = SystemVersion_MCP39F511
        End Get
        Set(ByVal Value As UInt16)
            SystemVersion_MCP39F511 = Value
        End Set
    End Property

    Public Shared Property DeviceName() As String
        Get
            DeviceName = Protocol_Device_Name
        End Get
        Set(ByVal Value As String)
            Protocol_Device_Name = Value
        End Set
    End Property

    Public Shared Property DeviceFW() As String
        Get
            DeviceFW = Protocol_Device_FW
        End Get
        Set(ByVal Value As String)
            Protocol_Device_FW = Value
        End Set
    End Property

    Public Shared Property CmdCode() As Byte
        Get
            CmdCode = Protocol_Cmd_Code
        End Get
        Set(ByVal Value As Byte)
            Protocol_Cmd_Code = Value
        End Set
    End Property

    Public Shared Property DataOut_Lenght() As Byte
        Get
            DataOut_Lenght = Protocol_DataOut_Lenght
        End Get
        Set(ByVal Value As Byte)
            Protocol_DataOut_Lenght = Value
        End Set
    End Property

    Public Shared Property DataIn_Lenght() As Byte
        Get
            DataIn_Lenght = Protocol_DataIn_Lenght
        End Get
        Set(ByVal Value As Byte)
            Protocol_DataIn_Lenght = Value
        End Set
    End Property

    Public Shared Property ReadByte() As Byte
        Get
            ReadByte = Protocol_Byte_To_Read
        End Get
        Set(ByVal Value As Byte)
            Protocol_Byte_To_Read = Value
        End Set
    End Property

    Public Shared Property WriteByte() As Byte
        Get
            WriteByte = Protocol_Byte_To_Write
        End Get
        Set(ByVal Value As Byte)
            Protocol_Byte_To_Write = Value
        End Set
    End Property

    Public Shared Property EepromPageNumber() As Byte
        Get
            EepromPageNumber = Protocol_EepromPageNumber
        End Get
        Set(ByVal Value As Byte)
            Protocol_EepromPageNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Used as a 16-bit register address by the read and write data requests, which send both
    ''' bytes. Set_Cmd_Read_EEprom sends only its high byte.
    ''' </summary>
    Public Shared Property Address() As UInt16
        Get
            Address = Protocol_Address
        End Get
        Set(ByVal Value As UInt16)
            Protocol_Address = Value
        End Set
    End Property

    Public Shared Property Threshold() As Byte
        Get
            Threshold = Protocol_Threshold
        End Get
        Set(ByVal Value As Byte)
            Protocol_Threshold = Value
        End Set
    End Property

#End Region

#Region " FUNCTION: COM "

    ''' <summary>
    ''' Always returns True. Show on the shared instance leaves the form open across calls.
    ''' </summary>
    Public Shared Function Open_FrmRS232() As Boolean

        frmCOM.Show()

        Return True
    End Function

    ''' <summary>
    ''' Fills the port list and loads default link settings into both the shared fields and the
    ''' SerialPort. It returns True only when at least one port exists and no exception occurs.
    ''' </summary>
    Public Shared Function PC_Search_Com() As Boolean

        Try
            Dim portes As String()
            Dim nom_port As String
            Dim i As Integer

            ' The list is cleared first so that repeated searches do not duplicate port names.
            frmCOM.cmb_SelectCom.Items.Clear()  ' -> Eliminare tutti gli elementi nella Combo-Box

            portes = System.IO.Ports.SerialPort.GetPortNames 'Lettura delle porte seriali libere
            For i = 0 To portes.Length - 1
                nom_port = portes(i)
                frmCOM.cmb_SelectCom.Items.Add(nom_port) ' -> Le porte rintracciate vengono aggiunte alla Combo-Box
            Next i

            ' With no ports found it warns and returns False before any defaults are written, so
            ' the previous settings and form fields stay as they were.
            If frmCOM.cmb_SelectCom.Items.Count > 0 Then
                frmCOM.cmb_SelectCom.Text = frmCOM.cmb_SelectCom.Items.Item(0).ToString ' -> Selezione della prima porta seriale lista all'indirizzo 0 della combobox
            Else
                MsgBox("No serial port detected", MsgBoxStyle.OkOnly, "Warning")
                Return False
            End If

            ' The first listed port becomes both Selected_COM and, further down, the SerialPort's
            ' PortName.
            Selected_COM = frmCOM.cmb_SelectCom.Items.Item(0).ToString ' -> Porta da selezionare
            Selected_BaudRate_COM = 115200 ' -> Select the suitable value for used controller: 9600,19200,...
            Selected_DataLenght_COM = 8 ' -> Select the suitable value for used controller: 7,5,4...
            Selected_ParityBit_COM = 0 ' -> 0 -> No parity, 1 -> Even, 2 -> Odd, 3 -> Mark, 4 -> Space
            Selected_StopBit_COM = 1 ' -> 0 -> One Stop Bit, 1-> One and Half Bit, 2 -> 2 Bit

            Protocol_Device_Founded = False

            ' "Default Value" = FirmwareRev MCP39F511 
            MCP39F511_SystemVersion = 64020

            ' After a search txt_Device_ID shows an empty string and txt_DeviceFW shows "###".
            Protocol_Device_ID = ""

            Protocol_Device_FW = "###"

            ' ** UPDATE FORM **
            frmCOM.SerialPort.PortName = frmCOM.cmb_SelectCom.Items.Item(0).ToString
            ' These settings must match the shared fields written above, because the text boxes
            ' display the fields and not the port.
            frmCOM.SerialPort.BaudRate = 115200
            frmCOM.SerialPort.DataBits = 8
            frmCOM.SerialPort.Parity = System.IO.Ports.Parity.None
            frmCOM.SerialPort.StopBits = System.IO.Ports.StopBits.One

            frmCOM.txt_DeviceFW.Text = DeviceFW.ToString
            frmCOM.txt_Device_ID.Text = DeviceID.ToString
            frmCOM.txt_BaudRate.Text = BaudRate_COM.ToString
            frmCOM.txt_DataLength.Text = DataLenght_COM.ToString
            frmCOM.txt_BitParity.Text = ParityBit_COM.ToString
            frmCOM.txt_BitStop.Text = StopBit_COM.ToString

            frmCOM.txt_CMD_Type.Text = ""
            frmCOM.rch_Logger.Text = ""

            ' ******

            PC_Search_Com = True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")

            ' Any exception jumps to the label below, so the function returns False after showing
            ' the message.
            GoTo Not_Founded_COM

        End Try

        ' The success path leaves here, so the False assignment below is reached only through the
        ' GoTo.
        Exit Function

Not_Founded_COM:

        PC_Search_Com = False

    End Function

    ''' <summary>
    ''' Port_Index selects an entry of the port list. It returns True only when this call actually
    ''' opened the port. An already-open port, an index out of range or a failed Open all return
    ''' False, and the last two also show a message.
    ''' </summary>
    Public Shared Function Open_COM(ByVal Port_Index As Byte) As Boolean

        Try
            frmCOM.SerialPort.PortName = frmCOM.cmb_SelectCom.Items.Item(Port_Index).ToString
            If frmCOM.SerialPort.IsOpen = False Then
                frmCOM.SerialPort.Open()
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "COM Error")
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Reports the SerialPort's IsOpen state unchanged.
    ''' </summary>
    Public Shared Function IsOpen_COM() As Boolean

        If frmCOM.SerialPort.IsOpen = False Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns True only when the port was open and this call closed it; calling it on a closed
    ''' port does nothing and returns False.
    ''' </summary>
    Public Shared Function Close_COM() As Boolean

        If frmCOM.SerialPort.IsOpen = True Then
            frmCOM.SerialPort.Close()
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Sets ReceivedBytesThreshold, so the SerialPort raises DataReceived only once that many bytes
    ''' are buffered, and then sends Length_Data bytes from index Start_Data. SerialPort rejects a
    ''' threshold of zero or less with an exception. The TimeOut argument is not used in this
    ''' method, and the result is True whenever no exception is thrown.
    ''' </summary>
    Public Shared Function Send_Data_COM(ByVal Threshold As Byte, ByVal Start_Data As Byte, ByVal Length_Data As Byte, ByVal TimeOut As UInt16) As Boolean

        ' ** Use the interruption H on COM **
        'Active interrupts only if the number of bytes received is equal to the number of bytes expected 
        'This avoids writing routines of acquisition and consequent processing of string data
        frmCOM.SerialPort.ReceivedBytesThreshold = Threshold
        Protocol_Threshold = Threshold

        Write_COM(Start_Data, Length_Data)

        Return True
    End Function

    ''' <summary>
    ''' Writes Length_Data bytes of Protocol_DataOut starting at index Start_Data. The SerialPort
    ''' throws if the port is closed or if the slice runs past the end of the array.
    ''' </summary>
    Public Shared Function Write_COM(ByVal Start_Data As Byte, ByVal Length_Data As Byte) As Boolean

        ' Discarding both buffers first means stale bytes from an earlier exchange cannot count
        ' toward this answer.
        frmCOM.SerialPort.DiscardInBuffer()
        frmCOM.SerialPort.DiscardOutBuffer()
        ' Counter_DataIn is zeroed before the write so that Wait_Answer measures only bytes that
        ' arrive after this request.
        Counter_DataIn = 0
        frmCOM.SerialPort.Write(Protocol_DataOut, Start_Data, Length_Data)

        Return True
    End Function

    ''' <summary>
    ''' Busy-waits until Counter_DataIn reaches Data_Lenght or the deadline passes, and returns True
    ''' in both cases, so the caller has to check Counter_DataIn to tell success from timeout.
    ''' Example: with Protocol_TimeOut = 500 the deadline is now + 500 ms.
    ''' </summary>
    Public Shared Function Wait_Answer(ByVal Data_Lenght As Byte) As Boolean
        Dim Waiting_time As Double
        ' Deadline is in milliseconds of UTC time counted from year 1, so it does not wrap at
        ' midnight.
        Waiting_time = My.Computer.Clock.GmtTime().Ticks / TimeSpan.TicksPerMillisecond + Protocol_TimeOut

        Do
            ' DoEvents keeps the form responsive and lets its queued events run while this loop
            ' holds the UI thread.
            Application.DoEvents()

            If Counter_DataIn >= Data_Lenght Then Exit Do

            ' Wait MCex Answer for this time
        Loop While My.Computer.Clock.GmtTime().Ticks / TimeSpan.TicksPerMillisecond < Waiting_time

        Return True
    End Function

    ''' <summary>
    ''' Builds a 4-byte frame: header, length 4, command, checksum. The ReDim calls must come before
    ''' the Clear calls, because those walk the new arrays' upper bounds.
    ''' </summary>
    Public Shared Function Set_Cmd_SaveToFlash_Request() As Boolean

        ReDim Protocol_DataOut(3)        ' Clear TX_Buffer and Allocate Dimension
        ReDim Protocol_DataIn(128)       ' Clear RX_Buffer and Allocate Dimension
        Counter_DataOut = 0             ' Reset DataOut Counter
        Counter_DataIn = 0             ' Reset DataIn Counter

        Clear_Buffer_DataIn()   ' Clear RX_Buffer
        Clear_Buffer_DataOut()  ' Clear TX_Buffer

        Protocol_DataOut(0) = HEADER_BYTE      'Header(1)
        Protocol_DataOut(1) = &H4       'NumByte(2)
        Protocol_DataOut(2) = SAVE_REGISTER_TO_FLASH      'CommandCode(3)
        ' The checksum covers indices 0 to 2 only, so it must be computed after those bytes are
        ' set.
        Protocol_DataOut(3) = Calc_Chk_Out(3)       'Checksum(4)

        Return True

    End Function

    ''' <summary>
    ''' Returns the Boolean from Request_SaveToFlash unchanged.
    ''' </summary>
    Public Shared Function Send_Cmd_SaveToFlash_Request() As Boolean
        If Request_SaveToFlash() Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds an 8-byte read request with a fixed address of 0x0004 and a count of 2.
    ''' </summary>
    Public Shared Function Set_Cmd_FwRev_Request() As Boolean

        ReDim Protocol_DataOut(7)        ' Clear TX_Buffer and Allocate Dimension
        ReDim Protocol_DataIn(128)       ' Clear RX_Buffer and Allocate Dimension
        Counter_DataOut = 0             ' Reset DataOut Counter
        Counter_DataIn = 0             ' Reset DataIn Counter

        Clear_Buffer_DataIn()   ' Clear RX_Buffer
        Clear_Buffer_DataOut()  ' Clear TX_Buffer

        Protocol_DataOut(0) = HEADER_BYTE          'Header(1)
        Protocol_DataOut(1) = &H8           'NumByte(2)
        Protocol_DataOut(2) = SET_ADDRESS_POINTER          'CommandCode(3)
        Protocol_DataOut(3) = &H0           'AddressH(4)
        Protocol_DataOut(4) = &H4           'AddressL(5)
        Protocol_DataOut(5) = REGISTER_READ_N          'Category(6)=asking = 0x4E
        Protocol_DataOut(6) = &H2           'Data=ask 2
        Protocol_DataOut(7) = Calc_Chk_Out(7)       'Checksum(7)

        Return True
    End Function

    Public Shared Function Send_Cmd_FwRev_Request() As Boolean
        If Request_FwRev() Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same frame as the firmware request, but the address and byte count come from the Address and
    ''' ReadByte properties. Example: Address = 0x0123 gives AddressH 0x01 and AddressL 0x23.
    ''' </summary>
    Public Shared Function Set_Cmd_ReadData_Request() As Boolean

        ReDim Protocol_DataOut(7)        ' Clear TX_Buffer and Allocate Dimension
        ReDim Protocol_DataIn(128)       ' Clear RX_Buffer and Allocate Dimension
        Counter_DataOut = 0             ' Reset DataOut Counter
        Counter_DataIn = 0             ' Reset DataIn Counter

        Clear_Buffer_DataIn()   ' Clear RX_Buffer
        Clear_Buffer_DataOut()  ' Clear TX_Buffer

        Protocol_DataOut(0) = HEADER_BYTE          'Header(1)
        Protocol_DataOut(1) = &H8           'NumByte(2)
        Protocol_DataOut(2) = SET_ADDRESS_POINTER          'CommandCode(3)
        Protocol_DataOut(3) = (Address And &HFF00) >> 8          'AddressH(4)
        Protocol_DataOut(4) = Address And &HFF           'AddressL(5)
        Protocol_DataOut(5) = REGISTER_READ_N          'Category(6)=asking = 0x4E
        Protocol_DataOut(6) = Protocol_Byte_To_Read           'Data=ask n_read_byte
        Protocol_DataOut(7) = Calc_Chk_Out(7)       'Checksum(7)

        Return True
    End Function

    Public Shared Function Send_Cmd_ReadData_Request() As Boolean
        If Request_ReadData() Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Frame size is WriteByte + 8. Example: WriteByte = 4 gives indices 0 to 11, NumByte 12, data
    ''' at 7 to 10 taken from MCP39F511_Array(Address) to (Address + 3), and the checksum at 11.
    ''' </summary>
    Public Shared Function Set_Cmd_WriteData_Request() As Boolean

        ReDim Protocol_DataOut(Protocol_Byte_To_Write + 7) ' Clear TX_Buffer and Allocate Dimension
        ReDim Protocol_DataIn(128)       ' Clear RX_Buffer and Allocate Dimension
        Counter_DataOut = 0             ' Reset DataOut Counter
        Counter_DataIn = 0             ' Reset DataIn Counter

        Clear_Buffer_DataIn()   ' Clear RX_Buffer
        Clear_Buffer_DataOut()  ' Clear TX_Buffer

        Protocol_DataOut(0) = HEADER_BYTE                  'Header(1)
        ' WriteByte above 247 pushes this value past 255, so the conversion to Byte throws.
        Protocol_DataOut(1) = Protocol_Byte_To_Write + 8           'NumByte(2)
        Protocol_DataOut(2) = SET_ADDRESS_POINTER                  'CommandCode(3)
        Protocol_DataOut(3) = (Address And &HFF00) >> 8          'AddressH(4)
        Protocol_DataOut(4) = Address And &HFF           'AddressL(5)
        Protocol_DataOut(5) = REGISTER_WRITE_N                  'Category(6)=write = 0x4D
        Protocol_DataOut(6) = Protocol_Byte_To_Write           'Data=write n_write_byte

        For i = 0 To Protocol_Byte_To_Write - 1
            Protocol_DataOut(i + 7) = MCP39F511_Array(i + Address)
        Next i

        Protocol_DataOut(Protocol_Byte_To_Write + 7) = Calc_Chk_Out(Protocol_Byte_To_Write + 7)       'Checksum

        Return True
    End Function

    Public Shared Function Send_Cmd_WriteData_Request() As Boolean
        If Request_WriteData() Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds a fixed 21-byte frame: header, length 0x15, command, page number, 16 data bytes and a
    ''' checksum at index 20.
    ''' </summary>
    Public Shared Function Set_Cmd_Write_EEprom() As Boolean

        ReDim Protocol_DataOut(20)         ' Clear TX_Buffer and Allocate Dimension
        ReDim Protocol_DataIn(128)       ' Clear RX_Buffer and Allocate Dimension
        Counter_DataOut = 0             ' Reset DataOut Counter
        Counter_DataIn = 0              ' Reset DataIn Counter

        Clear_Buffer_DataIn()   ' Clear RX_Buffer
        Clear_Buffer_DataOut()  ' Clear TX_Buffer

        Protocol_DataOut(0) = HEADER_BYTE          'Header(1)
        Protocol_DataOut(1) = &H15           'NumByte(2)=21 dec
        Protocol_DataOut(2) = PAGE_WRITE_EEPROM          'CommandCode(3)
        Protocol_DataOut(3) = EepromPageNumber       'Data=page number

        For j = 0 To 15
            ' The source index is j, not page-relative, so each page write sends EEPROM array
            ' entries 0 to 15.
            Protocol_DataOut(4 + j) = MCP39F511_EEPROM_Array(CByte(j))
        Next j

        Protocol_DataOut(20) = Calc_Chk_Out(20)       'Checksum(21)

        Return True
    End Function

    Public Shared Function Send_Cmd_Write_EEprom() As Boolean

        If Write_EEprom() Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds a 6-byte frame: header, length, command, high byte of Address, page number and
    ''' checksum.
    ''' </summary>
    Public Shared Function Set_Cmd_Read_EEprom() As Boolean

        ReDim Protocol_DataOut(5)         ' Clear TX_Buffer and Allocate Dimension
        ReDim Protocol_DataIn(128)       ' Clear RX_Buffer and Allocate Dimension
        Counter_DataOut = 0             ' Reset DataOut Counter
        Counter_DataIn = 0              ' Reset DataIn Counter

        Clear_Buffer_DataIn()   ' Clear RX_Buffer
        Clear_Buffer_DataOut()  ' Clear TX_Buffer

        Protocol_DataOut(0) = HEADER_BYTE          'Header(1)
        Protocol_DataOut(1) = &H6           'NumByte(2)
        Protocol_DataOut(2) = PAGE_READ_EEPROM          'CommandCode(3)
        ' Only the upper 8 bits of Address are sent. Example: Address = 0x0180 sends 0x01.
        Protocol_DataOut(3) = (Address >> 8) And &HFF      'Data=Add_H_EEprom
        Protocol_DataOut(4) = EepromPageNumber       'Data=page number
        Protocol_DataOut(5) = Calc_Chk_Out(5)       'Checksum(6)

        Return True
    End Function

    Public Shared Function Send_Cmd_Read_EEprom() As Boolean

        If Read_EEprom() Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' When logging is on, appends every byte of Protocol_DataOut in hex after a red "TX Data - "
    ''' label. The caret is moved to the end after each insert so the next SelectedText appends
    ''' instead of overwriting.
    ''' </summary>
    Public Shared Function Update_Logger_Output() As Boolean

        If EnableLogger Then

            frmCOM.rch_Logger.SelectionColor = Color.Red
            frmCOM.rch_Logger.SelectedText = "TX Data - "
            frmCOM.rch_Logger.SelectionStart = frmCOM.rch_Logger.TextLength
            frmCOM.rch_Logger.ScrollToCaret()

            For i As Integer = 0 To UBound(Protocol_DataOut)
                ' Index 0 stays on the label line. Each later multiple of 25 starts a new line
                ' indented by 10 spaces, which matches the label's width, so 30 bytes print as 25
                ' on the first line and 5 on the second.
                If (i = 0 Or i Mod 25 <> 0) Then
                    frmCOM.rch_Logger.SelectionColor = Color.Cyan
                    frmCOM.rch_Logger.SelectedText = "0x" & String.Format("{0,2:X2}", Protocol_DataOut(i)) & " "

                Else
                    frmCOM.rch_Logger.SelectedText = vbCrLf
                    frmCOM.rch_Logger.SelectionColor = Color.Cyan
                    frmCOM.rch_Logger.SelectedText = "          " & "0x" & String.Format("{0,2:X2}", Protocol_DataOut(i)) & " "
                End If

                frmCOM.rch_Logger.SelectionStart = frmCOM.rch_Logger.TextLength
                frmCOM.rch_Logger.ScrollToCaret()

            Next

            frmCOM.rch_Logger.SelectedText = vbCrLf
            frmCOM.rch_Logger.SelectionStart = frmCOM.rch_Logger.TextLength
            frmCOM.rch_Logger.ScrollToCaret()

        End If
        Return True

    End Function

    ''' <summary>
    ''' Mirrors Update_Logger_Output for received data, but stops at Counter_DataIn rather than the
    ''' buffer's upper bound, so only bytes actually received are shown. A count of zero prints just
    ''' the label and a line break.
    ''' </summary>
    Public Shared Function Update_Logger_Input() As Boolean

        If EnableLogger Then

            frmCOM.rch_Logger.SelectionColor = Color.Violet
            frmCOM.rch_Logger.SelectedText = "RX Data - "
            frmCOM.rch_Logger.SelectionStart = frmCOM.rch_Logger.TextLength
            frmCOM.rch_Logger.ScrollToCaret()

            For i As Integer = 0 To Counter_DataIn - 1
                If (i = 0 Or i Mod 25 <> 0) Then
                    frmCOM.rch_Logger.SelectionColor = Color.LightGreen
                    frmCOM.rch_Logger.SelectedText = "0x" & String.Format("{0,2:X2}", Protocol_DataIn(i)) & " "

                Else
                    frmCOM.rch_Logger.SelectedText = vbCrLf
                    frmCOM.rch_Logger.SelectionColor = Color.LightGreen
                    frmCOM.rch_Logger.SelectedText = "          " & "0x" & String.Format("{0,2:X2}", Protocol_DataIn(i)) & " "
                End If

                frmCOM.rch_Logger.SelectionStart = frmCOM.rch_Logger.TextLength
                frmCOM.rch_Logger.ScrollToCaret()

            Next

            frmCOM.rch_Logger.SelectedText = vbCrLf
            frmCOM.rch_Logger.SelectionStart = frmCOM.rch_Logger.TextLength
            frmCOM.rch_Logger.ScrollToCaret()

        End If
        Return True

    End Function

    ''' <summary>
    ''' Sums bytes 0 to n_Data - 1 and keeps the low 8 bits. Example: 0x10 + 0xF8 + 0x20 = 0x128,
    ''' which returns 0x28. With n_Data = 0 the result is 0. The byte at index n_Data is excluded,
    ''' which lets the result be stored there.
    ''' </summary>
    Public Shared Function Calc_Chk_Out(ByVal n_Data As Byte) As Byte
        Dim chk As UInt32 = 0
        For i As Integer = 0 To n_Data - 1
            chk = chk + Protocol_DataOut(i)
        Next i
        chk = chk Mod 256
        Return CByte(chk)
    End Function

    ''' <summary>
    ''' Same sum-mod-256 over Protocol_DataIn, so a caller can compare it with a received checksum
    ''' byte.
    ''' </summary>
    Public Shared Function Calc_Chk_In(ByVal n_Data As Byte) As Byte
        Dim chk As UInt32 = 0
        For i As Integer = 0 To n_Data - 1
            chk = chk + Protocol_DataIn(i)
        Next i
        chk = chk Mod 256
        Return CByte(chk)
    End Function

    ''' <summary>
    ''' Zeroes the whole current Protocol_DataOut. The array must already be allocated, because
    ''' UBound of Nothing throws.
    ''' </summary>
    Public Shared Function Clear_Buffer_DataOut() As Boolean

        For i As Integer = 0 To UBound(Protocol_DataOut)
            Protocol_DataOut(i) = 0
        Next i

        Return True

    End Function

    Public Shared Function Clear_Buffer_DataIn() As Boolean

        For i As Integer = 0 To UBound(Protocol_DataIn)
            Protocol_DataIn(i) = 0
        Next i

        Return True

    End Function

    ''' <summary>
    ''' Zeroes all 257 entries that the write-data request copies from.
    ''' </summary>
    Public Shared Function Clear_MCP39F511_Array() As Boolean

        For i As Integer = 0 To UBound(MCP39F511_Array)
            MCP39F511_Array(i) = &H0
        Next i

        Return True

    End Function

    ''' <summary>
    ''' Appends to the existing text rather than replacing it, then scrolls so the newest entry is
    ''' visible.
    ''' </summary>
    Public Shared Function Update_txt_CMD_Type(ByVal String_Data As String) As Boolean

        frmCOM.txt_CMD_Type.Text = frmCOM.txt_CMD_Type.Text + String_Data
        frmCOM.txt_CMD_Type.SelectionStart = frmCOM.txt_CMD_Type.Text.Length
        frmCOM.txt_CMD_Type.ScrollToCaret()

        Return True

    End Function

    ''' <summary>
    ''' Locks port selection and leaves only Close enabled; Enable_Select_COM is its exact reverse.
    ''' </summary>
    Public Shared Function Disable_Select_COM() As Boolean

        frmCOM.cmb_SelectCom.Enabled = False
        frmCOM.cmd_OpenCOM.Enabled = False
        frmCOM.cmd_CloseCOM.Enabled = True
        frmCOM.cmd_AutoCOM.Enabled = False

        Return True

    End Function

    Public Shared Function Enable_Select_COM() As Boolean

        frmCOM.cmb_SelectCom.Enabled = True
        frmCOM.cmd_OpenCOM.Enabled = True
        frmCOM.cmd_CloseCOM.Enabled = False
        frmCOM.cmd_AutoCOM.Enabled = True

        Return True

    End Function

#End Region

End Class
