Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle_222 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Button37
        '
        Me.Button37.ForeColor = System.Drawing.Color.White
        Me.Button37.Location = New System.Drawing.Point(419, 204)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(124, 32)
        Me.Button37.TabIndex = 197
        Me.Button37.Text = "Prod. Técnicos"
        Me.Button37.UseVisualStyleBackColor = False
        Me.Button37.Visible = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.Gray
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.ForeColor = System.Drawing.Color.White
        Me.Button27.Location = New System.Drawing.Point(419, 100)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(124, 32)
        Me.Button27.TabIndex = 195
        Me.Button27.Text = "WeldingMap"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Panel12)
        Me.Panel9.Controls.Add(Me.Panel11)
        Me.Panel9.Controls.Add(Me.RadioButton10)
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.RadioButton12)
        Me.Panel9.Controls.Add(Me.RadioButton13)
        Me.Panel9.Controls.Add(Me.DataGridView4)
        Me.Panel9.Controls.Add(Me.DataGridView2)
        Me.Panel9.Location = New System.Drawing.Point(18, 448)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(525, 255)
        Me.Panel9.TabIndex = 202
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.RadioButton28)
        Me.Panel12.Controls.Add(Me.RadioButton29)
        Me.Panel12.Location = New System.Drawing.Point(374, 201)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(143, 39)
        Me.Panel12.TabIndex = 203
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton28.Location = New System.Drawing.Point(70, 13)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton28.TabIndex = 201
        Me.RadioButton28.TabStop = True
        Me.RadioButton28.Text = "Personal"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton29.Location = New System.Drawing.Point(8, 13)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton29.TabIndex = 200
        Me.RadioButton29.TabStop = True
        Me.RadioButton29.Text = "Alcance"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.RadioButton18)
        Me.Panel11.Controls.Add(Me.RadioButton27)
        Me.Panel11.Location = New System.Drawing.Point(452, 78)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(65, 76)
        Me.Panel11.TabIndex = 202
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton18.Location = New System.Drawing.Point(5, 45)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton18.TabIndex = 201
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "Media"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton27.Location = New System.Drawing.Point(5, 13)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton27.TabIndex = 200
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.Text = "Suma"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(398, 171)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton10.TabIndex = 201
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Todos"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.RadioButton16)
        Me.Panel10.Controls.Add(Me.RadioButton17)
        Me.Panel10.Location = New System.Drawing.Point(374, 78)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(65, 76)
        Me.Panel10.TabIndex = 200
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton16.Location = New System.Drawing.Point(8, 45)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton16.TabIndex = 201
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "Azul"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton17.Location = New System.Drawing.Point(8, 13)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(47, 17)
        Me.RadioButton17.TabIndex = 200
        Me.RadioButton17.TabStop = True
        Me.RadioButton17.Text = "Rojo"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(398, 48)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton12.TabIndex = 199
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "Comparar"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(398, 16)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton13.TabIndex = 198
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "Agrupar"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView4.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView4.Location = New System.Drawing.Point(200, 16)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(167, 224)
        Me.DataGridView4.TabIndex = 1
        '
        'DataGridView2
        '
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView2.Location = New System.Drawing.Point(16, 16)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(167, 224)
        Me.DataGridView2.TabIndex = 0
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.Gray
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.ForeColor = System.Drawing.Color.White
        Me.Button36.Location = New System.Drawing.Point(419, 151)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(124, 32)
        Me.Button36.TabIndex = 196
        Me.Button36.Text = "Ind. Rechazo"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Chart2)
        Me.Panel8.Controls.Add(Me.Chart1)
        Me.Panel8.Controls.Add(Me.Label113)
        Me.Panel8.Location = New System.Drawing.Point(560, 448)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1234, 241)
        Me.Panel8.TabIndex = 201
        Me.Panel8.Visible = False
        '
        'Chart2
        '
        ChartArea4.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend4)
        Me.Chart2.Location = New System.Drawing.Point(614, 29)
        Me.Chart2.Name = "Chart2"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Chart2.Series.Add(Series4)
        Me.Chart2.Size = New System.Drawing.Size(585, 199)
        Me.Chart2.TabIndex = 3
        Me.Chart2.Text = "Chart2"
        '
        'Chart1
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(10, 29)
        Me.Chart1.Name = "Chart1"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Size = New System.Drawing.Size(585, 199)
        Me.Chart1.TabIndex = 2
        Me.Chart1.Text = "Chart1"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(6, 6)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(54, 13)
        Me.Label113.TabIndex = 1
        Me.Label113.Text = "Gráficos"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(18, 212)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(195, 17)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "Establecer criterios de fechas"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label98)
        Me.Panel6.Controls.Add(Me.Label96)
        Me.Panel6.Controls.Add(Me.MonthCalendar2)
        Me.Panel6.Controls.Add(Me.MonthCalendar1)
        Me.Panel6.Location = New System.Drawing.Point(18, 242)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(525, 200)
        Me.Panel6.TabIndex = 200
        Me.Panel6.Visible = False
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(253, 5)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(24, 13)
        Me.Label98.TabIndex = 3
        Me.Label98.Text = "Fin"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(5, 5)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(38, 13)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Inicio"
        '
        'MonthCalendar2
        '
        Me.MonthCalendar2.Location = New System.Drawing.Point(257, 27)
        Me.MonthCalendar2.Name = "MonthCalendar2"
        Me.MonthCalendar2.ShowWeekNumbers = True
        Me.MonthCalendar2.TabIndex = 1
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(9, 27)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowWeekNumbers = True
        Me.MonthCalendar1.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.DataGridView6)
        Me.Panel7.Controls.Add(Me.DataGridView5)
        Me.Panel7.Location = New System.Drawing.Point(560, 19)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1234, 423)
        Me.Panel7.TabIndex = 1
        Me.Panel7.Visible = False
        '
        'DataGridView6
        '
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Location = New System.Drawing.Point(614, 3)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.Size = New System.Drawing.Size(585, 395)
        Me.DataGridView6.TabIndex = 2
        '
        'DataGridView5
        '
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(10, 3)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(585, 395)
        Me.DataGridView5.TabIndex = 1
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RB_Obra)
        Me.GroupBox19.Controls.Add(Me.RB_general)
        Me.GroupBox19.Controls.Add(Me.RB_asunto)
        Me.GroupBox19.Controls.Add(Me.RB_circuito)
        Me.GroupBox19.Controls.Add(Me.RB_isometrico)
        Me.GroupBox19.Location = New System.Drawing.Point(18, 19)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(148, 187)
        Me.GroupBox19.TabIndex = 199
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Alcance"
        '
        'RB_Obra
        '
        Me.RB_Obra.AutoSize = True
        Me.RB_Obra.Location = New System.Drawing.Point(17, 127)
        Me.RB_Obra.Name = "RB_Obra"
        Me.RB_Obra.Size = New System.Drawing.Size(52, 17)
        Me.RB_Obra.TabIndex = 200
        Me.RB_Obra.TabStop = True
        Me.RB_Obra.Text = "Obra"
        Me.RB_Obra.UseVisualStyleBackColor = True
        '
        'RB_general
        '
        Me.RB_general.AutoSize = True
        Me.RB_general.Location = New System.Drawing.Point(17, 157)
        Me.RB_general.Name = "RB_general"
        Me.RB_general.Size = New System.Drawing.Size(69, 17)
        Me.RB_general.TabIndex = 199
        Me.RB_general.TabStop = True
        Me.RB_general.Text = "General"
        Me.RB_general.UseVisualStyleBackColor = True
        '
        'RB_asunto
        '
        Me.RB_asunto.AutoSize = True
        Me.RB_asunto.Location = New System.Drawing.Point(17, 97)
        Me.RB_asunto.Name = "RB_asunto"
        Me.RB_asunto.Size = New System.Drawing.Size(64, 17)
        Me.RB_asunto.TabIndex = 198
        Me.RB_asunto.TabStop = True
        Me.RB_asunto.Text = "Asunto"
        Me.RB_asunto.UseVisualStyleBackColor = True
        '
        'RB_circuito
        '
        Me.RB_circuito.AutoSize = True
        Me.RB_circuito.Location = New System.Drawing.Point(17, 67)
        Me.RB_circuito.Name = "RB_circuito"
        Me.RB_circuito.Size = New System.Drawing.Size(68, 17)
        Me.RB_circuito.TabIndex = 197
        Me.RB_circuito.TabStop = True
        Me.RB_circuito.Text = "Circuito"
        Me.RB_circuito.UseVisualStyleBackColor = True
        '
        'RB_isometrico
        '
        Me.RB_isometrico.AutoSize = True
        Me.RB_isometrico.Location = New System.Drawing.Point(17, 37)
        Me.RB_isometrico.Name = "RB_isometrico"
        Me.RB_isometrico.Size = New System.Drawing.Size(83, 17)
        Me.RB_isometrico.TabIndex = 196
        Me.RB_isometrico.TabStop = True
        Me.RB_isometrico.Text = "Isometrico"
        Me.RB_isometrico.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.DataGridView10)
        Me.TabPage10.Location = New System.Drawing.Point(4, 25)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage10.TabIndex = 7
        Me.TabPage10.Text = "Gestión Coladas"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'DataGridView10
        '
        Me.DataGridView10.AllowDrop = True
        DataGridViewCellStyle_222.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView10.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle_222
        Me.DataGridView10.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView10.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c1, Me.C2, Me.C2_1, Me.C3, Me.C4, Me.C5, Me.C6, Me.C7, Me.C8, Me.C9})
        Me.DataGridView10.Location = New System.Drawing.Point(682, 224)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.Size = New System.Drawing.Size(896, 383)
        Me.DataGridView10.TabIndex = 1
        '
        'c1
        '
        Me.c1.HeaderText = "Cód. Cliente"
        Me.c1.Name = "c1"
        Me.c1.Width = 75
        '
        'C2
        '
        Me.C2.HeaderText = "Descripción"
        Me.C2.Name = "C2"
        Me.C2.Width = 150
        '
        'C2_1
        '
        Me.C2_1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C2_1.HeaderText = "Colada"
        Me.C2_1.Name = "C2_1"
        '
        'C3
        '
        Me.C3.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C3.HeaderText = "Ud. Medida"
        Me.C3.Name = "C3"
        Me.C3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.C3.Width = 60
        '
        'C4
        '
        Me.C4.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C4.HeaderText = "Tipo Material"
        Me.C4.Name = "C4"
        Me.C4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C5
        '
        Me.C5.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C5.HeaderText = "Tipo Unión"
        Me.C5.Name = "C5"
        Me.C5.Width = 60
        '
        'C6
        '
        Me.C6.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C6.HeaderText = "Diámetro"
        Me.C6.Name = "C6"
        Me.C6.Width = 60
        '
        'C7
        '
        Me.C7.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C7.HeaderText = "Schedule"
        Me.C7.Name = "C7"
        Me.C7.Width = 60
        '
        'C8
        '
        Me.C8.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C8.HeaderText = "Rating"
        Me.C8.Name = "C8"
        Me.C8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.C8.Width = 60
        '
        'C9
        '
        Me.C9.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.C9.HeaderText = "Material"
        Me.C9.Name = "C9"
        Me.C9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.C9.Width = 60
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label173)
        Me.TabPage2.Controls.Add(Me.TextBox47)
        Me.TabPage2.Controls.Add(Me.TextBox48)
        Me.TabPage2.Controls.Add(Me.TextBox35)
        Me.TabPage2.Controls.Add(Me.Label166)
        Me.TabPage2.Controls.Add(Me.TextBox36)
        Me.TabPage2.Controls.Add(Me.TextBox37)
        Me.TabPage2.Controls.Add(Me.Label167)
        Me.TabPage2.Controls.Add(Me.TextBox38)
        Me.TabPage2.Controls.Add(Me.TextBox39)
        Me.TabPage2.Controls.Add(Me.Label168)
        Me.TabPage2.Controls.Add(Me.TextBox43)
        Me.TabPage2.Controls.Add(Me.TextBox44)
        Me.TabPage2.Controls.Add(Me.Label169)
        Me.TabPage2.Controls.Add(Me.Label170)
        Me.TabPage2.Controls.Add(Me.Label171)
        Me.TabPage2.Controls.Add(Me.TextBox45)
        Me.TabPage2.Controls.Add(Me.TextBox46)
        Me.TabPage2.Controls.Add(Me.Label172)
        Me.TabPage2.Controls.Add(Me.DataGridView8)
        Me.TabPage2.Controls.Add(Me.TextBox34)
        Me.TabPage2.Controls.Add(Me.Label160)
        Me.TabPage2.Controls.Add(Me.TextBox22)
        Me.TabPage2.Controls.Add(Me.TextBox23)
        Me.TabPage2.Controls.Add(Me.Label119)
        Me.TabPage2.Controls.Add(Me.TextBox24)
        Me.TabPage2.Controls.Add(Me.TextBox25)
        Me.TabPage2.Controls.Add(Me.Label123)
        Me.TabPage2.Controls.Add(Me.TextBox28)
        Me.TabPage2.Controls.Add(Me.TextBox29)
        Me.TabPage2.Controls.Add(Me.Label124)
        Me.TabPage2.Controls.Add(Me.Label154)
        Me.TabPage2.Controls.Add(Me.Label155)
        Me.TabPage2.Controls.Add(Me.TextBox30)
        Me.TabPage2.Controls.Add(Me.TextBox31)
        Me.TabPage2.Controls.Add(Me.Label156)
        Me.TabPage2.Controls.Add(Me.TextBox32)
        Me.TabPage2.Controls.Add(Me.TextBox33)
        Me.TabPage2.Controls.Add(Me.Label157)
        Me.TabPage2.Controls.Add(Me.DataGridView7)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.GroupBox17)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.ComboBox34)
        Me.TabPage2.Controls.Add(Me.Button16)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.ComboBox33)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.ComboBox31)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.ComboBox32)
        Me.TabPage2.Controls.Add(Me.Button50)
        Me.TabPage2.Controls.Add(Me.Button30)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.ComboBox28)
        Me.TabPage2.Controls.Add(Me.DateTimePicker25)
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.Label75)
        Me.TabPage2.Controls.Add(Me.ComboBox27)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.DateTimePicker24)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.DataGridView17)
        Me.TabPage2.Controls.Add(Me.Button31)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.ComboBox62)
        Me.TabPage2.Controls.Add(Me.Label72)
        Me.TabPage2.Controls.Add(Me.ComboBox61)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "producción"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.Location = New System.Drawing.Point(1499, 432)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(89, 13)
        Me.Label173.TabIndex = 466
        Me.Label173.Text = "Última Costura"
        '
        'TextBox47
        '
        Me.TextBox47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox47.Location = New System.Drawing.Point(1495, 474)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.ReadOnly = True
        Me.TextBox47.Size = New System.Drawing.Size(100, 20)
        Me.TextBox47.TabIndex = 465
        Me.TextBox47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox48
        '
        Me.TextBox48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox48.Location = New System.Drawing.Point(1495, 448)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.ReadOnly = True
        Me.TextBox48.Size = New System.Drawing.Size(100, 20)
        Me.TextBox48.TabIndex = 464
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox35
        '
        Me.TextBox35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox35.Location = New System.Drawing.Point(890, 464)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.Size = New System.Drawing.Size(204, 26)
        Me.TextBox35.TabIndex = 463
        Me.TextBox35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(894, 436)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(93, 20)
        Me.Label166.TabIndex = 462
        Me.Label166.Text = "Isométrico"
        '
        'TextBox36
        '
        Me.TextBox36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox36.Location = New System.Drawing.Point(1169, 474)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(59, 20)
        Me.TextBox36.TabIndex = 461
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox37
        '
        Me.TextBox37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox37.Location = New System.Drawing.Point(1169, 448)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(59, 20)
        Me.TextBox37.TabIndex = 460
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.Location = New System.Drawing.Point(1166, 433)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(36, 13)
        Me.Label167.TabIndex = 459
        Me.Label167.Text = "Total"
        '
        'TextBox38
        '
        Me.TextBox38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox38.Location = New System.Drawing.Point(1237, 474)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New System.Drawing.Size(59, 20)
        Me.TextBox38.TabIndex = 458
        Me.TextBox38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox39
        '
        Me.TextBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox39.Location = New System.Drawing.Point(1237, 448)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.ReadOnly = True
        Me.TextBox39.Size = New System.Drawing.Size(59, 20)
        Me.TextBox39.TabIndex = 457
        Me.TextBox39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.Location = New System.Drawing.Point(1234, 433)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(69, 13)
        Me.Label168.TabIndex = 456
        Me.Label168.Text = "Realizadas"
        '
        'TextBox43
        '
        Me.TextBox43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox43.Location = New System.Drawing.Point(1310, 474)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(59, 20)
        Me.TextBox43.TabIndex = 455
        Me.TextBox43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox44
        '
        Me.TextBox44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox44.Location = New System.Drawing.Point(1310, 448)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.ReadOnly = True
        Me.TextBox44.Size = New System.Drawing.Size(59, 20)
        Me.TextBox44.TabIndex = 454
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.Location = New System.Drawing.Point(1307, 433)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(70, 13)
        Me.Label169.TabIndex = 453
        Me.Label169.Text = "Pendientes"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(1100, 477)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(59, 13)
        Me.Label170.TabIndex = 452
        Me.Label170.Text = "Soldadas"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(1100, 451)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(69, 13)
        Me.Label171.TabIndex = 451
        Me.Label171.Text = "Fabricadas"
        '
        'TextBox45
        '
        Me.TextBox45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox45.Location = New System.Drawing.Point(1386, 474)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.ReadOnly = True
        Me.TextBox45.Size = New System.Drawing.Size(100, 20)
        Me.TextBox45.TabIndex = 450
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox46
        '
        Me.TextBox46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox46.Location = New System.Drawing.Point(1386, 448)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Size = New System.Drawing.Size(100, 20)
        Me.TextBox46.TabIndex = 449
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.Location = New System.Drawing.Point(1390, 433)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(66, 13)
        Me.Label172.TabIndex = 448
        Me.Label172.Text = "1ª Costura"
        '
        'DataGridView8
        '
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DataGridView8.Location = New System.Drawing.Point(1103, 515)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.Size = New System.Drawing.Size(499, 167)
        Me.DataGridView8.TabIndex = 447
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Spool"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 75
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Desde"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 75
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Hasta"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 75
        '
        'TextBox34
        '
        Me.TextBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox34.Location = New System.Drawing.Point(267, 464)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Size = New System.Drawing.Size(99, 26)
        Me.TextBox34.TabIndex = 446
        Me.TextBox34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(271, 436)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(55, 20)
        Me.Label160.TabIndex = 445
        Me.Label160.Text = "Spool"
        '
        'TextBox22
        '
        Me.TextBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox22.Location = New System.Drawing.Point(441, 474)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(59, 20)
        Me.TextBox22.TabIndex = 444
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox23
        '
        Me.TextBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox23.Location = New System.Drawing.Point(441, 448)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(59, 20)
        Me.TextBox23.TabIndex = 443
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(438, 433)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(36, 13)
        Me.Label119.TabIndex = 442
        Me.Label119.Text = "Total"
        '
        'TextBox24
        '
        Me.TextBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox24.Location = New System.Drawing.Point(509, 474)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(59, 20)
        Me.TextBox24.TabIndex = 441
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox25
        '
        Me.TextBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox25.Location = New System.Drawing.Point(509, 448)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(59, 20)
        Me.TextBox25.TabIndex = 440
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(506, 433)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(69, 13)
        Me.Label123.TabIndex = 439
        Me.Label123.Text = "Realizadas"
        '
        'TextBox28
        '
        Me.TextBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox28.Location = New System.Drawing.Point(582, 474)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(59, 20)
        Me.TextBox28.TabIndex = 438
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox29
        '
        Me.TextBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox29.Location = New System.Drawing.Point(582, 448)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Size = New System.Drawing.Size(59, 20)
        Me.TextBox29.TabIndex = 437
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(579, 433)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(70, 13)
        Me.Label124.TabIndex = 436
        Me.Label124.Text = "Pendientes"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.Location = New System.Drawing.Point(372, 477)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(59, 13)
        Me.Label154.TabIndex = 435
        Me.Label154.Text = "Soldadas"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(772, 432)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(89, 13)
        Me.Label155.TabIndex = 434
        Me.Label155.Text = "Última Costura"
        '
        'TextBox30
        '
        Me.TextBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox30.Location = New System.Drawing.Point(768, 474)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(100, 20)
        Me.TextBox30.TabIndex = 433
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox31
        '
        Me.TextBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox31.Location = New System.Drawing.Point(768, 448)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(100, 20)
        Me.TextBox31.TabIndex = 432
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(372, 451)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(69, 13)
        Me.Label156.TabIndex = 431
        Me.Label156.Text = "Fabricadas"
        '
        'TextBox32
        '
        Me.TextBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox32.Location = New System.Drawing.Point(658, 474)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Size = New System.Drawing.Size(100, 20)
        Me.TextBox32.TabIndex = 430
        Me.TextBox32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox33
        '
        Me.TextBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox33.Location = New System.Drawing.Point(658, 448)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(100, 20)
        Me.TextBox33.TabIndex = 429
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(662, 433)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(66, 13)
        Me.Label157.TabIndex = 428
        Me.Label157.Text = "1ª Costura"
        '
        'DataGridView7
        '
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DataGridView7.Location = New System.Drawing.Point(375, 515)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.Size = New System.Drawing.Size(499, 167)
        Me.DataGridView7.TabIndex = 427
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Spool"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Desde"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Hasta"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 75
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(18, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(238, 676)
        Me.Panel5.TabIndex = 111
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RichTextBox15)
        Me.GroupBox17.Controls.Add(Me.RichTextBox16)
        Me.GroupBox17.Controls.Add(Me.Label90)
        Me.GroupBox17.Controls.Add(Me.Label91)
        Me.GroupBox17.Controls.Add(Me.RichTextBox17)
        Me.GroupBox17.Controls.Add(Me.RichTextBox18)
        Me.GroupBox17.Controls.Add(Me.Label92)
        Me.GroupBox17.Controls.Add(Me.Label93)
        Me.GroupBox17.Controls.Add(Me.RichTextBox13)
        Me.GroupBox17.Controls.Add(Me.RichTextBox14)
        Me.GroupBox17.Controls.Add(Me.Label88)
        Me.GroupBox17.Controls.Add(Me.Label89)
        Me.GroupBox17.Controls.Add(Me.RichTextBox23)
        Me.GroupBox17.Controls.Add(Me.RichTextBox24)
        Me.GroupBox17.Controls.Add(Me.Label111)
        Me.GroupBox17.Controls.Add(Me.Label112)
        Me.GroupBox17.Location = New System.Drawing.Point(1618, 21)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(211, 695)
        Me.GroupBox17.TabIndex = 110
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Producción Unión"
        '
        'RichTextBox15
        '
        Me.RichTextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox15.Location = New System.Drawing.Point(6, 482)
        Me.RichTextBox15.Name = "RichTextBox15"
        Me.RichTextBox15.ReadOnly = True
        Me.RichTextBox15.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox15.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox15.TabIndex = 152
        Me.RichTextBox15.Text = ""
        '
        'RichTextBox16
        '
        Me.RichTextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox16.Location = New System.Drawing.Point(6, 427)
        Me.RichTextBox16.Name = "RichTextBox16"
        Me.RichTextBox16.ReadOnly = True
        Me.RichTextBox16.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox16.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox16.TabIndex = 151
        Me.RichTextBox16.Text = ""
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(6, 462)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(37, 15)
        Me.Label90.TabIndex = 150
        Me.Label90.Text = "WPS"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(6, 409)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(129, 15)
        Me.Label91.TabIndex = 149
        Me.Label91.Text = "Colada Mat. Aporte"
        '
        'RichTextBox17
        '
        Me.RichTextBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox17.Location = New System.Drawing.Point(6, 372)
        Me.RichTextBox17.Name = "RichTextBox17"
        Me.RichTextBox17.ReadOnly = True
        Me.RichTextBox17.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox17.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox17.TabIndex = 148
        Me.RichTextBox17.Text = ""
        '
        'RichTextBox18
        '
        Me.RichTextBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox18.Location = New System.Drawing.Point(6, 317)
        Me.RichTextBox18.Name = "RichTextBox18"
        Me.RichTextBox18.ReadOnly = True
        Me.RichTextBox18.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox18.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox18.TabIndex = 147
        Me.RichTextBox18.Text = ""
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(6, 352)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(60, 15)
        Me.Label92.TabIndex = 146
        Me.Label92.Text = "Colada2"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(6, 299)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(60, 15)
        Me.Label93.TabIndex = 145
        Me.Label93.Text = "Colada1"
        '
        'RichTextBox13
        '
        Me.RichTextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox13.Location = New System.Drawing.Point(6, 236)
        Me.RichTextBox13.Name = "RichTextBox13"
        Me.RichTextBox13.ReadOnly = True
        Me.RichTextBox13.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox13.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox13.TabIndex = 144
        Me.RichTextBox13.Text = ""
        '
        'RichTextBox14
        '
        Me.RichTextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox14.Location = New System.Drawing.Point(6, 181)
        Me.RichTextBox14.Name = "RichTextBox14"
        Me.RichTextBox14.ReadOnly = True
        Me.RichTextBox14.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox14.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox14.TabIndex = 143
        Me.RichTextBox14.Text = ""
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(6, 216)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(103, 15)
        Me.Label88.TabIndex = 142
        Me.Label88.Text = "Fecha Soldado"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(6, 163)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(60, 15)
        Me.Label89.TabIndex = 141
        Me.Label89.Text = "Soldado"
        '
        'RichTextBox23
        '
        Me.RichTextBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox23.Location = New System.Drawing.Point(6, 95)
        Me.RichTextBox23.Name = "RichTextBox23"
        Me.RichTextBox23.ReadOnly = True
        Me.RichTextBox23.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox23.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox23.TabIndex = 140
        Me.RichTextBox23.Text = ""
        '
        'RichTextBox24
        '
        Me.RichTextBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox24.Location = New System.Drawing.Point(6, 40)
        Me.RichTextBox24.Name = "RichTextBox24"
        Me.RichTextBox24.ReadOnly = True
        Me.RichTextBox24.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox24.Size = New System.Drawing.Size(199, 34)
        Me.RichTextBox24.TabIndex = 139
        Me.RichTextBox24.Text = ""
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(6, 75)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(99, 15)
        Me.Label111.TabIndex = 3
        Me.Label111.Text = "Fecha Armado"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(6, 22)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(56, 15)
        Me.Label112.TabIndex = 1
        Me.Label112.Text = "Armado"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(1210, 21)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(232, 16)
        Me.Label49.TabIndex = 109
        Me.Label49.Text = "Procedimiento Soldadura (WPS)"
        '
        'ComboBox34
        '
        Me.ComboBox34.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox34.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox34.FormattingEnabled = True
        Me.ComboBox34.Location = New System.Drawing.Point(1209, 37)
        Me.ComboBox34.Name = "ComboBox34"
        Me.ComboBox34.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox34.TabIndex = 108
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(1525, 32)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(84, 32)
        Me.Button16.TabIndex = 107
        Me.Button16.Text = "Coladas"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(897, 21)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(141, 16)
        Me.Label46.TabIndex = 106
        Me.Label46.Text = "Colada Mat. Aporte"
        '
        'ComboBox33
        '
        Me.ComboBox33.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox33.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox33.FormattingEnabled = True
        Me.ComboBox33.Location = New System.Drawing.Point(896, 37)
        Me.ComboBox33.Name = "ComboBox33"
        Me.ComboBox33.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox33.TabIndex = 105
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(578, 21)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 16)
        Me.Label41.TabIndex = 104
        Me.Label41.Text = "Colada 2"
        '
        'ComboBox31
        '
        Me.ComboBox31.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox31.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox31.FormattingEnabled = True
        Me.ComboBox31.Location = New System.Drawing.Point(577, 37)
        Me.ComboBox31.Name = "ComboBox31"
        Me.ComboBox31.Size = New System.Drawing.Size(293, 24)
        Me.ComboBox31.TabIndex = 103
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(263, 21)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(70, 16)
        Me.Label45.TabIndex = 102
    End Sub

End Class
