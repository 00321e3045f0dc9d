' Stand-in for System.IO.Ports.SerialPort, compiled into the driver on non-Windows builds only:
' Mono's SerialPort throws from the ReceivedBytesThreshold setter, never raises DataReceived and
' cannot open a pseudo-terminal. Only the members the driver calls. It reads and writes the tty
' device file through the C library, puts the line in raw mode at BaudRate, and raises
' DataReceived from a reader thread once ReceivedBytesThreshold bytes are waiting.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Runtime.InteropServices

Namespace Global.System.IO.Ports

    Friend Class SerialDataReceivedEventArgs
        Inherits EventArgs

        Public ReadOnly Property EventType As SerialData

        Friend Sub New(eventType As SerialData)
            Me.EventType = eventType
        End Sub
    End Class

    Friend Delegate Sub SerialDataReceivedEventHandler(sender As Object, e As SerialDataReceivedEventArgs)

    Friend Class SerialPort
        Inherits ComponentModel.Component

        Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, O_NONBLOCK As Integer = &H800
        Private Const POLLIN As Short = 1, TCIFLUSH As Integer = 0, TCOFLUSH As Integer = 1

        <StructLayout(LayoutKind.Sequential)>
        Private Structure PollFd
            Public Fd As Integer
            Public Events As Short
            Public Revents As Short
        End Structure

        <DllImport("libc", SetLastError:=True)> Private Shared Function open(path As String, flags As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function close(fd As Integer) As Integer
        End Function
        <DllImport("libc", SetLastError:=True)> Private Shared Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
        End Function
        <DllImport("libc", SetLastError:=True)> Private Shared Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
        End Function
        <DllImport("libc")> Private Shared Function poll(fds As PollFd(), count As UInteger, timeout As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcflush(fd As Integer, queue As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcgetattr(fd As Integer, termios As Byte()) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcsetattr(fd As Integer, actions As Integer, termios As Byte()) As Integer
        End Function
        <DllImport("libc")> Private Shared Sub cfmakeraw(termios As Byte())
        End Sub
        <DllImport("libc")> Private Shared Function cfsetspeed(termios As Byte(), speed As UInteger) As Integer
        End Function

        ' The C library's speed codes (Linux) for the rates a chip's UART takes.
        Private Shared ReadOnly SpeedCodes As New Dictionary(Of Integer, UInteger) From {
            {9600, 13}, {19200, 14}, {38400, 15}, {57600, 4097}, {115200, 4098}, {230400, 4099}}

        Private ReadOnly received As New List(Of Byte)
        Private fd As Integer = -1
        Private reader As Threading.Thread
        Private threshold As Integer = 1
        Private name As String = "/dev/ttyUSB0"

        Public Event DataReceived As SerialDataReceivedEventHandler
        ''' <summary>
        ''' ErrorReceived is never raised in this stub, unlike the framework's port.
        ''' </summary>
        Public Event ErrorReceived As SerialErrorReceivedEventHandler

        Public Property BaudRate As Integer = 9600
        ''' <summary>
        ''' DataBits, Parity and StopBits are stored but never applied, so the line keeps what raw
        ''' mode and the device leave; the framework's port sets them on Open.
        ''' </summary>
        Public Property DataBits As Integer = 8
        Public Property Parity As Parity = Parity.None
        Public Property StopBits As StopBits = StopBits.One
        Public Property WriteBufferSize As Integer = 2048

        Public Sub New(container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Shared Function GetPortNames() As String()
            Dim ports = IO.Directory.GetFiles("/dev", "ttyUSB*").Concat(IO.Directory.GetFiles("/dev", "ttyACM*")).ToArray()
            Array.Sort(ports)
            Return ports
        End Function

        Public Property PortName As String
            Get
                Return name
            End Get
            Set(value As String)
                If IsOpen Then Throw New InvalidOperationException("PortName cannot be set while the port is open.")
                name = value
            End Set
        End Property

        Public Property ReceivedBytesThreshold As Integer
            Get
                Return threshold
            End Get
            Set(value As Integer)
                If value <= 0 Then Throw New ArgumentOutOfRangeException("ReceivedBytesThreshold")
                threshold = value
            End Set
        End Property

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fd >= 0
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim handle = open(name, O_RDWR Or O_NOCTTY Or O_NONBLOCK)
            If handle < 0 Then Throw New IO.IOException("Cannot open " & name & " (error " & Marshal.GetLastWin32Error() & ").")
            Dim termios(255) As Byte
            If tcgetattr(handle, termios) = 0 Then
                cfmakeraw(termios)
                ' A BaudRate missing from SpeedCodes is skipped silently and the line keeps its
                ' current speed, whereas the framework's port sets the requested rate.
                If SpeedCodes.ContainsKey(BaudRate) Then cfsetspeed(termios, SpeedCodes(BaudRate))
                tcsetattr(handle, 0, termios)
            End If
            SyncLock received
                received.Clear()
            End SyncLock
            fd = handle
            reader = New Threading.Thread(AddressOf ReadLoop) With {.IsBackground = True}
            reader.Start(handle)
        End Sub

        Public Sub Close()
            If Not IsOpen Then Return
            Dim handle = fd
            fd = -1
            If reader IsNot Nothing AndAlso reader IsNot Threading.Thread.CurrentThread Then reader.Join()
            close(handle)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub Write(buffer As Byte(), offset As Integer, count As Integer)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim data(count - 1) As Byte
            Array.Copy(buffer, offset, data, 0, count)
            Dim sent = 0
            Do While sent < count
                Dim rest = data.Skip(sent).ToArray()
                Dim n = write(fd, rest, New IntPtr(rest.Length)).ToInt32()
                If n > 0 Then sent += n Else Threading.Thread.Sleep(1)
            Loop
        End Sub

        ''' <summary>
        ''' Read returns 0 at once when nothing is buffered; the framework's Read waits for at least
        ''' one byte and throws TimeoutException once ReadTimeout passes.
        ''' </summary>
        Public Function Read(buffer As Byte(), offset As Integer, count As Integer) As Integer
            SyncLock received
                Dim n = Math.Min(count, received.Count)
                received.CopyTo(0, buffer, offset, n)
                received.RemoveRange(0, n)
                Return n
            End SyncLock
        End Function

        Public Sub DiscardInBuffer()
            SyncLock received
                If IsOpen Then tcflush(fd, TCIFLUSH)
                received.Clear()
            End SyncLock
        End Sub

        Public Sub DiscardOutBuffer()
            If IsOpen Then tcflush(fd, TCOFLUSH)
        End Sub

        Private Sub ReadLoop(state As Object)
            Dim handle = CInt(state)
            Dim chunk(4095) As Byte
            Dim fds = {New PollFd With {.Fd = handle, .Events = POLLIN}}
            Do While fd = handle
                If poll(fds, 1, 20) <= 0 Then Continue Do
                Dim waiting As Integer = -1
                SyncLock received
                    Dim n = read(handle, chunk, New IntPtr(chunk.Length)).ToInt32()
                    If n > 0 Then
                        received.AddRange(chunk.Take(n))
                        waiting = received.Count
                    End If
                End SyncLock
                If waiting < 0 Then
                    Threading.Thread.Sleep(20)
                ElseIf waiting >= threshold Then
                    RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs(SerialData.Chars))
                End If
            Loop
        End Sub

    End Class

End Namespace
