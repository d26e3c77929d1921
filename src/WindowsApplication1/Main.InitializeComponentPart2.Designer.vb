Namespace WindowsApplication1
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        '
        'D004
        '
        Me.D004.Size = New System.Drawing.Size(24, 24)
        Me.D004.TabIndex = 9
        Me.D004.Text = "U"
        Me.D004.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.Red_alarm
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.T1
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(930, 473)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Tab1_Page2
        '
        Me.Tab1_Page2.Controls.Add(Me.Label104)
        Me.Tab1_Page2.Controls.Add(Me.HSSD2)
        Me.Tab1_Page2.Controls.Add(Me.GroupBox6)
        Me.Tab1_Page2.Controls.Add(Me.Label31)
        Me.Tab1_Page2.Controls.Add(Me.Label30)
        Me.Tab1_Page2.Controls.Add(Me.Label29)
        Me.Tab1_Page2.Controls.Add(Me.Label28)
        Me.Tab1_Page2.Controls.Add(Me.Label27)
        Me.Tab1_Page2.Controls.Add(Me.Label26)
        Me.Tab1_Page2.Controls.Add(Me.Label25)
        Me.Tab1_Page2.Controls.Add(Me.Label24)
        Me.Tab1_Page2.Controls.Add(Me.Label23)
        Me.Tab1_Page2.Controls.Add(Me.Label22)
        Me.Tab1_Page2.Controls.Add(Me.Label21)
        Me.Tab1_Page2.Controls.Add(Me.Label20)
        Me.Tab1_Page2.Controls.Add(Me.Label19)
        Me.Tab1_Page2.Controls.Add(Me.Label18)
        Me.Tab1_Page2.Controls.Add(Me.Label17)
        Me.Tab1_Page2.Controls.Add(Me.Label16)
        Me.Tab1_Page2.Controls.Add(Me.Label15)
        Me.Tab1_Page2.Controls.Add(Me.Label14)
        Me.Tab1_Page2.Controls.Add(Me.Label1)
        Me.Tab1_Page2.Controls.Add(Me.PictureBox3)
        Me.Tab1_Page2.Controls.Add(Me.D029)
        Me.Tab1_Page2.Controls.Add(Me.D019)
        Me.Tab1_Page2.Controls.Add(Me.D018)
        Me.Tab1_Page2.Controls.Add(Me.D016)
        Me.Tab1_Page2.Controls.Add(Me.D023)
        Me.Tab1_Page2.Controls.Add(Me.D015)
        Me.Tab1_Page2.Controls.Add(Me.D013)
        Me.Tab1_Page2.Controls.Add(Me.D014)
        Me.Tab1_Page2.Controls.Add(Me.D017)
        Me.Tab1_Page2.Controls.Add(Me.D011)
        Me.Tab1_Page2.Controls.Add(Me.D012)
        Me.Tab1_Page2.Controls.Add(Me.D024)
        Me.Tab1_Page2.Controls.Add(Me.D020)
        Me.Tab1_Page2.Controls.Add(Me.D021)
        Me.Tab1_Page2.Controls.Add(Me.D022)
        Me.Tab1_Page2.Controls.Add(Me.D025)
        Me.Tab1_Page2.Controls.Add(Me.D028)
        Me.Tab1_Page2.Controls.Add(Me.D027)
        Me.Tab1_Page2.Controls.Add(Me.D026)
        Me.Tab1_Page2.ImageKey = "Green_trentran.png"
        Me.Tab1_Page2.Location = New System.Drawing.Point(4, 4)
        Me.Tab1_Page2.Name = "Tab1_Page2"
        Me.Tab1_Page2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1_Page2.Size = New System.Drawing.Size(936, 479)
        Me.Tab1_Page2.TabIndex = 1
        Me.Tab1_Page2.Text = "TẦNG 2  "
        Me.Tab1_Page2.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label104.Location = New System.Drawing.Point(81, 166)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(58, 16)
        Me.Label104.TabIndex = 42
        Me.Label104.Text = "HSSD2"
        '
        'HSSD2
        '
        Me.HSSD2.BackColor = System.Drawing.Color.Blue
        Me.HSSD2.Location = New System.Drawing.Point(128, 146)
        Me.HSSD2.Name = "HSSD2"
        Me.HSSD2.Size = New System.Drawing.Size(23, 49)
        Me.HSSD2.TabIndex = 41
        Me.HSSD2.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label97)
        Me.GroupBox6.Controls.Add(Me.Label98)
        Me.GroupBox6.Controls.Add(Me.Cbutton9)
        Me.GroupBox6.Controls.Add(Me.Cbutton10)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 397)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(160, 76)
        Me.GroupBox6.TabIndex = 40
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ghi chú:"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(39, 57)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(109, 16)
        Me.Label97.TabIndex = 42
        Me.Label97.Text = "Đầu báo trên trần"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(39, 25)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(106, 16)
        Me.Label98.TabIndex = 41
        Me.Label98.Text = "Đầu báo âm sàn"
        '
        'Cbutton9
        '
        Me.Cbutton9.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton9.BackgroundImage = CType(resources.GetObject("Cbutton9.BackgroundImage"), System.Drawing.Image)
        Me.Cbutton9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton9.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton9.FlatAppearance.BorderSize = 0
        Me.Cbutton9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton9.Location = New System.Drawing.Point(6, 52)
        Me.Cbutton9.Name = "Cbutton9"
        Me.Cbutton9.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton9.TabIndex = 40
        Me.Cbutton9.Text = "U"
        Me.Cbutton9.UseVisualStyleBackColor = False
        '
        'Cbutton10
        '
        Me.Cbutton10.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton10.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.Cbutton10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton10.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton10.FlatAppearance.BorderSize = 0
        Me.Cbutton10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton10.Location = New System.Drawing.Point(6, 21)
        Me.Cbutton10.Name = "Cbutton10"
        Me.Cbutton10.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton10.TabIndex = 40
        Me.Cbutton10.Text = "D"
        Me.Cbutton10.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(724, 95)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 16)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "D029"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(626, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 16)
        Me.Label30.TabIndex = 37
        Me.Label30.Text = "D028"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(422, 80)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 16)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "D027"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(242, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 16)
        Me.Label28.TabIndex = 35
        Me.Label28.Text = "D026"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(242, 205)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 16)
        Me.Label27.TabIndex = 34
        Me.Label27.Text = "D025"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(242, 281)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 16)
        Me.Label26.TabIndex = 33
        Me.Label26.Text = "D024"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(433, 295)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 16)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "D023"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(422, 181)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 16)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "D022"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(626, 205)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 16)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "D021"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(626, 281)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 16)
        Me.Label22.TabIndex = 29
        Me.Label22.Text = "D020"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(531, 332)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 16)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "D019"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(531, 241)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 16)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "D018"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(324, 218)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 16)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "D017"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(370, 332)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 16)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "D016"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(146, 318)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 16)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "D015"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(146, 204)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 16)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "D014"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(143, 114)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "D013"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(370, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "D012"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(560, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "D011"
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.Image = My.Resources.Resources.T2
        Me.PictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(930, 473)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'D029
        '
        Me.D029.BackColor = System.Drawing.Color.Transparent
        Me.D029.BackgroundImage = CType(resources.GetObject("D029.BackgroundImage"), System.Drawing.Image)
        Me.D029.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D029.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D029.FlatAppearance.BorderSize = 0
        Me.D029.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D029.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D029.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D029.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D029.Location = New System.Drawing.Point(727, 114)
        Me.D029.Name = "D029"
        Me.D029.Size = New System.Drawing.Size(24, 24)
        Me.D029.TabIndex = 19
        Me.D029.Text = "U"
        Me.D029.UseVisualStyleBackColor = False
        '
        'D019
        '
        Me.D019.BackColor = System.Drawing.Color.Transparent
        Me.D019.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D019.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D019.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D019.FlatAppearance.BorderSize = 0
        Me.D019.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D019.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D019.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D019.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D019.Location = New System.Drawing.Point(566, 307)
        Me.D019.Name = "D019"
        Me.D019.Size = New System.Drawing.Size(24, 24)
        Me.D019.TabIndex = 18
        Me.D019.Text = "D"
        Me.D019.UseVisualStyleBackColor = False
        '
        'D018
        '
        Me.D018.BackColor = System.Drawing.Color.Transparent
        Me.D018.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D018.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D018.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D018.FlatAppearance.BorderSize = 0
        Me.D018.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D018.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D018.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D018.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D018.Location = New System.Drawing.Point(566, 214)
        Me.D018.Name = "D018"
        Me.D018.Size = New System.Drawing.Size(24, 24)
        Me.D018.TabIndex = 17
        Me.D018.Text = "D"
        Me.D018.UseVisualStyleBackColor = False
        '
        'D016
        '
        Me.D016.BackColor = System.Drawing.Color.Transparent
        Me.D016.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D016.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D016.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D016.FlatAppearance.BorderSize = 0
        Me.D016.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D016.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D016.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D016.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D016.Location = New System.Drawing.Point(373, 306)
        Me.D016.Name = "D016"
        Me.D016.Size = New System.Drawing.Size(24, 24)
        Me.D016.TabIndex = 16
        Me.D016.Text = "D"
        Me.D016.UseVisualStyleBackColor = False
        '
        'D023
        '
        Me.D023.BackColor = System.Drawing.Color.Transparent
        Me.D023.BackgroundImage = CType(resources.GetObject("D023.BackgroundImage"), System.Drawing.Image)
        Me.D023.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D023.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D023.FlatAppearance.BorderSize = 0
        Me.D023.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D023.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D023.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D023.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D023.Location = New System.Drawing.Point(403, 291)
        Me.D023.Name = "D023"
        Me.D023.Size = New System.Drawing.Size(24, 24)
        Me.D023.TabIndex = 15
        Me.D023.Text = "U"
        Me.D023.UseVisualStyleBackColor = False
        '
        'D015
        '
        Me.D015.BackColor = System.Drawing.Color.Transparent
        Me.D015.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D015.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D015.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D015.FlatAppearance.BorderSize = 0
        Me.D015.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D015.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D015.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D015.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D015.Location = New System.Drawing.Point(189, 307)
        Me.D015.Name = "D015"
        Me.D015.Size = New System.Drawing.Size(24, 24)
        Me.D015.TabIndex = 14
        Me.D015.Text = "D"
        Me.D015.UseVisualStyleBackColor = False
        '
        'D013
        '
        Me.D013.BackColor = System.Drawing.Color.Transparent
        Me.D013.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D013.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D013.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D013.FlatAppearance.BorderSize = 0
        Me.D013.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D013.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D013.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D013.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D013.Location = New System.Drawing.Point(189, 114)
        Me.D013.Name = "D013"
        Me.D013.Size = New System.Drawing.Size(24, 24)
        Me.D013.TabIndex = 13
        Me.D013.Text = "D"
        Me.D013.UseVisualStyleBackColor = False
        '
        'D014
        '
        Me.D014.BackColor = System.Drawing.Color.Transparent
        Me.D014.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D014.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D014.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D014.FlatAppearance.BorderSize = 0
        Me.D014.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D014.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D014.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D014.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D014.Location = New System.Drawing.Point(189, 214)
        Me.D014.Name = "D014"
        Me.D014.Size = New System.Drawing.Size(24, 24)
        Me.D014.TabIndex = 12
        Me.D014.Text = "D"
        Me.D014.UseVisualStyleBackColor = False
        '
        'D017
        '
        Me.D017.BackColor = System.Drawing.Color.Transparent
        Me.D017.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D017.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D017.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D017.FlatAppearance.BorderSize = 0
        Me.D017.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D017.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D017.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D017.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D017.Location = New System.Drawing.Point(373, 214)
        Me.D017.Name = "D017"
        Me.D017.Size = New System.Drawing.Size(24, 24)
        Me.D017.TabIndex = 11
        Me.D017.Text = "D"
        Me.D017.UseVisualStyleBackColor = False
        '
        'D011
        '
        Me.D011.BackColor = System.Drawing.Color.Transparent
        Me.D011.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D011.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D011.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D011.FlatAppearance.BorderSize = 0
        Me.D011.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D011.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D011.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D011.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D011.Location = New System.Drawing.Point(566, 114)
        Me.D011.Name = "D011"
        Me.D011.Size = New System.Drawing.Size(24, 24)
        Me.D011.TabIndex = 10
        Me.D011.Text = "D"
        Me.D011.UseVisualStyleBackColor = False
        '
        'D012
        '
        Me.D012.BackColor = System.Drawing.Color.Transparent
        Me.D012.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D012.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D012.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D012.FlatAppearance.BorderSize = 0
        Me.D012.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D012.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D012.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D012.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D012.Location = New System.Drawing.Point(373, 114)
        Me.D012.Name = "D012"
        Me.D012.Size = New System.Drawing.Size(24, 24)
        Me.D012.TabIndex = 9
        Me.D012.Text = "D"
        Me.D012.UseVisualStyleBackColor = False
        '
        'D024
        '
        Me.D024.BackColor = System.Drawing.Color.Transparent
        Me.D024.BackgroundImage = CType(resources.GetObject("D024.BackgroundImage"), System.Drawing.Image)
        Me.D024.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D024.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D024.FlatAppearance.BorderSize = 0
        Me.D024.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D024.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D024.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D024.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D024.Location = New System.Drawing.Point(212, 287)
        Me.D024.Name = "D024"
        Me.D024.Size = New System.Drawing.Size(24, 24)
        Me.D024.TabIndex = 8
        Me.D024.Text = "U"
        Me.D024.UseVisualStyleBackColor = False
        '
        'D020
        '
        Me.D020.BackColor = System.Drawing.Color.Transparent
        Me.D020.BackgroundImage = CType(resources.GetObject("D020.BackgroundImage"), System.Drawing.Image)
        Me.D020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D020.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D020.FlatAppearance.BorderSize = 0
        Me.D020.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D020.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D020.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D020.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D020.Location = New System.Drawing.Point(596, 291)
        Me.D020.Name = "D020"
        Me.D020.Size = New System.Drawing.Size(24, 24)
        Me.D020.TabIndex = 7
        Me.D020.Text = "U"
        Me.D020.UseVisualStyleBackColor = False
        '
        'D021
        '
        Me.D021.BackColor = System.Drawing.Color.Transparent
        Me.D021.BackgroundImage = CType(resources.GetObject("D021.BackgroundImage"), System.Drawing.Image)
        Me.D021.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D021.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D021.FlatAppearance.BorderSize = 0
        Me.D021.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D021.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D021.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D021.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D021.Location = New System.Drawing.Point(596, 197)
        Me.D021.Name = "D021"
        Me.D021.Size = New System.Drawing.Size(24, 24)
        Me.D021.TabIndex = 6
        Me.D021.Text = "U"
        Me.D021.UseVisualStyleBackColor = False
        '
        'D022
        '
        Me.D022.BackColor = System.Drawing.Color.Transparent
        Me.D022.BackgroundImage = CType(resources.GetObject("D022.BackgroundImage"), System.Drawing.Image)
        Me.D022.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D022.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D022.FlatAppearance.BorderSize = 0
        Me.D022.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D022.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D022.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D022.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D022.Location = New System.Drawing.Point(403, 200)
        Me.D022.Name = "D022"
        Me.D022.Size = New System.Drawing.Size(24, 24)
        Me.D022.TabIndex = 5
        Me.D022.Text = "U"
        Me.D022.UseVisualStyleBackColor = False
        '
        'D025
        '
        Me.D025.BackColor = System.Drawing.Color.Transparent
        Me.D025.BackgroundImage = CType(resources.GetObject("D025.BackgroundImage"), System.Drawing.Image)
        Me.D025.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D025.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D025.FlatAppearance.BorderSize = 0
        Me.D025.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D025.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D025.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D025.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D025.Location = New System.Drawing.Point(212, 197)
        Me.D025.Name = "D025"
        Me.D025.Size = New System.Drawing.Size(24, 24)
        Me.D025.TabIndex = 4
        Me.D025.Text = "U"
        Me.D025.UseVisualStyleBackColor = False
        '
        'D028
        '
        Me.D028.BackColor = System.Drawing.Color.Transparent
        Me.D028.BackgroundImage = CType(resources.GetObject("D028.BackgroundImage"), System.Drawing.Image)
        Me.D028.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D028.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D028.FlatAppearance.BorderSize = 0
        Me.D028.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D028.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D028.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D028.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D028.Location = New System.Drawing.Point(596, 93)
        Me.D028.Name = "D028"
        Me.D028.Size = New System.Drawing.Size(24, 24)
        Me.D028.TabIndex = 3
        Me.D028.Text = "U"
        Me.D028.UseVisualStyleBackColor = False
        '
        'D027
        '
        Me.D027.BackColor = System.Drawing.Color.Transparent
        Me.D027.BackgroundImage = CType(resources.GetObject("D027.BackgroundImage"), System.Drawing.Image)
        Me.D027.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D027.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D027.FlatAppearance.BorderSize = 0
        Me.D027.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D027.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D027.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D027.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D027.Location = New System.Drawing.Point(403, 93)
        Me.D027.Name = "D027"
        Me.D027.Size = New System.Drawing.Size(24, 24)
        Me.D027.TabIndex = 2
        Me.D027.Text = "U"
        Me.D027.UseVisualStyleBackColor = False
        '
        'D026
        '
        Me.D026.BackColor = System.Drawing.Color.Transparent
        Me.D026.BackgroundImage = CType(resources.GetObject("D026.BackgroundImage"), System.Drawing.Image)
        Me.D026.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D026.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D026.FlatAppearance.BorderSize = 0
        Me.D026.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D026.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D026.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D026.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D026.Location = New System.Drawing.Point(212, 84)
        Me.D026.Name = "D026"
        Me.D026.Size = New System.Drawing.Size(24, 24)
        Me.D026.TabIndex = 1
        Me.D026.Text = "U"
        Me.D026.UseVisualStyleBackColor = False
        '
        'Tab1_Page3
        '
        Me.Tab1_Page3.Controls.Add(Me.Label105)
        Me.Tab1_Page3.Controls.Add(Me.HSSD3)
        Me.Tab1_Page3.Controls.Add(Me.GroupBox5)
        Me.Tab1_Page3.Controls.Add(Me.Label52)
        Me.Tab1_Page3.Controls.Add(Me.Label51)
        Me.Tab1_Page3.Controls.Add(Me.Label50)
        Me.Tab1_Page3.Controls.Add(Me.Label49)
        Me.Tab1_Page3.Controls.Add(Me.Label48)
        Me.Tab1_Page3.Controls.Add(Me.Label47)
        Me.Tab1_Page3.Controls.Add(Me.Label46)
        Me.Tab1_Page3.Controls.Add(Me.Label45)
        Me.Tab1_Page3.Controls.Add(Me.Label44)
        Me.Tab1_Page3.Controls.Add(Me.Label43)
        Me.Tab1_Page3.Controls.Add(Me.Label42)
        Me.Tab1_Page3.Controls.Add(Me.Label41)
        Me.Tab1_Page3.Controls.Add(Me.Label40)
        Me.Tab1_Page3.Controls.Add(Me.Label39)
        Me.Tab1_Page3.Controls.Add(Me.Label38)
        Me.Tab1_Page3.Controls.Add(Me.Label37)
        Me.Tab1_Page3.Controls.Add(Me.Label36)
        Me.Tab1_Page3.Controls.Add(Me.Label35)
        Me.Tab1_Page3.Controls.Add(Me.Label34)
        Me.Tab1_Page3.Controls.Add(Me.Label33)
        Me.Tab1_Page3.Controls.Add(Me.Label32)
        Me.Tab1_Page3.Controls.Add(Me.PictureBox4)
        Me.Tab1_Page3.Controls.Add(Me.D048)
        Me.Tab1_Page3.Controls.Add(Me.D038)
        Me.Tab1_Page3.Controls.Add(Me.D037)
        Me.Tab1_Page3.Controls.Add(Me.D035)
        Me.Tab1_Page3.Controls.Add(Me.D036)
        Me.Tab1_Page3.Controls.Add(Me.D041)
        Me.Tab1_Page3.Controls.Add(Me.D030)
        Me.Tab1_Page3.Controls.Add(Me.D031)
        Me.Tab1_Page3.Controls.Add(Me.D034)
        Me.Tab1_Page3.Controls.Add(Me.D033)
        Me.Tab1_Page3.Controls.Add(Me.D032)
        Me.Tab1_Page3.Controls.Add(Me.D039)
        Me.Tab1_Page3.Controls.Add(Me.D040)
        Me.Tab1_Page3.Controls.Add(Me.D042)
        Me.Tab1_Page3.Controls.Add(Me.D043)
        Me.Tab1_Page3.Controls.Add(Me.D044)
        Me.Tab1_Page3.Controls.Add(Me.D047)
        Me.Tab1_Page3.Controls.Add(Me.D046)
        Me.Tab1_Page3.Controls.Add(Me.D045)
        Me.Tab1_Page3.ImageKey = "Green_trentran.png"
        Me.Tab1_Page3.Location = New System.Drawing.Point(4, 4)
        Me.Tab1_Page3.Name = "Tab1_Page3"
        Me.Tab1_Page3.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1_Page3.Size = New System.Drawing.Size(936, 479)
        Me.Tab1_Page3.TabIndex = 2
        Me.Tab1_Page3.Text = "  TẦNG 3  "
        Me.Tab1_Page3.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label105.Location = New System.Drawing.Point(103, 150)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(48, 13)
        Me.Label105.TabIndex = 43
        Me.Label105.Text = "HSSD3"
        '
        'HSSD3
        '
        Me.HSSD3.BackColor = System.Drawing.Color.Blue
        Me.HSSD3.Location = New System.Drawing.Point(137, 130)
        Me.HSSD3.Name = "HSSD3"
        Me.HSSD3.Size = New System.Drawing.Size(23, 41)
        Me.HSSD3.TabIndex = 42
        Me.HSSD3.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label95)
        Me.GroupBox5.Controls.Add(Me.Label96)
        Me.GroupBox5.Controls.Add(Me.Cbutton7)
        Me.GroupBox5.Controls.Add(Me.Cbutton8)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 400)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(154, 76)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ghi chú:"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(39, 57)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(109, 16)
        Me.Label95.TabIndex = 42
        Me.Label95.Text = "Đầu báo trên trần"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(39, 25)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(106, 16)
        Me.Label96.TabIndex = 41
        Me.Label96.Text = "Đầu báo âm sàn"
        '
        'Cbutton7
        '
        Me.Cbutton7.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton7.BackgroundImage = CType(resources.GetObject("Cbutton7.BackgroundImage"), System.Drawing.Image)
        Me.Cbutton7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton7.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton7.FlatAppearance.BorderSize = 0
        Me.Cbutton7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton7.Location = New System.Drawing.Point(6, 52)
        Me.Cbutton7.Name = "Cbutton7"
        Me.Cbutton7.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton7.TabIndex = 40
        Me.Cbutton7.Text = "U"
        Me.Cbutton7.UseVisualStyleBackColor = False
        '
        'Cbutton8
        '
        Me.Cbutton8.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton8.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.Cbutton8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton8.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton8.FlatAppearance.BorderSize = 0
        Me.Cbutton8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton8.Location = New System.Drawing.Point(6, 21)
        Me.Cbutton8.Name = "Cbutton8"
        Me.Cbutton8.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton8.TabIndex = 40
        Me.Cbutton8.Text = "D"
        Me.Cbutton8.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label52.Location = New System.Drawing.Point(721, 317)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(74, 16)
        Me.Label52.TabIndex = 40
        Me.Label52.Text = "Vệ Sinh Nữ"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label51.Location = New System.Drawing.Point(721, 269)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(86, 16)
        Me.Label51.TabIndex = 39
        Me.Label51.Text = "Vệ Sinh Nam"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Blue
        Me.Label50.Location = New System.Drawing.Point(721, 87)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(37, 13)
        Me.Label50.TabIndex = 38
        Me.Label50.Text = "D048"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(634, 87)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(37, 13)
        Me.Label49.TabIndex = 37
        Me.Label49.Text = "D047"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(442, 83)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(37, 13)
        Me.Label48.TabIndex = 36
        Me.Label48.Text = "D046"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(254, 83)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(37, 13)
        Me.Label47.TabIndex = 35
        Me.Label47.Text = "D045"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(254, 198)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(37, 13)
        Me.Label46.TabIndex = 34
        Me.Label46.Text = "D044"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(254, 283)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 13)
        Me.Label45.TabIndex = 33
        Me.Label45.Text = "D043"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(442, 289)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(37, 13)
        Me.Label44.TabIndex = 32
        Me.Label44.Text = "D042"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(433, 188)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(37, 13)
        Me.Label43.TabIndex = 31
        Me.Label43.Text = "D041"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(634, 203)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(37, 13)
        Me.Label42.TabIndex = 30
        Me.Label42.Text = "D040"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(634, 283)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(37, 13)
        Me.Label41.TabIndex = 29
        Me.Label41.Text = "D039"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(549, 329)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(37, 13)
        Me.Label40.TabIndex = 28
        Me.Label40.Text = "D038"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(531, 221)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 27
        Me.Label39.Text = "D037"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(345, 216)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 13)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "D036"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(375, 333)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(37, 13)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "D035"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(156, 313)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 13)
        Me.Label36.TabIndex = 24
        Me.Label36.Text = "D034"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(156, 216)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 13)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "D033"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(156, 109)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "D032"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(375, 130)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(37, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "D031"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(549, 130)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 13)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "D030"
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = My.Resources.Resources.T3
        Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(930, 473)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'D048
        '
        Me.D048.BackColor = System.Drawing.Color.Transparent
        Me.D048.BackgroundImage = CType(resources.GetObject("D048.BackgroundImage"), System.Drawing.Image)
        Me.D048.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D048.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D048.FlatAppearance.BorderSize = 0
        Me.D048.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D048.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
    End Sub
End Class
End Namespace
