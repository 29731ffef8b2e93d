<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrdenFabricacionIsometrico
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'SplitContainer9: order screen on the left, CompararDatosUnion in Panel2 (collapsed until opened)
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.Panel1.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer9.Panel2Collapsed = True
        Me.SplitContainer9.Size = New System.Drawing.Size(1300, 760)
        Me.SplitContainer9.SplitterDistance = 700
        '
        'SplitContainer1: selection bar above, grids below
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(700, 760)
        Me.SplitContainer1.SplitterDistance = 130
        '
        'TableLayoutPanel1: date, order, isometric, material list / fitters, welders, materials, WPS, filler heat
        '
        Me.TableLayoutPanel1.ColumnCount = 8
        For i As Integer = 0 To 7
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Next
        Me.TableLayoutPanel1.RowCount = 4
        For i As Integer = 0 To 3
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Next
        Dim titulos() As String = {"Fecha", "Orden", "", "Isométrico", "", "Lista materiales", "", "",
                                   "Tubero 1", "Tubero 2", "Soldador 1", "Soldador 2", "Material 1", "Material 2", "WPS", "Colada mat. aporte"}
        For i As Integer = 0 To titulos.Length - 1
            If titulos(i) <> "" Then
                Me.TableLayoutPanel1.Controls.Add(New System.Windows.Forms.Label() With {.Text = titulos(i), .Dock = System.Windows.Forms.DockStyle.Fill, .TextAlign = System.Drawing.ContentAlignment.BottomLeft}, i Mod 8, (i \ 8) * 2)
            End If
        Next
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox11, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox4, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox5, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox6, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox7, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox8, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox9, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox10, 7, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.DateTimePicker1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Name = "DateTimePicker1"
        For Each cb As System.Windows.Forms.ComboBox In {Me.ComboBox1, Me.ComboBox2, Me.ComboBox3, Me.ComboBox4, Me.ComboBox5, Me.ComboBox6, Me.ComboBox7, Me.ComboBox8, Me.ComboBox9, Me.ComboBox10, Me.ComboBox11}
            cb.Dock = System.Windows.Forms.DockStyle.Fill
            cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Next
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox11.Name = "ComboBox11"
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Crear Orden"
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Comparar"
        '
        'TabControl1: joints, cutting plan (despiece), order
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Uniones"
        Me.TabPage2.Controls.Add(Me.DataGridView2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Despiece"
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Orden de fabricación"
        For Each dgv As System.Windows.Forms.DataGridView In {Me.DataGridView1, Me.DataGridView2, Me.DataGridView3}
            dgv.AllowUserToAddRows = False
            dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
            dgv.Dock = System.Windows.Forms.DockStyle.Fill
            dgv.ReadOnly = True
            dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Next
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView3.Name = "DataGridView3"
        '
        'OrdenFabricacionIsometrico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1300, 760)
        Me.Controls.Add(Me.SplitContainer9)
        Me.Name = "OrdenFabricacionIsometrico"
        Me.Text = "Órdenes de fabricación"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer9 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
End Class
