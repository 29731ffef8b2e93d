' Builds a summary of hours and billed amounts for the form's current id_asunto_ from MySQL
' work-order tables and shows it as columns of read-only text boxes in Panel3 and as 3D pie
' charts. resumen_consulta_general assembles its query from fragments chosen by radio buttons,
' CheckBox1 and ComboBox1, fills tabla05 and draws from it. graficos runs a fixed per-supervisor
' query for one employee into tabla04 and rebinds Chart1. Button9 runs consulta_general and then
' the summary, while Button7 runs consulta_general and hands off to Exportar; each query opens a
' Conexion and closes it in a Finally block after Fill.
Imports MySqlConnector
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.DirectoryServices
Imports DataGridViewAutoFilter
Imports System.Data.OleDb

Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Data.Sql
Imports System.Runtime.InteropServices
Imports System.Diagnostics.Process
Imports System.ComponentModel
Imports System.Math


Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the form's radio buttons and CheckBox1 to build one SQL string from fragments, fills
    ''' tabla05, then redraws Panel3 and rebinds the charts. Each branch below assigns its fragment
    ''' variables as a group, so that the column list, joins and GROUP BY in the concatenated query
    ''' stay consistent with each other.
    ''' </summary>
    Private Sub resumen_consulta_general()
        Dim c As New Conexion
        If Panel16.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked).Text = "Hr" Then
        End If

        Dim rb_tipo_importe As RadioButton
        rb_tipo_importe = Panel215.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim tabla_importe, filtro_estado As String
        ' The importe choice picks which table supplies quantities and price lines. Ejecutado
        ' reads gstpr_prod_ejecutado with no extra filter, while Certificado reads
        ' gstpr_prod_certificado and also requires the work order to have a fecha_fin. The same
        ' table name is used both in the join and in the IN subquery, so both sides agree.
        If rb_tipo_importe.Text = "Ejecutado" Then
            tabla_importe = "gstpr_prod_ejecutado"
            filtro_estado = ""
        ElseIf rb_tipo_importe.Text = "Certificado" Then
            tabla_importe = "gstpr_prod_certificado"
            filtro_estado = " AND n.fecha_fin IS NOT NULL "
        End If
        Dim campos_empleado As String
        Dim join_produccion_empleado As String
        ' With CheckBox1 checked, the production join is limited to one employee through
        ' @id_empleado, and the outer SELECT adds an hour-weighted average price,
        ' sum(hcl_empleado*precio_hora)/sum(hcl_empleado). For example, 4 h at 50 and 2 h at 80
        ' give (200+160)/6 = 60.00. Unchecked, the join still runs but sums every non-deleted
        ' production row of the order, and no employee columns are selected.
        If CheckBox1.Checked = True Then
            campos_empleado = ",
ROUND(sum(z.hcl_empleado*z.precio_hora)/sum(z.hcl_empleado),2) AS precio_medio_empleado,
sum(z.hcl_empleado) AS hcl_empleado "
            join_produccion_empleado = " LEFT JOIN gstpr_prod_produccion as pp on pp.id_not=y.id_not AND pp.fecha_elimina IS NULL AND pp.id_empleado= @id_empleado"
        Else
            campos_empleado = ""
            join_produccion_empleado = " LEFT JOIN gstpr_prod_produccion as pp on pp.id_not=y.id_not AND pp.fecha_elimina IS NULL "
        End If
        Dim campo_mod_empleado As String
        Dim campo_mod_contrato As String
        ' The mod_contrato columns are added only for asunto 10504. At the middle level,
        ' mod_contrato is sum(cantidad*tiempo_estimado_dorranix) per order. The outer level
        ' prorates it by the employee's share of hours, so mod_contrato 20, hcl 10 and
        ' hcl_empleado 4 give 8.00, and an order with NULL hcl_empleado counts as 0.
        If id_asunto_ = 10504 Then
            campo_mod_empleado = ",
sum(if(z.hcl_empleado IS NULL, 0, ROUND((z.mod_contrato/z.hcl)*z.hcl_empleado,2))) as mod_contrato"
            campo_mod_contrato = ",
