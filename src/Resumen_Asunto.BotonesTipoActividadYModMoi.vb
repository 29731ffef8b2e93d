' Event handlers and a query routine for the Resumen_Asunto form. Three buttons store a query kind
' of 1, 2 or 3 in t_consulta and then call resumen_periodo_t_actividad. Another button passes the
' current asunto, auth and client ids to Exportar for a spreadsheet export. Button6 runs
' consulta_mod_moi, which reads a date range from DateTimePicker3 and DateTimePicker4 and an hour
' column from the Panel5 radio buttons, then runs two MySQL queries with the same filters. The
' first fills DataGridView3 with one row per note plus its totals boxes, and the second, run only
' when the first returns rows, fills DataGridView7 with one row per year-month plus its own
' totals.
Imports MySqlConnector
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' t_consulta is set before the shared call, so resumen_periodo_t_actividad can tell which
        ' of the three buttons was pressed.
        t_consulta = 1
        resumen_periodo_t_actividad()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        t_consulta = 2
        resumen_periodo_t_actividad()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        t_consulta = 3
        resumen_periodo_t_actividad()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim exportador As New Exportar(id_asunto_, _auth_id, id_cliente)
        exportador.excel_resumen_t_actividad()
    End Sub

    Private Sub consulta_mod_moi()
        ' The generic work id comes from the default Form_Produccion instance and limits employees
        ' through em.obra_generica in both queries.
        Dim id_obra_generica = Form_Produccion.id_obra_generica
        Dim conect As New Conexion
        ' Each date becomes a fixed-width string of the year, a two-digit month and a two-digit
        ' day, so month 3 and day 5 end in 0305. The same strings bound both p1.fecha and
        ' r.fecha_reten, and both bounds are inclusive.
        Dim fecha1 As String = DateTimePicker3.Value.Year & Format(DateTimePicker3.Value.Month, "00") & Format(DateTimePicker3.Value.Day, "00")
        Dim fecha2 As String = DateTimePicker4.Value.Year & Format(DateTimePicker4.Value.Month, "00") & Format(DateTimePicker4.Value.Day, "00")
        Dim rb_tipo_horas = Panel5.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim rb = Panel6.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        ' The same filter text is added to both queries, so the per-note and per-month results
        ' come from the same rows.
        Dim filtroFechas As String = " AND p1.fecha >= @fecha1 AND p1.fecha <= @fecha2"
        Dim columna_horas As String
        ' One radio button in Panel5 must be checked, or rb_tipo_horas is Nothing here. Only the
        ' fixed names hr and hcl reach the SQL text. They are concatenated because a column name
        ' cannot be passed as a parameter.
        If rb_tipo_horas.Text = "Hr" Then
            columna_horas = "hr"
        Else
            columna_horas = "hcl"
        End If


        If Not conect.isOpen Then conect.abrirConexion()
        Dim consulta As String
        ' For each note, grouped by p1.id_not, the query sums normal hours of types 1, 6, 9 and 11
        ' in the chosen column, separately for MOD and MOI labour, and subtracts retained hours of
        ' the same types. Extra hours of types 2, 3, 4, 5, 16 and 17 count for MOD only, less the
        ' retained hours of those types. Because the WHERE tests em.obra_generica, production rows
        ' without a matching employee drop out despite the LEFT JOIN. Note columns are NULL when
        ' the note is deleted or belongs to another asunto.
        consulta = "SELECT
		n.id_not,
		n.not_nueva,
		n.descripcion,
		n.fecha,
		n.fecha_fin,
		n.certificacion,
		SUM(IF( p1.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOD', p1." + columna_horas + ", 0 )) - SUM(IF( r.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOD', r." + columna_horas + ", 0 )) AS HN_directos,
		SUM(IF( p1.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOI', p1." + columna_horas + ", 0 )) - SUM(IF( r.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOI', r." + columna_horas + ", 0 )) AS HN_indirectos,
		SUM(IF(	p1.id_tipohora IN ( 2, 3, 4, 5, 16, 17 ) AND mo.mod_moi = 'MOD', p1." + columna_horas + ",	0)) - SUM(IF( r.id_tipohora IN ( 2, 3, 4, 5, 16, 17 ), r." + columna_horas + ", 0 )) AS HE_directos, 
		sum( r." + columna_horas + " ) AS hr_reten 
		FROM gstpr_prod_produccion AS p1 
		LEFT JOIN gstpr_prod_empleadosmeisa AS em ON em.id_empleados = p1.id_empleado OR em.id_empleado_no_solvirel = p1.id_empleado
		LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel AS mo ON mo.id_tipo_mo_solvirel = em.tipo_mo_solvirel 
		LEFT JOIN gstpr_prod_not AS n ON p1.id_not = n.id_not AND n.fecha_eliminacion IS NULL AND n.id_asunto = @id_asunto
		LEFT JOIN gstpr_prod_reten AS r ON r.id_not = p1.id_not AND r.fecha_reten >= @fecha1 AND r.fecha_reten <= @fecha2 AND r.fecha_eliminacion IS NULL AND r.id_produccion=p1.id_produccion
	WHERE
		p1.id_asunto = @id_asunto" & filtroFechas & " AND em.obra_generica = @id_obra_generica AND p1.fecha_elimina IS NULL 
	GROUP BY p1.id_not"

        Dim connection = conect.conectionString
        Dim dataadapter As New MySqlDataAdapter
        Dim bindingsource As New BindingSource()
        dataadapter = New MySqlDataAdapter(consulta, connection)
        ' Values are passed as parameters, and the date bounds go in as the yyyymmdd strings built
        ' above.
        dataadapter.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
        dataadapter.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
        dataadapter.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
        dataadapter.SelectCommand.Parameters.AddWithValue("@id_obra_generica", id_obra_generica)
        Dim commandbuilder = New MySqlCommandBuilder(dataadapter)
        Dim table As New DataTable()
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        dataadapter.Fill(table)
        bindingsource.DataSource = table
        DataGridView3.DataSource = bindingsource
        conect.cerrarConexion()

        ' On an empty result the count, totals, monthly grid and monthly totals are cleared, and
        ' the monthly query does not run.
        If table.Rows.Count = 0 Then
            TextBox12.Text = "0"
            TextBox29.Text = ""
            TextBox20.Text = ""
            TextBox21.Text = ""
            TextBox22.Text = ""
            DataGridView7.DataSource = Nothing
            TextBox33.Text = ""
            TextBox30.Text = ""
            TextBox31.Text = ""
            TextBox32.Text = ""
            MsgBox("No hay datos que mostrar")
            Return
        End If
        ' id_not is hidden but stays at column 0, which keeps the positional cell indexes 6 to 9
        ' in the sum loop lined up with the hour columns.
        DataGridView3.Columns("id_not").Visible = False
        DataGridView3.Columns("id_not").Width = "60"
        DataGridView3.Columns("not_nueva").Width = "70"
        DataGridView3.Columns("descripcion").Width = "150"
        DataGridView3.Columns("fecha").Width = "75"
        DataGridView3.Columns("fecha_fin").Width = "75"
        DataGridView3.Columns("certificacion").Width = "85"
        DataGridView3.Columns("HN_directos").Width = "70"
        DataGridView3.Columns("HN_indirectos").Width = "70"
        DataGridView3.Columns("HE_directos").Width = "70"
        DataGridView3.Columns("hr_reten").Width = "70"
        ' certificacion is not in this read-only list, so its cells stay editable while the other
        ' columns are locked.
        DataGridView3.Columns("id_not").ReadOnly = True
        DataGridView3.Columns("not_nueva").ReadOnly = True
        DataGridView3.Columns("descripcion").ReadOnly = True
        DataGridView3.Columns("fecha").ReadOnly = True
        DataGridView3.Columns("fecha_fin").ReadOnly = True
        DataGridView3.Columns("HN_directos").ReadOnly = True
        DataGridView3.Columns("HN_indirectos").ReadOnly = True
        DataGridView3.Columns("HE_directos").ReadOnly = True
        DataGridView3.Columns("hr_reten").ReadOnly = True
        ' The new-row placeholder is turned off before counting, so Rows.Count equals the number
        ' of notes and no empty row reaches the sums.
        DataGridView3.AllowUserToAddRows = False

        TextBox12.Text = DataGridView3.Rows.Count
        Dim suma_hn_directos As Double
        Dim suma_hn_indirectos As Double
        Dim suma_he_directos As Double
        Dim suma_hr_reten As Double
        ' Cells 6 to 9 are HN_directos, HN_indirectos, HE_directos and hr_reten, in SELECT order.
        ' A SUM with nothing to add returns DBNull, as hr_reten does for a note with no retention
        ' rows, and that value is counted as 0.
        For Each rowElement As DataGridViewRow In DataGridView3.Rows
            suma_hn_directos += IIf(IsDBNull(rowElement.Cells(6).Value) = True, 0, rowElement.Cells(6).Value)
            suma_hn_indirectos += IIf(IsDBNull(rowElement.Cells(7).Value) = True, 0, rowElement.Cells(7).Value)
            suma_he_directos += IIf(IsDBNull(rowElement.Cells(8).Value) = True, 0, rowElement.Cells(8).Value)
            suma_hr_reten += IIf(IsDBNull(rowElement.Cells(9).Value) = True, 0, rowElement.Cells(9).Value)
        Next

        ' Each Double is turned into text and parsed back with Decimal.Parse under the current
        ' culture. Format with N then adds group separators and two decimals, so 1234.5 shows as
        ' 1,234.50 in an English culture.
        TextBox29.Text = Format(Decimal.Parse(suma_hn_directos), "N")
        TextBox20.Text = Format(Decimal.Parse(suma_hn_indirectos), "N")
        TextBox21.Text = Format(Decimal.Parse(suma_he_directos), "N")
        TextBox22.Text = Format(Decimal.Parse(suma_hr_reten), "N")

        ' The connection was closed after the first fill, so it is reopened for the monthly query.
        If Not conect.isOpen Then conect.abrirConexion()

        ' This query uses the same sums and filters as the per-note query but groups by a text
        ' period of year and unpadded month, so months 3 and 11 give keys ending in -3 and -11.
        ' With no ORDER BY, the server decides the row order.
        consulta = "SELECT
		CONCAT(YEAR(p1.fecha), '-', MONTH(p1.fecha)) as PERIODO,
		SUM(IF( p1.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOD', p1." + columna_horas + ", 0 )) - SUM(IF( r.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOD', r." + columna_horas + ", 0 )) AS HN_directos,
		SUM(IF( p1.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOI', p1." + columna_horas + ", 0 )) - SUM(IF( r.id_tipohora IN ( 1, 6, 9, 11 ) AND mo.mod_moi = 'MOI', r." + columna_horas + ", 0 )) AS HN_indirectos,
		SUM(IF(	p1.id_tipohora IN ( 2, 3, 4, 5, 16, 17 ) AND mo.mod_moi = 'MOD', p1." + columna_horas + ",	0)) - SUM(IF( r.id_tipohora IN ( 2, 3, 4, 5, 16, 17 ), r." + columna_horas + ", 0 )) AS HE_directos, 
		sum( r." + columna_horas + " ) AS hr_reten 
		FROM gstpr_prod_produccion AS p1 
		LEFT JOIN gstpr_prod_empleadosmeisa AS em ON em.id_empleados = p1.id_empleado OR em.id_empleado_no_solvirel = p1.id_empleado
		LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel AS mo ON mo.id_tipo_mo_solvirel = em.tipo_mo_solvirel 
		LEFT JOIN gstpr_prod_not AS n ON p1.id_not = n.id_not AND n.fecha_eliminacion IS NULL AND n.id_asunto = @id_asunto
		LEFT JOIN gstpr_prod_reten AS r ON r.id_not = p1.id_not AND r.fecha_reten >= @fecha1 AND r.fecha_reten <= @fecha2 AND r.fecha_eliminacion IS NULL AND r.id_produccion=p1.id_produccion
	WHERE
		p1.id_asunto = @id_asunto" & filtroFechas & " AND em.obra_generica = @id_obra_generica AND p1.fecha_elimina IS NULL 
	GROUP BY PERIODO"

        Dim connection1 = conect.conectionString
        Dim dataadapter1 As New MySqlDataAdapter
        Dim bindingsource1 As New BindingSource()
        dataadapter1 = New MySqlDataAdapter(consulta, connection1)
        dataadapter1.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
        dataadapter1.SelectCommand.Parameters.AddWithValue("@fecha1", fecha1)
        dataadapter1.SelectCommand.Parameters.AddWithValue("@fecha2", fecha2)
        dataadapter1.SelectCommand.Parameters.AddWithValue("@id_obra_generica", id_obra_generica)
        Dim commandbuilder1 = New MySqlCommandBuilder(dataadapter1)
        Dim table1 As New DataTable()
        table1.Locale = System.Globalization.CultureInfo.InvariantCulture
        dataadapter1.Fill(table1)
        bindingsource1.DataSource = table1
        DataGridView7.DataSource = bindingsource1
        conect.cerrarConexion()

        ' An empty monthly result shows the message and skips the column setup and the monthly
        ' totals.
        If table1.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Return
        End If

        DataGridView7.Columns("PERIODO").Width = "85"
        DataGridView7.Columns("HN_directos").Width = "70"
        DataGridView7.Columns("HN_indirectos").Width = "70"
        DataGridView7.Columns("HE_directos").Width = "70"
        DataGridView7.Columns("hr_reten").Width = "70"

        DataGridView7.Columns("PERIODO").ReadOnly = True
        DataGridView7.Columns("HN_directos").ReadOnly = True
        DataGridView7.Columns("HN_indirectos").ReadOnly = True
        DataGridView7.Columns("HE_directos").ReadOnly = True
        DataGridView7.Columns("hr_reten").ReadOnly = True
        DataGridView7.AllowUserToAddRows = False
        ' The total variables still hold the per-note sums, so they are reset before the monthly
        ' rows are added.
        suma_hn_directos = 0
        suma_hn_indirectos = 0
        suma_he_directos = 0
        suma_hr_reten = 0
        ' Here cells 1 to 4 hold the four hour columns, after PERIODO at index 0. Both queries add
        ' up the same joined rows, so these grand totals match the per-note ones.
        For Each rowElement As DataGridViewRow In DataGridView7.Rows
            suma_hn_directos += IIf(IsDBNull(rowElement.Cells(1).Value) = True, 0, rowElement.Cells(1).Value)
            suma_hn_indirectos += IIf(IsDBNull(rowElement.Cells(2).Value) = True, 0, rowElement.Cells(2).Value)
            suma_he_directos += IIf(IsDBNull(rowElement.Cells(3).Value) = True, 0, rowElement.Cells(3).Value)
            suma_hr_reten += IIf(IsDBNull(rowElement.Cells(4).Value) = True, 0, rowElement.Cells(4).Value)
        Next
        TextBox33.Text = Format(Decimal.Parse(suma_hn_directos), "N")
        TextBox30.Text = Format(Decimal.Parse(suma_hn_indirectos), "N")
        TextBox31.Text = Format(Decimal.Parse(suma_he_directos), "N")
        TextBox32.Text = Format(Decimal.Parse(suma_hr_reten), "N")

    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Each press reruns both queries with the current date range and hour column.
        consulta_mod_moi()
    End Sub
End Class
