' Runs a detector display form. Text arriving on a serial port is appended to a shared buffer and
' scanned for an ALARM prefix or a SYSTEM NORMAL marker, which switches the display through
' system_alarm_1 or system_normal_1. Timer1 ticks once a second on the form's thread: it turns the
' alarmtang1 to alarmtang5 flags into red tab icons, jumps once to an alarming tab, plays or stops
' the siren, and moves buffered text into the log box. The port handler, the buttons and the timer
' share DataInCom, systemalarm, first_alarm, mute and the alarmtang flags. Loading resets that
' state, opens the port from saved settings, lists the ports and reads the log file before the
' first tick.
Namespace WindowsApplication1
Partial Public Class Main
    Inherits System.Windows.Forms.Form


#Region "su kien load form"

    ''' <summary>
    ''' Maximizing the window in Main_Load raises this event, so rs.FindAllControls has already run
    ''' by the first call.
    ''' </summary>
    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        rs.ResizeAllControls(Me)
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        systemalarm = False
        alarmtang1 = False
        alarmtang1 = False
        alarmtang1 = False
        alarmtang1 = False
        first_alarm = False
        DataInCom = ""
        rs.FindAllControls(Me)
        ' Commportsetup shows a message box whether it succeeds or fails, so one appears at every
        ' start.
        Commportsetup()
        GetSerialPortNames()
        Tab1.Show()
        Tab3.Hide()
        Tab1.Dock = DockStyle.Fill
        Me.WindowState = FormWindowState.Maximized
        ' Clearing the flags and images before the timer starts means the first tick finds no
        ' alarm left over.
        system_normal_1()
        Timer1.Enabled = True
        ' Data\_Log.txt must already exist under the startup folder, because StreamReader raises
        ' an exception for a missing file and the load handler does not catch it.
        loadfile()
        PictureBox2.SendToBack()
        PictureBox3.SendToBack()
        PictureBox4.SendToBack()
        PictureBox5.SendToBack()
        PictureBox6.SendToBack()
        ' This is the image Cbutton2_Click uses while mute is False.
        Cbutton2.BackgroundImage = My.Resources.sound_unmute

    End Sub