SUM(x.cantidad*x.tiempo_estimado_dorranix) AS mod_contrato"
        Else
            campo_mod_empleado = ""
            campo_mod_contrato = ""
        End If
        ' campo_agrupacion adds the grouping column to the innermost SELECT, and join_agrupacion joins its name
        ' and groups the outer result. When both are empty, the query returns a single total row
        ' with a blank name.
        Dim campo_nombre, campo_agrupacion, join_agrupacion As String

        Dim rb_agrupacion As RadioButton
        ' The grouping column is taken from n (supervisor) or p (subasunto, jefe equipo) in the
        ' innermost query. It is carried outward through x.* and y.*, so the outermost join can
        ' look up its name.
        rb_agrupacion = TabPage4.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        If rb_agrupacion.Text = "General" Then
            campo_nombre = "'' AS nombre,"
            campo_agrupacion = ""
            join_agrupacion = ""
        ElseIf rb_agrupacion.Text = "Subasuntos" Then
            campo_nombre = " s.nombre_subasunto AS nombre, "
            campo_agrupacion = "p.id_subasunto,"
            join_agrupacion = "LEFT JOIN subasuntos as s on s.id_subasunto=z.id_subasunto
GROUP BY z.id_subasunto"
        ElseIf rb_agrupacion.Text = "Supervisores" Then
            campo_nombre = " s.cod_supervisor AS nombre, "
            campo_agrupacion = "n.id_supervisor,"
            join_agrupacion = "LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=z.id_supervisor
GROUP BY z.id_supervisor"
        ElseIf rb_agrupacion.Text = "Jefes Equipo" Then
            campo_nombre = " s.apellidos AS nombre, "
            campo_agrupacion = "p.id_jefeequipo,"
            join_agrupacion = "LEFT JOIN empleados as s on s.cod_empleado=z.id_jefeequipo
GROUP BY z.id_jefeequipo"
        ElseIf rb_agrupacion.Text = "Improductivos" Then
            campo_nombre = "'' AS nombre,"
            campo_agrupacion = ""
            join_agrupacion = ""
        ElseIf rb_agrupacion.Text = "Carga Trabajo" Then
            campo_nombre = "'' AS nombre,"
            campo_agrupacion = ""
            join_agrupacion = ""
        End If

        ' The connection is opened only if it is not already open, and the Finally after Fill
        ' closes it whether or not the query fails.
        If Not c.isOpen Then c.abrirConexion()



        ' The query nests four levels. The innermost groups per work order and price line, summing
        ' hours of production rows flagged grabar_cliente = 'S'. x collapses to one row per order,
        ' with certificado = sum(cantidad*precio_unitario) and precio_hora = certificado/hcl. y
        ' adds the order's hours from pp, and the outermost level totals them.
        ' Precio_medio_contrato is sum(certificado)/sum(hcl), so orders of 500 over 10 h and 300
        ' over 6 h give 800/16 = 50.00. Only non-deleted orders with certificacion set and at
        ' least one non-deleted line for id_asunto_ in the chosen table are included.
        Dim consulta3 As String = "SELECT
