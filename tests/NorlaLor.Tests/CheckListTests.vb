' Tests the Check_List form against the live database. The constructor seeds an asunto with one
' checklist, chapter, line and answer under fresh ids. Each test opens the form's default
' instance, acts on it through buttons, combo choices or handlers called by name, and then checks
' the rows left in the tables. Dispose removes everything the seeds and the tests may have
' created, deleting children before their parents so that joins can still find them. Chapter, line
' and answer edits are checked through the rows that stay live, that is, rows whose fecha_eliminar
' is null.
Imports NorlaLor

''' <summary>Check_List (checklist designer and union status by filters), opened from the shortcuts panel.</summary>
Public Class CheckListTests
    Implements IDisposable

    ' Asunto A (and B for the copy), reference R, checklist C with one chapter, one line (defined answers) and one answer.
    Private ReadOnly A As Integer = 500000 + (Environment.TickCount And &HFFFF) * 3
    ''' <summary>
    ''' B is A + 1 and the earlier asunto is A - 1, so each run uses three consecutive ids. A is
    ''' 500000 plus three times the low 16 bits of the tick count, which puts it between 500000 and
    ''' 696605. Runs whose tick values differ therefore take blocks of ids that do not overlap.
    ''' </summary>
    Private ReadOnly B As Integer
    Private ReadOnly R As Integer
    Private ReadOnly C As Integer
    Private ReadOnly Cap As Integer
    Private ReadOnly Lin As Integer

    Public Sub New()
        Preparar()
        B = A + 1
        ' An asunto before A in the list, so that selecting A is a change (ComboBox7's first item would raise none).
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p2, 'Asunto anterior'), (@p0, 'Asunto checklist'), (@p1, 'Asunto copia')", A, B, A - 1)
        Ejecutar("INSERT INTO gstpr_chkl_tablas_referencia (concepto, tabla_referencia, campo_id_tabla, campo_nombre_tabla) VALUES (CONCAT('Uniones ', @p0), 'gstpr_iso_union', 'id_union', 'cod_union')", A)
        ' R is the id of the row just inserted, taken as the highest id in the table; the next
        ' three ids in the chain are read the same way.
        R = Ultimo("gstpr_chkl_tablas_referencia", "id_tablas_referencia_chkl")
        ' A checklist before C, so that the load's selection of the last one (C) is a change and loads its chapters.
        Ejecutar("INSERT INTO gstpr_chkl_check_list (check_list, id_asunto, id_tablas_referencia_chkl) VALUES (CONCAT('Anterior ', @p0), @p0, @p1)", A, R)
        Ejecutar("INSERT INTO gstpr_chkl_check_list (check_list, id_asunto, id_tablas_referencia_chkl) VALUES (CONCAT('Soldadura ', @p0), @p0, @p1)", A, R)
        ' C ends up as the second checklist inserted for A, which is the one the load selects
        ' last.
        C = Ultimo("gstpr_chkl_check_list", "id_check_list")
        Ejecutar("INSERT INTO gstpr_chkl_capitulos (id_check_list, capitulo) VALUES (@p0, 'Preparación')", C)
        Cap = Ultimo("gstpr_chkl_capitulos", "id_capitulos_chkl")
        ' tipo_respuesta 1 is the value that K1 expects to show as RadioButton3_1 being checked.
        Ejecutar("INSERT INTO gstpr_chkl_lineas (id_capitulos_chkl, descripcion, tipo_respuesta) VALUES (@p0, 'Biselado', 1)", Cap)
        Lin = Ultimo("gstpr_chkl_lineas", "id_lineas_chkl")
        Ejecutar("INSERT INTO gstpr_chkl_respuestas_por_linea (id_lineas_chkl, respuesta) VALUES (@p0, 'Correcto')", Lin)
    End Sub

    ''' <summary>
    ''' Returns the highest value of column id in tabla. Both names are concatenated into the SQL,
    ''' so they must be fixed identifiers, never user input.
    ''' </summary>
    Private Function Ultimo(tabla As String, id As String) As Integer
        Return CInt(Valor("SELECT MAX(" & id & ") FROM " & tabla))
    End Function

    ''' <summary>
    ''' CerrarTodo runs first, before any rows are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        ' Answers are reached through line, chapter and checklist. The filter on both A and B also
        ' removes the copy that K6 makes under B.
        Ejecutar("DELETE r FROM gstpr_chkl_respuestas_por_linea r JOIN gstpr_chkl_lineas l ON l.id_lineas_chkl = r.id_lineas_chkl JOIN gstpr_chkl_capitulos c ON c.id_capitulos_chkl = l.id_capitulos_chkl JOIN gstpr_chkl_check_list k ON k.id_check_list = c.id_check_list WHERE k.id_asunto IN (@p0, @p1)", A, B)
        Ejecutar("DELETE l FROM gstpr_chkl_lineas l JOIN gstpr_chkl_capitulos c ON c.id_capitulos_chkl = l.id_capitulos_chkl JOIN gstpr_chkl_check_list k ON k.id_check_list = c.id_check_list WHERE k.id_asunto IN (@p0, @p1)", A, B)
        Ejecutar("DELETE c FROM gstpr_chkl_capitulos c JOIN gstpr_chkl_check_list k ON k.id_check_list = c.id_check_list WHERE k.id_asunto IN (@p0, @p1)", A, B)
        Ejecutar("DELETE FROM gstpr_chkl_check_list WHERE id_asunto IN (@p0, @p1)", A, B)
        ' Filter rows are deleted before their reference table R, and only K7's tests insert them.
        Ejecutar("DELETE FROM gstpr_chkl_filtro_superior WHERE id_tablas_referencia_chkl = @p0", R)
        Ejecutar("DELETE FROM gstpr_chkl_filtro_inferior WHERE id_tablas_referencia_chkl = @p0", R)
        Ejecutar("DELETE FROM gstpr_chkl_tablas_referencia WHERE id_tablas_referencia_chkl = @p0", R)
        ' These three deletes undo K7_estado's union, isometric and diameter. All three reuse A as
        ' their id, so they must run union first, then isometric, then diameter.
        Ejecutar("DELETE FROM gstpr_iso_union WHERE id_isometrico = @p0", A)
        Ejecutar("DELETE FROM gstpr_iso_isometricos WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_iso_diametros WHERE id_diametro = @p0", A)
        ' The asuntos are deleted last, after every checklist that points to them is gone.
        Ejecutar("DELETE FROM asuntos WHERE id_asunto IN (@p0, @p1, @p2)", A, B, A - 1)
    End Sub

    ''' <summary>Opens the form as the shortcuts panel does: its default instance with these fields.</summary>
    Private Function Abrir() As Check_List
        ' The form is the default instance, so every test that calls Abrir gets the same instance
        ' until CerrarTodo closes it.
        Dim f = Formularios.Check_List
        f._auth_id = "1"
        f._permisos = New ArrayList
        f.asunto = A
        f.id_cliente = 0
        f.id_acceso = 0
        f._obra_generica = 0
        ' The fields are set before Show so that the load sees asunto A and the empty permission
        ' list.
        f.Show()
        ' Esperar(400) runs before the form is returned, so the assertions see the state the load
        ' left behind.
        Esperar(400)
        Return f
    End Function

    ''' <summary>
    ''' Returns the first column of each row as a string. Assert.Equal compares the arrays in order,
    ''' which is why every query that can return several rows carries an ORDER BY.
    ''' </summary>
    Private Function Vivos(sql As String, ParamArray v() As Object) As String()
        Return Filas(sql, v).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub K1_asunto_checklist_capitulo_linea_y_respuestas()
        Dim f = Abrir()
        ' The load chain is checked in order: asunto A, because A - 1 comes first in the list;
        ' checklist C, the last one; its only chapter, Cap; and its reference R.
        Assert.Equal(A, CInt(f.ComboBox7.SelectedValue))
        Assert.Equal(C, CInt(f.ComboBox8.SelectedValue))
        Assert.Equal(Cap, CInt(f.ComboBox10.SelectedValue))
        Assert.Equal(R, CInt(f.ComboBox9.SelectedValue))
        ' The reference combo is disabled while an existing checklist is selected, as this
        ' assertion requires.
        Assert.False(f.ComboBox9.Enabled)
        Elige(f.ComboBox11, Lin)
        ' Selecting line Lin shows its tipo_respuesta 1 as RadioButton3_1 and fills its answer
        ' into ComboBox12.
        Assert.True(f.RadioButton3_1.Checked)
        Assert.Equal("Correcto", f.ComboBox12.Text)
    End Sub

    <Fact>
    Public Sub K2_crea_un_checklist()
        Dim f = Abrir()
        ' The new name is typed into the checklist combo instead of being picked from it, and
        ' Button21 creates the checklist under asunto A.
        f.ComboBox8.Text = "Pintura " & A
        Elige(f.ComboBox9, R)
        f.Button21.PerformClick()
        ' Exactly one row with that name must exist, and its reference must be R.
        Assert.Equal({CStr(R)}, Vivos("SELECT id_tablas_referencia_chkl FROM gstpr_chkl_check_list WHERE id_asunto = @p0 AND check_list = @p1", A, "Pintura " & A))
    End Sub

    <Fact>
    Public Sub K3_capitulo_se_anade_se_modifica_con_sus_lineas_y_se_elimina()
        Dim f = Abrir()
        f.ComboBox10.Text = "Montaje"
        ' Button29 adds the chapter typed into ComboBox10, so two live chapters result, listed
        ' alphabetically.
        f.Button29.PerformClick()
        Assert.Equal({"Montaje", "Preparación"}, Vivos("SELECT capitulo FROM gstpr_chkl_capitulos WHERE id_check_list = @p0 AND fecha_eliminar IS NULL ORDER BY capitulo", C))
        Elige(f.ComboBox10, Cap)
        f.ComboBox10.Text = "Preparación de bordes"
        ' Button27 modifies the chapter by creating a new row, so a different id, nuevo, is read
        ' back by the new name.
        f.Button27.PerformClick()
        Dim nuevo = CInt(Valor("SELECT id_capitulos_chkl FROM gstpr_chkl_capitulos WHERE id_check_list = @p0 AND capitulo = 'Preparación de bordes' AND fecha_eliminar IS NULL", C))
        ' The chapter's live line moves to the new chapter.
        Assert.Equal(nuevo, CInt(Valor("SELECT id_capitulos_chkl FROM gstpr_chkl_lineas WHERE id_lineas_chkl = @p0", Lin)))
        Elige(f.ComboBox10, nuevo)
        ' Button28 deletes the chapter. Only Montaje remains live, which shows that the old
        ' Preparación row was retired by the modify step, not by this delete.
        f.Button28.PerformClick()
        Assert.Equal({"Montaje"}, Vivos("SELECT capitulo FROM gstpr_chkl_capitulos WHERE id_check_list = @p0 AND fecha_eliminar IS NULL", C))
    End Sub

    <Fact>
    Public Sub K4_linea_se_anade_se_modifica_con_sus_respuestas_y_se_elimina()
        Dim f = Abrir()
        Elige(f.ComboBox10, Cap)
        f.ComboBox11.Text = "Limpieza"
        ' RadioButton4_0 is stored as tipo_respuesta 0 on the line that Button31 adds.
        f.RadioButton4_0.Checked = True
        f.Button31.PerformClick()
        Assert.Equal({"0"}, Vivos("SELECT tipo_respuesta FROM gstpr_chkl_lineas WHERE id_capitulos_chkl = @p0 AND descripcion = 'Limpieza' AND fecha_eliminar IS NULL", Cap))
        Elige(f.ComboBox11, Lin)
        f.ComboBox11.Text = "Biselado a 37,5º"
        ' Button26 modifies the line by creating a new row, and its live answer moves to that row.
        f.Button26.PerformClick()
        Dim nueva = CInt(Valor("SELECT id_lineas_chkl FROM gstpr_chkl_lineas WHERE descripcion = 'Biselado a 37,5º' AND id_capitulos_chkl = @p0 AND fecha_eliminar IS NULL", Cap))
        ' The line's live answer moves to the new line.
        Assert.Equal({"Correcto"}, Vivos("SELECT respuesta FROM gstpr_chkl_respuestas_por_linea WHERE id_lineas_chkl = @p0 AND fecha_eliminar IS NULL", nueva))
        ' After the modify step, the combo already points to the new line.
        Assert.Equal(nueva, CInt(f.ComboBox11.SelectedValue))
        Elige(f.ComboBox11, nueva)
        f.Button30.PerformClick()
        ' Only Limpieza remains live, so the original Biselado line is not live after its modify
        ' step either.
        Assert.Equal({"Limpieza"}, Vivos("SELECT descripcion FROM gstpr_chkl_lineas WHERE id_capitulos_chkl = @p0 AND fecha_eliminar IS NULL", Cap))
    End Sub

    <Fact>
    Public Sub K5_respuestas_se_anaden_modifican_y_eliminan()
        Dim f = Abrir()
        Elige(f.ComboBox11, Lin)
        f.ComboBox12.Text = "Incorrecto"
        ' Button38 adds the answer typed into ComboBox12 to line Lin.
        f.Button38.PerformClick()
        Assert.Equal({"Correcto", "Incorrecto"}, Vivos("SELECT respuesta FROM gstpr_chkl_respuestas_por_linea WHERE id_lineas_chkl = @p0 AND fecha_eliminar IS NULL ORDER BY respuesta", Lin))
        Dim correcto = CInt(Valor("SELECT id_respuestas_posibles_chkl FROM gstpr_chkl_respuestas_por_linea WHERE id_lineas_chkl = @p0 AND respuesta = 'Correcto'", Lin))
        Elige(f.ComboBox12, correcto)
        f.ComboBox12.Text = "Conforme"
        ' Button36 modifies the chosen answer. Afterwards the live answers are Conforme and
        ' Incorrecto, so Correcto is no longer live on that line.
        f.Button36.PerformClick()
        Assert.Equal({"Conforme", "Incorrecto"}, Vivos("SELECT respuesta FROM gstpr_chkl_respuestas_por_linea WHERE id_lineas_chkl = @p0 AND fecha_eliminar IS NULL ORDER BY respuesta", Lin))
        ' The replaced answer stays on its line.
        Assert.Equal(Lin, CInt(Valor("SELECT id_lineas_chkl FROM gstpr_chkl_respuestas_por_linea WHERE id_respuestas_posibles_chkl = @p0", correcto)))
        Dim incorrecto = CInt(Valor("SELECT id_respuestas_posibles_chkl FROM gstpr_chkl_respuestas_por_linea WHERE id_lineas_chkl = @p0 AND respuesta = 'Incorrecto'", Lin))
        Elige(f.ComboBox12, incorrecto)
        ' Button37 deletes the answer, leaving only Conforme.
        f.Button37.PerformClick()
        Assert.Equal({"Conforme"}, Vivos("SELECT respuesta FROM gstpr_chkl_respuestas_por_linea WHERE id_lineas_chkl = @p0 AND fecha_eliminar IS NULL", Lin))
    End Sub

    <Fact>
    Public Sub K6_duplica_un_checklist_en_el_asunto_elegido()
        Dim f = Abrir()
        ' B is the target asunto chosen in ComboBox7, and Button17 opens the duplication panel.
        Elige(f.ComboBox7, B)
        f.Button17.PerformClick()
        Assert.True(f.TableLayoutPanel5.Visible)
        Elige(f.ComboBox3, A)
        Elige(f.ComboBox4, C)
        ' The source is asunto A and checklist C (ComboBox3 and ComboBox4), and Button4 copies
        ' that checklist into B.
        f.Button4.PerformClick()
        Assert.Contains("Check list duplicado", Mensajes)
        ' CInt on a single value assumes that B has exactly one checklist, namely the copy.
        Dim copia = CInt(Valor("SELECT id_check_list FROM gstpr_chkl_check_list WHERE id_asunto = @p0", B))
        ' The copy carries the whole chain of chapter, line and answer, so its answer Correcto is
        ' found through the new ids.
        Assert.Equal({"Correcto"}, Vivos("SELECT r.respuesta FROM gstpr_chkl_respuestas_por_linea r JOIN gstpr_chkl_lineas l ON l.id_lineas_chkl = r.id_lineas_chkl JOIN gstpr_chkl_capitulos c ON c.id_capitulos_chkl = l.id_capitulos_chkl WHERE c.id_check_list = @p0", copia))
    End Sub

    <Fact>
    Public Sub K7_estado_de_las_uniones_por_filtros()
        ' The diameter, isometric and union all use A as their id. Each lives in a different
        ' table, so the ids do not clash, and Dispose removes all three.
        Ejecutar("INSERT INTO gstpr_iso_diametros (id_diametro, diametro_pulgadas) VALUES (@p0, CONCAT('D', @p0))", A)
        Ejecutar("INSERT INTO gstpr_iso_isometricos (id_isometrico, cod_isometrico, id_asunto) VALUES (@p0, 'ISO-CHK', @p0)", A)
        Ejecutar("INSERT INTO gstpr_iso_union (id_union, cod_union, id_isometrico, id_diametro) VALUES (@p0, 'U-CHK', @p0, @p0)", A)
        ' The upper filter lists isometrics by cod_isometrico, and the lower filter selects unions
        ' by id_diametro, with names taken from diametro_pulgadas.
        Ejecutar("INSERT INTO gstpr_chkl_filtro_superior (concepto, id_tablas_referencia_chkl, tabla_referencia, campo_id_tabla, campo_nombre_id) VALUES ('Isométrico', @p0, 'gstpr_iso_isometricos', 'id_isometrico', 'cod_isometrico')", R)
        Ejecutar("INSERT INTO gstpr_chkl_filtro_inferior (concepto, id_tablas_referencia_chkl, campo_seleccionar, tabla_campo_original, campo_definicion_original) VALUES ('Diámetro', @p0, 'id_diametro', 'gstpr_iso_diametros', 'diametro_pulgadas')", R)
        Dim f = Abrir()
        Assert.Equal(A, CInt(f.ComboBox2.SelectedValue))
        ' Single() requires exactly one upper-filter radio, which matches the one filter row
        ' inserted for R.
        Dim radio = f.SplitContainer8.Panel1.Controls.OfType(Of RadioButton)().Single()
        radio.PerformClick()
        ' The lower filter's boxes are named after the diameter id, so the box for diameter A is
        ' found by CStr(A).
        Dim caja = f.SplitContainer9.Panel2.Controls.OfType(Of CheckBox)().Single(Function(c) c.Name = CStr(A))
        caja.Checked = True
        ' Setting Checked alone does not paint the summary, so the procedure that Click would run
        ' is called directly.
        Invocar(f, "pintar_resumen_de_datos")   ' what the box's Click runs
        Dim g = f.SplitContainer5.Panel2.Controls.OfType(Of DataGridView)().Single()
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal("U-CHK", g.Rows(0).Cells(1).Value)
        ' The row shows union U-CHK, and because no answer exists for it, its state is SIN
        ' ASIGNAR.
        Assert.Equal("SIN ASIGNAR", g.Rows(0).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub K7_sin_filtro_inferior_elegido_no_se_pinta_resumen()
        Ejecutar("INSERT INTO gstpr_chkl_filtro_superior (concepto, id_tablas_referencia_chkl, tabla_referencia, campo_id_tabla, campo_nombre_id) VALUES ('Isométrico', @p0, 'gstpr_iso_isometricos', 'id_isometrico', 'cod_isometrico')", R)
        Ejecutar("INSERT INTO gstpr_chkl_filtro_inferior (concepto, id_tablas_referencia_chkl, campo_seleccionar, tabla_campo_original, campo_definicion_original) VALUES ('Diámetro', @p0, 'id_diametro', 'gstpr_iso_diametros', 'diametro_pulgadas')", R)
        Dim f = Abrir()
        ' The upper filter's radio loads unchecked, so no lower filter has been chosen.
        Assert.False(f.SplitContainer8.Panel1.Controls.OfType(Of RadioButton)().Single().Checked)
        Invocar(f, "ComboBox2_SelectedIndexChanged", f.ComboBox2, EventArgs.Empty)
        ' Raising the asunto change in this state paints no summary grid.
        Assert.Empty(f.SplitContainer5.Panel2.Controls.OfType(Of DataGridView)())
    End Sub
End Class
