' Stand-in for the DataReceived event of Windows' serial driver: Mono's SerialPort never raises
' it. Compiled into the program only off Windows and started at the program's start-up; while
' g_RS232C is open and holds bytes, it raises the port's own DataReceived from a background
' thread, one call at a time, as Windows does.
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Namespace My
    Partial Friend Class MyApplication
        Private Sub SerialEventPump_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            SerialEventPump.Start()
        End Sub
    End Class
End Namespace

Friend Module SerialEventPump

    Public Sub Start()
        Dim t As New Thread(AddressOf Pump)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Pump()
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing)
        Do
            Try
                Dim port As SerialPort = g_RS232C
                If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then
                    raise.Invoke(port, New Object() {args})
                Else
                    Thread.Sleep(10)
                End If
            Catch ex As Exception When Not TypeOf ex Is ThreadAbortException
                ' A handler's failure is reported, without stopping the events.
                Console.Error.WriteLine(ex)
            End Try
        Loop
    End Sub

End Module
