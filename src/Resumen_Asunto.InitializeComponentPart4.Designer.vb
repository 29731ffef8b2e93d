Partial Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RadioButton73.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton73.TabIndex = 78
        Me.RadioButton73.Text = "Hr"
        Me.RadioButton73.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(1164, 391)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(71, 13)
        Me.Label61.TabIndex = 462
        Me.Label61.Text = "% OT 1 interv"
        '
        'TextBox64
        '
        Me.TextBox64.Location = New System.Drawing.Point(1167, 407)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(68, 20)
        Me.TextBox64.TabIndex = 461
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(1164, 352)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(60, 13)
        Me.Label60.TabIndex = 460
        Me.Label60.Text = "OT 1 interv"
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(1167, 368)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(68, 20)
        Me.TextBox63.TabIndex = 459
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(1164, 313)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(66, 13)
        Me.Label45.TabIndex = 458
        Me.Label45.Text = "Media Interv"
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(1167, 329)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(68, 20)
        Me.TextBox55.TabIndex = 457
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(1164, 274)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(77, 13)
        Me.Label44.TabIndex = 456
        Me.Label44.Text = "Intervenciones"
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(1167, 251)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(68, 20)
        Me.TextBox53.TabIndex = 455
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.RadioButton33)
        Me.Panel15.Controls.Add(Me.RadioButton34)
        Me.Panel15.Location = New System.Drawing.Point(695, 19)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(224, 26)
        Me.Panel15.TabIndex = 453
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.Checked = True
        Me.RadioButton33.Location = New System.Drawing.Point(92, 5)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(115, 17)
        Me.RadioButton33.TabIndex = 79
        Me.RadioButton33.TabStop = True
        Me.RadioButton33.Text = "Por Línea Contrato"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Enabled = False
        Me.RadioButton34.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton34.TabIndex = 78
        Me.RadioButton34.Text = "Por Partida"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(590, 3)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 13)
        Me.Label43.TabIndex = 451
        Me.Label43.Text = "Mostrar OT"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.RadioButton29)
        Me.Panel13.Controls.Add(Me.RadioButton30)
        Me.Panel13.Location = New System.Drawing.Point(593, 19)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(96, 26)
        Me.Panel13.TabIndex = 449
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Checked = True
        Me.RadioButton29.Location = New System.Drawing.Point(51, 5)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton29.TabIndex = 79
        Me.RadioButton29.TabStop = True
        Me.RadioButton29.Text = "No"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton30.TabIndex = 78
        Me.RadioButton30.Text = "Sí"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.RadioButton27)
        Me.Panel12.Controls.Add(Me.RadioButton28)
        Me.Panel12.Location = New System.Drawing.Point(9, 48)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(282, 26)
        Me.Panel12.TabIndex = 448
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(157, 5)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton27.TabIndex = 79
        Me.RadioButton27.Text = "Contrato Completo"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Checked = True
        Me.RadioButton28.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(129, 17)
        Me.RadioButton28.TabIndex = 78
        Me.RadioButton28.TabStop = True
        Me.RadioButton28.Text = "Periodo Seleccionado"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Enabled = False
        Me.Button15.Location = New System.Drawing.Point(1258, 187)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(68, 23)
        Me.Button15.TabIndex = 444
        Me.Button15.Text = "Excel"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'TextBox46
        '
        Me.TextBox46.Location = New System.Drawing.Point(791, 81)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(80, 20)
        Me.TextBox46.TabIndex = 443
        '
        'TextBox47
        '
        Me.TextBox47.Location = New System.Drawing.Point(877, 81)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(80, 20)
        Me.TextBox47.TabIndex = 442
        '
        'TextBox48
        '
        Me.TextBox48.Location = New System.Drawing.Point(963, 81)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(80, 20)
        Me.TextBox48.TabIndex = 441
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(122, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(60, 13)
        Me.Label41.TabIndex = 439
        Me.Label41.Text = "Fin Periodo"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(71, 13)
        Me.Label42.TabIndex = 436
        Me.Label42.Text = "Inicio Periodo"
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker7.Location = New System.Drawing.Point(125, 19)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker7.TabIndex = 435
        '
        'TextBox49
        '
        Me.TextBox49.Location = New System.Drawing.Point(704, 81)
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(80, 20)
        Me.TextBox49.TabIndex = 434
        '
        'TextBox50
        '
        Me.TextBox50.Location = New System.Drawing.Point(618, 81)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(80, 20)
        Me.TextBox50.TabIndex = 433
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(1167, 290)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(68, 20)
        Me.TextBox54.TabIndex = 429
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(1154, 187)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(87, 23)
        Me.Button16.TabIndex = 428
        Me.Button16.Text = "Calcular"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'DataGridView10
        '
        Me.DataGridView10.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView10.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView10.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView10.Location = New System.Drawing.Point(9, 105)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.Size = New System.Drawing.Size(1139, 486)
        Me.DataGridView10.TabIndex = 427
        '
        'DateTimePicker8
        '
        Me.DateTimePicker8.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker8.Location = New System.Drawing.Point(9, 19)
        Me.DateTimePicker8.Name = "DateTimePicker8"
        Me.DateTimePicker8.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker8.TabIndex = 426
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Panel214)
        Me.TabPage10.Controls.Add(Me.TextBox62)
        Me.TabPage10.Controls.Add(Me.TextBox61)
        Me.TabPage10.Controls.Add(Me.Label59)
        Me.TabPage10.Controls.Add(Me.ComboBox3)
        Me.TabPage10.Controls.Add(Me.Label58)
        Me.TabPage10.Controls.Add(Me.Label57)
        Me.TabPage10.Controls.Add(Me.Label56)
        Me.TabPage10.Controls.Add(Me.Label55)
        Me.TabPage10.Controls.Add(Me.TextBox60)
        Me.TabPage10.Controls.Add(Me.Panel23)
        Me.TabPage10.Controls.Add(Me.Panel22)
        Me.TabPage10.Controls.Add(Me.TextBox57)
        Me.TabPage10.Controls.Add(Me.TextBox58)
        Me.TabPage10.Controls.Add(Me.TextBox59)
        Me.TabPage10.Controls.Add(Me.DataGridView11)
        Me.TabPage10.Controls.Add(Me.Button17)
        Me.TabPage10.Controls.Add(Me.Button18)
        Me.TabPage10.Controls.Add(Me.Panel21)
        Me.TabPage10.Controls.Add(Me.Panel20)
        Me.TabPage10.Controls.Add(Me.Panel19)
        Me.TabPage10.Controls.Add(Me.Panel17)
        Me.TabPage10.Controls.Add(Me.Label53)
        Me.TabPage10.Controls.Add(Me.Label54)
        Me.TabPage10.Controls.Add(Me.DateTimePicker11)
        Me.TabPage10.Controls.Add(Me.DateTimePicker12)
        Me.TabPage10.Location = New System.Drawing.Point(4, 40)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Evolución Mensual"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Panel214
        '
        Me.Panel214.Controls.Add(Me.RadioButton76)
        Me.Panel214.Controls.Add(Me.RadioButton77)
        Me.Panel214.Location = New System.Drawing.Point(915, 6)
        Me.Panel214.Name = "Panel214"
        Me.Panel214.Size = New System.Drawing.Size(91, 59)
        Me.Panel214.TabIndex = 466
        '
        'RadioButton76
        '
        Me.RadioButton76.AutoSize = True
        Me.RadioButton76.Location = New System.Drawing.Point(3, 29)
        Me.RadioButton76.Name = "RadioButton76"
        Me.RadioButton76.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton76.TabIndex = 460
        Me.RadioButton76.Text = "Certificado"
        Me.RadioButton76.UseVisualStyleBackColor = True
        '
        'RadioButton77
        '
        Me.RadioButton77.AutoSize = True
        Me.RadioButton77.Checked = True
        Me.RadioButton77.Location = New System.Drawing.Point(3, 7)
        Me.RadioButton77.Name = "RadioButton77"
        Me.RadioButton77.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton77.TabIndex = 459
        Me.RadioButton77.TabStop = True
        Me.RadioButton77.Text = "Ejecutado"
        Me.RadioButton77.UseVisualStyleBackColor = True
        '
        'TextBox62
        '
        Me.TextBox62.Location = New System.Drawing.Point(1169, 76)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(62, 20)
        Me.TextBox62.TabIndex = 486
        '
        'TextBox61
        '
        Me.TextBox61.Location = New System.Drawing.Point(1169, 52)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(62, 20)
        Me.TextBox61.TabIndex = 485
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(662, 74)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(50, 13)
        Me.Label59.TabIndex = 484
        Me.Label59.Text = "Filtrar por"
        '
        'ComboBox3
        '
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(728, 71)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(181, 21)
        Me.ComboBox3.TabIndex = 483
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(1005, 79)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 13)
        Me.Label58.TabIndex = 482
        Me.Label58.Text = "horas_improd"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(1042, 55)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(33, 13)
        Me.Label57.TabIndex = 481
        Me.Label57.Text = "horas"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(1019, 31)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(56, 13)
        Me.Label56.TabIndex = 480
        Me.Label56.Text = "certificado"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(1021, 7)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(54, 13)
        Me.Label55.TabIndex = 479
        Me.Label55.Text = "not_finaliz"
        '
        'TextBox60
        '
        Me.TextBox60.Location = New System.Drawing.Point(1080, 76)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(62, 20)
        Me.TextBox60.TabIndex = 478
        '
        'Panel23
        '
        Me.Panel23.AutoScroll = True
        Me.Panel23.Controls.Add(Me.Chart16)
        Me.Panel23.Controls.Add(Me.Chart13)
        Me.Panel23.Controls.Add(Me.Chart15)
        Me.Panel23.Controls.Add(Me.Chart12)
        Me.Panel23.Controls.Add(Me.Chart14)
        Me.Panel23.Controls.Add(Me.Chart11)
        Me.Panel23.Location = New System.Drawing.Point(440, 101)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(812, 499)
        Me.Panel23.TabIndex = 477
        '
        'Chart16
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart16.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart16.Legends.Add(Legend1)
        Me.Chart16.Location = New System.Drawing.Point(413, 337)
        Me.Chart16.Name = "Chart16"
        Me.Chart16.Size = New System.Drawing.Size(390, 148)
        Me.Chart16.TabIndex = 80
        Me.Chart16.Text = "Chart16"
        Title1.Name = "Title1"
        Title1.Text = "% Improductivos"
        Me.Chart16.Titles.Add(Title1)
        '
        'Chart13
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart13.ChartAreas.Add(ChartArea2)
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.Chart13.Legends.Add(Legend2)
        Me.Chart13.Location = New System.Drawing.Point(7, 337)
        Me.Chart13.Name = "Chart13"
        Me.Chart13.Size = New System.Drawing.Size(390, 148)
        Me.Chart13.TabIndex = 79
        Me.Chart13.Text = "Chart13"
        Title2.Name = "Title1"
        Title2.Text = "Horas Improductivas"
        Me.Chart13.Titles.Add(Title2)
        '
        'Chart15
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chart15.ChartAreas.Add(ChartArea3)
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Me.Chart15.Legends.Add(Legend3)
        Me.Chart15.Location = New System.Drawing.Point(413, 172)
        Me.Chart15.Name = "Chart15"
        Me.Chart15.Size = New System.Drawing.Size(390, 148)
        Me.Chart15.TabIndex = 78
        Me.Chart15.Text = "Chart15"
        Title3.Name = "Title1"
        Title3.Text = "€/hora"
        Me.Chart15.Titles.Add(Title3)
        '
        'Chart12
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chart12.ChartAreas.Add(ChartArea4)
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Me.Chart12.Legends.Add(Legend4)
        Me.Chart12.Location = New System.Drawing.Point(7, 172)
        Me.Chart12.Name = "Chart12"
        Me.Chart12.Size = New System.Drawing.Size(390, 148)
        Me.Chart12.TabIndex = 77
        Me.Chart12.Text = "Chart12"
        Title4.Name = "Title1"
        Title4.Text = "Total Horas"
        Me.Chart12.Titles.Add(Title4)
        '
        'Chart14
        '
        ChartArea5.Name = "ChartArea1"
        Me.Chart14.ChartAreas.Add(ChartArea5)
        Legend5.Enabled = False
        Legend5.Name = "Legend1"
        Me.Chart14.Legends.Add(Legend5)
        Me.Chart14.Location = New System.Drawing.Point(413, 9)
        Me.Chart14.Name = "Chart14"
        Me.Chart14.Size = New System.Drawing.Size(390, 148)
        Me.Chart14.TabIndex = 76
        Me.Chart14.Text = "Chart14"
        Title5.Name = "Title1"
        Title5.Text = "Importe Certificado"
        Me.Chart14.Titles.Add(Title5)
        '
        'Chart11
        '
        ChartArea6.Name = "ChartArea1"
        Me.Chart11.ChartAreas.Add(ChartArea6)
        Legend6.Enabled = False
        Legend6.Name = "Legend1"
        Me.Chart11.Legends.Add(Legend6)
        Me.Chart11.Location = New System.Drawing.Point(7, 9)
        Me.Chart11.Name = "Chart11"
        Me.Chart11.Size = New System.Drawing.Size(390, 148)
        Me.Chart11.TabIndex = 75
        Me.Chart11.Text = "Chart11"
        Title6.Name = "Title1"
        Title6.Text = "OT Finalizadas"
        Me.Chart11.Titles.Add(Title6)
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.RadioButton38)
        Me.Panel22.Controls.Add(Me.RadioButton54)
        Me.Panel22.Location = New System.Drawing.Point(830, 6)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(79, 59)
        Me.Panel22.TabIndex = 465
        '
        'RadioButton38
        '
        Me.RadioButton38.AutoSize = True
        Me.RadioButton38.Location = New System.Drawing.Point(3, 29)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton38.TabIndex = 460
        Me.RadioButton38.Text = "Trimestral"
        Me.RadioButton38.UseVisualStyleBackColor = True
        '
        'RadioButton54
        '
        Me.RadioButton54.AutoSize = True
        Me.RadioButton54.Checked = True
        Me.RadioButton54.Location = New System.Drawing.Point(3, 7)
        Me.RadioButton54.Name = "RadioButton54"
        Me.RadioButton54.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton54.TabIndex = 459
        Me.RadioButton54.TabStop = True
        Me.RadioButton54.Text = "Mensual"
        Me.RadioButton54.UseVisualStyleBackColor = True
        '
        'TextBox57
        '
        Me.TextBox57.Location = New System.Drawing.Point(1080, 52)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(62, 20)
        Me.TextBox57.TabIndex = 476
        '
        'TextBox58
        '
        Me.TextBox58.Location = New System.Drawing.Point(1080, 28)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(88, 20)
        Me.TextBox58.TabIndex = 475
        '
        'TextBox59
        '
        Me.TextBox59.Location = New System.Drawing.Point(1080, 4)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(62, 20)
        Me.TextBox59.TabIndex = 474
        '
        'DataGridView11
        '
        Me.DataGridView11.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView11.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView11.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView11.Location = New System.Drawing.Point(9, 101)
        Me.DataGridView11.Name = "DataGridView11"
        Me.DataGridView11.Size = New System.Drawing.Size(425, 502)
        Me.DataGridView11.TabIndex = 473
        '
        'Button17
        '
        Me.Button17.Enabled = False
        Me.Button17.Location = New System.Drawing.Point(1262, 42)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(68, 23)
        Me.Button17.TabIndex = 472
        Me.Button17.Text = "Excel"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(1262, 6)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(68, 23)
        Me.Button18.TabIndex = 471
        Me.Button18.Text = "Mostrar"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.RadioButton48)
        Me.Panel21.Controls.Add(Me.RadioButton53)
        Me.Panel21.Controls.Add(Me.RadioButton52)
        Me.Panel21.Controls.Add(Me.RadioButton51)
        Me.Panel21.Location = New System.Drawing.Point(244, 36)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(405, 29)
        Me.Panel21.TabIndex = 470
        '
        'RadioButton48
        '
        Me.RadioButton48.AutoSize = True
        Me.RadioButton48.Checked = True
        Me.RadioButton48.Location = New System.Drawing.Point(8, 6)
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton48.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton48.TabIndex = 467
        Me.RadioButton48.TabStop = True
        Me.RadioButton48.Text = "General"
        Me.RadioButton48.UseVisualStyleBackColor = True
        '
        'RadioButton53
        '
        Me.RadioButton53.AutoSize = True
        Me.RadioButton53.Location = New System.Drawing.Point(87, 6)
        Me.RadioButton53.Name = "RadioButton53"
        Me.RadioButton53.Size = New System.Drawing.Size(81, 17)
        Me.RadioButton53.TabIndex = 464
        Me.RadioButton53.Text = "Subasuntos"
        Me.RadioButton53.UseVisualStyleBackColor = True
        '
        'RadioButton52
        '
        Me.RadioButton52.AutoSize = True
        Me.RadioButton52.Location = New System.Drawing.Point(196, 6)
        Me.RadioButton52.Name = "RadioButton52"
        Me.RadioButton52.Size = New System.Drawing.Size(86, 17)
        Me.RadioButton52.TabIndex = 465
        Me.RadioButton52.Text = "Supervisores"
        Me.RadioButton52.UseVisualStyleBackColor = True
        '
        'RadioButton51
        '
        Me.RadioButton51.AutoSize = True
        Me.RadioButton51.Location = New System.Drawing.Point(306, 6)
        Me.RadioButton51.Name = "RadioButton51"
        Me.RadioButton51.Size = New System.Drawing.Size(86, 17)
        Me.RadioButton51.TabIndex = 466
        Me.RadioButton51.Text = "Jefes Equipo"
        Me.RadioButton51.UseVisualStyleBackColor = True
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.RadioButton44)
        Me.Panel20.Controls.Add(Me.RadioButton45)
        Me.Panel20.Location = New System.Drawing.Point(665, 6)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(159, 59)
        Me.Panel20.TabIndex = 464
        '
        'RadioButton44
        '
        Me.RadioButton44.AutoSize = True
        Me.RadioButton44.Checked = True
        Me.RadioButton44.Location = New System.Drawing.Point(3, 29)
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton44.Size = New System.Drawing.Size(139, 17)
        Me.RadioButton44.TabIndex = 460
        Me.RadioButton44.TabStop = True
        Me.RadioButton44.Text = "Datos por Fecha Fin OT"
        Me.RadioButton44.UseVisualStyleBackColor = True
        '
        'RadioButton45
        '
        Me.RadioButton45.AutoSize = True
        Me.RadioButton45.Location = New System.Drawing.Point(3, 7)
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.Size = New System.Drawing.Size(150, 17)
        Me.RadioButton45.TabIndex = 459
        Me.RadioButton45.Text = "Datos por Fecha Inicio OT"
        Me.RadioButton45.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.RadioButton46)
        Me.Panel19.Controls.Add(Me.RadioButton47)
        Me.Panel19.Location = New System.Drawing.Point(539, 6)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(110, 26)
        Me.Panel19.TabIndex = 463
        '
        'RadioButton46
        '
        Me.RadioButton46.AutoSize = True
        Me.RadioButton46.Checked = True
        Me.RadioButton46.Location = New System.Drawing.Point(60, 5)
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.Size = New System.Drawing.Size(41, 17)
        Me.RadioButton46.TabIndex = 79
        Me.RadioButton46.TabStop = True
        Me.RadioButton46.Text = "Hcl"
        Me.RadioButton46.UseVisualStyleBackColor = True
        '
        'RadioButton47
        '
        Me.RadioButton47.AutoSize = True
        Me.RadioButton47.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton47.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton47.TabIndex = 78
        Me.RadioButton47.Text = "Hr"
        Me.RadioButton47.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.RadioButton39)
        Me.Panel17.Controls.Add(Me.RadioButton43)
        Me.Panel17.Location = New System.Drawing.Point(244, 6)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(282, 26)
        Me.Panel17.TabIndex = 461
        '
        'RadioButton39
        '
        Me.RadioButton39.AutoSize = True
        Me.RadioButton39.Checked = True
        Me.RadioButton39.Location = New System.Drawing.Point(157, 5)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton39.TabIndex = 79
        Me.RadioButton39.TabStop = True
        Me.RadioButton39.Text = "Contrato Completo"
        Me.RadioButton39.UseVisualStyleBackColor = True
        '
        'RadioButton43
        '
        Me.RadioButton43.AutoSize = True
        Me.RadioButton43.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton43.Size = New System.Drawing.Size(129, 17)
        Me.RadioButton43.TabIndex = 78
        Me.RadioButton43.Text = "Periodo Seleccionado"
        Me.RadioButton43.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(122, 3)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(60, 13)
        Me.Label53.TabIndex = 458
        Me.Label53.Text = "Fin Periodo"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 3)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(71, 13)
        Me.Label54.TabIndex = 457
        Me.Label54.Text = "Inicio Periodo"
        '
        'DateTimePicker11
        '
        Me.DateTimePicker11.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker11.Location = New System.Drawing.Point(125, 19)
        Me.DateTimePicker11.Name = "DateTimePicker11"
        Me.DateTimePicker11.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker11.TabIndex = 456
        '
        'DateTimePicker12
        '
        Me.DateTimePicker12.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker12.Location = New System.Drawing.Point(9, 19)
        Me.DateTimePicker12.Name = "DateTimePicker12"
        Me.DateTimePicker12.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker12.TabIndex = 455
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label72)
        Me.TabPage11.Controls.Add(Me.Label71)
        Me.TabPage11.Controls.Add(Me.TextBox74)
        Me.TabPage11.Controls.Add(Me.TextBox75)
        Me.TabPage11.Controls.Add(Me.TextBox76)
        Me.TabPage11.Controls.Add(Me.Button21)
        Me.TabPage11.Controls.Add(Me.DataGridView13)
        Me.TabPage11.Controls.Add(Me.Label70)
        Me.TabPage11.Controls.Add(Me.Label69)
        Me.TabPage11.Controls.Add(Me.Label68)
        Me.TabPage11.Controls.Add(Me.Label67)
        Me.TabPage11.Controls.Add(Me.Label66)
        Me.TabPage11.Controls.Add(Me.Label63)
        Me.TabPage11.Controls.Add(Me.TextBox71)
        Me.TabPage11.Controls.Add(Me.TextBox72)
        Me.TabPage11.Controls.Add(Me.TextBox73)
        Me.TabPage11.Controls.Add(Me.TextBox70)
        Me.TabPage11.Controls.Add(Me.TextBox65)
        Me.TabPage11.Controls.Add(Me.TextBox66)
        Me.TabPage11.Controls.Add(Me.TextBox67)
        Me.TabPage11.Controls.Add(Me.TextBox68)
        Me.TabPage11.Controls.Add(Me.TextBox69)
        Me.TabPage11.Controls.Add(Me.RadioButton56)
        Me.TabPage11.Controls.Add(Me.Panel28)
        Me.TabPage11.Controls.Add(Me.RadioButton65)
        Me.TabPage11.Controls.Add(Me.Button19)
        Me.TabPage11.Controls.Add(Me.Label64)
        Me.TabPage11.Controls.Add(Me.Label65)
        Me.TabPage11.Controls.Add(Me.DateTimePicker13)
        Me.TabPage11.Controls.Add(Me.Button20)
        Me.TabPage11.Controls.Add(Me.DataGridView12)
        Me.TabPage11.Controls.Add(Me.DateTimePicker14)
        Me.TabPage11.Location = New System.Drawing.Point(4, 40)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Cumplimiento n+1"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(360, 451)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(66, 13)
        Me.Label72.TabIndex = 508
        Me.Label72.Text = "No Iniciadas"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(282, 451)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(49, 13)
        Me.Label71.TabIndex = 507
        Me.Label71.Text = "Conjunto"
        '
        'TextBox74
        '
        Me.TextBox74.Location = New System.Drawing.Point(353, 467)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(80, 20)
        Me.TextBox74.TabIndex = 506
        '
        'TextBox75
        '
        Me.TextBox75.Location = New System.Drawing.Point(353, 493)
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(80, 20)
        Me.TextBox75.TabIndex = 505
        '
        'TextBox76
        '
        Me.TextBox76.Location = New System.Drawing.Point(353, 519)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.Size = New System.Drawing.Size(80, 20)
        Me.TextBox76.TabIndex = 504
        '
        'Button21
        '
        Me.Button21.Enabled = False
        Me.Button21.Location = New System.Drawing.Point(919, 47)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(89, 23)
        Me.Button21.TabIndex = 503
        Me.Button21.Text = "Excel Desglose"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'DataGridView13
        '
        Me.DataGridView13.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView13.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView13.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView13.Location = New System.Drawing.Point(9, 89)
        Me.DataGridView13.Name = "DataGridView13"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView13.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView13.Size = New System.Drawing.Size(460, 359)
        Me.DataGridView13.TabIndex = 502
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(6, 552)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(387, 13)
        Me.Label70.TabIndex = 500
        Me.Label70.Text = "Solo contempla datos de OT que esten incluidas en carga de trabajo n+1 y n+2. "
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(204, 451)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(25, 13)
        Me.Label69.TabIndex = 499
        Me.Label69.Text = "n+2"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(123, 451)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(25, 13)
        Me.Label68.TabIndex = 498
        Me.Label68.Text = "n+1"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(6, 522)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(80, 13)
        Me.Label67.TabIndex = 497
        Me.Label67.Text = "% Cumplimiento"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 496)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 13)
        Me.Label66.TabIndex = 496
        Me.Label66.Text = "Cumplido"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(6, 470)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(49, 13)
        Me.Label63.TabIndex = 495
        Me.Label63.Text = "Total OT"
        '
        'TextBox71
        '
        Me.TextBox71.Location = New System.Drawing.Point(267, 467)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(80, 20)
        Me.TextBox71.TabIndex = 494
        '
        'TextBox72
        '
        Me.TextBox72.Location = New System.Drawing.Point(267, 493)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(80, 20)
        Me.TextBox72.TabIndex = 493
        '
        'TextBox73
        '
        Me.TextBox73.Location = New System.Drawing.Point(267, 519)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(80, 20)
        Me.TextBox73.TabIndex = 492
        '
        'TextBox70
        '
        Me.TextBox70.Location = New System.Drawing.Point(181, 467)
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(80, 20)
        Me.TextBox70.TabIndex = 491
        '
        'TextBox65
        '
        Me.TextBox65.Location = New System.Drawing.Point(95, 518)
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(80, 20)
        Me.TextBox65.TabIndex = 490
        '
        'TextBox66
        '
        Me.TextBox66.Location = New System.Drawing.Point(181, 493)
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(80, 20)
        Me.TextBox66.TabIndex = 489
        '
        'TextBox67
        '
        Me.TextBox67.Location = New System.Drawing.Point(181, 519)
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(80, 20)
        Me.TextBox67.TabIndex = 488
        '
        'TextBox68
        '
        Me.TextBox68.Location = New System.Drawing.Point(95, 492)
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(80, 20)
        Me.TextBox68.TabIndex = 487
        '
        'TextBox69
        '
        Me.TextBox69.Location = New System.Drawing.Point(95, 467)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(80, 20)
        Me.TextBox69.TabIndex = 486
        '
        'RadioButton56
        '
        Me.RadioButton56.AutoSize = True
        Me.RadioButton56.Location = New System.Drawing.Point(310, 28)
        Me.RadioButton56.Name = "RadioButton56"
        Me.RadioButton56.Size = New System.Drawing.Size(189, 17)
        Me.RadioButton56.TabIndex = 481
        Me.RadioButton56.Text = "Datos por Fecha de Carga Trabajo"
        Me.RadioButton56.UseVisualStyleBackColor = True
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.RadioButton62)
        Me.Panel28.Controls.Add(Me.RadioButton63)
        Me.Panel28.Location = New System.Drawing.Point(9, 48)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(282, 26)
        Me.Panel28.TabIndex = 469
        '
        'RadioButton62
        '
        Me.RadioButton62.AutoSize = True
        Me.RadioButton62.Location = New System.Drawing.Point(157, 5)
        Me.RadioButton62.Name = "RadioButton62"
        Me.RadioButton62.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton62.TabIndex = 79
        Me.RadioButton62.Text = "Contrato Completo"
        Me.RadioButton62.UseVisualStyleBackColor = True
        '
        'RadioButton63
        '
        Me.RadioButton63.AutoSize = True
        Me.RadioButton63.Checked = True
        Me.RadioButton63.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton63.Name = "RadioButton63"
        Me.RadioButton63.Size = New System.Drawing.Size(129, 17)
        Me.RadioButton63.TabIndex = 78
        Me.RadioButton63.TabStop = True
        Me.RadioButton63.Text = "Periodo Seleccionado"
        Me.RadioButton63.UseVisualStyleBackColor = True
        '
        'RadioButton65
        '
        Me.RadioButton65.AutoSize = True
        Me.RadioButton65.Checked = True
        Me.RadioButton65.Location = New System.Drawing.Point(310, 5)
        Me.RadioButton65.Name = "RadioButton65"
        Me.RadioButton65.Size = New System.Drawing.Size(150, 17)
        Me.RadioButton65.TabIndex = 467
        Me.RadioButton65.TabStop = True
        Me.RadioButton65.Text = "Datos por Fecha Inicio OT"
        Me.RadioButton65.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Enabled = False
        Me.Button19.Location = New System.Drawing.Point(919, 16)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(89, 23)
        Me.Button19.TabIndex = 466
        Me.Button19.Text = "Excel Periodos"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(122, 3)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(60, 13)
        Me.Label64.TabIndex = 462
        Me.Label64.Text = "Fin Periodo"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(71, 13)
        Me.Label65.TabIndex = 461
        Me.Label65.Text = "Inicio Periodo"
        '
        'DateTimePicker13
        '
        Me.DateTimePicker13.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker13.Location = New System.Drawing.Point(125, 19)
        Me.DateTimePicker13.Name = "DateTimePicker13"
        Me.DateTimePicker13.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker13.TabIndex = 460
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(553, 29)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(87, 23)
        Me.Button20.TabIndex = 457
        Me.Button20.Text = "Calcular"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'DataGridView12
        '
        Me.DataGridView12.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView12.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView12.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView12.Location = New System.Drawing.Point(475, 89)
        Me.DataGridView12.Name = "DataGridView12"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView12.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView12.Size = New System.Drawing.Size(774, 486)
        Me.DataGridView12.TabIndex = 456
        '
        'DateTimePicker14
        '
        Me.DateTimePicker14.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker14.Location = New System.Drawing.Point(9, 19)
        Me.DateTimePicker14.Name = "DateTimePicker14"
        Me.DateTimePicker14.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker14.TabIndex = 455
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label97)
        Me.TabPage12.Controls.Add(Me.ComboBox5)
        Me.TabPage12.Controls.Add(Me.Button29)
        Me.TabPage12.Controls.Add(Me.Button28)
        Me.TabPage12.Controls.Add(Me.TextBox91)
        Me.TabPage12.Controls.Add(Me.Label90)
        Me.TabPage12.Controls.Add(Me.Label85)
        Me.TabPage12.Controls.Add(Me.TextBox85)
        Me.TabPage12.Controls.Add(Me.TextBox86)
        Me.TabPage12.Controls.Add(Me.TextBox87)
        Me.TabPage12.Controls.Add(Me.Label86)
        Me.TabPage12.Controls.Add(Me.Label87)
        Me.TabPage12.Controls.Add(Me.TextBox88)
        Me.TabPage12.Controls.Add(Me.Label88)
        Me.TabPage12.Controls.Add(Me.TextBox89)
        Me.TabPage12.Controls.Add(Me.Label89)
        Me.TabPage12.Controls.Add(Me.TextBox90)
        Me.TabPage12.Controls.Add(Me.Label84)
        Me.TabPage12.Controls.Add(Me.TextBox82)
        Me.TabPage12.Controls.Add(Me.TextBox83)
        Me.TabPage12.Controls.Add(Me.TextBox84)
        Me.TabPage12.Controls.Add(Me.Label83)
        Me.TabPage12.Controls.Add(Me.Label82)
        Me.TabPage12.Controls.Add(Me.TextBox81)
        Me.TabPage12.Controls.Add(Me.Label81)
        Me.TabPage12.Controls.Add(Me.TextBox80)
        Me.TabPage12.Controls.Add(Me.Label80)
        Me.TabPage12.Controls.Add(Me.TextBox79)
        Me.TabPage12.Controls.Add(Me.TextBox78)
        Me.TabPage12.Controls.Add(Me.Label79)
        Me.TabPage12.Controls.Add(Me.Button22)
        Me.TabPage12.Controls.Add(Me.Button27)
        Me.TabPage12.Controls.Add(Me.Panel25)
        Me.TabPage12.Controls.Add(Me.Panel27)
        Me.TabPage12.Controls.Add(Me.Label78)
        Me.TabPage12.Controls.Add(Me.Button26)
        Me.TabPage12.Controls.Add(Me.CheckBox3)
        Me.TabPage12.Controls.Add(Me.DataGridView16)
        Me.TabPage12.Controls.Add(Me.DataGridView15)
        Me.TabPage12.Controls.Add(Me.Button23)
        Me.TabPage12.Controls.Add(Me.Button25)
        Me.TabPage12.Controls.Add(Me.DataGridView14)
        Me.TabPage12.Controls.Add(Me.Label77)
        Me.TabPage12.Controls.Add(Me.ComboBox17)
        Me.TabPage12.Controls.Add(Me.Label75)
        Me.TabPage12.Controls.Add(Me.ComboBox4)
        Me.TabPage12.Controls.Add(Me.Label73)
        Me.TabPage12.Controls.Add(Me.Label74)
        Me.TabPage12.Controls.Add(Me.DateTimePicker15)
        Me.TabPage12.Controls.Add(Me.DateTimePicker16)
        Me.TabPage12.Location = New System.Drawing.Point(4, 40)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "Trabajos Administracion"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(1014, 294)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(63, 13)
        Me.Label97.TabIndex = 533
        Me.Label97.Text = "Jefe Equipo"
        '
        'ComboBox5
        '
        Me.ComboBox5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(1017, 313)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(225, 21)
        Me.ComboBox5.TabIndex = 532
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(1120, 284)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(122, 23)
        Me.Button29.TabIndex = 531
        Me.Button29.Text = "Modificar Jefe Equipo"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(1012, 349)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(132, 23)
        Me.Button28.TabIndex = 530
        Me.Button28.Text = "Añadir Observaciones"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'TextBox91
        '
        Me.TextBox91.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox91.Location = New System.Drawing.Point(660, 25)
        Me.TextBox91.Name = "TextBox91"
        Me.TextBox91.Size = New System.Drawing.Size(51, 20)
        Me.TextBox91.TabIndex = 529
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(665, 8)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(37, 13)
        Me.Label90.TabIndex = 528
        Me.Label90.Text = "Precio"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(157, 515)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(54, 13)
        Me.Label85.TabIndex = 527
        Me.Label85.Text = "Selección"
        '
        'TextBox85
        '
        Me.TextBox85.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox85.Location = New System.Drawing.Point(145, 580)
        Me.TextBox85.Name = "TextBox85"
        Me.TextBox85.Size = New System.Drawing.Size(78, 20)
        Me.TextBox85.TabIndex = 526
        '
        'TextBox86
        '
        Me.TextBox86.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox86.Location = New System.Drawing.Point(145, 556)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.Size = New System.Drawing.Size(78, 20)
        Me.TextBox86.TabIndex = 525
        '
        'TextBox87
        '
        Me.TextBox87.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox87.Location = New System.Drawing.Point(145, 532)
        Me.TextBox87.Name = "TextBox87"
        Me.TextBox87.Size = New System.Drawing.Size(78, 20)
        Me.TextBox87.TabIndex = 524
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(86, 515)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(29, 13)
        Me.Label86.TabIndex = 523
        Me.Label86.Text = "Filtro"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(6, 583)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(50, 13)
        Me.Label87.TabIndex = 522
        Me.Label87.Text = "Total Hcl"
        '
        'TextBox88
        '
        Me.TextBox88.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox88.Location = New System.Drawing.Point(61, 580)
        Me.TextBox88.Name = "TextBox88"
        Me.TextBox88.Size = New System.Drawing.Size(78, 20)
        Me.TextBox88.TabIndex = 521
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(20, 559)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(36, 13)
        Me.Label88.TabIndex = 520
        Me.Label88.Text = "Hcl_E"
        '
        'TextBox89
        '
        Me.TextBox89.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox89.Location = New System.Drawing.Point(61, 556)
        Me.TextBox89.Name = "TextBox89"
        Me.TextBox89.Size = New System.Drawing.Size(78, 20)
        Me.TextBox89.TabIndex = 519
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(19, 535)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(37, 13)
        Me.Label89.TabIndex = 518
        Me.Label89.Text = "Hcl_N"
        '
        'TextBox90
        '
        Me.TextBox90.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox90.Location = New System.Drawing.Point(61, 532)
        Me.TextBox90.Name = "TextBox90"
        Me.TextBox90.Size = New System.Drawing.Size(78, 20)
        Me.TextBox90.TabIndex = 517
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(1176, 183)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(54, 13)
        Me.Label84.TabIndex = 516
        Me.Label84.Text = "Selección"
        '
        'TextBox82
        '
        Me.TextBox82.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox82.Location = New System.Drawing.Point(1164, 248)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.Size = New System.Drawing.Size(78, 20)
        Me.TextBox82.TabIndex = 515
        '
        'TextBox83
        '
        Me.TextBox83.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox83.Location = New System.Drawing.Point(1164, 224)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.Size = New System.Drawing.Size(78, 20)
        Me.TextBox83.TabIndex = 514
        '
        'TextBox84
        '
        Me.TextBox84.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox84.Location = New System.Drawing.Point(1164, 200)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.Size = New System.Drawing.Size(78, 20)
        Me.TextBox84.TabIndex = 513
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(1105, 183)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(29, 13)
        Me.Label83.TabIndex = 512
        Me.Label83.Text = "Filtro"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(1025, 251)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(50, 13)
        Me.Label82.TabIndex = 511
        Me.Label82.Text = "Total Hcl"
        '
        'TextBox81
        '
        Me.TextBox81.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox81.Location = New System.Drawing.Point(1080, 248)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.Size = New System.Drawing.Size(78, 20)
        Me.TextBox81.TabIndex = 510
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(1039, 227)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(36, 13)
        Me.Label81.TabIndex = 509
        Me.Label81.Text = "Hcl_E"
        '
        'TextBox80
        '
        Me.TextBox80.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox80.Location = New System.Drawing.Point(1080, 224)
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.Size = New System.Drawing.Size(78, 20)
        Me.TextBox80.TabIndex = 508
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(1038, 203)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(37, 13)
        Me.Label80.TabIndex = 507
        Me.Label80.Text = "Hcl_N"
        '
        'TextBox79
        '
        Me.TextBox79.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox79.Location = New System.Drawing.Point(1080, 200)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.Size = New System.Drawing.Size(78, 20)
        Me.TextBox79.TabIndex = 506
        '
        'TextBox78
        '
        Me.TextBox78.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox78.Location = New System.Drawing.Point(717, 24)
        Me.TextBox78.Multiline = True
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.Size = New System.Drawing.Size(408, 38)
        Me.TextBox78.TabIndex = 505
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(717, 8)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(63, 13)
        Me.Label79.TabIndex = 504
        Me.Label79.Text = "Descripción"
    End Sub

End Class
