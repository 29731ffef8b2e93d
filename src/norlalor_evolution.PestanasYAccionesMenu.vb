' Builds and runs the form's tabbed workspace. Each data tab holds a SplitContainer: Panel2
' carries a filterable read-only grid, and Panel1 shows an editor or PDF viewer only when one is
' opened. Menu and button handlers read the selected rows of the current tab's grid through
' ids_seleccionados. They then write elements, states and characteristics through the insert
' helper class or the parameterised Filas_sql/Valor_sql, and rebuild the grid with
' actualizar_grid_iso_circ_unio_tramo. A tab's Name starts with the asunto id before its first
' space (order tabs also carry the order id after an underscore), its Tag holds the element id,
' and the start page at index 0 is never closed. An uploaded document passes through an uploads
' row, a file on the SFTP server and a document-register row, and the two inserts share one
' database transaction.
Imports System.IO
Imports MySqlConnector
Imports Renci.SshNet

Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form

#Region "Pestañas y rejillas"

    ''' <summary>
    ''' Attached to TextBox events elsewhere; the sender must be a TextBox or the CType throws.
    ''' </summary>
    Public Sub seleccionartexto_textbox(sender As Object, e As EventArgs)
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Every control of type T inside parent, at any depth.
    ''' </summary>
    Public Function ObtenerControles(Of T As Control)(parent As Control) As List(Of T)
        ' Depth-first walk: a matching control is added before its descendants, and the children
        ' of a match are still searched, so nested matches all appear; a parent with no children
        ' gives an empty list.
        Dim lista As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then lista.Add(CType(c, T))
            lista.AddRange(ObtenerControles(Of T)(c))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Number of data tabs whose title (Text) is texto; 0 when none is open.
    ''' </summary>
    Public Function existe_pestaña(texto As String) As Integer
        ' Counts instead of testing so callers can tell duplicates apart; the comparison is exact
        ' and case-sensitive, and the start page counts too if its Text matches.
        Dim n As Integer = 0
        For Each p As TabPage In TCInicio.TabPages
            If p.Text = texto Then n += 1
        Next
        Return n
    End Function

    ''' <summary>
    ''' Adds and selects a data tab: Text = title, Name = key ("id_asunto id_elemento"), Tag = element id. Its
    ''' SplitContainer (same Name and Tag) keeps the editor in Panel1 (collapsed) and the grid in Panel2.
    ''' </summary>
    Public Function añadir_pestaña_tabcontrol(texto As String, nombre As String, tag As Object) As SplitContainer
        Dim tp As New TabPage With {.Text = texto, .Name = nombre, .Tag = tag}
        ' TabIndex is set to the count before the add, which is the position the tab will take;
        ' with the start page and two tabs open the new tab gets 3.
        tp.TabIndex = TCInicio.TabPages.Count
        TCInicio.TabPages.Add(tp)
        Dim sc As New SplitContainer With {.Name = nombre, .Tag = tag, .Dock = DockStyle.Fill}
        tp.Controls.Add(sc)
        ' Panel1 stays hidden until an editor or the PDF viewer opens; callers fill Panel2
        ' afterwards through llenar_datagridview.
        sc.Panel1Collapsed = True
        TCInicio.SelectedTab = tp
        AddHandler tp.Enter, AddressOf evento_gotfocus_tabpage
        Return sc
    End Function

    ''' <summary>
    ''' Shows dt in a read-only grid in sc.Panel2 (replacing the one there), coloured as formato says.
    ''' </summary>
    Public Sub llenar_datagridview(dt As DataTable, sc As SplitContainer, nombre As String, formato As Integer)
        ' Removes from the end so the remaining indices stay valid; it leaves at most one grid in
        ' Panel2, which ids_seleccionados and bt_añadir_tramo rely on when they take the first
        ' DataGridView there.
        For i As Integer = sc.Panel2.Controls.Count - 1 To 0 Step -1
            sc.Panel2.Controls.RemoveAt(i)
        Next
        Dim bs As New BindingSource With {.DataSource = dt}
        Dim dgv As New DataGridView With {.Name = "dtg" & nombre, .Tag = sc.Tag}
        ' The colouring handler is attached before DataSource is set, so it is already in place
        ' when binding completes.
        formato_dtg(formato, dgv)
        ' One auto-filter text column per DataColumn, bound by DataPropertyName and titled with
        ' the raw column name.
        For Each col As DataColumn In dt.Columns
            Dim c As New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
            c.DataPropertyName = col.ColumnName
            c.Name = col.ColumnName
            c.HeaderText = col.ColumnName
            dgv.Columns.AddRange(New DataGridViewColumn() {c})
        Next
        ' The double-click handler is attached to every grid but only acts on grids that have an
        ' id_orden_fabricacion column.
        AddHandler dgv.CellDoubleClick, AddressOf dgv_abrir_orden
        dgv.DataSource = bs
        sc.Panel2.Controls.Add(dgv)
        dgv.Dock = DockStyle.Fill
        dgv.BorderStyle = BorderStyle.Fixed3D
        dgv.ReadOnly = True
        dgv.AllowUserToResizeColumns = True
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dgv.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Double-click on a fabrication-order row opens that order's tab.
    ''' </summary>
    Private Sub dgv_abrir_orden(sender As Object, e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = sender
        ' RowIndex -1 is the header row; the column test makes the handler do nothing on grids
        ' without orders.
        If e.RowIndex < 0 OrElse Not dgv.Columns.Contains("id_orden_fabricacion") Then Exit Sub
        Dim fila = dgv.Rows(e.RowIndex)
        ' The asunto comes from BT_asunto.Tag, not from the grid's tab, and the order code is
        ' passed as the tab title.
        abrir_orden_fabricacion(fila.Cells("id_orden_fabricacion").Value, fila.Cells("cod_orden_fabricacion").Value, BT_asunto.Tag)
    End Sub

    ''' <summary>
    ''' 1 = fabrication/test/active states, 2 = DDCC states, 3 = alternate row colours only.
    ''' </summary>
    Public Sub formato_dtg(id As Integer, dgv As DataGridView)
        ' Any other id attaches no handler, so the grid gets no colouring; each new grid gets
        ' exactly one handler because formato_dtg runs once per grid.
        Select Case id
            Case 1 : AddHandler dgv.DataBindingComplete, AddressOf dgv_DataBindingComplete
            Case 2 : AddHandler dgv.DataBindingComplete, AddressOf dgv_DataBindingComplete2
            Case 3 : AddHandler dgv.DataBindingComplete, AddressOf dgv_DataBindingComplete_solo_alternar_color_filas
        End Select
    End Sub

    ''' <summary>
    ''' Reruns the query of a data tab (tag = element id or 10 for an order, nombre = "id_asunto ...") and rebinds its grid.
    ''' </summary>
    Public Sub actualizar_grid_iso_circ_unio_tramo(tag As Integer, texto As String, nombre As String)
        ' The text before the first space of nombre is the asunto: "12 3" gives 12, and a
        ' non-numeric prefix makes CInt throw.
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim asunto As Integer = CInt(nombre.Split(" ")(0))
        Dim sql As String = Nothing
        ' Tags 1, 2, 3, 7 and 9 pick a query; tag 10 is handled below, and any other tag leaves
        ' sql as Nothing.
        Select Case tag
            Case 1 : sql = CW.wm_caracteristicas_de_isometricos(asunto)
            Case 2 : sql = CW.wm_caracteristicas_de_circuitos(asunto)
            Case 3 : sql = CW.wm_caracteristicas_de_uniones(3, asunto)
            Case 7 : sql = CW.wm_caracteristicas_de_ordenes_fabricacion(asunto)
            Case 9 : sql = CW.wm_caracteristicas_de_tramos(9, asunto)
        End Select
        Dim dt As DataTable
        ' For an order tab the order id is the text after the first underscore; a name such as "12
        ' x_45" gives asunto 12 and order 45.
        If tag = 10 Then
            dt = New Consultas_OrdenFabricacion(asunto, _auth_id, id_cliente_, id_ObraGenerica).wm_GetDatosOrdenFabricacion(CInt(nombre.Split("_")(1)))
        Else
            dt = CW.consulta_datatable(sql)
        End If
        ' Every tab with this Name is refreshed, not only the selected one, and every grid is
        ' redrawn with formato 1 whatever the element.
        For Each p As TabPage In TCInicio.TabPages
            If p.Name = nombre Then
                For Each sc As SplitContainer In p.Controls.OfType(Of SplitContainer)()
                    llenar_datagridview(dt, sc, nombre, 1)
                Next
            End If
        Next
    End Sub

    Private Function pestaña_actual() As TabPage
        ' Needs a selected tab; an index of -1 would throw here.
        Return TCInicio.TabPages(TCInicio.SelectedIndex)
    End Function

    ''' <summary>The SplitContainer of the selected data tab (Nothing on the start page).</summary>
    Private Function sc_pestaña() As SplitContainer
        ' Index 0 is the start page and -1 means no selection; both give Nothing, which callers
        ' must check.
        If TCInicio.SelectedIndex <= 0 Then Return Nothing
        Return pestaña_actual().Controls.OfType(Of SplitContainer)().FirstOrDefault()
    End Function

    ''' <summary>
    ''' Values of column in the selected rows (or the current row) of the current tab's grid.
    ''' </summary>
    Private Function ids_seleccionados(columna As String) As List(Of Integer)
        Dim ids As New List(Of Integer)
        Dim sc = sc_pestaña()
        If sc Is Nothing Then Return ids
        Dim dgv = sc.Panel2.Controls.OfType(Of DataGridView)().FirstOrDefault()
        If dgv Is Nothing OrElse Not dgv.Columns.Contains(columna) Then Return ids
        ' Full-row selections win; only when there are none is the current row used. DBNull and
        ' Nothing cells are skipped, and the other values are converted with CInt.
        Dim filas As New List(Of DataGridViewRow)(dgv.SelectedRows.Cast(Of DataGridViewRow)())
        If filas.Count = 0 AndAlso dgv.CurrentRow IsNot Nothing Then filas.Add(dgv.CurrentRow)
        For Each f In filas
            If Not IsDBNull(f.Cells(columna).Value) AndAlso f.Cells(columna).Value IsNot Nothing Then ids.Add(CInt(f.Cells(columna).Value))
        Next
        Return ids
    End Function

    Private Sub renumerar_pestañas()
        ' Rewrites TabIndex to match each tab's position, then selects the last tab; with only the
        ' start page left, i ends at 1 and index 0 is selected.
        Dim i As Integer = 0
        For Each p As TabPage In TCInicio.TabPages
            p.TabIndex = i
            i += 1
        Next
        TCInicio.SelectedIndex = i - 1
    End Sub

    Public Sub cerrar_asunto(sender As Object, e As EventArgs)
        ' Walks backwards to index 1 so that removals do not shift tabs not yet visited and the
        ' start page is kept. The prefix before the first space is compared as text, so Tag 12
        ' closes "12 ..." tabs but not "120 ...".
        For i As Integer = TCInicio.TabPages.Count - 1 To 1 Step -1
            If TCInicio.TabPages(i).Name.Split(" ")(0) = CStr(BT_asunto.Tag) Then TCInicio.TabPages.RemoveAt(i)
        Next
        renumerar_pestañas()
    End Sub

    Public Sub cerrar_hoja(sender As Object, e As EventArgs)
        ' The start page cannot be closed.
        If TCInicio.SelectedIndex <= 0 Then Exit Sub
        TCInicio.TabPages.RemoveAt(TCInicio.SelectedIndex)
        renumerar_pestañas()
    End Sub

#End Region

#Region "Paneles de edición"

    ''' <summary>
    ''' A characteristic checkbox selects (Tag 1, green) or clears its companion button bt&lt;cod&gt;.
    ''' </summary>
    Public Sub checkedchange_caracteristicas(sender As Object, e As EventArgs)
        Dim ck As CheckBox = sender
        ' The companion's name is "bt" plus the checkbox name from its third character, so "cbXYZ"
        ' pairs with "btXYZ"; only direct siblings are searched.
        Dim bt = ck.Parent.Controls.Find("bt" & ck.Name.Substring(2), False).OfType(Of Button)().FirstOrDefault()
        If bt Is Nothing Then Exit Sub
        ' Tag 1 is what caracteristicas_activadas tests for, as the text "1", to decide that a
        ' characteristic is selected.
        bt.Tag = IIf(ck.Checked, 1, 0)
        bt.BackColor = IIf(ck.Checked, Color.PaleGreen, SystemColors.Control)
    End Sub

    ''' <summary>
    ''' "" when the characteristic cod is not selected in the panel whose name contains panel, "_" when selected
    ''' but empty, else "&lt;id_valor&gt;_&lt;valor&gt;".
    ''' </summary>
    Public Function caracteristicas_activadas(cod As String, panel As String) As String
        Dim sc As SplitContainer = Nothing
        ' Looks at every SplitContainer in the current tab at any depth; when several names
        ' contain panel, the last one found wins.
        For Each c In ObtenerControles(Of SplitContainer)(pestaña_actual())
            If c.Name.Contains(panel) Then sc = c
        Next
        If sc Is Nothing Then Return ""
        Dim bt = sc.Panel1.Controls.Find("bt" & cod, True).OfType(Of Button)().FirstOrDefault()
        ' An unselected characteristic, or one with no button, is left out entirely.
        If bt Is Nothing OrElse CStr(bt.Tag) <> "1" Then Return ""
        Dim ctl = sc.Panel1.Controls.Find("cb" & cod, True).FirstOrDefault()
        If TypeOf ctl Is ComboBox Then
            Dim cb As ComboBox = ctl
            If cb.Text = "" Then Return "_"
            ' The id is SelectedValue when an item is chosen and 0 for typed text; SelectedValue 7
            ' with text "A106" gives "7_A106". Callers split at "_", so only the text up to a
            ' further underscore reaches their second field.
            Return IIf(cb.SelectedIndex >= 0 AndAlso cb.SelectedValue IsNot Nothing, cb.SelectedValue, 0) & "_" & cb.Text
        ElseIf TypeOf ctl Is CheckBox Then
            ' Checkboxes skip the empty case and always give "1_1" or "0_0".
            Return IIf(CType(ctl, CheckBox).Checked, "1_1", "0_0")
        ElseIf TypeOf ctl Is TextBox OrElse TypeOf ctl Is DateTimePicker Then
            ' TextBoxes and DateTimePickers have no id, so 0 is used; a picker contributes its
            ' displayed text.
            If ctl.Text = "" Then Return "_"
            Return "0_" & ctl.Text
        End If
        ' Any other control, such as the Label placeholder built by the editor, reads as selected
        ' but empty.
        Return "_"
    End Function

    ''' <summary>
    ''' Reloads the fitter (Tubero) and welder (Soldador) combos beside the picker with the staff active that day.
    ''' </summary>
    Public Sub cargar_empleados_por_fecha(sender As Object, e As EventArgs)
        Dim dtp As DateTimePicker = sender
        Dim cof As New Consultas_OrdenFabricacion(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' The day is formatted as yyyy-MM-dd before it is passed to the staff queries.
        Dim fecha As String = dtp.Value.ToString("yyyy-MM-dd")
        ' Every combo under the picker's parent is visited at any depth. The Soldador test runs
        ' first, so a name containing both words gets welders; combos tagged "empl" get fitters.
        ' The queries run once per combo, and each combo receives its own Copy of the table.
        For Each cb As ComboBox In ObtenerControles(Of ComboBox)(dtp.Parent)
            If cb.Name.Contains("Soldador") Then
                cargar_combobox(cb, cof.wm_GetSoldadores(fecha).Copy())
            ElseIf cb.Name.Contains("Tubero") OrElse CStr(cb.Tag) = "empl" Then
                cargar_combobox(cb, cof.wm_GetTuberos(fecha).Copy())
            End If
        Next
    End Sub

    ''' <summary>
    ''' "AÑADIR" of the Tramear panel: a new section of the isometric selected in the tab's grid, with its state
    ''' and the selected characteristics; the sections grid is then reloaded.
    ''' </summary>
    Public Sub bt_añadir_tramo(sender As Object, e As EventArgs)
        ' The button's Tag carries the element id that the new section is created with.
        Dim id_elemento As Integer = CInt(CType(sender, Button).Tag)
        Dim ids = ids_seleccionados("id_isometrico")
        If ids.Count = 0 Then
            MsgBox("Seleccione un isométrico")
            Exit Sub
        End If
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' Only the first selected isometric is used.
        Dim cod_iso As String = CW.consulta_string("SELECT cod_isometrico FROM gstpr_wm_isometricos WHERE id_isometrico = " & ids(0), "cod_isometrico")
        ' The new code is the isometric code plus "_T" plus one more than its count of section
        ' rows: "ISO-5" with two rows gives "ISO-5_T3".
        Dim n As String = CW.consulta_string("SELECT COUNT(*) + 1 AS n FROM gstpr_wm_tramos WHERE id_isometrico = " & ids(0), "n")
        Dim id_tramo As Integer = ins.wm_anadir_elemento(id_elemento, cod_iso & "_T" & n, BT_asunto.Tag, ids(0))
        ins.wm_anadir_estado(id_elemento, id_tramo, 1, 1, -1, -1)
        ' Characteristic types 1 to 6 are read from the editor whose SplitContainer name contains
        ' "editar".
        For Each dr As DataRow In CW.GetCaracteristicas(id_elemento, "1,2,3,4,5,6").Rows
            Dim v As String = caracteristicas_activadas(dr("cod_caracteristica"), "editar")
            ' Only selected, non-empty values are stored, split into an id part and a text part.
            If v <> "" And v <> "_" Then ins.wm_anadir_caracteristicas(id_elemento, id_tramo, dr("id_caracteristica"), v.Split("_")(0), v.Split("_")(1), dr("id_tipo_caracteristica"))
        Next
        ' The button must sit three levels below the SplitContainer (button, its container, the
        ' panel) or this cast fails.
        Dim sc As SplitContainer = CType(sender, Control).Parent.Parent.Parent
        Dim dgv = sc.Panel2.Controls.OfType(Of DataGridView)().FirstOrDefault()
        ' Only the DataSource is replaced, so the columns and filter headers built by
        ' llenar_datagridview stay as they were.
        If dgv IsNot Nothing Then dgv.DataSource = New BindingSource With {.DataSource = CW.consulta_datatable(CW.wm_caracteristicas_de_tramos(id_elemento, BT_asunto.Tag))}
    End Sub

    ''' <summary>
    ''' "CERRAR" of an editor panel: empties and collapses the tab's left panel.
    ''' </summary>
    Public Sub cerrar_editar(sender As Object, e As EventArgs)
        Dim c As Control = sender
        ' Climbs to the first SplitContainer that sits directly on a TabPage, which is the tab's
        ' own. Clearing its Panel1 therefore removes the nested editor SplitContainer as well.
        While c IsNot Nothing AndAlso Not (TypeOf c Is SplitContainer AndAlso TypeOf c.Parent Is TabPage)
            c = c.Parent
        End While
        If c Is Nothing Then Exit Sub
        Dim sc As SplitContainer = c
        sc.Panel1.Controls.Clear()
        sc.Panel1Collapsed = True
    End Sub

    ''' <summary>
    ''' "Editar": opens, in the tab's left panel, the characteristics of the selected isometric, circuit or union
    ''' with their stored values; GUARDAR saves the selected ones.
    ''' </summary>
    Public Sub editar_isometr_circ_union(sender As Object, e As EventArgs)
        Dim tag As Integer = CInt(pestaña_actual().Tag)
        ' Tags 1, 2 and 3 map to the isometric, circuit and union id columns; any other tag gives
        ' "-", which no grid has, so the "select" message shows. IIf evaluates both branches and
        ' Choose counts from 1.
        Dim campo As String = Choose(IIf(tag >= 1 And tag <= 3, tag, 4), "id_isometrico", "id_circuito", "id_union", "-")
        Dim ids = ids_seleccionados(campo)
        If ids.Count = 0 Then
            MsgBox("Seleccione un registro")
            Exit Sub
        End If
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim sc_padre = sc_pestaña()
        ' Not Nothing here, because ids_seleccionados returned rows only from a data tab's grid.
        sc_padre.Panel1Collapsed = False
        sc_padre.Panel1.Controls.Clear()
        ' Types 1, 3, 4, 5 and 6 are listed; guardar_editar reads the same list, so both must
        ' change together.
        Dim caract = CW.GetCaracteristicas(tag, "1,3,4,5,6").Copy()
        ' The table's Tag holds the record id, and guardar_editar reads it back as the GUARDAR
        ' button's Parent.Tag.
        Dim tlp As New TableLayoutPanel With {.Name = sc_padre.Name & "editar", .Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = caract.Rows.Count + 1, .AutoScroll = True, .Tag = ids(0)}
        tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        ' The "editar" suffix lets caracteristicas_activadas find this panel; its Tag holds the
        ' element id.
        Dim sc As New SplitContainer With {.Name = sc_padre.Name & "editar", .Dock = DockStyle.Fill, .Panel2Collapsed = True, .Tag = tag}
        sc.Panel1.Controls.Add(tlp)
        sc_padre.Panel1.Controls.Add(sc)
        Dim valores = CW.caracteristicas_individuales(tag, ids(0)).Copy()
        Dim fila As Integer = 0
        For Each dr As DataRow In caract.Rows
            tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
            ' A substring test on the type id as text: type 5 is active and type 3 is not.
            Dim activo As Integer = IIf("1,5,6".Contains(dr("id_tipo_caracteristica")), 1, 0)
            Dim bt As Button = crear_cuadro_herramienta(5, "bt" & dr("cod_caracteristica"), dr("cod_caracteristica"), 0, activo)
            AddHandler bt.MouseClick, AddressOf seleccionar_boton
            tlp.Controls.Add(bt, 0, fila)
            ' id_cuadro_herramienta picks the kind of value control; when none is built, a Label
            ' fills the cell so the grid rows stay aligned.
            Dim ctl As Control = crear_cuadro_herramienta(dr("id_cuadro_herramienta"), "cb" & dr("cod_caracteristica"), "", 0, activo)
            If ctl Is Nothing Then ctl = New Label
            ' The stored value for this characteristic, if the record has one.
            Dim valor = valores.Select("id_caracteristica = " & dr("id_caracteristica")).FirstOrDefault()
            If TypeOf ctl Is ComboBox AndAlso Not IsDBNull(dr("tabla_caracteristica")) Then
                ' The combo is filled, cleared to no selection, and only then set to the stored
                ' id_valor, so a record without a value shows an empty combo.
                cargar_combobox(ctl, datatable_caracteristicas(dr("tabla_caracteristica"), dr("campoid"), dr("campo_nombre"), dr("filtro_asunto"), BT_asunto.Tag, 0, -1))
                CType(ctl, ComboBox).SelectedIndex = -1
                If valor IsNot Nothing AndAlso Not IsDBNull(valor("id_valor")) Then CType(ctl, ComboBox).SelectedValue = valor("id_valor")
            ElseIf TypeOf ctl Is CheckBox Then
                ' For checkboxes the click drives the companion button, which is disabled so it
                ' can only change through the checkbox.
                AddHandler CType(ctl, CheckBox).Click, AddressOf checkedchange_caracteristicas
                bt.Enabled = False
            ElseIf valor IsNot Nothing AndAlso Not IsDBNull(valor("valor")) AndAlso Not TypeOf ctl Is DateTimePicker Then
                ctl.Text = valor("valor")
            End If
            tlp.Controls.Add(ctl, 1, fila)
            fila += 1
        Next
        tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
        ' GUARDAR and CERRAR carry the element id in their Tag and share the last row.
        Dim guardar As Button = crear_cuadro_herramienta(5, "btn_guardar_editar", "GUARDAR", tag, 1)
        AddHandler guardar.Click, AddressOf guardar_editar
        tlp.Controls.Add(guardar, 0, fila)
        Dim cerrar As Button = crear_cuadro_herramienta(5, "btn_cerrar_editar", "CERRAR", tag, 1)
        AddHandler cerrar.Click, AddressOf cerrar_editar
        tlp.Controls.Add(cerrar, 1, fila)
    End Sub

    Private Sub guardar_editar(sender As Object, e As EventArgs)
        ' The element comes from the button's Tag and the record id from its parent table's Tag,
        ' both set by editar_isometr_circ_union.
        Dim tag As Integer = CInt(CType(sender, Button).Tag)
        Dim id As Integer = CInt(CType(sender, Control).Parent.Tag)
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        For Each dr As DataRow In CW.GetCaracteristicas(tag, "1,3,4,5,6").Copy().Rows
            Dim v As String = caracteristicas_activadas(dr("cod_caracteristica"), "editar")
            If v <> "" And v <> "_" Then ins.wm_anadir_caracteristicas(tag, id, dr("id_caracteristica"), v.Split("_")(0), v.Split("_")(1), dr("id_tipo_caracteristica"))
        Next
        ' Refreshes the current tab's grid with the element id of the panel that was saved.
        actualizar_grid_iso_circ_unio_tramo(tag, pestaña_actual().Text, pestaña_actual().Name)
    End Sub

    Public Function existe_remesa_pintura(nombre As String, id_asunto As Integer) As Boolean
        ' Only the table and column names differ between the two wrappers.
        Return existe_remesa("gstpr_wm_pintura", "cod_pintura", nombre, id_asunto)
    End Function

    Public Function existe_remesa_tratamiento_termico(nombre As String, id_asunto As Integer) As Boolean
        Return existe_remesa("gstpr_wm_tratamiento_termico", "cod_tratamiento_termico", nombre, id_asunto)
    End Function

    Private Function existe_remesa(tabla As String, campo As String, nombre As String, id_asunto As Integer) As Boolean
        Dim cn As New Conexion
        ' Counts rows of this asunto whose code equals nombre and whose f_eliminar is still NULL;
        ' a null nombre is compared as "".
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM " & tabla & " WHERE " & campo & " = @nombre AND id_asunto = @asunto AND f_eliminar IS NULL", cn.conexion)
        cmd.Parameters.AddWithValue("@nombre", If(nombre, ""))
        cmd.Parameters.AddWithValue("@asunto", id_asunto)
        Dim n As Long = Convert.ToInt64(cmd.ExecuteScalar())
        cn.cerrarConexion()
        Return n > 0
    End Function

