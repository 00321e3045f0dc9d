Imports System.IO
Imports System.Reflection
Imports EnergyMeter
Imports MCP39Fxxx_Driver

''' <summary>
''' The main window as the program creates it (its default instance), linked through
''' Communication > Open communication and Open Device to the chip stand-in, or to no chip.
''' </summary>
Public NotInheritable Class MeterSession
    Implements IDisposable

    Public ReadOnly Chip As ChipStandIn
    Public ReadOnly Form As frm_EnergyMeter

    ''' <summary>The default map with these lines applied over it.</summary>
    Public Sub New(ParamArray mapLines As String())
        Chip = New ChipStandIn(File.ReadAllLines(Path.Combine(ChipStandIn.Stubs, "Chip", "default-map.txt")).Concat(mapLines).ToArray())
        Try
            Form = NewMainWindow()
            Form.smnu_OpenCommunication.PerformClick()
            Class_COM.frmCOM.cmd_OpenCOM.PerformClick()
            If Not Class_COM.DeviceFounded Then Throw New InvalidOperationException("The chip stand-in was not found.")
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>The main window with no chip found.</summary>
    Public Sub New(noChip As Boolean)
        Form = NewMainWindow()
        Class_COM.DeviceFounded = False
    End Sub

    ''' <summary>
    ''' Shows the program's main window as at the program's start: the register table that the
    ''' window's Load builds once per process is dropped first.
    ''' </summary>
    Public Shared Function NewMainWindow() As frm_EnergyMeter
        ' The program joins its files' names to the base directory, which under this test host
        ' has no closing separator: the files that ship beside the program are put there.
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        For Each name In {"CsvXlsxSettings.xml", "StartFile.xlsx"}
            If Not folder.EndsWith("/") Then IO.File.Copy(Path.Combine(folder, name), folder & name, True)
        Next
        EnergyMeter.My.MyProject.Forms.frm_EnergyMeter = Nothing
        Variables.MCP39F511_Array = Nothing
        Dim window = EnergyMeter.My.MyProject.Forms.frm_EnergyMeter
        window.Show()
        Return window
    End Function

    ''' <summary>Reads the chip's registers back through the driver.</summary>
    Public Function ChipBytes(address As Integer, count As Integer) As Byte()
        Class_COM.Address = CUShort(address)
        Class_COM.ReadByte = CByte(count)
        Assert.True(Class_COM.Send_Cmd_ReadData_Request())
        Return Class_COM.MCP39F511_Array.Skip(address).Take(count).ToArray()
    End Function

    ''' <summary>Raises a control's event as the framework does, so the form's handler runs.</summary>
    Public Shared Sub Raise(control As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    ''' <summary>Types the characters into the box through its KeyPress handler.</summary>
    Public Shared Function Type(box As TextBox, text As String) As TextBox
        For Each c In text
            Dim e As New KeyPressEventArgs(c)
            Raise(box, "OnKeyPress", e)
            If Not e.Handled AndAlso c <> ControlChars.Cr AndAlso c <> ChrW(8) Then box.AppendText(c)
        Next
        Return box
    End Function

    Public Shared Sub LeaveBox(box As TextBox)
        Raise(box, "OnLostFocus", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs the action and answers each dialog it shows: the n-th by before(n), where one is given
    ''' (it tells whether the dialog was ready for it), else with the given button. Returns the
    ''' captions of the dialogs answered.
    ''' </summary>
    Public Shared Function Answering(answer As DialogResult, action As Action, ParamArray before As Func(Of Boolean)()) As List(Of String)
        Dim shown As New List(Of String)
        Dim giveUp = Date.Now.AddSeconds(20)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.Modal AndAlso f.Visible Then
                                               Dim own = before.ElementAtOrDefault(shown.Count)
                                               If Date.Now > giveUp Then
                                                   f.DialogResult = DialogResult.Cancel
                                                   f.Close()
                                               ElseIf own Is Nothing Then
                                                   shown.Add(f.Text)
                                                   f.DialogResult = answer
                                               ElseIf own() Then
                                                   shown.Add(f.Text)
                                               End If
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return shown
    End Function

    ''' <summary>Answers a file dialog by typing the file name and pressing its Open or Save button.</summary>
    Public Shared Function Choose(dialog As FileDialog, file As String) As Func(Of Boolean)
        Return Function()
                   Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                   Dim button = CType(field("openSaveButton"), Button)
                   If Not button.CanSelect Then Return False
                   CType(field("fileNameComboBox"), ComboBox).Text = file
                   button.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Lets the form's timers run until the condition holds or the time is up.</summary>
    Public Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(condition())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Variables.ReadOutputRegistersInProgress = False
        Variables.Project_Modified = False
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.smnu_CloseCommunication.PerformClick()
        If Form IsNot Nothing Then Form.Dispose()
        If Chip IsNot Nothing Then Chip.Dispose()
        Class_COM.DeviceFounded = False
    End Sub

End Class
