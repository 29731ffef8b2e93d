' Drives the isometric-drawing form end to end against a live MySQL database, the way its
' shortcuts panel opens it and a user works it. The constructor seeds one asunto with its works,
' client contract, employee, access row, diameter and schedule, and Dispose removes every row
' keyed to that asunto or tagged with the random mark. Helpers such as Abrir, Seleccionar, Elegir
' and Poner open the form's default instance and pick combo entries so that the form's own
' handlers run, while NuevoIsometrico, NuevaUnion, NuevaRemesa and the support-catalogue builders
' insert the fixture rows a test needs. Each test clicks buttons or invokes private handlers by
' name, then checks the rows written and the controls shown. Modal dialogs are answered by two
' timers, and each must be started before the click that raises its dialog: AceptarConOK for
' OK/Cancel message boxes and ContestarInputBox for input boxes.
Imports NorlaLor

''' <summary>
''' The isometric-drawing form (Isometrico), opened as the shortcuts panel opens it: its default instance with _asunto,
''' _obra_generica, _auth_id, id_cliente, id_acceso and _permisos set. Each test makes its own asunto, works, client
''' contract, employee and catalogue rows, and removes every row of that asunto afterwards.
''' </summary>
Public Class IsometricoTests
    Implements IDisposable

    ''' <summary>
    ''' One generator for the class, so each test instance draws the next numbers of one sequence
    ''' instead of seeding a new generator. It supplies the mark, the asunto id, the random test
    ''' date in T3a and the cargo ids.
    ''' </summary>
    Private Shared ReadOnly azar As New Random()
    ''' <summary>
    ''' Random id in 800000..899998, also reused as the client and employee code. Dispose deletes by
    ''' this one value, so every fixture row a test adds must be reachable from it or carry the
    ''' mark.
    ''' </summary>
    Friend ReadOnly asunto As Integer
    ''' <summary>
    ''' Generic works row created for this test, read back by its marked name. The form receives it
    ''' as _obra_generica.
    ''' </summary>
    Friend ReadOnly obra As Integer
    Friend ReadOnly cliente As Integer
    Friend ReadOnly empleado As Integer
    ''' <summary>
    ''' Access row of the test employee, handed to the form as id_acceso; J0_2 checks that closing
    ''' the form stamps its exit date.
    ''' </summary>
    Friend ReadOnly acceso As Integer
    ''' <summary>
    ''' Diameter catalogue row with centesimal value 4.5 and 2 plates, deleted by id in Dispose.
    ''' </summary>
    Friend ReadOnly diametro As Integer
    ''' <summary>
    ''' Schedule catalogue row, deleted by id in Dispose.
    ''' </summary>
    Friend ReadOnly schedule As Integer
    ''' <summary>
    ''' "T" plus six digits, appended to every text the tests write. Lookups by name then find only
    ''' this run's rows, and Dispose's LIKE '%mark%' deletes catch catalogue rows that have no
    ''' asunto.
    ''' </summary>
    Friend ReadOnly marca As String

    ''' <summary>
    ''' Seeds run in dependency order: the works row is read back before the contract that points to
    ''' it, and the employee exists before its access row. Preparar runs before any insert.
    ''' </summary>
    Public Sub New()
        Preparar()
        ' azar.Next(100000, 999999) returns 100000..999998, so a mark looks like "T123456".
        marca = "T" & azar.Next(100000, 999999)
        ' azar.Next(0, 99999) returns 0..99998, which gives 800000..899998. H2 adds 100000 for its
        ' second asunto (900000..999998), so that one never falls in this range.
        asunto = 800000 + azar.Next(0, 99999)
        ' The same number serves as client and employee code. Dispose relies on this when it
        ' deletes client materials, access rows and the employee with the asunto parameter.
        cliente = asunto
        empleado = asunto
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, @p1)", asunto, "ASUNTO " & marca)
        Ejecutar("INSERT INTO gstpr_prod_obra_generica (obra_generica) VALUES (@p0)", "OBRA " & marca)
        ' The highest id among rows with this marked name is the row just inserted, because the
        ' mark makes the name unique to this run.
        obra = CInt(Valor("SELECT MAX(id_obra_generica) FROM gstpr_prod_obra_generica WHERE obra_generica = @p0", "OBRA " & marca))
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, id_cliente, obra_generica) VALUES (@p0, @p1, @p2)", asunto, cliente, obra)
        ' The full name carries the mark, so T1j's spool summary can assert the exact tramear
        ' name.
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo, email) VALUES (@p0, 'Ana', 'García', @p1, 'ana.garcia@empresa.example')", empleado, "Ana García " & marca)
        ' Now() stamps the access; the id is read back just below by the employee code.
        Ejecutar("INSERT INTO gstpr_acceso (usuario, fecha_acceso) VALUES (@p0, Now())", empleado)
        acceso = CInt(Valor("SELECT MAX(id_acceso) FROM gstpr_acceso WHERE usuario = @p0", empleado))
        ' The centesimal value 4.5 is what later tests compute from: 4.5 times a coefficient of
        ' 1.5 gives J2_1's 6,75, and T1h expects 4.5 equivalent inches.
        Ejecutar("INSERT INTO gstpr_iso_diametros (diametro_pulgadas, diametro_centesimal, placas) VALUES (@p0, 4.5, 2)", "4" & marca)
        diametro = CInt(Valor("SELECT MAX(id_diametro) FROM gstpr_iso_diametros WHERE diametro_pulgadas = @p0", "4" & marca))
        ' The column is quoted with backticks as a MySQL identifier, both here and in the
        ' read-back below.
        Ejecutar("INSERT INTO gstpr_iso_schedule (`schedule`) VALUES (@p0)", "S" & marca)
        schedule = CInt(Valor("SELECT MAX(id_schedule) FROM gstpr_iso_schedule WHERE `schedule` = @p0", "S" & marca))
    End Sub

    ''' <summary>
    ''' Stops the two answering timers and closes the forms before any row is deleted. The kit's
    ''' watcher is restarted only when AceptarConOK stopped it in this test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' aceptador is Nothing unless AceptarConOK ran, so a test that never answered OK leaves
        ' the kit's watcher untouched.
        If aceptador IsNot Nothing Then aceptador.Stop() : VigilanteDelKit().Start()
        If contestador IsNot Nothing Then contestador.Stop()
        ' Runs before the deletions, while the form can still reach the rows it shows.
        CerrarTodo()
        ' Subquery text shared by the statements below, all bound to the single parameter @p0,
        ' which is the asunto.
        Dim isos = "(SELECT id_isometrico FROM gstpr_iso_isometricos WHERE id_asunto = @p0)"
        ' Children go before parents. Results, batch lines, production and repetitions are removed
        ' while gstpr_iso_union still holds the joints their subqueries look up. Joints, spools,
        ' revisions and supports go before the isometrics that the isos subquery reads, and the
        ' contract, employee and asunto come last. Reordering would leave rows that no later
        ' subquery can reach.
        For Each sentencia In {
            "DELETE FROM gstpr_calidad_resultados_ensayos WHERE id_union IN (SELECT id_union FROM gstpr_iso_union WHERE id_isometrico IN " & isos & ")",
            "DELETE FROM gstpr_calidad_datos_remesa WHERE id_isometrico IN " & isos,
            "DELETE FROM gstpr_iso_produccion WHERE id_union IN (SELECT id_union FROM gstpr_iso_union WHERE id_isometrico IN " & isos & ")",
            "DELETE FROM gstpr_iso_repeticion_ensayos WHERE id_union IN (SELECT id_union FROM gstpr_iso_union WHERE id_isometrico IN " & isos & ")",
            "DELETE FROM gstpr_config_asignar_isometrico WHERE id_isometrico IN " & isos,
            "DELETE FROM gstpr_iso_union WHERE id_isometrico IN " & isos,
            "DELETE FROM gstpr_iso_spool WHERE id_isometrico IN " & isos,
            "DELETE FROM gstpr_iso_revision WHERE id_isometrico IN " & isos,
            "DELETE FROM gstpr_iso_sop_soportes_proyecto WHERE id_isometrico IN " & isos,
            "DELETE FROM gstpr_iso_isometricos WHERE id_asunto = @p0",
            "DELETE FROM gstpr_calidad_subcircuitos WHERE id_circuito IN (SELECT id_circuito FROM gstpr_calidad_circuitos WHERE id_asunto = @p0)",
            "DELETE FROM gstpr_calidad_circuitos WHERE id_asunto = @p0",
            "DELETE FROM gstpr_calidad_remesas WHERE id_asunto = @p0",
            "DELETE FROM gstpr_iso_informe WHERE asunto = @p0",
            "DELETE FROM gstpr_ubicacion_carpetas WHERE id_asunto = @p0",
            "DELETE FROM gstpr_calidad_porcentajes_end WHERE id_asunto = @p0",
            "DELETE FROM gstpr_iso_system WHERE id_asunto = @p0",
            "DELETE FROM gstpr_iso_unidad WHERE id_asunto = @p0",
            "DELETE FROM gstpr_iso_modulo WHERE id_asunto = @p0",
            "DELETE FROM gstpr_iso_linea WHERE id_asunto = @p0",
            "DELETE FROM gstpr_iso_hoja WHERE id_asunto = @p0",
            "DELETE FROM gstpr_calidad_coladas WHERE id_colada IN (SELECT id_colada FROM gstpr_calidad_coladas_asunto WHERE id_asunto = @p0)",
            "DELETE FROM gstpr_calidad_coladas_asunto WHERE id_asunto = @p0",
            "DELETE FROM gstpr_prod_list_despiece WHERE id_elementos_lista IN (SELECT id_elementos_lista FROM gstpr_prod_list_elementosdelalista WHERE id_lista IN (SELECT id_lista_mat FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0))",
            "DELETE FROM gstpr_prod_list_estadoselementos WHERE id_elemento IN (SELECT id_elementos_lista FROM gstpr_prod_list_elementosdelalista WHERE id_lista IN (SELECT id_lista_mat FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0))",
            "DELETE FROM gstpr_prod_list_elementosdelalista WHERE id_lista IN (SELECT id_lista_mat FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0)",
            "DELETE FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0",
            "DELETE FROM gstpr_prod_list_material_cliente WHERE cliente = @p0",
            "DELETE FROM gstpr_config_organigrama WHERE id_asunto = @p0",
            "DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0",
            "DELETE FROM gstpr_acceso WHERE usuario = @p0",
            "DELETE FROM empleados WHERE cod_empleado = @p0",
            "DELETE FROM asuntos WHERE id_asunto = @p0"}
            ' Every statement takes the asunto. That also matches the client material rows, the
            ' access rows and the employee, because cliente and empleado were set to the same
            ' number.
            Ejecutar(sentencia, asunto)
        Next
        ' Rows made in the constructor and outside the asunto's tables are removed by their own
        ' ids.
        Ejecutar("DELETE FROM gstpr_prod_obra_generica WHERE id_obra_generica = @p0", obra)
        Ejecutar("DELETE FROM gstpr_iso_diametros WHERE id_diametro = @p0", diametro)
        Ejecutar("DELETE FROM gstpr_iso_schedule WHERE id_schedule = @p0", schedule)
        ' The coefficient row J2_1 adds is keyed by diameter, not by asunto, so it is deleted by
        ' diameter id.
        Ejecutar("DELETE FROM gstpr_calidad_coeficientes_equivalentes WHERE id_diametro = @p0", diametro)
        ' Each entry is "table|column" for catalogue rows that tests create with only a marked
        ' text and no asunto: categories, services, materials, specifications, WPS and
        ' laboratories.
        For Each t In {"gstpr_iso_categoria|categoria", "gstpr_iso_servicio|servicio", "gstpr_iso_material|material",
                       "gstpr_iso_especificacion|especificacion", "gstpr_calidad_wps|procedimiento",
                       "gstpr_calidad_laboratorios|laboratorio"}
            ' Splits each entry into table and column and deletes rows whose text contains the
            ' mark anywhere; with mark T123456 the pattern is "%T123456%".
            Ejecutar("DELETE FROM " & t.Split("|"c)(0) & " WHERE " & t.Split("|"c)(1) & " LIKE @p0", "%" & marca & "%")
        Next
    End Sub

    ''' <summary>
    ''' Set only by AceptarConOK; while Nothing, Dispose skips it. Once started it keeps answering
    ''' every message box until Dispose stops it.
    ''' </summary>
    Private WithEvents aceptador As Timer

    ''' <summary>
    ''' Answers OK to the next OK/Cancel message boxes. TestKit's watcher answers them with Yes under Mono (it finds no
    ''' OK button among the box's controls), which an OK/Cancel MsgBox reads as "not OK"; this faster timer answers first
    ''' and records the text the same way; the kit's watcher pauses meanwhile.
    ''' </summary>
    Friend Sub AceptarConOK()
        ' The kit's watcher is stopped first, so it cannot answer the box with Yes before this
        ' timer answers OK.
        VigilanteDelKit().Stop()
        ' A 50 ms tick, so the box is answered within a few ticks of the click that opens it.
        aceptador = New Timer With {.Interval = 50}
        aceptador.Start()
    End Sub

    ''' <summary>
    ''' Reads TestKit's private shared field _vigilante by reflection and casts it to Timer. If the
    ''' type or field is not found, GetType or GetField returns Nothing and the next member call
    ''' throws.
    ''' </summary>
    Private Shared Function VigilanteDelKit() As Timer
        Return CType(GetType(IsometricoTests).Assembly.GetType("NorlaLor.Tests.TestKit").
            GetField("_vigilante", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Timer)
    End Function

    ''' <summary>
    ''' Works on a ToList copy of Application.OpenForms, because closing a form while enumerating
    ''' the live collection would change it mid-loop.
    ''' </summary>
    Private Sub aceptador_Tick(sender As Object, e As EventArgs) Handles aceptador.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Message boxes are found by runtime type name, since their form class is not
            ' referenced here.
            If f.GetType().Name = "MessageBoxForm" Then
                ' Records the message text from the box's private msgbox_text field. TryCast
                ' yields Nothing when that value is missing or not a String, and then If falls
                ' back to the window caption.
                Mensajes.Add(If(TryCast(CampoPrivado(f, "msgbox_text"), String), f.Text))
                ' DialogResult is set before Close, so the pending MsgBox call returns OK rather
                ' than the value a bare close would give.
                f.DialogResult = DialogResult.OK
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Opens the form as the shortcuts panel does (default instance, the panel's fields, Show), with this
    ''' asunto or another one (and this obra or another one).</summary>
    Friend Function Abrir(Optional otroAsunto As Integer = 0, Optional otraObra As Integer = 0) As Isometrico
        ' The default instance is shared by every test. Its panel fields are set before Show,
        ' because the first Show raises Load and the loaders read them.
        Dim f = Formularios.Isometrico
        ' Zero means "this test's own". J1 passes -asunto for both values to open on an asunto and
        ' works that sort first.
        f._asunto = If(otroAsunto = 0, asunto, otroAsunto)
        f._obra_generica = If(otraObra = 0, obra, otraObra)
        f._auth_id = empleado
        f.id_cliente = cliente
        f.id_acceso = acceso
        ' An empty permission list is passed in.
        f._permisos = New ArrayList
        f.Show()
        ' Lets the queued load work finish before the caller inspects the form.
        Esperar()
        Return f
    End Function

    ''' <summary>Makes an isometric of this asunto (with revision 0) and returns its id.</summary>
    Friend Function NuevoIsometrico(Optional cod As String = Nothing) As Integer
        ' The code defaults to "ISO-" plus the mark; J2_3 asserts that exact name.
        Ejecutar("INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_diametro, id_asunto, id_obra_generica, fecha_creacion) VALUES (@p0, @p1, @p2, @p3, CURDATE())",
                 If(cod, "ISO-" & marca), diametro, asunto, obra)
        ' The newest isometric of the asunto is the one just inserted, because ids only grow
        ' within this test's inserts.
        Dim id = CInt(Valor("SELECT MAX(id_isometrico) FROM gstpr_iso_isometricos WHERE id_asunto = @p0", asunto))
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 0, CURDATE())", id)
        Return id
    End Function

    ''' <summary>Makes a joint of an isometric and returns its id.</summary>
    Friend Function NuevaUnion(iso As Integer, cod As String, Optional tipo As Integer = 1) As Integer
        Ejecutar("INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, id_tipo_union, id_material, fecha_creacion) VALUES (@p0, @p1, @p2, @p3, NULL, CURDATE())",
                 cod, iso, diametro, tipo)
        ' The highest joint id of the isometric is the joint just added, so joints made one after
        ' another get increasing ids.
        Return CInt(Valor("SELECT MAX(id_union) FROM gstpr_iso_union WHERE id_isometrico = @p0", iso))
    End Function

    ''' <summary>
    ''' The opened form must show its asunto by id and by name, select the works, and offer this
    ''' test's diameter in ComboBox2's list.
    ''' </summary>
    <Fact>
    Public Sub H1_abrir_el_formulario_con_el_asunto_y_la_obra()
        Dim f = Abrir()
        Assert.True(f.Visible)
        Assert.Equal(asunto, CInt(f.ComboBox23.SelectedValue))
        Assert.Equal(obra, CInt(f.ComboBox30.SelectedValue))
        Assert.Equal("ASUNTO " & marca, f.ComboBox23.Text)
        ' The diameter list is a DataTable with a "codigo" column; the check only asks that the
        ' test's id is among its rows.
        Assert.Contains(diametro, CType(f.ComboBox2.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("codigo"))))
    End Sub

    <Fact>
    Public Sub H3_buscar_isometricos_por_palabras()
        ' Three drawings share the mark. Only "AB-100-…" is live and contains both searched words:
        ' "CD-200-…" lacks AB, and "AB-300-…" is flagged deleted.
        Dim iso = NuevoIsometrico("AB-100-" & marca)
        NuevoIsometrico("CD-200-" & marca)
        ' a deleted drawing with the same words is not listed
        Ejecutar("UPDATE gstpr_iso_isometricos SET fecha_eliminar = CURDATE() WHERE id_isometrico = @p0", NuevoIsometrico("AB-300-" & marca))
        Dim f = Abrir()
        ' Two space-separated words, both of which must appear in the code for a drawing to be
        ' listed.
        f.ComboBox1.Text = "AB " & marca
        f.Button52.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Dim filas = CType(f.ComboBox1.DataSource, DataTable).Rows
        ' Exactly one row proves that both the word filter and the deleted-date filter apply.
        Assert.Equal(1, filas.Count)
        Assert.Equal(iso, CInt(filas(0)("id_isometrico")))
    End Sub
    <Fact>
    Public Sub H2_cambiar_de_asunto_lleva_su_obra()
        ' A second asunto outside the constructor's range, with its own works and contract. Its
        ' rows are removed in Finally, because Dispose only knows the main asunto.
        Dim otro = asunto + 100000
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, @p1)", otro, "OTRO " & marca)
        Ejecutar("INSERT INTO gstpr_prod_obra_generica (obra_generica) VALUES (@p0)", "OBRA2 " & marca)
        Dim obra2 = CInt(Valor("SELECT MAX(id_obra_generica) FROM gstpr_prod_obra_generica WHERE obra_generica = @p0", "OBRA2 " & marca))
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, id_cliente, obra_generica) VALUES (@p0, @p1, @p2)", otro, cliente, obra2)
        Try
            Dim f = Abrir()
            ' Assigning SelectedValue raises the change handler, which must move the works box to
            ' that asunto's contract works.
            f.ComboBox23.SelectedValue = otro
            Esperar()
            Assert.Equal(obra2, CInt(f.ComboBox30.SelectedValue))
        Finally
            Ejecutar("DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0", otro)
            Ejecutar("DELETE FROM gstpr_prod_obra_generica WHERE id_obra_generica = @p0", obra2)
            Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", otro)
        End Try
    End Sub

    <Fact>
    Public Sub H5_elegir_un_isometrico_llena_sus_uniones_y_revision()
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        NuevaUnion(iso, "2")
        Dim f = Seleccionar(Abrir(), iso)
        Assert.Equal(2, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Assert.Equal("0", f.TextBox1.Text)
        Assert.Equal("1", f.TextBox4.Text)
    End Sub

    <Fact>
    Public Sub H5_un_isometrico_sin_revisiones_muestra_0_y_propone_1()
        ' With every revision row deleted, the form still shows "0", proposes "1" and raises no
        ' message box.
        Dim iso = NuevoIsometrico()
        Ejecutar("DELETE FROM gstpr_iso_revision WHERE id_isometrico = @p0", iso)
        Dim f = Seleccionar(Abrir(), iso)
        Assert.Empty(Mensajes)
        Assert.Equal("0", f.TextBox1.Text)
        Assert.Equal("1", f.TextBox4.Text)
    End Sub

    <Fact>
    Public Sub H6_doble_clic_en_PID_anade_el_sistema()
        Dim f = Abrir()
        f.ComboBox3.Text = "SYS" & marca
        Invocar(f, "Label3_DoubleClick", f.Label3, EventArgs.Empty)
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_system WHERE system = @p0 AND id_asunto = @p1 AND cliente = @p2 AND centro = @p3", "SYS" & marca, asunto, cliente, obra)))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub H6_doble_clic_en_Linea_anade_la_linea()
        Dim f = Abrir()
        f.ComboBox7.Text = "LIN" & marca
        Invocar(f, "Label6_DoubleClick", f.Label6, EventArgs.Empty)
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_linea WHERE linea = @p0 AND id_asunto = @p1", "LIN" & marca, asunto)))
    End Sub

    ''' <summary>
    ''' Picks a value in a combo as the user does. Picking the entry already shown raises no SelectedIndexChanged, so the
    ''' form's handler then runs as the pick does.
    ''' </summary>
    Friend Sub Elegir(f As Isometrico, combo As ComboBox, valor As Object, manejador As String)
        ' Compared after the assignment to tell whether the combo's own event ran.
        Dim antes = combo.SelectedIndex
        combo.SelectedValue = valor
        If combo.SelectedIndex = antes Then
            ' the pick shows the entry's text, which the earlier reset had emptied
            combo.Text = combo.GetItemText(combo.SelectedItem)
            Invocar(f, manejador, combo, EventArgs.Empty)
        End If
        ' Lets whatever the handler queued finish before the caller checks the form.
        Esperar()
    End Sub

    ''' <summary>
    ''' Picks a value in a combo with no handler, from an empty pick: the combos are loaded and then have their text
    ''' reset, and choosing the entry that is still selected would leave the text empty.
    ''' </summary>
    Friend Sub Poner(combo As ComboBox, valor As Object)
        combo.SelectedIndex = -1
        combo.SelectedValue = valor
    End Sub

    ''' <summary>Lists the asunto's isometrics with "Todos" (empty search) and selects one, as the user does.</summary>
    Friend Function Seleccionar(f As Isometrico, iso As Integer) As Isometrico
        f.ComboBox1.Text = ""
        f.Button52.PerformClick()
        Elegir(f, f.ComboBox1, iso, "ComboBox1_SelectedIndexChanged")
        Return f
    End Function

    <Fact>
    Public Sub T1a_crear_un_isometrico()
        Dim f = Abrir()
        f.ComboBox2.SelectedValue = diametro
        f.TextBox1.Text = "0"
        f.TextBox19.Text = marca
        f.TextBox51.Text = "primera"
        f.Button1.PerformClick()
        Esperar()
        Assert.Contains("El isometrico ha sido creado", Mensajes)
        Dim fila = Filas("SELECT id_isometrico, cod_isometrico, id_diametro, id_empleado, id_obra_generica, fecha_creacion FROM gstpr_iso_isometricos WHERE id_asunto = @p0", asunto).Rows(0)
        ' The stored code is built around the typed text, so only the "-" plus mark ending is
        ' asserted.
        Assert.Contains("-" & marca, CStr(fila("cod_isometrico")))
        Assert.Equal(diametro, CInt(fila("id_diametro")))
        Assert.Equal(empleado, CInt(fila("id_empleado")))
        Assert.Equal(obra, CInt(fila("id_obra_generica")))
        ' The creation date is compared with the machine's today, which assumes the database and
        ' test clocks agree on the day.
        Assert.Equal(Date.Today, CDate(fila("fecha_creacion")))
        Assert.Equal("primera", CStr(Valor("SELECT observaciones FROM gstpr_iso_revision WHERE id_isometrico = @p0", fila("id_isometrico"))))
        Assert.Equal(CInt(fila("id_isometrico")), CInt(f.ComboBox1.SelectedValue))
    End Sub

    <Fact>
    Public Sub T1b_modificar_el_isometrico()
        ' An existing drawing is selected and its code text changed; Button54 must write the new
        ' text into cod_isometrico.
        Dim iso = NuevoIsometrico()
        Dim f = Seleccionar(Abrir(), iso)
        f.ComboBox2.SelectedValue = diametro
        f.TextBox19.Text = "MOD" & marca
        f.Button54.PerformClick()
        Esperar()
        Assert.Contains("MOD" & marca, CStr(Valor("SELECT cod_isometrico FROM gstpr_iso_isometricos WHERE id_isometrico = @p0", iso)))
    End Sub

    <Fact>
    Public Sub T1c_doble_clic_en_Categoria_la_anade()
        ' The category label is double-clicked twice with the same text, and a single row must
        ' result, so a second add of an existing category inserts nothing.
        Dim f = Abrir()
        f.ComboBox58.Text = "CAT" & marca
        Invocar(f, "Label106_DoubleClick", f.Label106, EventArgs.Empty)
        Invocar(f, "Label106_DoubleClick", f.Label106, EventArgs.Empty)
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_categoria WHERE categoria = @p0", "CAT" & marca)))
    End Sub

    <Fact>
    Public Sub T1d_anadir_una_revision()
        ' Typing revision 1 with a picked date and pressing Button5 must store that date for
        ' revision 1 and advance the shown current revision to "1".
        Dim iso = NuevoIsometrico()
        Dim f = Seleccionar(Abrir(), iso)
        f.TextBox4.Text = "1"
        f.DateTimePicker2.Value = New Date(2026, 3, 2)
        f.Button5.PerformClick()
        Esperar()
        Assert.Equal(New Date(2026, 3, 2), CDate(Valor("SELECT fecha_revision FROM gstpr_iso_revision WHERE id_isometrico = @p0 AND revision = 1", iso)))
        Assert.Equal("1", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub T1e_eliminar_el_isometrico()
        ' Button3 asks for confirmation, so the OK answerer starts before the click. The drawing
        ' is then flagged, not removed: it gets the deleting employee and a deletion date.
        Dim iso = NuevoIsometrico()
        Dim f = Seleccionar(Abrir(), iso)
        AceptarConOK()
        f.Button3.PerformClick()
        Esperar()
        Assert.Equal(empleado, CInt(Valor("SELECT id_empleado_eliminar FROM gstpr_iso_isometricos WHERE id_isometrico = @p0", iso)))
        Assert.False(IsDBNull(Valor("SELECT fecha_eliminar FROM gstpr_iso_isometricos WHERE id_isometrico = @p0", iso)))
    End Sub

    ''' <summary>
    ''' Sets schedule, diameter and joint type 2 through Poner, then the first code and how many
    ''' rows; the grid is generated from these boxes as they change.
    ''' </summary>
    Private Sub GenerarFilas(f As Isometrico, inicio As String, cuantas As String)
        Poner(f.ComboBox16, schedule)
        Poner(f.ComboBox19, diametro)
        Poner(f.ComboBox18, 2)
        f.TextBox16.Text = inicio
        f.TextBox5.Text = cuantas
        Esperar()
    End Sub

    <Fact>
    Public Sub T1f_generar_filas_de_uniones()
        Dim iso = NuevoIsometrico()
        Dim f = Seleccionar(Abrir(), iso)
        ' "10" and "1" first give one row; the count is then changed to "13".
        GenerarFilas(f, "10", "1")
        ' After the change the grid holds codes 10 through 22, the Enumerable.Range(10, 13) below,
        ' so the rows are rebuilt from the count rather than appended (14 rows would mean
        ' appending).
        f.TextBox5.Text = "13"   ' typed as "1", then "13"
        Assert.Equal(Enumerable.Range(10, 13).Select(Function(n) n.ToString).ToArray(), f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("cod_union").Value)).ToArray())
        ' Joint type 2 from GenerarFilas shows as "INJ45", the same id-to-text pairing T1g checks.
        Assert.Equal("INJ45", CStr(f.DataGridView1.Rows(0).Cells("tipo_union").Value))
    End Sub

    <Fact>
    Public Sub T1g_anadir_cambiar_y_borrar_filas_de_la_tabla()
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        NuevaUnion(iso, "2")
        Dim f = Seleccionar(Abrir(), iso)
        Dim grid = f.DataGridView1
        grid.CurrentCell = grid.Rows(0).Cells("cod_union")
        ' Copying row 0 inserts a blank-code row right after it, so the order becomes "1", "",
        ' "2". The copy keeps the source's diameter, checked next.
        f.Button11.PerformClick()
        Assert.Equal({"1", "", "2"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(TryCast(r.Cells("cod_union").Value, String), "")).ToArray())
        Assert.Equal(diametro, CInt(grid.Rows(1).Cells("id_diametro").Value))
        Poner(f.ComboBox18, 2)
        ' The label click arms ComboBox18, and the form marks it orange.
        Invocar(f, "Label22_Click", f.Label22, EventArgs.Empty)
        Assert.Equal(Color.Orange, f.ComboBox18.BackColor)
        grid.ClearSelection()
        grid.Rows(1).Selected = True
        ' Only the selected row 1 gets type 2 (text INJ45), while row 0 keeps type 1.
        f.Button10.PerformClick()
        Assert.Equal("INJ45", CStr(grid.Rows(1).Cells("tipo_union").Value))
        Assert.Equal(2, CInt(grid.Rows(1).Cells("id_tipo_union").Value))
        Assert.Equal(1, CInt(grid.Rows(0).Cells("id_tipo_union").Value))
        grid.ClearSelection()
        grid.Rows(2).Selected = True
        ' Removing the selected row 2 (code "2") leaves "1" and the blank copy in the grid.
        f.Button9.PerformClick()
        Assert.Equal({"1", ""}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(TryCast(r.Cells("cod_union").Value, String), "")).ToArray())
        ' Both joints are still live in the table, so grid removal alone deletes nothing.
        Assert.Equal(2L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_union WHERE id_isometrico = @p0 AND fecha_eliminar IS NULL", iso)))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub T1g_copiar_sin_filas_y_copiar_dos_veces()
        ' The empty drawing is opened first: copying with no rows must leave the grid empty and
        ' raise nothing.
        Dim vacio = NuevoIsometrico("VACIO-" & marca)
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        NuevaUnion(iso, "2")
        Dim f = Seleccionar(Abrir(), vacio)
        f.Button11.PerformClick()
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        ' Switching to the drawing with two joints goes through Elegir, so its load handler runs
        ' even if the list index happens not to move.
        Elegir(f, f.ComboBox1, iso, "ComboBox1_SelectedIndexChanged")
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("cod_union")
        f.Button11.PerformClick()
        ' Two copies of row 0 are both inserted right after it, giving "1", "", "", "2"; the
        ' second copy, at index 2, still carries the diameter.
        f.Button11.PerformClick()
        Assert.Equal({"1", "", "", "2"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(TryCast(r.Cells("cod_union").Value, String), "")).ToArray())
        Assert.Equal(diametro, CInt(f.DataGridView1.Rows(2).Cells("id_diametro").Value))
    End Sub

    <Fact>
    Public Sub T1g_cambiar_a_un_diametro_que_no_esta_en_la_lista()
        ' A diameter text typed into the combo with no list entry selected is applied to row 0.
        ' The row takes the text in diametro_pulgadas and no diameter id (DBNull).
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        Dim f = Seleccionar(Abrir(), iso)
        ' Index -1 first, so the typed text is not tied to a list entry.
        f.ComboBox19.SelectedIndex = -1
        f.ComboBox19.Text = "9" & marca
        Invocar(f, "Label23_Click", f.Label23, EventArgs.Empty)
        f.DataGridView1.ClearSelection()
        f.DataGridView1.Rows(0).Selected = True
        f.Button10.PerformClick()
        Assert.Equal("9" & marca, CStr(f.DataGridView1.Rows(0).Cells("diametro_pulgadas").Value))
        Assert.True(IsDBNull(f.DataGridView1.Rows(0).Cells("id_diametro").Value))
    End Sub

    <Fact>
    Public Sub J2_1_calculadora_de_pulgadas_equivalentes()
        ' Coefficient 1.5 for joint type 2 with this diameter and schedule. The asserted "6,75"
        ' equals the diameter's 4.5 times 1.5, shown with a comma decimal separator.
        Ejecutar("INSERT INTO gstpr_calidad_coeficientes_equivalentes (id_tipo_union, id_diametro, id_sch, coeficiente) VALUES (2, @p0, @p1, 1.5)", diametro, schedule)
        Dim f = Abrir()
        ' The three combos go through Poner so that each pick moves the index and repaints its
        ' text.
        Poner(f.ComboBox16, schedule)
        Poner(f.ComboBox19, diametro)
        Poner(f.ComboBox18, 2)
        Assert.Equal("6,75", f.TextBox6.Text)
    End Sub

    <Fact>
    Public Sub T1h_guardar_uniones_avisa_por_correo()
        Dim iso = NuevoIsometrico()
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 1, CURDATE())", iso)
        Formularios.Formulario_Acceso.usuario = "ana.garcia"
        Formularios.Formulario_Acceso.contraseña = "Clave.Prueba1"
        Dim buzon = "/var/lib/norlalor/correo/new"
        Dim f = Seleccionar(Abrir(), iso)
        ' Two generated rows, codes 1 and 2, with type 2 and the test diameter; Button8 saves
        ' them.
        GenerarFilas(f, "1", "2")
        f.Button8.PerformClick()
        Esperar()
        Assert.Contains("Las uniones se han guardado según los datos indicados", Mensajes)
        Dim uniones = Filas("SELECT cod_union, id_diametro, id_tipo_union, pulgadas_equivalentes FROM gstpr_iso_union WHERE id_isometrico = @p0 ORDER BY cod_union", iso)
        Assert.Equal({"1", "2"}, uniones.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("cod_union"))).ToArray())
        ' With no coefficient row for this combination in this test, joint 1's stored equivalent
        ' inches equal the diameter's 4.5.
        Assert.Equal(4.5D, CDec(uniones.Rows(0)("pulgadas_equivalentes")))
        ' linked to the latest revision
        Assert.Equal(Valor("SELECT id_revision FROM gstpr_iso_revision WHERE id_isometrico = @p0 AND revision = 1", iso).ToString, Valor("SELECT GROUP_CONCAT(DISTINCT id_revision_creacion) FROM gstpr_iso_union WHERE id_isometrico = @p0", iso).ToString)
        ' Counts the files in the mail folder whose text holds the subject with the asunto name;
        ' two means one message per saved joint.
        Assert.Equal(2, IO.Directory.GetFiles(buzon).Count(Function(m) IO.File.ReadAllText(m).Contains("Subject: nueva union ASUNTO " & marca)))
    End Sub

    <Fact>
    Public Sub T1h_guardar_otra_vez_actualiza_sin_duplicar()
        Dim iso = NuevoIsometrico()
        ' A saved joint with code "1" and type 7. Regenerating code "1" with type 2 and saving
        ' must update that joint rather than add a second one.
        Dim union = NuevaUnion(iso, "1", 7)
        Dim f = Seleccionar(Abrir(), iso)
        GenerarFilas(f, "1", "1")
        f.Button8.PerformClick()
        Esperar()
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_union WHERE id_isometrico = @p0", iso)))
        ' Same id, new type: the save matched the existing joint by its code within the drawing.
        Assert.Equal(2, CInt(Valor("SELECT id_tipo_union FROM gstpr_iso_union WHERE id_union = @p0", union)))
    End Sub

    <Fact>
    Public Sub T1h_guardar_uniones_copiadas_sin_codigo_avisa_y_no_las_guarda()
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        Dim f = Seleccionar(Abrir(), iso)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("cod_union")
        ' Two copies give two blank-code rows next to the saved joint "1".
        f.Button11.PerformClick()
        f.Button11.PerformClick()
        f.Button8.PerformClick()
        Esperar()
        ' The exact sequence: one warning per blank row, then the saved message. So the save goes
        ' on past the skipped rows and reports once at the end.
        Assert.Equal({"Hay una union sin código, no se ha guardado", "Hay una union sin código, no se ha guardado", "Las uniones se han guardado según los datos indicados"}, Mensajes)
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_union WHERE id_isometrico = @p0", iso)))
    End Sub

    <Fact>
    Public Sub T1i_eliminar_uniones_seleccionadas()
        Dim iso = NuevoIsometrico()
        ' Adds revision 1 so the deletion can be checked against the latest revision.
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 1, CURDATE())", iso)
        Dim union = NuevaUnion(iso, "1")
        Dim f = Seleccionar(Abrir(), iso)
        f.DataGridView1.ClearSelection()
        f.DataGridView1.Rows(0).Selected = True
        ' Button51 asks for confirmation first.
        AceptarConOK()
        ' The selected joint is flagged rather than removed: it gets the deleting employee, a
        ' deletion date and the latest revision's id.
        f.Button51.PerformClick()
        Esperar()
        Assert.Equal(empleado, CInt(Valor("SELECT id_empleado_eliminar FROM gstpr_iso_union WHERE id_union = @p0", union)))
        Assert.False(IsDBNull(Valor("SELECT fecha_eliminar FROM gstpr_iso_union WHERE id_union = @p0", union)))
        ' stamped with the latest revision
        Assert.Equal(CInt(Valor("SELECT id_revision FROM gstpr_iso_revision WHERE id_isometrico = @p0 AND revision = 1", iso)), CInt(Valor("SELECT id_revision_eliminacion FROM gstpr_iso_union WHERE id_union = @p0", union)))
    End Sub

    <Fact>
    Public Sub T1i_eliminar_uniones_de_un_isometrico_sin_revisiones()
        Dim iso = NuevoIsometrico()
        ' With no revision row at all, the deletion must still stamp the date; the revision stamp
        ' is not checked here.
        Ejecutar("DELETE FROM gstpr_iso_revision WHERE id_isometrico = @p0", iso)
        Dim union = NuevaUnion(iso, "1")
        Dim f = Seleccionar(Abrir(), iso)
        f.DataGridView1.Rows(0).Selected = True
        AceptarConOK()
        f.Button51.PerformClick()
        Esperar()
        Assert.False(IsDBNull(Valor("SELECT fecha_eliminar FROM gstpr_iso_union WHERE id_union = @p0", union)))
    End Sub

    <Fact>
    Public Sub T1i_eliminar_una_union_copiada_sin_guardar_avisa()
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        Dim f = Seleccionar(Abrir(), iso)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("cod_union")
        ' The copy exists only in the grid. Trying to delete it from the database with Button51
        ' must warn instead of writing.
        f.Button11.PerformClick()
        f.DataGridView1.ClearSelection()
        f.DataGridView1.Rows(1).Selected = True
        AceptarConOK()
        f.Button51.PerformClick()
        Esperar()
        Assert.Contains("La union aun no ha sido creada, tiene que utilizar el botón de borrar", Mensajes)
    End Sub

    <Fact>
    Public Sub T1k_crear_un_spool()
        Dim iso = NuevoIsometrico()
        Dim f = Seleccionar(Abrir(), iso)
        ' Button47 creates a spool from the typed name for the selected drawing, recording the
        ' employee as creator.
        f.ComboBox47.Text = "SP" & marca
        f.Button47.PerformClick()
        Esperar()
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_spool WHERE id_isometrico = @p0 AND spool = @p1 AND id_usuario_crear = @p2", iso, "SP" & marca, empleado)))
    End Sub

    <Fact>
    Public Sub T1j_resumen_del_spool_con_sus_uniones_y_produccion()
        Dim iso = NuevoIsometrico()
        ' A spool with tramear date and employee, whose three joints are all assigned to it.
        ' Joints 1 and 2 have production rows with fitting and welding dates; joint 3 has none.
        Ejecutar("INSERT INTO gstpr_iso_spool (spool, id_isometrico, fecha_trameado, empleado_tramear, responsable_ejecucion) VALUES (@p0, @p1, '2026-01-05', @p2, @p2)", "SP" & marca, iso, empleado)
        Dim spool = CInt(Valor("SELECT MAX(id_spool) FROM gstpr_iso_spool WHERE id_isometrico = @p0", iso))
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        NuevaUnion(iso, "3")
        Ejecutar("UPDATE gstpr_iso_union SET spool = @p0 WHERE id_isometrico = @p1", spool, iso)
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, armado1, fecha_armado, soldado1, fecha_soldado) VALUES (@p0, @p2, '2026-01-10', @p2, '2026-01-12'), (@p1, @p2, '2026-01-11', @p2, '2026-01-13')", u1, u2, empleado)
        Dim f = Seleccionar(Abrir(), iso)
        Elegir(f, f.ComboBox47, spool, "ComboBox47_SelectedIndexChanged")
        ' Traced from the data: three joints, two fitted, one not, then three joints, two welded,
        ' one not. The second summary test fits this reading (2 joints, both fitted, one welded
        ' gives 2, 2, 0, 2, 1, 1).
        Assert.Equal({"3", "2", "1", "3", "2", "1"}, {f.TextBox21, f.TextBox14, f.TextBox12, f.TextBox15, f.TextBox13, f.TextBox10}.Select(Function(t) t.Text).ToArray())
        ' Fitting dates of joints 1 and 2, then their welding dates, in that box order.
        Assert.Equal({New Date(2026, 1, 10), New Date(2026, 1, 11), New Date(2026, 1, 12), New Date(2026, 1, 13)}, {f.TextBox26, f.TextBox40, f.TextBox27, f.TextBox41}.Select(Function(t) CDate(t.Text)).ToArray())
        Assert.Equal(empleado, CInt(f.ComboBox42.SelectedValue))
        Assert.Equal(empleado, CInt(f.ComboBox43.SelectedValue))
        ' The grid is bound through a BindingSource whose source is a DataTable; Single proves the
        ' summary has exactly one spool row.
        Dim fila = CType(CType(f.DataGridView20.DataSource, BindingSource).DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        Assert.Equal("SP" & marca, CStr(fila("spool")))
        Assert.Equal("Ana García " & marca, CStr(fila("empleado_tramear")))
        Assert.Equal(3L, Convert.ToInt64(fila("total_uniones")))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub T1j_resumen_de_un_spool_con_una_union_armada_sin_soldar()
        Dim iso = NuevoIsometrico()
        ' A spool with two joints, both fitted and only the first not welded. The welded count
        ' must then be 1, and the box totals 2, 2, 0, 2, 1, 1.
        Ejecutar("INSERT INTO gstpr_iso_spool (spool, id_isometrico) VALUES (@p0, @p1)", "SP" & marca, iso)
        Dim spool = CInt(Valor("SELECT MAX(id_spool) FROM gstpr_iso_spool WHERE id_isometrico = @p0", iso))
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        Ejecutar("UPDATE gstpr_iso_union SET spool = @p0 WHERE id_isometrico = @p1", spool, iso)
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, fecha_armado, fecha_soldado) VALUES (@p0, '2026-01-10', NULL), (@p1, '2026-01-11', '2026-01-13')", u1, u2)
        Dim f = Seleccionar(Abrir(), iso)
        Elegir(f, f.ComboBox47, spool, "ComboBox47_SelectedIndexChanged")
        Assert.Equal({"2", "2", "0", "2", "1", "1"}, {f.TextBox21, f.TextBox14, f.TextBox12, f.TextBox15, f.TextBox13, f.TextBox10}.Select(Function(t) t.Text).ToArray())
        Dim fila = CType(CType(f.DataGridView20.DataSource, BindingSource).DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        Assert.Equal(1L, Convert.ToInt64(fila("total_soldadas")))
    End Sub

    <Fact>
    Public Sub T1j_otro_isometrico_deja_en_blanco_los_empleados_del_spool()
        Dim iso = NuevoIsometrico("A-" & marca)
        Dim otro = NuevoIsometrico("B-" & marca)
        ' a second employee: with one alone Mono leaves the boxes blank anyway
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo) VALUES (@p0, 'Luis', 'Abad', @p1)", empleado + 1, "Luis Abad " & marca)
        Try
            ' Selecting one drawing and then another must clear both employee combos, with empty
            ' text and no selected entry.
            Dim f = Seleccionar(Seleccionar(Abrir(), iso), otro)
            Assert.Equal({"", ""}, {f.ComboBox42.Text, f.ComboBox43.Text})
            Assert.Equal({-1, -1}, {f.ComboBox42.SelectedIndex, f.ComboBox43.SelectedIndex})
        Finally
            ' The extra employee is removed here; Dispose only deletes the constructor's employee
            ' code.
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", empleado + 1)
        End Try
    End Sub

    <Fact>
    Public Sub T2e_doble_clic_en_Colada_1_la_anade()
        Dim f = Abrir()
        f.ComboBox32.Text = "COL" & marca
        ' The heat label handler is invoked with Label45 as sender. It must add the typed heat and
        ' link it to this asunto, as the join in the count checks.
        Invocar(f, "Label46_DoubleClick", f.Label45, EventArgs.Empty)
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_coladas c JOIN gstpr_calidad_coladas_asunto a ON a.id_colada = c.id_colada WHERE c.colada = @p0 AND a.id_asunto = @p1", "COL" & marca, asunto)))
    End Sub

    Private Function NuevoLaboratorio() As Integer
        ' A marked laboratory; Dispose's LIKE loop removes it through gstpr_calidad_laboratorios.
        Ejecutar("INSERT INTO gstpr_calidad_laboratorios (laboratorio) VALUES (@p0)", "LAB" & marca)
        Return CInt(Valor("SELECT MAX(id_laboratorio) FROM gstpr_calidad_laboratorios WHERE laboratorio = @p0", "LAB" & marca))
    End Function

    <Fact>
    Public Sub T3a_crear_una_remesa_de_laboratorio()
        Dim lab = NuevoLaboratorio()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage3
        Esperar()
        ' A random test day up to 2999 days after a fixed start, so batch names built from the
        ' date are unlikely to repeat between runs.
        Dim ensayo = New Date(2031, 1, 1).AddDays(azar.Next(0, 3000))
        f.ComboBox21.SelectedValue = lab
        f.DateTimePicker7.Value = ensayo
        ' Button49 creates the batch. Its name is the test day as yyyyMMdd followed by "_Mañana",
        ' and the row also records the laboratory, the date and the modifying employee.
        f.Button49.PerformClick()
        Esperar()
        Dim fila = Filas("SELECT remesa, id_laboratorio, fecha_ensayo, id_usuario_modif FROM gstpr_calidad_remesas WHERE id_asunto = @p0", asunto).Rows(0)
        Assert.Equal(ensayo.ToString("yyyyMMdd") & "_Mañana", CStr(fila("remesa")))
        Assert.Equal(lab, CInt(fila("id_laboratorio")))
        Assert.Equal(ensayo, CDate(fila("fecha_ensayo")))
        Assert.Equal(empleado, CInt(fila("id_usuario_modif")))
    End Sub

    <Fact>
    Public Sub T3h_crear_carpeta_y_T3f_informe_numerado_en_ella()
        Dim lab = NuevoLaboratorio()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage3
        Esperar()
        f.ComboBox14.Text = "CARP" & marca
        ' Button59 creates an open folder (completa = 0) from the typed name and selects it in the
        ' combo.
        f.Button59.PerformClick()
        Esperar()
        Dim carpeta = CInt(Valor("SELECT id_carpeta FROM gstpr_ubicacion_carpetas WHERE carpeta = @p0 AND id_asunto = @p1 AND completa = 0", "CARP" & marca, asunto))
        Assert.Equal(carpeta, CInt(f.ComboBox14.SelectedValue))
        f.ComboBox54.Text = "INF" & marca
        f.ComboBox29.SelectedValue = lab
        ' The first report filed in a new folder gets number "1" and is stored with the folder and
        ' laboratory.
        f.Button53.PerformClick()
        Esperar()
        Assert.Equal("1", f.TextBox20.Text)
        Dim fila = Filas("SELECT documento, id_carpeta, id_laboratorio, obra_generica FROM gstpr_iso_informe WHERE informe = @p0 AND asunto = @p1", "INF" & marca, asunto).Rows(0)
        Assert.Equal(carpeta, CInt(fila("id_carpeta")))
        Assert.Equal(lab, CInt(fila("id_laboratorio")))
        ' a closed folder takes no more reports
        f.Button6.PerformClick()
        f.ComboBox14.SelectedValue = carpeta
        f.ComboBox54.Text = "INF2" & marca
        f.Button53.PerformClick()
        Esperar()
        Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_informe WHERE informe = @p0", "INF2" & marca)))
    End Sub

    <Fact>
    Public Sub T3i_informe_provisional_del_asunto()
        Dim lab = NuevoLaboratorio()
        Ejecutar("INSERT INTO gstpr_calidad_remesas (remesa, id_laboratorio, id_asunto, id_obra_generica) VALUES (@p0, @p1, @p2, @p3)", "R" & marca, lab, asunto, obra)
        Dim remesa = CInt(Valor("SELECT id_remesa FROM gstpr_calidad_remesas WHERE id_asunto = @p0", asunto))
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage3
        Esperar()
        f.ComboBox22.SelectedValue = remesa
        f.ComboBox29.SelectedValue = lab
        ' Ticking CheckBox4 alone creates the provisional report, named "Provisional " plus the
        ' asunto's name, with the picked batch, the laboratory and the works.
        f.CheckBox4.Checked = True
        Esperar()
        Dim fila = Filas("SELECT id_remesa, id_laboratorio, obra_generica FROM gstpr_iso_informe WHERE informe = @p0 AND asunto = @p1", "Provisional ASUNTO " & marca, asunto).Rows(0)
        Assert.Equal(remesa, CInt(fila("id_remesa")))
        Assert.Equal(lab, CInt(fila("id_laboratorio")))
        Assert.Equal(obra, CInt(fila("obra_generica")))
    End Sub

    <Fact>
    Public Sub T5a_crear_un_circuito()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        f.ComboBox35.Text = "C-" & marca
        f.TextBox42.Text = "16 bar"
        f.RadioButton30_1.Checked = True
        f.DateTimePicker14.Value = New Date(2027, 5, 4)
        ' Button18 creates the circuit with the typed pressure and limit date; RadioButton30_1
        ' stores test type 1 and the works comes from the panel's fields.
        f.Button18.PerformClick()
        Esperar()
        Dim fila = Filas("SELECT presion, tipo_prueba, fecha_limite, usuario, id_obra_generica FROM gstpr_calidad_circuitos WHERE numero_circuito = @p0 AND id_asunto = @p1", "C-" & marca, asunto).Rows(0)
        Assert.Equal("16 bar", CStr(fila("presion")))
        Assert.Equal(1, CInt(fila("tipo_prueba")))
        Assert.Equal(New Date(2027, 5, 4), CDate(fila("fecha_limite")))
        Assert.Equal(obra, CInt(fila("id_obra_generica")))
    End Sub

    ' Each list gets an entry before the test's own one: under Mono a combo whose text was reset keeps it empty when
    ' the first entry is picked again (the index does not change), and the handlers read the combo's text.
    Private Function NuevoCircuito() As Integer
        ' The filler circuit goes in first, so the returned one, the highest id, is the test's own
        ' "C-" circuit.
        Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, id_asunto, id_obra_generica, tipo_prueba) VALUES (@p0, @p1, @p2, 1)", "C0-" & marca, asunto, obra)
        Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, id_asunto, id_obra_generica, tipo_prueba) VALUES (@p0, @p1, @p2, 1)", "C-" & marca, asunto, obra)
        Return CInt(Valor("SELECT MAX(id_circuito) FROM gstpr_calidad_circuitos WHERE id_asunto = @p0", asunto))
    End Function

    Private Function NuevaLinea() As Integer
        ' Two lines in one statement, filler first; the highest id returned is the "L-" line.
        Ejecutar("INSERT INTO gstpr_iso_linea (linea, id_asunto) VALUES (@p0, @p1), (@p2, @p1)", "L0-" & marca, asunto, "L-" & marca)
        Return CInt(Valor("SELECT MAX(id_linea) FROM gstpr_iso_linea WHERE id_asunto = @p0", asunto))
    End Function

    <Fact>
    Public Sub J2_2_crear_un_subcircuito()
        Dim circ = NuevoCircuito()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        ' Picking the circuit loads its subcircuit lists. The Label146 click then creates the
        ' typed group under that circuit and selects it.
        f.ComboBox35.SelectedValue = circ
        Esperar()
        f.ComboBox40.Text = "G1-" & marca
        Invocar(f, "Label146_Click", f.Label146, EventArgs.Empty)
        Dim sub1 = CInt(Valor("SELECT id_subcircuito FROM gstpr_calidad_subcircuitos WHERE subcircuito = @p0 AND id_circuito = @p1", "G1-" & marca, circ))
        Assert.Equal(sub1, CInt(f.ComboBox40.SelectedValue))
    End Sub

    <Fact>
    Public Sub T5d_anadir_uniones_al_circuito_con_sus_dos_grupos()
        Dim circ = NuevoCircuito()
        ' Two groups of the circuit, looked up by name since both were inserted together.
        Ejecutar("INSERT INTO gstpr_calidad_subcircuitos (subcircuito, id_circuito) VALUES ('G1', @p0), ('G2', @p0)", circ)
        Dim g1 = CInt(Valor("SELECT id_subcircuito FROM gstpr_calidad_subcircuitos WHERE subcircuito = 'G1' AND id_circuito = @p0", circ))
        Dim g2 = CInt(Valor("SELECT id_subcircuito FROM gstpr_calidad_subcircuitos WHERE subcircuito = 'G2' AND id_circuito = @p0", circ))
        Dim linea = NuevaLinea()
        Dim iso = NuevoIsometrico()
        ' The drawing is put on the line, so picking the line lists it.
        Ejecutar("UPDATE gstpr_iso_isometricos SET id_linea = @p0 WHERE id_isometrico = @p1", linea, iso)
        Dim u1 = NuevaUnion(iso, "1")
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        f.ComboBox35.SelectedValue = circ
        Esperar()
        ' Line, then drawing, through Elegir, so each handler fills the next list even if the
        ' index does not move.
        Elegir(f, f.ComboBox37, linea, "ComboBox37_SelectedIndexChanged")
        Elegir(f, f.ComboBox36, iso, "ComboBox36_SelectedIndexChanged")
        f.ComboBox40.SelectedValue = g1
        f.ComboBox41.SelectedValue = g2
        ' Button17 writes the circuit and both group ids onto the drawing's joint.
        f.Button17.PerformClick()
        Esperar()
        Dim fila = Filas("SELECT id_circuito, agrupacion_01, agrupacion_02 FROM gstpr_iso_union WHERE id_union = @p0", u1).Rows(0)
        Assert.Equal(circ, CInt(fila("id_circuito")))
        Assert.Equal(g1, CInt(fila("agrupacion_01")))
        Assert.Equal(g2, CInt(fila("agrupacion_02")))
    End Sub

    <Fact>
    Public Sub T5f_resultado_de_la_prueba_hidraulica()
        Dim circ = NuevoCircuito()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        f.ComboBox35.SelectedValue = circ
        Esperar()
        ' Checking the radio button alone saves prueba_realizada = 1; no save button is pressed.
        f.RadioButton5.Checked = True
        Esperar()
        Assert.Equal(1, CInt(Valor("SELECT prueba_realizada FROM gstpr_calidad_circuitos WHERE id_circuito = @p0", circ)))
    End Sub

    <Fact>
    Public Sub T6b_guardar_porcentajes_de_END()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage6
        Esperar()
        ' Test 1 is chosen first, so the share boxes belong to it.
        f.RadioButton33_1.Checked = True
        Esperar()
        f.AC_1.Value = 10
        ' Cleared so that only this save's messages can satisfy the check.
        Mensajes.Clear()
        f.Button19.PerformClick()
        Esperar()
        Assert.Contains("Se han guardado los porcentajes indicados", Mensajes)
        Assert.Equal(10, CInt(Valor("SELECT porcentaje FROM gstpr_calidad_porcentajes_end WHERE id_asunto = @p0 AND id_tipo_union = 1 AND id_material_porcentaje_end = 1 AND id_tipoensayo = 1", asunto)))
        ' saving again for the same test replaces the shares instead of adding rows
        f.AC_1.Value = 20
        f.Button19.PerformClick()
        Esperar()
        Assert.Equal(20, CInt(Valor("SELECT porcentaje FROM gstpr_calidad_porcentajes_end WHERE id_asunto = @p0 AND id_tipo_union = 1 AND id_material_porcentaje_end = 1 AND id_tipoensayo = 1", asunto)))
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_porcentajes_end WHERE id_asunto = @p0 AND id_tipo_union = 1 AND id_material_porcentaje_end = 1 AND id_tipoensayo = 1", asunto)))
    End Sub

    ''' <summary>
    ''' A line with an isometric whose joints 1..n are of a material of END class 1, where 50 % of the butt welds need
    ''' RX ATT (test 1): the line, the isometric and its joints.
    ''' </summary>
    Private Function LineaConUniones(n As Integer) As (linea As Integer, iso As Integer, uniones As Integer())
        ' Builds a line, a material of END class 1, a drawing on that line with joints "1".."n"
        ' all of that material, and a 50 % share of test 1 for joint type 1. Returns the ids as a
        ' named tuple.
        Dim linea = NuevaLinea()
        Ejecutar("INSERT INTO gstpr_iso_material (material, id_material_end) VALUES (@p0, 1)", "MAT" & marca)
        Dim iso = NuevoIsometrico()
        Ejecutar("UPDATE gstpr_iso_isometricos SET id_linea = @p0 WHERE id_isometrico = @p1", linea, iso)
        ' Joints are made one by one in code order, so uniones(0) is joint "1".
        Dim uniones = Enumerable.Range(1, n).Select(Function(i) NuevaUnion(iso, CStr(i))).ToArray()
        Ejecutar("UPDATE gstpr_iso_union SET id_material = (SELECT id_material FROM gstpr_iso_material WHERE material = @p0) WHERE id_isometrico = @p1", "MAT" & marca, iso)
        Ejecutar("INSERT INTO gstpr_calidad_porcentajes_end (id_tipo_union, id_material_porcentaje_end, porcentaje, id_asunto, id_obra_generica, id_tipoensayo) VALUES (1, 1, 50, @p0, @p1, 1)", asunto, obra)
        Return (linea, iso, uniones)
    End Function

    ''' <summary>Opens the END tab calculating by line, on this line, with RX ATT chosen.</summary>
    Private Function AbrirENDPorLinea(linea As Integer) As Isometrico
        ' Opens the END tab in by-line mode (RadioButton55), picks the line through Elegir so its
        ' handler runs, then chooses test 1.
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage6
        Esperar()
        f.RadioButton55.Checked = True
        Elegir(f, f.ComboBox39, linea, "ComboBox39_SelectedIndexChanged")
        f.RadioButton33_1.Checked = True
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub T6c_automarcado_de_uniones_por_linea()
        ' Two joints at 50 % for test 1: 2 × 50 % = 1, so Button22 must mark exactly one of them
        ' as required.
        Dim l = LineaConUniones(2)
        Dim f = AbrirENDPorLinea(l.linea)
        Mensajes.Clear()
        f.Button22.PerformClick()
        Esperar()
        ' The form files required tests in a batch named "requerido " plus the asunto's name,
        ' which this query finds.
        Dim remesa = CInt(Valor("SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa = @p0 AND id_asunto = @p1", "requerido ASUNTO " & marca, asunto))
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_datos_remesa WHERE remesa = @p0 AND id_tipo_ensayo = 1 AND requerida = '1' AND id_union IN (@p1, @p2)", remesa, l.uniones(0), l.uniones(1))))
    End Sub

    ''' <summary>A laboratory batch of this asunto (test date given) and its id.</summary>
    Private Function NuevaRemesa(nombre As String, ensayo As Object, Optional lab As Object = Nothing) As Integer
        ' Nothing for the date or laboratory is stored as DBNull. The test date fills both
        ' fecha_aviso and fecha_ensayo through the one parameter @p2.
        Ejecutar("INSERT INTO gstpr_calidad_remesas (remesa, id_laboratorio, fecha_aviso, fecha_ensayo, id_asunto, id_obra_generica) VALUES (@p0, @p1, @p2, @p2, @p3, @p4)",
                 nombre, If(lab, DBNull.Value), If(ensayo, DBNull.Value), asunto, obra)
        ' The highest batch id of the asunto is the one just inserted.
        Return CInt(Valor("SELECT MAX(id_remesa) FROM gstpr_calidad_remesas WHERE id_asunto = @p0", asunto))
    End Function

    ''' <summary>A batch line: test type tipo on a joint, required, not done.</summary>
    Private Function NuevaLinea(remesa As Integer, iso As Integer, union As Integer, tipo As Integer) As Integer
        ' A required line ('1') with realizado left unset; T3n later looks for such a line with
        ' realizado NULL.
        Ejecutar("INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, requerida) VALUES (@p0, @p1, @p2, @p3, '1')", remesa, iso, union, tipo)
        ' The newest line of the joint; callers that add two lines to one joint take each id
        ' straight after its insert.
        Return CInt(Valor("SELECT MAX(id_ensayo_union) FROM gstpr_calidad_datos_remesa WHERE id_union = @p0", union))
    End Function

    ''' <summary>
    ''' Opens the form on the tests tab (TabPage3), where the batch, report and folder combos live.
    ''' </summary>
    Friend Function AbrirEnsayos() As Isometrico
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage3
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub T3c_ver_los_datos_de_una_remesa_sin_fecha()
        Dim lab = NuevoLaboratorio()
        ' A dated batch is made alongside, and then a batch with a laboratory but no test date.
        NuevaRemesa("R0" & marca, New Date(2030, 1, 1))
        Dim remesa = NuevaRemesa("R" & marca, Nothing, lab)
        Dim f = AbrirEnsayos()
        ' The picker's value before the pick; a batch with no date must leave it unchanged while
        ' the laboratory combo follows the batch.
        Dim dia = f.DateTimePicker7.Value
        f.ComboBox22.SelectedValue = remesa
        Esperar()
        Assert.Equal(lab, CInt(f.ComboBox21.SelectedValue))
        Assert.Equal(dia, f.DateTimePicker7.Value)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub T3k_pasar_uniones_requeridas_a_una_remesa_de_laboratorio()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        ' The joint's test-1 line starts in the required batch and must be moved to the laboratory
        ' batch, taking that batch's test date.
        Dim requerido = NuevaRemesa("requerido ASUNTO " & marca, New Date(2030, 1, 1))
        Dim linea = NuevaLinea(requerido, iso, union, 1)
        Dim lab = NuevaRemesa("LAB-R" & marca, New Date(2030, 2, 3))
        Dim f = AbrirEnsayos()
        Seleccionar(f, iso)
        ' the pending (cyan) RX ATT box of the joint, ticked by hand (under Mono the form's font scaling moves the column
        ' labels away from the drawn boxes, so the label double-click finds no box in its column)
        f.Panel3.Controls.OfType(Of CheckBox)().Single(Function(c) c.BackColor = Color.Cyan).Checked = True
        f.ComboBox22.SelectedValue = lab
        ' Button24 moves every ticked line to the batch chosen in ComboBox22.
        f.Button24.PerformClick()
        Esperar()
        Assert.Contains("las uniones seleccionadas se han agregado a la remesa", Mensajes)
        Assert.Equal(lab, CInt(Valor("SELECT remesa FROM gstpr_calidad_datos_remesa WHERE id_ensayo_union = @p0", linea)))
        Assert.Equal(New Date(2030, 2, 3), CDate(Valor("SELECT fecha_modificacion FROM gstpr_calidad_datos_remesa WHERE id_ensayo_union = @p0", linea)))
    End Sub

    Private Function CasillaDe(panel As Panel, empieza As String) As CheckBox
        ' First checkbox whose name starts with the prefix; First throws if none does. Callers end
        ' the prefix with "_", so a joint id cannot match a longer id that starts with the same
        ' digits.
        Return panel.Controls.OfType(Of CheckBox)().First(Function(c) c.Name.StartsWith(empieza))
    End Function

    <Fact>
    Public Sub T3d_T3l_T3m_ver_la_remesa_aceptar_un_ensayo_y_rechazar_otro()
        Dim iso = NuevoIsometrico()
        Dim aceptada = NuevaUnion(iso, "1")
        Dim rechazada = NuevaUnion(iso, "2")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        ' Two test-16 lines in one laboratory batch: one will be accepted and one rejected.
        Dim lineas = {NuevaLinea(remesa, iso, aceptada, 16), NuevaLinea(remesa, iso, rechazada, 16)}
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto) VALUES (@p0, @p1)", "INF" & marca, asunto)
        Dim informe = CInt(Valor("SELECT id_informe FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        f.ComboBox54.SelectedValue = informe
        ' Button55 draws the batch's lines with their accept and reject boxes in Panel4.
        f.Button55.PerformClick()
        Esperar()
        ' OnClick is the protected method behind a click, invoked by name so the box's click
        ' handler runs.
        Invocar(CasillaDe(f.Panel4, "aceptado_16_" & aceptada & "_"), "OnClick", EventArgs.Empty)
        Esperar()
        Invocar(CasillaDe(f.Panel4, "NOaceptado_16_" & rechazada & "_"), "OnClick", EventArgs.Empty)
        Esperar()
        ' Each tuple is (joint, batch line, expected result), so both outcomes are checked the
        ' same way.
        For Each caso In {(aceptada, lineas(0), 1), (rechazada, lineas(1), 0)}
            Dim fila = Filas("SELECT id_ensayo, id_informe, Resultado, id_linea_remesa, fecha_modificacion FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0", caso.Item1).Rows(0)
            Assert.Equal(16, CInt(fila("id_ensayo")))
            Assert.Equal(informe, CInt(fila("id_informe")))
            Assert.Equal(caso.Item3, CInt(fila("Resultado")))
            Assert.Equal(caso.Item2, CInt(fila("id_linea_remesa")))
            ' The result's date is the batch's test date, not today.
            Assert.Equal(New Date(2030, 2, 3), CDate(fila("fecha_modificacion")))
            Assert.Equal(1, CInt(Valor("SELECT realizado FROM gstpr_calidad_datos_remesa WHERE id_ensayo_union = @p0", caso.Item2)))
        Next
        ' Contains("aceptado_16_") also matches "NOaceptado_16_", so no box of either kind may
        ' remain after both answers.
        Assert.DoesNotContain(f.Panel4.Controls.OfType(Of CheckBox)(), Function(c) c.Name.Contains("aceptado_16_"))
    End Sub

    <Fact>
    Public Sub T3l_aceptar_una_union_con_dos_resultados_no_liberados_anade_un_solo_resultado()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        NuevaLinea(remesa, iso, union, 1)
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto) VALUES (@p0, @p1)", "INF" & marca, asunto)
        Dim informe = CInt(Valor("SELECT id_informe FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        ' two earlier RX ATT results of the joint, rejected (revisions 1 and 2)
        Ejecutar("INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, liberado, id_revision_realizacion) VALUES (1, @p0, @p1, 0, 0, 1), (1, @p0, @p1, 0, 0, 2)",
                 informe, union)
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        f.ComboBox54.SelectedValue = informe
        f.Button55.PerformClick()
        Esperar()
        Invocar(CasillaDe(f.Panel4, "aceptado_1_" & union & "_"), "OnClick", EventArgs.Empty)
        Esperar()
        ' Accepting must add one result, not one per earlier result. Its revision, 3, is one above
        ' the two earlier ones.
        Dim nuevos = Filas("SELECT id_revision_realizacion FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0 AND Resultado = 1", union)
        Assert.Equal(1, nuevos.Rows.Count)
        Assert.Equal(3, CInt(nuevos.Rows(0)("id_revision_realizacion")))
    End Sub

    <Fact>
    Public Sub T3l_aceptar_varias_con_A_no_toma_la_fecha_de_soldadura_de_la_union_anterior()
        Dim iso = NuevoIsometrico()
        Dim tarde = NuevaUnion(iso, "1")
        Dim union = NuevaUnion(iso, "2")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        NuevaLinea(remesa, iso, tarde, 1)
        NuevaLinea(remesa, iso, union, 1)
        ' The report is linked to the batch, and the batch's test date is the cut-off the welding
        ' dates are compared against.
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto, id_remesa) VALUES (@p0, @p1, @p2)", "INF" & marca, asunto, remesa)
        Dim informe = CInt(Valor("SELECT id_informe FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        ' the first joint welded after the test date, the second before it and with an earlier rejected RX ATT result
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, fecha_soldado) VALUES (@p0, '2030-03-01'), (@p1, '2030-01-01')", tarde, union)
        Ejecutar("INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, liberado, id_revision_realizacion) VALUES (1, @p0, @p1, 0, 0, 1)", informe, union)
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        f.ComboBox54.SelectedValue = informe
        f.Button55.PerformClick()
        Esperar()
        CasillaDe(f.Panel4, "circckbox_" & tarde & "_union_").Checked = True
        CasillaDe(f.Panel4, "circckbox_" & union & "_union_").Checked = True
        ' The Label159 click enters A for every ticked joint. The late joint must get no result,
        ' even though the joint handled just before it has an earlier welding date.
        Invocar(f, "Label159_Click", f.Label159, EventArgs.Empty)
        Esperar()
        Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0", tarde)))
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0 AND Resultado = 1", union)))
    End Sub

    <Fact>
    Public Sub J1_1_consultar_las_uniones_de_una_remesa()
        Dim iso = NuevoIsometrico()
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3))
        NuevaLinea(remesa, iso, u1, 16)
        ' The lines are inserted as 16, 1, 16, so the panel has to group them by test.
        NuevaLinea(remesa, iso, u2, 1)   ' lines saved ungrouped by test
        NuevaLinea(remesa, iso, u2, 16)
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        f.Button34.PerformClick()
        Esperar()
        ' one header a test, in test order, with its joints under it
        Dim controles = f.Panel4.Controls.Cast(Of Control)().OrderBy(Function(c) c.Top).ToList()
        ' Panel4's controls, sorted by top, show one header per test: "Visual" then "RxATT".
        Assert.Equal({"Visual", "RxATT"}, controles.OfType(Of Label)().Select(Function(l) l.Text).ToArray())
        ' Joint boxes are named with the joint id as the second "_" field, so splitting the name
        ' recovers the id.
        Assert.Equal({u1, u2, u2}, controles.Where(Function(c) c.Name.Contains("_union_")).Select(Function(c) CInt(c.Name.Split("_"c)(1))).ToArray())
    End Sub

    <Fact>
    Public Sub T3p_mover_lineas_a_otra_remesa()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        Dim otra = NuevaRemesa("R2" & marca, New Date(2030, 2, 4))
        Dim linea = NuevaLinea(remesa, iso, union, 16)
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        f.Button55.PerformClick()
        Esperar()
        ' The line is ticked in the batch panel; ComboBox64 and Button26 move it to the other
        ' batch.
        CasillaDe(f.Panel4, "circckbox_" & union & "_union_").Checked = True
        f.ComboBox64.SelectedValue = otra
        f.Button26.PerformClick()
        Esperar()
        Assert.Equal(otra, CInt(Valor("SELECT remesa FROM gstpr_calidad_datos_remesa WHERE id_ensayo_union = @p0", linea)))
    End Sub

    <Fact>
    Public Sub T3b_T3g_buscar_remesas_informes_y_carpetas_por_palabras()
        Dim remesa = NuevaRemesa("AB-" & marca, New Date(2030, 2, 3))
        NuevaRemesa("CD-" & marca, New Date(2030, 2, 4))
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto) VALUES (@p0, @p2), (@p1, @p2)", "AB-INF" & marca, "CD-INF" & marca, asunto)
        Ejecutar("INSERT INTO gstpr_ubicacion_carpetas (carpeta, id_asunto, completa) VALUES (@p0, @p2, 0), (@p1, @p2, 0)", "AB-CARP" & marca, "CD-CARP" & marca, asunto)
        Dim informe = CInt(Valor("SELECT id_informe FROM gstpr_iso_informe WHERE informe = @p0", "AB-INF" & marca))
        Dim carpeta = CInt(Valor("SELECT id_carpeta FROM gstpr_ubicacion_carpetas WHERE carpeta = @p0", "AB-CARP" & marca))
        Dim f = AbrirEnsayos()
        ' The same two-word search runs on batches, reports and folders; each list must keep only
        ' its "AB-" row of this run.
        f.ComboBox22.Text = "AB " & marca
        f.Button56.PerformClick()
        f.ComboBox54.Text = "AB " & marca
        f.Button58.PerformClick()
        f.ComboBox14.Text = "AB " & marca
        f.Button60.PerformClick()
        Esperar()
        Assert.Equal({remesa}, CType(f.ComboBox22.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id_remesa"))).ToArray())
        Assert.Equal({informe}, CType(f.ComboBox54.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id_informe"))).ToArray())
        Assert.Equal({carpeta}, CType(f.ComboBox14.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id_carpeta"))).ToArray())
    End Sub

    <Fact>
    Public Sub T3j_desglose_de_un_informe_con_un_ensayo_aceptado_y_otro_rechazado()
        Dim iso = NuevoIsometrico()
        Dim aceptada = NuevaUnion(iso, "1")
        Dim rechazada = NuevaUnion(iso, "2")
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto, fecha) VALUES (@p0, @p1, @p2)", "INF" & marca, asunto, New Date(2030, 2, 3))
        Dim informe = CInt(Valor("SELECT id_informe FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        ' One released accepted test-16 result and one rejected test-1 result filed under sector
        ' "S1".
        Ejecutar("INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, liberado, sector) VALUES (16, @p0, @p1, 1, 1, NULL), (1, @p0, @p2, 0, 0, @p3)",
                 informe, aceptada, rechazada, "S1")
        Dim f = AbrirEnsayos()
        ' Picks the report in ComboBox54 before Button12 opens its breakdown.
        Elige(f.ComboBox54, informe)
        f.Button12.PerformClick()
        Esperar()
        ' The breakdown opens on TabPage8 of the inner tab control.
        Assert.Same(f.TabPage8, f.TabControl2.SelectedTab)
        For Each caso In {(aceptada, 16, True), (rechazada, 1, False)}
            Dim a = CasillaDe(f.Panel4, "aceptado_" & caso.Item2 & "_" & caso.Item1 & "_")
            Dim na = CasillaDe(f.Panel4, "NOaceptado_" & caso.Item2 & "_" & caso.Item1 & "_")
            Assert.Equal(caso.Item3, a.Checked)
            Assert.Equal(Not caso.Item3, na.Checked)
            ' Both boxes are read-only in the breakdown: neither may be enabled.
            Assert.False(a.Enabled OrElse na.Enabled)
        Next
        ' The sector label shows the sector with an "(N/A)" suffix and the leading spaces asserted
        ' here.
        Assert.Equal({"     S1(N/A)"}, f.Panel4.Controls.OfType(Of Label)().Where(Function(l) l.Name.StartsWith("etiqueta_")).Select(Function(l) l.Text).ToArray())
    End Sub

    Private Function AbrirProduccion(iso As Integer) As Isometrico
        Dim f = Abrir()
        ' Opens the production tab, clears the messages raised while loading, then selects the
        ' drawing.
        f.TabControl1.SelectedTab = f.TabPage2
        Esperar()
        Mensajes.Clear()
        Return Seleccionar(f, iso)
    End Function

    <Fact>
    Public Sub T2a_panel_de_produccion_del_isometrico()
        Dim iso = NuevoIsometrico()
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        ' Only joint u1 is fitted and welded: its box is drawn in red text and u2's in black.
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, armado1, fecha_armado, soldado1, fecha_soldado) VALUES (@p0, @p1, '2026-01-10', @p1, '2026-01-11')", u1, empleado)
        Dim f = AbrirProduccion(iso)
        Dim soldada = CasillaDe(f.Panel5, "remesauni_" & u1 & "_union_")
        Dim pendiente = CasillaDe(f.Panel5, "remesauni_" & u2 & "_union_")
        Assert.Equal(Color.Red, soldada.ForeColor)
        Assert.Equal(Color.Black, pendiente.ForeColor)
        ' The fitter list must contain the test employee.
        Assert.Equal(empleado, CInt(CType(f.ComboBox61.DataSource, DataTable).Rows.Cast(Of DataRow).First(Function(r) CInt(r("cod_empleado")) = empleado)("cod_empleado")))
    End Sub

    <Fact>
    Public Sub T2b_T2c_anotar_y_guardar_el_armado()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Dim f = AbrirProduccion(iso)
        CasillaDe(f.Panel5, "remesauni_" & union & "_union_").Checked = True
        f.ComboBox61.SelectedValue = empleado
        f.DateTimePicker24.Value = New Date(2026, 4, 7)
        ' Button30 adds the ticked joint with employee and date to the pending grid; Button31
        ' saves it.
        f.Button30.PerformClick()
        Esperar()
        Assert.Equal(1, f.DataGridView17.Rows.Count)
        f.Button31.PerformClick()
        Esperar()
        Dim fila = Filas("SELECT armado1, fecha_armado, soldado1, fecha_soldado FROM gstpr_iso_produccion WHERE id_union = @p0", union).Rows(0)
        Assert.Equal(empleado, CInt(fila("armado1")))
        Assert.Equal(New Date(2026, 4, 7), CDate(fila("fecha_armado")))
        ' Saving a fitting must not set a welding date.
        Assert.True(IsDBNull(fila("fecha_soldado")))
    End Sub

    <Fact>
    Public Sub T2c_guardar_el_armado_de_una_repeticion_no_toca_el_de_la_union_original()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        ' A repetition of the joint, whose production row is told apart by id_cod_repeticion.
        Ejecutar("INSERT INTO gstpr_iso_repeticion_ensayos (id_union, cod_repeticion) VALUES (@p0, 1)", union)
        Dim repeticion = CInt(Valor("SELECT MAX(id_repeticion) FROM gstpr_iso_repeticion_ensayos WHERE id_union = @p0", union))
        ' the original joint fitted and welded, its repetition fitted only
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, armado1, fecha_armado, soldado1, fecha_soldado, id_cod_repeticion) VALUES (@p0, @p1, '2026-01-10', @p1, '2026-01-11', NULL), (@p0, @p1, '2026-03-02', NULL, NULL, @p2)",
                 union, empleado, repeticion)
        Dim f = AbrirProduccion(iso)
        CasillaDe(f.Panel5, "remesauni_" & union & "_union_").Checked = True
        f.ComboBox61.SelectedValue = empleado
        f.DateTimePicker24.Value = New Date(2026, 4, 7)
        f.Button30.PerformClick()
        Esperar()
        f.Button31.PerformClick()
        Esperar()
        ' The save goes to the repetition's row, and the original row keeps its own fitting date.
        Assert.Equal(New Date(2026, 4, 7), CDate(Valor("SELECT fecha_armado FROM gstpr_iso_produccion WHERE id_union = @p0 AND id_cod_repeticion = @p1", union, repeticion)))
        Assert.Equal(New Date(2026, 1, 10), CDate(Valor("SELECT fecha_armado FROM gstpr_iso_produccion WHERE id_union = @p0 AND id_cod_repeticion IS NULL", union)))
    End Sub

    <Fact>
    Public Sub T2d_coladas_y_WPS_de_las_uniones()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, armado1) VALUES (@p0, @p1)", union, empleado)
        ' a heat and a WPS listed before the test's own ones (see NuevoCircuito)
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada) VALUES (@p0), (@p1)", "COL0" & marca, "COL" & marca)
        Dim colada = CInt(Valor("SELECT MAX(id_colada) FROM gstpr_calidad_coladas WHERE colada = @p0", "COL" & marca))
        ' Links both heats to the asunto. @p0 - 1 is the filler's id, which holds because both
        ' heats came from one insert with consecutive ids.
        Ejecutar("INSERT INTO gstpr_calidad_coladas_asunto (id_colada, id_asunto) VALUES (@p0 - 1, @p1), (@p0, @p1)", colada, asunto)
        Ejecutar("INSERT INTO gstpr_calidad_wps (procedimiento) VALUES (@p0), (@p1)", "WPS0" & marca, "WPS" & marca)
        Dim wps = CInt(Valor("SELECT MAX(id_wps) FROM gstpr_calidad_wps WHERE procedimiento = @p0", "WPS" & marca))
        Dim f = AbrirProduccion(iso)
        CasillaDe(f.Panel5, "remesauni_" & union & "_union_").Checked = True
        f.ComboBox32.SelectedValue = colada
        f.ComboBox33.SelectedValue = colada
        f.ComboBox34.SelectedValue = wps
        ' Button16 writes the first heat onto the joint, and the filler heat and WPS onto its
        ' production row.
        f.Button16.PerformClick()
        Esperar()
        Assert.Equal(colada, CInt(Valor("SELECT colada1 FROM gstpr_iso_union WHERE id_union = @p0", union)))
        Dim fila = Filas("SELECT material_aporte, id_wps FROM gstpr_iso_produccion WHERE id_union = @p0", union).Rows(0)
        Assert.Equal(colada, CInt(fila("material_aporte")))
        Assert.Equal(wps, CInt(fila("id_wps")))
    End Sub

    <Fact>
    Public Sub T5b_modificar_un_circuito()
        Dim circ = NuevoCircuito()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        ' Through Elegir, so the circuit's data loads even when it is already the selected entry.
        Elegir(f, f.ComboBox35, circ, "ComboBox35_SelectedIndexChanged")
        f.TextBox42.Text = "25 bar"
        ' RadioButton29_0 stores test type 0, and the modifying employee is saved as usuario.
        f.RadioButton29_0.Checked = True
        f.Button13.PerformClick()
        Esperar()
        Dim fila = Filas("SELECT presion, tipo_prueba, usuario FROM gstpr_calidad_circuitos WHERE id_circuito = @p0", circ).Rows(0)
        Assert.Equal("25 bar", CStr(fila("presion")))
        Assert.Equal(0, CInt(fila("tipo_prueba")))
        Assert.Equal(empleado, CInt(fila("usuario")))
    End Sub

    <Fact>
    Public Sub T5c_ver_un_circuito_con_sus_uniones()
        Dim circ = NuevoCircuito()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Ejecutar("UPDATE gstpr_iso_union SET id_circuito = @p0 WHERE id_union = @p1", circ, union)
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        Elegir(f, f.ComboBox35, circ, "ComboBox35_SelectedIndexChanged")
        ' The circuit's joints are drawn as checkboxes in Panel2, named with the joint id.
        Assert.Contains(f.Panel2.Controls.OfType(Of CheckBox)(), Function(c) c.Name.Contains(CStr(union)))
    End Sub

    <Fact>
    Public Sub T5c_el_resultado_liberado_de_otra_union_no_libera_la_union()
        Dim circ = NuevoCircuito()
        Dim iso = NuevoIsometrico()
        Dim pendiente = NuevaUnion(iso, "1")
        Dim liberada = NuevaUnion(iso, "2")
        Ejecutar("UPDATE gstpr_iso_union SET id_circuito = @p0 WHERE id_union IN (@p1, @p2)", circ, pendiente, liberada)
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3))
        NuevaLinea(remesa, iso, pendiente, 1)
        NuevaLinea(remesa, iso, liberada, 1)
        ' Only the second joint has a released result.
        Ejecutar("INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_union, Resultado, liberado) VALUES (1, @p0, 1, 1)", liberada)
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        Elegir(f, f.ComboBox35, circ, "ComboBox35_SelectedIndexChanged")
        ' A joint with a required test and no released result of its own stays red, while the
        ' released one is cyan. A result of another joint must not release it.
        Assert.Equal(Color.Red, CasillaDe(f.Panel2, "circckbox_" & pendiente & "_union_" & iso & "_").BackColor)
        Assert.Equal(Color.Cyan, CasillaDe(f.Panel2, "circckbox_" & liberada & "_union_" & iso & "_").BackColor)
    End Sub

    <Fact>
    Public Sub J1_4_subir_pdfs_de_un_informe_por_SFTP()
        ' Two reports, so the test one, the highest id, is not the list's first entry.
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto) VALUES (@p0, @p1), (@p2, @p1)", "INF0" & marca, asunto, "INF" & marca)
        Dim informe = CInt(Valor("SELECT MAX(id_informe) FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "acta" & marca & ".pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4 " & marca)
        Dim f = AbrirEnsayos()
        f.ComboBox54.SelectedValue = informe
        f.TabControl2.SelectedTab = f.TabPage11
        Esperar()
        ' the file as "Añadir" (Button15) queues it from its open-file dialog
        f.ListBox1.Items.Add(pdf)
        ' first while another program holds the file: the error is shown and the report keeps no upload
        Using abierto As New IO.FileStream(pdf, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            f.Button32.PerformClick()
            Esperar()
        End Using
        ' Assert.Single returns the only message, which must name the locked file.
        Assert.Contains(pdf, Assert.Single(Mensajes))
        Assert.True(IsDBNull(Valor("SELECT id_upload FROM gstpr_iso_informe WHERE id_informe = @p0", informe)))
        ' The same queued file, now unlocked, uploads.
        f.Button32.PerformClick()
        Esperar()
        Dim subida = CInt(Valor("SELECT id_upload FROM gstpr_iso_informe WHERE id_informe = @p0", informe))
        Try
            ' The uploads row records extension, uploader and file type, and the copy on the
            ' server must hold the same text.
            Dim fila = Filas("SELECT extension, id_estado, id_empleado_upload, id_tipo_fichero FROM uploads WHERE id = @p0", subida).Rows(0)
            Assert.Equal("pdf", CStr(fila("extension")))
            Assert.Equal(empleado, CInt(fila("id_empleado_upload")))
            Assert.Equal(45, CInt(fila("id_tipo_fichero")))
            Assert.Equal("%PDF-1.4 " & marca, IO.File.ReadAllText("/var/www/html/portal/uploads/ficheros/" & subida & ".pdf"))
            Assert.Contains("Los archivos seleccionados han sido subidos", Mensajes)
        Finally
            ' The upload row, server copy and local file are outside Dispose's reach and are
            ' removed here.
            Ejecutar("DELETE FROM uploads WHERE id = @p0", subida)
            IO.File.Delete("/var/www/html/portal/uploads/ficheros/" & subida & ".pdf")
            IO.File.Delete(pdf)
        End Try
    End Sub

    <Fact>
    Public Sub J1_5_subir_un_pdf_al_informe_por_SFTP()
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto) VALUES (@p0, @p1), (@p2, @p1)", "INF0" & marca, asunto, "INF" & marca)
        Dim informe = CInt(Valor("SELECT MAX(id_informe) FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "acta" & marca & ".pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4 " & marca)
        Dim f = AbrirEnsayos()
        f.ComboBox54.SelectedValue = informe
        ' first while another program holds the file: the error is shown and the report keeps no upload
        Using abierto As New IO.FileStream(pdf, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            ' The file is queued for the form's file dialog before each click, because each click
            ' opens the dialog again.
            WeldingBookTests.ElegirFichero(pdf)
            f.Button38.PerformClick()
            Esperar()
        End Using
        Assert.Contains(pdf, Assert.Single(Mensajes))
        Assert.True(IsDBNull(Valor("SELECT id_upload FROM gstpr_iso_informe WHERE id_informe = @p0", informe)))
        WeldingBookTests.ElegirFichero(pdf)
        f.Button38.PerformClick()
        Esperar()
        Dim subida = CInt(Valor("SELECT id_upload FROM gstpr_iso_informe WHERE id_informe = @p0", informe))
        Try
            Assert.Equal(empleado, CInt(Valor("SELECT id_empleado_upload FROM uploads WHERE id = @p0 AND extension = 'pdf' AND id_tipo_fichero = 45", subida)))
            Assert.Equal("%PDF-1.4 " & marca, IO.File.ReadAllText("/var/www/html/portal/uploads/ficheros/" & subida & ".pdf"))
            Assert.Contains("Los archivos seleccionados han sido subidos", Mensajes)
        Finally
            Ejecutar("DELETE FROM uploads WHERE id = @p0", subida)
            IO.File.Delete("/var/www/html/portal/uploads/ficheros/" & subida & ".pdf")
            IO.File.Delete(pdf)
        End Try
    End Sub

    ''' <summary>
    ''' A support picture where the program reads it: C:\temporal\ of the build folder (C:/temporal/ under Mono).
    ''' </summary>
    Friend Sub ImagenTemporal(nombre As String)
        ' A 4×4 PNG is enough for the picture box to load; the folder is created first if missing.
        Dim png As New Bitmap(4, 4)
        IO.Directory.CreateDirectory("C:/temporal")
        png.Save("C:/temporal/" & nombre, Imaging.ImageFormat.Png)
    End Sub

    ''' <summary>The catalogue a support picks from: engineering, standard, class, standard support, variant, delegation.</summary>
    Friend Function CatalogoSoportes() As Dictionary(Of String, Integer)
        ' Builds one chain: engineering, standard, class, two standard supports, two variants of
        ' the second support, two delegations. Each entry is read back as the table's highest id,
        ' which is the second of each pair.
        Dim ids As New Dictionary(Of String, Integer)
        Ejecutar("INSERT INTO gstpr_iso_ing_ingenierias (ingenieria) VALUES (@p0)", "ING" & marca)
        ids("ing") = CInt(Valor("SELECT MAX(id_ingenieria) FROM gstpr_iso_ing_ingenierias"))
        Ejecutar("INSERT INTO gstpr_iso_ing_standar_ingenieria (nombre, id_ingenieria) VALUES (@p0, @p1)", "STD" & marca, ids("ing"))
        ids("std") = CInt(Valor("SELECT MAX(id_standar_ingenieria) FROM gstpr_iso_ing_standar_ingenieria"))
        Ejecutar("INSERT INTO gstpr_iso_ing_clases_standar_ing (clase, id_standar) VALUES (@p0, @p1)", "CLA" & marca, ids("std"))
        ids("clase") = CInt(Valor("SELECT MAX(id_clases_standar_soportes) FROM gstpr_iso_ing_clases_standar_ing"))
        ' Two supports in one insert; the returned one is "ZB…", the second.
        Ejecutar("INSERT INTO gstpr_iso_ing_soportes_standar (nombre_soporte, indice_soporte, id_clase) VALUES (@p0, @p1, @p2), (@p3, @p4, @p2)", "ZA" & marca, "1" & marca, ids("clase"), "ZB" & marca, "2" & marca)
        ids("soporte") = CInt(Valor("SELECT MAX(id_soporte_ingenieria) FROM gstpr_iso_ing_soportes_standar"))
        Ejecutar("INSERT INTO gstpr_iso_ing_variante_soportes (id_soporte, nombre) VALUES (@p0, @p1), (@p0, @p2)", ids("soporte"), "V0" & marca, "V" & marca)
        ids("variante") = CInt(Valor("SELECT MAX(id_variante_soporte) FROM gstpr_iso_ing_variante_soportes"))
        ' Two delegations, so the test one is not first in the list.
        Ejecutar("INSERT INTO delegaciones (delegacion, cod_tipo, id_empresa) VALUES (@p0, 'Delegacion', 1), (@p1, 'Delegacion', 1)", "ZD0" & marca, "ZD" & marca)
        ids("delegacion") = CInt(Valor("SELECT MAX(id_delegacion) FROM delegaciones"))
        Return ids
    End Function

    Friend Sub BorrarCatalogoSoportes(ids As Dictionary(Of String, Integer))
        ' Removes the chain child first: variants, supports of the class, the class, the standard,
        ' the engineering.
        Ejecutar("DELETE FROM gstpr_iso_ing_variante_soportes WHERE id_soporte = @p0", ids("soporte"))
        Ejecutar("DELETE FROM gstpr_iso_ing_soportes_standar WHERE id_clase = @p0", ids("clase"))
        Ejecutar("DELETE FROM gstpr_iso_ing_clases_standar_ing WHERE id_clases_standar_soportes = @p0", ids("clase"))
        Ejecutar("DELETE FROM gstpr_iso_ing_standar_ingenieria WHERE id_standar_ingenieria = @p0", ids("std"))
        Ejecutar("DELETE FROM gstpr_iso_ing_ingenierias WHERE id_ingenieria = @p0", ids("ing"))
        ' "ZD%" plus the mark matches both "ZD0…" and "ZD…".
        Ejecutar("DELETE FROM delegaciones WHERE delegacion LIKE @p0", "ZD%" & marca)
    End Sub

    Private Function AbrirSoportes(iso As Integer) As Isometrico
        Dim f = Seleccionar(Abrir(), iso)
        f.TabControl1.SelectedTab = f.TabPage15
        ' A longer wait, for the support tab's loading.
        Esperar(1500)
        Return f
    End Function

    <Fact>
    Public Sub J5_7_guardar_un_soporte_de_proyecto_y_su_revision()
        Dim ids = CatalogoSoportes()
        ' a spare element row of the support first, so the element's id differs from its type's id
        Ejecutar("INSERT INTO gstpr_iso_ing_elementos_soporte (id_elemento_soporte, id_soporte_standart) SELECT GREATEST(MAX(id_tipo_elemento), (SELECT MAX(id_elemento_soporte) FROM gstpr_iso_ing_elementos_soporte)) + 2, @p0 FROM gstpr_iso_ing_tipos_elementos_soportes", ids("soporte"))
        Dim elemento = PlantillaSoporte(ids, diametro, "UPN80", 12.5D)
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        Dim union = NuevaUnion(iso, "2")
        Try
            Dim f = AbrirSoportes(iso)
            ' Poner, so the diameter is really picked before the support is chosen.
            Poner(f.ComboBox83, diametro)
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            f.ComboBox84.SelectedValue = ids("variante")
            f.ComboBox83.SelectedValue = diametro
            f.ComboBox85.SelectedValue = ids("delegacion")
            f.ComboBox88.SelectedValue = union
            f.ComboBox92.Text = "SOP" & marca
            f.TextBox59.Text = "12,5"
            ' Button76 saves the support, revision 0, with the picked variant, diameter,
            ' delegation, joint and weight.
            f.Button76.PerformClick()
            Esperar()
            Assert.Contains("El soporte se ha guardado", Mensajes)
            Dim fila = Filas("SELECT id_soporte, id_soporte_standart, id_variante, id_diametro_ppal, id_delegacion, id_codigo_union, peso, revision_del_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0", "SOP" & marca).Rows(0)
            Assert.Equal(ids("soporte"), CInt(fila("id_soporte_standart")))
            Assert.Equal(ids("variante"), CInt(fila("id_variante")))
            Assert.Equal(diametro, CInt(fila("id_diametro_ppal")))
            Assert.Equal(ids("delegacion"), CInt(fila("id_delegacion")))
            Assert.Equal(union, CInt(fila("id_codigo_union")))
            Assert.Equal(12.5D, CDec(fila("peso")))
            Assert.Equal(0, CInt(fila("revision_del_soporte")))
            ' the element's values are stored under the element's id, and the saved support shows its element again
            Assert.Equal(elemento, CInt(Valor("SELECT id_elemento FROM gstpr_iso_sop_datos_soportes_proyecto WHERE id_soporte_proyecto = @p0", fila("id_soporte"))))
            Assert.Equal(12.5D, Decimal.Parse(f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.EndsWith("_L")).Text))
            ' saved again under the same name: a revision that takes the old row's place
            f.Button76.PerformClick()
            Esperar()
            Dim revisiones = Filas("SELECT id_soporte, revision_del_soporte, id_origen, fecha_elimina FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0 ORDER BY id_soporte", "SOP" & marca)
            Assert.Equal(2, revisiones.Rows.Count)
            Assert.False(IsDBNull(revisiones.Rows(0)("fecha_elimina")))
            Assert.Equal(1, CInt(revisiones.Rows(1)("revision_del_soporte")))
            Assert.Equal(CInt(fila("id_soporte")), CInt(revisiones.Rows(1)("id_origen")))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_sop_datos_soportes_proyecto WHERE id_soporte_proyecto IN (SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE id_isometrico = @p0)", iso)
            BorrarPlantillaSoporte(ids)
            BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_13_J5_14_orden_de_fabricacion_con_soldador_y_tubero()
        Dim ids = CatalogoSoportes()
        Dim iso = NuevoIsometrico()
        ' A second employee to serve as pipe fitter, removed in Finally.
        Dim tubero = empleado + 1
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo) VALUES (@p0, 'Luis', 'Pérez', @p1)", tubero, "Luis Pérez " & marca)
        ' A filler support is inserted first, so the test support is not the first in the list.
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte, id_soporte_standart, id_variante, id_diametro_ppal, peso) VALUES (@p0, @p1, 0, @p2, @p3, @p4, 10), (@p5, @p1, 0, @p2, @p3, @p4, 10)",
                 "SOP0" & marca, iso, ids("soporte"), ids("variante"), diametro, "SOP" & marca)
        Dim soporte = CInt(Valor("SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0", "SOP" & marca))
        ' an earlier contract, ended 30 days ago, starts on the date of the pipe fitter's latest contract
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta, f_baja) VALUES (@p0, '2019-01-01', DATE_SUB(CURDATE(), INTERVAL 30 DAY)), (@p0, '2020-01-01', NULL), (@p1, '2019-01-01', NULL)", empleado, tubero)
        Try
            Dim f = AbrirSoportes(iso)
            f.ComboBox92.SelectedValue = soporte
            Esperar()
            ' each employee is listed once, on the latest contract of his own
            Assert.Equal(1, f.ComboBox86.Items.Cast(Of DataRowView)().Count(Function(r) CInt(r("codigo")) = empleado))
            Assert.Equal(1, f.ComboBox87.Items.Cast(Of DataRowView)().Count(Function(r) CInt(r("codigo")) = empleado))
            Poner(f.ComboBox86, empleado)
            Poner(f.ComboBox87, tubero)
            f.DateTimePicker17.Value = New Date(2027, 3, 4)
            f.Button78.PerformClick()
            Esperar()
            Dim fila = Filas("SELECT id_orden_fabricacion_soportes, id_soldador, id_tubero, fecha_fabricacion_programada, facturable FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte = @p0", soporte).Rows(0)
            Assert.Equal(empleado, CInt(fila("id_soldador")))
            Assert.Equal(tubero, CInt(fila("id_tubero")))
            Assert.Equal("2027-03-04", CStr(fila("fecha_fabricacion_programada")))
            Assert.Equal("SI en fabricación", CStr(fila("facturable")))
            ' the order shown again puts each person back in the combo it came from
            f.ComboBox86.SelectedValue = tubero
            f.ComboBox87.SelectedValue = empleado
            ' Through Elegir, so the order's handler runs even if the list index stays.
            Elegir(f, f.ComboBox94, CInt(fila("id_orden_fabricacion_soportes")), "ComboBox94_SelectedIndexChanged")
            Assert.Equal(empleado, CInt(f.ComboBox86.SelectedValue))
            Assert.Equal(tubero, CInt(f.ComboBox87.SelectedValue))
            Assert.Equal(New Date(2027, 3, 4), f.DateTimePicker17.Value.Date)
        Finally
            Ejecutar("DELETE FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte IN (SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE id_isometrico = @p0)", iso)
            Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado IN (@p0, @p1)", empleado, tubero)
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", tubero)
            BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_7_una_revision_rehace_la_orden_de_fabricacion()
        Dim ids = CatalogoSoportes()
        Dim iso = NuevoIsometrico()
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte, id_soporte_standart, id_variante, id_diametro_ppal, peso) VALUES (@p0, @p1, 0, @p2, @p3, @p4, 10), (@p5, @p1, 0, @p2, @p3, @p4, 10)",
                 "SOP0" & marca, iso, ids("soporte"), ids("variante"), diametro, "SOP" & marca)
        Dim soporte = CInt(Valor("SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0", "SOP" & marca))
        ' An existing order on the support.
        Ejecutar("INSERT INTO gstpr_iso_sop_orden_fabricacion (id_soporte, fecha_fabricacion_programada, facturable) VALUES (@p0, '2027-05-06', 'SI en fabricación')", soporte)
        Try
            Dim f = AbrirSoportes(iso)
            f.ComboBox92.SelectedValue = soporte
            Esperar()
            f.ComboBox94.SelectedValue = CInt(Valor("SELECT id_orden_fabricacion_soportes FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte = @p0", soporte))
            Esperar()
            ' Saving a new revision must cancel the old order and give the new revision an order
            ' with the same programmed date.
            f.Button76.PerformClick()
            Esperar()
            Assert.Contains("El soporte se ha guardado", Mensajes)
            Dim nuevo = CInt(Valor("SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0 AND revision_del_soporte = 1", "SOP" & marca))
            Assert.False(IsDBNull(Valor("SELECT fecha_cancelacion_fabricacion FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte = @p0", soporte)))
            Assert.Equal("2027-05-06", CStr(Valor("SELECT fecha_fabricacion_programada FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte = @p0", nuevo)))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte IN (SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE id_isometrico = @p0)", iso)
            BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    ''' <summary>
    ''' The template of the catalogue's support and variant for one main diameter: one element of a new type with its
    ''' variable L, a profile of the prontuario and its dimension row. Returns the element's id.
    ''' </summary>
    Friend Function PlantillaSoporte(ids As Dictionary(Of String, Integer), diam As Integer, perfil As String, largo As Decimal) As Integer
        ' Creates a new element type with variable L and a profile of 2.5 kg/m of that type. It
        ' then adds an element of two units for the catalogue's support and variant, and a
        ' dimension row setting L = largo for diameter diam.
        Ejecutar("INSERT INTO gstpr_iso_ing_tipos_elementos_soportes (tipo_elemento) VALUES (@p0)", "PERFIL" & marca)
        Dim tipo = CInt(Valor("SELECT MAX(id_tipo_elemento) FROM gstpr_iso_ing_tipos_elementos_soportes"))
        Ejecutar("INSERT INTO gstpr_iso_ing_variables_elementos_soporte (nombre_variable, id_tipo_elemento) VALUES ('L', @p0)", tipo)
        Ejecutar("INSERT INTO gstpr_iso_ing_prontuario (definicion, elemento, peso_G_Kg_m) VALUES (@p0, @p1, 2.5)", perfil & " " & marca, tipo)
        Dim prontuario = CInt(Valor("SELECT MAX(id_prontuario) FROM gstpr_iso_ing_prontuario"))
        Ejecutar("INSERT INTO gstpr_iso_ing_elementos_soporte (id_soporte_standart, id_variante, id_tipo_elemento, unidades) VALUES (@p0, @p1, @p2, 2)", ids("soporte"), ids("variante"), tipo)
        ' The highest element id of the new type is the element just added.
        Dim elemento = CInt(Valor("SELECT MAX(id_elemento_soporte) FROM gstpr_iso_ing_elementos_soporte WHERE id_tipo_elemento = @p0", tipo))
        Ejecutar("INSERT INTO gstpr_iso_ing_dimensiones_elementos_soportes (id_soporte, id_variante, id_elemento, id_diametro_ppal, id_elemento_soporte, id_prontuario, L) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                 ids("soporte"), ids("variante"), tipo, diam, elemento, prontuario, largo)
        Return elemento
    End Function

    Friend Sub BorrarPlantillaSoporte(ids As Dictionary(Of String, Integer))
        ' Dimension rows and elements are removed by support, and profiles by a definition ending
        ' in " " plus the mark.
        Ejecutar("DELETE FROM gstpr_iso_ing_dimensiones_elementos_soportes WHERE id_soporte = @p0", ids("soporte"))
        Ejecutar("DELETE FROM gstpr_iso_ing_elementos_soporte WHERE id_soporte_standart = @p0", ids("soporte"))
        Ejecutar("DELETE FROM gstpr_iso_ing_prontuario WHERE definicion LIKE @p0", "% " & marca)
        ' Variables before their types, found through the marked type name.
        Ejecutar("DELETE FROM gstpr_iso_ing_variables_elementos_soporte WHERE id_tipo_elemento IN (SELECT id_tipo_elemento FROM gstpr_iso_ing_tipos_elementos_soportes WHERE tipo_elemento = @p0)", "PERFIL" & marca)
        Ejecutar("DELETE FROM gstpr_iso_ing_tipos_elementos_soportes WHERE tipo_elemento = @p0", "PERFIL" & marca)
    End Sub

    <Fact>
    Public Sub J5_1_J5_2_catalogo_de_soportes_y_elegir_uno_con_su_dibujo_y_elementos()
        Dim ids = CatalogoSoportes()
        Dim iso = NuevoIsometrico()
        Dim linea = NuevaLinea()
        Ejecutar("UPDATE gstpr_iso_isometricos SET id_linea = @p0 WHERE id_isometrico = @p1", linea, iso)
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte) VALUES (@p0, @p1, 0)", "SOP" & marca, iso)
        Dim soporte = CInt(Valor("SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0", "SOP" & marca))
        ' The support's picture id is set to the asunto number, and a PNG of that name is written
        ' to the temp folder.
        Ejecutar("UPDATE gstpr_iso_ing_soportes_standar SET imagen = @p0 WHERE id_soporte_ingenieria = @p1", asunto, ids("soporte"))
        ImagenTemporal(asunto & ".png")
        Dim elemento = PlantillaSoporte(ids, diametro, "UPN80", 12.5D)
        Try
            Dim f = AbrirSoportes(iso)
            ' Reads the "codigo" ids from a combo's DataTable source.
            Dim codigos = Function(cb As ComboBox) CType(cb.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("codigo")))
            Assert.Contains(ids("soporte"), codigos(f.ComboBox78))
            Assert.Contains(ids("delegacion"), codigos(f.ComboBox85))
            Assert.Contains(soporte, codigos(f.ComboBox92))
            Assert.Contains(linea, codigos(f.ComboBox39))
            Assert.Contains(empleado, codigos(f.ComboBox86))
            Poner(f.ComboBox83, diametro)
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            Assert.NotNull(f.PictureBox4.Image)
            Assert.Equal(ids("clase"), CInt(f.ComboBox81.SelectedValue))
            Assert.Equal({"V0" & marca, "V" & marca}, CType(f.ComboBox84.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("nombre"))).ToArray())
            Assert.Equal("UPN80 " & marca, f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.EndsWith("_elemento")).Text)
            ' Each element's boxes in Panel28 are named from the element id; unit count 2 shows as
            ' "2,00".
            Assert.Equal("2,00", f.Panel28.Controls(elemento & "_TB_0_unidades").Text)
            Assert.Equal("12,50", f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.EndsWith("_L")).Text)
            Assert.Empty(Mensajes)
        Finally
            BorrarPlantillaSoporte(ids)
            BorrarCatalogoSoportes(ids)
            IO.File.Delete("C:/temporal/" & asunto & ".png")
        End Try
    End Sub

    <Fact>
    Public Sub J5_5_J5_8_otro_diametro_redibuja_sus_elementos()
        Dim ids = CatalogoSoportes()
        Dim iso = NuevoIsometrico()
        ' A second diameter, 6.6, whose template has a different profile and L = 30.
        Ejecutar("INSERT INTO gstpr_iso_diametros (diametro_pulgadas, diametro_centesimal, placas) VALUES (@p0, 6.6, 2)", "6" & marca)
        Dim otro = CInt(Valor("SELECT MAX(id_diametro) FROM gstpr_iso_diametros WHERE diametro_pulgadas = @p0", "6" & marca))
        PlantillaSoporte(ids, diametro, "UPN80", 12.5D)
        Dim elemento = PlantillaSoporte(ids, otro, "UPN120", 30D)
        Try
            Dim f = AbrirSoportes(iso)
            Poner(f.ComboBox83, diametro)
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            ' Through Elegir, so the redraw handler runs on the diameter change.
            Elegir(f, f.ComboBox83, otro, "ComboBox83_SelectedIndexChanged")
            Dim largo = f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.EndsWith("_L"))
            ' The L box now belongs to the second template's element.
            Assert.StartsWith(elemento & "_TB_", largo.Name)
            Assert.Equal("30,00", largo.Text)
            Assert.Equal("UPN120 " & marca, f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.EndsWith("_elemento")).Text)
            ' "+" draws the form again from the diameter's template: a value typed over is dropped
            largo.Text = "99"
            ' Button80 redraws from the diameter's template, so the typed 99 is lost.
            f.Button80.PerformClick()
            Assert.Equal("30,00", f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.EndsWith("_L")).Text)
        Finally
            BorrarPlantillaSoporte(ids)
            BorrarCatalogoSoportes(ids)
            Ejecutar("DELETE FROM gstpr_iso_diametros WHERE id_diametro = @p0", otro)
        End Try
    End Sub

    <Fact>
    Public Sub J5_15_lista_de_soportes_por_circuito()
        Dim ids = CatalogoSoportes()
        Dim circ = NuevoCircuito()
        Dim iso = NuevoIsometrico()
        Dim otro = NuevoIsometrico("OTRO-" & marca)
        ' Only the first drawing's joint is in the circuit, so only its support may be listed.
        Ejecutar("UPDATE gstpr_iso_union SET id_circuito = @p0 WHERE id_union = @p1", circ, NuevaUnion(iso, "1"))
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte, peso) VALUES (@p0, @p1, 0, 2), (@p2, @p3, 0, 3)", "SOP" & marca, iso, "SOPX" & marca, otro)
        Try
            Dim f = AbrirSoportes(iso)
            ' Through Elegir so the circuit handler runs, then RadioButton66 lists supports by
            ' circuit.
            Elegir(f, f.ComboBox26, circ, "ComboBox26_SelectedIndexChanged")
            f.RadioButton66.Checked = True
            Esperar()
            ' Distinct names, since a support can span several grid rows.
            Dim nombres = f.DataGridView15.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("nombre").Value)).Distinct().ToArray()
            Assert.Equal({"SOP" & marca}, nombres)
            Assert.Empty(Mensajes)
        Finally
            BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    ''' <summary>
    ''' Adds to the catalogue one element of the standard support (variant ids("variante")): two units of a 2,5 kg/m
    ''' profile with variables L and H. Its type id picks the weight formula, and 1-8 and 11 weigh a bar.
    ''' </summary>
    Private Sub ElementoDeSoporte(ids As Dictionary(Of String, Integer))
        ' The first id among 1..8 and 11 with no type row yet; First throws if all nine are taken.
        ids("tipo") = {1, 2, 3, 4, 5, 6, 7, 8, 11}.First(Function(n) Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_ing_tipos_elementos_soportes WHERE id_tipo_elemento = @p0", n)) = 0)
        Ejecutar("INSERT INTO gstpr_iso_ing_tipos_elementos_soportes (id_tipo_elemento, tipo_elemento) VALUES (@p0, @p1)", ids("tipo"), "BARRA" & marca)
        ' L is inserted before H, so MIN picks L and MAX picks H below.
        Ejecutar("INSERT INTO gstpr_iso_ing_variables_elementos_soporte (nombre_variable, id_tipo_elemento) VALUES ('L', @p0), ('H', @p0)", ids("tipo"))
        ids("L") = CInt(Valor("SELECT MIN(id_variable) FROM gstpr_iso_ing_variables_elementos_soporte WHERE id_tipo_elemento = @p0", ids("tipo")))
        ids("H") = CInt(Valor("SELECT MAX(id_variable) FROM gstpr_iso_ing_variables_elementos_soporte WHERE id_tipo_elemento = @p0", ids("tipo")))
        Ejecutar("INSERT INTO gstpr_iso_ing_prontuario (definicion, elemento, peso_G_Kg_m) VALUES (@p0, @p1, 2.5)", "UPN80 " & marca, ids("tipo"))
        ids("prontuario") = CInt(Valor("SELECT MAX(id_prontuario) FROM gstpr_iso_ing_prontuario WHERE definicion = @p0", "UPN80 " & marca))
        Ejecutar("INSERT INTO gstpr_iso_ing_elementos_soporte (id_soporte_standart, id_variante, id_tipo_elemento, unidades) VALUES (@p0, @p1, @p2, 2)", ids("soporte"), ids("variante"), ids("tipo"))
        ' The element just added to the catalogue support, read back as its highest id.
        ids("elemento") = CInt(Valor("SELECT MAX(id_elemento_soporte) FROM gstpr_iso_ing_elementos_soporte WHERE id_soporte_standart = @p0", ids("soporte")))
    End Sub

    Private Sub BorrarElementoDeSoporte(ids As Dictionary(Of String, Integer))
        ' Stored value rows go first, then the element, profile, variables and type, and finally
        ' the catalogue.
        Ejecutar("DELETE FROM gstpr_iso_sop_datos_soportes_proyecto WHERE id_elemento = @p0", ids("elemento"))
        Ejecutar("DELETE FROM gstpr_iso_ing_elementos_soporte WHERE id_elemento_soporte = @p0", ids("elemento"))
        Ejecutar("DELETE FROM gstpr_iso_ing_prontuario WHERE id_prontuario = @p0", ids("prontuario"))
        Ejecutar("DELETE FROM gstpr_iso_ing_variables_elementos_soporte WHERE id_tipo_elemento = @p0", ids("tipo"))
        Ejecutar("DELETE FROM gstpr_iso_ing_tipos_elementos_soportes WHERE id_tipo_elemento = @p0", ids("tipo"))
        BorrarCatalogoSoportes(ids)
    End Sub

    ''' <summary>
    ''' Stores revision n of the project support "SOP"+marca of an isometric as Button76 does: the support row and one
    ''' value row per variable of the element (L and H, with the element's weight). Returns its id.
    ''' </summary>
    Private Function RevisionDeSoporte(ids As Dictionary(Of String, Integer), iso As Integer, n As Integer, variante As Integer, delegacion As Integer, largo As Decimal, alto As Decimal, peso As Decimal) As Integer
        ' Inserts revision n of the marked support, then one value row per variable with two units
        ' and the given weight.
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte, id_soporte_standart, id_variante, id_diametro_ppal, id_delegacion, peso) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                 "SOP" & marca, iso, n, ids("soporte"), variante, diametro, delegacion, peso)
        ' Name plus revision is unique in this test, so the lookup returns this revision's id.
        Dim id = CInt(Valor("SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = @p0 AND revision_del_soporte = @p1", "SOP" & marca, n))
        Ejecutar("INSERT INTO gstpr_iso_sop_datos_soportes_proyecto (id_soporte_proyecto, id_elemento, id_prontuario, id_variable, valor_variable, unidades, peso) VALUES (@p0, @p1, @p2, @p3, @p4, 2, @p7), (@p0, @p1, @p2, @p5, @p6, 2, @p7)",
                 id, ids("elemento"), ids("prontuario"), ids("L"), largo, ids("H"), alto, peso)
        Return id
    End Function

    ''' <summary>A box of the element drawn in Panel28, by what follows "_TB_" in its name ("&lt;variable&gt;_L", "0_peso_"...).</summary>
    Private Function CajaDelElemento(f As Isometrico, ids As Dictionary(Of String, Integer), campo As String) As TextBox
        ' Single throws unless exactly one box matches, so the field suffix must be specific, like
        ' "<variable>_L".
        Return f.Panel28.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.StartsWith(ids("elemento") & "_TB_" & campo))
    End Function

    <Fact>
    Public Sub J5_3_J5_4_elegir_un_soporte_de_proyecto_y_ver_su_revision_anterior()
        Dim ids = CatalogoSoportes()
        ElementoDeSoporte(ids)
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Dim variante0 = CInt(Valor("SELECT id_variante_soporte FROM gstpr_iso_ing_variante_soportes WHERE nombre = @p0", "V0" & marca))
        Dim delegacion0 = CInt(Valor("SELECT id_delegacion FROM delegaciones WHERE delegacion = @p0", "ZD0" & marca))
        ' A filler support first, so the test support is not the first entry.
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte) VALUES (@p0, @p1, 0)", "SOP0" & marca, iso)
        ' Three revisions whose L is 200, 300 and 600 and whose weight is 3, 4 and 5. Revision 0
        ' uses the filler variant and delegation, and revisions 0 and 1 are flagged deleted.
        Dim anterior = RevisionDeSoporte(ids, iso, 0, variante0, delegacion0, 200, 400, 3)
        Dim intermedia = RevisionDeSoporte(ids, iso, 1, ids("variante"), ids("delegacion"), 300, 400, 4)
        Dim ultima = RevisionDeSoporte(ids, iso, 2, ids("variante"), ids("delegacion"), 600, 400, 5)
        Ejecutar("UPDATE gstpr_iso_sop_soportes_proyecto SET fecha_elimina = Now() WHERE id_soporte IN (@p0, @p1)", anterior, intermedia)
        Ejecutar("UPDATE gstpr_iso_sop_soportes_proyecto SET id_codigo_union = @p0 WHERE id_soporte = @p1", union, ultima)
        Try
            Dim f = AbrirSoportes(iso)
            ' Counted just before the pick, so any connection the pick left open would show as a
            ' difference.
            Dim conexiones = ConexionesBd()
            f.ComboBox92.SelectedValue = ultima
            Esperar()
            ' the support's revision and its id are looked up on connections that are closed again
            Assert.Equal(conexiones, ConexionesBd())
            Assert.Equal(ids("soporte"), CInt(f.ComboBox78.SelectedValue))
            Assert.Equal(ids("clase"), CInt(f.ComboBox81.SelectedValue))
            Assert.Equal(ids("variante"), CInt(f.ComboBox84.SelectedValue))
            Assert.Equal(diametro, CInt(f.ComboBox83.SelectedValue))
            Assert.Equal(ids("delegacion"), CInt(f.ComboBox85.SelectedValue))
            Assert.Equal(union, CInt(f.ComboBox88.SelectedValue))
            ' The revision box shows 2, the latest, with no warning.
            Assert.Equal("2", f.NumericUpDown3.Text)
            Assert.Equal(600D, Decimal.Parse(CajaDelElemento(f, ids, ids("L") & "_L").Text))
            Assert.Equal("5,00", f.TextBox59.Text)
            Assert.False(f.Label260.Visible)
            ' the down arrow: revision 1, and the warning that it is not the latest
            f.NumericUpDown3.DownButton()
            Esperar()
            Assert.True(f.Label260.Visible)
            Assert.Equal("La revision seleccionada no es la última (2)", f.Label260.Text)
            Assert.Equal(300D, Decimal.Parse(CajaDelElemento(f, ids, ids("L") & "_L").Text))
            Assert.Equal("4,00", f.TextBox59.Text)
            ' revision 0 typed in the box: the older values
            Dim caja = f.NumericUpDown3.Controls.OfType(Of TextBox)().Single()
            caja.Text = "0"
            Esperar()
            Assert.Equal(variante0, CInt(f.ComboBox84.SelectedValue))
            Assert.Equal(delegacion0, CInt(f.ComboBox85.SelectedValue))
            Assert.Equal(200D, Decimal.Parse(CajaDelElemento(f, ids, ids("L") & "_L").Text))
            Assert.Equal("3,00", f.TextBox59.Text)
            ' then revision 1 typed in
            caja.Text = "1"
            Esperar()
            ' Typing "1" also sets the control's Value.
            Assert.Equal(1D, f.NumericUpDown3.Value)
            Assert.Equal(ids("variante"), CInt(f.ComboBox84.SelectedValue))
            Assert.Equal(300D, Decimal.Parse(CajaDelElemento(f, ids, ids("L") & "_L").Text))
            Assert.Equal("4,00", f.TextBox59.Text)
            ' back to 2, the latest: its values again and no warning
            caja.Text = "2"
            Esperar()
            Assert.False(f.Label260.Visible)
            Assert.Equal(600D, Decimal.Parse(CajaDelElemento(f, ids, ids("L") & "_L").Text))
            Assert.Equal("5,00", f.TextBox59.Text)
            Assert.Empty(Mensajes)
        Finally
            BorrarElementoDeSoporte(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_6_cambiar_una_medida_recalcula_el_peso_del_elemento_y_el_total()
        Dim ids = CatalogoSoportes()
        ElementoDeSoporte(ids)
        Dim iso = NuevoIsometrico()
        Ejecutar("INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, revision_del_soporte) VALUES (@p0, @p1, 0)", "SOP0" & marca, iso)
        ' A single revision with L = 600 and H = 400.
        Dim soporte = RevisionDeSoporte(ids, iso, 0, ids("variante"), ids("delegacion"), 600, 400, 5)
        Try
            Dim f = AbrirSoportes(iso)
            f.ComboBox92.SelectedValue = soporte
            Esperar()
            Dim caja = CajaDelElemento(f, ids, ids("L") & "_L")
            ' Value boxes start disabled. The element's label handler enables them, and the change
            ' handler is invoked by name after the text is set.
            Assert.False(caja.Enabled)
            Invocar(f, "TextBox_enabled", f.Panel28.Controls(ids("elemento") & "_LB_" & ids("L") & "_L"), EventArgs.Empty)
            Assert.True(caja.Enabled)
            caja.Text = "1000"
            Invocar(f, "TextBox_Valor_Variable_Change", caja, EventArgs.Empty)
            ' 2,5 kg/m x 2 units x (1000 + 400) mm
            Assert.Equal("7,00", CajaDelElemento(f, ids, "0_peso_").Text)
            ' The element's weight and the support total agree at 7,00, since this support has one
            ' element.
            Assert.Equal("7,00", f.TextBox59.Text)
        Finally
            BorrarElementoDeSoporte(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_9_nuevo_soporte_standard_con_su_plantilla_subida_por_SFTP()
        Dim ids = CatalogoSoportes()
        Dim iso = NuevoIsometrico()
        Ejecutar("INSERT INTO gstpr_iso_ing_revision_standar_ing (id_standar, orden) VALUES (@p0, 0)", ids("std"))
        ' The standard's revision the new support must record.
        Dim revision = CInt(Valor("SELECT MAX(id_revision_standar_ing) FROM gstpr_iso_ing_revision_standar_ing WHERE id_standar = @p0", ids("std")))
        ' in a folder of its own: Mono's open-file dialog makes thumbnails of the pictures in the folder it shows
        Dim carpeta = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), marca)).FullName
        Dim imagen = IO.Path.Combine(carpeta, "plantilla" & marca & ".png")
        Dim png As New Bitmap(3, 3)
        png.Save(imagen, Imaging.ImageFormat.Png)
        ' Starts at -1 so the Finally deletes match nothing when the test fails before the upload
        ' id is read.
        Dim subida As Integer = -1
        Try
            Dim f = AbrirSoportes(iso)
            f.ComboBox82.SelectedValue = ids("std")
            Poner(f.ComboBox81, ids("clase"))
            f.NumericUpDown2.Value = 0
            f.ComboBox78.Text = "NUEVO" & marca
            f.ComboBox80.Text = "77"
            f.ComboBox84.Text = "PL" & marca
            WeldingBookTests.ElegirFichero(imagen)
            ' Button77 creates the support in the chosen class with index "77", adds variant "PL…"
            ' and uploads the picture.
            f.Button77.PerformClick()
            Esperar()
            Dim fila = Filas("SELECT id_soporte_ingenieria, id_clase, indice_soporte, id_revision, imagen FROM gstpr_iso_ing_soportes_standar WHERE nombre_soporte = @p0", "NUEVO" & marca).Rows(0)
            Assert.Equal(ids("clase"), CInt(fila("id_clase")))
            Assert.Equal("77", CStr(fila("indice_soporte")))
            Assert.Equal(revision, CInt(fila("id_revision")))
            Assert.Equal("PL" & marca, CStr(Valor("SELECT nombre FROM gstpr_iso_ing_variante_soportes WHERE id_soporte = @p0", fila("id_soporte_ingenieria"))))
            subida = CInt(fila("imagen"))
            ' The server copy must equal the local PNG byte for byte.
            Assert.Equal(IO.File.ReadAllBytes(imagen), IO.File.ReadAllBytes("/var/www/html/portalSolvirel/uploads/darwing/" & subida & ".png"))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_ing_revision_standar_ing WHERE id_standar = @p0", ids("std"))
            Ejecutar("DELETE FROM gstpr_iso_ing_variante_soportes WHERE id_soporte IN (SELECT id_soporte_ingenieria FROM gstpr_iso_ing_soportes_standar WHERE nombre_soporte = @p0)", "NUEVO" & marca)
            Ejecutar("DELETE FROM uploads WHERE id = @p0", subida)
            IO.File.Delete("/var/www/html/portalSolvirel/uploads/darwing/" & subida & ".png")
            BorrarCatalogoSoportes(ids)
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub J5_11_descargar_las_imagenes_de_soportes()
        Dim nombre = asunto & ".png"
        Dim remoto = "/var/www/html/portalSolvirel/uploads/darwing/" & nombre
        ' A 7×5 PNG named after the asunto is put where the download reads from.
        Using b As New Bitmap(7, 5) : b.Save(remoto, Imaging.ImageFormat.Png) : End Using
        Dim ids = CatalogoSoportes()
        Ejecutar("UPDATE gstpr_iso_ing_soportes_standar SET imagen = @p0 WHERE id_soporte_ingenieria = @p1", asunto, ids("soporte"))
        Try
            Dim f = AbrirSoportes(NuevoIsometrico())
            ' Button83 downloads the support pictures into the local temp folder.
            f.Button83.PerformClick()
            Esperar()
            Assert.Equal(IO.File.ReadAllBytes(remoto), IO.File.ReadAllBytes("C:\temporal\" & nombre))
            ' J5.2 then shows the downloaded picture of the support picked
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            ' The picked support then shows the downloaded 7×5 picture.
            Assert.Equal(New Size(7, 5), f.PictureBox4.Image.Size)
        Finally
            BorrarCatalogoSoportes(ids)
            IO.File.Delete(remoto)
            IO.File.Delete("C:/temporal/" & nombre)
        End Try
    End Sub

    <Fact>
    Public Sub J5_11_descargar_cierra_su_conexion_SFTP()
        Dim f = AbrirSoportes(NuevoIsometrico())
        ' Counted before the click; an equal count after it means the download released its
        ' connection.
        Dim antes = ConexionesSftp()
        f.Button83.PerformClick()
        Esperar()
        Assert.Equal(antes, ConexionesSftp())
    End Sub

    ''' <summary>Established TCP connections of this machine to the SFTP port 222 (client side).</summary>
    Friend Shared Function ConexionesSftp() As Integer
        ' Counts the lines of the IPv4 and IPv6 kernel TCP tables that contain the pattern.
        Return {"/proc/net/tcp", "/proc/net/tcp6"}.Sum(Function(p) IO.File.ReadLines(p).Count(Function(l) l.Contains(":00DE 01 ")))
    End Function

    ''' <summary>Sessions of the program's database user on the server, once the pool has closed its idle ones.</summary>
    Friend Shared Function ConexionesBd() As Integer
        ' Closes the pool's idle connections first, so only connections still held by code remain
        ' on the server.
        MySqlConnector.MySqlConnection.ClearAllPools()
        Esperar()
        ' Counts the server sessions of the program's database user.
        Return CInt(Valor("SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE USER = 'app.user'"))
    End Function

    Friend Function AbrirConfiguracion() As Isometrico
        Dim f = Abrir()
        ' Opens the configuration tab (TabPage13).
        f.TabControl1.SelectedTab = f.TabPage13
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub J4_3_anadir_empleado_al_organigrama_con_sus_eventos()
        ' A cargo id in 700000..799998, inserted with a fixed id and removed in Finally.
        Dim cargo = 700000 + azar.Next(0, 99999)
        Ejecutar("INSERT INTO gstpr_cargos (id_cargos, cargo, orden, id_departamento) VALUES (@p0, @p1, 99, 1)", cargo, "CARGO" & marca)
        Ejecutar("INSERT INTO gstpr_eventos_a_comunicar (eventos) VALUES (@p0)", "EV" & marca)
        Dim evento = CInt(Valor("SELECT MAX(id_eventos) FROM gstpr_eventos_a_comunicar WHERE eventos = @p0", "EV" & marca))
        Try
            Dim f = AbrirConfiguracion()
            Elegir(f, f.ComboBox69, empleado, "ComboBox69_SelectedIndexChanged")
            ' Department 1, the new cargo and the new event are picked in their panels, and
            ' Button65 saves the chart entry with the event set to communicate.
            Invocar(f.Panel20.Controls("rbut_1_Panel20"), "OnClick", EventArgs.Empty)
            Invocar(f.Panel21.Controls("rbut_" & cargo & "_Panel21"), "OnClick", EventArgs.Empty)
            CType(f.Panel22.Controls("rbut_" & evento & "_Panel22"), CheckBox).Checked = True
            f.Button65.PerformClick()
            Esperar()
            Assert.Contains("Empleado añadido a organigrama", Mensajes)
            Dim config = Filas("SELECT id_config, id_cargo, id_departamento, empleado_creacion FROM gstpr_config_organigrama WHERE cod_empleado = @p0 AND id_asunto = @p1", empleado, asunto).Rows(0)
            Assert.Equal(cargo, CInt(config("id_cargo")))
            Assert.Equal(1, CInt(config("id_departamento")))
            Assert.Equal(1, CInt(Valor("SELECT comunicar FROM gstpr_config_evento_organigrama WHERE id_config = @p0 AND id_eventos = @p1", config("id_config"), evento)))
        Finally
            Ejecutar("DELETE FROM gstpr_config_evento_organigrama WHERE id_config IN (SELECT id_config FROM gstpr_config_organigrama WHERE id_asunto = @p0)", asunto)
            Ejecutar("DELETE FROM gstpr_eventos_a_comunicar WHERE id_eventos = @p0", evento)
            Ejecutar("DELETE FROM gstpr_cargos WHERE id_cargos = @p0", cargo)
        End Try
    End Sub

    <Fact>
    Public Sub J4_5_clic_en_un_nombre_del_organigrama_carga_su_configuracion()
        Dim cargo = 700000 + azar.Next(0, 99999)
        Ejecutar("INSERT INTO gstpr_cargos (id_cargos, cargo, orden, id_departamento) VALUES (@p0, @p1, 99, 1)", cargo, "CARGO" & marca)
        Ejecutar("INSERT INTO gstpr_config_organigrama (cod_empleado, id_cargo, superior, id_asunto, id_departamento) VALUES (@p0, @p1, 0, @p2, 1)", empleado, cargo, asunto)
        ' another employee, in the chart with cargo + 1, whose name comes first in the employees' list (by name)
        Ejecutar("INSERT INTO gstpr_cargos (id_cargos, cargo, orden, id_departamento) VALUES (@p0 + 1, @p1, 98, 1)", cargo, "PRIMERO" & marca)
        ' A second employee 400000 below the test one, whose name starts with a space and "AAA",
        ' so it sorts first by name.
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre_completo) VALUES (@p0 - 400000, @p1)", empleado, " AAA " & marca)
        Ejecutar("INSERT INTO gstpr_config_organigrama (cod_empleado, id_cargo, superior, id_asunto, id_departamento) VALUES (@p0 - 400000, @p1 + 1, 0, @p2, 1)", empleado, cargo, asunto)
        Dim iso = NuevoIsometrico()
        Try
            Dim f = AbrirConfiguracion()
            Assert.Equal(empleado - 400000, CInt(CType(f.ComboBox69.Items(0), DataRowView)("cod_empleado")))
            ' another tab and back: the employees are reloaded, the box stays blank and assigns nothing
            f.TabControl1.SelectedIndex = 0
            f.TabControl1.SelectedTab = f.TabPage13
            Esperar()
            Assert.Equal("", f.ComboBox69.Text)
            Invocar(f.Panel20.Controls("rbut_1_Panel20"), "OnClick", EventArgs.Empty)
            CType(f.Panel23.Controls("iso_" & iso), CheckBox).Checked = True
            f.Button67.PerformClick()
            Esperar()
            Assert.Contains("Introduce un empleado", Mensajes)
            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gstpr_config_asignar_isometrico WHERE id_isometrico = @p0", iso)))
            ' the first of the list first, then the test's employee
            Invocar(f.Panel18.Controls("label_" & (empleado - 400000) & "_Panel18"), "OnClick", EventArgs.Empty)
            Esperar()
            Assert.Equal(" AAA " & marca, f.ComboBox69.Text)
            Assert.True(CType(f.Panel21.Controls("rbut_" & (cargo + 1) & "_Panel21"), RadioButton).Checked)
            Invocar(f.Panel18.Controls("label_" & empleado & "_Panel18"), "OnClick", EventArgs.Empty)
            Esperar()
            Assert.Equal(empleado, CInt(f.ComboBox69.SelectedValue))
            Assert.True(CType(f.Panel21.Controls("rbut_" & cargo & "_Panel21"), RadioButton).Checked)
        Finally
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0 - 400000", empleado)
            Ejecutar("DELETE FROM gstpr_cargos WHERE id_cargos IN (@p0, @p0 + 1)", cargo)
        End Try
    End Sub

    <Fact>
    Public Sub J1_el_asunto_del_usuario_primero_de_la_lista_se_ve_en_su_caja()
        ' the user's asunto is the first row of asuntos, and its obra the first of the obras (the loaders read them in id order)
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, @p1)", -asunto, "PRIMERO " & marca)
        Ejecutar("INSERT INTO gstpr_prod_obra_generica (id_obra_generica, obra_generica) VALUES (@p0, @p1)", -asunto, "OBRA PRIMERA " & marca)
        Try
            ' Opens on -asunto for both asunto and works.
            Dim f = Abrir(-asunto, -asunto)
            Assert.Equal(-asunto, CInt(CType(f.ComboBox23.Items(0), DataRowView)("codigo")))
            Assert.Equal("PRIMERO " & marca, f.ComboBox23.Text)
            Assert.Equal(-asunto, CInt(CType(f.ComboBox30.Items(0), DataRowView)("codigo")))
            Assert.Equal("OBRA PRIMERA " & marca, f.ComboBox30.Text)
            Assert.Equal(-asunto, CInt(f.ComboBox30.SelectedValue))
        Finally
            Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", -asunto)
            Ejecutar("DELETE FROM gstpr_prod_obra_generica WHERE id_obra_generica = @p0", -asunto)
        End Try
    End Sub

    <Fact>
    Public Sub J4_7_asignar_isometricos_a_un_empleado()
        Dim iso = NuevoIsometrico()
        Dim f = AbrirConfiguracion()
        Elegir(f, f.ComboBox69, empleado, "ComboBox69_SelectedIndexChanged")
        Invocar(f.Panel20.Controls("rbut_1_Panel20"), "OnClick", EventArgs.Empty)
        ' The drawing is ticked and Button67 assigns it to the employee and department.
        CType(f.Panel23.Controls("iso_" & iso), CheckBox).Checked = True
        f.Button67.PerformClick()
        Esperar()
        Assert.Contains("Los isometricos seleccionados se han asignado", Mensajes)
        Dim fila = Filas("SELECT cod_empleado, id_departamento, empleado_crear FROM gstpr_config_asignar_isometrico WHERE id_isometrico = @p0", iso).Rows(0)
        Assert.Equal(empleado, CInt(fila("cod_empleado")))
        Assert.Equal(1, CInt(fila("id_departamento")))
    End Sub

    <Fact>
    Public Sub J4_7_reasignar_dos_circuitos_ya_asignados()
        Dim circuitos As New List(Of Integer)
        For Each n In {"C1", "C2"}
            Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, id_asunto) VALUES (@p0, @p1)", n & marca, asunto)
            circuitos.Add(CInt(Valor("SELECT MAX(id_circuito) FROM gstpr_calidad_circuitos WHERE id_asunto = @p0", asunto)))
            ' Both circuits start assigned to another employee code, so Button68 must reassign
            ' them rather than add rows.
            Ejecutar("INSERT INTO gstpr_config_asignar_circuito (id_circuito, cod_empleado, id_departamento) VALUES (@p0, @p1 - 400000, 1)", circuitos.Last, empleado)
        Next
        Try
            Dim f = AbrirConfiguracion()
            Elegir(f, f.ComboBox69, empleado, "ComboBox69_SelectedIndexChanged")
            Invocar(f.Panel20.Controls("rbut_1_Panel20"), "OnClick", EventArgs.Empty)
            For Each c In circuitos
                CType(f.Panel24.Controls("circ_" & c), CheckBox).Checked = True
            Next
            f.Button68.PerformClick()
            Esperar()
            Assert.Contains("Los circutos seleccionados se han asignado", Mensajes)
            ' Both rows now belong to the test employee.
            Assert.Equal(2L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_config_asignar_circuito WHERE id_circuito IN (@p0, @p1) AND cod_empleado = @p2", circuitos(0), circuitos(1), empleado)))
        Finally
            Ejecutar("DELETE FROM gstpr_config_asignar_circuito WHERE id_circuito IN (SELECT id_circuito FROM gstpr_calidad_circuitos WHERE id_asunto = @p0)", asunto)
        End Try
    End Sub

    <Fact>
    Public Sub J6_1_vista_de_isometricos_y_sus_revisiones()
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        NuevaUnion(iso, "2")
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 1, CURDATE())", iso)
        Dim f = Abrir()
        ' The overview tab (TabPage16) counts the joints per drawing.
        f.TabControl1.SelectedTab = f.TabPage16
        Esperar()
        Dim fila = f.DataGridView18.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("id_isometrico").Value) = iso)
        Assert.Equal(2, CInt(fila.Cells("UNIONES").Value))
        ' Double-clicking a drawing row opens its revisions grid, with revisions 0 and 1.
        Invocar(f, "DataGridView18_CellDoubleClick", f.DataGridView18, New DataGridViewCellEventArgs(1, fila.Index))
        Esperar()
        Assert.True(f.DataGridView19.Visible)
        Assert.Equal(2, f.DataGridView19.Rows.Count)
    End Sub

    <Fact>
    Public Sub J6_1b_revision_de_un_isometrico_con_sus_uniones()
        Dim iso = NuevoIsometrico()
        Dim u = NuevaUnion(iso, "1")
        ' The joint belongs to revision 0.
        Ejecutar("UPDATE gstpr_iso_union SET id_revision_creacion = 0 WHERE id_union = @p0", u)
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 1, CURDATE())", iso)
        For Each ensayo In {1, 2}
            ' Two tests on the joint, each done and with a released accepted result.
            Ejecutar("INSERT INTO gstpr_calidad_datos_remesa (id_isometrico, id_union, id_tipo_ensayo, requerida, realizado) VALUES (@p0, @p1, @p2, '1', 1)", iso, u, ensayo)
            Ejecutar("INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_union, Resultado, liberado, id_linea_remesa) VALUES (@p0, @p1, 1, 1, (SELECT MAX(id_ensayo_union) FROM gstpr_calidad_datos_remesa WHERE id_union = @p1))", ensayo, u)
        Next
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage16
        Esperar()
        Dim fila = f.DataGridView18.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("id_isometrico").Value) = iso)
        Invocar(f, "DataGridView18_CellDoubleClick", f.DataGridView18, New DataGridViewCellEventArgs(1, fila.Index))
        Esperar()
        ' Neither revision shows cancelled joints.
        Assert.Equal({0, 0}, f.DataGridView19.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("ANULADAS").Value)).ToArray())
        Dim rev1 = f.DataGridView19.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("revision").Value) = 1)
        ' Double-clicking revision 1 lists its joints with their counts.
        Invocar(f, "DataGridView19_CellDoubleClick", f.DataGridView19, New DataGridViewCellEventArgs(1, rev1.Index))
        Esperar()
        Dim union = f.DataGridView21.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("cod_union").Value.ToString = "1")
        Assert.Equal(0, CInt(union.Cells("ANULADAS").Value))
        Assert.Equal(1, CInt(union.Cells("END_LIBERADAS").Value))
    End Sub

    Friend Function AbrirMateriales(iso As Integer) As Isometrico
        Dim f = Seleccionar(Abrir(), iso)
        ' Opens the drawing's materials tab (TabPage12).
        f.TabControl1.SelectedTab = f.TabPage12
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub J3_1_crear_una_lista_de_materiales_del_isometrico()
        Dim iso = NuevoIsometrico()
        Dim f = AbrirMateriales(iso)
        f.ComboBox44.Text = "LISTA" & marca
        f.DateTimePicker12.Value = New Date(2027, 9, 1)
        ' Button43 creates the list for the selected drawing with the limit date and the user.
        f.Button43.PerformClick()
        Esperar()
        Assert.Contains("Se ha creado una nueva lista", Mensajes)
        Dim fila = Filas("SELECT id_isometrico, id_usuario, fecha_limite FROM gstpr_prod_list_listademateriales WHERE lista_materiales = @p0 AND id_asunto = @p1", "LISTA" & marca, asunto).Rows(0)
        Assert.Equal(iso, CInt(fila("id_isometrico")))
        Assert.Equal(New Date(2027, 9, 1), CDate(fila("fecha_limite")))
    End Sub

    <Fact>
    Public Sub J3_2_J3_3_crear_un_material_de_cliente_y_verlo()
        Dim iso = NuevoIsometrico()
        Dim f = AbrirMateriales(iso)
        f.ComboBox46.Text = "MC" & marca
        f.TextBox50.Text = "Codo 90 " & marca
        ' Type, diameter and unit go through Poner so each is really picked.
        Poner(f.ComboBox66, 1)
        Poner(f.ComboBox67, diametro)
        Poner(f.ComboBox48, "Mts")
        f.RadioButton36.Checked = True
        f.TextBox7.Text = "6"
        ' Button44 creates the client material with the piece type of RadioButton36 and standard
        ' length 6.
        f.Button44.PerformClick()
        Esperar()
        Assert.Contains("Se ha creado un nuevo material", Mensajes)
        Dim fila = Filas("SELECT id_material, descripcion, id_tipo_union, id_diametro, id_unidad_medida, tipo_pieza, Estandar FROM gstpr_prod_list_material_cliente WHERE cod_material_cliente = @p0 AND cliente = @p1", "MC" & marca, cliente).Rows(0)
        Assert.Equal(1, CInt(fila("id_tipo_union")))
        Assert.Equal(diametro, CInt(fila("id_diametro")))
        Assert.Equal("Mts", CStr(fila("id_unidad_medida")))
        Assert.Equal(f.RadioButton36.Text, CStr(fila("tipo_pieza")))
        Assert.Equal(6D, CDec(fila("Estandar")))
        ' shown again: the data comes back into the boxes
        f.TextBox50.Text = ""
        Poner(f.ComboBox48, "Kg")
        Elegir(f, f.ComboBox46, CInt(fila("id_material")), "ComboBox46_SelectedIndexChanged")
        Assert.Equal("Codo 90 " & marca, f.TextBox50.Text)
        Assert.Equal("Mts", f.ComboBox48.Text)
    End Sub

    <Fact>
    Public Sub J3_4_anadir_un_elemento_a_la_lista()
        Dim iso = NuevoIsometrico()
        ' Filler list, material and heat go first so that the test rows are not first entries.
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto, id_isometrico) VALUES (@p0, @p1, @p2), (@p3, @p1, @p2)", "LISTA0" & marca, asunto, iso, "LISTA" & marca)
        Dim lista = CInt(Valor("SELECT MAX(id_lista_mat) FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", asunto))
        Ejecutar("INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, cliente, Estandar, id_unidad_medida) VALUES (@p0, 'a', @p1, 6, 'Mts'), (@p2, 'b', @p1, 6, 'Mts')", "MC0" & marca, cliente, "MC" & marca)
        Dim material = CInt(Valor("SELECT MAX(id_material) FROM gstpr_prod_list_material_cliente WHERE cliente = @p0", cliente))
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada) VALUES (@p0), (@p1)", "COL0" & marca, "COL" & marca)
        Dim colada = CInt(Valor("SELECT MAX(id_colada) FROM gstpr_calidad_coladas WHERE colada = @p0", "COL" & marca))
        Ejecutar("INSERT INTO gstpr_calidad_coladas_asunto (id_colada, id_asunto) VALUES (@p0 - 1, @p1), (@p0, @p1)", colada, asunto)
        Dim f = AbrirMateriales(iso)
        Elegir(f, f.ComboBox44, lista, "ComboBox44_SelectedIndexChanged")
        ' RadioButton45 switches the list to the element view before the material is picked.
        f.RadioButton45.Checked = True
        Esperar()
        Elegir(f, f.ComboBox45, material, "ComboBox45_SelectedIndexChanged")
        Poner(f.ComboBox50, colada)
        f.NumericUpDown7.Value = 3
        f.DateTimePicker12.Value = Date.Today.AddDays(10)
        Mensajes.Clear()
        f.Button42.PerformClick()
        Esperar()
        ' Adding an element writes its quantity and heat, a state row with id 1, and a cut row
        ' whose length is the material's standard 6.
        Assert.Contains("Se ha añadido un nuevo elemento a la lista de material", Mensajes)
        Dim elemento = Filas("SELECT id_elementos_lista, cantidad, colada FROM gstpr_prod_list_elementosdelalista WHERE id_lista = @p0 AND id_material = @p1", lista, material).Rows(0)
        Assert.Equal(3D, CDec(elemento("cantidad")))
        Assert.Equal(colada, CInt(elemento("colada")))
        Assert.Equal(1, CInt(Valor("SELECT id_estado FROM gstpr_prod_list_estadoselementos WHERE id_elemento = @p0", elemento("id_elementos_lista"))))
        Assert.Equal(6D, CDec(Valor("SELECT largo FROM gstpr_prod_list_despiece WHERE id_elementos_lista = @p0", elemento("id_elementos_lista"))))
    End Sub

    Friend Function AbrirMaterialesProduccion() As Isometrico
        Dim f = Abrir()
        ' The production materials tab (TabPage17).
        f.TabControl1.SelectedTab = f.TabPage17
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub J7_4_J7_5_crear_una_lista_de_primer_nivel()
        Dim f = AbrirMaterialesProduccion()
        f.TextBox64.Text = "L1-" & marca
        f.DateTimePicker12.Value = Date.Today.AddDays(30)
        ' Button101 creates a top-level list, which appears in DataGridView24.
        f.Button101.PerformClick()
        Esperar()
        Assert.Contains("Se ha creado una nueva lista", Mensajes)
        Assert.Equal(Date.Today.AddDays(30), CDate(Valor("SELECT fecha_limite FROM gstpr_prod_list_listademateriales WHERE lista_materiales = @p0 AND id_asunto = @p1", "L1-" & marca, asunto)))
        Assert.Contains(f.DataGridView24.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("nombre").Value) = "L1-" & marca)
    End Sub

    <Fact>
    Public Sub J7_6_modificar_una_lista_con_su_boton_M()
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto, fecha_limite) VALUES (@p0, @p1, '2027-01-01')", "L1-" & marca, asunto)
        Dim lista = CInt(Valor("SELECT id_lista_mat FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", asunto))
        Dim f = AbrirMaterialesProduccion()
        ' Button117 loads the lists. The name is edited in the grid and the Modificar cell click
        ' saves it, recording the employee and no deletion date.
        f.Button117.PerformClick()
        Esperar()
        Dim fila = f.DataGridView24.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("codigo").Value) = lista)
        fila.Cells("nombre").Value = "L1-MOD-" & marca
        Invocar(f, "DataGridView24_CellClick", f.DataGridView24, New DataGridViewCellEventArgs(f.DataGridView24.Columns("Modificar").Index, fila.Index))
        Esperar()
        Dim guardada = Filas("SELECT lista_materiales, e_modificar, f_eliminar FROM gstpr_prod_list_listademateriales WHERE id_lista_mat = @p0", lista).Rows(0)
        Assert.Equal("L1-MOD-" & marca, CStr(guardada("lista_materiales")))
        Assert.Equal(empleado, CInt(guardada("e_modificar")))
        Assert.True(IsDBNull(guardada("f_eliminar")))
    End Sub

    <Fact>
    Public Sub J7_6_modificar_una_lista_de_segundo_nivel_con_su_boton_M()
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto, fecha_limite) VALUES (@p0, @p1, '2027-01-01')", "L1-" & marca, asunto)
        Dim padre = CInt(Valor("SELECT id_lista_mat FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", asunto))
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales_2_nivel (lista_materiales2, id_lista_original) VALUES (@p0, @p1)", "L2-" & marca, padre)
        Try
            Dim f = AbrirMaterialesProduccion()
            f.Button117.PerformClick()
            Esperar()
            ' Selecting the top-level row loads its second-level lists.
            f.DataGridView24.Rows(0).Selected = True
            ' default origin Cliente: the albarán box is hidden and empty
            f.DataGridView25.Rows(0).Cells("nombre").Value = "L2-MOD-" & marca
            ' Saving with the default Cliente origin keeps albarán empty.
            Invocar(f, "DataGridView25_CellClick", f.DataGridView25, New DataGridViewCellEventArgs(f.DataGridView25.Columns("Modificar").Index, 0))
            Esperar()
            Dim guardada = Filas("SELECT lista_materiales2, f_eliminar, albaran FROM gstpr_prod_list_listademateriales_2_nivel WHERE id_lista_original = @p0", padre).Rows(0)
            Assert.Equal("L2-MOD-" & marca, CStr(guardada("lista_materiales2")))
            Assert.True(IsDBNull(guardada("f_eliminar")))
            Assert.True(IsDBNull(guardada("albaran")))
            Assert.Equal("Cliente", CStr(f.DataGridView25.Rows(0).Cells("Origen").Value))
        Finally
            Ejecutar("DELETE FROM gstpr_prod_list_listademateriales_2_nivel WHERE id_lista_original = @p0", padre)
        End Try
    End Sub

    <Fact>
    Public Sub J7_1_J7_2_catalogo_de_materiales_y_su_boton_Modificar()
        Ejecutar("INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, cliente, Estandar, id_unidad_medida, tipo_pieza, id_diametro) VALUES (@p0, 'a', @p1, 6, 'Mts', 'Tuberia', @p2)", "MC" & marca, cliente, diametro)
        Dim material = CInt(Valor("SELECT MAX(id_material) FROM gstpr_prod_list_material_cliente WHERE cliente = @p0", cliente))
        Dim f = AbrirMaterialesProduccion()
        ' Button100 loads the material catalogue, whose first column holds the id.
        f.Button100.PerformClick()
        Esperar()
        Dim fila = f.DataGridView22.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = CStr(material))
        fila.Cells(2).Value = "Codo modificado " & marca
        Invocar(f, "DataGridView22_CellClick", f.DataGridView22, New DataGridViewCellEventArgs(f.DataGridView22.Columns("Modificar").Index, fila.Index))
        Esperar()
        Dim guardado = Filas("SELECT descripcion, f_eliminar, id_diametro, id_diametro_menor FROM gstpr_prod_list_material_cliente WHERE id_material = @p0", material).Rows(0)
        Assert.Equal("Codo modificado " & marca, CStr(guardado("descripcion")))
        Assert.True(IsDBNull(guardado("f_eliminar")))
        ' the grid has no smaller diameter: its diameter stays the diameter only
        Assert.Equal(diametro, CInt(guardado("id_diametro")))
        ' The grid carries no smaller diameter, so none is stored.
        Assert.True(IsDBNull(guardado("id_diametro_menor")))
    End Sub

    <Fact>
    Public Sub J7_2_J7_6_clic_en_la_cabecera_de_un_boton_no_hace_nada()
        Dim f = AbrirMaterialesProduccion()
        f.Button100.PerformClick()
        f.Button117.PerformClick()
        Esperar()
        For Each g In {f.DataGridView22, f.DataGridView24}
            ' Row index -1 is the header; clicking it must do nothing.
            Invocar(f, g.Name & "_CellClick", g, New DataGridViewCellEventArgs(g.Columns("Modificar").Index, -1))
        Next
        Assert.Empty(Mensajes)
    End Sub

    ''' <summary>
    ''' Started by ContestarInputBox and stopped after answering one dialog; Dispose stops it if
    ''' left running.
    ''' </summary>
    Private WithEvents contestador As Timer
    ''' <summary>
    ''' The text the timer types into the input box.
    ''' </summary>
    Private respuestaEscrita As String

    ''' <summary>Answers the next input box (InputBox) with the given text and OK.</summary>
    Private Sub ContestarInputBox(texto As String)
        respuestaEscrita = texto
        ' A 100 ms tick, so the box is answered soon after it opens.
        contestador = New Timer With {.Interval = 100}
        contestador.Start()
    End Sub

    Private Sub contestador_Tick(sender As Object, e As EventArgs) Handles contestador.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' An input box is any modal form that is neither a message box nor the isometric form.
            If f.Modal AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso Not TypeOf f Is Isometrico Then
                ' The first TextBox found, searching direct children before nested ones.
                Dim caja = TodosLos(Of TextBox)(f).FirstOrDefault()
                If caja IsNot Nothing Then caja.Text = respuestaEscrita
                Dim ok = TodosLos(Of Button)(f).FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK)
                ' Clicks an OK button if there is one, otherwise sets the form's DialogResult.
                If ok IsNot Nothing Then ok.PerformClick() Else f.DialogResult = DialogResult.OK
                ' Stops after the first answer, so a later dialog is not answered by accident.
                contestador.Stop()
            End If
        Next
    End Sub

    Private Shared Function TodosLos(Of T As Control)(padre As Control) As IEnumerable(Of T)
        ' Direct children of type T first, then each child's descendants, recursively.
        Return padre.Controls.OfType(Of T)().Concat(padre.Controls.Cast(Of Control)().SelectMany(Function(c) TodosLos(Of T)(c)))
    End Function

    <Fact>
    Public Sub T3n_rechazo_RX_por_sectores_la_primera_vez()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        ' The required batch where the repeat test line must appear.
        Dim requerido = NuevaRemesa("requerido ASUNTO " & marca, New Date(2030, 1, 1))
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        Dim linea = NuevaLinea(remesa, iso, union, 1)
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto) VALUES (@p0, @p1), (@p2, @p1)", "INF0" & marca, asunto, "INF" & marca)
        Dim informe = CInt(Valor("SELECT MAX(id_informe) FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        Elegir(f, f.ComboBox54, informe, "ComboBox54_SelectedIndexChanged")
        f.Button55.PerformClick()
        Esperar()
        ' Answers the sector-count box with 2 before the rejecting click opens it.
        ContestarInputBox("2")
        Invocar(CasillaDe(f.Panel4, "NOaceptado_1_" & union & "_"), "OnClick", EventArgs.Empty)
        Esperar()
        contestador.Stop()
        ' The two sector group boxes, ordered top to bottom.
        Dim sectores = f.TabPage8.Controls.OfType(Of GroupBox)().OrderBy(Function(g) g.Top).ToList()
        Assert.Equal(2, sectores.Count)
        ' Sector 1 is rejected from 10 to 20 and sector 2 accepted; Button28 saves.
        CType(sectores(0).Controls("noaceptado_0_1"), RadioButton).Checked = True
        sectores(0).Controls("inicio_1").Text = "10"
        sectores(0).Controls("fin_1").Text = "20"
        CType(sectores(1).Controls("aceptado_1_2"), RadioButton).Checked = True
        f.Button28.PerformClick()
        Esperar()
        Dim rechazo = Filas("SELECT Resultado, inicio, fin, id_linea_remesa, id_informe FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0 AND Resultado = 0", union).Rows(0)
        Assert.Equal(10, CInt(rechazo("inicio")))
        Assert.Equal(20, CInt(rechazo("fin")))
        Assert.Equal(linea, CInt(rechazo("id_linea_remesa")))
        Assert.Equal(informe, CInt(rechazo("id_informe")))
        ' The rejection creates a repetition and a new undone required line in the required batch.
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_repeticion_ensayos WHERE id_union = @p0", union)))
        Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_datos_remesa WHERE id_union = @p0 AND remesa = @p1 AND requerida = '1' AND realizado IS NULL", union, requerido)))
    End Sub

    <Fact>
    Public Sub T6d_marcar_uniones_a_mano_para_un_END()
        Dim iso = NuevoIsometrico()
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage6
        Esperar()
        ' RadioButton54 is by-drawing mode; RadioButton31_16 chooses test 16.
        f.RadioButton54.Checked = True
        Seleccionar(f, iso)
        f.RadioButton31_16.Checked = True
        Esperar()
        CType(f.Panel1.Controls("ckbox_" & u2 & "_union_" & iso), CheckBox).Checked = True
        Mensajes.Clear()
        f.Button23.PerformClick()
        Esperar()
        ' Only u2 is ticked, so the total is 1 and u1 gets no line.
        Assert.Contains("Se han marcado las uniones seleccionadas. Total 1", Mensajes)
        Dim remesa = CInt(Valor("SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa = @p0 AND id_asunto = @p1", "requerido ASUNTO " & marca, asunto))
        Assert.Equal(u2, CInt(Valor("SELECT id_union FROM gstpr_calidad_datos_remesa WHERE remesa = @p0 AND id_tipo_ensayo = 16 AND requerida = '1'", remesa)))
        Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_datos_remesa WHERE id_union = @p0", u1)))
    End Sub

    <Fact>
    Public Sub H7_filtrar_por_zona_el_panel_de_marcar_END()
        Dim iso = NuevoIsometrico()
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        ' u1 is placed in zone FW and u2 in WS, by zone name.
        Ejecutar("UPDATE gstpr_iso_union SET id_zona_trabajo = (SELECT id_zona_trabajo FROM gstpr_iso_zonas_trabajo WHERE zona_trabajo = IF(id_union = @p0, 'FW', 'WS')) WHERE id_isometrico = @p1", u1, iso)
        Dim f = Seleccionar(AbrirEnsayos(), iso)
        Dim uniones = Function() f.Panel3.Controls.OfType(Of CheckBox)().Where(Function(c) c.Name.EndsWith("_union_" & iso)).Select(Function(c) c.Name).ToArray()
        Assert.Equal(2, uniones().Length)
        ' RadioButton8 filters by zone; reselecting the drawing lists only u2 and titles the panel
        ' with WS.
        f.RadioButton8.Checked = True
        Elegir(f, f.ComboBox1, iso, "ComboBox1_SelectedIndexChanged")
        Assert.Equal({"remesauni_" & u2 & "_union_" & iso}, uniones())
        Assert.Equal("Desglose Isometrico WS", f.Label153.Text)
    End Sub

    <Fact>
    Public Sub T6a_porcentajes_y_cuentas_de_un_END_por_linea()
        Dim l = LineaConUniones(3)
        Dim iso = l.iso, u1 = l.uniones(0), u2 = l.uniones(1), u3 = l.uniones(2)
        ' Joints 1 and 2 have required test-1 lines, and only joint 1 has a result.
        Dim remesa = NuevaRemesa("requerido ASUNTO " & marca, New Date(2030, 1, 1))
        Dim hecha = NuevaLinea(remesa, iso, u1, 1)
        NuevaLinea(remesa, iso, u2, 1)
        Ejecutar("INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_union, Resultado, id_linea_remesa) VALUES (1, @p0, 1, @p1)", u1, hecha)
        Dim f = AbrirENDPorLinea(l.linea)
        ' 50 % share, with counts over the line's three joints as asserted below.
        Assert.Equal("50", f.AC_1.Text)
        Assert.Equal("2 / 3", f.tb_AC_1.Text)
        Assert.Equal("2 / 1", f.TextBox83_AC_1.Text)
        Assert.Equal(Color.Red, f.TextBox83_AC_1.BackColor)
        Dim amarillas = f.Panel1.Controls.OfType(Of CheckBox)().Where(Function(c) c.BackColor = Color.Yellow).Select(Function(c) c.Name).ToArray()
        ' The two joints with required lines are drawn yellow, and joint 3 is still listed.
        Assert.Equal({"ckbox_" & u1 & "_union_" & iso, "ckbox_" & u2 & "_union_" & iso}, amarillas)
        Assert.NotNull(f.Panel1.Controls("ckbox_" & u3 & "_union_" & iso))
    End Sub

    <Fact>
    Public Sub J1_3_datos_de_produccion_de_una_union()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        ' a fitter and welder with a plain ASCII name: Mono's RichTextBox shows no line that has accented letters
        Dim operario = empleado + 1
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo, cod_soldador) VALUES (@p0, 'Luis', 'Perez', @p1, 'S7')", operario, "Luis Perez " & marca)
        Ejecutar("INSERT INTO gstpr_iso_produccion (id_union, armado1, fecha_armado, soldado1, fecha_soldado) VALUES (@p0, @p1, '2026-01-10', @p1, '2026-01-11')", union, operario)
        Try
            Dim f = AbrirProduccion(iso)
            ' Clicking the joint's box shows fitter, welder and fitting date in the rich text
            ' boxes.
            Invocar(CasillaDe(f.Panel5, "remesauni_" & union & "_union_"), "OnClick", EventArgs.Empty)
            Esperar(1500)
            Assert.Contains("Luis Perez " & marca, f.RichTextBox24.Text)
            Assert.Contains("S7 - Luis Perez " & marca, f.RichTextBox14.Text)
            Assert.Contains("10/01/2026", f.RichTextBox23.Text)
        Finally
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", operario)
        End Try
    End Sub

    <Fact>
    Public Sub T3o_aceptar_en_bloque_las_uniones_marcadas()
        Dim iso = NuevoIsometrico()
        Dim u1 = NuevaUnion(iso, "1")
        Dim u2 = NuevaUnion(iso, "2")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        NuevaLinea(remesa, iso, u1, 16)
        NuevaLinea(remesa, iso, u2, 16)
        ' Two reports of the batch; the second is picked.
        Ejecutar("INSERT INTO gstpr_iso_informe (informe, asunto, id_remesa) VALUES (@p0, @p1, @p2), (@p3, @p1, @p2)", "INF0" & marca, asunto, remesa, "INF" & marca)
        Dim informe = CInt(Valor("SELECT MAX(id_informe) FROM gstpr_iso_informe WHERE asunto = @p0", asunto))
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        Elegir(f, f.ComboBox54, informe, "ComboBox54_SelectedIndexChanged")
        f.Button55.PerformClick()
        Esperar()
        CasillaDe(f.Panel4, "circckbox_" & u1 & "_union_").Checked = True
        CasillaDe(f.Panel4, "circckbox_" & u2 & "_union_").Checked = True
        Mensajes.Clear()
        ' Label159's click enters A for both ticked joints: two results under the report, and both
        ' lines marked done.
        Invocar(f, "Label159_Click", f.Label159, EventArgs.Empty)
        Esperar()
        Assert.Contains("Ha introducido 2 resultados con valor A", Mensajes)
        Assert.Equal(2L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_resultados_ensayos WHERE id_union IN (@p0, @p1) AND id_ensayo = 16 AND Resultado = 1 AND id_informe = @p2", u1, u2, informe)))
        Assert.Equal(2L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_calidad_datos_remesa WHERE remesa = @p0 AND realizado = 1", remesa)))
    End Sub

    <Fact>
    Public Sub T5e_pasar_uniones_a_otro_circuito()
        Dim origen = NuevoCircuito()
        ' A second circuit as destination, the highest id after NuevoCircuito's two.
        Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, id_asunto, id_obra_generica, tipo_prueba) VALUES (@p0, @p1, @p2, 1)", "C2-" & marca, asunto, obra)
        Dim destino = CInt(Valor("SELECT MAX(id_circuito) FROM gstpr_calidad_circuitos WHERE id_asunto = @p0", asunto))
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Ejecutar("UPDATE gstpr_iso_union SET id_circuito = @p0 WHERE id_union = @p1", origen, union)
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage5
        Esperar()
        Elegir(f, f.ComboBox35, origen, "ComboBox35_SelectedIndexChanged")
        CasillaDe(f.Panel2, "circckbox_" & union & "_union_").Checked = True
        Poner(f.ComboBox38, destino)
        ' Button21 moves the ticked joint to the circuit chosen in ComboBox38.
        f.Button21.PerformClick()
        Esperar()
        Assert.Contains("Las uniones indicadas se han cambiado de circuito", Mensajes)
        Assert.Equal(destino, CInt(Valor("SELECT id_circuito FROM gstpr_iso_union WHERE id_union = @p0", union)))
    End Sub

    <Fact>
    Public Sub J1_2_ensayos_de_una_union()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        NuevaLinea(remesa, iso, union, 16)
        Dim f = AbrirEnsayos()
        f.ComboBox22.SelectedValue = remesa
        f.Button34.PerformClick()
        Esperar()
        ' Clicking the joint's box lists its tests, naming the batch.
        Invocar(CasillaDe(f.Panel4, "circckbox_" & union & "_union_"), "OnClick", EventArgs.Empty)
        Esperar(1500)
        Assert.Contains("R" & marca, f.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub H4_isometricos_de_un_circuito()
        Dim circ = NuevoCircuito()
        Dim iso = NuevoIsometrico("EN-" & marca)
        NuevoIsometrico("FUERA-" & marca)
        Ejecutar("UPDATE gstpr_iso_union SET id_circuito = @p0 WHERE id_union = @p1", circ, NuevaUnion(iso, "1"))
        Dim f = Abrir()
        ' Picking a circuit limits the drawing list to drawings with a joint in it.
        Elegir(f, f.ComboBox26, circ, "ComboBox26_SelectedIndexChanged")
        Dim lista = CType(f.ComboBox1.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("id_isometrico"))).ToArray()
        Assert.Equal({iso}, lista)
    End Sub

    <Fact>
    Public Sub J5_10_configurar_plantilla_diametros_elementos_y_dimensiones()
        Dim ids = CatalogoSoportes()
        Dim iso = NuevoIsometrico()
        Ejecutar("INSERT INTO gstpr_iso_ing_tipos_elementos_soportes (tipo_elemento) VALUES (@p0)", "PERFIL" & marca)
        Dim tipo = CInt(Valor("SELECT MAX(id_tipo_elemento) FROM gstpr_iso_ing_tipos_elementos_soportes"))
        Ejecutar("INSERT INTO gstpr_iso_ing_variables_elementos_soporte (nombre_variable, id_tipo_elemento) VALUES ('L', @p0)", tipo)
        Ejecutar("INSERT INTO gstpr_iso_ing_prontuario (definicion, elemento, peso_G_Kg_m) VALUES (@p0, @p1, 2.5)", "UPN80 " & marca, tipo)
        Dim prontuario = CInt(Valor("SELECT MAX(id_prontuario) FROM gstpr_iso_ing_prontuario"))
        Try
            Dim f = AbrirSoportes(iso)
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            f.ComboBox84.SelectedValue = ids("variante")
            ' Button81 shows the diameter boxes; the ticked diameter is saved with Button91.
            f.Button81.PerformClick()
            CType(f.Panel36.Controls("diametro_" & diametro), CheckBox).Checked = True
            f.Button91.PerformClick()
            Esperar()
            Assert.Equal(1L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_ing_diametros_aplicacion WHERE id_soporte = @p0 AND id_variante = @p1 AND id_diametro = @p2", ids("soporte"), ids("variante"), diametro)))
            Poner(f.ComboBox96, tipo)
            ' Button99 shows the element boxes; the ticked type is saved with Button92.
            f.Button99.PerformClick()
            CType(f.Panel37.Controls("elemento_" & tipo), CheckBox).Checked = True
            f.Button92.PerformClick()
            Esperar()
            Dim elemento = CInt(Valor("SELECT id_elemento_soporte FROM gstpr_iso_ing_elementos_soporte WHERE id_soporte_standart = @p0 AND id_variante = @p1 AND id_tipo_elemento = @p2", ids("soporte"), ids("variante"), tipo))
            ' Dimension controls are named diameter_type_element.
            Dim base = diametro & "_" & tipo & "_" & elemento
            CType(f.Panel42.Controls(base & "_prontuario_0"), ComboBox).SelectedValue = prontuario
            f.Panel42.Controls.OfType(Of TextBox)().Single(Function(t) t.Name.StartsWith(base & "_")).Text = "12,5"
            f.DateTimePicker16.Value = New Date(2027, 2, 1)
            ' Button98 saves the dimension row with profile, L and revision start.
            f.Button98.PerformClick()
            Esperar()
            Dim fila = Filas("SELECT id_elemento, id_elemento_soporte, id_prontuario, id_diametro_ppal, L, inicio_revision FROM gstpr_iso_ing_dimensiones_elementos_soportes WHERE id_soporte = @p0 AND id_variante = @p1", ids("soporte"), ids("variante")).Rows(0)
            Assert.Equal(tipo, CInt(fila("id_elemento")))
            Assert.Equal(elemento, CInt(fila("id_elemento_soporte")))
            Assert.Equal(prontuario, CInt(fila("id_prontuario")))
            Assert.Equal(diametro, CInt(fila("id_diametro_ppal")))
            Assert.Equal(12.5D, CDec(fila("L")))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_ing_dimensiones_elementos_soportes WHERE id_soporte = @p0", ids("soporte"))
            Ejecutar("DELETE FROM gstpr_iso_ing_elementos_soporte WHERE id_soporte_standart = @p0", ids("soporte"))
            Ejecutar("DELETE FROM gstpr_iso_ing_diametros_aplicacion WHERE id_soporte = @p0", ids("soporte"))
            Ejecutar("DELETE FROM gstpr_iso_ing_prontuario WHERE id_prontuario = @p0", prontuario)
            Ejecutar("DELETE FROM gstpr_iso_ing_variables_elementos_soporte WHERE id_tipo_elemento = @p0", tipo)
            Ejecutar("DELETE FROM gstpr_iso_ing_tipos_elementos_soportes WHERE id_tipo_elemento = @p0", tipo)
            BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    <Fact>
    Public Sub J5_10_una_dimension_que_no_es_un_numero_no_guarda_ninguna()
        Dim ids = CatalogoSoportes()
        PlantillaSoporte(ids, diametro, "UPN80", 10)
        PlantillaSoporte(ids, diametro, "UPN100", 20)
        Ejecutar("INSERT INTO gstpr_iso_ing_diametros_aplicacion (id_soporte, id_variante, id_diametro) VALUES (@p0, @p1, @p2)", ids("soporte"), ids("variante"), diametro)
        Try
            Dim f = AbrirSoportes(NuevoIsometrico())
            f.ComboBox78.SelectedValue = ids("soporte")
            Esperar()
            f.ComboBox84.SelectedValue = ids("variante")
            ' Invoked by name to draw the two elements' dimension boxes.
            Invocar(f, "Button92_Click", f.Button92, EventArgs.Empty)
            Esperar()
            ' the first element's L is a number, the second's is not
            Dim cajas = f.Panel42.Controls.OfType(Of TextBox)().ToArray()
            cajas(0).Text = "12,5"
            ' One box that does not parse as a number must stop the whole save.
            cajas(1).Text = "12,5 mm"
            Mensajes.Clear()
            f.Button98.PerformClick()
            Esperar()
            Assert.NotEmpty(Mensajes)
            ' Neither row may get 12.5.
            Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM gstpr_iso_ing_dimensiones_elementos_soportes WHERE id_soporte = @p0 AND L = 12.5", ids("soporte"))))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_ing_diametros_aplicacion WHERE id_soporte = @p0", ids("soporte"))
            BorrarPlantillaSoporte(ids)
            BorrarCatalogoSoportes(ids)
        End Try
    End Sub

    ''' <summary>The workbooks in My Documents (the home folder under Mono) whose name holds this test's mark.</summary>
    Friend Function LibrosDeLaPrueba() As String()
        ' The Personal special folder; the search pattern keeps only this run's workbooks.
        Dim docs = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Return IO.Directory.GetFiles(docs, "*" & marca & "*.xlsx")
    End Function

    <Fact>
    Public Sub T3e_imprimir_una_remesa_a_Excel()
        Dim iso = NuevoIsometrico()
        Dim union = NuevaUnion(iso, "1")
        Dim remesa = NuevaRemesa("R" & marca, New Date(2030, 2, 3), NuevoLaboratorio())
        NuevaLinea(remesa, iso, union, 16)
        Dim f = AbrirEnsayos()
        ' The list opens on its first batch with the text cleared (ResetText): the user picks it again.
        f.ComboBox22.SelectedIndex = -1
        f.ComboBox22.SelectedValue = remesa
        ' Button14 writes one workbook named after the batch.
        f.Button14.PerformClick()
        Esperar()
        Dim libros = LibrosDeLaPrueba()
        Try
            Assert.Single(libros)
            Assert.StartsWith("remesa_calidad_R" & marca, IO.Path.GetFileName(libros(0)))
        Finally
            For Each l In libros : IO.File.Delete(l) : Next
        End Try
    End Sub

    <Fact>
    Public Sub T9a_welding_book_de_un_isometrico_a_Excel()
        Dim iso = NuevoIsometrico()
        NuevaUnion(iso, "1")
        Dim f = Seleccionar(Abrir(), iso)
        f.TabControl1.SelectedTab = f.TabPage9
        Esperar()
        f.RadioButton57.Checked = True
        f.RB_isometrico.Checked = True
        ' The output folder is queued for the folder dialog before Button27.
        WeldingBookTests.ElegirCarpeta(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        f.Button27.PerformClick()
        Esperar()
        Dim libros = LibrosDeLaPrueba()
        Try
            Assert.NotEmpty(libros)
        Finally
            For Each l In libros : IO.File.Delete(l) : Next
        End Try
    End Sub

    <Fact>
    Public Sub J2_3_el_alcance_lista_los_isometricos_o_los_circuitos_del_asunto()
        Dim iso = NuevoIsometrico()
        Dim circ = NuevoCircuito()
        Dim f = Abrir()
        f.TabControl1.SelectedTab = f.TabPage9
        Esperar()
        f.RB_isometrico.Checked = True
        ' The scope grid's source is a BindingSource over a DataTable.
        Dim filas = CType(CType(f.DataGridView2.DataSource, BindingSource).DataSource, DataTable).Rows.Cast(Of DataRow)
        Assert.Equal({iso}, filas.Select(Function(r) CInt(r("codigo"))))
        Assert.Equal({"ISO-" & marca}, filas.Select(Function(r) CStr(r("nombre"))))
        f.RB_circuito.Checked = True
        filas = CType(CType(f.DataGridView2.DataSource, BindingSource).DataSource, DataTable).Rows.Cast(Of DataRow)
        ' Circuits scope lists both circuits in order, with the id column hidden.
        Assert.Equal({"C0-" & marca, "C-" & marca}, filas.Select(Function(r) CStr(r("nombre"))))
        Assert.Contains(circ, filas.Select(Function(r) CInt(r("codigo"))))
        Assert.False(f.DataGridView2.Columns("codigo").Visible)
    End Sub

    <Fact>
    Public Sub J0_2_cerrar_el_formulario_cierra_la_sesion()
        Dim f = Abrir()
        ' Invoking the closed handler stamps the access row's exit date.
        Invocar(f, "Isometrico_Closed", f, EventArgs.Empty)
        Assert.False(IsDBNull(Valor("SELECT fecha_salida FROM gstpr_acceso WHERE id_acceso = @p0", acceso)))
    End Sub
End Class
