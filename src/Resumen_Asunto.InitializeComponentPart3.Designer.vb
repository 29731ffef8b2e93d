Partial Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Friend WithEvents Chart2 As DataVisualization.Charting.Chart
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Button9 As Button
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Panel7 As Panel
    Friend WithEvents RadioButton15 As RadioButton
    Friend WithEvents RadioButton16 As RadioButton
    Friend WithEvents DataGridView7 As DataGridView
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents Button12 As Button
    Friend WithEvents Chart10 As DataVisualization.Charting.Chart
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents RadioButton13 As RadioButton
    Friend WithEvents RadioButton14 As RadioButton
    Friend WithEvents Panel5 As Panel
    Friend WithEvents RadioButton11 As RadioButton
    Friend WithEvents RadioButton12 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents Button6 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents DateTimePicker3 As DateTimePicker
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents DateTimePicker4 As DateTimePicker
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label27 As Label
    Friend WithEvents DateTimePicker6 As DateTimePicker
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents DateTimePicker5 As DateTimePicker
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents Chart8 As DataVisualization.Charting.Chart
    Friend WithEvents Chart7 As DataVisualization.Charting.Chart
    Friend WithEvents DataGridView5 As DataGridView
    Friend WithEvents Button8 As Button
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents Chart9 As DataVisualization.Charting.Chart
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents Button10 As Button
    Friend WithEvents DataGridView6 As DataGridView
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents Label39 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents RadioButton23 As RadioButton
    Friend WithEvents RadioButton24 As RadioButton
    Friend WithEvents Panel10 As Panel
    Friend WithEvents RadioButton21 As RadioButton
    Friend WithEvents RadioButton22 As RadioButton
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents DataGridView9 As DataGridView
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Button14 As Button
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents RadioButton17 As RadioButton
    Friend WithEvents RadioButton18 As RadioButton
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents RadioButton19 As RadioButton
    Friend WithEvents RadioButton20 As RadioButton
    Friend WithEvents Button13 As Button
    Friend WithEvents Label30 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents DataGridView8 As DataGridView
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents Label40 As Label
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents Label119 As Label
    Friend WithEvents Label118 As Label
    Friend WithEvents Label117 As Label
    Friend WithEvents Panel221 As Panel
    Friend WithEvents RadioButton82 As RadioButton
    Friend WithEvents RadioButton83 As RadioButton
    Friend WithEvents Panel220 As Panel
    Friend WithEvents RadioButton84 As RadioButton
    Friend WithEvents RadioButton26 As RadioButton
    Friend WithEvents RadioButton25 As RadioButton
    Friend WithEvents RadioButton31 As RadioButton
    Friend WithEvents TextBox279 As TextBox
    Friend WithEvents TextBox278 As TextBox
    Friend WithEvents Panel211 As Panel
    Friend WithEvents RadioButton72 As RadioButton
    Friend WithEvents RadioButton73 As RadioButton
    Friend WithEvents Label61 As Label
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Button15 As Button
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents TextBox47 As TextBox
    Friend WithEvents TextBox48 As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents DateTimePicker7 As DateTimePicker
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents TextBox50 As TextBox
    Friend WithEvents TextBox54 As TextBox
    Friend WithEvents Button16 As Button
    Friend WithEvents DataGridView10 As DataGridView
    Friend WithEvents DateTimePicker8 As DateTimePicker

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ChartArea1.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend1)
        Me.Chart2.Location = New System.Drawing.Point(286, 6)
        Me.Chart2.Name = "Chart2"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart2.Series.Add(Series1)
        Me.Chart2.Size = New System.Drawing.Size(244, 157)
        Me.Chart2.TabIndex = 70
        Me.Chart2.Text = "Chart2"
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(24, 6)
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(244, 157)
        Me.Chart1.TabIndex = 69
        Me.Chart1.Text = "Chart1"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(804, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox1.TabIndex = 68
        Me.CheckBox1.Text = "Empleado"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.Panel3.AutoScroll = True
        Me.Panel3.Location = New System.Drawing.Point(553, 84)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(690, 176)
        Me.Panel3.TabIndex = 66
        Me.DataGridView4.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView4.Location = New System.Drawing.Point(19, 103)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(406, 502)
        Me.DataGridView4.TabIndex = 65
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(881, 44)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(281, 21)
        Me.ComboBox1.TabIndex = 64
        Me.Button9.Location = New System.Drawing.Point(1271, 13)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(68, 23)
        Me.Button9.TabIndex = 61
        Me.Button9.Text = "Mostrar"
        Me.Button9.UseVisualStyleBackColor = True
        Me.TabPage5.Controls.Add(Me.Panel7)
        Me.TabPage5.Controls.Add(Me.DataGridView7)
        Me.TabPage5.Controls.Add(Me.TextBox30)
        Me.TabPage5.Controls.Add(Me.TextBox31)
        Me.TabPage5.Controls.Add(Me.TextBox32)
        Me.TabPage5.Controls.Add(Me.TextBox33)
        Me.TabPage5.Controls.Add(Me.Button12)
        Me.TabPage5.Controls.Add(Me.Chart10)
        Me.TabPage5.Controls.Add(Me.TextBox20)
        Me.TabPage5.Controls.Add(Me.TextBox21)
        Me.TabPage5.Controls.Add(Me.TextBox22)
        Me.TabPage5.Controls.Add(Me.TextBox29)
        Me.TabPage5.Controls.Add(Me.Panel6)
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Controls.Add(Me.RadioButton3)
        Me.TabPage5.Controls.Add(Me.RadioButton4)
        Me.TabPage5.Controls.Add(Me.Button6)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.DateTimePicker3)
        Me.TabPage5.Controls.Add(Me.TextBox12)
        Me.TabPage5.Controls.Add(Me.DateTimePicker4)
        Me.TabPage5.Controls.Add(Me.DataGridView3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "MOD/MOI"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.Panel7.Controls.Add(Me.RadioButton15)
        Me.Panel7.Controls.Add(Me.RadioButton16)
        Me.Panel7.Location = New System.Drawing.Point(980, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(263, 26)
        Me.Panel7.TabIndex = 432
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Enabled = False
        Me.RadioButton15.Location = New System.Drawing.Point(126, 5)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton15.TabIndex = 79
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Semanas Año"
        Me.RadioButton15.UseVisualStyleBackColor = True
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Checked = True
        Me.RadioButton16.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(99, 17)
        Me.RadioButton16.TabIndex = 78
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "Meses Contrato"
        Me.RadioButton16.UseVisualStyleBackColor = True
        Me.DataGridView7.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView7.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView7.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView7.Location = New System.Drawing.Point(830, 52)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.Size = New System.Drawing.Size(413, 350)
        Me.DataGridView7.TabIndex = 431
        Me.TextBox30.Location = New System.Drawing.Point(1027, 31)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(70, 20)
        Me.TextBox30.TabIndex = 430
        Me.TextBox31.Location = New System.Drawing.Point(1100, 31)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(70, 20)
        Me.TextBox31.TabIndex = 429
        Me.TextBox32.Location = New System.Drawing.Point(1173, 31)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(70, 20)
        Me.TextBox32.TabIndex = 428
        Me.TextBox33.Location = New System.Drawing.Point(954, 31)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(70, 20)
        Me.TextBox33.TabIndex = 427
        Me.Button12.Enabled = False
        Me.Button12.Location = New System.Drawing.Point(906, 5)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(68, 23)
        Me.Button12.TabIndex = 426
        Me.Button12.Text = "Excel"
        Me.Button12.UseVisualStyleBackColor = True
        ChartArea3.Name = "ChartArea1"
        Me.Chart10.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart10.Legends.Add(Legend3)
        Me.Chart10.Location = New System.Drawing.Point(19, 408)
        Me.Chart10.Name = "Chart10"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart10.Series.Add(Series3)
        Me.Chart10.Size = New System.Drawing.Size(1224, 192)
        Me.Chart10.TabIndex = 85
        Me.Chart10.Text = "Chart10"
        Me.TextBox20.Location = New System.Drawing.Point(585, 31)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(70, 20)
        Me.TextBox20.TabIndex = 84
        Me.TextBox21.Location = New System.Drawing.Point(658, 31)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(70, 20)
        Me.TextBox21.TabIndex = 83
        Me.TextBox22.Location = New System.Drawing.Point(731, 31)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(70, 20)
        Me.TextBox22.TabIndex = 82
        Me.TextBox29.Location = New System.Drawing.Point(512, 31)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(70, 20)
        Me.TextBox29.TabIndex = 81
        Me.Panel6.Controls.Add(Me.RadioButton13)
        Me.Panel6.Controls.Add(Me.RadioButton14)
        Me.Panel6.Location = New System.Drawing.Point(576, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(231, 26)
        Me.Panel6.TabIndex = 80
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Enabled = False
        Me.RadioButton13.Location = New System.Drawing.Point(114, 5)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(94, 17)
        Me.RadioButton13.TabIndex = 79
        Me.RadioButton13.Text = "Valores totales"
        Me.RadioButton13.UseVisualStyleBackColor = True
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Checked = True
        Me.RadioButton14.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(99, 17)
        Me.RadioButton14.TabIndex = 78
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Valores Periodo"
        Me.RadioButton14.UseVisualStyleBackColor = True
        Me.Panel5.Controls.Add(Me.RadioButton11)
        Me.Panel5.Controls.Add(Me.RadioButton12)
        Me.Panel5.Location = New System.Drawing.Point(460, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(110, 26)
        Me.Panel5.TabIndex = 78
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(60, 5)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(41, 17)
        Me.RadioButton11.TabIndex = 79
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "Hcl"
        Me.RadioButton11.UseVisualStyleBackColor = True
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Checked = True
        Me.RadioButton12.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton12.TabIndex = 78
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "Hr"
        Me.RadioButton12.UseVisualStyleBackColor = True
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(314, 31)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(97, 17)
        Me.RadioButton3.TabIndex = 77
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Fecha_Trabajo"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Enabled = False
        Me.RadioButton4.Location = New System.Drawing.Point(314, 5)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton4.TabIndex = 76
        Me.RadioButton4.Text = "Fecha_Fin"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.Button6.Location = New System.Drawing.Point(813, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(87, 23)
        Me.Button6.TabIndex = 75
        Me.Button6.Text = "Calcular"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(248, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Total OT"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(132, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Fin Periodo"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "Inicio Periodo"
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker3.Location = New System.Drawing.Point(19, 24)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker3.TabIndex = 71
        Me.TextBox12.Location = New System.Drawing.Point(251, 24)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(50, 20)
        Me.TextBox12.TabIndex = 70
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker4.Location = New System.Drawing.Point(135, 24)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker4.TabIndex = 69
        Me.DataGridView3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView3.Location = New System.Drawing.Point(19, 52)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(800, 350)
        Me.DataGridView3.TabIndex = 16
        Me.TabPage6.Controls.Add(Me.Label27)
        Me.TabPage6.Controls.Add(Me.DateTimePicker6)
        Me.TabPage6.Controls.Add(Me.Label23)
        Me.TabPage6.Controls.Add(Me.TextBox15)
        Me.TabPage6.Controls.Add(Me.Label26)
        Me.TabPage6.Controls.Add(Me.TextBox16)
        Me.TabPage6.Controls.Add(Me.Label20)
        Me.TabPage6.Controls.Add(Me.TextBox14)
        Me.TabPage6.Controls.Add(Me.Label19)
        Me.TabPage6.Controls.Add(Me.DateTimePicker5)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Controls.Add(Me.TextBox13)
        Me.TabPage6.Controls.Add(Me.Chart8)
        Me.TabPage6.Controls.Add(Me.Chart7)
        Me.TabPage6.Controls.Add(Me.DataGridView5)
        Me.TabPage6.Controls.Add(Me.Button8)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Avance Mensual"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(644, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 13)
        Me.Label27.TabIndex = 434
        Me.Label27.Text = "Fin Contrato"
        Me.DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker6.Location = New System.Drawing.Point(714, 17)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker6.TabIndex = 433
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1068, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 13)
        Me.Label23.TabIndex = 432
        Me.Label23.Text = "Horas Contrato"
        Me.TextBox15.Location = New System.Drawing.Point(1152, 17)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(78, 20)
        Me.TextBox15.TabIndex = 431
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(862, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 13)
        Me.Label26.TabIndex = 430
        Me.Label26.Text = "Importe Contrato (€)"
        Me.TextBox16.Location = New System.Drawing.Point(971, 17)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(91, 20)
        Me.TextBox16.TabIndex = 429
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(283, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 428
        Me.Label20.Text = "Precio Hora Contrato"
        Me.TextBox14.Location = New System.Drawing.Point(395, 17)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(50, 20)
        Me.TextBox14.TabIndex = 427
        Me.TextBox14.Text = "30"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(451, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 13)
        Me.Label19.TabIndex = 426
        Me.Label19.Text = "Inicio Contrato"
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker5.Location = New System.Drawing.Point(528, 17)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker5.TabIndex = 425
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(94, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(132, 13)
        Me.Label18.TabIndex = 424
        Me.Label18.Text = "Duración Contrato (meses)"
        Me.TextBox13.Location = New System.Drawing.Point(227, 17)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(50, 20)
        Me.TextBox13.TabIndex = 423
        Me.TextBox13.Text = "24"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ChartArea4.Name = "ChartArea1"
        Me.Chart8.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chart8.Legends.Add(Legend4)
        Me.Chart8.Location = New System.Drawing.Point(437, 317)
        Me.Chart8.Name = "Chart8"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chart8.Series.Add(Series4)
        Me.Chart8.Size = New System.Drawing.Size(789, 254)
        Me.Chart8.TabIndex = 71
        Me.Chart8.Text = "Chart8"
        ChartArea5.Name = "ChartArea1"
        Me.Chart7.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.Chart7.Legends.Add(Legend5)
        Me.Chart7.Location = New System.Drawing.Point(437, 44)
        Me.Chart7.Name = "Chart7"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Chart7.Series.Add(Series5)
        Me.Chart7.Size = New System.Drawing.Size(789, 254)
        Me.Chart7.TabIndex = 70
        Me.Chart7.Text = "Chart7"
        Me.DataGridView5.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView5.Location = New System.Drawing.Point(15, 44)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(406, 521)
        Me.DataGridView5.TabIndex = 66
        Me.Button8.Location = New System.Drawing.Point(15, 15)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(73, 23)
        Me.Button8.TabIndex = 62
        Me.Button8.Text = "Mostrar"
        Me.Button8.UseVisualStyleBackColor = True
        Me.TabPage7.Controls.Add(Me.Chart9)
        Me.TabPage7.Controls.Add(Me.TextBox27)
        Me.TabPage7.Controls.Add(Me.TextBox28)
        Me.TabPage7.Controls.Add(Me.TextBox25)
        Me.TabPage7.Controls.Add(Me.TextBox26)
        Me.TabPage7.Controls.Add(Me.TextBox24)
        Me.TabPage7.Controls.Add(Me.TextBox23)
        Me.TabPage7.Controls.Add(Me.Button10)
        Me.TabPage7.Controls.Add(Me.DataGridView6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Previsto a Fin Contrato"
        Me.TabPage7.UseVisualStyleBackColor = True
        ChartArea6.Name = "ChartArea1"
        Me.Chart9.ChartAreas.Add(ChartArea6)
        Legend6.Alignment = System.Drawing.StringAlignment.Center
        Legend6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend6.IsDockedInsideChartArea = False
        Legend6.Name = "Legend1"
        Me.Chart9.Legends.Add(Legend6)
        Me.Chart9.Location = New System.Drawing.Point(672, 42)
        Me.Chart9.Name = "Chart9"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Series6.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int64
        Series6.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int64
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Legend = "Legend1"
        Series7.Name = "Series2"
        Series7.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.Chart9.Series.Add(Series6)
        Me.Chart9.Series.Add(Series7)
        Me.Chart9.Size = New System.Drawing.Size(571, 529)
        Me.Chart9.TabIndex = 82
        Me.Chart9.Text = "Chart9"
        Me.TextBox27.Location = New System.Drawing.Point(437, 16)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(87, 20)
        Me.TextBox27.TabIndex = 81
        Me.TextBox28.Location = New System.Drawing.Point(527, 16)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(87, 20)
        Me.TextBox28.TabIndex = 80
        Me.TextBox25.Location = New System.Drawing.Point(257, 16)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(87, 20)
        Me.TextBox25.TabIndex = 79
        Me.TextBox26.Location = New System.Drawing.Point(347, 16)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(87, 20)
        Me.TextBox26.TabIndex = 78
        Me.TextBox24.Location = New System.Drawing.Point(167, 16)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(87, 20)
        Me.TextBox24.TabIndex = 77
        Me.TextBox23.Location = New System.Drawing.Point(6, 16)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(154, 20)
        Me.TextBox23.TabIndex = 76
        Me.Button10.Location = New System.Drawing.Point(663, 13)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(73, 23)
        Me.Button10.TabIndex = 70
        Me.Button10.Text = "Actualizar"
        Me.Button10.UseVisualStyleBackColor = True
        Me.DataGridView6.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView6.Location = New System.Drawing.Point(6, 42)
        Me.DataGridView6.Name = "DataGridView6"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView6.Size = New System.Drawing.Size(638, 529)
        Me.DataGridView6.TabIndex = 64
        Me.TabPage8.Controls.Add(Me.Label39)
        Me.TabPage8.Controls.Add(Me.TextBox45)
        Me.TabPage8.Controls.Add(Me.Label38)
        Me.TabPage8.Controls.Add(Me.Label37)
        Me.TabPage8.Controls.Add(Me.Panel11)
        Me.TabPage8.Controls.Add(Me.Panel10)
        Me.TabPage8.Controls.Add(Me.Label32)
        Me.TabPage8.Controls.Add(Me.Label31)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.ComboBox2)
        Me.TabPage8.Controls.Add(Me.TextBox40)
        Me.TabPage8.Controls.Add(Me.TextBox41)
        Me.TabPage8.Controls.Add(Me.TextBox42)
        Me.TabPage8.Controls.Add(Me.TextBox43)
        Me.TabPage8.Controls.Add(Me.DataGridView9)
        Me.TabPage8.Controls.Add(Me.Panel8)
        Me.TabPage8.Controls.Add(Me.TextBox34)
        Me.TabPage8.Controls.Add(Me.TextBox35)
        Me.TabPage8.Controls.Add(Me.TextBox36)
        Me.TabPage8.Controls.Add(Me.TextBox37)
        Me.TabPage8.Controls.Add(Me.Panel9)
        Me.TabPage8.Controls.Add(Me.Button13)
        Me.TabPage8.Controls.Add(Me.Label30)
        Me.TabPage8.Controls.Add(Me.TextBox38)
        Me.TabPage8.Controls.Add(Me.DataGridView8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 40)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "HN/HE"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(25, 62)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 13)
        Me.Label39.TabIndex = 444
        Me.Label39.Text = "Total OT"
        Me.TextBox45.Location = New System.Drawing.Point(80, 58)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(56, 20)
        Me.TextBox45.TabIndex = 443
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(956, 4)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(119, 13)
        Me.Label38.TabIndex = 442
        Me.Label38.Text = "Cuenta de Horas Extras"
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(774, 4)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(134, 13)
        Me.Label37.TabIndex = 441
        Me.Label37.Text = "Cuenta de Horas Normales"
        Me.Panel11.Controls.Add(Me.RadioButton23)
        Me.Panel11.Controls.Add(Me.RadioButton24)
        Me.Panel11.Location = New System.Drawing.Point(777, 20)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(176, 26)
        Me.Panel11.TabIndex = 97
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(91, 4)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton23.TabIndex = 79
        Me.RadioButton23.Text = "Todas HN"
        Me.RadioButton23.UseVisualStyleBackColor = True
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Checked = True
        Me.RadioButton24.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton24.TabIndex = 78
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "Solo HN(S)"
        Me.RadioButton24.UseVisualStyleBackColor = True
        Me.Panel10.Controls.Add(Me.RadioButton21)
        Me.Panel10.Controls.Add(Me.RadioButton22)
        Me.Panel10.Location = New System.Drawing.Point(959, 20)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(176, 26)
        Me.Panel10.TabIndex = 96
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Checked = True
        Me.RadioButton21.Location = New System.Drawing.Point(91, 4)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton21.TabIndex = 79
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "Todas HE"
        Me.RadioButton21.UseVisualStyleBackColor = True
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton22.TabIndex = 78
        Me.RadioButton22.Text = "Solo HE(S)"
        Me.RadioButton22.UseVisualStyleBackColor = True
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(172, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(244, 13)
        Me.Label32.TabIndex = 440
        Me.Label32.Text = "Metodo y valor para calcular la diferencia Mensual"
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(822, 433)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(264, 13)
        Me.Label31.TabIndex = 439
        Me.Label31.Text = "Datos por fecha de trabajo mensual, se calculan horas"
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 13)
        Me.Label33.TabIndex = 438
        Me.Label33.Text = "Seleccionar Datos Por"
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(19, 25)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(147, 21)
        Me.ComboBox2.TabIndex = 437
        Me.TextBox40.Location = New System.Drawing.Point(950, 59)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(70, 20)
        Me.TextBox40.TabIndex = 436
        Me.TextBox41.Location = New System.Drawing.Point(1023, 59)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(70, 20)
        Me.TextBox41.TabIndex = 435
        Me.TextBox42.Location = New System.Drawing.Point(1096, 59)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(70, 20)
        Me.TextBox42.TabIndex = 434
        Me.TextBox43.Location = New System.Drawing.Point(1168, 59)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(70, 20)
        Me.TextBox43.TabIndex = 433
        Me.DataGridView9.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView9.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView9.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView9.Location = New System.Drawing.Point(825, 80)
        Me.DataGridView9.Name = "DataGridView9"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView9.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView9.Size = New System.Drawing.Size(413, 350)
        Me.DataGridView9.TabIndex = 432
        Me.Panel8.Controls.Add(Me.Button14)
        Me.Panel8.Controls.Add(Me.TextBox39)
        Me.Panel8.Controls.Add(Me.TextBox44)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.RadioButton17)
        Me.Panel8.Controls.Add(Me.RadioButton18)
        Me.Panel8.Location = New System.Drawing.Point(175, 20)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(480, 26)
        Me.Panel8.TabIndex = 96
        Me.Button14.Location = New System.Drawing.Point(385, 4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(70, 19)
        Me.Button14.TabIndex = 442
        Me.Button14.Text = "Guardar"
        Me.Button14.UseVisualStyleBackColor = True
        Me.TextBox39.Location = New System.Drawing.Point(156, 3)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(57, 20)
        Me.TextBox39.TabIndex = 101
        Me.TextBox44.Location = New System.Drawing.Point(302, 3)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(57, 20)
        Me.TextBox44.TabIndex = 102
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(253, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 441
        Me.Label36.Text = "Valor UD"
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(50, 5)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(96, 17)
        Me.RadioButton17.TabIndex = 79
        Me.RadioButton17.TabStop = True
        Me.RadioButton17.Text = "Valor_Absoluto"
        Me.RadioButton17.UseVisualStyleBackColor = True
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Checked = True
        Me.RadioButton18.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(33, 17)
        Me.RadioButton18.TabIndex = 78
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "%"
        Me.RadioButton18.UseVisualStyleBackColor = True
        Me.TextBox34.Location = New System.Drawing.Point(585, 59)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(70, 20)
        Me.TextBox34.TabIndex = 100
        Me.TextBox35.Location = New System.Drawing.Point(658, 59)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(70, 20)
        Me.TextBox35.TabIndex = 99
        Me.TextBox36.Location = New System.Drawing.Point(731, 59)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(70, 20)
        Me.TextBox36.TabIndex = 98
        Me.TextBox37.Location = New System.Drawing.Point(512, 59)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(70, 20)
        Me.TextBox37.TabIndex = 97
        Me.Panel9.Controls.Add(Me.RadioButton19)
        Me.Panel9.Controls.Add(Me.RadioButton20)
        Me.Panel9.Location = New System.Drawing.Point(661, 20)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(110, 26)
        Me.Panel9.TabIndex = 95
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Checked = True
        Me.RadioButton19.Location = New System.Drawing.Point(60, 5)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(41, 17)
        Me.RadioButton19.TabIndex = 79
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "Hcl"
        Me.RadioButton19.UseVisualStyleBackColor = True
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton20.TabIndex = 78
        Me.RadioButton20.Text = "Hr"
        Me.RadioButton20.UseVisualStyleBackColor = True
        Me.Button13.Location = New System.Drawing.Point(1151, 7)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(87, 23)
        Me.Button13.TabIndex = 92
        Me.Button13.Text = "Calcular"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(825, 63)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 13)
        Me.Label30.TabIndex = 91
        Me.Label30.Text = "Total Periodos"
        Me.TextBox38.Location = New System.Drawing.Point(906, 59)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(30, 20)
        Me.TextBox38.TabIndex = 87
        Me.DataGridView8.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView8.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView8.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView8.Location = New System.Drawing.Point(19, 80)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.Size = New System.Drawing.Size(800, 350)
        Me.DataGridView8.TabIndex = 85
        Me.TabPage9.Controls.Add(Me.Label40)
        Me.TabPage9.Controls.Add(Me.CheckBox8)
        Me.TabPage9.Controls.Add(Me.Label119)
        Me.TabPage9.Controls.Add(Me.Label118)
        Me.TabPage9.Controls.Add(Me.Label117)
        Me.TabPage9.Controls.Add(Me.Panel221)
        Me.TabPage9.Controls.Add(Me.Panel220)
        Me.TabPage9.Controls.Add(Me.TextBox279)
        Me.TabPage9.Controls.Add(Me.TextBox278)
        Me.TabPage9.Controls.Add(Me.Panel211)
        Me.TabPage9.Controls.Add(Me.Label61)
        Me.TabPage9.Controls.Add(Me.TextBox64)
        Me.TabPage9.Controls.Add(Me.Label60)
        Me.TabPage9.Controls.Add(Me.TextBox63)
        Me.TabPage9.Controls.Add(Me.Label45)
        Me.TabPage9.Controls.Add(Me.TextBox55)
        Me.TabPage9.Controls.Add(Me.Label44)
        Me.TabPage9.Controls.Add(Me.TextBox53)
        Me.TabPage9.Controls.Add(Me.Panel15)
        Me.TabPage9.Controls.Add(Me.Label43)
        Me.TabPage9.Controls.Add(Me.Panel13)
        Me.TabPage9.Controls.Add(Me.Panel12)
        Me.TabPage9.Controls.Add(Me.Button15)
        Me.TabPage9.Controls.Add(Me.TextBox46)
        Me.TabPage9.Controls.Add(Me.TextBox47)
        Me.TabPage9.Controls.Add(Me.TextBox48)
        Me.TabPage9.Controls.Add(Me.Label41)
        Me.TabPage9.Controls.Add(Me.Label42)
        Me.TabPage9.Controls.Add(Me.DateTimePicker7)
        Me.TabPage9.Controls.Add(Me.TextBox49)
        Me.TabPage9.Controls.Add(Me.TextBox50)
        Me.TabPage9.Controls.Add(Me.TextBox54)
        Me.TabPage9.Controls.Add(Me.Button16)
        Me.TabPage9.Controls.Add(Me.DataGridView10)
        Me.TabPage9.Controls.Add(Me.DateTimePicker8)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(1363, 631)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Lineas Contrato"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(1164, 235)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(49, 13)
        Me.Label40.TabIndex = 474
        Me.Label40.Text = "Total OT"
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(1158, 105)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox8.TabIndex = 473
        Me.CheckBox8.Text = "Ver líneas valor 0"
        Me.CheckBox8.UseVisualStyleBackColor = True
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(1108, 65)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(27, 13)
        Me.Label119.TabIndex = 471
        Me.Label119.Text = "MOI"
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(1055, 65)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(32, 13)
        Me.Label118.TabIndex = 470
        Me.Label118.Text = "MOD"
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(1066, 46)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(60, 13)
        Me.Label117.TabIndex = 469
        Me.Label117.Text = "Desviación"
        Me.Panel221.Controls.Add(Me.RadioButton82)
        Me.Panel221.Controls.Add(Me.RadioButton83)
        Me.Panel221.Location = New System.Drawing.Point(1149, 6)
        Me.Panel221.Name = "Panel221"
        Me.Panel221.Size = New System.Drawing.Size(197, 55)
        Me.Panel221.TabIndex = 468
        Me.RadioButton82.AutoSize = True
        Me.RadioButton82.Checked = True
        Me.RadioButton82.Location = New System.Drawing.Point(9, 7)
        Me.RadioButton82.Name = "RadioButton82"
        Me.RadioButton82.Size = New System.Drawing.Size(99, 17)
        Me.RadioButton82.TabIndex = 446
        Me.RadioButton82.TabStop = True
        Me.RadioButton82.Text = "Solo Certificado"
        Me.RadioButton82.UseVisualStyleBackColor = True
        Me.RadioButton83.AutoSize = True
        Me.RadioButton83.Location = New System.Drawing.Point(9, 30)
        Me.RadioButton83.Name = "RadioButton83"
        Me.RadioButton83.Size = New System.Drawing.Size(181, 17)
        Me.RadioButton83.TabIndex = 447
        Me.RadioButton83.Text = "Combinar Certificado y Ejecutado"
        Me.RadioButton83.UseVisualStyleBackColor = True
        Me.Panel220.Controls.Add(Me.RadioButton84)
        Me.Panel220.Controls.Add(Me.RadioButton26)
        Me.Panel220.Controls.Add(Me.RadioButton25)
        Me.Panel220.Controls.Add(Me.RadioButton31)
        Me.Panel220.Location = New System.Drawing.Point(297, 6)
        Me.Panel220.Name = "Panel220"
        Me.Panel220.Size = New System.Drawing.Size(287, 93)
        Me.Panel220.TabIndex = 467
        Me.RadioButton84.AutoSize = True
        Me.RadioButton84.Location = New System.Drawing.Point(3, 72)
        Me.RadioButton84.Name = "RadioButton84"
        Me.RadioButton84.Size = New System.Drawing.Size(143, 17)
        Me.RadioButton84.TabIndex = 455
        Me.RadioButton84.Text = "Datos por Fecha Trabajo"
        Me.RadioButton84.UseVisualStyleBackColor = True
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(3, 5)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(150, 17)
        Me.RadioButton26.TabIndex = 446
        Me.RadioButton26.Text = "Datos por Fecha Inicio OT"
        Me.RadioButton26.UseVisualStyleBackColor = True
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(3, 28)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(139, 17)
        Me.RadioButton25.TabIndex = 447
        Me.RadioButton25.Text = "Datos por Fecha Fin OT"
        Me.RadioButton25.UseVisualStyleBackColor = True
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Checked = True
        Me.RadioButton31.Location = New System.Drawing.Point(3, 51)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(183, 17)
        Me.RadioButton31.TabIndex = 454
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.Text = "Datos por Fecha Certificación OT"
        Me.RadioButton31.UseVisualStyleBackColor = True
        Me.TextBox279.Location = New System.Drawing.Point(1099, 81)
        Me.TextBox279.Name = "TextBox279"
        Me.TextBox279.Size = New System.Drawing.Size(44, 20)
        Me.TextBox279.TabIndex = 466
        Me.TextBox278.Location = New System.Drawing.Point(1049, 81)
        Me.TextBox278.Name = "TextBox278"
        Me.TextBox278.Size = New System.Drawing.Size(44, 20)
        Me.TextBox278.TabIndex = 465
        Me.Panel211.Controls.Add(Me.RadioButton72)
        Me.Panel211.Controls.Add(Me.RadioButton73)
        Me.Panel211.Location = New System.Drawing.Point(933, 19)
        Me.Panel211.Name = "Panel211"
        Me.Panel211.Size = New System.Drawing.Size(110, 26)
        Me.Panel211.TabIndex = 464
        Me.RadioButton72.AutoSize = True
        Me.RadioButton72.Checked = True
        Me.RadioButton72.Location = New System.Drawing.Point(60, 5)
        Me.RadioButton72.Name = "RadioButton72"
        Me.RadioButton72.Size = New System.Drawing.Size(41, 17)
        Me.RadioButton72.TabIndex = 79
        Me.RadioButton72.TabStop = True
        Me.RadioButton72.Text = "Hcl"
        Me.RadioButton72.UseVisualStyleBackColor = True
        Me.RadioButton73.AutoSize = True
        Me.RadioButton73.Location = New System.Drawing.Point(9, 5)
        Me.RadioButton73.Name = "RadioButton73"
    End Sub
End Class
