Partial Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.TextBox266.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox266.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox266.Location = New System.Drawing.Point(0, 0)
        Me.TextBox266.Multiline = True
        Me.TextBox266.Name = "TextBox266"
        Me.TextBox266.ReadOnly = True
        Me.TextBox266.Size = New System.Drawing.Size(201, 31)
        Me.TextBox266.TabIndex = 512
        Me.TextBox266.Text = "Descansos Compensados"
        Me.TextBox266.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel194
        '
        Me.Panel194.Controls.Add(Me.TextBox256)
        Me.Panel194.Location = New System.Drawing.Point(278, 547)
        Me.Panel194.Name = "Panel194"
        Me.Panel194.Size = New System.Drawing.Size(75, 31)
        Me.Panel194.TabIndex = 535
        '
        'TextBox256
        '
        Me.TextBox256.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox256.Location = New System.Drawing.Point(0, 0)
        Me.TextBox256.Multiline = True
        Me.TextBox256.Name = "TextBox256"
        Me.TextBox256.ReadOnly = True
        Me.TextBox256.Size = New System.Drawing.Size(75, 31)
        Me.TextBox256.TabIndex = 514
        Me.TextBox256.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel154
        '
        Me.Panel154.Controls.Add(Me.TextBox216)
        Me.Panel154.Location = New System.Drawing.Point(278, 516)
        Me.Panel154.Name = "Panel154"
        Me.Panel154.Size = New System.Drawing.Size(75, 31)
        Me.Panel154.TabIndex = 532
        '
        'TextBox216
        '
        Me.TextBox216.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox216.Location = New System.Drawing.Point(0, 0)
        Me.TextBox216.Multiline = True
        Me.TextBox216.Name = "TextBox216"
        Me.TextBox216.ReadOnly = True
        Me.TextBox216.Size = New System.Drawing.Size(75, 31)
        Me.TextBox216.TabIndex = 514
        Me.TextBox216.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel195
        '
        Me.Panel195.Controls.Add(Me.TextBox257)
        Me.Panel195.Location = New System.Drawing.Point(204, 547)
        Me.Panel195.Name = "Panel195"
        Me.Panel195.Size = New System.Drawing.Size(75, 31)
        Me.Panel195.TabIndex = 534
        '
        'TextBox257
        '
        Me.TextBox257.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox257.Location = New System.Drawing.Point(0, 0)
        Me.TextBox257.Multiline = True
        Me.TextBox257.Name = "TextBox257"
        Me.TextBox257.ReadOnly = True
        Me.TextBox257.Size = New System.Drawing.Size(75, 31)
        Me.TextBox257.TabIndex = 514
        Me.TextBox257.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel155
        '
        Me.Panel155.Controls.Add(Me.TextBox217)
        Me.Panel155.Location = New System.Drawing.Point(278, 27)
        Me.Panel155.Name = "Panel155"
        Me.Panel155.Size = New System.Drawing.Size(75, 24)
        Me.Panel155.TabIndex = 517
        '
        'TextBox217
        '
        Me.TextBox217.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox217.Dock = System.Windows.Forms.DockStyle.Left
        Me.TextBox217.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox217.Location = New System.Drawing.Point(0, 0)
        Me.TextBox217.Multiline = True
        Me.TextBox217.Name = "TextBox217"
        Me.TextBox217.ReadOnly = True
        Me.TextBox217.Size = New System.Drawing.Size(75, 24)
        Me.TextBox217.TabIndex = 512
        Me.TextBox217.Text = "H Acum"
        Me.TextBox217.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel196
        '
        Me.Panel196.Controls.Add(Me.TextBox258)
        Me.Panel196.Location = New System.Drawing.Point(3, 547)
        Me.Panel196.Name = "Panel196"
        Me.Panel196.Size = New System.Drawing.Size(201, 31)
        Me.Panel196.TabIndex = 533
        '
        'TextBox258
        '
        Me.TextBox258.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox258.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox258.Location = New System.Drawing.Point(0, 0)
        Me.TextBox258.Multiline = True
        Me.TextBox258.Name = "TextBox258"
        Me.TextBox258.ReadOnly = True
        Me.TextBox258.Size = New System.Drawing.Size(201, 31)
        Me.TextBox258.TabIndex = 512
        Me.TextBox258.Text = "Porcentaje"
        Me.TextBox258.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel156
        '
        Me.Panel156.Controls.Add(Me.TextBox218)
        Me.Panel156.Location = New System.Drawing.Point(278, 485)
        Me.Panel156.Name = "Panel156"
        Me.Panel156.Size = New System.Drawing.Size(75, 31)
        Me.Panel156.TabIndex = 531
        '
        'TextBox218
        '
        Me.TextBox218.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox218.Location = New System.Drawing.Point(0, 0)
        Me.TextBox218.Multiline = True
        Me.TextBox218.Name = "TextBox218"
        Me.TextBox218.ReadOnly = True
        Me.TextBox218.Size = New System.Drawing.Size(75, 31)
        Me.TextBox218.TabIndex = 514
        Me.TextBox218.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel157
        '
        Me.Panel157.Controls.Add(Me.TextBox219)
        Me.Panel157.Location = New System.Drawing.Point(278, 454)
        Me.Panel157.Name = "Panel157"
        Me.Panel157.Size = New System.Drawing.Size(75, 31)
        Me.Panel157.TabIndex = 530
        '
        'TextBox219
        '
        Me.TextBox219.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox219.Location = New System.Drawing.Point(0, 0)
        Me.TextBox219.Multiline = True
        Me.TextBox219.Name = "TextBox219"
        Me.TextBox219.ReadOnly = True
        Me.TextBox219.Size = New System.Drawing.Size(75, 31)
        Me.TextBox219.TabIndex = 514
        Me.TextBox219.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel158
        '
        Me.Panel158.Controls.Add(Me.TextBox220)
        Me.Panel158.Location = New System.Drawing.Point(278, 423)
        Me.Panel158.Name = "Panel158"
        Me.Panel158.Size = New System.Drawing.Size(75, 31)
        Me.Panel158.TabIndex = 529
        '
        'TextBox220
        '
        Me.TextBox220.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox220.Location = New System.Drawing.Point(0, 0)
        Me.TextBox220.Multiline = True
        Me.TextBox220.Name = "TextBox220"
        Me.TextBox220.ReadOnly = True
        Me.TextBox220.Size = New System.Drawing.Size(75, 31)
        Me.TextBox220.TabIndex = 514
        Me.TextBox220.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel159
        '
        Me.Panel159.Controls.Add(Me.TextBox221)
        Me.Panel159.Location = New System.Drawing.Point(278, 392)
        Me.Panel159.Name = "Panel159"
        Me.Panel159.Size = New System.Drawing.Size(75, 31)
        Me.Panel159.TabIndex = 528
        '
        'TextBox221
        '
        Me.TextBox221.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox221.Location = New System.Drawing.Point(0, 0)
        Me.TextBox221.Multiline = True
        Me.TextBox221.Name = "TextBox221"
        Me.TextBox221.ReadOnly = True
        Me.TextBox221.Size = New System.Drawing.Size(75, 31)
        Me.TextBox221.TabIndex = 514
        Me.TextBox221.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel160
        '
        Me.Panel160.Controls.Add(Me.TextBox222)
        Me.Panel160.Location = New System.Drawing.Point(278, 361)
        Me.Panel160.Name = "Panel160"
        Me.Panel160.Size = New System.Drawing.Size(75, 31)
        Me.Panel160.TabIndex = 527
        '
        'TextBox222
        '
        Me.TextBox222.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox222.Location = New System.Drawing.Point(0, 0)
        Me.TextBox222.Multiline = True
        Me.TextBox222.Name = "TextBox222"
        Me.TextBox222.ReadOnly = True
        Me.TextBox222.Size = New System.Drawing.Size(75, 31)
        Me.TextBox222.TabIndex = 514
        Me.TextBox222.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel161
        '
        Me.Panel161.Controls.Add(Me.TextBox223)
        Me.Panel161.Location = New System.Drawing.Point(278, 330)
        Me.Panel161.Name = "Panel161"
        Me.Panel161.Size = New System.Drawing.Size(75, 31)
        Me.Panel161.TabIndex = 526
        '
        'TextBox223
        '
        Me.TextBox223.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox223.Location = New System.Drawing.Point(0, 0)
        Me.TextBox223.Multiline = True
        Me.TextBox223.Name = "TextBox223"
        Me.TextBox223.ReadOnly = True
        Me.TextBox223.Size = New System.Drawing.Size(75, 31)
        Me.TextBox223.TabIndex = 514
        Me.TextBox223.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel162
        '
        Me.Panel162.Controls.Add(Me.TextBox224)
        Me.Panel162.Location = New System.Drawing.Point(278, 299)
        Me.Panel162.Name = "Panel162"
        Me.Panel162.Size = New System.Drawing.Size(75, 31)
        Me.Panel162.TabIndex = 525
        '
        'TextBox224
        '
        Me.TextBox224.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox224.Location = New System.Drawing.Point(0, 0)
        Me.TextBox224.Multiline = True
        Me.TextBox224.Name = "TextBox224"
        Me.TextBox224.ReadOnly = True
        Me.TextBox224.Size = New System.Drawing.Size(75, 31)
        Me.TextBox224.TabIndex = 514
        Me.TextBox224.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel163
        '
        Me.Panel163.Controls.Add(Me.TextBox225)
        Me.Panel163.Location = New System.Drawing.Point(278, 268)
        Me.Panel163.Name = "Panel163"
        Me.Panel163.Size = New System.Drawing.Size(75, 31)
        Me.Panel163.TabIndex = 524
        '
        'TextBox225
        '
        Me.TextBox225.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox225.Location = New System.Drawing.Point(0, 0)
        Me.TextBox225.Multiline = True
        Me.TextBox225.Name = "TextBox225"
        Me.TextBox225.ReadOnly = True
        Me.TextBox225.Size = New System.Drawing.Size(75, 31)
        Me.TextBox225.TabIndex = 514
        Me.TextBox225.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel164
        '
        Me.Panel164.Controls.Add(Me.TextBox226)
        Me.Panel164.Location = New System.Drawing.Point(278, 237)
        Me.Panel164.Name = "Panel164"
        Me.Panel164.Size = New System.Drawing.Size(75, 31)
        Me.Panel164.TabIndex = 523
        '
        'TextBox226
        '
        Me.TextBox226.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox226.Location = New System.Drawing.Point(0, 0)
        Me.TextBox226.Multiline = True
        Me.TextBox226.Name = "TextBox226"
        Me.TextBox226.ReadOnly = True
        Me.TextBox226.Size = New System.Drawing.Size(75, 31)
        Me.TextBox226.TabIndex = 514
        Me.TextBox226.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel165
        '
        Me.Panel165.Controls.Add(Me.TextBox227)
        Me.Panel165.Location = New System.Drawing.Point(278, 206)
        Me.Panel165.Name = "Panel165"
        Me.Panel165.Size = New System.Drawing.Size(75, 31)
        Me.Panel165.TabIndex = 522
        '
        'TextBox227
        '
        Me.TextBox227.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox227.Location = New System.Drawing.Point(0, 0)
        Me.TextBox227.Multiline = True
        Me.TextBox227.Name = "TextBox227"
        Me.TextBox227.ReadOnly = True
        Me.TextBox227.Size = New System.Drawing.Size(75, 31)
        Me.TextBox227.TabIndex = 514
        Me.TextBox227.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel166
        '
        Me.Panel166.Controls.Add(Me.TextBox228)
        Me.Panel166.Location = New System.Drawing.Point(278, 113)
        Me.Panel166.Name = "Panel166"
        Me.Panel166.Size = New System.Drawing.Size(75, 31)
        Me.Panel166.TabIndex = 519
        '
        'TextBox228
        '
        Me.TextBox228.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox228.Location = New System.Drawing.Point(0, 0)
        Me.TextBox228.Multiline = True
        Me.TextBox228.Name = "TextBox228"
        Me.TextBox228.ReadOnly = True
        Me.TextBox228.Size = New System.Drawing.Size(75, 31)
        Me.TextBox228.TabIndex = 514
        Me.TextBox228.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel167
        '
        Me.Panel167.Controls.Add(Me.TextBox229)
        Me.Panel167.Location = New System.Drawing.Point(278, 175)
        Me.Panel167.Name = "Panel167"
        Me.Panel167.Size = New System.Drawing.Size(75, 31)
        Me.Panel167.TabIndex = 521
        '
        'TextBox229
        '
        Me.TextBox229.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox229.Location = New System.Drawing.Point(0, 0)
        Me.TextBox229.Multiline = True
        Me.TextBox229.Name = "TextBox229"
        Me.TextBox229.ReadOnly = True
        Me.TextBox229.Size = New System.Drawing.Size(75, 31)
        Me.TextBox229.TabIndex = 514
        Me.TextBox229.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel168
        '
        Me.Panel168.Controls.Add(Me.TextBox230)
        Me.Panel168.Location = New System.Drawing.Point(278, 82)
        Me.Panel168.Name = "Panel168"
        Me.Panel168.Size = New System.Drawing.Size(75, 31)
        Me.Panel168.TabIndex = 518
        '
        'TextBox230
        '
        Me.TextBox230.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox230.Location = New System.Drawing.Point(0, 0)
        Me.TextBox230.Multiline = True
        Me.TextBox230.Name = "TextBox230"
        Me.TextBox230.ReadOnly = True
        Me.TextBox230.Size = New System.Drawing.Size(75, 31)
        Me.TextBox230.TabIndex = 514
        Me.TextBox230.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel169
        '
        Me.Panel169.Controls.Add(Me.TextBox231)
        Me.Panel169.Location = New System.Drawing.Point(278, 144)
        Me.Panel169.Name = "Panel169"
        Me.Panel169.Size = New System.Drawing.Size(75, 31)
        Me.Panel169.TabIndex = 520
        '
        'TextBox231
        '
        Me.TextBox231.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox231.Location = New System.Drawing.Point(0, 0)
        Me.TextBox231.Multiline = True
        Me.TextBox231.Name = "TextBox231"
        Me.TextBox231.ReadOnly = True
        Me.TextBox231.Size = New System.Drawing.Size(75, 31)
        Me.TextBox231.TabIndex = 514
        Me.TextBox231.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel170
        '
        Me.Panel170.Controls.Add(Me.TextBox232)
        Me.Panel170.Location = New System.Drawing.Point(278, 51)
        Me.Panel170.Name = "Panel170"
        Me.Panel170.Size = New System.Drawing.Size(75, 31)
        Me.Panel170.TabIndex = 516
        '
        'TextBox232
        '
        Me.TextBox232.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox232.Location = New System.Drawing.Point(0, 0)
        Me.TextBox232.Multiline = True
        Me.TextBox232.Name = "TextBox232"
        Me.TextBox232.ReadOnly = True
        Me.TextBox232.Size = New System.Drawing.Size(75, 31)
        Me.TextBox232.TabIndex = 513
        Me.TextBox232.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel152
        '
        Me.Panel152.Controls.Add(Me.TextBox186)
        Me.Panel152.Location = New System.Drawing.Point(204, 516)
        Me.Panel152.Name = "Panel152"
        Me.Panel152.Size = New System.Drawing.Size(75, 31)
        Me.Panel152.TabIndex = 515
        '
        'TextBox186
        '
        Me.TextBox186.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox186.Location = New System.Drawing.Point(0, 0)
        Me.TextBox186.Multiline = True
        Me.TextBox186.Name = "TextBox186"
        Me.TextBox186.ReadOnly = True
        Me.TextBox186.Size = New System.Drawing.Size(75, 31)
        Me.TextBox186.TabIndex = 514
        Me.TextBox186.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel153
        '
        Me.Panel153.Controls.Add(Me.TextBox117)
        Me.Panel153.Location = New System.Drawing.Point(3, 516)
        Me.Panel153.Name = "Panel153"
        Me.Panel153.Size = New System.Drawing.Size(201, 31)
        Me.Panel153.TabIndex = 514
        '
        'TextBox117
        '
        Me.TextBox117.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox117.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox117.Location = New System.Drawing.Point(0, 0)
        Me.TextBox117.Multiline = True
        Me.TextBox117.Name = "TextBox117"
        Me.TextBox117.ReadOnly = True
        Me.TextBox117.Size = New System.Drawing.Size(201, 31)
        Me.TextBox117.TabIndex = 512
        Me.TextBox117.Text = "TOTAL"
        Me.TextBox117.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel149
        '
        Me.Panel149.Controls.Add(Me.TextBox115)
        Me.Panel149.Location = New System.Drawing.Point(3, 3)
        Me.Panel149.Name = "Panel149"
        Me.Panel149.Size = New System.Drawing.Size(351, 24)
        Me.Panel149.TabIndex = 512
        '
        'TextBox115
        '
        Me.TextBox115.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox115.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox115.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox115.Location = New System.Drawing.Point(0, 0)
        Me.TextBox115.Multiline = True
        Me.TextBox115.Name = "TextBox115"
        Me.TextBox115.ReadOnly = True
        Me.TextBox115.Size = New System.Drawing.Size(351, 24)
        Me.TextBox115.TabIndex = 513
        Me.TextBox115.Text = "TIPOLOGIA IMPRODUCTIVOS"
        Me.TextBox115.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel146
        '
        Me.Panel146.Controls.Add(Me.TextBox114)
        Me.Panel146.Location = New System.Drawing.Point(204, 27)
        Me.Panel146.Name = "Panel146"
        Me.Panel146.Size = New System.Drawing.Size(75, 24)
        Me.Panel146.TabIndex = 4
        '
        'TextBox114
        '
        Me.TextBox114.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox114.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox114.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox114.Location = New System.Drawing.Point(0, 0)
        Me.TextBox114.Multiline = True
        Me.TextBox114.Name = "TextBox114"
        Me.TextBox114.ReadOnly = True
        Me.TextBox114.Size = New System.Drawing.Size(75, 24)
        Me.TextBox114.TabIndex = 512
        Me.TextBox114.Text = "HORAS"
        Me.TextBox114.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel80
        '
        Me.Panel80.Controls.Add(Me.TextBox185)
        Me.Panel80.Location = New System.Drawing.Point(204, 485)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(75, 31)
        Me.Panel80.TabIndex = 43
        '
        'TextBox185
        '
        Me.TextBox185.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox185.Location = New System.Drawing.Point(0, 0)
        Me.TextBox185.Multiline = True
        Me.TextBox185.Name = "TextBox185"
        Me.TextBox185.ReadOnly = True
        Me.TextBox185.Size = New System.Drawing.Size(75, 31)
        Me.TextBox185.TabIndex = 514
        Me.TextBox185.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel147
        '
        Me.Panel147.Controls.Add(Me.TextBox112)
        Me.Panel147.Location = New System.Drawing.Point(54, 27)
        Me.Panel147.Name = "Panel147"
        Me.Panel147.Size = New System.Drawing.Size(150, 24)
        Me.Panel147.TabIndex = 3
        '
        'TextBox112
        '
        Me.TextBox112.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox112.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox112.Location = New System.Drawing.Point(0, 0)
        Me.TextBox112.Multiline = True
        Me.TextBox112.Name = "TextBox112"
        Me.TextBox112.ReadOnly = True
        Me.TextBox112.Size = New System.Drawing.Size(150, 24)
        Me.TextBox112.TabIndex = 511
        Me.TextBox112.Text = "CAUSA"
        Me.TextBox112.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel81
        '
        Me.Panel81.Controls.Add(Me.TextBox147)
        Me.Panel81.Location = New System.Drawing.Point(54, 485)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(150, 31)
        Me.Panel81.TabIndex = 42
        '
        'TextBox147
        '
        Me.TextBox147.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox147.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox147.Location = New System.Drawing.Point(0, 0)
        Me.TextBox147.Multiline = True
        Me.TextBox147.Name = "TextBox147"
        Me.TextBox147.ReadOnly = True
        Me.TextBox147.Size = New System.Drawing.Size(150, 31)
        Me.TextBox147.TabIndex = 512
        Me.TextBox147.Text = "IMPUTABLES A SOLVIREL"
        Me.TextBox147.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel148
        '
        Me.Panel148.Controls.Add(Me.TextBox113)
        Me.Panel148.Location = New System.Drawing.Point(3, 27)
        Me.Panel148.Name = "Panel148"
        Me.Panel148.Size = New System.Drawing.Size(51, 24)
        Me.Panel148.TabIndex = 2
        '
        'TextBox113
        '
        Me.TextBox113.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox113.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox113.Location = New System.Drawing.Point(0, 0)
        Me.TextBox113.Multiline = True
        Me.TextBox113.Name = "TextBox113"
        Me.TextBox113.ReadOnly = True
        Me.TextBox113.Size = New System.Drawing.Size(51, 24)
        Me.TextBox113.TabIndex = 512
        Me.TextBox113.Text = "CODIGO"
        Me.TextBox113.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel82
        '
        Me.Panel82.Controls.Add(Me.TextBox161)
        Me.Panel82.Location = New System.Drawing.Point(3, 485)
        Me.Panel82.Name = "Panel82"
        Me.Panel82.Size = New System.Drawing.Size(51, 31)
        Me.Panel82.TabIndex = 41
        '
        'TextBox161
        '
        Me.TextBox161.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox161.Location = New System.Drawing.Point(0, 0)
        Me.TextBox161.Multiline = True
        Me.TextBox161.Name = "TextBox161"
        Me.TextBox161.ReadOnly = True
        Me.TextBox161.Size = New System.Drawing.Size(51, 31)
        Me.TextBox161.TabIndex = 513
        Me.TextBox161.Text = "56"
        Me.TextBox161.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel83
        '
        Me.Panel83.Controls.Add(Me.TextBox137)
        Me.Panel83.Location = New System.Drawing.Point(204, 454)
        Me.Panel83.Name = "Panel83"
        Me.Panel83.Size = New System.Drawing.Size(75, 31)
        Me.Panel83.TabIndex = 40
        '
        'TextBox137
        '
        Me.TextBox137.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox137.Location = New System.Drawing.Point(0, 0)
        Me.TextBox137.Multiline = True
        Me.TextBox137.Name = "TextBox137"
        Me.TextBox137.ReadOnly = True
        Me.TextBox137.Size = New System.Drawing.Size(75, 31)
        Me.TextBox137.TabIndex = 514
        Me.TextBox137.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel84
        '
        Me.Panel84.Controls.Add(Me.TextBox136)
        Me.Panel84.Location = New System.Drawing.Point(204, 423)
        Me.Panel84.Name = "Panel84"
        Me.Panel84.Size = New System.Drawing.Size(75, 31)
        Me.Panel84.TabIndex = 36
        '
        'TextBox136
        '
        Me.TextBox136.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox136.Location = New System.Drawing.Point(0, 0)
        Me.TextBox136.Multiline = True
        Me.TextBox136.Name = "TextBox136"
        Me.TextBox136.ReadOnly = True
        Me.TextBox136.Size = New System.Drawing.Size(75, 31)
        Me.TextBox136.TabIndex = 514
        Me.TextBox136.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel85
        '
        Me.Panel85.Controls.Add(Me.TextBox146)
        Me.Panel85.Location = New System.Drawing.Point(54, 454)
        Me.Panel85.Name = "Panel85"
        Me.Panel85.Size = New System.Drawing.Size(150, 31)
        Me.Panel85.TabIndex = 39
        '
        'TextBox146
        '
        Me.TextBox146.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox146.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox146.Location = New System.Drawing.Point(0, 0)
        Me.TextBox146.Multiline = True
        Me.TextBox146.Name = "TextBox146"
        Me.TextBox146.ReadOnly = True
        Me.TextBox146.Size = New System.Drawing.Size(150, 31)
        Me.TextBox146.TabIndex = 512
        Me.TextBox146.Text = "OTRAS CAUSAS"
        Me.TextBox146.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel86
        '
        Me.Panel86.Controls.Add(Me.TextBox145)
        Me.Panel86.Location = New System.Drawing.Point(54, 423)
        Me.Panel86.Name = "Panel86"
        Me.Panel86.Size = New System.Drawing.Size(150, 31)
        Me.Panel86.TabIndex = 37
        '
        'TextBox145
        '
        Me.TextBox145.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox145.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox145.Location = New System.Drawing.Point(0, 0)
        Me.TextBox145.Multiline = True
        Me.TextBox145.Name = "TextBox145"
        Me.TextBox145.ReadOnly = True
        Me.TextBox145.Size = New System.Drawing.Size(150, 31)
        Me.TextBox145.TabIndex = 512
        Me.TextBox145.Text = "MEDIO DE TRANSPORTE"
        Me.TextBox145.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel87
        '
        Me.Panel87.Controls.Add(Me.TextBox160)
        Me.Panel87.Location = New System.Drawing.Point(3, 454)
        Me.Panel87.Name = "Panel87"
        Me.Panel87.Size = New System.Drawing.Size(51, 31)
        Me.Panel87.TabIndex = 38
        '
        'TextBox160
        '
        Me.TextBox160.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox160.Location = New System.Drawing.Point(0, 0)
        Me.TextBox160.Multiline = True
        Me.TextBox160.Name = "TextBox160"
        Me.TextBox160.ReadOnly = True
        Me.TextBox160.Size = New System.Drawing.Size(51, 31)
        Me.TextBox160.TabIndex = 513
        Me.TextBox160.Text = "54"
        Me.TextBox160.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel88
        '
        Me.Panel88.Controls.Add(Me.TextBox159)
        Me.Panel88.Location = New System.Drawing.Point(3, 423)
        Me.Panel88.Name = "Panel88"
        Me.Panel88.Size = New System.Drawing.Size(51, 31)
        Me.Panel88.TabIndex = 35
        '
        'TextBox159
        '
        Me.TextBox159.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox159.Location = New System.Drawing.Point(0, 0)
        Me.TextBox159.Multiline = True
        Me.TextBox159.Name = "TextBox159"
        Me.TextBox159.ReadOnly = True
        Me.TextBox159.Size = New System.Drawing.Size(51, 31)
        Me.TextBox159.TabIndex = 513
        Me.TextBox159.Text = "53"
        Me.TextBox159.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel71
        '
        Me.Panel71.Controls.Add(Me.TextBox135)
        Me.Panel71.Location = New System.Drawing.Point(204, 392)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(75, 31)
        Me.Panel71.TabIndex = 34
        '
        'TextBox135
        '
        Me.TextBox135.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox135.Location = New System.Drawing.Point(0, 0)
        Me.TextBox135.Multiline = True
        Me.TextBox135.Name = "TextBox135"
        Me.TextBox135.ReadOnly = True
        Me.TextBox135.Size = New System.Drawing.Size(75, 31)
        Me.TextBox135.TabIndex = 514
        Me.TextBox135.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel72
        '
        Me.Panel72.Controls.Add(Me.TextBox144)
        Me.Panel72.Location = New System.Drawing.Point(54, 392)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(150, 31)
        Me.Panel72.TabIndex = 33
        '
        'TextBox144
        '
        Me.TextBox144.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox144.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox144.Location = New System.Drawing.Point(0, 0)
        Me.TextBox144.Multiline = True
        Me.TextBox144.Name = "TextBox144"
        Me.TextBox144.ReadOnly = True
        Me.TextBox144.Size = New System.Drawing.Size(150, 31)
        Me.TextBox144.TabIndex = 512
        Me.TextBox144.Text = "HERRAMIENTAS ESPECIALES"
        Me.TextBox144.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel73
        '
        Me.Panel73.Controls.Add(Me.TextBox158)
        Me.Panel73.Location = New System.Drawing.Point(3, 392)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(51, 31)
        Me.Panel73.TabIndex = 32
        '
        'TextBox158
        '
        Me.TextBox158.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox158.Location = New System.Drawing.Point(0, 0)
        Me.TextBox158.Multiline = True
        Me.TextBox158.Name = "TextBox158"
        Me.TextBox158.ReadOnly = True
        Me.TextBox158.Size = New System.Drawing.Size(51, 31)
        Me.TextBox158.TabIndex = 513
        Me.TextBox158.Text = "52"
        Me.TextBox158.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel74
        '
        Me.Panel74.Controls.Add(Me.TextBox134)
        Me.Panel74.Location = New System.Drawing.Point(204, 361)
        Me.Panel74.Name = "Panel74"
        Me.Panel74.Size = New System.Drawing.Size(75, 31)
        Me.Panel74.TabIndex = 31
        '
        'TextBox134
        '
        Me.TextBox134.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox134.Location = New System.Drawing.Point(0, 0)
        Me.TextBox134.Multiline = True
        Me.TextBox134.Name = "TextBox134"
        Me.TextBox134.ReadOnly = True
        Me.TextBox134.Size = New System.Drawing.Size(75, 31)
        Me.TextBox134.TabIndex = 514
        Me.TextBox134.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel75
        '
        Me.Panel75.Controls.Add(Me.TextBox133)
        Me.Panel75.Location = New System.Drawing.Point(204, 330)
        Me.Panel75.Name = "Panel75"
        Me.Panel75.Size = New System.Drawing.Size(75, 31)
        Me.Panel75.TabIndex = 27
        '
        'TextBox133
        '
        Me.TextBox133.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox133.Location = New System.Drawing.Point(0, 0)
        Me.TextBox133.Multiline = True
        Me.TextBox133.Name = "TextBox133"
        Me.TextBox133.ReadOnly = True
        Me.TextBox133.Size = New System.Drawing.Size(75, 31)
        Me.TextBox133.TabIndex = 514
        Me.TextBox133.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel76
        '
        Me.Panel76.Controls.Add(Me.TextBox143)
        Me.Panel76.Location = New System.Drawing.Point(54, 361)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(150, 31)
        Me.Panel76.TabIndex = 30
        '
        'TextBox143
        '
        Me.TextBox143.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox143.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox143.Location = New System.Drawing.Point(0, 0)
        Me.TextBox143.Multiline = True
        Me.TextBox143.Name = "TextBox143"
        Me.TextBox143.ReadOnly = True
        Me.TextBox143.Size = New System.Drawing.Size(150, 31)
        Me.TextBox143.TabIndex = 512
        Me.TextBox143.Text = "AUTORIZACIÓN DE SEGURIDAD"
        Me.TextBox143.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel77
        '
        Me.Panel77.Controls.Add(Me.TextBox142)
        Me.Panel77.Location = New System.Drawing.Point(54, 330)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(150, 31)
        Me.Panel77.TabIndex = 28
        '
        'TextBox142
        '
        Me.TextBox142.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox142.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox142.Location = New System.Drawing.Point(0, 0)
        Me.TextBox142.Multiline = True
        Me.TextBox142.Name = "TextBox142"
        Me.TextBox142.ReadOnly = True
        Me.TextBox142.Size = New System.Drawing.Size(150, 31)
        Me.TextBox142.TabIndex = 512
        Me.TextBox142.Text = "INSPECCIÓN / VERIFICACIÓN MECÁNICA"
        Me.TextBox142.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel78
        '
        Me.Panel78.Controls.Add(Me.TextBox157)
        Me.Panel78.Location = New System.Drawing.Point(3, 361)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(51, 31)
        Me.Panel78.TabIndex = 29
        '
        'TextBox157
        '
        Me.TextBox157.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox157.Location = New System.Drawing.Point(0, 0)
        Me.TextBox157.Multiline = True
        Me.TextBox157.Name = "TextBox157"
        Me.TextBox157.ReadOnly = True
        Me.TextBox157.Size = New System.Drawing.Size(51, 31)
        Me.TextBox157.TabIndex = 513
        Me.TextBox157.Text = "51"
        Me.TextBox157.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel79
        '
        Me.Panel79.Controls.Add(Me.TextBox156)
        Me.Panel79.Location = New System.Drawing.Point(3, 330)
        Me.Panel79.Name = "Panel79"
        Me.Panel79.Size = New System.Drawing.Size(51, 31)
        Me.Panel79.TabIndex = 26
        '
        'TextBox156
        '
        Me.TextBox156.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox156.Location = New System.Drawing.Point(0, 0)
        Me.TextBox156.Multiline = True
        Me.TextBox156.Name = "TextBox156"
        Me.TextBox156.ReadOnly = True
        Me.TextBox156.Size = New System.Drawing.Size(51, 31)
        Me.TextBox156.TabIndex = 513
        Me.TextBox156.Text = "50"
        Me.TextBox156.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel62
        '
        Me.Panel62.Controls.Add(Me.TextBox129)
        Me.Panel62.Location = New System.Drawing.Point(204, 299)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(75, 31)
        Me.Panel62.TabIndex = 25
        '
        'TextBox129
        '
        Me.TextBox129.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox129.Location = New System.Drawing.Point(0, 0)
        Me.TextBox129.Multiline = True
        Me.TextBox129.Name = "TextBox129"
        Me.TextBox129.ReadOnly = True
        Me.TextBox129.Size = New System.Drawing.Size(75, 31)
        Me.TextBox129.TabIndex = 514
        Me.TextBox129.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel63
        '
        Me.Panel63.Controls.Add(Me.TextBox141)
        Me.Panel63.Location = New System.Drawing.Point(54, 299)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(150, 31)
        Me.Panel63.TabIndex = 24
        '
        'TextBox141
        '
        Me.TextBox141.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox141.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox141.Location = New System.Drawing.Point(0, 0)
        Me.TextBox141.Multiline = True
        Me.TextBox141.Name = "TextBox141"
        Me.TextBox141.ReadOnly = True
        Me.TextBox141.Size = New System.Drawing.Size(150, 31)
        Me.TextBox141.TabIndex = 512
        Me.TextBox141.Text = "ABANDONO ÁREA POR EMERGENCIA"
        Me.TextBox141.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel64
        '
        Me.Panel64.Controls.Add(Me.TextBox155)
        Me.Panel64.Location = New System.Drawing.Point(3, 299)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(51, 31)
        Me.Panel64.TabIndex = 23
        '
        'TextBox155
        '
        Me.TextBox155.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox155.Location = New System.Drawing.Point(0, 0)
        Me.TextBox155.Multiline = True
        Me.TextBox155.Name = "TextBox155"
        Me.TextBox155.ReadOnly = True
        Me.TextBox155.Size = New System.Drawing.Size(51, 31)
        Me.TextBox155.TabIndex = 513
        Me.TextBox155.Text = "49"
        Me.TextBox155.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel65
        '
        Me.Panel65.Controls.Add(Me.TextBox128)
        Me.Panel65.Location = New System.Drawing.Point(204, 268)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(75, 31)
        Me.Panel65.TabIndex = 22
        '
        'TextBox128
        '
        Me.TextBox128.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox128.Location = New System.Drawing.Point(0, 0)
        Me.TextBox128.Multiline = True
        Me.TextBox128.Name = "TextBox128"
        Me.TextBox128.ReadOnly = True
        Me.TextBox128.Size = New System.Drawing.Size(75, 31)
        Me.TextBox128.TabIndex = 514
        Me.TextBox128.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel66
        '
        Me.Panel66.Controls.Add(Me.TextBox127)
        Me.Panel66.Location = New System.Drawing.Point(204, 237)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(75, 31)
        Me.Panel66.TabIndex = 18
        '
        'TextBox127
        '
        Me.TextBox127.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox127.Location = New System.Drawing.Point(0, 0)
        Me.TextBox127.Multiline = True
        Me.TextBox127.Name = "TextBox127"
        Me.TextBox127.ReadOnly = True
        Me.TextBox127.Size = New System.Drawing.Size(75, 31)
        Me.TextBox127.TabIndex = 514
        Me.TextBox127.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel67
        '
        Me.Panel67.Controls.Add(Me.TextBox140)
        Me.Panel67.Location = New System.Drawing.Point(54, 268)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(150, 31)
        Me.Panel67.TabIndex = 21
        '
        'TextBox140
        '
        Me.TextBox140.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox140.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox140.Location = New System.Drawing.Point(0, 0)
        Me.TextBox140.Multiline = True
        Me.TextBox140.Name = "TextBox140"
        Me.TextBox140.ReadOnly = True
        Me.TextBox140.Size = New System.Drawing.Size(150, 31)
        Me.TextBox140.TabIndex = 513
        Me.TextBox140.Text = "ESPERA ASIGNACIÓN DE TRABAJO (ÚLTIMA OT EJECUTADA)"
        Me.TextBox140.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel68
        '
        Me.Panel68.Controls.Add(Me.TextBox139)
        Me.Panel68.Location = New System.Drawing.Point(54, 237)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(150, 31)
        Me.Panel68.TabIndex = 19
        '
        'TextBox139
        '
        Me.TextBox139.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox139.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox139.Location = New System.Drawing.Point(0, 0)
        Me.TextBox139.Multiline = True
        Me.TextBox139.Name = "TextBox139"
        Me.TextBox139.ReadOnly = True
        Me.TextBox139.Size = New System.Drawing.Size(150, 31)
        Me.TextBox139.TabIndex = 512
        Me.TextBox139.Text = "ESPERA DEFINICIÓN DE TRABAJO"
        Me.TextBox139.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel69
        '
        Me.Panel69.Controls.Add(Me.TextBox154)
        Me.Panel69.Location = New System.Drawing.Point(3, 268)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(51, 31)
        Me.Panel69.TabIndex = 20
        '
        'TextBox154
        '
        Me.TextBox154.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox154.Location = New System.Drawing.Point(0, 0)
        Me.TextBox154.Multiline = True
        Me.TextBox154.Name = "TextBox154"
        Me.TextBox154.ReadOnly = True
        Me.TextBox154.Size = New System.Drawing.Size(51, 31)
        Me.TextBox154.TabIndex = 513
        Me.TextBox154.Text = "48"
        Me.TextBox154.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel70
        '
        Me.Panel70.Controls.Add(Me.TextBox153)
        Me.Panel70.Location = New System.Drawing.Point(3, 237)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(51, 31)
        Me.Panel70.TabIndex = 17
        '
        'TextBox153
        '
        Me.TextBox153.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox153.Location = New System.Drawing.Point(0, 0)
        Me.TextBox153.Multiline = True
        Me.TextBox153.Name = "TextBox153"
        Me.TextBox153.ReadOnly = True
        Me.TextBox153.Size = New System.Drawing.Size(51, 31)
        Me.TextBox153.TabIndex = 513
        Me.TextBox153.Text = "47"
        Me.TextBox153.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel53
        '
        Me.Panel53.Controls.Add(Me.TextBox126)
        Me.Panel53.Location = New System.Drawing.Point(204, 206)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(75, 31)
        Me.Panel53.TabIndex = 16
        '
        'TextBox126
        '
        Me.TextBox126.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox126.Location = New System.Drawing.Point(0, 0)
        Me.TextBox126.Multiline = True
        Me.TextBox126.Name = "TextBox126"
        Me.TextBox126.ReadOnly = True
        Me.TextBox126.Size = New System.Drawing.Size(75, 31)
        Me.TextBox126.TabIndex = 514
        Me.TextBox126.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel50
        '
        Me.Panel50.Controls.Add(Me.TextBox120)
        Me.Panel50.Location = New System.Drawing.Point(204, 113)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(75, 31)
        Me.Panel50.TabIndex = 7
        '
        'TextBox120
        '
        Me.TextBox120.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox120.Location = New System.Drawing.Point(0, 0)
        Me.TextBox120.Multiline = True
        Me.TextBox120.Name = "TextBox120"
        Me.TextBox120.ReadOnly = True
        Me.TextBox120.Size = New System.Drawing.Size(75, 31)
        Me.TextBox120.TabIndex = 514
        Me.TextBox120.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.TextBox138)
        Me.Panel54.Location = New System.Drawing.Point(54, 206)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(150, 31)
        Me.Panel54.TabIndex = 15
        '
        'TextBox138
        '
        Me.TextBox138.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox138.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox138.Location = New System.Drawing.Point(0, 0)
        Me.TextBox138.Multiline = True
        Me.TextBox138.Name = "TextBox138"
        Me.TextBox138.ReadOnly = True
        Me.TextBox138.Size = New System.Drawing.Size(150, 31)
        Me.TextBox138.TabIndex = 512
        Me.TextBox138.Text = "CAMBIO DE PRIORIDAD"
        Me.TextBox138.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.TextBox130)
        Me.Panel51.Location = New System.Drawing.Point(54, 113)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(150, 31)
        Me.Panel51.TabIndex = 6
        '
        'TextBox130
        '
        Me.TextBox130.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox130.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox130.Location = New System.Drawing.Point(0, 0)
        Me.TextBox130.Multiline = True
        Me.TextBox130.Name = "TextBox130"
        Me.TextBox130.ReadOnly = True
        Me.TextBox130.Size = New System.Drawing.Size(150, 31)
        Me.TextBox130.TabIndex = 512
        Me.TextBox130.Text = "ESPERA POR APOYO DE TALLERES / I.E.D."
        Me.TextBox130.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel55
        '
        Me.Panel55.Controls.Add(Me.TextBox152)
        Me.Panel55.Location = New System.Drawing.Point(3, 206)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(51, 31)
        Me.Panel55.TabIndex = 14
        '
        'TextBox152
        '
        Me.TextBox152.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox152.Location = New System.Drawing.Point(0, 0)
        Me.TextBox152.Multiline = True
        Me.TextBox152.Name = "TextBox152"
        Me.TextBox152.ReadOnly = True
        Me.TextBox152.Size = New System.Drawing.Size(51, 31)
        Me.TextBox152.TabIndex = 513
        Me.TextBox152.Text = "46"
        Me.TextBox152.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel52
        '
        Me.Panel52.Controls.Add(Me.TextBox149)
        Me.Panel52.Location = New System.Drawing.Point(3, 113)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(51, 31)
        Me.Panel52.TabIndex = 5
        '
        'TextBox149
        '
        Me.TextBox149.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox149.Location = New System.Drawing.Point(0, 0)
        Me.TextBox149.Multiline = True
        Me.TextBox149.Name = "TextBox149"
        Me.TextBox149.ReadOnly = True
        Me.TextBox149.Size = New System.Drawing.Size(51, 31)
        Me.TextBox149.TabIndex = 513
        Me.TextBox149.Text = "43"
        Me.TextBox149.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel56
        '
        Me.Panel56.Controls.Add(Me.TextBox125)
        Me.Panel56.Location = New System.Drawing.Point(204, 175)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(75, 31)
        Me.Panel56.TabIndex = 13
        '
        'TextBox125
        '
        Me.TextBox125.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox125.Location = New System.Drawing.Point(0, 0)
        Me.TextBox125.Multiline = True
        Me.TextBox125.Name = "TextBox125"
        Me.TextBox125.ReadOnly = True
        Me.TextBox125.Size = New System.Drawing.Size(75, 31)
        Me.TextBox125.TabIndex = 514
        Me.TextBox125.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel47
        '
        Me.Panel47.Controls.Add(Me.TextBox119)
        Me.Panel47.Location = New System.Drawing.Point(204, 82)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(75, 31)
        Me.Panel47.TabIndex = 4
        '
        'TextBox119
        '
        Me.TextBox119.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox119.Location = New System.Drawing.Point(0, 0)
        Me.TextBox119.Multiline = True
        Me.TextBox119.Name = "TextBox119"
        Me.TextBox119.ReadOnly = True
        Me.TextBox119.Size = New System.Drawing.Size(75, 31)
        Me.TextBox119.TabIndex = 514
        Me.TextBox119.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel57
        '
        Me.Panel57.Controls.Add(Me.TextBox124)
        Me.Panel57.Location = New System.Drawing.Point(204, 144)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(75, 31)
        Me.Panel57.TabIndex = 9
        '
        'TextBox124
        '
        Me.TextBox124.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox124.Location = New System.Drawing.Point(0, 0)
        Me.TextBox124.Multiline = True
        Me.TextBox124.Name = "TextBox124"
        Me.TextBox124.ReadOnly = True
        Me.TextBox124.Size = New System.Drawing.Size(75, 31)
        Me.TextBox124.TabIndex = 514
        Me.TextBox124.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.TextBox118)
        Me.Panel46.Location = New System.Drawing.Point(204, 51)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(75, 31)
        Me.Panel46.TabIndex = 1
        '
        'TextBox118
        '
        Me.TextBox118.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox118.Location = New System.Drawing.Point(0, 0)
        Me.TextBox118.Multiline = True
        Me.TextBox118.Name = "TextBox118"
        Me.TextBox118.ReadOnly = True
        Me.TextBox118.Size = New System.Drawing.Size(75, 31)
        Me.TextBox118.TabIndex = 513
        Me.TextBox118.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel58
        '
        Me.Panel58.Controls.Add(Me.TextBox132)
        Me.Panel58.Location = New System.Drawing.Point(54, 175)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(150, 31)
        Me.Panel58.TabIndex = 12
        '
        'TextBox132
        '
        Me.TextBox132.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox132.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox132.Location = New System.Drawing.Point(0, 0)
        Me.TextBox132.Multiline = True
        Me.TextBox132.Name = "TextBox132"
        Me.TextBox132.ReadOnly = True
        Me.TextBox132.Size = New System.Drawing.Size(150, 31)
        Me.TextBox132.TabIndex = 512
        Me.TextBox132.Text = "ESPERA PREPARACIÓN ÁREA / EQUIPO"
        Me.TextBox132.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel48
        '
        Me.Panel48.Controls.Add(Me.TextBox123)
        Me.Panel48.Location = New System.Drawing.Point(54, 82)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(150, 31)
        Me.Panel48.TabIndex = 3
        '
        'TextBox123
        '
        Me.TextBox123.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox123.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox123.Location = New System.Drawing.Point(0, 0)
        Me.TextBox123.Multiline = True
        Me.TextBox123.Name = "TextBox123"
        Me.TextBox123.ReadOnly = True
        Me.TextBox123.Size = New System.Drawing.Size(150, 31)
        Me.TextBox123.TabIndex = 512
        Me.TextBox123.Text = "ESPERA POR MATERIALES"
        Me.TextBox123.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel59
        '
        Me.Panel59.Controls.Add(Me.TextBox131)
        Me.Panel59.Location = New System.Drawing.Point(54, 144)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(150, 31)
        Me.Panel59.TabIndex = 10
        '
        'TextBox131
        '
        Me.TextBox131.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox131.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox131.Location = New System.Drawing.Point(0, 0)
        Me.TextBox131.Multiline = True
        Me.TextBox131.Name = "TextBox131"
        Me.TextBox131.ReadOnly = True
        Me.TextBox131.Size = New System.Drawing.Size(150, 31)
        Me.TextBox131.TabIndex = 512
        Me.TextBox131.Text = "INTERRUPCIÓN POR PRODUCCIÓN"
        Me.TextBox131.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.TextBox121)
        Me.Panel45.Location = New System.Drawing.Point(54, 51)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(150, 31)
        Me.Panel45.TabIndex = 1
        '
        'TextBox121
        '
        Me.TextBox121.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox121.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox121.Location = New System.Drawing.Point(0, 0)
        Me.TextBox121.Multiline = True
        Me.TextBox121.Name = "TextBox121"
        Me.TextBox121.ReadOnly = True
        Me.TextBox121.Size = New System.Drawing.Size(150, 31)
        Me.TextBox121.TabIndex = 511
        Me.TextBox121.Text = "ESPERA PERMISO DE TRABAJO"
        Me.TextBox121.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel60
        '
        Me.Panel60.Controls.Add(Me.TextBox151)
        Me.Panel60.Location = New System.Drawing.Point(3, 175)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(51, 31)
        Me.Panel60.TabIndex = 11
        '
        'TextBox151
        '
        Me.TextBox151.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox151.Location = New System.Drawing.Point(0, 0)
        Me.TextBox151.Multiline = True
        Me.TextBox151.Name = "TextBox151"
        Me.TextBox151.ReadOnly = True
        Me.TextBox151.Size = New System.Drawing.Size(51, 31)
        Me.TextBox151.TabIndex = 513
        Me.TextBox151.Text = "45"
        Me.TextBox151.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.TextBox148)
        Me.Panel49.Location = New System.Drawing.Point(3, 82)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(51, 31)
        Me.Panel49.TabIndex = 2
        '
        'TextBox148
        '
        Me.TextBox148.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox148.Location = New System.Drawing.Point(0, 0)
        Me.TextBox148.Multiline = True
        Me.TextBox148.Name = "TextBox148"
        Me.TextBox148.ReadOnly = True
        Me.TextBox148.Size = New System.Drawing.Size(51, 31)
        Me.TextBox148.TabIndex = 513
        Me.TextBox148.Text = "42"
        Me.TextBox148.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel61
        '
        Me.Panel61.Controls.Add(Me.TextBox150)
        Me.Panel61.Location = New System.Drawing.Point(3, 144)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(51, 31)
        Me.Panel61.TabIndex = 8
        '
        'TextBox150
        '
        Me.TextBox150.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox150.Location = New System.Drawing.Point(0, 0)
        Me.TextBox150.Multiline = True
        Me.TextBox150.Name = "TextBox150"
        Me.TextBox150.ReadOnly = True
        Me.TextBox150.Size = New System.Drawing.Size(51, 31)
        Me.TextBox150.TabIndex = 513
        Me.TextBox150.Text = "44"
        Me.TextBox150.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.TextBox122)
        Me.Panel44.Location = New System.Drawing.Point(3, 51)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(51, 31)
        Me.Panel44.TabIndex = 0
        '
        'TextBox122
        '
        Me.TextBox122.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox122.Location = New System.Drawing.Point(0, 0)
        Me.TextBox122.Multiline = True
        Me.TextBox122.Name = "TextBox122"
        Me.TextBox122.ReadOnly = True
        Me.TextBox122.Size = New System.Drawing.Size(51, 31)
        Me.TextBox122.TabIndex = 512
        Me.TextBox122.Text = "41"
        Me.TextBox122.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(1072, 420)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(130, 23)
        Me.Button37.TabIndex = 503
        Me.Button37.Text = "Mostrar Todos Mmto."
        Me.Button37.UseVisualStyleBackColor = True
        '
        'ComboBox6
        '
        Me.ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(917, 422)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(133, 21)
        Me.ComboBox6.TabIndex = 502
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(830, 425)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(81, 13)
        Me.Label102.TabIndex = 501
        Me.Label102.Text = "Cambiar Asunto"
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(829, 161)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(73, 23)
        Me.Button35.TabIndex = 493
        Me.Button35.Text = "Mostrar"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(830, 68)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(37, 13)
        Me.Label98.TabIndex = 492
        Me.Label98.Text = "Fecha"
        '
        'DateTimePicker19
        '
        Me.DateTimePicker19.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker19.Location = New System.Drawing.Point(873, 65)
        Me.DateTimePicker19.Name = "DateTimePicker19"
        Me.DateTimePicker19.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker19.TabIndex = 491
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.SplitContainer2)
        Me.TabPage16.Location = New System.Drawing.Point(4, 40)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "Improductivos"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel208)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel206)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel203)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel207)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel204)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel205)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel200)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel199)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel201)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel198)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel202)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel197)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(1357, 625)
        Me.SplitContainer2.SplitterDistance = 390
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel208
        '
        Me.Panel208.Controls.Add(Me.SplitContainer15)
        Me.Panel208.Location = New System.Drawing.Point(4, 542)
        Me.Panel208.Name = "Panel208"
        Me.Panel208.Size = New System.Drawing.Size(353, 49)
        Me.Panel208.TabIndex = 10
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer15.Name = "SplitContainer15"
        Me.SplitContainer15.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer15.SplitterDistance = 169
        Me.SplitContainer15.TabIndex = 0
        '
        'Panel206
        '
        Me.Panel206.Controls.Add(Me.SplitContainer13)
        Me.Panel206.Location = New System.Drawing.Point(4, 493)
        Me.Panel206.Name = "Panel206"
        Me.Panel206.Size = New System.Drawing.Size(353, 49)
        Me.Panel206.TabIndex = 9
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.Label105)
        Me.SplitContainer13.Panel2.Controls.Add(Me.TextBox263)
        Me.SplitContainer13.Panel2.Controls.Add(Me.Label104)
        Me.SplitContainer13.Panel2.Controls.Add(Me.TextBox262)
        Me.SplitContainer13.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer13.SplitterDistance = 169
        Me.SplitContainer13.TabIndex = 0
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(32, 28)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(62, 13)
        Me.Label105.TabIndex = 6
        Me.Label105.Text = "Total Horas"
        '
        'TextBox263
        '
        Me.TextBox263.Location = New System.Drawing.Point(107, 25)
        Me.TextBox263.Name = "TextBox263"
        Me.TextBox263.Size = New System.Drawing.Size(65, 20)
        Me.TextBox263.TabIndex = 7
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(8, 7)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(86, 13)
        Me.Label104.TabIndex = 4
        Me.Label104.Text = "Total Empleados"
        '
        'TextBox262
        '
        Me.TextBox262.Location = New System.Drawing.Point(107, 4)
        Me.TextBox262.Name = "TextBox262"
        Me.TextBox262.Size = New System.Drawing.Size(65, 20)
        Me.TextBox262.TabIndex = 5
        '
        'Panel203
        '
        Me.Panel203.Controls.Add(Me.SplitContainer10)
        Me.Panel203.Location = New System.Drawing.Point(4, 395)
        Me.Panel203.Name = "Panel203"
        Me.Panel203.Size = New System.Drawing.Size(353, 49)
        Me.Panel203.TabIndex = 7
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.Button47)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.ComboBox18)
        Me.SplitContainer10.Panel2.Controls.Add(Me.ComboBox11)
        Me.SplitContainer10.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer10.SplitterDistance = 169
        Me.SplitContainer10.TabIndex = 0
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.SkyBlue
        Me.Button47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button47.Location = New System.Drawing.Point(0, 0)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(169, 49)
        Me.Button47.TabIndex = 3
        Me.Button47.Text = "Equipo (TAG)"
        Me.Button47.UseVisualStyleBackColor = False
        '
        'ComboBox18
        '
        Me.ComboBox18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComboBox18.FormattingEnabled = True
    End Sub
End Class
