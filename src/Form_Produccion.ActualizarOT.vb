' Refreshes every production view of the order selected in ComboBox5 in one method,
' actualizar_not. It first picks which price list applies, then runs three MySQL queries in turn.
' Each query fills its own DataTable, which is bound through a BindingSource to DataGridView2
' (price lines with executed, forecast and certified amounts), DataGridView1 (production hours per
' employee) or DataGridView4 (records sharing the same n_ot text). After each load, totals are
' summed from the grid rows into text boxes, and the last steps read some of those text boxes
' back, so the order of the sections matters. The form fields asunto, id_obra_generica, _auth_id
' and id_cliente supply the filters.
Imports MySqlConnector
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading.Thread
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    Public Sub actualizar_not(n_ot As Integer)
        Dim c As New Conexion
        ' Whatever is passed in as n_ot, the id used by the first two queries and the final calls
        ' is ComboBox5's selected value; the third query matches on ComboBox5's text instead.
        n_ot = ComboBox5.SelectedValue
        ' The default join condition keeps only the open price list, whose end date is still NULL.
        ' For the three asunto values below, an order whose end date falls before the given cutoff
        ' targets the price list that ended the day before that cutoff.
        Dim add_fecha_fin = " AND p.fecha_fin_preciario IS NULL"
        If asunto = 10504 Then
            If fecha_fin_ot(n_ot) < "2020-07-09" Then
                add_fecha_fin = " AND p.fecha_fin_preciario = '2020-07-08'"
            End If
        ElseIf asunto = 46435 Then
            If fecha_fin_ot(n_ot) < "2022-12-01" Then
                add_fecha_fin = " AND p.fecha_fin_preciario = '2022-11-30'"
            End If
        ElseIf asunto = 67944 Then
            If fecha_fin_ot(n_ot) < "2023-03-01" Then
                add_fecha_fin = " AND p.fecha_fin_preciario = '2023-02-28'"
            End If
        End If
        ' Both Select branches assign add_fecha_fin, so the final join condition is decided here.
        ' A result equal to today's date selects the open price list; any other result is bound as
        ' @fecha_preciario and must equal a closed list's end date.
        Dim fecha = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim fecha_preciario As String = fecha_valor_preciario(n_ot, fecha)
        Select Case fecha_preciario
            Case Now.ToString("yyyy-MM-dd")
                add_fecha_fin = " AND p.fecha_fin_preciario IS NULL"
            Case Else
                add_fecha_fin = " AND p.fecha_fin_preciario = @fecha_preciario"
        End Select
        ' c is opened here and closed in the Finally, which runs even when a query throws.
        If c.isOpen() = False Then
            c.abrirConexion()
        End If
        Try

        Dim consulta_sql = "SELECT
	p.linea AS Linea,
	p.descripcion AS Descripcion,
	p.precio_unitario AS P_Unit,
	IF(e.id_ejecutado IS NULL, 0, SUM(e.cantidad)) AS Cant_e,
	IF(e.id_ejecutado IS NULL, 0, SUM(e.cantidad))* p.precio_unitario AS Total_e,
	IF(pf.id_previsto_a_fin IS NULL, 0, pf.cantidad) AS Cant_pf,
	IF(pf.id_previsto_a_fin IS NULL, 0, pf.cantidad) * p.precio_unitario AS Total_pf,
	IF(c.id_certificado IS NULL, 0, c.cantidad) AS Cant_c,
	IF(c.id_certificado IS NULL, 0, c.cantidad) * p.precio_unitario  AS Total_c,
	e.id_ejecutado,
	pf.id_previsto_a_fin,
	c.id_certificado,
	p.id_preciario
