' Seeds one asunto with two employees and two OTs, along with their production, executed and
' certified rows, then exercises each tab of Resumen_Asunto. The tests check grids, totals,
' database writes and the files the form writes. Sembrar and Borrar are shared with
' RendimientosTests, and Abrir fills the fields Form_Produccion would set before it shows the
' form. Each test goes through Abrir, picks a tab with Pestaña or TabControl1, presses the tab's
' button and waits with Esperar before asserting. Most tests also require Mensajes to stay empty.
' Tests that fill tables Borrar leaves alone delete those rows in their own Finally block.
Imports NorlaLor

''' <summary>Resumen_Asunto (the matter summary), opened as Form_Produccion's status labels open it.</summary>
Public Class ResumenAsuntoTests
    Implements IDisposable

    ''' <summary>
    ''' A and OT1 hold the same value but key different tables, asuntos and gstpr_prod_not.
    ''' </summary>
    Friend Const A As Integer = 913001
    Friend Const OT1 As Integer = 913001
    Friend Const OT2 As Integer = 913002

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from a fresh seed and may
    ''' change rows freely. Borrar runs first to clear what an interrupted run left behind.
    ''' </summary>
    Public Sub New()
        Preparar()
        Borrar()
        Sembrar()
    End Sub

    ''' <summary>
    ''' The forms are closed first, and then the seeded rows are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        Borrar()
    End Sub

    ''' <summary>One asunto with two employees, two subasuntos, a supervisor, a contract line and two OTs: OT1 open
    ''' (TC) with executed work, OT2 finished (TT, "Terminado") and certified.</summary>
    Friend Shared Sub Sembrar()
        ' Every row inserted here is keyed by asunto A or by an id between 913000 and 913999,
        ' which are the keys Borrar deletes by.
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, 'Asunto Resumen Test')", A)
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo) VALUES (913001, 'Ana', 'Resumen', 'Ana Resumen'), (913002, 'Luis', 'Resumen', 'Luis Resumen')")
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta, f_baja) VALUES (913001, '2020-01-01', NULL), (913002, '2020-01-01', NULL)")
        Ejecutar("INSERT INTO subasuntos (id_subasunto, id_asunto, subasunto, nombre_subasunto) VALUES (913001, @p0, 'SA', 'Sub A'), (913002, @p0, 'SB', 'Sub B')", A)
        Ejecutar("INSERT INTO gstpr_prod_supervisores (id_supervisor, supervisor, cod_supervisor, id_cliente) VALUES (913001, 'Sup Uno', 'SUP1', 913001), (913002, 'Sup Dos', 'SUP2', 913001)")
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, inicio_contrato, fin_contrato, obra_generica, titulo_informe) VALUES (@p0, '2026-01-01', '2026-12-31', 913001, 'Informe')", A)
        ' The only contract line costs 50 per unit for 100 units, 5000 in all, and T5_2 divides
        ' that total by its hourly price.
        Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, cantidad, clas_linea, tiempo_estimado_dorranix, cuenta_equipos_dorranix) VALUES (913001, @p0, 'L1', 'Linea uno', 50, 100, 0, 1, 1)", A)
        ' OT1 is open (TC) with no end date. OT2 is finished (TT) on 20 November with certificate
        ' C1, and its n_ot and tag make up the Word report name that T16_8 looks for.
        Ejecutar("INSERT INTO gstpr_prod_not (id_not, id_asunto, n_ot, not_nueva, id_subasunto, id_supervisor, contrato, fecha, fecha_fin, certificacion, estado_norravex, estado_ot, descripcion, tag, tipo_actividad) VALUES " &
                 "(@p1, @p0, '913001', '913001-1', 913001, 913001, 'CTR-1', '2026-11-01', NULL, NULL, NULL, 'TC', 'Primera', 'T01-A', 1), " &
                 "(@p2, @p0, '913002', '913002-1', 913002, 913001, 'CTR-1', '2026-11-02', '2026-11-20', 'C1', 'Terminado', 'TT', 'Segunda', 'T02-B', 2)", A, OT1, OT2)
        ' Both employees get labour type 913001, marked MOD; T14_3 switches it to MOI.
        Ejecutar("INSERT INTO gstpr_prod_tipo_mano_obra_solvirel (id_tipo_mo_solvirel, mod_moi) VALUES (913001, 'MOD')")
        Ejecutar("INSERT INTO gstpr_prod_empleadosmeisa (id_empleados, tipo_mo_solvirel, obra_generica) VALUES (913001, 913001, 913001), (913002, 913001, 913001)")
        ' Executed amount: 2 units of the line on OT1, 2 × 50 = 100.
        Ejecutar("INSERT INTO gstpr_prod_ejecutado (asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p1, 913001, 2, '2026-11-10')", A, OT1)
        ' Certified amount: 4 units on OT2, 4 × 50 = 200.
        Ejecutar("INSERT INTO gstpr_prod_certificado (asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p1, 913001, 4, '2026-11-25')", A, OT2)
        ' Hours seeded: Ana 8 on OT1 under leader 913002; Luis 6 on OT1, plus 4 of type 2 on OT2
        ' under leader 913001. Both of Luis's rows are flagged administracion, and hr totals 8 + 6
        ' + 4 = 18.
        Ejecutar("INSERT INTO gstpr_prod_produccion (id_produccion, fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente, id_jefeequipo, administracion, Nocturno, festiva) VALUES " &
                 "(913001, '2026-11-10', @p1, @p0, 913001, 913001, 1, 8, 8, 'S', 913002, 0, 0, 0), " &
                 "(913002, '2026-11-11', @p1, @p0, 913001, 913002, 1, 6, 6, 'S', 913002, 1, 0, 0), " &
                 "(913003, '2026-11-15', @p2, @p0, 913002, 913002, 2, 4, 4, 'S', 913001, 1, 0, 0)", A, OT1, OT2)
    End Sub

    Friend Shared Sub Borrar()
        ' Rows that point to other tables are deleted before the tables they point to, the reverse
        ' of Sembrar. The id ranges also catch the extra 913004 and 913005 rows and the retention
        ' rows that some tests add.
        Ejecutar("DELETE FROM gstpr_prod_produccion WHERE id_asunto = @p0 OR id_produccion BETWEEN 913000 AND 913999", A)
        Ejecutar("DELETE FROM gstpr_prod_reten WHERE id_produccion BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM gstpr_prod_ejecutado WHERE asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_certificado WHERE asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_not WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_preciario WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_empleadosmeisa WHERE id_empleados BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM gstpr_prod_tipo_mano_obra_solvirel WHERE id_tipo_mo_solvirel = 913001")
        Ejecutar("DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_supervisores WHERE id_supervisor BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM subasuntos WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM empleados WHERE cod_empleado BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", A)
    End Sub

    ''' <summary>Opens the summary as Form_Produccion.Abrir_Formulario_Resumen_Asuntos does, for the given status label.</summary>
    Friend Shared Function Abrir(Optional estado As String = "TC") As Resumen_Asunto
        ' Form_Produccion's client, asunto and generic works id are set first, and F2 later finds
        ' the same generic works id on Rendimientos.
        Formularios.Form_Produccion.id_cliente = 913001
        Formularios.Form_Produccion.asunto = A
        Formularios.Form_Produccion.id_obra_generica = 913001
        Dim r = Formularios.Resumen_Asunto
        r.resumen_ = estado
        r.id_asunto_ = A
        r.asunto_ = "Asunto Resumen Test"
        r._auth_id = "913001"
        ' Every field is assigned before Show, and F1 finds the asunto and status in Label1 and
        ' Label2 right after opening.
        r.Show()
        Esperar(800)
        Return r
    End Function

    <Fact>
    Public Sub F1_abre_con_el_asunto_y_lista_las_OT_del_estado()
        ' Only OT1 has status TC, so the list holds one row with the executed amount 2 × 50 = 100.
        Dim r = Abrir("TC")
        Assert.Equal("Asunto Resumen Test", r.Label1.Text)
        Assert.Equal("TC", r.Label2.Text)
        ' The employee combo is bound to a DataTable that carries a codigo column.
        Dim empleados = CType(r.ComboBox1.DataSource, DataTable)
        Assert.Contains(empleados.Rows.Cast(Of DataRow), Function(f) f("codigo") = 913001)
        ' B1: the OT list of the status shows on open
        Assert.Equal(1, r.DataGridView1.Rows.Count)
        Assert.Equal("913001-1", r.DataGridView1.Rows(0).Cells("not_nueva").Value)
        Assert.Equal(100D, CDec(r.DataGridView1.Rows(0).Cells("ejecutado").Value))
        Assert.Empty(Mensajes)
    End Sub
    Friend Shared Sub Pestaña(r As Form, indice As Integer)
        ' The True argument makes Find search nested containers, so TabControl1 is found wherever
        ' it sits; index 0 is the first tab.
        CType(r.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = indice
        Esperar()
    End Sub

    ''' <summary>
    ''' Covers all of November 2026, which holds every seeded production date. When no end picker is
    ''' given, only the start changes.
    ''' </summary>
    Private Shared Sub Noviembre(inicio As DateTimePicker, Optional fin As DateTimePicker = Nothing)
        inicio.Value = New Date(2026, 11, 1)
        If fin IsNot Nothing Then fin.Value = New Date(2026, 11, 30)
    End Sub

    <Fact>
    Public Sub F2_abre_Rendimientos_del_asunto()
        Dim r = Abrir()
        r.Button51.PerformClick()
        Esperar()
        Dim rd = Formularios.Rendimientos
        ' Button51 opens Rendimientos carrying the asunto and generic works id set in Abrir.
        Assert.True(rd.Visible)
        Assert.Equal(A, rd.id_asunto_)
        Assert.Equal(913001, rd.id_ObraGenerica)
    End Sub

    <Fact>
    Public Sub F3_doble_clic_en_el_fondo_cierra()
        Dim r = Abrir()
        Invocar(r, "Resumen_Asunto_DoubleClick", r, EventArgs.Empty)
        Esperar()
        ' Either a disposed form or a hidden one counts as closed.
        Assert.True(r.IsDisposed OrElse Not r.Visible)
    End Sub

    <Fact>
    Public Sub T0_lista_por_estado_sin_actividad_y_va_a_la_OT()
        Dim r = Abrir()
        ' Label29 switches the list to "Certificadas", where OT2 shows 4 × 50 = 200 certified.
        Invocar(r, "Seleccionar_label", r.Label29, EventArgs.Empty)
        Esperar()
        Assert.Equal("Certificadas", r.resumen_)
        Assert.Equal("913002-1", r.DataGridView1.Rows(0).Cells("not_nueva").Value)
        Assert.Equal(200D, CDec(r.DataGridView1.Rows(0).Cells("certificado").Value))
        ' Label3 then lists OT1 alone, and TextBox1 counts one order.
        Invocar(r, "Seleccionar_label", r.Label3, EventArgs.Empty)
        Esperar()
        Assert.Equal("1", r.TextBox1.Text)
        Assert.Equal(OT1, CInt(r.DataGridView1.Rows(0).Cells("id_not").Value))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub T1_informe_de_produccion_del_periodo()
        Dim r = Abrir()
        Pestaña(r, 1)
        Noviembre(r.DateTimePicker1, r.DateTimePicker2)
        ' November has rows, so the report fills DataGridView2 and enables the export button
        ' Button11.
        r.Button1.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Equal(2, r.DataGridView2.Rows.Count)
        Assert.True(r.Button11.Enabled)
        ' a range with no rows afterwards shows no totals of the earlier one
        r.DateTimePicker1.Value = New Date(2025, 1, 1) : r.DateTimePicker2.Value = New Date(2025, 1, 31)
        r.Button1.PerformClick()
        Esperar()
        ' Mensajes holds only the empty-range notice, so the November run raised no message; the
        ' totals clear and Button11 turns off again.
        Assert.Equal({"No hay datos que mostrar"}, Mensajes.ToArray())
        Assert.Equal({"", ""}, {r.TextBox5.Text, r.TextBox8.Text})
        Assert.False(r.Button11.Enabled)
    End Sub

    <Fact>
    Public Sub T1_2_informe_de_produccion_sin_horas_hr()
        ' Sets hr to zero on every seeded row while hcl keeps its values.
        Ejecutar("UPDATE gstpr_prod_produccion SET hr = 0 WHERE id_asunto = @p0", A)
        Dim r = Abrir()
        Pestaña(r, 1)
        Noviembre(r.DateTimePicker1, r.DateTimePicker2)
        r.Button1.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Equal("", r.TextBox9.Text) ' no hr hours: no price per hr hour
        Assert.NotEqual("", r.TextBox10.Text)
        Assert.True(r.Button11.Enabled)
        ' Checking the radio button recalculates at once, without pressing Button1 again.
        r.RadioButton67.Checked = True ' open orders only
        Assert.Equal("", r.TextBox10.Text)
        r.Button52.PerformClick() ' day by day
        Esperar()
        Assert.Equal("", r.TextBox9.Text)
        Assert.True(r.Button11.Enabled)
    End Sub

    <Fact>
    Public Sub T1_2_solo_TT_sin_horas_improductivas()
        Dim r = Abrir()
        Pestaña(r, 1)
        Noviembre(r.DateTimePicker1, r.DateTimePicker2)
        r.Button1.PerformClick()
        Esperar()
        ' Only OT2 has estado_ot TT, hence the order count "1".
        r.RadioButton66.Checked = True
        Esperar()
        Assert.Equal("1", r.TextBox5.Text)
        Assert.Equal("", r.TextBox9.Text) ' no unproductive hours to divide by
        Assert.EndsWith(" €", r.TextBox10.Text)
        Assert.EndsWith(" €", r.TextBox77.Text)
    End Sub

    <Fact>
    Public Sub T2_tipos_de_actividad_facturados()
        Dim r = Abrir()
        Pestaña(r, 2)
        r.Button2.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        ' Panel2 gains its controls when Button2 runs.
        Assert.NotEmpty(r.Panel2.Controls)
    End Sub

    <Fact>
    Public Sub T2_1_suma_las_lineas_de_certificado_de_una_misma_linea_de_preciario()
        ' A second certificate of 2 units on the same line and OT2 adds to the seeded 4.
        Ejecutar("INSERT INTO gstpr_prod_certificado (asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p1, 913001, 2, '2026-11-26')", A, OT2)
        Dim r = Abrir()
        Pestaña(r, 2)
        ' Button2 runs twice, so the count of one "periodo" label shows that a second run does not
        ' add another header.
        r.Button2.PerformClick()
        r.Button2.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        ' (4 + 2) x 50; the headers are placed once, beside the designer's price label
        Assert.Contains(r.Panel2.Controls.OfType(Of TextBox)(), Function(x) x.Text = Format(300D, "N") & " €")
        Assert.Equal(1, r.TabPage3.Controls.OfType(Of Label)().Count(Function(x) x.Name = "periodo"))
        Assert.Contains(r.Label4, r.TabPage3.Controls.OfType(Of Label)())
    End Sub

    <Fact>
    Public Sub T3_resumen_de_contrato_y_busqueda_de_empleado()
        Dim r = Abrir()
        Pestaña(r, 3)
        r.Button9.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView4.Rows.Count)
        ' B5: Ctrl+B narrows the employee list by the typed words
        r.ComboBox1.Text = "Resumen Ana"
        ' "Resumen Ana" keeps only Ana: Luis Resumen matches "Resumen" but not "Ana", so every
        ' typed word must match, in any order.
        Invocar(r, "ComboBox1_KeyDown", r.ComboBox1, New KeyEventArgs(Keys.Control Or Keys.B))
        Dim lista = CType(r.ComboBox1.DataSource, DataTable)
        Assert.Equal(1, lista.Rows.Count)
        Assert.Equal(913001, CInt(lista.Rows(0)("codigo")))
    End Sub

    <Fact>
    Public Sub T3_1_el_resumen_de_contrato_reparte_solo_horas_productivas()
        ' An IT hour (type 7) on OT1 is not productive: it takes no share of OT1's 100 € executed
        Ejecutar("INSERT INTO gstpr_prod_produccion (id_produccion, fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente, administracion, Nocturno, festiva) VALUES (913005, '2026-11-12', @p1, @p0, 913001, 913001, 7, 7, 7, 'S', 0, 0, 0)", A, OT1)
        ' OT1's productive hours are Ana's 8 and Luis's 6, 14 in all, and its 100 € executed is
        ' shared over them; counting the 7 IT hours would make 21.
        Dim r = Abrir()
        Pestaña(r, 3)
        r.Button9.PerformClick()
        Esperar()
        Assert.Equal({"100,00 €", "14,00"}, {r.TextBox51.Text, r.TextBox52.Text})
    End Sub

    <Fact>
    Public Sub T4_horas_directas_e_indirectas()
        Dim r = Abrir()
        Pestaña(r, 4)
        Noviembre(r.DateTimePicker3, r.DateTimePicker4)
        r.Button6.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView3.Rows.Count)
    End Sub

    <Fact>
    Public Sub T4_1_horas_retenidas_solo_restan_de_su_tipo_de_mano_de_obra()
        ' 2 of Ana's 8 normal hours (a MOD employee) are retained
        Ejecutar("INSERT INTO gstpr_prod_reten (id_not, id_produccion, id_tipohora, hr, hcl, fecha_reten) VALUES (@p0, 913001, 1, 2, 2, '2026-11-10')", OT1)
        ' Both employees are MOD, so indirect normal hours stay at zero for the period and for
        ' each month.
        Dim r = Abrir()
        Pestaña(r, 4)
        Noviembre(r.DateTimePicker3, r.DateTimePicker4)
        r.Button6.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Equal(Format(12D, "N"), r.TextBox29.Text) ' HN directos: 8 + 6 - 2
        Assert.Equal(Format(0D, "N"), r.TextBox20.Text) ' HN indirectos
        Assert.Equal(Format(0D, "N"), r.TextBox30.Text) ' HN indirectos of the months
    End Sub

    <Fact>
    Public Sub T5_avance_mensual()
        Dim r = Abrir()
        Pestaña(r, 5)
        r.Button8.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView5.Rows.Count)
    End Sub

    <Fact>
    Public Sub T5_2_avance_mensual_con_precio_hora_decimal_y_sin_contrato()
        Dim r = Abrir()
        Pestaña(r, 5)
        ' The hourly price is typed with a decimal comma, and the 5000 it divides is the contract
        ' line's 50 × 100.
        r.TextBox14.Text = "12,5"
        r.Button8.PerformClick()
        Esperar()
        Assert.Equal(Format(400D, "N") & " €", r.TextBox15.Text) ' 5000 € / 12,5 €/h
        ' With the contract row gone, DateTimePicker5 falls back to today's date.
        Ejecutar("DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0", A)
        r.Button8.PerformClick()
        Esperar()
        Assert.Equal(Now.Date, r.DateTimePicker5.Value.Date)
    End Sub

    <Fact>
    Public Sub T6_previsto_a_fin_de_contrato()
        Dim r = Abrir()
        Pestaña(r, 6)
        r.Button10.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView6.Rows.Count)
    End Sub

    <Fact>
    Public Sub T6_2_acumulado_hasta_un_periodo_sin_horas_de_cliente()
        ' No seeded row is recorded for the client any more.
        Ejecutar("UPDATE gstpr_prod_produccion SET grabar_cliente = 'N' WHERE id_asunto = @p0", A)
        Dim r = Abrir()
        Pestaña(r, 6)
        r.Button10.PerformClick()
        Esperar()
        Assert.Equal(DataVisualization.Charting.AxisEnabled.True, r.Chart9.ChartAreas(0).AxisX.Enabled)
        ' The header row (index -1) is clicked first and must not fail. Row 0 then fills the
        ' totals with 0 and 18, the seeded hr 8 + 6 + 4.
        Invocar(r, "DataGridView6_CellContentClick", r.DataGridView6, New DataGridViewCellEventArgs(0, -1))
        Invocar(r, "DataGridView6_CellContentClick", r.DataGridView6, New DataGridViewCellEventArgs(0, 0))
        Assert.Equal(Format(0D, "N"), r.TextBox27.Text)
        Assert.Equal(Format(18D, "N"), r.TextBox28.Text)
    End Sub

    <Fact>
    Public Sub T7_horas_normales_y_extra()
        Dim r = Abrir()
        Pestaña(r, 7)
        ' Both inputs are typed as text, the second with a decimal comma.
        r.TextBox39.Text = "8"
        r.TextBox44.Text = "8,16"
        r.Button13.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView9.Rows.Count)
    End Sub

    <Fact>
    Public Sub T8_lineas_de_contrato()
        Dim r = Abrir()
        Pestaña(r, 8)
        Noviembre(r.DateTimePicker8, r.DateTimePicker7)
        r.Button16.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView10.Rows.Count)
    End Sub

    <Fact>
    Public Sub T9_evolucion_mensual()
        Dim r = Abrir()
        Pestaña(r, 9)
        Noviembre(r.DateTimePicker12, r.DateTimePicker11)
        r.Button18.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView11.Rows.Count)
    End Sub

    <Fact>
    Public Sub T9_3_evolucion_mensual_sin_horas()
        ' With hr and hcl both zero, the price-per-hour and percentage boxes show zero followed by
        ' their units.
        Ejecutar("UPDATE gstpr_prod_produccion SET hr = 0, hcl = 0 WHERE id_asunto = @p0", A)
        Dim r = Abrir()
        Pestaña(r, 9)
        Noviembre(r.DateTimePicker12, r.DateTimePicker11)
        r.Button18.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Equal(Format(0D, "N") & " €/h", r.TextBox61.Text)
        Assert.Equal(Format(0D, "N") & " %", r.TextBox62.Text)
    End Sub

    <Fact>
    Public Sub T9_4_por_jefes_de_equipo_una_OT_de_dos_jefes_cuenta_una_vez()
        ' OT1 gets 6 h under a second team leader; its 100 € executed are split, not doubled.
        Ejecutar("INSERT INTO gstpr_prod_produccion (id_produccion, fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente, id_jefeequipo, administracion, Nocturno, festiva) VALUES (913004, '2026-11-12', @p1, @p0, 913001, 913001, 1, 6, 6, 'S', 913001, 0, 0, 0)", A, OT1)
        Dim r = Abrir()
        Pestaña(r, 9)
        ' RadioButton51 is checked before Button18, so the run groups by team leader from the
        ' start. OT1 now has rows under leaders 913002 and 913001.
        r.RadioButton51.Checked = True
        r.Button18.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Equal(Format(2D, "N"), r.TextBox59.Text)
        Assert.Equal(Format(100D, "N") & " €", r.TextBox58.Text)
    End Sub

    <Fact>
    Public Sub T10_cumplimiento_de_carga_de_trabajo()
        ' The scheduling table is not cleared by Borrar, so the Finally removes these rows even
        ' when an assertion fails.
        Ejecutar("INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n1, fecha_n2, unidad) VALUES (@p0, '2026-11-01', '2026-11-10', '2026-11-20', 'T01'), (@p1, '2026-11-01', '2026-11-10', '2026-11-20', 'T02')", OT1, OT2)
        Try
            Dim r = Abrir()
            Pestaña(r, 10)
            Noviembre(r.DateTimePicker14, r.DateTimePicker13)
            r.Button20.PerformClick()
            Esperar()
            Assert.Empty(Mensajes)
            Assert.NotEqual(0, r.DataGridView13.Rows.Count)
        Finally
            Ejecutar("DELETE FROM gstpr_prod_programacion_n1_n2 WHERE id_not IN (@p0, @p1)", OT1, OT2)
        End Try
    End Sub

    <Fact>
    Public Sub T10_2_cumplimiento_sin_fechas_n1_ni_n2()
        ' Only the load date is given; with no N1 or N2 dates, both compliance boxes read
        ' "00,00%".
        Ejecutar("INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, unidad) VALUES (@p0, '2026-11-01', 'T01')", OT1)
        Try
            Dim r = Abrir()
            Pestaña(r, 10)
            Noviembre(r.DateTimePicker14, r.DateTimePicker13)
            r.Button20.PerformClick()
            Esperar()
            Assert.Equal({"00,00%", "00,00%"}, {r.TextBox65.Text, r.TextBox67.Text})
        Finally
            Ejecutar("DELETE FROM gstpr_prod_programacion_n1_n2 WHERE id_not = @p0", OT1)
        End Try
    End Sub

    ''' <summary>
    ''' Opens tab 11 with two filter radio buttons checked and loads the list that T11 works on.
    ''' </summary>
    Private Shared Function HorasAdministracion() As Resumen_Asunto
        Dim r = Abrir()
        Pestaña(r, 11)
        r.RadioButton55.Checked = True
        r.RadioButton61.Checked = True
        r.Button22.PerformClick()
        Esperar()
        Return r
    End Function

    <Fact>
    Public Sub T11_horas_de_administracion_certificadas_como_ejecutado()
        Dim r = HorasAdministracion()
        Assert.Empty(Mensajes)
        ' Only Luis's rows 913002 and 913003 carry administracion = 1, hence two rows.
        Assert.Equal(2, r.DataGridView15.Rows.Count)
        Assert.Equal({"6,00", "4,00"}, {r.TextBox79.Text, r.TextBox80.Text}) ' normal and extra hours (seeded types N, E)
        ' B7, B8: the team leader of two rows, and observations left empty
        r.DataGridView15.ClearSelection()
        r.DataGridView15.Rows(0).Selected = True
        r.DataGridView15.Rows(1).Selected = True
        ' Selecting both rows and leader 913001 rewrites id_jefeequipo on both, and row 913002 had
        ' leader 913002 before.
        r.ComboBox5.SelectedValue = 913001
        r.Button29.PerformClick()
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM gstpr_prod_produccion WHERE id_produccion IN (913002, 913003) AND id_jefeequipo = 913001")))
        ' Button28 runs with the observations box still empty and must not report a DBNull
        ' conversion.
        r.Button28.PerformClick()
        Assert.DoesNotContain(Mensajes, Function(m) m.Contains("DBNull"))
        ' B6: one OT's row certified as executed on a contract line
        r.DataGridView15.ClearSelection()
        Dim fila = r.DataGridView15.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(x.Cells(0).Value) = 913002)
        fila.Selected = True
        r.ComboBox17.SelectedValue = 913001
        r.TextBox78.Text = "admin"
        ' Messages from the earlier steps are cleared, so only the certifying step is judged.
        Mensajes.Clear()
        r.Button23.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        ' Button23 writes one executed row for OT1 whose quantity is row 913002's 6 hours, and
        ' stores its id in that production row's cert_administracion. The administracion = 1
        ' filter leaves out the seeded executed row, as the count of 1 shows.
        Dim ej = Filas("SELECT id_ejecutado, id_not, linea, cantidad, administracion, observaciones FROM gstpr_prod_ejecutado WHERE asunto = @p0 AND administracion = 1", A)
        Assert.Equal(1, ej.Rows.Count)
        Assert.Equal(OT1, CInt(ej.Rows(0)("id_not")))
        Assert.Equal(6D, CDec(ej.Rows(0)("cantidad")))
        Assert.Equal(ej.Rows(0)("id_ejecutado"), Valor("SELECT cert_administracion FROM gstpr_prod_produccion WHERE id_produccion = 913002"))
    End Sub

    <Fact>
    Public Sub T12_horas_fichadas_contra_grabadas()
        ' November of the year before: not in the month of the date chosen
        Ejecutar("INSERT INTO gstpr_prod_produccion (id_produccion, fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente, administracion, Nocturno, festiva) VALUES (913004, '2025-11-10', @p1, @p0, 913001, 913001, 1, 5, 5, 'S', 0, 0, 0)", A, OT1)
        ' The 2025 row shares the month but not the year, so TextBox292 expects 18 = 8 + 6 + 4,
        ' without its 5 hours.
        Dim r = Abrir()
        Pestaña(r, 12)
        r.DateTimePicker17.Value = New Date(2026, 11, 10)
        r.Button24.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView17.Rows.Count)
        Assert.Equal(18D, CDec(r.TextBox292.Text)) ' hr of November 2026 ("Mes Fecha Seleccionada")
    End Sub

    <Fact>
    Public Sub T13_cuadrante_mensual_por_empleado()
        Dim r = Abrir()
        Pestaña(r, 13)
        ' Any date in November selects the month shown.
        r.DateTimePicker18.Value = New Date(2026, 11, 10)
        r.Button30.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView18.Rows.Count)
    End Sub

    <Fact>
    Public Sub T13_2_cuadrante_mensual_con_incidencias()
        Dim r = Abrir()
        Pestaña(r, 13)
        r.DateTimePicker18.Value = New Date(2026, 11, 10)
        r.RadioButton74.Checked = True
        r.Button48.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView18.Rows.Count)
    End Sub

    <Fact>
    Public Sub T13_3_de_incidencias_a_empleados_y_subasuntos()
        Dim r = Abrir()
        Pestaña(r, 13)
        r.DateTimePicker18.Value = New Date(2026, 11, 10)
        r.RadioButton74.Checked = True
        r.Button48.PerformClick()
        r.Button30.PerformClick()
        Esperar()
        Assert.NotEqual(0, r.DataGridView18.Rows.Count)
        ' After Button48 and then Button30, the highlight is on Button30 (BlueViolet) and Button48
        ' is Transparent.
        Assert.Equal(Color.BlueViolet, r.Button30.BackColor)
        Assert.Equal(Color.Transparent, r.Button48.BackColor)
        r.Button30.PerformClick()
        r.Button48.PerformClick()
        r.Button31.PerformClick()
        Esperar()
        ' Button31 also leaves Button48 Transparent.
        Assert.Equal(Color.Transparent, r.Button48.BackColor)
    End Sub

    <Fact>
    Public Sub T14_resumen_de_mantenimiento()
        Dim r = Abrir()
        Pestaña(r, 14)
        r.DateTimePicker19.Value = New Date(2026, 11, 10)
        r.Button35.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub T14_3_dia_sin_horas_directas()
        ' With the only labour type set to MOI there are no direct hours, and both percentages
        ' show 0 %.
        Ejecutar("UPDATE gstpr_prod_tipo_mano_obra_solvirel SET mod_moi = 'MOI' WHERE id_tipo_mo_solvirel = 913001")
        Dim r = Abrir()
        Pestaña(r, 14)
        r.DateTimePicker19.Value = New Date(2026, 11, 10)
        r.Button35.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.Equal(Format(0D, "N") & " %", r.TextBox257.Text)
        Assert.Equal(Format(0D, "N") & " %", r.TextBox256.Text)
    End Sub

    <Fact>
    Public Sub T15_horas_improductivas()
        ' Gives Luis's type-2 row on OT2 unproductive code 1, so the report has a row to list.
        Ejecutar("UPDATE gstpr_prod_produccion SET id_codigo_improductivo = 1 WHERE id_produccion = 913003")
        Dim r = Abrir()
        r.TabControl1.SelectedIndex = 15
        Esperar()
        Noviembre(r.DateTimePicker21, r.DateTimePicker22)
        r.Button40.PerformClick()
        r.Button44.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
        Assert.NotEqual(0, r.DataGridView21.Rows.Count)
    End Sub

    <Fact>
    Public Sub T16_partes_de_presencia()
        ' Borrar does not clear the attendance table, so the Finally removes this row.
        Ejecutar("INSERT INTO gstpr_prod_partes_presencia_norravex (id_not, nombre_excel, fecha, linea, hcl_N, hcl_E, id_supervisor, asignado, parte_presencia_norravex, estado_parte_norravex) VALUES (@p0, 'partes.xlsx', '2026-11-10', 'L1', 8, 0, 913001, 1, 'PP-913001', 'Aceptado')", OT1)
        Try
            Dim r = Abrir()
            r.TabControl1.SelectedIndex = 16
            Esperar()
            Noviembre(r.DateTimePicker24, r.DateTimePicker23)
            r.Button49.PerformClick()
            Esperar()
            Assert.Empty(Mensajes)
            Assert.NotEqual(0, r.DataGridView22.Rows.Count)
        Finally
            Ejecutar("DELETE FROM gstpr_prod_partes_presencia_norravex WHERE id_not = @p0", OT1)
        End Try
    End Sub

    <Fact>
    Public Sub T17_mueve_lineas_de_produccion_a_otro_subasunto_y_supervisor()
        Dim r = Abrir()
        r.TabControl1.SelectedIndex = 17
        Esperar()
        ' Tab 17 is entered twice before use; the toggle below must still change once per click.
        r.TabControl1.SelectedIndex = 0
        r.TabControl1.SelectedIndex = 17
        Esperar()
        ' Choosing OT2 and then OT1 makes a real change of selection, after which OT1's two
        ' production rows, 913001 and 913002, are listed.
        r.cb_mot_not_nueva.SelectedValue = OT2
        r.cb_mot_not_nueva.SelectedValue = OT1
        Esperar()
        Assert.Equal(2, r.dtg_lineas_modificar.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
        ' B4: one click toggles once, however often the tab was visited
        Invocar(r, "seleccionar_boton", r.bt_mot_subasunto, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Invocar(r, "seleccionar_boton", r.bt_mot_supervisor, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' One click each leaves bt_mot_subasunto's Tag at 1.
        Assert.Equal(1, CInt(r.bt_mot_subasunto.Tag))
        r.cb_mot_subasunto.SelectedValue = 913002
        r.cb_mot_supervisor.SelectedValue = 913002
        r.dtg_lineas_modificar.ClearSelection()
        r.dtg_lineas_modificar.Rows(0).Selected = True
        Dim movida = CInt(r.dtg_lineas_modificar.Rows(0).Cells("id_produccion").Value)
        ' The moved row is kept but stamped with fecha_elimina, and OT1 gains one live row with
        ' subasunto 913002.
        r.bt_mot_modificar.PerformClick()
        Esperar()
        Assert.NotNull(Valor("SELECT fecha_elimina FROM gstpr_prod_produccion WHERE id_produccion = @p0", movida))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM gstpr_prod_produccion WHERE id_not = @p0 AND fecha_elimina IS NULL AND id_subasunto = 913002", OT1)))
        ' B9: the supervisor goes to the OT
        Assert.Equal(913002, CInt(Valor("SELECT id_supervisor FROM gstpr_prod_not WHERE id_not = @p0", OT1)))
    End Sub

    ' ---- Exports (Excel / Word stand-ins). The list exports leave a visible workbook open and unsaved for the user,
    ' as Excel does (the stand-in writes it to My Documents\Excel, checked by J3.14): those tests check the run and the
    ' button the handler turns off.

    <Fact>
    Public Sub T0_4_exporta_el_desglose_de_OT()
        ' The breakdown table is already filled on opening, before Button55 exports it.
        Dim r = Abrir()
        Assert.NotEqual(0, r.table_desglose_ot.Rows.Count)
        r.Button55.PerformClick()
        Assert.Empty(Mensajes)
        Assert.False(r.Button11.Enabled)
    End Sub

    <Fact>
    Public Sub T1_5_exporta_el_informe_de_produccion()
        Dim r = Abrir()
        Pestaña(r, 1)
        Noviembre(r.DateTimePicker1, r.DateTimePicker2)
        r.Button1.PerformClick()
        Esperar()
        ' The export runs on the November report, and the handler turns Button11 off afterwards.
        r.Button11.PerformClick()
        Assert.Empty(Mensajes)
        Assert.False(r.Button11.Enabled)
    End Sub

    <Fact>
    Public Sub T2_4_exporta_los_tipos_de_actividad()
        Dim r = Abrir()
        Pestaña(r, 2)
        r.Button5.PerformClick()
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub T3_2_exporta_el_resumen_de_contrato()
        Dim r = Abrir()
        Pestaña(r, 3)
        r.Button7.PerformClick()
        Assert.Empty(Mensajes)
        ' Button7 fills table04 as part of the export.
        Assert.NotEqual(0, r.table04.Rows.Count)
    End Sub

    <Fact>
    Public Sub T8_2_exporta_las_lineas_de_contrato()
        Dim r = Abrir()
        Pestaña(r, 8)
        Noviembre(r.DateTimePicker8, r.DateTimePicker7)
        r.Button16.PerformClick()
        Esperar()
        r.Button15.PerformClick()
        Assert.Empty(Mensajes)
        Assert.False(r.Button15.Enabled)
    End Sub

    <Fact>
    Public Sub T9_2_exporta_la_evolucion_mensual_con_sus_graficos()
        Dim r = Abrir()
        Pestaña(r, 9)
        Noviembre(r.DateTimePicker12, r.DateTimePicker11)
        r.Button18.PerformClick()
        Esperar()
        r.Button17.PerformClick()
        Assert.Empty(Mensajes)
        Assert.False(r.Button17.Enabled)
    End Sub

    <Fact>
    Public Sub T14_2_informe_de_mantenimiento_a_Excel()
        ' Excel is driven late-bound through CreateObject only to read the written workbook. The
        ' folder is deleted in the Finally, so the next run again finds a single file.
        Dim carpeta = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/INFORME_MTO"
        Dim app = CreateObject("Excel.Application")
        Try
            Dim r = Abrir()
            Pestaña(r, 14)
            r.DateTimePicker19.Value = New Date(2026, 11, 10)
            r.CheckBox6.Checked = True
            r.Button35.PerformClick()
            Esperar()
            Assert.Empty(Mensajes)
            Dim libros = IO.Directory.GetFiles(carpeta, "CONTROL DIARIO MTO_Asunto Resumen Test_*.xlsx")
            ' Exactly one workbook is written for the asunto; cell E1 of Hoja1 must start with its
            ' name.
            Assert.Single(libros)
            Dim libro = app.Workbooks.Open(libros(0))
            Assert.StartsWith("Asunto Resumen Test - ", CStr(libro.Sheets("Hoja1").Range("E1").Value))
            ' The form unchecks CheckBox6 once the workbook is written.
            Assert.False(r.CheckBox6.Checked)
        Finally
            ' Excel quits first, closing the opened workbook before its folder is removed.
            app.Quit()
            If IO.Directory.Exists(carpeta) Then IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub T16_5_actualiza_partes_desde_el_libro_de_Norravex()
        ' Row L1 already has code PP-913001, in state 'Pendiente'; row L2 has no code and asignado
        ' 0.
        Ejecutar("INSERT INTO gstpr_prod_partes_presencia_norravex (id_not, nombre_excel, fecha, linea, hcl_N, hcl_E, id_supervisor, asignado, parte_presencia_norravex, estado_parte_norravex) VALUES (@p0, 'partes.xlsx', '2026-11-10', 'L1', 8, 0, 913001, 1, 'PP-913001', 'Pendiente')", OT1)
        ' a row with no code yet gets it, and the assigned flag, by date and supervisor
        Ejecutar("INSERT INTO gstpr_prod_partes_presencia_norravex (id_not, nombre_excel, fecha, linea, hcl_N, hcl_E, id_supervisor, asignado) VALUES (@p0, 'partes.xlsx', '2026-11-10', 'L2', 8, 0, 913001, 0)", OT1)
        ' Workbook columns: 0 holds the code, 6 the state, 7 the date as day/month text, 8 the
        ' supervisor code. SUP1 is supervisor 913001's cod_supervisor, and 10/11/2026 matches the
        ' seeded 2026-11-10.
        Dim libro = IO.Path.Combine(IO.Path.GetTempPath(), "partes_913001.xlsx")
        Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim hoja = wb.CreateSheet("Partes")
        hoja.CreateRow(0).CreateCell(0).SetCellValue("Parte")
        Dim fila = hoja.CreateRow(1)
        fila.CreateCell(0).SetCellValue("PP-913001") : fila.CreateCell(6).SetCellValue("Aceptado") : fila.CreateCell(7).SetCellValue("10/11/2026") : fila.CreateCell(8).SetCellValue("SUP1")
        Using fs As New IO.FileStream(libro, IO.FileMode.Create)
            wb.Write(fs)
        End Using
        Try
            Dim r = Abrir()
            r.TabControl1.SelectedIndex = 16
            Esperar()
            ' Respuesta answers the confirmation with Yes, and ElegirFichero makes the file dialog
            ' return this workbook.
            Respuesta = DialogResult.Yes
            WeldingBookTests.ElegirFichero(libro)
            r.Button56.PerformClick()
            Esperar()
            ' The first message is skipped, and the only remaining one must be the completion
            ' notice.
            Assert.Equal({"El proceso ha terminado"}, Mensajes.Skip(1).ToArray())
            Assert.Equal("Aceptado", Valor("SELECT estado_parte_norravex FROM gstpr_prod_partes_presencia_norravex WHERE id_not = @p0", OT1))
            ' L2 takes the flag, code and state from the workbook row that matches its date and
            ' supervisor.
            Dim t = Filas("SELECT asignado, parte_presencia_norravex, estado_parte_norravex FROM gstpr_prod_partes_presencia_norravex WHERE id_not = @p0 AND linea = 'L2'", OT1)
            Assert.Equal({"1", "PP-913001", "Aceptado"}, t.Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
        Finally
            Ejecutar("DELETE FROM gstpr_prod_partes_presencia_norravex WHERE id_not = @p0", OT1)
            IO.File.Delete(libro)
        End Try
    End Sub

    <Fact>
    Public Sub T16_5_2_cancelar_el_libro_de_Norravex_no_falla()
        Dim r = Abrir()
        r.TabControl1.SelectedIndex = 16
        Esperar()
        ' With the file dialog cancelled, the button must return without an exception; nothing
        ' else is asserted.
        Respuesta = DialogResult.Yes
        WeldingBookTests.CancelarFichero()
        r.Button56.PerformClick() ' threw opening the dialog's file name after the cancel
        Esperar()
    End Sub

    <Fact>
    Public Sub T16_8_informe_diario_de_OT_en_Word_y_PDF()
        ' The path joins the contract CTR-1, the month name in the current culture with the year,
        ' and the picked date; OT2 ends on that date.
        Dim carpeta = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/INFORMES_MANTENIMIENTO/CTR-1/" & DateAndTime.MonthName(11) & "-2026/20-11-2026"
        Try
            Dim r = Abrir()
            r.TabControl1.SelectedIndex = 16
            Esperar()
            r.DateTimePicker24.Value = New Date(2026, 11, 20)
            r.Button78.PerformClick()
            Esperar()
            Assert.Empty(Mensajes)
            Dim doc = IO.Path.Combine(carpeta, "SOLVIREL_INFORME_NOT_913002_T02-B.doc")
            Dim pdf = IO.Path.Combine(carpeta, "SOLVIREL_INFORME_NOT_913002_T02-B.pdf")
            ' The .doc is read as UTF-16 text: its title must be followed by a carriage return,
            ' and no "{{" placeholder may remain. The PDF is judged by its "%PDF" header.
            Dim texto = Text.Encoding.Unicode.GetString(IO.File.ReadAllBytes(doc))
            Assert.Contains("Informe de OT 913002" & vbCr, texto)
            Assert.DoesNotContain("{{", texto)
            Assert.Equal("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
        Finally
            ' Deletes the whole CTR-1 folder, not only the day's folder.
            If IO.Directory.Exists(carpeta) Then IO.Directory.Delete("C:/GESTION_DE_PPRODUCCION_SOLVIREL/INFORMES_MANTENIMIENTO/CTR-1", True)
        End Try
    End Sub

    <Fact>
    Public Sub T16_9_informe_de_OT_sin_OT_elegida()
        Dim r = Abrir()
        r.TabControl1.SelectedIndex = 16
        Esperar()
        ' Button77 switches to per-OT printing; with no OT chosen, Button78 must finish without
        ' any message.
        r.Button77.PerformClick() ' "Imprimir Por OT"
        r.ComboBox12.SelectedIndex = -1
        r.Button78.PerformClick()
        Esperar()
        Assert.Empty(Mensajes)
    End Sub
End Class
