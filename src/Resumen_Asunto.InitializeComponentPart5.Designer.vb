Partial Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle103 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Button22.Location = New System.Drawing.Point(238, 21)
        Button22.Name = "Button22"
        Button22.Size = New System.Drawing.Size(47, 23)
        Button22.TabIndex = 503
        Button22.Text = "Ver"
        Button22.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Button27.Location = New System.Drawing.Point(125, 127)
        Button27.Name = "Button27"
        Button27.Size = New System.Drawing.Size(160, 23)
        Button27.TabIndex = 502
        Button27.Text = "Desmarcar Administracion"
        Button27.UseVisualStyleBackColor = True
        '
        'Panel25
        '
        Panel25.Controls.Add(RadioButton55)
        Panel25.Controls.Add(RadioButton59)
        Panel25.Location = New System.Drawing.Point(6, 48)
        Panel25.Name = "Panel25"
        Panel25.Size = New System.Drawing.Size(279, 26)
        Panel25.TabIndex = 501
        '
        'RadioButton55
        '
        RadioButton55.AutoSize = True
        RadioButton55.Location = New System.Drawing.Point(160, 5)
        RadioButton55.Name = "RadioButton55"
        RadioButton55.Size = New System.Drawing.Size(112, 17)
        RadioButton55.TabIndex = 79
        RadioButton55.Text = "Contrato Completo"
        RadioButton55.UseVisualStyleBackColor = True
        '
        'RadioButton59
        '
        RadioButton59.AutoSize = True
        RadioButton59.Checked = True
        RadioButton59.Location = New System.Drawing.Point(9, 5)
        RadioButton59.Name = "RadioButton59"
        RadioButton59.Size = New System.Drawing.Size(129, 17)
        RadioButton59.TabIndex = 78
        RadioButton59.TabStop = True
        RadioButton59.Text = "Periodo Seleccionado"
        RadioButton59.UseVisualStyleBackColor = True
        '
        'Panel27
        '
        Panel27.Controls.Add(RadioButton64)
        Panel27.Controls.Add(RadioButton60)
        Panel27.Controls.Add(RadioButton61)
        Panel27.Location = New System.Drawing.Point(6, 79)
        Panel27.Name = "Panel27"
        Panel27.Size = New System.Drawing.Size(279, 26)
        Panel27.TabIndex = 454
        '
        'RadioButton64
        '
        RadioButton64.AutoSize = True
        RadioButton64.Location = New System.Drawing.Point(174, 5)
        RadioButton64.Name = "RadioButton64"
        RadioButton64.Size = New System.Drawing.Size(97, 17)
        RadioButton64.TabIndex = 80
        RadioButton64.Text = "No Certificadas"
        RadioButton64.UseVisualStyleBackColor = True
        '
        'RadioButton60
        '
        RadioButton60.AutoSize = True
        RadioButton60.Location = New System.Drawing.Point(79, 5)
        RadioButton60.Name = "RadioButton60"
        RadioButton60.Size = New System.Drawing.Size(80, 17)
        RadioButton60.TabIndex = 79
        RadioButton60.Text = "Certificadas"
        RadioButton60.UseVisualStyleBackColor = True
        '
        'RadioButton61
        '
        RadioButton61.AutoSize = True
        RadioButton61.Checked = True
        RadioButton61.Location = New System.Drawing.Point(9, 5)
        RadioButton61.Name = "RadioButton61"
        RadioButton61.Size = New System.Drawing.Size(55, 17)
        RadioButton61.TabIndex = 78
        RadioButton61.TabStop = True
        RadioButton61.Text = "Todas"
        RadioButton61.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Label78.AutoSize = True
        Label78.Location = New System.Drawing.Point(1089, 402)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(130, 13)
        Label78.TabIndex = 500
        Label78.Text = "Solo se pueden incluir Hcl"
        '
        'Button26
        '
        Button26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Button26.Location = New System.Drawing.Point(136, 481)
        Button26.Name = "Button26"
        Button26.Size = New System.Drawing.Size(87, 23)
        Button26.TabIndex = 499
        Button26.Text = "Consultar"
        Button26.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        CheckBox3.AutoSize = True
        CheckBox3.Location = New System.Drawing.Point(6, 130)
        CheckBox3.Name = "CheckBox3"
        CheckBox3.Size = New System.Drawing.Size(106, 17)
        CheckBox3.TabIndex = 498
        CheckBox3.Text = "Seleccionar todo"
        CheckBox3.UseVisualStyleBackColor = True
        '
        'DataGridView16
        '
        DataGridView16.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle97.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle97.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle97.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle97.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle97.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView16.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle97
        DataGridView16.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle98.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle98.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle98.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle98.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle98.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView16.DefaultCellStyle = DataGridViewCellStyle98
        DataGridView16.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridView16.Location = New System.Drawing.Point(229, 425)
        DataGridView16.Name = "DataGridView16"
        DataGridView16.Size = New System.Drawing.Size(1014, 175)
        DataGridView16.TabIndex = 497
        '
        'DataGridView15
        '
        DataGridView15.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle99.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle99.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle99.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle99.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle99.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView15.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle99
        DataGridView15.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle100.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle100.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle100.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle100.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle100.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView15.DefaultCellStyle = DataGridViewCellStyle100
        DataGridView15.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridView15.Location = New System.Drawing.Point(6, 158)
        DataGridView15.Name = "DataGridView15"
        DataGridView15.Size = New System.Drawing.Size(1000, 257)
        DataGridView15.TabIndex = 496
        '
        'Button23
        '
        Button23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Button23.Location = New System.Drawing.Point(1131, 8)
        Button23.Name = "Button23"
        Button23.Size = New System.Drawing.Size(112, 23)
        Button23.TabIndex = 494
        Button23.Text = "Añadir Ejecutado"
        Button23.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Button25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Button25.Location = New System.Drawing.Point(1181, 37)
        Button25.Name = "Button25"
        Button25.Size = New System.Drawing.Size(62, 23)
        Button25.TabIndex = 490
        Button25.Text = "Eliminar"
        Button25.UseVisualStyleBackColor = False
        '
        'DataGridView14
        '
        DataGridView14.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle101.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle101.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle101.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle101.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle101.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView14.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle101
        DataGridView14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle102.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle102.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle102.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle102.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle102.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle102.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView14.DefaultCellStyle = DataGridViewCellStyle102
        DataGridView14.GridColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView14.Location = New System.Drawing.Point(367, 68)
        DataGridView14.Name = "DataGridView14"
        DataGridView14.Size = New System.Drawing.Size(876, 82)
        DataGridView14.TabIndex = 489
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.Location = New System.Drawing.Point(364, 8)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(92, 13)
        Label77.TabIndex = 488
        Label77.Text = "Línea de contrato"
        '
        'ComboBox17
        '
        ComboBox17.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        ComboBox17.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        ComboBox17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        ComboBox17.DropDownWidth = 300
        ComboBox17.FormattingEnabled = True
        ComboBox17.Location = New System.Drawing.Point(367, 24)
        ComboBox17.Name = "ComboBox17"
        ComboBox17.Size = New System.Drawing.Size(288, 21)
        ComboBox17.TabIndex = 487
        '
        'Label75
        '
        Label75.AutoSize = True
        Label75.Location = New System.Drawing.Point(34, 457)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(37, 13)
        Label75.TabIndex = 486
        Label75.Text = "Nº OT"
        '
        'ComboBox4
        '
        ComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        ComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        ComboBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ComboBox4.FormattingEnabled = True
        ComboBox4.Location = New System.Drawing.Point(76, 453)
        ComboBox4.Name = "ComboBox4"
        ComboBox4.Size = New System.Drawing.Size(147, 21)
        ComboBox4.TabIndex = 485
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.Location = New System.Drawing.Point(119, 7)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(60, 13)
        Label73.TabIndex = 452
        Label73.Text = "Fin Periodo"
        '
        'Label74
        '
        Label74.AutoSize = True
        Label74.Location = New System.Drawing.Point(3, 7)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(71, 13)
        Label74.TabIndex = 451
        Label74.Text = "Inicio Periodo"
        '
        'DateTimePicker15
        '
        DateTimePicker15.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker15.Location = New System.Drawing.Point(122, 23)
        DateTimePicker15.Name = "DateTimePicker15"
        DateTimePicker15.Size = New System.Drawing.Size(110, 20)
        DateTimePicker15.TabIndex = 450
        '
        'DateTimePicker16
        '
        DateTimePicker16.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker16.Location = New System.Drawing.Point(6, 23)
        DateTimePicker16.Name = "DateTimePicker16"
        DateTimePicker16.Size = New System.Drawing.Size(110, 20)
        DateTimePicker16.TabIndex = 449
        '
        'TabPage13
        '
        TabPage13.Controls.Add(Label126)
        TabPage13.Controls.Add(Label125)
        TabPage13.Controls.Add(Label124)
        TabPage13.Controls.Add(Label123)
        TabPage13.Controls.Add(Label122)
        TabPage13.Controls.Add(TextBox290)
        TabPage13.Controls.Add(TextBox291)
        TabPage13.Controls.Add(TextBox292)
        TabPage13.Controls.Add(TextBox293)
        TabPage13.Controls.Add(Label121)
        TabPage13.Controls.Add(TextBox286)
        TabPage13.Controls.Add(TextBox287)
        TabPage13.Controls.Add(TextBox288)
        TabPage13.Controls.Add(TextBox289)
        TabPage13.Controls.Add(Label120)
        TabPage13.Controls.Add(TextBox282)
        TabPage13.Controls.Add(TextBox283)
        TabPage13.Controls.Add(TextBox284)
        TabPage13.Controls.Add(TextBox285)
        TabPage13.Controls.Add(TextBox104)
        TabPage13.Controls.Add(Label96)
        TabPage13.Controls.Add(TextBox103)
        TabPage13.Controls.Add(Label92)
        TabPage13.Controls.Add(TextBox102)
        TabPage13.Controls.Add(Label76)
        TabPage13.Controls.Add(TextBox101)
        TabPage13.Controls.Add(TextBox100)
        TabPage13.Controls.Add(TextBox99)
        TabPage13.Controls.Add(TextBox98)
        TabPage13.Controls.Add(Button24)
        TabPage13.Controls.Add(Label93)
        TabPage13.Controls.Add(Label94)
        TabPage13.Controls.Add(Label95)
        TabPage13.Controls.Add(TextBox94)
        TabPage13.Controls.Add(TextBox95)
        TabPage13.Controls.Add(TextBox96)
        TabPage13.Controls.Add(DataGridView17)
        TabPage13.Controls.Add(Label91)
        TabPage13.Controls.Add(DateTimePicker17)
        TabPage13.Location = New System.Drawing.Point(4, 40)
        TabPage13.Name = "TabPage13"
        TabPage13.Padding = New System.Windows.Forms.Padding(3)
        TabPage13.Size = New System.Drawing.Size(1363, 631)
        TabPage13.TabIndex = 12
        TabPage13.Text = "Norlalor-Cybenor"
        TabPage13.UseVisualStyleBackColor = True
        '
        'Label126
        '
        Label126.AutoSize = True
        Label126.Location = New System.Drawing.Point(1227, 40)
        Label126.Name = "Label126"
        Label126.Size = New System.Drawing.Size(73, 13)
        Label126.TabIndex = 519
        Label126.Text = "hcl Norlalor total"
        '
        'Label125
        '
        Label125.AutoSize = True
        Label125.Location = New System.Drawing.Point(1132, 39)
        Label125.Name = "Label125"
        Label125.Size = New System.Drawing.Size(83, 13)
        Label125.TabIndex = 518
        Label125.Text = "hcl Norlalor grabar"
        '
        'Label124
        '
        Label124.AutoSize = True
        Label124.Location = New System.Drawing.Point(1057, 40)
        Label124.Name = "Label124"
        Label124.Size = New System.Drawing.Size(45, 13)
        Label124.TabIndex = 517
        Label124.Text = "hr Norlalor"
        '
        'Label123
        '
        Label123.AutoSize = True
        Label123.Location = New System.Drawing.Point(942, 40)
        Label123.Name = "Label123"
        Label123.Size = New System.Drawing.Size(69, 13)
        Label123.TabIndex = 516
        Label123.Text = "Horas Cybenor"
        '
        'Label122
        '
        Label122.AutoSize = True
        Label122.Location = New System.Drawing.Point(811, 66)
        Label122.Name = "Label122"
        Label122.Size = New System.Drawing.Size(128, 13)
        Label122.TabIndex = 515
        Label122.Text = "Mes Fecha Seleccionada"
        '
        'TextBox290
        '
        TextBox290.Location = New System.Drawing.Point(1230, 63)
        TextBox290.Name = "TextBox290"
        TextBox290.Size = New System.Drawing.Size(82, 20)
        TextBox290.TabIndex = 514
        '
        'TextBox291
        '
        TextBox291.Location = New System.Drawing.Point(1135, 63)
        TextBox291.Name = "TextBox291"
        TextBox291.Size = New System.Drawing.Size(82, 20)
        TextBox291.TabIndex = 513
        '
        'TextBox292
        '
        TextBox292.Location = New System.Drawing.Point(1040, 63)
        TextBox292.Name = "TextBox292"
        TextBox292.Size = New System.Drawing.Size(82, 20)
        TextBox292.TabIndex = 512
        '
        'TextBox293
        '
        TextBox293.Location = New System.Drawing.Point(945, 63)
        TextBox293.Name = "TextBox293"
        TextBox293.Size = New System.Drawing.Size(82, 20)
        TextBox293.TabIndex = 511
        '
        'Label121
        '
        Label121.AutoSize = True
        Label121.Location = New System.Drawing.Point(811, 142)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(103, 13)
        Label121.TabIndex = 510
        Label121.Text = "Acumulado Contrato"
        '
        'TextBox286
        '
        TextBox286.Location = New System.Drawing.Point(1230, 139)
        TextBox286.Name = "TextBox286"
        TextBox286.Size = New System.Drawing.Size(82, 20)
        TextBox286.TabIndex = 509
        '
        'TextBox287
        '
        TextBox287.Location = New System.Drawing.Point(1135, 139)
        TextBox287.Name = "TextBox287"
        TextBox287.Size = New System.Drawing.Size(82, 20)
        TextBox287.TabIndex = 508
        '
        'TextBox288
        '
        TextBox288.Location = New System.Drawing.Point(1040, 139)
        TextBox288.Name = "TextBox288"
        TextBox288.Size = New System.Drawing.Size(82, 20)
        TextBox288.TabIndex = 507
        '
        'TextBox289
        '
        TextBox289.Location = New System.Drawing.Point(945, 139)
        TextBox289.Name = "TextBox289"
        TextBox289.Size = New System.Drawing.Size(82, 20)
        TextBox289.TabIndex = 506
        '
        'Label120
        '
        Label120.AutoSize = True
        Label120.Location = New System.Drawing.Point(811, 104)
        Label120.Name = "Label120"
        Label120.Size = New System.Drawing.Size(60, 13)
        Label120.TabIndex = 505
        Label120.Text = "Mes Actual"
        '
        'TextBox282
        '
        TextBox282.Location = New System.Drawing.Point(1230, 101)
        TextBox282.Name = "TextBox282"
        TextBox282.Size = New System.Drawing.Size(82, 20)
        TextBox282.TabIndex = 504
        '
        'TextBox283
        '
        TextBox283.Location = New System.Drawing.Point(1135, 101)
        TextBox283.Name = "TextBox283"
        TextBox283.Size = New System.Drawing.Size(82, 20)
        TextBox283.TabIndex = 503
        '
        'TextBox284
        '
        TextBox284.Location = New System.Drawing.Point(1040, 101)
        TextBox284.Name = "TextBox284"
        TextBox284.Size = New System.Drawing.Size(82, 20)
        TextBox284.TabIndex = 502
        '
        'TextBox285
        '
        TextBox285.Location = New System.Drawing.Point(945, 101)
        TextBox285.Name = "TextBox285"
        TextBox285.Size = New System.Drawing.Size(82, 20)
        TextBox285.TabIndex = 501
        '
        'TextBox104
        '
        TextBox104.Location = New System.Drawing.Point(539, 75)
        TextBox104.Name = "TextBox104"
        TextBox104.Size = New System.Drawing.Size(82, 20)
        TextBox104.TabIndex = 500
        '
        'Label96
        '
        Label96.AutoSize = True
        Label96.Location = New System.Drawing.Point(20, 78)
        Label96.Name = "Label96"
        Label96.Size = New System.Drawing.Size(86, 13)
        Label96.TabIndex = 499
        Label96.Text = "Total Empleados"
        '
        'TextBox103
        '
        TextBox103.Location = New System.Drawing.Point(116, 75)
        TextBox103.Name = "TextBox103"
        TextBox103.Size = New System.Drawing.Size(62, 20)
        TextBox103.TabIndex = 498
        '
        'Label92
        '
        Label92.AutoSize = True
        Label92.Location = New System.Drawing.Point(299, 14)
        Label92.Name = "Label92"
        Label92.Size = New System.Drawing.Size(93, 13)
        Label92.TabIndex = 497
        Label92.Text = "Empleados Cybenor"
        '
        'TextBox102
        '
        TextBox102.Location = New System.Drawing.Point(401, 11)
        TextBox102.Name = "TextBox102"
        TextBox102.Size = New System.Drawing.Size(62, 20)
        TextBox102.TabIndex = 496
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.Location = New System.Drawing.Point(299, 39)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(88, 13)
        Label76.TabIndex = 495
        Label76.Text = "Empleados Norlalor"
        '
        'TextBox101
        '
        TextBox101.Location = New System.Drawing.Point(401, 36)
        TextBox101.Name = "TextBox101"
        TextBox101.Size = New System.Drawing.Size(62, 20)
        TextBox101.TabIndex = 494
        '
        'TextBox100
        '
        TextBox100.Location = New System.Drawing.Point(454, 75)
        TextBox100.Name = "TextBox100"
        TextBox100.Size = New System.Drawing.Size(82, 20)
        TextBox100.TabIndex = 493
        '
        'TextBox99
        '
        TextBox99.Location = New System.Drawing.Point(369, 75)
        TextBox99.Name = "TextBox99"
        TextBox99.Size = New System.Drawing.Size(82, 20)
        TextBox99.TabIndex = 492
        '
        'TextBox98
        '
        TextBox98.Location = New System.Drawing.Point(284, 75)
        TextBox98.Name = "TextBox98"
        TextBox98.Size = New System.Drawing.Size(82, 20)
        TextBox98.TabIndex = 491
        '
        'Button24
        '
        Button24.Location = New System.Drawing.Point(191, 7)
        Button24.Name = "Button24"
        Button24.Size = New System.Drawing.Size(73, 23)
        Button24.TabIndex = 490
        Button24.Text = "Mostrar"
        Button24.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Label93.AutoSize = True
        Label93.Location = New System.Drawing.Point(565, 60)
        Label93.Name = "Label93"
        Label93.Size = New System.Drawing.Size(53, 13)
        Label93.TabIndex = 489
        Label93.Text = "Indirectos"
        Label93.Visible = False
        '
        'Label94
        '
        Label94.AutoSize = True
        Label94.Location = New System.Drawing.Point(572, 36)
        Label94.Name = "Label94"
        Label94.Size = New System.Drawing.Size(46, 13)
        Label94.TabIndex = 488
        Label94.Text = "Directos"
        Label94.Visible = False
        '
        'Label95
        '
        Label95.AutoSize = True
        Label95.Location = New System.Drawing.Point(515, 12)
        Label95.Name = "Label95"
        Label95.Size = New System.Drawing.Size(103, 13)
        Label95.TabIndex = 487
        Label95.Text = "Acumulado Contrato"
        Label95.Visible = False
        '
        'TextBox94
        '
        TextBox94.Location = New System.Drawing.Point(627, 57)
        TextBox94.Name = "TextBox94"
        TextBox94.Size = New System.Drawing.Size(62, 20)
        TextBox94.TabIndex = 485
        TextBox94.Visible = False
        '
        'TextBox95
        '
        TextBox95.Location = New System.Drawing.Point(627, 33)
        TextBox95.Name = "TextBox95"
        TextBox95.Size = New System.Drawing.Size(88, 20)
        TextBox95.TabIndex = 484
        TextBox95.Visible = False
        '
        'TextBox96
        '
        TextBox96.Location = New System.Drawing.Point(627, 9)
        TextBox96.Name = "TextBox96"
        TextBox96.Size = New System.Drawing.Size(62, 20)
        TextBox96.TabIndex = 483
        TextBox96.Visible = False
        '
        'DataGridView17
        '
        DataGridView17.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle103.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle103.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle103.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle103.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle103.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle103.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView17.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle103
        DataGridView17.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle104.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle104.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle104.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle104.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle104.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle104.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView17.DefaultCellStyle = DataGridViewCellStyle104
        DataGridView17.Location = New System.Drawing.Point(19, 101)
        DataGridView17.Name = "DataGridView17"
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle105.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle105.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle105.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle105.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle105.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView17.RowHeadersDefaultCellStyle = DataGridViewCellStyle105
        DataGridView17.Size = New System.Drawing.Size(696, 486)
        DataGridView17.TabIndex = 78
        '
        'Label91
        '
        Label91.AutoSize = True
        Label91.Location = New System.Drawing.Point(16, 12)
        Label91.Name = "Label91"
        Label91.Size = New System.Drawing.Size(37, 13)
        Label91.TabIndex = 76
        Label91.Text = "Fecha"
        '
        'DateTimePicker17
        '
        DateTimePicker17.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker17.Location = New System.Drawing.Point(59, 9)
        DateTimePicker17.Name = "DateTimePicker17"
        DateTimePicker17.Size = New System.Drawing.Size(110, 20)
        DateTimePicker17.TabIndex = 75
        '
        'TabPage14
        '
        TabPage14.Controls.Add(SplitContainer1)
        TabPage14.Location = New System.Drawing.Point(4, 40)
        TabPage14.Name = "TabPage14"
        TabPage14.Padding = New System.Windows.Forms.Padding(3)
        TabPage14.Size = New System.Drawing.Size(1363, 631)
        TabPage14.TabIndex = 13
        TabPage14.Text = "Cuadrante Mensual"
        TabPage14.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        SplitContainer1.Location = New System.Drawing.Point(3, 3)
        SplitContainer1.Name = "SplitContainer1"
        SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        SplitContainer1.Panel1.Controls.Add(Panel213)
        SplitContainer1.Panel1.Controls.Add(Panel38)
        SplitContainer1.Panel1.Controls.Add(Panel42)
        SplitContainer1.Panel1.Controls.Add(Panel39)
        SplitContainer1.Panel1.Controls.Add(Panel36)
        SplitContainer1.Panel1.Controls.Add(Panel40)
        SplitContainer1.Panel1.Controls.Add(Panel41)
        SplitContainer1.Panel1.Controls.Add(Panel37)
        SplitContainer1.Panel1.Controls.Add(Panel33)
        SplitContainer1.Panel1.Controls.Add(Panel34)
        SplitContainer1.Panel1.Controls.Add(Panel35)
        SplitContainer1.Panel1.Controls.Add(Panel32)
        SplitContainer1.Panel1.Controls.Add(Panel31)
        SplitContainer1.Panel1.Controls.Add(Panel30)
        '
        'SplitContainer1.Panel2
        '
        SplitContainer1.Panel2.Controls.Add(DataGridView20)
        SplitContainer1.Panel2.Controls.Add(DataGridView19)
        SplitContainer1.Panel2.Controls.Add(DataGridView18)
        SplitContainer1.Size = New System.Drawing.Size(1357, 625)
        SplitContainer1.SplitterDistance = 116
        SplitContainer1.TabIndex = 0
        '
        'Panel213
        '
        Panel213.Controls.Add(RadioButton74)
        Panel213.Controls.Add(RadioButton75)
        Panel213.Location = New System.Drawing.Point(997, 6)
        Panel213.Name = "Panel213"
        Panel213.Size = New System.Drawing.Size(247, 35)
        Panel213.TabIndex = 6
        '
        'RadioButton74
        '
        RadioButton74.AutoSize = True
        RadioButton74.Location = New System.Drawing.Point(6, 9)
        RadioButton74.Name = "RadioButton74"
        RadioButton74.Size = New System.Drawing.Size(58, 17)
        RadioButton74.TabIndex = 81
        RadioButton74.Text = "Asunto"
        RadioButton74.UseVisualStyleBackColor = True
        '
        'RadioButton75
        '
        RadioButton75.AutoSize = True
        RadioButton75.Checked = True
        RadioButton75.Location = New System.Drawing.Point(101, 9)
        RadioButton75.Name = "RadioButton75"
        RadioButton75.Size = New System.Drawing.Size(55, 17)
        RadioButton75.TabIndex = 80
        RadioButton75.TabStop = True
        RadioButton75.Text = "Todos"
        RadioButton75.UseVisualStyleBackColor = True
        '
        'Panel38
        '
        Panel38.Controls.Add(TextBox111)
        Panel38.Location = New System.Drawing.Point(117, 40)
        Panel38.Name = "Panel38"
        Panel38.Size = New System.Drawing.Size(279, 35)
        Panel38.TabIndex = 1
        '
        'TextBox111
        '
        TextBox111.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox111.ForeColor = System.Drawing.Color.BlueViolet
        TextBox111.Location = New System.Drawing.Point(0, 0)
        TextBox111.Multiline = True
        TextBox111.Name = "TextBox111"
        TextBox111.Size = New System.Drawing.Size(279, 35)
        TextBox111.TabIndex = 1
        '
        'Panel42
        '
        Panel42.Controls.Add(Panel212)
        Panel42.Location = New System.Drawing.Point(797, 6)
        Panel42.Name = "Panel42"
        Panel42.Size = New System.Drawing.Size(450, 105)
        Panel42.TabIndex = 9
        '
        'Panel212
        '
        Panel212.Controls.Add(Button48)
        Panel212.Location = New System.Drawing.Point(0, 0)
        Panel212.Name = "Panel212"
        Panel212.Size = New System.Drawing.Size(200, 35)
        Panel212.TabIndex = 5
        '
        'Button48
        '
        Button48.Dock = System.Windows.Forms.DockStyle.Fill
        Button48.Location = New System.Drawing.Point(0, 0)
        Button48.Name = "Button48"
        Button48.Size = New System.Drawing.Size(200, 35)
        Button48.TabIndex = 2
        Button48.Text = "Por Empleados + Incidencias"
        Button48.UseVisualStyleBackColor = True
        '
        'Panel39
        '
        Panel39.Controls.Add(TextBox110)
        Panel39.Location = New System.Drawing.Point(596, 75)
        Panel39.Name = "Panel39"
        Panel39.Size = New System.Drawing.Size(200, 35)
        Panel39.TabIndex = 5
        '
        'TextBox110
        '
        TextBox110.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox110.Location = New System.Drawing.Point(0, 0)
        TextBox110.Multiline = True
        TextBox110.Name = "TextBox110"
        TextBox110.Size = New System.Drawing.Size(200, 35)
        TextBox110.TabIndex = 1
        '
        'Panel36
        '
        Panel36.Controls.Add(Button33)
        Panel36.Controls.Add(TextBox108)
        Panel36.Controls.Add(TextBox106)
        Panel36.Location = New System.Drawing.Point(117, 75)
        Panel36.Name = "Panel36"
        Panel36.Size = New System.Drawing.Size(279, 35)
        Panel36.TabIndex = 8
        '
        'Button33
        '
        Button33.Dock = System.Windows.Forms.DockStyle.Fill
        Button33.Location = New System.Drawing.Point(0, 0)
        Button33.Name = "Button33"
        Button33.Size = New System.Drawing.Size(279, 35)
        Button33.TabIndex = 3
        Button33.Text = "Cerrar Vistas"
        Button33.UseVisualStyleBackColor = True
        '
        'TextBox108
        '
        TextBox108.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox108.Location = New System.Drawing.Point(0, 0)
        TextBox108.Multiline = True
        TextBox108.Name = "TextBox108"
        TextBox108.Size = New System.Drawing.Size(279, 35)
        TextBox108.TabIndex = 1
        '
        'TextBox106
        '
        TextBox106.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox106.Location = New System.Drawing.Point(0, 0)
        TextBox106.Multiline = True
        TextBox106.Name = "TextBox106"
        TextBox106.Size = New System.Drawing.Size(279, 35)
        TextBox106.TabIndex = 0
        '
        'Panel40
        '
        Panel40.Controls.Add(TextBox107)
        Panel40.Location = New System.Drawing.Point(596, 5)
        Panel40.Name = "Panel40"
        Panel40.Size = New System.Drawing.Size(200, 35)
        Panel40.TabIndex = 4
        '
        'TextBox107
        '
        TextBox107.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox107.ForeColor = System.Drawing.Color.BlueViolet
        TextBox107.Location = New System.Drawing.Point(0, 0)
        TextBox107.Multiline = True
        TextBox107.Name = "TextBox107"
        TextBox107.Size = New System.Drawing.Size(200, 35)
        TextBox107.TabIndex = 0
        '
        'Panel41
        '
        Panel41.Controls.Add(TextBox109)
        Panel41.Location = New System.Drawing.Point(596, 40)
        Panel41.Name = "Panel41"
        Panel41.Size = New System.Drawing.Size(200, 35)
        Panel41.TabIndex = 3
        '
        'TextBox109
        '
        TextBox109.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox109.Location = New System.Drawing.Point(0, 0)
        TextBox109.Multiline = True
        TextBox109.Name = "TextBox109"
        TextBox109.Size = New System.Drawing.Size(200, 35)
        TextBox109.TabIndex = 1
        '
        'Panel37
        '
        Panel37.Controls.Add(DateTimePicker18)
        Panel37.Location = New System.Drawing.Point(117, 5)
        Panel37.Name = "Panel37"
        Panel37.Size = New System.Drawing.Size(279, 35)
        Panel37.TabIndex = 7
        '
        'DateTimePicker18
        '
        DateTimePicker18.Dock = System.Windows.Forms.DockStyle.Fill
        DateTimePicker18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimePicker18.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker18.Location = New System.Drawing.Point(0, 0)
        DateTimePicker18.Name = "DateTimePicker18"
        DateTimePicker18.Size = New System.Drawing.Size(279, 31)
        DateTimePicker18.TabIndex = 450
        '
        'Panel33
        '
        Panel33.Controls.Add(Button32)
        Panel33.Location = New System.Drawing.Point(396, 75)
        Panel33.Name = "Panel33"
        Panel33.Size = New System.Drawing.Size(200, 35)
        Panel33.TabIndex = 5
        '
        'Button32
        '
        Button32.Dock = System.Windows.Forms.DockStyle.Fill
        Button32.Location = New System.Drawing.Point(0, 0)
        Button32.Name = "Button32"
        Button32.Size = New System.Drawing.Size(200, 35)
        Button32.TabIndex = 1
        Button32.Text = "Por OT"
        Button32.UseVisualStyleBackColor = True
        '
        'Panel34
        '
        Panel34.Controls.Add(Button30)
        Panel34.Location = New System.Drawing.Point(396, 5)
        Panel34.Name = "Panel34"
        Panel34.Size = New System.Drawing.Size(200, 35)
        Panel34.TabIndex = 4
        '
        'Button30
        '
        Button30.Dock = System.Windows.Forms.DockStyle.Fill
        Button30.Location = New System.Drawing.Point(0, 0)
        Button30.Name = "Button30"
        Button30.Size = New System.Drawing.Size(200, 35)
        Button30.TabIndex = 2
        Button30.Text = "Por Empleados"
        Button30.UseVisualStyleBackColor = True
        '
        'Panel35
        '
        Panel35.Controls.Add(Button31)
        Panel35.Location = New System.Drawing.Point(396, 40)
        Panel35.Name = "Panel35"
        Panel35.Size = New System.Drawing.Size(200, 35)
        Panel35.TabIndex = 3
        '
        'Button31
        '
        Button31.Dock = System.Windows.Forms.DockStyle.Fill
        Button31.Location = New System.Drawing.Point(0, 0)
        Button31.Name = "Button31"
        Button31.Size = New System.Drawing.Size(200, 35)
        Button31.TabIndex = 2
        Button31.Text = "Por Subasuntos"
        Button31.UseVisualStyleBackColor = True
        '
        'Panel32
        '
        Panel32.Location = New System.Drawing.Point(2, 75)
        Panel32.Name = "Panel32"
        Panel32.Size = New System.Drawing.Size(115, 35)
        Panel32.TabIndex = 2
        '
        'Panel31
        '
        Panel31.Controls.Add(Button36)
        Panel31.Location = New System.Drawing.Point(2, 5)
        Panel31.Name = "Panel31"
        Panel31.Size = New System.Drawing.Size(115, 35)
        Panel31.TabIndex = 1
        '
        'Button36
        '
        Button36.Dock = System.Windows.Forms.DockStyle.Fill
        Button36.Location = New System.Drawing.Point(0, 0)
        Button36.Name = "Button36"
        Button36.Size = New System.Drawing.Size(115, 35)
        Button36.TabIndex = 1
        Button36.Text = "Fecha"
        Button36.UseVisualStyleBackColor = False
        '
        'Panel30
        '
        Panel30.Controls.Add(Button34)
        Panel30.Location = New System.Drawing.Point(2, 40)
        Panel30.Name = "Panel30"
        Panel30.Size = New System.Drawing.Size(115, 35)
        Panel30.TabIndex = 0
        '
        'Button34
        '
        Button34.Dock = System.Windows.Forms.DockStyle.Fill
        Button34.Location = New System.Drawing.Point(0, 0)
        Button34.Name = "Button34"
        Button34.Size = New System.Drawing.Size(115, 35)
        Button34.TabIndex = 3
        Button34.Text = "Responsable"
        Button34.UseVisualStyleBackColor = True
        '
        'DataGridView20
        '
        DataGridView20.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle106.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle106.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle106.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle106.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle106.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView20.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle106
        DataGridView20.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle107.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle107.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle107.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle107.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle107.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle107.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView20.DefaultCellStyle = DataGridViewCellStyle107
        DataGridView20.Location = New System.Drawing.Point(1, 161)
        DataGridView20.Name = "DataGridView20"
        DataGridView20.Size = New System.Drawing.Size(1249, 115)
        DataGridView20.TabIndex = 2
        DataGridView20.Visible = False
        '
        'DataGridView19
        '
        DataGridView19.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle108.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle108.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle108.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle108.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle108.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView19.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle108
        DataGridView19.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle109.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle109.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle109.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle109.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle109.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle109.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView19.DefaultCellStyle = DataGridViewCellStyle109
        DataGridView19.GridColor = System.Drawing.Color.DarkViolet
        DataGridView19.Location = New System.Drawing.Point(1, 61)
        DataGridView19.Name = "DataGridView19"
        DataGridView19.Size = New System.Drawing.Size(1249, 94)
        DataGridView19.TabIndex = 1
        DataGridView19.Visible = False
        '
        'DataGridView18
        '
        DataGridView18.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle110.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle110.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle110.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle110.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle110.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView18.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle110
        DataGridView18.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle111.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle111.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle111.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle111.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle111.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridView18.DefaultCellStyle = DataGridViewCellStyle111
        DataGridView18.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView18.Location = New System.Drawing.Point(0, 0)
        DataGridView18.Name = "DataGridView18"
        DataGridView18.Size = New System.Drawing.Size(1357, 505)
        DataGridView18.TabIndex = 0
        '
        'TabPage15
        '
        TabPage15.Controls.Add(DateTimePicker20)
        TabPage15.Controls.Add(CheckBox7)
        TabPage15.Controls.Add(Panel177)
        TabPage15.Controls.Add(CheckBox6)
        TabPage15.Controls.Add(Label100)
        TabPage15.Controls.Add(TextBox193)
        TabPage15.Controls.Add(Label99)
        TabPage15.Controls.Add(Panel126)
        TabPage15.Controls.Add(Panel106)
        TabPage15.Controls.Add(Panel105)
        TabPage15.Controls.Add(Panel89)
        TabPage15.Controls.Add(Panel43)
        TabPage15.Controls.Add(Button37)
        TabPage15.Controls.Add(ComboBox6)
        TabPage15.Controls.Add(Label102)
        TabPage15.Controls.Add(Button35)
        TabPage15.Controls.Add(Label98)
        TabPage15.Controls.Add(DateTimePicker19)
        TabPage15.Location = New System.Drawing.Point(4, 40)
        TabPage15.Name = "TabPage15"
        TabPage15.Padding = New System.Windows.Forms.Padding(3)
        TabPage15.Size = New System.Drawing.Size(1363, 631)
        TabPage15.TabIndex = 14
        TabPage15.Text = "Resumen Mantenimiento"
        TabPage15.UseVisualStyleBackColor = True
        '
        'DateTimePicker20
        '
        DateTimePicker20.Enabled = False
        DateTimePicker20.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        DateTimePicker20.Location = New System.Drawing.Point(1006, 65)
        DateTimePicker20.Name = "DateTimePicker20"
        DateTimePicker20.Size = New System.Drawing.Size(110, 20)
        DateTimePicker20.TabIndex = 552
        '
        'CheckBox7
        '
        CheckBox7.AutoSize = True
        CheckBox7.Location = New System.Drawing.Point(1006, 44)
        CheckBox7.Name = "CheckBox7"
        CheckBox7.Size = New System.Drawing.Size(97, 17)
        CheckBox7.TabIndex = 551
        CheckBox7.Text = "Aplicar Periodo"
        CheckBox7.UseVisualStyleBackColor = True
        '
        'Panel177
        '
        Panel177.Controls.Add(Panel178)
        Panel177.Controls.Add(Panel179)
        Panel177.Controls.Add(Panel180)
        Panel177.Controls.Add(Panel181)
        Panel177.Controls.Add(Panel182)
        Panel177.Controls.Add(Panel183)
        Panel177.Controls.Add(Panel184)
        Panel177.Controls.Add(Panel185)
        Panel177.Controls.Add(Panel186)
        Panel177.Controls.Add(Panel187)
        Panel177.Controls.Add(Panel188)
        Panel177.Controls.Add(Panel189)
        Panel177.Controls.Add(Panel190)
        Panel177.Controls.Add(Panel191)
        Panel177.Controls.Add(Panel192)
        Panel177.Controls.Add(Panel193)
        Panel177.Location = New System.Drawing.Point(20, 241)
        Panel177.Name = "Panel177"
        Panel177.Size = New System.Drawing.Size(420, 104)
        Panel177.TabIndex = 550
        '
        'Panel178
        '
        Panel178.Controls.Add(TextBox239)
        Panel178.Location = New System.Drawing.Point(189, 5)
        Panel178.Name = "Panel178"
        Panel178.Size = New System.Drawing.Size(75, 24)
        Panel178.TabIndex = 54
        '
        'TextBox239
        '
        TextBox239.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox239.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox239.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox239.Location = New System.Drawing.Point(0, 0)
        TextBox239.Multiline = True
        TextBox239.Name = "TextBox239"
        TextBox239.ReadOnly = True
        TextBox239.Size = New System.Drawing.Size(75, 24)
        TextBox239.TabIndex = 517
        TextBox239.Text = "H.extra"
        TextBox239.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel179
        '
        Panel179.Controls.Add(TextBox240)
        Panel179.Location = New System.Drawing.Point(264, 5)
        Panel179.Name = "Panel179"
        Panel179.Size = New System.Drawing.Size(75, 24)
        Panel179.TabIndex = 55
        '
        'TextBox240
        '
        TextBox240.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox240.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox240.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox240.Location = New System.Drawing.Point(0, 0)
        TextBox240.Multiline = True
        TextBox240.Name = "TextBox240"
        TextBox240.ReadOnly = True
        TextBox240.Size = New System.Drawing.Size(75, 24)
        TextBox240.TabIndex = 517
        TextBox240.Text = "H. Nocturna"
        TextBox240.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel180
        '
        Panel180.Controls.Add(TextBox241)
        Panel180.Location = New System.Drawing.Point(339, 5)
        Panel180.Name = "Panel180"
        Panel180.Size = New System.Drawing.Size(75, 24)
        Panel180.TabIndex = 56
        '
        'TextBox241
        '
        TextBox241.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox241.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox241.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox241.Location = New System.Drawing.Point(0, 0)
        TextBox241.Multiline = True
        TextBox241.Name = "TextBox241"
        TextBox241.ReadOnly = True
        TextBox241.Size = New System.Drawing.Size(75, 24)
        TextBox241.TabIndex = 517
        TextBox241.Text = "H.Festiva"
        TextBox241.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel181
        '
        Panel181.Controls.Add(TextBox242)
        Panel181.Location = New System.Drawing.Point(3, 77)
        Panel181.Name = "Panel181"
        Panel181.Size = New System.Drawing.Size(186, 24)
        Panel181.TabIndex = 50
        '
        'TextBox242
        '
        TextBox242.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox242.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox242.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox242.Location = New System.Drawing.Point(0, 0)
        TextBox242.Multiline = True
        TextBox242.Name = "TextBox242"
        TextBox242.ReadOnly = True
        TextBox242.Size = New System.Drawing.Size(186, 24)
        TextBox242.TabIndex = 513
        TextBox242.Text = "Trab. Singulares/Ofertas"
        TextBox242.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel182
        '
        Panel182.Controls.Add(TextBox243)
        Panel182.Location = New System.Drawing.Point(189, 77)
        Panel182.Name = "Panel182"
        Panel182.Size = New System.Drawing.Size(75, 24)
        Panel182.TabIndex = 51
        '
        'TextBox243
        '
        TextBox243.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox243.Location = New System.Drawing.Point(0, 0)
        TextBox243.Multiline = True
        TextBox243.Name = "TextBox243"
        TextBox243.ReadOnly = True
        TextBox243.Size = New System.Drawing.Size(75, 24)
        TextBox243.TabIndex = 517
        TextBox243.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel183
        '
        Panel183.Controls.Add(TextBox244)
        Panel183.Location = New System.Drawing.Point(264, 77)
        Panel183.Name = "Panel183"
        Panel183.Size = New System.Drawing.Size(75, 24)
        Panel183.TabIndex = 52
        '
        'TextBox244
        '
        TextBox244.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox244.Location = New System.Drawing.Point(0, 0)
        TextBox244.Multiline = True
        TextBox244.Name = "TextBox244"
        TextBox244.ReadOnly = True
        TextBox244.Size = New System.Drawing.Size(75, 24)
        TextBox244.TabIndex = 518
        TextBox244.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel184
        '
        Panel184.Controls.Add(TextBox245)
        Panel184.Location = New System.Drawing.Point(339, 77)
        Panel184.Name = "Panel184"
        Panel184.Size = New System.Drawing.Size(75, 24)
        Panel184.TabIndex = 53
        '
        'TextBox245
        '
        TextBox245.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox245.Location = New System.Drawing.Point(0, 0)
        TextBox245.Multiline = True
        TextBox245.Name = "TextBox245"
        TextBox245.ReadOnly = True
        TextBox245.Size = New System.Drawing.Size(75, 24)
        TextBox245.TabIndex = 518
        TextBox245.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel185
        '
        Panel185.Controls.Add(TextBox246)
        Panel185.Location = New System.Drawing.Point(3, 53)
        Panel185.Name = "Panel185"
        Panel185.Size = New System.Drawing.Size(186, 24)
        Panel185.TabIndex = 46
        '
        'TextBox246
        '
        TextBox246.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox246.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox246.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox246.Location = New System.Drawing.Point(0, 0)
        TextBox246.Multiline = True
        TextBox246.Name = "TextBox246"
        TextBox246.ReadOnly = True
        TextBox246.Size = New System.Drawing.Size(186, 24)
        TextBox246.TabIndex = 513
        TextBox246.Text = "Llamadas Reten"
        TextBox246.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel186
        '
        Panel186.Controls.Add(TextBox247)
        Panel186.Location = New System.Drawing.Point(189, 53)
        Panel186.Name = "Panel186"
        Panel186.Size = New System.Drawing.Size(75, 24)
        Panel186.TabIndex = 46
        '
        'TextBox247
        '
        TextBox247.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox247.Location = New System.Drawing.Point(0, 0)
        TextBox247.Multiline = True
        TextBox247.Name = "TextBox247"
        TextBox247.ReadOnly = True
        TextBox247.Size = New System.Drawing.Size(75, 24)
        TextBox247.TabIndex = 517
        TextBox247.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel187
        '
        Panel187.Controls.Add(TextBox248)
        Panel187.Location = New System.Drawing.Point(3, 29)
        Panel187.Name = "Panel187"
        Panel187.Size = New System.Drawing.Size(186, 24)
        Panel187.TabIndex = 45
        '
        'TextBox248
        '
        TextBox248.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox248.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox248.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox248.Location = New System.Drawing.Point(0, 0)
        TextBox248.Multiline = True
        TextBox248.Name = "TextBox248"
        TextBox248.ReadOnly = True
        TextBox248.Size = New System.Drawing.Size(186, 24)
        TextBox248.TabIndex = 513
        TextBox248.Text = "Prolongaciones"
        TextBox248.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel188
        '
        Panel188.Controls.Add(TextBox249)
        Panel188.Location = New System.Drawing.Point(264, 53)
        Panel188.Name = "Panel188"
        Panel188.Size = New System.Drawing.Size(75, 24)
        Panel188.TabIndex = 46
        '
        'TextBox249
        '
        TextBox249.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox249.Location = New System.Drawing.Point(0, 0)
        TextBox249.Multiline = True
        TextBox249.Name = "TextBox249"
        TextBox249.ReadOnly = True
        TextBox249.Size = New System.Drawing.Size(75, 24)
        TextBox249.TabIndex = 518
        TextBox249.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel189
        '
        Panel189.Controls.Add(TextBox254)
        Panel189.Location = New System.Drawing.Point(3, 5)
        Panel189.Name = "Panel189"
        Panel189.Size = New System.Drawing.Size(186, 24)
        Panel189.TabIndex = 44
        '
        'TextBox254
        '
        TextBox254.BackColor = System.Drawing.Color.White
        TextBox254.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox254.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox254.Location = New System.Drawing.Point(0, 0)
        TextBox254.Multiline = True
        TextBox254.Name = "TextBox254"
        TextBox254.ReadOnly = True
        TextBox254.Size = New System.Drawing.Size(186, 24)
        TextBox254.TabIndex = 514
        TextBox254.Text = "ACUMULADO"
        TextBox254.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel190
        '
        Panel190.Controls.Add(TextBox250)
        Panel190.Location = New System.Drawing.Point(189, 29)
        Panel190.Name = "Panel190"
        Panel190.Size = New System.Drawing.Size(75, 24)
        Panel190.TabIndex = 45
        '
        'TextBox250
        '
        TextBox250.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox250.Location = New System.Drawing.Point(0, 0)
        TextBox250.Multiline = True
        TextBox250.Name = "TextBox250"
        TextBox250.ReadOnly = True
        TextBox250.Size = New System.Drawing.Size(75, 24)
        TextBox250.TabIndex = 517
        TextBox250.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel191
        '
        Panel191.Controls.Add(TextBox251)
        Panel191.Location = New System.Drawing.Point(339, 53)
        Panel191.Name = "Panel191"
        Panel191.Size = New System.Drawing.Size(75, 24)
        Panel191.TabIndex = 46
        '
        'TextBox251
        '
        TextBox251.Dock = System.Windows.Forms.DockStyle.Fill
        TextBox251.Location = New System.Drawing.Point(0, 0)
        TextBox251.Multiline = True
        TextBox251.Name = "TextBox251"
        TextBox251.ReadOnly = True
        TextBox251.Size = New System.Drawing.Size(75, 24)
        TextBox251.TabIndex = 518
        TextBox251.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel192
        '
        Panel192.Controls.Add(TextBox252)
        Panel192.Location = New System.Drawing.Point(264, 29)
        Panel192.Name = "Panel192"
        Panel192.Size = New System.Drawing.Size(75, 24)
        Panel192.TabIndex = 45
        '
        'TextBox252
        '
        TextBox252.Dock = System.Windows.Forms.DockStyle.Fill

    End Sub
End Class
