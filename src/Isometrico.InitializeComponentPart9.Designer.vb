Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Me.Button75.UseVisualStyleBackColor = False
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(7, 67)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(196, 16)
        Me.Label249.TabIndex = 471
        Me.Label249.Text = "Delegación de Fabricacion"
        '
        'ComboBox85
        '
        Me.ComboBox85.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox85.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox85.FormattingEnabled = True
        Me.ComboBox85.Location = New System.Drawing.Point(208, 64)
        Me.ComboBox85.Name = "ComboBox85"
        Me.ComboBox85.Size = New System.Drawing.Size(126, 24)
        Me.ComboBox85.TabIndex = 470
        '
        'Button76
        '
        Me.Button76.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.Location = New System.Drawing.Point(235, 94)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(99, 28)
        Me.Button76.TabIndex = 458
        Me.Button76.Text = "Añadir"
        Me.Button76.UseVisualStyleBackColor = False
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(7, 37)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(153, 16)
        Me.Label243.TabIndex = 463
        Me.Label243.Text = "Diámetro Linea Ppal."
        '
        'ComboBox83
        '
        Me.ComboBox83.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox83.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox83.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox83.FormattingEnabled = True
        Me.ComboBox83.Location = New System.Drawing.Point(162, 34)
        Me.ComboBox83.Name = "ComboBox83"
        Me.ComboBox83.Size = New System.Drawing.Size(75, 24)
        Me.ComboBox83.TabIndex = 462
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.Location = New System.Drawing.Point(7, 8)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(63, 16)
        Me.Label242.TabIndex = 461
        Me.Label242.Text = "Soprote"
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.SystemColors.Control
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel32.Controls.Add(Me.Panel34)
        Me.Panel32.Controls.Add(Me.Button82)
        Me.Panel32.Controls.Add(Me.ComboBox91)
        Me.Panel32.Controls.Add(Me.Label257)
        Me.Panel32.Controls.Add(Me.Button81)
        Me.Panel32.Controls.Add(Me.ComboBox90)
        Me.Panel32.Controls.Add(Me.Label256)
        Me.Panel32.Controls.Add(Me.ComboBox79)
        Me.Panel32.Controls.Add(Me.Label237)
        Me.Panel32.Controls.Add(Me.Button80)
        Me.Panel32.Controls.Add(Me.ComboBox89)
        Me.Panel32.Controls.Add(Me.Label255)
        Me.Panel32.Controls.Add(Me.Label248)
        Me.Panel32.Controls.Add(Me.ComboBox84)
        Me.Panel32.Controls.Add(Me.Button77)
        Me.Panel32.Controls.Add(Me.Label241)
        Me.Panel32.Controls.Add(Me.TextBox58)
        Me.Panel32.Controls.Add(Me.ComboBox76)
        Me.Panel32.Controls.Add(Me.Button74)
        Me.Panel32.Controls.Add(Me.DateTimePicker16)
        Me.Panel32.Controls.Add(Me.NumericUpDown2)
        Me.Panel32.Controls.Add(Me.Label233)
        Me.Panel32.Controls.Add(Me.Label234)
        Me.Panel32.Controls.Add(Me.Label235)
        Me.Panel32.Controls.Add(Me.ComboBox78)
        Me.Panel32.Controls.Add(Me.Label236)
        Me.Panel32.Controls.Add(Me.ComboBox80)
        Me.Panel32.Controls.Add(Me.Label238)
        Me.Panel32.Controls.Add(Me.ComboBox81)
        Me.Panel32.Controls.Add(Me.Label239)
        Me.Panel32.Controls.Add(Me.ComboBox82)
        Me.Panel32.Controls.Add(Me.Label240)
        Me.Panel32.Location = New System.Drawing.Point(1340, 6)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(471, 795)
        Me.Panel32.TabIndex = 454
        '
        'Panel34
        '
        Me.Panel34.AutoScroll = True
        Me.Panel34.Controls.Add(Me.PictureBox4)
        Me.Panel34.Location = New System.Drawing.Point(60, 249)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(400, 539)
        Me.Panel34.TabIndex = 488
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(397, 535)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 473
        Me.PictureBox4.TabStop = False
        '
        'Button82
        '
        Me.Button82.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.Location = New System.Drawing.Point(307, 204)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(29, 27)
        Me.Button82.TabIndex = 487
        Me.Button82.Text = "+"
        Me.Button82.UseVisualStyleBackColor = False
        '
        'ComboBox91
        '
        Me.ComboBox91.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox91.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox91.Enabled = False
        Me.ComboBox91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox91.FormattingEnabled = True
        Me.ComboBox91.Location = New System.Drawing.Point(139, 206)
        Me.ComboBox91.Name = "ComboBox91"
        Me.ComboBox91.Size = New System.Drawing.Size(159, 24)
        Me.ComboBox91.TabIndex = 485
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Enabled = False
        Me.Label257.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label257.Location = New System.Drawing.Point(12, 209)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(116, 16)
        Me.Label257.TabIndex = 486
        Me.Label257.Text = "Añadir Variable"
        '
        'Button81
        '
        Me.Button81.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button81.Location = New System.Drawing.Point(362, 211)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(99, 32)
        Me.Button81.TabIndex = 484
        Me.Button81.Text = "Configurar"
        Me.Button81.UseVisualStyleBackColor = False
        '
        'ComboBox90
        '
        Me.ComboBox90.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox90.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox90.FormattingEnabled = True
        Me.ComboBox90.Location = New System.Drawing.Point(393, 119)
        Me.ComboBox90.Name = "ComboBox90"
        Me.ComboBox90.Size = New System.Drawing.Size(67, 24)
        Me.ComboBox90.TabIndex = 482
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.Location = New System.Drawing.Point(338, 123)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(51, 16)
        Me.Label256.TabIndex = 483
        Me.Label256.Text = "Ø Max"
        '
        'ComboBox79
        '
        Me.ComboBox79.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox79.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox79.FormattingEnabled = True
        Me.ComboBox79.Location = New System.Drawing.Point(266, 118)
        Me.ComboBox79.Name = "ComboBox79"
        Me.ComboBox79.Size = New System.Drawing.Size(67, 24)
        Me.ComboBox79.TabIndex = 480
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label237.Location = New System.Drawing.Point(215, 122)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(47, 16)
        Me.Label237.TabIndex = 481
        Me.Label237.Text = "Ø Min"
        '
        'Button80
        '
        Me.Button80.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button80.Location = New System.Drawing.Point(307, 174)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(29, 27)
        Me.Button80.TabIndex = 479
        Me.Button80.Text = "+"
        Me.Button80.UseVisualStyleBackColor = False
        '
        'ComboBox89
        '
        Me.ComboBox89.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox89.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox89.FormattingEnabled = True
        Me.ComboBox89.Location = New System.Drawing.Point(139, 175)
        Me.ComboBox89.Name = "ComboBox89"
        Me.ComboBox89.Size = New System.Drawing.Size(159, 24)
        Me.ComboBox89.TabIndex = 477
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.Enabled = False
        Me.Label255.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.Location = New System.Drawing.Point(12, 178)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(122, 16)
        Me.Label255.TabIndex = 478
        Me.Label255.Text = "Añadir Elemento"
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.Location = New System.Drawing.Point(270, 94)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(66, 16)
        Me.Label248.TabIndex = 476
        Me.Label248.Text = "Variante"
        '
        'ComboBox84
        '
        Me.ComboBox84.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox84.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox84.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox84.FormattingEnabled = True
        Me.ComboBox84.Location = New System.Drawing.Point(340, 90)
        Me.ComboBox84.Name = "ComboBox84"
        Me.ComboBox84.Size = New System.Drawing.Size(120, 24)
        Me.ComboBox84.TabIndex = 475
        '
        'Button77
        '
        Me.Button77.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button77.Location = New System.Drawing.Point(362, 173)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(99, 32)
        Me.Button77.TabIndex = 474
        Me.Button77.Text = "Añadir"
        Me.Button77.UseVisualStyleBackColor = False
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.Location = New System.Drawing.Point(9, 9)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(77, 16)
        Me.Label241.TabIndex = 472
        Me.Label241.Text = "Ingeniería"
        '
        'TextBox58
        '
        Me.TextBox58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox58.Location = New System.Drawing.Point(103, 147)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(195, 22)
        Me.TextBox58.TabIndex = 471
        '
        'ComboBox76
        '
        Me.ComboBox76.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox76.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox76.FormattingEnabled = True
        Me.ComboBox76.Location = New System.Drawing.Point(102, 6)
        Me.ComboBox76.Name = "ComboBox76"
        Me.ComboBox76.Size = New System.Drawing.Size(359, 24)
        Me.ComboBox76.TabIndex = 470
        '
        'Button74
        '
        Me.Button74.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.Location = New System.Drawing.Point(432, 34)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(29, 27)
        Me.Button74.TabIndex = 469
        Me.Button74.Text = "+"
        Me.Button74.UseVisualStyleBackColor = False
        '
        'DateTimePicker16
        '
        Me.DateTimePicker16.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker16.Location = New System.Drawing.Point(360, 64)
        Me.DateTimePicker16.Name = "DateTimePicker16"
        Me.DateTimePicker16.Size = New System.Drawing.Size(101, 20)
        Me.DateTimePicker16.TabIndex = 468
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(367, 37)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(59, 20)
        Me.NumericUpDown2.TabIndex = 467
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label233.Location = New System.Drawing.Point(301, 65)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(51, 16)
        Me.Label233.TabIndex = 466
        Me.Label233.Text = "Fecha"
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label234.Location = New System.Drawing.Point(321, 37)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(40, 16)
        Me.Label234.TabIndex = 465
        Me.Label234.Text = "Rev."
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label235.Location = New System.Drawing.Point(10, 150)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(81, 16)
        Me.Label235.TabIndex = 464
        Me.Label235.Text = "Ej. Lectura"
        '
        'ComboBox78
        '
        Me.ComboBox78.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox78.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox78.BackColor = System.Drawing.SystemColors.Info
        Me.ComboBox78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox78.FormattingEnabled = True
        Me.ComboBox78.Location = New System.Drawing.Point(103, 90)
        Me.ComboBox78.Name = "ComboBox78"
        Me.ComboBox78.Size = New System.Drawing.Size(161, 24)
        Me.ComboBox78.TabIndex = 462
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.Location = New System.Drawing.Point(9, 94)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(90, 16)
        Me.Label236.TabIndex = 463
        Me.Label236.Text = "Type/Name"
        '
        'ComboBox80
        '
        Me.ComboBox80.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox80.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox80.FormattingEnabled = True
        Me.ComboBox80.Location = New System.Drawing.Point(103, 118)
        Me.ComboBox80.Name = "ComboBox80"
        Me.ComboBox80.Size = New System.Drawing.Size(103, 24)
        Me.ComboBox80.TabIndex = 458
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label238.Location = New System.Drawing.Point(10, 121)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(80, 16)
        Me.Label238.TabIndex = 459
        Me.Label238.Text = "Index STD"
        '
        'ComboBox81
        '
        Me.ComboBox81.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox81.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox81.FormattingEnabled = True
        Me.ComboBox81.Location = New System.Drawing.Point(102, 62)
        Me.ComboBox81.Name = "ComboBox81"
        Me.ComboBox81.Size = New System.Drawing.Size(196, 24)
        Me.ComboBox81.TabIndex = 456
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label239.Location = New System.Drawing.Point(9, 65)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(47, 16)
        Me.Label239.TabIndex = 457
        Me.Label239.Text = "Class"
        '
        'ComboBox82
        '
        Me.ComboBox82.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox82.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox82.FormattingEnabled = True
        Me.ComboBox82.Location = New System.Drawing.Point(102, 34)
        Me.ComboBox82.Name = "ComboBox82"
        Me.ComboBox82.Size = New System.Drawing.Size(196, 24)
        Me.ComboBox82.TabIndex = 454
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.Location = New System.Drawing.Point(9, 37)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(91, 16)
        Me.Label240.TabIndex = 455
        Me.Label240.Text = "STANDART"
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.CheckBox12)
        Me.Panel29.Controls.Add(Me.Label265)
        Me.Panel29.Controls.Add(Me.TextBox62)
        Me.Panel29.Controls.Add(Me.Panel41)
        Me.Panel29.Controls.Add(Me.Panel40)
        Me.Panel29.Controls.Add(Me.Panel39)
        Me.Panel29.Controls.Add(Me.Panel38)
        Me.Panel29.Controls.Add(Me.Button85)
        Me.Panel29.Controls.Add(Me.Panel33)
        Me.Panel29.Controls.Add(Me.DataGridView15)
        Me.Panel29.Location = New System.Drawing.Point(11, 6)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(972, 456)
        Me.Panel29.TabIndex = 451
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(417, 15)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(177, 17)
        Me.CheckBox12.TabIndex = 497
        Me.CheckBox12.Text = "Crear Ordenes Fabricación"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.Location = New System.Drawing.Point(934, 54)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(26, 16)
        Me.Label265.TabIndex = 496
        Me.Label265.Text = "Kg"
        '
        'TextBox62
        '
        Me.TextBox62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox62.Location = New System.Drawing.Point(829, 51)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(104, 22)
        Me.TextBox62.TabIndex = 495
        '
        'Panel41
        '
        Me.Panel41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel41.Controls.Add(Me.CheckBox9)
        Me.Panel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel41.Location = New System.Drawing.Point(709, 43)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(113, 30)
        Me.Panel41.TabIndex = 466
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(6, 7)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox9.TabIndex = 466
        Me.CheckBox9.Text = "END Pendietes"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Panel40
        '
        Me.Panel40.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel40.Controls.Add(Me.RadioButton75)
        Me.Panel40.Controls.Add(Me.RadioButton73)
        Me.Panel40.Controls.Add(Me.RadioButton74)
        Me.Panel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel40.Location = New System.Drawing.Point(630, 8)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(243, 30)
        Me.Panel40.TabIndex = 466
        '
        'RadioButton75
        '
        Me.RadioButton75.AutoSize = True
        Me.RadioButton75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton75.Location = New System.Drawing.Point(9, 7)
        Me.RadioButton75.Name = "RadioButton75"
        Me.RadioButton75.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton75.TabIndex = 396
        Me.RadioButton75.Text = "Listados"
        Me.RadioButton75.UseVisualStyleBackColor = True
        '
        'RadioButton73
        '
        Me.RadioButton73.AutoSize = True
        Me.RadioButton73.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButton73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton73.Location = New System.Drawing.Point(146, 7)
        Me.RadioButton73.Name = "RadioButton73"
        Me.RadioButton73.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton73.TabIndex = 395
        Me.RadioButton73.Text = "Orden Fabric."
        Me.RadioButton73.UseVisualStyleBackColor = False
        '
        'RadioButton74
        '
        Me.RadioButton74.AutoSize = True
        Me.RadioButton74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton74.Location = New System.Drawing.Point(79, 7)
        Me.RadioButton74.Name = "RadioButton74"
        Me.RadioButton74.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton74.TabIndex = 394
        Me.RadioButton74.Text = "Planillas"
        Me.RadioButton74.UseVisualStyleBackColor = True
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel39.Controls.Add(Me.RadioButton63)
        Me.Panel39.Controls.Add(Me.RadioButton65)
        Me.Panel39.Controls.Add(Me.RadioButton64)
        Me.Panel39.Controls.Add(Me.RadioButton66)
        Me.Panel39.Controls.Add(Me.RadioButton67)
        Me.Panel39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel39.Location = New System.Drawing.Point(18, 43)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(332, 30)
        Me.Panel39.TabIndex = 466
        '
        'RadioButton63
        '
        Me.RadioButton63.AutoSize = True
        Me.RadioButton63.Checked = True
        Me.RadioButton63.Location = New System.Drawing.Point(3, 7)
        Me.RadioButton63.Name = "RadioButton63"
        Me.RadioButton63.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton63.TabIndex = 392
        Me.RadioButton63.TabStop = True
        Me.RadioButton63.Text = "Asunto"
        Me.RadioButton63.UseVisualStyleBackColor = True
        '
        'RadioButton65
        '
        Me.RadioButton65.AutoSize = True
        Me.RadioButton65.Location = New System.Drawing.Point(146, 7)
        Me.RadioButton65.Name = "RadioButton65"
        Me.RadioButton65.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton65.TabIndex = 394
        Me.RadioButton65.Text = "Línea"
        Me.RadioButton65.UseVisualStyleBackColor = True
        '
        'RadioButton64
        '
        Me.RadioButton64.AutoSize = True
        Me.RadioButton64.Location = New System.Drawing.Point(66, 7)
        Me.RadioButton64.Name = "RadioButton64"
        Me.RadioButton64.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton64.TabIndex = 393
        Me.RadioButton64.Text = "Isometrico"
        Me.RadioButton64.UseVisualStyleBackColor = True
        '
        'RadioButton66
        '
        Me.RadioButton66.AutoSize = True
        Me.RadioButton66.Location = New System.Drawing.Point(205, 7)
        Me.RadioButton66.Name = "RadioButton66"
        Me.RadioButton66.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton66.TabIndex = 395
        Me.RadioButton66.Text = "Circuito"
        Me.RadioButton66.UseVisualStyleBackColor = True
        '
        'RadioButton67
        '
        Me.RadioButton67.AutoSize = True
        Me.RadioButton67.Location = New System.Drawing.Point(273, 7)
        Me.RadioButton67.Name = "RadioButton67"
        Me.RadioButton67.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton67.TabIndex = 396
        Me.RadioButton67.Text = "Spool"
        Me.RadioButton67.UseVisualStyleBackColor = True
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel38.Controls.Add(Me.CheckBox11)
        Me.Panel38.Controls.Add(Me.CheckBox10)
        Me.Panel38.Controls.Add(Me.CheckBox8)
        Me.Panel38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel38.Location = New System.Drawing.Point(366, 43)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(337, 30)
        Me.Panel38.TabIndex = 399
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(246, 7)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox11.TabIndex = 467
        Me.CheckBox11.Text = "Fabricados"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(140, 7)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox10.TabIndex = 466
        Me.CheckBox10.Text = "En Fabricación"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(5, 7)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox8.TabIndex = 465
        Me.CheckBox8.Text = "Revisiones Anteriores"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.BackColor = System.Drawing.Color.Cyan
        Me.Button85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.Location = New System.Drawing.Point(879, 9)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(81, 28)
        Me.Button85.TabIndex = 460
        Me.Button85.Text = "Imprimir"
        Me.Button85.UseVisualStyleBackColor = False
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.RadioButton68)
        Me.Panel33.Controls.Add(Me.RadioButton69)
        Me.Panel33.Location = New System.Drawing.Point(18, 8)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(393, 30)
        Me.Panel33.TabIndex = 398
        '
        'RadioButton68
        '
        Me.RadioButton68.AutoSize = True
        Me.RadioButton68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton68.Location = New System.Drawing.Point(187, 5)
        Me.RadioButton68.Name = "RadioButton68"
        Me.RadioButton68.Size = New System.Drawing.Size(193, 20)
        Me.RadioButton68.TabIndex = 395
        Me.RadioButton68.Text = "Ordenes de Fabricación"
        Me.RadioButton68.UseVisualStyleBackColor = True
        '
        'RadioButton69
        '
        Me.RadioButton69.AutoSize = True
        Me.RadioButton69.Checked = True
        Me.RadioButton69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton69.Location = New System.Drawing.Point(7, 5)
        Me.RadioButton69.Name = "RadioButton69"
        Me.RadioButton69.Size = New System.Drawing.Size(168, 20)
        Me.RadioButton69.TabIndex = 394
        Me.RadioButton69.TabStop = True
        Me.RadioButton69.Text = "Gestion de Soportes"
        Me.RadioButton69.UseVisualStyleBackColor = True
        '
        'DataGridView15
        '
        Me.DataGridView15.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView15.Location = New System.Drawing.Point(18, 77)
        Me.DataGridView15.Name = "DataGridView15"
        Me.DataGridView15.Size = New System.Drawing.Size(942, 363)
        Me.DataGridView15.TabIndex = 397
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel30.Controls.Add(Me.Label262)
        Me.Panel30.Controls.Add(Me.Button96)
        Me.Panel30.Controls.Add(Me.Button95)
        Me.Panel30.Controls.Add(Me.ComboBox95)
        Me.Panel30.Controls.Add(Me.ComboBox93)
        Me.Panel30.Controls.Add(Me.DateTimePicker23)
        Me.Panel30.Controls.Add(Me.DateTimePicker22)
        Me.Panel30.Controls.Add(Me.ComboBox94)
        Me.Panel30.Controls.Add(Me.Button90)
        Me.Panel30.Controls.Add(Me.CheckBox7)
        Me.Panel30.Controls.Add(Me.CheckBox6)
        Me.Panel30.Controls.Add(Me.Button84)
        Me.Panel30.Controls.Add(Me.DateTimePicker18)
        Me.Panel30.Controls.Add(Me.Label261)
        Me.Panel30.Controls.Add(Me.Button79)
        Me.Panel30.Controls.Add(Me.Label254)
        Me.Panel30.Controls.Add(Me.ComboBox87)
        Me.Panel30.Controls.Add(Me.Label253)
        Me.Panel30.Controls.Add(Me.ComboBox86)
        Me.Panel30.Controls.Add(Me.DateTimePicker17)
        Me.Panel30.Controls.Add(Me.Label252)
        Me.Panel30.Controls.Add(Me.Button78)
        Me.Panel30.Controls.Add(Me.Label251)
        Me.Panel30.Location = New System.Drawing.Point(11, 499)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(340, 297)
        Me.Panel30.TabIndex = 469
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.Location = New System.Drawing.Point(253, 142)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(38, 16)
        Me.Label262.TabIndex = 492
        Me.Label262.Text = "PDF"
        '
        'Button96
        '
        Me.Button96.BackColor = System.Drawing.SystemColors.Control
        Me.Button96.BackgroundImage = My.Resources.Resources.boton_down
        Me.Button96.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button96.Location = New System.Drawing.Point(293, 136)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(29, 27)
        Me.Button96.TabIndex = 491
        Me.Button96.UseVisualStyleBackColor = False
        '
        'Button95
        '
        Me.Button95.BackColor = System.Drawing.SystemColors.Control
        Me.Button95.BackgroundImage = My.Resources.Resources.boton_up1
        Me.Button95.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button95.Location = New System.Drawing.Point(223, 136)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(29, 27)
        Me.Button95.TabIndex = 490
        Me.Button95.UseVisualStyleBackColor = False
        '
        'ComboBox95
        '
        Me.ComboBox95.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox95.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox95.FormattingEnabled = True
        Me.ComboBox95.Location = New System.Drawing.Point(142, 253)
        Me.ComboBox95.Name = "ComboBox95"
        Me.ComboBox95.Size = New System.Drawing.Size(111, 24)
        Me.ComboBox95.TabIndex = 471
        '
        'ComboBox93
        '
        Me.ComboBox93.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox93.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox93.FormattingEnabled = True
        Me.ComboBox93.Location = New System.Drawing.Point(20, 253)
        Me.ComboBox93.Name = "ComboBox93"
        Me.ComboBox93.Size = New System.Drawing.Size(111, 24)
        Me.ComboBox93.TabIndex = 470
        '
        'DateTimePicker23
        '
        Me.DateTimePicker23.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker23.Location = New System.Drawing.Point(142, 227)
        Me.DateTimePicker23.Name = "DateTimePicker23"
        Me.DateTimePicker23.Size = New System.Drawing.Size(111, 20)
        Me.DateTimePicker23.TabIndex = 469
        '
        'DateTimePicker22
        '
        Me.DateTimePicker22.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker22.Location = New System.Drawing.Point(20, 227)
        Me.DateTimePicker22.Name = "DateTimePicker22"
        Me.DateTimePicker22.Size = New System.Drawing.Size(111, 20)
        Me.DateTimePicker22.TabIndex = 468
        '
        'ComboBox94
        '
        Me.ComboBox94.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox94.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox94.FormattingEnabled = True
        Me.ComboBox94.Location = New System.Drawing.Point(188, 6)
        Me.ComboBox94.Name = "ComboBox94"
        Me.ComboBox94.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox94.TabIndex = 467
        '
        'Button90
        '
        Me.Button90.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.Location = New System.Drawing.Point(266, 227)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(56, 50)
        Me.Button90.TabIndex = 466
        Me.Button90.Text = "Ensayada"
        Me.Button90.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(142, 204)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(49, 17)
        Me.CheckBox7.TabIndex = 465
        Me.CheckBox7.Text = "L.P."
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(20, 204)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox6.TabIndex = 464
        Me.CheckBox6.Text = "Insp. Visual"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button84.Location = New System.Drawing.Point(223, 173)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(99, 28)
        Me.Button84.TabIndex = 461
        Me.Button84.Text = "Fabricada"
        Me.Button84.UseVisualStyleBackColor = False
        '
        'DateTimePicker18
        '
        Me.DateTimePicker18.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker18.Location = New System.Drawing.Point(106, 178)
        Me.DateTimePicker18.Name = "DateTimePicker18"
        Me.DateTimePicker18.Size = New System.Drawing.Size(111, 20)
        Me.DateTimePicker18.TabIndex = 460
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label261.Location = New System.Drawing.Point(22, 180)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(79, 16)
        Me.Label261.TabIndex = 459
        Me.Label261.Text = "Fabricada"
        '
        'Button79
        '
        Me.Button79.BackColor = System.Drawing.Color.Cyan
        Me.Button79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button79.Location = New System.Drawing.Point(129, 136)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(88, 28)
        Me.Button79.TabIndex = 458
        Me.Button79.Text = "Imprimir"
        Me.Button79.UseVisualStyleBackColor = False
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.Location = New System.Drawing.Point(21, 109)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(58, 16)
        Me.Label254.TabIndex = 457
        Me.Label254.Text = "Tubero"
        '
        'ComboBox87
        '
        Me.ComboBox87.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox87.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox87.FormattingEnabled = True
        Me.ComboBox87.Location = New System.Drawing.Point(99, 106)
        Me.ComboBox87.Name = "ComboBox87"
        Me.ComboBox87.Size = New System.Drawing.Size(223, 24)
        Me.ComboBox87.TabIndex = 456
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.Location = New System.Drawing.Point(21, 77)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(72, 16)
        Me.Label253.TabIndex = 455
        Me.Label253.Text = "Soldador"
        '
        'ComboBox86
        '
        Me.ComboBox86.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox86.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox86.FormattingEnabled = True
        Me.ComboBox86.Location = New System.Drawing.Point(99, 74)
        Me.ComboBox86.Name = "ComboBox86"
        Me.ComboBox86.Size = New System.Drawing.Size(223, 24)
        Me.ComboBox86.TabIndex = 454
        '
        'DateTimePicker17
        '
        Me.DateTimePicker17.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker17.Location = New System.Drawing.Point(192, 40)
        Me.DateTimePicker17.Name = "DateTimePicker17"
        Me.DateTimePicker17.Size = New System.Drawing.Size(130, 20)
        Me.DateTimePicker17.TabIndex = 453
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.Location = New System.Drawing.Point(21, 42)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(126, 16)
        Me.Label252.TabIndex = 452
        Me.Label252.Text = "Fecha a Fabricar"
        '
        'Button78
        '
        Me.Button78.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button78.Location = New System.Drawing.Point(24, 136)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(88, 28)
        Me.Button78.TabIndex = 451
        Me.Button78.Text = "Crear"
        Me.Button78.UseVisualStyleBackColor = False
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label251.Location = New System.Drawing.Point(21, 9)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(130, 16)
        Me.Label251.TabIndex = 450
        Me.Label251.Text = "Número de Orden"
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.Location = New System.Drawing.Point(11, 476)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(158, 16)
        Me.Label250.TabIndex = 457
        Me.Label250.Text = "Orden de Fabricación"
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label246.Location = New System.Drawing.Point(990, 248)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(271, 16)
        Me.Label246.TabIndex = 456
        Me.Label246.Text = "Datos de Fabricación (en mm y en Kg)"
        '
        'Panel28
        '
        Me.Panel28.AutoScroll = True
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel28.Location = New System.Drawing.Point(991, 271)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(343, 525)
        Me.Panel28.TabIndex = 468
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.DataGridView21)
        Me.TabPage16.Controls.Add(Me.DataGridView19)
        Me.TabPage16.Controls.Add(Me.DataGridView18)
        Me.TabPage16.Location = New System.Drawing.Point(4, 25)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage16.TabIndex = 12
        Me.TabPage16.Text = "Vista Isométrico"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'DataGridView21
        '
        Me.DataGridView21.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView21.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView21.Location = New System.Drawing.Point(909, 310)
        Me.DataGridView21.Name = "DataGridView21"
        Me.DataGridView21.Size = New System.Drawing.Size(868, 344)
        Me.DataGridView21.TabIndex = 2
        Me.DataGridView21.Visible = False
        '
        'DataGridView19
        '
        Me.DataGridView19.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView19.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView19.Location = New System.Drawing.Point(844, 24)
        Me.DataGridView19.Name = "DataGridView19"
        Me.DataGridView19.Size = New System.Drawing.Size(950, 237)
        Me.DataGridView19.TabIndex = 1
        Me.DataGridView19.Visible = False
        '
        'DataGridView18
        '
        Me.DataGridView18.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView18.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView18.Location = New System.Drawing.Point(25, 24)
        Me.DataGridView18.Name = "DataGridView18"
        Me.DataGridView18.Size = New System.Drawing.Size(669, 344)
        Me.DataGridView18.TabIndex = 0
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.SplitContainer2)
        Me.TabPage17.Controls.Add(Me.SplitContainer1)
        Me.TabPage17.Location = New System.Drawing.Point(4, 25)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage17.TabIndex = 13
        Me.TabPage17.Text = "Materiales y Producción"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Location = New System.Drawing.Point(15, 252)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer10)
        Me.SplitContainer2.Size = New System.Drawing.Size(1779, 392)
        Me.SplitContainer2.SplitterDistance = 399
        Me.SplitContainer2.TabIndex = 105
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer19)
        Me.SplitContainer3.Size = New System.Drawing.Size(399, 392)
        Me.SplitContainer3.SplitterDistance = 195
        Me.SplitContainer3.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.DataGridView24)
        Me.SplitContainer4.Size = New System.Drawing.Size(399, 195)
        Me.SplitContainer4.SplitterDistance = 38
        Me.SplitContainer4.TabIndex = 0
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Button117)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer16)
        Me.SplitContainer5.Size = New System.Drawing.Size(399, 38)
        Me.SplitContainer5.SplitterDistance = 96
        Me.SplitContainer5.TabIndex = 0
        '
        'Button117
        '
        Me.Button117.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button117.Location = New System.Drawing.Point(0, 0)
        Me.Button117.Name = "Button117"
        Me.Button117.Size = New System.Drawing.Size(96, 38)
        Me.Button117.TabIndex = 100
        Me.Button117.Text = "Lista 1º Nivel"
        Me.Button117.UseVisualStyleBackColor = True
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer16.Name = "SplitContainer16"
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.TextBox64)
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.SplitContainer17)
        Me.SplitContainer16.Size = New System.Drawing.Size(299, 38)
        Me.SplitContainer16.SplitterDistance = 175
        Me.SplitContainer16.TabIndex = 0
        '
        'TextBox64
        '
        Me.TextBox64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox64.Location = New System.Drawing.Point(0, 0)
        Me.TextBox64.Multiline = True
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(175, 38)
        Me.TextBox64.TabIndex = 17
        '
        'SplitContainer17
        '
        Me.SplitContainer17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer17.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer17.Name = "SplitContainer17"
        '
        'SplitContainer17.Panel1
        '
        Me.SplitContainer17.Panel1.Controls.Add(Me.Button101)
        '
        'SplitContainer17.Panel2
        '
        Me.SplitContainer17.Panel2.Controls.Add(Me.RadioButton76)
        Me.SplitContainer17.Panel2.Controls.Add(Me.RadioButton77)
        Me.SplitContainer17.Size = New System.Drawing.Size(120, 38)
        Me.SplitContainer17.SplitterDistance = 33
        Me.SplitContainer17.TabIndex = 0
        '
        'Button101
        '
        Me.Button101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button101.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button101.Location = New System.Drawing.Point(0, 0)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(33, 38)
        Me.Button101.TabIndex = 100
        Me.Button101.Text = "+"
        Me.Button101.UseVisualStyleBackColor = True
        '
        'RadioButton76
        '
        Me.RadioButton76.AutoSize = True
        Me.RadioButton76.Location = New System.Drawing.Point(11, 18)
        Me.RadioButton76.Name = "RadioButton76"
        Me.RadioButton76.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton76.TabIndex = 2
        Me.RadioButton76.Text = "Interna"
        Me.RadioButton76.UseVisualStyleBackColor = True
        '
        'RadioButton77
        '
        Me.RadioButton77.AutoSize = True
        Me.RadioButton77.Checked = True
        Me.RadioButton77.Location = New System.Drawing.Point(11, 3)
        Me.RadioButton77.Name = "RadioButton77"
        Me.RadioButton77.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton77.TabIndex = 1
        Me.RadioButton77.TabStop = True
        Me.RadioButton77.Text = "Cliente"
        Me.RadioButton77.UseVisualStyleBackColor = True
        '
        'DataGridView24
        '
        Me.DataGridView24.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView24.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView24.Name = "DataGridView24"
        Me.DataGridView24.Size = New System.Drawing.Size(399, 153)
        Me.DataGridView24.TabIndex = 2
        '
        'SplitContainer19
        '
        Me.SplitContainer19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer19.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer19.Name = "SplitContainer19"
        Me.SplitContainer19.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer19.Panel1
        '
        Me.SplitContainer19.Panel1.Controls.Add(Me.SplitContainer20)
        '
        'SplitContainer19.Panel2
        '
        Me.SplitContainer19.Panel2.Controls.Add(Me.DataGridView25)
        Me.SplitContainer19.Size = New System.Drawing.Size(399, 193)
        Me.SplitContainer19.SplitterDistance = 37
        Me.SplitContainer19.TabIndex = 1
        '
        'SplitContainer20
        '
        Me.SplitContainer20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer20.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer20.Name = "SplitContainer20"
        '
        'SplitContainer20.Panel1
        '
        Me.SplitContainer20.Panel1.Controls.Add(Me.Button119)
        '
        'SplitContainer20.Panel2
        '
        Me.SplitContainer20.Panel2.Controls.Add(Me.SplitContainer21)
        Me.SplitContainer20.Size = New System.Drawing.Size(399, 37)
        Me.SplitContainer20.SplitterDistance = 96
        Me.SplitContainer20.TabIndex = 0
        '
        'Button119
        '
        Me.Button119.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button119.Location = New System.Drawing.Point(0, 0)
        Me.Button119.Name = "Button119"
        Me.Button119.Size = New System.Drawing.Size(96, 37)
        Me.Button119.TabIndex = 100
        Me.Button119.Text = "Lista 2º Nivel"
        Me.Button119.UseVisualStyleBackColor = True
        '
        'SplitContainer21
        '
        Me.SplitContainer21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer21.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer21.Name = "SplitContainer21"
        '
        'SplitContainer21.Panel1
        '
        Me.SplitContainer21.Panel1.Controls.Add(Me.TextBox72)
        '
        'SplitContainer21.Panel2
        '
        Me.SplitContainer21.Panel2.Controls.Add(Me.SplitContainer22)
        Me.SplitContainer21.Size = New System.Drawing.Size(299, 37)
        Me.SplitContainer21.SplitterDistance = 175
        Me.SplitContainer21.TabIndex = 0
        '
        'TextBox72
        '
        Me.TextBox72.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox72.Location = New System.Drawing.Point(0, 0)
        Me.TextBox72.Multiline = True
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(175, 37)
        Me.TextBox72.TabIndex = 17
        '
        'SplitContainer22
        '
        Me.SplitContainer22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer22.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer22.Name = "SplitContainer22"
        '
        'SplitContainer22.Panel1
        '
        Me.SplitContainer22.Panel1.Controls.Add(Me.Button120)
        '
        'SplitContainer22.Panel2
        '
        Me.SplitContainer22.Panel2.Controls.Add(Me.Button102)
        Me.SplitContainer22.Size = New System.Drawing.Size(120, 37)
        Me.SplitContainer22.SplitterDistance = 32
        Me.SplitContainer22.TabIndex = 0
        '
        'Button120
        '
        Me.Button120.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button120.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button120.Location = New System.Drawing.Point(0, 0)
        Me.Button120.Name = "Button120"
        Me.Button120.Size = New System.Drawing.Size(32, 37)
        Me.Button120.TabIndex = 100
        Me.Button120.Text = "+"
        Me.Button120.UseVisualStyleBackColor = True
        '
        'Button102
        '
        Me.Button102.BackColor = System.Drawing.SystemColors.Control
        Me.Button102.BackgroundImage = My.Resources.Resources.boton_down
        Me.Button102.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button102.Location = New System.Drawing.Point(36, 0)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(48, 38)
        Me.Button102.TabIndex = 490
        Me.Button102.UseVisualStyleBackColor = False
        '
        'DataGridView25
        '
        Me.DataGridView25.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView25.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView25.Name = "DataGridView25"
        Me.DataGridView25.Size = New System.Drawing.Size(399, 152)
        Me.DataGridView25.TabIndex = 2
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.SplitContainer23)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel55)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel54)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel53)
        Me.SplitContainer10.Panel1.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel48)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel47)
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel49)
        Me.SplitContainer10.Panel1.Controls.Add(Me.SplitContainer6)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.DataGridView23)
    End Sub

End Class
