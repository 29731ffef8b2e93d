' Tests the ControlMateriales form against the live database. The constructor seeds a delegation,
' an asunto, two diameters, an isometric with one spool and two unions, and a catalogue material
' for client A. Each test opens the form's default instance, drives it through buttons, text boxes
' and grid handlers called by name, and checks the grids, the messages and the rows left behind.
' Lista and Clic are helpers: Lista seeds first-level lists, and Clic stands in for a user's click
' on a grid cell. Dispose deletes the elements, states and piece lists before the lists and their
' parents.
Imports NorlaLor

''' <summary>ControlMateriales (material lists, MTO and supply states), opened from the shortcuts panel.</summary>
Public Class ControlMaterialesTests
    Implements IDisposable

    ' Asunto, client, delegation, isometric, spool and catalogue material of this test (unique ids).
    Private ReadOnly A As Integer = 600000 + (Environment.TickCount And &HFFFF) * 3
    ''' <summary>
    ''' M is the id of the catalogue material seeded for client A. Its Estandar of 6 is what C7_C8
    ''' multiplies and what C10 expects as the piece length.
    ''' </summary>
    Private ReadOnly M As Integer

    Public Sub New()
        Preparar()
        Ejecutar("INSERT INTO delegaciones (id_delegacion, delegacion, id_empresa) VALUES (@p0, 'Delegación prueba', 1)", A)
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto, id_delegacion_libro_asuntos) VALUES (@p0, 'Asunto materiales', @p0)", A)
        ' The centesimal diameters 2 and 4 add up to the 6 that C2 expects in inches. The unions'
        ' equivalent inches, 1.5 and 2.5, add up to 4.
        Ejecutar("INSERT INTO gstpr_iso_diametros (id_diametro, diametro_pulgadas, diametro_centesimal) VALUES (@p0, '2""', 2), (@p1, '4""', 4)", A, A + 1)
        Ejecutar("INSERT INTO gstpr_iso_isometricos (id_isometrico, cod_isometrico, id_asunto) VALUES (@p0, 'ISO-MAT', @p0)", A)
        Ejecutar("INSERT INTO gstpr_iso_spool (id_spool, spool, id_isometrico) VALUES (@p0, 'SP-1', @p0)", A)
        Ejecutar("INSERT INTO gstpr_iso_union (id_union, cod_union, id_isometrico, spool, id_diametro, pulgadas_equivalentes) VALUES (@p0, 'U1', @p0, @p0, @p0, 1.5), (@p1, 'U2', @p0, @p0, @p1, 2.5)", A, A + 1)
        Ejecutar("INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, cliente, Estandar, id_unidad_medida, tipo_pieza) VALUES (CONCAT('MAT-', @p0), 'Tubo de prueba', @p0, 6, 'Mts', 'Tuberia')", A)
        M = CInt(Valor("SELECT id_material FROM gstpr_prod_list_material_cliente WHERE cliente = @p0", A))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        ' A single multi-table delete removes each element together with its states and piece
        ' list. The LEFT JOINs ensure that elements with no state or piece list are still deleted.
        Ejecutar("DELETE e, s, d FROM gstpr_prod_list_elementosdelalista e LEFT JOIN gstpr_prod_list_estadoselementos s ON s.id_elemento = e.id_elementos_lista LEFT JOIN gstpr_prod_list_despiece d ON d.id_elementos_lista = e.id_elementos_lista JOIN gstpr_prod_list_listademateriales l ON l.id_lista_mat = e.id_lista WHERE l.id_asunto = @p0", A)
        Ejecutar("DELETE n FROM gstpr_prod_list_listademateriales_2_nivel n JOIN gstpr_prod_list_listademateriales l ON l.id_lista_mat = n.id_lista_original WHERE l.id_asunto = @p0", A)
        ' Each entry is a table name and a column name separated by "|", deleted in this order
        ' wherever that column equals A.
        For Each t In {"gstpr_prod_list_listademateriales|id_asunto", "gstpr_prod_list_material_cliente|cliente", "gstpr_iso_union|id_isometrico", "gstpr_iso_spool|id_isometrico",
                       "gstpr_iso_isometricos|id_asunto", "asuntos|id_asunto", "delegaciones|id_delegacion", "gstpr_prod_subc_albaranes|id_asunto"}
            Dim p = t.Split("|"c)
            Ejecutar("DELETE FROM " & p(0) & " WHERE " & p(1) & " = @p0", A)
        Next
        ' The diameters are removed only after the unions that use them are gone.
        Ejecutar("DELETE FROM gstpr_iso_diametros WHERE id_diametro IN (@p0, @p1)", A, A + 1)
        ' CodigoProveedor is passed as text, matching the way C9 inserts the provider.
        Ejecutar("DELETE FROM murano.murano_Proveedores WHERE CodigoEmpresa = 1001 AND CodigoProveedor = @p0", A.ToString())
    End Sub

    ''' <summary>Opens the form as the shortcuts panel does: its default instance with these fields.</summary>
    Private Function Abrir() As ControlMateriales
        ' The fields are set on the default instance before Show, so the load reads asunto A and
        ' client A.
        Dim f = Formularios.ControlMateriales
        f._obra_generica = 0
        f.id_asunto = A
        f._auth_id = 1
        f.id_cliente = A
        f.id_acceso = 0
        f._permisos = New ArrayList
        f.Show()
        ' Esperar(800) runs before the form is returned, so the assertions see the state the load
        ' left behind.
        Esperar(800)
        Return f
    End Function

    ''' <summary>
    ''' Inserts a first-level list for asunto A with a deadline dias days from today (30 by
    ''' default), then returns the highest list id of A, which is that list.
    ''' </summary>
    Private Function Lista(nombre As String, Optional dias As Integer = 30) As Integer
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto, fecha_limite) VALUES (@p0, @p1, DATE_ADD(CURDATE(), INTERVAL @p2 DAY))", nombre, A, dias)
        Return CInt(Valor("SELECT MAX(id_lista_mat) FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", A))
    End Function

    ''' <summary>
    ''' The current cell is set to the row's first visible column, because WinForms does not allow
    ''' the current cell to be a hidden one. The form's &lt;grid&gt;_CellClick handler is then
    ''' called with the column that was "clicked".
    ''' </summary>
    Private Sub Clic(g As DataGridView, fila As Integer, columna As Integer)
        g.CurrentCell = g.Rows(fila).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        Invocar(g.FindForm(), g.Name & "_CellClick", g, New DataGridViewCellEventArgs(columna, fila))
    End Sub

    <Fact>
    Public Sub C1_carga_delegacion_isometricos_y_modo_lista()
        Dim f = Abrir()
        ' ComboBox6 shows the asunto's delegation, A.
        Assert.Equal(A, CInt(f.ComboBox6.SelectedValue))
        ' The only isometric listed is ISO-MAT, so the list is limited to asunto A.
        Assert.Equal({"ISO-MAT"}, f.ComboBox1.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("cod_isometrico"))).ToArray())
        ' Both buttons turn PaleGreen on load, which is the state C1 checks as list mode.
        Assert.Equal(Color.PaleGreen, f.Button3.BackColor)
        Assert.Equal(Color.PaleGreen, f.Button20.BackColor)
    End Sub

    <Fact>
    Public Sub C2_pulgadas_del_isometrico_y_del_spool()
        Dim f = Abrir()
        f.Button19.PerformClick()   ' MTO mode shows the isometric and inches panel
        ' Resetting the index before choosing A makes the selection a change, even though A is the
        ' only isometric.
        f.ComboBox1.SelectedIndex = -1
        f.ComboBox1.SelectedValue = A
        ' By default both boxes add up centesimal diameters, 2 + 4 = 6: TextBox8 for the isometric
        ' and TextBox9 for its spool SP-1.
        Assert.Equal(6D, CDec(f.TextBox8.Text))
        Assert.Equal(6D, CDec(f.TextBox9.Text))
        f.Button22.PerformClick()
        Assert.Equal("PULG. Eq", f.Button22.Text)
        ' After Button22, which now reads "PULG. Eq", the isometric box adds up equivalent inches,
        ' 1.5 + 2.5 = 4. Button24 does the same for the spool.
        Assert.Equal("4", CDec(f.TextBox8.Text).ToString("0.##"))
        f.Button24.PerformClick()
        Assert.Equal("4", CDec(f.TextBox9.Text).ToString("0.##"))
    End Sub

    <Fact>
    Public Sub C3_catalogo_del_cliente_y_su_filtro()
        Dim f = Abrir()
        f.Button100.PerformClick()
        ' The catalogue of client A holds only M and is shown with 18 columns.
        Assert.Equal(1, f.DataGridView22.Rows.Count)
        Assert.Equal(18, f.DataGridView22.Columns.Count)
        ' Ctrl+V adds the copied rows (a line of the list's cells, tab-separated) to the catalogue shown
        Clipboard.SetText(String.Join(vbTab, {"0", "MC-" & A, "Codo pegado", A, "0", "Accesorio", 1, A, A, 1, 1, 6, "Uds"}) & vbCrLf)
        Invocar(f, "DataGridView22_KeyDown", f.DataGridView22, New KeyEventArgs(Keys.Control Or Keys.V))
        Assert.Equal(2, f.DataGridView22.Rows.Count)
        ' A row whose last cell (the unit) is empty is added too.
        Clipboard.SetText(String.Join(vbTab, {"0", "MC2-" & A, "Codo sin unidad", A, "0", "Accesorio", 1, A, A, 1, 1, 6, ""}) & vbCrLf)
        Invocar(f, "DataGridView22_KeyDown", f.DataGridView22, New KeyEventArgs(Keys.Control Or Keys.V))
        Assert.Equal(3, f.DataGridView22.Rows.Count)
        f.TextBox63.Text = "tubo"
        ' The filter is not case-sensitive: "tubo" keeps only the seeded Tubo de prueba, whose
        ' tipo_pieza is Tuberia, and drops both pasted Accesorio rows.
        Assert.Equal(1, f.DataGridView22.Rows.Count)
        f.TextBox63.Text = "brida"
        Assert.Equal(0, f.DataGridView22.Rows.Count)
    End Sub

    <Fact>
    Public Sub C4_crear_modificar_y_eliminar_un_material()
        Dim f = Abrir()
        f.Button100.PerformClick()
        Dim g = f.DataGridView22
        g.Rows(0).Cells(1).Value = "MAT-N-" & A
        g.Rows(0).Cells(2).Value = "Codo nuevo"
        ' Column 14 adds the edited first row as a new material, which is then found by its new
        ' code.
        Clic(g, 0, 14)
        Dim nuevo = CInt(Valor("SELECT id_material FROM gstpr_prod_list_material_cliente WHERE cod_material_cliente = @p0", "MAT-N-" & A))
        Assert.Contains("Se ha añadido el material MAT-N-" & A & ", Codo nuevo.", Mensajes)
        ' Locked: no confirmation, the padlock button turns green.
        f.Button108.PerformClick()
        ' Button108 sets bloqueo_acciones to 1. Under that lock, the modification that follows
        ' asks for no confirmation.
        Assert.Equal(1, f.bloqueo_acciones)
        ' The row is found again by id before each click, instead of reusing an earlier index.
        Dim fila = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = nuevo).Index
        g.Rows(fila).Cells(2).Value = "Codo modificado"
        ' Column 15 modifies the material, and column 16 deletes it, which sets f_eliminar rather
        ' than removing the row.
        Clic(g, fila, 15)
        Assert.Equal("Codo modificado", Valor("SELECT descripcion FROM gstpr_prod_list_material_cliente WHERE id_material = @p0", nuevo))
        Assert.Equal(Color.Green, f.Button108.BackColor)
        fila = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = nuevo).Index
        Clic(g, fila, 16)
        Assert.False(IsDBNull(Valor("SELECT f_eliminar FROM gstpr_prod_list_material_cliente WHERE id_material = @p0", nuevo)))
    End Sub

    <Fact>
    Public Sub C5_lista_de_primer_nivel_se_crea()
        Dim f = Abrir()
        f.TextBox64.Text = "Lista nueva " & A
        f.Button101.PerformClick()
        Assert.Contains("Se ha creado una nueva lista", Mensajes)
        ' Only one list with this name exists for A, and its deadline lies after today.
        Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0 AND lista_materiales = @p1 AND fecha_limite > CURDATE()", A, "Lista nueva " & A)))
        Assert.Equal(1, f.DataGridView24.Rows.Count)
    End Sub

    <Fact>
    Public Sub C5_lista_de_primer_nivel_repetida_no_se_crea()
        Lista("Acopio")
        Dim f = Abrir()
        f.TextBox64.Text = "Acopio"
        f.Button101.PerformClick()
        ' A name that already exists for asunto A is refused.
        Assert.Contains("Acción no permitida, lista de material ya existe", Mensajes)
        f.TextBox64.Text = "MAT-" & A   ' the code of a material, not of a list
        f.Button101.PerformClick()
        ' A material code is accepted as a list name, so the lists end up as Acopio plus that
        ' code.
        Assert.Equal("Acopio,MAT-" & A, Valor("SELECT GROUP_CONCAT(lista_materiales ORDER BY lista_materiales) FROM gstpr_prod_list_listademateriales WHERE id_asunto = @p0", A))
    End Sub

    <Fact>
    Public Sub C6_lista_de_segundo_nivel_se_elimina_bajo_su_padre()
        Dim padre = Lista("Padre")
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales_2_nivel (lista_materiales2, id_lista_original) VALUES ('Hija', @p0)", padre)
        Dim f = Abrir()
        ' Button117 shows the second level for the parent list, which holds one row, Hija.
        f.Button117.PerformClick()
        Assert.Equal(1, f.DataGridView25.Rows.Count)
        f.DataGridView24.Rows(0).Selected = True
        Clic(f.DataGridView25, 0, f.DataGridView25.Columns("Eliminar").Index)
        Assert.Contains("Se ha eliminado la lista de material de 2ª nivel Hija.", Mensajes)
        Assert.False(IsDBNull(Valor("SELECT f_eliminar FROM gstpr_prod_list_listademateriales_2_nivel WHERE id_lista_original = @p0", padre)))
        ' Deleting the second-level list marks only that list, and its first-level parent stays
        ' live.
        Assert.True(IsDBNull(Valor("SELECT f_eliminar FROM gstpr_prod_list_listademateriales WHERE id_lista_mat = @p0", padre)))
    End Sub

    <Fact>
    Public Sub C6_lista_de_segundo_nivel_interna_se_anade_sin_cliente()
        Dim padre = Lista("Padre")
        ' The existing Hija has solvirel_cliente A, which the grid shows as Origen Cliente.
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales_2_nivel (lista_materiales2, id_lista_original, solvirel_cliente) VALUES ('Hija', @p0, @p1)", padre, A)
        Dim f = Abrir()
        f.RadioButton76.Checked = True   ' origin Interna: the area box shows
        ' Once the origin is Interna, TextBox67's 7 is stored in albaran and solvirel_cliente
        ' stays null.
        f.TextBox67.Text = "7"
        f.Button117.PerformClick()
        f.DataGridView24.Rows(0).Selected = True
        f.DataGridView25.Rows(0).Cells("nombre").Value = "Hija interna"
        Clic(f.DataGridView25, 0, f.DataGridView25.Columns("Añadir").Index)
        Assert.Contains("Se ha añadido la lista de material de 2ª nivel Hija interna.", Mensajes)
        Dim fila = Filas("SELECT solvirel_cliente, albaran FROM gstpr_prod_list_listademateriales_2_nivel WHERE id_lista_original = @p0 AND lista_materiales2 = 'Hija interna'", padre).Rows(0)
        Assert.True(IsDBNull(fila("solvirel_cliente")))
        Assert.Equal("7", CStr(fila("albaran")))
        Dim origen = f.DataGridView25.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells("nombre").Value), Function(r) CStr(r.Cells("Origen").Value))
        Assert.Equal("Interna", origen("Hija interna"))
        Assert.Equal("Cliente", origen("Hija"))
    End Sub

    <Fact>
    Public Sub C6_lista_de_segundo_nivel_repetida_no_se_anade()
        Dim padre = Lista("Padre")
        Ejecutar("INSERT INTO gstpr_prod_list_listademateriales_2_nivel (lista_materiales2, id_lista_original) VALUES ('Hija', @p0)", padre)
        Dim f = Abrir()
        f.Button117.PerformClick()
        f.DataGridView24.Rows(0).Selected = True
        ' The first Añadir, on the existing row Hija, adds nothing. Renaming that row to the
        ' material code and clicking again adds it, so the parent ends up with Hija and MAT-A.
        Clic(f.DataGridView25, 0, f.DataGridView25.Columns("Añadir").Index)
        f.DataGridView25.Rows(0).Cells("nombre").Value = "MAT-" & A   ' the code of a material, not of a list
        Clic(f.DataGridView25, 0, f.DataGridView25.Columns("Añadir").Index)
        Assert.Equal("Hija,MAT-" & A, Valor("SELECT GROUP_CONCAT(lista_materiales2 ORDER BY lista_materiales2) FROM gstpr_prod_list_listademateriales_2_nivel WHERE id_lista_original = @p0", padre))
        ' A name that no first-level list has leaves that grid empty; the second level then lists none.
        f.TextBox64.Text = "Lista nueva " & A
        ' Button119 searches for a first-level list named in TextBox64. None has this name, so
        ' both grids end up empty.
        f.Button119.PerformClick()
        Assert.Equal(0, f.DataGridView25.Rows.Count)
    End Sub

    <Fact>
    Public Sub C7_C8_anadir_material_a_la_lista_y_ver_su_contenido()
        Dim lst = Lista("Acopio")
        Dim f = Abrir()
        f.Button100.PerformClick()
        f.Button117.PerformClick()
        ' Clicking list Acopio shows its elements, and it has none yet.
        Clic(f.DataGridView24, 0, 1)
        Assert.Equal(0, f.DataGridView23.Rows.Count)
        Clic(f.DataGridView22, 0, 1)
        f.TextBox69.Text = "3"
        ' Picking M and typing 3 gives TextBox1 the value 3 × Estandar 6 = 18.
        Assert.Equal("18", CDec(f.TextBox1.Text).ToString("0.##"))
        ' The button's Click handler is called directly with its button and EventArgs.Empty.
        Invocar(f, "Button106_Click", f.Button106, EventArgs.Empty)
        Assert.Contains("Se ha añadido un nuevo elemento a la lista de material", Mensajes)
        Dim e = Filas("SELECT e.id_material, e.cantidad, s.id_estado FROM gstpr_prod_list_elementosdelalista e JOIN gstpr_prod_list_estadoselementos s ON s.id_elemento = e.id_elementos_lista WHERE e.id_lista = @p0", lst)
        Assert.Equal(1, e.Rows.Count)
        Assert.Equal(M, CInt(e.Rows(0)("id_material")))
        ' The element stores the typed 3, not the 18, and starts in state 1.
        Assert.Equal(3D, CDec(e.Rows(0)("cantidad")))
        Assert.Equal(1, CInt(e.Rows(0)("id_estado")))
        Assert.Equal(1, f.DataGridView23.Rows.Count)
        ' The elements grid names the material as its code and description joined by " - ".
        Assert.Equal("MAT-" & A & " - Tubo de prueba", f.DataGridView23.Rows(0).Cells("Material").Value)
    End Sub

    <Fact>
    Public Sub C9_proveedores_del_asunto()
        ' The subcontractor id is the provider's code prefixed with "P_". The ListBox beside
        ' TextBox66 shows that provider's RazonSocial.
        Ejecutar("INSERT INTO gstpr_prod_subc_albaranes (id_subcontratista, id_asunto) VALUES (CONCAT('P_', @p0), @p0)", A)
        Ejecutar("INSERT INTO murano.murano_Proveedores (CodigoEmpresa, CodigoProveedor, RazonSocial) VALUES (1001, @p0, 'Suministros Norte')", A.ToString())
        Dim f = Abrir()
        Invocar(f, "TextBox66_Enter", f.TextBox66, EventArgs.Empty)
        Dim lb = f.TextBox66.Parent.Controls.OfType(Of ListBox)().Single()
        Assert.Equal({"Suministros Norte"}, lb.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub C10_cambiar_estado_de_suministro_y_recibir()
        Dim lst = Lista("Suministro")
        Ejecutar("INSERT INTO gstpr_prod_list_elementosdelalista (id_lista, id_material, cantidad, fecha_limite) VALUES (@p0, @p1, 10, DATE_ADD(CURDATE(), INTERVAL 30 DAY))", lst, M)
        Dim el = CInt(Valor("SELECT id_elementos_lista FROM gstpr_prod_list_elementosdelalista WHERE id_lista = @p0", lst))
        ' The element starts in state 1, dated one day back and still open.
        Ejecutar("INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha) VALUES (@p0, 1, DATE_SUB(NOW(), INTERVAL 1 DAY))", el)
        Dim f = Abrir()
        f.Button117.PerformClick()
        Clic(f.DataGridView24, 0, 1)
        f.DataGridView23.Rows(0).Selected = True
        f.Button4.PerformClick()
        f.Button10.PerformClick()
        ' After Button4 and then Button10, the only open state is 2, so state 1 has been closed.
        Assert.Equal({2}, Filas("SELECT id_estado FROM gstpr_prod_list_estadoselementos WHERE id_elemento = @p0 AND fecha_fin_estado IS NULL", el).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        ' Received: the whole quantity, in the checked place (Almacén), with its piece list.
        f.DataGridView23.Rows(0).Selected = True
        f.Button6.PerformClick()
        f.Button10.PerformClick()
        ' Button6 and Button10 mark all 10 units as received. The open state becomes 4 with place
        ' Almacén, and a piece with length 6, M's Estandar, is written.
        Assert.Equal(10D, CDec(Valor("SELECT cantidad_recibida FROM gstpr_prod_list_elementosdelalista WHERE id_elementos_lista = @p0", el)))
        Assert.Equal("Almacén", Valor("SELECT ubicacion_lugar FROM gstpr_prod_list_estadoselementos WHERE id_elemento = @p0 AND fecha_fin_estado IS NULL AND id_estado = 4", el))
        Assert.Equal(6D, CDec(Valor("SELECT largo FROM gstpr_prod_list_despiece WHERE id_elementos_lista = @p0", el)))
    End Sub
End Class