FROM
	gstpr_prod_not as n
	LEFT JOIN gstpr_prod_preciario as p ON p.id_asunto=n.id_asunto " & add_fecha_fin & "
	LEFT JOIN gstpr_prod_ejecutado as e ON e.id_not=n.id_not AND p.id_preciario=e.linea AND e.fecha_eliminacion IS NULL
	LEFT JOIN gstpr_prod_previsto_a_fin as pf ON pf.id_not=n.id_not AND p.id_preciario=pf.linea AND pf.fecha_eliminacion IS NULL
	LEFT JOIN gstpr_prod_certificado as c ON c.id_not=n.id_not AND p.id_preciario=c.linea  AND c.fecha_eliminacion IS NULL
	WHERE n.fecha_eliminacion IS NULL AND n.id_not= " & n_ot & " GROUP BY p.linea
	HAVING id_ejecutado > 0 
	OR id_previsto_a_fin > 0 
	OR id_certificado > 0
    ORDER BY p.id_preciario ASC"

        ' The query returns one row per price line of the order's asunto, restricted to the chosen
        ' price list. Executed quantities are summed, while forecast and certified quantities are
        ' not summed. HAVING keeps only lines with at least one executed, forecast or certified
        ' record, so untouched price lines do not appear. Each total is quantity times
        ' p.precio_unitario; for example, 3 units at 12.50 give 37.50.
        Dim con As String = c.conectionString
        Dim da As New MySqlDataAdapter
        Dim bs As New BindingSource
        da = New MySqlDataAdapter(consulta_sql, con)
        ' @fecha_preciario is referenced only when the join condition uses it; with the IS NULL
        ' form it is bound but not referenced.
        da.SelectCommand.Parameters.AddWithValue("@fecha_preciario", fecha_preciario)
        Dim comBuilder = New MySqlCommandBuilder(da)
        Dim dt As New DataTable
        dt.Reset()
        ' InvariantCulture on the table keeps its string sorting and filtering independent of the
        ' user's regional settings.
        dt.Locale = CultureInfo.InvariantCulture
        da.Fill(dt)
        bs.DataSource = dt
        DataGridView2.DataSource = bs


        'ESCONDEMOS TODAS LAS COLUMNAS EXCEPTO LAS DESEADAS PARA EL USUARIO
        DataGridView2.Columns("id_ejecutado").Visible = False
        ' Columns are looked up by their SELECT alias, so renaming an alias in the query makes
        ' these lookups return Nothing and the property access throw.
        DataGridView2.Columns("id_previsto_a_fin").Visible = False
        DataGridView2.Columns("id_certificado").Visible = False
        DataGridView2.Columns("id_preciario").Visible = False

        DataGridView2.Columns("Linea").Width = 70
        DataGridView2.Columns("Descripcion").Width = 375
        DataGridView2.Columns("P_Unit").Width = 84
        DataGridView2.Columns("Cant_e").Width = 76
        DataGridView2.Columns("Total_e").Width = 100
        DataGridView2.Columns("Cant_pf").Width = 76
        DataGridView2.Columns("Total_pf").Width = 100
        DataGridView2.Columns("Cant_c").Width = 76
        DataGridView2.Columns("Total_c").Width = 100

        ' Each quantity and total pair shares one colour in both header and cells: a red tone for
        ' executed, orange for forecast and green for certified.
        DataGridView2.Columns("Cant_e").HeaderCell.Style.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Total_e").HeaderCell.Style.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Cant_pf").HeaderCell.Style.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Total_pf").HeaderCell.Style.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Cant_c").HeaderCell.Style.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Total_c").HeaderCell.Style.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))


        DataGridView2.Columns("Cant_e").DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Total_e").DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Cant_pf").DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Total_pf").DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Cant_c").DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridView2.Columns("Total_c").DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))


        DataGridView2.Columns("Cant_e").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Total_e").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Cant_pf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Total_pf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Cant_c").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("Total_c").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' C2 shows currency with two decimals in the current culture.
        DataGridView2.Columns("P_Unit").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("Total_e").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("Total_pf").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("Total_c").DefaultCellStyle.Format = "C2"
        DataGridView2.AllowUserToAddRows = False


        'Funcion para sumar TOTAL--------------------------------------------------------------------------------
        Dim TotalCant_e As Double = 0.00
        Dim TotalCant_pf As Double = 0.00
        Dim TotalCant_c As Double = 0.00
        ' Cells 4, 6 and 8 are Total_e, Total_pf and Total_c by their position in the SELECT, so
        ' these sums are money totals, not quantities. Reordering the query's columns changes what
        ' is summed.
        For Each fila As DataGridViewRow In DataGridView2.Rows
            TotalCant_e += (IIf(IsDBNull(fila.Cells(4).Value), 0, fila.Cells(4).Value))
            TotalCant_pf += (IIf(IsDBNull(fila.Cells(6).Value), 0, fila.Cells(6).Value))
            TotalCant_c += (IIf(IsDBNull(fila.Cells(8).Value), 0, fila.Cells(8).Value))

        Next
        ' Decimal.Parse receives the Double converted to text, and Format "N" then applies the
        ' current culture's grouping; for example, 1234.5 becomes 1,234.50 under en-US.
        TextBox13.Text = Format(Decimal.Parse(TotalCant_e), "N") & " €"
        TextBox14.Text = Format(Decimal.Parse(TotalCant_pf), "N") & " €"
        TextBox15.Text = Format(Decimal.Parse(TotalCant_c), "N") & " €"

        'FIN Visualizamos Tabla Previsiones -------------------------------------------------------------------------


        '--Visualizamos partes Produccion---------------------------------------------------------------------------------------------

        consulta_sql = "SELECT
    p.id_produccion,
	p.id_empleado,
