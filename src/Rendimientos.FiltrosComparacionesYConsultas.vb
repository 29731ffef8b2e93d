' Event handlers and query builders behind the Rendimientos form's productivity analysis. Grouping
' buttons set rdto_btn_seleccionado and SQL fragments, the period button switches the date filter
' on or off, and the valuation buttons set a valuation mode. A valuation button runs
' consulta_economica, ot_cert_ejec folds its lines per OT, and tabla_base spreads each OT's amount
' over the groups by their hours before binding the result to DataGridView1. Every query reads the
' form-level flags and f_inicio/f_fin, so these must be set before a query runs. With ver_sql 0
' the builders only store their SQL text, which formar_sql joins; double-clicking a row loads its
' day and hour breakdown and its OTs.
Imports MySqlConnector

Partial Public Class Rendimientos
    Inherits Form

    ''' <summary>
    ''' The first click (flag at 0) empties the result and detail grids, resets the other grouping
    ''' and valuation buttons, highlights this button and makes supervisor the grouping
    ''' (rdto_btn_seleccionado 3). GetConsultaSeleccionada, datos_ot_intervenidas, cuenta_ot and the
    ''' day and hour breakdowns all read that grouping. Later clicks skip that block but still
    ''' reload the list below.
    ''' </summary>
    Private Sub rdto_supervisor(sender As Button, e As EventArgs) Handles Button4.Click
        Dim dt1 As DataTable
        If rdto_btn_supervisor = 0 Then
            GetVaciarDataGridView(DataGridView1)
            GetVaciarDataGridView(DataGridView3)
            resetear_rdto_filtros()
            resetear_rdto_cert_ejec()
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_supervisor = 1
            rdto_btn_seleccionado = 3
            cnslt_filtro = "n.id_supervisor"
            cnslt_filtro2 = "cod_supervisor"
            ' The fragment ends at the ON key column with no comparison, so it only forms a valid
            ' join once text such as "= ..." is appended after it.
            cnslt_filtro3 = " gstpr_prod_not as n on n.id_not = p.id_not LEFT JOIN  gstpr_prod_supervisores as e on e.id_supervisor "
        End If
        dt1 = New DataTable
        dt1.Columns.Clear()
        dt1.Reset()
        ' Supervisors are reached through gstpr_prod_not, so a supervisor is listed only if some
        ' OT assigned to it has production in the current asunto with fecha_elimina NULL.
        ' id_asunto_ is concatenated into the text.
        dt1 = registros_unicos_tablas("gstpr_prod_supervisores", "cod_supervisor", "id_supervisor", " LEFT JOIN gstpr_prod_not as n on n.id_supervisor=t.id_supervisor WHERE n.id_not IN (SELECT id_not FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")

        GetLlenarDataGridView(DataGridView1, dt1)
    End Sub

    ''' <summary>
    ''' Same pattern as rdto_supervisor, with subasunto as the grouping (rdto_btn_seleccionado 4).
    ''' The filter column is on the production row itself (p.id_subasunto), so no join through
    ''' gstpr_prod_not is needed.
    ''' </summary>
    Private Sub rdto_subasunto(sender As Button, e As EventArgs) Handles Button5.Click
        Dim dt1 As DataTable

        If rdto_btn_subasunto = 0 Then
            GetVaciarDataGridView(DataGridView1)
            GetVaciarDataGridView(DataGridView3)
            resetear_rdto_filtros()
            resetear_rdto_cert_ejec()
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_subasunto = 1
            rdto_btn_seleccionado = 4
            cnslt_filtro = "p.id_subasunto"
            cnslt_filtro2 = "nombre_subasunto"
            cnslt_filtro3 = " subasuntos as e on e.id_subasunto "
        End If
        dt1 = New DataTable
        dt1.Columns.Clear()
        dt1.Reset()
        ' Only subasuntos that appear on at least one production row of the asunto with
        ' fecha_elimina NULL are listed.
        dt1 = registros_unicos_tablas("subasuntos", "nombre_subasunto", "id_subasunto", " WHERE t.id_subasunto IN (SELECT id_subasunto FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")
        GetLlenarDataGridView(DataGridView1, dt1)
    End Sub

    Private Sub rdto_periodo(sender As Button, e As EventArgs) Handles Button6.Click
        If rdto_btn_periodo = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_periodo = 1
        ElseIf rdto_btn_periodo = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_periodo = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns the five comparison buttons to the default colours, sets their flags to 0 and clears
    ''' comp_btn_seleccionado. A comp_* handler then re-marks only its own button, so a single
    ''' comparison stays highlighted.
    ''' </summary>
    Private Sub resetear_comparados()
        Button14.BackColor = SystemColors.Control
        Button14.ForeColor = SystemColors.ControlText
        comp_btn_empleado = 0
        Button15.BackColor = SystemColors.Control
        Button15.ForeColor = SystemColors.ControlText
        comp_btn_jefeequipo = 0
        Button16.BackColor = SystemColors.Control
        Button16.ForeColor = SystemColors.ControlText
        comp_btn_supervisor = 0
        Button17.BackColor = SystemColors.Control
        Button17.ForeColor = SystemColors.ControlText
        comp_btn_subasunto = 0
        Button18.BackColor = SystemColors.Control
        Button18.ForeColor = SystemColors.ControlText
        comp_btn_periodo = 0
        comp_btn_seleccionado = 0
    End Sub

    ''' <summary>
    ''' Comparison counterpart of the grouping buttons. It works on DataGridView2 and the
    ''' cnslt_comparar fields instead of DataGridView1 and cnslt_filtro, and uses the same code
    ''' numbers as rdto_btn_seleccionado.
    ''' </summary>
    Private Sub comp_empleado(sender As Button, e As EventArgs) Handles Button14.Click
        Dim dt1 As DataTable
        If comp_btn_empleado = 0 Then
            GetVaciarDataGridView(DataGridView2)
            GetVaciarDataGridView(DataGridView3)
            resetear_comparados()
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            comp_btn_empleado = 1
            comp_btn_seleccionado = 1
            cnslt_comparar = "id_empleado"
            cnslt_comparar2 = "e.nombre_completo as empleado"
            cnslt_comparar3 = " empleados as e on e.cod_empleado "
        End If
        dt1 = New DataTable
        dt1.Columns.Clear()
        dt1.Reset()
        ' An employee is listed if they appear as id_empleado on production of the asunto with
        ' fecha_elimina NULL; employees are matched by cod_empleado.
        dt1 = registros_unicos_tablas("empleados", "nombre_completo", "cod_empleado", " WHERE t.cod_empleado IN (SELECT id_empleado FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")
        GetLlenarDataGridView(DataGridView2, dt1)
    End Sub

    ''' <summary>
    ''' Team leaders come from the same empleados table as employees; only the production column
    ''' they are matched against (id_jefeequipo) differs.
    ''' </summary>
    Private Sub comp_jefeequipo(sender As Button, e As EventArgs) Handles Button15.Click
        Dim dt1 As DataTable
        If comp_btn_jefeequipo = 0 Then
            GetVaciarDataGridView(DataGridView2)
            GetVaciarDataGridView(DataGridView3)
            resetear_comparados()

            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            comp_btn_jefeequipo = 1
            comp_btn_seleccionado = 2
            cnslt_comparar = "id_jefeequipo"
            cnslt_comparar2 = "e.nombre_completo as jefe_equipo"
            cnslt_comparar3 = " empleados as e on e.cod_empleado "
        End If
        dt1 = New DataTable
        dt1.Columns.Clear()
        dt1.Reset()

        dt1 = registros_unicos_tablas("empleados", "nombre_completo", "cod_empleado", " WHERE t.cod_empleado IN (SELECT id_jefeequipo FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")
        GetLlenarDataGridView(DataGridView2, dt1)
    End Sub

    ''' <summary>
    ''' Production rows carry no supervisor column, so the join fragment reaches
    ''' gstpr_prod_supervisores through the OT table. The select text aliases cod_supervisor.
    ''' </summary>
    Private Sub comp_supervisor(sender As Button, e As EventArgs) Handles Button16.Click
        Dim dt1 As DataTable
        If comp_btn_supervisor = 0 Then
            GetVaciarDataGridView(DataGridView2)
            GetVaciarDataGridView(DataGridView3)
            resetear_comparados()

            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            comp_btn_supervisor = 1
            comp_btn_seleccionado = 3
            cnslt_comparar = "id_supervisor"
            cnslt_comparar2 = "e.cod_supervisor as supervisor"
            cnslt_comparar3 = " gstpr_prod_not as n on n.id_not = p.id_not LEFT JOIN gstpr_prod_supervisores as e on e.id_supervisor "
        End If
        dt1 = New DataTable
        dt1.Columns.Clear()
        dt1.Reset()

        dt1 = registros_unicos_tablas("gstpr_prod_supervisores", "cod_supervisor", "id_supervisor", " LEFT JOIN gstpr_prod_not as n on n.id_supervisor=t.id_supervisor WHERE n.id_not IN (SELECT id_not FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")
        GetLlenarDataGridView(DataGridView2, dt1)
    End Sub

    ''' <summary>
    ''' Comparison by subasunto, code 4. The list is limited to subasuntos present on production of
    ''' the asunto with fecha_elimina NULL.
    ''' </summary>
    Private Sub comp_subasunto(sender As Button, e As EventArgs) Handles Button17.Click
        Dim dt1 As DataTable
        If comp_btn_subasunto = 0 Then
            GetVaciarDataGridView(DataGridView2)
            GetVaciarDataGridView(DataGridView3)
            resetear_comparados()

            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            comp_btn_subasunto = 1
            comp_btn_seleccionado = 4
            cnslt_comparar = "id_subasunto"
            cnslt_comparar2 = "e.nombre_subasunto as subasunto"
            cnslt_comparar3 = " subasuntos as e on e.id_subasunto "
        End If
        dt1 = New DataTable
        dt1.Columns.Clear()
        dt1.Reset()
        dt1 = registros_unicos_tablas("subasuntos", "nombre_subasunto", "id_subasunto", " WHERE t.id_subasunto IN (SELECT id_subasunto FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")

        GetLlenarDataGridView(DataGridView2, dt1)

    End Sub

    ''' <summary>
    ''' Only switches on: while comp_btn_periodo is 1, further clicks change nothing, unlike
    ''' rdto_periodo, which toggles. Switching on also returns the other four comparison buttons to
    ''' the default colours and sets their four flags to 0.
    ''' </summary>
    Private Sub comp_periodo(sender As Button, e As EventArgs) Handles Button18.Click
        If comp_btn_periodo = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            comp_btn_periodo = 1

            Button14.BackColor = SystemColors.Control
            Button14.ForeColor = SystemColors.ControlText
            comp_btn_jefeequipo = 0
            Button15.BackColor = SystemColors.Control
            Button15.ForeColor = SystemColors.ControlText
            comp_btn_supervisor = 0
            Button16.BackColor = SystemColors.Control
            Button16.ForeColor = SystemColors.ControlText
            comp_btn_subasunto = 0
            Button17.BackColor = SystemColors.Control
            Button17.ForeColor = SystemColors.ControlText
            comp_btn_empleado = 0
        End If
    End Sub

    ''' <summary>
    ''' Clears the valuation mode. All five valuation buttons return to default,
    ''' rdto_btn_consultaEconomica goes back to 0, and the stored table name and per-OT fragments
    ''' become empty strings.
    ''' </summary>
    Private Sub resetear_rdto_cert_ejec()
        Button26.BackColor = SystemColors.Control
        Button26.ForeColor = SystemColors.ControlText
        rdto_btn_certificado = 0
        Button27.BackColor = SystemColors.Control
        Button27.ForeColor = SystemColors.ControlText
        rdto_btn_ejecutado = 0
        Button28.BackColor = SystemColors.Control
        Button28.ForeColor = SystemColors.ControlText
        rdto_btn_combinado = 0
        Button29.BackColor = SystemColors.Control
        Button29.ForeColor = SystemColors.ControlText
        rdto_btn_comparado = 0
        Button30.BackColor = SystemColors.Control
        Button30.ForeColor = SystemColors.ControlText
        rdto_btn_otro = 0

        rdto_btn_consultaEconomica = 0
        cnslt_cert_ejec = ""
        cnslt_porOT = ""
        cnslt_porOT1 = ""
    End Sub

    ''' <summary>
    ''' Runs only when comprobar_selecciona_compararcon returns True. The first click sets valuation
    ''' mode 1 and the certificado table. Every click, repeats included, rebuilds tabla_base, so the
    ''' grid follows the current grouping, period and dates.
    ''' </summary>
    Private Sub rdto_certificado(sender As Button, e As EventArgs) Handles Button26.Click
        Dim dt1 As DataTable
        If comprobar_selecciona_compararcon() = True Then
            If rdto_btn_certificado = 0 Then
                GetVaciarDataGridView(DataGridView3)
                GetVaciarDataGridView(DataGridView2)
                resetear_rdto_cert_ejec()
                sender.BackColor = Color.PaleGreen
                sender.ForeColor = SystemColors.ControlText
                rdto_btn_certificado = 1
                rdto_btn_consultaEconomica = 1
                cnslt_cert_ejec = "gstpr_prod_certificado"
            End If
            dt1 = New DataTable
            ' tabla_base replaces tb_resultado and returns it, so the grid and the Excel export
            ' (Button44) work from the same table.
            dt1 = tabla_base()
            GetLlenarDataGridView(DataGridView1, dt1)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as rdto_certificado, with mode 2 and the ejecutado table name.
    ''' </summary>
    Private Sub rdto_ejecutado(sender As Button, e As EventArgs) Handles Button27.Click
        Dim dt1 As DataTable
        If comprobar_selecciona_compararcon() = True Then
            If rdto_btn_ejecutado = 0 Then
                GetVaciarDataGridView(DataGridView2)
                GetVaciarDataGridView(DataGridView3)
                resetear_rdto_cert_ejec()
                sender.BackColor = Color.PaleGreen
                sender.ForeColor = SystemColors.ControlText
                rdto_btn_ejecutado = 1
                rdto_btn_consultaEconomica = 2
                cnslt_cert_ejec = "gstpr_prod_ejecutado"
            End If
            dt1 = New DataTable
            dt1 = tabla_base()
            GetLlenarDataGridView(DataGridView1, dt1)
        End If
    End Sub

    ''' <summary>
    ''' Mode 3. Unlike the certificado and ejecutado handlers, this one leaves DataGridView2 as it
    ''' is.
    ''' </summary>
    Private Sub rdto_combinado(sender As Button, e As EventArgs) Handles Button28.Click
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        If comprobar_selecciona_compararcon() = True Then
            If rdto_btn_combinado = 0 Then
                GetVaciarDataGridView(DataGridView3)
                resetear_rdto_cert_ejec()
                sender.BackColor = Color.PaleGreen
                sender.ForeColor = SystemColors.ControlText
                rdto_btn_combinado = 1
                rdto_btn_consultaEconomica = 3
            End If

            ot_cert_ejec()

            tb_resultado.Columns.Clear()
            dt1 = New DataTable
            dt2 = tabla_base()

            ' By this point tabla_base has replaced tb_resultado with a freshly built table. The
            ' grid binds that new table, not the one whose columns were cleared above.
            GetLlenarDataGridView(DataGridView1, tb_resultado)
        End If
    End Sub

    ''' <summary>
    ''' After the same check, this handler only highlights the button and sets its flag; it runs no
    ''' query.
    ''' </summary>
    Private Sub rdto_comparado(sender As Button, e As EventArgs) Handles Button29.Click
        If comprobar_selecciona_compararcon() = True Then
            If rdto_btn_comparado = 0 Then
                GetVaciarDataGridView(DataGridView3)
                resetear_rdto_cert_ejec()
                sender.BackColor = Color.PaleGreen
                sender.ForeColor = SystemColors.ControlText
                rdto_btn_comparado = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only switches on. It returns the other four valuation buttons and flags to 0 but leaves
    ''' rdto_btn_consultaEconomica and cnslt_cert_ejec as they were.
    ''' </summary>
    Private Sub rdto_otro(sender As Button, e As EventArgs) Handles Button30.Click
        If rdto_btn_otro = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_otro = 1
            Button27.BackColor = SystemColors.Control
            Button27.ForeColor = SystemColors.ControlText
            rdto_btn_ejecutado = 0
            Button28.BackColor = SystemColors.Control
            Button28.ForeColor = SystemColors.ControlText
            rdto_btn_combinado = 0
            Button29.BackColor = SystemColors.Control
            Button29.ForeColor = SystemColors.ControlText
            rdto_btn_comparado = 0
            Button26.BackColor = SystemColors.Control
            Button26.ForeColor = SystemColors.ControlText
            rdto_btn_certificado = 0
        End If
    End Sub

    ''' <summary>
    ''' Maps rdto_btn_consultaEconomica to the label passed to Getconsulta_lineas_contrato; for a
    ''' value outside 1 to 3 the label stays Nothing. The result is kept in ConsultaEconomica. Its
    ''' first column supplies the OT ids for the IN filters, and ot_cert_ejec folds its id_not,
    ''' not_nueva and total columns.
    ''' </summary>
    Public Function consulta_economica() As DataTable
        Dim tipoCons As String
        If rdto_btn_consultaEconomica = 1 Then
            tipoCons = "Solo Certificado"
        ElseIf rdto_btn_consultaEconomica = 2 Then
            tipoCons = "Combinar Certificado y Ejecutado"
        ElseIf rdto_btn_consultaEconomica = 3 Then
            tipoCons = "Solo Ejecutado"
        End If

        'Esta consulta responde la consulta accesible con la tuerca 
        Dim consultaResumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente_)
        ' The period flag and both date strings are passed on, so the valuation covers the same
        ' period as the hour queries.
        ConsultaEconomica = consultaResumen.Getconsulta_lineas_contrato(1, rdto_btn_periodo, f_inicio, f_fin, "#", "#", "Sí", "Hr", tipoCons, 0)
        Return ConsultaEconomica

    End Function

    ''' <summary>
    ''' Hours per group. z holds the distinct codes of the chosen grouping among production of the
    ''' asunto, optionally limited to the valued OTs. Each code is then joined to its name and back
    ''' to its production rows to sum hr and hcl with first and last date. ver_sql 0 only stores the
    ''' text in texto_sql_consulta_seleccionada for formar_sql; ver_sql 1 runs it.
    ''' </summary>
    Private Function GetConsultaSeleccionada(ver_sql As Integer, ot_consulta As Integer) As DataTable
        Dim v As String = Nothing
        Dim vfiltro As String
        Dim vselect As String
        Dim vfrom As String
        Dim vwhere As String
        Dim periodo As String

        'seleccion del tipo de consulta
        If rdto_btn_seleccionado = 1 Then
            vfiltro = " p.id_empleado "
            vfrom = " LEFT JOIN empleados as e on e.cod_empleado=z.codigo "
            vselect = " e.nombre_completo as nombre, "
            vwhere = " p.id_empleado = z.codigo "
        ElseIf rdto_btn_seleccionado = 2 Then
            vfiltro = " p.id_jefeequipo "
            vfrom = " LEFT JOIN empleados as e on e.cod_empleado=z.codigo "
            vselect = " e.nombre_completo as nombre, "
            vwhere = " p.id_jefeequipo = z.codigo "
        ElseIf rdto_btn_seleccionado = 3 Then
            vfiltro = " n.id_supervisor "
            vfrom = " LEFT JOIN gstpr_prod_supervisores as e on e.id_supervisor=z.codigo 
