' Tests the isometric form's materials tab, org-chart configuration, supports tab and
' materials-and-production screen. They rely on an `IsometricoTests` instance `k` for the asunto,
' employee, client, marca, form opening, isometrics, joints and support catalogue, and for its
' cleanup. The local helpers add rows keyed to those values: `Organigrama` builds cargos, an event
' and two employees; `ListaConElemento` and `Pieza` build a material list with one element and a
' cut piece; `AbrirLista` and `AbrirSoportes` open the tabs. `Dispose` deletes the org-chart rows
' only if `Organigrama` ran, then hands over to `k.Dispose`. Tests that add rows `k` does not know
' about delete them in their own `Finally` blocks.
Imports NorlaLor

''' <summary>
''' Isometrico's materials tab, org chart, supports and "Materiales y Producción" jobs not covered by IsometricoTests.
''' The form is opened and the rows are made and removed by an IsometricoTests instance (its helpers).
''' </summary>
Public Class IsometricoMaterialesTests
    Implements IDisposable

    ''' <summary>
    ''' Created with each test class instance, so every test gets its own asunto, marca and employee
    ''' from a fresh `IsometricoTests`.
    ''' </summary>
    Private ReadOnly k As New IsometricoTests()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' `cargo` stays 0 unless `Organigrama` ran, so tests without an org chart skip these
        ' deletes.
        If cargo <> 0 Then
            ' Event links and isometric and circuit assignments go first, since they point at
            ' config rows and isometrics. The three cargos, the event and the boss follow.
            Ejecutar("DELETE FROM gstpr_config_evento_organigrama WHERE id_config IN (SELECT id_config FROM gstpr_config_organigrama WHERE id_asunto = @p0)", k.asunto)
            Ejecutar("DELETE FROM gstpr_config_asignar_isometrico WHERE id_isometrico IN (SELECT id_isometrico FROM gstpr_iso_isometricos WHERE id_asunto = @p0)", k.asunto)
            Ejecutar("DELETE FROM gstpr_config_asignar_circuito WHERE id_circuito IN (SELECT id_circuito FROM gstpr_calidad_circuitos WHERE id_asunto = @p0)", k.asunto)
            Ejecutar("DELETE FROM gstpr_eventos_a_comunicar WHERE eventos = @p0", "EV" & k.marca)
            ' The three cargos `Organigrama` inserted: c, c+1 and c+2.
            Ejecutar("DELETE FROM gstpr_cargos WHERE id_cargos IN (@p0, @p0 + 1, @p0 + 2)", cargo)
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", jefe)
        End If
        k.Dispose()
    End Sub

    ''' <summary>
    ''' Set by `Organigrama`, read by the tests and by `Dispose`.
    ''' </summary>
    Private cargo, jefe, evento As Integer

    ''' <summary>
    ''' An org chart of this asunto: cargos c, c+1 (production) and c+2 (quality), an event, and two employees: a boss
    ''' (cargo c, production) and the test's employee in quality (cargo c+2).
    ''' </summary>
    Private Sub Organigrama()
        ' Ids from 700000 to 799989, so c+2 is at most 799991.
        cargo = 700000 + New Random().Next(0, 99990)
        ' Offsetting from the test's employee keeps the boss's code distinct from it and tied to
        ' this run.
        jefe = k.empleado + 1100000
        ' c is the boss's cargo (order 98, department 1). c+1 (order 99, department 1) has no one
        ' assigned, and c+2 (order 99, department 2) is the quality cargo.
        Ejecutar("INSERT INTO gstpr_cargos (id_cargos, cargo, orden, id_departamento) VALUES (@p0, @p1, 98, 1), (@p0 + 1, @p2, 99, 1), (@p0 + 2, @p3, 99, 2)", cargo, "JEFE" & k.marca, "CARGO" & k.marca, "CAL" & k.marca)
        Ejecutar("INSERT INTO gstpr_eventos_a_comunicar (eventos) VALUES (@p0)", "EV" & k.marca)
        ' The event id is read back by its name, since the insert returns none.
        evento = CInt(Valor("SELECT MAX(id_eventos) FROM gstpr_eventos_a_comunicar WHERE eventos = @p0", "EV" & k.marca))
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo) VALUES (@p0, 'Luis', 'Pérez', @p1)", jefe, "Luis Pérez " & k.marca)
        ' Two config rows for this asunto, both with superior 0: the boss in cargo c, department
        ' 1, and the test's employee in cargo c+2, department 2.
        Ejecutar("INSERT INTO gstpr_config_organigrama (cod_empleado, id_asunto, id_cargo, superior, id_departamento) VALUES (@p0, @p1, @p2, 0, 1), (@p3, @p1, @p2 + 2, 0, 2)", jefe, k.asunto, cargo, k.empleado)
    End Sub

    <Fact>
    Public Sub J4_1_organigramas_cargos_eventos_isometricos_y_circuitos()
        Organigrama()
        Dim iso = k.NuevoIsometrico()
        Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, id_asunto) VALUES (@p0, @p1)", "C" & k.marca, k.asunto)
        Dim circuito = CInt(Valor("SELECT MAX(id_circuito) FROM gstpr_calidad_circuitos WHERE id_asunto = @p0", k.asunto))
        Dim f = k.AbrirConfiguracion()
        ' The form names people labels "label_<code>_Panel18" in production and
        ' "label_<code>_panel19" (lower-case p) in quality.
        Assert.Contains("Luis Pérez " & k.marca, f.Panel18.Controls("label_" & jefe & "_Panel18").Text)
        Assert.Contains("Ana García " & k.marca, f.Panel19.Controls("label_" & k.empleado & "_panel19").Text)
        ' Department 1 is selected when the configuration opens.
        Assert.True(CType(f.Panel20.Controls("rbut_1_Panel20"), RadioButton).Checked)
        Assert.NotNull(f.Panel21.Controls("rbut_" & cargo & "_Panel21"))
        Assert.NotNull(f.Panel22.Controls("rbut_" & evento & "_Panel22"))
        Assert.NotNull(f.Panel23.Controls("iso_" & iso))
        Assert.NotNull(f.Panel24.Controls("circ_" & circuito))
    End Sub

    <Fact>
    Public Sub J4_2_departamento_cargos_y_superiores()
        Organigrama()
        Dim f = k.AbrirConfiguracion()
        ' `OnClick` is invoked by name to run the radio button's click path. Choosing department 2
        ' lists only its cargos.
        Invocar(f.Panel20.Controls("rbut_2_Panel20"), "OnClick", EventArgs.Empty)
        Assert.NotNull(f.Panel21.Controls("rbut_" & (cargo + 2) & "_Panel21"))
        Assert.Null(f.Panel21.Controls("rbut_" & cargo & "_Panel21"))
        Invocar(f.Panel20.Controls("rbut_1_Panel20"), "OnClick", EventArgs.Empty)
        Invocar(f.Panel21.Controls("rbut_" & (cargo + 1) & "_Panel21"), "OnClick", EventArgs.Empty)
        ' Choosing the empty production cargo c+1 offers exactly one possible superior, the boss.
        Assert.Equal({jefe}, CType(f.ComboBox70.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("cod_empleado"))))
    End Sub

    <Fact>
    Public Sub J4_6_doble_clic_en_Eventos_marca_y_desmarca_todos()
        Organigrama()
        Dim f = k.AbrirConfiguracion()
        Dim casillas = f.Panel22.Controls.OfType(Of CheckBox)().ToList()
        Assert.Contains(f.Panel22.Controls("rbut_" & evento & "_Panel22"), casillas)
        ' The first double-click on the Eventos label ticks every event box, and the second
        ' unticks them all.
        Invocar(f, "Label209_DoubleClick", f.Label209, EventArgs.Empty)
        Assert.All(casillas, Sub(c) Assert.True(c.Checked))
        Invocar(f, "Label209_DoubleClick", f.Label209, EventArgs.Empty)
        Assert.All(casillas, Sub(c) Assert.False(c.Checked))
    End Sub

    <Fact>
    Public Sub J4_4_J4_5_modificar_un_empleado_y_volver_a_verlo()
        Organigrama()
        Dim f = k.AbrirConfiguracion()
        ' Selecting the employee loads their saved department, cargo, superior and events into the
        ' panels.
        k.Elegir(f, f.ComboBox69, k.empleado, "ComboBox69_SelectedIndexChanged")
        ' the saved configuration comes back: quality, cargo c+2
        Assert.True(CType(f.Panel20.Controls("rbut_2_Panel20"), RadioButton).Checked)
        Assert.True(CType(f.Panel21.Controls("rbut_" & (cargo + 2) & "_Panel21"), RadioButton).Checked)
        ' moved to production under the boss, with the event
        Invocar(f.Panel20.Controls("rbut_1_Panel20"), "OnClick", EventArgs.Empty)
        Invocar(f.Panel21.Controls("rbut_" & (cargo + 1) & "_Panel21"), "OnClick", EventArgs.Empty)
        k.Poner(f.ComboBox70, jefe)
        CType(f.Panel22.Controls("rbut_" & evento & "_Panel22"), CheckBox).Checked = True
        ' Answers Yes to Button66's confirmation before it saves the org chart.
        Respuesta = MsgBoxResult.Yes
        f.Button66.PerformClick()
        Esperar()
        Assert.Contains("Se ha modificado el organigrama", Mensajes)
        Dim fila = Filas("SELECT id_config, id_cargo, superior, id_departamento, empleado_modifica FROM gstpr_config_organigrama WHERE cod_empleado = @p0 AND id_asunto = @p1", k.empleado, k.asunto).Rows(0)
        Assert.Equal(cargo + 1, CInt(fila("id_cargo")))
        Assert.Equal(jefe, CInt(fila("superior")))
        Assert.Equal(1, CInt(fila("id_departamento")))
        ' The ticked event is saved with `comunicar` 1 for the employee's config row.
        Assert.Equal(1, CInt(Valor("SELECT comunicar FROM gstpr_config_evento_organigrama WHERE id_config = @p0 AND id_eventos = @p1", fila("id_config"), evento)))
        ' Now in production, the employee appears among the Panel18 labels.
        Assert.NotNull(f.Panel18.Controls("label_" & k.empleado & "_Panel18"))
        ' chosen again: the event is ticked from what was saved and the boss is the superior
        CType(f.Panel22.Controls("rbut_" & evento & "_Panel22"), CheckBox).Checked = False
        ' Re-running the selection handler reloads from the database, so the box unticked just
        ' before comes back ticked.
        Invocar(f, "ComboBox69_SelectedIndexChanged", f.ComboBox69, EventArgs.Empty)
        Assert.True(CType(f.Panel22.Controls("rbut_" & evento & "_Panel22"), CheckBox).Checked)
        Assert.Equal(jefe, CInt(f.ComboBox70.SelectedValue))
    End Sub

    <Fact>
    Public Sub J4_8_marcar_un_isometrico_resalta_a_quien_lo_tiene()
        Organigrama()
        Dim iso = k.NuevoIsometrico()
        ' Assigns the isometric to the boss in department 1, so clicking it highlights the boss's
        ' label in yellow.
        Ejecutar("INSERT INTO gstpr_config_asignar_isometrico (id_isometrico, cod_empleado, id_departamento) VALUES (@p0, @p1, 1)", iso, jefe)
        Dim f = k.AbrirConfiguracion()
        Invocar(f.Panel23.Controls("iso_" & iso), "OnClick", EventArgs.Empty)
        Assert.Equal(Color.Yellow, f.Panel18.Controls("label_" & jefe & "_Panel18").BackColor)
    End Sub

    <Fact>
    Public Sub J4_8_otro_isometrico_sin_calidad_quita_el_resalte_de_calidad()
        Organigrama()
        Dim iso1 = k.NuevoIsometrico("A-" & k.marca)
        Dim iso2 = k.NuevoIsometrico("B-" & k.marca)
        ' iso1 goes to the employee in quality (department 2) and iso2 to the boss in production.
        ' Clicking iso2 must clear the quality highlight set by iso1.
        Ejecutar("INSERT INTO gstpr_config_asignar_isometrico (id_isometrico, cod_empleado, id_departamento) VALUES (@p0, @p1, 2), (@p2, @p3, 1)", iso1, k.empleado, iso2, jefe)
        Dim f = k.AbrirConfiguracion()
        Invocar(f.Panel23.Controls("iso_" & iso1), "OnClick", EventArgs.Empty)
        Assert.Equal(Color.Yellow, f.Panel19.Controls("label_" & k.empleado & "_panel19").BackColor)
        Invocar(f.Panel23.Controls("iso_" & iso2), "OnClick", EventArgs.Empty)
        Assert.Equal(SystemColors.Control, f.Panel19.Controls("label_" & k.empleado & "_panel19").BackColor)
    End Sub

    ''' <summary>A list of the isometric with one element (material of 6 Mts, a colada, 1 unit, requested) and its piece.</summary>
    Private Function ListaConElemento(iso As Integer, ByRef lista As Integer, ByRef colada As Integer) As Integer
        ' Two lists for the isometric. `MAX` returns the second, so the list under test is not
        ' simply the first one inserted.
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto, id_isometrico) VALUES (@p0, @p1, @p2), (@p3, @p1, @p2)", "LISTA0" & k.marca, k.asunto, iso, "LISTA" & k.marca)
        lista = CInt(Valor("SELECT MAX(id_lista_mat) FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", k.asunto))
        ' A client material with a standard length of 6 in "Mts". This 6 reappears as the piece
        ' length and in Label203.
        Ejecutar("INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, cliente, Estandar, id_unidad_medida) VALUES (@p0, 'tubo', @p1, 6, 'Mts')", "MC" & k.marca, k.cliente)
        Dim material = CInt(Valor("SELECT MAX(id_material) FROM gstpr_prod_list_material_cliente WHERE cliente = @p0", k.cliente))
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada) VALUES (@p0)", "COL" & k.marca)
        colada = CInt(Valor("SELECT MAX(id_colada) FROM gstpr_calidad_coladas WHERE colada = @p0", "COL" & k.marca))
        Ejecutar("INSERT INTO gstpr_calidad_coladas_asunto (id_colada, id_asunto) VALUES (@p0, @p1)", colada, k.asunto)
        ' One unit with the colada and a limit date 60 days ahead.
        Ejecutar("INSERT INTO gstpr_prod_list_elementosdelalista (id_lista, id_material, cantidad, colada, fecha_limite) VALUES (@p0, @p1, 1, @p2, @p3)", lista, material, colada, Date.Today.AddDays(60))
        Dim elemento = CInt(Valor("SELECT MAX(id_elementos_lista) FROM gstpr_prod_list_elementosdelalista WHERE id_lista = @p0", lista))
        ' Starts the element in state 1 dated today. The reception and joint tests add states 3
        ' and 4.
        Ejecutar("INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha) VALUES (@p0, 1, CURDATE())", elemento)
        Return elemento
    End Function

    Private Function Pieza(elemento As Integer) As Integer
        ' One piece of length 6 with no remainder, registered by the test's employee.
        Ejecutar("INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, usuario, fecha_alta) VALUES (@p0, 1, 6, 0, 0, @p1, Now())", elemento, k.empleado)
        Return CInt(Valor("SELECT MAX(id_despiece) FROM gstpr_prod_list_despiece WHERE id_elementos_lista = @p0", elemento))
    End Function

    ''' <summary>The materials tab with the list chosen and one of the list views (RadioButton45/46/47).</summary>
    Private Function AbrirLista(iso As Integer, lista As Integer, vista As Func(Of Isometrico, RadioButton)) As Isometrico
        Dim f = k.AbrirMateriales(iso)
        ' Selecting the list must come before switching the view, which lists that list's
        ' elements.
        k.Elegir(f, f.ComboBox44, lista, "ComboBox44_SelectedIndexChanged")
        Dim rb = vista(f)
        ' Unchecking then checking raises `CheckedChanged` even if the view was already selected,
        ' so the grid is reloaded.
        rb.Checked = False
        rb.Checked = True
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub J3_5_modificar_un_elemento_de_la_lista()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton46)
        ' Loads the element into the edit fields before new colada, quantity 2 and limit date are
        ' set.
        k.Elegir(f, f.ComboBox45, elemento, "ComboBox45_SelectedIndexChanged")
        k.Poner(f.ComboBox50, colada)
        f.NumericUpDown7.Value = 2
        f.DateTimePicker12.Value = Date.Today.AddDays(10)
        Mensajes.Clear()
        f.Button40.PerformClick()
        Esperar()
        Assert.Contains("Se ha modificado el elemento de la lista de material", Mensajes)
        Assert.True(f.DataGridView9.Visible)
    End Sub

    <Fact>
    Public Sub J3_6_anotar_la_recepcion_de_un_elemento()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton46)
        ' Column 0 of DataGridView9 holds the element id.
        Dim fila = f.DataGridView9.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = elemento)
        f.DataGridView9.ClearSelection()
        fila.Selected = True
        ' RadioButton32 records a reception: a state-4 row dated from DateTimePicker13.
        f.RadioButton32.Checked = True
        f.DateTimePicker13.Value = Date.Today.AddDays(5)
        f.Button45.PerformClick()
        Esperar()
        Assert.Equal(Date.Today.AddDays(5), CDate(Valor("SELECT fecha FROM gstpr_prod_list_estadoselementos WHERE id_elemento = @p0 AND id_estado = 4", elemento)))
    End Sub

    <Fact>
    Public Sub J3_6_nueva_fecha_limite_de_un_elemento_sin_estados()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        ' With no state rows, RadioButton33 changes the element's limit date only. The count check
        ' shows no state row is added.
        Ejecutar("DELETE FROM gstpr_prod_list_estadoselementos WHERE id_elemento = @p0", elemento)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton46)
        Dim fila = f.DataGridView9.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = elemento)
        f.DataGridView9.ClearSelection()
        fila.Selected = True
        f.RadioButton33.Checked = True
        f.DateTimePicker13.Value = Date.Today.AddDays(20)
        f.Button45.PerformClick()
        Esperar()
        Assert.Equal(Date.Today.AddDays(20), CDate(Valor("SELECT fecha_limite FROM gstpr_prod_list_elementosdelalista WHERE id_elementos_lista = @p0", elemento)))
        Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_prod_list_estadoselementos WHERE id_elemento = @p0", elemento)))
    End Sub

    <Fact>
    Public Sub J3_7_vista_Despiece_lista_los_elementos_por_pieza()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim pz = Pieza(elemento)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton47)
        Assert.True(f.DataGridView13.Visible)
        ' Column 0 of DataGridView13 holds the piece id. It is `DBNull` on element rows that have
        ' no piece, hence the check.
        Assert.Contains(f.DataGridView13.Rows.Cast(Of DataGridViewRow), Function(r) Not IsDBNull(r.Cells(0).Value) AndAlso CInt(r.Cells(0).Value) = pz)
        Assert.Contains(elemento, CType(f.ComboBox45.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("codigo"))))
    End Sub

    <Fact>
    Public Sub J3_8_doble_clic_en_un_elemento_sin_despiece_crea_su_pieza()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton47)
        ' Column 1 holds the element id. The double-click on column 2 of an element without pieces
        ' creates one piece at the material's standard length of 6.
        Dim fila = f.DataGridView13.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(1).Value) = elemento)
        Invocar(f, "DataGridView13_CellDoubleClick", f.DataGridView13, New DataGridViewCellEventArgs(2, fila.Index))
        Esperar()
        Assert.Equal(6D, CDec(Valor("SELECT largo FROM gstpr_prod_list_despiece WHERE id_elementos_lista = @p0", elemento)))
    End Sub

    <Fact>
    Public Sub J3_9_elegir_un_elemento_muestra_sus_piezas_disponibles()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim pz = Pieza(elemento)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton47)
        k.Elegir(f, f.ComboBox45, elemento, "ComboBox45_SelectedIndexChanged")
        ' The element's length is shown with its unit. A ",000" decimal part, if present, is
        ' stripped.
        Assert.Equal("6 Mts", f.Label203.Text.Replace(",000", ""))
        Assert.Equal(pz, CInt(f.DataGridView12.Rows(0).Cells("id_despiece").Value))
    End Sub

    <Fact>
    Public Sub J3_10_guardar_un_plan_de_corte()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Pieza(elemento)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton47)
        k.Elegir(f, f.ComboBox45, elemento, "ComboBox45_SelectedIndexChanged")
        ' The new-piece cells are typed as text, asking for 2 pieces of length 2.
        f.DataGridView12.Rows(0).Cells("Nueva_pieza").Value = "2"
        f.DataGridView12.Rows(0).Cells("largo").Value = "2"
        Mensajes.Clear()
        f.Button57.PerformClick()
        Esperar()
        ' No message at all means the cut plan saved without errors.
        Assert.Equal("", String.Join("|", Mensajes))
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_prod_list_despiece WHERE id_elementos_lista = @p0 AND largo = 2 AND cantidad = 2", elemento)))
    End Sub

    <Fact>
    Public Sub J3_10_un_plan_de_corte_de_mas_de_una_barra()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim pz = Pieza(elemento)
        ' Two bars of 6 are now available, so the plan can use more than one.
        Ejecutar("UPDATE gstpr_prod_list_despiece SET cantidad = 2 WHERE id_despiece = @p0", pz)
        Dim f = AbrirLista(iso, lista, Function(x) x.RadioButton47)
        k.Elegir(f, f.ComboBox45, elemento, "ComboBox45_SelectedIndexChanged")
        ' 4 pieces of 2 from bars of 6: one bar gives 3, so two bars are cut
        f.DataGridView12.Rows(0).Cells("Nueva_pieza").Value = "4"
        f.DataGridView12.Rows(0).Cells("largo").Value = "2"
        Mensajes.Clear()
        f.Button57.PerformClick()
        Esperar()
        Assert.Equal("", String.Join("|", Mensajes))
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_prod_list_despiece WHERE id_elementos_lista = @p0 AND largo = 2 AND cantidad = 4", elemento)))
    End Sub

    <Fact>
    Public Sub J3_11_J3_13_panel_de_uniones_y_avance_del_isometrico()
        Dim iso = k.NuevoIsometrico()
        Dim u1 = k.NuevaUnion(iso, "1")
        Dim u2 = k.NuevaUnion(iso, "2")
        ' joint 2's materials: one claimed (3), one received (4)
        Dim lista, colada As Integer
        Dim e1 = ListaConElemento(iso, lista, colada)
        ' A second element copying e1's list, material and quantity, but with no colada or limit
        ' date.
        Ejecutar("INSERT INTO gstpr_prod_list_elementosdelalista (id_lista, id_material, cantidad) SELECT id_lista, id_material, cantidad FROM gstpr_prod_list_elementosdelalista WHERE id_elementos_lista = @p0", e1)
        Dim e2 = CInt(Valor("SELECT MAX(id_elementos_lista) FROM gstpr_prod_list_elementosdelalista WHERE id_lista = @p0", lista))
        ' e1 is in state 3 and e2 in state 4, as the comment above describes.
        Ejecutar("INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha) VALUES (@p0, 3, CURDATE()), (@p1, 4, CURDATE())", e1, e2)
        ' Joint 2 takes a piece of each element, and joint 1 is left with none.
        Ejecutar("INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1, id_material2) VALUES (@p0, @p1, @p2)", u2, Pieza(e1), Pieza(e2))
        Try
            Dim f = k.AbrirMateriales(iso)
            f.RadioButton34.Checked = False
            f.RadioButton34.Checked = True
            Esperar()
            Assert.NotNull(f.Panel13.Controls(u1 & "_union_"))
            Assert.NotNull(f.Panel13.Controls(u1 & "_mat1_"))
            ' One checkbox per joint, named "<joint>_union_", so two.
            Assert.Equal(2, f.Panel13.Controls.OfType(Of CheckBox).Count())
            Dim fila = CType(CType(f.DataGridView11.DataSource, BindingSource).DataSource, DataTable).Rows.Cast(Of DataRow).Single(Function(r) CInt(r("id_isometrico")) = iso)
            ' The isometric's progress row is expected to count 1 in `prev_entrega` and 1 in
            ' `sin_asignar`.
            Assert.Equal({1L, 1L}, {Convert.ToInt64(fila("prev_entrega")), Convert.ToInt64(fila("sin_asignar"))})
        Finally
            Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u2)
        End Try
    End Sub

    <Fact>
    Public Sub J3_12_asignar_piezas_a_una_union()
        Dim iso = k.NuevoIsometrico()
        Dim u1 = k.NuevaUnion(iso, "1")
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim pz = Pieza(elemento)
        Dim f = k.AbrirMateriales(iso)
        f.RadioButton34.Checked = False
        f.RadioButton34.Checked = True
        Esperar()
        ' Each joint has text boxes named "<joint>_mat1_" and "<joint>_mat2_" that take piece ids.
        f.Panel13.Controls(u1 & "_mat1_").Text = CStr(pz)
        f.Panel13.Controls(u1 & "_mat2_").Text = CStr(pz)
        ' a ticked joint is one already assigned: the unticked ones are saved
        Respuesta = MsgBoxResult.Yes
        f.Button46.PerformClick()
        Esperar()
        Assert.Equal(pz, CInt(Valor("SELECT id_material1 FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u1)))
        Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u1)
    End Sub

    <Fact>
    Public Sub J3_12_un_texto_que_no_es_un_numero_no_impide_guardar_las_demas_uniones()
        Dim iso = k.NuevoIsometrico()
        k.NuevaUnion(iso, "1")
        k.NuevaUnion(iso, "2")
        Dim lista, colada As Integer
        Dim pz = Pieza(ListaConElemento(iso, lista, colada))
        Dim f = k.AbrirMateriales(iso)
        f.RadioButton34.Checked = False
        f.RadioButton34.Checked = True
        Esperar()
        ' the joint taken first gets a typed text, the next one the piece
        Dim u = f.Panel13.Controls.OfType(Of CheckBox).Select(Function(c) CInt(c.Name.Split("_"c)(0))).ToArray()
        f.Panel13.Controls(u(0) & "_mat1_").Text = "tubo"
        f.Panel13.Controls(u(1) & "_mat1_").Text = CStr(pz)
        Respuesta = MsgBoxResult.Yes
        Mensajes.Clear()
        Try
            f.Button46.PerformClick()
            Esperar()
            ' The joint with the text "tubo" reports an error, and the loop still goes on to save
            ' the next joint's piece.
            Assert.Contains(Mensajes, Function(m) m.StartsWith("Error al asignar el material de la union"))
            Assert.Equal(pz, CInt(Valor("SELECT id_material1 FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u(1))))
        Finally
            Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_union IN (@p0, @p1)", u(0), u(1))
        End Try
    End Sub

    <Fact>
    Public Sub J3_12_una_union_solo_armada_no_toma_las_piezas_de_la_anterior()
        Dim iso = k.NuevoIsometrico()
        Dim u1 = k.NuevaUnion(iso, "1")
        Dim u2 = k.NuevaUnion(iso, "2")
        ' Joint 2 already has fit-up recorded, with no materials assigned.
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, armado1, fecha_armado) VALUES (@p0, @p1, '2026-01-10')", u2, k.empleado)
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim pz = Pieza(elemento)
        ' With 2 in stock, the piece could cover both joints. Joint 2 must still get none.
        Ejecutar("UPDATE gstpr_prod_list_despiece SET cantidad = 2 WHERE id_despiece = @p0", pz)
        Dim f = k.AbrirMateriales(iso)
        f.RadioButton34.Checked = False
        f.RadioButton34.Checked = True
        Esperar()
        f.Panel13.Controls(u1 & "_mat1_").Text = CStr(pz)
        Respuesta = MsgBoxResult.Yes
        f.Button46.PerformClick()
        Esperar()
        Try
            Assert.Equal(pz, CInt(Valor("SELECT id_material1 FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u1)))
            Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u2)))
        Finally
            Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_union IN (@p0, @p1)", u1, u2)
        End Try
    End Sub

    <Fact>
    Public Sub J3_14_imprimir_la_lista_de_materiales()
        Dim iso = k.NuevoIsometrico()
        Dim lista, colada As Integer
        Dim pz = Pieza(ListaConElemento(iso, lista, colada))
        ' a piece of the element is material 1 of joint 1
        Dim u1 = k.NuevaUnion(iso, "1")
        ' Assigns the piece to joint 1 as material 1, so the printed list carries a joint code.
        Ejecutar("INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1) VALUES (@p0, @p1)", u1, pz)
        Dim f = k.AbrirMateriales(iso)
        ' Radio buttons are chosen by text, so the test does not depend on their names.
        f.Panel14.Controls.OfType(Of RadioButton).First(Function(r) r.Text = "Isométrico").Checked = True
        f.Panel15.Controls.OfType(Of RadioButton).First(Function(r) r.Text = "Solicitado").Checked = True
        f.Panel17.Controls.OfType(Of RadioButton).First().Checked = True
        Mensajes.Clear()
        f.Button48.PerformClick()
        Esperar()
        ' Deleted before the asserts, since the print has already read the assignment.
        Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u1)
        Assert.Equal("", String.Join("|", Mensajes))
        ' `tabla03` holds the printed rows: exactly one, for the "tubo" element on joint 1.
        Dim fila = f.tabla03.Rows.Cast(Of DataRow).Single()
        Assert.Equal("tubo", CStr(fila("descripcion")))
        Assert.Equal("1", fila("cod_union").ToString())
        ' The workbook left open in the visible Excel, as the user sees it: the newest file of My Documents\Excel
        Dim libro = IO.Directory.GetFiles(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Excel")).OrderBy(Function(l) IO.File.GetLastWriteTimeUtc(l)).Last()
        Dim app = CreateObject("Excel.Application")
        Try
            Dim hoja = app.Workbooks.Open(libro).Sheets("Hoja1")
            Assert.Equal(CStr(fila("cod_isometrico")), CStr(hoja.Range("A5").Value))
            Assert.Equal("tubo", CStr(hoja.Range("B7").Value))
        Finally
            app.Quit()
            IO.File.Delete(libro)
        End Try
    End Sub

    <Fact>
    Public Sub J3_15_imprimir_la_orden_de_fabricacion()
        Dim iso = k.NuevoIsometrico()
        Dim u1 = k.NuevaUnion(iso, "1")
        Ejecutar("INSERT INTO gstpr_iso_spool (spool, id_isometrico) VALUES ('SP1', @p0)", iso)
        ' Joint 1 is given work zone 2 and the isometric's spool.
        Ejecutar("UPDATE gstpr_iso_union SET id_zona_trabajo = 2, spool = (SELECT MAX(id_spool) FROM gstpr_iso_spool WHERE id_isometrico = @p1) WHERE id_union = @p0", u1, iso)
        Dim lista, colada As Integer
        Dim elemento = ListaConElemento(iso, lista, colada)
        Dim pz = Pieza(elemento)
        ' The same piece is used for both of joint 1's materials.
        Ejecutar("INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1, id_material2) VALUES (@p0, @p1, @p1)", u1, pz)
        Try
            Dim f = k.AbrirMateriales(iso)
            f.RadioButton34.Checked = False
            f.RadioButton34.Checked = True
            Esperar()
            ' Only ticked joints go into the fabrication order.
            CType(f.Panel13.Controls(u1 & "_union_"), CheckBox).Checked = True
            f.RadioButton44.Checked = True
            f.RadioButton49.Checked = True
            ' The "WS" choice is stored in the form's `localizacion` field.
            f.GroupBox10.Controls.OfType(Of RadioButton).First(Function(r) r.Text = "WS").Checked = True
            Mensajes.Clear()
        f.Button48.PerformClick()
            Esperar()
            Assert.Empty(Mensajes)
            Assert.Equal(6D, CDec(f.tabla03.Rows.Cast(Of DataRow).Single()("largo1")))
            Assert.Equal("tubo", f.tabla03.Rows(0)("material1").ToString())
            Assert.Equal("WS", f.localizacion)
        Finally
            Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0", u1)
        End Try
    End Sub

    <Fact>
    Public Sub J3_16_doble_clic_borra_la_eleccion()
        Dim f = k.AbrirMateriales(k.NuevoIsometrico())
        Dim rb = f.GroupBox40.Controls.OfType(Of RadioButton).First()
        rb.Checked = True
        ' A double-click on the group or on the radio button unchecks the current choice.
        Invocar(f, "groupbox40_DoubleClick", f.GroupBox40, EventArgs.Empty)
        Assert.False(rb.Checked)
        f.RadioButton44.Checked = True
        Invocar(f, "RadioButton44_DoubleClick", f.RadioButton44, EventArgs.Empty)
        Assert.False(f.RadioButton44.Checked)
    End Sub

    <Fact>
    Public Sub T1h_guardar_una_union_con_un_diametro_que_no_esta_en_la_lista()
        Dim iso = k.NuevoIsometrico()
        Dim union = k.NuevaUnion(iso, "1")
        Dim f = k.Seleccionar(k.Abrir(), iso)
        ' Clearing the index first leaves the typed text as a diameter that is not in the list.
        f.ComboBox19.SelectedIndex = -1
        f.ComboBox19.Text = "9" & k.marca
        Invocar(f, "Label23_Click", f.Label23, EventArgs.Empty)
        f.DataGridView1.ClearSelection()
        f.DataGridView1.Rows(0).Selected = True
        f.Button10.PerformClick()
        f.Button8.PerformClick()
        Esperar()
        Assert.Equal({"Las uniones se han guardado según los datos indicados"}, Mensajes)
        ' The joint is saved with a NULL diameter rather than being refused.
        Assert.True(IsDBNull(Valor("SELECT id_diametro FROM gstpr_iso_union WHERE id_union = @p0", union)))
    End Sub

    Private Function AbrirSoportes() As Isometrico
        Dim f = k.Abrir()
        ' Selecting TabPage15 loads the supports tab, and `Esperar` lets it finish.
        f.TabControl1.SelectedTab = f.TabPage15
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub J5_12_el_doble_clic_abre_la_imagen_del_soporte_y_la_rueda_la_amplia_y_reduce()
        Dim ids = k.CatalogoSoportes()
        ' a spare element row of the support first, so the element's id differs from its type's id
        Ejecutar("INSERT INTO gstpr_iso_ing_elementos_soporte (id_elemento_soporte, id_soporte_standart) SELECT GREATEST(MAX(id_tipo_elemento), (SELECT MAX(id_elemento_soporte) FROM gstpr_iso_ing_elementos_soporte)) + 2, @p0 FROM gstpr_iso_ing_tipos_elementos_soportes", ids("soporte"))
        Dim elemento = k.PlantillaSoporte(ids, k.diametro, "UPN80", 12.5D)
        Dim tipo = CInt(Valor("SELECT id_tipo_elemento FROM gstpr_iso_ing_elementos_soporte WHERE id_elemento_soporte = @p0", elemento))
        ' The type's picture is named after the asunto number, and `ImagenTemporal` creates that
        ' file for the double-click to open.
        Ejecutar("UPDATE gstpr_iso_ing_tipos_elementos_soportes SET imagen = @p0 WHERE id_tipo_elemento = @p1", k.asunto, tipo)
        k.ImagenTemporal(k.asunto & ".png")
        Try
            Dim f = AbrirSoportes()
            k.Poner(f.ComboBox83, k.diametro)
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            ' a support without a picture of its own shows the default one (shipped in C:\temporal), handed to the viewer
            Assert.NotNull(f.PictureBox4.Image)
            Dim abiertos = VisorDelSistema()
            Invocar(f, "PictureBox4_DoubleClick", f.PictureBox4, EventArgs.Empty)
            Assert.Equal({IO.Path.GetFullPath("C:/temporal/solvirel.png")}, abiertos())
            ' an element's picture opens its type's picture
            abiertos = VisorDelSistema()
            Invocar(f, "PictureBox_DoubleClick", f.Panel28.Controls(elemento & "_PB_" & tipo & "_imagen"), EventArgs.Empty)
            Assert.Equal({IO.Path.GetFullPath("C:/temporal/" & k.asunto & ".png")}, abiertos())
            ' The wheel scales by delta/1000. +120 gives 500 + 500·120/1000 = 560, and the height
            ' grows by the same 12%. −120 then gives 560 − 67.2 ≈ 493.
            f.PictureBox4.Width = 500
            Dim alto = f.PictureBox4.Height
            Invocar(f, "PictureBox4_MouseWheel", f.PictureBox4, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
            Assert.Equal(560, f.PictureBox4.Width)
            Assert.Equal(alto + CInt(alto * 120 / 1000), f.PictureBox4.Height)
            Invocar(f, "PictureBox4_MouseWheel", f.PictureBox4, New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
            Assert.Equal(493, f.PictureBox4.Width)
        Finally
            k.BorrarPlantillaSoporte(ids)
            k.BorrarCatalogoSoportes(ids)
            IO.File.Delete("C:/temporal/" & k.asunto & ".png")
        End Try
    End Sub

    <Fact>
    Public Sub J5_3_un_soporte_de_proyecto_de_otro_soporte_standard_trae_sus_variantes()
        Dim ids = k.CatalogoSoportes()
        ' A second standard support from `k`'s catalogue, here given a variant of its own.
        Dim otro = CInt(Valor("SELECT id_soporte_ingenieria FROM gstpr_iso_ing_soportes_standar WHERE nombre_soporte = @p0", "ZA" & k.marca))
        Ejecutar("INSERT INTO gstpr_iso_ing_variante_soportes (id_soporte, nombre) VALUES (@p0, @p1)", otro, "VA" & k.marca)
        Dim variante_otro = CInt(Valor("SELECT id_variante_soporte FROM gstpr_iso_ing_variante_soportes WHERE id_soporte = @p0", otro))
        ' revision 0 on the other standard support, revision 1 (the one shown) on the catalogue's
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte, id_soporte_standart, id_variante, id_diametro_ppal, peso, fecha_elimina) VALUES (@p0, @p1, 0, @p2, @p3, @p4, 10, Now()), (@p0, @p1, 1, @p5, @p6, @p4, 10, NULL)",
                 "SOP" & k.marca, k.NuevoIsometrico(), otro, variante_otro, k.diametro, ids("soporte"), ids("variante"))
        Try
            Dim f = AbrirSoportes()
            Esperar(1500)
            k.Elegir(f, f.ComboBox78, otro, "ComboBox78_SelectedIndexChanged")
            k.Elegir(f, f.ComboBox92, CInt(Valor("SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0 AND revision_del_soporte = 1", "SOP" & k.marca)), "ComboBox92_SelectedIndexChanged")
            Assert.Equal(ids("soporte"), CInt(f.ComboBox78.SelectedValue))
            Assert.Equal(ids("variante"), CInt(f.ComboBox84.SelectedValue))
            ' Typing 0 in the revision box loads revision 0, switching the support and variant
            ' combos to the other support's values.
            f.NumericUpDown3.Controls.OfType(Of TextBox)().Single().Text = "0"
            Esperar()
            Assert.Equal(otro, CInt(f.ComboBox78.SelectedValue))
            Assert.Equal(variante_otro, CInt(f.ComboBox84.SelectedValue))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_ing_variante_soportes WHERE id_soporte = @p0", otro)
            k.BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_10_configurar_de_nuevo_marca_los_diametros_guardados_de_la_variante()
        Dim ids = k.CatalogoSoportes()
        ' A saved application diameter for the support's variant, which Button81 is expected to
        ' tick again.
        Ejecutar("INSERT INTO gstpr_iso_ing_diametros_aplicacion (id_soporte, id_variante, id_diametro) VALUES (@p0, @p1, @p2)", ids("soporte"), ids("variante"), k.diametro)
        Try
            Dim f = AbrirSoportes()
            Esperar(1500)
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            f.ComboBox84.SelectedValue = ids("variante")
            f.Button81.PerformClick()
            Assert.True(CType(f.Panel36.Controls("diametro_" & k.diametro), CheckBox).Checked)
        Finally
            Ejecutar("DELETE FROM gstpr_iso_ing_diametros_aplicacion WHERE id_soporte = @p0", ids("soporte"))
            k.BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    <Fact>
    Public Sub subir_imagenes_sube_el_fichero_de_su_carpeta_y_lo_enlaza_al_soporte()
        Dim ids = k.CatalogoSoportes()
        ' The image `subir_imagenes` picks up by support name, written where it looks for it.
        Dim local = "C:/Users/PC CASA/Documents/SOPORTES/soportes2/S" & k.marca & ".png"
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(local))
        Using b As New Bitmap(3, 3) : b.Save(local, Imaging.ImageFormat.Png) : End Using
        ' -1 until the upload is found, so the `Finally` deletes are harmless if the call fails.
        Dim subida As Integer = -1
        Try
            ' `Call` allows the method to be invoked directly on the newly constructed object.
            Call New Consultas_soportes(k.asunto, k.empleado, k.cliente).subir_imagenes("S" & k.marca, ids("soporte"))
            subida = CInt(Valor("SELECT id_upload FROM gstpr_iso_ing_soportes_standar WHERE id_soporte_ingenieria = @p0", ids("soporte")))
            Assert.Equal("S" & k.marca, CStr(Valor("SELECT nombre_fichero FROM uploads WHERE id = @p0", subida)))
            ' The stored server copy, named by upload id, must be byte-identical to the local
            ' image.
            Assert.Equal(IO.File.ReadAllBytes(local), IO.File.ReadAllBytes("/var/www/html/portalSolvirel/uploads/darwing/" & subida & ".png"))
        Finally
            Ejecutar("DELETE FROM uploads WHERE id = @p0", subida)
            IO.File.Delete("/var/www/html/portalSolvirel/uploads/darwing/" & subida & ".png")
            IO.File.Delete(local)
            k.BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_16_planilla_de_soporte()
        Dim f = AbrirSoportes()
        IO.Directory.CreateDirectory("C:/temporal")
        For Each n In {"248783.png", "6.png"}
            ' Small images under these names so the template's pictures can be loaded.
            Using b As New Bitmap(4, 4) : b.Save("C:/temporal/" & n, Imaging.ImageFormat.Png) : End Using
        Next
        ' the print dialog (local PDF printer) is accepted; the preview is closed once it has drawn its pages, kept here
        Dim paginas As Printing.PreviewPageInfo() = Nothing, hoja As Bitmap = Nothing
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each d In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' Accepts the print dialog through its `AcceptButton`.
                                       If d.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then CType(d.AcceptButton, Button).PerformClick()
                                       ' Reads the preview's private `page_infos` field, which
                                       ' stays `Nothing` until the pages have been rendered.
                                       If TypeOf d Is PrintPreviewDialog Then paginas = TryCast(CampoPrivado(CType(d, PrintPreviewDialog).PrintPreviewControl, "page_infos"), Printing.PreviewPageInfo())
                                       ' The page image is copied before `Close` so the assertions
                                       ' can use it after the preview is gone.
                                       If paginas IsNot Nothing AndAlso hoja Is Nothing Then hoja = New Bitmap(paginas.Single().Image) : d.Close()
                                   Next
                               End Sub
            t.Start()
            f.Button82.PerformClick()
        End Using
        Assert.Empty(Mensajes)
        ' one page, landscape, with planilla's red box of the drawing number from (10, 10)
        Assert.True(f.PrintPreviewDialog1.Document.DefaultPageSettings.Landscape)
        ' The pixel at (10, 10) must be the red of the template's box.
        Assert.Equal(Color.Red.ToArgb(), hoja.GetPixel(10, 10).ToArgb())
    End Sub

    <Fact>
    Public Sub J5_17_orden_de_prioridad_sube_y_baja()
        Dim f = AbrirSoportes()
        f.Orden_prioridad.SelectedIndex = 2
        ' Button87 moves the selected item up one place, from index 2 to 1, keeping it selected.
        f.Button87.PerformClick()
        Assert.Equal({"Isométrico", "Zona", "Tipo Soporte"}, f.Orden_prioridad.Items.Cast(Of String))
        Assert.Equal(1, f.Orden_prioridad.SelectedIndex)
        f.Orden_prioridad.SelectedIndex = 0
        ' Button88 moves the first item down, swapping it with the second.
        f.Button88.PerformClick()
        Assert.Equal({"Zona", "Isométrico", "Tipo Soporte"}, f.Orden_prioridad.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub J7_7_origen_cliente_oculta_las_listas_internas()
        Dim f = k.AbrirMaterialesProduccion()
        ' Picked by text, so the test does not depend on which radio button is "Cliente".
        Dim cliente = {f.RadioButton76, f.RadioButton77}.Single(Function(r) r.Text = "Cliente")
        Dim interna = {f.RadioButton76, f.RadioButton77}.Single(Function(r) r.Text <> "Cliente")
        cliente.Checked = True
        Assert.False(f.SplitContainer6.Visible)
        interna.Checked = True
        Assert.True(f.SplitContainer6.Visible)
        ' Choosing the internal origin stores the text "Null" in `origenlistamateriales`.
        Assert.Equal("Null", CStr(f.origenlistamateriales))
    End Sub

    <Fact>
    Public Sub J7_8_candado_bloquea_y_desbloquea()
        Dim f = k.AbrirMaterialesProduccion()
        Dim inicial = f.bloqueo_acciones
        f.Button108.PerformClick()
        ' Each click flips `bloqueo_acciones` between 0 and 1 and sets the padlock image.
        Assert.Equal(1 - inicial, f.bloqueo_acciones)
        Assert.NotNull(f.Button108.BackgroundImage)
        f.Button108.PerformClick()
        Assert.Equal(inicial, f.bloqueo_acciones)
    End Sub

    <Fact>
    Public Sub J7_9_proveedores_del_asunto()
        Dim codigo = "P" & k.marca
        Ejecutar("INSERT INTO murano.murano_Proveedores (CodigoEmpresa, CodigoProveedor, RazonSocial) VALUES (1001, @p0, @p1)", codigo, "Proveedor " & k.marca)
        ' The asunto's delivery note stores the supplier as "2_" plus its code. The list shows the
        ' supplier's company name.
        Ejecutar("INSERT INTO gstpr_prod_subc_albaranes (id_asunto, id_subcontratista) VALUES (@p0, @p1)", k.asunto, "2_" & codigo)
        Try
            Dim f = k.AbrirMaterialesProduccion()
            Invocar(f, "TextBox66_Enter", f.TextBox66, EventArgs.Empty)
            ' Entering TextBox66 adds a `ListBox` next to it. The last one in the parent is the
            ' list just shown.
            Dim lista = f.TextBox66.Parent.Controls.OfType(Of ListBox).Last()
            Assert.Equal({"Proveedor " & k.marca}, lista.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        Finally
            Ejecutar("DELETE FROM gstpr_prod_subc_albaranes WHERE id_asunto = @p0", k.asunto)
            Ejecutar("DELETE FROM murano.murano_Proveedores WHERE CodigoProveedor = @p0", codigo)
        End Try
    End Sub

    <Fact>
    Public Sub J7_10_el_temporizador_apaga_el_aviso()
        Dim f = k.AbrirMaterialesProduccion()
        f.SplitContainer18.Panel2.BackColor = Color.Red
        ' A tick turns the red warning panel transparent.
        Invocar(f, "Timer1_Tick", f.Timer1, EventArgs.Empty)
        Assert.Equal(Color.Transparent, f.SplitContainer18.Panel2.BackColor)
    End Sub

    <Fact>
    Public Sub J7_3_pegar_filas_en_el_catalogo()
        Dim f = k.AbrirMaterialesProduccion()
        f.Button100.PerformClick()
        Esperar()
        ' One tab-separated row of 13 columns ending in CRLF, in the catalogue's column order,
        ' using `k`'s client, diameter and schedule.
        Clipboard.SetText(String.Join(vbTab, {"0", "MC" & k.marca, "Pegado " & k.marca, k.cliente, "0", "Tuberia", 1, k.diametro, k.schedule, 1, 1, 6, "Mts"}) & vbCrLf)
        ' Ctrl+V in the catalogue grid pastes the clipboard rows as new catalogue rows, with no
        ' error message expected.
        Invocar(f, "DataGridView22_KeyDown", f.DataGridView22, New KeyEventArgs(Keys.Control Or Keys.V))
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Contains(f.DataGridView22.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Descripcion").Value) = "Pegado " & k.marca)
    End Sub
End Class
