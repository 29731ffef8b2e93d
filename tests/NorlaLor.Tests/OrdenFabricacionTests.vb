' Drives the isometric fabrication-order screen through its default instance against a live
' database. The constructor inserts a chain of linked rows, each new id read back by Nuevo and
' passed into the next insert. Dispose deletes those rows child before parent. Each test opens the
' screen with Abrir, which sets the fields the screen reads on Load, and may pick the isometric
' with ElegirIsometrico. It then clicks buttons or calls handlers and checks the grids, the
' CompararDatosUnion control and the stored rows.
Imports NorlaLor

''' <summary>The fabrication-order screen of the isometric area (OrdenFabricacionIsometrico) and CompararDatosUnion.</summary>
Public Class OrdenFabricacionTests
    Implements IDisposable

    ''' <summary>
    ''' Employee code from 700000 to 799998, since Random.Next(99999) yields 0 to 99998; it also
    ''' suffixes the asunto, isometric and material codes so that each run inserts its own distinct
    ''' values.
    ''' </summary>
    Private ReadOnly emp As Integer = 700000 + New Random().Next(99999)
    ''' <summary>
    ''' Ids of the rows the constructor inserts; Dispose deletes by them and the tests use them as
    ''' expected values.
    ''' </summary>
    Private ReadOnly asunto, iso, union, orden, produccion, despiece As Integer

    Public Sub New()
        Preparar()
        ' The employee and contract rows come first; emp then serves as responsible, creator and
        ' user in the rows below, and each later insert takes ids from earlier Nuevo calls, so the
        ' order of these statements is fixed.
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo, cod_soldador) VALUES (@p0, 'Tomas', 'Tubero', 'Tomas Tubero', 'ST9')", emp)
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta) VALUES (@p0, '2020-01-01')", emp)
        asunto = Nuevo("INSERT INTO asuntos (asunto) VALUES (@p0)", "asuntos", "id_asunto", "OF" & emp)
        iso = Nuevo("INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_asunto) VALUES (@p0, @p1)", "gstpr_iso_isometricos", "id_isometrico", "ISO-" & emp, asunto)
        union = Nuevo("INSERT INTO gstpr_iso_union (cod_union, id_isometrico) VALUES ('7', @p0)", "gstpr_iso_union", "id_union", iso)
        ' The order belongs to the asunto with emp as responsible, the same pair OF2 queries to
        ' find the order it creates.
        orden = Nuevo("INSERT INTO gstpr_prod_list_ordenfabricacion (id_asunto, responsable, u_crear, f_crear) VALUES (@p0, @p1, @p1, Now())", "gstpr_prod_list_ordenfabricacion", "id_orden_fabricacion", asunto, emp)
        ' The production row links the joint to the order and carries no fitter, which OF3 relies
        ' on to see DBNull in the saved data.
        produccion = Nuevo("INSERT INTO gstpr_iso_produccion (id_union, orden_fabricacion, empleado_crear, fecha_crear) VALUES (@p0, @p1, @p2, Now())", "gstpr_iso_produccion", "id_produccion_iso", union, orden, emp)
        Dim lista = Nuevo("INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto) VALUES ('L1', @p0)", "gstpr_prod_list_listademateriales", "id_lista_mat", asunto)
        Dim material = Nuevo("INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, Estandar) VALUES (@p0, 'Tubo 2in', 6000)", "gstpr_prod_list_material_cliente", "id_material", "M" & emp)
        Dim elemento = Nuevo("INSERT INTO gstpr_prod_list_elementosdelalista (id_lista, id_material) VALUES (@p0, @p1)", "gstpr_prod_list_elementosdelalista", "id_elementos_lista", lista, material)
        ' The piece hangs off the list element that joins the material row to the asunto's list;
        ' OF5 expects it listed as DISPONIBLE.
        despiece = Nuevo("INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, usuario, fecha_alta) VALUES (@p0, 2, 6000, @p1, Now())", "gstpr_prod_list_despiece", "id_despiece", elemento, emp)
    End Sub

    Private Function Nuevo(sql As String, tabla As String, id As String, ParamArray valores() As Object) As Integer
        Ejecutar(sql, valores)
        Return CInt(Valor("SELECT MAX(" & id & ") FROM " & tabla))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        ' Reservations are created by the screen in OF5, so they are found by user rather than by
        ' id.
        Ejecutar("DELETE FROM gstpr_prod_list_asignacionmateriales WHERE id_usuario = @p0", emp)
        ' One MySQL multi-table DELETE removes the piece, its list element and its material
        ' together.
        Ejecutar("DELETE d, l, m FROM gstpr_prod_list_despiece d JOIN gstpr_prod_list_elementosdelalista l ON l.id_elementos_lista = d.id_elementos_lista JOIN gstpr_prod_list_material_cliente m ON m.id_material = l.id_material WHERE d.id_despiece = @p0", despiece)
        Ejecutar("DELETE FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", asunto)
        Ejecutar("DELETE FROM gstpr_iso_produccion WHERE id_union = @p0", union)
        Ejecutar("DELETE FROM gstpr_iso_union WHERE id_union = @p0", union)
        ' Deleting by asunto also removes the joint-less isometric that
        ' OF1_solo_las_uniones_del_isometrico_elegido adds.
        Ejecutar("DELETE FROM gstpr_iso_isometricos WHERE id_asunto = @p0", asunto)
        ' Deleting by asunto also covers the extra order OF2 creates.
        Ejecutar("DELETE FROM gstpr_prod_list_ordenfabricacion WHERE id_asunto = @p0", asunto)
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", asunto)
        Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado = @p0", emp)
        Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", emp)
    End Sub

    ''' <summary>Opens the default instance with the fields the shortcuts panel sets.</summary>
    Private Function Abrir() As OrdenFabricacionIsometrico
        ' The default instance is reused by every call until it is closed; the fields are set
        ' before Show because Load, which runs on the first Show, reads them.
        Dim f = Formularios.OrdenFabricacionIsometrico
        f._auth_id = emp.ToString()
        f._permisos = New ArrayList
        f.asunto = asunto
        f.id_cliente = 0
        f._obra_generica = 0
        f.id_acceso = 0
        f.Show()
        Esperar()
        Return f
    End Function

    ''' <summary>Picks the isometric as the user does and waits for its joints.</summary>
    Private Sub ElegirIsometrico(f As OrdenFabricacionIsometrico)
        f.ComboBox2.SelectedValue = iso
        ' Assigning SelectedValue in code does not raise SelectionChangeCommitted, so the handler
        ' is invoked by name to load the joints.
        Invocar(f, "ComboBox2_SelectionChangeCommitted", f.ComboBox2, EventArgs.Empty)
        Esperar()
    End Sub

    <Fact>
    Public Sub OF1_abre_las_ordenes_del_asunto_y_sus_uniones()
        Dim f = Abrir()
        ' The asunto has a single order, so the constructor's order is the one selected.
        Assert.Equal(orden, CInt(f.ComboBox1.SelectedValue))
        Assert.True(f.DataGridView3.Rows.Count > 0)
        ElegirIsometrico(f)
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        ' Joint '7' is the only joint, and its production row makes it expected as EN FABRICACION.
        Assert.Equal("7", CStr(f.DataGridView1.Rows(0).Cells("cod_union").Value))
        Assert.Equal("EN FABRICACION", CStr(f.DataGridView1.Rows(0).Cells("estado").Value))
    End Sub

    <Fact>
    Public Sub OF1_solo_las_uniones_del_isometrico_elegido()
        Dim vacio = Nuevo("INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_asunto) VALUES (@p0, @p1)", "gstpr_iso_isometricos", "id_isometrico", "ISO0-" & emp, asunto)
        Dim f = Abrir()
        ' No isometric is chosen yet, so the joints grid starts empty.
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        ' an isometric with no joints lists none
        f.ComboBox2.SelectedValue = vacio
        Invocar(f, "ComboBox2_SelectionChangeCommitted", f.ComboBox2, EventArgs.Empty)
        Assert.Equal(0, f.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub OF2_crear_orden()
        Dim f = Abrir()
        f.Button1.PerformClick()
        Esperar()
        ' The new order is found as the highest id for this asunto and responsible; it must differ
        ' from the constructor's order and be the one now selected.
        Dim nueva = CInt(Valor("SELECT MAX(id_orden_fabricacion) FROM gstpr_prod_list_ordenfabricacion WHERE id_asunto = @p0 AND responsable = @p1", asunto, emp))
        Assert.NotEqual(orden, nueva)
        Assert.Equal(nueva, CInt(f.ComboBox1.SelectedValue))
    End Sub

    <Fact>
    Public Sub OF3_lee_los_datos_guardados_y_seleccionados_de_la_union()
        Dim f = Abrir()
        ElegirIsometrico(f)
        f.ComboBox3.SelectedValue = emp
        f.obtener_datos_fabricacion_por_union()
        Assert.Equal(DBNull.Value, f.todosDatosFabricacionPorUnion.Rows(0)("id_tubero1"))
        Assert.Equal(emp.ToString(), CStr(f.todosDatosSeleccionadosPorUnion.Rows(0)("id_tubero1")))
        ' Example: with emp 712345 the picked fitter reads 'Tubero, Tomas_712345'.
        Assert.Equal("Tubero, Tomas_" & emp, CStr(f.todosDatosSeleccionadosPorUnion.Rows(0)("tubero1")))
    End Sub

    <Fact>
    Public Sub OF4_compara_y_guarda_el_tubero_elegido()
        Dim f = Abrir()
        ElegirIsometrico(f)
        f.ComboBox3.SelectedValue = emp
        ' Button2 opens the CompararDatosUnion control in the collapsed second panel of
        ' SplitContainer9.
        f.Button2.PerformClick()
        Esperar()
        Assert.False(f.SplitContainer9.Panel2Collapsed)
        Dim c = f.SplitContainer9.Panel2.Controls.OfType(Of CompararDatosUnion)().First()
        Assert.Equal("EN FABRICACION", c.Button30.Text)
        ' the differing fitter is marked for saving (blue) on Load
        Assert.Equal(Color.Blue, c.Button15.BackColor)
        ' Button13 saves the marked values, so the fitter lands in armado1 of the production row;
        ' Button25 later closes the comparison and collapses the panel again.
        c.Button13.PerformClick()
        Esperar()
        Assert.Equal(emp, CInt(Valor("SELECT armado1 FROM gstpr_iso_produccion WHERE id_produccion_iso = @p0", produccion)))
        c.Button25.PerformClick()
        Esperar()
        Assert.True(f.SplitContainer9.Panel2Collapsed)
    End Sub

    <Fact>
    Public Sub OF5_despiece_reserva_y_asignacion_de_material()
        Dim f = Abrir()
        ' The row is matched on the id as text, so the cell's value type does not matter.
        Dim fila = f.DataGridView2.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("id_despiece").Value) = despiece.ToString())
        Assert.Equal("DISPONIBLE", CStr(fila.Cells("estado").Value))
        f.ComboBox7.SelectedValue = despiece
        ' As with ComboBox2, the commit handler is invoked by hand; it must leave an open
        ' reservation, with no fecha_quitar_asignacion, that holds the piece as material 1 for
        ' this user.
        Invocar(f, "material_SelectionChangeCommitted", f.ComboBox7, EventArgs.Empty)
        Assert.Equal(despiece, CInt(Valor("SELECT id_material1 FROM gstpr_prod_list_asignacionmateriales WHERE id_union = 1 AND id_usuario = @p0 AND fecha_quitar_asignacion IS NULL", emp)))
        ' saving the joint with the piece as its material 1 moves the reservation onto the joint
        ElegirIsometrico(f)
        f.Button2.PerformClick()
        Esperar()
        Dim c = f.SplitContainer9.Panel2.Controls.OfType(Of CompararDatosUnion)().First()
        ' A blue Button19 marks material 1 as differing and to be saved.
        Assert.Equal(Color.Blue, c.Button19.BackColor)
        c.Button13.PerformClick()
        Esperar()
        ' After the save, the reservation is found under the real joint id.
        Assert.Equal(despiece, CInt(Valor("SELECT id_material1 FROM gstpr_prod_list_asignacionmateriales WHERE id_union = @p0 AND id_usuario = @p1", union, emp)))
    End Sub
End Class
