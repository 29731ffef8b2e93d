' Loads a per-OT breakdown for the current matter (id_asunto_) into DataGridView1 and lays out its
' columns. Double-clicking a label chooses the query: Label3 runs consulta_sin_actividad, and any
' other label stores its caption in resumen_ and runs consulta, which turns that caption into a
' WHERE condition. Both queries nest three grouped subqueries so that executed, forecast and
' certified amounts are each summed per id_not. consulta also totals amounts and hours into text
' boxes. Double-clicking a cell in any of the three grids sends that row's first-cell id to
' Form_Produccion.ComboBox5, and Button55 passes the matter to Exportar for printing.
Imports MySqlConnector
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the query from the radio button checked in Panel24 and from resumen_, then refills
    ''' the shared table_desglose_ot and binds it. After that it arranges the grid and writes row
    ''' count, amount totals and hour totals into TextBox1–4, TextBox93 and TextBox97.
    ''' </summary>
    Private Sub consulta()
        Dim clases_conexion As Conexion = New Conexion()

        ' opc.Text is read below without a check, so one radio button in Panel24 must be checked
        ' before consulta runs.
        Dim opc As RadioButton = Panel24.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        Dim descripcion As String
        ' The fragment starts with a comma because it is spliced into the select list right after
        ' n.acta. The layout block further down tests the same caption, so both places must change
        ' together.
        If opc.Text = "Ver Descripción" Then
            descripcion = ", n.descripcion, n.tag, n.estado_ot "
        Else
            descripcion = ""
        End If

        ' importe_previsto is spliced in just before SUM(p.hr) and always yields a column aliased
        ' dias_sin_actividad, because the ORDER BY and the grid layout refer to that name. For the
        ' certificate-based cases it is a comparison on the row's importe_previsto column, so
        ' MySQL returns 1, 0 or NULL rather than a day count.
        Dim condicion, importe_previsto As String
        ' resumen_ comes straight from the clicked label's text, so each caption compared here
        ' must match a label caption exactly. TC keeps non-deleted OTs with no end date; TT keeps
        ' those that have one.
        If resumen_ = "TC" Then
            importe_previsto = "DATEDIFF(NOW() , MAX( p.fecha )) AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NULL "
        ElseIf resumen_ = "TT" Then
            importe_previsto = "DATEDIFF(NOW() , MAX( p.fecha )) AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL "
        ElseIf resumen_ = "No Certific." Then
            importe_previsto = "DATEDIFF(NOW() , MAX( p.fecha )) AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NULL "
        ElseIf resumen_ = "Certificadas" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            ' Certificate-based cases also require the OT to appear in at least one non-deleted
            ' line of gstpr_prod_certificado for the same matter.
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
c.id_not FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "En Acta" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            ' "En Acta" and "Pte. Acta" differ only in whether n.acta is set or NULL.
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NOT NULL AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "Pte. Acta" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NULL AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "En Prepar." Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            ' This case and the four after it filter on a literal estado_norravex value, which
            ' must match the stored text exactly, accents included.
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'En preparación' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "Rechazado" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Rechazado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "Pte. Acept." Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Pendiente de Aceptación' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "Aceptado" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Aceptado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "Terminado" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Terminado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        ElseIf resumen_ = "Ter. S/Acta" Then
            importe_previsto = "importe_previsto=0 AS dias_sin_actividad,"
            ' Same as "Terminado" but additionally requires n.acta to be NULL.
            condicion = "n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.acta IS NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Terminado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")"
        End If

        ' This connection is only opened and then closed in Finally. The adapter below is built
        ' from the connection string, so Fill opens and closes its own connection.
        If Not clases_conexion.isOpen() Then clases_conexion.abrirConexion()
        Try

            Dim sql As String = "SELECT
r.*,
SUM(c1.cantidad*p1.precio_unitario) AS certificado
FROM
(SELECT
q.*,
SUM(c2.cantidad*p2.precio_unitario) AS previsto
FROM (SELECT
	p.*,
	SUM(c3.cantidad*p3.precio_unitario) AS ejecutado
FROM(
SELECT 
n.id_not,
n.not_nueva,
n.fecha,
n.fecha_fin,
MAX( p.fecha ) AS ultimo_dia, " & importe_previsto & " SUM(p.hr) AS hr,
SUM(IF(p.grabar_cliente= 'S', p.hcl, 0)) AS hcl,
s.cod_supervisor,
n.certificacion,
n.acta " & descripcion & ",
sa.nombre_subasunto
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17)
LEFT JOIN gstpr_prod_supervisores AS s ON s.id_supervisor=n.id_supervisor
LEFT JOIN subasuntos AS sa ON sa.id_subasunto=n.id_subasunto
WHERE n.id_asunto= " & id_asunto_ & " AND " & condicion & " 
GROUP BY n.id_not) AS p
LEFT JOIN gstpr_prod_ejecutado AS c3 ON c3.id_not=p.id_not AND c3.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p3 ON p3.id_preciario=c3.linea
GROUP BY p.id_not) as q
LEFT JOIN gstpr_prod_previsto_a_fin AS c2 ON c2.id_not=q.id_not AND c2.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p2 ON p2.id_preciario=c2.linea
GROUP BY q.id_not) AS r
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=r.id_not AND c1.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea
GROUP BY r.id_not
ORDER BY dias_sin_actividad DESC"


            Dim source2 As String = clases_conexion.conectionString 'Devuelve la cadena de conexión
            Dim dataadapter = New MySqlDataAdapter()
            Dim bsource = New BindingSource()

            dataadapter = New MySqlDataAdapter(sql, source2)
            Dim commandbuilder = New MySqlCommandBuilder(dataadapter)
            ' Clear removes rows but keeps the column set, so repeated double-clicks do not pile
            ' up rows, and Fill repopulates the existing columns.
            table_desglose_ot.Clear()
            table_desglose_ot.Locale = Globalization.CultureInfo.InvariantCulture
            dataadapter.Fill(table_desglose_ot)
            bsource.DataSource = table_desglose_ot
            ' The grid autogenerates its columns from the SQL aliases, and everything below looks
            ' them up by those names. Renaming an alias in the query therefore means renaming it
            ' here too.
            DataGridView1.DataSource = bsource

        Finally
            'se cierra la conexión con la BBDD
            clases_conexion.cerrarConexion()
        End Try

        'FORMATO CELDAS
        'DIA DE ULTIMO ACTIVADAD = CUANDO SE ACTUALIZO DE ULTIMO LA LINEA REFERENTE
        'NUMERO DE DIAS SIN ACTIVIDAD = FECHA ACTUAL - DIA DE ULTIMO ACTIVIDAD

        If opc.Text = "Ver Descripción" Then
            ' Indices 15–17 put the description columns after certificado, which is 14.
            DataGridView1.Columns.Item("descripcion").DisplayIndex = 15
            DataGridView1.Columns.Item("tag").DisplayIndex = 16
            DataGridView1.Columns.Item("estado_ot").DisplayIndex = 17

            DataGridView1.Columns.Item("descripcion").Width = 250
            DataGridView1.Columns.Item("tag").Width = 60
            DataGridView1.Columns.Item("estado_ot").Width = 60

            DataGridView1.Columns.Item("descripcion").ReadOnly = True
            DataGridView1.Columns.Item("tag").ReadOnly = True
            DataGridView1.Columns.Item("estado_ot").ReadOnly = True
        End If

        ' Resulting display order: id, number, start, end, last day, idle days, hours, client
        ' hours, supervisor, certification, acta, sub-matter, then the three amounts.
        DataGridView1.Columns.Item("id_not").DisplayIndex = 0
        DataGridView1.Columns.Item("not_nueva").DisplayIndex = 1
        DataGridView1.Columns.Item("hr").DisplayIndex = 6
        DataGridView1.Columns.Item("hcl").DisplayIndex = 7
        DataGridView1.Columns.Item("fecha").DisplayIndex = 2
        DataGridView1.Columns.Item("fecha_fin").DisplayIndex = 3
        DataGridView1.Columns.Item("ultimo_dia").DisplayIndex = 4
        DataGridView1.Columns.Item("dias_sin_actividad").DisplayIndex = 5
        DataGridView1.Columns.Item("ejecutado").DisplayIndex = 12
        DataGridView1.Columns.Item("previsto").DisplayIndex = 13
        DataGridView1.Columns.Item("certificado").DisplayIndex = 14
        DataGridView1.Columns.Item("cod_supervisor").DisplayIndex = 8
        DataGridView1.Columns.Item("certificacion").DisplayIndex = 9
        DataGridView1.Columns.Item("acta").DisplayIndex = 10
        DataGridView1.Columns.Item("nombre_subasunto").DisplayIndex = 11

        ' id_not is hidden but stays first in the SELECT. The double-click handler reads Cells(0),
        ' which uses the column index, not DisplayIndex.
        DataGridView1.Columns.Item("id_not").Visible = False

        DataGridView1.Columns.Item("id_not").Width = 60
        DataGridView1.Columns.Item("not_nueva").Width = 60
        DataGridView1.Columns.Item("hr").Width = 45
        DataGridView1.Columns.Item("hcl").Width = 45
        DataGridView1.Columns.Item("fecha").Width = 75
        DataGridView1.Columns.Item("fecha_fin").Width = 75
        DataGridView1.Columns.Item("ultimo_dia").Width = 75
        DataGridView1.Columns.Item("dias_sin_actividad").Width = 50
        DataGridView1.Columns.Item("ejecutado").Width = 80
        DataGridView1.Columns.Item("previsto").Width = 80
        DataGridView1.Columns.Item("certificado").Width = 80

        ' cod_supervisor, certificacion and nombre_subasunto are not set read-only here and stay
        ' editable.
        DataGridView1.Columns.Item("id_not").ReadOnly = True
        DataGridView1.Columns.Item("not_nueva").ReadOnly = True
        DataGridView1.Columns.Item("hr").ReadOnly = True
        DataGridView1.Columns.Item("hcl").ReadOnly = True
        DataGridView1.Columns.Item("fecha").ReadOnly = True
        DataGridView1.Columns.Item("fecha_fin").ReadOnly = True
        DataGridView1.Columns.Item("ultimo_dia").ReadOnly = True
        DataGridView1.Columns.Item("dias_sin_actividad").ReadOnly = True
        DataGridView1.Columns.Item("ejecutado").ReadOnly = True
        DataGridView1.Columns.Item("previsto").ReadOnly = True
        DataGridView1.Columns.Item("certificado").ReadOnly = True
        DataGridView1.Columns.Item("acta").ReadOnly = True

        ' C2 shows the amounts as currency with two decimals.
        DataGridView1.Columns.Item("ejecutado").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns.Item("previsto").DefaultCellStyle.Format = "C2"
        DataGridView1.Columns.Item("certificado").DefaultCellStyle.Format = "C2"

        DataGridView1.Columns.Item("ejecutado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns.Item("previsto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns.Item("certificado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The new-row placeholder is switched off before counting, so TextBox1 shows only the data
        ' rows.
        DataGridView1.AllowUserToAddRows = False
        TextBox1.Text = DataGridView1.Rows.Count
        ' A Double assigned Nothing starts at 0, so each running total starts from zero.
        Dim suma_previsto As Double = Nothing
        Dim suma_ejecutado As Double = Nothing
        Dim suma_certificado As Double = Nothing
        Dim suma_hcl As Double = Nothing
        Dim suma_hr As Double = Nothing
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' NULL sums, which come from OTs with no matching lines, count as 0. For example, rows
            ' with 25, NULL and 40 give suma_ejecutado = 65.
            suma_ejecutado += IIf(IsDBNull(row.Cells("ejecutado").Value), 0, row.Cells("ejecutado").Value)
            suma_previsto += IIf(IsDBNull(row.Cells("previsto").Value), 0, row.Cells("previsto").Value)
            suma_certificado += IIf(IsDBNull(row.Cells("certificado").Value), 0, row.Cells("certificado").Value)
            suma_hr += IIf(IsDBNull(row.Cells("hr").Value), 0, row.Cells("hr").Value)
            suma_hcl += IIf(IsDBNull(row.Cells("hcl").Value), 0, row.Cells("hcl").Value)
        Next
        ' The Double goes through a string into Decimal.Parse using the current culture. "N" then
        ' formats it with group separators and two decimals, and " €" is appended.
        TextBox2.Text = Format(Decimal.Parse(suma_ejecutado), "N") + " €"
        TextBox3.Text = Format(Decimal.Parse(suma_previsto), "N") + " €"
        TextBox4.Text = Format(Decimal.Parse(suma_certificado), "N") + " €"
        TextBox93.Text = Format(Decimal.Parse(suma_hr), "N")
        TextBox97.Text = Format(Decimal.Parse(suma_hcl), "N")

    End Sub

    ''' <summary>
    ''' Lists the matter's OTs that have no end date and are not referenced by any non-deleted
    ''' certificate line. It uses its own local DataTable, shows n_ot instead of not_nueva, and sets
    ''' only widths and read-only flags. The amount and hour totals are not recomputed here, so
    ''' those text boxes keep the values from the last consulta.
    ''' </summary>
    Private Sub consulta_sin_actividad()
        Dim clases_conexion As Conexion = New Conexion()

        If Not clases_conexion.isOpen() Then clases_conexion.abrirConexion()
        Try

            ' Same nesting as in consulta, so each amount table is summed per OT without
            ' duplicating rows. Here hcl uses NULL instead of 0, so an OT with no client hours
            ' shows an empty cell.
            Dim sql As String = "SELECT
r.*,
SUM(c1.cantidad*p1.precio_unitario) AS certificado
FROM
(SELECT
q.*,
SUM(c2.cantidad*p2.precio_unitario) AS previsto
FROM (SELECT
	p.*,
	SUM(c3.cantidad*p3.precio_unitario) AS ejecutado
FROM(
SELECT 
n.id_not,
n.n_ot,
n.fecha,
n.fecha_fin,
MAX( p.fecha ) AS ultimo_dia,
DATEDIFF(NOW() , MAX( p.fecha )) AS dias_sin_actividad,
SUM(p.hr) AS hr,
SUM(IF(p.grabar_cliente= 'S',p.hcl, NULL)) AS hcl
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17)
WHERE (n.id_asunto= " & id_asunto_ & " AND n.fecha_fin IS NULL And n.id_not Not IN (SELECT 
            c.id_not
        From gstpr_prod_certificado As c
            Where c.fecha_eliminacion IS NULL AND c.asunto = " & id_asunto_ & ")) 
GROUP BY n.id_not) AS p
LEFT JOIN gstpr_prod_ejecutado AS c3 ON c3.id_not=p.id_not AND c3.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p3 ON p3.id_preciario=c3.linea
GROUP BY p.id_not) as q
LEFT JOIN gstpr_prod_previsto_a_fin AS c2 ON c2.id_not=q.id_not AND c2.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p2 ON p2.id_preciario=c2.linea
GROUP BY q.id_not) AS r
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=r.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea
GROUP BY r.id_not
ORDER BY dias_sin_actividad DESC"

            Dim source2 As String = clases_conexion.conectionString
            Dim dataadapter = New MySqlDataAdapter()
            Dim bsource = New BindingSource()

            dataadapter = New MySqlDataAdapter(sql, source2)
            Dim commandbuilder = New MySqlCommandBuilder(dataadapter)
            ' A fresh table on each call keeps this view separate from table_desglose_ot.
            Dim table As New DataTable
            'ESTA linea sirve para solucionar el problema de al introducir coma en vez de punto
            table.Locale = Globalization.CultureInfo.InvariantCulture
            dataadapter.Fill(table)
            bsource.DataSource = table
            DataGridView1.DataSource = bsource

        Finally
            'se cierra la conexión con la BBDD
            clases_conexion.cerrarConexion()
        End Try

        'DIA DE ULTIMO ACTIVADAD = CUANDO SE ACTUALIZO DE ULTIMO LA LINEA REFERENTE
        'NUMERO DE DIAS SIN ACTIVIDAD = FECHA ACTUAL - DIA DE ULTIMO ACTIVIDAD

        DataGridView1.Columns.Item("id_not").Visible = False

        ' id_not remains the first column, so the Cells(0) lookup in the double-click handler
        ' still gets the OT id.
        DataGridView1.Columns.Item("id_not").Width = 60
        DataGridView1.Columns.Item("n_ot").Width = 60
        DataGridView1.Columns.Item("hr").Width = 45
        DataGridView1.Columns.Item("hcl").Width = 45
        DataGridView1.Columns.Item("fecha").Width = 75
        DataGridView1.Columns.Item("fecha_fin").Width = 75
        DataGridView1.Columns.Item("ultimo_dia").Width = 75
        DataGridView1.Columns.Item("dias_sin_actividad").Width = 50
        DataGridView1.Columns.Item("ejecutado").Width = 80
        DataGridView1.Columns.Item("previsto").Width = 80
        DataGridView1.Columns.Item("certificado").Width = 80

        DataGridView1.Columns.Item("id_not").ReadOnly = True
        DataGridView1.Columns.Item("n_ot").ReadOnly = True
        DataGridView1.Columns.Item("hr").ReadOnly = True
        DataGridView1.Columns.Item("hcl").ReadOnly = True
        DataGridView1.Columns.Item("fecha").ReadOnly = True
        DataGridView1.Columns.Item("fecha_fin").ReadOnly = True
        DataGridView1.Columns.Item("ultimo_dia").ReadOnly = True
        DataGridView1.Columns.Item("dias_sin_actividad").ReadOnly = True
        DataGridView1.Columns.Item("ejecutado").ReadOnly = True
        DataGridView1.Columns.Item("previsto").ReadOnly = True
        DataGridView1.Columns.Item("certificado").ReadOnly = True

        DataGridView1.AllowUserToAddRows = False
        ' Counts rows after the placeholder row has been disabled.
        TextBox1.Text = DataGridView1.Rows.Count

    End Sub
    ''' <summary>
    ''' consulta filters by resumen_, which is set here to the clicked caption first.
    ''' </summary>
    Private Sub Seleccionar_label(sender As Object, e As EventArgs) Handles Label3.DoubleClick, Label34.DoubleClick, Label35.DoubleClick, Label46.DoubleClick, Label47.DoubleClick, Label48.DoubleClick, Label49.DoubleClick, Label28.DoubleClick, Label29.DoubleClick, Label24.DoubleClick, Label25.DoubleClick, Label22.DoubleClick, Label21.DoubleClick

        ' Label3 has its own query and clears the caption shown in Label2. Every other listed
        ' label selects a consulta filter by its text.
        If sender.name = "Label3" Then
            consulta_sin_actividad()
            Label2.Text = ""
        Else
            Label2.Text = sender.text
            resumen_ = sender.text
            consulta()
        End If

    End Sub


    ''' <summary>
    ''' The matter, the user id and the client id are passed to Exportar, which prints the OT
    ''' breakdown. Button11 is disabled after printing.
    ''' </summary>
    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        Dim exportador As Exportar
        exportador = New Exportar(id_asunto_, _auth_id, id_cliente)
        exportador.imprimir_Desglose_OT()
        Button11.Enabled = False

    End Sub


    ''' <summary>
    ''' Cells(0) is the hidden id_not column. Setting SelectedValue on Form_Produccion's ComboBox5
    ''' selects that OT in the production form.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Dim idnot As Integer
        idnot = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        Form_Produccion.ComboBox5.SelectedValue = idnot
    End Sub

    ''' <summary>
    ''' Same as the DataGridView1 handler, so this grid's first column must hold the OT id.
    ''' </summary>
    Private Sub DataGridView2_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentDoubleClick
        Dim idnot As Integer
        idnot = DataGridView2.Rows(e.RowIndex).Cells(0).Value
        Form_Produccion.ComboBox5.SelectedValue = idnot
    End Sub

    ''' <summary>
    ''' Same as the DataGridView1 handler, so this grid's first column must hold the OT id.
    ''' </summary>
    Private Sub DataGridView3_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellContentDoubleClick
        Dim idnot As Integer
        idnot = DataGridView3.Rows(e.RowIndex).Cells(0).Value
        Form_Produccion.ComboBox5.SelectedValue = idnot
    End Sub


End Class