IF(e.nombre_completo IS NULL, en.nombre_completo, e.nombre_completo) AS nombre_completo,
	p.fecha,
	SUM( p.hr ) AS hr,
	SUM(if(p.grabar_cliente='S', p.hcl,0)) AS hcl,
	t.tipo_hora,
	i.codigo_improd AS C_Impr,
    cc.tipo_m_obra,
	p.grabar_cliente as Grabar,
    cc.id_categoria_cliente,
    IF(p.trat_termico=1, 'T.T.', '') AS TT	
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not AND p.fecha_elimina IS NULL
	LEFT JOIN empleados AS e ON e.cod_empleado = p.id_empleado
	LEFT JOIN gstpr_prod_empleados_no_solvirel AS en ON en.id_empleado_no_solvirel = p.id_empleado
	LEFT JOIN gstpr_prod_tipo_hora AS t ON t.id_tipo_hora = p.id_tipohora
	LEFT JOIN gstpr_prod_codigo_improductivo AS i ON i.id_cod_improductivo = p.id_codigo_improductivo
	LEFT JOIN gstpr_prod_empleadosmeisa AS em ON em.id_empleados =  p.id_empleado or em.id_empleado_no_solvirel =  p.id_empleado
	LEFT JOIN gstpr_prod_categorias_clientes AS cc ON cc.id_categoria_cliente = em.Categoria_zalreto 
	WHERE n.fecha_eliminacion IS NULL AND n.id_not= " & n_ot & " AND em.obra_generica= " & id_obra_generica & " GROUP BY p.id_empleado, p.fecha, t.tipo_hora, i.codigo_improd ORDER BY p.fecha"

        ' Because the WHERE tests em.obra_generica, production rows without a matching
        ' gstpr_prod_empleadosmeisa row for this generic work are dropped despite the LEFT JOIN.
        ' hcl only counts rows with grabar_cliente = 'S', so other rows carry 0. The name falls
        ' back to gstpr_prod_empleados_no_solvirel when no employee matches.
        Dim con_1 As String = c.conectionString
        Dim da_1 As New MySqlDataAdapter
        Dim bs_1 As New BindingSource
        ' One row is produced per employee, date, hour type and unproductive code, with hr and hcl
        ' summed within each group.
        da_1 = New MySqlDataAdapter(consulta_sql, con_1)
        Dim comBuilder1 = New MySqlCommandBuilder(da_1)
        Dim dt_1 As New DataTable
        dt_1.Reset()
        dt_1.Locale = CultureInfo.InvariantCulture
        da_1.Fill(dt_1)
        bs_1.DataSource = dt_1
        DataGridView1.DataSource = bs_1


        'ESCONDEMOS TODAS LAS COLUMNAS EXCEPTO LAS DESEADAS PARA EL USUARIO
        DataGridView1.Columns("id_produccion").Visible = False
        DataGridView1.Columns("id_empleado").Visible = False
        DataGridView1.Columns("nombre_completo").Visible = True
        DataGridView1.Columns("fecha").Visible = True
        DataGridView1.Columns("hr").Visible = True
        DataGridView1.Columns("hcl").Visible = True
        DataGridView1.Columns("tipo_hora").Visible = True
        DataGridView1.Columns("C_Impr").Visible = True
        DataGridView1.Columns("tipo_m_obra").Visible = True
        DataGridView1.Columns("Grabar").Visible = True
        DataGridView1.Columns("id_categoria_cliente").Visible = False
        DataGridView1.Columns("id_empleado").Width = 75
        DataGridView1.Columns("nombre_completo").Width = 180
        DataGridView1.Columns("fecha").Width = 75
        DataGridView1.Columns("hr").Width = 40
        DataGridView1.Columns("hcl").Width = 40
        DataGridView1.Columns("tipo_hora").Width = 40
        DataGridView1.Columns("tipo_m_obra").Width = 50
        DataGridView1.Columns("C_Impr").Width = 50
        DataGridView1.Columns("Grabar").Width = 40

        ' nombre_completo, tipo_hora, C_Impr, fecha and Grabar are locked against editing in the
        ' grid.
        DataGridView1.Columns("nombre_completo").ReadOnly = True
        DataGridView1.Columns("tipo_hora").ReadOnly = True
        DataGridView1.Columns("C_Impr").ReadOnly = True
        DataGridView1.Columns("fecha").ReadOnly = True
        DataGridView1.Columns("Grabar").ReadOnly = True
        DataGridView1.AllowUserToAddRows = False
        Dim total_hr_pr As Double = 0
        Dim total_hcl_pr As Double = 0
        Dim total_hcl As Double = 0
        Dim hr_directo As Double = 0
        Dim hr_indirecto As Double = 0
        Dim hr_sin_grabar As Double = 0
        Dim hr_con_grabar As Double = 0

        ' Cell positions follow the SELECT: 4 is hr, 5 hcl, 6 tipo_hora, 7 C_Impr, 8 tipo_m_obra
        ' and 9 Grabar. So total_hr_pr accumulates the hcl of rows not marked Grabar = N, and
        ' total_hcl_pr accumulates hr.
        For Each fila As DataGridViewRow In DataGridView1.Rows
            total_hr_pr += (IIf(IsDBNull(fila.Cells(5).Value) Or fila.Cells(9).Value = "N", 0, fila.Cells(5).Value))
            total_hcl_pr += (IIf(IsDBNull(fila.Cells(4).Value), 0, fila.Cells(4).Value))
            ' total_hcl adds the hcl of rows that carry an unproductive code, that is, where
            ' C_Impr is not null.
            total_hcl += (IIf(IsDBNull(fila.Cells(7).Value), 0, fila.Cells(5).Value))
            ' The direct and indirect totals also add hcl, split by the tipo_m_obra text.
            ' Convert.ToString turns a null category into an empty string, so such rows add
            ' nothing.
            hr_directo += (IIf(Convert.ToString(fila.Cells(8).Value) = "Directo", fila.Cells(5).Value, 0))
            hr_indirecto += (IIf(Convert.ToString(fila.Cells(8).Value) = "Indirecto", fila.Cells(5).Value, 0))

            ' Among rows with Grabar = S, the split by tipo_hora N versus anything else starts
            ' only once the running total_hr_pr is non-zero. Example: a first row with hr 8, hcl
            ' 6, Grabar S, tipo_hora N and Directo gives total_hcl_pr 8, total_hr_pr 6, hr_directo
            ' 6 and hr_sin_grabar 6.
            If total_hr_pr <> 0 Then
                hr_sin_grabar += (IIf(fila.Cells(6).Value = "N" And fila.Cells(9).Value = "S", fila.Cells(5).Value, 0))
                hr_con_grabar += (IIf(fila.Cells(6).Value <> "N" And fila.Cells(9).Value = "S", fila.Cells(5).Value, 0))
            End If
        Next

        ' TextBox9 shows summed hr, then the summed hcl of rows not marked N. TextBox92 and
        ' TextBox91 are parsed back in the budget loop at the end, so they must be filled before
        ' it runs.
        TextBox9.Text = total_hcl_pr & " / " & total_hr_pr
        TextBox73.Text = hr_sin_grabar & " / " & hr_con_grabar
        TextBox82.Text = total_hcl
        TextBox92.Text = hr_directo
        TextBox91.Text = hr_indirecto

        '--FIN Visualizamos partes Produccion---------------------------------------------------------------------------------------------

        '-----------Visualizamos facturado y SubcontratacionesVinculadas---------------------
        consulta_sql = "SELECT
