' Fills two report tabs of the Resumen_Asunto form from MySQL and adds an employee search for
' ComboBox1. consulta_evolucion_mensual reads the budget total and the contract dates, spreads the
' total evenly over the month count typed in TextBox13, and shows running monthly totals in
' DataGridView5 and Chart7. previsto_a_fin_contrato groups amounts and hours by month into
' DataGridView6 and Chart9, and a click on a grid row adds up every row from the first to the
' clicked one. Every query splices in id_asunto_, so it must be set before any button is used.
Imports MySqlConnector
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Private Sub consulta_evolucion_mensual()

        Dim c As New Conexion
        Dim lector As MySqlDataReader
        Dim consulta_string As String
        ' IsNumeric only checks that the text parses; Int then keeps the whole part, so an entry
        ' of 12.9 gives 12 months.
        If Not IsNumeric(TextBox13.Text) Then
            MsgBox("Número de meses no válido")
            Exit Sub
        End If
        Dim numero_meses As Integer = Int(TextBox13.Text)

        ' The Conexion is opened only when closed, and the Finally block closes it again on both
        ' success and error.
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Try

        consulta_string = "SELECT
SUM( z.cantidad * z.precio_unitario ) AS importe,
SUM( z.cantidad * z.precio_unitario )/ " & Decimal.Parse(TextBox14.Text.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & " AS Hcl
FROM
(SELECT
p.cantidad,
p.precio_unitario
FROM gstpr_prod_preciario as p
WHERE p.id_asunto= " & id_asunto_ & ") AS z"
        lector = c.consulta(consulta_string)

        Dim importe, hcl As Decimal
        Dim fecha_inicio As Date = Now.Date, fecha_fin As Date = Now.Date

        ' With no price lines the SUMs are NULL and become 0. Passing each value through Format
        ' "N" and back into a Decimal rounds it to the display precision.
        While lector.Read()
            importe = Format(Decimal.Parse(If(IsDBNull(lector("importe")), 0, lector("importe"))), "N")
            hcl = Format(Decimal.Parse(If(IsDBNull(lector("Hcl")), 0, lector("Hcl"))), "N")
        End While
        lector.Close()

        TextBox16.Text = Format(importe, "N") & " €"
        TextBox15.Text = Format(hcl, "N") & " €"

        ' If several contract rows exist, the last one read wins. A NULL date falls back to today,
        ' and if there is no row at all, both dates stay as today.
        consulta_string = "SELECT
c.inicio_contrato,
c.fin_contrato
FROM gstpr_prod_contrato_cliente as c
WHERE c.id_asunto= " & id_asunto_
        lector = c.consulta(consulta_string)

        While lector.Read()
            fecha_inicio = If(IsDBNull(lector("inicio_contrato")), Now.ToShortDateString, lector("inicio_contrato"))
            fecha_fin = If(IsDBNull(lector("fin_contrato")), Now.ToShortDateString, lector("fin_contrato"))
        End While
        lector.Close()

        ' The pickers are set first because the date range strings below are built from the
        ' pickers' values, not from the local variables.
        DateTimePicker5.Value = fecha_inicio
        DateTimePicker6.Value = fecha_fin

        ' This monthly share is added once per result row to build the running contract line; for
        ' example, 12000 over 12 months adds 1000 per row.
        Dim importe_mensual As Decimal = Format(Decimal.Parse(importe / numero_meses), "N")

        Dim start_mes As String
        ' Month and day are padded to two digits, for example 3 becomes 03, so the text reads as
        ' year-month-day and MySQL can compare it with the fechas column.
        start_mes = DateTimePicker5.Value.Year & "-" & Format(DateTimePicker5.Value.Month, "00") & "-" & Format(DateTimePicker5.Value.Day, "00")

        Dim end_mes As String
        end_mes = DateTimePicker6.Value.Year & "-" & Format(DateTimePicker6.Value.Month, "00") & "-" & Format(DateTimePicker6.Value.Day, "00")

        ' The session variables are reset at the start of every run so the running totals begin at
        ' zero. Three UNION ALL branches walk the fechas calendar within the range: certified
        ' amounts of finished, certified records, executed amounts of records with no fecha_fin,
        ' and executed amounts of finished but uncertified records. The middle level adds the
        ' branches per year and month. The outer level accumulates them in year-month order
        ' through the variables, for example 100, 150, 150 certified per month become 100, 250,
        ' 400. PERIODO is not zero-padded, so ordering relies on _AÑO and _MES.
        consulta_string = "SET @certificado:=0;
