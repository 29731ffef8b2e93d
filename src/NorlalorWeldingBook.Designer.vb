Partial Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NorlalorWeldingBook))
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SplitContainer30 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer11 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.rb_4 = New System.Windows.Forms.RadioButton()
        Me.rb_1 = New System.Windows.Forms.RadioButton()
        Me.rb_3 = New System.Windows.Forms.RadioButton()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button108 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnvisor_1 = New System.Windows.Forms.Button()
        Me.btndown_1 = New System.Windows.Forms.Button()
        Me.btndoc_1 = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.SplitContainer34 = New System.Windows.Forms.SplitContainer()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.SplitContainer33 = New System.Windows.Forms.SplitContainer()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.SplitContainer32 = New System.Windows.Forms.SplitContainer()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.SplitContainer31 = New System.Windows.Forms.SplitContainer()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SplitContainer29 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer28 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer27 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer26 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer25 = New System.Windows.Forms.SplitContainer()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.SplitContainer24 = New System.Windows.Forms.SplitContainer()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.SplitContainer23 = New System.Windows.Forms.SplitContainer()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.SplitContainer22 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer21 = New System.Windows.Forms.SplitContainer()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.SplitContainer20 = New System.Windows.Forms.SplitContainer()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.SplitContainer19 = New System.Windows.Forms.SplitContainer()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.SplitContainer18 = New System.Windows.Forms.SplitContainer()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SplitContainer17 = New System.Windows.Forms.SplitContainer()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.SplitContainer15 = New System.Windows.Forms.SplitContainer()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.SplitContainer30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer30.Panel1.SuspendLayout()
        Me.SplitContainer30.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer11.Panel1.SuspendLayout()
        Me.SplitContainer11.Panel2.SuspendLayout()
        Me.SplitContainer11.SuspendLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SplitContainer34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer34.Panel1.SuspendLayout()
        Me.SplitContainer34.SuspendLayout()
        CType(Me.SplitContainer33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer33.Panel1.SuspendLayout()
        Me.SplitContainer33.SuspendLayout()
        CType(Me.SplitContainer32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer32.Panel1.SuspendLayout()
        Me.SplitContainer32.SuspendLayout()
        CType(Me.SplitContainer31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer31.Panel1.SuspendLayout()
        Me.SplitContainer31.SuspendLayout()
        CType(Me.SplitContainer29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer29.SuspendLayout()
        CType(Me.SplitContainer28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer28.SuspendLayout()
        CType(Me.SplitContainer27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer27.SuspendLayout()
        CType(Me.SplitContainer26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer26.SuspendLayout()
        CType(Me.SplitContainer25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer25.Panel1.SuspendLayout()
        Me.SplitContainer25.SuspendLayout()
        CType(Me.SplitContainer24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer24.Panel1.SuspendLayout()
        Me.SplitContainer24.SuspendLayout()
        CType(Me.SplitContainer23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer23.Panel1.SuspendLayout()
        Me.SplitContainer23.SuspendLayout()
        CType(Me.SplitContainer22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer22.SuspendLayout()
        CType(Me.SplitContainer21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer21.Panel1.SuspendLayout()
        Me.SplitContainer21.SuspendLayout()
        CType(Me.SplitContainer20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer20.Panel1.SuspendLayout()
        Me.SplitContainer20.SuspendLayout()
        CType(Me.SplitContainer19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer19.Panel1.SuspendLayout()
        Me.SplitContainer19.SuspendLayout()
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer18.Panel1.SuspendLayout()
        Me.SplitContainer18.SuspendLayout()
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer17.Panel1.SuspendLayout()
        Me.SplitContainer17.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer15.Panel1.SuspendLayout()
        Me.SplitContainer15.SuspendLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SplitContainer30
        '
        Me.SplitContainer30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer30.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer30.Name = "SplitContainer30"
        '
        'SplitContainer30.Panel1
        '
        Me.SplitContainer30.Panel1.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer30.Panel2Collapsed = True
        Me.SplitContainer30.Size = New System.Drawing.Size(1218, 967)
        Me.SplitContainer30.SplitterDistance = 700
        Me.SplitContainer30.TabIndex = 1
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
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer11)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer12)
        Me.SplitContainer4.Size = New System.Drawing.Size(1218, 967)
        Me.SplitContainer4.SplitterDistance = 432
        Me.SplitContainer4.TabIndex = 0
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer11.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer11.Name = "SplitContainer11"
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.SplitContainer13)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.TableLayoutPanel7)
        Me.SplitContainer11.Size = New System.Drawing.Size(1218, 432)
        Me.SplitContainer11.SplitterDistance = 166
        Me.SplitContainer11.TabIndex = 0
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.SplitContainer13.Panel1.Controls.Add(Me.TableLayoutPanel10)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.SplitContainer13.Panel2.Controls.Add(Me.TableLayoutPanel6)
        Me.SplitContainer13.Size = New System.Drawing.Size(166, 432)
        Me.SplitContainer13.SplitterDistance = 212
        Me.SplitContainer13.TabIndex = 0
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TextBox13, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TextBox11, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label21, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label22, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.DateTimePicker2, 0, 5)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 6
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33333!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33333!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.33333!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(166, 212)
        Me.TableLayoutPanel10.TabIndex = 2
        Me.TableLayoutPanel10.Visible = False
        '
        'TextBox13
        '
        Me.TextBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox13.Location = New System.Drawing.Point(3, 31)
        Me.TextBox13.Multiline = True
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(160, 36)
        Me.TextBox13.TabIndex = 39
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 28)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Pulgadas Equivalentes"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox11
        '
        Me.TextBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox11.Location = New System.Drawing.Point(3, 101)
        Me.TextBox11.Multiline = True
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(160, 36)
        Me.TextBox11.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(3, 140)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 28)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Fecha Última Modificación"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(3, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 28)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "Nombre Nuevo Isométrico"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(3, 171)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(160, 20)
        Me.DateTimePicker2.TabIndex = 37
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Button27, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox12, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox10, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label20, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label18, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.DateTimePicker1, 0, 5)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 10
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(166, 216)
        Me.TableLayoutPanel6.TabIndex = 1
        Me.TableLayoutPanel6.Visible = False
        '
        'Button27
        '
        Me.Button27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button27.Location = New System.Drawing.Point(3, 3)
        Me.Button27.Name = "Button27"
        Me.TableLayoutPanel6.SetRowSpan(Me.Button27, 2)
        Me.Button27.Size = New System.Drawing.Size(160, 36)
        Me.Button27.TabIndex = 36
        Me.Button27.Text = "Nueva Revisión"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox12.Location = New System.Drawing.Point(3, 146)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TableLayoutPanel6.SetRowSpan(Me.TextBox12, 3)
        Me.TextBox12.Size = New System.Drawing.Size(160, 67)
        Me.TextBox12.TabIndex = 35
        '
        'TextBox10
        '
        Me.TextBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox10.Location = New System.Drawing.Point(3, 62)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(160, 19)
        Me.TextBox10.TabIndex = 33
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(3, 126)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 17)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Observaciones"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(3, 84)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 17)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Fecha"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(3, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 17)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Nombre"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(3, 104)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(160, 20)
        Me.DateTimePicker1.TabIndex = 37
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1048, 432)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer12.Name = "SplitContainer12"
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.TableLayoutPanel8)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.TableLayoutPanel9)
        Me.SplitContainer12.Size = New System.Drawing.Size(1218, 531)
        Me.SplitContainer12.SplitterDistance = 166
        Me.SplitContainer12.TabIndex = 0
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(166, 531)
        Me.TableLayoutPanel8.TabIndex = 1
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.GroupBox10, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Button29, 0, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(160, 73)
        Me.TableLayoutPanel12.TabIndex = 2
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rb_4)
        Me.GroupBox10.Controls.Add(Me.rb_1)
        Me.GroupBox10.Controls.Add(Me.rb_3)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 39)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(154, 31)
        Me.GroupBox10.TabIndex = 90
        Me.GroupBox10.TabStop = False
        '
        'rb_4
        '
        Me.rb_4.AutoSize = True
        Me.rb_4.Location = New System.Drawing.Point(51, 7)
        Me.rb_4.Name = "rb_4"
        Me.rb_4.Size = New System.Drawing.Size(43, 17)
        Me.rb_4.TabIndex = 86
        Me.rb_4.Text = "WS"
        Me.rb_4.UseVisualStyleBackColor = True
        '
        'rb_1
        '
        Me.rb_1.AutoSize = True
        Me.rb_1.Location = New System.Drawing.Point(5, 7)
        Me.rb_1.Name = "rb_1"
        Me.rb_1.Size = New System.Drawing.Size(42, 17)
        Me.rb_1.TabIndex = 85
        Me.rb_1.Text = "FW"
        Me.rb_1.UseVisualStyleBackColor = True
        '
        'rb_3
        '
        Me.rb_3.AutoSize = True
        Me.rb_3.Location = New System.Drawing.Point(98, 7)
        Me.rb_3.Name = "rb_3"
        Me.rb_3.Size = New System.Drawing.Size(44, 17)
        Me.rb_3.TabIndex = 87
        Me.rb_3.Text = "GW"
        Me.rb_3.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button29.Location = New System.Drawing.Point(2, 2)
        Me.Button29.Margin = New System.Windows.Forms.Padding(2)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(156, 32)
        Me.Button29.TabIndex = 91
        Me.Button29.Text = "Filtrar por zona"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(1048, 531)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(595, 967)
        Me.SplitContainer2.SplitterDistance = 220
        Me.SplitContainer2.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox14, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button18, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button14, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button10, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer10, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer8, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button20, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button19, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button16, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button15, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button12, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button11, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(595, 220)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TextBox14
        '
        Me.TextBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox14.Location = New System.Drawing.Point(447, 47)
        Me.TextBox14.Multiline = True
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(145, 38)
        Me.TextBox14.TabIndex = 33
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Red
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(446, 178)
        Me.Button18.Margin = New System.Windows.Forms.Padding(2)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(147, 40)
        Me.Button18.TabIndex = 17
        Me.Button18.Text = "ELIMINAR"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(446, 134)
        Me.Button14.Margin = New System.Windows.Forms.Padding(2)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(147, 40)
        Me.Button14.TabIndex = 13
        Me.Button14.Text = "MODIFICAR"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(446, 90)
        Me.Button10.Margin = New System.Windows.Forms.Padding(2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(147, 40)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "QUITAR ANULADO"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(446, 2)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(147, 40)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "ASUNTO"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(2, 46)
        Me.SplitContainer10.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer10.Name = "SplitContainer10"
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.Button17)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.Button24)
        Me.SplitContainer10.Size = New System.Drawing.Size(144, 40)
        Me.SplitContainer10.SplitterDistance = 109
        Me.SplitContainer10.TabIndex = 2
        '
        'Button17
        '
        Me.Button17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(0, 0)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(109, 40)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "CIRCUITO"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.SystemColors.Control
        Me.Button24.BackgroundImage = CType(resources.GetObject("Button24.BackgroundImage"), System.Drawing.Image)
        Me.Button24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(0, 0)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(31, 40)
        Me.Button24.TabIndex = 490
        Me.Button24.UseVisualStyleBackColor = False
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Location = New System.Drawing.Point(2, 134)
        Me.SplitContainer9.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.Button13)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.Button23)
        Me.SplitContainer9.Size = New System.Drawing.Size(144, 40)
        Me.SplitContainer9.SplitterDistance = 109
        Me.SplitContainer9.TabIndex = 2
        '
        'Button13
        '
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(0, 0)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(109, 40)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "LINEA"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.SystemColors.Control
        Me.Button23.BackgroundImage = CType(resources.GetObject("Button23.BackgroundImage"), System.Drawing.Image)
        Me.Button23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(0, 0)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(31, 40)
        Me.Button23.TabIndex = 490
        Me.Button23.UseVisualStyleBackColor = False
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(2, 178)
        Me.SplitContainer8.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer8.Name = "SplitContainer8"
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.Button9)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.Button22)
        Me.SplitContainer8.Size = New System.Drawing.Size(144, 40)
        Me.SplitContainer8.SplitterDistance = 109
        Me.SplitContainer8.TabIndex = 1
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(0, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(109, 40)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "SPOOL"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.SystemColors.Control
        Me.Button22.BackgroundImage = CType(resources.GetObject("Button22.BackgroundImage"), System.Drawing.Image)
        Me.Button22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(0, 0)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(31, 40)
        Me.Button22.TabIndex = 490
        Me.Button22.UseVisualStyleBackColor = False
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(2, 90)
        Me.SplitContainer7.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Button5)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button21)
        Me.SplitContainer7.Size = New System.Drawing.Size(144, 40)
        Me.SplitContainer7.SplitterDistance = 109
        Me.SplitContainer7.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(0, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(109, 40)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "UNION"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.SystemColors.Control
        Me.Button21.BackgroundImage = CType(resources.GetObject("Button21.BackgroundImage"), System.Drawing.Image)
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(0, 0)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(31, 40)
        Me.Button21.TabIndex = 490
        Me.Button21.UseVisualStyleBackColor = False
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer6.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.Button1)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.Button108)
        Me.SplitContainer6.Size = New System.Drawing.Size(144, 40)
        Me.SplitContainer6.SplitterDistance = 109
        Me.SplitContainer6.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "ISOMETRICO"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.BackColor = System.Drawing.SystemColors.Control
        Me.Button108.BackgroundImage = CType(resources.GetObject("Button108.BackgroundImage"), System.Drawing.Image)
        Me.Button108.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button108.Location = New System.Drawing.Point(0, 0)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(31, 40)
        Me.Button108.TabIndex = 490
        Me.Button108.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(150, 178)
        Me.Button20.Margin = New System.Windows.Forms.Padding(2)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(144, 40)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "Establecer Prioridades"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.PaleVioletRed
        Me.Button19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(298, 178)
        Me.Button19.Margin = New System.Windows.Forms.Padding(2)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(144, 40)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "ANULAR"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(150, 134)
        Me.Button16.Margin = New System.Windows.Forms.Padding(2)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(144, 40)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "CONTROL MATERIALES"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.PaleGreen
        Me.Button15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(298, 134)
        Me.Button15.Margin = New System.Windows.Forms.Padding(2)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(144, 40)
        Me.Button15.TabIndex = 14
        Me.Button15.Text = "AÑADIR"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(150, 90)
        Me.Button12.Margin = New System.Windows.Forms.Padding(2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(144, 40)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "Ocultar Visor PDF"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(298, 90)
        Me.Button11.Margin = New System.Windows.Forms.Padding(2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(144, 40)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "IMPRIMIR"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(150, 46)
        Me.Button8.Margin = New System.Windows.Forms.Padding(2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(144, 40)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Duplicar Isométrico"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(298, 46)
        Me.Button7.Margin = New System.Windows.Forms.Padding(2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(144, 40)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "HOMOLOGACIONES"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker4.Location = New System.Drawing.Point(299, 3)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(142, 31)
        Me.DateTimePicker4.TabIndex = 20
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnvisor_1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btndown_1, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btndoc_1, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(151, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(132, 38)
        Me.TableLayoutPanel4.TabIndex = 21
        '
        'btnvisor_1
        '
        Me.btnvisor_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnvisor_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvisor_1.Location = New System.Drawing.Point(41, 2)
        Me.btnvisor_1.Margin = New System.Windows.Forms.Padding(2)
        Me.btnvisor_1.Name = "btnvisor_1"
        Me.btnvisor_1.Size = New System.Drawing.Size(48, 34)
        Me.btnvisor_1.TabIndex = 9
        Me.btnvisor_1.Text = "Pdf"
        Me.btnvisor_1.UseVisualStyleBackColor = True
        '
        'btndown_1
        '
        Me.btndown_1.BackgroundImage = CType(resources.GetObject("btndown_1.BackgroundImage"), System.Drawing.Image)
        Me.btndown_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btndown_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndown_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndown_1.Location = New System.Drawing.Point(93, 2)
        Me.btndown_1.Margin = New System.Windows.Forms.Padding(2)
        Me.btndown_1.Name = "btndown_1"
        Me.btndown_1.Size = New System.Drawing.Size(37, 34)
        Me.btndown_1.TabIndex = 8
        Me.btndown_1.UseVisualStyleBackColor = True
        '
        'btndoc_1
        '
        Me.btndoc_1.BackgroundImage = CType(resources.GetObject("btndoc_1.BackgroundImage"), System.Drawing.Image)
        Me.btndoc_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btndoc_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndoc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndoc_1.Location = New System.Drawing.Point(2, 2)
        Me.btndoc_1.Margin = New System.Windows.Forms.Padding(2)
        Me.btndoc_1.Name = "btndoc_1"
        Me.btndoc_1.Size = New System.Drawing.Size(35, 34)
        Me.btndoc_1.TabIndex = 7
        Me.btndoc_1.UseVisualStyleBackColor = True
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
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.SplitContainer3.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer3.Size = New System.Drawing.Size(595, 743)
        Me.SplitContainer3.SplitterDistance = 296
        Me.SplitContainer3.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.78992!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.04202!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox14, 3, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox13, 2, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox9, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox1, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer34, 3, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer33, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer32, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer31, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer29, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer28, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer27, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer26, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer25, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer24, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer23, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer22, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer21, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer20, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer19, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer18, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer17, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer16, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer15, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer14, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox9, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.DateTimePicker3, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox7, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox6, 3, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox12, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox11, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox10, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox8, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox7, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox6, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox5, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox4, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox3, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel11, 0, 6)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 12
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(595, 296)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ComboBox14
        '
        Me.ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(506, 219)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox14.TabIndex = 60
        '
        'ComboBox13
        '
        Me.ComboBox13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(357, 219)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox13.TabIndex = 59
        '
        'ComboBox9
        '
        Me.ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(208, 219)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox9.TabIndex = 58
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(1, 219)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(205, 24)
        Me.ComboBox1.TabIndex = 57
        '
        'SplitContainer34
        '
        Me.SplitContainer34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer34.Location = New System.Drawing.Point(505, 196)
        Me.SplitContainer34.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer34.Name = "SplitContainer34"
        '
        'SplitContainer34.Panel1
        '
        Me.SplitContainer34.Panel1.Controls.Add(Me.Button34)
        Me.SplitContainer34.Size = New System.Drawing.Size(90, 22)
        Me.SplitContainer34.SplitterDistance = 25
        Me.SplitContainer34.TabIndex = 56
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.SystemColors.Control
        Me.Button34.BackgroundImage = CType(resources.GetObject("Button34.BackgroundImage"), System.Drawing.Image)
        Me.Button34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button34.Location = New System.Drawing.Point(0, 0)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(25, 22)
        Me.Button34.TabIndex = 2
        Me.Button34.UseVisualStyleBackColor = False
        '
        'SplitContainer33
        '
        Me.SplitContainer33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer33.Location = New System.Drawing.Point(356, 196)
        Me.SplitContainer33.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer33.Name = "SplitContainer33"
        '
        'SplitContainer33.Panel1
        '
        Me.SplitContainer33.Panel1.Controls.Add(Me.Button25)
        Me.SplitContainer33.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer33.SplitterDistance = 25
        Me.SplitContainer33.TabIndex = 55
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.SystemColors.Control
        Me.Button25.BackgroundImage = CType(resources.GetObject("Button25.BackgroundImage"), System.Drawing.Image)
        Me.Button25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button25.Location = New System.Drawing.Point(0, 0)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(25, 22)
        Me.Button25.TabIndex = 2
        Me.Button25.UseVisualStyleBackColor = False
        '
        'SplitContainer32
        '
        Me.SplitContainer32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer32.Location = New System.Drawing.Point(207, 196)
        Me.SplitContainer32.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer32.Name = "SplitContainer32"
        '
        'SplitContainer32.Panel1
        '
        Me.SplitContainer32.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer32.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer32.SplitterDistance = 25
        Me.SplitContainer32.TabIndex = 54
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Location = New System.Drawing.Point(0, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(25, 22)
        Me.Button6.TabIndex = 2
        Me.Button6.UseVisualStyleBackColor = False
        '
        'SplitContainer31
        '
        Me.SplitContainer31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer31.Location = New System.Drawing.Point(0, 196)
        Me.SplitContainer31.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer31.Name = "SplitContainer31"
        '
        'SplitContainer31.Panel1
        '
        Me.SplitContainer31.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer31.Size = New System.Drawing.Size(207, 22)
        Me.SplitContainer31.SplitterDistance = 34
        Me.SplitContainer31.TabIndex = 53
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(34, 22)
        Me.Button4.TabIndex = 2
        Me.Button4.UseVisualStyleBackColor = False
        '
        'SplitContainer29
        '
        Me.SplitContainer29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer29.Location = New System.Drawing.Point(505, 147)
        Me.SplitContainer29.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer29.Name = "SplitContainer29"
        Me.SplitContainer29.Size = New System.Drawing.Size(90, 22)
        Me.SplitContainer29.SplitterDistance = 26
        Me.SplitContainer29.TabIndex = 51
        '
        'SplitContainer28
        '
        Me.SplitContainer28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer28.Location = New System.Drawing.Point(356, 147)
        Me.SplitContainer28.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer28.Name = "SplitContainer28"
        Me.SplitContainer28.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer28.SplitterDistance = 25
        Me.SplitContainer28.TabIndex = 50
        '
        'SplitContainer27
        '
        Me.SplitContainer27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer27.Location = New System.Drawing.Point(207, 147)
        Me.SplitContainer27.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer27.Name = "SplitContainer27"
        Me.SplitContainer27.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer27.SplitterDistance = 25
        Me.SplitContainer27.TabIndex = 49
        '
        'SplitContainer26
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.SplitContainer26, 4)
        Me.SplitContainer26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer26.Location = New System.Drawing.Point(0, 245)
        Me.SplitContainer26.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer26.Name = "SplitContainer26"
        Me.SplitContainer26.Size = New System.Drawing.Size(595, 22)
        Me.SplitContainer26.SplitterDistance = 111
        Me.SplitContainer26.TabIndex = 48
        '
        'SplitContainer25
        '
        Me.SplitContainer25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer25.Location = New System.Drawing.Point(505, 98)
        Me.SplitContainer25.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer25.Name = "SplitContainer25"
        '
        'SplitContainer25.Panel1
        '
        Me.SplitContainer25.Panel1.Controls.Add(Me.Button40)
        Me.SplitContainer25.Size = New System.Drawing.Size(90, 22)
        Me.SplitContainer25.SplitterDistance = 26
        Me.SplitContainer25.TabIndex = 47
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.SystemColors.Control
        Me.Button40.BackgroundImage = CType(resources.GetObject("Button40.BackgroundImage"), System.Drawing.Image)
        Me.Button40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button40.Location = New System.Drawing.Point(0, 0)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(26, 22)
        Me.Button40.TabIndex = 1
        Me.Button40.UseVisualStyleBackColor = False
        '
        'SplitContainer24
        '
        Me.SplitContainer24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer24.Location = New System.Drawing.Point(356, 98)
        Me.SplitContainer24.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer24.Name = "SplitContainer24"
        '
        'SplitContainer24.Panel1
        '
        Me.SplitContainer24.Panel1.Controls.Add(Me.Button39)
        Me.SplitContainer24.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer24.SplitterDistance = 25
        Me.SplitContainer24.TabIndex = 46
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.SystemColors.Control
        Me.Button39.BackgroundImage = CType(resources.GetObject("Button39.BackgroundImage"), System.Drawing.Image)
        Me.Button39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button39.Location = New System.Drawing.Point(0, 0)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(25, 22)
        Me.Button39.TabIndex = 1
        Me.Button39.UseVisualStyleBackColor = False
        '
        'SplitContainer23
        '
        Me.SplitContainer23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer23.Location = New System.Drawing.Point(207, 98)
        Me.SplitContainer23.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer23.Name = "SplitContainer23"
        '
        'SplitContainer23.Panel1
        '
        Me.SplitContainer23.Panel1.Controls.Add(Me.Button36)
        Me.SplitContainer23.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer23.SplitterDistance = 25
        Me.SplitContainer23.TabIndex = 45
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.SystemColors.Control
        Me.Button36.BackgroundImage = CType(resources.GetObject("Button36.BackgroundImage"), System.Drawing.Image)
        Me.Button36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button36.Location = New System.Drawing.Point(0, 0)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(25, 22)
        Me.Button36.TabIndex = 1
        Me.Button36.UseVisualStyleBackColor = False
        '
        'SplitContainer22
        '
        Me.SplitContainer22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer22.Location = New System.Drawing.Point(0, 98)
        Me.SplitContainer22.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer22.Name = "SplitContainer22"
        Me.SplitContainer22.Size = New System.Drawing.Size(207, 22)
        Me.SplitContainer22.SplitterDistance = 37
        Me.SplitContainer22.TabIndex = 44
        '
        'SplitContainer21
        '
        Me.SplitContainer21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer21.Location = New System.Drawing.Point(505, 49)
        Me.SplitContainer21.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer21.Name = "SplitContainer21"
        '
        'SplitContainer21.Panel1
        '
        Me.SplitContainer21.Panel1.Controls.Add(Me.Button33)
        Me.SplitContainer21.Size = New System.Drawing.Size(90, 22)
        Me.SplitContainer21.SplitterDistance = 26
        Me.SplitContainer21.TabIndex = 43
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.SystemColors.Control
        Me.Button33.BackgroundImage = CType(resources.GetObject("Button33.BackgroundImage"), System.Drawing.Image)
        Me.Button33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button33.Location = New System.Drawing.Point(0, 0)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(26, 22)
        Me.Button33.TabIndex = 1
        Me.Button33.UseVisualStyleBackColor = False
        '
        'SplitContainer20
        '
        Me.SplitContainer20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer20.Location = New System.Drawing.Point(356, 49)
        Me.SplitContainer20.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer20.Name = "SplitContainer20"
        '
        'SplitContainer20.Panel1
        '
        Me.SplitContainer20.Panel1.Controls.Add(Me.Button32)
        Me.SplitContainer20.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer20.SplitterDistance = 25
        Me.SplitContainer20.TabIndex = 42
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.SystemColors.Control
        Me.Button32.BackgroundImage = CType(resources.GetObject("Button32.BackgroundImage"), System.Drawing.Image)
        Me.Button32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button32.Location = New System.Drawing.Point(0, 0)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(25, 22)
        Me.Button32.TabIndex = 1
        Me.Button32.UseVisualStyleBackColor = False
        '
        'SplitContainer19
        '
        Me.SplitContainer19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer19.Location = New System.Drawing.Point(207, 49)
        Me.SplitContainer19.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer19.Name = "SplitContainer19"
        '
        'SplitContainer19.Panel1
        '
        Me.SplitContainer19.Panel1.Controls.Add(Me.Button31)
        Me.SplitContainer19.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer19.SplitterDistance = 25
        Me.SplitContainer19.TabIndex = 41
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.SystemColors.Control
        Me.Button31.BackgroundImage = CType(resources.GetObject("Button31.BackgroundImage"), System.Drawing.Image)
        Me.Button31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button31.Location = New System.Drawing.Point(0, 0)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(25, 22)
        Me.Button31.TabIndex = 1
        Me.Button31.UseVisualStyleBackColor = False
        '
        'SplitContainer18
        '
        Me.SplitContainer18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer18.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer18.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer18.Name = "SplitContainer18"
        '
        'SplitContainer18.Panel1
        '
        Me.SplitContainer18.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer18.Size = New System.Drawing.Size(207, 22)
        Me.SplitContainer18.SplitterDistance = 37
        Me.SplitContainer18.TabIndex = 40
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Location = New System.Drawing.Point(0, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(37, 22)
        Me.Button3.TabIndex = 1
        Me.Button3.UseVisualStyleBackColor = False
        '
        'SplitContainer17
        '
        Me.SplitContainer17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer17.Location = New System.Drawing.Point(505, 0)
        Me.SplitContainer17.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer17.Name = "SplitContainer17"
        '
        'SplitContainer17.Panel1
        '
        Me.SplitContainer17.Panel1.Controls.Add(Me.Button30)
        Me.SplitContainer17.Size = New System.Drawing.Size(90, 22)
        Me.SplitContainer17.SplitterDistance = 26
        Me.SplitContainer17.TabIndex = 39
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.SystemColors.Control
        Me.Button30.BackgroundImage = CType(resources.GetObject("Button30.BackgroundImage"), System.Drawing.Image)
        Me.Button30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button30.Location = New System.Drawing.Point(0, 0)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(26, 22)
        Me.Button30.TabIndex = 1
        Me.Button30.UseVisualStyleBackColor = False
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.Location = New System.Drawing.Point(356, 0)
        Me.SplitContainer16.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer16.Name = "SplitContainer16"
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.Button28)
        Me.SplitContainer16.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer16.SplitterDistance = 25
        Me.SplitContainer16.TabIndex = 38
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.SystemColors.Control
        Me.Button28.BackgroundImage = CType(resources.GetObject("Button28.BackgroundImage"), System.Drawing.Image)
        Me.Button28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button28.Location = New System.Drawing.Point(0, 0)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(25, 22)
        Me.Button28.TabIndex = 1
        Me.Button28.UseVisualStyleBackColor = False
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.Location = New System.Drawing.Point(207, 0)
        Me.SplitContainer15.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer15.Name = "SplitContainer15"
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.Button26)
        Me.SplitContainer15.Size = New System.Drawing.Size(149, 22)
        Me.SplitContainer15.SplitterDistance = 25
        Me.SplitContainer15.TabIndex = 37
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.SystemColors.Control
        Me.Button26.BackgroundImage = CType(resources.GetObject("Button26.BackgroundImage"), System.Drawing.Image)
        Me.Button26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button26.Location = New System.Drawing.Point(0, 0)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(25, 22)
        Me.Button26.TabIndex = 1
        Me.Button26.UseVisualStyleBackColor = False
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Size = New System.Drawing.Size(207, 22)
        Me.SplitContainer14.SplitterDistance = 37
        Me.SplitContainer14.TabIndex = 0
        '
        'TextBox9
        '
        Me.TextBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox9.Location = New System.Drawing.Point(208, 170)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox9.Multiline = True
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(147, 25)
        Me.TextBox9.TabIndex = 36
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker3.Location = New System.Drawing.Point(1, 121)
        Me.DateTimePicker3.Margin = New System.Windows.Forms.Padding(1)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(205, 20)
        Me.DateTimePicker3.TabIndex = 3
        '
        'TextBox8
        '
        Me.TextBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox8.Location = New System.Drawing.Point(357, 170)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(147, 25)
        Me.TextBox8.TabIndex = 35
        '
        'TextBox7
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox7, 4)
        Me.TextBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox7.Location = New System.Drawing.Point(1, 268)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(593, 27)
        Me.TextBox7.TabIndex = 34
        '
        'TextBox6
        '
        Me.TextBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(506, 170)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(88, 25)
        Me.TextBox6.TabIndex = 33
        '
        'TextBox5
        '
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Location = New System.Drawing.Point(1, 23)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(205, 25)
        Me.TextBox5.TabIndex = 32
        '
        'ComboBox12
        '
        Me.ComboBox12.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox12.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(506, 121)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox12.TabIndex = 23
        '
        'ComboBox11
        '
        Me.ComboBox11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(357, 121)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox11.TabIndex = 22
        '
        'ComboBox10
        '
        Me.ComboBox10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(208, 121)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox10.TabIndex = 21
        '
        'ComboBox8
        '
        Me.ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(506, 72)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox8.TabIndex = 15
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(357, 72)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox7.TabIndex = 14
        '
        'ComboBox6
        '
        Me.ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(208, 72)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox6.TabIndex = 13
        '
        'ComboBox5
        '
        Me.ComboBox5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(1, 72)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(205, 24)
        Me.ComboBox5.TabIndex = 12
        '
        'ComboBox4
        '
        Me.ComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(506, 23)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox4.TabIndex = 7
        '
        'ComboBox3
        '
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(357, 23)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox3.TabIndex = 6
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(208, 23)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(147, 24)
        Me.ComboBox2.TabIndex = 5
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 150)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel2.SetRowSpan(Me.TableLayoutPanel11, 2)
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(201, 43)
        Me.TableLayoutPanel11.TabIndex = 52
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.TableLayoutPanel3)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.TableLayoutPanel5)
        Me.SplitContainer5.Size = New System.Drawing.Size(595, 443)
        Me.SplitContainer5.SplitterDistance = 34
        Me.SplitContainer5.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox4, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(595, 34)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'TextBox4
        '
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(507, 3)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(85, 28)
        Me.TextBox4.TabIndex = 3
        '
        'TextBox3
        '
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(359, 3)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(142, 28)
        Me.TextBox3.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(211, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(142, 28)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Moccasin
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(3, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(202, 28)
        Me.TextBox1.TabIndex = 0
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(595, 405)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer30)
        Me.SplitContainer1.Size = New System.Drawing.Size(1817, 967)
        Me.SplitContainer1.SplitterDistance = 595
        Me.SplitContainer1.TabIndex = 0
        '
        'NorlalorWeldingBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1827, 977)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "NorlalorWeldingBook"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "NorlalorWeldingBook"
        Me.SplitContainer30.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer30.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer11.Panel1.ResumeLayout(False)
        Me.SplitContainer11.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer11.ResumeLayout(False)
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer13.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer12.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.SplitContainer34.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer34.ResumeLayout(False)
        Me.SplitContainer33.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer33.ResumeLayout(False)
        Me.SplitContainer32.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer32.ResumeLayout(False)
        Me.SplitContainer31.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer31.ResumeLayout(False)
        CType(Me.SplitContainer29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer29.ResumeLayout(False)
        CType(Me.SplitContainer28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer28.ResumeLayout(False)
        CType(Me.SplitContainer27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer27.ResumeLayout(False)
        CType(Me.SplitContainer26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer26.ResumeLayout(False)
        Me.SplitContainer25.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer25.ResumeLayout(False)
        Me.SplitContainer24.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer24.ResumeLayout(False)
        Me.SplitContainer23.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer23.ResumeLayout(False)
        CType(Me.SplitContainer22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer22.ResumeLayout(False)
        Me.SplitContainer21.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer21.ResumeLayout(False)
        Me.SplitContainer20.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer20.ResumeLayout(False)
        Me.SplitContainer19.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer19.ResumeLayout(False)
        Me.SplitContainer18.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer18.ResumeLayout(False)
        Me.SplitContainer17.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer17.ResumeLayout(False)
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        Me.SplitContainer15.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer15.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
