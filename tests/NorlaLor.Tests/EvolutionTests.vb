' Exercises the norlalor_evolution shell against a live database. Each test opens the form through
' Abrir, opens list tabs, calls ribbon handlers and checks the tabs, the grids and the gstpr_wm
' rows the form writes. The constructor seeds a random employee code emp together with an asunto,
' a permission and one isometric with a characteristic. The rows the tests add carry emp in
' e_crear or in a code, which is what Dispose deletes by. Private handlers are reached through
' Invocar by name, with a sender and event arguments built in the test.
Imports NorlaLor

''' <summary>The welding-management shell (norlalor_evolution), opened as the shortcuts panel opens it.</summary>
Public Class EvolutionTests
    Implements IDisposable

    ''' <summary>
    ''' Random.Next(99999) returns 0 to 99998, so emp falls between 800000 and 899998. For example,
    ''' 1234 gives emp 801234 and the asunto "EVO801234". xUnit builds a new instance for each test,
    ''' so each test gets its own emp.
    ''' </summary>
    Private ReadOnly emp As Integer = 800000 + New Random().Next(99999)
    Private ReadOnly asunto As Integer
    Private ReadOnly iso As Integer

    Public Sub New()
        Preparar()
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo, cod_soldador) VALUES (@p0, 'Eva', 'Prueba', 'Eva Prueba', 'SP1')", emp)
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta) VALUES (@p0, '2020-01-01')", emp)
        Ejecutar("INSERT INTO asuntos (asunto) VALUES (@p0)", "EVO" & emp)
        ' MAX(id_asunto) takes the highest id if several asuntos share this name.
        asunto = CInt(Valor("SELECT MAX(id_asunto) FROM asuntos WHERE asunto = @p0", "EVO" & emp))
        ' emp is also the user set in _auth_id by Abrir, and this row gives that user a permission
        ' on the asunto.
        Ejecutar("INSERT INTO gstpr_permisos_asunto (usuario, asunto, delegacion) VALUES (@p0, @p1, 0)", emp, asunto)
        iso = NuevoElemento("isometricos", "isometrico", "cod_isometrico", "ISO-" & emp, asunto)
        ' Characteristic 1 holds "P-100". S3 reads it back as the grid's Plano column, and S11
        ' reads it as the cbPlano field.
        Ejecutar("INSERT INTO gstpr_wm_datos_caracteristicas_isometrico (id_isometrico, id_caracteristica, valor) VALUES (@p0, 1, 'P-100')", iso)
    End Sub

    ''' <summary>A wm element of the test asunto with an active state row.</summary>
    Private Function NuevoElemento(tabla As String, x As String, cod As String, codigo As String, padre As Integer, Optional campo_padre As String = "id_asunto") As Integer
        ' Table and column names are concatenated into the SQL, so only the literals in this class
        ' are passed in. tabla is the element table's suffix and x the singular used in id_ and in
        ' the state table. For example, ("uniones", "union", "cod_union", "U1", iso,
        ' "id_isometrico") inserts into gstpr_wm_uniones and reads MAX(id_union).
        Ejecutar("INSERT INTO gstpr_wm_" & tabla & " (" & cod & ", " & campo_padre & ", e_crear) VALUES (@p0, @p1, @p2)", codigo, padre, emp)
        ' Codes such as "U1" may repeat across the table, so MAX takes the highest id carrying the
        ' code.
        Dim id = CInt(Valor("SELECT MAX(id_" & x & ") FROM gstpr_wm_" & tabla & " WHERE " & cod & " = @p0", codigo))
        ' Each element gets a state row with active state 1 and fabrication state 1, tagged with
        ' emp like the element itself.
        Ejecutar("INSERT INTO gstpr_wm_datos_estados_" & x & " (id_" & x & ", id_estado_activo, id_estado_fabricacion, e_crear) VALUES (@p0, 1, 1, @p1)", id, emp)
        Return id
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are closed before any rows are deleted.
        CerrarTodo()
        ' State rows are deleted first, found by their own e_crear.
        For Each t In {"isometrico", "tramo", "union", "orden_fabricacion"}
            Ejecutar("DELETE FROM gstpr_wm_datos_estados_" & t & " WHERE e_crear = @p0", emp)
        Next
        For Each t In {"isometrico", "tramo", "pintura", "tratamiento_termico", "orden_fabricacion"}
            ' Characteristic rows have no e_crear filter here and are found through their parent's
            ' e_crear. The If maps each singular name to its table: isometrico to isometricos,
            ' tramo to tramos, orden_fabricacion to ordenes_fabricacion. pintura and
            ' tratamiento_termico keep their own names.
            Ejecutar("DELETE FROM gstpr_wm_datos_caracteristicas_" & t & " WHERE id_" & t & " IN (SELECT id_" & t & " FROM gstpr_wm_" & If(t = "isometrico", "isometricos", If(t = "tramo", "tramos", If(t = "orden_fabricacion", "ordenes_fabricacion", t))) & " WHERE e_crear = @p0)", emp)
        Next
        Ejecutar("DELETE FROM gstpr_wm_datos_produccion_union WHERE e_crear = @p0", emp)
        Ejecutar("DELETE FROM gstpr_wm_datos_estados_end_requerido WHERE e_crear = @p0", emp)
        Ejecutar("DELETE FROM gstpr_wm_end_requeridos WHERE e_crear = @p0", emp)
        ' The element tables go after the rows that point to them. The asunto, contract and
        ' employee rows go last.
        For Each t In {"isometricos", "tramos", "uniones", "pintura", "tratamiento_termico", "ordenes_fabricacion"}
            Ejecutar("DELETE FROM gstpr_wm_" & t & " WHERE e_crear = @p0", emp)
        Next
        ' The revision inserted by S6 is found by its observaciones text, "EVO" plus emp.
        Ejecutar("DELETE FROM gstpr_iso_revision WHERE observaciones = @p0", "EVO" & emp)
        Ejecutar("DELETE FROM gstpr_permisos_asunto WHERE usuario = @p0", emp)
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", asunto)
        Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado = @p0", emp)
        Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", emp)
    End Sub

    ''' <summary>Opens the shell's default instance with the fields the shortcuts panel sets.</summary>
    Private Function Abrir() As norlalor_evolution
        Dim f = Formularios.norlalor_evolution
        f._auth_id = emp.ToString()
        f.id_asunto_ = asunto
        f.id_cliente_ = 0
        f.id_ObraGenerica = 0
        f.id_acceso = 0
        f._permisos = New ArrayList
        f.Show()
        Esperar()
        Return f
    End Function

    Private Function Ribbon(f As norlalor_evolution, texto As String) As Button
        ' First throws if no ribbon button under TCmenus has that text, so a renamed ribbon entry
        ' fails here.
        Return f.ObtenerControles(Of Button)(f.TCmenus).First(Function(b) b.Text = texto)
    End Function

    Private Function Rejilla(f As norlalor_evolution) As DataGridView
        ' The list grid sits in Panel2 of the first SplitContainer on the selected TCInicio tab.
        ' The tests look for editor panels in Panel1.
        Dim sc = f.TCInicio.SelectedTab.Controls.OfType(Of SplitContainer)().First()
        Return sc.Panel2.Controls.OfType(Of DataGridView)().First()
    End Function

    Private Sub SeleccionarFila(dgv As DataGridView, columna As String, valor As Object)
        For Each r As DataGridViewRow In dgv.Rows
            ' Values are compared as strings, so an Integer id matches a cell of any numeric type.
            ' Every matching row is selected, and the current cell ends on the last match. If
            ' nothing matches, the selection is left as it was.
            If CStr(r.Cells(columna).Value) = CStr(valor) Then dgv.CurrentCell = r.Cells(columna) : r.Selected = True
        Next
    End Sub

    <Fact>
    Public Sub S1_S2_abre_el_shell_con_ribbon_y_asunto()
        Dim f = Abrir()
        Assert.Contains("Inicio", f.TCmenus.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.Contains("Tramear", f.ObtenerControles(Of Button)(f.TCmenus).Select(Function(b) b.Text))
        Assert.Equal(asunto, CInt(f.ComboBox1.SelectedValue))
        Assert.Equal("EVO" & emp, f.BT_asunto.Text)
        ' The asunto button shows the asunto's code as its text and keeps its id in Tag.
        Assert.Equal(asunto, CInt(f.BT_asunto.Tag))
    End Sub

    <Fact>
    Public Sub S3_S4_S5_lista_de_isometricos_pestañas_y_cierre()
        Dim f = Abrir()
        f.Button2.PerformClick()
        Esperar()
        ' Two tabs: the start page plus the isometrics list that Button2 just opened.
        Assert.Equal(2, f.TCInicio.TabPages.Count)
        Assert.Equal("EVO" & emp & " Isométricos", f.TCInicio.SelectedTab.Text)
        Dim dgv = Rejilla(f)
        Assert.Equal("ISO-" & emp, CStr(dgv.Rows(0).Cells("cod_isometrico").Value))
        Assert.Equal("P-100", CStr(dgv.Rows(0).Cells("Plano").Value))
        ' the grid's colouring, run as a rebinding runs it: an isometric not yet tested (no test state) still
        ' gets its fabrication state's colour
        Invocar(f, "dgv_DataBindingComplete", dgv, New DataGridViewBindingCompleteEventArgs(System.ComponentModel.ListChangedType.Reset))
        Assert.Equal(Color.Gray, dgv.Rows(0).Cells("est_fabricacion").Style.BackColor)
        ' S4: back to the start page, then the same button reselects the open tab instead of adding one
        f.TCInicio.SelectedIndex = 0
        f.Button2.PerformClick()
        Esperar()
        Assert.Equal(1, f.TCInicio.SelectedIndex)
        Assert.Equal(2, f.TCInicio.TabPages.Count)
        ' ribbon "Isometricos" (tag_visibles 1) is enabled on this tab, "Tramos" (9) is not
        f.TCmenus.SelectedIndex = 1
        ' The menu handler is invoked after each change of SelectedIndex, so the Enabled states
        ' follow the menu page now selected.
        Invocar(f, "evento_click_tabcontrol_menu")
        Assert.True(Ribbon(f, "Tramear").Enabled)
        f.TCmenus.SelectedIndex = 2
        Invocar(f, "evento_click_tabcontrol_menu")
        Assert.False(Ribbon(f, "Pintura").Enabled)
        ' S5: the close square of the tab removes it; the start page stays
        Dim r = f.TCInicio.GetTabRect(1)
        f.cerrar_tabpage(f.TCInicio, New MouseEventArgs(MouseButtons.Left, 1, r.Left + 5, r.Top + 5, 0))
        Assert.Equal(1, f.TCInicio.TabPages.Count)
    End Sub
    <Fact>
    Public Sub S6_tramear_añade_un_tramo_al_isometrico_seleccionado()
        ' wm_anadir_elemento reads the isometric's revision before adding a section
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, observaciones) VALUES (@p0, 0, @p1)", iso, "EVO" & emp)
        ' a code with a quote, as Duplicar stores what the user types
        Ejecutar("UPDATE gstpr_wm_isometricos SET cod_isometrico = @p0 WHERE id_isometrico = @p1", "ISO'" & emp, iso)
        Dim f = Abrir()
        f.Button2.PerformClick()
        Esperar()
        SeleccionarFila(Rejilla(f), "id_isometrico", iso)
        Invocar(f, "Tramear")
        Dim obs = f.ObtenerControles(Of TextBox)(f.TCInicio.SelectedTab).First(Function(t) t.Name = "cbObservaciones")
        obs.Text = "primer tramo"
        Dim bt = f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Name = "btObservaciones")
        ' As in the other panels, a value typed into a cb field is taken up when its bt button
        ' goes through seleccionar_boton. That happens here before AÑADIR.
        Invocar(f, "seleccionar_boton", bt, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Text = "AÑADIR").PerformClick()
        Esperar()
        ' The first section's code is the isometric code plus "_T1", with the quote kept. For emp
        ' 801234 that is "ISO'801234_T1".
        Assert.Equal("ISO'" & emp & "_T1", CStr(Valor("SELECT cod_tramo FROM gstpr_wm_tramos WHERE id_isometrico = @p0", iso)))
        ' The observation text is expected as characteristic 92 of the new section.
        Assert.Equal("primer tramo", CStr(Valor("SELECT c.valor FROM gstpr_wm_datos_caracteristicas_tramo c JOIN gstpr_wm_tramos t ON t.id_tramo = c.id_tramo WHERE t.id_isometrico = @p0 AND c.id_caracteristica = 92", iso)))
        ' CERRAR folds the editor away
        f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Text = "CERRAR").PerformClick()
        Assert.True(f.TCInicio.SelectedTab.Controls.OfType(Of SplitContainer)().First().Panel1Collapsed)
    End Sub

    <Fact>
    Public Sub S7_S9_panel_de_pintura_crea_la_remesa()
        ' The section list opened by Button4 needs at least this one section of the test
        ' isometric.
        Dim tramo = NuevoElemento("tramos", "tramo", "cod_tramo", "T-" & emp, iso, "id_isometrico")
        Dim f = Abrir()
        f.Button4.PerformClick()
        Esperar()
        ' The sin_tabpage handler opens the Pintura panel on the current tab instead of a new one.
        Invocar(f, "asignar_evento_dinamico_submenu_sin_tabpage", Ribbon(f, "Pintura"), EventArgs.Empty)
        Esperar()
        ' without a name the batch is not made
        f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Name = "bt_remesa_pintura").PerformClick()
        ' The array comparison also requires that no other message was shown before this one.
        Assert.Equal({"Seleccione Nombre. Proceso cancelado"}, Mensajes.ToArray())
        Dim nombre = f.ObtenerControles(Of ComboBox)(f.TCInicio.SelectedTab).First(Function(c) c.Name = "cbNombre")
        nombre.Text = "PINT-" & emp
        Dim sistema = f.ObtenerControles(Of TextBox)(f.TCInicio.SelectedTab).First(Function(c) c.Name = "cbSistema")
        sistema.Text = "epoxi"
        Invocar(f, "seleccionar_boton", f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Name = "btSistema"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Name = "bt_remesa_pintura").PerformClick()
        Esperar()
        Dim id = Valor("SELECT id_pintura FROM gstpr_wm_pintura WHERE cod_pintura = @p0 AND id_asunto = @p1", "PINT-" & emp, asunto)
        Assert.NotNull(id)
        ' The system text is expected as characteristic 111 of the new batch.
        Assert.Equal("epoxi", CStr(Valor("SELECT valor FROM gstpr_wm_datos_caracteristicas_pintura WHERE id_pintura = @p0 AND id_caracteristica = 111", id)))
        ' The form wrote this batch, so e_crear is set to emp here. That lets Dispose delete it
        ' and its characteristics.
        Ejecutar("UPDATE gstpr_wm_pintura SET e_crear = @p0 WHERE id_pintura = @p1", emp, id)
    End Sub

    <Fact>
    Public Sub S11_S13_orden_de_fabricacion_de_las_uniones_del_isometrico()
        Dim union = NuevoElemento("uniones", "union", "cod_union", "U1", iso, "id_isometrico")
        Dim f = Abrir()
        f.Button2.PerformClick()
        Esperar()
        SeleccionarFila(Rejilla(f), "id_isometrico", iso)
        ' The order id is read from gstpr_wm_datos_produccion_union, the table that links the
        ' union to the order just made.
        Invocar(f, "Orden_Fabricacion", Ribbon(f, "Orden de Fabricacion"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Esperar()
        Dim orden = CInt(Valor("SELECT id_orden_fabricacion FROM gstpr_wm_datos_produccion_union WHERE id_union = @p0", union))
        ' Order tabs are named with the asunto id, " 10_" and the order id. For example, asunto 55
        ' and order 9 give "55 10_9".
        Assert.Equal(asunto & " 10_" & orden, f.TCInicio.SelectedTab.Name)
        Assert.Equal("U1", CStr(Rejilla(f).Rows(0).Cells("cod_union").Value))
        ' Fabricar: the order and its union pass to soldad@
        Invocar(f, "Asignar_Fabricacion", Ribbon(f, "Fabricar"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' Only the active state row (f_eliminar IS NULL) is read, and after Fabricar its
        ' fabrication state must be 3.
        Assert.Equal(3, CInt(Valor("SELECT id_estado_fabricacion FROM gstpr_wm_datos_estados_union WHERE id_union = @p0 AND f_eliminar IS NULL", union)))
        ' Marcar Requerido (Tag = test type 1) on the order's union; Gestion Ord. Fabric. finds the union's order tab
        Dim fila = Rejilla(f).Rows(0)
        Rejilla(f).CurrentCell = fila.Cells("cod_union")
        ' Marcar_end acts on the grid's current cell, which is set to the union's row just above.
        Invocar(f, "Marcar_end", Ribbon(f, "Marcar Requerido"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM gstpr_wm_end_requeridos WHERE id_union = @p0 AND id_end = 1", union)))
        ' Besides the required-test row with id_end 1, the union's active state row gets test
        ' state 1.
        Assert.Equal(1, CInt(Valor("SELECT id_estado_ensayo FROM gstpr_wm_datos_estados_union WHERE id_union = @p0 AND f_eliminar IS NULL", union)))
        f.TCInicio.SelectedIndex = 1
        Invocar(f, "Modificar_Fabricacion", Ribbon(f, "Gestion Ord. Fabric."), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' From the isometrics tab (index 1), Gestion Ord. Fabric. selects the order tab already
        ' open at index 2 instead of opening another.
        Assert.Equal(2, f.TCInicio.SelectedIndex)
        f.TCInicio.SelectedIndex = 2
        ' Cerrar Hoja closes the order tab, Cerrar Asunto the asunto's other tabs
        Invocar(f, "cerrar_hoja", Ribbon(f, "Cerrar Hoja"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' Closing the order tab leaves the start page and the isometrics list.
        Assert.Equal(2, f.TCInicio.TabPages.Count)
        Invocar(f, "cerrar_asunto", Ribbon(f, "Cerrar Asunto"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' Cerrar Asunto removes every remaining tab of the asunto, leaving only the start page.
        Assert.Equal(1, f.TCInicio.TabPages.Count)
    End Sub

    <Fact>
    Public Sub S11_gestion_ord_fabric_reabre_la_orden_desde_tramos_e_isometricos()
        Dim tramo = NuevoElemento("tramos", "tramo", "cod_tramo", "T-" & emp, iso, "id_isometrico")
        Dim union = NuevoElemento("uniones", "union", "cod_union", "U1", iso, "id_isometrico")
        ' The union is linked to the section and then to an order through a direct insert, so this
        ' test never calls Orden_Fabricacion.
        Ejecutar("UPDATE gstpr_wm_uniones SET id_tramo = @p0 WHERE id_union = @p1", tramo, union)
        Dim orden = NuevoElemento("ordenes_fabricacion", "orden_fabricacion", "cod_orden_fabricacion", "OF-" & emp, asunto)
        Ejecutar("INSERT INTO gstpr_wm_datos_produccion_union (id_union, id_orden_fabricacion, e_crear) VALUES (@p0, @p1, @p2)", union, orden, emp)
        Dim f = Abrir()
        ' from the sections list: the selected section's union is in the order
        f.Button4.PerformClick()
        Esperar()
        ' The section is selected by id_tramo, and the order is reached through the union that
        ' belongs to the section.
        SeleccionarFila(Rejilla(f), "id_tramo", tramo)
        Invocar(f, "Modificar_Fabricacion", Ribbon(f, "Gestion Ord. Fabric."), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(asunto & " 10_" & orden, f.TCInicio.SelectedTab.Name)
        ' closed, the order tab opens again from the isometrics list
        Invocar(f, "cerrar_hoja", Ribbon(f, "Cerrar Hoja"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        f.TCInicio.SelectedIndex = 0
        f.Button2.PerformClick()
        Esperar()
        SeleccionarFila(Rejilla(f), "id_isometrico", iso)
        Invocar(f, "Modificar_Fabricacion", Ribbon(f, "Gestion Ord. Fabric."), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' The reopened tab has the same name as before, so the same order is found through the
        ' isometric's union.
        Assert.Equal(asunto & " 10_" & orden, f.TCInicio.SelectedTab.Name)
        Assert.Equal("U1", CStr(Rejilla(f).Rows(0).Cells("cod_union").Value))
    End Sub
    <Fact>
    Public Sub S8_panel_en_pestaña_propia_remesas_y_empleados_por_fecha()
        Dim f = Abrir()
        Invocar(f, "asignar_evento_dinamico_submenu_con_tabpage", Ribbon(f, "Abrir Remesa"), EventArgs.Empty)
        Esperar()
        Assert.Equal("EVO" & emp & " Remesas END", f.TCInicio.SelectedTab.Text)
        ' Panels with their own tab are named with the asunto id and a number, here 16.
        Assert.Equal(asunto & " 16", f.TCInicio.SelectedTab.Name)
        Assert.False(f.TCInicio.SelectedTab.Controls.OfType(Of SplitContainer)().First().Panel1Collapsed)
        Dim fecha = f.ObtenerControles(Of DateTimePicker)(f.TCInicio.SelectedTab).First(Function(c) c.Name = "cbFecha")
        fecha.Value = New Date(2024, 3, 1)
        Dim soldador = f.ObtenerControles(Of ComboBox)(f.TCInicio.SelectedTab).First(Function(c) c.Name = "cbSoldador")
        ' Welders are listed as cod_soldador, "_", then "surname, name", built here from SP1,
        ' Prueba and Eva. The employee's contract from the constructor has no end date.
        Assert.Contains("SP1_Prueba, Eva", CType(soldador.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("nombre"))))
    End Sub

    <Fact>
    Public Sub S10_panel_de_tratamiento_termico_crea_la_remesa()
        ' The Tratamiento Termico panel is opened from the section list, so one section is created
        ' first.
        NuevoElemento("tramos", "tramo", "cod_tramo", "T-" & emp, iso, "id_isometrico")
        Dim f = Abrir()
        f.Button4.PerformClick()
        Esperar()
        Invocar(f, "asignar_evento_dinamico_submenu_sin_tabpage", Ribbon(f, "Tratamiento Termico"), EventArgs.Empty)
        Esperar()
        ' Only a name is given for this batch, and no other field is set before creating it.
        f.ObtenerControles(Of ComboBox)(f.TCInicio.SelectedTab).First(Function(c) c.Name = "cbNombre").Text = "TT-" & emp
        f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Name = "bt_remesa_tratamiento_termico").PerformClick()
        Esperar()
        Dim id = Valor("SELECT id_tratamiento_termico FROM gstpr_wm_tratamiento_termico WHERE cod_tratamiento_termico = @p0 AND id_asunto = @p1", "TT-" & emp, asunto)
        Assert.NotNull(id)
        ' As in S7, the batch the form wrote is tagged with emp so Dispose deletes it.
        Ejecutar("UPDATE gstpr_wm_tratamiento_termico SET e_crear = @p0 WHERE id_tratamiento_termico = @p1", emp, id)
    End Sub

    <Fact>
    Public Sub S11_editar_y_duplicar_el_isometrico()
        ' Duplicar is expected to copy this union, U9, onto the new isometric.
        NuevoElemento("uniones", "union", "cod_union", "U9", iso, "id_isometrico")
        Dim f = Abrir()
        f.Button2.PerformClick()
        Esperar()
        SeleccionarFila(Rejilla(f), "id_isometrico", iso)
        Invocar(f, "editar_isometr_circ_union", Ribbon(f, "Editar"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Dim plano = f.ObtenerControles(Of TextBox)(f.TCInicio.SelectedTab).First(Function(t) t.Name = "cbPlano")
        Assert.Equal("P-100", plano.Text)
        plano.Text = "P-200"
        Invocar(f, "seleccionar_boton", f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Name = "btPlano"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        f.ObtenerControles(Of Button)(f.TCInicio.SelectedTab).First(Function(b) b.Text = "GUARDAR").PerformClick()
        Esperar()
        ' The new plan must be the value of the active row, the one with f_eliminar IS NULL.
        Assert.Equal("P-200", CStr(Valor("SELECT valor FROM gstpr_wm_datos_caracteristicas_isometrico WHERE id_isometrico = @p0 AND id_caracteristica = 1 AND f_eliminar IS NULL", iso)))
        ' The grid's Plano column shows the saved value without reopening the list.
        Assert.Equal("P-200", CStr(Rejilla(f).Rows(0).Cells("Plano").Value))
        ' Duplicar asks for the new code (InputBox), answered here
        SeleccionarFila(Rejilla(f), "id_isometrico", iso)
        ' Duplicar_isometrico waits on a modal input dialog. This timer checks every 100 ms for an
        ' open form other than f that holds a TextBox, types the new code into it and sets
        ' DialogResult to OK, which closes a modal form.
        Dim respuesta As New Timer With {.Interval = 100}
        AddHandler respuesta.Tick, Sub()
                                       ' ToList takes a copy, so the loop does not walk the live
                                       ' OpenForms collection while a dialog closes.
                                       For Each dlg As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           Dim tb = dlg.Controls.OfType(Of TextBox)().FirstOrDefault()
                                           If dlg IsNot f AndAlso tb IsNot Nothing Then
                                               tb.Text = "ISO-" & emp & "-B"
                                               dlg.DialogResult = DialogResult.OK
                                               respuesta.Stop()
                                           End If
                                       Next
                                   End Sub
        respuesta.Start()
        Invocar(f, "Duplicar_isometrico", Ribbon(f, "Duplicar"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' CInt on the lookup fails if Duplicar wrote no isometric with the typed code.
        Dim copia = CInt(Valor("SELECT id_isometrico FROM gstpr_wm_isometricos WHERE cod_isometrico = @p0", "ISO-" & emp & "-B"))
        Assert.Equal("P-200", CStr(Valor("SELECT valor FROM gstpr_wm_datos_caracteristicas_isometrico WHERE id_isometrico = @p0 AND f_eliminar IS NULL", copia)))
        Assert.Equal("U9", CStr(Valor("SELECT cod_union FROM gstpr_wm_uniones WHERE id_isometrico = @p0", copia)))
        Assert.Contains("El isométrico ISO-" & emp & "-B se ha generado correctamente", Mensajes)
    End Sub
    <Fact>
    Public Sub S11_documento_del_isometrico_se_descarga_y_se_ve()
        ' a document already in the manager: the uploaded file on the SFTP server and its rows
        Ejecutar("INSERT INTO uploads (nombre_fichero, extension, id_empleado_upload, fh_upload) VALUES ('plano', 'pdf', @p0, Now())", emp)
        Dim id_upload = CInt(Valor("SELECT MAX(id) FROM uploads WHERE id_empleado_upload = @p0", emp))
        Using client As New Renci.SshNet.SftpClient(NorlaLor.My.MySettings.Default.ServidorSftp, NorlaLor.My.MySettings.Default.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
            client.Connect()
            ' The remote file is named with the upload id and holds a short text that starts with
            ' a PDF header.
            client.UploadFile(New IO.MemoryStream(Text.Encoding.ASCII.GetBytes("%PDF-1.4 plano")), "/var/www/html/portalSolvirel/uploads/darwing/" & id_upload & ".pdf")
        End Using
        ' The document is linked to the isometric's characteristic table with id_elemento_general
        ' 1.
        Ejecutar("INSERT INTO gstpr_gestor_documental (tabla, id_tabla, id_elemento_general, id_upload, empleado_crear, fecha_crear) VALUES ('gstpr_wm_datos_caracteristicas_isometrico', @p0, 1, @p1, @p2, Now())", iso, id_upload, emp)
        Dim f = Abrir()
        f.Button2.PerformClick()
        Esperar()
        SeleccionarFila(Rejilla(f), "id_isometrico", iso)
        Invocar(f, "Button_Descargar_Documento", Ribbon(f, "Descargar Documento"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' The expected copy joins "C:\temporal\", the asunto code, "_1_", the isometric id and
        ' ".pdf". Backslashes are turned into the platform's separator. For example, emp 801234
        ' and iso 42 give EVO801234_1_42.pdf in that folder.
        Dim local = IO.Path.Combine("C:\temporal\", "EVO" & emp & "_1_" & iso & ".pdf").Replace("\"c, IO.Path.DirectorySeparatorChar)
        Assert.Contains("Documento descargado: " & local, Mensajes)
        Assert.Equal("%PDF-1.4 plano", IO.File.ReadAllText(local))
        ' Ver Documento hands the copy's full path to the system's viewer; Cerrar Visor deletes the copy
        Dim abiertos = VisorDelSistema()
        Invocar(f, "Button_Ver_Documento", Ribbon(f, "Ver Documento"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal({IO.Path.GetFullPath(local)}, abiertos())
        Invocar(f, "cerrar_visor", Ribbon(f, "Cerrar Visor"), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.False(IO.File.Exists(local))
        Using client As New Renci.SshNet.SftpClient(NorlaLor.My.MySettings.Default.ServidorSftp, NorlaLor.My.MySettings.Default.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
            client.Connect()
            ' The uploaded file is deleted from the server, and the document rows are deleted
            ' after it.
            client.DeleteFile("/var/www/html/portalSolvirel/uploads/darwing/" & id_upload & ".pdf")
        End Using
        Ejecutar("DELETE FROM gstpr_gestor_documental WHERE empleado_crear = @p0", emp)
        Ejecutar("DELETE FROM uploads WHERE id_empleado_upload = @p0", emp)
    End Sub
    <Fact>
    Public Sub S7_S8_paneles_de_materiales_ddcc_e_informes()
        Dim f = Abrir()
        ' Each pair is a tab-opening ribbon entry and a panel entry to open inside that tab. An
        ' empty second entry means only the tab itself is checked.
        For Each par In {({"Materiales", "Lista Material"}), ({"DDCC", "Listado_DDCC"}), ({"DDCC", "MTO"}), ({"Abrir Informe", ""})}
            ' DDCC is opened twice, and the final tab list shows that the second call does not add
            ' another tab.
            Invocar(f, "asignar_evento_dinamico_submenu_con_tabpage", Ribbon(f, par(0)), EventArgs.Empty)
            Esperar()
            Dim sc = f.TCInicio.SelectedTab.Controls.OfType(Of SplitContainer)().First()
            Assert.False(sc.Panel1Collapsed)
            Assert.NotNull(sc.Panel2.Controls.OfType(Of DataGridView)().FirstOrDefault())
            If par(1) <> "" Then
                Invocar(f, "asignar_evento_dinamico_submenu_sin_tabpage", Ribbon(f, par(1)), EventArgs.Empty)
                Esperar()
                ' Each sin_tabpage panel adds exactly one SplitContainer whose name ends in
                ' "crear_panel" to the tab's Panel1.
                Assert.Equal(1, f.ObtenerControles(Of SplitContainer)(sc.Panel1).Where(Function(c) c.Name.EndsWith("crear_panel")).Count())
            End If
        Next
        ' After the loop, the tabs and their order are the start page followed by one tab for each
        ' distinct entry, in the order they were opened.
        Assert.Equal({"Inicio", "EVO" & emp & " Materiales", "EVO" & emp & " DDCC", "EVO" & emp & " Informes END"}, f.TCInicio.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
    End Sub
End Class
