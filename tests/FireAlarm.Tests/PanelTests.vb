Imports System.Diagnostics
Imports WindowsApplication1

''' <summary>
''' Port settings, alarm, system normal, log, RESET, sound, D013 and the test alarm on the running
''' monitor, with the panel stand-in (stubs/panel.py) on a pty.
''' </summary>
<TestFixture>
Public Class PanelTests
    ''' <summary>
    ''' Colours are compared by the top-left pixel, so any bitmap whose corner matches the alarm
    ''' resource counts as red, whether or not it is the same object.
    ''' </summary>
    Private Shared ReadOnly Red As Color = My.Resources.Red_duoisan.GetPixel(0, 0)

    Private Shared Function IsRed(c As Control) As Boolean
        Return c.BackgroundImage IsNot Nothing AndAlso DirectCast(c.BackgroundImage, Bitmap).GetPixel(0, 0) = Red
    End Function

    ''' <summary>The floor tabs' markers that show the alarm image.</summary>
    Private Shared Function RedMarkers(m As Main) As IEnumerable(Of Control)
        ' Only buttons placed directly on a floor tab page are searched; controls nested deeper
        ' inside a page are not.
        Return m.Tab1.TabPages.Cast(Of TabPage).SelectMany(Function(p) p.Controls.Cast(Of Control)).Where(Function(c) TypeOf c Is Button AndAlso IsRed(c))
    End Function

    Private Shared Function Floors(m As Main) As Boolean()
        ' The order is floor 1 to floor 5, so index i is floor i + 1; the floor checks below
        ' depend on this.
        Return {m.alarmtang1, m.alarmtang2, m.alarmtang3, m.alarmtang4, m.alarmtang5}
    End Function

    ''' <summary>Clicks a button the way a user's click does, also one the designer keeps hidden.</summary>
    Private Shared Sub Click(b As Control)
        ' Invokes the protected OnClick by reflection, which raises Click directly, whereas
        ' PerformClick does nothing for a control that cannot be selected.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    ''' <summary>Types a port name and speed on the Settings page and presses Save; returns the message shown.</summary>
    Private Shared Function Save(m As Main, port As String, Optional speed As String = "9600") As String
        ' The count is taken before the clicks, so the entry at index before is the first message
        ' that came after Save.
        Dim before = Messages.Count
        OnUi(Sub()
                 ' Button7 opens the Settings page, where the two combo boxes are filled, and
                 ' Button5 saves. Button4 then returns to the floor view that later steps expect.
                 m.Button7.PerformClick()
                 m.ComboBox1.Text = port
                 m.ComboBox2.Text = speed
                 m.Button5.PerformClick()
                 m.Button4.PerformClick()
             End Sub)
        ' The message box is closed and recorded by the UI timer in MonitorApp, so the test polls
        ' for the new entry.
        Assert.That(WaitFor(Function() Messages.Count > before), [Is].True, "a message after Save")
        ' Takes the same lock that CloseDialogs holds while it adds to Messages.
        SyncLock Messages
            Return Messages(before)
        End SyncLock
    End Function

    <Test>
    Public Sub PanelMessagesThroughThePort()
        Dim m = MonitorApp.Main()
        ' Controls touched from the port's thread throw, as .NET's debugging check does.
        Control.CheckForIllegalCrossThreadCalls = True
        Dim dir = New IO.DirectoryInfo(TestContext.CurrentContext.TestDirectory)
        ' Walks up the parent folders from the test output folder until one contains
        ' stubs/panel.py.
        Do Until IO.File.Exists(IO.Path.Combine(dir.FullName, "stubs", "panel.py")) : dir = dir.Parent : Loop
        Dim panel = Process.Start(New ProcessStartInfo("python3", IO.Path.Combine(dir.FullName, "stubs", "panel.py")) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Try
            Dim port = panel.StandardOutput.ReadLine().Split(" "c).Last()
            Assert.That(Save(m, port).Trim(), [Is].EqualTo("Đã lưu"))
            ' Saving again while the port is already open must still succeed.
            Assert.That(Save(m, port).Trim(), [Is].EqualTo("Đã lưu"), "Save closes the open port and opens it again")
            Assert.That(OnUi(Function() m.SerialPort1.IsOpen AndAlso m.SerialPort1.PortName = port AndAlso My.Settings.comport = port), [Is].True, "port stored and open")
            OnUi(Sub() m.Tab1.SelectedIndex = 0)
            Dim logBefore = OnUi(Function() m.TextBox1.Text)

            panel.StandardInput.WriteLine("D045") : panel.StandardInput.Flush()
            Dim sent = panel.StandardOutput.ReadLine().Substring("sent: ".Length)
            ' alarm is indexed by the detector number, so D045 is alarm(45). The longer timeout
            ' allows for the bytes to reach the form through the port.
            Assert.That(WaitFor(Function() m.alarm(45), 10000), [Is].True, "D045 received")
            OnUi(Sub()
                     Assert.That(IsRed(m.D045) AndAlso IsRed(m.Status) AndAlso m.systemalarm, [Is].True, "marker and status red")
                     ' D045 falls in the 30 to 48 range, so only the third floor's flag is set.
                     Assert.That(Floors(m), [Is].EqualTo({False, False, True, False, False}))
                 End Sub)
            ' Tab index 2 is floor 3; the form is expected to switch to the alarmed floor's tab by
            ' itself.
            Assert.That(WaitFor(Function() m.Tab1.SelectedIndex = 2 AndAlso m.Tab1_Page3.ImageKey = "red_button1.png"), [Is].True, "floor 3 tab red and selected")
            ' Blinking is seen as the marker turning invisible and then visible again, each within
            ' 3 seconds.
            Assert.That(WaitFor(Function() Not m.D045.Visible, 3000) AndAlso WaitFor(Function() m.D045.Visible, 3000), [Is].True, "D045 blinks")
            ' The log gains the sent text exactly once, so one panel message produces one log
            ' entry.
            Assert.That(OnUi(Function() m.TextBox1.Text), [Is].EqualTo(logBefore & sent), "the message once in the log")
            OnUi(Sub() m.Tab1.SelectedIndex = 0)
            ' After the test moves back to tab 0, it waits long enough for the form to switch
            ' again if it were going to; tab 0 must stay selected.
            Threading.Thread.Sleep(2200)
            Assert.That(OnUi(Function() m.Tab1.SelectedIndex), [Is].EqualTo(0), "the tab is selected once")

            panel.StandardInput.WriteLine("normal") : panel.StandardInput.Flush()
            Dim normal = panel.StandardOutput.ReadLine().Substring("sent: ".Length)
            Assert.That(WaitFor(Function() Not m.alarm(45), 10000), [Is].True, "SYSTEM NORMAL received")
            Assert.That(WaitFor(Function() m.TextBox1.Text = logBefore & sent & normal), [Is].True, "SYSTEM NORMAL in the log")
            OnUi(Sub()
                     ' Floor 3 is selected first because Visible is false for a control on a
                     ' hidden tab page; D045.Visible then shows the marker's own state.
                     m.Tab1.SelectedIndex = 2
                     Assert.That(Not IsRed(m.D045) AndAlso m.D045.Visible AndAlso Not IsRed(m.Status) AndAlso Not m.systemalarm, [Is].True, "all normal")
                     Assert.That(Floors(m), [Is].All.False)
                     Assert.That(m.Tab1_Page3.ImageKey, [Is].EqualTo("Green_trentran.png"))
                 End Sub)
        Finally
            panel.StandardInput.Close()
            panel.WaitForExit(5000)
            OnUi(Sub() m.SerialPort1.Close())
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
    End Sub

    <Test>
    Public Sub SaveWithAMissingPortShowsTheMessageAndGoesOn()
        Dim m = MonitorApp.Main()
        Assert.That(Save(m, "/dev/no-such-port"), Does.StartWith("Vào phần cài đặt để kiểm tra lại cổng Serial:"))
        ' After a failed open, the port name is still stored, the port stays closed and Timer1
        ' keeps running.
        Assert.That(OnUi(Function() Not m.SerialPort1.IsOpen AndAlso My.Settings.comport = "/dev/no-such-port" AndAlso m.Timer1.Enabled), [Is].True)
        ' A speed that is not a number leads to the same message as a missing port.
        Assert.That(Save(m, "/dev/no-such-port", "abc"), Does.StartWith("Vào phần cài đặt để kiểm tra lại cổng Serial:"), "a speed that is not a number")
    End Sub

    <Test>
    Public Sub D013RaisesItsAlarmAndResetReturnsToNormal()
        Dim m = MonitorApp.Main()
        OnUi(Sub()
                 ' Button4 brings back the floor view, and index 1 is floor 2, where D013 (11 to
                 ' 29) sits. Clicking the marker itself raises its alarm.
                 m.Button4.PerformClick()
                 m.Tab1.SelectedIndex = 1
                 m.D013.PerformClick()
                 Assert.That(IsRed(m.D013) AndAlso m.alarm(13) AndAlso m.alarm_tang(0), [Is].True, "D013 in alarm")
                 Assert.That(Floors(m), [Is].EqualTo({False, True, False, False, False}))
             End Sub)
        Assert.That(WaitFor(Function() m.Tab1_Page2.ImageKey = "red_button1.png" AndAlso Not m.D013.Visible, 3000), [Is].True, "floor 2 red, D013 blinks")
        OnUi(Sub()
                 ' Button1 is clicked through OnClick, so the click works even while the button is
                 ' hidden.
                 Click(m.Button1)
                 Assert.That(Not IsRed(m.D013) AndAlso m.D013.Visible AndAlso Not m.alarm(13) AndAlso Not m.alarm_tang(0), [Is].True, "D013 normal")
                 Assert.That(Floors(m), [Is].All.False)
                 Assert.That(m.Status.Text = "NORMAL" AndAlso Not IsRed(m.Status) AndAlso m.Status.Visible, [Is].True, "status normal")
             End Sub)
    End Sub

    <Test>
    Public Sub SoundButtonTogglesMute()
        Dim m = MonitorApp.Main()
        OnUi(Sub()
                 ' The image reference is kept so the check after the click compares by identity.
                 Dim unmuted = m.Cbutton2.BackgroundImage
                 m.Cbutton2.PerformClick()
                 Assert.That(m.mute AndAlso m.Cbutton2.BackgroundImage IsNot unmuted, [Is].True, "muted")
                 m.Cbutton2.PerformClick()
                 Assert.That(m.mute, [Is].False, "sound on again")
             End Sub)
    End Sub

    ''' <summary>The Test button, and each code's marker and floor at the floors' boundaries.</summary>
    <TestCase("D010", "D010", 1), TestCase("D011", "D011", 2), TestCase("D029", "D029", 2), TestCase("D030", "D030", 3),
     TestCase("D048", "D048", 3), TestCase("D049", "D049", 4), TestCase("D067", "D067", 4), TestCase("D068", "D068", 5),
     TestCase("D086", "D086", 5), TestCase("M120", "HSSD2", 2), TestCase("M139", "HSSD5", 5), TestCase("M140", "HSSD1_1", 1),
     TestCase("M144", "HSSD1_1", 1), TestCase("M145", "HSSD1_2", 1), TestCase("M149", "HSSD1_2", 1)>
    Public Sub TestButtonAlarmsTheCodesMarkerAndFloor(code As String, marker As String, floor As Integer)
        Dim m = MonitorApp.Main()
        OnUi(Sub()
                 ' Button1 resets first, so markers left red by earlier tests do not appear in
                 ' RedMarkers.
                 Click(m.Button1)
                 m.ComboBox3.Text = code
                 Click(m.Button10)
                 Dim red = RedMarkers(m)
                 ' Exactly one marker may be red: the mapped one. For example, M140 to M144 all
                 ' map to HSSD1_1, and M145 to M149 map to HSSD1_2.
                 Assert.That(red.Select(Function(c) c.Name), [Is].EqualTo({marker}))
                 ' Each flag must equal whether its floor is the expected one; for example, floor
                 ' 2 requires {False, True, False, False, False}.
                 Assert.That(Floors(m).Select(Function(f, i) f = (i + 1 = floor)), [Is].All.True)
                 Assert.That(m.Status.Text = "FIRE" AndAlso IsRed(m.Status), [Is].True, "status FIRE")
                 ' A second reset leaves the monitor in the normal state for the next case.
                 Click(m.Button1)
             End Sub)
    End Sub

    <Test>
    Public Sub DetectorOneStaysRedWhenAnotherCodeFollows()
        Dim m = MonitorApp.Main()
        OnUi(Sub()
                 Click(m.Button1)
                 For Each code In {"D001", "D045"}
                     m.ComboBox3.Text = code
                     Click(m.Button10)
                 Next
                 ' EquivalentTo ignores order; the first marker must stay red after the second
                 ' code arrives.
                 Assert.That(RedMarkers(m).Select(Function(c) c.Name), [Is].EquivalentTo({"D001", "D045"}))
                 Click(m.Button1)
             End Sub)
    End Sub

    ''' <summary>
    ''' Each code lies just outside a known range: D000 below D001, D087 above D086, and M150 above
    ''' M149.
    ''' </summary>
    <TestCase("D087"), TestCase("D000"), TestCase("M150")>
    Public Sub UnknownCodeChangesNoMarker(code As String)
        Dim m = MonitorApp.Main()
        OnUi(Sub()
                 Click(m.Button1)
                 m.ComboBox3.Text = code
                 Click(m.Button10)
                 Dim red = RedMarkers(m)
                 Assert.That(red, [Is].Empty)
                 Assert.That(Floors(m), [Is].All.False)
                 Click(m.Button1)
             End Sub)
    End Sub
End Class
