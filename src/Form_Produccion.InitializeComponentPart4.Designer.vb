Partial Class Form_Produccion
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Produccion))
        Me.DataGridView8.Visible = False
        Me.Button32.BackColor = System.Drawing.Color.Gray
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.ForeColor = System.Drawing.Color.White
        Me.Button32.Location = New System.Drawing.Point(175, 9)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(75, 26)
        Me.Button32.TabIndex = 450
        Me.Button32.Text = "Multi_E"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.BackColor = System.Drawing.Color.Salmon
        Me.Panel7.Location = New System.Drawing.Point(23, 782)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1104, 253)
        Me.Panel7.TabIndex = 452
        Me.Panel7.Visible = False
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.Gray
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.ForeColor = System.Drawing.Color.White
        Me.Button34.Location = New System.Drawing.Point(367, 63)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(49, 24)
        Me.Button34.TabIndex = 453
        Me.Button34.Text = "TC"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.AutoScroll = True
        Me.Panel8.BackColor = System.Drawing.Color.Salmon
        Me.Panel8.Controls.Add(Me.Button54)
        Me.Panel8.Controls.Add(Me.TextBox85)
        Me.Panel8.Controls.Add(Me.CheckBox13)
        Me.Panel8.Controls.Add(Me.CheckBox14)
        Me.Panel8.Controls.Add(Me.TextBox84)
        Me.Panel8.Controls.Add(Me.Label77)
        Me.Panel8.Controls.Add(Me.Button36)
        Me.Panel8.Location = New System.Drawing.Point(15, 725)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(412, 251)
        Me.Panel8.TabIndex = 454
        Me.Panel8.Visible = False
        '
        'Button54
        '
        Me.Button54.BackColor = System.Drawing.Color.SaddleBrown
        Me.Button54.BackgroundImage = My.Resources.Resources.carpeta
        Me.Button54.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button54.Location = New System.Drawing.Point(322, 30)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(31, 23)
        Me.Button54.TabIndex = 496
        Me.Button54.UseVisualStyleBackColor = False
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(6, 34)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox13.TabIndex = 494
        Me.CheckBox13.Text = "Informar"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(241, 11)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox14.TabIndex = 493
        Me.CheckBox14.Text = "Requerido"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'TextBox84
        '
        Me.TextBox84.Location = New System.Drawing.Point(76, 9)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.Size = New System.Drawing.Size(159, 20)
        Me.TextBox84.TabIndex = 2
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(5, 12)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(62, 13)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "Documento"
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(322, 5)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(51, 23)
        Me.Button36.TabIndex = 0
        Me.Button36.Text = "Crear"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.Gray
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.ForeColor = System.Drawing.Color.White
        Me.Button35.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button35.Location = New System.Drawing.Point(973, 4)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(32, 24)
        Me.Button35.TabIndex = 475
        Me.Button35.Text = "←"
        Me.Button35.UseVisualStyleBackColor = False
        Me.Button35.Visible = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.TextBox86)
        Me.GroupBox16.Controls.Add(Me.TextBox90)
        Me.GroupBox16.Controls.Add(Me.Label81)
        Me.GroupBox16.Controls.Add(Me.Label82)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox16.Location = New System.Drawing.Point(616, 391)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(180, 44)
        Me.GroupBox16.TabIndex = 375
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Horas Por línea de contrato"
        '
        'TextBox86
        '
        Me.TextBox86.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox86.Location = New System.Drawing.Point(123, 17)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.Size = New System.Drawing.Size(44, 20)
        Me.TextBox86.TabIndex = 364
        '
        'TextBox90
        '
        Me.TextBox90.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox90.Location = New System.Drawing.Point(38, 18)
        Me.TextBox90.Name = "TextBox90"
        Me.TextBox90.Size = New System.Drawing.Size(44, 20)
        Me.TextBox90.TabIndex = 363
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(4, 21)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(32, 13)
        Me.Label81.TabIndex = 362
        Me.Label81.Text = "MOD"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(93, 21)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(27, 13)
        Me.Label82.TabIndex = 360
        Me.Label82.Text = "MOI"
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button37.Location = New System.Drawing.Point(1356, 398)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(70, 23)
        Me.Button37.TabIndex = 476
        Me.Button37.Text = "Descripc."
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.Blue
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.ForeColor = System.Drawing.Color.White
        Me.Button42.Location = New System.Drawing.Point(1003, 327)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(107, 36)
        Me.Button42.TabIndex = 495
        Me.Button42.Text = "Parte Diario"
        Me.Button42.UseVisualStyleBackColor = False
        Me.Button42.Visible = False
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.Blue
        Me.Button43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.ForeColor = System.Drawing.Color.White
        Me.Button43.Location = New System.Drawing.Point(936, 327)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(107, 36)
        Me.Button43.TabIndex = 497
        Me.Button43.Text = "Conformar"
        Me.Button43.UseVisualStyleBackColor = False
        Me.Button43.Visible = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BackColor = System.Drawing.Color.Chocolate
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Location = New System.Drawing.Point(243, 1379)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(1499, 249)
        Me.SplitContainer3.SplitterDistance = 260
        Me.SplitContainer3.TabIndex = 2
        Me.SplitContainer3.Visible = False
        '
        'SplitContainer5
        '
        Me.SplitContainer5.BackColor = System.Drawing.Color.Chocolate
        Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.BackColor = System.Drawing.Color.Chocolate
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.AutoScroll = True
        Me.SplitContainer5.Panel2.BackColor = System.Drawing.Color.Chocolate
        Me.SplitContainer5.Size = New System.Drawing.Size(260, 249)
        Me.SplitContainer5.SplitterDistance = 130
        Me.SplitContainer5.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BackColor = System.Drawing.Color.Chocolate
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel73)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel69)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel68)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel67)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel65)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel66)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel44)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel13)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel12)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.DataGridView11)
        Me.SplitContainer4.Size = New System.Drawing.Size(1235, 249)
        Me.SplitContainer4.SplitterDistance = 43
        Me.SplitContainer4.TabIndex = 0
        '
        'Panel73
        '
        Me.Panel73.Controls.Add(Me.TextBox103)
        Me.Panel73.Location = New System.Drawing.Point(1116, 2)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(105, 34)
        Me.Panel73.TabIndex = 8
        '
        'TextBox103
        '
        Me.TextBox103.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox103.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox103.Location = New System.Drawing.Point(0, 0)
        Me.TextBox103.MaxLength = 5
        Me.TextBox103.Multiline = True
        Me.TextBox103.Name = "TextBox103"
        Me.TextBox103.ReadOnly = True
        Me.TextBox103.Size = New System.Drawing.Size(105, 34)
        Me.TextBox103.TabIndex = 382
        Me.TextBox103.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel69
        '
        Me.Panel69.Controls.Add(Me.TextBox102)
        Me.Panel69.Location = New System.Drawing.Point(1009, 2)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(105, 34)
        Me.Panel69.TabIndex = 7
        '
        'TextBox102
        '
        Me.TextBox102.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox102.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox102.Location = New System.Drawing.Point(0, 0)
        Me.TextBox102.MaxLength = 5
        Me.TextBox102.Multiline = True
        Me.TextBox102.Name = "TextBox102"
        Me.TextBox102.ReadOnly = True
        Me.TextBox102.Size = New System.Drawing.Size(105, 34)
        Me.TextBox102.TabIndex = 382
        Me.TextBox102.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel68
        '
        Me.Panel68.Controls.Add(Me.Button47)
        Me.Panel68.Location = New System.Drawing.Point(609, 3)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(106, 34)
        Me.Panel68.TabIndex = 6
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.YellowGreen
        Me.Button47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.ForeColor = System.Drawing.Color.Black
        Me.Button47.Location = New System.Drawing.Point(0, 0)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(106, 34)
        Me.Button47.TabIndex = 1
        Me.Button47.Text = "Conformar OT"
        Me.Button47.UseVisualStyleBackColor = False
        '
        'Panel67
        '
        Me.Panel67.Controls.Add(Me.Button46)
        Me.Panel67.Location = New System.Drawing.Point(715, 3)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(106, 34)
        Me.Panel67.TabIndex = 5
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.YellowGreen
        Me.Button46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.ForeColor = System.Drawing.Color.Black
        Me.Button46.Location = New System.Drawing.Point(0, 0)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(106, 34)
        Me.Button46.TabIndex = 0
        Me.Button46.Text = "SALIR"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Panel65
        '
        Me.Panel65.Controls.Add(Me.ComboBox13)
        Me.Panel65.Location = New System.Drawing.Point(493, 3)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(116, 34)
        Me.Panel65.TabIndex = 4
        '
        'ComboBox13
        '
        Me.ComboBox13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(116, 21)
        Me.ComboBox13.TabIndex = 429
        '
        'Panel66
        '
        Me.Panel66.Controls.Add(Me.Button45)
        Me.Panel66.Location = New System.Drawing.Point(399, 3)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(94, 34)
        Me.Panel66.TabIndex = 3
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.YellowGreen
        Me.Button45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.ForeColor = System.Drawing.Color.Black
        Me.Button45.Location = New System.Drawing.Point(0, 0)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(94, 34)
        Me.Button45.TabIndex = 0
        Me.Button45.Text = "Cambiar OT"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.TextBox96)
        Me.Panel44.Location = New System.Drawing.Point(193, 3)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(206, 34)
        Me.Panel44.TabIndex = 2
        '
        'TextBox96
        '
        Me.TextBox96.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox96.Location = New System.Drawing.Point(0, 0)
        Me.TextBox96.MaxLength = 5
        Me.TextBox96.Multiline = True
        Me.TextBox96.Name = "TextBox96"
        Me.TextBox96.Size = New System.Drawing.Size(206, 34)
        Me.TextBox96.TabIndex = 382
        Me.TextBox96.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.DateTimePicker7)
        Me.Panel13.Location = New System.Drawing.Point(99, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(94, 34)
        Me.Panel13.TabIndex = 1
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePicker7.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DateTimePicker7.CustomFormat = ""
        Me.DateTimePicker7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker7.Location = New System.Drawing.Point(0, 0)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(94, 22)
        Me.DateTimePicker7.TabIndex = 419
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Button44)
        Me.Panel12.Location = New System.Drawing.Point(5, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(94, 34)
        Me.Panel12.TabIndex = 0
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.YellowGreen
        Me.Button44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.ForeColor = System.Drawing.Color.Black
        Me.Button44.Location = New System.Drawing.Point(0, 0)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(94, 34)
        Me.Button44.TabIndex = 0
        Me.Button44.Text = "Fecha"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'DataGridView11
        '
        Me.DataGridView11.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView11.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView11.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_asunto, Me.id_not, Me.id_empleado, Me.id_subasunto, Me.id_linea, Me.existe_inc, Me.Nombre, Me.HR_n, Me.HR_e, Me.HCL_n, Me.HCL_e, Me.Impr_n, Me.Impr_e, Me.Grabar, Me.Nocturna, Me.Festiva, Me.Taller, Me.Admon, Me.Reten, Me.Cod_Impr, Me.Incidencia, Me.Validar, Me.T_Hr_n, Me.T_Hr_e, Me.T_Hcl_n, Me.T_Hcl_e, Me.tnp})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView11.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView11.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView11.Name = "DataGridView11"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView11.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView11.Size = New System.Drawing.Size(1233, 200)
        Me.DataGridView11.TabIndex = 0
        '
        'id_asunto
        '
        Me.id_asunto.HeaderText = "id_asunto"
        Me.id_asunto.Name = "id_asunto"
        Me.id_asunto.ReadOnly = True
        Me.id_asunto.Visible = False
        Me.id_asunto.Width = 30
        '
        'id_not
        '
        Me.id_not.HeaderText = "id_not"
        Me.id_not.Name = "id_not"
        Me.id_not.ReadOnly = True
        Me.id_not.Visible = False
        Me.id_not.Width = 30
        '
        'id_empleado
        '
        Me.id_empleado.HeaderText = "id_empleado"
        Me.id_empleado.Name = "id_empleado"
        Me.id_empleado.ReadOnly = True
        Me.id_empleado.Visible = False
        Me.id_empleado.Width = 30
        '
        'id_subasunto
        '
        Me.id_subasunto.HeaderText = "id_subasunto"
        Me.id_subasunto.Name = "id_subasunto"
        Me.id_subasunto.ReadOnly = True
        Me.id_subasunto.Visible = False
        Me.id_subasunto.Width = 30
        '
        'id_linea
        '
        Me.id_linea.HeaderText = "id_linea"
        Me.id_linea.Name = "id_linea"
        Me.id_linea.ReadOnly = True
        Me.id_linea.Visible = False
        Me.id_linea.Width = 30
        '
        'existe_inc
        '
        Me.existe_inc.HeaderText = "existe_inc"
        Me.existe_inc.Name = "existe_inc"
        Me.existe_inc.ReadOnly = True
        Me.existe_inc.Visible = False
        Me.existe_inc.Width = 30
        '
        'Nombre
        '
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 250
        '
        'HR_n
        '
        Me.HR_n.HeaderText = "HR_n"
        Me.HR_n.Name = "HR_n"
        Me.HR_n.Width = 50
        '
        'HR_e
        '
        Me.HR_e.HeaderText = "HR_e"
        Me.HR_e.Name = "HR_e"
        Me.HR_e.Width = 50
        '
        'HCL_n
        '
        Me.HCL_n.HeaderText = "HCL_n"
        Me.HCL_n.Name = "HCL_n"
        Me.HCL_n.Width = 50
        '
        'HCL_e
        '
        Me.HCL_e.HeaderText = "HCL_e"
        Me.HCL_e.Name = "HCL_e"
        Me.HCL_e.Width = 50
        '
        'Impr_n
        '
        Me.Impr_n.HeaderText = "Impr_n"
        Me.Impr_n.Name = "Impr_n"
        Me.Impr_n.Width = 40
        '
        'Impr_e
        '
        Me.Impr_e.HeaderText = "Impr_e"
        Me.Impr_e.Name = "Impr_e"
        Me.Impr_e.Width = 40
        '
        'Grabar
        '
        Me.Grabar.HeaderText = "Grabar"
        Me.Grabar.Name = "Grabar"
        Me.Grabar.Width = 40
        '
        'Nocturna
        '
        Me.Nocturna.HeaderText = "Nocturna"
        Me.Nocturna.Name = "Nocturna"
        Me.Nocturna.Width = 40
        '
        'Festiva
        '
        Me.Festiva.HeaderText = "Festiva"
        Me.Festiva.Name = "Festiva"
        Me.Festiva.Width = 40
        '
        'Taller
        '
        Me.Taller.HeaderText = "Taller"
        Me.Taller.Name = "Taller"
        Me.Taller.Width = 40
        '
        'Admon
        '
        Me.Admon.HeaderText = "Admon"
        Me.Admon.Name = "Admon"
        Me.Admon.Width = 40
        '
        'Reten
        '
        Me.Reten.HeaderText = "Reten"
        Me.Reten.Name = "Reten"
        Me.Reten.Width = 40
        '
        'Cod_Impr
        '
        Me.Cod_Impr.HeaderText = "Cod_Impr"
        Me.Cod_Impr.Name = "Cod_Impr"
        Me.Cod_Impr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Cod_Impr.Width = 50
        '
        'Incidencia
        '
        Me.Incidencia.HeaderText = "Incidencia"
        Me.Incidencia.Name = "Incidencia"
        Me.Incidencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Validar
        '
        Me.Validar.HeaderText = "Validad"
        Me.Validar.Name = "Validar"
        Me.Validar.Width = 50
        '
        'T_Hr_n
        '
        Me.T_Hr_n.HeaderText = "T_Hr_n"
        Me.T_Hr_n.Name = "T_Hr_n"
        Me.T_Hr_n.ReadOnly = True
        Me.T_Hr_n.Width = 55
        '
        'T_Hr_e
        '
        Me.T_Hr_e.HeaderText = "T_Hr_e"
        Me.T_Hr_e.Name = "T_Hr_e"
        Me.T_Hr_e.ReadOnly = True
        Me.T_Hr_e.Width = 55
        '
        'T_Hcl_n
        '
        Me.T_Hcl_n.HeaderText = "T_Hcl_n"
        Me.T_Hcl_n.Name = "T_Hcl_n"
        Me.T_Hcl_n.ReadOnly = True
        Me.T_Hcl_n.Width = 55
        '
        'T_Hcl_e
        '
        Me.T_Hcl_e.HeaderText = "T_Hcl_e"
        Me.T_Hcl_e.Name = "T_Hcl_e"
        Me.T_Hcl_e.ReadOnly = True
        Me.T_Hcl_e.Width = 55
        '
        'tnp
        '
        Me.tnp.HeaderText = "tnp"
        Me.tnp.Name = "tnp"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(633, 327)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(157, 58)
        Me.Button2.TabIndex = 316
        Me.Button2.Text = "GUARDAR"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.SystemColors.Control
        Me.Button40.BackgroundImage = My.Resources.Resources.boton_0
        Me.Button40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.Location = New System.Drawing.Point(1369, 445)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(29, 27)
        Me.Button40.TabIndex = 493
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.SystemColors.Control
        Me.Button41.BackgroundImage = My.Resources.Resources.boton_up
        Me.Button41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Location = New System.Drawing.Point(1401, 445)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(29, 27)
        Me.Button41.TabIndex = 494
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.SystemColors.Control
        Me.Button38.BackgroundImage = My.Resources.Resources.boton_0
        Me.Button38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(1194, 445)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(29, 27)
        Me.Button38.TabIndex = 491
        Me.Button38.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.SystemColors.Control
        Me.Button39.BackgroundImage = My.Resources.Resources.boton_up
        Me.Button39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Location = New System.Drawing.Point(1226, 445)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(29, 27)
        Me.Button39.TabIndex = 492
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button88
        '
        Me.Button88.BackColor = System.Drawing.SystemColors.Control
        Me.Button88.BackgroundImage = My.Resources.Resources.boton_0
        Me.Button88.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.Location = New System.Drawing.Point(1017, 445)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(29, 27)
        Me.Button88.TabIndex = 489
        Me.Button88.UseVisualStyleBackColor = False
        '
        'Button87
        '
        Me.Button87.BackColor = System.Drawing.SystemColors.Control
        Me.Button87.BackgroundImage = My.Resources.Resources.boton_up
        Me.Button87.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.ForeColor = System.Drawing.SystemColors.Control
        Me.Button87.Location = New System.Drawing.Point(1049, 445)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(29, 27)
        Me.Button87.TabIndex = 490
        Me.Button87.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(433, 1122)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(359, 424)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 474
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.BackColor = System.Drawing.Color.MediumTurquoise
        Me.CheckBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox24.ForeColor = System.Drawing.Color.Black
        Me.CheckBox24.Location = New System.Drawing.Point(601, 154)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(57, 20)
        Me.CheckBox24.TabIndex = 498
        Me.CheckBox24.Text = "TNP"
        Me.CheckBox24.UseVisualStyleBackColor = False
        '
        'ComboBox14
        '
        Me.ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox14.DropDownWidth = 300
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(665, 154)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(202, 21)
        Me.ComboBox14.TabIndex = 500
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox26.Location = New System.Drawing.Point(12, 66)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(179, 20)
        Me.CheckBox26.TabIndex = 501
        Me.CheckBox26.Text = "Sólo Empleados Obra"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Green
        Me.SplitContainer1.Location = New System.Drawing.Point(137, 1171)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(287, 121)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 502
        Me.SplitContainer1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Green
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(6, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(271, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Cuadro para aclarar el motivo de improductivo generado"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.PaleGreen
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.CheckBox15)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TextBox94)
        Me.SplitContainer2.Size = New System.Drawing.Size(287, 92)
        Me.SplitContainer2.SplitterDistance = 28
        Me.SplitContainer2.TabIndex = 0
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox15.Location = New System.Drawing.Point(119, 6)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox15.TabIndex = 505
        Me.CheckBox15.Text = "LOTO"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'TextBox94
        '
        Me.TextBox94.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox94.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox94.Location = New System.Drawing.Point(0, 0)
        Me.TextBox94.Multiline = True
        Me.TextBox94.Name = "TextBox94"
        Me.TextBox94.Size = New System.Drawing.Size(287, 60)
        Me.TextBox94.TabIndex = 0
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.Blue
        Me.Button48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.ForeColor = System.Drawing.Color.White
        Me.Button48.Location = New System.Drawing.Point(867, 327)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(107, 36)
        Me.Button48.TabIndex = 503
        Me.Button48.Text = "Cybenor"
        Me.Button48.UseVisualStyleBackColor = False
        Me.Button48.Visible = False
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox16.Location = New System.Drawing.Point(1216, 327)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox16.TabIndex = 504
        Me.CheckBox16.Text = "Descripción Tipo"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button49.Enabled = False
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Location = New System.Drawing.Point(1216, 346)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(39, 23)
        Me.Button49.TabIndex = 505
        Me.Button49.Text = "+"
        Me.Button49.UseVisualStyleBackColor = False
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox7.DropDownWidth = 300
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(1357, 332)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(478, 21)
        Me.ComboBox7.TabIndex = 506
        Me.ComboBox7.Visible = False
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.Red
        Me.Button50.Enabled = False
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.ForeColor = System.Drawing.Color.White
        Me.Button50.Location = New System.Drawing.Point(1261, 346)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(39, 23)
        Me.Button50.TabIndex = 507
        Me.Button50.Text = "-"
        Me.Button50.UseVisualStyleBackColor = False
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Location = New System.Drawing.Point(1306, 346)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(39, 23)
        Me.Button51.TabIndex = 508
        Me.Button51.Text = "M"
        Me.Button51.UseVisualStyleBackColor = False
        Me.Button51.Visible = False
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(877, 153)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(75, 23)
        Me.Button53.TabIndex = 509
        Me.Button53.Text = "Cambiar J.E."
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.BackColor = System.Drawing.Color.Gold
        Me.Panel6.Controls.Add(Me.DataGridView9)
        Me.Panel6.Location = New System.Drawing.Point(93, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(331, 78)
        Me.Panel6.TabIndex = 451
        Me.Panel6.Visible = False
        '
        'DataGridView9
        '
        Me.DataGridView9.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView9.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView9.ColumnHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView9.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView9.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView9.Name = "DataGridView9"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView9.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView9.Size = New System.Drawing.Size(331, 78)
        Me.DataGridView9.TabIndex = 0
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox20.Location = New System.Drawing.Point(488, 130)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(58, 20)
        Me.CheckBox20.TabIndex = 510
        Me.CheckBox20.Text = "T. T."
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'Form_Produccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1846, 1061)
        Me.Controls.Add(Me.CheckBox20)
        Me.Controls.Add(Me.Button53)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Button51)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.Button49)
        Me.Controls.Add(Me.CheckBox16)
        Me.Controls.Add(Me.Button48)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.CheckBox26)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.ComboBox14)
        Me.Controls.Add(Me.CheckBox24)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button88)
        Me.Controls.Add(Me.Button87)
        Me.Controls.Add(Me.NumericUpDown7)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.Button35)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.DataGridView8)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.TextBox77)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.DataGridView6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.TextBox81)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.CheckBox11)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.ComboBox12)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.TextBox36)
        Me.Controls.Add(Me.TextBox35)
        Me.Controls.Add(Me.TextBox34)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.NumericUpDown5)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.NumericUpDown6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown3)
        Me.Controls.Add(Me.NumericUpDown4)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.ComboBox19)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.ComboBox20)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.ComboBox16)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Produccion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form_Produccion"
        Me.ToolTip1.SetToolTip(Me, "Cambia el J.Equipo por dia y OT")
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.Panel73.ResumeLayout(False)
        Me.Panel73.PerformLayout()
        Me.Panel69.ResumeLayout(False)
        Me.Panel69.PerformLayout()
        Me.Panel68.ResumeLayout(False)
        Me.Panel67.ResumeLayout(False)
        Me.Panel65.ResumeLayout(False)
        Me.Panel66.ResumeLayout(False)
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
