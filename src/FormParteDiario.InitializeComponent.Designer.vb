Partial Public Class FormParteDiario
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormParteDiario))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel70 = New System.Windows.Forms.Panel()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Panel71 = New System.Windows.Forms.Panel()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Panel72 = New System.Windows.Forms.Panel()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Panel56 = New System.Windows.Forms.Panel()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Panel62 = New System.Windows.Forms.Panel()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.Panel61 = New System.Windows.Forms.Panel()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.Panel63 = New System.Windows.Forms.Panel()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Panel52 = New System.Windows.Forms.Panel()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.TextBox101 = New System.Windows.Forms.TextBox()
        Me.Panel53 = New System.Windows.Forms.Panel()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Panel55 = New System.Windows.Forms.Panel()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.TextBox95 = New System.Windows.Forms.TextBox()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Button90 = New System.Windows.Forms.Button()
        Me.Panel57 = New System.Windows.Forms.Panel()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Panel58 = New System.Windows.Forms.Panel()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Panel59 = New System.Windows.Forms.Panel()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.DateTimePicker6 = New System.Windows.Forms.DateTimePicker()
        Me.Panel60 = New System.Windows.Forms.Panel()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.TextBox94 = New System.Windows.Forms.TextBox()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Panel64 = New System.Windows.Forms.Panel()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Panel74 = New System.Windows.Forms.Panel()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.Panel75 = New System.Windows.Forms.Panel()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.TextBox109 = New System.Windows.Forms.TextBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.TextBox108 = New System.Windows.Forms.TextBox()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.TextBox99 = New System.Windows.Forms.TextBox()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.TextBox100 = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.TextBox97 = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.TextBox112 = New System.Windows.Forms.TextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.TextBox98 = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.TextBox111 = New System.Windows.Forms.TextBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel70.SuspendLayout()
        Me.Panel71.SuspendLayout()
        Me.Panel72.SuspendLayout()
        Me.Panel56.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel49.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.Panel62.SuspendLayout()
        Me.Panel61.SuspendLayout()
        Me.Panel63.SuspendLayout()
        Me.Panel50.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.Panel52.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel55.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel48.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel58.SuspendLayout()
        Me.Panel59.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel60.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel64.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel74.SuspendLayout()
        Me.Panel75.SuspendLayout()
        Me.Panel76.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.SkyBlue
        Me.SplitContainer1.ForeColor = System.Drawing.Color.Blue
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 13)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel70)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel56)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel36)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel35)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel37)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel38)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel49)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel41)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel61)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel63)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel50)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel51)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel43)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel52)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel53)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel45)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel54)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel55)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel47)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel48)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel46)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel57)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel58)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel59)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel39)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel60)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel40)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel34)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel64)
        Me.SplitContainer1.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1370, 590)
        Me.SplitContainer1.SplitterDistance = 135
        Me.SplitContainer1.TabIndex = 497
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Location = New System.Drawing.Point(138, 84)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(141, 41)
        Me.Panel1.TabIndex = 33
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(141, 41)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel70
        '
        Me.Panel70.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel70.Controls.Add(Me.Button50)
        Me.Panel70.Controls.Add(Me.Panel71)
        Me.Panel70.Controls.Add(Me.Panel72)
        Me.Panel70.Location = New System.Drawing.Point(1353, 43)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(6, 41)
        Me.Panel70.TabIndex = 32
        '
        'Button50
        '
        Me.Button50.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button50.Location = New System.Drawing.Point(0, 0)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(6, 41)
        Me.Button50.TabIndex = 425
        Me.Button50.Text = "SALIR"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Panel71
        '
        Me.Panel71.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel71.Controls.Add(Me.Button51)
        Me.Panel71.Location = New System.Drawing.Point(56, 41)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(6, 41)
        Me.Panel71.TabIndex = 15
        '
        'Button51
        '
        Me.Button51.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button51.Location = New System.Drawing.Point(39, 0)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(0, 41)
        Me.Button51.TabIndex = 425
        Me.Button51.Text = "Poner Horas  a Cero"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Panel72
        '
        Me.Panel72.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel72.Controls.Add(Me.Button52)
        Me.Panel72.Location = New System.Drawing.Point(191, 41)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(6, 41)
        Me.Panel72.TabIndex = 19
        '
        'Button52
        '
        Me.Button52.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button52.Location = New System.Drawing.Point(39, 0)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(0, 41)
        Me.Button52.TabIndex = 425
        Me.Button52.Text = "Volver a Estado Inicial"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Panel56
        '
        Me.Panel56.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel56.Controls.Add(Me.Button67)
        Me.Panel56.Location = New System.Drawing.Point(273, 43)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(6, 41)
        Me.Panel56.TabIndex = 24
        '
        'Button67
        '
        Me.Button67.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button67.Location = New System.Drawing.Point(0, 0)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(6, 41)
        Me.Button67.TabIndex = 423
        Me.Button67.Text = "Guardar Cybenor"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Panel36
        '
        Me.Panel36.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel36.Controls.Add(Me.Button63)
        Me.Panel36.Location = New System.Drawing.Point(948, 2)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(6, 41)
        Me.Panel36.TabIndex = 2
        '
        'Button63
        '
        Me.Button63.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button63.Location = New System.Drawing.Point(0, 0)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(6, 41)
        Me.Button63.TabIndex = 425
        Me.Button63.Text = "Asunto"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Panel35
        '
        Me.Panel35.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel35.Controls.Add(Me.ComboBox1)
        Me.Panel35.Controls.Add(Me.Button86)
        Me.Panel35.Location = New System.Drawing.Point(1083, 2)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(6, 41)
        Me.Panel35.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(6, 21)
        Me.ComboBox1.TabIndex = 424
        '
        'Button86
        '
        Me.Button86.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button86.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button86.Location = New System.Drawing.Point(0, 0)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(6, 41)
        Me.Button86.TabIndex = 427
        Me.Button86.Text = "Fijar"
        Me.Button86.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Panel37
        '
        Me.Panel37.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel37.Controls.Add(Me.Button79)
        Me.Panel37.Location = New System.Drawing.Point(948, 43)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(6, 41)
        Me.Panel37.TabIndex = 6
        '
        'Button79
        '
        Me.Button79.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button79.Location = New System.Drawing.Point(0, 0)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(6, 41)
        Me.Button79.TabIndex = 425
        Me.Button79.Text = "Subasunto"
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Panel38
        '
        Me.Panel38.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel38.Controls.Add(Me.ComboBox8)
        Me.Panel38.Controls.Add(Me.Button89)
        Me.Panel38.Location = New System.Drawing.Point(1083, 43)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(6, 41)
        Me.Panel38.TabIndex = 7
        '
        'ComboBox8
        '
        Me.ComboBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(6, 21)
        Me.ComboBox8.TabIndex = 427
        '
        'Button89
        '
        Me.Button89.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button89.Location = New System.Drawing.Point(0, 0)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(6, 41)
        Me.Button89.TabIndex = 428
        Me.Button89.Text = "Fijar"
        Me.Button89.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Panel49
        '
        Me.Panel49.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel49.Controls.Add(Me.Button77)
        Me.Panel49.Location = New System.Drawing.Point(1353, 2)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(6, 41)
        Me.Panel49.TabIndex = 30
        '
        'Button77
        '
        Me.Button77.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button77.Location = New System.Drawing.Point(0, 0)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(6, 41)
        Me.Button77.TabIndex = 424
        Me.Button77.Text = "Enviar Para CONFORMAR"
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Panel41
        '
        Me.Panel41.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel41.Controls.Add(Me.Button80)
        Me.Panel41.Controls.Add(Me.Panel42)
        Me.Panel41.Controls.Add(Me.Panel62)
        Me.Panel41.Location = New System.Drawing.Point(408, 84)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(6, 41)
        Me.Panel41.TabIndex = 14
        '
        'Button80
        '
        Me.Button80.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button80.Location = New System.Drawing.Point(0, 0)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(6, 41)
        Me.Button80.TabIndex = 425
        Me.Button80.Text = "Eliminar Subasunto / OT's"
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Panel42
        '
        Me.Panel42.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel42.Controls.Add(Me.Button85)
        Me.Panel42.Location = New System.Drawing.Point(56, 41)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(6, 41)
        Me.Panel42.TabIndex = 15
        '
        'Button85
        '
        Me.Button85.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button85.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button85.Location = New System.Drawing.Point(39, 0)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(0, 41)
        Me.Button85.TabIndex = 425
        Me.Button85.Text = "Poner Horas  a Cero"
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Panel62
        '
        Me.Panel62.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel62.Controls.Add(Me.Button83)
        Me.Panel62.Location = New System.Drawing.Point(191, 41)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(6, 41)
        Me.Panel62.TabIndex = 19
        '
        'Button83
        '
        Me.Button83.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button83.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button83.Location = New System.Drawing.Point(39, 0)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(0, 41)
        Me.Button83.TabIndex = 425
        Me.Button83.Text = "Volver a Estado Inicial"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Panel61
        '
        Me.Panel61.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel61.Controls.Add(Me.Button81)
        Me.Panel61.Location = New System.Drawing.Point(408, 43)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(6, 41)
        Me.Panel61.TabIndex = 18
        '
        'Button81
        '
        Me.Button81.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button81.Location = New System.Drawing.Point(0, 0)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(6, 41)
        Me.Button81.TabIndex = 426
        Me.Button81.Text = "Resetear Subasunto / OT's"
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Panel63
        '
        Me.Panel63.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel63.Controls.Add(Me.Button84)
        Me.Panel63.Location = New System.Drawing.Point(1218, 84)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(6, 41)
        Me.Panel63.TabIndex = 17
        '
        'Button84
        '
        Me.Button84.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button84.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button84.Location = New System.Drawing.Point(0, 0)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(6, 41)
        Me.Button84.TabIndex = 425
        Me.Button84.Text = "Vista Preliminar"
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Panel50
        '
        Me.Panel50.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel50.Controls.Add(Me.Button78)
        Me.Panel50.Location = New System.Drawing.Point(1353, 84)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(6, 41)
        Me.Panel50.TabIndex = 31
        '
        'Button78
        '
        Me.Button78.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button78.Location = New System.Drawing.Point(0, 0)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(6, 41)
        Me.Button78.TabIndex = 424
        Me.Button78.Text = "GUARDAR CONFORMADO"
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Panel51
        '
        Me.Panel51.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel51.Controls.Add(Me.Button76)
        Me.Panel51.Location = New System.Drawing.Point(1218, 43)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(6, 41)
        Me.Panel51.TabIndex = 29
        '
        'Button76
        '
        Me.Button76.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button76.Location = New System.Drawing.Point(0, 0)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(6, 41)
        Me.Button76.TabIndex = 424
        Me.Button76.Text = "Duplicar Empleados Parte"
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Panel43
        '
        Me.Panel43.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel43.Controls.Add(Me.Button65)
        Me.Panel43.Location = New System.Drawing.Point(543, 43)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(6, 41)
        Me.Panel43.TabIndex = 13
        '
        'Button65
        '
        Me.Button65.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button65.Location = New System.Drawing.Point(0, 0)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(6, 41)
        Me.Button65.TabIndex = 427
        Me.Button65.Text = "MultiEmpleado"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Panel52
        '
        Me.Panel52.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel52.Controls.Add(Me.Button53)
        Me.Panel52.Controls.Add(Me.TextBox101)
        Me.Panel52.Location = New System.Drawing.Point(1218, 2)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(6, 41)
        Me.Panel52.TabIndex = 28
        '
        'Button53
        '
        Me.Button53.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button53.Location = New System.Drawing.Point(-1, 0)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(0, 41)
        Me.Button53.TabIndex = 424
        Me.Button53.Text = "Nº Parte"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'TextBox101
        '
        Me.TextBox101.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox101.Location = New System.Drawing.Point(52, 0)
        Me.TextBox101.Multiline = True
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.ReadOnly = True
        Me.TextBox101.Size = New System.Drawing.Size(0, 41)
        Me.TextBox101.TabIndex = 380
        Me.TextBox101.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel53
        '
        Me.Panel53.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel53.Controls.Add(Me.Button74)
        Me.Panel53.Location = New System.Drawing.Point(813, 84)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(6, 41)
        Me.Panel53.TabIndex = 26
        '
        'Button74
        '
        Me.Button74.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button74.Location = New System.Drawing.Point(0, 0)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(6, 41)
        Me.Button74.TabIndex = 423
        Me.Button74.Text = "Taller"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Panel45
        '
        Me.Panel45.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel45.Controls.Add(Me.Button82)
        Me.Panel45.Location = New System.Drawing.Point(948, 84)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(6, 41)
        Me.Panel45.TabIndex = 10
        '
        'Button82
        '
        Me.Button82.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button82.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button82.Location = New System.Drawing.Point(0, 0)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(6, 41)
        Me.Button82.TabIndex = 425
        Me.Button82.Text = "Nº OT"
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Panel54
        '
        Me.Panel54.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel54.Controls.Add(Me.Button75)
        Me.Panel54.Location = New System.Drawing.Point(678, 2)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(6, 41)
        Me.Panel54.TabIndex = 27
        '
        'Button75
        '
        Me.Button75.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button75.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button75.Location = New System.Drawing.Point(0, 0)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(6, 41)
        Me.Button75.TabIndex = 423
        Me.Button75.Text = "Normales"
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Panel55
        '
        Me.Panel55.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel55.Controls.Add(Me.Button73)
        Me.Panel55.Location = New System.Drawing.Point(678, 84)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(6, 41)
        Me.Panel55.TabIndex = 25
        '
        'Button73
        '
        Me.Button73.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button73.Location = New System.Drawing.Point(0, 0)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(6, 41)
        Me.Button73.TabIndex = 422
        Me.Button73.Text = "Festivas"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Panel47
        '
        Me.Panel47.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel47.Controls.Add(Me.Button64)
        Me.Panel47.Location = New System.Drawing.Point(4, 84)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(6, 41)
        Me.Panel47.TabIndex = 9
        '
        'Button64
        '
        Me.Button64.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button64.Location = New System.Drawing.Point(0, 0)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(6, 41)
        Me.Button64.TabIndex = 426
        Me.Button64.Text = "Observaciones"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Panel48
        '
        Me.Panel48.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel48.Controls.Add(Me.TextBox95)
        Me.Panel48.Location = New System.Drawing.Point(273, 2)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(141, 41)
        Me.Panel48.TabIndex = 8
        '
        'TextBox95
        '
        Me.TextBox95.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox95.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox95.Location = New System.Drawing.Point(0, 0)
        Me.TextBox95.Multiline = True
        Me.TextBox95.Name = "TextBox95"
        Me.TextBox95.ReadOnly = True
        Me.TextBox95.Size = New System.Drawing.Size(141, 41)
        Me.TextBox95.TabIndex = 2
        Me.TextBox95.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel46
        '
        Me.Panel46.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel46.Controls.Add(Me.ComboBox9)
        Me.Panel46.Controls.Add(Me.Button90)
        Me.Panel46.Location = New System.Drawing.Point(1083, 84)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(6, 41)
        Me.Panel46.TabIndex = 11
        '
        'ComboBox9
        '
        Me.ComboBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(6, 21)
        Me.ComboBox9.TabIndex = 428
        '
        'Button90
        '
        Me.Button90.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button90.Location = New System.Drawing.Point(0, 0)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(6, 41)
        Me.Button90.TabIndex = 429
        Me.Button90.Text = "Fijar"
        Me.Button90.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Panel57
        '
        Me.Panel57.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel57.Controls.Add(Me.Button70)
        Me.Panel57.Location = New System.Drawing.Point(813, 43)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(6, 41)
        Me.Panel57.TabIndex = 22
        '
        'Button70
        '
        Me.Button70.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button70.Location = New System.Drawing.Point(0, 0)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(6, 41)
        Me.Button70.TabIndex = 421
        Me.Button70.Text = "Administración"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Panel58
        '
        Me.Panel58.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel58.Controls.Add(Me.Button71)
        Me.Panel58.Location = New System.Drawing.Point(543, 84)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(6, 41)
        Me.Panel58.TabIndex = 23
        '
        'Button71
        '
        Me.Button71.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button71.Location = New System.Drawing.Point(0, 0)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(6, 41)
        Me.Button71.TabIndex = 421
        Me.Button71.Text = "Reten"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Panel59
        '
        Me.Panel59.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel59.Controls.Add(Me.Button69)
        Me.Panel59.Location = New System.Drawing.Point(678, 43)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(6, 41)
        Me.Panel59.TabIndex = 21
        '
        'Button69
        '
        Me.Button69.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button69.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button69.Location = New System.Drawing.Point(0, 0)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(6, 41)
        Me.Button69.TabIndex = 421
        Me.Button69.Text = "Nocturnas"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Panel39
        '
        Me.Panel39.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel39.Controls.Add(Me.DateTimePicker6)
        Me.Panel39.Location = New System.Drawing.Point(138, 43)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(6, 41)
        Me.Panel39.TabIndex = 5
        '
        'DateTimePicker6
        '
        Me.DateTimePicker6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker6.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePicker6.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DateTimePicker6.CustomFormat = ""
        Me.DateTimePicker6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker6.Location = New System.Drawing.Point(0, 0)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(6, 31)
        Me.DateTimePicker6.TabIndex = 418
        '
        'Panel60
        '
        Me.Panel60.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel60.Controls.Add(Me.Button68)
        Me.Panel60.Location = New System.Drawing.Point(813, 2)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(6, 41)
        Me.Panel60.TabIndex = 20
        '
        'Button68
        '
        Me.Button68.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button68.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button68.Location = New System.Drawing.Point(0, 0)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(6, 41)
        Me.Button68.TabIndex = 421
        Me.Button68.Text = "Extras"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Panel40
        '
        Me.Panel40.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel40.Controls.Add(Me.TextBox94)
        Me.Panel40.Location = New System.Drawing.Point(138, 2)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(6, 41)
        Me.Panel40.TabIndex = 4
        '
        'TextBox94
        '
        Me.TextBox94.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox94.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox94.Location = New System.Drawing.Point(0, 0)
        Me.TextBox94.Multiline = True
        Me.TextBox94.Name = "TextBox94"
        Me.TextBox94.ReadOnly = True
        Me.TextBox94.Size = New System.Drawing.Size(6, 41)
        Me.TextBox94.TabIndex = 1
        Me.TextBox94.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel34
        '
        Me.Panel34.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel34.Controls.Add(Me.Button62)
        Me.Panel34.Location = New System.Drawing.Point(3, 43)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(6, 41)
        Me.Panel34.TabIndex = 1
        '
        'Button62
        '
        Me.Button62.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button62.Location = New System.Drawing.Point(0, 0)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(6, 41)
        Me.Button62.TabIndex = 426
        Me.Button62.Text = "Fecha"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.Controls.Add(Me.Button57)
        Me.Panel9.Location = New System.Drawing.Point(543, 2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(6, 41)
        Me.Panel9.TabIndex = 0
        '
        'Button57
        '
        Me.Button57.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button57.Location = New System.Drawing.Point(0, 0)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(6, 41)
        Me.Button57.TabIndex = 426
        Me.Button57.Text = "Tipo Hora Único"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Panel64
        '
        Me.Panel64.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel64.Controls.Add(Me.Button66)
        Me.Panel64.Location = New System.Drawing.Point(3, 2)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(6, 41)
        Me.Panel64.TabIndex = 16
        '
        'Button66
        '
        Me.Button66.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button66.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button66.Location = New System.Drawing.Point(0, 0)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(6, 41)
        Me.Button66.TabIndex = 423
        Me.Button66.Text = "Responsable"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridView10)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer3.Size = New System.Drawing.Size(1370, 451)
        Me.SplitContainer3.SplitterDistance = 1105
        Me.SplitContainer3.TabIndex = 424
        '
        'DataGridView10
        '
        Me.DataGridView10.ColumnHeadersHeight = 44
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView10.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.Size = New System.Drawing.Size(1105, 451)
        Me.DataGridView10.TabIndex = 421
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.GreenYellow
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button49)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel74)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel75)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel76)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel11)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel10)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel29)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel30)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel22)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel31)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel32)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel18)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel33)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel23)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel14)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel26)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel27)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel15)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel24)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel21)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel25)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel20)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel19)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel28)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel16)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel17)
        Me.SplitContainer2.Size = New System.Drawing.Size(261, 451)
        Me.SplitContainer2.SplitterDistance = 52
        Me.SplitContainer2.TabIndex = 423
        Me.SplitContainer2.Visible = False
        '
        'Button49
        '
        Me.Button49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button49.Location = New System.Drawing.Point(0, 0)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(261, 52)
        Me.Button49.TabIndex = 420
        Me.Button49.Text = "Indicar del total cuantas son"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Panel74
        '
        Me.Panel74.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel74.Controls.Add(Me.ComboBox15)
        Me.Panel74.Location = New System.Drawing.Point(186, 360)
        Me.Panel74.Name = "Panel74"
        Me.Panel74.Size = New System.Drawing.Size(72, 27)
        Me.Panel74.TabIndex = 21
        '
        'ComboBox15
        '
        Me.ComboBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox15.BackColor = System.Drawing.Color.YellowGreen
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox15.TabIndex = 0
        '
        'Panel75
        '
        Me.Panel75.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel75.Controls.Add(Me.Button55)
        Me.Panel75.Location = New System.Drawing.Point(121, 360)
        Me.Panel75.Name = "Panel75"
        Me.Panel75.Size = New System.Drawing.Size(39, 27)
        Me.Panel75.TabIndex = 22
        '
        'Button55
        '
        Me.Button55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button55.Location = New System.Drawing.Point(0, 0)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(39, 27)
        Me.Button55.TabIndex = 420
        Me.Button55.Text = "Tnp's"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Controls.Add(Me.CheckBox25)
        Me.Panel76.Location = New System.Drawing.Point(3, 360)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(92, 27)
        Me.Panel76.TabIndex = 20
        '
        'CheckBox25
        '
        Me.CheckBox25.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox25.Location = New System.Drawing.Point(1, 3)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(53, 19)
        Me.CheckBox25.TabIndex = 422
        Me.CheckBox25.Text = "TNP"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.Controls.Add(Me.Button48)
        Me.Panel11.Location = New System.Drawing.Point(189, 90)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(67, 41)
        Me.Panel11.TabIndex = 19
        '
        'Button48
        '
        Me.Button48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button48.Location = New System.Drawing.Point(0, 0)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(67, 41)
        Me.Button48.TabIndex = 421
        Me.Button48.Text = "Exit"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.Controls.Add(Me.CheckBox23)
        Me.Panel10.Location = New System.Drawing.Point(4, 134)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(111, 41)
        Me.Panel10.TabIndex = 18
        '
        'CheckBox23
        '
        Me.CheckBox23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox23.Location = New System.Drawing.Point(4, 4)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(118, 28)
        Me.CheckBox23.TabIndex = 423
        Me.CheckBox23.Text = "Normales"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'Panel29
        '
        Me.Panel29.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel29.Controls.Add(Me.CheckBox20)
        Me.Panel29.Location = New System.Drawing.Point(144, 216)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(112, 41)
        Me.Panel29.TabIndex = 9
        '
        'CheckBox20
        '
        Me.CheckBox20.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox20.Location = New System.Drawing.Point(2, 4)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(63, 19)
        Me.CheckBox20.TabIndex = 422
        Me.CheckBox20.Text = "Taller"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel30.Controls.Add(Me.TextBox109)
        Me.Panel30.Location = New System.Drawing.Point(96, 49)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(67, 41)
        Me.Panel30.TabIndex = 15
        '
        'TextBox109
        '
        Me.TextBox109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox109.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox109.Location = New System.Drawing.Point(0, 0)
        Me.TextBox109.MaxLength = 5
        Me.TextBox109.Multiline = True
        Me.TextBox109.Name = "TextBox109"
        Me.TextBox109.Size = New System.Drawing.Size(67, 41)
        Me.TextBox109.TabIndex = 382
        Me.TextBox109.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel22
        '
        Me.Panel22.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel22.Controls.Add(Me.TextBox108)
        Me.Panel22.Location = New System.Drawing.Point(3, 49)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(67, 41)
        Me.Panel22.TabIndex = 11
        '
        'TextBox108
        '
        Me.TextBox108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox108.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox108.Location = New System.Drawing.Point(0, 0)
        Me.TextBox108.MaxLength = 5
        Me.TextBox108.Multiline = True
        Me.TextBox108.Name = "TextBox108"
        Me.TextBox108.Size = New System.Drawing.Size(67, 41)
        Me.TextBox108.TabIndex = 382
        Me.TextBox108.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel31.Controls.Add(Me.CheckBox19)
        Me.Panel31.Location = New System.Drawing.Point(5, 257)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(110, 41)
        Me.Panel31.TabIndex = 14
        '
        'CheckBox19
        '
        Me.CheckBox19.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox19.Location = New System.Drawing.Point(4, 5)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(64, 19)
        Me.CheckBox19.TabIndex = 422
        Me.CheckBox19.Text = "Reten"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.Controls.Add(Me.ComboBox11)
        Me.Panel32.Location = New System.Drawing.Point(186, 333)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(72, 27)
        Me.Panel32.TabIndex = 16
        '
        'ComboBox11
        '
        Me.ComboBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox11.BackColor = System.Drawing.Color.YellowGreen
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox11.TabIndex = 0
        '
        'Panel18
        '
        Me.Panel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel18.Controls.Add(Me.TextBox99)
        Me.Panel18.Location = New System.Drawing.Point(96, 8)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(67, 41)
        Me.Panel18.TabIndex = 3
        '
        'TextBox99
        '
        Me.TextBox99.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox99.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox99.Location = New System.Drawing.Point(0, 0)
        Me.TextBox99.MaxLength = 5
        Me.TextBox99.Multiline = True
        Me.TextBox99.Name = "TextBox99"
        Me.TextBox99.Size = New System.Drawing.Size(67, 41)
        Me.TextBox99.TabIndex = 382
        Me.TextBox99.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel33.Controls.Add(Me.Button61)
        Me.Panel33.Location = New System.Drawing.Point(121, 333)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(39, 27)
        Me.Panel33.TabIndex = 17
        '
        'Button61
        '
        Me.Button61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button61.Location = New System.Drawing.Point(0, 0)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(39, 27)
        Me.Button61.TabIndex = 420
        Me.Button61.Text = "Motivo"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel23.Controls.Add(Me.TextBox100)
        Me.Panel23.Location = New System.Drawing.Point(189, 8)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(67, 41)
        Me.Panel23.TabIndex = 7
        '
        'TextBox100
        '
        Me.TextBox100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox100.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox100.Location = New System.Drawing.Point(0, 0)
        Me.TextBox100.MaxLength = 5
        Me.TextBox100.Multiline = True
        Me.TextBox100.Name = "TextBox100"
        Me.TextBox100.Size = New System.Drawing.Size(67, 41)
        Me.TextBox100.TabIndex = 382
        Me.TextBox100.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel14
        '
        Me.Panel14.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel14.Controls.Add(Me.CheckBox15)
        Me.Panel14.Location = New System.Drawing.Point(143, 134)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(113, 41)
        Me.Panel14.TabIndex = 0
        '
        'CheckBox15
        '
        Me.CheckBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox15.Location = New System.Drawing.Point(4, 4)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(87, 28)
        Me.CheckBox15.TabIndex = 421
        Me.CheckBox15.Text = "Extras"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'Panel26
        '
        Me.Panel26.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel26.Controls.Add(Me.CheckBox17)
        Me.Panel26.Location = New System.Drawing.Point(144, 175)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(112, 41)
        Me.Panel26.TabIndex = 6
        '
        'CheckBox17
        '
        Me.CheckBox17.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox17.Location = New System.Drawing.Point(3, 4)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(121, 19)
        Me.CheckBox17.TabIndex = 422
        Me.CheckBox17.Text = "Administración"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'Panel27
        '
        Me.Panel27.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel27.Controls.Add(Me.CheckBox22)
        Me.Panel27.Location = New System.Drawing.Point(3, 333)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(92, 27)
        Me.Panel27.TabIndex = 13
        '
        'CheckBox22
        '
        Me.CheckBox22.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox22.Location = New System.Drawing.Point(1, 3)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(92, 19)
        Me.CheckBox22.TabIndex = 422
        Me.CheckBox22.Text = "Incidencia"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.Controls.Add(Me.TextBox97)
        Me.Panel15.Location = New System.Drawing.Point(3, 8)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(67, 41)
        Me.Panel15.TabIndex = 1
        '
        'TextBox97
        '
        Me.TextBox97.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox97.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox97.Location = New System.Drawing.Point(0, 0)
        Me.TextBox97.MaxLength = 5
        Me.TextBox97.Multiline = True
        Me.TextBox97.Name = "TextBox97"
        Me.TextBox97.Size = New System.Drawing.Size(67, 41)
        Me.TextBox97.TabIndex = 381
        Me.TextBox97.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel24
        '
        Me.Panel24.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel24.Controls.Add(Me.CheckBox18)
        Me.Panel24.Location = New System.Drawing.Point(5, 216)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(110, 41)
        Me.Panel24.TabIndex = 10
        '
        'CheckBox18
        '
        Me.CheckBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox18.Location = New System.Drawing.Point(4, 4)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(78, 19)
        Me.CheckBox18.TabIndex = 422
        Me.CheckBox18.Text = "Festivas"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel21.Controls.Add(Me.Button59)
        Me.Panel21.Location = New System.Drawing.Point(121, 306)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(39, 27)
        Me.Panel21.TabIndex = 5
        '
        'Button59
        '
        Me.Button59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button59.Location = New System.Drawing.Point(0, 0)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(39, 27)
        Me.Button59.TabIndex = 420
        Me.Button59.Text = "Código"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Panel25
        '
        Me.Panel25.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel25.Controls.Add(Me.TextBox112)
        Me.Panel25.Location = New System.Drawing.Point(3, 90)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(67, 41)
        Me.Panel25.TabIndex = 12
        '
        'TextBox112
        '
        Me.TextBox112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox112.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox112.Location = New System.Drawing.Point(0, 0)
        Me.TextBox112.MaxLength = 5
        Me.TextBox112.Multiline = True
        Me.TextBox112.Name = "TextBox112"
        Me.TextBox112.Size = New System.Drawing.Size(67, 41)
        Me.TextBox112.TabIndex = 382
        Me.TextBox112.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.Controls.Add(Me.ComboBox10)
        Me.Panel20.Location = New System.Drawing.Point(186, 306)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(72, 27)
        Me.Panel20.TabIndex = 4
        '
        'ComboBox10
        '
        Me.ComboBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox10.BackColor = System.Drawing.Color.YellowGreen
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox10.TabIndex = 0
        '
        'Panel19
        '
        Me.Panel19.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel19.Controls.Add(Me.CheckBox16)
        Me.Panel19.Location = New System.Drawing.Point(5, 175)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(110, 41)
        Me.Panel19.TabIndex = 2
        '
        'CheckBox16
        '
        Me.CheckBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox16.Location = New System.Drawing.Point(4, 4)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(91, 19)
        Me.CheckBox16.TabIndex = 422
        Me.CheckBox16.Text = "Nocturnas"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'Panel28
        '
        Me.Panel28.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel28.Controls.Add(Me.TextBox98)
        Me.Panel28.Location = New System.Drawing.Point(189, 49)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(67, 41)
        Me.Panel28.TabIndex = 8
        '
        'TextBox98
        '
        Me.TextBox98.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox98.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox98.Location = New System.Drawing.Point(0, 0)
        Me.TextBox98.MaxLength = 5
        Me.TextBox98.Multiline = True
        Me.TextBox98.Name = "TextBox98"
        Me.TextBox98.Size = New System.Drawing.Size(67, 41)
        Me.TextBox98.TabIndex = 383
        Me.TextBox98.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel16.Controls.Add(Me.CheckBox21)
        Me.Panel16.Location = New System.Drawing.Point(3, 306)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(92, 27)
        Me.Panel16.TabIndex = 1
        '
        'CheckBox21
        '
        Me.CheckBox21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox21.Location = New System.Drawing.Point(1, 3)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(115, 19)
        Me.CheckBox21.TabIndex = 422
        Me.CheckBox21.Text = "Improductivos"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.Controls.Add(Me.TextBox111)
        Me.Panel17.Location = New System.Drawing.Point(96, 90)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(67, 41)
        Me.Panel17.TabIndex = 1
        '
        'TextBox111
        '
        Me.TextBox111.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox111.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox111.Location = New System.Drawing.Point(0, 0)
        Me.TextBox111.MaxLength = 5
        Me.TextBox111.Multiline = True
        Me.TextBox111.Name = "TextBox111"
        Me.TextBox111.Size = New System.Drawing.Size(67, 41)
        Me.TextBox111.TabIndex = 382
        Me.TextBox111.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FormParteDiario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 616)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormParteDiario"
        Me.Text = "FormParteDiario"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel70.ResumeLayout(False)
        Me.Panel71.ResumeLayout(False)
        Me.Panel72.ResumeLayout(False)
        Me.Panel56.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel49.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel62.ResumeLayout(False)
        Me.Panel61.ResumeLayout(False)
        Me.Panel63.ResumeLayout(False)
        Me.Panel50.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.Panel52.ResumeLayout(False)
        Me.Panel52.PerformLayout()
        Me.Panel53.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel55.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        Me.Panel46.ResumeLayout(False)
        Me.Panel57.ResumeLayout(False)
        Me.Panel58.ResumeLayout(False)
        Me.Panel59.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel60.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel64.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel74.ResumeLayout(False)
        Me.Panel75.ResumeLayout(False)
        Me.Panel76.ResumeLayout(False)
        Me.Panel76.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
