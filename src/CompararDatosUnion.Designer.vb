Partial Public Class CompararDatosUnion

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button() : Me.Button2 = New System.Windows.Forms.Button() : Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button() : Me.Button5 = New System.Windows.Forms.Button() : Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button() : Me.Button8 = New System.Windows.Forms.Button() : Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button() : Me.Button11 = New System.Windows.Forms.Button() : Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button() : Me.Button14 = New System.Windows.Forms.Button() : Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button() : Me.Button17 = New System.Windows.Forms.Button() : Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button() : Me.Button20 = New System.Windows.Forms.Button() : Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button() : Me.Button23 = New System.Windows.Forms.Button() : Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button() : Me.Button26 = New System.Windows.Forms.Button() : Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button() : Me.Button29 = New System.Windows.Forms.Button() : Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button() : Me.Button32 = New System.Windows.Forms.Button() : Me.Button33 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox() : Me.TextBox2 = New System.Windows.Forms.TextBox() : Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox() : Me.TextBox5 = New System.Windows.Forms.TextBox() : Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox() : Me.TextBox8 = New System.Windows.Forms.TextBox() : Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox() : Me.TextBox11 = New System.Windows.Forms.TextBox() : Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox() : Me.TextBox14 = New System.Windows.Forms.TextBox() : Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox() : Me.TextBox17 = New System.Windows.Forms.TextBox() : Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox() : Me.TextBox20 = New System.Windows.Forms.TextBox() : Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox() : Me.TextBox23 = New System.Windows.Forms.TextBox() : Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox() : Me.TextBox27 = New System.Windows.Forms.TextBox() : Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox() : Me.TextBox30 = New System.Windows.Forms.TextBox() : Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox() : Me.TextBox33 = New System.Windows.Forms.TextBox() : Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox() : Me.TextBox36 = New System.Windows.Forms.TextBox() : Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox() : Me.TextBox39 = New System.Windows.Forms.TextBox() : Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox() : Me.TextBox42 = New System.Windows.Forms.TextBox() : Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox() : Me.TextBox46 = New System.Windows.Forms.TextBox() : Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label() : Me.Label2 = New System.Windows.Forms.Label() : Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label() : Me.Label5 = New System.Windows.Forms.Label() : Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label() : Me.Label8 = New System.Windows.Forms.Label() : Me.Label9 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'SplitContainer1: the three columns of values above, the joint data and the actions below
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer1.Size = New System.Drawing.Size(600, 700)
        Me.SplitContainer1.SplitterDistance = 400
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(600, 400)
        Me.SplitContainer2.SplitterDistance = 260
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer4.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer4.Size = New System.Drawing.Size(336, 400)
        Me.SplitContainer4.SplitterDistance = 270
        '
        'TableLayoutPanel1: stored data (label buttons and values)
        '
        Dim etiquetas1() As System.Windows.Forms.Button = {Me.Button1, Me.Button4, Me.Button5, Me.Button6, Me.Button7, Me.Button8, Me.Button9, Me.Button10, Me.Button11, Me.Button12, Me.Button31, Me.Button33}
        Dim textos1() As String = {"Unión", "Tubero 1", "Tubero 2", "Soldador 1", "Soldador 2", "Material 1", "Material 2", "Mat. aporte", "Colada mat. aporte", "WPS", "Orden fabric.", "Id unión"}
        Dim valores1() As System.Windows.Forms.TextBox = {Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.TextBox36, Me.TextBox1}
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowCount = 12
        For i As Integer = 0 To 11
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            etiquetas1(i).Text = textos1(i)
            etiquetas1(i).Enabled = False
            Me.TableLayoutPanel1.Controls.Add(etiquetas1(i), 0, i)
            Me.TableLayoutPanel1.Controls.Add(valores1(i), 1, i)
        Next
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2: selected data (toggle buttons, values and their ids)
        '
        Dim conmutadores() As System.Windows.Forms.Button = {Me.Button2, Me.Button15, Me.Button16, Me.Button17, Me.Button18, Me.Button19, Me.Button20, Me.Button21, Me.Button22, Me.Button23, Me.Button32}
        Dim textos2() As String = {"Seleccionado", "Tubero 1", "Tubero 2", "Soldador 1", "Soldador 2", "Material 1", "Material 2", "Mat. aporte", "Colada mat. aporte", "WPS", "Orden fabric."}
        Dim valores2() As System.Windows.Forms.TextBox = {Nothing, Me.TextBox19, Me.TextBox20, Me.TextBox21, Me.TextBox22, Me.TextBox23, Me.TextBox24, Me.TextBox32, Me.TextBox33, Me.TextBox34, Me.TextBox47}
        Dim ids2() As System.Windows.Forms.TextBox = {Nothing, Me.TextBox26, Me.TextBox27, Me.TextBox29, Me.TextBox30, Me.TextBox28, Me.TextBox31, Nothing, Nothing, Nothing, Nothing}
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel2.RowCount = 12
        For i As Integer = 0 To 10
            Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            conmutadores(i).Text = textos2(i)
            Me.TableLayoutPanel2.Controls.Add(conmutadores(i), 0, i)
            If valores2(i) IsNot Nothing Then Me.TableLayoutPanel2.Controls.Add(valores2(i), 1, i)
            If ids2(i) IsNot Nothing Then Me.TableLayoutPanel2.Controls.Add(ids2(i), 2, i)
        Next
        Me.Button2.Enabled = False
        Me.Button32.Enabled = False
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel3: ids of the stored data (fitters, welders, materials)
        '
        Dim ids3() As System.Windows.Forms.TextBox = {Me.TextBox12, Me.TextBox13, Me.TextBox15, Me.TextBox16, Me.TextBox14, Me.TextBox17}
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        For i As Integer = 0 To 5
            Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.TableLayoutPanel3.Controls.Add(ids3(i), 0, i + 1)
        Next
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        For Each tb As System.Windows.Forms.TextBox In {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8,
                Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox13, Me.TextBox14, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox18,
                Me.TextBox19, Me.TextBox20, Me.TextBox21, Me.TextBox22, Me.TextBox23, Me.TextBox24, Me.TextBox26, Me.TextBox27, Me.TextBox28, Me.TextBox29,
                Me.TextBox30, Me.TextBox31, Me.TextBox32, Me.TextBox33, Me.TextBox34, Me.TextBox35, Me.TextBox36, Me.TextBox37, Me.TextBox38, Me.TextBox39,
                Me.TextBox40, Me.TextBox41, Me.TextBox42, Me.TextBox43, Me.TextBox45, Me.TextBox46, Me.TextBox47}
            tb.Dock = System.Windows.Forms.DockStyle.Fill
            tb.ReadOnly = True
        Next
        For Each bt As System.Windows.Forms.Button In {Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.Button5, Me.Button6, Me.Button7, Me.Button8, Me.Button9,
                Me.Button10, Me.Button11, Me.Button12, Me.Button13, Me.Button14, Me.Button15, Me.Button16, Me.Button17, Me.Button18, Me.Button19, Me.Button20,
                Me.Button21, Me.Button22, Me.Button23, Me.Button24, Me.Button25, Me.Button26, Me.Button27, Me.Button28, Me.Button29, Me.Button30, Me.Button31,
                Me.Button32, Me.Button33}
            bt.Dock = System.Windows.Forms.DockStyle.Fill
        Next
        '
        'SplitContainer5: joint data and actions; Panel2 (grids) collapsed on Load
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer5.Panel1.Controls.Add(Me.TableLayoutPanel4)
        Me.SplitContainer5.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer5.Panel2.Controls.Add(Me.DataGridView2)
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Name = "DataGridView2"
        '
        'TableLayoutPanel4: isometric, joint data (TableLayoutPanel5-13, each a label and a value) and TableLayoutPanel14
        '
        Dim datos() As System.Windows.Forms.TableLayoutPanel = {Me.TableLayoutPanel5, Me.TableLayoutPanel6, Me.TableLayoutPanel7, Me.TableLayoutPanel8, Me.TableLayoutPanel9, Me.TableLayoutPanel10, Me.TableLayoutPanel11, Me.TableLayoutPanel12, Me.TableLayoutPanel13}
        Dim etiquetas() As System.Windows.Forms.Label = {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9}
        Dim textos() As String = {"Diámetro", "Zona trabajo", "Schedule", "Spool", "Pulg. equiv.", "Tie-in", "Rating", "Tipo unión", "Circuito"}
        Dim valores() As System.Windows.Forms.TextBox = {Me.TextBox37, Me.TextBox38, Me.TextBox39, Me.TextBox40, Me.TextBox41, Me.TextBox42, Me.TextBox43, Me.TextBox18, Me.TextBox45}
        Me.TableLayoutPanel4.ColumnCount = 3
        For i As Integer = 0 To 2
            Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Next
        Me.TableLayoutPanel4.RowCount = 5
        For i As Integer = 0 To 4
            Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Next
        Me.Button26.Text = "Isométrico"
        Me.Button26.Enabled = False
        Me.TableLayoutPanel4.Controls.Add(Me.Button26, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBox35, 1, 0)
        For i As Integer = 0 To 8
            datos(i).ColumnCount = 2
            datos(i).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            datos(i).ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            datos(i).RowCount = 1
            datos(i).Dock = System.Windows.Forms.DockStyle.Fill
            etiquetas(i).Text = textos(i)
            etiquetas(i).Dock = System.Windows.Forms.DockStyle.Fill
            etiquetas(i).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            datos(i).Controls.Add(etiquetas(i), 0, 0)
            datos(i).Controls.Add(valores(i), 1, 0)
            Me.TableLayoutPanel4.Controls.Add(datos(i), i Mod 3, 1 + i \ 3)
        Next
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel14, 0, 4)
        Me.TableLayoutPanel4.SetColumnSpan(Me.TableLayoutPanel14, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel14: state (Button30), Button27, Guardar (Button13), Cerrar (Button25)
        '
        Me.TableLayoutPanel14.ColumnCount = 4
        For i As Integer = 0 To 3
            Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Next
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.Controls.Add(Me.Button30, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Button27, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Button13, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Button25, 3, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button27.Visible = False
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Guardar"
        Me.Button25.Name = "Button25"
        Me.Button25.Text = "Cerrar"
        Me.Button30.Name = "Button30"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'CompararDatosUnion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 700)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "CompararDatosUnion"
        Me.Text = "Comparar datos de la unión"
        Me.ResumeLayout(False)

    End Sub

End Class
