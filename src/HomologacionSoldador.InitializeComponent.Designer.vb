Partial Class HomologacionSoldador
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.btmaterial1 = New System.Windows.Forms.Button()
        Me.btp1 = New System.Windows.Forms.Button()
        Me.btgtaw = New System.Windows.Forms.Button()
        Me.btsmaw = New System.Windows.Forms.Button()
        Me.bttipoun = New System.Windows.Forms.Button()
        Me.btdiseno = New System.Windows.Forms.Button()
        Me.btmaterial2 = New System.Windows.Forms.Button()
        Me.btp2 = New System.Windows.Forms.Button()
        Me.btndoc_3 = New System.Windows.Forms.Button()
        Me.btnvisor_3 = New System.Windows.Forms.Button()
        Me.btndown_3 = New System.Windows.Forms.Button()
        Me.btndoc_5 = New System.Windows.Forms.Button()
        Me.btnvisor_5 = New System.Windows.Forms.Button()
        Me.btndown_5 = New System.Windows.Forms.Button()
        Me.btpqrinf_5 = New System.Windows.Forms.Button()
        Me.btpqrend_6 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PanelVisorPdf = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1400, 860)
        Me.SplitContainer1.SplitterDistance = 760
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(760, 860)
        Me.SplitContainer2.SplitterDistance = 330
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel10)
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.Size = New System.Drawing.Size(760, 526)
        Me.SplitContainer3.SplitterDistance = 34
        Me.SplitContainer3.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer8)
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Size = New System.Drawing.Size(760, 488)
        Me.SplitContainer8.SplitterDistance = 380
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer4.Size = New System.Drawing.Size(636, 860)
        Me.SplitContainer4.SplitterDistance = 420
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer6)
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Size = New System.Drawing.Size(636, 420)
        Me.SplitContainer5.SplitterDistance = 330
        Me.SplitContainer5.Panel1.Controls.Add(Me.TableLayoutPanel16)
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer10)
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer10.Size = New System.Drawing.Size(302, 420)
        Me.SplitContainer10.SplitterDistance = 170
        Me.SplitContainer10.Panel1.Controls.Add(Me.TableLayoutPanel13)
        Me.SplitContainer10.Panel2.Controls.Add(Me.PanelVisorPdf)
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Size = New System.Drawing.Size(636, 436)
        Me.SplitContainer6.SplitterDistance = 318
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.Size = New System.Drawing.Size(150, 36)
        Me.SplitContainer9.SplitterDistance = 75
        Me.SplitContainer9.Panel1.Controls.Add(Me.btpqrinf_5)
        Me.SplitContainer9.Panel2.Controls.Add(Me.btpqrend_6)
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30!))
        Me.TableLayoutPanel10.RowCount = 9
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1!))
        Me.TableLayoutPanel10.Controls.Add(Me.Button51, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBox4, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel17, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Button3, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBox2, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel2, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Button86, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBox3, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.SplitContainer9, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Button49, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.DateTimePicker2, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Button4, 2, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Button10, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBox1, 1, 4)
        Me.TableLayoutPanel10.SetColumnSpan(Me.ComboBox1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBox6, 1, 5)
        Me.TableLayoutPanel10.SetColumnSpan(Me.ComboBox6, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Button9, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBox5, 1, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Button41, 2, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.Button2, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.TextBox6, 1, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Button15, 2, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.Button5, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Button6, 1, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.Button18, 2, 8)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 3
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33!))
        Me.TableLayoutPanel17.RowCount = 1
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel17.Controls.Add(Me.btndoc_3, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.btnvisor_3, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.btndown_3, 2, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel2.Controls.Add(Me.btndoc_5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnvisor_5, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btndown_5, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button38, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button39, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button40, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.Controls.Add(Me.Button7, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox7, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button8, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox8, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button11, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox9, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Button12, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox10, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Button13, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox11, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Button14, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox12, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Button16, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox13, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Button17, 0, 7)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Visible = False
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 4
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28!))
        Me.TableLayoutPanel16.RowCount = 6
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel16.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.btmaterial1, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.btp1, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.btgtaw, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Label13, 2, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.btsmaw, 3, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.bttipoun, 1, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.Label15, 2, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.btdiseno, 3, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.Label16, 0, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.TextBox27, 1, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.Label17, 2, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.TextBox28, 3, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.Label18, 0, 4)
        Me.TableLayoutPanel16.Controls.Add(Me.btmaterial2, 1, 4)
        Me.TableLayoutPanel16.Controls.Add(Me.btp2, 2, 4)
        Me.TableLayoutPanel16.Controls.Add(Me.CheckBox1, 3, 4)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 4
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28!))
        Me.TableLayoutPanel13.RowCount = 4
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.TableLayoutPanel13.Controls.Add(Me.Button42, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TextBox14, 1, 0)
        Me.TableLayoutPanel13.SetColumnSpan(Me.TextBox14, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Button43, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.TextBox1, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button44, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.TextBox2, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button45, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.TextBox3, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button46, 2, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.TextBox4, 3, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button48, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.TextBox5, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Button47, 2, 3)
        Me.TableLayoutPanel13.SetColumnSpan(Me.Button47, 2)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Margin = New System.Windows.Forms.Padding(1)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Solicitado por"
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Margin = New System.Windows.Forms.Padding(1)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Observaciones"
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Margin = New System.Windows.Forms.Padding(1)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "PQR"
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Margin = New System.Windows.Forms.Padding(1)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Crear Proceso"
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Margin = New System.Windows.Forms.Padding(1)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Favorable"
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Margin = New System.Windows.Forms.Padding(1)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "No Favorable"
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Margin = New System.Windows.Forms.Padding(1)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = ""
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Margin = New System.Windows.Forms.Padding(1)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = ""
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.Margin = New System.Windows.Forms.Padding(1)
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Proceso"
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.Margin = New System.Windows.Forms.Padding(1)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Delegación"
        '
        'Button11
        '
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button11.Margin = New System.Windows.Forms.Padding(1)
        Me.Button11.Name = "Button11"
        Me.Button11.Text = ""
        '
        'Button12
        '
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button12.Margin = New System.Windows.Forms.Padding(1)
        Me.Button12.Name = "Button12"
        Me.Button12.Text = ""
        '
        'Button13
        '
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button13.Margin = New System.Windows.Forms.Padding(1)
        Me.Button13.Name = "Button13"
        Me.Button13.Text = ""
        '
        'Button14
        '
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button14.Margin = New System.Windows.Forms.Padding(1)
        Me.Button14.Name = "Button14"
        Me.Button14.Text = ""
        '
        'Button15
        '
        Me.Button15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button15.Margin = New System.Windows.Forms.Padding(1)
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "Convocados"
        '
        'Button16
        '
        Me.Button16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button16.Margin = New System.Windows.Forms.Padding(1)
        Me.Button16.Name = "Button16"
        Me.Button16.Text = ""
        '
        'Button17
        '
        Me.Button17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button17.Margin = New System.Windows.Forms.Padding(1)
        Me.Button17.Name = "Button17"
        Me.Button17.Text = ""
        '
        'Button18
        '
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button18.Margin = New System.Windows.Forms.Padding(1)
        Me.Button18.Name = "Button18"
        Me.Button18.Text = "Copiar WPS a Excel"
        '
        'Button38
        '
        Me.Button38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button38.Margin = New System.Windows.Forms.Padding(1)
        Me.Button38.Name = "Button38"
        Me.Button38.Text = "Fecha"
        '
        'Button39
        '
        Me.Button39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button39.Margin = New System.Windows.Forms.Padding(1)
        Me.Button39.Name = "Button39"
        Me.Button39.Text = "Sólo Alta"
        '
        'Button40
        '
        Me.Button40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button40.Margin = New System.Windows.Forms.Padding(1)
        Me.Button40.Name = "Button40"
        Me.Button40.Text = ""
        '
        'Button41
        '
        Me.Button41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button41.Margin = New System.Windows.Forms.Padding(1)
        Me.Button41.Name = "Button41"
        Me.Button41.Text = "Convocar Soldadores"
        '
        'Button42
        '
        Me.Button42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button42.Margin = New System.Windows.Forms.Padding(1)
        Me.Button42.Name = "Button42"
        Me.Button42.Text = "Nombre"
        '
        'Button43
        '
        Me.Button43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button43.Margin = New System.Windows.Forms.Padding(1)
        Me.Button43.Name = "Button43"
        Me.Button43.Text = "Cód. Soldador"
        '
        'Button44
        '
        Me.Button44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button44.Margin = New System.Windows.Forms.Padding(1)
        Me.Button44.Name = "Button44"
        Me.Button44.Text = "Cód. Portugal"
        '
        'Button45
        '
        Me.Button45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button45.Margin = New System.Windows.Forms.Padding(1)
        Me.Button45.Name = "Button45"
        Me.Button45.Text = "DNI"
        '
        'Button46
        '
        Me.Button46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button46.Margin = New System.Windows.Forms.Padding(1)
        Me.Button46.Name = "Button46"
        Me.Button46.Text = "Cód. BP"
        '
        'Button47
        '
        Me.Button47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button47.Margin = New System.Windows.Forms.Padding(1)
        Me.Button47.Name = "Button47"
        Me.Button47.Text = ""
        '
        'Button48
        '
        Me.Button48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button48.Margin = New System.Windows.Forms.Padding(1)
        Me.Button48.Name = "Button48"
        Me.Button48.Text = "Nº Empleado"
        '
        'Button49
        '
        Me.Button49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button49.Margin = New System.Windows.Forms.Padding(1)
        Me.Button49.Name = "Button49"
        Me.Button49.Text = "Fecha Proceso"
        '
        'Button51
        '
        Me.Button51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button51.Margin = New System.Windows.Forms.Padding(1)
        Me.Button51.Name = "Button51"
        Me.Button51.Text = "WPS"
        '
        'Button86
        '
        Me.Button86.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button86.Margin = New System.Windows.Forms.Padding(1)
        Me.Button86.Name = "Button86"
        Me.Button86.Text = "Laboratorio"
        '
        'btmaterial1
        '
        Me.btmaterial1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btmaterial1.Margin = New System.Windows.Forms.Padding(1)
        Me.btmaterial1.Name = "btmaterial1"
        Me.btmaterial1.Text = ""
        Me.btmaterial1.Tag = 0
        '
        'btp1
        '
        Me.btp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btp1.Margin = New System.Windows.Forms.Padding(1)
        Me.btp1.Name = "btp1"
        Me.btp1.Text = ""
        '
        'btgtaw
        '
        Me.btgtaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btgtaw.Margin = New System.Windows.Forms.Padding(1)
        Me.btgtaw.Name = "btgtaw"
        Me.btgtaw.Text = ""
        '
        'btsmaw
        '
        Me.btsmaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btsmaw.Margin = New System.Windows.Forms.Padding(1)
        Me.btsmaw.Name = "btsmaw"
        Me.btsmaw.Text = ""
        '
        'bttipoun
        '
        Me.bttipoun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bttipoun.Margin = New System.Windows.Forms.Padding(1)
        Me.bttipoun.Name = "bttipoun"
        Me.bttipoun.Text = ""
        Me.bttipoun.Tag = 0
        '
        'btdiseno
        '
        Me.btdiseno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btdiseno.Margin = New System.Windows.Forms.Padding(1)
        Me.btdiseno.Name = "btdiseno"
        Me.btdiseno.Text = ""
        Me.btdiseno.Tag = 0
        '
        'btmaterial2
        '
        Me.btmaterial2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btmaterial2.Margin = New System.Windows.Forms.Padding(1)
        Me.btmaterial2.Name = "btmaterial2"
        Me.btmaterial2.Text = ""
        Me.btmaterial2.Tag = 0
        '
        'btp2
        '
        Me.btp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btp2.Margin = New System.Windows.Forms.Padding(1)
        Me.btp2.Name = "btp2"
        Me.btp2.Text = ""
        '
        'btndoc_3
        '
        Me.btndoc_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndoc_3.Margin = New System.Windows.Forms.Padding(1)
        Me.btndoc_3.Name = "btndoc_3"
        Me.btndoc_3.Text = ""
        Me.btndoc_3.BackgroundImage = Global.NorlaLor.My.Resources.Resources.boton_up1
        Me.btndoc_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        '
        'btnvisor_3
        '
        Me.btnvisor_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnvisor_3.Margin = New System.Windows.Forms.Padding(1)
        Me.btnvisor_3.Name = "btnvisor_3"
        Me.btnvisor_3.Text = "Pdf"
        '
        'btndown_3
        '
        Me.btndown_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndown_3.Margin = New System.Windows.Forms.Padding(1)
        Me.btndown_3.Name = "btndown_3"
        Me.btndown_3.Text = ""
        Me.btndown_3.BackgroundImage = Global.NorlaLor.My.Resources.Resources.boton_down
        Me.btndown_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        '
        'btndoc_5
        '
        Me.btndoc_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndoc_5.Margin = New System.Windows.Forms.Padding(1)
        Me.btndoc_5.Name = "btndoc_5"
        Me.btndoc_5.Text = ""
        Me.btndoc_5.BackgroundImage = Global.NorlaLor.My.Resources.Resources.boton_up1
        Me.btndoc_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        '
        'btnvisor_5
        '
        Me.btnvisor_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnvisor_5.Margin = New System.Windows.Forms.Padding(1)
        Me.btnvisor_5.Name = "btnvisor_5"
        Me.btnvisor_5.Text = "Pdf"
        '
        'btndown_5
        '
        Me.btndown_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndown_5.Margin = New System.Windows.Forms.Padding(1)
        Me.btndown_5.Name = "btndown_5"
        Me.btndown_5.Text = ""
        Me.btndown_5.BackgroundImage = Global.NorlaLor.My.Resources.Resources.boton_down
        Me.btndown_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        '
        'btpqrinf_5
        '
        Me.btpqrinf_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btpqrinf_5.Margin = New System.Windows.Forms.Padding(1)
        Me.btpqrinf_5.Name = "btpqrinf_5"
        Me.btpqrinf_5.Text = "Informe PQR"
        '
        'btpqrend_6
        '
        Me.btpqrend_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btpqrend_6.Margin = New System.Windows.Forms.Padding(1)
        Me.btpqrend_6.Name = "btpqrend_6"
        Me.btpqrend_6.Text = "END PQR"
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox1.Name = "TextBox1"
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox2.Name = "TextBox2"
        '
        'TextBox3
        '
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox3.Name = "TextBox3"
        '
        'TextBox4
        '
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox4.Name = "TextBox4"
        '
        'TextBox5
        '
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox5.Name = "TextBox5"
        '
        'TextBox6
        '
        Me.TextBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Multiline = True
        '
        'TextBox7
        '
        Me.TextBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox7.Name = "TextBox7"
        '
        'TextBox8
        '
        Me.TextBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox8.Name = "TextBox8"
        '
        'TextBox9
        '
        Me.TextBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox9.Name = "TextBox9"
        '
        'TextBox10
        '
        Me.TextBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox10.Name = "TextBox10"
        '
        'TextBox11
        '
        Me.TextBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox11.Name = "TextBox11"
        '
        'TextBox12
        '
        Me.TextBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox12.Name = "TextBox12"
        '
        'TextBox13
        '
        Me.TextBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox13.Name = "TextBox13"
        '
        'TextBox14
        '
        Me.TextBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox14.Name = "TextBox14"
        '
        'TextBox27
        '
        Me.TextBox27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox27.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox27.Name = "TextBox27"
        '
        'TextBox28
        '
        Me.TextBox28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox28.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox28.Name = "TextBox28"
        '
        'ComboBox1
        '
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox2
        '
        Me.ComboBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox3
        '
        Me.ComboBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox4
        '
        Me.ComboBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox5
        '
        Me.ComboBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox6
        '
        Me.ComboBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Margin = New System.Windows.Forms.Padding(1)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Material 1"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Margin = New System.Windows.Forms.Padding(1)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "P1"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Margin = New System.Windows.Forms.Padding(1)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "GTAW"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Margin = New System.Windows.Forms.Padding(1)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "SMAW"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Margin = New System.Windows.Forms.Padding(1)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Tipo Unión"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Margin = New System.Windows.Forms.Padding(1)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Diseño"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Margin = New System.Windows.Forms.Padding(1)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Espesor mín."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Margin = New System.Windows.Forms.Padding(1)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Espesor máx."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Margin = New System.Windows.Forms.Padding(1)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Material 2 / P2"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(1)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(1)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'CheckBox1
        '
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Todos los espesores"
        '
        'PanelVisorPdf
        '
        Me.PanelVisorPdf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelVisorPdf.Margin = New System.Windows.Forms.Padding(1)
        Me.PanelVisorPdf.Name = "PanelVisorPdf"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'HomologacionSoldador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 860)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "HomologacionSoldador"
        Me.Text = "Homologación de Soldadores"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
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
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
