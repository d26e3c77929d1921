Imports System.IO.Ports

Namespace WindowsApplication1
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Tab2 = New System.Windows.Forms.TabControl()
        Me.Tab2_page1 = New System.Windows.Forms.TabPage()
        Me.Cbutton2 = New WindowsApplication1.Cbutton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.buttonimage = New System.Windows.Forms.ImageList(Me.components)
        Me.Status = New WindowsApplication1.Cbutton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Tab2_page2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Tab1 = New System.Windows.Forms.TabControl()
        Me.Tab1_Page1 = New System.Windows.Forms.TabPage()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.HSSD1_2 = New System.Windows.Forms.Button()
        Me.HSSD1_1 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Cbutton11 = New WindowsApplication1.Cbutton()
        Me.Cbutton12 = New WindowsApplication1.Cbutton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.D002 = New WindowsApplication1.Cbutton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.D008 = New WindowsApplication1.Cbutton()
        Me.D001 = New WindowsApplication1.Cbutton()
        Me.D007 = New WindowsApplication1.Cbutton()
        Me.D003 = New WindowsApplication1.Cbutton()
        Me.D006 = New WindowsApplication1.Cbutton()
        Me.D009 = New WindowsApplication1.Cbutton()
        Me.D010 = New WindowsApplication1.Cbutton()
        Me.D005 = New WindowsApplication1.Cbutton()
        Me.D004 = New WindowsApplication1.Cbutton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Tab1_Page2 = New System.Windows.Forms.TabPage()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.HSSD2 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Cbutton9 = New WindowsApplication1.Cbutton()
        Me.Cbutton10 = New WindowsApplication1.Cbutton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.D029 = New WindowsApplication1.Cbutton()
        Me.D019 = New WindowsApplication1.Cbutton()
        Me.D018 = New WindowsApplication1.Cbutton()
        Me.D016 = New WindowsApplication1.Cbutton()
        Me.D023 = New WindowsApplication1.Cbutton()
        Me.D015 = New WindowsApplication1.Cbutton()
        Me.D013 = New WindowsApplication1.Cbutton()
        Me.D014 = New WindowsApplication1.Cbutton()
        Me.D017 = New WindowsApplication1.Cbutton()
        Me.D011 = New WindowsApplication1.Cbutton()
        Me.D012 = New WindowsApplication1.Cbutton()
        Me.D024 = New WindowsApplication1.Cbutton()
        Me.D020 = New WindowsApplication1.Cbutton()
        Me.D021 = New WindowsApplication1.Cbutton()
        Me.D022 = New WindowsApplication1.Cbutton()
        Me.D025 = New WindowsApplication1.Cbutton()
        Me.D028 = New WindowsApplication1.Cbutton()
        Me.D027 = New WindowsApplication1.Cbutton()
        Me.D026 = New WindowsApplication1.Cbutton()
        Me.Tab1_Page3 = New System.Windows.Forms.TabPage()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.HSSD3 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Cbutton7 = New WindowsApplication1.Cbutton()
        Me.Cbutton8 = New WindowsApplication1.Cbutton()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.D048 = New WindowsApplication1.Cbutton()
        Me.D038 = New WindowsApplication1.Cbutton()
        Me.D037 = New WindowsApplication1.Cbutton()
        Me.D035 = New WindowsApplication1.Cbutton()
        Me.D036 = New WindowsApplication1.Cbutton()
        Me.D041 = New WindowsApplication1.Cbutton()
        Me.D030 = New WindowsApplication1.Cbutton()
        Me.D031 = New WindowsApplication1.Cbutton()
        Me.D034 = New WindowsApplication1.Cbutton()
        Me.D033 = New WindowsApplication1.Cbutton()
        Me.D032 = New WindowsApplication1.Cbutton()
        Me.D039 = New WindowsApplication1.Cbutton()
        Me.D040 = New WindowsApplication1.Cbutton()
        Me.D042 = New WindowsApplication1.Cbutton()
        Me.D043 = New WindowsApplication1.Cbutton()
        Me.D044 = New WindowsApplication1.Cbutton()
        Me.D047 = New WindowsApplication1.Cbutton()
        Me.D046 = New WindowsApplication1.Cbutton()
        Me.D045 = New WindowsApplication1.Cbutton()
        Me.Tab1_Page4 = New System.Windows.Forms.TabPage()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.HSSD4 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Cbutton4 = New WindowsApplication1.Cbutton()
        Me.Cbutton3 = New WindowsApplication1.Cbutton()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.D057 = New WindowsApplication1.Cbutton()
        Me.D056 = New WindowsApplication1.Cbutton()
        Me.D054 = New WindowsApplication1.Cbutton()
        Me.D055 = New WindowsApplication1.Cbutton()
        Me.D049 = New WindowsApplication1.Cbutton()
        Me.D050 = New WindowsApplication1.Cbutton()
        Me.D053 = New WindowsApplication1.Cbutton()
        Me.D052 = New WindowsApplication1.Cbutton()
        Me.D051 = New WindowsApplication1.Cbutton()
        Me.D058 = New WindowsApplication1.Cbutton()
        Me.D059 = New WindowsApplication1.Cbutton()
        Me.D061 = New WindowsApplication1.Cbutton()
        Me.D060 = New WindowsApplication1.Cbutton()
        Me.D062 = New WindowsApplication1.Cbutton()
        Me.D063 = New WindowsApplication1.Cbutton()
        Me.D067 = New WindowsApplication1.Cbutton()
        Me.D066 = New WindowsApplication1.Cbutton()
        Me.D065 = New WindowsApplication1.Cbutton()
        Me.D064 = New WindowsApplication1.Cbutton()
        Me.Tab1_Page5 = New System.Windows.Forms.TabPage()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.HSSD5 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Cbutton5 = New WindowsApplication1.Cbutton()
        Me.Cbutton6 = New WindowsApplication1.Cbutton()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.D086 = New WindowsApplication1.Cbutton()
        Me.D076 = New WindowsApplication1.Cbutton()
        Me.D075 = New WindowsApplication1.Cbutton()
        Me.D068 = New WindowsApplication1.Cbutton()
        Me.D069 = New WindowsApplication1.Cbutton()
        Me.D073 = New WindowsApplication1.Cbutton()
        Me.D074 = New WindowsApplication1.Cbutton()
        Me.D072 = New WindowsApplication1.Cbutton()
        Me.D071 = New WindowsApplication1.Cbutton()
        Me.D070 = New WindowsApplication1.Cbutton()
        Me.D077 = New WindowsApplication1.Cbutton()
        Me.D078 = New WindowsApplication1.Cbutton()
        Me.D079 = New WindowsApplication1.Cbutton()
        Me.D080 = New WindowsApplication1.Cbutton()
        Me.D081 = New WindowsApplication1.Cbutton()
        Me.D082 = New WindowsApplication1.Cbutton()
        Me.D085 = New WindowsApplication1.Cbutton()
        Me.D084 = New WindowsApplication1.Cbutton()
        Me.D083 = New WindowsApplication1.Cbutton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Tab3 = New System.Windows.Forms.TabControl()
        Me.Tab3_log = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.circle_button = New System.Windows.Forms.ImageList(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.Tab2_page1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Tab2_page2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.Tab1_Page1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab1_Page2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab1_Page3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab1_Page4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab1_Page5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab3.SuspendLayout()
        Me.Tab3_log.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.StatusStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StatusStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1143, 616)
        Me.SplitContainer1.SplitterDistance = 71
        Me.SplitContainer1.TabIndex = 0
        '
        'Button7
        '
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.ImageKey = "setting.png"
        Me.Button7.ImageList = Me.ImageList2
        Me.Button7.Location = New System.Drawing.Point(3, 212)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(64, 84)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Settings"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "setting.png")
        Me.ImageList2.Images.SetKeyName(1, "log.png")
        Me.ImageList2.Images.SetKeyName(2, "images.png")
        Me.ImageList2.Images.SetKeyName(3, "images (1).png")
        '
        'Button6
        '
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button6.ImageKey = "log.png"
        Me.Button6.ImageList = Me.ImageList2
        Me.Button6.Location = New System.Drawing.Point(3, 111)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 79)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Log"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.ImageKey = "images.png"
        Me.Button4.ImageList = Me.ImageList2
        Me.Button4.Location = New System.Drawing.Point(3, 12)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(64, 74)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "NHA 6T"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 594)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(71, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.SplitContainer2.Panel1.Controls.Add(Me.Tab2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Tab1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Tab3)
        Me.SplitContainer2.Size = New System.Drawing.Size(1068, 594)
        Me.SplitContainer2.SplitterDistance = 106
        Me.SplitContainer2.TabIndex = 1
        '
        'Tab2
        '
        Me.Tab2.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.Tab2.Controls.Add(Me.Tab2_page1)
        Me.Tab2.Controls.Add(Me.Tab2_page2)
        Me.Tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab2.Location = New System.Drawing.Point(0, 0)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.SelectedIndex = 0
        Me.Tab2.Size = New System.Drawing.Size(106, 594)
        Me.Tab2.TabIndex = 0
        '
        'Tab2_page1
        '
        Me.Tab2_page1.BackColor = System.Drawing.Color.Transparent
        Me.Tab2_page1.Controls.Add(Me.Cbutton2)
        Me.Tab2_page1.Controls.Add(Me.GroupBox8)
        Me.Tab2_page1.Controls.Add(Me.GroupBox1)
        Me.Tab2_page1.Location = New System.Drawing.Point(4, 4)
        Me.Tab2_page1.Name = "Tab2_page1"
        Me.Tab2_page1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2_page1.Size = New System.Drawing.Size(98, 568)
        Me.Tab2_page1.TabIndex = 0
        '
        'Cbutton2
        '
        Me.Cbutton2.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton2.BackgroundImage = CType(resources.GetObject("Cbutton2.BackgroundImage"), System.Drawing.Image)
        Me.Cbutton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton2.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton2.FlatAppearance.BorderSize = 0
        Me.Cbutton2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton2.Location = New System.Drawing.Point(6, 333)
        Me.Cbutton2.Name = "Cbutton2"
        Me.Cbutton2.Size = New System.Drawing.Size(86, 83)
        Me.Cbutton2.TabIndex = 5
        Me.Cbutton2.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.ComboBox3)
        Me.GroupBox8.Controls.Add(Me.Label101)
        Me.GroupBox8.Controls.Add(Me.Button10)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 422)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(86, 106)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Test"
        Me.GroupBox8.Visible = False
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"D001", "D002", "D003", "D004", "D005", "D006", "D007", "D008", "D009", "D010", "D011", "D012", "D013", "D014", "D015", "D016", "D017", "D018", "D019", "D020", "D021", "D022", "D023", "D024", "D025", "D026", "D027", "D028", "D029", "D030", "D031", "D032", "D033", "D034", "D035", "D036", "D037", "D038", "D039", "D040", "D041", "D042", "D043", "D044", "D045", "D046", "D047", "D048", "D049", "D050", "D051", "D052", "D053", "D054", "D055", "D056", "D057", "D058", "D059", "D060", "D061", "D062", "D063", "D064", "D065", "D066", "D067", "D068", "D069", "D070", "D071", "D072", "D073", "D074", "D075", "D076", "D077", "D078", "D079", "D080", "D081", "D082", "D083", "D084", "D085", "D086"})
        Me.ComboBox3.Location = New System.Drawing.Point(9, 47)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox3.TabIndex = 44
        Me.ComboBox3.Text = "D001"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(-1, 25)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(83, 13)
        Me.Label101.TabIndex = 43
        Me.Label101.Text = "Địa chỉ đầu báo"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(9, 74)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(71, 23)
        Me.Button10.TabIndex = 41
        Me.Button10.Text = "Test"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(90, 286)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageKey = "images.jpg"
        Me.Button1.ImageList = Me.buttonimage
        Me.Button1.Location = New System.Drawing.Point(5, 128)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "RESET"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'buttonimage
        '
        Me.buttonimage.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.buttonimage.ImageSize = New System.Drawing.Size(72, 37)
        Me.buttonimage.TransparentColor = System.Drawing.Color.Transparent
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.Color.Transparent
        Me.Status.BackgroundImage = My.Resources.Resources.gr
        Me.Status.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Status.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Status.FlatAppearance.BorderSize = 0
        Me.Status.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Status.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Status.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Status.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.Color.Navy
        Me.Status.Location = New System.Drawing.Point(0, 2)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(87, 92)
        Me.Status.TabIndex = 29
        Me.Status.Text = "NORMAL"
        Me.Status.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(6, 235)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 37)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "ACK"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImageKey = "images.jpg"
        Me.Button2.ImageList = Me.buttonimage
        Me.Button2.Location = New System.Drawing.Point(6, 180)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "SILENT"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Tab2_page2
        '
        Me.Tab2_page2.Controls.Add(Me.GroupBox2)
        Me.Tab2_page2.Location = New System.Drawing.Point(4, 4)
        Me.Tab2_page2.Name = "Tab2_page2"
        Me.Tab2_page2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2_page2.Size = New System.Drawing.Size(98, 568)
        Me.Tab2_page2.TabIndex = 1
        Me.Tab2_page2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(88, 191)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Settings"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(6, 150)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Save"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Speed:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Port:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.ComboBox2.Location = New System.Drawing.Point(6, 105)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(7, 47)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.Tab1.Controls.Add(Me.Tab1_Page1)
        Me.Tab1.Controls.Add(Me.Tab1_Page2)
        Me.Tab1.Controls.Add(Me.Tab1_Page3)
        Me.Tab1.Controls.Add(Me.Tab1_Page4)
        Me.Tab1.Controls.Add(Me.Tab1_Page5)
        Me.Tab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab1.ImageList = Me.ImageList1
        Me.Tab1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Tab1.ItemSize = New System.Drawing.Size(40, 42)
        Me.Tab1.Location = New System.Drawing.Point(3, 4)
        Me.Tab1.Multiline = True
        Me.Tab1.Name = "Tab1"
        Me.Tab1.SelectedIndex = 0
        Me.Tab1.ShowToolTips = True
        Me.Tab1.Size = New System.Drawing.Size(944, 529)
        Me.Tab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.Tab1.TabIndex = 0
        '
        'Tab1_Page1
        '
        Me.Tab1_Page1.BackColor = System.Drawing.Color.Transparent
        Me.Tab1_Page1.Controls.Add(Me.Label103)
        Me.Tab1_Page1.Controls.Add(Me.Label102)
        Me.Tab1_Page1.Controls.Add(Me.HSSD1_2)
        Me.Tab1_Page1.Controls.Add(Me.HSSD1_1)
        Me.Tab1_Page1.Controls.Add(Me.Button8)
        Me.Tab1_Page1.Controls.Add(Me.GroupBox7)
        Me.Tab1_Page1.Controls.Add(Me.Label13)
        Me.Tab1_Page1.Controls.Add(Me.Label12)
        Me.Tab1_Page1.Controls.Add(Me.Label11)
        Me.Tab1_Page1.Controls.Add(Me.Label10)
        Me.Tab1_Page1.Controls.Add(Me.Label9)
        Me.Tab1_Page1.Controls.Add(Me.Label8)
        Me.Tab1_Page1.Controls.Add(Me.Label7)
        Me.Tab1_Page1.Controls.Add(Me.Label6)
        Me.Tab1_Page1.Controls.Add(Me.Label5)
        Me.Tab1_Page1.Controls.Add(Me.D002)
        Me.Tab1_Page1.Controls.Add(Me.Label2)
        Me.Tab1_Page1.Controls.Add(Me.D008)
        Me.Tab1_Page1.Controls.Add(Me.D001)
        Me.Tab1_Page1.Controls.Add(Me.D007)
        Me.Tab1_Page1.Controls.Add(Me.D003)
        Me.Tab1_Page1.Controls.Add(Me.D006)
        Me.Tab1_Page1.Controls.Add(Me.D009)
        Me.Tab1_Page1.Controls.Add(Me.D010)
        Me.Tab1_Page1.Controls.Add(Me.D005)
        Me.Tab1_Page1.Controls.Add(Me.D004)
        Me.Tab1_Page1.Controls.Add(Me.PictureBox2)
        Me.Tab1_Page1.ImageKey = "Green_trentran.png"
        Me.Tab1_Page1.Location = New System.Drawing.Point(4, 4)
        Me.Tab1_Page1.Name = "Tab1_Page1"
        Me.Tab1_Page1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1_Page1.Size = New System.Drawing.Size(936, 479)
        Me.Tab1_Page1.TabIndex = 0
        Me.Tab1_Page1.Text = "TẦNG 1"
        Me.Tab1_Page1.ToolTipText = "Tầng 1"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label103.Location = New System.Drawing.Point(629, 246)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(74, 16)
        Me.Label103.TabIndex = 45
        Me.Label103.Text = "HSSD1_2"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label102.Location = New System.Drawing.Point(629, 157)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(74, 16)
        Me.Label102.TabIndex = 44
        Me.Label102.Text = "HSSD1_1"
        '
        'HSSD1_2
        '
        Me.HSSD1_2.BackColor = System.Drawing.Color.Blue
        Me.HSSD1_2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.HSSD1_2.Location = New System.Drawing.Point(679, 224)
        Me.HSSD1_2.Name = "HSSD1_2"
        Me.HSSD1_2.Size = New System.Drawing.Size(24, 38)
        Me.HSSD1_2.TabIndex = 43
        Me.HSSD1_2.UseVisualStyleBackColor = False
        '
        'HSSD1_1
        '
        Me.HSSD1_1.BackColor = System.Drawing.Color.Blue
        Me.HSSD1_1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.HSSD1_1.Location = New System.Drawing.Point(679, 133)
        Me.HSSD1_1.Name = "HSSD1_1"
        Me.HSSD1_1.Size = New System.Drawing.Size(24, 40)
        Me.HSSD1_1.TabIndex = 42
        Me.HSSD1_1.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(11, 12)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label99)
        Me.GroupBox7.Controls.Add(Me.Label100)
        Me.GroupBox7.Controls.Add(Me.Cbutton11)
        Me.GroupBox7.Controls.Add(Me.Cbutton12)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 397)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(158, 76)
        Me.GroupBox7.TabIndex = 40
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ghi chú:"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(39, 57)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(109, 16)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Đầu báo trên trần"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(39, 25)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(106, 16)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "Đầu báo âm sàn"
        '
        'Cbutton11
        '
        Me.Cbutton11.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton11.BackgroundImage = CType(resources.GetObject("Cbutton11.BackgroundImage"), System.Drawing.Image)
        Me.Cbutton11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton11.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton11.FlatAppearance.BorderSize = 0
        Me.Cbutton11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton11.Location = New System.Drawing.Point(6, 52)
        Me.Cbutton11.Name = "Cbutton11"
        Me.Cbutton11.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton11.TabIndex = 40
        Me.Cbutton11.Text = "U"
        Me.Cbutton11.UseVisualStyleBackColor = False
        '
        'Cbutton12
        '
        Me.Cbutton12.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton12.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.Cbutton12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton12.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton12.FlatAppearance.BorderSize = 0
        Me.Cbutton12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton12.Location = New System.Drawing.Point(6, 21)
        Me.Cbutton12.Name = "Cbutton12"
        Me.Cbutton12.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton12.TabIndex = 40
        Me.Cbutton12.Text = "D"
        Me.Cbutton12.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(724, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 16)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "D010"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(786, 277)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "D009"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(561, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 16)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "D008"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(401, 277)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 16)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "D007"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(201, 277)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 16)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "D006"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(224, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 16)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "D005"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(338, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "D004"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(441, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "D003"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(577, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "D002"
        '
        'D002
        '
        Me.D002.BackColor = System.Drawing.Color.Transparent
        Me.D002.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D002.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D002.FlatAppearance.BorderSize = 0
        Me.D002.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D002.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D002.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D002.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D002.Location = New System.Drawing.Point(580, 103)
        Me.D002.Name = "D002"
        Me.D002.Size = New System.Drawing.Size(24, 24)
        Me.D002.TabIndex = 19
        Me.D002.Text = "U"
        Me.D002.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(658, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "D001"
        '
        'D008
        '
        Me.D008.BackColor = System.Drawing.Color.Transparent
        Me.D008.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D008.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D008.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D008.FlatAppearance.BorderSize = 0
        Me.D008.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D008.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D008.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D008.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D008.Location = New System.Drawing.Point(580, 250)
        Me.D008.Name = "D008"
        Me.D008.Size = New System.Drawing.Size(24, 24)
        Me.D008.TabIndex = 17
        Me.D008.Text = "U"
        Me.D008.UseVisualStyleBackColor = False
        '
        'D001
        '
        Me.D001.BackColor = System.Drawing.Color.Transparent
        Me.D001.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D001.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D001.FlatAppearance.BorderSize = 0
        Me.D001.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D001.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D001.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D001.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D001.Location = New System.Drawing.Point(670, 103)
        Me.D001.Name = "D001"
        Me.D001.Size = New System.Drawing.Size(24, 24)
        Me.D001.TabIndex = 16
        Me.D001.Text = "U"
        Me.D001.UseVisualStyleBackColor = False
        '
        'D007
        '
        Me.D007.BackColor = System.Drawing.Color.Transparent
        Me.D007.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D007.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D007.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D007.FlatAppearance.BorderSize = 0
        Me.D007.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D007.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D007.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D007.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D007.Location = New System.Drawing.Point(404, 250)
        Me.D007.Name = "D007"
        Me.D007.Size = New System.Drawing.Size(24, 24)
        Me.D007.TabIndex = 15
        Me.D007.Text = "U"
        Me.D007.UseVisualStyleBackColor = False
        '
        'D003
        '
        Me.D003.BackColor = System.Drawing.Color.Transparent
        Me.D003.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D003.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D003.FlatAppearance.BorderSize = 0
        Me.D003.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D003.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D003.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D003.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D003.Location = New System.Drawing.Point(444, 130)
        Me.D003.Name = "D003"
        Me.D003.Size = New System.Drawing.Size(24, 24)
        Me.D003.TabIndex = 14
        Me.D003.Text = "U"
        Me.D003.UseVisualStyleBackColor = False
        '
        'D006
        '
        Me.D006.BackColor = System.Drawing.Color.Transparent
        Me.D006.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D006.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D006.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D006.FlatAppearance.BorderSize = 0
        Me.D006.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D006.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D006.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D006.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D006.Location = New System.Drawing.Point(204, 250)
        Me.D006.Name = "D006"
        Me.D006.Size = New System.Drawing.Size(24, 24)
        Me.D006.TabIndex = 13
        Me.D006.Text = "U"
        Me.D006.UseVisualStyleBackColor = False
        '
        'D009
        '
        Me.D009.BackColor = System.Drawing.Color.Transparent
        Me.D009.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D009.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D009.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D009.FlatAppearance.BorderSize = 0
        Me.D009.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D009.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D009.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D009.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D009.Location = New System.Drawing.Point(789, 250)
        Me.D009.Name = "D009"
        Me.D009.Size = New System.Drawing.Size(24, 24)
        Me.D009.TabIndex = 12
        Me.D009.Text = "U"
        Me.D009.UseVisualStyleBackColor = False
        '
        'D010
        '
        Me.D010.BackColor = System.Drawing.Color.Transparent
        Me.D010.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D010.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D010.FlatAppearance.BorderSize = 0
        Me.D010.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D010.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D010.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D010.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D010.Location = New System.Drawing.Point(727, 120)
        Me.D010.Name = "D010"
        Me.D010.Size = New System.Drawing.Size(24, 24)
        Me.D010.TabIndex = 11
        Me.D010.Text = "U"
        Me.D010.UseVisualStyleBackColor = False
        '
        'D005
        '
        Me.D005.BackColor = System.Drawing.Color.Transparent
        Me.D005.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D005.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D005.FlatAppearance.BorderSize = 0
        Me.D005.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D005.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D005.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D005.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D005.Location = New System.Drawing.Point(204, 130)
        Me.D005.Name = "D005"
        Me.D005.Size = New System.Drawing.Size(24, 24)
        Me.D005.TabIndex = 10
        Me.D005.Text = "U"
        Me.D005.UseVisualStyleBackColor = False
        '
        'D004
        '
        Me.D004.BackColor = System.Drawing.Color.Transparent
        Me.D004.BackgroundImage = My.Resources.Resources.Green_trentran
        Me.D004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D004.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D004.FlatAppearance.BorderSize = 0
        Me.D004.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D004.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D004.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D004.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D004.Location = New System.Drawing.Point(327, 130)
        Me.D004.Name = "D004"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
End Namespace
