' Stand-in for the serial driver's DataReceived event under Mono (compiled into App by src/App.vbproj).
' Mono's SerialPort never raises DataReceived (nothing calls its internal OnDataReceived). Under Mono,
' once the main form runs, a background thread watches the form's serial ports and, while bytes wait
' on an open port, raises that port's own DataReceived event through OnDataReceived, one event at a
' time on a thread other than the form's, as .NET raises it; a handler's exception is left unhandled
' there, as in .NET. Under .NET it does nothing. Nothing in the program refers to it.
Imports System.IO.Ports
Imports System.Reflection

Namespace My
    Partial Friend Class MyApplication
        Private Sub SerialEvents_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Type.GetType("Mono.Runtime") Is Nothing Then Return
            AddHandler System.Windows.Forms.Application.Idle, AddressOf SerialEvents_Watch
        End Sub

        Private Sub SerialEvents_Watch(sender As Object, e As EventArgs)
            RemoveHandler System.Windows.Forms.Application.Idle, AddressOf SerialEvents_Watch
            Dim form = MainForm
            Dim fields = form.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).
                Where(Function(f) f.FieldType Is GetType(SerialPort)).ToArray()
            Dim raise = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
            Dim args = GetType(SerialDataReceivedEventArgs).GetConstructor(BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialData)}, Nothing).Invoke({SerialData.Chars})
            Dim watcher As New Threading.Thread(
                Sub()
                    Do
                        Dim raised = False
                        For Each f In fields
                            Dim port = TryCast(f.GetValue(form), SerialPort)
                            Dim waiting = False
                            Try
                                waiting = port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0
                            Catch ex As Exception
                                ' The port was closed or lost meanwhile: nothing waits on it.
                            End Try
                            If waiting Then
                                Try
                                    raise.Invoke(port, {args})
                                Catch ex As TargetInvocationException
                                    Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                                End Try
                                raised = True
                            End If
                        Next
                        If Not raised Then Threading.Thread.Sleep(50)
                    Loop
                End Sub) With {.IsBackground = True, .Name = "SerialPort events"}
            watcher.Start()
        End Sub
    End Class
End Namespace
