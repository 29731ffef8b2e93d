Imports MySqlConnector
Imports System.Data.OleDb 'libreria para base de datos 
Imports Renci.SshNet 'libreria conector ssh
Imports Microsoft.VisualBasic.FileIO


Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler whose sender is typed Button. Its Parent and colours are read and written
    ''' directly, so it must be attached only to a Button that sits inside a container. Nothing is
    ''' returned; all output is the rebuilt TableLayoutPanel5 and the form fields it assigns.
    ''' </summary>
    Private Sub crear_TLP_produccion_zona2(sender As Button, e As EventArgs)
        ' After this block calidad_produccion is 1 whichever value it had before.
        If calidad_produccion <> 1 Then
            calidad_produccion = 1
        End If
        'pintar boton
        For Each btn As Button In sender.Parent.Controls
            ' The loop variable is typed Button, so each child of the sender's parent is converted
            ' to Button as it is visited. All of those siblings return to the default colours
            ' before the sender is painted below.
            btn.BackColor = SystemColors.Control
            btn.ForeColor = SystemColors.ControlText
        Next
        ' Only TableLayoutPanels placed directly in SplitContainer13.Panel1 are searched, and only
        ' their direct Button children are reset. A button nested one level deeper keeps whatever
        ' colour it had.
        For Each ctrl As Control In Me.SplitContainer13.Panel1.Controls
            If TypeOf ctrl Is TableLayoutPanel Then
                Dim tlp As TableLayoutPanel = DirectCast(ctrl, TableLayoutPanel)
                For Each ctrl_tlp As Control In tlp.Controls
                    If TypeOf ctrl_tlp Is Button Then
                        Dim btn As Button = DirectCast(ctrl_tlp, Button)
                        btn.BackColor = SystemColors.Control
                        btn.ForeColor = SystemColors.ControlText
                    End If
                Next
            End If
        Next
        ' Painting happens after both reset loops, so the sender ends PaleGreen even if it was
        ' also one of the buttons just reset.
        sender.BackColor = Color.PaleGreen
        sender.ForeColor = SystemColors.ControlText


        ' The flag is assigned before tlp_resumen_uniones runs, so that call sees the value 1.
        seleccion_produccion_calidad = 1
        tlp_resumen_uniones()

        ' The loop walks from the last index down to 0 because Remove shifts every later control
        ' down one index. For example, with three controls it removes index 2, then 1, then 0. A
        ' forward loop would skip every second control.
        For contador As Integer = Me.TableLayoutPanel5.Controls.Count - 1 To 0 Step -1
            Dim control As Control = Me.TableLayoutPanel5.Controls(contador)

            ' Verifica si el control es un DataGridView
            If TypeOf control Is DataGridView Then
                ' Grids get extra handling before removal: every column is unfrozen and then the
                ' column collection is emptied.
                Dim dgv As DataGridView = DirectCast(control, DataGridView)

                ' Desbloquea las columnas congeladas
                For Each columna As DataGridViewColumn In dgv.Columns
                    columna.Frozen = False
                Next

                ' Limpia las columnas del DataGridView
                dgv.Columns.Clear()
            End If

            ' Elimina el control del TableLayoutPanel
            Me.TableLayoutPanel5.Controls.Remove(control)
            ' Each removed control is disposed as well, so none of the previous grids, panels or
            ' buttons survive to be reused by later code.
            control.Dispose()
        Next

        'creando botonera para la descripción (PDF, DOC) del apartado
        Dim new_tlp_coladas As New TableLayoutPanel
        new_tlp_coladas.Name = "tlp_crear_coladas"
        new_tlp_coladas.Dock = DockStyle.Fill

        ' The upper grid goes into column 0, row 0 of TableLayoutPanel5 and spans a single row.
        Me.TableLayoutPanel5.Controls.Add(new_tlp_coladas, 0, 0)
        Me.TableLayoutPanel5.SetRowSpan(new_tlp_coladas, 1)

        ' GetRowHeights and GetColumnWidths return Integer arrays, and the trailing (1) and (0)
        ' index those arrays. The element is turned into text and parsed back into an Integer. So
        ' alturatlp_produccion is the current pixel height of row 1 and anchuratlp_produccion the
        ' width of column 0. Both rows 0 and 1 and column 0 must exist, or the index is out of
        ' range.
        Dim alturatlp_produccion As Integer = Integer.Parse(Me.TableLayoutPanel5.GetRowHeights(1))
        Dim anchuratlp_produccion As Integer = Integer.Parse(Me.TableLayoutPanel5.GetColumnWidths(0))

        ' The query object is built from the current asunto, auth, client and generic work
        ' identifiers. The four lists are fetched on every click and overwrite the form fields, so
        ' other code reading those fields sees the lists from the latest rebuild.
        Dim botones_UB As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        todosColadas1 = botones_UB.GetColadas1()
        todosColadas2 = botones_UB.GetColadas2()
        todosColadasMaporte = botones_UB.GetColadasMaporte()
        todosWPS = botones_UB.GetWPS()


        Dim new_cb_produccion_Colada1 As New ComboBox
        new_cb_produccion_Colada1.Name = "cb_produccion_Colada1"
        new_cb_produccion_Colada1.Dock = DockStyle.Fill
        new_cb_produccion_Colada1.Margin = New Padding(1)
        ' DropDown style with SuggestAppend and ListItems lets the user type into the box and
        ' completes the text from the bound items. Text that matches no item can still be typed.
        new_cb_produccion_Colada1.DropDownStyle = ComboBoxStyle.DropDown
        new_cb_produccion_Colada1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        new_cb_produccion_Colada1.AutoCompleteSource = AutoCompleteSource.ListItems
        new_cb_produccion_Colada1.ResetText()
        ' Items show their nombre member, and SelectedValue yields their codigo member. Every row
        ' in each bound list must therefore expose both members.
        new_cb_produccion_Colada1.DataSource = todosColadas1
        new_cb_produccion_Colada1.DisplayMember = "nombre"
        new_cb_produccion_Colada1.ValueMember = "codigo"

        ' Two handlers are attached to the same event. They run in the order added:
        ' combobox_guardar_produccion_Click first, then colada.
        AddHandler new_cb_produccion_Colada1.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click
        AddHandler new_cb_produccion_Colada1.SelectedIndexChanged, AddressOf colada

        Dim new_cb_produccion_Colada2 As New ComboBox
        new_cb_produccion_Colada2.Name = "cb_produccion_Colada2"
        new_cb_produccion_Colada2.Dock = DockStyle.Fill
        new_cb_produccion_Colada2.Margin = New Padding(1)
        new_cb_produccion_Colada2.DropDownStyle = ComboBoxStyle.DropDown
        new_cb_produccion_Colada2.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        new_cb_produccion_Colada2.AutoCompleteSource = AutoCompleteSource.ListItems
        new_cb_produccion_Colada2.ResetText()
        new_cb_produccion_Colada2.DataSource = todosColadas2
        new_cb_produccion_Colada2.DisplayMember = "nombre"
        new_cb_produccion_Colada2.ValueMember = "codigo"
        AddHandler new_cb_produccion_Colada2.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click

        ' Same pattern for the aporte list and, below, for the WPS list. Each gets only the save
        ' handler.
        Dim new_cb_produccion_Coladamaporte As New ComboBox
        new_cb_produccion_Coladamaporte.Name = "cb_produccion_Coladamaporte"
        new_cb_produccion_Coladamaporte.Dock = DockStyle.Fill
        new_cb_produccion_Coladamaporte.Margin = New Padding(1)
        new_cb_produccion_Coladamaporte.DropDownStyle = ComboBoxStyle.DropDown
        new_cb_produccion_Coladamaporte.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        new_cb_produccion_Coladamaporte.AutoCompleteSource = AutoCompleteSource.ListItems
        new_cb_produccion_Coladamaporte.ResetText()
        new_cb_produccion_Coladamaporte.DataSource = todosColadasMaporte
        new_cb_produccion_Coladamaporte.DisplayMember = "nombre"
        new_cb_produccion_Coladamaporte.ValueMember = "codigo"
        AddHandler new_cb_produccion_Coladamaporte.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click

        Dim new_cb_produccion_WPS As New ComboBox
        new_cb_produccion_WPS.Name = "cb_produccion_WPS"
        new_cb_produccion_WPS.Dock = DockStyle.Fill
        new_cb_produccion_WPS.Margin = New Padding(1)
        new_cb_produccion_WPS.DropDownStyle = ComboBoxStyle.DropDown
        new_cb_produccion_WPS.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        new_cb_produccion_WPS.AutoCompleteSource = AutoCompleteSource.ListItems
        new_cb_produccion_WPS.ResetText()
        new_cb_produccion_WPS.DataSource = todosWPS
        new_cb_produccion_WPS.DisplayMember = "nombre"
        new_cb_produccion_WPS.ValueMember = "codigo"
        AddHandler new_cb_produccion_WPS.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click

        ' Caption buttons for the four combos share Botones_guardar_produccion_Click. Their names
        ' all end in _0, which is the only thing besides the caption that tells them apart inside
        ' that handler.
        Dim new_btn_Colada1 As New Button
        new_btn_Colada1.Name = "btn_Colada1_0"
        new_btn_Colada1.Text = "Colada 1"
        new_btn_Colada1.Dock = DockStyle.Fill
        new_btn_Colada1.Margin = New Padding(1)
        AddHandler new_btn_Colada1.Click, AddressOf Botones_guardar_produccion_Click

        Dim new_btn_Colada2 As New Button
        new_btn_Colada2.Name = "btn_Colada2_0"
        new_btn_Colada2.Text = "Colada 2"
        new_btn_Colada2.Dock = DockStyle.Fill
        new_btn_Colada2.Margin = New Padding(1)
        AddHandler new_btn_Colada2.Click, AddressOf Botones_guardar_produccion_Click

        Dim new_btn_Coladamaporte As New Button
        new_btn_Coladamaporte.Name = "btn_Coladamaporte_0"
        new_btn_Coladamaporte.Text = "Colada Mat. Aporte"
        new_btn_Coladamaporte.Dock = DockStyle.Fill
        new_btn_Coladamaporte.Margin = New Padding(1)
        AddHandler new_btn_Coladamaporte.Click, AddressOf Botones_guardar_produccion_Click

        Dim new_btn_WPS0 As New Button
        new_btn_WPS0.Name = "btn_WPS_0"
        new_btn_WPS0.Text = "WPS"
        new_btn_WPS0.Dock = DockStyle.Fill
        new_btn_WPS0.Margin = New Padding(1)
        AddHandler new_btn_WPS0.Click, AddressOf Botones_guardar_produccion_Click

        'fila 1 4 botones de pdf,enlaceicos, y agregar columnas derecha
        Dim tlp_botonera As New TableLayoutPanel
        ' botonera_Pdf(7) supplies the panel that takes the top-right cell. It replaces the empty
        ' TableLayoutPanel created on the line above.
        tlp_botonera = botonera_Pdf(7)
        tlp_botonera.Dock = DockStyle.Fill

        ' The plus button with the mas image calls crear_colada. Its empty Text leaves the zoomed
        ' background image as its only content.
        Dim new_btn_new_coladas As New Button
        new_btn_new_coladas.Name = "btn_crear_colada"
        new_btn_new_coladas.Text = ""
        new_btn_new_coladas.BackgroundImage = My.Resources.mas
        new_btn_new_coladas.TextImageRelation = TextImageRelation.Overlay
        new_btn_new_coladas.BackgroundImageLayout = ImageLayout.Zoom
        new_btn_new_coladas.TextAlign = ContentAlignment.MiddleCenter
        new_btn_new_coladas.ImageAlign = ContentAlignment.MiddleCenter
        new_btn_new_coladas.FlatStyle = FlatStyle.Standard
        new_btn_new_coladas.Dock = DockStyle.Fill
        new_btn_new_coladas.Margin = New Padding(1)
        AddHandler new_btn_new_coladas.Click, AddressOf crear_colada

        ' Built like the colada plus button and placed in column 2, row 3, beside the WPS combo
        ' row.
        Dim new_btn_new_WPS As New Button
        new_btn_new_WPS.Name = "btn_crear_WPS"
        new_btn_new_WPS.Text = ""
        new_btn_new_WPS.BackgroundImage = My.Resources.mas
        new_btn_new_WPS.TextImageRelation = TextImageRelation.Overlay
        new_btn_new_WPS.BackgroundImageLayout = ImageLayout.Zoom
        new_btn_new_WPS.TextAlign = ContentAlignment.MiddleCenter
        new_btn_new_WPS.ImageAlign = ContentAlignment.MiddleCenter
        new_btn_new_WPS.FlatStyle = FlatStyle.Standard
        new_btn_new_WPS.Dock = DockStyle.Fill
        new_btn_new_WPS.Margin = New Padding(1)

        ' Blank buttons with no text and no handler here. They are placed in grid cells that hold
        ' no other control.
        Dim btn_colada_1 As New Button
        btn_colada_1.Name = "btn_colada_1"
        btn_colada_1.Text = ""
        btn_colada_1.Dock = DockStyle.Fill
        btn_colada_1.Margin = New Padding(1)

        Dim btn_colada_2 As New Button
        btn_colada_2.Name = "btn_colada_2"
        btn_colada_2.Text = ""
        btn_colada_2.Dock = DockStyle.Fill
        btn_colada_2.Margin = New Padding(1)

        Dim btn_colada_3 As New Button
        btn_colada_3.Name = "btn_colada_3"
        btn_colada_3.Text = ""
        btn_colada_3.Dock = DockStyle.Fill
        btn_colada_3.Margin = New Padding(1)

        Dim btn_colada_4 As New Button
        btn_colada_4.Name = "btn_colada_4"
        btn_colada_4.Text = ""
        btn_colada_4.Dock = DockStyle.Fill
        btn_colada_4.Margin = New Padding(1)

        Dim btn_colada_5 As New Button
        btn_colada_5.Name = "btn_colada_5"
        btn_colada_5.Text = ""
        btn_colada_5.Dock = DockStyle.Fill
        btn_colada_5.Margin = New Padding(1)

        Dim btn_colada_6 As New Button
        btn_colada_6.Name = "btn_colada_6"
        btn_colada_6.Text = ""
        btn_colada_6.Dock = DockStyle.Fill
        btn_colada_6.Margin = New Padding(1)

        Dim btn_colada_7 As New Button
        btn_colada_7.Name = "btn_colada_7"
        btn_colada_7.Text = ""
        btn_colada_7.Dock = DockStyle.Fill
        btn_colada_7.Margin = New Padding(1)

        Dim btn_colada_8 As New Button
        btn_colada_8.Name = "btn_colada_8"
        btn_colada_8.Text = ""
        btn_colada_8.Dock = DockStyle.Fill
        btn_colada_8.Margin = New Padding(1)

        Dim btn_colada_9 As New Button
        btn_colada_9.Name = "btn_colada_9"
        btn_colada_9.Text = ""
        btn_colada_9.Dock = DockStyle.Fill
        btn_colada_9.Margin = New Padding(1)

        Dim btn_colada_10 As New Button
        btn_colada_10.Name = "btn_colada_10"
        btn_colada_10.Text = ""
        btn_colada_10.Dock = DockStyle.Fill
        btn_colada_10.Margin = New Padding(1)

        Dim btn_colada_11 As New Button
        btn_colada_11.Name = "btn_colada_11"
        btn_colada_11.Text = ""
        btn_colada_11.Dock = DockStyle.Fill
        btn_colada_11.Margin = New Padding(1)

        Dim btn_colada_12 As New Button
        btn_colada_12.Name = "btn_colada_12"
        btn_colada_12.Text = ""
        btn_colada_12.Dock = DockStyle.Fill
        btn_colada_12.Margin = New Padding(1)

        Dim btn_colada_13 As New Button
        btn_colada_13.Name = "btn_colada_13"
        btn_colada_13.Text = ""
        btn_colada_13.Dock = DockStyle.Fill
        btn_colada_13.Margin = New Padding(1)


        ' Percent sizes are shared out only among the percent columns, after the three 45 px
        ' absolute columns are taken. For example, a 635 px wide panel leaves 500 px, split 0.4 to
        ' 0.6 into 200 and 300 px, ignoring margins.
        new_tlp_coladas.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 0.4))
        new_tlp_coladas.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 0.6))  'espacio vacio
        new_tlp_coladas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 45))
        new_tlp_coladas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 45))
        new_tlp_coladas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 45))
        ' Five equal absolute rows are taken from row 1 of TableLayoutPanel5 minus 10 px. For
        ' example, 260 px gives (260 - 10) / 5 = 50 px per row. The division is floating point, so
        ' 263 px gives 50.6 px.
        new_tlp_coladas.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_coladas.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_coladas.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_coladas.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_coladas.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))

        'columna1 botones
        new_tlp_coladas.Controls.Add(new_btn_Colada1, 0, 0)
        ' Column 0 holds the Colada 1, Colada 2, Mat. Aporte and WPS captions in rows 0 to 3. Each
        ' sits beside its combo in column 1 on the same row.
        new_tlp_coladas.Controls.Add(new_btn_Colada2, 0, 1)
        new_tlp_coladas.Controls.Add(new_btn_Coladamaporte, 0, 2)
        new_tlp_coladas.Controls.Add(new_btn_WPS0, 0, 3)
        new_tlp_coladas.Controls.Add(btn_colada_1, 0, 4)


        'columna2 combos
        new_tlp_coladas.Controls.Add(new_cb_produccion_Colada1, 1, 0)
        new_tlp_coladas.Controls.Add(new_cb_produccion_Colada2, 1, 1)
        new_tlp_coladas.Controls.Add(new_cb_produccion_Coladamaporte, 1, 2)
        new_tlp_coladas.Controls.Add(new_cb_produccion_WPS, 1, 3)
        new_tlp_coladas.Controls.Add(btn_colada_2, 1, 4)

        'colum3 UNITARIOS
        new_tlp_coladas.Controls.Add(tlp_botonera, 2, 0)
        ' Spanning 3 columns lets the PDF panel cover all three 45 px columns in row 0. The colada
        ' plus button does the same in row 1.
        new_tlp_coladas.SetColumnSpan(tlp_botonera, 3)
        new_tlp_coladas.Controls.Add(new_btn_new_coladas, 2, 1)
        new_tlp_coladas.SetColumnSpan(new_btn_new_coladas, 3)
        new_tlp_coladas.Controls.Add(btn_colada_4, 2, 2)
        new_tlp_coladas.Controls.Add(new_btn_new_WPS, 2, 3)
        new_tlp_coladas.Controls.Add(btn_colada_5, 2, 4)


        'colum4 
        new_tlp_coladas.Controls.Add(btn_colada_7, 3, 2)
        ' Columns 3 and 4 hold only blank buttons in rows 2 to 4, matching the blank cells in
        ' column 2.
        new_tlp_coladas.Controls.Add(btn_colada_8, 3, 3)
        new_tlp_coladas.Controls.Add(btn_colada_9, 3, 4)

        'colum5
        new_tlp_coladas.Controls.Add(btn_colada_11, 4, 2)
        new_tlp_coladas.Controls.Add(btn_colada_12, 4, 3)
        new_tlp_coladas.Controls.Add(btn_colada_13, 4, 4)

        'panel produccion poner valor fecha
        Dim new_tlp_produccion As New TableLayoutPanel
        new_tlp_produccion.Name = "tlp_crear_produccion"
        new_tlp_produccion.Dock = DockStyle.Fill

        ' The lower grid goes into row 1 of TableLayoutPanel5, directly under the colada grid. Its
        ' five rows use the same height formula as the upper grid.
        Me.TableLayoutPanel5.Controls.Add(new_tlp_produccion, 0, 1)
        Me.TableLayoutPanel5.SetRowSpan(new_tlp_produccion, 1)

        'crear el boton de orden de fabricación Ralentización
        Dim cb1_produccion_orden As New ComboBox
        cb1_produccion_orden.Name = "cb1_produccion_orden"
        cb1_produccion_orden.Dock = DockStyle.Fill
        cb1_produccion_orden.Margin = New Padding(1)
        cb1_produccion_orden.DropDownStyle = ComboBoxStyle.DropDown
        cb1_produccion_orden.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cb1_produccion_orden.AutoCompleteSource = AutoCompleteSource.ListItems
        cb1_produccion_orden.ResetText()
        cb1_produccion_orden.BindingContext = New BindingContext()
        cb1_produccion_orden.DataSource = todosColadas1
        cb1_produccion_orden.DisplayMember = "nombre"
        cb1_produccion_orden.ValueMember = "codigo"


        ' The tubero and the two soldador combos get no DataSource or items in this method.
        Dim cb1_produccion_tubero As New ComboBox
        cb1_produccion_tubero.Name = "cb1_produccion_tubero"
        cb1_produccion_tubero.Dock = DockStyle.Fill
        cb1_produccion_tubero.Margin = New Padding(1)
        cb1_produccion_tubero.DropDownStyle = ComboBoxStyle.DropDown
        cb1_produccion_tubero.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cb1_produccion_tubero.AutoCompleteSource = AutoCompleteSource.ListItems

        Dim cb1_produccion_soldador1 As New ComboBox
        cb1_produccion_soldador1.Name = "cb1_produccion_soldador1"
        cb1_produccion_soldador1.Dock = DockStyle.Fill
        cb1_produccion_soldador1.Margin = New Padding(1)
        cb1_produccion_soldador1.DropDownStyle = ComboBoxStyle.DropDown
        cb1_produccion_soldador1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cb1_produccion_soldador1.AutoCompleteSource = AutoCompleteSource.ListItems

        Dim cb1_produccion_soldador2 As New ComboBox
        cb1_produccion_soldador2.Name = "cb1_produccion_soldador2"
        cb1_produccion_soldador2.Dock = DockStyle.Fill
        cb1_produccion_soldador2.Margin = New Padding(1)
        cb1_produccion_soldador2.DropDownStyle = ComboBoxStyle.DropDown
        cb1_produccion_soldador2.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cb1_produccion_soldador2.AutoCompleteSource = AutoCompleteSource.ListItems

        Dim dtp_fecha_orden As New DateTimePicker
        dtp_fecha_orden.Name = "dtp_fecha_orden"
        ' Short format shows the date without the time.
        dtp_fecha_orden.Format = DateTimePickerFormat.Short

        Dim dtp_fecha_tubero As New DateTimePicker
        dtp_fecha_tubero.Name = "dtp_fecha_tubero"
        dtp_fecha_tubero.Format = DateTimePickerFormat.Short
        ' This picker and the soldador picker are left out of the Tab order, so the user reaches
        ' them with the mouse.
        dtp_fecha_tubero.TabStop = False
        ' empleados1_tubero runs whenever this picker loses focus. empleados2_soldador is wired
        ' the same way on the soldador picker below.
        AddHandler dtp_fecha_tubero.LostFocus, AddressOf empleados1_tubero

        Dim dtp_fecha_soldador As New DateTimePicker
        dtp_fecha_soldador.Name = "dtp_fecha_soldador"
        dtp_fecha_soldador.Format = DateTimePickerFormat.Short
        dtp_fecha_soldador.TabStop = False
        AddHandler dtp_fecha_soldador.LostFocus, AddressOf empleados2_soldador

        Dim btn_orden_0 As New Button
        btn_orden_0.Name = "btn_orden_0"
        btn_orden_0.Text = "Orden de Fabricación"
        btn_orden_0.Dock = DockStyle.Fill
        btn_orden_0.Margin = New Padding(1)
        Dim btn_tubero_0 As New Button
        btn_tubero_0.Name = "btn_tubero_0"
        btn_tubero_0.Text = "Tubero"
        btn_tubero_0.Dock = DockStyle.Fill
        btn_tubero_0.Margin = New Padding(1)
        ' The tubero, both soldador and the Eliminar Producción buttons share
        ' Botones_guardar_produccion_Click with the colada caption buttons.
        AddHandler btn_tubero_0.Click, AddressOf Botones_guardar_produccion_Click

        Dim btn_soldador1_0 As New Button
        btn_soldador1_0.Name = "btn_soldador1_0"
        btn_soldador1_0.Text = "Soldador 1"
        btn_soldador1_0.Dock = DockStyle.Fill
        btn_soldador1_0.Margin = New Padding(1)
        AddHandler btn_soldador1_0.Click, AddressOf Botones_guardar_produccion_Click
        Dim btn_soldador2_0 As New Button
        btn_soldador2_0.Name = "btn_soldador2_0"
        btn_soldador2_0.Text = "Soldador 2"
        btn_soldador2_0.Dock = DockStyle.Fill
        btn_soldador2_0.Margin = New Padding(1)
        AddHandler btn_soldador2_0.Click, AddressOf Botones_guardar_produccion_Click

        Dim btn_crear_orden_0 As New Button
        btn_crear_orden_0.Name = "btn_crear_orden_0"
        btn_crear_orden_0.Text = "Crear"
        btn_crear_orden_0.Dock = DockStyle.Fill
        btn_crear_orden_0.Margin = New Padding(1)
        Dim btn_imprimir_orden_0 As New Button
        btn_imprimir_orden_0.Name = "btn_imprimir_orden_0"
        btn_imprimir_orden_0.Text = "Imprimir"
        btn_imprimir_orden_0.Dock = DockStyle.Fill
        btn_imprimir_orden_0.Margin = New Padding(1)
        Dim btn_parte_prod_0 As New Button
        btn_parte_prod_0.Name = "btn_parte_prod_0"
        btn_parte_prod_0.Text = "Parte Producción"
        btn_parte_prod_0.Dock = DockStyle.Fill
        btn_parte_prod_0.Margin = New Padding(1)

        Dim btn_produccion_1 As New Button
        btn_produccion_1.Name = "btn_produccion_1"
        btn_produccion_1.Text = ""
        btn_produccion_1.Dock = DockStyle.Fill
        btn_produccion_1.Margin = New Padding(1)
        Dim btn_produccion_2 As New Button
        btn_produccion_2.Name = "btn_produccion_2"
        btn_produccion_2.Text = ""
        btn_produccion_2.Dock = DockStyle.Fill
        btn_produccion_2.Margin = New Padding(1)
        Dim btn_produccion_3 As New Button
        btn_produccion_3.Name = "btn_produccion_3"
        btn_produccion_3.Text = ""
        btn_produccion_3.Dock = DockStyle.Fill
        btn_produccion_3.Margin = New Padding(1)
        Dim btn_produccion_4 As New Button
        btn_produccion_4.Name = "btn_produccion_4"
        btn_produccion_4.Text = ""
        btn_produccion_4.Dock = DockStyle.Fill
        btn_produccion_4.Margin = New Padding(1)
        Dim btn_produccion_5 As New Button
        btn_produccion_5.Name = "btn_produccion_5"
        btn_produccion_5.Text = ""
        btn_produccion_5.Dock = DockStyle.Fill
        btn_produccion_5.Margin = New Padding(1)

        Dim btn_eliminarproduccion_0 As New Button
        btn_eliminarproduccion_0.Name = "btn_eliminarproduccion_0"
        btn_eliminarproduccion_0.Text = "Eliminar Producción"
        btn_eliminarproduccion_0.Dock = DockStyle.Fill
        btn_eliminarproduccion_0.Margin = New Padding(1)
        AddHandler btn_eliminarproduccion_0.Click, AddressOf Botones_guardar_produccion_Click


        Dim btn_produccion_5_0 As New Button
        btn_produccion_5_0.Name = "btn_produccion_5"
        btn_produccion_5_0.Text = ""
        btn_produccion_5_0.Dock = DockStyle.Fill
        btn_produccion_5_0.Margin = New Padding(1)
        Dim btn_produccion_6_0 As New Button
        btn_produccion_6_0.Name = "btn_produccion_5"
        btn_produccion_6_0.Text = ""
        btn_produccion_6_0.Dock = DockStyle.Fill
        btn_produccion_6_0.Margin = New Padding(1)


        ' Five equal absolute columns are taken from column 0 of TableLayoutPanel5 minus 10 px.
        ' For example, 810 px gives (810 - 10) / 5 = 160 px per column.
        new_tlp_produccion.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (anchuratlp_produccion - 10) / 5))
        new_tlp_produccion.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (anchuratlp_produccion - 10) / 5))
        new_tlp_produccion.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (anchuratlp_produccion - 10) / 5))
        new_tlp_produccion.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (anchuratlp_produccion - 10) / 5))
        new_tlp_produccion.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (anchuratlp_produccion - 10) / 5))
        new_tlp_produccion.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_produccion.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_produccion.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_produccion.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))
        new_tlp_produccion.RowStyles.Add(New RowStyle(SizeType.Absolute, (alturatlp_produccion - 10) / 5))

        ' Column 0 holds the Orden, Tubero, Soldador 1 and Soldador 2 captions in rows 0 to 3,
        ' each on the same row as its combo.
        new_tlp_produccion.Controls.Add(btn_orden_0, 0, 0)
        new_tlp_produccion.Controls.Add(btn_tubero_0, 0, 1)
        new_tlp_produccion.Controls.Add(btn_soldador1_0, 0, 2)
        new_tlp_produccion.Controls.Add(btn_soldador2_0, 0, 3)
        new_tlp_produccion.Controls.Add(btn_produccion_1, 0, 4)

        new_tlp_produccion.Controls.Add(cb1_produccion_orden, 1, 0)
        new_tlp_produccion.Controls.Add(cb1_produccion_tubero, 1, 1)
        ' Spanning 2 columns makes the tubero and soldador combos cover columns 1 and 2. The orden
        ' combo keeps only column 1 because column 2 of row 0 holds the Crear button.
        new_tlp_produccion.SetColumnSpan(cb1_produccion_tubero, 2)
        new_tlp_produccion.Controls.Add(cb1_produccion_soldador1, 1, 2)
        new_tlp_produccion.SetColumnSpan(cb1_produccion_soldador1, 2)
        new_tlp_produccion.Controls.Add(cb1_produccion_soldador2, 1, 3)
        new_tlp_produccion.SetColumnSpan(cb1_produccion_soldador2, 2)
        new_tlp_produccion.Controls.Add(btn_produccion_2, 1, 4)

        new_tlp_produccion.Controls.Add(btn_crear_orden_0, 2, 0)
        new_tlp_produccion.Controls.Add(btn_produccion_3, 2, 4)
        new_tlp_produccion.Controls.Add(btn_imprimir_orden_0, 3, 0)
        ' Column 3 stacks Imprimir in row 0 and Eliminar Producción in row 1, with blank buttons
        ' in rows 2 to 4.
        new_tlp_produccion.Controls.Add(btn_eliminarproduccion_0, 3, 1)
        new_tlp_produccion.Controls.Add(btn_produccion_5_0, 3, 2)
        new_tlp_produccion.Controls.Add(btn_produccion_6_0, 3, 3)
        new_tlp_produccion.Controls.Add(btn_produccion_4, 3, 4)

        ' Column 4 puts the three date pickers on the orden, tubero and soldador 1 rows. The Parte
        ' Producción button sits on the soldador 2 row.
        new_tlp_produccion.Controls.Add(dtp_fecha_orden, 4, 0)
        new_tlp_produccion.Controls.Add(dtp_fecha_tubero, 4, 1)
        new_tlp_produccion.Controls.Add(dtp_fecha_soldador, 4, 2)
        new_tlp_produccion.Controls.Add(btn_parte_prod_0, 4, 3)
        ' This is the last cell filled. dibujar_TLP_uniones_produccion is called only after every
        ' control of both grids is inside TableLayoutPanel5, and it receives the current material
        ' type, union type and zone.
        new_tlp_produccion.Controls.Add(btn_produccion_5, 4, 4)

        'rellenar los datos existentes
        dibujar_TLP_uniones_produccion(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona)
    End Sub
End Class
