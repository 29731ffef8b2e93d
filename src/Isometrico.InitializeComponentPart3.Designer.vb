Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(6, 43)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(73, 22)
        Me.TextBox4.TabIndex = 17
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label196)
        Me.GroupBox1.Controls.Add(Me.TextBox16)
        Me.GroupBox1.Controls.Add(Me.ComboBox63)
        Me.GroupBox1.Controls.Add(Me.Label122)
        Me.GroupBox1.Controls.Add(Me.ComboBox20)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Controls.Add(Me.ComboBox59)
        Me.GroupBox1.Controls.Add(Me.Label97)
        Me.GroupBox1.Controls.Add(Me.Button51)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.ComboBox15)
        Me.GroupBox1.Controls.Add(Me.ComboBox16)
        Me.GroupBox1.Controls.Add(Me.ComboBox17)
        Me.GroupBox1.Controls.Add(Me.ComboBox18)
        Me.GroupBox1.Controls.Add(Me.ComboBox19)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(469, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(830, 656)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Crear Uniones"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.Location = New System.Drawing.Point(737, 86)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(65, 15)
        Me.Label196.TabIndex = 53
        Me.Label196.Text = "Nº inicial"
        Me.ToolTip1.SetToolTip(Me.Label196, "Indicar la cantidad de uniones a crear")
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox16.Location = New System.Drawing.Point(737, 104)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(67, 21)
        Me.TextBox16.TabIndex = 52
        '
        'ComboBox63
        '
        Me.ComboBox63.BackColor = System.Drawing.Color.White
        Me.ComboBox63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox63.FormattingEnabled = True
        Me.ComboBox63.Location = New System.Drawing.Point(548, 47)
        Me.ComboBox63.Name = "ComboBox63"
        Me.ComboBox63.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox63.TabIndex = 51
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(468, 27)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(60, 16)
        Me.Label122.TabIndex = 50
        Me.Label122.Text = "Circuito"
        '
        'ComboBox20
        '
        Me.ComboBox20.BackColor = System.Drawing.Color.White
        Me.ComboBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Location = New System.Drawing.Point(471, 46)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox20.TabIndex = 49
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(391, 27)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(64, 16)
        Me.Label107.TabIndex = 48
        Me.Label107.Text = "Material"
        '
        'ComboBox59
        '
        Me.ComboBox59.BackColor = System.Drawing.Color.White
        Me.ComboBox59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox59.FormattingEnabled = True
        Me.ComboBox59.Location = New System.Drawing.Point(394, 45)
        Me.ComboBox59.Name = "ComboBox59"
        Me.ComboBox59.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox59.TabIndex = 47
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(562, 27)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(49, 16)
        Me.Label97.TabIndex = 46
        Me.Label97.Text = "Spool"
        Me.ToolTip1.SetToolTip(Me.Label97, "Indicar la cantidad de uniones a crear")
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.Gray
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Location = New System.Drawing.Point(531, 92)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(84, 32)
        Me.Button51.TabIndex = 4
        Me.Button51.Text = "Eliminar"
        Me.Button51.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Gray
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(430, 92)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(84, 32)
        Me.Button8.TabIndex = 44
        Me.Button8.Text = "Crear"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 131)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(818, 519)
        Me.DataGridView1.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(644, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 16)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Pulg. Equiv."
        Me.ToolTip1.SetToolTip(Me.Label18, "Indicar la cantidad de uniones a crear")
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(647, 46)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(73, 22)
        Me.TextBox6.TabIndex = 42
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(323, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 16)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Rating"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(237, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 16)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Schedule"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(160, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 16)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Ubicación"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(82, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 16)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Tipo Unión"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 16)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "Diámetro"
        '
        'ComboBox15
        '
        Me.ComboBox15.BackColor = System.Drawing.Color.White
        Me.ComboBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(317, 46)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox15.TabIndex = 35
        '
        'ComboBox16
        '
        Me.ComboBox16.BackColor = System.Drawing.Color.White
        Me.ComboBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(240, 47)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox16.TabIndex = 34
        '
        'ComboBox17
        '
        Me.ComboBox17.BackColor = System.Drawing.Color.White
        Me.ComboBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(163, 46)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox17.TabIndex = 33
        '
        'ComboBox18
        '
        Me.ComboBox18.BackColor = System.Drawing.Color.White
        Me.ComboBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Location = New System.Drawing.Point(86, 47)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox18.TabIndex = 32
        '
        'ComboBox19
        '
        Me.ComboBox19.BackColor = System.Drawing.Color.White
        Me.ComboBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(9, 47)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(71, 24)
        Me.ComboBox19.TabIndex = 31
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Gray
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(309, 92)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(84, 32)
        Me.Button9.TabIndex = 12
        Me.Button9.Text = "Borrar"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(644, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(87, 24)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Uniones"
        Me.ToolTip1.SetToolTip(Me.Label26, "Indicar la cantidad de uniones a crear")
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Gray
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(218, 92)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(84, 32)
        Me.Button10.TabIndex = 11
        Me.Button10.Text = "Cambiar"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(647, 104)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(84, 21)
        Me.TextBox5.TabIndex = 27
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Gray
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(127, 92)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(84, 32)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "Añadir"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox18)
        Me.TabPage3.Controls.Add(Me.TabControl4)
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "END's"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.RichTextBox12)
        Me.GroupBox18.Controls.Add(Me.RichTextBox11)
        Me.GroupBox18.Controls.Add(Me.RichTextBox10)
        Me.GroupBox18.Controls.Add(Me.RichTextBox9)
        Me.GroupBox18.Controls.Add(Me.RichTextBox8)
        Me.GroupBox18.Controls.Add(Me.RichTextBox7)
        Me.GroupBox18.Controls.Add(Me.RichTextBox6)
        Me.GroupBox18.Controls.Add(Me.RichTextBox5)
        Me.GroupBox18.Controls.Add(Me.RichTextBox4)
        Me.GroupBox18.Controls.Add(Me.RichTextBox3)
        Me.GroupBox18.Controls.Add(Me.RichTextBox2)
        Me.GroupBox18.Controls.Add(Me.RichTextBox1)
        Me.GroupBox18.Controls.Add(Me.Label61)
        Me.GroupBox18.Controls.Add(Me.Label60)
        Me.GroupBox18.Controls.Add(Me.Label59)
        Me.GroupBox18.Controls.Add(Me.Label58)
        Me.GroupBox18.Controls.Add(Me.Label57)
        Me.GroupBox18.Controls.Add(Me.Label56)
        Me.GroupBox18.Controls.Add(Me.Label55)
        Me.GroupBox18.Controls.Add(Me.Label54)
        Me.GroupBox18.Controls.Add(Me.Label53)
        Me.GroupBox18.Controls.Add(Me.Label52)
        Me.GroupBox18.Controls.Add(Me.Label51)
        Me.GroupBox18.Controls.Add(Me.Label50)
        Me.GroupBox18.Location = New System.Drawing.Point(1608, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(211, 695)
        Me.GroupBox18.TabIndex = 3
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "END Unión"
        '
        'RichTextBox12
        '
        Me.RichTextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox12.Location = New System.Drawing.Point(6, 651)
        Me.RichTextBox12.Name = "RichTextBox12"
        Me.RichTextBox12.ReadOnly = True
        Me.RichTextBox12.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox12.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox12.TabIndex = 150
        Me.RichTextBox12.Text = ""
        '
        'RichTextBox11
        '
        Me.RichTextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox11.Location = New System.Drawing.Point(6, 596)
        Me.RichTextBox11.Name = "RichTextBox11"
        Me.RichTextBox11.ReadOnly = True
        Me.RichTextBox11.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox11.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox11.TabIndex = 149
        Me.RichTextBox11.Text = ""
        '
        'RichTextBox10
        '
        Me.RichTextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox10.Location = New System.Drawing.Point(6, 540)
        Me.RichTextBox10.Name = "RichTextBox10"
        Me.RichTextBox10.ReadOnly = True
        Me.RichTextBox10.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox10.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox10.TabIndex = 148
        Me.RichTextBox10.Text = ""
        '
        'RichTextBox9
        '
        Me.RichTextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox9.Location = New System.Drawing.Point(6, 482)
        Me.RichTextBox9.Name = "RichTextBox9"
        Me.RichTextBox9.ReadOnly = True
        Me.RichTextBox9.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox9.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox9.TabIndex = 147
        Me.RichTextBox9.Text = ""
        '
        'RichTextBox8
        '
        Me.RichTextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox8.Location = New System.Drawing.Point(6, 425)
        Me.RichTextBox8.Name = "RichTextBox8"
        Me.RichTextBox8.ReadOnly = True
        Me.RichTextBox8.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox8.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox8.TabIndex = 146
        Me.RichTextBox8.Text = ""
        '
        'RichTextBox7
        '
        Me.RichTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox7.Location = New System.Drawing.Point(6, 371)
        Me.RichTextBox7.Name = "RichTextBox7"
        Me.RichTextBox7.ReadOnly = True
        Me.RichTextBox7.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox7.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox7.TabIndex = 145
        Me.RichTextBox7.Text = ""
        '
        'RichTextBox6
        '
        Me.RichTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox6.Location = New System.Drawing.Point(6, 314)
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.ReadOnly = True
        Me.RichTextBox6.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox6.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox6.TabIndex = 144
        Me.RichTextBox6.Text = ""
        '
        'RichTextBox5
        '
        Me.RichTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox5.Location = New System.Drawing.Point(6, 260)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.ReadOnly = True
        Me.RichTextBox5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox5.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox5.TabIndex = 143
        Me.RichTextBox5.Text = ""
        '
        'RichTextBox4
        '
        Me.RichTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox4.Location = New System.Drawing.Point(6, 204)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ReadOnly = True
        Me.RichTextBox4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox4.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox4.TabIndex = 142
        Me.RichTextBox4.Text = ""
        '
        'RichTextBox3
        '
        Me.RichTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox3.Location = New System.Drawing.Point(6, 148)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox3.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox3.TabIndex = 141
        Me.RichTextBox3.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(6, 95)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox2.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox2.TabIndex = 140
        Me.RichTextBox2.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox1.TabIndex = 139
        Me.RichTextBox1.Text = ""
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(6, 633)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(88, 15)
        Me.Label61.TabIndex = 23
        Me.Label61.Text = "nueva asign."
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(6, 577)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(49, 15)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "Ferrita"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(6, 520)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(44, 15)
        Me.Label59.TabIndex = 19
        Me.Label59.Text = "I.P.M."
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(6, 407)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 15)
        Me.Label58.TabIndex = 17
        Me.Label58.Text = "P.M."
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(6, 464)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(26, 15)
        Me.Label57.TabIndex = 15
        Me.Label57.Text = "US"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(6, 296)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(68, 15)
        Me.Label56.TabIndex = 13
        Me.Label56.Text = "L.P. Final"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(6, 353)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(60, 15)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "Durezas"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(6, 242)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(50, 15)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "RxDTT"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(6, 186)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(77, 15)
        Me.Label53.TabIndex = 7
        Me.Label53.Text = "Trat. Térm."
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(6, 130)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 15)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "RxATT"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(6, 75)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(68, 15)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "L.P. Bisel"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(6, 22)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(46, 15)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Visual"
        '
        'TabControl4
        '
        Me.TabControl4.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl4.Controls.Add(Me.TabPage19)
        Me.TabControl4.Location = New System.Drawing.Point(6, 6)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(1579, 202)
        Me.TabControl4.TabIndex = 2
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage19.Controls.Add(Me.Button34)
        Me.TabPage19.Controls.Add(Me.Button56)
        Me.TabPage19.Controls.Add(Me.GroupBox14)
        Me.TabPage19.Controls.Add(Me.Button55)
        Me.TabPage19.Controls.Add(Me.GroupBox11)
        Me.TabPage19.Controls.Add(Me.Button49)
        Me.TabPage19.Controls.Add(Me.Button14)
        Me.TabPage19.Controls.Add(Me.Label32)
        Me.TabPage19.Controls.Add(Me.DateTimePicker9)
        Me.TabPage19.Controls.Add(Me.Label29)
        Me.TabPage19.Controls.Add(Me.ComboBox22)
        Me.TabPage19.Controls.Add(Me.Button33)
        Me.TabPage19.Controls.Add(Me.DateTimePicker7)
        Me.TabPage19.Controls.Add(Me.Label30)
        Me.TabPage19.Controls.Add(Me.Label31)
        Me.TabPage19.Controls.Add(Me.ComboBox21)
        Me.TabPage19.Location = New System.Drawing.Point(4, 25)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(1571, 173)
        Me.TabPage19.TabIndex = 0
        Me.TabPage19.Text = "Gestion de  ensayos"
        '
        'Button34
        '
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(653, 6)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(84, 32)
        Me.Button34.TabIndex = 137
        Me.Button34.Text = "Consultar"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.Location = New System.Drawing.Point(558, 87)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(84, 32)
        Me.Button56.TabIndex = 29
        Me.Button56.Text = "Buscar"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.RadioButton4)
        Me.GroupBox14.Controls.Add(Me.RadioButton3)
        Me.GroupBox14.Controls.Add(Me.RadioButton2)
        Me.GroupBox14.Controls.Add(Me.RadioButton1)
        Me.GroupBox14.Location = New System.Drawing.Point(779, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(106, 117)
        Me.GroupBox14.TabIndex = 27
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Ventana"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(6, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Noche"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(6, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(58, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Tarde"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "1/2 día"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(6, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Mañana"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.Location = New System.Drawing.Point(652, 47)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(84, 32)
        Me.Button55.TabIndex = 26
        Me.Button55.Text = "Ver"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox11.Controls.Add(Me.Button38)
        Me.GroupBox11.Controls.Add(Me.Button7)
        Me.GroupBox11.Controls.Add(Me.Button12)
        Me.GroupBox11.Controls.Add(Me.CheckBox4)
        Me.GroupBox11.Controls.Add(Me.Button6)
        Me.GroupBox11.Controls.Add(Me.Label44)
        Me.GroupBox11.Controls.Add(Me.ComboBox29)
        Me.GroupBox11.Controls.Add(Me.ComboBox14)
        Me.GroupBox11.Controls.Add(Me.Button58)
        Me.GroupBox11.Controls.Add(Me.Button60)
        Me.GroupBox11.Controls.Add(Me.Button59)
        Me.GroupBox11.Controls.Add(Me.TextBox20)
        Me.GroupBox11.Controls.Add(Me.Label110)
        Me.GroupBox11.Controls.Add(Me.Label109)
        Me.GroupBox11.Controls.Add(Me.Label99)
        Me.GroupBox11.Controls.Add(Me.Button53)
        Me.GroupBox11.Controls.Add(Me.Label100)
        Me.GroupBox11.Controls.Add(Me.DateTimePicker6)
        Me.GroupBox11.Controls.Add(Me.ComboBox54)
        Me.GroupBox11.Location = New System.Drawing.Point(911, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(646, 155)
        Me.GroupBox11.TabIndex = 25
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Añadir Informes"
        '
        'Button38
        '
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(554, 41)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(84, 33)
        Me.Button38.TabIndex = 128
        Me.Button38.Text = "Subir Pdf"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(554, 79)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(84, 32)
        Me.Button7.TabIndex = 127
        Me.Button7.Text = "Ver Pdf"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(464, 78)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(84, 32)
        Me.Button12.TabIndex = 126
        Me.Button12.Text = "Desglose"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(457, 18)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(166, 19)
        Me.CheckBox4.TabIndex = 125
        Me.CheckBox4.Text = "Resultado Provisional"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(259, 124)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(29, 27)
        Me.Button6.TabIndex = 124
        Me.Button6.Text = "x"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(1, 88)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 20)
        Me.Label44.TabIndex = 123
        Me.Label44.Text = "Laboratorio"
        '
        'ComboBox29
        '
        Me.ComboBox29.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox29.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(108, 83)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(260, 28)
        Me.ComboBox29.TabIndex = 122
        '
        'ComboBox14
        '
        Me.ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox14.ForeColor = System.Drawing.Color.Red
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(70, 125)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(113, 24)
        Me.ComboBox14.TabIndex = 121
        '
        'Button58
        '
        Me.Button58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.Location = New System.Drawing.Point(374, 78)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(84, 32)
        Me.Button58.TabIndex = 35
        Me.Button58.Text = "Buscar"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.Location = New System.Drawing.Point(224, 124)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(29, 27)
        Me.Button60.TabIndex = 34
        Me.Button60.Text = "B"
        Me.Button60.UseVisualStyleBackColor = False
        '
        'Button59
        '
        Me.Button59.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.Location = New System.Drawing.Point(189, 124)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(29, 27)
        Me.Button59.TabIndex = 33
        Me.Button59.Text = "+"
        Me.Button59.UseVisualStyleBackColor = False
        '
        'TextBox20
        '
        Me.TextBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox20.Location = New System.Drawing.Point(374, 124)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(82, 20)
        Me.TextBox20.TabIndex = 32
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(302, 130)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(68, 13)
        Me.Label110.TabIndex = 31
        Me.Label110.Text = "Nº Docum."
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(13, 130)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(51, 13)
        Me.Label109.TabIndex = 29
        Me.Label109.Text = "Carpeta"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(2, 26)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(65, 18)
        Me.Label99.TabIndex = 27
        Me.Label99.Text = "Informe"
        '
        'Button53
        '
        Me.Button53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.Location = New System.Drawing.Point(464, 42)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(84, 32)
        Me.Button53.TabIndex = 28
        Me.Button53.Text = "Añadir"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(314, 27)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(116, 18)
        Me.Label100.TabIndex = 25
        Me.Label100.Text = "Fecha Informe"
        '
        'DateTimePicker6
        '
        Me.DateTimePicker6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker6.Location = New System.Drawing.Point(318, 47)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePicker6.TabIndex = 24
        '
        'ComboBox54
        '
        Me.ComboBox54.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox54.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox54.FormattingEnabled = True
        Me.ComboBox54.Location = New System.Drawing.Point(6, 46)
        Me.ComboBox54.Name = "ComboBox54"
        Me.ComboBox54.Size = New System.Drawing.Size(306, 24)
        Me.ComboBox54.TabIndex = 26
        '
        'Button49
        '
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Location = New System.Drawing.Point(558, 6)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(84, 32)
        Me.Button49.TabIndex = 12
        Me.Button49.Text = "Crear"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(652, 88)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(84, 32)
        Me.Button14.TabIndex = 11
        Me.Button14.Text = "Imprimir"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 95)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(75, 20)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Remesa"
        '
        'DateTimePicker9
        '
        Me.DateTimePicker9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker9.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker9.Location = New System.Drawing.Point(119, 16)
        Me.DateTimePicker9.Name = "DateTimePicker9"
        Me.DateTimePicker9.Size = New System.Drawing.Size(140, 26)
        Me.DateTimePicker9.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(107, 20)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Fecha Aviso"
        '
        'ComboBox22
        '
        Me.ComboBox22.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox22.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox22.FormattingEnabled = True
        Me.ComboBox22.Location = New System.Drawing.Point(113, 91)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New System.Drawing.Size(421, 28)
        Me.ComboBox22.TabIndex = 9
        '
        'Button33
        '
        Me.Button33.Enabled = False
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(558, 124)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(178, 32)
        Me.Button33.TabIndex = 136
        Me.Button33.Text = "Buscar Remesa Por"
        Me.ToolTip1.SetToolTip(Me.Button33, "Puedes buscar una remesa por linea, isometrico o circuito")
        Me.Button33.UseVisualStyleBackColor = True
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker7.Location = New System.Drawing.Point(394, 16)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(140, 26)
        Me.DateTimePicker7.TabIndex = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(265, 21)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 20)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Fecha Ensayo"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label31.Location = New System.Drawing.Point(6, 59)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(101, 20)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Laboratorio"
        '
        'ComboBox21
        '
        Me.ComboBox21.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox21.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox21.FormattingEnabled = True
        Me.ComboBox21.Location = New System.Drawing.Point(113, 54)
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.Size = New System.Drawing.Size(260, 28)
        Me.ComboBox21.TabIndex = 7
        '
        'TabControl2
        '
        Me.TabControl2.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Location = New System.Drawing.Point(10, 214)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1571, 492)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Button64)
        Me.TabPage7.Controls.Add(Me.Label200)
        Me.TabPage7.Controls.Add(Me.TextBox54)
        Me.TabPage7.Controls.Add(Me.Button24)
        Me.TabPage7.Controls.Add(Me.Label139)
        Me.TabPage7.Controls.Add(Me.Panel3)
        Me.TabPage7.Controls.Add(Me.Label153)
        Me.TabPage7.Controls.Add(Me.Label140)
        Me.TabPage7.Controls.Add(Me.Label152)
        Me.TabPage7.Controls.Add(Me.Label151)
        Me.TabPage7.Controls.Add(Me.Label141)
        Me.TabPage7.Controls.Add(Me.Label150)
        Me.TabPage7.Controls.Add(Me.Label149)
        Me.TabPage7.Controls.Add(Me.Label142)
        Me.TabPage7.Controls.Add(Me.Label145)
        Me.TabPage7.Controls.Add(Me.Label144)
        Me.TabPage7.Controls.Add(Me.Label143)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(1563, 463)
        Me.TabPage7.TabIndex = 16
        Me.TabPage7.Text = "Marcar END"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button64.Location = New System.Drawing.Point(1463, 263)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(94, 32)
        Me.Button64.TabIndex = 141
        Me.Button64.Text = "Guardar"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.Location = New System.Drawing.Point(1265, 127)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(128, 13)
        Me.Label200.TabIndex = 140
        Me.Label200.Text = "Observaciones Unión"
        '
        'TextBox54
        '
        Me.TextBox54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox54.Location = New System.Drawing.Point(1266, 143)
        Me.TextBox54.Multiline = True
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(289, 107)
        Me.TextBox54.TabIndex = 139
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(1283, 47)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(238, 32)
        Me.Button24.TabIndex = 138
        Me.Button24.Text = "Generar Remesa Laboratorio"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(1164, 17)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(49, 15)
        Me.Label139.TabIndex = 137
        Me.Label139.Text = "Ferrita"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(37, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1212, 403)
        Me.Panel3.TabIndex = 125
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(24, 17)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(121, 13)
        Me.Label153.TabIndex = 126
        Me.Label153.Text = "Desglose Isometrico"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(1088, 17)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(44, 15)
        Me.Label140.TabIndex = 136
        Me.Label140.Text = "I.P.M."
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.Location = New System.Drawing.Point(363, 17)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(46, 15)
        Me.Label152.TabIndex = 127
        Me.Label152.Text = "Visual"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(429, 17)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(68, 15)
        Me.Label151.TabIndex = 128
        Me.Label151.Text = "L.P. Bisel"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(1010, 17)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(26, 15)
        Me.Label141.TabIndex = 135
        Me.Label141.Text = "US"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.Location = New System.Drawing.Point(522, 17)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(48, 15)
        Me.Label150.TabIndex = 129
        Me.Label150.Text = "RxATT"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.Location = New System.Drawing.Point(590, 17)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(77, 15)
        Me.Label149.TabIndex = 130
        Me.Label149.Text = "Trat. Térm."
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(926, 17)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(36, 15)
        Me.Label142.TabIndex = 134
        Me.Label142.Text = "P.M."
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.Location = New System.Drawing.Point(685, 17)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(50, 15)
        Me.Label145.TabIndex = 131
        Me.Label145.Text = "RxDTT"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(755, 17)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(68, 15)
        Me.Label144.TabIndex = 132
        Me.Label144.Text = "L.P. Final"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(844, 17)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(60, 15)
        Me.Label143.TabIndex = 133
        Me.Label143.Text = "Durezas"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label36)
        Me.TabPage8.Controls.Add(Me.ComboBox65)
    End Sub
End Class