LEFT JOIN gstpr_prod_not as n on n.id_supervisor=e.id_supervisor "
            vselect = " e.supervisor as nombre, "
            ' For supervisors, the production rows are matched through n by OT id rather than
            ' compared with z.codigo directly.
            vwhere = " p.id_not  = n.id_not "
        ElseIf rdto_btn_seleccionado = 4 Then
            vfiltro = " p.id_subasunto "
            vfrom = " LEFT JOIN subasuntos as e on e.id_subasunto=z.codigo "
            vselect = " e.nombre_subasunto as nombre, "
            vwhere = " p.id_subasunto = z.codigo "
        End If
        'seleccion del periodo
        If rdto_btn_periodo = 0 Then
            periodo = ""
        ElseIf rdto_btn_periodo = 1 Then
            ' The dates go in as placeholders. They are bound only when the flag is 1, which is
            ' exactly when these placeholders are added.
            periodo = " AND p.fecha >= @f_inicio AND p.fecha <= @f_fin"
        End If

        'seleccion de ot consulta
        If ot_consulta = 0 Then
            Dim lista As String = listar_registros_unicos(ConsultaEconomica, 0)
            ' listar_registros_unicos returns Nothing when ConsultaEconomica has no rows. If then
            ' substitutes NULL, and IN (NULL) matches no row, so an empty valuation yields no
            ' groups rather than an "IN ()" syntax error.
            v = " AND p.id_not IN (" & If(lista, "NULL") & ") "
        End If

        Dim conex As New Conexion
        'consulta a base para traerme los datos de la seleccion
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If

        ' The period filter is only in the outer WHERE. z may list codes that worked only outside
        ' the period, but their joined rows drop out, and HAVING keeps a group only when hr or hcl
        ' sums above zero.
        Dim consDatos As String = "SELECT