SET @continua:=0;
SET @TT_no_certif:=0;
SET @importe_contrato:=0;

SELECT
y.PERIODO,
@importe_contrato:= @importe_contrato + " & importe_mensual.ToString.Replace(",", ".") & " AS importe_contrato,
@certificado:= @certificado + y.certificado AS certificado,
@continua:= @continua + y.continua AS continua,
@TT_no_certif:= @TT_no_certif + y.TT_no_certif AS TT_no_certif

FROM
(SELECT 
z.PERIODO,
z._AÑO,
z._MES,
SUM( IFNULL(z.certificado,0) ) AS certificado,
SUM( IFNULL(z.continua,0) ) as continua,
SUM( IFNULL(z.no_certificado,0) ) as TT_no_certif
FROM
(SELECT
f.fecha,
CONCAT( YEAR ( f.fecha ), '-', MONTH ( f.fecha ) ) AS PERIODO,
YEAR ( f.fecha ) AS _AÑO,
MONTH ( f.fecha ) AS _MES,
SUM( c.cantidad * p.precio_unitario ) AS certificado,
NULL as continua,
null as no_certificado
FROM fechas AS f 
LEFT JOIN gstpr_prod_not as n on n.fecha=f.fecha AND n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT DISTINCT
c.id_not FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not = n.id_not AND c.fecha_eliminacion IS NULL and c.asunto= " & id_asunto_ & "
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario = c.linea
WHERE	f.fecha >= '" & start_mes & "' AND f.fecha <= '" & end_mes & "'
GROUP BY PERIODO -- ORDER BY _AÑO, _MES

UNION ALL

SELECT
f.fecha,
CONCAT( YEAR ( f.fecha ), '-', MONTH ( f.fecha ) ) AS PERIODO,
YEAR ( f.fecha ) AS _AÑO,
MONTH ( f.fecha ) AS _MES,
NULL as certificado,
SUM( e.cantidad * p.precio_unitario ) AS continua,
null as no_certificado
FROM fechas AS f 
INNER JOIN gstpr_prod_not as n on n.fecha=f.fecha AND n.fecha_eliminacion IS NULL AND n.fecha_fin IS NULL and n.id_asunto= " & id_asunto_ & "
INNER JOIN gstpr_prod_ejecutado AS e ON e.id_not = n.id_not AND e.fecha_eliminacion IS NULL and e.asunto= " & id_asunto_ & "
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario = e.linea
WHERE	f.fecha >= '" & start_mes & "' AND f.fecha <= '" & end_mes & "'
GROUP BY PERIODO -- ORDER BY _AÑO, _MES

UNION ALL

SELECT
f.fecha,
CONCAT( YEAR ( f.fecha ), '-', MONTH ( f.fecha ) ) AS PERIODO,
YEAR ( f.fecha ) AS _AÑO,
MONTH ( f.fecha ) AS _MES,
NULL as certificado,
null as continua,
SUM( e.cantidad * p.precio_unitario ) AS no_certificado
FROM fechas AS f 
INNER JOIN gstpr_prod_not as n on n.fecha=f.fecha AND n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NULL 
INNER JOIN gstpr_prod_ejecutado AS e ON e.id_not = n.id_not AND e.fecha_eliminacion IS NULL and e.asunto= " & id_asunto_ & "
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario = e.linea
WHERE	f.fecha >= '" & start_mes & "' AND f.fecha <= '" & end_mes & "'
GROUP BY PERIODO) as z GROUP BY _AÑO, _MES ORDER BY _AÑO, _MES) as y GROUP BY y._AÑO, y._MES ORDER BY y._AÑO, y._MES"

        ' The adapter opens its own connection from the connection string for Fill, separate from
        ' the reader connection used above.
        Dim conString As String = c.conectionString
        Dim ada As New MySqlDataAdapter
        Dim bs As New BindingSource
        Dim dt As New DataTable

        ada = New MySqlDataAdapter(consulta_string, conString)
        Dim builder As MySqlCommandBuilder = New MySqlCommandBuilder(ada)
        ' The invariant locale keeps the table's culture-dependent string operations independent
        ' of the machine's regional settings.
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        ada.Fill(dt)
        bs.DataSource = dt
        DataGridView5.DataSource = bs
        c.cerrarConexion()

        ' With no rows, the grid stays bound to the empty table and the chart keeps its previous
        ' series.
        If dt.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If

        ' These column names must match the SQL aliases exactly; renaming an alias in the query
        ' makes these lookups fail.
        DataGridView5.Columns("PERIODO").Width = 60
        DataGridView5.Columns("importe_contrato").Width = 90
        DataGridView5.Columns("certificado").Width = 90
        DataGridView5.Columns("continua").Width = 80
        DataGridView5.Columns("TT_no_certif").Width = 80

        'bloqueamos las columnas
        DataGridView5.Columns("PERIODO").ReadOnly = True
        DataGridView5.Columns("importe_contrato").ReadOnly = True
        DataGridView5.Columns("certificado").ReadOnly = True
        DataGridView5.Columns("continua").ReadOnly = True
        DataGridView5.Columns("TT_no_certif").ReadOnly = True

        DataGridView5.Columns("importe_contrato").DefaultCellStyle.Format = "C2"
        DataGridView5.Columns("certificado").DefaultCellStyle.Format = "C2"
        DataGridView5.Columns("continua").DefaultCellStyle.Format = "C2"
        DataGridView5.Columns("TT_no_certif").DefaultCellStyle.Format = "C2"

        ' Turning off the new-row line stops an empty extra row from appearing in the report.
        DataGridView5.AllowUserToAddRows = False

        '---chart---

        Chart7.DataSource = dt

        ' The series are cleared and added again on each run, so repeated clicks do not stack
        ' duplicate series. The three parts are drawn as stacked areas, with the contract line
        ' over them.
        Chart7.Series.Clear()
        Chart7.Series.Add("certificado")
        Chart7.Series.Add("continua")
        Chart7.Series.Add("TT_no_certif")
        Chart7.Series.Add("importe_contrato")
        ' An interval of 2 labels every second month on the X axis.
        Chart7.ChartAreas(0).AxisX.Interval = 2

        Chart7.Series("importe_contrato").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Chart7.Series("importe_contrato").Color = Color.RoyalBlue
        Chart7.Series("importe_contrato").XValueMember = "PERIODO"
        Chart7.Series("importe_contrato").YValueMembers = "importe_contrato"

        Chart7.Series("certificado").ChartType = DataVisualization.Charting.SeriesChartType.StackedArea
        Chart7.Series("certificado").Color = Color.Beige
        Chart7.Series("certificado").XValueMember = "PERIODO"
        Chart7.Series("certificado").YValueMembers = "certificado"

        Chart7.Series("continua").ChartType = DataVisualization.Charting.SeriesChartType.StackedArea
        Chart7.Series("continua").Color = Color.Green
        Chart7.Series("continua").XValueMember = "PERIODO"
        Chart7.Series("continua").YValueMembers = "continua"

        Chart7.Series("TT_no_certif").ChartType = DataVisualization.Charting.SeriesChartType.StackedArea
        Chart7.Series("TT_no_certif").Color = Color.Fuchsia
        Chart7.Series("TT_no_certif").XValueMember = "PERIODO"
        Chart7.Series("TT_no_certif").YValueMembers = "TT_no_certif"

        Finally
            ' This runs even when a parse or query throws. The isOpen check avoids closing again a
            ' connection that was already closed after Fill.
            If lector IsNot Nothing AndAlso Not lector.IsClosed Then lector.Close()
            If c.isOpen Then c.cerrarConexion()
        End Try
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        consulta_evolucion_mensual()
    End Sub
    Public Sub previsto_a_fin_contrato()
        Dim c As New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If


        ' The innermost union holds two rows per record and price line. One splits certified value
        ' into total_acta (acta set) or total_pte_acta (certification set, no acta); the other
        ' sums the executed value. Grouped per record, negative sums become 0, and TC takes the
        ' executed total only when both certified sums are zero. For example, a record with
        ' nothing certified and 300 executed gives TC 300. Production rows are joined per record,
        ' where hcl counts only rows marked grabar_cliente='S'. Grouping again by PERIODO and
        ' id_not keeps one TC or acta value per record even when many production rows match, and
        ' the outer level counts distinct records per month.
        Dim consulta_string As String = "SELECT
