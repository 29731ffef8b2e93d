' Opens the work-order editor with the fields Form_Produccion would pass, then checks creating,
' loading, changing and deleting OTs. It also covers their planned-to-finish quantities, the work
' list, supervisors, preset descriptions, valuations with their revisions and lines, and the Excel
' exports. The constructor gives each test its own asunto rows keyed by A, and Dispose removes
' every row tied to A, K and the two price lines. NuevaOT, Abrir, Elegir and Valoracion build on
' one another: a test makes an OT, opens the form on it, picks it, and may then create a
' valuation.
Imports NorlaLor

''' <summary>NOT_Cliente, the work-order (OT) editor opened from Form_Produccion (double-click on "Nº OT").</summary>
Public Class NOTClienteTests
    Implements IDisposable

    ' One asunto, client, contract, subasunto, supervisor and two contract lines of its own per test.
    Private ReadOnly A As Integer = 700000 + (Environment.TickCount And &HFFFF) * 3
    Private ReadOnly K As Integer

    Public Sub New()
        Preparar()
        ' The client id is taken equal to A, so the supervisor and contract rows are found by the
        ' same number.
        K = A
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, 'Asunto OT prueba')", A)
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, id_cliente, contrato) VALUES (@p0, @p1, 'CT-OT')", A, K)
        Ejecutar("INSERT INTO subasuntos (id_subasunto, id_asunto, subasunto, nombre_subasunto) VALUES (@p0, @p0, '01', 'General')", A)
        Ejecutar("INSERT INTO gstpr_prod_supervisores (id_supervisor, cod_supervisor, id_cliente, ejecutante) VALUES (@p0, 'SUP-OT', @p1, 'M40')", A, K)
        Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, servicio_dorranix, departamento_dorranix) VALUES (@p0, @p0, 'L1', 'Linea uno', 10, 9002, 9011), (@p1, @p0, 'L2', 'Linea dos', 20, 9002, 9011)", A, A + 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        ' Revision rows are reached through their valuations, so they are deleted before the
        ' valuation rows that the join needs.
        Ejecutar("DELETE r FROM gstpr_prod_revision_valoraciones AS r JOIN gstpr_prod_valoraciones AS v USING (id_valoracion) WHERE v.id_asunto = @p0", A)
        For Each t In {"gstpr_prod_previsto_a_fin|asunto", "gstpr_prod_not|id_asunto", "gstpr_prod_preciario|id_asunto", "subasuntos|id_asunto",
                       "gstpr_prod_contrato_cliente|id_asunto", "asuntos|id_asunto", "gstpr_prod_descripciones_tipo|asunto", "gstpr_prod_valoraciones|id_asunto",
                       "gstpr_prod_ejecutado|asunto"}
            ' Each entry is "table|column". The rows whose column equals A are deleted.
            Dim p = t.Split("|"c)
            Ejecutar("DELETE FROM " & p(0) & " WHERE " & p(1) & " = @p0", A)
        Next
        Ejecutar("DELETE FROM gstpr_prod_supervisores WHERE id_cliente = @p0", K)
        ' Valuation lines hang on the two price lines, A and A + 1, not on the asunto.
        Ejecutar("DELETE FROM gstpr_lineas_valoracion WHERE id_linea_preciario IN (@p0, @p1)", A, A + 1)
    End Sub

    ''' <summary>An OT of the asunto with n_ot = A (numeric, as the code needs), orden 1.</summary>
    Private Function NuevaOT() As Integer
        ' With A = 700030 this OT gets n_ot 700030 and not_nueva "700030-1", and it uses the
        ' supervisor and subasunto made in the constructor.
        Ejecutar("INSERT INTO gstpr_prod_not (n_ot, orden, not_nueva, fecha, id_asunto, contrato, id_supervisor, id_subasunto) VALUES (@p0, 1, CONCAT(@p0, '-1'), CURDATE(), @p0, 'CT-OT', @p0, @p0)", A)
        ' The highest id for the asunto is the row just inserted.
        Return CInt(Valor("SELECT MAX(id_not) FROM gstpr_prod_not WHERE id_asunto = @p0", A))
    End Function

    ''' <summary>Opens the form as Form_Produccion's Label7 double-click does (its default instance, those fields).</summary>
    Private Function Abrir(Optional id_not As Integer = -1) As NOT_Cliente
        ' The form's fields are set before Show, so its load already sees the asunto, client and
        ' contract.
        Dim f = Formularios.NOT_Cliente
        f.id_asunto_ = A
        f._auth_id = "1"
        f.id_cliente_ = K
        f._permisos = New ArrayList
        f.id_subasunto = A
        f.cliente_ = "Cliente OT"
        f.contrato_ = "CT-OT"
        f.N_ot_ = id_not
        ' With no OT given, both the id (-1) and the OT text stay empty.
        f.N_ot_texto = If(id_not = -1, "", A.ToString())
        f.reapertura_ = "1"
        f.asunto_ = "Asunto OT prueba"
        f.Show()
        Esperar(600)
        Return f
    End Function

    ''' <summary>Picks the OT as the user does: selects it and leaves the box.</summary>
    Private Sub Elegir(f As NOT_Cliente, id_not As Integer)
        Elige(f.ComboBox5_1, id_not)
        ' The LostFocus handler is called by name, because no real focus change happens in the
        ' test. That handler loads the chosen OT.
        Invocar(f, "ComboBox5_1_LostFocus", f.ComboBox5_1, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub N1_abre_con_los_datos_del_asunto_y_las_listas()
        Dim f = Abrir()
        Assert.Equal("Cliente OT", f.TextBox21.Text)
        Assert.Equal("Asunto OT prueba", f.TextBox22.Text)
        Assert.Equal("CT-OT", f.TextBox2.Text)
        ' Only the two price lines of this asunto are listed, and only the one supervisor of
        ' client K.
        Assert.Equal(8, f.ComboBox19.Items.Count)
        Assert.Equal(A, CInt(f.ComboBox2.SelectedValue))
        Assert.Equal(2, f.ComboBox17.Items.Count)
        Assert.Equal(1, f.ComboBox3.Items.Count)
        Assert.Equal({"Cliente", "Dorranix", "Valoraciones"}, f.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
    End Sub

    <Fact>
    Public Sub N3_crea_la_OT()
        Dim f = Abrir()
        f.ComboBox5_1.Text = A.ToString()
        f.TextBox1.Text = "1"
        f.ComboBox3.SelectedValue = A
        f.TextBox8.Text = "Cambio de bomba"
        ' The comma is the decimal separator the form reads, so "12,5" is stored as 12.5 below.
        f.TextBox12.Text = "12,5"
        f.Button5.PerformClick()
        Esperar()
        Assert.Contains("Va a crear la revision 1 , es correcto?", Mensajes)
        Dim ot = Filas("SELECT orden, not_nueva, id_supervisor, id_subasunto, descripcion FROM gstpr_prod_not WHERE id_asunto = @p0", A)
        Assert.Equal(1, ot.Rows.Count)
        Assert.Equal(A & "-1", ot.Rows(0)("not_nueva"))
        Assert.Equal(A, CInt(ot.Rows(0)("id_supervisor")))
        Assert.Equal("Cambio de bomba", ot.Rows(0)("descripcion"))
        Assert.Equal(12.5D, CDec(Valor("SELECT importe_previsto FROM gstpr_prod_not WHERE id_asunto = @p0", A)))
        ' This flag tells Form_Produccion to reload its OT lists when this form closes.
        Assert.Equal(1, f.actualizar_not_form_produccion)
    End Sub

    <Fact>
    Public Sub N2_elegir_una_OT_carga_sus_datos_y_el_previsto()
        Dim id = NuevaOT()
        Ejecutar("UPDATE gstpr_prod_not SET descripcion = 'Revisar valvula' WHERE id_not = @p0", id)
        ' The quantity goes on line A, whose price is 10.
        Ejecutar("INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not) VALUES (@p0, @p0, 3, CURDATE(), @p1)", A, id)
        Dim f = Abrir(id)
        Assert.Equal(A.ToString(), f.ComboBox5_1.Text)
        Elegir(f, id)
        Assert.Equal("SUP-OT", f.ComboBox3.Text)
        Assert.Equal("1", f.TextBox1.Text)
        Assert.Equal("Revisar valvula", f.TextBox8.Text)
        Assert.Equal(1, f.DataGridView2.Rows.Count)
        ' The shown total is the planned quantity times the line price: 3 × 10 = 30.
        Assert.Equal("30", f.TextBox12.Text)
    End Sub

    <Fact>
    Public Sub N4_modifica_la_OT()
        Dim id = NuevaOT()
        Dim f = Abrir(id)
        Elegir(f, id)
        f.TextBox8.Text = "Descripcion nueva"
        f.Button6.PerformClick()
        Esperar()
        Assert.Contains("La OT ha sido modificada", Mensajes)
        Assert.Equal("Descripcion nueva", Valor("SELECT descripcion FROM gstpr_prod_not WHERE id_not = @p0", id))
    End Sub

    <Fact>
    Public Sub N4_modifica_la_OT_con_comilla_e_importe_con_decimales()
        Dim id = NuevaOT()
        ' At price 10, a quantity of 1.25 gives the 12.5 checked below. The quote in the
        ' description must be stored as typed.
        Ejecutar("INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not) VALUES (@p0, @p0, 1.25, CURDATE(), @p1)", A, id)
        Dim f = Abrir(id)
        Elegir(f, id)
        f.TextBox8.Text = "Valvula 'B'"
        f.Button6.PerformClick()
        Esperar()
        Dim ot = Filas("SELECT descripcion, importe_previsto FROM gstpr_prod_not WHERE id_not = @p0", id)
        Assert.Equal("Valvula 'B'", ot.Rows(0)("descripcion"))
        Assert.Equal(12.5D, CDec(ot.Rows(0)("importe_previsto")))
    End Sub

    <Fact>
    Public Sub N5_elimina_la_OT()
        Dim id = NuevaOT()
        Dim f = Abrir(id)
        Elegir(f, id)
        f.Button4.PerformClick()
        Esperar()
        ' Deleting sets fecha_eliminacion and keeps the row.
        Assert.False(IsDBNull(Valor("SELECT fecha_eliminacion FROM gstpr_prod_not WHERE id_not = @p0", id)))
        ' Leaving the box: the OT has no live revision left, so orden goes back to 1 without an error.
        Mensajes.Clear()
        Invocar(f, "ComboBox5_1_LostFocus", f.ComboBox5_1, EventArgs.Empty)
        Esperar()
        Assert.Equal("1", f.TextBox1.Text)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub N6_previsto_a_fin_suma_la_misma_linea_y_se_elimina()
        Dim id = NuevaOT()
        Dim f = Abrir(id)
        Elegir(f, id)
        ' Line A + 1 has price 20.
        f.ComboBox17.SelectedValue = A + 1
        f.TextBox11.Text = "2"
        f.Button9.PerformClick()
        f.TextBox11.Text = "3"
        f.Button9.PerformClick()
        Esperar()
        ' Adding 2 and then 3 on the same line leaves a single live row with quantity 5.
        Assert.Equal(5D, CDec(Valor("SELECT cantidad FROM gstpr_prod_previsto_a_fin WHERE id_not = @p0 AND fecha_eliminacion IS NULL", id)))
        ' The total is 5 × 20 = 100.
        Assert.Equal("100", f.TextBox12.Text)
        f.DataGridView2.Rows(0).Selected = True
        f.Button8.PerformClick()
        Esperar()
        ' Removing the selected row leaves no row with an empty fecha_eliminacion.
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_previsto_a_fin WHERE id_not = @p0 AND fecha_eliminacion IS NULL", id)))
    End Sub

    <Fact>
    Public Sub N7_lista_de_trabajos_por_servicio_y_departamento()
        Dim f = Abrir()
        f.TabControl1.SelectedIndex = 1
        f.RadioButton2.Checked = True   ' Servicio "Preventivo"
        f.RadioButton6.Checked = True   ' Departamento "Mecánico"
        ' The two price lines share the same service and department values, so both are offered.
        Assert.Equal(2, f.ComboBox6.Items.Count)
        Elige(f.ComboBox6, A)
        f.TextBox5.Text = "4"
        f.Button3.PerformClick()
        Elige(f.ComboBox6, A + 1)
        ' TextBox5 still holds 4, so the second line is added with the same amount.
        f.Button3.PerformClick()
        f.DataGridView1.Rows(0).Cells(0).Value = True
        f.Button2.PerformClick()
        ' The checked first row (line A) is removed, leaving line A + 1 in column 3.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal(A + 1, CInt(f.DataGridView1.Rows(0).Cells(3).Value))
    End Sub

    <Fact>
    Public Sub N8_el_codigo_de_ejecutante_elige_el_supervisor()
        Dim f = Abrir()
        f.ComboBox19.SelectedItem = "M40"
        ' The supervisor written in the constructor has ejecutante M40, so choosing that code
        ' selects supervisor A.
        Assert.Equal(A, CInt(f.ComboBox3.SelectedValue))
    End Sub

    <Fact>
    Public Sub N9_descripcion_predefinida_se_anade()
        Dim f = Abrir()
        f.CheckBox16.Checked = True
        Assert.True(f.ComboBox21.Visible)
        f.ComboBox21.Text = "Limpieza general"
        f.Button49.PerformClick()
        Assert.Equal("Limpieza general", Valor("SELECT concepto FROM gstpr_prod_descripciones_tipo WHERE asunto = @p0", A))
        ' After saving, the preset list holds the new concept as its only entry.
        Assert.Equal(1, f.ComboBox21.Items.Count)
    End Sub

    ''' <summary>The valuations tab of an OT, with one valuation created through Button13.</summary>
    Private Function Valoracion(id_not As Integer) As NOT_Cliente
        Dim f = Abrir(id_not)
        Elegir(f, id_not)
        ' The supervisor is picked before the valuations tab is opened.
        f.ComboBox3.SelectedValue = A
        f.TabControl1.SelectedIndex = 2
        Esperar()
        f.TextBox17.Text = "Trabajos de la semana"
        ' Button13 creates the valuation from the text above.
        f.Button13.PerformClick()
        Esperar()
        Return f
    End Function

    <Fact>
    Public Sub N10_N11_crea_y_elimina_una_valoracion()
        Dim id = NuevaOT()
        Dim f = Valoracion(id)
        Assert.Equal(2, f.ComboBox8.Items.Count)
        Dim v = Filas("SELECT id_valoracion, nombre, texto FROM gstpr_prod_valoraciones WHERE id_asunto = @p0", A)
        Assert.Equal(1, v.Rows.Count)
        ' The first valuation of the asunto is named 1 and starts at revision 0.
        Assert.Equal(1, CInt(v.Rows(0)("nombre")))
        Dim idv = CInt(v.Rows(0)("id_valoracion"))
        Assert.Equal(0, CInt(Valor("SELECT revision FROM gstpr_prod_revision_valoraciones WHERE id_valoracion = @p0", idv)))
        Assert.Equal(idv, CInt(f.ComboBox9.SelectedValue))
        f.Button15.PerformClick()
        Assert.False(IsDBNull(Valor("SELECT fecha_eliminacion FROM gstpr_prod_valoraciones WHERE id_valoracion = @p0", idv)))
        ' Deleting the valuation marks it deleted, with no message shown.
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub N11_la_valoracion_que_sigue_a_la_10_es_la_11()
        Dim id = NuevaOT()
        For n = 1 To 10
            ' Valuations 1 to 10 already exist for the asunto.
            Ejecutar("INSERT INTO gstpr_prod_valoraciones (id_asunto, id_not, nombre) VALUES (@p0, @p1, @p2)", A, id, n)
        Next
        Valoracion(id)
        Assert.Equal(11, CInt(Valor("SELECT MAX(nombre) FROM gstpr_prod_valoraciones WHERE id_asunto = @p0", A)))
        ' Eleven rows show that exactly one new valuation was added, and it was named 11.
        Assert.Equal(11L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_valoraciones WHERE id_asunto = @p0", A)))
    End Sub

    <Fact>
    Public Sub N12_linea_de_valoracion_con_su_clasificacion()
        Dim id = NuevaOT()
        Dim f = Valoracion(id)
        f.TextBox25.Text = "Cambio de alcance"
        ' Button14 opens a new revision with the reason typed above. The line below is expected to
        ' land in revision 1.
        f.Button14.PerformClick()
        f.ComboBox8.SelectedValue = A + 1
        f.TextBox19.Text = "2"
        ' Hours are typed with a comma and stored as 1.5.
        f.TextBox20.Text = "1,5"
        f.RadioButton20.Checked = True
        f.Button10.PerformClick()
        Esperar()
        Dim l = Filas("SELECT cantidad, horas, clasificacion_trabajos, r.revision FROM gstpr_lineas_valoracion LEFT JOIN gstpr_prod_revision_valoraciones AS r USING (id_revision_valoracion) WHERE id_not = @p0", id)
        Assert.Equal(1, l.Rows.Count)
        Assert.Equal(1, CInt(l.Rows(0)("revision")))
        ' RadioButton20 gives this classification.
        Assert.Equal("Medios Elevación", l.Rows(0)("clasificacion_trabajos"))
        Assert.Equal(1.5D, CDec(l.Rows(0)("horas")))
        Assert.Equal(1, f.DataGridView3.Rows.Count)
        Assert.Equal("1,5", f.TextBox23.Text)
        ' With revision 0 chosen, the latest revision (1) is chosen again.
        f.ComboBox18.SelectedIndex = 1
        ' This check calls the ordering routine directly after revision 0 is selected.
        Invocar(f, "orden_revision_valoraciones")
        Assert.Equal("1", f.ComboBox18.Text)
        ' A click on a column header (row -1) loads nothing.
        Invocar(f, "DataGridView3_CellClick", f.DataGridView3, New DataGridViewCellEventArgs(0, -1))
    End Sub

    <Fact>
    Public Sub N13_aceptada_por_el_cliente_y_por_el_supervisor()
        Dim id = NuevaOT()
        Dim f = Valoracion(id)
        Dim idv = CInt(f.ComboBox9.SelectedValue)
        f.CheckBox3.Checked = True
        Dim v = Filas("SELECT aceptada_supervisor, aceptada_cliente FROM gstpr_prod_valoraciones WHERE id_valoracion = @p0", idv)
        Assert.True(IsDBNull(v.Rows(0)("aceptada_supervisor")))
        Assert.False(IsDBNull(v.Rows(0)("aceptada_cliente")))
        f.CheckBox2.Checked = True
        Assert.False(IsDBNull(Valor("SELECT aceptada_supervisor FROM gstpr_prod_valoraciones WHERE id_valoracion = @p0", idv)))
    End Sub

    <Fact>
    Public Sub N15_hoja_TNP_de_la_valoracion()
        Dim id = NuevaOT()
        Dim f = Valoracion(id)
        Elige(f.ComboBox8, A)
        f.TextBox19.Text = "2"
        f.TextBox20.Text = "3"
        f.Button10.PerformClick()
        ' The file name combines the OT number A with valuation 1 and revision 0, inside the
        ' folder for contract CT-OT.
        Dim salida = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/TNP/CT-OT/" & A & "_1_REV_0.xlsx"
        ' The old file is deleted first, so the Exists check proves this click wrote it.
        IO.File.Delete(salida)
        f.Button18.PerformClick()
        Assert.True(IO.File.Exists(salida))
    End Sub

    <Fact>
    Public Sub N14_valoracion_en_excel()
        Dim id = NuevaOT()
        Dim f = Valoracion(id)
        Elige(f.ComboBox8, A)
        f.TextBox19.Text = "2"
        f.TextBox20.Text = "3"
        f.Button10.PerformClick()
        ' This export is named after the contract and goes into the valuations folder for contract
        ' CT-OT.
        Dim salida = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/VALORACIONES/CT-OT/CT-OT.xls"
        IO.File.Delete(salida)
        f.Button16.PerformClick()
        Assert.True(IO.File.Exists(salida))
    End Sub

    <Fact>
    Public Sub N16_al_cerrar_Form_Produccion_recibe_la_lista_de_OT()
        Dim id = NuevaOT()
        ' The form is taken before the editor opens, so it is the instance that receives the lists
        ' when the editor closes.
        Dim fp = Formularios.Form_Produccion
        Dim f = Abrir(id)
        Elegir(f, id)
        ' Setting the flag directly makes Close send the lists even though nothing was saved.
        f.actualizar_not_form_produccion = 1
        f.Close()
        Esperar()
        ' Binding and selecting in Form_Produccion's lists then runs Form_Produccion's own ComboBox5 handler, which needs
        ' that form loaded (the produccion area); here only the refreshed lists it receives are checked.
        Assert.Equal({id}, fp.todosnot.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("codigo"))).ToArray())
        ' Both lists hold only this asunto's OT: its id as codigo and "A-1" as nombre.
        Assert.Equal({A & "-1"}, fp.todosnotNueva.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("nombre"))).ToArray())
    End Sub
End Class
