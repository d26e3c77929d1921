Imports WindowsApplication1

''' <summary>Start, views and resize on the running monitor.</summary>
<TestFixture>
Public Class StartTests
    ''' <summary>The floor of each marker on the five floor tabs.</summary>
    Private Shared Function Floor(name As String) As Integer
        ' For example, "HSSD1_2" has "1" at index 4, so it is on floor 1.
        If name.StartsWith("HSSD") Then Return CInt(name.Substring(4, 1))
        Dim n = CInt(name.Substring(1))
        ' Example: D045 gives 45, which is not 10 or less and not 29 or less but is 48 or less, so
        ' floor 3. Numbers above 67 fall to floor 5.
        Return If(n <= 10, 1, If(n <= 29, 2, If(n <= 48, 3, If(n <= 67, 4, 5))))
    End Function

    <Test>
    Public Sub StartShowsTheNormalStateAndTheSavedLog()
        Dim m = MonitorApp.Main()
        ' The entry point shows My.Forms.Main, so the captured form must be that default instance.
        Assert.That(DefaultInstance(), [Is].SameAs(m))
        Assert.That(OnUi(Function() m.Text), [Is].EqualTo("Fire Alarm Monitor"))
        Assert.That(WaitFor(Function() m.WindowState = FormWindowState.Maximized), [Is].True, "maximized")
        Assert.That(OnUi(Function() m.Status.Text), [Is].EqualTo("NORMAL"))
        Assert.That(OnUi(Function() m.TextBox1.Text), Does.StartWith(Setup.SavedLog))
        ' The start-up port message can be either success or failure, depending on whether the
        ' saved port opens, so either one is accepted.
        Assert.That(Messages, Has.Some.Matches(Of String)(Function(s) s.Trim() = "Đã lưu" OrElse s.StartsWith("Vào phần cài đặt để kiểm tra lại cổng Serial:")))
        OnUi(Sub()
                 Assert.That(m.Tab1.TabPages.Cast(Of TabPage).Select(Function(p) p.ImageKey), [Is].All.EqualTo("Green_trentran.png"))
                 ' A marker passes if its top-left pixel matches the corner of any of the three
                 ' normal images.
                 Dim normal = {My.Resources.Green_trentran, My.Resources.glossy_lime_green3, My.Resources.hssd_normal}.Select(Function(b) b.GetPixel(0, 0)).ToArray()
                 Dim names = Enumerable.Range(1, 86).Select(Function(i) "D" & i.ToString("000")).Concat({"HSSD1_1", "HSSD1_2", "HSSD2", "HSSD3", "HSSD4", "HSSD5"})
                 For Each name In names
                     ' Single requires exactly one control with that name anywhere in the form,
                     ' nested ones included.
                     Dim c As Control = m.Controls.Find(name, True).Single()
                     Dim page = c
                     ' Walks up the parents to the marker's tab page; the page's index plus 1 must
                     ' be the floor given by Floor.
                     Do Until TypeOf page Is TabPage : page = page.Parent : Loop
                     Assert.That(m.Tab1.TabPages.IndexOf(DirectCast(page, TabPage)) + 1, [Is].EqualTo(Floor(name)), name & " on its floor")
                     ' The page is selected because Visible is false for controls on a tab page
                     ' that is not shown.
                     m.Tab1.SelectedTab = DirectCast(page, TabPage)
                     Assert.That(c.Visible AndAlso normal.Contains(DirectCast(c.BackgroundImage, Bitmap).GetPixel(0, 0)), name & " in its normal image")
                 Next
                 ' Tab 0 is selected again so that later tests start from the first floor.
                 m.Tab1.SelectedIndex = 0
             End Sub)
    End Sub

    <Test>
    Public Sub ButtonsShowTheirViews()
        Dim m = MonitorApp.Main()
        OnUi(Sub()
                 m.Button6.PerformClick()
                 Assert.That(m.Tab3.Visible AndAlso Not m.Tab1.Visible, [Is].True, "Log shows the log tab")
                 m.Button7.PerformClick()
                 Assert.That(m.Tab2.SelectedTab, [Is].SameAs(m.Tab2_page2), "Settings shows the settings page")
                 Assert.That({m.ComboBox1.Text, m.ComboBox2.Text}, [Is].EqualTo({My.Settings.comport, My.Settings.speed}))
                 m.Button4.PerformClick()
                 Assert.That(m.Tab1.Visible AndAlso Not m.Tab3.Visible AndAlso m.Tab2.SelectedTab Is m.Tab2_page1, [Is].True, "NHA 6T shows the floors")
             End Sub)
    End Sub

    <Test>
    Public Sub ResizingScalesTheControls()
        Dim m = MonitorApp.Main()
        Dim sizeTo = Function(w As Integer, h As Integer) As Tuple(Of Rectangle, Single)
                         ' The window is taken out of the maximized state before each size is set,
                         ' and the new client size is polled until the form reports it.
                         OnUi(Sub() m.WindowState = FormWindowState.Normal)
                         OnUi(Sub() m.ClientSize = New Size(w, h))
                         Assert.That(WaitFor(Function() m.ClientSize = New Size(w, h)), [Is].True, "resized")
                         Return OnUi(Function() Tuple.Create(m.D001.Bounds, m.D001.Font.Size))
                     End Function
        Dim a = sizeTo(800, 400)
        Dim b = sizeTo(1000, 500)
        ' The window is maximized again so that later tests see the start-up state.
        OnUi(Sub() m.WindowState = FormWindowState.Maximized)
        ' Both sizes have the same 1.25 ratio (1000/800 and 500/400), so the resizer gives rx = ry
        ' = 1.25. Each bound is rounded to whole pixels at both sizes, hence the tolerance of 2.
        Assert.That({b.Item1.X, b.Item1.Y, b.Item1.Width, b.Item1.Height}, [Is].EqualTo({a.Item1.X * 1.25, a.Item1.Y * 1.25, a.Item1.Width * 1.25, a.Item1.Height * 1.25}).Within(2))
        ' The font uses the smaller of the two equal ratios, so its size also grows by 1.25.
        Assert.That(b.Item2, [Is].EqualTo(a.Item2 * 1.25).Within(0.1))
    End Sub
End Class
