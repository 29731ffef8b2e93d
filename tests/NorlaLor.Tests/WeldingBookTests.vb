' Each test drives the welding-book form end to end against the local database. It seeds rows,
' opens the form's default instance with the context fields the shortcuts panel would set, and
' acts on it by clicking buttons or invoking its private grid handlers by reflection. It then
' checks the database, the grids and the recorded message-box texts. xUnit builds a new instance
' for every test: the constructor makes a uniquely named asunto, and each seeding helper ties its
' rows to that id or name so Dispose can find and delete them. A typical test seeds data, calls
' Abrir, switches the view with a button and calls Esperar so the form's handlers and timers run
' before it asserts. File and folder dialogs are answered by timers started before the click that
' opens them.
Imports NorlaLor

''' <summary>
''' The welding book (NorlalorWeldingBook), opened as the shortcuts panel opens it: its default instance with the fields
''' of NorlalorWeldingBook.vb:31-42 set. Each test makes its own asunto and removes what it made.
''' </summary>
Public Class WeldingBookTests
    Implements IDisposable

    ''' <summary>
    ''' Id of the asunto row made by the constructor; it keys every seeded row and every cleanup
    ''' statement.
    ''' </summary>
    Private ReadOnly idAsunto As Integer
    ''' <summary>
    ''' "WB-" plus the first 8 hex digits of a new GUID, 11 characters in all. The name is fresh for
    ''' each instance, so tests never see each other's rows. It also names the material, NDT
    ''' material, laboratory and diameter rows, so Dispose can delete those by name.
    ''' </summary>
    Private ReadOnly nombreAsunto As String = "WB-" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Auth id given to the form and to the query and insert classes built directly in WB4b and
    ''' WB25b.
    ''' </summary>
    Private Const Usuario As String = "4711"

    Public Sub New()
        ' Preparar runs first so the culture is es-ES and the message-box watcher is running
        ' before any form code runs.
        Preparar()
        ' Insert, then read back by the fresh name to learn the generated id; the name picks out
        ' only the row just inserted.
        Ejecutar("INSERT INTO asuntos (asunto) VALUES (@p0)", nombreAsunto)
        idAsunto = CInt(Valor("SELECT id_asunto FROM asuntos WHERE asunto = @p0", nombreAsunto))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed and default instances dropped first, so the next test's Abrir builds a
        ' new form.
        CerrarTodo()
        ' This is subquery text, not a parameter, because it is nested inside the IN (...) of
        ' several statements below.
        Dim isos = "SELECT id_isometrico FROM gstpr_iso_isometricos WHERE id_asunto = " & idAsunto
        ' Children go before parents: results and production rows are found through
        ' gstpr_iso_union. If the joints were deleted first, these subqueries would match nothing
        ' and the rows would stay behind.
        Ejecutar("DELETE FROM gstpr_calidad_resultados_ensayos WHERE id_union IN (SELECT id_union FROM gstpr_iso_union WHERE id_isometrico IN (" & isos & "))")
        Ejecutar("DELETE FROM gstpr_calidad_datos_remesa WHERE id_isometrico IN (" & isos & ")")
        Ejecutar("DELETE FROM gstpr_iso_produccion WHERE id_union IN (SELECT id_union FROM gstpr_iso_union WHERE id_isometrico IN (" & isos & "))")
        ' Joints and revisions go only after every row found through them is gone, and isometrics
        ' go after both.
        Ejecutar("DELETE FROM gstpr_iso_union WHERE id_isometrico IN (" & isos & ")")
        Ejecutar("DELETE FROM gstpr_iso_revision WHERE id_isometrico IN (" & isos & ")")
        Ejecutar("DELETE FROM gstpr_iso_isometricos WHERE id_asunto = @p0", idAsunto)
        Ejecutar("DELETE FROM gstpr_calidad_circuitos WHERE id_asunto = @p0", idAsunto)
        Ejecutar("DELETE FROM gstpr_calidad_remesas WHERE id_asunto = @p0", idAsunto)
        ' Reports and heats store the asunto id in a column named asunto rather than id_asunto.
        Ejecutar("DELETE FROM gstpr_iso_informe WHERE asunto = @p0", idAsunto)
        Ejecutar("DELETE FROM gstpr_calidad_coladas WHERE asunto = @p0", idAsunto)
        Ejecutar("DELETE FROM gstpr_iso_linea WHERE id_asunto = @p0", idAsunto)
        Ejecutar("DELETE FROM gstpr_iso_material WHERE id_asunto = @p0", idAsunto)
        ' These rows carry no asunto id, so they are matched by the fresh name the helpers gave
        ' them.
        Ejecutar("DELETE FROM gstpr_iso_materiales_end WHERE materiales_end = @p0", nombreAsunto)
        Ejecutar("DELETE FROM gstpr_calidad_laboratorios WHERE laboratorio = @p0", nombreAsunto)
        Ejecutar("DELETE FROM gstpr_iso_diametros WHERE diametro_pulgadas = @p0", nombreAsunto)
        ' The asunto itself goes last, after every row that refers to it.
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", idAsunto)
    End Sub

    Private Function Abrir() As NorlalorWeldingBook
        ' This is the program's default instance; after CerrarTodo it is a new form, and the
        ' fields below are set before Show so its load code can use them.
        Dim f = Formularios.NorlalorWeldingBook
        f._auth_id = Usuario
        f._permisos = New ArrayList
        f.asunto_ = nombreAsunto
        f.cliente_ = "Cliente"
        f.contrato_ = "C-1"
        f.id_asunto_ = idAsunto
        f.id_cliente_ = 1
        f.N_ot_ = 0
        f.id_acceso = 0
        ' Obra genérica 1 matches the id_obra_generica that Isometrico, the circuits and the
        ' batches are seeded with.
        f.id_ObraGenerica = 1
        f.Show()
        ' The default 200 ms lets load-time handlers and timers fill the lists before the test
        ' inspects them.
        Esperar()
        Return f
    End Function

    Private Function Isometrico(cod As String) As Integer
        ' Every seeded isometric has plano 'P-1' (WB6 expects it back in TextBox9) and obra
        ' genérica 1.
        Ejecutar("INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_asunto, id_obra_generica, plano, fecha_creacion) VALUES (@p0, @p1, 1, 'P-1', Now())", cod, idAsunto)
        ' MAX by code returns the id just inserted, because ids grow and the code is fresh in this
        ' asunto.
        Dim id = CInt(Valor("SELECT MAX(id_isometrico) FROM gstpr_iso_isometricos WHERE cod_isometrico = @p0", cod))
        ' Revision 0 makes a normal isometric. WB9b inserts one without this row to cover the case
        ' where there is no revision.
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 0, Now())", id)
        Return id
    End Function

    Private Function Union(idIso As Integer, cod As String) As Integer
        ' A bare joint with no material, joint type or zone; WB3, WB6 and WB7 only need code and
        ' isometric.
        Ejecutar("INSERT INTO gstpr_iso_union (cod_union, id_isometrico, fecha_creacion) VALUES (@p0, @p1, Now())", cod, idIso)
        ' Joints are inserted one at a time, so the highest id under the isometric is the one just
        ' made.
        Return CInt(Valor("SELECT MAX(id_union) FROM gstpr_iso_union WHERE id_isometrico = @p0", idIso))
    End Function

    ''' <summary>A joint with a material that has an NDT material (id_material_end), a joint type and a zone: the END and
    ''' production grids list only such joints.</summary>
    Private Function UnionCompleta(idIso As Integer, cod As String) As Integer
        Dim u = Union(idIso, cod)
        ' INSERT IGNORE lets a second UnionCompleta in the same test (as WB21 does) pass over the
        ' NDT material row that already exists. The NDT material's id is taken from idAsunto so it
        ' can be referred to without a lookup.
        Ejecutar("INSERT IGNORE INTO gstpr_iso_materiales_end (id_materiales_porcentaje_end, materiales_end) VALUES (@p0, @p1)", idAsunto, nombreAsunto)
        Dim matEnd = idAsunto
        ' A new material row is added on every call, linked to that NDT material.
        Ejecutar("INSERT INTO gstpr_iso_material (material, id_material_end, id_asunto) VALUES (@p0, @p1, @p2)", nombreAsunto, matEnd, idAsunto)
        ' Highest material id of the asunto, that is, the row inserted just above.
        Dim mat = CInt(Valor("SELECT MAX(id_material) FROM gstpr_iso_material WHERE id_asunto = @p0", idAsunto))
        ' Joint type 1 and zone 1 complete the joint, so it is listed by the END and production
        ' grids.
        Ejecutar("UPDATE gstpr_iso_union SET id_material = @p0, id_tipo_union = 1, id_zona_trabajo = 1 WHERE id_union = @p1", mat, u)
        Return u
    End Function

    ''' <summary>
    ''' Only the panel's direct children are searched, and the last grid among them is taken. Last
    ''' throws if the panel has no grid.
    ''' </summary>
    Private Shared Function Rejilla(panel As Control) As DataGridView
        Return panel.Controls.OfType(Of DataGridView)().Last()
    End Function

    <Fact>
    Public Sub WB1_abrir_el_libro_muestra_los_isometricos_del_asunto()
        Isometrico("ISO-A")
        Dim f = Abrir()
        Dim lista = Rejilla(f.TableLayoutPanel7)
        ' The asunto is new, so its list holds exactly the one seeded isometric.
        Assert.Equal({"ISO-A"}, lista.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("cod_isometrico").Value.ToString).ToArray())
        ' The asserts below fix the opening state: asunto name on Button2, Button1 colour,
        ' TableLayoutPanel10 placed in SplitContainer13.Panel1, and the code box and ComboBox2
        ' shown.
        Assert.Equal(nombreAsunto, f.Button2.Text)
        Assert.Equal(Color.PaleGreen, f.Button1.BackColor)
        Assert.Same(f.SplitContainer13.Panel1, f.TableLayoutPanel10.Parent)
        Assert.True(f.ComboBox2.Visible And f.TextBox5.Visible)
    End Sub

    ''' <summary>
    ''' Depth-first search of the whole control tree that returns the first button with that name,
    ''' or Nothing. A click on a missing button then fails with a null reference.
    ''' </summary>
    Private Shared Function Boton(raiz As Control, nombre As String) As Button
        For Each c As Control In raiz.Controls
            If TypeOf c Is Button AndAlso c.Name = nombre Then Return CType(c, Button)
            Dim b = Boton(c, nombre)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same depth-first search as Boton for any control type; TextBox, ComboBox and DateTimePicker
    ''' lookups use it.
    ''' </summary>
    Private Shared Function Control(Of T As Control)(raiz As Control, nombre As String) As T
        For Each c As Control In raiz.Controls
            If TypeOf c Is T AndAlso c.Name = nombre Then Return CType(c, T)
            Dim b = Control(Of T)(c, nombre)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    Private Shared Sub DobleClic(f As NorlalorWeldingBook, metodo As String, dgv As DataGridView, fila As Integer)
        ' The handlers are private, so they are called by name. The arguments describe column 1 of
        ' the given row with a left-button mouse event whose click count is 2. Invocar rethrows
        ' the handler's own exception.
        Invocar(f, metodo, dgv, New DataGridViewCellMouseEventArgs(1, fila, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
        Esperar()
    End Sub

    <Fact>
    Public Sub WB8_anadir_un_isometrico()
        Dim f = Abrir()
        ' The code and plano contain a single quote, so this checks that the insert quotes user
        ' text correctly.
        f.TextBox5.Text = "ISO-O'NEIL"
        f.TextBox8.Text = "0"
        f.TextBox9.Text = "PL-O'NEIL"
        f.Button15.PerformClick()
        Esperar()
        Assert.Equal({"El isometrico ISO-O'NEIL ha sido creado"}, Mensajes.ToArray())
        ' The plano is read back through a parameter, so the quote in it is matched exactly.
        Assert.Equal("PL-O'NEIL", Valor("SELECT plano FROM gstpr_iso_isometricos WHERE cod_isometrico = @p0 AND id_asunto = @p1", "ISO-O'NEIL", idAsunto))
        ' The list refreshes after the insert and shows the one new isometric.
        Assert.Equal(1, Rejilla(f.TableLayoutPanel7).Rows.Count)
    End Sub

    <Fact>
    Public Sub WB4_vista_circuito_y_nuevo_circuito_del_asunto()
        Dim f = Abrir()
        ' Button17 switches to circuit view; there the same Button15 creates a circuit and
        ' TextBox9 holds its pressure.
        f.Button17.PerformClick()
        Esperar()
        f.TextBox5.Text = "CIR-01"
        f.TextBox9.Text = "10 bar"
        f.Button15.PerformClick()
        Esperar()
        Assert.Equal({"El circuito CIR-01 ha sido creado"}, Mensajes.ToArray())
        ' The pressure is stored as the text typed, "10 bar".
        Assert.Equal("10 bar", Valor("SELECT presion FROM gstpr_calidad_circuitos WHERE numero_circuito = 'CIR-01' AND id_asunto = @p0", idAsunto))
        Assert.Equal({"CIR-01"}, Rejilla(f.TableLayoutPanel7).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("numero_circuito").Value.ToString).ToArray())
    End Sub

    <Fact>
    Public Sub WB4b_resumen_de_uniones_por_spool_linea_y_circuito()
        Dim iso = Isometrico("ISO-RES")
        Dim u = UnionCompleta(iso, "1")
        Ejecutar("UPDATE gstpr_iso_union SET spool = 71, id_circuito = 73 WHERE id_union = @p0", u)
        Ejecutar("UPDATE gstpr_iso_isometricos SET id_linea = 72 WHERE id_isometrico = @p0", iso)
        Abrir()
        Dim c As New ConsultasNorlalorWeldingBook(idAsunto, Usuario, 1, 1)
        ' The second argument is 68 + filtro, so filter 3 asks for 71 (spool), 4 for 72 (line) and
        ' 5 for 73 (circuit). The single joint must be counted as required and as fabricated under
        ' each.
        For filtro = 3 To 5
            Assert.Equal(1, CInt(c.calculo_uniones_totales_requeridas(filtro, 68 + filtro, 1, -1, -1, -1).Rows(0)("Total")))
            Assert.Equal(1, CInt(c.calculo_uniones_totales_fabricadas(filtro, 68 + filtro, -1, -1, -1).Rows(0)("Total")))
        Next
    End Sub

    <Fact>
    Public Sub WB3_vista_union_muestra_las_uniones_del_primer_isometrico()
        Dim iso = Isometrico("ISO-U")
        ' The joints are inserted as "2" then "1", but the grid is expected as "1", "2", so the
        ' union grid is ordered by code, not by insertion.
        Union(iso, "2") : Union(iso, "1")
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        ' On entering union view, the first isometric's id is put in TextBox4.
        Assert.Equal(iso.ToString, f.TextBox4.Text)
        Assert.Equal({"1", "2"}, Rejilla(f.TableLayoutPanel5).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("cod_union").Value.ToString).ToArray())
        ' The END marking button exists once union view is on, which AbrirCalidad relies on.
        Assert.NotNull(Boton(f.SplitContainer13, "btn1_0_marcar_end"))
    End Sub

    <Fact>
    Public Sub WB6_doble_clic_abre_el_isometrico_y_sus_uniones()
        Dim iso = Isometrico("ISO-D")
        Union(iso, "7")
        Dim f = Abrir()
        ' A double click on row 0 of the isometric list fills the detail boxes and the joint grid
        ' of TableLayoutPanel9.
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        Assert.Equal("ISO-D", f.TextBox5.Text)
        Assert.Equal("P-1", f.TextBox9.Text)
        Assert.Equal(iso.ToString, f.TextBox6.Text)
        Assert.Equal("7", Rejilla(f.TableLayoutPanel9).Rows(0).Cells("cod_union").Value.ToString)
    End Sub

    <Fact>
    Public Sub WB7_doble_clic_en_una_union_la_abre()
        Dim iso = Isometrico("ISO-J")
        Dim u = Union(iso, "5")
        ' Tie-in is set directly so the test can check that opening the joint copies it into
        ' TextBox9.
        Ejecutar("UPDATE gstpr_iso_union SET Tie_in = 'T-5' WHERE id_union = @p0", u)
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        ' Union view lists the joints in TableLayoutPanel9; a double click on a joint loads its
        ' code, id and tie-in.
        DobleClic(f, "datos_individuales_union", Rejilla(f.TableLayoutPanel9), 0)
        Assert.Equal("5", f.TextBox5.Text)
        Assert.Equal(u.ToString, f.TextBox6.Text)
        Assert.Equal("T-5", f.TextBox9.Text)
    End Sub

    <Fact>
    Public Sub WB9_anular_un_isometrico()
        Dim iso = Isometrico("ISO-AN")
        Dim f = Abrir()
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        ' The isometric must be opened by double click first; Button19 then annuls the one shown.
        f.Button19.PerformClick()
        Esperar()
        Assert.Equal({"El isometrico ISO-AN ha sido anulado"}, Mensajes.ToArray())
        ' Annulling stamps fecha_anular and keeps the row.
        Assert.False(IsDBNull(Valor("SELECT fecha_anular FROM gstpr_iso_isometricos WHERE id_isometrico = @p0", iso)))
    End Sub

    <Fact>
    Public Sub WB9b_anular_un_isometrico_sin_revision()
        ' This is inserted without a revision row, unlike Isometrico, so the revision box stays
        ' empty and annulling must still work.
        Ejecutar("INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_asunto, id_obra_generica, plano, fecha_creacion) VALUES ('ISO-SR', @p0, 1, 'P-1', Now())", idAsunto)
        Dim f = Abrir()
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        Assert.Equal("", f.TextBox8.Text)
        f.Button19.PerformClick()
        Esperar()
        Assert.Equal({"El isometrico ISO-SR ha sido anulado"}, Mensajes.ToArray())
        Assert.False(IsDBNull(Valor("SELECT fecha_anular FROM gstpr_iso_isometricos WHERE cod_isometrico = 'ISO-SR' AND id_asunto = @p0", idAsunto)))
    End Sub

    <Fact>
    Public Sub WB10_eliminar_un_isometrico()
        Dim iso = Isometrico("ISO-EL")
        Dim f = Abrir()
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        ' Button18 removes the opened isometric by stamping fecha_eliminar.
        f.Button18.PerformClick()
        Esperar()
        Assert.Equal({"El isometrico ISO-EL ha sido eliminado"}, Mensajes.ToArray())
        Assert.False(IsDBNull(Valor("SELECT fecha_eliminar FROM gstpr_iso_isometricos WHERE id_isometrico = @p0", iso)))
        ' Removed isometrics drop out of the list, so it is empty afterwards.
        Assert.Equal(0, Rejilla(f.TableLayoutPanel7).Rows.Count)
    End Sub

    <Fact>
    Public Sub WB12_anadir_una_linea_a_la_lista()
        Dim f = Abrir()
        ' The line name contains a quote, as in WB8, and is typed into the combo's text rather
        ' than chosen.
        f.ComboBox6.Text = "LIN-O'NEIL"
        f.Button31.PerformClick()
        Esperar()
        Dim id = Valor("SELECT id_linea FROM gstpr_iso_linea WHERE linea = @p0 AND id_asunto = @p1", "LIN-O'NEIL", idAsunto)
        Assert.NotNull(id)
        ' After adding, the combo is left selecting the new line's id.
        Assert.Equal(CInt(id), CInt(f.ComboBox6.SelectedValue))
    End Sub

    <Fact>
    Public Sub WB12_anadir_un_tipo_de_aislamiento()
        Dim f = Abrir()
        ' The text is split at the underscore into type and code. The name has only hex digits
        ' after "WB-", so it splits into exactly the name and "C1".
        f.ComboBox1.Text = nombreAsunto & "_C1"
        f.Button4.PerformClick()
        Esperar()
        Try
            Dim id = Valor("SELECT id_tipo_aislamiento_isometrico FROM gstpr_iso_tipo_aislamiento WHERE tipo_aislamiento = @p0 AND codigo_aislamiento = 'C1'", nombreAsunto)
            Assert.NotNull(id)
            Assert.Equal(CInt(id), CInt(f.ComboBox1.SelectedValue))
        Finally
            ' Insulation types are not covered by Dispose, so the test removes its own.
            Ejecutar("DELETE FROM gstpr_iso_tipo_aislamiento WHERE tipo_aislamiento = @p0", nombreAsunto)
        End Try
    End Sub

    <Fact>
    Public Sub WB12b_en_la_vista_union_la_pieza_2_no_se_anade_como_material()
        Isometrico("ISO-PZ")
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        ' In union view the piece-2 combo holds a name that exists nowhere in the material table.
        f.ComboBox11.Text = nombreAsunto & "-PZ"
        f.Button39.PerformClick()
        Esperar()
        Try
            ' Button39 must not create a material from that text; the finally block removes it if
            ' it did, so a failure leaves no row.
            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gstpr_iso_material WHERE material = @p0", nombreAsunto & "-PZ")))
        Finally
            Ejecutar("DELETE FROM gstpr_iso_material WHERE material = @p0", nombreAsunto & "-PZ")
        End Try
    End Sub

    <Fact>
    Public Sub WB13_duplicar_un_isometrico_con_sus_uniones()
        Dim iso = Isometrico("ISO-OR")
        Union(iso, "1") : Union(iso, "2")
        Dim f = Abrir()
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        f.TextBox11.Text = "ISO-COPIA"
        ' Button8 copies the opened isometric under the code in TextBox11, with its joints.
        f.Button8.PerformClick()
        Esperar()
        Assert.Equal({"El isométrico ISO-COPIA se ha generado correctamente"}, Mensajes.ToArray())
        ' Both joints of the original exist under the copy.
        Assert.Equal(2L, CLng(Valor("SELECT COUNT(*) FROM gstpr_iso_union u JOIN gstpr_iso_isometricos i ON i.id_isometrico = u.id_isometrico WHERE i.cod_isometrico = 'ISO-COPIA' AND i.id_asunto = @p0", idAsunto)))
    End Sub

    <Fact>
    Public Sub WB14_crear_uniones_en_bloque()
        Dim iso = Isometrico("ISO-M")
        ' A second revision is added so the test can check which revision the new joints get.
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 1, Now())", iso)
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        Dim cantidad = Control(Of TextBox)(f.TableLayoutPanel11, "uniones_a_crear")
        Dim inicial = Control(Of TextBox)(f.TableLayoutPanel11, "num_inicial")
        ' Each box gets its text and is then passed, as sender, to the same change handler, which
        ' keeps the quantity and the first number. A quantity of 3 from 10 gives codes 10, 11 and
        ' 12.
        cantidad.Text = "3" : Invocar(f, "tb_cantidad_uniones_a_crear_TextChanged", cantidad, EventArgs.Empty)
        inicial.Text = "10" : Invocar(f, "tb_cantidad_uniones_a_crear_TextChanged", inicial, EventArgs.Empty)
        Boton(f.TableLayoutPanel11, "Crear_Uniones").PerformClick()
        Esperar()
        Assert.Equal({"Se han creado 3 uniones, desde la 10 hasta la 12"}, Mensajes.ToArray())
        ' Ordered by id, the codes show creation order as well as values.
        Assert.Equal({"10", "11", "12"}, Filas("SELECT cod_union FROM gstpr_iso_union WHERE id_isometrico = @p0 ORDER BY id_union", iso).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        ' The joints are created in the isometric's latest revision
        Assert.Equal(Valor("SELECT MAX(id_revision) FROM gstpr_iso_revision WHERE id_isometrico = @p0", iso).ToString, Valor("SELECT GROUP_CONCAT(DISTINCT id_revision_creacion) FROM gstpr_iso_union WHERE id_isometrico = @p0", iso).ToString)
    End Sub

    <Fact>
    Public Sub WB14b_vaciar_la_cantidad_no_crea_uniones()
        Dim iso = Isometrico("ISO-M0")
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        Dim cantidad = Control(Of TextBox)(f.TableLayoutPanel11, "uniones_a_crear")
        cantidad.Text = "3" : Invocar(f, "tb_cantidad_uniones_a_crear_TextChanged", cantidad, EventArgs.Empty)
        ' Clearing the box after 3 must reset the stored quantity; otherwise the click below would
        ' still create three joints.
        cantidad.Text = "" : Invocar(f, "tb_cantidad_uniones_a_crear_TextChanged", cantidad, EventArgs.Empty)
        Boton(f.TableLayoutPanel11, "Crear_Uniones").PerformClick()
        Esperar()
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gstpr_iso_union WHERE id_isometrico = @p0", iso)))
    End Sub

    <Fact>
    Public Sub WB15_configurar_el_tie_in_de_las_uniones_seleccionadas()
        Dim iso = Isometrico("ISO-C")
        Dim u1 = Union(iso, "1"), u2 = Union(iso, "2")
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        ' This button puts the tie-in mode on; TextBox9 then takes the value and btn_cod_union
        ' applies it to the selected rows.
        Boton(f.TableLayoutPanel2, "Configurar_Uniones_Tie_in_0").PerformClick()
        f.TextBox9.Text = "TIE-9"
        Dim grid = Rejilla(f.TableLayoutPanel9)
        grid.ClearSelection()
        ' Two rows are selected, and the message must count exactly 2.
        grid.Rows(0).Selected = True : grid.Rows(1).Selected = True
        Boton(f.TableLayoutPanel2, "btn_cod_union").PerformClick()
        Esperar()
        Assert.Equal({"Se han configurado 2 uniones"}, Mensajes.ToArray())
        ' IFNULL turns a missing tie-in into an empty text, so an unconfigured joint would show as
        ' "1|" and fail.
        Assert.Equal({"1|TIE-9", "2|TIE-9"}, Filas("SELECT CONCAT(cod_union, '|', IFNULL(Tie_in, '')) FROM gstpr_iso_union WHERE id_isometrico = @p0 AND fecha_eliminar IS NULL ORDER BY cod_union", iso).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    Private Function AbrirFabricacion(iso As Integer) As NorlalorWeldingBook
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        ' Production view is reached from union view, so that view is opened first.
        Boton(f.SplitContainer13, "btn1_produccion").PerformClick()
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub WB17_crear_una_colada_de_material()
        Dim iso = Isometrico("ISO-COL")
        Union(iso, "1")
        Dim f = AbrirFabricacion(iso)
        ' Yes answers the confirmation shown before the heat is created.
        Respuesta = DialogResult.Yes
        Control(Of ComboBox)(f.TableLayoutPanel5, "cb_produccion_Colada1").Text = "COLADA-77"
        Boton(f.TableLayoutPanel5, "btn_crear_colada").PerformClick()
        Esperar()
        ' The confirmation comes first, then the notice that the heat was added.
        Assert.Equal({"Va a crear una remesa de materiales para soldar, continuar?", "la colada se ha añadido"}, Mensajes.ToArray())
        ' Heats created here get type 0; WB16b seeds filler heats with type 1.
        Assert.Equal(0, CInt(Valor("SELECT tipo_colada FROM gstpr_calidad_coladas WHERE colada = 'COLADA-77' AND asunto = @p0", idAsunto)))
    End Sub

    <Fact>
    Public Sub WB17b_una_colada_que_ya_existe_no_se_da_por_anadida()
        Dim iso = Isometrico("ISO-COL2")
        Union(iso, "1")
        ' The heat already exists, so after the confirmation no "added" notice may follow.
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada, tipo_colada, asunto) VALUES ('COLADA-78', 0, @p0)", idAsunto)
        Dim f = AbrirFabricacion(iso)
        Respuesta = DialogResult.Yes
        Control(Of ComboBox)(f.TableLayoutPanel5, "cb_produccion_Colada1").Text = "COLADA-78"
        Boton(f.TableLayoutPanel5, "btn_crear_colada").PerformClick()
        Esperar()
        Assert.Equal({"Va a crear una remesa de materiales para soldar, continuar?"}, Mensajes.ToArray())
    End Sub

    <Fact>
    Public Sub WB16_fabricacion_guarda_la_colada_de_la_union()
        Dim iso = Isometrico("ISO-FAB")
        Dim u = UnionCompleta(iso, "1")
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada, tipo_colada, asunto) VALUES ('COL-F', 0, @p0)", idAsunto)
        Dim colada = CInt(Valor("SELECT id_colada FROM gstpr_calidad_coladas WHERE colada = 'COL-F' AND asunto = @p0", idAsunto))
        Dim f = AbrirFabricacion(iso)
        ' The heat is chosen by id; btn_Colada1_0 then marks heat 1 for saving, and the save
        ' handler is called on cell (1, 0).
        Control(Of ComboBox)(f.TableLayoutPanel5, "cb_produccion_Colada1").SelectedValue = colada
        Boton(f.TableLayoutPanel5, "btn_Colada1_0").PerformClick()
        Invocar(f, "guardar_produccion_union", Rejilla(f.TableLayoutPanel9), New DataGridViewCellEventArgs(1, 0))
        Esperar()
        ' Only the live production row (fecha_eliminar NULL) is read.
        Assert.Equal(colada, CInt(Valor("SELECT id_colada1 FROM gstpr_iso_produccion WHERE id_union = @p0 AND fecha_eliminar IS NULL", u)))
        ' After the save the grid shows the heat's name, not its id.
        Assert.Equal("COL-F", Rejilla(f.TableLayoutPanel9).Rows(0).Cells("colada1").Value.ToString)
    End Sub

    <Fact>
    Public Sub WB16d_la_orden_de_fabricacion_no_cambia_la_colada_1()
        Dim iso = Isometrico("ISO-ORD")
        Dim u = UnionCompleta(iso, "1")
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada, tipo_colada, asunto) VALUES ('COL-O1', 0, @p0), ('COL-O2', 0, @p0)", idAsunto)
        Dim colada = CInt(Valor("SELECT id_colada FROM gstpr_calidad_coladas WHERE colada = 'COL-O1' AND asunto = @p0", idAsunto))
        Dim otra = CInt(Valor("SELECT id_colada FROM gstpr_calidad_coladas WHERE colada = 'COL-O2' AND asunto = @p0", idAsunto))
        Dim f = AbrirFabricacion(iso)
        Control(Of ComboBox)(f.TableLayoutPanel5, "cb_produccion_Colada1").SelectedValue = colada
        Boton(f.TableLayoutPanel5, "btn_Colada1_0").PerformClick()
        ' Choosing another heat in the order combo must leave the saved heat 1 unchanged.
        Control(Of ComboBox)(f.TableLayoutPanel5, "cb1_produccion_orden").SelectedValue = otra
        Invocar(f, "guardar_produccion_union", Rejilla(f.TableLayoutPanel9), New DataGridViewCellEventArgs(1, 0))
        Esperar()
        Assert.Equal(colada, CInt(Valor("SELECT id_colada1 FROM gstpr_iso_produccion WHERE id_union = @p0 AND fecha_eliminar IS NULL", u)))
    End Sub

    Private Function AbrirCalidad(iso As Integer, nombre As String) As NorlalorWeldingBook
        Dim f = Abrir()
        f.Button5.PerformClick()
        Esperar()
        ' The name is that of a quality button in SplitContainer13: END marking, batch or report.
        Boton(f.SplitContainer13, nombre).PerformClick()
        Esperar()
        Return f
    End Function

    Private Sub ClicEnd(f As NorlalorWeldingBook, columna As Integer)
        ' The quality handler is called on a cell of row 0; in these tests column 2 is the one for
        ' test type 1.
        Invocar(f, "añadir_evento_dgv_calidad", Rejilla(f.TableLayoutPanel9), New DataGridViewCellEventArgs(columna, 0))
        Esperar()
    End Sub

    <Fact>
    Public Sub WB18_marcar_un_end_requerido()
        Dim iso = Isometrico("ISO-END")
        Dim u = UnionCompleta(iso, "1")
        Dim f = AbrirCalidad(iso, "btn1_0_marcar_end")
        ClicEnd(f, 2)
        ' The mark creates one live batch line, required, for test type 1, in a batch named
        ' "requerido " plus the asunto name.
        Dim fila = Filas("SELECT d.requerida, d.id_tipo_ensayo, r.remesa FROM gstpr_calidad_datos_remesa d JOIN gstpr_calidad_remesas r ON r.id_remesa = d.remesa WHERE d.id_union = @p0 AND d.fecha_eliminacion IS NULL", u)
        Assert.Equal(1, fila.Rows.Count)
        Assert.Equal("1", fila.Rows(0)("requerida").ToString)
        Assert.Equal(1, CInt(fila.Rows(0)("id_tipo_ensayo")))
        Assert.Equal("requerido " & nombreAsunto, fila.Rows(0)("remesa").ToString)
        ' The grid cell shows the state as "Requerido".
        Assert.Equal("Requerido", Rejilla(f.TableLayoutPanel9).Rows(0).Cells(2).Value.ToString)
    End Sub

    Private Function Laboratorio() As Integer
        Ejecutar("INSERT INTO gstpr_calidad_laboratorios (laboratorio) VALUES (@p0)", nombreAsunto)
        Return CInt(Valor("SELECT MAX(id_laboratorio) FROM gstpr_calidad_laboratorios WHERE laboratorio = @p0", nombreAsunto))
    End Function

    ''' <summary>A batch of the asunto with test 1 (RxATT) of the joint in it, as "Marcar END" and "Gestión Remesas" leave it.</summary>
    Private Function RemesaConEnsayo(nombre As String, lab As Integer, iso As Integer, u As Integer) As Integer
        ' Laboratory 0 stores NULL. CObj makes both branches Object, so the If can return DBNull
        ' or the integer.
        Ejecutar("INSERT INTO gstpr_calidad_remesas (remesa, fecha_ensayo, id_asunto, id_obra_generica, id_laboratorio) VALUES (@p0, CURDATE(), @p1, 1, @p2)", nombre, idAsunto, If(lab = 0, CObj(DBNull.Value), lab))
        ' Highest batch id of the asunto, that is, the batch just inserted.
        Dim remesa = CInt(Valor("SELECT MAX(id_remesa) FROM gstpr_calidad_remesas WHERE id_asunto = @p0", idAsunto))
        ' The joint's test 1 is put in the batch as required ('1'), as WB18 leaves it after
        ' marking.
        Ejecutar("INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, requerida, fecha_crear) VALUES (@p0, @p1, @p2, 1, '1', Now())", remesa, iso, u)
        Return remesa
    End Function

    <Fact>
    Public Sub WB19_crear_una_remesa_y_pasarle_un_end()
        Dim iso = Isometrico("ISO-REM")
        Dim u = UnionCompleta(iso, "1")
        ' The joint starts in the "requerido" batch that END marking makes, with no laboratory.
        RemesaConEnsayo("requerido " & nombreAsunto, 0, iso, u)
        Dim lab = Laboratorio()
        Dim f = AbrirCalidad(iso, "btn1_1_remesa")
        Control(Of ComboBox)(f.TableLayoutPanel5, "remesa_cb_laboratorio").SelectedValue = lab
        ' btn_vent_mañana picks the morning slot. The batch name is then the first three
        ' characters of the asunto ("WB-"), today's date as six digits and "_Mañana".
        Boton(f.TableLayoutPanel5, "btn_vent_mañana").PerformClick()
        Boton(f.TableLayoutPanel5, "btn_remesa_crear").PerformClick()
        Esperar()
        Dim nombre = nombreAsunto.Substring(0, 3) & Date.Today.ToString("yyMMdd") & "_Mañana"
        Dim remesa = CInt(Valor("SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa = @p0 AND id_asunto = @p1 AND id_laboratorio = @p2", nombre, idAsunto, lab))
        ' A click on the joint's test cell moves its batch line into the new batch.
        ClicEnd(f, 2)
        Assert.Equal(remesa, CInt(Valor("SELECT remesa FROM gstpr_calidad_datos_remesa WHERE id_union = @p0", u)))
        Assert.Equal(nombre, Rejilla(f.TableLayoutPanel9).Rows(0).Cells(2).Value.ToString)
    End Sub

    <Fact>
    Public Sub WB20_crear_un_informe_y_anotar_el_resultado()
        Dim iso = Isometrico("ISO-INF")
        ' The first revision is dated 30 days back and a second one is added now, so the latest
        ' revision is the newer one.
        Ejecutar("UPDATE gstpr_iso_revision SET fecha_revision = Now() - INTERVAL 30 DAY WHERE id_isometrico = @p0", iso)
        Ejecutar("INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision) VALUES (@p0, 1, Now())", iso)
        Dim rev1 = CInt(Valor("SELECT MAX(id_revision) FROM gstpr_iso_revision WHERE id_isometrico = @p0", iso))
        Dim u = UnionCompleta(iso, "1")
        Ejecutar("INSERT INTO gstpr_iso_diametros (diametro_pulgadas, placas) VALUES (@p0, 2)", nombreAsunto)
        ' The joint gets a diameter with 2 plates, which the result row must copy.
        Ejecutar("UPDATE gstpr_iso_union SET id_diametro = (SELECT MAX(id_diametro) FROM gstpr_iso_diametros WHERE diametro_pulgadas = @p0) WHERE id_union = @p1", nombreAsunto, u)
        Dim lab = Laboratorio()
        Dim remesa = RemesaConEnsayo("LAB-R1", lab, iso, u)
        Dim f = AbrirCalidad(iso, "btn1_2_informe")
        Dim labs = Control(Of ComboBox)(f.TableLayoutPanel5, "remesa_cb_laboratorio")
        ' On opening the report view, the private laboratory field follows the combo and the batch
        ' field points at the seeded batch.
        Assert.Equal(CInt(labs.SelectedValue), CInt(CampoPrivado(f, "Id_laboratorio")))
        Assert.Equal(remesa, CInt(CampoPrivado(f, "Id_Remesa_laboratorio")))
        labs.SelectedValue = lab
        Control(Of ComboBox)(f.TableLayoutPanel5, "remesa_cb_informes").Text = "INF-20"
        Boton(f.TableLayoutPanel5, "btn_remesa_crear").PerformClick()
        Esperar()
        Dim informe = CInt(Valor("SELECT id_informe FROM gstpr_iso_informe WHERE informe = 'INF-20' AND asunto = @p0 AND id_remesa = @p1 AND id_laboratorio = @p2", idAsunto, remesa, lab))
        ClicEnd(f, 2)
        Dim r = Filas("SELECT id_informe, Resultado, liberado, placas FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0", u).Rows(0)
        ' The report id, result 1, released 1 and 2 plates are expected, in that order.
        Assert.Equal({informe, 1, 1, 2}, {CInt(r(0)), CInt(r(1)), CInt(r(2)), CInt(r(3))})
        ' The result is recorded against the latest revision, not the backdated one.
        Assert.Equal(rev1, CInt(Valor("SELECT id_revision_realizacion FROM gstpr_calidad_resultados_ensayos WHERE id_union = @p0", u)))
        ' The batch line is then marked done, and the grid shows "Realizado".
        Assert.Equal(1, CInt(Valor("SELECT realizado FROM gstpr_calidad_datos_remesa WHERE id_union = @p0", u)))
        Assert.Equal("Realizado", Rejilla(f.TableLayoutPanel9).Rows(0).Cells(2).Value.ToString)
    End Sub

    <Fact>
    Public Sub WB21_ver_las_uniones_de_una_remesa()
        Dim iso = Isometrico("ISO-VER")
        Dim u1 = UnionCompleta(iso, "1")
        ' Two complete joints are made, but only the first is put in the batch.
        UnionCompleta(iso, "2")
        RemesaConEnsayo("LAB-V1", 0, iso, u1)
        Dim f = AbrirCalidad(iso, "btn1_1_remesa")
        ' Before "ver", the grid lists both joints of the isometric.
        Assert.Equal(2, Rejilla(f.TableLayoutPanel9).Rows.Count)
        Boton(f.TableLayoutPanel5, "btn_remesa_ver").PerformClick()
        Esperar()
        Dim grid = Rejilla(f.TableLayoutPanel9)
        ' After "ver", only the joint in the batch remains; column 1 holds the joint code.
        Assert.Equal({"1"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString).ToArray())
    End Sub

    <Fact>
    Public Sub WB25_resultado_de_la_prueba_del_circuito()
        Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, id_asunto, id_obra_generica) VALUES ('CIR-P', @p0, 1)", idAsunto)
        Dim f = Abrir()
        f.Button17.PerformClick()
        Esperar()
        ' In circuit view, the list's double click opens the circuit the same way it opens an
        ' isometric.
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        Assert.Equal("CIR-P", f.TextBox5.Text)
        Dim aceptada = Boton(f.TableLayoutPanel11, "btn_prueba_pasada")
        aceptada.PerformClick()
        ' The pass button turns PaleGreen when clicked, before anything is saved.
        Assert.Equal(Color.PaleGreen, aceptada.BackColor)
        f.Button15.PerformClick()
        Esperar()
        ' Newest circuit row first, in case saving added one rather than updating in place.
        Assert.Equal(1, CInt(Valor("SELECT prueba_realizada FROM gstpr_calidad_circuitos WHERE numero_circuito = 'CIR-P' AND id_asunto = @p0 ORDER BY id_circuito DESC LIMIT 1", idAsunto)))
    End Sub

    <Fact>
    Public Sub WB25b_modificar_y_desanular_un_circuito_conservan_tipo_y_fecha_de_prueba()
        ' The circuit starts with test type 2 and a test date, which neither call below may lose.
        Ejecutar("INSERT INTO gstpr_calidad_circuitos (numero_circuito, presion, tipo_prueba, fecha_prueba, id_asunto, id_obra_generica) VALUES ('CIR-M', '10 bar', 2, '2026-01-05', @p0, 1)", idAsunto)
        Dim f = Abrir()
        Dim ins As New InsertNorlalorWeldingBook(idAsunto, Usuario, 1, 1)
        Dim fila = "SELECT CONCAT_WS('|', tipo_prueba, presion, prueba_realizada, fecha_prueba) FROM gstpr_calidad_circuitos WHERE id_asunto = @p0 AND fecha_eliminar IS NULL"
        ' A result (1) with the test type (-1) and date ("#") left as they are
        Assert.Equal("El circuito CIR-M ha sido modificado", ins.circuito(2, CInt(Valor("SELECT MAX(id_circuito) FROM gstpr_calidad_circuitos WHERE id_asunto = @p0", idAsunto)), "CIR-M", "-1", "-1", "#", "12 bar", -1, "#", 1, -1, "#"))
        ' The fields are tipo|presión|realizada|fecha: the pressure changes to 12 bar and the
        ' result to 1, while type and date keep their seeded values.
        Assert.Equal("2|12 bar|1|2026-01-05", Valor(fila, idAsunto))
        ' Mode 5 unannuls, with "#" for the pressure as well, so 12 bar must stay.
        Assert.Equal("El circuito CIR-M ha sido desanulado", ins.circuito(5, CInt(f.TextBox6.Text), "CIR-M", "-1", "-1", "#", "#", -1, "#", 1, -1, "#"))
        Assert.Equal("2|12 bar|1|2026-01-05", Valor(fila, idAsunto))
    End Sub

    ''' <summary>Answers the next open-file dialog with the given file (Mono's dialog: its first combo is the file name).</summary>
    Friend Shared Sub ElegirFichero(ruta As String)
        ' The timer polls every 100 ms. It must be started before the click that shows the dialog,
        ' because the modal dialog's message loop keeps the timer ticking while the click is
        ' blocked.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If d.GetType().Name = "DialogForm" Then
                                       ' The timer stops at the first dialog it finds, so later
                                       ' dialogs are left to other helpers.
                                       t.Stop()
                                       ' Every editable combo of the dialog gets the path; the
                                       ' drop-down lists (such as the file type) are skipped.
                                       For Each cb In d.Controls.OfType(Of ComboBox)().Where(Function(x) x.DropDownStyle <> ComboBoxStyle.DropDownList)
                                           cb.Text = ruta
                                       Next
                                       d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Cancels the next file dialog that opens.</summary>
    Friend Shared Sub CancelarFichero()
        ' Works like ElegirFichero but presses Cancel instead of choosing a file.
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   Dim dlg = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                                   ' Nothing to do until a dialog is open; the timer keeps
                                   ' polling.
                                   If dlg Is Nothing Then Exit Sub
                                   reloj.Stop()
                                   dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                               End Sub
        reloj.Start()
    End Sub

    <Fact>
    Public Sub WB24_subir_ver_y_descargar_el_plano_del_isometrico()
        Dim iso = Isometrico("ISO-DOC")
        ' The PDF's content carries the asunto name, so the uploaded and downloaded copies can be
        ' told apart from any other file.
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), nombreAsunto & ".pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4 " & nombreAsunto)
        IO.Directory.CreateDirectory("C:/temporal")
        Dim f = Abrir()
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        ' The file answer is armed before the upload click, which opens the dialog.
        ElegirFichero(pdf)
        f.btndoc_1.PerformClick()
        Esperar()
        ' The upload's id names the stored copy and is needed for cleanup, so it is read before
        ' the asserts.
        Dim upload = Valor("SELECT id_upload FROM gstpr_gestor_documental WHERE tabla = 'gstpr_iso_isometricos' AND id_tabla = @p0 AND id_elemento_general = 1 AND fecha_eliminar IS NULL", iso)
        Try
            Assert.Equal({"Documento subido"}, Mensajes.ToArray())
            Dim remoto = "/var/www/html/portalSolvirel/uploads/darwing/" & upload.ToString & ".pdf"
            Assert.Equal("%PDF-1.4 " & nombreAsunto, IO.File.ReadAllText(remoto))
            Dim abiertos = VisorDelSistema()
            f.btnvisor_1.PerformClick()
            ' The viewer gets the download copy, named asunto name, underscore and isometric code.
            Assert.Equal({IO.Path.GetFullPath("C:/temporal/" & nombreAsunto & "_ISO-DOC.pdf")}, abiertos())
            f.btndown_1.PerformClick()
            Esperar()
            Assert.Equal("Documento descargado: " & nombreAsunto & "_ISO-DOC.pdf", Mensajes.Last())
            Assert.Equal("%PDF-1.4 " & nombreAsunto, IO.File.ReadAllText("C:/temporal/" & nombreAsunto & "_ISO-DOC.pdf"))
        Finally
            Ejecutar("DELETE FROM uploads WHERE id = @p0", upload)
            Ejecutar("DELETE FROM gstpr_gestor_documental WHERE id_tabla = @p0 AND id_elemento_general = 1", iso)
            IO.File.Delete("/var/www/html/portalSolvirel/uploads/darwing/" & upload.ToString & ".pdf")
            IO.File.Delete(pdf)
            IO.File.Delete("C:/temporal/" & nombreAsunto & "_ISO-DOC.pdf")
        End Try
    End Sub

    <Fact>
    Public Sub WB16b_la_colada_de_material_de_aporte_se_recoge()
        Dim iso = Isometrico("ISO-APO")
        UnionCompleta(iso, "1")
        ' Two filler heats (type 1), so choosing index 1 picks a specific one.
        Ejecutar("INSERT INTO gstpr_calidad_coladas (colada, tipo_colada, asunto) VALUES ('APORTE-1', 1, @p0), ('APORTE-2', 1, @p0)", idAsunto)
        Dim f = AbrirFabricacion(iso)
        ' Filler-heat mode is turned on before the combo is changed.
        Boton(f.TableLayoutPanel5, "btn_Coladamaporte_0").PerformClick()
        Dim cb = Control(Of ComboBox)(f.TableLayoutPanel5, "cb_produccion_Coladamaporte")
        cb.SelectedIndex = 1
        ' The combo change must copy the chosen id into the public field pr_coladamaporte.
        Assert.Equal(CInt(cb.SelectedValue), f.pr_coladamaporte)
    End Sub

    <Fact>
    Public Sub WB22_imprimir_una_remesa_en_un_libro_excel()
        ' The workbook is written to the user's Personal folder.
        Dim docs = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim iso = Isometrico("ISO-IMP")
        Dim u = UnionCompleta(iso, "1")
        RemesaConEnsayo("LAB-IMP", 0, iso, u)
        Dim f = AbrirCalidad(iso, "btn1_1_remesa")
        Boton(f.TableLayoutPanel5, "btn_remesa_imprimir").PerformClick()
        Esperar()
        ' The file name on disk ends with the asunto id, which the message's name does not show.
        Dim libro = IO.Path.Combine(docs, "remesa_calidad_LAB-IMP_" & idAsunto & ".xlsx")
        Try
            Assert.Equal({"La remesa ya está disponible en mis documentos con el nombre remesa_calidad_LAB-IMP.xlsx"}, Mensajes.ToArray())
            Assert.True(IO.File.Exists(libro), libro)
        Finally
            ' The workbook is deleted whether or not the asserts pass.
            IO.File.Delete(libro)
        End Try
    End Sub


    ''' <summary>Answers the next folder dialog with the given folder (set on the dialog behind Mono's form, then OK).</summary>
    Friend Shared Sub ElegirCarpeta(ruta As String)
        ' Mono's folder dialog is a form that holds the FolderBrowserDialog in a field. Each field
        ' of that type gets the path before OK is pressed, so the program reads it as the choice.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If d.GetType().Name = "DialogForm" Then
                                       t.Stop()
                                       Dim tipo = d.GetType()
                                       For Each campo In tipo.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
                                           Dim dialogo = TryCast(campo.GetValue(d), FolderBrowserDialog)
                                           If dialogo IsNot Nothing Then dialogo.SelectedPath = ruta
                                       Next
                                       d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub WB23_imprimir_el_welding_book_del_asunto()
        Dim iso = Isometrico("ISO-WB")
        UnionCompleta(iso, "1")
        ' A temp folder named after the asunto receives the export and is deleted with its
        ' contents afterwards.
        Dim carpeta = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), nombreAsunto)).FullName
        Dim f = Abrir()
        DobleClic(f, "desplegar_datos_zona2", Rejilla(f.TableLayoutPanel7), 0)
        ' Button11 shows the print buttons; the folder answer is armed before the print click that
        ' opens the dialog.
        f.Button11.PerformClick()
        ElegirCarpeta(carpeta)
        Boton(f.SplitContainer13.Panel1, "btn3_imprimir").PerformClick()
        Esperar()
        Try
            Assert.Equal({"El WeldingBook ya está disponible en mis documentos con el nombre Welding Book- Bilingue_asunto_" & nombreAsunto & ".xlsx"}, Mensajes.ToArray())
            ' The folder must hold exactly one file, the workbook.
            Assert.Equal({"Welding Book- Bilingue_asunto_" & nombreAsunto & ".xlsx"}, IO.Directory.GetFiles(carpeta).Select(Function(x) IO.Path.GetFileName(x)).ToArray())
        Finally
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub WB23b_imprimir_por_isometrico_sin_isometrico_no_exporta()
        Dim f = Abrir()
        f.Button11.PerformClick()
        Dim panel = f.SplitContainer13.Panel1
        ' The first click on this button sets the "Isometrico" scope, and the second one below
        ' sets "Total".
        Boton(panel, "btn2_imprimir_total_iso_linea_circuito").PerformClick()
        ' Scope "Isometrico" with no isometric chosen: the warning only. The folder dialog of the one export below is cancelled.
        CancelarFichero()
        Boton(panel, "btn3_imprimir").PerformClick()
        Esperar()
        Assert.Equal({"Introduce un isometrico"}, Mensajes.ToArray())
        Mensajes.Clear()
        ' The second export button gives the same warning when there is no isometric.
        Boton(panel, "btn4_imprimir").PerformClick()
        Esperar()
        Assert.Equal({"Introduce un isometrico"}, Mensajes.ToArray())
        Mensajes.Clear()
        ' Scope "Total" (the whole asunto) needs no isometric
        Boton(panel, "btn2_imprimir_total_iso_linea_circuito").PerformClick()
        Boton(panel, "btn3_imprimir").PerformClick()
        Esperar()
        ' With the Total scope the warning must not appear, whatever the cancelled export then
        ' reports.
        Assert.DoesNotContain("Introduce un isometrico", Mensajes)
    End Sub

    <Fact>
    Public Sub WB16c_fabricacion_guarda_el_tubero_y_la_fecha()
        Dim iso = Isometrico("ISO-TUB")
        Dim u = UnionCompleta(iso, "1")
        ' The employee code is 870000 plus the asunto id mod 9000, so it falls in 870000–878999;
        ' for example, id 12345 gives 873345.
        Dim tubero = 870000 + (idAsunto Mod 9000)
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo) VALUES (@p0, 'Luis', @p1, @p1)", tubero, nombreAsunto)
        ' The employee gets a contract record as well as the employee row.
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta) VALUES (@p0, '2020-01-01')", tubero)
        Try
            Dim f = AbrirFabricacion(iso)
            Dim fecha = Control(Of DateTimePicker)(f.TableLayoutPanel5, "dtp_fecha_tubero")
            fecha.Value = New Date(2026, 2, 3)
            ' The loader for the pipe-fitter list is called directly, and the test then waits 1.5
            ' s rather than the default 200 ms before using the combo.
            Invocar(f, "empleados1_tubero")
            Esperar(1500)
            Boton(f.TableLayoutPanel5, "btn_tubero_0").PerformClick()
            ' Elige first clears the selection, so the change is raised even if the fitter was
            ' already selected.
            Elige(Control(Of ComboBox)(f.TableLayoutPanel5, "cb1_produccion_tubero"), tubero)
            Invocar(f, "guardar_produccion_union", Rejilla(f.TableLayoutPanel9), New DataGridViewCellEventArgs(1, 0))
            Esperar()
            Dim p = Filas("SELECT armado1, fecha_armado FROM gstpr_iso_produccion WHERE id_union = @p0 AND fecha_eliminar IS NULL", u).Rows(0)
            Assert.Equal(tubero, CInt(p("armado1")))
            ' The date set on the picker is saved as the fit-up date.
            Assert.Equal(New Date(2026, 2, 3), CDate(p("fecha_armado")))
        Finally
            ' Employee and contract rows are not covered by Dispose, so they are removed here.
            Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado = @p0", tubero)
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", tubero)
        End Try
    End Sub

End Class
