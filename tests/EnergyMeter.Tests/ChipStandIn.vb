Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Runs the chip stand-in (stubs/start-chip.sh) with a register map, or a line that never
''' answers, behind /dev/ttyUSB0 for one test.
''' </summary>
Public NotInheritable Class ChipStandIn
    Implements IDisposable

    Public Const Device As String = "/dev/ttyUSB0"
    Private ReadOnly process As Process

    Public Shared ReadOnly Property Stubs As String
        Get
            Dim folder = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(folder, "stubs", "start-chip.sh"))
                folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
            Loop
            Return Path.Combine(folder, "stubs")
        End Get
    End Property

    ''' <summary>Starts the stand-in on the given map lines, the default map when none.</summary>
    Public Sub New(Optional mapLines As String() = Nothing)
        Dim map = Path.Combine(Stubs, "Chip", "default-map.txt")
        If mapLines IsNot Nothing Then
            map = Path.GetTempFileName()
            File.WriteAllLines(map, mapLines)
        End If
        process = Start("/bin/bash", Path.Combine(Stubs, "start-chip.sh") & " " & map & " " & Device)
    End Sub

    ''' <summary>A port that takes every frame and never answers.</summary>
    Public Sub New(silent As Boolean)
        process = Start("socat", "pty,raw,echo=0,link=" & Device & " ""EXEC:sleep 600""")
    End Sub

    Private Shared Function Start(command As String, arguments As String) As Process
        ' The forms' display is opened first: Mono's first X connection can fail while a child
        ' process starts.
        Application.DoEvents()
        Dim p = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False})
        Dim deadline = Date.Now.AddSeconds(10)
        Do Until File.Exists(Device) OrElse Date.Now > deadline
            Threading.Thread.Sleep(50)
        Loop
        Threading.Thread.Sleep(300)
        Return p
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        MCP39Fxxx_Driver.Class_COM.Close_COM()
        Process.Start("kill", process.Id.ToString()).WaitForExit()
        process.WaitForExit()
        Dim deadline = Date.Now.AddSeconds(5)
        Do While File.Exists(Device) AndAlso Date.Now < deadline
            Threading.Thread.Sleep(50)
        Loop
    End Sub

End Class
