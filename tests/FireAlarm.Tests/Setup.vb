''' <summary>Gives the monitor a saved log before it starts and closes it once every test has run.</summary>
<SetUpFixture>
Public Class Setup
    Public Const SavedLog As String = "ALARM saved line D012" & vbCrLf

    <OneTimeSetUp>
    Public Sub WriteSavedLog()
        IO.File.WriteAllText(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "Data", "_Log.txt"), SavedLog)
    End Sub

    <OneTimeTearDown>
    Public Sub CloseMonitor()
        MonitorApp.Close()
    End Sub
End Class