z.codigo,
 " & vselect & " 
MIN(p.fecha) as inicio,
MAX(p.fecha) as fin,
sum(p.hr) as hr,
sum(p.hcl) as hcl
FROM
(SELECT 
DISTINCT " & vfiltro & " AS codigo
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE p.id_asunto = " & id_asunto_ & " and p.fecha_elimina is null " & v & " 
GROUP BY " & vfiltro & ") as z
" & vfrom & "
LEFT JOIN gstpr_prod_produccion as p on  " & vwhere & " 
WHERE p.id_asunto = " & id_asunto_ & " and p.fecha_elimina is null " & periodo & v & " 
GROUP BY z.codigo HAVING hr>0 or hcl>0"

        ' The connection is opened even for ver_sql 0, and it is closed before Nothing is
        ' returned.
        If ver_sql = 0 Then
            texto_sql_consulta_seleccionada = consDatos
            conex.cerrarConexion()
            Return Nothing
        ElseIf ver_sql = 1 Then
            Dim consulta As New MySqlDataAdapter(consDatos, conex.conexion)
            If rdto_btn_periodo = 1 Then
                consulta.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
                consulta.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
            End If
            ' Clear removes the rows but keeps the columns of the shared ConsultaGetSeleccionada,
            ' so callers that add columns must work on a copy, as tabla_base does.
            ConsultaGetSeleccionada.Clear()
            consulta.Fill(ConsultaGetSeleccionada)
            conex.cerrarConexion()
            Return ConsultaGetSeleccionada
        End If

    End Function

    ''' <summary>
    ''' Returns one row per group and OT: hours, unproductive hours (rows with an
    ''' id_codigo_improductivo), OT start and end, and h_improd_t. h_improd_t comes from subquery z
    ''' and is that OT's unproductive hours across all groups. The first column is the grouping
    ''' column, which tabla_base, formar_sql and the double-click filter read by position.
    ''' </summary>
    Private Function datos_ot_intervenidas(ver_sql As Integer, ot_consulta As Integer) As DataTable
        Dim vfiltro As String
        Dim v As String = Nothing

        'seleccion del tipo de consulta
        If rdto_btn_seleccionado = 1 Then
            vfiltro = " p.id_empleado"
        ElseIf rdto_btn_seleccionado = 2 Then
            vfiltro = " p.id_jefeequipo"
        ElseIf rdto_btn_seleccionado = 3 Then
            vfiltro = " n.id_supervisor"
        ElseIf rdto_btn_seleccionado = 4 Then
            vfiltro = " p.id_subasunto"
        End If

        'seleccion del periodo
        Dim periodo As String
        If rdto_btn_periodo = 0 Then
            periodo = ""
        ElseIf rdto_btn_periodo = 1 Then
            periodo = " AND p.fecha >= @f_inicio AND p.fecha <= @f_fin"
        End If

        'seleccion de ot consulta
        If ot_consulta = 0 Then
            Dim lista As String = listar_registros_unicos(ConsultaEconomica, 0)
            ' Unlike the other builders, this one restricts OTs on n.id_not. The restriction and
            ' the period text are each inserted twice, in z and in the outer WHERE; a named
            ' parameter may appear more than once.
            v = " AND n.id_not IN (" & If(lista, "NULL") & ") "
        End If

        Dim conex As New Conexion


        'consulta a base para traerme los datos de la seleccion
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If

        Dim consDatos As String = "SELECT " & vfiltro & ", 
p.id_not,
sum(p.hr) as horas,
sum(if(p.id_codigo_improductivo is not null, p.hr, 0)) as h_improd,
n.fecha,
n.fecha_fin,
z.h_improd_t
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion is null
LEFT JOIN(
SELECT
n.id_not,
sum(if(p.id_codigo_improductivo is not null, p.hr, 0)) as h_improd_t
FROM  gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion as p on n.id_not=p.id_not and p.fecha_elimina is null
WHERE n.fecha_eliminacion is null " & periodo & v & " GROUP BY p.id_not) as z on z.id_not=p.id_not
WHERE p.fecha_elimina is null and n.id_asunto= " & id_asunto_ & periodo & v & " GROUP BY " & vfiltro & ", p.id_not"

        ' ver_sql 0 keeps the text in texto_sql_datos_ot_intervenida for formar_sql.
        If ver_sql = 0 Then
            texto_sql_datos_ot_intervenida = consDatos
            conex.cerrarConexion()
            Return Nothing
        ElseIf ver_sql = 1 Then


            Dim consulta As New MySqlDataAdapter(consDatos, conex.conexion)
            If rdto_btn_periodo = 1 Then
                consulta.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
                consulta.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
            End If
            ' Columns are cleared too because the first column's name changes with the grouping
            ' (id_empleado, id_supervisor and so on). Otherwise Fill would add the new column and
            ' keep the old one beside it.
            DatosOtIntervenidas.Clear()
            DatosOtIntervenidas.Columns.Clear()
            consulta.Fill(DatosOtIntervenidas)
            conex.cerrarConexion()
            Return DatosOtIntervenidas
        End If


    End Function

    ''' <summary>
    ''' Builds a comma-separated list of the distinct values of column orden, in first-seen order,
    ''' for SQL IN lists. Duplicates are found by padding both sides with ", ". With list "12, 3",
    ''' checking 2 searches ", 12, 3, " for ", 2, ", finds nothing and adds 2, whereas a plain
    ''' Contains("2") would have matched 12. An empty table leaves the result Nothing.
    ''' </summary>
    Private Function listar_registros_unicos(ByVal dt As DataTable, ByVal orden As Integer) As String

        Dim sumlista As String
        For ic = 0 To dt.Rows.Count - 1

            If ic = 0 Then
                sumlista = dt.Rows(ic).Item(orden)
            Else
                If (", " & sumlista & ", ").Contains(", " & CStr(dt.Rows(ic).Item(orden)) & ", ") = False Then
                    sumlista = sumlista & ", " & dt.Rows(ic).Item(orden)
                End If
            End If
        Next
        Return sumlista
    End Function

    ''' <summary>
    ''' Counts distinct dates by kind of hour for one group code, with codigo 1 to 4 as in
    ''' rdto_btn_seleccionado. The inner query reduces production to distinct combinations of date,
    ''' hour type and night and holiday flags. The outer query then counts distinct dates per
    ''' category, so a date with several matching rows counts once.
    ''' </summary>
    Private Function GetDatosenDias(ByVal codigo As Integer, ByVal id As Integer) As DataTable

        Dim consDatos As String
        Dim vfiltro As String
        Dim periodo As String

        'seleccion del tipo de consulta

        Select Case codigo
            Case 1
                vfiltro = " p.id_empleado = " & id
            Case 2
                vfiltro = " p.id_jefeequipo = " & id
            Case 3
                vfiltro = " n.id_supervisor = " & id
            Case 4
                vfiltro = " p.id_subasunto = " & id

        End Select

        'seleccion del periodo
        If rdto_btn_periodo = 0 Then
            periodo = ""
        ElseIf rdto_btn_periodo = 1 Then
            periodo = " AND p.fecha >= @f_inicio AND p.fecha <= @f_fin"
        End If

        Dim conex As New Conexion
        'se trae la primera consulta para que responda la tabla principal
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        ' Each COUNT(DISTINCT if(cond, fecha, NULL)) turns every non-matching row into NULL, which
        ' COUNT ignores. For example, matching rows on two dates plus one non-matching row on a
        ' third give {d1, d2, NULL}, which counts 2 days.
        consDatos = "
SELECT
COUNT(DISTINCT z.fecha) as dias_trabajados,
COUNT(DISTINCT if(z.id_tipohora IN (1, 2, 4, 5, 6, 9, 17) and (WEEKDAY(z.fecha) + 1) <= 5, z.fecha, NULL)) AS dias_normales,
COUNT(DISTINCT if(z.id_tipohora IN (2, 4) and (WEEKDAY(z.fecha) + 1) <= 5, z.fecha, NULL)) AS dias_con_extras,
COUNT(DISTINCT if(z.Nocturno = 1, z.fecha, NULL)) as dias_nocturno,
COUNT(DISTINCT if(z.festiva = 1 or (WEEKDAY(z.fecha) + 1) >= 6, z.fecha, NULL)) AS dias_festiva,
COUNT(DISTINCT if(z.id_tipohora = 7, z.fecha, NULL)) AS dias_IT,
COUNT(DISTINCT if(z.id_tipohora = 9, z.fecha, NULL)) AS dias_DC,
COUNT(DISTINCT if(z.id_tipohora IN(8, 14, 15), z.fecha, NULL)) AS dias_V
FROM
(SELECT
p.fecha,
p.Nocturno,
p.festiva,
p.id_tipohora
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE p.fecha_elimina is NULL and p.id_asunto = @id_asunto and " & vfiltro & periodo & " 
GROUP BY p.fecha, p.id_tipohora, p.Nocturno, p.festiva) AS z"

        ' The query treats WEEKDAY+1 ≤ 5 as Monday to Friday, since MySQL WEEKDAY gives 0 for
        ' Monday and 6 for Sunday. A date flagged festiva or falling on a weekend counts in
        ' dias_festiva.
        Dim consulta As New MySqlDataAdapter(consDatos, conex.conexion)
        ' @id_asunto is bound on every call; the period parameters are bound only when their
        ' placeholders were added.
        consulta.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
        If rdto_btn_periodo = 1 Then
            consulta.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
            consulta.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        End If
        ' The outer query has no GROUP BY, so it always returns exactly one row, with zero counts
        ' when nothing matches. The double-click handler reads Rows(0) on that basis.
        ConsultaGetDatosenDias.Clear()
        consulta.Fill(ConsultaGetDatosenDias)
        conex.cerrarConexion()
        Return ConsultaGetDatosenDias
    End Function

    ''' <summary>
    ''' Sums hours by kind for one group code, with the same filters as GetDatosenDias. With no
    ''' matching rows each SUM is NULL, which the double-click handler shows as 0.
    ''' </summary>
    Private Function GetDatosenHoras(ByVal codigo As Integer, ByVal id As Integer) As DataTable

        Dim consDatos As String
        Dim vfiltro As String
        Dim periodo As String

        'seleccion del tipo de consulta
        Select Case codigo
            Case 1
                vfiltro = " p.id_empleado = " & id
            Case 2
                vfiltro = " p.id_jefeequipo = " & id
            Case 3
                vfiltro = " n.id_supervisor = " & id
            Case 4
                vfiltro = " p.id_subasunto = " & id

        End Select

        'seleccion del periodo
        If rdto_btn_periodo = 0 Then
            periodo = ""
        ElseIf rdto_btn_periodo = 1 Then
            periodo = " AND p.fecha >= @f_inicio AND p.fecha <= @f_fin"
        End If

        Dim conex As New Conexion
        'se trae la primera consulta para que responda la tabla principal
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        ' horas_con_extras is the hours of types 2 and 4 minus all hours on holiday or weekend
        ' dates or of types 3 and 16. For example, 6 h of type 2 on a Tuesday plus 4 h of type 1
        ' on a Saturday give 6 − 4 = 2.
        consDatos = "SELECT
SUM(if(p.id_tipohora IN (1, 2, 3, 4, 5, 6, 9, 16, 17), p.hr, 0)) as horas_trabajadas,
SUM(if(p.id_tipohora IN (1, 9), p.hr, 0)) AS horas_normales,
SUM(if(p.id_tipohora IN (2, 4), p.hr, 0)) - SUM(if((p.festiva = 1 or WEEKDAY(p.fecha) + 1 > 5) or p.id_tipohora IN (3, 16), p.hr, 0)) AS horas_con_extras,
SUM(if(p.id_tipohora IN (5, 6, 17), p.hr, 0)) as horas_nocturno,
SUM(if((p.festiva = 1 or WEEKDAY(p.fecha) + 1 > 5) or p.id_tipohora IN (3, 16), p.hr, 0)) AS horas_festiva,
SUM(if(p.id_tipohora = 7, p.hr, 0)) AS horas_IT,
SUM(if(p.id_tipohora = 9, p.hr, 0)) AS horas_DC,
SUM(if(p.id_tipohora IN(8, 14, 15), p.hr, 0)) AS horas_V
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE p.fecha_elimina is NULL and p.id_asunto = @id_asunto and " & vfiltro & periodo

        Dim consulta As New MySqlDataAdapter(consDatos, conex.conexion)
        consulta.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
        If rdto_btn_periodo = 1 Then
            consulta.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
            consulta.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        End If
        ConsultaGetDatosenHoras.Clear()
        consulta.Fill(ConsultaGetDatosenHoras)
        conex.cerrarConexion()
        Return ConsultaGetDatosenHoras
    End Function

    ''' <summary>
    ''' Copies the rows of sourceDataTable that match a DataTable.Select filter into a new table
    ''' with the same schema; Clone copies the columns, not the rows. ImportRow copies values into
    ''' the new table and leaves the source untouched. A filter that matches nothing returns an
    ''' empty table that still has the columns.
    ''' </summary>
    Private Function seleccionarDentroTabla(ByVal selectFilter As String, ByVal sourceDataTable As DataTable) As DataTable

        ' create new table
        Dim filteredDataTable = sourceDataTable.Clone()

        ' filter source table
        Dim rows = sourceDataTable.Select(selectFilter)

        ' add resulting rows into new filtered table
        Dim row As DataRow
        For Each row In rows
            filteredDataTable.ImportRow(row)
        Next row

        Return filteredDataTable
    End Function

    ''' <summary>
    ''' Depth-first search below Contenedor for a control with the given Name; it returns Nothing
    ''' when no control matches. Among direct children, a later match overwrites an earlier one.
    ''' Inside a child, the search stops descending once rc is set.
    ''' </summary>
    Public Function BuscaControl(ByVal Nombre As String, ByVal Contenedor As Control) As Control
        Dim rc As Control = Nothing

        For Each c As Control In Contenedor.Controls
            If c.Name = Nombre Then
                rc = c

            ElseIf c.HasChildren Then
                For Each cc As Control In c.Controls
                    If IsNothing(rc) Then
                        rc = If(cc.Name = Nombre, cc, BuscaControl(Nombre, cc))
                    End If
                Next
            End If
        Next
        Return rc
    End Function

    ''' <summary>
    ''' Binds dt1 through a new BindingSource to the grid of the same name found under
    ''' SplitContainer1; a grid outside that container is not found and nothing is bound. Columns
    ''' and the source are reset first so columns from a previous table of another shape do not
    ''' linger. Button44 relies on DataSource being a BindingSource over a DataTable.
    ''' </summary>
    Public Sub GetLlenarDataGridView(sender As DataGridView, dt1 As DataTable)
        Dim bs As New BindingSource
        Dim dgv As Control = BuscaControl(sender.Name, SplitContainer1)
        If TypeOf dgv Is DataGridView Then
            Dim dgv2 As DataGridView = DirectCast(dgv, DataGridView)
            dgv2.Columns.Clear()

            dgv2.DataSource = Nothing

            bs.DataSource = dt1

            dgv2.DataSource = bs

            dgv2.AllowUserToAddRows = False

        End If
    End Sub

    Public Sub GetVaciarDataGridView(sender As DataGridView)

    End Sub

    ''' <summary>
    ''' Hours per group of the SELECCIONA grouping (GetConsultaSeleccionada) over the OTs of the chosen valuation
    ''' (consulta_economica), with each group's share of the valued amount of those OTs: an OT's amount is split among
    ''' the groups by their hours in it (datos_ot_intervenidas). The result is tb_resultado, which the Excel export reads.
    ''' </summary>
    Private Function tabla_base() As DataTable
        ' This must run first. It refreshes ConsultaEconomica, whose OT ids
        ' GetConsultaSeleccionada and datos_ot_intervenidas read through listar_registros_unicos,
        ' and it fills resultadoAgruparConsultaEconomica.
        ot_cert_ejec()
        tb_resultado = New DataTable
        ' With no OT valued the OT list would be empty and the queries would end in "IN ()".
        If resultadoAgruparConsultaEconomica.Rows.Count = 0 Then Return tb_resultado
        ' A copy is used so the amount columns go on a private table. ConsultaGetSeleccionada only
        ' loses its rows on the next call, and adding the same column names to it again would
        ' throw a DuplicateNameException.
        tb_resultado = GetConsultaSeleccionada(1, 0).Copy()
        tb_resultado.Columns.Add("importe", GetType(Decimal))
        tb_resultado.Columns.Add("importe_hr", GetType(Decimal))
        Dim horas_ot As DataTable = datos_ot_intervenidas(1, 0)
        For Each fila As DataRow In tb_resultado.Rows
            Dim importe As Decimal = 0
            For Each ot As DataRow In resultadoAgruparConsultaEconomica.Rows
                ' Worked example: an OT totalling 1000 with 40 hours, 10 of them by this group,
                ' adds 1000 × 10 / 40 = 250. Compute returns DBNull when no row matches, so an OT
                ' without hours for the group, or without any hours, adds nothing. A zero total is
                ' skipped so there is no division by zero.
                Dim total_ot As Object = horas_ot.Compute("SUM(horas)", "id_not = " & ot("id_not"))
                ' The group column is named after horas_ot's first column, which follows the
                ' grouping, so the same filter works for every grouping.
                Dim grupo_ot As Object = horas_ot.Compute("SUM(horas)", "id_not = " & ot("id_not") & " AND " & horas_ot.Columns(0).ColumnName & " = " & fila("codigo"))
                If Not IsDBNull(total_ot) AndAlso Not IsDBNull(grupo_ot) AndAlso total_ot <> 0 Then importe += ot("total") * grupo_ot / total_ot
            Next
            fila("importe") = Math.Round(importe, 2)
            ' importe_hr stays DBNull when the group has no hours. For example, 250 over 12.5 h
            ' gives 20.00.
            If Not IsDBNull(fila("hr")) AndAlso fila("hr") <> 0 Then fila("importe_hr") = Math.Round(importe / fila("hr"), 2)
        Next
        Return tb_resultado
    End Function

    ''' <summary>
    ''' Runs the valuation (consulta_economica) and sums its lines per OT into resultadoAgruparConsultaEconomica and
    ''' tb_resultadoporot: id_not, not_nueva, total.
    ''' </summary>
    Private Sub ot_cert_ejec()
        ' The valuation runs afresh on every call, so the per-OT totals follow the current period
        ' and mode.
        consulta_economica()
        resultadoAgruparConsultaEconomica = New DataTable
        resultadoAgruparConsultaEconomica.Columns.Add("id_not", GetType(Integer))
        resultadoAgruparConsultaEconomica.Columns.Add("not_nueva", GetType(String))
        resultadoAgruparConsultaEconomica.Columns.Add("total", GetType(Decimal))
        For Each fila As DataRow In ConsultaEconomica.Rows
            ' Rows with no OT id, an empty one, or no total are left out of the per-OT sums.
            If IsDBNull(fila("id_not")) OrElse fila("id_not").ToString = "" OrElse IsDBNull(fila("total")) Then Continue For
            Dim ot() As DataRow = resultadoAgruparConsultaEconomica.Select("id_not = " & fila("id_not"))
            If ot.Length = 0 Then
                resultadoAgruparConsultaEconomica.Rows.Add(fila("id_not"), fila("not_nueva"), fila("total"))
            Else
                ' Lines of the same OT accumulate, so lines of 300 and 200 for one OT become a
                ' single row of 500.
                ot(0)("total") += fila("total")
            End If
        Next
        ' Both fields refer to the same DataTable object, so a change made through one is visible
        ' through the other.
        tb_resultadoporot = resultadoAgruparConsultaEconomica
    End Sub

    ''' <summary>
    ''' Per group of the SELECCIONA grouping: OTs it worked on, OTs with a single day of work (one intervention), total
    ''' interventions (days per OT) and interventions per OT. Same pattern as datos_ot_intervenidas: ver_sql 0 only
    ''' keeps the SQL text in texto_sql_cuenta_ot, ver_sql 1 fills ResumenCuentaOT.
    ''' </summary>
    Private Function cuenta_ot(ver_sql As Integer, ot_consulta As Integer) As DataTable
        Dim vfiltro As String
        Dim v As String = Nothing
        ' Uses the same grouping and period rules as the other builders. OTs are restricted on
        ' p.id_not, with IN (NULL) when no OT is valued.
        If rdto_btn_seleccionado = 1 Then
            vfiltro = " p.id_empleado"
        ElseIf rdto_btn_seleccionado = 2 Then
            vfiltro = " p.id_jefeequipo"
        ElseIf rdto_btn_seleccionado = 3 Then
            vfiltro = " n.id_supervisor"
        ElseIf rdto_btn_seleccionado = 4 Then
            vfiltro = " p.id_subasunto"
        End If
        Dim periodo As String = ""
        If rdto_btn_periodo = 1 Then periodo = " AND p.fecha >= @f_inicio AND p.fecha <= @f_fin"
        If ot_consulta = 0 Then v = " AND p.id_not IN (" & If(listar_registros_unicos(ConsultaEconomica, 0), "NULL") & ") "

        ' In MySQL, x.dias = 1 yields 1 or 0, so its SUM counts the OTs worked on a single date.
        ' For example, a group whose OTs have 1, 3 and 1 distinct dates gives 3 OTs, 2 with one
        ' intervention, 5 interventions and 5/3 ≈ 1.67 per OT.
        Dim consDatos As String = "SELECT x.codigo,
COUNT(*) AS ot_intervenidas,
SUM(x.dias = 1) AS ot_una_intervencion,
SUM(x.dias) AS total_intervenciones,
SUM(x.dias) / COUNT(*) AS intervenciones_ot
FROM (SELECT " & vfiltro & " AS codigo, p.id_not, COUNT(DISTINCT p.fecha) AS dias
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE p.fecha_elimina is null and p.id_asunto = " & id_asunto_ & periodo & v & " GROUP BY " & vfiltro & ", p.id_not) AS x
GROUP BY x.codigo"

        ' Returns before any connection is created and keeps only the text for formar_sql.
        If ver_sql = 0 Then
            texto_sql_cuenta_ot = consDatos
            Return Nothing
        End If
        Dim conex As New Conexion
        Dim consulta As New MySqlDataAdapter(consDatos, conex.conexion)
        If rdto_btn_periodo = 1 Then
            consulta.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
            consulta.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        End If
        ResumenCuentaOT = New DataTable
        consulta.Fill(ResumenCuentaOT)
        conex.cerrarConexion()
        Return ResumenCuentaOT
    End Function

    ''' <summary>
    ''' Joins the three stored texts on the group code: the hours per group (sql1), its unproductive hours summed from
    ''' the per-OT rows (sql2, whose first column is the group code) and its OT counts (sql3), with the period
    ''' parameters when the period is on.
    ''' </summary>
    Private Function formar_sql(sql1 As String, sql2 As String, sql3 As String) As DataTable
        ' Takes the grouping column name from the start of sql2. For "SELECT  p.id_empleado,
        ' p.id_not, …", the part before the first comma is "SELECT  p.id_empleado", and the part
        ' after its first dot, trimmed, is "id_empleado". This depends on datos_ot_intervenidas
        ' keeping the grouping column first and prefixed with a table alias.
        Dim codigo_sql2 As String = Trim(Split(Split(sql2, ",")(0), ".")(1))
        ' The LEFT JOINs keep every group of sql1 even when it has no unproductive hours or OT
        ' counts; those columns are then NULL.
        Dim sql As String = "SELECT a.*, c.ot_intervenidas, c.ot_una_intervencion, c.total_intervenciones, c.intervenciones_ot, b.h_improd
FROM (" & sql1 & ") AS a
LEFT JOIN (SELECT y." & codigo_sql2 & " AS codigo, SUM(y.h_improd) AS h_improd FROM (" & sql2 & ") AS y GROUP BY y." & codigo_sql2 & ") AS b ON b.codigo = a.codigo
LEFT JOIN (" & sql3 & ") AS c ON c.codigo = a.codigo"
        Dim conex As New Conexion
        Dim consulta As New MySqlDataAdapter(sql, conex.conexion)
        ' All three texts use the same @f_inicio/@f_fin placeholders, so one binding covers them,
        ' provided all three were built with the same period flag.
        If rdto_btn_periodo = 1 Then
            consulta.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
            consulta.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        End If
        Dim dt As New DataTable
        consulta.Fill(dt)
        conex.cerrarConexion()
        Return dt
    End Function

    ''' <summary>
    ''' Hours and amounts with two decimals in the three grids.
    ''' </summary>
    Private Sub dgv_CellFormatting_selecciona(sender As Object, e As DataGridViewCellFormattingEventArgs)
        ' Format N2 applies the current culture's digit grouping and two decimals. Other types,
        ' including integers and strings, keep their default formatting.
        If TypeOf e.Value Is Decimal OrElse TypeOf e.Value Is Double Then
            e.Value = Format(e.Value, "N2")
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' "Excel Selecciona": exports the SELECCIONA grid, through tb_resultado.
    ''' </summary>
    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        ' Reads the table actually bound to the grid rather than whatever tb_resultado last held.
        ' The cast fails unless the grid was filled through GetLlenarDataGridView with a
        ' DataTable.
        tb_resultado = CType(CType(DataGridView1.DataSource, BindingSource).DataSource, DataTable)
        Dim exportador As New Exportar(id_asunto_, _auth_id, id_cliente_)
        exportador.imprimir_Rendimientos()
    End Sub

    ''' <summary>
    ''' Breakdown of the chosen row of SELECCIONA: days and hours by kind (TextBox1-8, TextBox9-16) and the OTs it
    ''' worked on (DataGridView3).
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Clicks on the header give RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' Column 0 is taken as the group code and column 1 as its name, the order in which
        ' GetConsultaSeleccionada returns them.
        Dim id As Integer = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        titulo = DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString
        TextBox24.Text = titulo
        Dim dias As DataTable = GetDatosenDias(rdto_btn_seleccionado, id)
        Dim horas As DataTable = GetDatosenHoras(rdto_btn_seleccionado, id)
        Dim cajas_dias() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8}
        Dim cajas_horas() As TextBox = {TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16}
        For i = 0 To 7
            ' Box i receives column i, so the order of the SELECT lists in GetDatosenDias and
            ' GetDatosenHoras must match the order of the boxes.
            cajas_dias(i).Text = dias.Rows(0)(i).ToString
            cajas_horas(i).Text = If(IsDBNull(horas.Rows(0)(i)), "0", Format(horas.Rows(0)(i), "N2"))
        Next
        ' ot_consulta 1 lists every OT the group worked on in the asunto, not only the valued
        ' ones. The rows are then kept only where the grouping column equals id.
        Dim ots As DataTable = datos_ot_intervenidas(1, 1)
        GetLlenarDataGridView(DataGridView3, seleccionarDentroTabla(ots.Columns(0).ColumnName & " = " & id, ots))
    End Sub

    ''' <summary>
    ''' The period that the queries read when "Periodo" is on.
    ''' </summary>
    Private Sub DateTimePicker_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged
        ' The dates are stored as yyyy-MM-dd text and bound as parameters compared with p.fecha.
        ' Both are rewritten when either picker changes, so they always match the pickers.
        f_inicio = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        f_fin = DateTimePicker2.Value.ToString("yyyy-MM-dd")
    End Sub

End Class