#End Region

    ''' <summary>
    ''' Shows Tab1 filling the form and returns Tab2 to its first page.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Tab3.Hide()
        Tab1.Show()
        Tab1.Dock = DockStyle.Fill
        Tab2.SelectedTab = Tab2_page1
        Tab2.Select()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        GroupBox1.Hide()
    End Sub


    ''' <summary>
    ''' Opens the settings page and fills both boxes from the saved values, so Button5_Click_1 saves
    ''' the current ones unless the user edits them.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Tab1.Hide()
        Tab3.Hide()
        Tab2.Show()
        Tab2.SelectedTab = Tab2_page2
        Tab2.Select()
        ComboBox1.Text = My.Settings.comport
        ComboBox2.Text = My.Settings.speed
    End Sub

#Region "su kien form"



    Private Sub StatusStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip2.ItemClicked

    End Sub

    ''' <summary>
    ''' Shows the log page, with TextBox1 filling Tab3.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Tab3.Show()
        Tab1.Hide()
        Tab3.Dock = DockStyle.Fill
        TextBox1.Dock = DockStyle.Fill
        Tab2.SelectedTab = Tab2_page1
        Tab2.Select()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub


    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click

        ' SerialPort does not allow PortName to change while the port is open, so it is closed
        ' before Commportsetup applies the new name and speed.
        SerialPort1.Close()
        My.Settings.comport = ComboBox1.Text
        My.Settings.speed = ComboBox2.Text
        Commportsetup()

    End Sub
#End Region


    Sub Commportsetup()
        ' A failure to apply the settings or to open only shows a message. The port stays closed
        ' and no data events arrive until the settings are saved again.
        Try
            With SerialPort1
                .PortName = My.Settings.comport
                ' The speed setting must be numeric text. A bad value, like an empty port name, is
                ' reported by the message below.
                .BaudRate = CInt(My.Settings.speed)
                ' Only the port name and the speed come from settings. The frame format and
                ' XON/XOFF flow control are fixed here and must match the sending device.
                .DataBits = 7
                .Parity = IO.Ports.Parity.None
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.XOnXOff
            End With

            SerialPort1.Open()
            ' RTS is raised only after a successful Open. A failed Open jumps to the Catch and
            ' leaves RTS as it was.
            SerialPort1.RtsEnable = True
            MessageBox.Show(" Đã lưu ")
        Catch ex As Exception
            MessageBox.Show("Vào phần cài đặt để kiểm tra lại cổng Serial:   " & ex.Message)
        End Try

    End Sub

#Region "lay du lieu tu COM "

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim ALARM_NOW As String = "ALARM"
        ' The one-second wait lets more of a message reach the buffer before it is read. It blocks
        ' only the port's event thread.
        Threading.Thread.Sleep(1000)
        ' ReadExisting empties the input buffer, so the next event starts from new data; bytes
        ' that arrive after it wait for that event.
        Dim str = SerialPort1.ReadExisting()
        Dim prefix As String
        Dim pccc As String
        ' This event runs on a thread of the port, while the log text and the controls belong to
        ' the form's thread: the rest runs there (Invoke), between two timer ticks.
        Me.Invoke(New MethodInvoker(Sub()
            ' DataInCom keeps growing across events until the next timer tick moves it into
            ' TextBox1 and empties it.
            DataInCom = DataInCom + str
            ' This adds the whole unflushed buffer, not just this read. Timer1_Tick clears logtext
            ' on every tick.
            logtext = logtext + DataInCom
            ' Both substrings come from this read alone. For a read ending in "X123", pccc is
            ' "X123".
            prefix = Strings.Left(str, 5)
            pccc = Strings.Right(str, 4)
            Dim S_normal As String
            ' Mid is 1-based, so this takes characters 42 to 54. A read shorter than 42 characters
            ' gives an empty string and never matches.
            S_normal = Mid(str, 42, 13)
            ' The two tests are independent. A read that holds both an ALARM prefix and the normal
            ' marker runs the alarm first and then the normal reset, so the normal state wins.
            If prefix = ALARM_NOW Then
                system_alarm_1(pccc)
                Status.BackgroundImage = My.Resources.Red_duoisan
                systemalarm = True
                first_alarm = True
            End If
            If S_normal = "SYSTEM NORMAL" Then
                system_normal_1()
                Status.BackgroundImage = My.Resources.gr
                systemalarm = False
                first_alarm = False
            End If
        End Sub))
    End Sub


#End Region

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer and enabling it again at the end restarts the count, so the next
        ' tick comes a full interval after this work ends.
        Timer1.Enabled = False
        ' The flags are checked in order 1 to 5, and each one that is set while first_alarm is set
        ' moves the selection. With alarmtang2 and alarmtang4 set, SelectedIndex becomes 1 and
        ' then 3, ending on the fourth page.
        If alarmtang1 = True Then
            Tab1_Page1.ImageKey = "red_button1.png"
            If first_alarm = True Then
                Tab1.SelectedIndex = 0
            End If

        End If
        If alarmtang2 = True Then
            Tab1_Page2.ImageKey = "red_button1.png"
            If first_alarm = True Then
                Tab1.SelectedIndex = 1
            End If


        End If
        If alarmtang3 = True Then
            Tab1_Page3.ImageKey = "red_button1.png"
            If first_alarm = True Then
                Tab1.SelectedIndex = 2
            End If


        End If
        If alarmtang4 = True Then
            Tab1_Page4.ImageKey = "red_button1.png"
            If first_alarm = True Then
                Tab1.SelectedIndex = 3
            End If


        End If
        If alarmtang5 = True Then
            Tab1_Page5.ImageKey = "red_button1.png"
            If first_alarm = True Then
                Tab1.SelectedIndex = 4
            End If


        End If
        ' Clearing first_alarm here makes the tab jump happen on one tick only, so afterwards the
        ' user can change tabs freely.
        first_alarm = False
        If systemalarm = True Then


            Status.BackgroundImage = My.Resources.Red_duoisan



            If mute = False Then

                Try

                    ' Audio.Play starts the file in the background and returns. Calling it again
                    ' each second restarts the sound, and a missing or unreadable file is ignored.
                    My.Computer.Audio.Play(Application.StartupPath & "\sound\fire_alarm.wav")

                Catch ex As Exception

                End Try

            Else

                ' While muted, any sound still playing is stopped on every tick of an alarm.
                My.Computer.Audio.Stop()
            End If
        End If


        flashing.flashing_daubao()


        ' The first tick uses the interval set for Timer1 elsewhere. From then on the tick comes
        ' every 1000 ms.
        Timer1.Interval = 1000

        ' A buffer of just one character is not moved. It stays until more text arrives.
        If DataInCom.Length > 1 Then
            TextBox1.Text = TextBox1.Text + DataInCom

            TextBox1.ScrollToCaret()
            DataInCom = ""
        End If

        Timer1.Enabled = True
        logtext = ""
    End Sub

    ''' <summary>
    ''' Test: raises the alarm display for the address typed or chosen in ComboBox3, without any
    ''' serial input.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Status.BackgroundImage = My.Resources.Red_duoisan
        Status.Text = "FIRE"
        system_alarm_1(ComboBox3.Text)
    End Sub

    ''' <summary>
    ''' RESET: returns the whole display to the normal state, as a SYSTEM NORMAL message does.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        system_normal_1()
        first_alarm = False
    End Sub

    ''' <summary>
    ''' Turns the siren off or on again: Timer1_Tick stops the sound while mute is set. The button
    ''' shows its designer image while muted and sound_unmute otherwise.
    ''' </summary>
    Private Sub Cbutton2_Click(sender As Object, e As EventArgs) Handles Cbutton2.Click
        mute = Not mute
        If mute = True Then
            ' The muted image is read by key from the form's own resource file rather than from
            ' My.Resources.
            Cbutton2.BackgroundImage = CType(New System.ComponentModel.ComponentResourceManager(GetType(Main)).GetObject("Cbutton2.BackgroundImage"), System.Drawing.Image)
        Else
            Cbutton2.BackgroundImage = My.Resources.sound_unmute
        End If
    End Sub

    ''' <summary>
    ''' Clicking detector D013 raises its alarm on the display, as the Test button does for a chosen
    ''' address.
    ''' </summary>
    Private Sub D013_Click(sender As Object, e As EventArgs) Handles D013.Click
        ' The control's name, "D013", is passed where the serial handler passes the last four
        ' characters of a read.
        system_alarm_1(D013.Name)
    End Sub

