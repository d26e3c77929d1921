Namespace WindowsApplication1
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        '
        'D048
        '
        Me.D048.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D048.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D048.Location = New System.Drawing.Point(724, 103)
        Me.D048.Name = "D048"
        Me.D048.Size = New System.Drawing.Size(24, 24)
        Me.D048.TabIndex = 19
        Me.D048.Text = "U"
        Me.D048.UseVisualStyleBackColor = False
        '
        'D038
        '
        Me.D038.BackColor = System.Drawing.Color.Transparent
        Me.D038.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D038.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D038.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D038.FlatAppearance.BorderSize = 0
        Me.D038.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D038.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D038.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D038.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D038.Location = New System.Drawing.Point(574, 302)
        Me.D038.Name = "D038"
        Me.D038.Size = New System.Drawing.Size(24, 24)
        Me.D038.TabIndex = 18
        Me.D038.Text = "D"
        Me.D038.UseVisualStyleBackColor = False
        '
        'D037
        '
        Me.D037.BackColor = System.Drawing.Color.Transparent
        Me.D037.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D037.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D037.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D037.FlatAppearance.BorderSize = 0
        Me.D037.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D037.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D037.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D037.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D037.Location = New System.Drawing.Point(574, 210)
        Me.D037.Name = "D037"
        Me.D037.Size = New System.Drawing.Size(24, 24)
        Me.D037.TabIndex = 17
        Me.D037.Text = "D"
        Me.D037.UseVisualStyleBackColor = False
        '
        'D035
        '
        Me.D035.BackColor = System.Drawing.Color.Transparent
        Me.D035.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D035.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D035.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D035.FlatAppearance.BorderSize = 0
        Me.D035.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D035.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D035.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D035.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D035.Location = New System.Drawing.Point(382, 306)
        Me.D035.Name = "D035"
        Me.D035.Size = New System.Drawing.Size(24, 24)
        Me.D035.TabIndex = 16
        Me.D035.Text = "D"
        Me.D035.UseVisualStyleBackColor = False
        '
        'D036
        '
        Me.D036.BackColor = System.Drawing.Color.Transparent
        Me.D036.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D036.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D036.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D036.FlatAppearance.BorderSize = 0
        Me.D036.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D036.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D036.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D036.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D036.Location = New System.Drawing.Point(388, 210)
        Me.D036.Name = "D036"
        Me.D036.Size = New System.Drawing.Size(24, 24)
        Me.D036.TabIndex = 15
        Me.D036.Text = "D"
        Me.D036.UseVisualStyleBackColor = False
        '
        'D041
        '
        Me.D041.BackColor = System.Drawing.Color.Transparent
        Me.D041.BackgroundImage = CType(resources.GetObject("D041.BackgroundImage"), System.Drawing.Image)
        Me.D041.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D041.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D041.FlatAppearance.BorderSize = 0
        Me.D041.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D041.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D041.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D041.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D041.Location = New System.Drawing.Point(412, 197)
        Me.D041.Name = "D041"
        Me.D041.Size = New System.Drawing.Size(24, 24)
        Me.D041.TabIndex = 14
        Me.D041.Text = "U"
        Me.D041.UseVisualStyleBackColor = False
        '
        'D030
        '
        Me.D030.BackColor = System.Drawing.Color.Transparent
        Me.D030.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D030.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D030.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D030.FlatAppearance.BorderSize = 0
        Me.D030.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D030.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D030.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D030.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D030.Location = New System.Drawing.Point(574, 103)
        Me.D030.Name = "D030"
        Me.D030.Size = New System.Drawing.Size(24, 24)
        Me.D030.TabIndex = 13
        Me.D030.Text = "D"
        Me.D030.UseVisualStyleBackColor = False
        '
        'D031
        '
        Me.D031.BackColor = System.Drawing.Color.Transparent
        Me.D031.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D031.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D031.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D031.FlatAppearance.BorderSize = 0
        Me.D031.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D031.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D031.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D031.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D031.Location = New System.Drawing.Point(382, 103)
        Me.D031.Name = "D031"
        Me.D031.Size = New System.Drawing.Size(24, 24)
        Me.D031.TabIndex = 12
        Me.D031.Text = "D"
        Me.D031.UseVisualStyleBackColor = False
        '
        'D034
        '
        Me.D034.BackColor = System.Drawing.Color.Transparent
        Me.D034.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D034.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D034.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D034.FlatAppearance.BorderSize = 0
        Me.D034.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D034.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D034.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D034.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D034.Location = New System.Drawing.Point(194, 306)
        Me.D034.Name = "D034"
        Me.D034.Size = New System.Drawing.Size(24, 24)
        Me.D034.TabIndex = 11
        Me.D034.Text = "D"
        Me.D034.UseVisualStyleBackColor = False
        '
        'D033
        '
        Me.D033.BackColor = System.Drawing.Color.Transparent
        Me.D033.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D033.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D033.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D033.FlatAppearance.BorderSize = 0
        Me.D033.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D033.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D033.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D033.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D033.Location = New System.Drawing.Point(194, 210)
        Me.D033.Name = "D033"
        Me.D033.Size = New System.Drawing.Size(24, 24)
        Me.D033.TabIndex = 10
        Me.D033.Text = "D"
        Me.D033.UseVisualStyleBackColor = False
        '
        'D032
        '
        Me.D032.BackColor = System.Drawing.Color.Transparent
        Me.D032.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D032.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D032.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D032.FlatAppearance.BorderSize = 0
        Me.D032.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D032.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D032.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D032.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D032.Location = New System.Drawing.Point(194, 103)
        Me.D032.Name = "D032"
        Me.D032.Size = New System.Drawing.Size(24, 24)
        Me.D032.TabIndex = 9
        Me.D032.Text = "D"
        Me.D032.UseVisualStyleBackColor = False
        '
        'D039
        '
        Me.D039.BackColor = System.Drawing.Color.Transparent
        Me.D039.BackgroundImage = CType(resources.GetObject("D039.BackgroundImage"), System.Drawing.Image)
        Me.D039.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D039.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D039.FlatAppearance.BorderSize = 0
        Me.D039.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D039.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D039.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D039.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D039.Location = New System.Drawing.Point(604, 289)
        Me.D039.Name = "D039"
        Me.D039.Size = New System.Drawing.Size(24, 24)
        Me.D039.TabIndex = 8
        Me.D039.Text = "U"
        Me.D039.UseVisualStyleBackColor = False
        '
        'D040
        '
        Me.D040.BackColor = System.Drawing.Color.Transparent
        Me.D040.BackgroundImage = CType(resources.GetObject("D040.BackgroundImage"), System.Drawing.Image)
        Me.D040.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D040.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D040.FlatAppearance.BorderSize = 0
        Me.D040.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D040.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D040.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D040.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D040.Location = New System.Drawing.Point(604, 192)
        Me.D040.Name = "D040"
        Me.D040.Size = New System.Drawing.Size(24, 24)
        Me.D040.TabIndex = 7
        Me.D040.Text = "U"
        Me.D040.UseVisualStyleBackColor = False
        '
        'D042
        '
        Me.D042.BackColor = System.Drawing.Color.Transparent
        Me.D042.BackgroundImage = CType(resources.GetObject("D042.BackgroundImage"), System.Drawing.Image)
        Me.D042.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D042.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D042.FlatAppearance.BorderSize = 0
        Me.D042.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D042.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D042.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D042.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D042.Location = New System.Drawing.Point(412, 293)
        Me.D042.Name = "D042"
        Me.D042.Size = New System.Drawing.Size(24, 24)
        Me.D042.TabIndex = 6
        Me.D042.Text = "U"
        Me.D042.UseVisualStyleBackColor = False
        '
        'D043
        '
        Me.D043.BackColor = System.Drawing.Color.Transparent
        Me.D043.BackgroundImage = CType(resources.GetObject("D043.BackgroundImage"), System.Drawing.Image)
        Me.D043.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D043.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D043.FlatAppearance.BorderSize = 0
        Me.D043.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D043.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D043.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D043.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D043.Location = New System.Drawing.Point(224, 283)
        Me.D043.Name = "D043"
        Me.D043.Size = New System.Drawing.Size(24, 24)
        Me.D043.TabIndex = 5
        Me.D043.Text = "U"
        Me.D043.UseVisualStyleBackColor = False
        '
        'D044
        '
        Me.D044.BackColor = System.Drawing.Color.Transparent
        Me.D044.BackgroundImage = CType(resources.GetObject("D044.BackgroundImage"), System.Drawing.Image)
        Me.D044.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D044.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D044.FlatAppearance.BorderSize = 0
        Me.D044.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D044.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D044.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D044.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D044.Location = New System.Drawing.Point(224, 197)
        Me.D044.Name = "D044"
        Me.D044.Size = New System.Drawing.Size(24, 24)
        Me.D044.TabIndex = 4
        Me.D044.Text = "U"
        Me.D044.UseVisualStyleBackColor = False
        '
        'D047
        '
        Me.D047.BackColor = System.Drawing.Color.Transparent
        Me.D047.BackgroundImage = CType(resources.GetObject("D047.BackgroundImage"), System.Drawing.Image)
        Me.D047.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D047.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D047.FlatAppearance.BorderSize = 0
        Me.D047.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D047.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D047.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D047.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D047.Location = New System.Drawing.Point(604, 87)
        Me.D047.Name = "D047"
        Me.D047.Size = New System.Drawing.Size(24, 24)
        Me.D047.TabIndex = 3
        Me.D047.Text = "U"
        Me.D047.UseVisualStyleBackColor = False
        '
        'D046
        '
        Me.D046.BackColor = System.Drawing.Color.Transparent
        Me.D046.BackgroundImage = CType(resources.GetObject("D046.BackgroundImage"), System.Drawing.Image)
        Me.D046.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D046.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D046.FlatAppearance.BorderSize = 0
        Me.D046.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D046.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D046.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D046.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D046.Location = New System.Drawing.Point(412, 87)
        Me.D046.Name = "D046"
        Me.D046.Size = New System.Drawing.Size(24, 24)
        Me.D046.TabIndex = 2
        Me.D046.Text = "U"
        Me.D046.UseVisualStyleBackColor = False
        '
        'D045
        '
        Me.D045.BackColor = System.Drawing.Color.Transparent
        Me.D045.BackgroundImage = CType(resources.GetObject("D045.BackgroundImage"), System.Drawing.Image)
        Me.D045.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D045.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D045.FlatAppearance.BorderSize = 0
        Me.D045.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D045.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D045.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D045.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D045.Location = New System.Drawing.Point(224, 87)
        Me.D045.Name = "D045"
        Me.D045.Size = New System.Drawing.Size(24, 24)
        Me.D045.TabIndex = 1
        Me.D045.Text = "U"
        Me.D045.UseVisualStyleBackColor = False
        '
        'Tab1_Page4
        '
        Me.Tab1_Page4.Controls.Add(Me.Label106)
        Me.Tab1_Page4.Controls.Add(Me.HSSD4)
        Me.Tab1_Page4.Controls.Add(Me.GroupBox3)
        Me.Tab1_Page4.Controls.Add(Me.Label71)
        Me.Tab1_Page4.Controls.Add(Me.Label70)
        Me.Tab1_Page4.Controls.Add(Me.Label69)
        Me.Tab1_Page4.Controls.Add(Me.Label68)
        Me.Tab1_Page4.Controls.Add(Me.Label67)
        Me.Tab1_Page4.Controls.Add(Me.Label66)
        Me.Tab1_Page4.Controls.Add(Me.Label65)
        Me.Tab1_Page4.Controls.Add(Me.Label64)
        Me.Tab1_Page4.Controls.Add(Me.Label63)
        Me.Tab1_Page4.Controls.Add(Me.Label62)
        Me.Tab1_Page4.Controls.Add(Me.Label61)
        Me.Tab1_Page4.Controls.Add(Me.Label60)
        Me.Tab1_Page4.Controls.Add(Me.Label59)
        Me.Tab1_Page4.Controls.Add(Me.Label58)
        Me.Tab1_Page4.Controls.Add(Me.Label57)
        Me.Tab1_Page4.Controls.Add(Me.Label56)
        Me.Tab1_Page4.Controls.Add(Me.Label55)
        Me.Tab1_Page4.Controls.Add(Me.Label54)
        Me.Tab1_Page4.Controls.Add(Me.Label53)
        Me.Tab1_Page4.Controls.Add(Me.PictureBox5)
        Me.Tab1_Page4.Controls.Add(Me.D057)
        Me.Tab1_Page4.Controls.Add(Me.D056)
        Me.Tab1_Page4.Controls.Add(Me.D054)
        Me.Tab1_Page4.Controls.Add(Me.D055)
        Me.Tab1_Page4.Controls.Add(Me.D049)
        Me.Tab1_Page4.Controls.Add(Me.D050)
        Me.Tab1_Page4.Controls.Add(Me.D053)
        Me.Tab1_Page4.Controls.Add(Me.D052)
        Me.Tab1_Page4.Controls.Add(Me.D051)
        Me.Tab1_Page4.Controls.Add(Me.D058)
        Me.Tab1_Page4.Controls.Add(Me.D059)
        Me.Tab1_Page4.Controls.Add(Me.D061)
        Me.Tab1_Page4.Controls.Add(Me.D060)
        Me.Tab1_Page4.Controls.Add(Me.D062)
        Me.Tab1_Page4.Controls.Add(Me.D063)
        Me.Tab1_Page4.Controls.Add(Me.D067)
        Me.Tab1_Page4.Controls.Add(Me.D066)
        Me.Tab1_Page4.Controls.Add(Me.D065)
        Me.Tab1_Page4.Controls.Add(Me.D064)
        Me.Tab1_Page4.ImageKey = "Green_trentran.png"
        Me.Tab1_Page4.Location = New System.Drawing.Point(4, 4)
        Me.Tab1_Page4.Name = "Tab1_Page4"
        Me.Tab1_Page4.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1_Page4.Size = New System.Drawing.Size(936, 479)
        Me.Tab1_Page4.TabIndex = 3
        Me.Tab1_Page4.Text = "TẦNG 4  "
        Me.Tab1_Page4.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label106.Location = New System.Drawing.Point(693, 103)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(48, 13)
        Me.Label106.TabIndex = 41
        Me.Label106.Text = "HSSD4"
        '
        'HSSD4
        '
        Me.HSSD4.BackColor = System.Drawing.Color.Blue
        Me.HSSD4.Location = New System.Drawing.Point(685, 100)
        Me.HSSD4.Name = "HSSD4"
        Me.HSSD4.Size = New System.Drawing.Size(21, 35)
        Me.HSSD4.TabIndex = 40
        Me.HSSD4.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label92)
        Me.GroupBox3.Controls.Add(Me.Label91)
        Me.GroupBox3.Controls.Add(Me.Cbutton4)
        Me.GroupBox3.Controls.Add(Me.Cbutton3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 397)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(157, 76)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ghi chú:"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(39, 57)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(109, 16)
        Me.Label92.TabIndex = 42
        Me.Label92.Text = "Đầu báo trên trần"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(39, 25)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(106, 16)
        Me.Label91.TabIndex = 41
        Me.Label91.Text = "Đầu báo âm sàn"
        '
        'Cbutton4
        '
        Me.Cbutton4.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton4.BackgroundImage = CType(resources.GetObject("Cbutton4.BackgroundImage"), System.Drawing.Image)
        Me.Cbutton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton4.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton4.FlatAppearance.BorderSize = 0
        Me.Cbutton4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton4.Location = New System.Drawing.Point(6, 52)
        Me.Cbutton4.Name = "Cbutton4"
        Me.Cbutton4.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton4.TabIndex = 40
        Me.Cbutton4.Text = "U"
        Me.Cbutton4.UseVisualStyleBackColor = False
        '
        'Cbutton3
        '
        Me.Cbutton3.BackColor = System.Drawing.Color.Transparent
        Me.Cbutton3.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.Cbutton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cbutton3.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Cbutton3.FlatAppearance.BorderSize = 0
        Me.Cbutton3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Cbutton3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Cbutton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbutton3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbutton3.Location = New System.Drawing.Point(6, 21)
        Me.Cbutton3.Name = "Cbutton3"
        Me.Cbutton3.Size = New System.Drawing.Size(24, 24)
        Me.Cbutton3.TabIndex = 40
        Me.Cbutton3.Text = "D"
        Me.Cbutton3.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Blue
        Me.Label71.Location = New System.Drawing.Point(439, 304)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(37, 13)
        Me.Label71.TabIndex = 38
        Me.Label71.Text = "D061"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Blue
        Me.Label70.Location = New System.Drawing.Point(725, 122)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(37, 13)
        Me.Label70.TabIndex = 37
        Me.Label70.Text = "D067"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Blue
        Me.Label69.Location = New System.Drawing.Point(626, 103)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(37, 13)
        Me.Label69.TabIndex = 36
        Me.Label69.Text = "D066"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Blue
        Me.Label68.Location = New System.Drawing.Point(439, 103)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(37, 13)
        Me.Label68.TabIndex = 35
        Me.Label68.Text = "D065"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Blue
        Me.Label67.Location = New System.Drawing.Point(249, 103)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(37, 13)
        Me.Label67.TabIndex = 34
        Me.Label67.Text = "D064"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(249, 222)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(37, 13)
        Me.Label66.TabIndex = 33
        Me.Label66.Text = "D063"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(249, 304)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(37, 13)
        Me.Label65.TabIndex = 32
        Me.Label65.Text = "D062"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Location = New System.Drawing.Point(439, 204)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(37, 13)
        Me.Label64.TabIndex = 31
        Me.Label64.Text = "D060"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(626, 204)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(37, 13)
        Me.Label63.TabIndex = 30
        Me.Label63.Text = "D059"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(626, 291)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(37, 13)
        Me.Label62.TabIndex = 29
        Me.Label62.Text = "D058"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(557, 347)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(37, 13)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "D057"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(527, 237)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(37, 13)
        Me.Label60.TabIndex = 27
        Me.Label60.Text = "D056"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(338, 237)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(37, 13)
        Me.Label59.TabIndex = 26
        Me.Label59.Text = "D055"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Blue
        Me.Label58.Location = New System.Drawing.Point(368, 350)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(37, 13)
        Me.Label58.TabIndex = 25
        Me.Label58.Text = "D054"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Blue
        Me.Label57.Location = New System.Drawing.Point(149, 324)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 13)
        Me.Label57.TabIndex = 24
        Me.Label57.Text = "D053"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(149, 232)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(37, 13)
        Me.Label56.TabIndex = 23
        Me.Label56.Text = "D052"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(146, 130)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(37, 13)
        Me.Label55.TabIndex = 22
        Me.Label55.Text = "D051"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(378, 149)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 13)
        Me.Label54.TabIndex = 21
        Me.Label54.Text = "D050"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Blue
        Me.Label53.Location = New System.Drawing.Point(557, 149)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(37, 13)
        Me.Label53.TabIndex = 20
        Me.Label53.Text = "D049"
        '
        'PictureBox5
        '
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Image = My.Resources.Resources.T4
        Me.PictureBox5.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(930, 473)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'D057
        '
        Me.D057.BackColor = System.Drawing.Color.Transparent
        Me.D057.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D057.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D057.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D057.FlatAppearance.BorderSize = 0
        Me.D057.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D057.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D057.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D057.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D057.Location = New System.Drawing.Point(570, 321)
        Me.D057.Name = "D057"
        Me.D057.Size = New System.Drawing.Size(24, 24)
        Me.D057.TabIndex = 19
        Me.D057.Text = "D"
        Me.D057.UseVisualStyleBackColor = False
        '
        'D056
        '
        Me.D056.BackColor = System.Drawing.Color.Transparent
        Me.D056.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D056.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D056.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D056.FlatAppearance.BorderSize = 0
        Me.D056.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D056.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D056.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D056.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D056.Location = New System.Drawing.Point(570, 226)
        Me.D056.Name = "D056"
        Me.D056.Size = New System.Drawing.Size(24, 24)
        Me.D056.TabIndex = 18
        Me.D056.Text = "D"
        Me.D056.UseVisualStyleBackColor = False
        '
        'D054
        '
        Me.D054.BackColor = System.Drawing.Color.Transparent
        Me.D054.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D054.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D054.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D054.FlatAppearance.BorderSize = 0
        Me.D054.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D054.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D054.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D054.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D054.Location = New System.Drawing.Point(381, 321)
        Me.D054.Name = "D054"
        Me.D054.Size = New System.Drawing.Size(24, 24)
        Me.D054.TabIndex = 17
        Me.D054.Text = "D"
        Me.D054.UseVisualStyleBackColor = False
        '
        'D055
        '
        Me.D055.BackColor = System.Drawing.Color.Transparent
        Me.D055.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D055.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D055.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D055.FlatAppearance.BorderSize = 0
        Me.D055.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D055.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D055.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D055.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D055.Location = New System.Drawing.Point(381, 226)
        Me.D055.Name = "D055"
        Me.D055.Size = New System.Drawing.Size(24, 24)
        Me.D055.TabIndex = 16
        Me.D055.Text = "D"
        Me.D055.UseVisualStyleBackColor = False
        '
        'D049
        '
        Me.D049.BackColor = System.Drawing.Color.Transparent
        Me.D049.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D049.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D049.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D049.FlatAppearance.BorderSize = 0
        Me.D049.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D049.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D049.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D049.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D049.Location = New System.Drawing.Point(570, 122)
        Me.D049.Name = "D049"
        Me.D049.Size = New System.Drawing.Size(24, 24)
        Me.D049.TabIndex = 15
        Me.D049.Text = "D"
        Me.D049.UseVisualStyleBackColor = False
        '
        'D050
        '
        Me.D050.BackColor = System.Drawing.Color.Transparent
        Me.D050.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D050.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D050.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D050.FlatAppearance.BorderSize = 0
        Me.D050.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D050.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D050.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D050.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D050.Location = New System.Drawing.Point(381, 122)
        Me.D050.Name = "D050"
        Me.D050.Size = New System.Drawing.Size(24, 24)
        Me.D050.TabIndex = 14
        Me.D050.Text = "D"
        Me.D050.UseVisualStyleBackColor = False
        '
        'D053
        '
        Me.D053.BackColor = System.Drawing.Color.Transparent
        Me.D053.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D053.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D053.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D053.FlatAppearance.BorderSize = 0
        Me.D053.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D053.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D053.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D053.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D053.Location = New System.Drawing.Point(189, 315)
        Me.D053.Name = "D053"
        Me.D053.Size = New System.Drawing.Size(24, 24)
        Me.D053.TabIndex = 13
        Me.D053.Text = "D"
        Me.D053.UseVisualStyleBackColor = False
        '
        'D052
        '
        Me.D052.BackColor = System.Drawing.Color.Transparent
        Me.D052.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D052.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D052.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D052.FlatAppearance.BorderSize = 0
        Me.D052.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D052.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D052.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D052.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D052.Location = New System.Drawing.Point(189, 226)
        Me.D052.Name = "D052"
        Me.D052.Size = New System.Drawing.Size(24, 24)
        Me.D052.TabIndex = 12
        Me.D052.Text = "D"
        Me.D052.UseVisualStyleBackColor = False
        '
        'D051
        '
        Me.D051.BackColor = System.Drawing.Color.Transparent
        Me.D051.BackgroundImage = My.Resources.Resources.glossy_lime_green3
        Me.D051.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D051.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D051.FlatAppearance.BorderSize = 0
        Me.D051.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D051.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D051.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D051.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D051.Location = New System.Drawing.Point(189, 122)
        Me.D051.Name = "D051"
        Me.D051.Size = New System.Drawing.Size(24, 24)
        Me.D051.TabIndex = 11
        Me.D051.Text = "D"
        Me.D051.UseVisualStyleBackColor = False
        '
        'D058
        '
        Me.D058.BackColor = System.Drawing.Color.Transparent
        Me.D058.BackgroundImage = CType(resources.GetObject("D058.BackgroundImage"), System.Drawing.Image)
        Me.D058.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D058.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D058.FlatAppearance.BorderSize = 0
        Me.D058.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D058.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D058.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D058.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D058.Location = New System.Drawing.Point(600, 304)
        Me.D058.Name = "D058"
        Me.D058.Size = New System.Drawing.Size(24, 24)
        Me.D058.TabIndex = 10
        Me.D058.Text = "U"
        Me.D058.UseVisualStyleBackColor = False
        '
        'D059
        '
        Me.D059.BackColor = System.Drawing.Color.Transparent
        Me.D059.BackgroundImage = CType(resources.GetObject("D059.BackgroundImage"), System.Drawing.Image)
        Me.D059.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D059.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D059.FlatAppearance.BorderSize = 0
        Me.D059.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D059.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D059.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D059.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D059.Location = New System.Drawing.Point(600, 216)
        Me.D059.Name = "D059"
        Me.D059.Size = New System.Drawing.Size(24, 24)
        Me.D059.TabIndex = 9
        Me.D059.Text = "U"
        Me.D059.UseVisualStyleBackColor = False
        '
        'D061
        '
        Me.D061.BackColor = System.Drawing.Color.Transparent
        Me.D061.BackgroundImage = CType(resources.GetObject("D061.BackgroundImage"), System.Drawing.Image)
        Me.D061.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D061.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D061.FlatAppearance.BorderSize = 0
        Me.D061.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D061.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D061.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D061.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D061.Location = New System.Drawing.Point(411, 304)
        Me.D061.Name = "D061"
        Me.D061.Size = New System.Drawing.Size(24, 24)
        Me.D061.TabIndex = 8
        Me.D061.Text = "U"
        Me.D061.UseVisualStyleBackColor = False
        '
        'D060
        '
        Me.D060.BackColor = System.Drawing.Color.Transparent
        Me.D060.BackgroundImage = CType(resources.GetObject("D060.BackgroundImage"), System.Drawing.Image)
        Me.D060.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D060.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D060.FlatAppearance.BorderSize = 0
        Me.D060.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D060.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D060.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D060.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D060.Location = New System.Drawing.Point(411, 211)
        Me.D060.Name = "D060"
        Me.D060.Size = New System.Drawing.Size(24, 24)
        Me.D060.TabIndex = 7
        Me.D060.Text = "U"
        Me.D060.UseVisualStyleBackColor = False
        '
        'D062
        '
        Me.D062.BackColor = System.Drawing.Color.Transparent
        Me.D062.BackgroundImage = CType(resources.GetObject("D062.BackgroundImage"), System.Drawing.Image)
        Me.D062.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D062.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D062.FlatAppearance.BorderSize = 0
        Me.D062.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D062.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D062.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D062.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D062.Location = New System.Drawing.Point(219, 304)
        Me.D062.Name = "D062"
        Me.D062.Size = New System.Drawing.Size(24, 24)
        Me.D062.TabIndex = 6
        Me.D062.Text = "U"
        Me.D062.UseVisualStyleBackColor = False
        '
        'D063
        '
        Me.D063.BackColor = System.Drawing.Color.Transparent
        Me.D063.BackgroundImage = CType(resources.GetObject("D063.BackgroundImage"), System.Drawing.Image)
        Me.D063.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D063.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D063.FlatAppearance.BorderSize = 0
        Me.D063.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D063.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D063.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D063.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D063.Location = New System.Drawing.Point(219, 216)
        Me.D063.Name = "D063"
        Me.D063.Size = New System.Drawing.Size(24, 24)
        Me.D063.TabIndex = 5
        Me.D063.Text = "U"
        Me.D063.UseVisualStyleBackColor = False
        '
        'D067
        '
        Me.D067.BackColor = System.Drawing.Color.Transparent
        Me.D067.BackgroundImage = CType(resources.GetObject("D067.BackgroundImage"), System.Drawing.Image)
        Me.D067.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D067.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D067.FlatAppearance.BorderSize = 0
        Me.D067.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D067.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D067.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D067.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D067.Location = New System.Drawing.Point(728, 138)
        Me.D067.Name = "D067"
        Me.D067.Size = New System.Drawing.Size(24, 24)
        Me.D067.TabIndex = 4
        Me.D067.Text = "U"
        Me.D067.UseVisualStyleBackColor = False
        '
        'D066
        '
        Me.D066.BackColor = System.Drawing.Color.Transparent
        Me.D066.BackgroundImage = CType(resources.GetObject("D066.BackgroundImage"), System.Drawing.Image)
        Me.D066.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D066.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D066.FlatAppearance.BorderSize = 0
        Me.D066.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D066.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D066.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D066.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D066.Location = New System.Drawing.Point(600, 111)
        Me.D066.Name = "D066"
        Me.D066.Size = New System.Drawing.Size(24, 24)
        Me.D066.TabIndex = 3
        Me.D066.Text = "U"
        Me.D066.UseVisualStyleBackColor = False
        '
        'D065
        '
        Me.D065.BackColor = System.Drawing.Color.Transparent
        Me.D065.BackgroundImage = CType(resources.GetObject("D065.BackgroundImage"), System.Drawing.Image)
        Me.D065.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D065.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D065.FlatAppearance.BorderSize = 0
        Me.D065.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D065.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D065.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D065.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D065.Location = New System.Drawing.Point(411, 111)
        Me.D065.Name = "D065"
        Me.D065.Size = New System.Drawing.Size(24, 24)
        Me.D065.TabIndex = 2
        Me.D065.Text = "U"
        Me.D065.UseVisualStyleBackColor = False
        '
        'D064
        '
        Me.D064.BackColor = System.Drawing.Color.Transparent
        Me.D064.BackgroundImage = CType(resources.GetObject("D064.BackgroundImage"), System.Drawing.Image)
        Me.D064.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.D064.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.D064.FlatAppearance.BorderSize = 0
        Me.D064.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.D064.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.D064.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.D064.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D064.Location = New System.Drawing.Point(219, 111)
        Me.D064.Name = "D064"
        Me.D064.Size = New System.Drawing.Size(24, 24)
        Me.D064.TabIndex = 1
        Me.D064.Text = "U"
        Me.D064.UseVisualStyleBackColor = False
        '
        'Tab1_Page5
        '
        Me.Tab1_Page5.Controls.Add(Me.Label107)
        Me.Tab1_Page5.Controls.Add(Me.HSSD5)
        Me.Tab1_Page5.Controls.Add(Me.GroupBox4)
        Me.Tab1_Page5.Controls.Add(Me.Label90)
        Me.Tab1_Page5.Controls.Add(Me.Label89)
        Me.Tab1_Page5.Controls.Add(Me.Label88)
        Me.Tab1_Page5.Controls.Add(Me.Label87)
        Me.Tab1_Page5.Controls.Add(Me.Label86)
        Me.Tab1_Page5.Controls.Add(Me.Label85)
        Me.Tab1_Page5.Controls.Add(Me.Label84)
        Me.Tab1_Page5.Controls.Add(Me.Label83)
    End Sub

End Class
End Namespace