" & campo_nombre & " ROUND(sum(z.certificado)/sum(z.hcl),2) AS Precio_medio_contrato, 
sum(z.hcl) AS hcl_contrato" & campos_empleado & campo_mod_empleado & " FROM
(SELECT
y.*,
SUM(pp.hcl) as hcl_empleado
FROM
(SELECT
x.*,
COUNT(DISTINCT x.id_not) AS Total_OT,
SUM(x.cantidad*x.precio_unitario) AS certificado,
SUM(x.cantidad*x.precio_unitario)/x.hcl AS precio_hora " & campo_mod_contrato & " FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot1,
n.id_not,
c1.cantidad,
p1.precio_unitario,
p1.tiempo_estimado_dorranix,
" & campo_agrupacion & " SUM(p.hcl) AS hcl
FROM
gstpr_prod_not AS n
LEFT JOIN " & tabla_importe & " AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.grabar_cliente = 'S' AND p.fecha_elimina IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto= " & id_asunto_ & "
WHERE n.fecha_eliminacion IS NULL " & filtro_estado & " AND n.certificacion IS NOT NULL 
AND n.id_not IN (SELECT c.id_not FROM " & tabla_importe & " AS c WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")
GROUP BY n.id_not, p1.id_preciario) AS x
GROUP BY x.id_not) as y " & join_produccion_empleado & " GROUP BY y.id_not) as z " & join_agrupacion

        Dim da3 As New MySqlDataAdapter(consulta3, c.conexion)
        If CheckBox1.Checked = True Then
            ' The parameter is added only when join_produccion_empleado references it. A NULL SelectedValue is sent
            ' as DBNull, and `pp.id_empleado = NULL` matches no row, so every hcl_empleado comes
            ' back NULL.
            da3.SelectCommand.Parameters.AddWithValue("@id_empleado", If(ComboBox1.SelectedValue, DBNull.Value))
        End If


        ' Clear drops the previous rows, so repeated clicks do not add a second result set to
        ' tabla05.
        tabla05.Clear()
        Try
            da3.Fill(tabla05)
        Finally
            c.cerrarConexion()
        End Try

        ' Each result row becomes one 100-pixel-wide column of text boxes. Because posicion_x
        ' advances by 110, the columns start at x = 10, 120, 230 and so on, with a 10-pixel gap.
        Dim posicion_x As New Integer
        posicion_x = 10
        ' The old boxes are disposed, because Controls.Clear alone does not dispose them. ToList
        ' takes a copy of the collection, since disposing a control removes it from
        ' Panel3.Controls during the loop.
        For Each ctl As Control In Panel3.Controls.OfType(Of Control)().ToList()
            ctl.Dispose()
        Next
        Panel3.Controls.Clear()
        For Each dataRow1 As Object In tabla05.Rows

            Dim mydynamicTextBox As New TextBox()
            ' A DBNull name, such as the total row of General or a group id with no match, is
            ' shown as "Vacío". The same text is used in the control name, so two null groups
            ' produce the same name.
            mydynamicTextBox.Name = "Encabezado_" & IIf(IsDBNull(dataRow1("nombre")) = True, "Vacío", dataRow1("nombre"))
            mydynamicTextBox.Text = IIf(IsDBNull(dataRow1("nombre")) = True, "Vacío", dataRow1("nombre"))
            mydynamicTextBox.Height = 20
            mydynamicTextBox.Width = 100
            mydynamicTextBox.Location = New System.Drawing.Point(posicion_x, 5)
            mydynamicTextBox.Visible = True
            mydynamicTextBox.ReadOnly = True
            mydynamicTextBox.TextAlign = HorizontalAlignment.Center
            Panel3.Controls.Add(mydynamicTextBox)

            Dim mydynamicTextBox1 As New TextBox()
            mydynamicTextBox1.Name = "Hcl_contrato" & posicion_x
            ' Null totals are shown as 0. Decimal.Parse reads the value's text in the current
            ' culture, and format "N" adds group separators and two decimals, so 1234.5 displays
            ' as 1,234.50 under an English culture.
            mydynamicTextBox1.Text = Format(Decimal.Parse(If(IsDBNull(dataRow1("hcl_contrato")), 0, dataRow1("hcl_contrato"))), "N")
            mydynamicTextBox1.Height = 20
            mydynamicTextBox1.Width = 100
            mydynamicTextBox1.Location = New System.Drawing.Point(posicion_x, 30)
            mydynamicTextBox1.Visible = True
            mydynamicTextBox1.ReadOnly = True
            mydynamicTextBox1.TextAlign = HorizontalAlignment.Right
            Panel3.Controls.Add(mydynamicTextBox1)

            Dim mydynamicTextBox2 As New TextBox()
            mydynamicTextBox2.Name = "precio_medio_contrato_" & posicion_x
            mydynamicTextBox2.Text = Format(Decimal.Parse(IIf(IsDBNull(dataRow1("Precio_medio_contrato")) = True, 0, dataRow1("Precio_medio_contrato"))), "N") & " €"
            mydynamicTextBox2.Height = 20
            mydynamicTextBox2.Width = 100
            mydynamicTextBox2.Location = New System.Drawing.Point(posicion_x, 55)
            mydynamicTextBox2.Visible = True
            mydynamicTextBox2.ReadOnly = True
            mydynamicTextBox2.TextAlign = HorizontalAlignment.Right
            Panel3.Controls.Add(mydynamicTextBox2)

            ' The employee boxes sit lower (y = 85, 110 and 135) and exist only when CheckBox1 is
            ' checked. As a result, the mod_contrato box for asunto 10504 appears only in employee
            ' mode, even though the query returns that column either way.
            If CheckBox1.Checked = True Then
                Dim mydynamicTextBox3 As New TextBox()
                mydynamicTextBox3.Name = "Hcl_empleado" & posicion_x
                mydynamicTextBox3.Text = Format(Decimal.Parse(If(IsDBNull(dataRow1("hcl_empleado")), 0, dataRow1("hcl_empleado"))), "N")
                mydynamicTextBox3.Height = 20
                mydynamicTextBox3.Width = 100
                mydynamicTextBox3.Location = New System.Drawing.Point(posicion_x, 85)
                mydynamicTextBox3.Visible = True
                mydynamicTextBox3.ReadOnly = True
                mydynamicTextBox3.TextAlign = HorizontalAlignment.Right
                Panel3.Controls.Add(mydynamicTextBox3)

                Dim mydynamicTextBox4 As New TextBox()
                mydynamicTextBox4.Name = "precio_medio_empleado_" & posicion_x
                mydynamicTextBox4.Text = Format(Decimal.Parse(IIf(IsDBNull(dataRow1("precio_medio_empleado")) = True, 0, dataRow1("precio_medio_empleado"))), "N") & " €"
                mydynamicTextBox4.Height = 20
                mydynamicTextBox4.Width = 100
                mydynamicTextBox4.Location = New System.Drawing.Point(posicion_x, 110)
                mydynamicTextBox4.Visible = True
                mydynamicTextBox4.ReadOnly = True
                mydynamicTextBox4.TextAlign = HorizontalAlignment.Right
                Panel3.Controls.Add(mydynamicTextBox4)

                If id_asunto_ = 10504 Then
                    Dim mydynamicTextBox5 As New TextBox()
                    mydynamicTextBox5.Name = "MOD_empleado" & posicion_x
                    mydynamicTextBox5.Text = Format(Decimal.Parse(If(IsDBNull(dataRow1("mod_contrato")), 0, dataRow1("mod_contrato"))), "N")
                    mydynamicTextBox5.Height = 20
                    mydynamicTextBox5.Width = 100
                    mydynamicTextBox5.Location = New System.Drawing.Point(posicion_x, 135)
                    mydynamicTextBox5.Visible = True
                    mydynamicTextBox5.ReadOnly = True
                    mydynamicTextBox5.TextAlign = HorizontalAlignment.Right
                    Panel3.Controls.Add(mydynamicTextBox5)
                End If

            End If
            posicion_x = posicion_x + 110
        Next

        ' Chart1 shows each group's share of contract hours as a 3D pie. Its points are cleared
        ' and the series is bound to tabla05 by column name, so nombre and hcl_contrato must match
        ' the query aliases.
        Chart1.DataSource = tabla05

        Chart1.Series(0).Points.Clear()
        Chart1.Series(0).IsValueShownAsLabel = False
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        Chart1.Series(0).Color = Color.RoyalBlue
        Chart1.ChartAreas(0).Area3DStyle.Enable3D = True
        Chart1.Series(0).XValueMember = "nombre"
        Chart1.Series(0).YValueMembers = "hcl_contrato"
        Chart1.Series(0).ToolTip = "hcl_contrato"

        ' Chart2 is rebound only in employee mode; otherwise it keeps whatever it showed before.
        If CheckBox1.Checked = True Then
            Chart2.DataSource = tabla05
            Chart2.Series(0).Points.Clear()
            Chart2.Series(0).IsValueShownAsLabel = False
            Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Chart2.Series(0).Color = Color.RoyalBlue
            Chart2.ChartAreas(0).Area3DStyle.Enable3D = True
            Chart2.Series(0).XValueMember = "nombre"
            Chart2.Series(0).YValueMembers = "hcl_empleado"
            Chart2.Series(0).ToolTip = "hcl_empleado"
        End If

    End Sub

    ''' <summary>
    ''' Always uses gstpr_prod_certificado with finished orders, and the INNER JOIN on the
    ''' employee's production rows keeps only orders that employee worked on. Results are grouped by
    ''' supervisor, with certificado_empleado = sum(hcl_empleado*precio_hora). They are filled into
    ''' tabla04 and drawn on Chart1, replacing the binding that resumen_consulta_general sets there.
    ''' </summary>
    Private Sub graficos()
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()


        ' CInt turns a Nothing SelectedValue into 0, and the resulting integer is written directly
        ' into the query text.
        Dim id_empleado As Integer = CInt(ComboBox1.SelectedValue)

        Dim consulta3 As String = "SELECT
