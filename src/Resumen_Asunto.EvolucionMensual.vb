' Builds and shows, for one asunto, a per-period summary of orders, hours, amount, price per hour
' and unproductive hours. The radio-button groups and date pickers on the form are turned into SQL
' fragments, which are spliced into one three-level MySQL query. The result fills table09, which
' then feeds DataGridView11, the summary text boxes and six line charts. Button18 runs the query
' and enables Button17, which exports and then disables itself until the next run. Changing the
' grouping rebinds ComboBox3, whose selected value becomes the optional @filtro parameter.
Imports MySqlConnector
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Private Sub evolucion_mensual()

        Dim c As New Conexion
        ' Builds a quoted SQL date literal of the form 'yyyy-MM-dd'; Format(..., "00") pads month
        ' and day, so month 3 becomes 03 and the literal compares correctly against a DATE column.
        Dim fecha1() As String = {"'", DateTimePicker12.Value.Year, "-", Format(DateTimePicker12.Value.Month, "00"), "-", Format(DateTimePicker12.Value.Day, "00"), "'"}
        Dim fecha1_ As String = String.Concat(fecha1)
        Dim fecha2() As String = {"'", DateTimePicker11.Value.Year, "-", Format(DateTimePicker11.Value.Month, "00"), "-", Format(DateTimePicker11.Value.Day, "00"), "'"}
        Dim fecha2_ As String = String.Concat(fecha2)

        ' Each panel holds one radio group, and the checked button's Text selects the SQL
        ' fragments below, so the code expects one button checked in every panel; the texts must
        ' match the literals compared below exactly.
        Dim alcance As RadioButton = Panel17.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim base_fecha As RadioButton = Panel20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim tipo_horas As RadioButton = Panel19.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim agrupacion As RadioButton = Panel21.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim periodicidad As RadioButton = Panel22.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim datos As RadioButton = Panel214.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        'Defino si busca en HR o HCL

        Dim Horas_fields As String
        Dim TH_where As String
        ' TH_where goes both into the join on production rows and into the subquery inside
        ' proporcion, so with "Hcl" the order totals and each leader's share are counted over the
        ' same grabar_cliente = 'S' rows.
        If tipo_horas.Text = "Hr" Then
            Horas_fields = "hr"
            TH_where = ""
        Else
            Horas_fields = "hcl"
            TH_where = " AND p.grabar_cliente = 'S'"
        End If
        'Defino los where por fecha 1 contrato o linea
        Dim _where As String
        Dim fecha_ As String

        ' With the whole contract no date range is applied, but fecha_ is still chosen because it
        ' decides which date places each order into a period; otherwise the same column is
        ' filtered inclusively between both pickers.
        If alcance.Text = "Contrato Completo" Then
            _where = ""
            If base_fecha.Text = "Datos por Fecha Inicio OT" Then
                fecha_ = "fecha"
            ElseIf base_fecha.Text = "Datos por Fecha Fin OT" Then
                fecha_ = "fecha_fin"
            End If
        Else
            If base_fecha.Text = "Datos por Fecha Inicio OT" Then
                fecha_ = "fecha"
                _where = " AND n.fecha >= " & fecha1_ & " AND n.fecha <= " & fecha2_
            ElseIf base_fecha.Text = "Datos por Fecha Fin OT" Then
                fecha_ = "fecha_fin"
                _where = " AND n.fecha_fin >= " & fecha1_ & " AND n.fecha_fin <= " & fecha2_
            End If
        End If

        'Defino el campo que indica el año, y el mes/trimestre en el primer SELECT
        Dim periodo_sl As String
        Dim periodo_gb As String
        Dim fecha_year As String
        Dim fecha_periodo As String
        ' PERIODO is an unpadded text label: _YEAR 2023 with _MES 4 gives "2023_4". The final
        ' ORDER BY uses the numeric year and month or quarter columns, so periods stay in time
        ' order even though "2023_10" would sort before "2023_4" as text.
        If periodicidad.Text = "Mensual" Then
            periodo_sl = "y._YEAR, CONCAT(y._YEAR, '_', y._MES)"
            periodo_gb = "y._YEAR, y._MES"
            fecha_year = "YEAR(n." & fecha_ & ") as _YEAR, MONTH(n." & fecha_ & ") as _MES"
            fecha_periodo = "_YEAR, _MES"
        Else
            periodo_sl = "y._YEAR, CONCAT(y._YEAR, '_', y._TRIMESTRE)"
            periodo_gb = "y._YEAR, y._TRIMESTRE"
            fecha_year = "YEAR(n." & fecha_ & ") as _YEAR, QUARTER(n." & fecha_ & ") as _TRIMESTRE"
            fecha_periodo = "_YEAR, _TRIMESTRE"
        End If
        'Defino el producido
        Dim periodo_gb2 As String
        Dim periodo_sl2 As String
        Dim periodo_gb_2 As String
        Dim periodo_sl_2 As String
        Dim join_sqles As String
        Dim filtro_where As String
        ' Each z row's share of its order: 1, except with team leaders, where one order can give
        ' several z rows.
        Dim proporcion As String = "1"
        ' Each grouping fills four fragments, one for each query level: the innermost SELECT and
        ' GROUP BY add the grouping key, the middle GROUP BY keeps it, and the outer SELECT and
        ' GROUP BY add it as the third output column.
        If agrupacion.Text = "Subasuntos" Then
            periodo_gb2 = ", y.subasunto"
            periodo_sl2 = ", s.nombre_subasunto AS subasunto"
            periodo_gb_2 = ", s.id_subasunto"
            periodo_sl_2 = ", z.subasunto"
            join_sqles =
                        vbCrLf & "LEFT JOIN subasuntos AS s ON s.id_subasunto=n.id_subasunto"
            If ComboBox3.Text = "" Then
                filtro_where = ""
            Else
                ' The filter value is bound later as a parameter, and only when this fragment is
                ' non-empty.
                filtro_where = " AND s.id_subasunto = @filtro"
            End If
        ElseIf agrupacion.Text = "Supervisores" Then
            periodo_gb2 = ", y.supervisor"
            periodo_sl2 = ", s.cod_supervisor AS supervisor"
            periodo_gb_2 = ", s.id_supervisor"
            periodo_sl_2 = ", z.supervisor"
            join_sqles = vbCrLf & "LEFT JOIN gstpr_prod_supervisores AS s ON s.id_supervisor=n.id_supervisor"

            If ComboBox3.Text = "" Then
                filtro_where = ""
            Else
                filtro_where = " AND s.id_supervisor = @filtro"
            End If

        ElseIf agrupacion.Text = "Jefes Equipo" Then
            ' An order whose production rows fall under two team leaders gives one z row per
            ' leader. Each row takes that leader's share of the order's hours (an equal share when
            ' the order has none), and the order count and line amount are scaled by it, so the
            ' leaders' rows add up to the order once.
            proporcion = "IFNULL(SUM(p." & Horas_fields & ") / (SELECT SUM(p." & Horas_fields & ") FROM gstpr_prod_produccion AS p WHERE p.id_not = n.id_not AND p.fecha_elimina IS NULL" & TH_where & "), 1 / COUNT(*) OVER (PARTITION BY n.id_not))"
            periodo_gb2 = ", y.jefe_equipo"
            periodo_sl2 = ", e.nombre_completo AS jefe_equipo"
            periodo_gb_2 = ", e.cod_empleado"
            periodo_sl_2 = ", z.jefe_equipo"
            join_sqles = vbCrLf & "LEFT JOIN empleados AS e ON e.cod_empleado=p.id_jefeequipo"

            If ComboBox3.Text = "" Then
                filtro_where = ""
            Else
                filtro_where = " AND e.cod_empleado = @filtro"
            End If
        Else
            ' The constant ", ''" keeps a third column in the outer SELECT even with no grouping,
            ' so Not_finaliz stays at cell index 3 for every choice and the summary loop below can
            ' read cells by position.
            periodo_gb2 = ", ''"
            periodo_sl2 = ""
            periodo_gb_2 = ""
            periodo_sl_2 = ""
            join_sqles = ""
            filtro_where = ""
        End If
        'Declaro el funcionamiento de las horas ejecutadas
        Dim tabla_importe As String

        Dim isCertificacion_Where As String
        ' "Certificado" reads its amount lines from a different table and also keeps only orders
        ' that have an end date.
        If datos.Text = "Ejecutado" Then
            tabla_importe = "gstpr_prod_ejecutado"
            isCertificacion_Where = ""
        ElseIf datos.Text = "Certificado" Then
            tabla_importe = "gstpr_prod_certificado"
            isCertificacion_Where = " AND n.fecha_fin IS NOT NULL "
        End If

        'Abro Conexion
        If c.isOpen() = False Then
            c.abrirConexion()
        End If

        'Declaro sentencia
        Dim sentencia06 As String
        ' The innermost query z gives one row per order (per grouping key when grouping) with its
        ' period, hours and unproductive hours. The middle query y joins the order's amount lines
        ' and sums quantity times unit price scaled by proporcion. The outer query sums per
        ' period. Ratios there are sums over sums, not averages of ratios: orders of 10 h/300 €
        ' and 20 h/300 € give 600/30 = 20 €/h, not 22.50.
        sentencia06 = "SELECT
