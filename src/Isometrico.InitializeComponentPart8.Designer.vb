Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ComboBox46.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox46.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox46.FormattingEnabled = True
        Me.ComboBox46.Location = New System.Drawing.Point(116, 13)
        Me.ComboBox46.Name = "ComboBox46"
        Me.ComboBox46.Size = New System.Drawing.Size(176, 21)
        Me.ComboBox46.TabIndex = 85
        '
        'ComboBox53
        '
        Me.ComboBox53.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox53.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox53.BackColor = System.Drawing.Color.White
        Me.ComboBox53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox53.FormattingEnabled = True
        Me.ComboBox53.Location = New System.Drawing.Point(240, 145)
        Me.ComboBox53.Name = "ComboBox53"
        Me.ComboBox53.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox53.TabIndex = 388
        '
        'ComboBox60
        '
        Me.ComboBox60.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox60.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox60.BackColor = System.Drawing.Color.White
        Me.ComboBox60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox60.FormattingEnabled = True
        Me.ComboBox60.Location = New System.Drawing.Point(163, 145)
        Me.ComboBox60.Name = "ComboBox60"
        Me.ComboBox60.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox60.TabIndex = 387
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.Location = New System.Drawing.Point(6, 18)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(104, 13)
        Me.Label180.TabIndex = 86
        Me.Label180.Text = "Cód. Material Cliente"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.Location = New System.Drawing.Point(6, 126)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(59, 13)
        Me.Label190.TabIndex = 390
        Me.Label190.Text = "Tipo Unión"
        '
        'ComboBox67
        '
        Me.ComboBox67.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox67.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox67.BackColor = System.Drawing.Color.White
        Me.ComboBox67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox67.FormattingEnabled = True
        Me.ComboBox67.Location = New System.Drawing.Point(86, 145)
        Me.ComboBox67.Name = "ComboBox67"
        Me.ComboBox67.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox67.TabIndex = 384
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.Location = New System.Drawing.Point(83, 126)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(49, 13)
        Me.Label191.TabIndex = 389
        Me.Label191.Text = "Diámetro"
        '
        'ComboBox66
        '
        Me.ComboBox66.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox66.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox66.BackColor = System.Drawing.Color.White
        Me.ComboBox66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox66.FormattingEnabled = True
        Me.ComboBox66.Location = New System.Drawing.Point(9, 145)
        Me.ComboBox66.Name = "ComboBox66"
        Me.ComboBox66.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox66.TabIndex = 385
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Button45)
        Me.GroupBox38.Controls.Add(Me.RadioButton33)
        Me.GroupBox38.Controls.Add(Me.RadioButton32)
        Me.GroupBox38.Controls.Add(Me.RadioButton31)
        Me.GroupBox38.Controls.Add(Me.RadioButton30)
        Me.GroupBox38.Controls.Add(Me.RadioButton11)
        Me.GroupBox38.Controls.Add(Me.DateTimePicker13)
        Me.GroupBox38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox38.Location = New System.Drawing.Point(1291, 6)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(483, 67)
        Me.GroupBox38.TabIndex = 377
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Fechas"
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Location = New System.Drawing.Point(445, 37)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(29, 27)
        Me.Button45.TabIndex = 382
        Me.Button45.Text = "+"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.Location = New System.Drawing.Point(6, 20)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(126, 17)
        Me.RadioButton33.TabIndex = 381
        Me.RadioButton33.TabStop = True
        Me.RadioButton33.Text = "Límite individualizado"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Location = New System.Drawing.Point(366, 20)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton32.TabIndex = 380
        Me.RadioButton32.TabStop = True
        Me.RadioButton32.Text = "Recepcionado"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Location = New System.Drawing.Point(160, 42)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton31.TabIndex = 379
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.Text = "Reclamado"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Location = New System.Drawing.Point(237, 20)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(123, 17)
        Me.RadioButton30.TabIndex = 378
        Me.RadioButton30.TabStop = True
        Me.RadioButton30.Text = "Previsión de Entrega"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Enabled = False
        Me.RadioButton11.Location = New System.Drawing.Point(160, 20)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton11.TabIndex = 377
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "Solicitado"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'DateTimePicker13
        '
        Me.DateTimePicker13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker13.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker13.Location = New System.Drawing.Point(336, 40)
        Me.DateTimePicker13.Name = "DateTimePicker13"
        Me.DateTimePicker13.Size = New System.Drawing.Size(104, 22)
        Me.DateTimePicker13.TabIndex = 376
        '
        'DataGridView9
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView9.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView9.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridView9.Location = New System.Drawing.Point(12, 208)
        Me.DataGridView9.Name = "DataGridView9"
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView9.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridView9.Size = New System.Drawing.Size(1273, 260)
        Me.DataGridView9.TabIndex = 374
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Label213)
        Me.TabPage13.Controls.Add(Me.Panel24)
        Me.TabPage13.Controls.Add(Me.Label212)
        Me.TabPage13.Controls.Add(Me.Panel23)
        Me.TabPage13.Controls.Add(Me.Button68)
        Me.TabPage13.Controls.Add(Me.Button67)
        Me.TabPage13.Controls.Add(Me.Button66)
        Me.TabPage13.Controls.Add(Me.Label211)
        Me.TabPage13.Controls.Add(Me.Label210)
        Me.TabPage13.Controls.Add(Me.Button65)
        Me.TabPage13.Controls.Add(Me.Label209)
        Me.TabPage13.Controls.Add(Me.Label206)
        Me.TabPage13.Controls.Add(Me.Label205)
        Me.TabPage13.Controls.Add(Me.Label204)
        Me.TabPage13.Controls.Add(Me.ComboBox70)
        Me.TabPage13.Controls.Add(Me.Panel22)
        Me.TabPage13.Controls.Add(Me.Panel21)
        Me.TabPage13.Controls.Add(Me.Panel20)
        Me.TabPage13.Controls.Add(Me.Panel19)
        Me.TabPage13.Controls.Add(Me.Panel18)
        Me.TabPage13.Controls.Add(Me.Label201)
        Me.TabPage13.Controls.Add(Me.ComboBox69)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage13.TabIndex = 9
        Me.TabPage13.Text = "Configurar Asunto"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.Location = New System.Drawing.Point(1555, 45)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(117, 16)
        Me.Label213.TabIndex = 418
        Me.Label213.Text = "Asignar Circuito"
        '
        'Panel24
        '
        Me.Panel24.AutoScroll = True
        Me.Panel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel24.Location = New System.Drawing.Point(1558, 64)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(250, 433)
        Me.Panel24.TabIndex = 417
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.Location = New System.Drawing.Point(1299, 45)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(137, 16)
        Me.Label212.TabIndex = 416
        Me.Label212.Text = "Asignar Isométrico"
        '
        'Panel23
        '
        Me.Panel23.AutoScroll = True
        Me.Panel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel23.Location = New System.Drawing.Point(1302, 64)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(250, 433)
        Me.Panel23.TabIndex = 415
        '
        'Button68
        '
        Me.Button68.BackColor = System.Drawing.Color.Gray
        Me.Button68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.ForeColor = System.Drawing.Color.White
        Me.Button68.Location = New System.Drawing.Point(1558, 503)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(160, 27)
        Me.Button68.TabIndex = 414
        Me.Button68.Text = "Asignar Circuito"
        Me.Button68.UseVisualStyleBackColor = False
        '
        'Button67
        '
        Me.Button67.BackColor = System.Drawing.Color.Gray
        Me.Button67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.ForeColor = System.Drawing.Color.White
        Me.Button67.Location = New System.Drawing.Point(1302, 503)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(160, 27)
        Me.Button67.TabIndex = 413
        Me.Button67.Text = "Asignar Isométrico"
        Me.Button67.UseVisualStyleBackColor = False
        '
        'Button66
        '
        Me.Button66.BackColor = System.Drawing.Color.Gray
        Me.Button66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.ForeColor = System.Drawing.Color.White
        Me.Button66.Location = New System.Drawing.Point(822, 7)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(111, 27)
        Me.Button66.TabIndex = 412
        Me.Button66.Text = "Modificar"
        Me.Button66.UseVisualStyleBackColor = False
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.Location = New System.Drawing.Point(865, 45)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(156, 16)
        Me.Label211.TabIndex = 411
        Me.Label211.Text = "Organigrama Calidad"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(423, 45)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(180, 16)
        Me.Label210.TabIndex = 410
        Me.Label210.Text = "Organigrama Produccion"
        '
        'Button65
        '
        Me.Button65.BackColor = System.Drawing.Color.Gray
        Me.Button65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.ForeColor = System.Drawing.Color.White
        Me.Button65.Location = New System.Drawing.Point(700, 7)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(111, 27)
        Me.Button65.TabIndex = 409
        Me.Button65.Text = "Generar"
        Me.Button65.UseVisualStyleBackColor = False
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(170, 45)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(152, 16)
        Me.Label209.TabIndex = 408
        Me.Label209.Text = "Eventos a comunicar"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(6, 174)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(50, 16)
        Me.Label206.TabIndex = 407
        Me.Label206.Text = "Cargo"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.Location = New System.Drawing.Point(6, 46)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(106, 16)
        Me.Label205.TabIndex = 406
        Me.Label205.Text = "Departamento"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label204.Location = New System.Drawing.Point(367, 14)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(46, 13)
        Me.Label204.TabIndex = 405
        Me.Label204.Text = "Superior"
        '
        'ComboBox70
        '
        Me.ComboBox70.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox70.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox70.BackColor = System.Drawing.Color.White
        Me.ComboBox70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox70.FormattingEnabled = True
        Me.ComboBox70.Location = New System.Drawing.Point(419, 11)
        Me.ComboBox70.Name = "ComboBox70"
        Me.ComboBox70.Size = New System.Drawing.Size(256, 21)
        Me.ComboBox70.TabIndex = 404
        '
        'Panel22
        '
        Me.Panel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(173, 64)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(240, 434)
        Me.Panel22.TabIndex = 403
        '
        'Panel21
        '
        Me.Panel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel21.Location = New System.Drawing.Point(9, 193)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(141, 304)
        Me.Panel21.TabIndex = 403
        '
        'Panel20
        '
        Me.Panel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel20.Location = New System.Drawing.Point(9, 64)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(141, 97)
        Me.Panel20.TabIndex = 402
        '
        'Panel19
        '
        Me.Panel19.AutoScroll = True
        Me.Panel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel19.Location = New System.Drawing.Point(868, 64)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(426, 433)
        Me.Panel19.TabIndex = 394
        '
        'Panel18
        '
        Me.Panel18.AutoScroll = True
        Me.Panel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel18.Location = New System.Drawing.Point(426, 64)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(436, 434)
        Me.Panel18.TabIndex = 393
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.Location = New System.Drawing.Point(6, 14)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(54, 13)
        Me.Label201.TabIndex = 392
        Me.Label201.Text = "Empleado"
        '
        'ComboBox69
        '
        Me.ComboBox69.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox69.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox69.BackColor = System.Drawing.Color.White
        Me.ComboBox69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox69.FormattingEnabled = True
        Me.ComboBox69.Location = New System.Drawing.Point(71, 11)
        Me.ComboBox69.Name = "ComboBox69"
        Me.ComboBox69.Size = New System.Drawing.Size(256, 21)
        Me.ComboBox69.TabIndex = 391
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.TextBox57)
        Me.TabPage14.Controls.Add(Me.ComboBox77)
        Me.TabPage14.Controls.Add(Me.Label232)
        Me.TabPage14.Controls.Add(Me.Panel27)
        Me.TabPage14.Controls.Add(Me.GroupBox50)
        Me.TabPage14.Controls.Add(Me.Panel26)
        Me.TabPage14.Controls.Add(Me.Label228)
        Me.TabPage14.Controls.Add(Me.Label227)
        Me.TabPage14.Controls.Add(Me.Label226)
        Me.TabPage14.Controls.Add(Me.GroupBox49)
        Me.TabPage14.Controls.Add(Me.GroupBox48)
        Me.TabPage14.Controls.Add(Me.GroupBox46)
        Me.TabPage14.Controls.Add(Me.Panel25)
        Me.TabPage14.Controls.Add(Me.Button70)
        Me.TabPage14.Controls.Add(Me.DateTimePicker15)
        Me.TabPage14.Controls.Add(Me.NumericUpDown1)
        Me.TabPage14.Controls.Add(Me.Label224)
        Me.TabPage14.Controls.Add(Me.Label223)
        Me.TabPage14.Controls.Add(Me.Label221)
        Me.TabPage14.Controls.Add(Me.ComboBox75)
        Me.TabPage14.Controls.Add(Me.Label220)
        Me.TabPage14.Controls.Add(Me.ComboBox74)
        Me.TabPage14.Controls.Add(Me.Label219)
        Me.TabPage14.Controls.Add(Me.ComboBox73)
        Me.TabPage14.Controls.Add(Me.Label218)
        Me.TabPage14.Controls.Add(Me.ComboBox72)
        Me.TabPage14.Controls.Add(Me.Label217)
        Me.TabPage14.Controls.Add(Me.ComboBox71)
        Me.TabPage14.Controls.Add(Me.Label216)
        Me.TabPage14.Controls.Add(Me.DataGridView14)
        Me.TabPage14.Controls.Add(Me.PictureBox3)
        Me.TabPage14.Controls.Add(Me.PictureBox2)
        Me.TabPage14.Controls.Add(Me.PictureBox1)
        Me.TabPage14.Location = New System.Drawing.Point(4, 25)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage14.TabIndex = 10
        Me.TabPage14.Text = "TabPage14"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TextBox57
        '
        Me.TextBox57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox57.Location = New System.Drawing.Point(138, 218)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(179, 22)
        Me.TextBox57.TabIndex = 420
        '
        'ComboBox77
        '
        Me.ComboBox77.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox77.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox77.FormattingEnabled = True
        Me.ComboBox77.Location = New System.Drawing.Point(138, 18)
        Me.ComboBox77.Name = "ComboBox77"
        Me.ComboBox77.Size = New System.Drawing.Size(348, 24)
        Me.ComboBox77.TabIndex = 418
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label232.Location = New System.Drawing.Point(34, 21)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(77, 16)
        Me.Label232.TabIndex = 419
        Me.Label232.Text = "Ingeniería"
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.RadioButton62)
        Me.Panel27.Controls.Add(Me.RadioButton61)
        Me.Panel27.Controls.Add(Me.RadioButton58)
        Me.Panel27.Controls.Add(Me.RadioButton59)
        Me.Panel27.Controls.Add(Me.RadioButton60)
        Me.Panel27.Controls.Add(Me.Label229)
        Me.Panel27.Location = New System.Drawing.Point(1108, 257)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(423, 430)
        Me.Panel27.TabIndex = 392
        '
        'RadioButton62
        '
        Me.RadioButton62.AutoSize = True
        Me.RadioButton62.Location = New System.Drawing.Point(316, 40)
        Me.RadioButton62.Name = "RadioButton62"
        Me.RadioButton62.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton62.TabIndex = 396
        Me.RadioButton62.Text = "Spool"
        Me.RadioButton62.UseVisualStyleBackColor = True
        '
        'RadioButton61
        '
        Me.RadioButton61.AutoSize = True
        Me.RadioButton61.Location = New System.Drawing.Point(242, 40)
        Me.RadioButton61.Name = "RadioButton61"
        Me.RadioButton61.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton61.TabIndex = 395
        Me.RadioButton61.Text = "Circuito"
        Me.RadioButton61.UseVisualStyleBackColor = True
        '
        'RadioButton58
        '
        Me.RadioButton58.AutoSize = True
        Me.RadioButton58.Location = New System.Drawing.Point(89, 40)
        Me.RadioButton58.Name = "RadioButton58"
        Me.RadioButton58.Size = New System.Drawing.Size(83, 17)
        Me.RadioButton58.TabIndex = 393
        Me.RadioButton58.Text = "Isometrico"
        Me.RadioButton58.UseVisualStyleBackColor = True
        '
        'RadioButton59
        '
        Me.RadioButton59.AutoSize = True
        Me.RadioButton59.Checked = True
        Me.RadioButton59.Location = New System.Drawing.Point(19, 40)
        Me.RadioButton59.Name = "RadioButton59"
        Me.RadioButton59.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton59.TabIndex = 392
        Me.RadioButton59.TabStop = True
        Me.RadioButton59.Text = "Asunto"
        Me.RadioButton59.UseVisualStyleBackColor = True
        '
        'RadioButton60
        '
        Me.RadioButton60.AutoSize = True
        Me.RadioButton60.Location = New System.Drawing.Point(178, 40)
        Me.RadioButton60.Name = "RadioButton60"
        Me.RadioButton60.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton60.TabIndex = 394
        Me.RadioButton60.Text = "Línea"
        Me.RadioButton60.UseVisualStyleBackColor = True
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label229.Location = New System.Drawing.Point(16, 14)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(150, 16)
        Me.Label229.TabIndex = 391
        Me.Label229.Text = "Gestión de Soportes"
        '
        'GroupBox50
        '
        Me.GroupBox50.Location = New System.Drawing.Point(613, 257)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(122, 169)
        Me.GroupBox50.TabIndex = 389
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "Material"
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Button73)
        Me.Panel26.Controls.Add(Me.Label231)
        Me.Panel26.Controls.Add(Me.TextBox56)
        Me.Panel26.Controls.Add(Me.Label230)
        Me.Panel26.Controls.Add(Me.TextBox55)
        Me.Panel26.Controls.Add(Me.Label222)
        Me.Panel26.Location = New System.Drawing.Point(741, 257)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(358, 169)
        Me.Panel26.TabIndex = 385
        '
        'Button73
        '
        Me.Button73.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.Location = New System.Drawing.Point(256, 53)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(99, 32)
        Me.Button73.TabIndex = 418
        Me.Button73.Text = "Añadir"
        Me.Button73.UseVisualStyleBackColor = False
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label231.Location = New System.Drawing.Point(16, 66)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(48, 16)
        Me.Label231.TabIndex = 395
        Me.Label231.Text = "Unión"
        '
        'TextBox56
        '
        Me.TextBox56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox56.Location = New System.Drawing.Point(103, 63)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(101, 22)
        Me.TextBox56.TabIndex = 394
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label230.Location = New System.Drawing.Point(16, 41)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(63, 16)
        Me.Label230.TabIndex = 393
        Me.Label230.Text = "Nombre"
        '
        'TextBox55
        '
        Me.TextBox55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox55.Location = New System.Drawing.Point(103, 38)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(101, 22)
        Me.TextBox55.TabIndex = 392
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.Location = New System.Drawing.Point(16, 14)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(113, 16)
        Me.Label222.TabIndex = 391
        Me.Label222.Text = "Crear Soportes"
        '
        'Label228
        '
        Me.Label228.AutoSize = True
        Me.Label228.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label228.Location = New System.Drawing.Point(1467, 28)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(74, 16)
        Me.Label228.TabIndex = 392
        Me.Label228.Text = "SECTION"
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label227.Location = New System.Drawing.Point(1105, 28)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(117, 16)
        Me.Label227.TabIndex = 391
        Me.Label227.Text = "LATERAL VIEW"
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label226.Location = New System.Drawing.Point(738, 28)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(102, 16)
        Me.Label226.TabIndex = 390
        Me.Label226.Text = "FRONT VIEW"
        '
        'GroupBox49
        '
        Me.GroupBox49.Location = New System.Drawing.Point(481, 257)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(122, 169)
        Me.GroupBox49.TabIndex = 388
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "Constantes"
        '
        'GroupBox48
        '
        Me.GroupBox48.Location = New System.Drawing.Point(349, 257)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(119, 169)
        Me.GroupBox48.TabIndex = 389
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "Variables"
        '
        'GroupBox46
        '
        Me.GroupBox46.Location = New System.Drawing.Point(29, 257)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(314, 169)
        Me.GroupBox46.TabIndex = 387
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Pulgadas"
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Button71)
        Me.Panel25.Controls.Add(Me.Button72)
        Me.Panel25.Controls.Add(Me.Label225)
        Me.Panel25.Location = New System.Drawing.Point(348, 101)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(341, 141)
        Me.Panel25.TabIndex = 384
        '
        'Button71
        '
        Me.Button71.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.Location = New System.Drawing.Point(305, 9)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(29, 27)
        Me.Button71.TabIndex = 386
        Me.Button71.Text = "+"
        Me.Button71.UseVisualStyleBackColor = False
        '
        'Button72
        '
        Me.Button72.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button72.Location = New System.Drawing.Point(235, 104)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(99, 32)
        Me.Button72.TabIndex = 417
        Me.Button72.Text = "Añadir"
        Me.Button72.UseVisualStyleBackColor = False
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label225.Location = New System.Drawing.Point(6, 9)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(75, 16)
        Me.Label225.TabIndex = 385
        Me.Label225.Text = "Despiece"
        '
        'Button70
        '
        Me.Button70.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.Location = New System.Drawing.Point(457, 53)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(29, 27)
        Me.Button70.TabIndex = 383
        Me.Button70.Text = "+"
        Me.Button70.UseVisualStyleBackColor = False
        '
        'DateTimePicker15
        '
        Me.DateTimePicker15.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker15.Location = New System.Drawing.Point(573, 56)
        Me.DateTimePicker15.Name = "DateTimePicker15"
        Me.DateTimePicker15.Size = New System.Drawing.Size(116, 20)
        Me.DateTimePicker15.TabIndex = 100
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(392, 56)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDown1.TabIndex = 99
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.Location = New System.Drawing.Point(514, 56)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(51, 16)
        Me.Label224.TabIndex = 98
        Me.Label224.Text = "Fecha"
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.Location = New System.Drawing.Point(346, 56)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(40, 16)
        Me.Label223.TabIndex = 97
        Me.Label223.Text = "Rev."
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.Location = New System.Drawing.Point(34, 221)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(81, 16)
        Me.Label221.TabIndex = 94
        Me.Label221.Text = "Ej. Lectura"
        '
        'ComboBox75
        '
        Me.ComboBox75.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox75.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox75.FormattingEnabled = True
        Me.ComboBox75.Location = New System.Drawing.Point(138, 183)
        Me.ComboBox75.Name = "ComboBox75"
        Me.ComboBox75.Size = New System.Drawing.Size(179, 24)
        Me.ComboBox75.TabIndex = 91
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.Location = New System.Drawing.Point(34, 186)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(44, 16)
        Me.Label220.TabIndex = 92
        Me.Label220.Text = "Type"
        '
        'ComboBox74
        '
        Me.ComboBox74.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox74.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox74.FormattingEnabled = True
        Me.ComboBox74.Location = New System.Drawing.Point(138, 148)
        Me.ComboBox74.Name = "ComboBox74"
        Me.ComboBox74.Size = New System.Drawing.Size(179, 24)
        Me.ComboBox74.TabIndex = 89
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.Location = New System.Drawing.Point(34, 151)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(49, 16)
        Me.Label219.TabIndex = 90
        Me.Label219.Text = "Name"
        '
        'ComboBox73
        '
        Me.ComboBox73.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox73.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox73.FormattingEnabled = True
        Me.ComboBox73.Location = New System.Drawing.Point(138, 118)
        Me.ComboBox73.Name = "ComboBox73"
        Me.ComboBox73.Size = New System.Drawing.Size(179, 24)
        Me.ComboBox73.TabIndex = 87
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.Location = New System.Drawing.Point(34, 121)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(80, 16)
        Me.Label218.TabIndex = 88
        Me.Label218.Text = "Index STD"
        '
        'ComboBox72
        '
        Me.ComboBox72.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox72.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox72.FormattingEnabled = True
        Me.ComboBox72.Location = New System.Drawing.Point(138, 88)
        Me.ComboBox72.Name = "ComboBox72"
        Me.ComboBox72.Size = New System.Drawing.Size(179, 24)
        Me.ComboBox72.TabIndex = 85
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(34, 91)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(47, 16)
        Me.Label217.TabIndex = 86
        Me.Label217.Text = "Class"
        '
        'ComboBox71
        '
        Me.ComboBox71.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox71.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox71.FormattingEnabled = True
        Me.ComboBox71.Location = New System.Drawing.Point(138, 53)
        Me.ComboBox71.Name = "ComboBox71"
        Me.ComboBox71.Size = New System.Drawing.Size(179, 24)
        Me.ComboBox71.TabIndex = 83
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.Location = New System.Drawing.Point(34, 56)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(91, 16)
        Me.Label216.TabIndex = 84
        Me.Label216.Text = "STANDART"
        '
        'DataGridView14
        '
        Me.DataGridView14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView14.Location = New System.Drawing.Point(29, 462)
        Me.DataGridView14.Name = "DataGridView14"
        Me.DataGridView14.Size = New System.Drawing.Size(575, 242)
        Me.DataGridView14.TabIndex = 0
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(1470, 51)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(268, 191)
        Me.PictureBox3.TabIndex = 395
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(1108, 51)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(268, 191)
        Me.PictureBox2.TabIndex = 394
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(746, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(268, 191)
        Me.PictureBox1.TabIndex = 393
        Me.PictureBox1.TabStop = False
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Panel42)
        Me.TabPage15.Controls.Add(Me.Panel35)
        Me.TabPage15.Controls.Add(Me.Label267)
        Me.TabPage15.Controls.Add(Me.Panel31)
        Me.TabPage15.Controls.Add(Me.Panel32)
        Me.TabPage15.Controls.Add(Me.Panel29)
        Me.TabPage15.Controls.Add(Me.Panel30)
        Me.TabPage15.Controls.Add(Me.Label250)
        Me.TabPage15.Controls.Add(Me.Label246)
        Me.TabPage15.Controls.Add(Me.Panel28)
        Me.TabPage15.Location = New System.Drawing.Point(4, 25)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage15.TabIndex = 11
        Me.TabPage15.Text = "Fabricación Soportes"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Panel42
        '
        Me.Panel42.AutoScroll = True
        Me.Panel42.AutoSize = True
        Me.Panel42.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel42.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel42.Controls.Add(Me.Button97)
        Me.Panel42.Controls.Add(Me.Button98)
        Me.Panel42.Controls.Add(Me.Label268)
        Me.Panel42.Location = New System.Drawing.Point(6, 198)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(235, 67)
        Me.Panel42.TabIndex = 463
        Me.Panel42.Visible = False
        '
        'Button97
        '
        Me.Button97.Location = New System.Drawing.Point(157, 41)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(75, 23)
        Me.Button97.TabIndex = 3
        Me.Button97.Text = "Cancelar"
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.Location = New System.Drawing.Point(21, 41)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(75, 23)
        Me.Button98.TabIndex = 1
        Me.Button98.Text = "Guardar"
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Location = New System.Drawing.Point(20, 16)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(116, 13)
        Me.Label268.TabIndex = 0
        Me.Label268.Text = "Introduce los datos"
        '
        'Panel35
        '
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel35.Controls.Add(Me.DataGridView16)
        Me.Panel35.Controls.Add(Me.DateTimePicker21)
        Me.Panel35.Controls.Add(Me.NumericUpDown6)
        Me.Panel35.Controls.Add(Me.DateTimePicker20)
        Me.Panel35.Controls.Add(Me.NumericUpDown5)
        Me.Panel35.Controls.Add(Me.DateTimePicker19)
        Me.Panel35.Controls.Add(Me.NumericUpDown4)
        Me.Panel35.Controls.Add(Me.Button89)
        Me.Panel35.Controls.Add(Me.Button87)
        Me.Panel35.Controls.Add(Me.Button88)
        Me.Panel35.Controls.Add(Me.Orden_prioridad)
        Me.Panel35.Controls.Add(Me.Label266)
        Me.Panel35.Location = New System.Drawing.Point(357, 499)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(626, 297)
        Me.Panel35.TabIndex = 471
        '
        'DataGridView16
        '
        Me.DataGridView16.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView16.Location = New System.Drawing.Point(5, 99)
        Me.DataGridView16.Name = "DataGridView16"
        Me.DataGridView16.Size = New System.Drawing.Size(607, 188)
        Me.DataGridView16.TabIndex = 498
        '
        'DateTimePicker21
        '
        Me.DateTimePicker21.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker21.Location = New System.Drawing.Point(517, 73)
        Me.DateTimePicker21.Name = "DateTimePicker21"
        Me.DateTimePicker21.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker21.TabIndex = 497
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Location = New System.Drawing.Point(477, 73)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(34, 20)
        Me.NumericUpDown6.TabIndex = 496
        '
        'DateTimePicker20
        '
        Me.DateTimePicker20.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker20.Location = New System.Drawing.Point(355, 73)
        Me.DateTimePicker20.Name = "DateTimePicker20"
        Me.DateTimePicker20.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker20.TabIndex = 495
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Location = New System.Drawing.Point(315, 73)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(34, 20)
        Me.NumericUpDown5.TabIndex = 494
        '
        'DateTimePicker19
        '
        Me.DateTimePicker19.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker19.Location = New System.Drawing.Point(192, 73)
        Me.DateTimePicker19.Name = "DateTimePicker19"
        Me.DateTimePicker19.Size = New System.Drawing.Size(95, 20)
        Me.DateTimePicker19.TabIndex = 493
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(152, 73)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(34, 20)
        Me.NumericUpDown4.TabIndex = 492
        '
        'Button89
        '
        Me.Button89.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.Location = New System.Drawing.Point(471, 9)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(141, 28)
        Me.Button89.TabIndex = 490
        Me.Button89.Text = "Guardar Prioridad"
        Me.Button89.UseVisualStyleBackColor = False
        '
        'Button87
        '
        Me.Button87.BackColor = System.Drawing.SystemColors.Control
        Me.Button87.BackgroundImage = Global.NorlaLor.My.Resources.Resources.boton_up1
        Me.Button87.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.Location = New System.Drawing.Point(5, 29)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(29, 27)
        Me.Button87.TabIndex = 489
        Me.Button87.UseVisualStyleBackColor = False
        '
        'Button88
        '
        Me.Button88.BackColor = System.Drawing.SystemColors.Control
        Me.Button88.BackgroundImage = Global.NorlaLor.My.Resources.Resources.boton_down
        Me.Button88.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.Location = New System.Drawing.Point(5, 60)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(29, 27)
        Me.Button88.TabIndex = 488
        Me.Button88.UseVisualStyleBackColor = False
        '
        'Orden_prioridad
        '
        Me.Orden_prioridad.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Orden_prioridad.FormattingEnabled = True
        Me.Orden_prioridad.ItemHeight = 18
        Me.Orden_prioridad.Items.AddRange(New Object() {"Isométrico", "Tipo Soporte", "Zona"})
        Me.Orden_prioridad.Location = New System.Drawing.Point(40, 28)
        Me.Orden_prioridad.Name = "Orden_prioridad"
        Me.Orden_prioridad.Size = New System.Drawing.Size(106, 58)
        Me.Orden_prioridad.TabIndex = 461
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label266.Location = New System.Drawing.Point(12, 9)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(123, 16)
        Me.Label266.TabIndex = 450
        Me.Label266.Text = "Prioridad Asunto"
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label267.Location = New System.Drawing.Point(361, 476)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(146, 16)
        Me.Label267.TabIndex = 470
        Me.Label267.Text = "Gestión Prioridades"
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.Label260)
        Me.Panel31.Controls.Add(Me.Label259)
        Me.Panel31.Controls.Add(Me.NumericUpDown3)
        Me.Panel31.Controls.Add(Me.TextBox59)
        Me.Panel31.Controls.Add(Me.Label258)
        Me.Panel31.Controls.Add(Me.ComboBox92)
        Me.Panel31.Controls.Add(Me.Label245)
        Me.Panel31.Controls.Add(Me.TextBox61)
        Me.Panel31.Controls.Add(Me.Label244)
        Me.Panel31.Controls.Add(Me.TextBox60)
        Me.Panel31.Controls.Add(Me.Label247)
        Me.Panel31.Controls.Add(Me.ComboBox88)
        Me.Panel31.Controls.Add(Me.Button75)
        Me.Panel31.Controls.Add(Me.Label249)
        Me.Panel31.Controls.Add(Me.ComboBox85)
        Me.Panel31.Controls.Add(Me.Button76)
        Me.Panel31.Controls.Add(Me.Label243)
        Me.Panel31.Controls.Add(Me.ComboBox83)
        Me.Panel31.Controls.Add(Me.Label242)
        Me.Panel31.Location = New System.Drawing.Point(991, 6)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(343, 229)
        Me.Panel31.TabIndex = 397
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.Location = New System.Drawing.Point(16, 181)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(218, 16)
        Me.Label260.TabIndex = 494
        Me.Label260.Text = "Aviso Existe revision posterior"
        Me.Label260.Visible = False
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.Location = New System.Drawing.Point(8, 99)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(84, 16)
        Me.Label259.TabIndex = 493
        Me.Label259.Text = "Peso Total"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(291, 37)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDown3.TabIndex = 491
        '
        'TextBox59
        '
        Me.TextBox59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox59.Location = New System.Drawing.Point(98, 96)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(88, 22)
        Me.TextBox59.TabIndex = 492
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.Location = New System.Drawing.Point(247, 37)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(40, 16)
        Me.Label258.TabIndex = 490
        Me.Label258.Text = "Rev."
        '
        'ComboBox92
        '
        Me.ComboBox92.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox92.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox92.FormattingEnabled = True
        Me.ComboBox92.Location = New System.Drawing.Point(78, 5)
        Me.ComboBox92.Name = "ComboBox92"
        Me.ComboBox92.Size = New System.Drawing.Size(256, 24)
        Me.ComboBox92.TabIndex = 489
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.Location = New System.Drawing.Point(207, 206)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(39, 16)
        Me.Label245.TabIndex = 477
        Me.Label245.Text = "STD"
        '
        'TextBox61
        '
        Me.TextBox61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox61.Location = New System.Drawing.Point(246, 204)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(88, 22)
        Me.TextBox61.TabIndex = 476
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(7, 206)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(121, 16)
        Me.Label244.TabIndex = 475
        Me.Label244.Text = "Code Isometrico"
        '
        'TextBox60
        '
        Me.TextBox60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox60.Location = New System.Drawing.Point(133, 204)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(69, 22)
        Me.TextBox60.TabIndex = 474
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.Location = New System.Drawing.Point(7, 121)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(75, 32)
        Me.Label247.TabIndex = 473
        Me.Label247.Text = "Asignar a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unión WM"
        '
        'ComboBox88
        '
        Me.ComboBox88.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox88.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox88.FormattingEnabled = True
        Me.ComboBox88.Location = New System.Drawing.Point(98, 125)
        Me.ComboBox88.Name = "ComboBox88"
        Me.ComboBox88.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox88.TabIndex = 472
        '
        'Button75
        '
        Me.Button75.BackColor = System.Drawing.Color.Cyan
        Me.Button75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.Location = New System.Drawing.Point(235, 126)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(99, 28)
        Me.Button75.TabIndex = 459
        Me.Button75.Text = "Imprimir"
    End Sub

End Class
