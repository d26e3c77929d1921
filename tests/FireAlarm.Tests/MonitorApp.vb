Imports System.Threading

''' <summary>
''' Starts the Fire Alarm Monitor once per test run the way its start command does (the program's entry
''' point, which shows the default instance My.Forms.Main) on a UI thread of its own, and lets tests run
''' code on that thread. Message boxes are closed as they appear and their texts kept in Messages.
''' </summary>
Public Module MonitorApp
    Public ReadOnly Messages As New List(Of String)
    Private form As WindowsApplication1.Main
    Private ui As SynchronizationContext
    Private uiThread As Thread
    Private ReadOnly ready As New ManualResetEvent(False)

    ''' <summary>The running form (the program's default instance Main), started on first use.</summary>
    Public Function Main() As WindowsApplication1.Main
        If uiThread Is Nothing Then
            uiThread = New Thread(AddressOf RunProgram) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        If Not ready.WaitOne(60000) Then Assert.Fail("the Fire Alarm Monitor did not show its window")
        Return form
    End Function

    Private Sub RunProgram()
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, AddressOf CloseDialogs
        closer.Start()
        GetType(WindowsApplication1.Main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub

    ''' <summary>Closes every open message box (keeping its text) and notes when Main has loaded.</summary>
    Private Sub CloseDialogs(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is WindowsApplication1.Main Then
                ' Main is seen first while its Load shows the port message; it is ready once shown.
                If form Is Nothing Then
                    ui = SynchronizationContext.Current
                    form = DirectCast(f, WindowsApplication1.Main)
                    AddHandler form.Shown, Sub() ready.Set()
                End If
            ElseIf f.Modal Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                SyncLock Messages
                    Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                End SyncLock
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Closes the monitor at the end of the run, as its user would.</summary>
    Public Sub Close()
        If form Is Nothing Then Return
        OnUi(Sub() form.Close())
        uiThread.Join(10000)
    End Sub

    ''' <summary>Runs code on the UI thread and returns its result.</summary>
    Public Function OnUi(Of T)(code As Func(Of T)) As T
        ' Form.Invoke runs on the calling thread under Mono; the thread's own synchronization context does not.
        Main()
        Dim result As T
        Dim failure As Exception = Nothing
        ui.Send(Sub()
                    Try
                        result = code()
                    Catch ex As Exception
                        failure = ex
                    End Try
                End Sub, Nothing)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return result
    End Function

    Public Sub OnUi(code As Action)
        OnUi(Function() code.DynamicInvoke())
    End Sub

    ''' <summary>The program's default instance My.Forms.Main, read on the UI thread.</summary>
    Public Function DefaultInstance() As WindowsApplication1.Main
        Return OnUi(Function() My.Forms.Main)
    End Function

    ''' <summary>Waits, at most timeoutMs, until the condition (run on the UI thread) holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 5000) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(50)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function
End Module