s.id_not,
	s.n_ot,
	s.orden,
	s.fecha,
	s.fecha_fin,
	s.certificacion,
	s.estado_norravex,
	s.hr,
	s.hcl,
	SUM( s.Total_c) as Total_c 
from(
SELECT
	n.id_not,
	n.n_ot,
	n.orden,
	n.fecha,
	n.fecha_fin,
	n.certificacion,
	n.estado_norravex,
	SUM(p.hr) AS hr,
	SUM(p.hcl) AS hcl,
	(c.cantidad * pc.precio_unitario) As Total_c
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	LEFT JOIN gstpr_prod_certificado AS c ON c.id_not = n.id_not AND c.fecha_eliminacion IS NULL
	LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_asunto = n.id_asunto And pc.id_preciario = c.linea
	WHERE n.fecha_eliminacion IS NULL AND n.n_ot = @n_ot AND p.fecha_elimina IS NULL AND n.id_asunto= " & asunto & " GROUP BY n.id_not, n.orden, pc.id_preciario) as s
	GROUP BY s.id_not"

        ' The query lists every record whose n_ot equals ComboBox5's text within the current
        ' asunto. The inner SELECT computes the certified amount per price line, quantity times
        ' unit price, alongside the hr and hcl sums, and the outer SELECT adds those amounts per
        ' id_not. Deleted production rows are excluded, while a record with no production rows
        ' still passes, because its joined p.fecha_elimina is NULL.
        Dim con_3 As String = c.conectionString
        Dim da_3 As New MySqlDataAdapter
        Dim bs_3 As New BindingSource
        da_3 = New MySqlDataAdapter(consulta_sql, con_3)
        ' This is bound to the combo's text, not its value, so matching is on the visible order
        ' number rather than the id used by the first two queries.
        da_3.SelectCommand.Parameters.AddWithValue("@n_ot", ComboBox5.Text)
        Dim comBuilder3 = New MySqlCommandBuilder(da_3)
        Dim dt_3 As New DataTable
        dt_3.Reset()
        dt_3.Locale = CultureInfo.InvariantCulture
        da_3.Fill(dt_3)
        bs_3.DataSource = dt_3
        DataGridView4.DataSource = bs_3
        Finally
        ' An exception from any fill still propagates after the connection closes, so the
        ' DataGridView4 layout below runs only when all three loads succeed.
        c.cerrarConexion()
        End Try


        ' These column names must match the outer SELECT's aliases of the third query.
        DataGridView4.Columns("id_not").Visible = False
        DataGridView4.Columns("n_ot").Visible = True
        DataGridView4.Columns("orden").Visible = True
        DataGridView4.Columns("fecha").Visible = True
        DataGridView4.Columns("fecha_fin").Visible = True
        DataGridView4.Columns("certificacion").Visible = True
        DataGridView4.Columns("estado_norravex").Visible = True
        DataGridView4.Columns("hr").Visible = True
        DataGridView4.Columns("hcl").Visible = True
        DataGridView4.Columns("Total_c").Visible = True

        DataGridView4.Columns("n_ot").Width = 100
        DataGridView4.Columns("orden").Width = 50
        DataGridView4.Columns("fecha").Width = 100
        DataGridView4.Columns("fecha_fin").Width = 100
        DataGridView4.Columns("certificacion").Width = 100
        DataGridView4.Columns("estado_norravex").Width = 100
        DataGridView4.Columns("hr").Width = 50
        DataGridView4.Columns("hcl").Width = 50
        DataGridView4.Columns("Total_c").Width = 100


        DataGridView4.Columns("id_not").ReadOnly = True
        DataGridView4.Columns("n_ot").ReadOnly = True
        DataGridView4.Columns("orden").ReadOnly = True
        DataGridView4.Columns("fecha").ReadOnly = True
        DataGridView4.Columns("fecha_fin").ReadOnly = True
        DataGridView4.Columns("certificacion").ReadOnly = True
        DataGridView4.Columns("estado_norravex").ReadOnly = True
        DataGridView4.Columns("hr").ReadOnly = True
        DataGridView4.Columns("hcl").ReadOnly = True
        DataGridView4.Columns("Total_c").ReadOnly = True
        DataGridView4.AllowUserToAddRows = False
        '---------------Fin Visualizamos facturado-------------

        '----llamamos a la funcion que saca las cantidades de Resumen de OT

        resumen_ot()

        ' One radio button in GroupBox5 must be checked: with none, FirstOrDefault returns Nothing
        ' and reading its Text throws. Its Text is passed as a selector to
        ' GetTotal_Horas_Preciario.
        Dim checkedButton = GroupBox5.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim consultas As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        TodosHoraspreciario = consultas.GetTotal_Horas_Preciario(n_ot, checkedButton.Text)
        ' When several rows come back, each iteration overwrites the same text boxes, so the last
        ' row's figures are shown; with no rows, the boxes keep their earlier contents.
        For Each row In TodosHoraspreciario.Rows
            TextBox87.Text = Format(Decimal.Parse(IIf(IsDBNull(row("m_od")), 0, row("m_od"))), "N")
            TextBox88.Text = Format(Decimal.Parse(IIf(IsDBNull(row("m_oi")), 0, row("m_oi"))), "N")
            ' Remaining hours are the budget minus the hcl-based direct and indirect totals in
            ' TextBox92 and TextBox91. For example, m_od 100 against hr_directo 120 gives -20.00,
            ' which is shown in red below, while zero or more is shown in blue. The values
            ' round-trip through text, so parsing relies on the current culture reading its own
            ' "N" output.
            TextBox89.Text = Format(Decimal.Subtract(Decimal.Parse(TextBox87.Text), Decimal.Parse(TextBox92.Text)), "N")
            TextBox93.Text = Format(Decimal.Subtract(Decimal.Parse(TextBox88.Text), Decimal.Parse(TextBox91.Text)), "N")
            If Format(Decimal.Parse(TextBox89.Text)) < 0 Then
                TextBox89.ForeColor = Color.Red
            Else
                TextBox89.ForeColor = Color.Blue
            End If
            If Format(Decimal.Parse(TextBox93.Text)) < 0 Then
                TextBox93.ForeColor = Color.Red
            Else
                TextBox93.ForeColor = Color.Blue
            End If
        Next

        ' A result of -1 hides Label71; any other value shows it.
        If consultas.GetsubcontratacionesVinculadas(n_ot) <> -1 Then
            Label71.Visible = True
        Else
            Label71.Visible = False
        End If
    End Sub

End Class
