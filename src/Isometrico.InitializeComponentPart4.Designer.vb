Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.TabPage8.Controls.Add(Me.Button25)
        Me.TabPage8.Controls.Add(Me.Label28)
        Me.TabPage8.Controls.Add(Me.ComboBox64)
        Me.TabPage8.Controls.Add(Me.Label165)
        Me.TabPage8.Controls.Add(Me.Label164)
        Me.TabPage8.Controls.Add(Me.Label163)
        Me.TabPage8.Controls.Add(Me.Label159)
        Me.TabPage8.Controls.Add(Me.Panel4)
        Me.TabPage8.Controls.Add(Me.Label162)
        Me.TabPage8.Controls.Add(Me.Label161)
        Me.TabPage8.Controls.Add(Me.Label158)
        Me.TabPage8.Controls.Add(Me.Button26)
        Me.TabPage8.Controls.Add(Me.Button28)
        Me.TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1563, 463)
        Me.TabPage8.TabIndex = 17
        Me.TabPage8.Text = "Resultado END"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(1198, 395)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(103, 20)
        Me.Label36.TabIndex = 191
        Me.Label36.Text = "Informe Cambio"
        Me.Label36.UseCompatibleTextRendering = True
        '
        'ComboBox65
        '
        Me.ComboBox65.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox65.FormattingEnabled = True
        Me.ComboBox65.Location = New System.Drawing.Point(1198, 422)
        Me.ComboBox65.Name = "ComboBox65"
        Me.ComboBox65.Size = New System.Drawing.Size(359, 28)
        Me.ComboBox65.TabIndex = 190
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(1403, 387)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(154, 32)
        Me.Button25.TabIndex = 189
        Me.Button25.Text = "Cambiar a informe"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(1198, 292)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(166, 20)
        Me.Label28.TabIndex = 188
        Me.Label28.Text = "Remesa Rechazo/Cambio"
        Me.Label28.UseCompatibleTextRendering = True
        '
        'ComboBox64
        '
        Me.ComboBox64.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox64.FormattingEnabled = True
        Me.ComboBox64.Location = New System.Drawing.Point(1198, 319)
        Me.ComboBox64.Name = "ComboBox64"
        Me.ComboBox64.Size = New System.Drawing.Size(359, 28)
        Me.ComboBox64.TabIndex = 187
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.Location = New System.Drawing.Point(513, 14)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(62, 20)
        Me.Label165.TabIndex = 186
        Me.Label165.Text = "Placas"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.Location = New System.Drawing.Point(447, 14)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(38, 20)
        Me.Label164.TabIndex = 185
        Me.Label164.Text = "N/A"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.Location = New System.Drawing.Point(6, 14)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(222, 20)
        Me.Label163.TabIndex = 184
        Me.Label163.Text = "Desglose Remesa/Informe"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(394, 14)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(21, 20)
        Me.Label159.TabIndex = 183
        Me.Label159.Text = "A"
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(8, 38)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1184, 412)
        Me.Panel4.TabIndex = 182
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(1499, 10)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(29, 16)
        Me.Label162.TabIndex = 180
        Me.Label162.Text = "Fin"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.Location = New System.Drawing.Point(1433, 10)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(45, 16)
        Me.Label161.TabIndex = 179
        Me.Label161.Text = "Inicio"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(1282, 10)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(79, 16)
        Me.Label158.TabIndex = 147
        Me.Label158.Text = "Resultado"
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(1403, 284)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(154, 32)
        Me.Button26.TabIndex = 134
        Me.Button26.Text = "Cambiar a remesa"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(1403, 246)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(154, 32)
        Me.Button28.TabIndex = 132
        Me.Button28.Text = "Guardar Rechazo"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.GroupBox7)
        Me.TabPage11.Location = New System.Drawing.Point(4, 25)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(1563, 463)
        Me.TabPage11.TabIndex = 18
        Me.TabPage11.Text = "Adjuntar"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button32)
        Me.GroupBox7.Controls.Add(Me.Button29)
        Me.GroupBox7.Controls.Add(Me.Button15)
        Me.GroupBox7.Controls.Add(Me.ListBox1)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(383, 162)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Adjuntar Informe"
        '
        'Button32
        '
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(7, 89)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(78, 26)
        Me.Button32.TabIndex = 90
        Me.Button32.Text = "Subir"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(6, 57)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(78, 26)
        Me.Button29.TabIndex = 89
        Me.Button29.Text = "Quitar"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(7, 25)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(78, 26)
        Me.Button15.TabIndex = 88
        Me.Button15.Text = "Añadir"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(91, 25)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(275, 121)
        Me.ListBox1.TabIndex = 87
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Fases y Avances"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DateTimePicker5)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker4)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox3.Controls.Add(Me.CheckBox3)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(637, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(462, 106)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pintura"
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker5.Location = New System.Drawing.Point(253, 63)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker5.TabIndex = 5
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker4.Location = New System.Drawing.Point(253, 40)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker4.TabIndex = 4
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker3.Location = New System.Drawing.Point(253, 17)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker3.TabIndex = 3
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(6, 63)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Recogido de Pintura"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(6, 17)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Preparado para Pintura"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Entregado a Pintura"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label197)
        Me.TabPage5.Controls.Add(Me.DateTimePicker14)
        Me.TabPage5.Controls.Add(Me.GroupBox16)
        Me.TabPage5.Controls.Add(Me.GroupBox15)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.Label136)
        Me.TabPage5.Controls.Add(Me.Label135)
        Me.TabPage5.Controls.Add(Me.Label134)
        Me.TabPage5.Controls.Add(Me.Label133)
        Me.TabPage5.Controls.Add(Me.Label132)
        Me.TabPage5.Controls.Add(Me.Label131)
        Me.TabPage5.Controls.Add(Me.Label130)
        Me.TabPage5.Controls.Add(Me.Label129)
        Me.TabPage5.Controls.Add(Me.Label128)
        Me.TabPage5.Controls.Add(Me.Label127)
        Me.TabPage5.Controls.Add(Me.Label126)
        Me.TabPage5.Controls.Add(Me.Label125)
        Me.TabPage5.Controls.Add(Me.Label71)
        Me.TabPage5.Controls.Add(Me.TextBox42)
        Me.TabPage5.Controls.Add(Me.Button13)
        Me.TabPage5.Controls.Add(Me.Panel2)
        Me.TabPage5.Controls.Add(Me.Label147)
        Me.TabPage5.Controls.Add(Me.ComboBox41)
        Me.TabPage5.Controls.Add(Me.Label146)
        Me.TabPage5.Controls.Add(Me.ComboBox40)
        Me.TabPage5.Controls.Add(Me.RadioButton29_0)
        Me.TabPage5.Controls.Add(Me.RadioButton30_1)
        Me.TabPage5.Controls.Add(Me.Button18)
        Me.TabPage5.Controls.Add(Me.Label62)
        Me.TabPage5.Controls.Add(Me.ComboBox35)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Circuitos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.Location = New System.Drawing.Point(390, 140)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(96, 16)
        Me.Label197.TabIndex = 130
        Me.Label197.Text = "Fecha Límite"
        '
        'DateTimePicker14
        '
        Me.DateTimePicker14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker14.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker14.Location = New System.Drawing.Point(492, 137)
        Me.DateTimePicker14.Name = "DateTimePicker14"
        Me.DateTimePicker14.Size = New System.Drawing.Size(119, 22)
        Me.DateTimePicker14.TabIndex = 131
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label65)
        Me.GroupBox16.Controls.Add(Me.ComboBox36)
        Me.GroupBox16.Controls.Add(Me.Label64)
        Me.GroupBox16.Controls.Add(Me.Label63)
        Me.GroupBox16.Controls.Add(Me.Button17)
        Me.GroupBox16.Controls.Add(Me.ComboBox37)
        Me.GroupBox16.Controls.Add(Me.CheckBox39)
        Me.GroupBox16.Controls.Add(Me.DataGridView3)
        Me.GroupBox16.Location = New System.Drawing.Point(13, 165)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(598, 403)
        Me.GroupBox16.TabIndex = 129
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Configurar Circuito"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(9, 27)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(46, 16)
        Me.Label65.TabIndex = 49
        Me.Label65.Text = "Línea"
        '
        'ComboBox36
        '
        Me.ComboBox36.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox36.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox36.FormattingEnabled = True
        Me.ComboBox36.Location = New System.Drawing.Point(101, 58)
        Me.ComboBox36.Name = "ComboBox36"
        Me.ComboBox36.Size = New System.Drawing.Size(344, 21)
        Me.ComboBox36.TabIndex = 39
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(2, 92)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 13)
        Me.Label64.TabIndex = 40
        Me.Label64.Text = "Uniones"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(2, 61)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(65, 13)
        Me.Label63.TabIndex = 42
        Me.Label63.Text = "Isométrico"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(484, 55)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(84, 32)
        Me.Button17.TabIndex = 46
        Me.Button17.Text = "Añadir"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'ComboBox37
        '
        Me.ComboBox37.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox37.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox37.FormattingEnabled = True
        Me.ComboBox37.Location = New System.Drawing.Point(78, 24)
        Me.ComboBox37.Name = "ComboBox37"
        Me.ComboBox37.Size = New System.Drawing.Size(117, 24)
        Me.ComboBox37.TabIndex = 48
        '
        'CheckBox39
        '
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox39.Location = New System.Drawing.Point(376, 27)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(184, 20)
        Me.CheckBox39.TabIndex = 99
        Me.CheckBox39.Text = "Añadir Línea Completa"
        Me.CheckBox39.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column16, Me.Column17})
        Me.DataGridView3.Location = New System.Drawing.Point(6, 115)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(586, 279)
        Me.DataGridView3.TabIndex = 112
        '
        'Column9
        '
        Me.Column9.HeaderText = "Union"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.HeaderText = "Tipo_Union"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 115
        '
        'Column11
        '
        Me.Column11.HeaderText = "Diametro"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.HeaderText = "Schedule"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.HeaderText = "Material"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "id_union"
        Me.Column16.Name = "Column16"
        Me.Column16.Visible = False
        '
        'Column17
        '
        Me.Column17.HeaderText = "id_isometrico"
        Me.Column17.Name = "Column17"
        Me.Column17.Visible = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label66)
        Me.GroupBox15.Controls.Add(Me.ComboBox24)
        Me.GroupBox15.Controls.Add(Me.Label87)
        Me.GroupBox15.Controls.Add(Me.ComboBox25)
        Me.GroupBox15.Controls.Add(Me.Button21)
        Me.GroupBox15.Controls.Add(Me.Label33)
        Me.GroupBox15.Controls.Add(Me.ComboBox38)
        Me.GroupBox15.Location = New System.Drawing.Point(13, 574)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(598, 112)
        Me.GroupBox15.TabIndex = 128
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Cambiar Circuito"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(237, 56)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(62, 16)
        Me.Label66.TabIndex = 131
        Me.Label66.Text = "Grupo 2"
        '
        'ComboBox24
        '
        Me.ComboBox24.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox24.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox24.FormattingEnabled = True
        Me.ComboBox24.Location = New System.Drawing.Point(240, 74)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox24.TabIndex = 130
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(115, 56)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(62, 16)
        Me.Label87.TabIndex = 129
        Me.Label87.Text = "Grupo 1"
        '
        'ComboBox25
        '
        Me.ComboBox25.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox25.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox25.FormattingEnabled = True
        Me.ComboBox25.Location = New System.Drawing.Point(118, 74)
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox25.TabIndex = 128
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(484, 66)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(106, 32)
        Me.Button21.TabIndex = 101
        Me.Button21.Text = "Modificar"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(3, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(109, 16)
        Me.Label33.TabIndex = 127
        Me.Label33.Text = "Nuevo Circuito"
        '
        'ComboBox38
        '
        Me.ComboBox38.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox38.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox38.FormattingEnabled = True
        Me.ComboBox38.Location = New System.Drawing.Point(118, 19)
        Me.ComboBox38.Name = "ComboBox38"
        Me.ComboBox38.Size = New System.Drawing.Size(400, 21)
        Me.ComboBox38.TabIndex = 126
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButton6)
        Me.GroupBox6.Controls.Add(Me.RadioButton5)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(187, 71)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(164, 57)
        Me.GroupBox6.TabIndex = 125
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Resultado P.H."
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(66, 20)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "N/A"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(19, 21)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(32, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "A"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(1705, 12)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(49, 15)
        Me.Label136.TabIndex = 124
        Me.Label136.Text = "Ferrita"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(1629, 12)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(44, 15)
        Me.Label135.TabIndex = 123
        Me.Label135.Text = "I.P.M."
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(1551, 12)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(26, 15)
        Me.Label134.TabIndex = 122
        Me.Label134.Text = "US"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(1467, 12)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(36, 15)
        Me.Label133.TabIndex = 121
        Me.Label133.Text = "P.M."
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(1385, 12)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(60, 15)
        Me.Label132.TabIndex = 120
        Me.Label132.Text = "Durezas"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(1296, 12)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(68, 15)
        Me.Label131.TabIndex = 119
        Me.Label131.Text = "L.P. Final"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(1226, 12)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(50, 15)
        Me.Label130.TabIndex = 118
        Me.Label130.Text = "RxDTT"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(1131, 12)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(77, 15)
        Me.Label129.TabIndex = 117
        Me.Label129.Text = "Trat. Térm."
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(1063, 12)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(48, 15)
        Me.Label128.TabIndex = 116
        Me.Label128.Text = "RxATT"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(970, 12)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(68, 15)
        Me.Label127.TabIndex = 115
        Me.Label127.Text = "L.P. Bisel"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(904, 12)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(46, 15)
        Me.Label126.TabIndex = 114
        Me.Label126.Text = "Visual"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(613, 12)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(106, 13)
        Me.Label125.TabIndex = 113
        Me.Label125.Text = "Desglose Circuito"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(7, 140)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(61, 16)
        Me.Label71.TabIndex = 111
        Me.Label71.Text = "Presión"
        '
        'TextBox42
        '
        Me.TextBox42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox42.Location = New System.Drawing.Point(74, 137)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(101, 22)
        Me.TextBox42.TabIndex = 110
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(476, 83)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(106, 32)
        Me.Button13.TabIndex = 109
        Me.Button13.Text = "Modificar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(617, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1146, 651)
        Me.Panel2.TabIndex = 108
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(479, 21)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(62, 16)
        Me.Label147.TabIndex = 107
        Me.Label147.Text = "Grupo 2"
        '
        'ComboBox41
        '
        Me.ComboBox41.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox41.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox41.FormattingEnabled = True
        Me.ComboBox41.Location = New System.Drawing.Point(482, 39)
        Me.ComboBox41.Name = "ComboBox41"
        Me.ComboBox41.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox41.TabIndex = 106
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(357, 21)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(62, 16)
        Me.Label146.TabIndex = 105
        Me.Label146.Text = "Grupo 1"
        '
        'ComboBox40
        '
        Me.ComboBox40.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox40.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox40.FormattingEnabled = True
        Me.ComboBox40.Location = New System.Drawing.Point(360, 39)
        Me.ComboBox40.Name = "ComboBox40"
        Me.ComboBox40.Size = New System.Drawing.Size(99, 24)
        Me.ComboBox40.TabIndex = 104
        '
        'RadioButton29_0
        '
        Me.RadioButton29_0.AutoSize = True
        Me.RadioButton29_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton29_0.Location = New System.Drawing.Point(10, 96)
        Me.RadioButton29_0.Name = "RadioButton29_0"
        Me.RadioButton29_0.Size = New System.Drawing.Size(133, 19)
        Me.RadioButton29_0.TabIndex = 103
        Me.RadioButton29_0.Text = "Dosier Mecánico"
        Me.RadioButton29_0.UseVisualStyleBackColor = True
        '
        'RadioButton30_1
        '
        Me.RadioButton30_1.AutoSize = True
        Me.RadioButton30_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton30_1.Location = New System.Drawing.Point(10, 71)
        Me.RadioButton30_1.Name = "RadioButton30_1"
        Me.RadioButton30_1.Size = New System.Drawing.Size(141, 19)
        Me.RadioButton30_1.TabIndex = 102
        Me.RadioButton30_1.Text = "Prueba Hidráulica"
        Me.RadioButton30_1.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(370, 83)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(84, 32)
        Me.Button18.TabIndex = 45
        Me.Button18.Text = "Crear"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 12)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(80, 13)
        Me.Label62.TabIndex = 44
        Me.Label62.Text = "Cod. Circuito"
        '
        'ComboBox35
        '
        Me.ComboBox35.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox35.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox35.FormattingEnabled = True
        Me.ComboBox35.Location = New System.Drawing.Point(10, 35)
        Me.ComboBox35.Name = "ComboBox35"
        Me.ComboBox35.Size = New System.Drawing.Size(341, 21)
        Me.ComboBox35.TabIndex = 43
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox44)
        Me.TabPage6.Controls.Add(Me.Button35)
        Me.TabPage6.Controls.Add(Me.Button4)
        Me.TabPage6.Controls.Add(Me.Button23)
        Me.TabPage6.Controls.Add(Me.Label138)
        Me.TabPage6.Controls.Add(Me.GroupBox21)
        Me.TabPage6.Controls.Add(Me.Panel1)
        Me.TabPage6.Controls.Add(Me.Button22)
        Me.TabPage6.Controls.Add(Me.GroupBox37)
        Me.TabPage6.Controls.Add(Me.GroupBox23)
        Me.TabPage6.Controls.Add(Me.Button20)
        Me.TabPage6.Controls.Add(Me.Button19)
        Me.TabPage6.Controls.Add(Me.GroupBox20)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Líneas"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.RadioButton54)
        Me.GroupBox44.Controls.Add(Me.RadioButton55)
        Me.GroupBox44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox44.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(169, 66)
        Me.GroupBox44.TabIndex = 197
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "Calcular Por"
        '
        'RadioButton54
        '
        Me.RadioButton54.AutoSize = True
        Me.RadioButton54.Checked = True
        Me.RadioButton54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton54.Location = New System.Drawing.Point(6, 17)
        Me.RadioButton54.Name = "RadioButton54"
        Me.RadioButton54.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton54.TabIndex = 88
        Me.RadioButton54.TabStop = True
        Me.RadioButton54.Text = "Isométrico"
        Me.RadioButton54.UseVisualStyleBackColor = True
        '
        'RadioButton55
        '
        Me.RadioButton55.AutoSize = True
        Me.RadioButton55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton55.Location = New System.Drawing.Point(6, 39)
        Me.RadioButton55.Name = "RadioButton55"
        Me.RadioButton55.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton55.TabIndex = 89
        Me.RadioButton55.Text = "Línea"
        Me.RadioButton55.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.Gray
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.ForeColor = System.Drawing.Color.White
        Me.Button35.Location = New System.Drawing.Point(1243, 6)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(93, 32)
        Me.Button35.TabIndex = 196
        Me.Button35.Text = "Desmarcar"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gray
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(1093, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(69, 32)
        Me.Button4.TabIndex = 195
        Me.Button4.Text = "Limpiar"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Gray
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.White
        Me.Button23.Location = New System.Drawing.Point(1168, 6)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(69, 32)
        Me.Button23.TabIndex = 194
        Me.Button23.Text = "Marcar"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(943, 14)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(96, 13)
        Me.Label138.TabIndex = 114
        Me.Label138.Text = "Desglose Línea"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.GroupBox22)
        Me.GroupBox21.Controls.Add(Me.GroupBox24)
        Me.GroupBox21.Controls.Add(Me.GroupBox25)
        Me.GroupBox21.Controls.Add(Me.GroupBox26)
        Me.GroupBox21.Controls.Add(Me.GroupBox27)
        Me.GroupBox21.Controls.Add(Me.GroupBox28)
        Me.GroupBox21.Controls.Add(Me.GroupBox29)
        Me.GroupBox21.Controls.Add(Me.GroupBox30)
        Me.GroupBox21.Controls.Add(Me.GroupBox31)
        Me.GroupBox21.Controls.Add(Me.GroupBox32)
        Me.GroupBox21.Controls.Add(Me.GroupBox33)
        Me.GroupBox21.Controls.Add(Me.GroupBox34)
        Me.GroupBox21.Controls.Add(Me.GroupBox35)
        Me.GroupBox21.Controls.Add(Me.Label27)
        Me.GroupBox21.Controls.Add(Me.GroupBox36)
        Me.GroupBox21.Controls.Add(Me.Label37)
        Me.GroupBox21.Controls.Add(Me.Label70)
        Me.GroupBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(1347, 6)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(368, 691)
        Me.GroupBox21.TabIndex = 193
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Marcadas/Ensayadas"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.TextBox42_Aleado_14)
        Me.GroupBox22.Controls.Add(Me.TextBox43_Inox_14)
        Me.GroupBox22.Controls.Add(Me.TextBox44_AC_14)
        Me.GroupBox22.Location = New System.Drawing.Point(6, 632)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox22.TabIndex = 214
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "BR"
        '
        'TextBox42_Aleado_14
        '
        Me.TextBox42_Aleado_14.Location = New System.Drawing.Point(265, 14)
        Me.TextBox42_Aleado_14.Name = "TextBox42_Aleado_14"
        Me.TextBox42_Aleado_14.Size = New System.Drawing.Size(63, 21)
        Me.TextBox42_Aleado_14.TabIndex = 122
        '
        'TextBox43_Inox_14
        '
        Me.TextBox43_Inox_14.Location = New System.Drawing.Point(162, 14)
        Me.TextBox43_Inox_14.Name = "TextBox43_Inox_14"
        Me.TextBox43_Inox_14.Size = New System.Drawing.Size(63, 21)
        Me.TextBox43_Inox_14.TabIndex = 121
        '
        'TextBox44_AC_14
        '
        Me.TextBox44_AC_14.Location = New System.Drawing.Point(67, 15)
        Me.TextBox44_AC_14.Name = "TextBox44_AC_14"
        Me.TextBox44_AC_14.Size = New System.Drawing.Size(63, 21)
        Me.TextBox44_AC_14.TabIndex = 120
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.TextBox45_Aleado_13)
        Me.GroupBox24.Controls.Add(Me.TextBox46_Inox_13)
        Me.GroupBox24.Controls.Add(Me.TextBox47_AC_13)
        Me.GroupBox24.Location = New System.Drawing.Point(6, 586)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox24.TabIndex = 213
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "TH"
        '
        'TextBox45_Aleado_13
        '
        Me.TextBox45_Aleado_13.Location = New System.Drawing.Point(265, 14)
        Me.TextBox45_Aleado_13.Name = "TextBox45_Aleado_13"
        Me.TextBox45_Aleado_13.Size = New System.Drawing.Size(63, 21)
        Me.TextBox45_Aleado_13.TabIndex = 122
        '
        'TextBox46_Inox_13
        '
        Me.TextBox46_Inox_13.Location = New System.Drawing.Point(162, 14)
        Me.TextBox46_Inox_13.Name = "TextBox46_Inox_13"
        Me.TextBox46_Inox_13.Size = New System.Drawing.Size(63, 21)
        Me.TextBox46_Inox_13.TabIndex = 121
        '
        'TextBox47_AC_13
        '
        Me.TextBox47_AC_13.Location = New System.Drawing.Point(67, 15)
        Me.TextBox47_AC_13.Name = "TextBox47_AC_13"
        Me.TextBox47_AC_13.Size = New System.Drawing.Size(63, 21)
        Me.TextBox47_AC_13.TabIndex = 120
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.TextBox48_Aleado_12)
        Me.GroupBox25.Controls.Add(Me.TextBox49_Inox_12)
        Me.GroupBox25.Controls.Add(Me.TextBox50_AC_12)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 540)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox25.TabIndex = 212
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "BD"
        '
        'TextBox48_Aleado_12
        '
        Me.TextBox48_Aleado_12.Location = New System.Drawing.Point(265, 14)
        Me.TextBox48_Aleado_12.Name = "TextBox48_Aleado_12"
        Me.TextBox48_Aleado_12.Size = New System.Drawing.Size(63, 21)
        Me.TextBox48_Aleado_12.TabIndex = 122
        '
        'TextBox49_Inox_12
        '
        Me.TextBox49_Inox_12.Location = New System.Drawing.Point(162, 14)
        Me.TextBox49_Inox_12.Name = "TextBox49_Inox_12"
        Me.TextBox49_Inox_12.Size = New System.Drawing.Size(63, 21)
        Me.TextBox49_Inox_12.TabIndex = 121
        '
        'TextBox50_AC_12
        '
        Me.TextBox50_AC_12.Location = New System.Drawing.Point(67, 15)
        Me.TextBox50_AC_12.Name = "TextBox50_AC_12"
        Me.TextBox50_AC_12.Size = New System.Drawing.Size(63, 21)
        Me.TextBox50_AC_12.TabIndex = 120
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.TextBox51_Aleado_11)
        Me.GroupBox26.Controls.Add(Me.TextBox52_Inox_11)
        Me.GroupBox26.Controls.Add(Me.TextBox53_AC_11)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 494)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox26.TabIndex = 211
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "CUN"
        '
        'TextBox51_Aleado_11
        '
        Me.TextBox51_Aleado_11.Location = New System.Drawing.Point(265, 14)
        Me.TextBox51_Aleado_11.Name = "TextBox51_Aleado_11"
        Me.TextBox51_Aleado_11.Size = New System.Drawing.Size(63, 21)
        Me.TextBox51_Aleado_11.TabIndex = 122
        '
        'TextBox52_Inox_11
        '
        Me.TextBox52_Inox_11.Location = New System.Drawing.Point(162, 14)
        Me.TextBox52_Inox_11.Name = "TextBox52_Inox_11"
        Me.TextBox52_Inox_11.Size = New System.Drawing.Size(63, 21)
        Me.TextBox52_Inox_11.TabIndex = 121
        '
        'TextBox53_AC_11
        '
        Me.TextBox53_AC_11.Location = New System.Drawing.Point(67, 15)
        Me.TextBox53_AC_11.Name = "TextBox53_AC_11"
        Me.TextBox53_AC_11.Size = New System.Drawing.Size(63, 21)
        Me.TextBox53_AC_11.TabIndex = 120
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.TextBox54_Aleado_10)
        Me.GroupBox27.Controls.Add(Me.TextBox55_Inox_10)
        Me.GroupBox27.Controls.Add(Me.TextBox56_AC_10)
        Me.GroupBox27.Location = New System.Drawing.Point(6, 448)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox27.TabIndex = 210
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "REF"
        '
        'TextBox54_Aleado_10
        '
        Me.TextBox54_Aleado_10.Location = New System.Drawing.Point(265, 14)
        Me.TextBox54_Aleado_10.Name = "TextBox54_Aleado_10"
        Me.TextBox54_Aleado_10.Size = New System.Drawing.Size(63, 21)
        Me.TextBox54_Aleado_10.TabIndex = 122
        '
        'TextBox55_Inox_10
        '
        Me.TextBox55_Inox_10.Location = New System.Drawing.Point(162, 14)
        Me.TextBox55_Inox_10.Name = "TextBox55_Inox_10"
        Me.TextBox55_Inox_10.Size = New System.Drawing.Size(63, 21)
        Me.TextBox55_Inox_10.TabIndex = 121
        '
        'TextBox56_AC_10
        '
        Me.TextBox56_AC_10.Location = New System.Drawing.Point(67, 15)
        Me.TextBox56_AC_10.Name = "TextBox56_AC_10"
        Me.TextBox56_AC_10.Size = New System.Drawing.Size(63, 21)
        Me.TextBox56_AC_10.TabIndex = 120
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.TextBox57_Aleado_9)
        Me.GroupBox28.Controls.Add(Me.TextBox58_Inox_9)
        Me.GroupBox28.Controls.Add(Me.TextBox59_AC_9)
        Me.GroupBox28.Location = New System.Drawing.Point(6, 402)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox28.TabIndex = 209
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "THRS"
        '
        'TextBox57_Aleado_9
        '
        Me.TextBox57_Aleado_9.Location = New System.Drawing.Point(265, 14)
        Me.TextBox57_Aleado_9.Name = "TextBox57_Aleado_9"
        Me.TextBox57_Aleado_9.Size = New System.Drawing.Size(63, 21)
        Me.TextBox57_Aleado_9.TabIndex = 122
        '
        'TextBox58_Inox_9
        '
        Me.TextBox58_Inox_9.Location = New System.Drawing.Point(162, 14)
        Me.TextBox58_Inox_9.Name = "TextBox58_Inox_9"
        Me.TextBox58_Inox_9.Size = New System.Drawing.Size(63, 21)
        Me.TextBox58_Inox_9.TabIndex = 121
        '
        'TextBox59_AC_9
        '
        Me.TextBox59_AC_9.Location = New System.Drawing.Point(67, 15)
        Me.TextBox59_AC_9.Name = "TextBox59_AC_9"
        Me.TextBox59_AC_9.Size = New System.Drawing.Size(63, 21)
        Me.TextBox59_AC_9.TabIndex = 120
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.TextBox60_Aleado_8)
        Me.GroupBox29.Controls.Add(Me.TextBox61_Inox_8)
        Me.GroupBox29.Controls.Add(Me.TextBox62_AC_8)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 356)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox29.TabIndex = 208
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "THR"
        '
        'TextBox60_Aleado_8
        '
        Me.TextBox60_Aleado_8.Location = New System.Drawing.Point(265, 14)
        Me.TextBox60_Aleado_8.Name = "TextBox60_Aleado_8"
        Me.TextBox60_Aleado_8.Size = New System.Drawing.Size(63, 21)
        Me.TextBox60_Aleado_8.TabIndex = 122
        '
        'TextBox61_Inox_8
        '
        Me.TextBox61_Inox_8.Location = New System.Drawing.Point(162, 14)
        Me.TextBox61_Inox_8.Name = "TextBox61_Inox_8"
        Me.TextBox61_Inox_8.Size = New System.Drawing.Size(63, 21)
        Me.TextBox61_Inox_8.TabIndex = 121
        '
        'TextBox62_AC_8
        '
        Me.TextBox62_AC_8.Location = New System.Drawing.Point(67, 15)
        Me.TextBox62_AC_8.Name = "TextBox62_AC_8"
        Me.TextBox62_AC_8.Size = New System.Drawing.Size(63, 21)
        Me.TextBox62_AC_8.TabIndex = 120
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.TextBox63_Aleado_7)
        Me.GroupBox30.Controls.Add(Me.TextBox64_Inox_7)
        Me.GroupBox30.Controls.Add(Me.TextBox65_AC_7)
        Me.GroupBox30.Location = New System.Drawing.Point(6, 310)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox30.TabIndex = 207
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "SW"
        '
        'TextBox63_Aleado_7
        '
        Me.TextBox63_Aleado_7.Location = New System.Drawing.Point(265, 14)
        Me.TextBox63_Aleado_7.Name = "TextBox63_Aleado_7"
        Me.TextBox63_Aleado_7.Size = New System.Drawing.Size(63, 21)
        Me.TextBox63_Aleado_7.TabIndex = 122
        '
        'TextBox64_Inox_7
        '
        Me.TextBox64_Inox_7.Location = New System.Drawing.Point(162, 14)
        Me.TextBox64_Inox_7.Name = "TextBox64_Inox_7"
        Me.TextBox64_Inox_7.Size = New System.Drawing.Size(63, 21)
        Me.TextBox64_Inox_7.TabIndex = 121
        '
        'TextBox65_AC_7
        '
        Me.TextBox65_AC_7.Location = New System.Drawing.Point(67, 15)
        Me.TextBox65_AC_7.Name = "TextBox65_AC_7"
        Me.TextBox65_AC_7.Size = New System.Drawing.Size(63, 21)
        Me.TextBox65_AC_7.TabIndex = 120
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.TextBox66_Aleado_6)
        Me.GroupBox31.Controls.Add(Me.TextBox67_Inox_6)
        Me.GroupBox31.Controls.Add(Me.TextBox68_AC_6)
        Me.GroupBox31.Location = New System.Drawing.Point(6, 264)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox31.TabIndex = 206
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "SP"
        '
        'TextBox66_Aleado_6
        '
        Me.TextBox66_Aleado_6.Location = New System.Drawing.Point(265, 14)
        Me.TextBox66_Aleado_6.Name = "TextBox66_Aleado_6"
        Me.TextBox66_Aleado_6.Size = New System.Drawing.Size(63, 21)
        Me.TextBox66_Aleado_6.TabIndex = 122
        '
        'TextBox67_Inox_6
        '
        Me.TextBox67_Inox_6.Location = New System.Drawing.Point(162, 14)
        Me.TextBox67_Inox_6.Name = "TextBox67_Inox_6"
        Me.TextBox67_Inox_6.Size = New System.Drawing.Size(63, 21)
        Me.TextBox67_Inox_6.TabIndex = 121
        '
        'TextBox68_AC_6
        '
        Me.TextBox68_AC_6.Location = New System.Drawing.Point(67, 15)
        Me.TextBox68_AC_6.Name = "TextBox68_AC_6"
        Me.TextBox68_AC_6.Size = New System.Drawing.Size(63, 21)
        Me.TextBox68_AC_6.TabIndex = 120
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.TextBox69_Aleado_5)
        Me.GroupBox32.Controls.Add(Me.TextBox70_Inox_5)
        Me.GroupBox32.Controls.Add(Me.TextBox71_AC_5)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox32.TabIndex = 205
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "WELD"
        '
        'TextBox69_Aleado_5
        '
        Me.TextBox69_Aleado_5.Location = New System.Drawing.Point(265, 14)
        Me.TextBox69_Aleado_5.Name = "TextBox69_Aleado_5"
        Me.TextBox69_Aleado_5.Size = New System.Drawing.Size(63, 21)
        Me.TextBox69_Aleado_5.TabIndex = 122
        '
        'TextBox70_Inox_5
        '
        Me.TextBox70_Inox_5.Location = New System.Drawing.Point(162, 14)
        Me.TextBox70_Inox_5.Name = "TextBox70_Inox_5"
        Me.TextBox70_Inox_5.Size = New System.Drawing.Size(63, 21)
        Me.TextBox70_Inox_5.TabIndex = 121
        '
        'TextBox71_AC_5
        '
        Me.TextBox71_AC_5.Location = New System.Drawing.Point(67, 15)
        Me.TextBox71_AC_5.Name = "TextBox71_AC_5"
        Me.TextBox71_AC_5.Size = New System.Drawing.Size(63, 21)
        Me.TextBox71_AC_5.TabIndex = 120
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.TextBox72_Aleado_4)
        Me.GroupBox33.Controls.Add(Me.TextBox73_Inox_4)
        Me.GroupBox33.Controls.Add(Me.TextBox74_AC_4)
        Me.GroupBox33.Location = New System.Drawing.Point(6, 172)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox33.TabIndex = 204
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "OLET"
        '
        'TextBox72_Aleado_4
        '
        Me.TextBox72_Aleado_4.Location = New System.Drawing.Point(265, 14)
        Me.TextBox72_Aleado_4.Name = "TextBox72_Aleado_4"
        Me.TextBox72_Aleado_4.Size = New System.Drawing.Size(63, 21)
        Me.TextBox72_Aleado_4.TabIndex = 122
        '
        'TextBox73_Inox_4
        '
        Me.TextBox73_Inox_4.Location = New System.Drawing.Point(162, 14)
        Me.TextBox73_Inox_4.Name = "TextBox73_Inox_4"
        Me.TextBox73_Inox_4.Size = New System.Drawing.Size(63, 21)
        Me.TextBox73_Inox_4.TabIndex = 121
        '
        'TextBox74_AC_4
        '
        Me.TextBox74_AC_4.Location = New System.Drawing.Point(67, 15)
        Me.TextBox74_AC_4.Name = "TextBox74_AC_4"
        Me.TextBox74_AC_4.Size = New System.Drawing.Size(63, 21)
        Me.TextBox74_AC_4.TabIndex = 120
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.TextBox75_Aleado_3)
        Me.GroupBox34.Controls.Add(Me.TextBox76_Inox_3)
        Me.GroupBox34.Controls.Add(Me.TextBox77_AC_3)
        Me.GroupBox34.Location = New System.Drawing.Point(6, 126)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox34.TabIndex = 203
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "INJ90"
        '
        'TextBox75_Aleado_3
        '
        Me.TextBox75_Aleado_3.Location = New System.Drawing.Point(265, 15)
        Me.TextBox75_Aleado_3.Name = "TextBox75_Aleado_3"
        Me.TextBox75_Aleado_3.Size = New System.Drawing.Size(63, 21)
        Me.TextBox75_Aleado_3.TabIndex = 122
        '
        'TextBox76_Inox_3
        '
        Me.TextBox76_Inox_3.Location = New System.Drawing.Point(162, 15)
        Me.TextBox76_Inox_3.Name = "TextBox76_Inox_3"
        Me.TextBox76_Inox_3.Size = New System.Drawing.Size(63, 21)
        Me.TextBox76_Inox_3.TabIndex = 121
        '
        'TextBox77_AC_3
        '
        Me.TextBox77_AC_3.Location = New System.Drawing.Point(67, 16)
        Me.TextBox77_AC_3.Name = "TextBox77_AC_3"
        Me.TextBox77_AC_3.Size = New System.Drawing.Size(63, 21)
        Me.TextBox77_AC_3.TabIndex = 120
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.TextBox78_Aleado_2)
        Me.GroupBox35.Controls.Add(Me.TextBox79_Inox_2)
        Me.GroupBox35.Controls.Add(Me.TextBox80_AC_2)
        Me.GroupBox35.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox35.TabIndex = 202
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "INJ45"
        '
        'TextBox78_Aleado_2
        '
        Me.TextBox78_Aleado_2.Location = New System.Drawing.Point(265, 13)
        Me.TextBox78_Aleado_2.Name = "TextBox78_Aleado_2"
        Me.TextBox78_Aleado_2.Size = New System.Drawing.Size(63, 21)
        Me.TextBox78_Aleado_2.TabIndex = 122
        '
        'TextBox79_Inox_2
        '
        Me.TextBox79_Inox_2.Location = New System.Drawing.Point(162, 13)
        Me.TextBox79_Inox_2.Name = "TextBox79_Inox_2"
        Me.TextBox79_Inox_2.Size = New System.Drawing.Size(63, 21)
        Me.TextBox79_Inox_2.TabIndex = 121
        '
        'TextBox80_AC_2
        '
        Me.TextBox80_AC_2.Location = New System.Drawing.Point(67, 14)
        Me.TextBox80_AC_2.Name = "TextBox80_AC_2"
        Me.TextBox80_AC_2.Size = New System.Drawing.Size(63, 21)
        Me.TextBox80_AC_2.TabIndex = 120
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(268, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 16)
        Me.Label27.TabIndex = 191
        Me.Label27.Text = "Aleado"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.TextBox81_Aleado_1)
        Me.GroupBox36.Controls.Add(Me.TextBox82_Inox_1)
        Me.GroupBox36.Controls.Add(Me.TextBox83_AC_1)
        Me.GroupBox36.Location = New System.Drawing.Point(6, 34)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox36.TabIndex = 201
    End Sub
End Class
