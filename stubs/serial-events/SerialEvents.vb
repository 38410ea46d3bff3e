' Stand-in for the part of the runtime that raises SerialPort.DataReceived, which Windows' .NET
' does and Mono never does; it is not part of the program. It starts the program whose exe it is
' given, and while the program runs it raises DataReceived every 20 ms for each serial port of the
' program's forms that is open with bytes waiting. It sits beside that exe, so the program's
' Application.StartupPath stays its own folder.
' Usage: mono SerialEvents.exe PROGRAM.exe [ARGUMENTS]
Module SerialEvents

    Sub Main(args As String())
        Dim entry = Assembly.LoadFrom(args(0)).EntryPoint
        Dim program As New Thread(Sub() entry.Invoke(Nothing, If(entry.GetParameters().Length = 0, Nothing, {args.Skip(1).ToArray()})))
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Dim raise = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        While program.IsAlive
            ' Mono's SerialPort(container) doesn't join the form's components, so look in its fields.
            Try
                For Each form In Application.OpenForms.Cast(Of Form).ToList()
                    For Each field In form.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Where(Function(f) f.FieldType Is GetType(SerialPort))
                        Dim port As SerialPort = field.GetValue(form)
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then raise.Invoke(port, {Nothing})
                    Next
                Next
            Catch ex As InvalidOperationException
                ' A form opened or closed, or a port closed, while it was read: look again next time.
            Catch ex As System.IO.IOException
                ' The port's device is gone (the adaptor unplugged): nothing is waiting on it.
            End Try
            Thread.Sleep(20)
        End While
    End Sub

End Module