#End Region

#Region "Ordenes de fabricacion, END y duplicado"

    ''' <summary>The unions of the selected rows of the current tab (unions, or those of the selected sections or isometrics).</summary>
    Private Function uniones_seleccionadas() As List(Of Integer)
        Dim uniones As New List(Of Integer)
        ' Columns are tried in this order, and the first column that yields any union ends the
        ' search. A union grid's rows are taken as they are; section and isometric rows are
        ' expanded to their live unions by query. The same union can appear more than once.
        For Each campo In {"id_union", "id_tramo", "id_isometrico"}
            For Each id In ids_seleccionados(campo)
                If campo = "id_union" Then
                    uniones.Add(id)
                Else
                    For Each r As DataRow In Filas_sql("SELECT id_union FROM gstpr_wm_uniones WHERE f_eliminar IS NULL AND " & campo & " = @id", id).Rows
                        uniones.Add(r(0))
                    Next
                End If
            Next
            If uniones.Count > 0 Then Exit For
        Next
        Return uniones
    End Function

    ''' <summary>
    ''' "Orden de Fabricacion": a new order of the asunto holding the unions of the selected rows (unions, sections
    ''' or isometrics), dated today (characteristic 43), then opened in its tab.
    ''' </summary>
    Public Sub Orden_Fabricacion(sender As Object, e As EventArgs)
        Dim uniones = uniones_seleccionadas()
        If uniones.Count = 0 Then
            MsgBox("Seleccione las uniones de la orden")
            Exit Sub
        End If
        Dim asunto As Integer = CInt(BT_asunto.Tag)
        Dim ins As New InsertNorlalorWeldingBook(asunto, _auth_id, id_cliente_, id_ObraGenerica)
        Dim CW As New ConsultasNorlalorWeldingBook(asunto, _auth_id, id_cliente_, id_ObraGenerica)
        ' The code is "OF-" plus one more than the count of every order row of the asunto: four
        ' rows give "OF-5".
        Dim cod As String = "OF-" & CW.consulta_string("SELECT COUNT(*) + 1 AS n FROM gstpr_wm_ordenes_fabricacion WHERE id_asunto = " & asunto, "n")
        ' Element 7 is the same id that actualizar_grid_iso_circ_unio_tramo uses for the order
        ' query.
        Dim id_orden As Integer = ins.wm_anadir_elemento(7, cod, asunto, 0)
        ins.wm_anadir_estado(7, id_orden, 1, 1, -1, -1)
        ' Characteristic 43 receives today's date as dd/MM/yyyy text, with 0 as id_valor.
        ins.wm_anadir_caracteristicas(7, id_orden, 43, 0, Today.ToString("dd/MM/yyyy"), 1)
        ' Distinct makes a union reached through both a section and its isometric link only once.
        For Each id_union In uniones.Distinct()
            Filas_sql("INSERT INTO gstpr_wm_datos_produccion_union (id_union, id_orden_fabricacion, f_crear, e_crear) VALUES (@id, @orden, Now(), @e)", id_union, id_orden, _auth_id)
        Next
        abrir_orden_fabricacion(id_orden, cod, asunto)
    End Sub

    ''' <summary>
    ''' "Fabricar": the order of the current order tab (or the selected orders) and its unions pass to "soldad@".
    ''' </summary>
    Public Sub Asignar_Fabricacion(sender As Object, e As EventArgs)
        Dim ordenes = ids_seleccionados("id_orden_fabricacion")
        ' With no order rows selected, an order tab's own order, taken after the underscore in its
        ' Name, is used.
        If ordenes.Count = 0 AndAlso pestaña_actual().Name.Contains("_") Then ordenes.Add(CInt(pestaña_actual().Name.Split("_")(1)))
        If ordenes.Count = 0 Then
            MsgBox("Seleccione una orden de fabricación")
            Exit Sub
        End If
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim soldado As Integer = CInt(Valor_sql("SELECT id_estado_fabricacion FROM gstpr_wm_estados_fabricacion WHERE cod_estado_fabricacion = 'soldad@'"))
        For Each id_orden In ordenes
            ' The order and each union linked to it (element 3) are given the same state.
            ins.wm_anadir_estado(7, id_orden, -1, soldado, -1, -1)
            For Each r As DataRow In Filas_sql("SELECT id_union FROM gstpr_wm_datos_produccion_union WHERE f_eliminar IS NULL AND id_orden_fabricacion = @id", id_orden).Rows
                ins.wm_anadir_estado(3, r(0), -1, soldado, -1, -1)
            Next
        Next
        MsgBox("Orden fabricada")
    End Sub

    ''' <summary>
    ''' "Gestion Ord. Fabric.": opens the tab of the selected order, or the orders of the selected rows' unions.
    ''' </summary>
    Public Sub Modificar_Fabricacion(sender As Object, e As EventArgs)
        Dim asunto As Integer = CInt(BT_asunto.Tag)
        Dim cof As New Consultas_OrdenFabricacion(asunto, _auth_id, id_cliente_, id_ObraGenerica)
        ' All the orders of the asunto are loaded once and matched by their "codigo" column; each
        ' match opens a tab titled with its "nombre".
        Dim ordenes = cof.wm_GetOrdenFabricacion(asunto).Copy()
        Dim ids = ids_seleccionados("id_orden_fabricacion")
        If ids.Count = 0 Then
            For Each id_union In uniones_seleccionadas()
                ' Valor_sql returns only the first row, so one live order is taken per union.
                Dim cod = Valor_sql("SELECT o.id_orden_fabricacion FROM gstpr_wm_datos_produccion_union AS p JOIN gstpr_wm_ordenes_fabricacion AS o ON o.id_orden_fabricacion = p.id_orden_fabricacion WHERE p.f_eliminar IS NULL AND o.f_eliminar IS NULL AND p.id_union = @id", id_union)
                If cod IsNot Nothing AndAlso Not IsDBNull(cod) Then ids.Add(CInt(cod))
            Next
        End If
        For Each id In ids
            For Each r As DataRow In ordenes.Select("codigo = " & id)
                abrir_orden_fabricacion(id, r("nombre"), asunto)
            Next
        Next
    End Sub

    ''' <summary>
    ''' "Marcar Requerido": the selected unions need the test whose id_end is the button's Tag; they show "marcad@".
    ''' </summary>
    Public Sub Marcar_end(sender As Object, e As EventArgs)
        ' The button's Tag is the id of the test being required.
        Dim id_end As Integer = CInt(CType(sender, Button).Tag)
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim marcado As Integer = CInt(Valor_sql("SELECT id_estado_ensayo FROM gstpr_wm_estados_ensayos WHERE cod_estado_ensayo = 'marcad@'"))
        Dim ids = ids_seleccionados("id_union")
        For Each id_union In ids
            ' A requirement row is added only when the union has no live one for this test. Its
            ' state row then takes the newest requirement of the union through MAX; the parameters
            ' follow their order of appearance (@m, @a, @u).
            If CInt(Valor_sql("SELECT COUNT(*) FROM gstpr_wm_end_requeridos WHERE f_eliminar IS NULL AND id_union = @u AND id_end = @e", id_union, id_end)) = 0 Then
                Filas_sql("INSERT INTO gstpr_wm_end_requeridos (id_union, id_end, f_crear, e_crear) VALUES (@u, @e, Now(), @a)", id_union, id_end, _auth_id)
                Filas_sql("INSERT INTO gstpr_wm_datos_estados_end_requerido (id_end_requerido, id_estado_end_requerido, f_crear, e_crear) SELECT MAX(id_end_requerido), @m, Now(), @a FROM gstpr_wm_end_requeridos WHERE id_union = @u", marcado, _auth_id, id_union)
            End If
            ' The union's state is set even when the requirement already existed.
            ins.wm_anadir_estado(3, id_union, -1, -1, marcado, -1)
        Next
        If ids.Count > 0 Then actualizar_grid_iso_circ_unio_tramo(pestaña_actual().Tag, pestaña_actual().Text, pestaña_actual().Name)
    End Sub

    ''' <summary>
    ''' "Duplicar" (after NorlalorWeldingBook's Duplicar_isometrico): copies the selected isometric under a new code,
    ''' with its characteristics and its unions, each with an active state.
    ''' </summary>
    Public Sub Duplicar_isometrico(sender As Object, e As EventArgs)
        Dim ids = ids_seleccionados("id_isometrico")
        If ids.Count = 0 Then
            MsgBox("Seleccione el isométrico a duplicar")
            Exit Sub
        End If
        ' An empty entry or Cancel, which InputBox reports as "", stops the copy before anything
        ' is written.
        Dim cod_iso As String = InputBox("Código del nuevo isométrico", "Duplicar")
        If cod_iso = "" Then Exit Sub
        Dim asunto As Integer = CInt(BT_asunto.Tag)
        Dim ins As New InsertNorlalorWeldingBook(asunto, _auth_id, id_cliente_, id_ObraGenerica)
        Dim nuevo As Integer = ins.wm_anadir_elemento(1, cod_iso, asunto, 0)
        ins.wm_anadir_estado(1, nuevo, 1, 1, -1, -1)
        ' Copies only the live characteristic rows of the source isometric to the new one.
        Filas_sql("INSERT INTO gstpr_wm_datos_caracteristicas_isometrico (id_isometrico, id_caracteristica, id_valor, valor, f_crear, e_crear) SELECT @n, id_caracteristica, id_valor, valor, Now(), @a FROM gstpr_wm_datos_caracteristicas_isometrico WHERE f_eliminar IS NULL AND id_isometrico = @o", nuevo, _auth_id, ids(0))
        Filas_sql("INSERT INTO gstpr_wm_uniones (cod_union, id_isometrico, id_circuito, f_crear, e_crear) SELECT cod_union, @n, id_circuito, Now(), @a FROM gstpr_wm_uniones WHERE f_eliminar IS NULL AND id_isometrico = @o", nuevo, _auth_id, ids(0))
        ' Must run after the union copy, because it selects the unions by the new isometric's id.
        Filas_sql("INSERT INTO gstpr_wm_datos_estados_union (id_union, id_estado_activo, id_estado_fabricacion, f_estado_activo, f_estado_fabricacion, f_crear, e_crear) SELECT id_union, 1, 1, Now(), Now(), Now(), @a FROM gstpr_wm_uniones WHERE id_isometrico = @n", _auth_id, nuevo)
        ' Checked only after all the inserts have run.
        If nuevo <= 0 Then
            MsgBox("Error al generar el isométrico")
        Else
            MsgBox("El isométrico " & cod_iso & " se ha generado correctamente")
        End If
    End Sub

    ''' <summary>
    ''' Runs SQL whose parameters are named in order of appearance (@x) and given in that order.
    ''' </summary>
    Private Function Filas_sql(sql As String, ParamArray valores() As Object) As DataTable
        Dim cn As New Conexion
        Dim cmd As New MySqlCommand(sql, cn.conexion)
        ' Parameter names are found by regex, and Distinct keeps the order of first appearance;
        ' the i-th distinct name gets valores(i). "@u ... @e ... @u" needs two values, extra
        ' values are ignored, and too few throw.
        Dim nombres = System.Text.RegularExpressions.Regex.Matches(sql, "@\w+").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Value).Distinct().ToList()
        For i As Integer = 0 To nombres.Count - 1
            cmd.Parameters.AddWithValue(nombres(i), valores(i))
        Next
        Dim dt As New DataTable
        ' Load reads every returned row; an INSERT or UPDATE returns no rows, so the table comes
        ' back empty.
        dt.Load(cmd.ExecuteReader())
        cn.cerrarConexion()
        Return dt
    End Function

    Private Function Valor_sql(sql As String, ParamArray valores() As Object) As Object
        ' The array is passed on whole to the ParamArray; the result is the first cell of the
        ' first row, or Nothing when there are no rows.
        Dim dt = Filas_sql(sql, valores)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

#End Region

#Region "Documentos"

    ''' <summary>
    ''' Document of the selected row of the current tab: (table of the element, id of the row, element id).
    ''' </summary>
    Private Function documento_seleccionado(ByRef tabla As String, ByRef id As Integer, ByRef elemento As Integer) As Boolean
        ' elemento is always set; tabla is set once the element row is found; id is set only when
        ' the function returns True.
        elemento = CInt(pestaña_actual().Tag)
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim dt = CW.consulta_datatable("SELECT campo_id, tabla_caracteristicas FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & elemento)
        If dt.Rows.Count = 0 Then Return False
        tabla = dt.Rows(0)("tabla_caracteristicas")
        Dim ids = ids_seleccionados(dt.Rows(0)("campo_id"))
        If ids.Count = 0 Then
            MsgBox("Seleccione un registro")
            Return False
        End If
        id = ids(0)
        Return True
    End Function

    ''' <summary>
    ''' Upload as HomologacionSoldador does: uploads row, SFTP file "&lt;upload id&gt;.&lt;ext&gt;", gstpr_gestor_documental row.
    ''' </summary>
    Public Sub Button_Subir_Documento(sender As Object, e As EventArgs)
        Dim tabla As String = Nothing, id, elemento As Integer
        If Not documento_seleccionado(tabla, id, elemento) Then Exit Sub
        Using ofd As New OpenFileDialog
            If ofd.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Dim fichero As String = ofd.FileName
            ' The extension is stored without its dot: "plano.pdf" gives "pdf".
            Dim extension As String = Path.GetExtension(fichero).TrimStart("."c)
            Dim hash As String
            Using md5 = System.Security.Cryptography.MD5.Create(), fs = File.OpenRead(fichero)
                ' The MD5 digest becomes 32 hex digits without dashes and is stored in both the
                ' uploads row and the register row.
                hash = BitConverter.ToString(md5.ComputeHash(fs)).Replace("-", "")
            End Using
            Dim conex As New Conexion
            conex.mytrans = conex.conexion.BeginTransaction
            Try
                ' Marks the row's current documents as historical, so descargar_documento
                ' afterwards finds only the new one.
                Filas_sql("UPDATE gstpr_gestor_documental SET fecha_historico = Now() WHERE fecha_historico IS NULL AND id_tabla = @id AND id_elemento_general = @el", id, elemento)
                Dim cmd As New MySqlCommand("INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, id_tipo_fichero, fh_upload, tam_bytes, hash) VALUES (@n, @x, 3, @e, 1, Now(), @t, @h)", conex.conexion, conex.mytrans)
                cmd.Parameters.AddWithValue("@n", Path.GetFileNameWithoutExtension(fichero))
                cmd.Parameters.AddWithValue("@x", extension)
                cmd.Parameters.AddWithValue("@e", _auth_id)
                cmd.Parameters.AddWithValue("@t", New FileInfo(fichero).Length)
                cmd.Parameters.AddWithValue("@h", hash)
                cmd.ExecuteNonQuery()
                ' The new upload id also becomes the remote file name.
                Dim id_upload As Long = conex.ultimo_id("uploads")
                ' The upload happens between the two inserts, so the register row is written only
                ' once the file is on the server. Any exception goes to the Catch and rolls back
                ' the transaction.
                Using client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
                    client.Connect()
                    client.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
                    Using fs As New FileStream(fichero, FileMode.Open)
                        client.UploadFile(fs, id_upload & "." & extension)
                    End Using
                End Using
                cmd = New MySqlCommand("INSERT INTO gstpr_gestor_documental (tabla, id_tabla, id_elemento_general, id_upload, hash_doc, empleado_crear, fecha_crear) VALUES (@t, @id, @el, @u, @h, @e, Now())", conex.conexion, conex.mytrans)
                cmd.Parameters.AddWithValue("@t", tabla)
                cmd.Parameters.AddWithValue("@id", id)
                cmd.Parameters.AddWithValue("@el", elemento)
                cmd.Parameters.AddWithValue("@u", id_upload)
                cmd.Parameters.AddWithValue("@h", hash)
                cmd.Parameters.AddWithValue("@e", _auth_id)
                cmd.ExecuteNonQuery()
                conex.mytrans.Commit()
                MsgBox("Documento subido")
            Catch ex As Exception
                conex.mytrans.Rollback()
                MsgBox(ex.Message, vbExclamation, Me.Text)
            End Try
            ' Reached after both Commit and Rollback, so the connection is closed either way.
            conex.cerrarConexion()
        End Using
    End Sub

    ''' <summary>
    ''' Brings the current document of the selected row to C:\temporal\ and returns its path ("" when there is none).
    ''' </summary>
    Private Function descargar_documento() As String
        Dim tabla As String = Nothing, id, elemento As Integer
        If Not documento_seleccionado(tabla, id, elemento) Then Return ""
        ' Only a document that is neither deleted nor historical counts; the first such row is
        ' used.
        Dim doc = Filas_sql("SELECT g.id_upload, u.extension FROM gstpr_gestor_documental AS g LEFT JOIN uploads AS u ON u.id = g.id_upload WHERE g.fecha_eliminar IS NULL AND g.fecha_historico IS NULL AND g.id_tabla = @id AND g.id_elemento_general = @el", id, elemento)
        If doc.Rows.Count = 0 Then
            MsgBox("No hay documento para mostrar")
            Return ""
        End If
        ' The remote name is upload id plus extension, matching what Button_Subir_Documento wrote.
        Dim remoto As String = doc.Rows(0)("id_upload") & "." & doc.Rows(0)("extension")
        ' The local name joins the asunto button's text (with "/" made "_"), the element and the
        ' row id: "A/12", 1, 30 and pdf give "A_12_1_30.pdf".
        Dim local As String = Path.Combine("C:\temporal\", BT_asunto.Text.Replace("/", "_") & "_" & elemento & "_" & id & "." & doc.Rows(0)("extension")).Replace("\"c, Path.DirectorySeparatorChar)
        ' The folder is created if missing, and File.Create replaces any earlier copy.
        Directory.CreateDirectory(Path.GetDirectoryName(local))
        Using client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
            client.Connect()
            Using fs As Stream = File.Create(local)
                client.DownloadFile("/var/www/html/portalSolvirel/uploads/darwing/" & remoto, fs)
            End Using
        End Using
        Return local
    End Function

    Public Sub Button_Ver_Documento(sender As Object, e As EventArgs)
        Dim local As String = descargar_documento()
        If local = "" Then Exit Sub
        Dim sc = sc_pestaña()
        sc.Panel1Collapsed = False
        ' The file is shown in Panel1, which opens for it.
        VisorPdf.MostrarEnPanel(sc.Panel1, local)
        ' Only the last viewed path is remembered for deletion, so viewing another document
        ' replaces it.
        pdf_para_borrar = local
    End Sub

    Public Sub Button_Descargar_Documento(sender As Object, e As EventArgs)
        Dim local As String = descargar_documento()
        ' The downloaded copy is kept and not registered for deletion.
        If local <> "" Then MsgBox("Documento descargado: " & local)
    End Sub

    Public Sub cerrar_visor(sender As Object, e As EventArgs)
        Dim sc = sc_pestaña()
        If sc IsNot Nothing Then
            VisorPdf.LimpiarVisor(sc.Panel1)
            sc.Panel1Collapsed = True
        End If
        ' Deletes the temporary file that Button_Ver_Documento remembered, then forgets it.
        If pdf_para_borrar IsNot Nothing AndAlso File.Exists(pdf_para_borrar) Then File.Delete(pdf_para_borrar)
        pdf_para_borrar = Nothing
    End Sub

#End Region

End Class