" & periodo_sl & " AS PERIODO" & periodo_gb2 & ",
SUM(y.Not_finaliz * y.proporcion) as Not_finaliz,
SUM(y.Total_horas) as Total_horas,
SUM(y.Importe_Cert) as Importe_Cert,
SUM(y.Importe_Cert)/SUM(y.Total_horas) as Precio_hora,
SUM(y.horas_improduct) as horas_improduct,
SUM(y.horas_improduct)/SUM(y.Total_horas) as porcentaje_improduct
FROM(
SELECT
z.*,
SUM(c1.cantidad*pc.precio_unitario*z.proporcion) as Importe_Cert,
SUM(c1.cantidad*pc.precio_unitario)/SUM(z.total_horas) as Precio_hora
FROM(
SELECT
" & fecha_year & periodo_sl2 & ",
n.id_not,
COUNT(DISTINCT n.id_not) as Not_finaliz,
" & proporcion & " as proporcion,
SUM(p." & Horas_fields & ") as Total_horas,
SUM(IF(p.id_codigo_improductivo>0, p." & Horas_fields & ", 0)) as horas_improduct,
SUM(IF(p.id_codigo_improductivo>0, p." & Horas_fields & ", 0))/SUM(p." & Horas_fields & ") as porcentaje_improduct
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL " & TH_where & join_sqles & "
WHERE n.id_asunto= " & id_asunto_ & " AND n.fecha_eliminacion IS NULL " & isCertificacion_Where & _where & filtro_where & "
GROUP BY n.id_not" & periodo_gb_2 & "
ORDER BY " & fecha_periodo & ") as z
LEFT JOIN " & tabla_importe & " AS c1 ON c1.id_not=z.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_preciario=c1.linea
GROUP BY z.id_not" & periodo_sl_2 & ") AS y
GROUP BY " & periodo_sl & periodo_gb2 & "
ORDER BY " & periodo_gb
        'Ejecuto comando
        Dim connectionString As String = c.conectionString

        Dim adaptador As New MySqlDataAdapter
        Dim bSource00 As New BindingSource

        ' Column names and cell positions in the result come straight from the aliases and order
        ' of the SELECT above.
        adaptador = New MySqlDataAdapter(sentencia06, connectionString)
        ' @filtro is added only when a filter fragment references it; if ComboBox3 has text but no
        ' SelectedValue, Nothing is passed as the value.
        If filtro_where <> "" Then
            adaptador.SelectCommand.Parameters.AddWithValue("@filtro", ComboBox3.SelectedValue)
        End If
        Dim commandBuilderl01 = New MySqlCommandBuilder(adaptador)

        ' Clearing first stops rows from an earlier run from mixing with the new ones, since
        ' table09 is reused by the grid and every chart.
        table09.Clear()
        table09.Locale = System.Globalization.CultureInfo.InvariantCulture
        adaptador.Fill(table09)

        bSource00.DataSource = table09
        DataGridView11.DataSource = bSource00
        'Cierro conexion
        c.cerrarConexion()

        ' With no rows the grid shows the empty table, but the summary boxes and charts keep
        ' whatever the previous run left in them.
        If table09.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
        Else

            ' The grid's columns are looked up by the SQL aliases, so renaming an alias in the
            ' query requires the same change here.
            DataGridView11.Columns("_YEAR").Width = 60
            DataGridView11.Columns("PERIODO").Width = 60
            DataGridView11.Columns("Not_finaliz").Width = 75
            DataGridView11.Columns("Total_horas").Width = 70
            DataGridView11.Columns("Importe_Cert").Width = 90
            DataGridView11.Columns("Precio_hora").Width = 70
            DataGridView11.Columns("horas_improduct").Width = 70
            DataGridView11.Columns("porcentaje_improduct").Width = 70

            DataGridView11.Columns("_YEAR").ReadOnly = True
            DataGridView11.Columns("PERIODO").ReadOnly = True
            DataGridView11.Columns("Not_finaliz").ReadOnly = True
            DataGridView11.Columns("Total_horas").ReadOnly = True
            DataGridView11.Columns("Importe_Cert").ReadOnly = True
            DataGridView11.Columns("Precio_hora").ReadOnly = True
            DataGridView11.Columns("horas_improduct").ReadOnly = True
            DataGridView11.Columns("porcentaje_improduct").ReadOnly = True

            DataGridView11.Columns("Total_horas").DefaultCellStyle.Format = "N2"
            ' "C2" formats with the current culture's currency symbol, while the text boxes below
            ' add " €" by hand.
            DataGridView11.Columns("Importe_Cert").DefaultCellStyle.Format = "C2"
            DataGridView11.Columns("Precio_hora").DefaultCellStyle.Format = "C2"
            DataGridView11.Columns("horas_improduct").DefaultCellStyle.Format = "N2"
            DataGridView11.Columns("porcentaje_improduct").DefaultCellStyle.Format = "P"

            ' Turning off the new-row placeholder before the loop means the loop only sees rows
            ' that came from table09.
            DataGridView11.AllowUserToAddRows = False


            Dim total_not_finaliz As Double
            Dim suma_importe As Double
            Dim suma_horas As Double
            Dim total_horas_imrpoduct As Double
            ' Cells are read by SELECT position: 3 Not_finaliz, 4 Total_horas, 5 Importe_Cert, 7
            ' horas_improduct. suma_importe collects the amount and suma_horas the hours, which
            ' is what the € and €/h labels below expect.
            For Each r As DataGridViewRow In DataGridView11.Rows
                ' IIf evaluates both branches, which is harmless here because reading a DBNull
                ' cell does not fail; NULL sums, such as an order with no amount lines, count as
                ' 0.
                total_not_finaliz += IIf(IsDBNull(r.Cells(3).Value), 0, r.Cells(3).Value)
                suma_importe += IIf(IsDBNull(r.Cells(5).Value), 0, r.Cells(5).Value)
                suma_horas += IIf(IsDBNull(r.Cells(4).Value), 0, r.Cells(4).Value)
                total_horas_imrpoduct += IIf(IsDBNull(r.Cells(7).Value), 0, r.Cells(7).Value)

            Next

            ' Each Double total is turned into a string and parsed back into a Decimal before
            ' formatting with "N", which adds group separators and two decimals.
            TextBox59.Text = Format(Decimal.Parse(total_not_finaliz), "N")
            TextBox58.Text = Format(Decimal.Parse(suma_importe), "N") & " €"
            TextBox57.Text = Format(Decimal.Parse(suma_horas), "N")
            TextBox60.Text = Format(Decimal.Parse(total_horas_imrpoduct), "N")
            ' This is amount over hours. For example, 1100 over 40 h shows 27.50 €/h.
            TextBox61.Text = Format(Decimal.Parse(If(suma_horas = 0, 0, suma_importe / suma_horas)), "N") & " €/h"
            ' The unproductive share is also a ratio of totals, e.g. 6 of 40 hours gives 15.00 %;
            ' zero total hours shows 0 instead of dividing by zero.
            TextBox62.Text = Format(Decimal.Parse(If(suma_horas = 0, 0, total_horas_imrpoduct / suma_horas)) * 100, "N") & " %"

            ' Each of the six charts is bound to the same table09 and gets one line series, with
            ' PERIODO on the X axis and the column of the same name as the series on the Y axis.
            Chart11.DataSource = table09
            Chart11.Series.Clear()
            Chart11.Series.Add("Not_finaliz")
            Chart11.Series("Not_finaliz").YAxisType = DataVisualization.Charting.AxisType.Primary
            Chart11.Series("Not_finaliz").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart11.Series("Not_finaliz").Color = Color.DeepPink
            Chart11.Series("Not_finaliz").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Chart11.Series("Not_finaliz").XValueMember = "PERIODO"
            Chart11.Series("Not_finaliz").YValueMembers = "Not_finaliz"

            Chart14.DataSource = table09
            Chart14.Series.Clear()
            Chart14.Series.Add("Importe_Cert")
            Chart14.Series("Importe_Cert").YAxisType = DataVisualization.Charting.AxisType.Primary
            Chart14.Series("Importe_Cert").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart14.Series("Importe_Cert").Color = Color.DeepPink
            Chart14.Series("Importe_Cert").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Chart14.Series("Importe_Cert").XValueMember = "PERIODO"
            Chart14.Series("Importe_Cert").YValueMembers = "Importe_Cert"

            Chart12.DataSource = table09
            Chart12.Series.Clear()
            Chart12.Series.Add("Total_horas")
            Chart12.Series("Total_horas").YAxisType = DataVisualization.Charting.AxisType.Primary
            Chart12.Series("Total_horas").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart12.Series("Total_horas").Color = Color.DeepPink
            Chart12.Series("Total_horas").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Chart12.Series("Total_horas").XValueMember = "PERIODO"
            Chart12.Series("Total_horas").YValueMembers = "Total_horas"

            Chart15.DataSource = table09
            Chart15.Series.Clear()
            Chart15.Series.Add("Precio_hora")
            Chart15.Series("Precio_hora").YAxisType = DataVisualization.Charting.AxisType.Primary
            Chart15.Series("Precio_hora").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart15.Series("Precio_hora").Color = Color.DeepPink
            Chart15.Series("Precio_hora").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Chart15.Series("Precio_hora").XValueMember = "PERIODO"
            Chart15.Series("Precio_hora").YValueMembers = "Precio_hora"

            Chart13.DataSource = table09
            Chart13.Series.Clear()
            Chart13.Series.Add("horas_improduct")
            Chart13.Series("horas_improduct").YAxisType = DataVisualization.Charting.AxisType.Primary
            Chart13.Series("horas_improduct").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart13.Series("horas_improduct").Color = Color.DeepPink
            Chart13.Series("horas_improduct").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Chart13.Series("horas_improduct").XValueMember = "PERIODO"
            Chart13.Series("horas_improduct").YValueMembers = "horas_improduct"

            Chart16.DataSource = table09
            Chart16.Series.Clear()
            Chart16.Series.Add("porcentaje_improduct")
            Chart16.Series("porcentaje_improduct").YAxisType = DataVisualization.Charting.AxisType.Primary
            Chart16.Series("porcentaje_improduct").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart16.Series("porcentaje_improduct").Color = Color.DeepPink
            Chart16.Series("porcentaje_improduct").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
            Chart16.Series("porcentaje_improduct").XValueMember = "PERIODO"
            Chart16.Series("porcentaje_improduct").YValueMembers = "porcentaje_improduct"
        End If
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Export is enabled only after a query has run, so Exportar works after the grid and
        ' charts have been filled at least once.
        evolucion_mensual()
        Button17.Enabled = True

    End Sub

    ''' <summary>
    ''' One handler serves all four grouping buttons; it reads whichever one is now checked rather
    ''' than the sender.
    ''' </summary>
    Private Sub RadioButton48_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                RadioButton48.CheckedChanged, RadioButton53.CheckedChanged, _
                RadioButton52.CheckedChanged, RadioButton51.CheckedChanged
        Dim agrupacion As RadioButton = Panel21.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        ' For "General" the combo keeps its previous list, which has no effect because that
        ' grouping builds no filter fragment.
        If Not agrupacion.Text = "General" Then
            If agrupacion.Text = "Subasuntos" Then
                ' ResetText empties the combo's text after rebinding, so the next query runs
                ' unfiltered until a value is chosen from the new list.
                ComboBox3.DataSource = todossubasuntos
                ComboBox3.DisplayMember = "nombre"
                ComboBox3.ValueMember = "codigo"
                ComboBox3.ResetText()
            ElseIf agrupacion.Text = "Supervisores" Then
                ComboBox3.DataSource = todossupervisores
                ComboBox3.DisplayMember = "nombre"
                ComboBox3.ValueMember = "codigo"
                ComboBox3.ResetText()
            ElseIf agrupacion.Text = "Jefes Equipo" Then
                ComboBox3.DataSource = todosEmpleados
                ComboBox3.DisplayMember = "nombre"
                ComboBox3.ValueMember = "codigo"
                ComboBox3.ResetText()
            End If
        End If
    End Sub
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Exportar gets the asunto, the auth id and the client id; after printing, the button
        ' stays disabled until Button18 runs the query again.
        Dim exportar As New Exportar(id_asunto_, _auth_id, id_cliente)
        exportar.imprimir_evolucion_mensual()
        Button17.Enabled = False
    End Sub

End Class
