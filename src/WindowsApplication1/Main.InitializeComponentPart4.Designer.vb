Namespace WindowsApplication1
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        '
        'Tab1_Page5
        '
        Me.Tab1_Page5.Controls.Add(Me.Label82)
        Me.Tab1_Page5.Controls.Add(Me.Label81)
        Me.Tab1_Page5.Controls.Add(Me.Label80)
        Me.Tab1_Page5.Controls.Add(Me.Label79)
        Me.Tab1_Page5.Controls.Add(Me.Label78)
        Me.Tab1_Page5.Controls.Add(Me.Label77)
        Me.Tab1_Page5.Controls.Add(Me.Label76)
        Me.Tab1_Page5.Controls.Add(Me.Label75)
        Me.Tab1_Page5.Controls.Add(Me.Label74)
        Me.Tab1_Page5.Controls.Add(Me.Label73)
        Me.Tab1_Page5.Controls.Add(Me.Label72)
        Me.Tab1_Page5.Controls.Add(Me.PictureBox6)
        Me.Tab1_Page5.Controls.Add(Me.D086)
        Me.Tab1_Page5.Controls.Add(Me.D076)
        Me.Tab1_Page5.Controls.Add(Me.D075)
        Me.Tab1_Page5.Controls.Add(Me.D068)
        Me.Tab1_Page5.Controls.Add(Me.D069)
        Me.Tab1_Page5.Controls.Add(Me.D073)
        Me.Tab1_Page5.Controls.Add(Me.D074)
        Me.Tab1_Page5.Controls.Add(Me.D072)
        Me.Tab1_Page5.Controls.Add(Me.D071)
        Me.Tab1_Page5.Controls.Add(Me.D070)
        Me.Tab1_Page5.Controls.Add(Me.D077)
        Me.Tab1_Page5.Controls.Add(Me.D078)
        Me.Tab1_Page5.Controls.Add(Me.D079)
        Me.Tab1_Page5.Controls.Add(Me.D080)
        Me.Tab1_Page5.Controls.Add(Me.D081)
        Me.Tab1_Page5.Controls.Add(Me.D082)
        Me.Tab1_Page5.Controls.Add(Me.D085)
        Me.Tab1_Page5.Controls.Add(Me.D084)
        Me.Tab1_Page5.Controls.Add(Me.D083)
        Me.Tab1_Page5.ImageKey = "Green_trentran.png"
        Me.Tab1_Page5.Location = New System.Drawing.Point(4, 4)
        Me.Tab1_Page5.Name = "Tab1_Page5"
        Me.Tab1_Page5.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1_Page5.Size = New System.Drawing.Size(936, 479)
        Me.Tab1_Page5.TabIndex = 4
        Me.Tab1_Page5.Text = "TẦNG 5  "
        Me.Tab1_Page5.UseVisualStyleBackColor = True
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label107.Location = New System.Drawing.Point(706, 221)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(48, 13)
        Me.Label107.TabIndex = 42
        Me.Label107.Text = "HSSD5"
        '
        'HSSD5
        '
        Me.HSSD5.BackColor = System.Drawing.Color.Blue
        Me.HSSD5.Location = New System.Drawing.Point(689, 206)
        Me.HSSD5.Name = "HSSD5"
        Me.HSSD5.Size = New System.Drawing.Size(21, 43)
        Me.HSSD5.TabIndex = 41
        Me.HSSD5.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label93)
        Me.GroupBox4.Controls.Add(Me.Label94)
        Me.GroupBox4.Controls.Add(Me.Cbutton5)
        Me.GroupBox4.Controls.Add(Me.Cbutton6)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 397)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(158, 76)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ghi chú:"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(39, 57)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(109, 16)
        Me.Label93.TabIndex = 42
        Me.Label93.Text = "Đầu báo trên trần"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(39, 25)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(106, 16)
        Me.Label94.TabIndex = 41
        Me.Label94.Text = "Đầu báo âm sàn"
        '
        'Cbutton5
        '
        Me.Cbutton5.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton5.BackgroundImage = CType(resources.GetObject("Cbutton5.BackgroundImage"), System.Drawing.Image)
        Me.Cbutton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton5.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton5.FlatAppearance.BorderSize = 0
        Me.Cbutton5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton5.Location = New System.Drawing.Point(6, 52)
        Me.Cbutton5.Name = "Cbutton5"
        Me.Cbutton5.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton5.TabIndex = 40
        Me.Cbutton5.Text = "U"
        Me.Cbutton5.UseVisualStyleBackColor = False
        '
        'Cbutton6
        '
        Me.Cbutton6.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton6.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.Cbutton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton6.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton6.FlatAppearance.BorderSize = 0
        Me.Cbutton6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton6.Location = New System.Drawing.Point(6, 21)
        Me.Cbutton6.Name = "Cbutton6"
        Me.Cbutton6.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton6.TabIndex = 40
        Me.Cbutton6.Text = "D"
        Me.Cbutton6.UseVisualStyleBackColor = False
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Blue
        Me.Label90.Location = New System.Drawing.Point(717, 98)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(37, 13)
        Me.Label90.TabIndex = 38
        Me.Label90.Text = "D086"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Blue
        Me.Label89.Location = New System.Drawing.Point(433, 83)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(37, 13)
        Me.Label89.TabIndex = 37
        Me.Label89.Text = "D084"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Blue
        Me.Label88.Location = New System.Drawing.Point(249, 83)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(37, 13)
        Me.Label88.TabIndex = 36
        Me.Label88.Text = "D083"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Blue
        Me.Label87.Location = New System.Drawing.Point(249, 188)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(37, 13)
        Me.Label87.TabIndex = 35
        Me.Label87.Text = "D082"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Blue
        Me.Label86.Location = New System.Drawing.Point(249, 290)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(37, 13)
        Me.Label86.TabIndex = 34
        Me.Label86.Text = "D081"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Blue
        Me.Label85.Location = New System.Drawing.Point(433, 290)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(37, 13)
        Me.Label85.TabIndex = 33
        Me.Label85.Text = "D080"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Blue
        Me.Label84.Location = New System.Drawing.Point(433, 188)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(37, 13)
        Me.Label84.TabIndex = 32
        Me.Label84.Text = "D079"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Blue
        Me.Label83.Location = New System.Drawing.Point(631, 200)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(37, 13)
        Me.Label83.TabIndex = 31
        Me.Label83.Text = "D078"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(631, 285)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(37, 13)
        Me.Label82.TabIndex = 30
        Me.Label82.Text = "D077"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Blue
        Me.Label81.Location = New System.Drawing.Point(528, 318)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(37, 13)
        Me.Label81.TabIndex = 29
        Me.Label81.Text = "D076"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Blue
        Me.Label80.Location = New System.Drawing.Point(528, 221)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(37, 13)
        Me.Label80.TabIndex = 28
        Me.Label80.Text = "D075"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Blue
        Me.Label79.Location = New System.Drawing.Point(337, 216)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(37, 13)
        Me.Label79.TabIndex = 27
        Me.Label79.Text = "D074"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Blue
        Me.Label78.Location = New System.Drawing.Point(337, 328)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(37, 13)
        Me.Label78.TabIndex = 26
        Me.Label78.Text = "D073"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(149, 312)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(37, 13)
        Me.Label77.TabIndex = 25
        Me.Label77.Text = "D072"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Blue
        Me.Label76.Location = New System.Drawing.Point(149, 210)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(37, 13)
        Me.Label76.TabIndex = 24
        Me.Label76.Text = "D071"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(149, 115)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(37, 13)
        Me.Label75.TabIndex = 23
        Me.Label75.Text = "D070"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(631, 83)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(37, 13)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "D085"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Blue
        Me.Label73.Location = New System.Drawing.Point(337, 120)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(37, 13)
        Me.Label73.TabIndex = 21
        Me.Label73.Text = "D069"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Blue
        Me.Label72.Location = New System.Drawing.Point(528, 120)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(37, 13)
        Me.Label72.TabIndex = 20
        Me.Label72.Text = "D068"
        '
        'PictureBox6
        '
        Me.PictureBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox6.Image = My.Resources.Resources.T5
        Me.PictureBox6.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(930, 473)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 0
        Me.PictureBox6.TabStop = False
        '
        'D086
        '
        Me.D086.BackColor = System.Drawing.Color.Transparent
        Me.D086.BackgroundImage = CType(resources.GetObject("D086.BackgroundImage"), System.Drawing.Image)
        Me.D086.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D086.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D086.FlatAppearance.BorderSize = 0
        Me.D086.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D086.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D086.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D086.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D086.Location = New System.Drawing.Point(720, 114)
        Me.D086.Name = "D086"
        Me.D086.Size = New System.Drawing.Size(24, 24)
        Me.D086.TabIndex = 19
        Me.D086.Text = "U"
        Me.D086.UseVisualStyleBackColor = False
        '
        'D076
        '
        Me.D076.BackColor = System.Drawing.Color.Transparent
        Me.D076.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D076.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D076.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D076.FlatAppearance.BorderSize = 0
        Me.D076.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D076.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D076.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D076.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D076.Location = New System.Drawing.Point(571, 301)
        Me.D076.Name = "D076"
        Me.D076.Size = New System.Drawing.Size(24, 24)
        Me.D076.TabIndex = 18
        Me.D076.Text = "D"
        Me.D076.UseVisualStyleBackColor = False
        '
        'D075
        '
        Me.D075.BackColor = System.Drawing.Color.Transparent
        Me.D075.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D075.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D075.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D075.FlatAppearance.BorderSize = 0
        Me.D075.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D075.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D075.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D075.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D075.Location = New System.Drawing.Point(571, 210)
        Me.D075.Name = "D075"
        Me.D075.Size = New System.Drawing.Size(24, 24)
        Me.D075.TabIndex = 17
        Me.D075.Text = "D"
        Me.D075.UseVisualStyleBackColor = False
        '
        'D068
        '
        Me.D068.BackColor = System.Drawing.Color.Transparent
        Me.D068.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D068.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D068.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D068.FlatAppearance.BorderSize = 0
        Me.D068.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D068.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D068.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D068.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D068.Location = New System.Drawing.Point(571, 103)
        Me.D068.Name = "D068"
        Me.D068.Size = New System.Drawing.Size(24, 24)
        Me.D068.TabIndex = 16
        Me.D068.Text = "D"
        Me.D068.UseVisualStyleBackColor = False
        '
        'D069
        '
        Me.D069.BackColor = System.Drawing.Color.Transparent
        Me.D069.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D069.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D069.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D069.FlatAppearance.BorderSize = 0
        Me.D069.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D069.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D069.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D069.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D069.Location = New System.Drawing.Point(376, 103)
        Me.D069.Name = "D069"
        Me.D069.Size = New System.Drawing.Size(24, 24)
        Me.D069.TabIndex = 15
        Me.D069.Text = "D"
        Me.D069.UseVisualStyleBackColor = False
        '
        'D073
        '
        Me.D073.BackColor = System.Drawing.Color.Transparent
        Me.D073.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D073.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D073.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D073.FlatAppearance.BorderSize = 0
        Me.D073.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D073.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D073.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D073.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D073.Location = New System.Drawing.Point(376, 301)
        Me.D073.Name = "D073"
        Me.D073.Size = New System.Drawing.Size(24, 24)
        Me.D073.TabIndex = 14
        Me.D073.Text = "D"
        Me.D073.UseVisualStyleBackColor = False
        '
        'D074
        '
        Me.D074.BackColor = System.Drawing.Color.Transparent
        Me.D074.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D074.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D074.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D074.FlatAppearance.BorderSize = 0
        Me.D074.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D074.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D074.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D074.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D074.Location = New System.Drawing.Point(376, 210)
        Me.D074.Name = "D074"
        Me.D074.Size = New System.Drawing.Size(24, 24)
        Me.D074.TabIndex = 13
        Me.D074.Text = "D"
        Me.D074.UseVisualStyleBackColor = False
        '
        'D072
        '
        Me.D072.BackColor = System.Drawing.Color.Transparent
        Me.D072.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D072.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D072.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D072.FlatAppearance.BorderSize = 0
        Me.D072.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D072.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D072.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D072.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D072.Location = New System.Drawing.Point(189, 306)
        Me.D072.Name = "D072"
        Me.D072.Size = New System.Drawing.Size(24, 24)
        Me.D072.TabIndex = 12
        Me.D072.Text = "D"
        Me.D072.UseVisualStyleBackColor = False
        '
        'D071
        '
        Me.D071.BackColor = System.Drawing.Color.Transparent
        Me.D071.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D071.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D071.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D071.FlatAppearance.BorderSize = 0
        Me.D071.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D071.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D071.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D071.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D071.Location = New System.Drawing.Point(189, 204)
        Me.D071.Name = "D071"
        Me.D071.Size = New System.Drawing.Size(24, 24)
        Me.D071.TabIndex = 11
        Me.D071.Text = "D"
        Me.D071.UseVisualStyleBackColor = False
        '
        'D070
        '
        Me.D070.BackColor = System.Drawing.Color.Transparent
        Me.D070.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D070.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D070.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D070.FlatAppearance.BorderSize = 0
        Me.D070.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D070.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D070.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D070.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D070.Location = New System.Drawing.Point(189, 109)
        Me.D070.Name = "D070"
        Me.D070.Size = New System.Drawing.Size(24, 24)
        Me.D070.TabIndex = 10
        Me.D070.Text = "D"
        Me.D070.UseVisualStyleBackColor = False
        '
        'D077
        '
        Me.D077.BackColor = System.Drawing.Color.Transparent
        Me.D077.BackgroundImage = CType(resources.GetObject("D077.BackgroundImage"), System.Drawing.Image)
        Me.D077.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D077.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D077.FlatAppearance.BorderSize = 0
        Me.D077.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D077.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D077.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D077.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D077.Location = New System.Drawing.Point(601, 285)
        Me.D077.Name = "D077"
        Me.D077.Size = New System.Drawing.Size(24, 24)
        Me.D077.TabIndex = 9
        Me.D077.Text = "U"
        Me.D077.UseVisualStyleBackColor = False
        '
        'D078
        '
        Me.D078.BackColor = System.Drawing.Color.Transparent
        Me.D078.BackgroundImage = CType(resources.GetObject("D078.BackgroundImage"), System.Drawing.Image)
        Me.D078.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D078.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D078.FlatAppearance.BorderSize = 0
        Me.D078.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D078.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D078.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D078.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D078.Location = New System.Drawing.Point(601, 194)
        Me.D078.Name = "D078"
        Me.D078.Size = New System.Drawing.Size(24, 24)
        Me.D078.TabIndex = 8
        Me.D078.Text = "U"
        Me.D078.UseVisualStyleBackColor = False
        '
        'D079
        '
        Me.D079.BackColor = System.Drawing.Color.Transparent
        Me.D079.BackgroundImage = CType(resources.GetObject("D079.BackgroundImage"), System.Drawing.Image)
        Me.D079.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D079.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D079.FlatAppearance.BorderSize = 0
        Me.D079.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D079.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D079.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D079.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D079.Location = New System.Drawing.Point(406, 192)
        Me.D079.Name = "D079"
        Me.D079.Size = New System.Drawing.Size(24, 24)
        Me.D079.TabIndex = 7
        Me.D079.Text = "U"
        Me.D079.UseVisualStyleBackColor = False
        '
        'D080
        '
        Me.D080.BackColor = System.Drawing.Color.Transparent
        Me.D080.BackgroundImage = CType(resources.GetObject("D080.BackgroundImage"), System.Drawing.Image)
        Me.D080.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D080.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D080.FlatAppearance.BorderSize = 0
        Me.D080.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D080.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D080.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D080.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D080.Location = New System.Drawing.Point(406, 290)
        Me.D080.Name = "D080"
        Me.D080.Size = New System.Drawing.Size(24, 24)
        Me.D080.TabIndex = 6
        Me.D080.Text = "U"
        Me.D080.UseVisualStyleBackColor = False
        '
        'D081
        '
        Me.D081.BackColor = System.Drawing.Color.Transparent
        Me.D081.BackgroundImage = CType(resources.GetObject("D081.BackgroundImage"), System.Drawing.Image)
        Me.D081.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D081.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D081.FlatAppearance.BorderSize = 0
        Me.D081.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D081.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D081.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D081.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D081.Location = New System.Drawing.Point(219, 290)
        Me.D081.Name = "D081"
        Me.D081.Size = New System.Drawing.Size(24, 24)
        Me.D081.TabIndex = 5
        Me.D081.Text = "U"
        Me.D081.UseVisualStyleBackColor = False
        '
        'D082
        '
        Me.D082.BackColor = System.Drawing.Color.Transparent
        Me.D082.BackgroundImage = CType(resources.GetObject("D082.BackgroundImage"), System.Drawing.Image)
        Me.D082.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D082.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D082.FlatAppearance.BorderSize = 0
        Me.D082.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D082.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D082.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D082.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D082.Location = New System.Drawing.Point(219, 192)
        Me.D082.Name = "D082"
        Me.D082.Size = New System.Drawing.Size(24, 24)
        Me.D082.TabIndex = 4
        Me.D082.Text = "U"
        Me.D082.UseVisualStyleBackColor = False
        '
        'D085
        '
        Me.D085.BackColor = System.Drawing.Color.Transparent
        Me.D085.BackgroundImage = CType(resources.GetObject("D085.BackgroundImage"), System.Drawing.Image)
        Me.D085.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D085.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D085.FlatAppearance.BorderSize = 0
        Me.D085.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D085.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D085.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D085.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D085.Location = New System.Drawing.Point(601, 92)
        Me.D085.Name = "D085"
        Me.D085.Size = New System.Drawing.Size(24, 24)
        Me.D085.TabIndex = 3
        Me.D085.Text = "U"
        Me.D085.UseVisualStyleBackColor = False
        '
        'D084
        '
        Me.D084.BackColor = System.Drawing.Color.Transparent
        Me.D084.BackgroundImage = CType(resources.GetObject("D084.BackgroundImage"), System.Drawing.Image)
        Me.D084.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D084.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D084.FlatAppearance.BorderSize = 0
        Me.D084.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D084.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D084.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D084.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D084.Location = New System.Drawing.Point(406, 92)
        Me.D084.Name = "D084"
        Me.D084.Size = New System.Drawing.Size(24, 24)
        Me.D084.TabIndex = 2
        Me.D084.Text = "U"
        Me.D084.UseVisualStyleBackColor = False
        '
        'D083
        '
        Me.D083.BackColor = System.Drawing.Color.Transparent
        Me.D083.BackgroundImage = CType(resources.GetObject("D083.BackgroundImage"), System.Drawing.Image)
        Me.D083.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D083.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D083.FlatAppearance.BorderSize = 0
        Me.D083.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D083.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D083.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D083.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D083.Location = New System.Drawing.Point(219, 87)
        Me.D083.Name = "D083"
        Me.D083.Size = New System.Drawing.Size(24, 24)
        Me.D083.TabIndex = 1
        Me.D083.Text = "U"
        Me.D083.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Maroon
        Me.ImageList1.Images.SetKeyName(0, "22372003-ringing-alarm-bell-bell-pictogram.jpg")
        Me.ImageList1.Images.SetKeyName(1, "alamimages.jpg")
        Me.ImageList1.Images.SetKeyName(2, "Green_trentran.png")
        Me.ImageList1.Images.SetKeyName(3, "red_button1.png")
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.Tab3_log)
        Me.Tab3.Location = New System.Drawing.Point(128, 539)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.SelectedIndex = 0
        Me.Tab3.Size = New System.Drawing.Size(123, 71)
        Me.Tab3.TabIndex = 1
        '
        'Tab3_log
        '
        Me.Tab3_log.AutoScroll = True
        Me.Tab3_log.BackColor = System.Drawing.Color.Transparent
        Me.Tab3_log.Controls.Add(Me.TextBox1)
        Me.Tab3_log.Location = New System.Drawing.Point(4, 22)
        Me.Tab3_log.Name = "Tab3_log"
        Me.Tab3_log.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab3_log.Size = New System.Drawing.Size(115, 45)
        Me.Tab3_log.TabIndex = 1
        Me.Tab3_log.Text = "Data Log"
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(3, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(109, 39)
        Me.TextBox1.TabIndex = 0
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 594)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(1068, 22)
        Me.StatusStrip2.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'circle_button
        '
        Me.circle_button.ImageStream = CType(resources.GetObject("circle_button.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.circle_button.TransparentColor = System.Drawing.Color.Transparent
        Me.circle_button.Images.SetKeyName(0, "duoi san.png")
        Me.circle_button.Images.SetKeyName(1, "glossy-red-icon-button-md.png")
        Me.circle_button.Images.SetKeyName(2, "gr.jpg")
        Me.circle_button.Images.SetKeyName(3, "green_buttons.png")
        Me.circle_button.Images.SetKeyName(4, "green-circle-button.jpg")
        Me.circle_button.Images.SetKeyName(5, "images 3.jpg")
        Me.circle_button.Images.SetKeyName(6, "red_button1.png")
        Me.circle_button.Images.SetKeyName(7, "red-glossy-dot-md.png")
        Me.circle_button.Images.SetKeyName(8, "Tren tran.jpg")
        Me.circle_button.Images.SetKeyName(9, "trentran.jpg")
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadTimeout = 200
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.hssd_normal
        Me.ClientSize = New System.Drawing.Size(1143, 616)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.Text = "Fire Alarm Monitor"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.Tab2_page1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Tab2_page2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Tab1.ResumeLayout(False)
        Me.Tab1_Page1.ResumeLayout(False)
        Me.Tab1_Page1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab1_Page2.ResumeLayout(False)
        Me.Tab1_Page2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab1_Page3.ResumeLayout(False)
        Me.Tab1_Page3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab1_Page4.ResumeLayout(False)
        Me.Tab1_Page4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab1_Page5.ResumeLayout(False)
        Me.Tab1_Page5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab3.ResumeLayout(False)
        Me.Tab3_log.ResumeLayout(False)
        Me.Tab3_log.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