z.PERIODO,
z.id_supervisor,
round(sum(z.hcl_empleado*z.precio_hora),2) as certificado_empleado,
sum(z.hcl_empleado) as hcl_empleado,
ROUND(sum(z.hcl_empleado*z.precio_hora)/sum(z.hcl_empleado),2) AS precio_medio
FROM
(SELECT
y.*,
SUM(pp.hcl) as hcl_empleado
FROM
(SELECT
x.*,
COUNT(DISTINCT x.id_not) AS Total_OT,
SUM(x.cantidad*x.precio_unitario) AS certificado,
SUM(x.cantidad*x.precio_unitario)/x.hcl AS precio_hora
FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot1,
n.id_not,
c1.cantidad,
p1.precio_unitario,
n.id_supervisor,
SUM(p.hcl) AS hcl
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.grabar_cliente = 'S' AND p.fecha_elimina IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto=  " & id_asunto_ & "  WHERE n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT c.id_not FROM gstpr_prod_certificado AS c WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")
GROUP BY n.id_not, p1.id_preciario) AS x
GROUP BY x.id_not)as y
INNER JOIN gstpr_prod_produccion as pp on pp.id_not=y.id_not AND pp.fecha_elimina IS NULL AND pp.id_empleado= " & id_empleado & " GROUP BY y.id_not)as z
GROUP BY z.id_supervisor ORDER BY z._AÑO, z._MES"
        Dim da3 As New MySqlDataAdapter(consulta3, c.conexion)

        tabla04.Clear()
        Try
            da3.Fill(tabla04)
        Finally
            c.cerrarConexion()
        End Try
        ' This pie shows value labels, unlike Chart1 in resumen_consulta_general, and its X values
        ' are raw id_supervisor numbers rather than names.
        Chart1.DataSource = tabla04

        Chart1.Series(0).Points.Clear()
        Chart1.Series(0).IsValueShownAsLabel = True
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        Chart1.Series(0).Color = Color.RoyalBlue
        Chart1.ChartAreas(0).Area3DStyle.Enable3D = True
        Chart1.Series(0).XValueMember = "id_supervisor"
        Chart1.Series(0).YValueMembers = "hcl_empleado"
    End Sub

    ''' <summary>
    ''' consulta_general runs first, and then the summary is rebuilt from the current radio buttons,
    ''' CheckBox1 and ComboBox1.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        consulta_general()

        resumen_consulta_general()

    End Sub

    ''' <summary>
    ''' Runs consulta_general, then passes id_asunto_, _auth_id and id_cliente to Exportar to print
    ''' the summary. Panel3, tabla05 and the charts are not rebuilt by this button.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        consulta_general()

        Dim exportador As New Exportar(id_asunto_, _auth_id, id_cliente)
        exportador.imprimir_resumen_consulta_general()


    End Sub


End Class
