Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label45.Text = "Colada 1"
        Me.ComboBox32.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox32.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox32.FormattingEnabled = True
        Me.ComboBox32.Location = New System.Drawing.Point(262, 37)
        Me.ComboBox32.Name = "ComboBox32"
        Me.ComboBox32.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox32.TabIndex = 101
        '
        'Button50
        '
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.Location = New System.Drawing.Point(890, 139)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(33, 23)
        Me.Button50.TabIndex = 97
        Me.Button50.Text = "+"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(890, 96)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(33, 23)
        Me.Button30.TabIndex = 96
        Me.Button30.Text = "+"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(578, 123)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(84, 16)
        Me.Label78.TabIndex = 95
        Me.Label78.Text = "Soldador 2"
        '
        'ComboBox28
        '
        Me.ComboBox28.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox28.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox28.FormattingEnabled = True
        Me.ComboBox28.Location = New System.Drawing.Point(577, 139)
        Me.ComboBox28.Name = "ComboBox28"
        Me.ComboBox28.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox28.TabIndex = 94
        '
        'DateTimePicker25
        '
        Me.DateTimePicker25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker25.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker25.Location = New System.Drawing.Point(1082, 138)
        Me.DateTimePicker25.Name = "DateTimePicker25"
        Me.DateTimePicker25.Size = New System.Drawing.Size(119, 22)
        Me.DateTimePicker25.TabIndex = 93
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(947, 142)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(114, 16)
        Me.Label77.TabIndex = 92
        Me.Label77.Text = "Fecha Soldado"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(578, 80)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(74, 16)
        Me.Label75.TabIndex = 91
        Me.Label75.Text = "Armado 2"
        '
        'ComboBox27
        '
        Me.ComboBox27.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox27.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox27.FormattingEnabled = True
        Me.ComboBox27.Location = New System.Drawing.Point(577, 96)
        Me.ComboBox27.Name = "ComboBox27"
        Me.ComboBox27.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox27.TabIndex = 90
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(15, 301)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(65, 16)
        Me.Label74.TabIndex = 88
        Me.Label74.Text = "Uniones"
        '
        'DateTimePicker24
        '
        Me.DateTimePicker24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker24.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker24.Location = New System.Drawing.Point(1082, 95)
        Me.DateTimePicker24.Name = "DateTimePicker24"
        Me.DateTimePicker24.Size = New System.Drawing.Size(119, 22)
        Me.DateTimePicker24.TabIndex = 87
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(947, 99)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(109, 16)
        Me.Label42.TabIndex = 86
        Me.Label42.Text = "Fecha Armado"
        '
        'DataGridView17
        '
        Me.DataGridView17.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView17.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn47, Me.DataGridViewComboBoxColumn66, Me.Column1, Me.Column14, Me.DataGridViewComboBoxColumn67, Me.Column2, Me.Column26, Me.Column34, Me.Column35, Me.Column36, Me.Column37, Me.Column38, Me.Column21})
        Me.DataGridView17.Location = New System.Drawing.Point(262, 184)
        Me.DataGridView17.Name = "DataGridView17"
        Me.DataGridView17.Size = New System.Drawing.Size(1343, 234)
        Me.DataGridView17.TabIndex = 85
        '
        'DataGridViewComboBoxColumn47
        '
        Me.DataGridViewComboBoxColumn47.HeaderText = "Unión"
        Me.DataGridViewComboBoxColumn47.Name = "DataGridViewComboBoxColumn47"
        Me.DataGridViewComboBoxColumn47.ReadOnly = True
        Me.DataGridViewComboBoxColumn47.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn47.Width = 75
        '
        'DataGridViewComboBoxColumn66
        '
        Me.DataGridViewComboBoxColumn66.HeaderText = "Armado 1"
        Me.DataGridViewComboBoxColumn66.Name = "DataGridViewComboBoxColumn66"
        Me.DataGridViewComboBoxColumn66.ReadOnly = True
        Me.DataGridViewComboBoxColumn66.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn66.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn66.Width = 250
        '
        'Column1
        '
        Me.Column1.HeaderText = "Armado 2"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 250
        '
        'Column14
        '
        Me.Column14.HeaderText = "Fecha Armado"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 110
        '
        'DataGridViewComboBoxColumn67
        '
        Me.DataGridViewComboBoxColumn67.HeaderText = "Soldador 1"
        Me.DataGridViewComboBoxColumn67.Name = "DataGridViewComboBoxColumn67"
        Me.DataGridViewComboBoxColumn67.ReadOnly = True
        Me.DataGridViewComboBoxColumn67.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn67.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn67.Width = 250
        '
        'Column2
        '
        Me.Column2.HeaderText = "Soldador 2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 250
        '
        'Column26
        '
        Me.Column26.HeaderText = "Fecha Soldado"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        Me.Column26.Width = 110
        '
        'Column34
        '
        Me.Column34.HeaderText = "id_union"
        Me.Column34.Name = "Column34"
        Me.Column34.ReadOnly = True
        Me.Column34.Visible = False
        '
        'Column35
        '
        Me.Column35.HeaderText = "id_armado1"
        Me.Column35.Name = "Column35"
        Me.Column35.ReadOnly = True
        Me.Column35.Visible = False
        '
        'Column36
        '
        Me.Column36.HeaderText = "id_armado2"
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        Me.Column36.Visible = False
        '
        'Column37
        '
        Me.Column37.HeaderText = "id_soldado1"
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        Me.Column37.Visible = False
        '
        'Column38
        '
        Me.Column38.HeaderText = "id_soldado2"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        Me.Column38.Visible = False
        '
        'Column21
        '
        Me.Column21.HeaderText = "id_cod_repeticion"
        Me.Column21.Name = "Column21"
        '
        'Button31
        '
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(1241, 131)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(84, 32)
        Me.Button31.TabIndex = 84
        Me.Button31.Text = "Guardar"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(263, 123)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(84, 16)
        Me.Label73.TabIndex = 12
        Me.Label73.Text = "Soldador 1"
        '
        'ComboBox62
        '
        Me.ComboBox62.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox62.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox62.FormattingEnabled = True
        Me.ComboBox62.Location = New System.Drawing.Point(262, 139)
        Me.ComboBox62.Name = "ComboBox62"
        Me.ComboBox62.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox62.TabIndex = 11
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(263, 80)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(74, 16)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Armado 1"
        '
        'ComboBox61
        '
        Me.ComboBox61.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox61.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox61.FormattingEnabled = True
        Me.ComboBox61.Location = New System.Drawing.Point(262, 96)
        Me.ComboBox61.Name = "ComboBox61"
        Me.ComboBox61.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox61.TabIndex = 9
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label215)
        Me.TabPage12.Controls.Add(Me.Label214)
        Me.TabPage12.Controls.Add(Me.RadioButton37)
        Me.TabPage12.Controls.Add(Me.GroupBox40)
        Me.TabPage12.Controls.Add(Me.RadioButton34)
        Me.TabPage12.Controls.Add(Me.DataGridView13)
        Me.TabPage12.Controls.Add(Me.GroupBox42)
        Me.TabPage12.Controls.Add(Me.GroupBox41)
        Me.TabPage12.Controls.Add(Me.DataGridView11)
        Me.TabPage12.Controls.Add(Me.Button46)
        Me.TabPage12.Controls.Add(Me.Label194)
        Me.TabPage12.Controls.Add(Me.Label185)
        Me.TabPage12.Controls.Add(Me.Label184)
        Me.TabPage12.Controls.Add(Me.Label183)
        Me.TabPage12.Controls.Add(Me.Label182)
        Me.TabPage12.Controls.Add(Me.Label177)
        Me.TabPage12.Controls.Add(Me.Panel13)
        Me.TabPage12.Controls.Add(Me.GroupBox39)
        Me.TabPage12.Controls.Add(Me.GroupBox38)
        Me.TabPage12.Controls.Add(Me.DataGridView9)
        Me.TabPage12.Location = New System.Drawing.Point(4, 25)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage12.TabIndex = 8
        Me.TabPage12.Text = "Gestión de Materiales"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.Location = New System.Drawing.Point(1706, 123)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(32, 13)
        Me.Label215.TabIndex = 412
        Me.Label215.Text = "Tub1"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.Location = New System.Drawing.Point(1654, 123)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(34, 13)
        Me.Label214.TabIndex = 411
        Me.Label214.Text = "Sold1"
        '
        'RadioButton37
        '
        Me.RadioButton37.AutoSize = True
        Me.RadioButton37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton37.Location = New System.Drawing.Point(1403, 79)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton37.TabIndex = 396
        Me.RadioButton37.TabStop = True
        Me.RadioButton37.Text = "Ver Spool"
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Panel17)
        Me.GroupBox40.Controls.Add(Me.Panel16)
        Me.GroupBox40.Controls.Add(Me.RadioButton44)
        Me.GroupBox40.Controls.Add(Me.Panel15)
        Me.GroupBox40.Controls.Add(Me.Button48)
        Me.GroupBox40.Controls.Add(Me.Panel14)
        Me.GroupBox40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox40.Location = New System.Drawing.Point(1117, 474)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(168, 318)
        Me.GroupBox40.TabIndex = 404
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "Imprimir Listados"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.RadioButton51)
        Me.Panel17.Controls.Add(Me.RadioButton52)
        Me.Panel17.Location = New System.Drawing.Point(20, 264)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(130, 48)
        Me.Panel17.TabIndex = 408
        '
        'RadioButton51
        '
        Me.RadioButton51.AutoSize = True
        Me.RadioButton51.Checked = True
        Me.RadioButton51.Location = New System.Drawing.Point(12, 26)
        Me.RadioButton51.Name = "RadioButton51"
        Me.RadioButton51.Size = New System.Drawing.Size(98, 17)
        Me.RadioButton51.TabIndex = 404
        Me.RadioButton51.TabStop = True
        Me.RadioButton51.Text = "Sin despiece"
        Me.RadioButton51.UseVisualStyleBackColor = True
        '
        'RadioButton52
        '
        Me.RadioButton52.AutoSize = True
        Me.RadioButton52.Location = New System.Drawing.Point(12, 5)
        Me.RadioButton52.Name = "RadioButton52"
        Me.RadioButton52.Size = New System.Drawing.Size(102, 17)
        Me.RadioButton52.TabIndex = 405
        Me.RadioButton52.Text = "Con despiece"
        Me.RadioButton52.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.RadioButton49)
        Me.Panel16.Controls.Add(Me.RadioButton50)
        Me.Panel16.Location = New System.Drawing.Point(5, 230)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(158, 29)
        Me.Panel16.TabIndex = 407
        '
        'RadioButton49
        '
        Me.RadioButton49.AutoSize = True
        Me.RadioButton49.Location = New System.Drawing.Point(77, 5)
        Me.RadioButton49.Name = "RadioButton49"
        Me.RadioButton49.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton49.TabIndex = 404
        Me.RadioButton49.Text = "Soldador"
        Me.RadioButton49.UseVisualStyleBackColor = True
        '
        'RadioButton50
        '
        Me.RadioButton50.AutoSize = True
        Me.RadioButton50.Checked = True
        Me.RadioButton50.Location = New System.Drawing.Point(6, 5)
        Me.RadioButton50.Name = "RadioButton50"
        Me.RadioButton50.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton50.TabIndex = 405
        Me.RadioButton50.TabStop = True
        Me.RadioButton50.Text = "Tubero"
        Me.RadioButton50.UseVisualStyleBackColor = True
        '
        'RadioButton44
        '
        Me.RadioButton44.AutoSize = True
        Me.RadioButton44.Location = New System.Drawing.Point(6, 207)
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton44.Size = New System.Drawing.Size(144, 17)
        Me.RadioButton44.TabIndex = 408
        Me.RadioButton44.TabStop = True
        Me.RadioButton44.Text = "Orden de fabricación"
        Me.RadioButton44.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.RadioButton53)
        Me.Panel15.Controls.Add(Me.RadioButton48)
        Me.Panel15.Controls.Add(Me.RadioButton41)
        Me.Panel15.Controls.Add(Me.RadioButton42)
        Me.Panel15.Controls.Add(Me.RadioButton40)
        Me.Panel15.Location = New System.Drawing.Point(6, 49)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(157, 120)
        Me.Panel15.TabIndex = 407
        '
        'RadioButton53
        '
        Me.RadioButton53.AutoSize = True
        Me.RadioButton53.Location = New System.Drawing.Point(8, 95)
        Me.RadioButton53.Name = "RadioButton53"
        Me.RadioButton53.Size = New System.Drawing.Size(132, 17)
        Me.RadioButton53.TabIndex = 409
        Me.RadioButton53.TabStop = True
        Me.RadioButton53.Text = "Lista de Materiales"
        Me.RadioButton53.UseVisualStyleBackColor = True
        '
        'RadioButton48
        '
        Me.RadioButton48.AutoSize = True
        Me.RadioButton48.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton48.Checked = True
        Me.RadioButton48.Location = New System.Drawing.Point(8, 73)
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton48.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton48.TabIndex = 410
        Me.RadioButton48.TabStop = True
        Me.RadioButton48.Text = "Todos"
        Me.RadioButton48.UseVisualStyleBackColor = False
        '
        'RadioButton41
        '
        Me.RadioButton41.AutoSize = True
        Me.RadioButton41.Location = New System.Drawing.Point(8, 29)
        Me.RadioButton41.Name = "RadioButton41"
        Me.RadioButton41.Size = New System.Drawing.Size(143, 17)
        Me.RadioButton41.TabIndex = 408
        Me.RadioButton41.Text = "Previsión de Entrega"
        Me.RadioButton41.UseVisualStyleBackColor = True
        '
        'RadioButton42
        '
        Me.RadioButton42.AutoSize = True
        Me.RadioButton42.Location = New System.Drawing.Point(8, 52)
        Me.RadioButton42.Name = "RadioButton42"
        Me.RadioButton42.Size = New System.Drawing.Size(107, 17)
        Me.RadioButton42.TabIndex = 409
        Me.RadioButton42.Text = "Recepcionado"
        Me.RadioButton42.UseVisualStyleBackColor = True
        '
        'RadioButton40
        '
        Me.RadioButton40.AutoSize = True
        Me.RadioButton40.Location = New System.Drawing.Point(8, 6)
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton40.Size = New System.Drawing.Size(81, 17)
        Me.RadioButton40.TabIndex = 407
        Me.RadioButton40.Text = "Solicitado"
        Me.RadioButton40.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.Gray
        Me.Button48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.ForeColor = System.Drawing.Color.White
        Me.Button48.Location = New System.Drawing.Point(77, 174)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(85, 27)
        Me.Button48.TabIndex = 403
        Me.Button48.Text = "Imprimir"
        Me.Button48.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.RadioButton39)
        Me.Panel14.Controls.Add(Me.RadioButton38)
        Me.Panel14.Location = New System.Drawing.Point(6, 17)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(157, 28)
        Me.Panel14.TabIndex = 406
        '
        'RadioButton39
        '
        Me.RadioButton39.AutoSize = True
        Me.RadioButton39.Location = New System.Drawing.Point(96, 5)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton39.TabIndex = 404
        Me.RadioButton39.Text = "Todo"
        Me.RadioButton39.UseVisualStyleBackColor = True
        '
        'RadioButton38
        '
        Me.RadioButton38.AutoSize = True
        Me.RadioButton38.Checked = True
        Me.RadioButton38.Location = New System.Drawing.Point(7, 5)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.Size = New System.Drawing.Size(83, 17)
        Me.RadioButton38.TabIndex = 405
        Me.RadioButton38.TabStop = True
        Me.RadioButton38.Text = "Isométrico"
        Me.RadioButton38.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton34.Location = New System.Drawing.Point(1294, 79)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(92, 17)
        Me.RadioButton34.TabIndex = 383
        Me.RadioButton34.TabStop = True
        Me.RadioButton34.Text = "Ver Isometrico"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'DataGridView13
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView13.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView13.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridView13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView13.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_despiece, Me.id_elementos_lista, Me.cod_despiece, Me.material, Me.cant_listado, Me.ud_despiece, Me.dimensiones, Me.colada, Me.fecha_limite, Me.ud_asignadas, Me.ud_pte_asignar, Me.solicitado, Me.prevision_entrega, Me.reclamado, Me.recepcionado, Me.id_material, Me.estandar})
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView13.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridView13.Location = New System.Drawing.Point(12, 208)
        Me.DataGridView13.Name = "DataGridView13"
        Me.DataGridView13.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView13.RowsDefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridView13.Size = New System.Drawing.Size(1273, 260)
        Me.DataGridView13.TabIndex = 410
        Me.DataGridView13.Visible = False
        '
        'id_despiece
        '
        Me.id_despiece.HeaderText = "id_despiece"
        Me.id_despiece.Name = "id_despiece"
        Me.id_despiece.ReadOnly = True
        Me.id_despiece.Visible = False
        Me.id_despiece.Width = 60
        '
        'id_elementos_lista
        '
        Me.id_elementos_lista.HeaderText = "id_elementos_lista"
        Me.id_elementos_lista.Name = "id_elementos_lista"
        Me.id_elementos_lista.ReadOnly = True
        Me.id_elementos_lista.Visible = False
        Me.id_elementos_lista.Width = 60
        '
        'cod_despiece
        '
        Me.cod_despiece.HeaderText = "cod_desp"
        Me.cod_despiece.Name = "cod_despiece"
        Me.cod_despiece.ReadOnly = True
        Me.cod_despiece.Width = 65
        '
        'material
        '
        DataGridViewCellStyle45.NullValue = Nothing
        Me.material.DefaultCellStyle = DataGridViewCellStyle45
        Me.material.HeaderText = "material"
        Me.material.Name = "material"
        Me.material.ReadOnly = True
        Me.material.Width = 250
        '
        'cant_listado
        '
        Me.cant_listado.HeaderText = "cant_listad"
        Me.cant_listado.Name = "cant_listado"
        Me.cant_listado.ReadOnly = True
        Me.cant_listado.Width = 80
        '
        'ud_despiece
        '
        Me.ud_despiece.HeaderText = "ud_desp"
        Me.ud_despiece.Name = "ud_despiece"
        Me.ud_despiece.ReadOnly = True
        Me.ud_despiece.Width = 65
        '
        'dimensiones
        '
        Me.dimensiones.HeaderText = "dimensiones"
        Me.dimensiones.Name = "dimensiones"
        Me.dimensiones.ReadOnly = True
        Me.dimensiones.Width = 80
        '
        'colada
        '
        Me.colada.HeaderText = "colada"
        Me.colada.Name = "colada"
        Me.colada.ReadOnly = True
        Me.colada.Width = 70
        '
        'fecha_limite
        '
        Me.fecha_limite.HeaderText = "fecha_limite"
        Me.fecha_limite.Name = "fecha_limite"
        Me.fecha_limite.ReadOnly = True
        Me.fecha_limite.Width = 90
        '
        'ud_asignadas
        '
        Me.ud_asignadas.HeaderText = "ud_asignadas"
        Me.ud_asignadas.Name = "ud_asignadas"
        Me.ud_asignadas.ReadOnly = True
        Me.ud_asignadas.Width = 90
        '
        'ud_pte_asignar
        '
        Me.ud_pte_asignar.HeaderText = "ud_pte_asign"
        Me.ud_pte_asignar.Name = "ud_pte_asignar"
        Me.ud_pte_asignar.ReadOnly = True
        Me.ud_pte_asignar.Width = 90
        '
        'solicitado
        '
        Me.solicitado.HeaderText = "solicitado"
        Me.solicitado.Name = "solicitado"
        Me.solicitado.ReadOnly = True
        Me.solicitado.Width = 90
        '
        'prevision_entrega
        '
        Me.prevision_entrega.HeaderText = "prev_entrega"
        Me.prevision_entrega.Name = "prevision_entrega"
        Me.prevision_entrega.Width = 90
        '
        'reclamado
        '
        Me.reclamado.HeaderText = "reclamado"
        Me.reclamado.Name = "reclamado"
        Me.reclamado.Width = 90
        '
        'recepcionado
        '
        Me.recepcionado.HeaderText = "recepcionado"
        Me.recepcionado.Name = "recepcionado"
        Me.recepcionado.Width = 90
        '
        'id_material
        '
        Me.id_material.HeaderText = "id_material"
        Me.id_material.Name = "id_material"
        Me.id_material.ReadOnly = True
        Me.id_material.Visible = False
        Me.id_material.Width = 60
        '
        'estandar
        '
        Me.estandar.HeaderText = "estandar"
        Me.estandar.Name = "estandar"
        Me.estandar.ReadOnly = True
        Me.estandar.Visible = False
        Me.estandar.Width = 60
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Button69)
        Me.GroupBox42.Controls.Add(Me.RadioButton47)
        Me.GroupBox42.Controls.Add(Me.RadioButton45)
        Me.GroupBox42.Controls.Add(Me.ComboBox44)
        Me.GroupBox42.Controls.Add(Me.RadioButton46)
        Me.GroupBox42.Controls.Add(Me.Label203)
        Me.GroupBox42.Controls.Add(Me.Label174)
        Me.GroupBox42.Controls.Add(Me.Label202)
        Me.GroupBox42.Controls.Add(Me.Label179)
        Me.GroupBox42.Controls.Add(Me.Label178)
        Me.GroupBox42.Controls.Add(Me.Label193)
        Me.GroupBox42.Controls.Add(Me.ComboBox45)
        Me.GroupBox42.Controls.Add(Me.Button42)
        Me.GroupBox42.Controls.Add(Me.Button41)
        Me.GroupBox42.Controls.Add(Me.Button40)
        Me.GroupBox42.Controls.Add(Me.ComboBox50)
        Me.GroupBox42.Controls.Add(Me.NumericUpDown7)
        Me.GroupBox42.Controls.Add(Me.Label207)
        Me.GroupBox42.Controls.Add(Me.Button43)
        Me.GroupBox42.Controls.Add(Me.Label175)
        Me.GroupBox42.Controls.Add(Me.DateTimePicker12)
        Me.GroupBox42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox42.Location = New System.Drawing.Point(447, 6)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(506, 196)
        Me.GroupBox42.TabIndex = 409
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Listas de materiales"
        '
        'Button69
        '
        Me.Button69.BackColor = System.Drawing.Color.Gray
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.ForeColor = System.Drawing.Color.White
        Me.Button69.Location = New System.Drawing.Point(414, 113)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(86, 32)
        Me.Button69.TabIndex = 413
        Me.Button69.Text = "Subir Certificado"
        Me.Button69.UseVisualStyleBackColor = False
        '
        'RadioButton47
        '
        Me.RadioButton47.AutoSize = True
        Me.RadioButton47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton47.Location = New System.Drawing.Point(378, 13)
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton47.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton47.TabIndex = 412
        Me.RadioButton47.TabStop = True
        Me.RadioButton47.Text = "Despiece"
        Me.RadioButton47.UseVisualStyleBackColor = True
        '
        'RadioButton45
        '
        Me.RadioButton45.AutoSize = True
        Me.RadioButton45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton45.Location = New System.Drawing.Point(301, 13)
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton45.TabIndex = 411
        Me.RadioButton45.TabStop = True
        Me.RadioButton45.Text = "Crear lista"
        Me.RadioButton45.UseVisualStyleBackColor = True
        '
        'ComboBox44
        '
        Me.ComboBox44.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox44.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox44.FormattingEnabled = True
        Me.ComboBox44.Location = New System.Drawing.Point(158, 40)
        Me.ComboBox44.Name = "ComboBox44"
        Me.ComboBox44.Size = New System.Drawing.Size(247, 24)
        Me.ComboBox44.TabIndex = 83
        '
        'RadioButton46
        '
        Me.RadioButton46.AutoSize = True
        Me.RadioButton46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton46.Location = New System.Drawing.Point(228, 13)
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton46.TabIndex = 410
        Me.RadioButton46.TabStop = True
        Me.RadioButton46.Text = "Ver Lista"
        Me.RadioButton46.UseVisualStyleBackColor = True
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.Location = New System.Drawing.Point(417, 95)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(30, 13)
        Me.Label203.TabIndex = 408
        Me.Label203.Text = "largo"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(12, 43)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(140, 16)
        Me.Label174.TabIndex = 84
        Me.Label174.Text = "Lista de Materiales"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.Location = New System.Drawing.Point(417, 75)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(49, 13)
        Me.Label202.TabIndex = 407
        Me.Label202.Text = "Estandar"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label179.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.Location = New System.Drawing.Point(12, 72)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(64, 16)
        Me.Label179.TabIndex = 363
        Me.Label179.Text = "Material"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(10, 124)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(70, 16)
        Me.Label178.TabIndex = 364
        Me.Label178.Text = "Cantidad"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.Location = New System.Drawing.Point(157, 122)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(30, 16)
        Me.Label193.TabIndex = 405
        Me.Label193.Text = "UD"
        '
        'ComboBox45
        '
        Me.ComboBox45.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox45.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox45.DropDownWidth = 400
        Me.ComboBox45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox45.FormattingEnabled = True
        Me.ComboBox45.Location = New System.Drawing.Point(13, 90)
        Me.ComboBox45.Name = "ComboBox45"
        Me.ComboBox45.Size = New System.Drawing.Size(392, 24)
        Me.ComboBox45.TabIndex = 365
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(13, 151)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(99, 32)
        Me.Button42.TabIndex = 371
        Me.Button42.Text = "Añadir"
        Me.Button42.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.Red
        Me.Button41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.ForeColor = System.Drawing.SystemColors.Window
        Me.Button41.Location = New System.Drawing.Point(127, 151)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(99, 32)
        Me.Button41.TabIndex = 372
        Me.Button41.Text = "Eliminar"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.Location = New System.Drawing.Point(243, 151)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(99, 32)
        Me.Button40.TabIndex = 373
        Me.Button40.Text = "Modificar"
        Me.ToolTip1.SetToolTip(Me.Button40, "Selecciona la linea a modificar en la tabla")
        Me.Button40.UseVisualStyleBackColor = False
        '
        'ComboBox50
        '
        Me.ComboBox50.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox50.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox50.FormattingEnabled = True
        Me.ComboBox50.Location = New System.Drawing.Point(257, 120)
        Me.ComboBox50.Name = "ComboBox50"
        Me.ComboBox50.Size = New System.Drawing.Size(148, 21)
        Me.ComboBox50.TabIndex = 400
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.DecimalPlaces = 2
        Me.NumericUpDown7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown7.Location = New System.Drawing.Point(83, 119)
        Me.NumericUpDown7.Maximum = New Decimal(New Integer() {150000, 0, 0, 0})
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(68, 22)
        Me.NumericUpDown7.TabIndex = 366
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(210, 123)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(40, 13)
        Me.Label207.TabIndex = 401
        Me.Label207.Text = "Colada"
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.Gray
        Me.Button43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.ForeColor = System.Drawing.Color.White
        Me.Button43.Location = New System.Drawing.Point(409, 35)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(86, 32)
        Me.Button43.TabIndex = 378
        Me.Button43.Text = "Crear"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(397, 145)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(96, 16)
        Me.Label175.TabIndex = 85
        Me.Label175.Text = "Fecha Límite"
        '
        'DateTimePicker12
        '
        Me.DateTimePicker12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker12.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker12.Location = New System.Drawing.Point(376, 168)
        Me.DateTimePicker12.Name = "DateTimePicker12"
        Me.DateTimePicker12.Size = New System.Drawing.Size(119, 22)
        Me.DateTimePicker12.TabIndex = 86
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Button57)
        Me.GroupBox41.Controls.Add(Me.Button61)
        Me.GroupBox41.Controls.Add(Me.Button62)
        Me.GroupBox41.Controls.Add(Me.DataGridView12)
        Me.GroupBox41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox41.Location = New System.Drawing.Point(959, 6)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(326, 196)
        Me.GroupBox41.TabIndex = 406
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Despiece"
        '
        'Button57
        '
        Me.Button57.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.Location = New System.Drawing.Point(7, 154)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(99, 32)
        Me.Button57.TabIndex = 416
        Me.Button57.Text = "Añadir"
        Me.Button57.UseVisualStyleBackColor = False
        '
        'Button61
        '
        Me.Button61.BackColor = System.Drawing.Color.Red
        Me.Button61.Enabled = False
        Me.Button61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.ForeColor = System.Drawing.SystemColors.Window
        Me.Button61.Location = New System.Drawing.Point(108, 154)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(99, 32)
        Me.Button61.TabIndex = 417
        Me.Button61.Text = "Eliminar"
        Me.Button61.UseVisualStyleBackColor = False
        '
        'Button62
        '
        Me.Button62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button62.Enabled = False
        Me.Button62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.Location = New System.Drawing.Point(215, 154)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(99, 32)
        Me.Button62.TabIndex = 418
        Me.Button62.Text = "Modificar"
        Me.ToolTip1.SetToolTip(Me.Button62, "Selecciona la linea a modificar en la tabla")
        Me.Button62.UseVisualStyleBackColor = False
        '
        'DataGridView12
        '
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle46.Format = "N3"
        DataGridViewCellStyle46.NullValue = Nothing
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView12.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridView12.Location = New System.Drawing.Point(7, 23)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.Size = New System.Drawing.Size(307, 122)
        Me.DataGridView12.TabIndex = 415
        '
        'DataGridView11
        '
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView11.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView11.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView11.DefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridView11.Location = New System.Drawing.Point(12, 509)
        Me.DataGridView11.Name = "DataGridView11"
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView11.RowsDefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridView11.Size = New System.Drawing.Size(1099, 194)
        Me.DataGridView11.TabIndex = 403
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.Gray
        Me.Button46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.ForeColor = System.Drawing.Color.White
        Me.Button46.Location = New System.Drawing.Point(1562, 91)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(84, 27)
        Me.Button46.TabIndex = 402
        Me.Button46.Text = "Guardar"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.Location = New System.Drawing.Point(11, 481)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(149, 16)
        Me.Label194.TabIndex = 399
        Me.Label194.Text = "Estado del Proyecto"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.Location = New System.Drawing.Point(1582, 123)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(47, 13)
        Me.Label185.TabIndex = 395
        Me.Label185.Text = "Pto. Cnx"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.Location = New System.Drawing.Point(1516, 123)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(42, 13)
        Me.Label184.TabIndex = 394
        Me.Label184.Text = "MAT. 2"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.Location = New System.Drawing.Point(1410, 123)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(42, 13)
        Me.Label183.TabIndex = 393
        Me.Label183.Text = "UNION"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.Location = New System.Drawing.Point(1298, 123)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(42, 13)
        Me.Label182.TabIndex = 392
        Me.Label182.Text = "MAT. 1"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(1291, 99)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(269, 15)
        Me.Label177.TabIndex = 391
        Me.Label177.Text = "Asignación Materiales Spool / Isometrico"
        '
        'Panel13
        '
        Me.Panel13.AutoScroll = True
        Me.Panel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel13.Location = New System.Drawing.Point(1291, 137)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(536, 655)
        Me.Panel13.TabIndex = 384
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Label195)
        Me.GroupBox39.Controls.Add(Me.TextBox7)
        Me.GroupBox39.Controls.Add(Me.RadioButton43)
        Me.GroupBox39.Controls.Add(Me.TextBox50)
        Me.GroupBox39.Controls.Add(Me.ComboBox51)
        Me.GroupBox39.Controls.Add(Me.Label208)
        Me.GroupBox39.Controls.Add(Me.Label176)
        Me.GroupBox39.Controls.Add(Me.ComboBox48)
        Me.GroupBox39.Controls.Add(Me.RadioButton35)
        Me.GroupBox39.Controls.Add(Me.RadioButton36)
        Me.GroupBox39.Controls.Add(Me.Label186)
        Me.GroupBox39.Controls.Add(Me.Button44)
        Me.GroupBox39.Controls.Add(Me.ComboBox52)
        Me.GroupBox39.Controls.Add(Me.Label187)
        Me.GroupBox39.Controls.Add(Me.Label181)
        Me.GroupBox39.Controls.Add(Me.Label188)
        Me.GroupBox39.Controls.Add(Me.ComboBox46)
        Me.GroupBox39.Controls.Add(Me.ComboBox53)
        Me.GroupBox39.Controls.Add(Me.ComboBox60)
        Me.GroupBox39.Controls.Add(Me.Label180)
        Me.GroupBox39.Controls.Add(Me.Label190)
        Me.GroupBox39.Controls.Add(Me.ComboBox67)
        Me.GroupBox39.Controls.Add(Me.Label191)
        Me.GroupBox39.Controls.Add(Me.ComboBox66)
        Me.GroupBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox39.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(429, 196)
        Me.GroupBox39.TabIndex = 379
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Crear Materiales"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.Location = New System.Drawing.Point(217, 101)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(49, 13)
        Me.Label195.TabIndex = 405
        Me.Label195.Text = "Estandar"
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(270, 98)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(58, 22)
        Me.TextBox7.TabIndex = 404
        Me.TextBox7.Text = "1"
        '
        'RadioButton43
        '
        Me.RadioButton43.AutoSize = True
        Me.RadioButton43.Location = New System.Drawing.Point(154, 99)
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton43.Size = New System.Drawing.Size(61, 17)
        Me.RadioButton43.TabIndex = 403
        Me.RadioButton43.TabStop = True
        Me.RadioButton43.Text = "Chapa"
        Me.RadioButton43.UseVisualStyleBackColor = True
        '
        'TextBox50
        '
        Me.TextBox50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox50.Location = New System.Drawing.Point(116, 42)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(304, 22)
        Me.TextBox50.TabIndex = 402
        '
        'ComboBox51
        '
        Me.ComboBox51.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox51.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox51.FormattingEnabled = True
        Me.ComboBox51.Location = New System.Drawing.Point(116, 69)
        Me.ComboBox51.Name = "ComboBox51"
        Me.ComboBox51.Size = New System.Drawing.Size(304, 21)
        Me.ComboBox51.TabIndex = 400
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(6, 74)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(98, 13)
        Me.Label208.TabIndex = 401
        Me.Label208.Text = "Equivalencia Contoso"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(332, 101)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(30, 13)
        Me.Label176.TabIndex = 399
        Me.Label176.Text = "U.M."
        '
        'ComboBox48
        '
        Me.ComboBox48.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox48.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox48.BackColor = System.Drawing.Color.White
        Me.ComboBox48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox48.FormattingEnabled = True
        Me.ComboBox48.Location = New System.Drawing.Point(366, 99)
        Me.ComboBox48.Name = "ComboBox48"
        Me.ComboBox48.Size = New System.Drawing.Size(55, 21)
        Me.ComboBox48.TabIndex = 398
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Location = New System.Drawing.Point(6, 99)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton35.TabIndex = 397
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.Text = "Tuberia"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton36
        '
        Me.RadioButton36.AutoSize = True
        Me.RadioButton36.Location = New System.Drawing.Point(75, 99)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(81, 17)
        Me.RadioButton36.TabIndex = 396
        Me.RadioButton36.TabStop = True
        Me.RadioButton36.Text = "Accesorio"
        Me.RadioButton36.UseVisualStyleBackColor = True
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.Location = New System.Drawing.Point(315, 126)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(44, 13)
        Me.Label186.TabIndex = 395
        Me.Label186.Text = "Material"
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.Gray
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.ForeColor = System.Drawing.Color.White
        Me.Button44.Location = New System.Drawing.Point(336, 11)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(84, 27)
        Me.Button44.TabIndex = 379
        Me.Button44.Text = "Crear"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'ComboBox52
        '
        Me.ComboBox52.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox52.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox52.BackColor = System.Drawing.Color.White
        Me.ComboBox52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox52.FormattingEnabled = True
        Me.ComboBox52.Location = New System.Drawing.Point(318, 144)
        Me.ComboBox52.Name = "ComboBox52"
        Me.ComboBox52.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox52.TabIndex = 394
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.Location = New System.Drawing.Point(237, 126)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(38, 13)
        Me.Label187.TabIndex = 393
        Me.Label187.Text = "Rating"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.Location = New System.Drawing.Point(6, 47)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(98, 13)
        Me.Label181.TabIndex = 88
        Me.Label181.Text = "Descripción Cliente"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.Location = New System.Drawing.Point(160, 126)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(52, 13)
        Me.Label188.TabIndex = 392
        Me.Label188.Text = "Schedule"
    End Sub

End Class
