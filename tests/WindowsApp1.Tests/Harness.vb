' Plays the parts around Form1 in the tests: the program's start, the person at the window, the
' runtime (Mono never raises SerialPort.DataReceived) and the adaptor stand-in.
Module Harness

    ' The text of every message box the program showed since it started; each is closed at once.
    Public ReadOnly Boxes As New List(Of String)

    ' Creates the main form as the program's start does, and shows it, so Form1_Load runs.
    Function StartProgram() As Form1
        Boxes.Clear()
        Dim closer As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler closer.Tick, AddressOf CloseBoxes
        Dim app As New WindowsApp1.My.MyApplication()
        Run(app, "OnCreateMainForm")
        Dim form As Form1 = GetType(WindowsApp1.My.MyApplication).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        AddHandler form.Disposed, Sub() closer.Dispose()
        form.Show()
        Return form
    End Function

    Private Sub CloseBoxes(sender As Object, e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Boxes.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
            box.Close()
        Next
    End Sub

    ' Calls a member that a person or the runtime reaches: a handler, or OnClick and OnKeyPress.
    Function Run(target As Object, method As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(method, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Sub Click(control As Control)
        Run(control, "OnClick", EventArgs.Empty)
    End Sub

    Sub Press(form As Form1, key As Char)
        Run(form, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    ' Lets the window handle its events until the condition holds or the time is up. While the
    ' port is open and lines wait in it, it plays the runtime's part and calls DataReceived.
    Function Until(condition As Func(Of Boolean), Optional form As Form1 = Nothing, Optional seconds As Integer = 10) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        While Not condition() And Now < deadline
            While form IsNot Nothing AndAlso form.SerialPort1.IsOpen AndAlso form.SerialPort1.BytesToRead > 0
                Run(form, "SerialPort1_DataReceived", form.SerialPort1, Nothing)
            End While
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return condition()
    End Function

    ' Runs the action and returns every value the probe read while it ran.
    Function During(Of T)(action As Action, probe As Func(Of T)) As List(Of T)
        Dim seen As New List(Of T)
        Using watcher As New Timer With {.Interval = 20, .Enabled = True}
            AddHandler watcher.Tick, Sub() seen.Add(probe())
            action()
            seen.Add(probe())
        End Using
        Return seen
    End Function

    ' The adaptor stand-in on its own port, fed these boot log lines; Dispose stops it.
    Class Adaptor
        Implements IDisposable

        Public Const Port = "/dev/ttyUSB7"
        Public ReadOnly Received As New List(Of String)
        ReadOnly standIn As Process

        Sub New(ParamArray bootLog As String())
            Dim logFile = Path.GetTempFileName()
            File.WriteAllLines(logFile, bootLog)
            standIn = New Process With {.StartInfo = New ProcessStartInfo(Path.Combine(Root, "stubs/adaptor/adaptor"), logFile & " " & Port) With {.UseShellExecute = False, .RedirectStandardError = True}}
            AddHandler standIn.ErrorDataReceived, Sub(s, e)
                                                      SyncLock Received
                                                          Received.Add(e.Data)
                                                      End SyncLock
                                                  End Sub
            standIn.Start()
            standIn.BeginErrorReadLine()
            Until(Function() File.Exists(Port))
        End Sub

        Function HasReceived(line As String) As Boolean
            SyncLock Received
                Return Received.Contains("adaptor received: " & line)
            End SyncLock
        End Function

        Sub Dispose() Implements IDisposable.Dispose
            Process.Start("kill", standIn.Id).WaitForExit()
            standIn.WaitForExit()
        End Sub

    End Class

    ' The project's root, where stubs/ is.
    ReadOnly Property Root As String
        Get
            Return Path.GetFullPath(Path.Combine(Application.StartupPath, "../../../../.."))
        End Get
    End Property

End Module