#Region "load thanh phần"
    Sub GetSerialPortNames()

        ' Get a list of serial port names.

        For Each sp As String In My.Computer.Ports.SerialPortNames
            ' Items are added without clearing the list. Since this runs only at load, ports
            ' connected later appear only after a restart.
            ComboBox1.Items.Add(sp)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The StreamWriter created from a path replaces the file's contents. WriteLine adds a line
    ''' break, so "A" saved, loaded and saved again becomes "A" followed by two line breaks.
    ''' </summary>
    Sub autoSave()
        Dim file = Application.StartupPath & "\Data\" & "_Log" & ".txt"
        Dim rw As IO.TextWriter
        rw = New IO.StreamWriter(file)
        rw.WriteLine(TextBox1.Text)

        rw.Close()
    End Sub

    Sub loadfile()
        Dim file = Application.StartupPath & "\Data\" & "_Log" & ".txt"
        Dim rw As IO.TextReader
        rw = New IO.StreamReader(file)
        TextBox1.Text = rw.ReadToEnd
        rw.Close()
    End Sub

    Sub debug_chuoi(ByVal chuoi As String, ByVal pccc As String)
        ' No line break is added. For pccc "D013" and chuoi "X", the log gains "D013: X" straight
        ' after its last character.
        TextBox1.Text = TextBox1.Text + pccc + ": " + chuoi
        TextBox1.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Returns the whole display to the normal state: every detector and HSSD button gets its
    ''' normal image and is made visible, and all five floor flags and tab icons are reset. The
    ''' status is shown as NORMAL, and the alarm and hssd_alarm arrays are cleared.
    ''' </summary>
    Sub system_normal_1()

        ' The images alternate by block: ten detectors with Green_trentran, one or two HSSD
        ' buttons, nine with glossy_lime_green3, then ten Green_trentran again, and so on up to
        ' D086 and HSSD5.
        D001.BackgroundImage = My.Resources.Green_trentran
        D002.BackgroundImage = My.Resources.Green_trentran
        D003.BackgroundImage = My.Resources.Green_trentran
        D004.BackgroundImage = My.Resources.Green_trentran
        D005.BackgroundImage = My.Resources.Green_trentran
        D006.BackgroundImage = My.Resources.Green_trentran
        D007.BackgroundImage = My.Resources.Green_trentran
        D008.BackgroundImage = My.Resources.Green_trentran
        D009.BackgroundImage = My.Resources.Green_trentran
        D010.BackgroundImage = My.Resources.Green_trentran
        HSSD1_1.BackgroundImage = My.Resources.hssd_normal
        HSSD1_2.BackgroundImage = My.Resources.hssd_normal
        D011.BackgroundImage = My.Resources.glossy_lime_green3
        D012.BackgroundImage = My.Resources.glossy_lime_green3
        D013.BackgroundImage = My.Resources.glossy_lime_green3
        D014.BackgroundImage = My.Resources.glossy_lime_green3
        D015.BackgroundImage = My.Resources.glossy_lime_green3
        D016.BackgroundImage = My.Resources.glossy_lime_green3
        D017.BackgroundImage = My.Resources.glossy_lime_green3
        D018.BackgroundImage = My.Resources.glossy_lime_green3
        D019.BackgroundImage = My.Resources.glossy_lime_green3
        D020.BackgroundImage = My.Resources.Green_trentran
        D021.BackgroundImage = My.Resources.Green_trentran
        D022.BackgroundImage = My.Resources.Green_trentran
        D023.BackgroundImage = My.Resources.Green_trentran
        D024.BackgroundImage = My.Resources.Green_trentran
        D025.BackgroundImage = My.Resources.Green_trentran
        D026.BackgroundImage = My.Resources.Green_trentran
        D027.BackgroundImage = My.Resources.Green_trentran
        D028.BackgroundImage = My.Resources.Green_trentran
        D029.BackgroundImage = My.Resources.Green_trentran
        HSSD2.BackgroundImage = My.Resources.hssd_normal
        D030.BackgroundImage = My.Resources.glossy_lime_green3
        D031.BackgroundImage = My.Resources.glossy_lime_green3
        D032.BackgroundImage = My.Resources.glossy_lime_green3
        D033.BackgroundImage = My.Resources.glossy_lime_green3
        D034.BackgroundImage = My.Resources.glossy_lime_green3
        D035.BackgroundImage = My.Resources.glossy_lime_green3
        D036.BackgroundImage = My.Resources.glossy_lime_green3
        D037.BackgroundImage = My.Resources.glossy_lime_green3
        D038.BackgroundImage = My.Resources.glossy_lime_green3
        D039.BackgroundImage = My.Resources.Green_trentran
        D040.BackgroundImage = My.Resources.Green_trentran
        D041.BackgroundImage = My.Resources.Green_trentran
        D042.BackgroundImage = My.Resources.Green_trentran
        D043.BackgroundImage = My.Resources.Green_trentran
        D044.BackgroundImage = My.Resources.Green_trentran
        D045.BackgroundImage = My.Resources.Green_trentran
        D046.BackgroundImage = My.Resources.Green_trentran
        D047.BackgroundImage = My.Resources.Green_trentran
        D048.BackgroundImage = My.Resources.Green_trentran
        HSSD3.BackgroundImage = My.Resources.hssd_normal
        D049.BackgroundImage = My.Resources.glossy_lime_green3
        D050.BackgroundImage = My.Resources.glossy_lime_green3
        D051.BackgroundImage = My.Resources.glossy_lime_green3
        D052.BackgroundImage = My.Resources.glossy_lime_green3
        D053.BackgroundImage = My.Resources.glossy_lime_green3
        D054.BackgroundImage = My.Resources.glossy_lime_green3
        D055.BackgroundImage = My.Resources.glossy_lime_green3
        D056.BackgroundImage = My.Resources.glossy_lime_green3
        D057.BackgroundImage = My.Resources.glossy_lime_green3
        D058.BackgroundImage = My.Resources.Green_trentran
        D059.BackgroundImage = My.Resources.Green_trentran
        D060.BackgroundImage = My.Resources.Green_trentran
        D061.BackgroundImage = My.Resources.Green_trentran
        D062.BackgroundImage = My.Resources.Green_trentran
        D063.BackgroundImage = My.Resources.Green_trentran
        D064.BackgroundImage = My.Resources.Green_trentran
        D065.BackgroundImage = My.Resources.Green_trentran
        D066.BackgroundImage = My.Resources.Green_trentran
        D067.BackgroundImage = My.Resources.Green_trentran
        HSSD4.BackgroundImage = My.Resources.hssd_normal
        D068.BackgroundImage = My.Resources.glossy_lime_green3
        D069.BackgroundImage = My.Resources.glossy_lime_green3
        D070.BackgroundImage = My.Resources.glossy_lime_green3
        D071.BackgroundImage = My.Resources.glossy_lime_green3
        D072.BackgroundImage = My.Resources.glossy_lime_green3
        D073.BackgroundImage = My.Resources.glossy_lime_green3
        D074.BackgroundImage = My.Resources.glossy_lime_green3
        D075.BackgroundImage = My.Resources.glossy_lime_green3
        D076.BackgroundImage = My.Resources.glossy_lime_green3
        D077.BackgroundImage = My.Resources.Green_trentran
        D078.BackgroundImage = My.Resources.Green_trentran
        D079.BackgroundImage = My.Resources.Green_trentran
        D080.BackgroundImage = My.Resources.Green_trentran
        D081.BackgroundImage = My.Resources.Green_trentran
        D082.BackgroundImage = My.Resources.Green_trentran
        D083.BackgroundImage = My.Resources.Green_trentran
        D084.BackgroundImage = My.Resources.Green_trentran
        D085.BackgroundImage = My.Resources.Green_trentran
        D086.BackgroundImage = My.Resources.Green_trentran
        HSSD5.BackgroundImage = My.Resources.hssd_normal


        ' All 86 detector buttons and all six HSSD buttons are made visible again.
        D001.Visible = True
        D002.Visible = True
        D003.Visible = True
        D004.Visible = True
        D005.Visible = True
        D006.Visible = True
        D007.Visible = True
        D008.Visible = True
        D009.Visible = True
        D010.Visible = True
        D011.Visible = True
        D012.Visible = True
        D013.Visible = True
        D014.Visible = True
        D015.Visible = True
        D016.Visible = True
        D017.Visible = True
        D018.Visible = True
        D019.Visible = True
        D020.Visible = True
        D021.Visible = True
        D022.Visible = True
        D023.Visible = True
        D024.Visible = True
        D025.Visible = True
        D026.Visible = True
        D027.Visible = True
        D028.Visible = True
        D029.Visible = True
        D030.Visible = True
        D031.Visible = True
        D032.Visible = True
        D033.Visible = True
        D034.Visible = True
        D035.Visible = True
        D036.Visible = True
        D037.Visible = True
        D038.Visible = True
        D039.Visible = True
        D040.Visible = True
        D041.Visible = True
        D042.Visible = True
        D043.Visible = True
        D044.Visible = True
        D045.Visible = True
        D046.Visible = True
        D047.Visible = True
        D048.Visible = True
        D049.Visible = True
        D050.Visible = True
        D051.Visible = True
        D052.Visible = True
        D053.Visible = True
        D054.Visible = True
        D055.Visible = True
        D056.Visible = True
        D057.Visible = True
        D058.Visible = True
        D059.Visible = True
        D060.Visible = True
        D061.Visible = True
        D062.Visible = True
        D063.Visible = True
        D064.Visible = True
        D065.Visible = True
        D066.Visible = True
        D067.Visible = True
        D068.Visible = True
        D069.Visible = True
        D070.Visible = True
        D071.Visible = True
        D072.Visible = True
        D073.Visible = True
        D074.Visible = True
        D075.Visible = True
        D076.Visible = True
        D077.Visible = True
        D078.Visible = True
        D079.Visible = True
        D080.Visible = True
        D081.Visible = True
        D082.Visible = True
        D083.Visible = True
        D084.Visible = True
        D085.Visible = True
        D086.Visible = True
        HSSD1_1.Visible = True
        HSSD1_2.Visible = True
        HSSD2.Visible = True
        HSSD3.Visible = True
        HSSD4.Visible = True
        HSSD5.Visible = True

        alarmtang1 = False
        alarmtang2 = False
        alarmtang3 = False
        alarmtang4 = False
        alarmtang5 = False
        ' Timer1_Tick only ever switches these icons to red, so this is the only place in this
        ' file that turns them back to green.
        Tab1_Page1.ImageKey = "Green_trentran.png"
        Tab1_Page2.ImageKey = "Green_trentran.png"
        Tab1_Page3.ImageKey = "Green_trentran.png"
        Tab1_Page4.ImageKey = "Green_trentran.png"
        Tab1_Page5.ImageKey = "Green_trentran.png"
        systemalarm = False
        Status.Visible = True
        Status.BackgroundImage = My.Resources.gr
        alarm_tang(0) = False
        Status.Text = "NORMAL"

        ' Both loops run up to Length - 1, so they follow whatever size the arrays have, and an
        ' empty array is skipped.
        For i As Integer = 0 To alarm.Length - 1 Step 1
            alarm(i) = False
        Next i

        For i As Integer = 0 To hssd_alarm.Length - 1 Step 1
            hssd_alarm(i) = False
        Next i


    End Sub

End Class
End Namespace