y.PERIODO,
COUNT(DISTINCT y.id_not) AS Cuenta_OT,
sum(y.TC) AS TC,
sum(y.total_pte_acta) AS total_pte_acta,
sum(y.total_acta) AS total_acta,
sum(y.hcl) as hcl,
sum(y.hr) as hr
FROM
(SELECT
z.PERIODO,
z._AÑO,
z._MES,
z.TC,
z.total_pte_acta,
z.total_acta,
z.id_not,
sum(IF(p.grabar_cliente='S', p.hcl, Null)) as hcl,
sum(p.hr) as hr
FROM
(SELECT
	x.PERIODO,
	x._AÑO,
	x._MES,
	x.id_not,
	SUM(x.TC) AS TC,
	SUM(x.total_pte_acta) AS total_pte_acta,	
	SUM(x.total_acta) AS total_acta	
FROM
(SELECT
a._AÑO,
a._MES,
a.PERIODO,
a.id_not,
if(sum(a.total_acta)>0,sum(a.total_acta),0) as total_acta,
if(sum(a.total_pte_acta)>0,sum(a.total_pte_acta),0) as total_pte_acta,
if(sum(a.total_pte_acta)=0 AND sum(a.total_acta)=0,sum(a.total_ejec),0) as TC
FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot,
n.id_not,
n.acta,
c1.cantidad as certificado,
p1.precio_unitario as precio_cert,
if(n.acta IS NULL and n.certificacion IS NOT NULL, c1.cantidad* p1.precio_unitario,0) as total_pte_acta,
if(n.acta IS NOT NULL,c1.cantidad* p1.precio_unitario,0) as total_acta,
'' as ejecutado,
'' as precio_ejec,
'' as total_ejec
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto= " & id_asunto_ & " 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & id_asunto_ & " 
GROUP BY n.id_not, p1.id_preciario
UNION ALL
SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot,
n.id_not,
n.acta,
'' as certificado,
'' as precio_cert,
'' as total_pte_acta,
'' as total_acta,
e1.cantidad as ejecutado,
p1.precio_unitario as precio_ejec,
SUM(e1.cantidad* p1.precio_unitario) as total_ejec
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_ejecutado AS e1 ON e1.id_not=n.id_not AND e1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=e1.linea AND e1.asunto= " & id_asunto_ & " 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & id_asunto_ & " 
GROUP BY n.id_not, p1.id_preciario) as a
GROUP BY a.id_not
ORDER BY a._AÑO, a._MES
) AS x
GROUP BY x.PERIODO, x.id_not ORDER BY x._AÑO, x._MES) as z
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=z.id_not AND p.fecha_elimina IS NULL 
GROUP BY z.PERIODO, z.id_not ORDER BY z._AÑO, z._MES) as y
GROUP BY y.PERIODO ORDER BY y._AÑO, y._MES"

        ' This uses the same adapter pattern as the monthly report. There is no empty-result check
        ' here, so an empty table still gets formatted and charted.
        Dim conString As String = c.conectionString
        Dim ada As New MySqlDataAdapter
        Dim bs As New BindingSource
        Dim dt As New DataTable

        ada = New MySqlDataAdapter(consulta_string, conString)
        Dim builder As MySqlCommandBuilder = New MySqlCommandBuilder(ada)
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        ada.Fill(dt)
        bs.DataSource = dt
        DataGridView6.DataSource = bs
        c.cerrarConexion()
        ' Column names come from the query aliases. The click handler below reads these columns by
        ' position, in this same order.
        DataGridView6.Columns("PERIODO").Width = 60
        DataGridView6.Columns("Cuenta_OT").Width = 60
        DataGridView6.Columns("TC").Width = 90
        DataGridView6.Columns("total_pte_acta").Width = 90
        DataGridView6.Columns("total_acta").Width = 90
        DataGridView6.Columns("hcl").Width = 90
        DataGridView6.Columns("hr").Width = 90
        'bloqueamos las columnas
        DataGridView6.Columns("PERIODO").ReadOnly = True
        DataGridView6.Columns("Cuenta_OT").ReadOnly = True
        DataGridView6.Columns("TC").ReadOnly = True
        DataGridView6.Columns("total_pte_acta").ReadOnly = True
        DataGridView6.Columns("total_acta").ReadOnly = True
        DataGridView6.Columns("hcl").ReadOnly = True
        DataGridView6.Columns("hr").ReadOnly = True
        DataGridView6.Columns("Cuenta_OT").DefaultCellStyle.Format = "N2"
        DataGridView6.Columns("TC").DefaultCellStyle.Format = "C2"
        DataGridView6.Columns("total_pte_acta").DefaultCellStyle.Format = "C2"
        DataGridView6.Columns("total_acta").DefaultCellStyle.Format = "C2"
        DataGridView6.Columns("hcl").DefaultCellStyle.Format = "N2"
        DataGridView6.Columns("hr").DefaultCellStyle.Format = "N2"
        DataGridView6.AllowUserToAddRows = False
        '------------------------------------------------------------------------
        '--Chart--

        Chart9.DataSource = dt
        ' The hour series hcl and hr use the secondary Y axis so their scale does not flatten the
        ' money columns.
        Chart9.Series.Clear()
        Chart9.Series.Add("Total_acta")
        Chart9.Series.Add("Total_pte_acta")
        Chart9.Series.Add("TC")
        Chart9.Series.Add("hcl")
        Chart9.Series.Add("hr")
        Chart9.Series("hcl").YAxisType = DataVisualization.Charting.AxisType.Secondary
        Chart9.Series("hr").YAxisType = DataVisualization.Charting.AxisType.Secondary
        ' An interval of 1 labels every month.
        Chart9.ChartAreas(0).AxisX.Interval = 1
        Chart9.ChartAreas(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
        Chart9.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto

        Chart9.Series("hcl").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Chart9.Series("hcl").Color = Color.DeepPink
        Chart9.Series("hcl").MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
        Chart9.Series("hcl").XValueMember = "PERIODO"
        Chart9.Series("hcl").YValueMembers = "hcl"

        Chart9.Series("hr").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Chart9.Series("hr").Color = Color.DimGray
        Chart9.Series("hr").MarkerStyle = DataVisualization.Charting.MarkerStyle.Star10
        Chart9.Series("hr").XValueMember = "PERIODO"
        Chart9.Series("hr").YValueMembers = "hr"

        Chart9.Series("Total_acta").ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn
        Chart9.Series("Total_acta").Color = Color.CornflowerBlue
        Chart9.Series("Total_acta").XValueMember = "PERIODO"
        Chart9.Series("Total_acta").YValueMembers = "Total_acta"

        Chart9.Series("Total_pte_acta").ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn
        Chart9.Series("Total_pte_acta").Color = Color.BlueViolet
        Chart9.Series("Total_pte_acta").XValueMember = "PERIODO"
        Chart9.Series("Total_pte_acta").YValueMembers = "Total_pte_acta"

        Chart9.Series("TC").ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn
        Chart9.Series("TC").Color = Color.YellowGreen
        Chart9.Series("TC").XValueMember = "PERIODO"
        Chart9.Series("TC").YValueMembers = "TC"

    End Sub
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        previsto_a_fin_contrato()
    End Sub
    ''' <summary>
    ''' This builds running totals up to the clicked row. For example, TC values 100 and 200 with a
    ''' click on the second row show 300.
    ''' </summary>
    Private Sub DataGridView6_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView6.CellContentClick
        Dim rowIndex As Integer = e.RowIndex
        Dim columnsIndex As Integer = e.ColumnIndex

        ' Header clicks report row -1 and are ignored.
        If rowIndex < 0 Then Exit Sub
        ' Column 0 is PERIODO, and columns 2 to 6 are TC, total_pte_acta, total_acta, hcl and hr
        ' in query order.
        TextBox23.Text = DataGridView6(0, rowIndex).Value
        Dim total_cc As Decimal = 0
        Dim total_pa As Decimal = 0
        Dim total_a As Decimal = 0
        Dim total_hcl As Decimal = 0
        Dim total_hr As Decimal = 0
        Dim i As Integer = 0

        While i <= rowIndex
            total_cc += Decimal.Parse(If(IsDBNull(DataGridView6(2, i).Value), 0, DataGridView6(2, i).Value))
            total_pa += Decimal.Parse(DataGridView6(3, i).Value)
            total_a += Decimal.Parse(DataGridView6(4, i).Value)
            total_hcl += Decimal.Parse(If(IsDBNull(DataGridView6(5, i).Value), 0, DataGridView6(5, i).Value))
            total_hr += Decimal.Parse(If(IsDBNull(DataGridView6(6, i).Value), 0, DataGridView6(6, i).Value))
            i = i + 1
        End While

        TextBox24.Text = Format(total_cc, "N") & " €"
        TextBox25.Text = Format(total_pa, "N") & " €"
        TextBox26.Text = Format(total_a, "N") & " €"
        TextBox27.Text = Format(total_hcl, "N")
        TextBox28.Text = Format(total_hr, "N")

    End Sub
    ''' <summary>
    ''' The button is disabled after one export, so the report is produced only once per opening of
    ''' the form.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim expo As New Exportar(id_asunto_, _auth_id, id_cliente)
        expo.imprimir_INF_produccion()
        Button11.Enabled = False
    End Sub
    ''' <summary>
    ''' On Ctrl+B, each space-separated word must appear somewhere in nombre, in any order. For
    ''' example, "ana lop" becomes nombre like '%ana%' and nombre like '%lop%'.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyData = (Keys.Control Or Keys.B) Then

            Dim filterString As String
            Dim stringArr() As String = ComboBox1.Text.Split(" ")
            Dim indice_ultimo_token As Integer = stringArr.Count() - 1

            For i As Integer = 0 To indice_ultimo_token

                ' Doubling single quotes keeps a quote inside a name from ending the
                ' DataTable.Select literal. Empty words from extra spaces become '%%', which
                ' matches any non-null name.
                Dim token As String = ComboBox1.Text.Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    filterString = "nombre like '%" & token & "%'"
                Else
                    filterString = filterString & " and nombre like '%" & token & "%'"
                End If
            Next

            ComboBox1.DataSource = seleccionarDentroTabla(filterString, todosEmpleados)
            ComboBox1.DisplayMember = "nombre"
            ComboBox1.ValueMember = "codigo"
        End If
    End Sub
    ''' <summary>
    ''' Clone copies only the schema, and ImportRow copies each matching row into the new table,
    ''' leaving the source untouched. A filter that matches nothing returns an empty table with the
    ''' same columns.
    ''' </summary>
    Private Function seleccionarDentroTabla(ByVal selectFilter As String, ByVal sourceDataTable As DataTable) As DataTable
        Dim newDataTable As DataTable = sourceDataTable.Clone()
        Dim dr As DataRow
        Dim originalDRs() As DataRow = sourceDataTable.Select(selectFilter)
        For Each dr In originalDRs
            newDataTable.ImportRow(dr)
        Next
        Return newDataTable
    End Function

End Class
