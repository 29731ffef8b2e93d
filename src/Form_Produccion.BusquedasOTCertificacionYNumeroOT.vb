' Searches and bulk-edits the work orders (gstpr_prod_not rows) of the current asunto for a
' production form. Four search routines each run a grouped query that adds production hours and a
' certified amount per order, fill a new DataTable, bind it to DataGridView4 through a
' BindingSource, and then set each column's visibility, width and read-only flag; double-clicks on
' labels, a text box or a combo box start them. Three button handlers change stored orders: two
' give certification numbers or end dates to every type 9 order whose date lies between
' DateTimePicker3 and DateTimePicker4, and one renames the order chosen in ComboBox5 and rebinds
' the order combo boxes. Parameterized updates go through ejecutar_comando, which opens its own
' connection from the Conexion's connection string.
Imports MySqlConnector
Imports System
Imports System.Data
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lists orders whose tag contains the text of TextBox74, wrapped as "%text%" so "ab" matches
    ''' any tag holding "ab". The Conexion is opened and closed around the fill, but the adapter
    ''' connects on its own from the connection string.
    ''' </summary>
    Private Sub buscar_ot_tag()
        Dim c As New Conexion
        '----con el client di he manager clase conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        ' Inner query: one row per order with hr and hcl summed over its production rows, and
        ' Total_c from a correlated subquery adding cantidad * precio_unitario for each undeleted
        ' certified line, priced from the preciario row of the same asunto whose id_preciario
        ' equals the line. A line of 3 at 12.5 adds 37.5; a line with no price row gives NULL and
        ' SUM skips it. An order with no production rows still passes p.fecha_elimina IS NULL,
        ' since the joined columns are NULL, and shows NULL hours. asunto is put into the text;
        ' the tag goes in as a parameter.
        Dim sql As String = "SELECT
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
	(SELECT SUM(c.cantidad * pc.precio_unitario) FROM gstpr_prod_certificado AS c
	LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_asunto = n.id_asunto And pc.id_preciario = c.linea
	WHERE c.id_not = n.id_not AND c.fecha_eliminacion IS NULL) As Total_c
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	WHERE n.id_asunto = " & asunto & " AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND n.tag LIKE @tag GROUP BY n.id_not, n.orden) as s
	GROUP BY s.id_not"
        Dim dbProvider As String = c.conectionString
        Dim adapter As New MySqlConnector.MySqlDataAdapter
        Dim bindingSource As New BindingSource
        adapter = New MySqlDataAdapter(sql, dbProvider)
        adapter.SelectCommand.Parameters.AddWithValue("@tag", "%" & TextBox74.Text & "%")
        Dim builder As MySqlCommandBuilder = New MySqlCommandBuilder(adapter)
        Dim table As DataTable = New DataTable()
        table.Reset()
        ' Invariant culture keeps the table's sorting and filtering independent of the user's
        ' regional settings.
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table)
        bindingSource.DataSource = table
        DataGridView4.DataSource = bindingSource
        c.cerrarConexion()
        ' Columns are generated when the grid is bound, so these settings must follow the
        ' DataSource assignment, and each name must match a query alias or the lookup returns
        ' Nothing and the property set throws.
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

        ' Hides the blank new-row line so the result list cannot be extended by hand.
        DataGridView4.AllowUserToAddRows = False
    End Sub
    Private Sub Label54_DoubleClick(sender As Object, e As EventArgs) Handles Label54.DoubleClick
        buscar_ot_tag()
    End Sub

    ''' <summary>
    ''' Same search as buscar_ot_tag but on the description, adding a 200-wide descripcion column.
    ''' The text comes from TextBox12 if it is visible, else from ComboBox7 if that is visible.
    ''' </summary>
    Private Sub buscar_ot_descripcion()
        Dim c As New Conexion
        '----con el client di he manager clase conexion
        Dim descripcion As String
        If TextBox12.Visible = True Then
            descripcion = TextBox12.Text
        ElseIf ComboBox7.Visible = True Then
            descripcion = ComboBox7.Text
        End If
        If c.isOpen = False Then
            c.abrirConexion()

        End If

        Dim sql As String = "SELECT
    s.id_not,
	s.n_ot,
	s.orden,
	s.fecha,
	s.fecha_fin,
	s.certificacion,
	s.estado_norravex,
	s.hr,
	s.hcl,
	SUM( s.Total_c) as Total_c,
    s.descripcion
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
	(SELECT SUM(c.cantidad * pc.precio_unitario) FROM gstpr_prod_certificado AS c
	LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_asunto = n.id_asunto And pc.id_preciario = c.linea
	WHERE c.id_not = n.id_not AND c.fecha_eliminacion IS NULL) As Total_c,
    n.descripcion
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	WHERE n.id_asunto = " & asunto & " AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND n.descripcion LIKE @descripcion GROUP BY n.id_not, n.orden) as s
	GROUP BY s.id_not"


        Dim dbProvider As String = c.conectionString
        Dim adapter As New MySqlConnector.MySqlDataAdapter
        Dim bindingSource As New BindingSource
        adapter = New MySqlDataAdapter(sql, dbProvider)
        adapter.SelectCommand.Parameters.AddWithValue("@descripcion", "%" & descripcion & "%")
        Dim builder As MySqlCommandBuilder = New MySqlCommandBuilder(adapter)
        Dim table As DataTable = New DataTable()
        table.Reset()
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table)
        bindingSource.DataSource = table
        DataGridView4.DataSource = bindingSource
        c.cerrarConexion()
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
        DataGridView4.Columns("descripcion").Visible = True

        DataGridView4.Columns("n_ot").Width = 100
        DataGridView4.Columns("orden").Width = 50
        DataGridView4.Columns("fecha").Width = 100
        DataGridView4.Columns("fecha_fin").Width = 100
        DataGridView4.Columns("certificacion").Width = 100
        DataGridView4.Columns("estado_norravex").Width = 100
        DataGridView4.Columns("hr").Width = 50
        DataGridView4.Columns("hcl").Width = 50
        DataGridView4.Columns("Total_c").Width = 100
        DataGridView4.Columns("descripcion").Width = 200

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
        DataGridView4.Columns("descripcion").ReadOnly = True

        DataGridView4.AllowUserToAddRows = False
    End Sub

    Private Sub Textbox12_DoubleClick(sender As Object, e As EventArgs) Handles TextBox12.DoubleClick
        buscar_ot_descripcion()
    End Sub

    Private Sub Combobox7_DoubleClick(sender As Object, e As EventArgs) Handles ComboBox7.DoubleClick
        buscar_ot_descripcion()
    End Sub
    ''' <summary>
    ''' Lists orders whose supervisor code equals the text of TextBox78 exactly, with no wildcards.
    ''' </summary>
    Private Sub buscar_ot_supervisor()
        Dim c As New Conexion
        '----con el client di he manager clase conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        ' The filter sits in the outer query: the inner query carries n.id_supervisor, the outer
        ' one joins the supervisor table on it and keeps rows whose cod_supervisor matches, so
        ' orders with no supervisor drop out although the join is a LEFT JOIN.
        Dim sql As String = "SELECT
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
	(SELECT SUM(c.cantidad * pc.precio_unitario) FROM gstpr_prod_certificado AS c
	LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_asunto = n.id_asunto And pc.id_preciario = c.linea
	WHERE c.id_not = n.id_not AND c.fecha_eliminacion IS NULL) As Total_c,
	n.id_supervisor
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	WHERE n.id_asunto = " & asunto & " AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL GROUP BY n.id_not, n.orden) as s
    LEFT JOIN gstpr_prod_supervisores AS sp ON sp.id_supervisor = s.id_supervisor
    WHERE sp.cod_supervisor= @cod_supervisor GROUP BY s.id_not"


        Dim dbProvider As String = c.conectionString
        Dim adapter As New MySqlConnector.MySqlDataAdapter
        Dim bindingSource As New BindingSource
        adapter = New MySqlDataAdapter(sql, dbProvider)
        adapter.SelectCommand.Parameters.AddWithValue("@cod_supervisor", TextBox78.Text)
        Dim builder As MySqlCommandBuilder = New MySqlCommandBuilder(adapter)
        Dim table As DataTable = New DataTable()
        table.Reset()
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table)
        bindingSource.DataSource = table
        ' The connection is closed before binding here; the table is already filled, so the order
        ' against the other searches does not matter.
        c.cerrarConexion()
        DataGridView4.DataSource = bindingSource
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

    End Sub

    Private Sub Label64_DoubleClick(sender As Object, e As EventArgs) Handles Label64.DoubleClick
        buscar_ot_supervisor()
    End Sub

    ''' <summary>
    ''' Lists orders with production rows recorded for the team leader selected in ComboBox1, using
    ''' a single-level query.
    ''' </summary>
    Private Sub buscar_ot_jefe_equipo()
        Dim c As New Conexion
        '----con el client di he manager clase conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        ' The filter on p.id_jefeequipo acts on production rows, so hr and hcl add up only that
        ' leader's hours, and orders without production rows are left out because their
        ' id_jefeequipo is NULL. Total_c still covers every certified line of the order. The extra
        ' id_supervisor column gets no settings below, so it keeps its default visibility and
        ' width.
        Dim sql As String = "SELECT
	n.id_not,
	n.n_ot,
	n.orden,
	n.fecha,
	n.fecha_fin,
	n.certificacion,
	n.estado_norravex,
	SUM(p.hr) AS hr,
	SUM(p.hcl) AS hcl,
	(SELECT SUM(c.cantidad * pc.precio_unitario) FROM gstpr_prod_certificado AS c
	LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_asunto = n.id_asunto And pc.id_preciario = c.linea
	WHERE c.id_not = n.id_not AND c.fecha_eliminacion IS NULL) As Total_c,
	n.id_supervisor
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	WHERE n.id_asunto = " & asunto & " AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND p.id_jefeequipo = @id_jefeequipo GROUP BY n.id_not, n.orden"
        Dim dbProvider As String = c.conectionString
        Dim adapter As New MySqlConnector.MySqlDataAdapter
        Dim bindingSource As New BindingSource
        adapter = New MySqlDataAdapter(sql, dbProvider)
        adapter.SelectCommand.Parameters.AddWithValue("@id_jefeequipo", ComboBox1.SelectedValue)
        Dim builder As MySqlCommandBuilder = New MySqlCommandBuilder(adapter)
        Dim table As DataTable = New DataTable()
        table.Reset()
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table)
        bindingSource.DataSource = table
        DataGridView4.DataSource = bindingSource
        c.cerrarConexion()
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
    End Sub

    Private Sub Label3_DoubleClick(sender As Object, e As EventArgs) Handles Label3.DoubleClick
        buscar_ot_jefe_equipo()
    End Sub

    ''' <summary>
    ''' Reads the executed quantities of one fixed linea and id_not in date order and builds a text
    ''' of "date, quantity" lines separated by vbCr under a FECHA, CANTIDAD header.
    ''' </summary>
    Private Sub tooltip_ejecutado_fecha()
        Dim c As New Conexion
        Dim linea As Integer = 888
        Dim id_not As Integer = 31922
        'creamos un string el cual llenamos con un array.
        Dim ShowInTotal As String = Nothing
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim sql0 As String = "SELECT e.fecha, e.cantidad FROM gstpr_prod_ejecutado AS e
WHERE e.linea = " & linea & " AND e.id_not= " & id_not & " ORDER BY e.fecha"

        Dim cmd0 As New MySqlDataAdapter(sql0, c.conexion)

        ' tabla15 is a shared field; clearing it first keeps rows from an earlier fill from being
        ' appended to this result.
        tabla15.Clear()
        cmd0.Fill(tabla15)
        c.cerrarConexion()

        'Creamos la cabecera
        ShowInTotal = String.Format("{0}, {1}", "FECHA", "CANTIDAD") & vbCr
        Dim fecha As DateTime
        Dim cantidad As String
        'llenamos el array con los indicadores
        For Each row0 In tabla15.Rows
            ' Assigning to a DateTime fails on a NULL fecha; a row with quantity 5 adds "<short
            ' date>, 5".
            fecha = row0("fecha")
            cantidad = row0("cantidad")
            ShowInTotal = ShowInTotal & String.Format("{0}, {1}", fecha.ToShortDateString, cantidad) & vbCr
        Next
    End Sub


    ''' <summary>
    ''' After a Yes, numbers every undeleted type 9 order of the asunto dated inside the picker
    ''' range with the text of TextBox77 plus "-" and a counter from 1. With "C12" and three orders
    ''' the values are C12-1, C12-2 and C12-3.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Dim c As New Conexion
        Dim ejecutar As DialogResult = MsgBox("Va a poner numero de certificación al preventivo seleccionado. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel)
        If ejecutar = System.Windows.Forms.DialogResult.Yes Then
            Dim tabla As New DataTable

            ' Builds yyyy-MM-dd strings into shared fields; Format(..., "00") pads, so month 3 and
            ' day 7 give "-03-07". Both bounds are inclusive in the query below.
            fecha_inicio_preventivo = DateTimePicker3.Value.Year & "-" & Format(DateTimePicker3.Value.Month, "00") & "-" & Format(DateTimePicker3.Value.Day, "00")
            fecha_fin_preventivo = DateTimePicker4.Value.Year & "-" & Format(DateTimePicker4.Value.Month, "00") & "-" & Format(DateTimePicker4.Value.Day, "00")

            If c.isOpen = False Then
                c.abrirConexion()
            End If

            ' The query has no ORDER BY, so the counter follows whatever row order the server
            ' returns. The LEFT JOIN with p.fecha_elimina IS NULL keeps orders with no production
            ' rows.
            Dim sql As String = "SELECT n.id_not, n.n_ot, n.orden, n.fecha_fin, sum(p.hcl) as hcl FROM gstpr_prod_not AS n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not 
WHERE n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.id_asunto = " & asunto & " AND n.fecha >= '" & fecha_inicio_preventivo & "' AND n.fecha <= '" & fecha_fin_preventivo & "' AND n.id_tipo_not = 9
GROUP BY n.id_not"

            Dim cmd As New MySqlDataAdapter(sql, c.conexion)

            cmd.Fill(tabla)

            c.cerrarConexion()

            Dim certificacion As String
            Dim id_not As Integer
            Dim contador As Integer = 1
            If c.isOpen = False Then
                c.abrirConexion()

            End If
            For Each row In tabla.Rows

                certificacion = TextBox77.Text & "-" & contador
                id_not = row("id_not")


                Dim sqlU As String = "UPDATE gstpr_prod_not SET certificacion= @certificacion WHERE id_not = @id_not"
                ' Each update opens its own connection inside ejecutar_comando, so the Conexion
                ' opened just above is not what runs them. There is no transaction: an exception
                ' stops the loop and keeps the numbers already written.
                ejecutar_comando(c, sqlU, New MySqlParameter("@certificacion", certificacion), New MySqlParameter("@id_not", id_not))

                contador = contador + 1
            Next

            c.cerrarConexion()
            ' certificacion holds the last value written and contador - 1 the count, so three
            ' orders report up to 3. With no rows, certificacion is Nothing and the count shows 0.
            MsgBox("Se ha puesto numero de certificacion " & certificacion & " desde la 1 hasta la " & (contador - 1))
        End If
    End Sub
    ''' <summary>
    ''' After a Yes, writes the date of DateTimePicker4 as fecha_fin of the same set of type 9
    ''' orders in the picker range that Button22 numbers.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim c As New Conexion
        Dim ejecutar As DialogResult = MsgBox("Va a poner fecha de fin al preventivo seleccionado. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel)
        If ejecutar = System.Windows.Forms.DialogResult.Yes Then
            Dim year As String = DateTimePicker4.Value.Year
            Dim Mes As String = Format(DateTimePicker4.Value.Month, "00")
            Dim dia As String = Format(DateTimePicker4.Value.Day, "00")
            ' fecha_parterepsol ends up equal to fecha_fin_preventivo, since both come from
            ' DateTimePicker4 with the same padding.
            fecha_parterepsol = year & "-" & Mes & "-" & dia
            Dim tabla As New DataTable
            fecha_inicio_preventivo = DateTimePicker3.Value.Year & "-" & Format(DateTimePicker3.Value.Month, "00") & "-" & Format(DateTimePicker3.Value.Day, "00")
            fecha_fin_preventivo = DateTimePicker4.Value.Year & "-" & Format(DateTimePicker4.Value.Month, "00") & "-" & Format(DateTimePicker4.Value.Day, "00")
            If c.isOpen = False Then
                c.abrirConexion()
            End If

            Dim sql As String = "SELECT n.id_not, n.n_ot, n.orden, n.fecha_fin, sum(p.hcl) as hcl FROM gstpr_prod_not AS n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not 
WHERE n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.id_asunto = " & asunto & " AND n.fecha >= '" & fecha_inicio_preventivo & "' AND n.fecha <= '" & fecha_fin_preventivo & "' AND n.id_tipo_not = 9
GROUP BY n.id_not"

            Dim cmd As New MySqlDataAdapter(sql, c.conexion)

            cmd.Fill(tabla)

            Dim id_not As Integer

            For Each row In tabla.Rows

                id_not = row("id_not")


                ' Values are put into the text and run through the Conexion's manipuladorDatos on
                ' the connection kept open since the fill; each order is updated on its own, with
                ' no transaction.
                Dim sqlU As String = "UPDATE gstpr_prod_not SET fecha_fin= '" & fecha_parterepsol & "' WHERE id_not = " & id_not
                c.manipuladorDatos(sqlU)

            Next

            c.cerrarConexion()
            MsgBox("Se ha puesto fedha de fin a todas las OT´s con fecha de inicio en el periodo comprendido entre " & fecha_inicio_preventivo & " y " & fecha_fin_preventivo)
        End If
    End Sub

    ''' <summary>
    ''' Renames the order selected in ComboBox5; its id is read first so the selection can be
    ''' restored after the rebinding below.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Dim c As New Conexion
        Dim id_not As Integer = ComboBox5.SelectedValue
        If c.isOpen = False Then
            c.abrirConexion()

        End If

        ' "x" is the default answer, and returning it unchanged is the only way to skip the
        ' update.
        Dim nueva_ot As String = InputBox("Introduce número de OT correcto", "MODIFICAR Nº OT", "x")

        If nueva_ot <> "x" Then
            Dim RESPUESTA As DialogResult = MsgBox("Es este el número correcto de OT (" & nueva_ot & ")", MsgBoxStyle.YesNoCancel, "MODIFICAR Nº OT")
            If RESPUESTA = System.Windows.Forms.DialogResult.Yes Then

                Dim sql0 As String = "UPDATE gstpr_prod_not SET n_ot= @n_ot, not_nueva= @not_nueva WHERE id_not= @id_not"

                ' not_nueva joins the new number with TextBox1's text, so "4500" and "7" store
                ' "4500-7".
                ejecutar_comando(c, sql0, New MySqlParameter("@n_ot", nueva_ot), New MySqlParameter("@not_nueva", nueva_ot & "-" & TextBox1.Text), New MySqlParameter("@id_not", id_not))


                ' Reloads both order lists so the combo boxes show the new number.
                Dim c0 As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
                todosnot = c0.GetNot
                todosnotNueva = c0.GetNot_nueva

                ' The handler is detached while the data sources change, so rebinding does not
                ' fire ComboBox5_SelectedIndexChanged for intermediate selections. It is attached
                ' again before SelectedValue is restored, so restoring the chosen order does fire
                ' it.
                RemoveHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
                ComboBox5.DataSource = todosnot
                ComboBox5.DisplayMember = "nombre"
                ComboBox5.ValueMember = "codigo"

                ComboBox4.DataSource = todosnotNueva
                ComboBox4.DisplayMember = "nombre"
                ComboBox4.ValueMember = "codigo"
                AddHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged

                ComboBox5.SelectedValue = id_not
            End If
        End If
        c.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Runs one non-query statement on a new connection built from c's connection string, so it
    ''' does not depend on whether c is open. The Using blocks dispose of the command and the
    ''' connection even when ExecuteNonQuery throws, and the exception reaches the caller. Callers
    ''' pass new MySqlParameter objects on each call, as a parameter can belong to only one
    ''' command's collection.
    ''' </summary>
    Private Sub ejecutar_comando(c As Conexion, sql As String, ParamArray parametros As MySqlParameter())
        Using cn As New MySqlConnection(c.conectionString)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.Parameters.AddRange(parametros)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
