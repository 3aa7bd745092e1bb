''' <summary>
''' Stand-in for SerialPort.DataReceived, which Mono never raises. Starts the program and, every
''' 100 ms on the program's UI thread, raises DataReceived (with SerialData.Chars) on each open
''' SerialPort held by a field of an open form that has bytes to read, as Windows does on its
''' serial thread; under Mono, raising it from another thread made the form's Invoke recurse.
''' </summary>
Module Launcher

    Private WithEvents Clock As New Timer With {.Interval = 100}
    Private ReadOnly Raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
    Private ReadOnly Chars As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {SerialData.Chars}, Nothing)

    Sub Main()
        Clock.Start()
        GetType(COLETOR2000.FormCOLETOR).Assembly.EntryPoint.Invoke(Nothing, Nothing)
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Clock.Stop()
        Try
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                For Each field In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
                    Dim port = TryCast(field.GetValue(f), SerialPort)
                    Try
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then Raise.Invoke(port, {Chars})
                    Catch hungUp As IO.IOException
                        ' The other end of the line has gone (the station stand-in ended): nothing to read.
                    End Try
                Next
            Next
        Finally
            Clock.Start()
        End Try
    End Sub

End Module
