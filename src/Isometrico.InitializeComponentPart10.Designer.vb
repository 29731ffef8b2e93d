Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Isometrico))
        Me.SplitContainer10.Size = New System.Drawing.Size(1376, 392)
        Me.SplitContainer10.SplitterDistance = 100
        Me.SplitContainer10.TabIndex = 1
        '
        'SplitContainer23
        '
        Me.SplitContainer23.Location = New System.Drawing.Point(774, 7)
        Me.SplitContainer23.Name = "SplitContainer23"
        '
        'SplitContainer23.Panel1
        '
        Me.SplitContainer23.Panel1.Controls.Add(Me.Button116)
        '
        'SplitContainer23.Panel2
        '
        Me.SplitContainer23.Panel2.Controls.Add(Me.Button118)
        Me.SplitContainer23.Size = New System.Drawing.Size(211, 40)
        Me.SplitContainer23.SplitterDistance = 103
        Me.SplitContainer23.TabIndex = 93
        '
        'Button116
        '
        Me.Button116.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button116.Location = New System.Drawing.Point(0, 0)
        Me.Button116.Name = "Button116"
        Me.Button116.Size = New System.Drawing.Size(103, 40)
        Me.Button116.TabIndex = 100
        Me.Button116.Text = "Fabricación de Soportes"
        Me.Button116.UseVisualStyleBackColor = True
        '
        'Button118
        '
        Me.Button118.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button118.Location = New System.Drawing.Point(0, 0)
        Me.Button118.Name = "Button118"
        Me.Button118.Size = New System.Drawing.Size(104, 40)
        Me.Button118.TabIndex = 100
        Me.Button118.Text = "Fabricación de Isométrico"
        Me.Button118.UseVisualStyleBackColor = True
        '
        'Panel55
        '
        Me.Panel55.Controls.Add(Me.Button114)
        Me.Panel55.Location = New System.Drawing.Point(813, 53)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(172, 40)
        Me.Panel55.TabIndex = 91
        '
        'Button114
        '
        Me.Button114.BackColor = System.Drawing.Color.Olive
        Me.Button114.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button114.ForeColor = System.Drawing.Color.White
        Me.Button114.Location = New System.Drawing.Point(0, 0)
        Me.Button114.Name = "Button114"
        Me.Button114.Size = New System.Drawing.Size(172, 40)
        Me.Button114.TabIndex = 102
        Me.Button114.Text = "Orden de Fabricación"
        Me.Button114.UseVisualStyleBackColor = False
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.SplitContainer12)
        Me.Panel54.Location = New System.Drawing.Point(1004, 7)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(368, 89)
        Me.Panel54.TabIndex = 90
        '
        'SplitContainer12
        '
        Me.SplitContainer12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer12.Name = "SplitContainer12"
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.SplitContainer13)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.SplitContainer14)
        Me.SplitContainer12.Size = New System.Drawing.Size(368, 89)
        Me.SplitContainer12.SplitterDistance = 122
        Me.SplitContainer12.TabIndex = 0
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.Button112)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.Button113)
        Me.SplitContainer13.Size = New System.Drawing.Size(122, 89)
        Me.SplitContainer13.SplitterDistance = 43
        Me.SplitContainer13.TabIndex = 0
        '
        'Button112
        '
        Me.Button112.BackColor = System.Drawing.Color.Navy
        Me.Button112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button112.ForeColor = System.Drawing.Color.White
        Me.Button112.Location = New System.Drawing.Point(0, 0)
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(122, 43)
        Me.Button112.TabIndex = 101
        Me.Button112.Text = "Piezas Iguales"
        Me.Button112.UseVisualStyleBackColor = False
        '
        'Button113
        '
        Me.Button113.BackColor = System.Drawing.Color.Navy
        Me.Button113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button113.ForeColor = System.Drawing.Color.White
        Me.Button113.Location = New System.Drawing.Point(0, 0)
        Me.Button113.Name = "Button113"
        Me.Button113.Size = New System.Drawing.Size(122, 42)
        Me.Button113.TabIndex = 101
        Me.Button113.Text = "Un corte a Medida"
        Me.Button113.UseVisualStyleBackColor = False
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.SplitContainer15)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.Button111)
        Me.SplitContainer14.Size = New System.Drawing.Size(242, 89)
        Me.SplitContainer14.SplitterDistance = 43
        Me.SplitContainer14.TabIndex = 0
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer15.Name = "SplitContainer15"
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.TextBox70)
        '
        'SplitContainer15.Panel2
        '
        Me.SplitContainer15.Panel2.Controls.Add(Me.TextBox71)
        Me.SplitContainer15.Size = New System.Drawing.Size(242, 43)
        Me.SplitContainer15.SplitterDistance = 80
        Me.SplitContainer15.TabIndex = 0
        '
        'TextBox70
        '
        Me.TextBox70.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox70.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox70.Location = New System.Drawing.Point(0, 0)
        Me.TextBox70.Multiline = True
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(80, 43)
        Me.TextBox70.TabIndex = 17
        '
        'TextBox71
        '
        Me.TextBox71.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox71.Location = New System.Drawing.Point(0, 0)
        Me.TextBox71.Multiline = True
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(158, 43)
        Me.TextBox71.TabIndex = 17
        '
        'Button111
        '
        Me.Button111.BackColor = System.Drawing.Color.Navy
        Me.Button111.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button111.ForeColor = System.Drawing.Color.White
        Me.Button111.Location = New System.Drawing.Point(0, 0)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(242, 42)
        Me.Button111.TabIndex = 101
        Me.Button111.Text = "Aplicar Despiece"
        Me.Button111.UseVisualStyleBackColor = False
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel53.Controls.Add(Me.SplitContainer11)
        Me.Panel53.Controls.Add(Me.RadioButton79)
        Me.Panel53.Controls.Add(Me.RadioButton78)
        Me.Panel53.Controls.Add(Me.RadioButton80)
        Me.Panel53.Controls.Add(Me.RadioButton81)
        Me.Panel53.Controls.Add(Me.RadioButton82)
        Me.Panel53.Location = New System.Drawing.Point(3, 53)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(804, 40)
        Me.Panel53.TabIndex = 89
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Location = New System.Drawing.Point(585, 1)
        Me.SplitContainer11.Name = "SplitContainer11"
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.Button110)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.DateTimePicker27)
        Me.SplitContainer11.Size = New System.Drawing.Size(209, 37)
        Me.SplitContainer11.SplitterDistance = 69
        Me.SplitContainer11.TabIndex = 88
        '
        'Button110
        '
        Me.Button110.BackColor = System.Drawing.Color.Green
        Me.Button110.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button110.ForeColor = System.Drawing.Color.White
        Me.Button110.Location = New System.Drawing.Point(0, 0)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(69, 37)
        Me.Button110.TabIndex = 99
        Me.Button110.Text = "Grabar"
        Me.Button110.UseVisualStyleBackColor = False
        '
        'DateTimePicker27
        '
        Me.DateTimePicker27.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker27.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker27.Location = New System.Drawing.Point(3, 8)
        Me.DateTimePicker27.Name = "DateTimePicker27"
        Me.DateTimePicker27.Size = New System.Drawing.Size(131, 22)
        Me.DateTimePicker27.TabIndex = 87
        '
        'RadioButton79
        '
        Me.RadioButton79.AutoSize = True
        Me.RadioButton79.Location = New System.Drawing.Point(469, 10)
        Me.RadioButton79.Name = "RadioButton79"
        Me.RadioButton79.Size = New System.Drawing.Size(107, 17)
        Me.RadioButton79.TabIndex = 385
        Me.RadioButton79.Text = "Recepcionado"
        Me.RadioButton79.UseVisualStyleBackColor = True
        '
        'RadioButton78
        '
        Me.RadioButton78.AutoSize = True
        Me.RadioButton78.Checked = True
        Me.RadioButton78.Location = New System.Drawing.Point(13, 10)
        Me.RadioButton78.Name = "RadioButton78"
        Me.RadioButton78.Size = New System.Drawing.Size(108, 17)
        Me.RadioButton78.TabIndex = 386
        Me.RadioButton78.TabStop = True
        Me.RadioButton78.Text = "Límite Entrega"
        Me.RadioButton78.UseVisualStyleBackColor = True
        '
        'RadioButton80
        '
        Me.RadioButton80.AutoSize = True
        Me.RadioButton80.Location = New System.Drawing.Point(375, 10)
        Me.RadioButton80.Name = "RadioButton80"
        Me.RadioButton80.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton80.TabIndex = 384
        Me.RadioButton80.Text = "Reclamado"
        Me.RadioButton80.UseVisualStyleBackColor = True
        '
        'RadioButton81
        '
        Me.RadioButton81.AutoSize = True
        Me.RadioButton81.Location = New System.Drawing.Point(226, 10)
        Me.RadioButton81.Name = "RadioButton81"
        Me.RadioButton81.Size = New System.Drawing.Size(143, 17)
        Me.RadioButton81.TabIndex = 383
        Me.RadioButton81.Text = "Previsión de Entrega"
        Me.RadioButton81.UseVisualStyleBackColor = True
        '
        'RadioButton82
        '
        Me.RadioButton82.AutoSize = True
        Me.RadioButton82.Enabled = False
        Me.RadioButton82.Location = New System.Drawing.Point(136, 10)
        Me.RadioButton82.Name = "RadioButton82"
        Me.RadioButton82.Size = New System.Drawing.Size(81, 17)
        Me.RadioButton82.TabIndex = 382
        Me.RadioButton82.Text = "Solicitado"
        Me.RadioButton82.UseVisualStyleBackColor = True
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Location = New System.Drawing.Point(253, 7)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Button105)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.TextBox67)
        Me.SplitContainer7.Size = New System.Drawing.Size(174, 40)
        Me.SplitContainer7.SplitterDistance = 63
        Me.SplitContainer7.TabIndex = 6
        Me.SplitContainer7.Visible = False
        '
        'Button105
        '
        Me.Button105.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button105.Location = New System.Drawing.Point(0, 0)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(63, 40)
        Me.Button105.TabIndex = 99
        Me.Button105.Text = "Albarán"
        Me.Button105.UseVisualStyleBackColor = True
        '
        'TextBox67
        '
        Me.TextBox67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox67.Location = New System.Drawing.Point(0, 0)
        Me.TextBox67.Multiline = True
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(107, 40)
        Me.TextBox67.TabIndex = 18
        '
        'Panel48
        '
        Me.Panel48.Controls.Add(Me.Label271)
        Me.Panel48.Location = New System.Drawing.Point(482, 7)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(77, 40)
        Me.Panel48.TabIndex = 2
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label271.Location = New System.Drawing.Point(4, 12)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(71, 16)
        Me.Label271.TabIndex = 83
        Me.Label271.Text = "Localizar"
        '
        'Panel47
        '
        Me.Panel47.Controls.Add(Me.TextBox65)
        Me.Panel47.Location = New System.Drawing.Point(563, 7)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(205, 40)
        Me.Panel47.TabIndex = 3
        '
        'TextBox65
        '
        Me.TextBox65.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox65.Location = New System.Drawing.Point(0, 0)
        Me.TextBox65.Multiline = True
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(205, 40)
        Me.TextBox65.TabIndex = 16
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.Button103)
        Me.Panel49.Location = New System.Drawing.Point(433, 7)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(43, 40)
        Me.Panel49.TabIndex = 1
        '
        'Button103
        '
        Me.Button103.BackColor = System.Drawing.SystemColors.Control
        Me.Button103.BackgroundImage = My.Resources.Resources.boton_up1
        Me.Button103.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button103.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button103.Location = New System.Drawing.Point(0, 0)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(43, 40)
        Me.Button103.TabIndex = 490
        Me.Button103.UseVisualStyleBackColor = False
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Location = New System.Drawing.Point(3, 7)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.Button104)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.TextBox66)
        Me.SplitContainer6.Size = New System.Drawing.Size(244, 40)
        Me.SplitContainer6.SplitterDistance = 71
        Me.SplitContainer6.TabIndex = 5
        Me.SplitContainer6.Visible = False
        '
        'Button104
        '
        Me.Button104.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button104.Location = New System.Drawing.Point(0, 0)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(71, 40)
        Me.Button104.TabIndex = 99
        Me.Button104.Text = "Proveed."
        Me.Button104.UseVisualStyleBackColor = True
        '
        'TextBox66
        '
        Me.TextBox66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox66.Location = New System.Drawing.Point(0, 0)
        Me.TextBox66.Multiline = True
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(169, 40)
        Me.TextBox66.TabIndex = 18
        '
        'DataGridView23
        '
        Me.DataGridView23.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView23.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView23.Name = "DataGridView23"
        Me.DataGridView23.Size = New System.Drawing.Size(1376, 288)
        Me.DataGridView23.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(15, 13)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer18)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel56)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel51)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel46)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel45)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel44)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel43)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView22)
        Me.SplitContainer1.Size = New System.Drawing.Size(1779, 220)
        Me.SplitContainer1.SplitterDistance = 52
        Me.SplitContainer1.TabIndex = 104
        '
        'SplitContainer18
        '
        Me.SplitContainer18.Location = New System.Drawing.Point(1625, 6)
        Me.SplitContainer18.Name = "SplitContainer18"
        '
        'SplitContainer18.Panel1
        '
        Me.SplitContainer18.Panel1.Controls.Add(Me.Button108)
        '
        'SplitContainer18.Panel2
        '
        Me.SplitContainer18.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer18.Size = New System.Drawing.Size(150, 40)
        Me.SplitContainer18.TabIndex = 93
        '
        'Button108
        '
        Me.Button108.BackColor = System.Drawing.SystemColors.Control
        Me.Button108.BackgroundImage = My.Resources.Resources.candado_abierto
        Me.Button108.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button108.Location = New System.Drawing.Point(0, 0)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(50, 40)
        Me.Button108.TabIndex = 489
        Me.Button108.UseVisualStyleBackColor = False
        '
        'Panel56
        '
        Me.Panel56.Controls.Add(Me.Button115)
        Me.Panel56.Location = New System.Drawing.Point(383, 6)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(109, 40)
        Me.Panel56.TabIndex = 92
        '
        'Button115
        '
        Me.Button115.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button115.Location = New System.Drawing.Point(0, 0)
        Me.Button115.Name = "Button115"
        Me.Button115.Size = New System.Drawing.Size(109, 40)
        Me.Button115.TabIndex = 102
        Me.Button115.Text = "Importar Desde Excel"
        Me.Button115.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Location = New System.Drawing.Point(805, 6)
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.Button109)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.TextBox69)
        Me.SplitContainer9.Size = New System.Drawing.Size(203, 40)
        Me.SplitContainer9.SplitterDistance = 75
        Me.SplitContainer9.TabIndex = 8
        '
        'Button109
        '
        Me.Button109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button109.Location = New System.Drawing.Point(0, 0)
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(75, 40)
        Me.Button109.TabIndex = 99
        Me.Button109.Text = "Cantidad"
        Me.Button109.UseVisualStyleBackColor = True
        '
        'TextBox69
        '
        Me.TextBox69.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox69.Location = New System.Drawing.Point(0, 0)
        Me.TextBox69.Multiline = True
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(124, 40)
        Me.TextBox69.TabIndex = 18
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Location = New System.Drawing.Point(1014, 6)
        Me.SplitContainer8.Name = "SplitContainer8"
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.Button107)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.TextBox68)
        Me.SplitContainer8.Size = New System.Drawing.Size(223, 40)
        Me.SplitContainer8.SplitterDistance = 76
        Me.SplitContainer8.TabIndex = 6
        '
        'Button107
        '
        Me.Button107.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button107.Location = New System.Drawing.Point(0, 0)
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(76, 40)
        Me.Button107.TabIndex = 99
        Me.Button107.Text = "Colada"
        Me.Button107.UseVisualStyleBackColor = True
        '
        'TextBox68
        '
        Me.TextBox68.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox68.Location = New System.Drawing.Point(0, 0)
        Me.TextBox68.Multiline = True
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(143, 40)
        Me.TextBox68.TabIndex = 18
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.Button106)
        Me.Panel51.Location = New System.Drawing.Point(1243, 6)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(43, 40)
        Me.Panel51.TabIndex = 4
        '
        'Button106
        '
        Me.Button106.BackColor = System.Drawing.SystemColors.Control
        Me.Button106.BackgroundImage = My.Resources.Resources.boton_down
        Me.Button106.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button106.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button106.Location = New System.Drawing.Point(0, 0)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(43, 40)
        Me.Button106.TabIndex = 489
        Me.Button106.UseVisualStyleBackColor = False
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.TextBox63)
        Me.Panel46.Location = New System.Drawing.Point(607, 6)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(185, 40)
        Me.Panel46.TabIndex = 3
        '
        'TextBox63
        '
        Me.TextBox63.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox63.Location = New System.Drawing.Point(0, 0)
        Me.TextBox63.Multiline = True
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(185, 40)
        Me.TextBox63.TabIndex = 16
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.Label269)
        Me.Panel45.Location = New System.Drawing.Point(498, 6)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(103, 40)
        Me.Panel45.TabIndex = 2
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label269.Location = New System.Drawing.Point(27, 12)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(71, 16)
        Me.Label269.TabIndex = 83
        Me.Label269.Text = "Localizar"
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.Button100)
        Me.Panel44.Location = New System.Drawing.Point(236, 6)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(141, 40)
        Me.Panel44.TabIndex = 1
        '
        'Button100
        '
        Me.Button100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button100.Location = New System.Drawing.Point(0, 0)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(141, 40)
        Me.Button100.TabIndex = 98
        Me.Button100.Text = "Cargar"
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.RadioButton72)
        Me.Panel43.Controls.Add(Me.RadioButton71)
        Me.Panel43.Controls.Add(Me.RadioButton70)
        Me.Panel43.Location = New System.Drawing.Point(6, 6)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(224, 40)
        Me.Panel43.TabIndex = 0
        '
        'RadioButton72
        '
        Me.RadioButton72.AutoSize = True
        Me.RadioButton72.Location = New System.Drawing.Point(160, 13)
        Me.RadioButton72.Name = "RadioButton72"
        Me.RadioButton72.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton72.TabIndex = 2
        Me.RadioButton72.Text = "Solvirel"
        Me.RadioButton72.UseVisualStyleBackColor = True
        '
        'RadioButton71
        '
        Me.RadioButton71.AutoSize = True
        Me.RadioButton71.Checked = True
        Me.RadioButton71.Location = New System.Drawing.Point(83, 12)
        Me.RadioButton71.Name = "RadioButton71"
        Me.RadioButton71.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton71.TabIndex = 1
        Me.RadioButton71.TabStop = True
        Me.RadioButton71.Text = "Cliente"
        Me.RadioButton71.UseVisualStyleBackColor = True
        '
        'RadioButton70
        '
        Me.RadioButton70.AutoSize = True
        Me.RadioButton70.Location = New System.Drawing.Point(3, 12)
        Me.RadioButton70.Name = "RadioButton70"
        Me.RadioButton70.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton70.TabIndex = 0
        Me.RadioButton70.Text = "Todos"
        Me.RadioButton70.UseVisualStyleBackColor = True
        '
        'DataGridView22
        '
        Me.DataGridView22.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView22.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView22.Name = "DataGridView22"
        Me.DataGridView22.Size = New System.Drawing.Size(1779, 164)
        Me.DataGridView22.TabIndex = 0
        '
        'Panel36
        '
        Me.Panel36.AutoScroll = True
        Me.Panel36.AutoSize = True
        Me.Panel36.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel36.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel36.Controls.Add(Me.Button93)
        Me.Panel36.Controls.Add(Me.Button91)
        Me.Panel36.Controls.Add(Me.Label263)
        Me.Panel36.Location = New System.Drawing.Point(1591, 92)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(250, 128)
        Me.Panel36.TabIndex = 461
        Me.Panel36.Visible = False
        '
        'Button93
        '
        Me.Button93.Location = New System.Drawing.Point(172, 102)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(75, 23)
        Me.Button93.TabIndex = 2
        Me.Button93.Text = "Cancelar"
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button91
        '
        Me.Button91.Location = New System.Drawing.Point(172, 62)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(75, 23)
        Me.Button91.TabIndex = 1
        Me.Button91.Text = "Guardar"
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Location = New System.Drawing.Point(20, 16)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(182, 26)
        Me.Label263.TabIndex = 0
        Me.Label263.Text = "Selecciona los diametros que aplican" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "al soporte"
        '
        'Panel37
        '
        Me.Panel37.AutoScroll = True
        Me.Panel37.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel37.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel37.Controls.Add(Me.Button99)
        Me.Panel37.Controls.Add(Me.ComboBox96)
        Me.Panel37.Controls.Add(Me.Button94)
        Me.Panel37.Controls.Add(Me.Button92)
        Me.Panel37.Controls.Add(Me.Label264)
        Me.Panel37.Location = New System.Drawing.Point(1247, 86)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(338, 399)
        Me.Panel37.TabIndex = 462
        Me.Panel37.Visible = False
        '
        'Button99
        '
        Me.Button99.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button99.Location = New System.Drawing.Point(222, 78)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(29, 27)
        Me.Button99.TabIndex = 480
        Me.Button99.Text = "+"
        Me.Button99.UseVisualStyleBackColor = False
        '
        'ComboBox96
        '
        Me.ComboBox96.FormattingEnabled = True
        Me.ComboBox96.Location = New System.Drawing.Point(23, 84)
        Me.ComboBox96.Name = "ComboBox96"
        Me.ComboBox96.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox96.TabIndex = 4
        '
        'Button94
        '
        Me.Button94.Location = New System.Drawing.Point(159, 52)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(75, 23)
        Me.Button94.TabIndex = 3
        Me.Button94.Text = "Cancelar"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.Location = New System.Drawing.Point(23, 52)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(75, 23)
        Me.Button92.TabIndex = 1
        Me.Button92.Text = "Guardar"
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.Location = New System.Drawing.Point(20, 16)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(179, 26)
        Me.Label264.TabIndex = 0
        Me.Label264.Text = "Selecciona los elementos y cantidad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "que forman el soporte"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(13, 67)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 16)
        Me.Label67.TabIndex = 15
        Me.Label67.Text = "Línea"
        '
        'ComboBox39
        '
        Me.ComboBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox39.FormattingEnabled = True
        Me.ComboBox39.Location = New System.Drawing.Point(68, 64)
        Me.ComboBox39.Name = "ComboBox39"
        Me.ComboBox39.Size = New System.Drawing.Size(193, 24)
        Me.ComboBox39.TabIndex = 14
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(504, 67)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 16)
        Me.Label38.TabIndex = 82
        Me.Label38.Text = "Cod. Circuito"
        '
        'ComboBox26
        '
        Me.ComboBox26.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox26.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox26.FormattingEnabled = True
        Me.ComboBox26.Location = New System.Drawing.Point(606, 64)
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.Size = New System.Drawing.Size(179, 24)
        Me.ComboBox26.TabIndex = 81
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 31)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(355, 24)
        Me.ComboBox1.TabIndex = 1
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(466, 28)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox2.TabIndex = 2
        '
        'ComboBox3
        '
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(576, 28)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox3.TabIndex = 3
        '
        'ComboBox4
        '
        Me.ComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(796, 28)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox4.TabIndex = 5
        '
        'ComboBox5
        '
        Me.ComboBox5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(686, 28)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox5.TabIndex = 4
        '
        'ComboBox6
        '
        Me.ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(1016, 28)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox6.TabIndex = 7
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(906, 28)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox7.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Isométrico"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(463, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Diámetro"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(573, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "P&ID(System Process)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(699, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Unidad"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(793, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Módulo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(903, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Línea"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1013, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Hoja"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1123, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Rev."
        '
        'ComboBox13
        '
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(10, 40)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox13.TabIndex = 17
        '
        'ComboBox12
        '
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(86, 40)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox12.TabIndex = 18
        '
        'ComboBox11
        '
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(164, 40)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox11.TabIndex = 19
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(239, 40)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox10.TabIndex = 20
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(315, 40)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox9.TabIndex = 21
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(392, 40)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox8.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(83, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(161, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(236, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(312, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(389, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 28
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(472, 40)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(48, 20)
        Me.TextBox3.TabIndex = 33
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(469, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Uniones a crear"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(6, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(73, 20)
        Me.TextBox2.TabIndex = 31
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 32
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(84, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 34
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(85, 40)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(103, 20)
        Me.DateTimePicker1.TabIndex = 35
        '
        'DateTimePicker26
        '
        Me.DateTimePicker26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker26.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker26.Location = New System.Drawing.Point(1233, 28)
        Me.DateTimePicker26.Name = "DateTimePicker26"
        Me.DateTimePicker26.Size = New System.Drawing.Size(119, 22)
        Me.DateTimePicker26.TabIndex = 23
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(1230, 9)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(51, 16)
        Me.Label79.TabIndex = 22
        Me.Label79.Text = "Fecha"
        '
        'Button52
        '
        Me.Button52.BackColor = System.Drawing.Color.Gray
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.ForeColor = System.Drawing.Color.White
        Me.Button52.Location = New System.Drawing.Point(373, 23)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(84, 32)
        Me.Button52.TabIndex = 45
        Me.Button52.Text = "Todos"
        Me.Button52.UseVisualStyleBackColor = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(1366, 9)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(77, 16)
        Me.Label108.TabIndex = 47
        Me.Label108.Text = "Constante"
        '
        'TextBox19
        '
        Me.TextBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.Location = New System.Drawing.Point(1369, 29)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(101, 22)
        Me.TextBox19.TabIndex = 46
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(1483, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 16)
        Me.Label34.TabIndex = 49
        Me.Label34.Text = "Asunto"
        '
        'ComboBox23
        '
        Me.ComboBox23.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox23.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox23.Enabled = False
        Me.ComboBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Location = New System.Drawing.Point(1486, 28)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox23.TabIndex = 48
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(1596, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(42, 16)
        Me.Label35.TabIndex = 51
        Me.Label35.Text = "Obra"
        '
        'ComboBox30
        '
        Me.ComboBox30.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox30.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox30.Enabled = False
        Me.ComboBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox30.FormattingEnabled = True
        Me.ComboBox30.Location = New System.Drawing.Point(1599, 28)
        Me.ComboBox30.Name = "ComboBox30"
        Me.ComboBox30.Size = New System.Drawing.Size(211, 24)
        Me.ComboBox30.TabIndex = 50
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(32, 17)
        Me.RadioButton19.TabIndex = 0
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "A"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(56, 12)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton20.TabIndex = 1
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "N/A"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(32, 17)
        Me.RadioButton22.TabIndex = 0
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "A"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(56, 12)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton21.TabIndex = 1
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "N/A"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(32, 17)
        Me.RadioButton24.TabIndex = 0
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "A"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(56, 12)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton23.TabIndex = 1
        Me.RadioButton23.TabStop = True
        Me.RadioButton23.Text = "N/A"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'Column7
        '
        Me.Column7.HeaderText = "Realizado"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "id_union"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "id_datos_remesa"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'Column4
        '
        Me.Column4.HeaderText = "Unión"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Isometrico"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 220
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(32, 17)
        Me.RadioButton26.TabIndex = 0
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "A"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(56, 12)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton25.TabIndex = 1
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "N/A"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Cyan
        Me.Label40.Location = New System.Drawing.Point(512, 916)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(254, 13)
        Me.Label40.TabIndex = 83
        Me.Label40.Text = "END requerido, para asignar a remesa de laboratorio"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(13, 916)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(242, 13)
        Me.Label47.TabIndex = 84
        Me.Label47.Text = "END no requerido, no se le puede asignar remesa"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Yellow
        Me.Label48.Location = New System.Drawing.Point(292, 916)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(191, 13)
        Me.Label48.TabIndex = 84
        Me.Label48.Text = "END requerido y ya asignado a remesa"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Location = New System.Drawing.Point(15, 13)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(42, 17)
        Me.RadioButton7.TabIndex = 85
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "FW"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(72, 13)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton8.TabIndex = 86
        Me.RadioButton8.Text = "WS"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(135, 13)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton9.TabIndex = 87
        Me.RadioButton9.Text = "GW"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton8)
        Me.GroupBox10.Controls.Add(Me.RadioButton7)
        Me.GroupBox10.Controls.Add(Me.RadioButton9)
        Me.GroupBox10.Location = New System.Drawing.Point(788, 58)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(183, 36)
        Me.GroupBox10.TabIndex = 89
        Me.GroupBox10.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(992, 67)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(190, 16)
        Me.Label39.TabIndex = 91
        Me.Label39.Text = "Total Pulgadas Isometrico"
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(1188, 64)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(101, 22)
        Me.TextBox8.TabIndex = 90
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(1295, 67)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(219, 16)
        Me.Label43.TabIndex = 93
        Me.Label43.Text = "Total Pulg. Equival. Isometrico"
        '
        'TextBox9
        '
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(1517, 64)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(101, 22)
        Me.TextBox9.TabIndex = 92
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1629, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 23)
        Me.Button2.TabIndex = 94
        Me.Button2.Text = "actualizar atributos"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox49
        '
        Me.ComboBox49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox49.FormattingEnabled = True
        Me.ComboBox49.Location = New System.Drawing.Point(332, 64)
        Me.ComboBox49.Name = "ComboBox49"
        Me.ComboBox49.Size = New System.Drawing.Size(155, 24)
        Me.ComboBox49.TabIndex = 95
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.Location = New System.Drawing.Point(277, 67)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(49, 16)
        Me.Label192.TabIndex = 96
        Me.Label192.Text = "Spool"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(1126, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(101, 22)
        Me.TextBox1.TabIndex = 15
        '
        'BackgroundWorker_soportes
        '
        Me.BackgroundWorker_soportes.WorkerReportsProgress = True
        '
        'Button83
        '
        Me.Button83.Location = New System.Drawing.Point(1741, 63)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(69, 23)
        Me.Button83.TabIndex = 97
        Me.Button83.Text = "Imagenes"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'BackgroundWorker_soportes2
        '
        Me.BackgroundWorker_soportes2.WorkerReportsProgress = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 4000
        '
        'Isometrico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1863, 814)
        Me.Controls.Add(Me.Button83)
        Me.Controls.Add(Me.ComboBox49)
        Me.Controls.Add(Me.Label192)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.ComboBox30)
        Me.Controls.Add(Me.ComboBox39)
        Me.Controls.Add(Me.ComboBox26)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.ComboBox23)
        Me.Controls.Add(Me.Label108)

    End Sub

End Class
