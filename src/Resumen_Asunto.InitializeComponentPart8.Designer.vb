Partial Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim DataGridViewCellStyle194 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle195 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle196 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle197 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle198 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle199 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle200 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle201 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ComboBox18.Location = New System.Drawing.Point(52, 25)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(128, 21)
        Me.ComboBox18.TabIndex = 499
        Me.ComboBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox11.TabIndex = 494
        Me.Panel207.Controls.Add(Me.SplitContainer14)
        Me.Panel207.Location = New System.Drawing.Point(4, 444)
        Me.Panel207.Name = "Panel207"
        Me.Panel207.Size = New System.Drawing.Size(353, 49)
        Me.Panel207.TabIndex = 8
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer14.SplitterDistance = 169
        Me.SplitContainer14.TabIndex = 0
        Me.Panel204.Controls.Add(Me.SplitContainer11)
        Me.Panel204.Location = New System.Drawing.Point(4, 346)
        Me.Panel204.Name = "Panel204"
        Me.Panel204.Size = New System.Drawing.Size(353, 49)
        Me.Panel204.TabIndex = 6
        Me.SplitContainer11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer11.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer11.Name = "SplitContainer11"
        Me.SplitContainer11.Panel1.Controls.Add(Me.Button46)
        Me.SplitContainer11.Panel2.Controls.Add(Me.ComboBox16)
        Me.SplitContainer11.Panel2.Controls.Add(Me.ComboBox10)
        Me.SplitContainer11.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer11.SplitterDistance = 169
        Me.SplitContainer11.TabIndex = 0
        Me.Button46.BackColor = System.Drawing.Color.SkyBlue
        Me.Button46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button46.Location = New System.Drawing.Point(0, 0)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(169, 49)
        Me.Button46.TabIndex = 2
        Me.Button46.Text = "Jefe Equipo"
        Me.Button46.UseVisualStyleBackColor = False
        Me.ComboBox16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(52, 25)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(128, 21)
        Me.ComboBox16.TabIndex = 499
        Me.ComboBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox10.TabIndex = 1
        Me.Panel205.Controls.Add(Me.SplitContainer12)
        Me.Panel205.Location = New System.Drawing.Point(4, 297)
        Me.Panel205.Name = "Panel205"
        Me.Panel205.Size = New System.Drawing.Size(353, 49)
        Me.Panel205.TabIndex = 5
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer12.Name = "SplitContainer12"
        Me.SplitContainer12.Panel1.Controls.Add(Me.Button43)
        Me.SplitContainer12.Panel2.Controls.Add(Me.ComboBox13)
        Me.SplitContainer12.Panel2.Controls.Add(Me.ComboBox9)
        Me.SplitContainer12.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer12.SplitterDistance = 169
        Me.SplitContainer12.TabIndex = 0
        Me.Button43.BackColor = System.Drawing.Color.SkyBlue
        Me.Button43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button43.Location = New System.Drawing.Point(0, 0)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(169, 49)
        Me.Button43.TabIndex = 1
        Me.Button43.Text = "N_ot"
        Me.Button43.UseVisualStyleBackColor = False
        Me.ComboBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(52, 25)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(128, 21)
        Me.ComboBox13.TabIndex = 499
        Me.ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox9.TabIndex = 1
        Me.Panel200.Controls.Add(Me.SplitContainer7)
        Me.Panel200.Location = New System.Drawing.Point(4, 248)
        Me.Panel200.Name = "Panel200"
        Me.Panel200.Size = New System.Drawing.Size(353, 49)
        Me.Panel200.TabIndex = 4
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Panel1.Controls.Add(Me.Button42)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ComboBox8)
        Me.SplitContainer7.Panel2.Controls.Add(Me.ComboBox14)
        Me.SplitContainer7.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer7.SplitterDistance = 169
        Me.SplitContainer7.TabIndex = 0
        Me.Button42.BackColor = System.Drawing.Color.SkyBlue
        Me.Button42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button42.Location = New System.Drawing.Point(0, 0)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(169, 49)
        Me.Button42.TabIndex = 1
        Me.Button42.Text = "Cod. Improductivo"
        Me.Button42.UseVisualStyleBackColor = False
        Me.ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox8.TabIndex = 1
        Me.ComboBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(52, 25)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(128, 21)
        Me.ComboBox14.TabIndex = 498
        Me.Panel199.Controls.Add(Me.SplitContainer6)
        Me.Panel199.Location = New System.Drawing.Point(4, 101)
        Me.Panel199.Name = "Panel199"
        Me.Panel199.Size = New System.Drawing.Size(353, 49)
        Me.Panel199.TabIndex = 1
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Panel1.Controls.Add(Me.Button39)
        Me.SplitContainer6.Panel2.Controls.Add(Me.ComboBox7)
        Me.SplitContainer6.Panel2.Controls.Add(Me.ComboBox15)
        Me.SplitContainer6.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer6.SplitterDistance = 169
        Me.SplitContainer6.TabIndex = 0
        Me.Button39.BackColor = System.Drawing.Color.SkyBlue
        Me.Button39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button39.Location = New System.Drawing.Point(0, 0)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(169, 49)
        Me.Button39.TabIndex = 1
        Me.Button39.Text = "Empleado"
        Me.Button39.UseVisualStyleBackColor = False
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox7.TabIndex = 0
        Me.ComboBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(52, 25)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(128, 21)
        Me.ComboBox15.TabIndex = 496
        Me.Panel201.Controls.Add(Me.SplitContainer8)
        Me.Panel201.Location = New System.Drawing.Point(4, 199)
        Me.Panel201.Name = "Panel201"
        Me.Panel201.Size = New System.Drawing.Size(353, 49)
        Me.Panel201.TabIndex = 3
        Me.Panel201.Visible = False
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Panel1.Controls.Add(Me.Button41)
        Me.SplitContainer8.Panel2.Controls.Add(Me.DateTimePicker26)
        Me.SplitContainer8.Panel2.Controls.Add(Me.DateTimePicker22)
        Me.SplitContainer8.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer8.SplitterDistance = 169
        Me.SplitContainer8.TabIndex = 0
        Me.Button41.BackColor = System.Drawing.Color.SkyBlue
        Me.Button41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button41.Location = New System.Drawing.Point(0, 0)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(169, 49)
        Me.Button41.TabIndex = 1
        Me.Button41.Text = "Fin Periodo"
        Me.Button41.UseVisualStyleBackColor = False
        Me.DateTimePicker26.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker26.CalendarTitleBackColor = System.Drawing.SystemColors.ControlText
        Me.DateTimePicker26.CalendarTitleForeColor = System.Drawing.Color.Red
        Me.DateTimePicker26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker26.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker26.Location = New System.Drawing.Point(69, 25)
        Me.DateTimePicker26.Name = "DateTimePicker26"
        Me.DateTimePicker26.Size = New System.Drawing.Size(111, 21)
        Me.DateTimePicker26.TabIndex = 494
        Me.DateTimePicker22.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker22.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker22.Location = New System.Drawing.Point(0, 0)
        Me.DateTimePicker22.Name = "DateTimePicker22"
        Me.DateTimePicker22.Size = New System.Drawing.Size(180, 26)
        Me.DateTimePicker22.TabIndex = 492
        Me.Panel198.Controls.Add(Me.SplitContainer5)
        Me.Panel198.Location = New System.Drawing.Point(4, 52)
        Me.Panel198.Name = "Panel198"
        Me.Panel198.Size = New System.Drawing.Size(353, 49)
        Me.Panel198.TabIndex = 1
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Panel1.Controls.Add(Me.Button38)
        Me.SplitContainer5.Panel2.Controls.Add(Me.TextBox259)
        Me.SplitContainer5.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer5.SplitterDistance = 169
        Me.SplitContainer5.TabIndex = 0
        Me.Button38.BackColor = System.Drawing.Color.SkyBlue
        Me.Button38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button38.Location = New System.Drawing.Point(0, 0)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(169, 49)
        Me.Button38.TabIndex = 0
        Me.Button38.Text = "TOP"
        Me.Button38.UseVisualStyleBackColor = False
        Me.TextBox259.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox259.Location = New System.Drawing.Point(0, 0)
        Me.TextBox259.Multiline = True
        Me.TextBox259.Name = "TextBox259"
        Me.TextBox259.Size = New System.Drawing.Size(180, 49)
        Me.TextBox259.TabIndex = 0
        Me.Panel202.Controls.Add(Me.SplitContainer9)
        Me.Panel202.Location = New System.Drawing.Point(4, 150)
        Me.Panel202.Name = "Panel202"
        Me.Panel202.Size = New System.Drawing.Size(353, 49)
        Me.Panel202.TabIndex = 2
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.Panel1.Controls.Add(Me.Button40)
        Me.SplitContainer9.Panel2.Controls.Add(Me.DateTimePicker25)
        Me.SplitContainer9.Panel2.Controls.Add(Me.DateTimePicker21)
        Me.SplitContainer9.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer9.SplitterDistance = 169
        Me.SplitContainer9.TabIndex = 0
        Me.Button40.BackColor = System.Drawing.Color.SkyBlue
        Me.Button40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button40.Location = New System.Drawing.Point(0, 0)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(169, 49)
        Me.Button40.TabIndex = 1
        Me.Button40.Text = "Fecha"
        Me.Button40.UseVisualStyleBackColor = False
        Me.DateTimePicker25.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker25.CalendarTitleBackColor = System.Drawing.SystemColors.ControlText
        Me.DateTimePicker25.CalendarTitleForeColor = System.Drawing.Color.Red
        Me.DateTimePicker25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker25.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker25.Location = New System.Drawing.Point(69, 25)
        Me.DateTimePicker25.Name = "DateTimePicker25"
        Me.DateTimePicker25.Size = New System.Drawing.Size(111, 21)
        Me.DateTimePicker25.TabIndex = 493
        Me.DateTimePicker21.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker21.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker21.Location = New System.Drawing.Point(0, 0)
        Me.DateTimePicker21.Name = "DateTimePicker21"
        Me.DateTimePicker21.Size = New System.Drawing.Size(180, 26)
        Me.DateTimePicker21.TabIndex = 492
        Me.Panel197.Controls.Add(Me.SplitContainer4)
        Me.Panel197.Location = New System.Drawing.Point(4, 3)
        Me.Panel197.Name = "Panel197"
        Me.Panel197.Size = New System.Drawing.Size(353, 49)
        Me.Panel197.TabIndex = 0
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel209)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button44)
        Me.SplitContainer4.Size = New System.Drawing.Size(353, 49)
        Me.SplitContainer4.SplitterDistance = 169
        Me.SplitContainer4.TabIndex = 0
        Me.Panel209.Controls.Add(Me.RadioButton68)
        Me.Panel209.Controls.Add(Me.RadioButton69)
        Me.Panel209.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel209.Location = New System.Drawing.Point(0, 0)
        Me.Panel209.Name = "Panel209"
        Me.Panel209.Size = New System.Drawing.Size(169, 49)
        Me.Panel209.TabIndex = 452
        Me.RadioButton68.AutoSize = True
        Me.RadioButton68.Checked = True
        Me.RadioButton68.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton68.Location = New System.Drawing.Point(92, 14)
        Me.RadioButton68.Name = "RadioButton68"
        Me.RadioButton68.Size = New System.Drawing.Size(53, 24)
        Me.RadioButton68.TabIndex = 79
        Me.RadioButton68.TabStop = True
        Me.RadioButton68.Text = "Hcl"
        Me.RadioButton68.UseVisualStyleBackColor = True
        Me.RadioButton69.AutoSize = True
        Me.RadioButton69.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton69.Location = New System.Drawing.Point(28, 14)
        Me.RadioButton69.Name = "RadioButton69"
        Me.RadioButton69.Size = New System.Drawing.Size(46, 24)
        Me.RadioButton69.TabIndex = 78
        Me.RadioButton69.Text = "Hr"
        Me.RadioButton69.UseVisualStyleBackColor = True
        Me.Button44.BackColor = System.Drawing.Color.SkyBlue
        Me.Button44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button44.Location = New System.Drawing.Point(0, 0)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(180, 49)
        Me.Button44.TabIndex = 1
        Me.Button44.Text = "Mostrar"
        Me.Button44.UseVisualStyleBackColor = False
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer16)
        Me.SplitContainer3.Size = New System.Drawing.Size(963, 625)
        Me.SplitContainer3.SplitterDistance = 485
        Me.SplitContainer3.TabIndex = 0
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer16.Name = "SplitContainer16"
        Me.SplitContainer16.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer16.Panel1.Controls.Add(Me.SplitContainer17)
        Me.SplitContainer16.Panel2.Controls.Add(Me.DataGridView21)
        Me.SplitContainer16.Size = New System.Drawing.Size(485, 625)
        Me.SplitContainer16.SplitterDistance = 116
        Me.SplitContainer16.TabIndex = 0
        Me.SplitContainer17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer17.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer17.Name = "SplitContainer17"
        Me.SplitContainer17.Panel1.Controls.Add(Me.SplitContainer18)
        Me.SplitContainer17.Size = New System.Drawing.Size(485, 116)
        Me.SplitContainer17.SplitterDistance = 161
        Me.SplitContainer17.TabIndex = 0
        Me.SplitContainer18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer18.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer18.Name = "SplitContainer18"
        Me.SplitContainer18.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer18.Panel1.Controls.Add(Me.Button45)
        Me.SplitContainer18.Panel2.Controls.Add(Me.Label101)
        Me.SplitContainer18.Panel2.Controls.Add(Me.TextBox260)
        Me.SplitContainer18.Panel2.Controls.Add(Me.Label103)
        Me.SplitContainer18.Panel2.Controls.Add(Me.TextBox261)
        Me.SplitContainer18.Size = New System.Drawing.Size(161, 116)
        Me.SplitContainer18.SplitterDistance = 55
        Me.SplitContainer18.TabIndex = 0
        Me.Button45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button45.Location = New System.Drawing.Point(0, 0)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(161, 55)
        Me.Button45.TabIndex = 2
        Me.Button45.Text = "Subconsulta"
        Me.Button45.UseVisualStyleBackColor = False
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(31, 31)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(62, 13)
        Me.Label101.TabIndex = 6
        Me.Label101.Text = "Total Horas"
        Me.TextBox260.Location = New System.Drawing.Point(99, 28)
        Me.TextBox260.Name = "TextBox260"
        Me.TextBox260.Size = New System.Drawing.Size(47, 20)
        Me.TextBox260.TabIndex = 7
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(7, 10)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(86, 13)
        Me.Label103.TabIndex = 4
        Me.Label103.Text = "Total Empleados"
        Me.TextBox261.Location = New System.Drawing.Point(99, 7)
        Me.TextBox261.Name = "TextBox261"
        Me.TextBox261.Size = New System.Drawing.Size(47, 20)
        Me.TextBox261.TabIndex = 5
        Me.DataGridView21.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle194.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle194.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle194.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle194.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle194.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle194.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle194.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView21.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle194
        Me.DataGridView21.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle195.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle195.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle195.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle195.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle195.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle195.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle195.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView21.DefaultCellStyle = DataGridViewCellStyle195
        Me.DataGridView21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView21.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView21.Name = "DataGridView21"
        Me.DataGridView21.Size = New System.Drawing.Size(485, 505)
        Me.DataGridView21.TabIndex = 0
        Me.TabPage17.Controls.Add(Me.SplitContainer19)
        Me.TabPage17.Location = New System.Drawing.Point(4, 40)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage17.TabIndex = 16
        Me.TabPage17.Text = "Partes Presencia"
        Me.TabPage17.UseVisualStyleBackColor = True
        Me.SplitContainer19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer19.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer19.Name = "SplitContainer19"
        Me.SplitContainer19.Panel1.Controls.Add(Me.SplitContainer21)
        Me.SplitContainer19.Panel2.Controls.Add(Me.SplitContainer20)
        Me.SplitContainer19.Size = New System.Drawing.Size(1357, 625)
        Me.SplitContainer19.SplitterDistance = 343
        Me.SplitContainer19.TabIndex = 0
        Me.SplitContainer21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer21.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer21.Name = "SplitContainer21"
        Me.SplitContainer21.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer21.Panel1.Controls.Add(Me.SplitContainer23)
        Me.SplitContainer21.Panel2.Controls.Add(Me.SplitContainer22)
        Me.SplitContainer21.Size = New System.Drawing.Size(343, 625)
        Me.SplitContainer21.SplitterDistance = 316
        Me.SplitContainer21.TabIndex = 0
        Me.SplitContainer23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer23.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer23.Name = "SplitContainer23"
        Me.SplitContainer23.Panel1.Controls.Add(Me.DataGridView24)
        Me.SplitContainer23.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer23.Size = New System.Drawing.Size(343, 316)
        Me.SplitContainer23.SplitterDistance = 169
        Me.SplitContainer23.TabIndex = 1
        DataGridViewCellStyle196.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle196.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle196.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle196.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle196.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle196.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle196.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView24.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle196
        Me.DataGridView24.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle197.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle197.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle197.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle197.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle197.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle197.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle197.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView24.DefaultCellStyle = DataGridViewCellStyle197
        Me.DataGridView24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView24.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView24.Name = "DataGridView24"
        Me.DataGridView24.Size = New System.Drawing.Size(169, 316)
        Me.DataGridView24.TabIndex = 0
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label116, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox268, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label107, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label109, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label108, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label110, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label111, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label112, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label113, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label114, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label115, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox269, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox270, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox271, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox272, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox273, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox274, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox275, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox276, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox277, 1, 9)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 10
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(170, 316)
        Me.TableLayoutPanel3.TabIndex = 0
        Me.Label116.AutoSize = True
        Me.Label116.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label116.Location = New System.Drawing.Point(3, 279)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(113, 37)
        Me.Label116.TabIndex = 12
        Me.Label116.Text = "Total P_Presecia Sin Asignar"
        Me.TextBox268.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox268.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox268.Location = New System.Drawing.Point(122, 3)
        Me.TextBox268.Name = "TextBox268"
        Me.TextBox268.Size = New System.Drawing.Size(45, 22)
        Me.TextBox268.TabIndex = 2
        Me.Label107.AutoSize = True
        Me.Label107.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label107.Location = New System.Drawing.Point(3, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(113, 31)
        Me.Label107.TabIndex = 3
        Me.Label107.Text = "Total Partes Presencia"
        Me.Label109.AutoSize = True
        Me.Label109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label109.Location = New System.Drawing.Point(3, 31)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(113, 31)
        Me.Label109.TabIndex = 5
        Me.Label109.Text = "Total P_Presecia Terminados"
        Me.Label108.AutoSize = True
        Me.Label108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label108.Location = New System.Drawing.Point(3, 62)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(113, 31)
        Me.Label108.TabIndex = 4
        Me.Label108.Text = "Total P_Presecia Aceptados"
        Me.Label110.AutoSize = True
        Me.Label110.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label110.Location = New System.Drawing.Point(3, 93)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(113, 31)
        Me.Label110.TabIndex = 6
        Me.Label110.Text = "Total P_Presecia Pend. Aceptación"
        Me.Label111.AutoSize = True
        Me.Label111.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label111.Location = New System.Drawing.Point(3, 124)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(113, 31)
        Me.Label111.TabIndex = 7
        Me.Label111.Text = "Total P_Presecia Rechazados"
        Me.Label112.AutoSize = True
        Me.Label112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label112.Location = New System.Drawing.Point(3, 155)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(113, 31)
        Me.Label112.TabIndex = 8
        Me.Label112.Text = "Total P_Presecia Línea 0"
        Me.Label113.AutoSize = True
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label113.Location = New System.Drawing.Point(3, 186)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(113, 31)
        Me.Label113.TabIndex = 9
        Me.Label113.Text = "Total P_Presecia Línea 1"
        Me.Label114.AutoSize = True
        Me.Label114.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label114.Location = New System.Drawing.Point(3, 217)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(113, 31)
        Me.Label114.TabIndex = 10
        Me.Label114.Text = "Total P_Presecia Certificados"
        Me.Label115.AutoSize = True
        Me.Label115.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label115.Location = New System.Drawing.Point(3, 248)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(113, 31)
        Me.Label115.TabIndex = 11
        Me.Label115.Text = "Total P_Presecia No Certificados"
        Me.TextBox269.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox269.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox269.Location = New System.Drawing.Point(122, 34)
        Me.TextBox269.Name = "TextBox269"
        Me.TextBox269.Size = New System.Drawing.Size(45, 22)
        Me.TextBox269.TabIndex = 13
        Me.TextBox270.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox270.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox270.Location = New System.Drawing.Point(122, 65)
        Me.TextBox270.Name = "TextBox270"
        Me.TextBox270.Size = New System.Drawing.Size(45, 22)
        Me.TextBox270.TabIndex = 14
        Me.TextBox271.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox271.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox271.Location = New System.Drawing.Point(122, 96)
        Me.TextBox271.Name = "TextBox271"
        Me.TextBox271.Size = New System.Drawing.Size(45, 22)
        Me.TextBox271.TabIndex = 15
        Me.TextBox272.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox272.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox272.Location = New System.Drawing.Point(122, 127)
        Me.TextBox272.Name = "TextBox272"
        Me.TextBox272.Size = New System.Drawing.Size(45, 22)
        Me.TextBox272.TabIndex = 16
        Me.TextBox273.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox273.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox273.Location = New System.Drawing.Point(122, 158)
        Me.TextBox273.Name = "TextBox273"
        Me.TextBox273.Size = New System.Drawing.Size(45, 22)
        Me.TextBox273.TabIndex = 17
        Me.TextBox274.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox274.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox274.Location = New System.Drawing.Point(122, 189)
        Me.TextBox274.Name = "TextBox274"
        Me.TextBox274.Size = New System.Drawing.Size(45, 22)
        Me.TextBox274.TabIndex = 18
        Me.TextBox275.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox275.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox275.Location = New System.Drawing.Point(122, 220)
        Me.TextBox275.Name = "TextBox275"
        Me.TextBox275.Size = New System.Drawing.Size(45, 22)
        Me.TextBox275.TabIndex = 19
        Me.TextBox276.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox276.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox276.Location = New System.Drawing.Point(122, 251)
        Me.TextBox276.Name = "TextBox276"
        Me.TextBox276.Size = New System.Drawing.Size(45, 22)
        Me.TextBox276.TabIndex = 20
        Me.TextBox277.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox277.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox277.Location = New System.Drawing.Point(122, 282)
        Me.TextBox277.Name = "TextBox277"
        Me.TextBox277.Size = New System.Drawing.Size(45, 22)
        Me.TextBox277.TabIndex = 21
        Me.SplitContainer22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer22.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer22.Name = "SplitContainer22"
        Me.SplitContainer22.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer22.Panel2.Controls.Add(Me.DataGridView23)
        Me.SplitContainer22.Size = New System.Drawing.Size(343, 305)
        Me.SplitContainer22.SplitterDistance = 143
        Me.SplitContainer22.TabIndex = 0
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label106, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox267, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(143, 305)
        Me.TableLayoutPanel2.TabIndex = 0
        Me.Label106.AutoSize = True
        Me.Label106.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label106.Location = New System.Drawing.Point(3, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(86, 51)
        Me.Label106.TabIndex = 0
        Me.Label106.Text = "Total OT para certificar"
        Me.TextBox267.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox267.Location = New System.Drawing.Point(95, 3)
        Me.TextBox267.Name = "TextBox267"
        Me.TextBox267.Size = New System.Drawing.Size(45, 22)
        Me.TextBox267.TabIndex = 1
        Me.DataGridView23.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle198.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle198.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle198.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle198.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle198.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle198.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle198.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView23.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle198
        Me.DataGridView23.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle199.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle199.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle199.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle199.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle199.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle199.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle199.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView23.DefaultCellStyle = DataGridViewCellStyle199
        Me.DataGridView23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView23.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView23.Name = "DataGridView23"
        Me.DataGridView23.Size = New System.Drawing.Size(196, 305)
        Me.DataGridView23.TabIndex = 1
        Me.SplitContainer20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer20.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer20.Name = "SplitContainer20"
        Me.SplitContainer20.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer20.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer20.Panel2.Controls.Add(Me.DataGridView22)
        Me.SplitContainer20.Size = New System.Drawing.Size(1010, 625)
        Me.SplitContainer20.SplitterDistance = 107
        Me.SplitContainer20.TabIndex = 0
        Me.TableLayoutPanel1.ColumnCount = 11
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button79, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button78, 10, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button77, 9, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button76, 8, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button75, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button74, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button70, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button69, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button68, 10, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button67, 9, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button66, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button64, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button59, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button57, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button56, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button54, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button50, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button49, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker23, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker24, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button60, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button71, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox12, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox19, 6, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1010, 107)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.Button79.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button79.Location = New System.Drawing.Point(303, 0)
        Me.Button79.Margin = New System.Windows.Forms.Padding(0)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(101, 35)
        Me.Button79.TabIndex = 30
        Me.Button79.Text = "Terminado"
        Me.Button79.UseVisualStyleBackColor = True
        Me.Button78.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button78.Location = New System.Drawing.Point(908, 70)
        Me.Button78.Margin = New System.Windows.Forms.Padding(0)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(102, 37)
        Me.Button78.TabIndex = 29
        Me.Button78.Text = "Informe Mnto. OT seleccionada"
        Me.Button78.UseVisualStyleBackColor = True
        Me.Button77.BackColor = System.Drawing.Color.LightCoral
        Me.Button77.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button77.Location = New System.Drawing.Point(807, 70)
        Me.Button77.Margin = New System.Windows.Forms.Padding(0)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(101, 37)
        Me.Button77.TabIndex = 28
        Me.Button77.Text = "Imprimir Por Fecha Fin"
        Me.Button77.UseVisualStyleBackColor = False
        Me.Button76.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button76.Location = New System.Drawing.Point(706, 70)
        Me.Button76.Margin = New System.Windows.Forms.Padding(0)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(101, 37)
        Me.Button76.TabIndex = 27
        Me.Button76.Text = "Actualizar Estado Ceertificaciones"
        Me.Button76.UseVisualStyleBackColor = True
        Me.Button75.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button75.Location = New System.Drawing.Point(545, 70)
        Me.Button75.Margin = New System.Windows.Forms.Padding(0)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(121, 37)
        Me.Button75.TabIndex = 26
        Me.Button75.Text = "Partes Rechazados"
        Me.Button75.UseVisualStyleBackColor = True
        Me.Button74.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button74.Location = New System.Drawing.Point(444, 70)
        Me.Button74.Margin = New System.Windows.Forms.Padding(0)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(101, 37)
        Me.Button74.TabIndex = 25
        Me.Button74.Text = "Partes Sin Asignar"
        Me.Button74.UseVisualStyleBackColor = True
        Me.Button70.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button70.Location = New System.Drawing.Point(202, 70)
        Me.Button70.Margin = New System.Windows.Forms.Padding(0)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(101, 37)
        Me.Button70.TabIndex = 21
        Me.Button70.Text = "Todos TT"
        Me.Button70.UseVisualStyleBackColor = True
        Me.Button69.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.Location = New System.Drawing.Point(202, 0)
        Me.Button69.Margin = New System.Windows.Forms.Padding(0)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(101, 35)
        Me.Button69.TabIndex = 20
        Me.Button69.Text = "Pendiente de Acept."
        Me.Button69.UseVisualStyleBackColor = True
        Me.Button68.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button68.Location = New System.Drawing.Point(908, 35)
        Me.Button68.Margin = New System.Windows.Forms.Padding(0)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(102, 35)
        Me.Button68.TabIndex = 19
        Me.Button68.Text = "Resumen diario por empleado"
        Me.Button68.UseVisualStyleBackColor = True
        Me.Button67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button67.Location = New System.Drawing.Point(807, 35)
        Me.Button67.Margin = New System.Windows.Forms.Padding(0)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(101, 35)
        Me.Button67.TabIndex = 18
        Me.Button67.Text = "Button67"
        Me.Button67.UseVisualStyleBackColor = True
        Me.Button67.Visible = False
        Me.Button66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button66.Location = New System.Drawing.Point(706, 35)
        Me.Button66.Margin = New System.Windows.Forms.Padding(0)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(101, 35)
        Me.Button66.TabIndex = 17
        Me.Button66.Text = "Actualizar Certif."
        Me.Button66.UseVisualStyleBackColor = True
        Me.Button64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button64.Location = New System.Drawing.Point(444, 35)
        Me.Button64.Margin = New System.Windows.Forms.Padding(0)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(101, 35)
        Me.Button64.TabIndex = 15
        Me.Button64.Text = "Filtrar Parte"
        Me.Button64.UseVisualStyleBackColor = True
        Me.Button59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button59.Location = New System.Drawing.Point(101, 0)
        Me.Button59.Margin = New System.Windows.Forms.Padding(0)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(101, 35)
        Me.Button59.TabIndex = 10
        Me.Button59.Text = "Aceptado"
        Me.Button59.UseVisualStyleBackColor = True
        Me.Button57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button57.Location = New System.Drawing.Point(807, 0)
        Me.Button57.Margin = New System.Windows.Forms.Padding(0)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(101, 35)
        Me.Button57.TabIndex = 8
        Me.Button57.Text = "Button57"
        Me.Button57.UseVisualStyleBackColor = True
        Me.Button57.Visible = False
        Me.Button56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button56.Location = New System.Drawing.Point(706, 0)
        Me.Button56.Margin = New System.Windows.Forms.Padding(0)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(101, 35)
        Me.Button56.TabIndex = 7
        Me.Button56.Text = "Actualizar Partes"
        Me.Button56.UseVisualStyleBackColor = True
        Me.Button54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button54.Location = New System.Drawing.Point(444, 0)
        Me.Button54.Margin = New System.Windows.Forms.Padding(0)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(101, 35)
        Me.Button54.TabIndex = 5
        Me.Button54.Text = "Filtrar OT"
        Me.Button54.UseVisualStyleBackColor = True
        Me.Button50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button50.Location = New System.Drawing.Point(101, 35)
        Me.Button50.Margin = New System.Windows.Forms.Padding(0)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(101, 35)
        Me.Button50.TabIndex = 1
        Me.Button50.Text = "Línea 1 / 0"
        Me.Button50.UseVisualStyleBackColor = True
        Me.Button49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Location = New System.Drawing.Point(0, 0)
        Me.Button49.Margin = New System.Windows.Forms.Padding(0)
        Me.Button49.Name = "Button49"
        Me.TableLayoutPanel1.SetRowSpan(Me.Button49, 3)
        Me.Button49.Size = New System.Drawing.Size(101, 107)
        Me.Button49.TabIndex = 0
        Me.Button49.Text = "Partes Presencia"
        Me.Button49.UseVisualStyleBackColor = True
        Me.DateTimePicker23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker23.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker23.Location = New System.Drawing.Point(306, 73)
        Me.DateTimePicker23.Name = "DateTimePicker23"
        Me.DateTimePicker23.Size = New System.Drawing.Size(94, 24)
        Me.DateTimePicker23.TabIndex = 40
        Me.DateTimePicker24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker24.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker24.Location = New System.Drawing.Point(306, 38)
        Me.DateTimePicker24.Name = "DateTimePicker24"
        Me.DateTimePicker24.Size = New System.Drawing.Size(94, 24)
        Me.DateTimePicker24.TabIndex = 41
        Me.Button60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button60.Location = New System.Drawing.Point(101, 70)
        Me.Button60.Margin = New System.Windows.Forms.Padding(0)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(101, 37)
        Me.Button60.TabIndex = 11
        Me.Button60.Text = "Certif. / No cert."
        Me.Button60.UseVisualStyleBackColor = True
        Me.Button71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button71.Location = New System.Drawing.Point(202, 35)
        Me.Button71.Margin = New System.Windows.Forms.Padding(0)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(101, 35)
        Me.Button71.TabIndex = 42
        Me.Button71.Text = "Todos F_trabajo"
        Me.Button71.UseVisualStyleBackColor = True
        Me.ComboBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(548, 3)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox12.TabIndex = 43
        Me.ComboBox19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(548, 38)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox19.TabIndex = 44
        Me.DataGridView22.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle200.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle200.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle200.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle200.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle200.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle200.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView22.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle200
        Me.DataGridView22.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle201.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle201.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle201.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle201.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle201.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle201.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView22.DefaultCellStyle = DataGridViewCellStyle201
        Me.DataGridView22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView22.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView22.Name = "DataGridView22"
        Me.DataGridView22.Size = New System.Drawing.Size(1010, 514)
        Me.DataGridView22.TabIndex = 0
        Me.TabPage18.Controls.Add(Me.bt_mot_modificar)
        Me.TabPage18.Controls.Add(Me.bt_mot_supervisor)
        Me.TabPage18.Controls.Add(Me.cb_mot_supervisor)
        Me.TabPage18.Controls.Add(Me.bt_mot_subasunto)
        Me.TabPage18.Controls.Add(Me.cb_mot_subasunto)
        Me.TabPage18.Controls.Add(Me.bt_mot_jefe_equipo)
        Me.TabPage18.Controls.Add(Me.cb_mot_jefe_equipo)
        Me.TabPage18.Controls.Add(Me.cb_mot_not_nueva)
    End Sub

End Class
