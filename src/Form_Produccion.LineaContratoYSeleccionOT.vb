' Handles the contract-line and work-order part of a production form. Choosing a price-list line
' loads its price, unit and estimate fields and computes the line total, and changing the quantity
' recomputes that total. The add button stores an executed line for the checked subject. Choosing
' a work-order number finds its active record with the highest order, refreshes dependent data and
' reloads the contract-line combo. Editing the order box checks the value against that maximum.
' Each query opens and closes its own Conexion. The shared p1 flag, and handlers detached around
' programmatic updates, stop TextBox1 and ComboBox5 from retriggering each other's lookups.
Imports System.ComponentModel
Imports MySqlConnector
Imports Renci.SshNet.Messages.Authentication
Imports System.Data.Common


Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the selected price-list row into the price, estimate and unit fields and sets the
    ''' quantity to 1. If no row matches, precio_unitario keeps its default 0, so the fields are
    ''' still filled. Only a NULL price, read as -1, skips the update.
    ''' </summary>
    Private Sub ComboBox12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox12.SelectedIndexChanged
        Dim con As New Conexion
        Dim precio_unitario As Double
        Dim unidad As String
        Dim cat As Double
        Dim dc As Double

        If con.isOpen = False Then
            con.abrirConexion()
        End If


        ' When the combo has no selected value, -1 is placed in the WHERE clause as the id.
        Dim cadena As String =
            "SELECT p.precio_unitario, p.unidad, tiempo_estimado_dorranix AS m_od, cuenta_equipos_dorranix as m_oi FROM gstpr_prod_preciario AS p
WHERE p.id_preciario= " & IIf(IsNothing(ComboBox12.SelectedValue), -1, ComboBox12.SelectedValue)


        Dim reader1 As MySqlDataReader
        reader1 = con.consulta(cadena)

        ' If several rows came back, the values of the last one read would be kept.
        While reader1.Read
            precio_unitario = IIf(IsDBNull(reader1("precio_unitario")), -1, reader1("precio_unitario"))
            unidad = IIf(IsDBNull(reader1("unidad")), "__", reader1("unidad"))
            cat = IIf(IsDBNull(reader1("m_od")), 0, reader1("m_od"))
            dc = IIf(IsDBNull(reader1("m_oi")), 0, reader1("m_oi"))
        End While

        reader1.Close()

        con.cerrarConexion()
        If precio_unitario <> -1 Then
            Me.NumericUpDown7.Text = 1
            Me.TextBox7.Text = precio_unitario
            Me.TextBox90.Text = cat
            Me.TextBox86.Text = dc
            ' Total is quantity × unit price, formatted with at least three integer digits and two
            ' decimals. For example, 1 × 12.5 shows as 012.50 followed by the euro sign, using the
            ' current culture's decimal separator.
            TextBox11.Text = Format(Decimal.Parse(Decimal.Parse(NumericUpDown7.Text) * Decimal.Parse(precio_unitario.ToString)), "000.00 €")
            Label74.Text = "(" & unidad & ")"
        End If


    End Sub

    Private Sub NumericUpDown7_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown7.ValueChanged
        ' Dots become commas before parsing, so Decimal.Parse here depends on a culture whose
        ' decimal separator is the comma.
        NumericUpDown7.Text = NumericUpDown7.Text.Replace(".", ",")

        ' An empty quantity counts as 1 and an empty price as 0, so the total shows 000.00 until a
        ' line is chosen.
        Dim cantidad As Double = IIf(NumericUpDown7.Text = "", 1, Decimal.Parse(NumericUpDown7.Text))
        TextBox11.Text = Format(Decimal.Parse(Decimal.Parse(cantidad.ToString) * Decimal.Parse(IIf(TextBox7.Text = "", 0, TextBox7.Text))), "000.00 €")
    End Sub

    ''' <summary>
    ''' Saves one executed contract line. It needs a checked subject radio button in Panel1, a
    ''' contract line, a date and a work order, and shows a message and stops at the first one
    ''' missing.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim con As New Conexion
        Dim checked_button As System.Windows.Forms.RadioButton = Panel1.Controls.OfType(Of System.Windows.Forms.RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim sql As String = ""

        Dim reader1 As MySqlDataReader

        If checked_button Is Nothing Then
            MsgBox("Falta introducir asunto")
            Return
        End If

        If con.isOpen = False Then
            con.abrirConexion()
        End If

        Dim id_asunto As Integer

        ' The subject id is found from the radio button's caption, escaped with
        ' MySqlHelper.EscapeString. If no row matches, id_asunto stays 0.
        sql = "SELECT id_asunto FROM asuntos WHERE asunto= '" & MySqlHelper.EscapeString(checked_button.Text) & "'"
        Dim adaptador As New MySqlDataAdapter(sql, con.conexion)
        reader1 = con.consulta(sql)
        While reader1.Read
            id_asunto = reader1("id_asunto")
        End While
        reader1.Close()

        'datos de base de datos que tienen que ver con el asunto en curso
        Dim id_cod_preciario As Integer = ComboBox12.SelectedValue
        ' The quantity text is converted to Double under the current culture. This happens before
        ' the empty-field checks below.
        Dim CANTIDAD As Double = NumericUpDown7.Text
        Dim FECHA As Date = DateTimePicker1.Value
        Dim id_not As Integer = ComboBox5.SelectedValue


        'Comprobar todas las condiciones
        If checked_button.Text = "" Then
            MsgBox("Falta introducir asunto")
            Return
        ElseIf ComboBox12.Text = "" Then
            MsgBox("Falta introducir linea de contrato")
            Return
        ElseIf DateTimePicker1.Text = "" Then
            MsgBox("seleccione una fecha")
            Return
        ElseIf ComboBox5.Text = "" Then
            MsgBox("Falta introducir n_ot")
            Return
        End If


        ' The quantity's comma is turned back into a dot for the SQL literal. The date is sent as
        ' the short date string and parsed with '%d/%m/%Y', so the culture's short date must be
        ' day/month/year.
        Dim sql1 As String =
            "INSERT INTO gstpr_prod_ejecutado (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & id_asunto & ", " & id_cod_preciario & ", " & CANTIDAD.ToString.Replace(",", ".") & ", STR_TO_DATE('" & FECHA.ToShortDateString & "', '%d/%m/%Y'), " & id_not & ")"
        con.manipuladorDatos(sql1)
        ' The work-order id is read before the connection closes, then passed to actualizar_not to
        ' refresh that order's data.
        Dim id_not_comprobar As Integer = ComboBox5.SelectedValue
        con.cerrarConexion()

        actualizar_not(id_not_comprobar)
        MsgBox("Se ha añadido una linea de contrato")


    End Sub

    ''' <summary>
    ''' The guarded block runs only when p1 is not 1. TextBox1_TextChanged sets p1 to 1 before it
    ''' sets SelectedValue, so the lookup here is skipped for changes that handler makes.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        Dim con As New Conexion
        Dim reader1 As MySqlDataReader
        Dim id_not As Integer = -1
        If p1 <> 1 And ComboBox5.Text <> "" Then


            ' A pending id in id_not_nuevo_alta_ is selected once and then reset to -1, so it
            ' applies only to the next selection.
            If id_not_nuevo_alta_ <> -1 Then
                ComboBox5.SelectedValue = id_not_nuevo_alta_
            End If

            id_not_nuevo_alta_ = -1

            If con.isOpen = False Then
                con.abrirConexion()
            End If


            ' Gets the highest active order for this work-order number within the current subject.
            Dim sql As String = "SELECT id_not, MAX(orden) as orden FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot= '" & MySqlHelper.EscapeString(ComboBox5.Text) & "' AND id_asunto= " & asunto
            Dim adaptador As New MySqlDataAdapter(sql, con.conexion)

            reader1 = con.consulta(sql)

            While reader1.Read
                ' TextBox1's handler is detached while the order is written, so its max-order
                ' check and lookup do not run. A NULL maximum shows as 1.
                RemoveHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                TextBox1.Text = IIf(IsDBNull(reader1("orden")), 1, reader1("orden"))
                AddHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
            End While
            reader1.Close()

            ' Resolves the id_not of the record with that number and order. If no row matches,
            ' id_not stays -1.
            Dim sql2 As String = "SELECT id_not FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot= '" & MySqlHelper.EscapeString(ComboBox5.Text) & "' AND orden= '" & MySqlHelper.EscapeString(TextBox1.Text) & "' AND id_asunto= " & asunto
            Dim adaptador2 As New MySqlDataAdapter(sql2, con.conexion)

            'ESTO IRIA PARA COGER EL ULTIMO ORDEN
            reader1 = con.consulta(sql2)

            While reader1.Read
                id_not = reader1("id_not")
            End While

            reader1.Close()
            con.cerrarConexion()

            ' The handler is detached so that selecting the resolved id does not run this method
            ' again.
            RemoveHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
            ComboBox5.SelectedValue = id_not
            AddHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged

            actualizar_not(id_not)


            'SELECCIONAR LINEAS DE CONTRATO DE FORMA AUTOMATICA, Selecciona las lineas de contrato.

            Dim Consultas_Form_Produccion As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)

            ' Contract lines are reloaded for the selected date and the price-list end date from
            ' fecha_valor_preciario, then bound with codigo as the value.
            Dim fecha_consulta As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
            Dim fecha_valor_preciario As String = Me.fecha_valor_preciario(id_not, fecha_consulta)

            todoslineaContrato = Consultas_Form_Produccion.GetLineasContrato(id_not, fecha_consulta, fecha_valor_preciario)

            actualizar_lineas_preciario_coruña(asunto)

            ComboBox12.DataSource = todoslineaContrato
            ComboBox12.DisplayMember = "nombre"
            ComboBox12.ValueMember = "codigo"
            ComboBox12.ResetText()


            p1 = 0
        End If


        ' This runs even when the guard skipped the block. In that case id_not is still -1 when it
        ' reaches documentacion_ot and comprobar_hora_firma_permisos.
        CheckBox1.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox7.Checked = False
        CheckBox24.Checked = False

        documentacion_ot(id_not)
        comprobar_hora_firma_permisos(id_not, DateTimePicker1.Value.ToString("yyyy-MM-dd"))
    End Sub

    ''' <summary>
    ''' Checks the typed order against the highest active order for the current work-order number.
    ''' It also switches the work-order combo to the record with that order.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim con As New Conexion
        Dim reader As MySqlDataReader

        If TextBox1.Text <> "" Then

            If con.isOpen = False Then
                con.abrirConexion()
            End If

            Dim sql As String =
                "SELECT max(orden) AS orden FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot = '" & MySqlHelper.EscapeString(ComboBox5.Text) & "' AND id_asunto= " & asunto

            reader = con.consulta(sql)

            ' If the query returns no rows, the method leaves here after closing only the reader.
            If reader.HasRows = False Then
                reader.Close()
                Exit Sub
            End If
            Dim contador As Integer

            While reader.Read
                ' A NULL maximum means no active records and is stored as -1. In that case only
                ' the connection is closed.
                contador = IIf(IsDBNull(reader("orden")), -1, reader("orden"))
            End While
            reader.Close()

            If contador <> -1 Then
                Dim orden As Integer
                ' With a maximum of 3, typing 5 or a non-number shows the message and resets the
                ' box to 3 without firing this handler again.
                If Not Int32.TryParse(TextBox1.Text, orden) OrElse orden > contador Then
                    MsgBox("el orden maximo que puede introducior es " & contador)

                    RemoveHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                    TextBox1.Text = contador
                    AddHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged

                Else


                    Dim sql2 As String = "SELECT id_not FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot = '" & MySqlHelper.EscapeString(ComboBox5.Text) & "' AND orden= '" & MySqlHelper.EscapeString(TextBox1.Text) & "' AND id_asunto= " & asunto

                    reader = con.consulta(sql2)

                    ' p1 is set to 1 only when a row is found. SelectedValue then changes without
                    ' ComboBox5 repeating its lookup. If no row matches, n_ot keeps its previous
                    ' value and p1 stays 0.
                    While reader.Read
                        n_ot = reader("id_not")
                        p1 = 1
                    End While
                    reader.Close()


                    ComboBox5.SelectedValue = n_ot
                    p1 = 0

                    con.cerrarConexion()

                    actualizar_not(n_ot)

                End If
                con.cerrarConexion()
            Else
                con.cerrarConexion()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the selected employee's production rows for the picked day into DataGridView3. It then
    ''' sets which columns can be edited, their widths, and hides the id columns.
    ''' </summary>
    Private Sub actualizar_empleados()
        Dim conexion As New Conexion

        If ComboBox16.Text <> "" Then
            Dim year As String = DateTimePicker1.Value.Year
            Dim month As String = Format(DateTimePicker1.Value.Month, "00")
            Dim day As String = Format(DateTimePicker1.Value.Day, "00")

            Dim fecha As String = year & "-" & month & "-" & day

            If conexion.isOpen = False Then
                conexion.abrirConexion()
            End If

            ' Because the work-order join is a LEFT JOIN, rows with no matching work order also
            ' pass the n.fecha_eliminacion IS NULL test.
            Dim sql As String = "SELECT
	n.n_ot,
    t.tipo_hora,
    p.hr,
    p.hcl,
    c.codigo_improd,
    p.grabar_cliente AS Grabar,
    p.id_produccion,
    p.id_not,
    p.id_tipohora,
    IF(p.Administracion=0, 'N', 'S') as Administracion
    FROM gstpr_prod_produccion as p
	LEFT JOIN gstpr_prod_not as n ON n.id_not=p.id_not
	LEFT JOIN gstpr_prod_tipo_hora as t ON t.id_tipo_hora=p.id_tipohora
	LEFT JOIN gstpr_prod_codigo_improductivo as c ON c.id_cod_improductivo=p.id_codigo_improductivo
	WHERE n.fecha_eliminacion IS NULL AND p.id_empleado= " & ComboBox16.SelectedValue & " AND p.fecha = '" & fecha & "' AND p.fecha_elimina IS NULL"

            Dim cadena_conexion As String = conexion.conectionString
            Dim adaptador_produccion As New MySqlDataAdapter
            Dim fuente_produccion As New BindingSource
            adaptador_produccion = New MySqlDataAdapter(sql, cadena_conexion)
            ' The command builder gives the adapter update commands generated from this SELECT.
            Dim COMANDBUILDER As New MySqlCommandBuilder(adaptador_produccion)
            Dim tabla_produccion As New DataTable
            ' An invariant-culture locale keeps the DataTable's comparisons independent of the
            ' user's regional settings.
            tabla_produccion.Locale = System.Globalization.CultureInfo.InvariantCulture
            adaptador_produccion.Fill(tabla_produccion)
            fuente_produccion.DataSource = tabla_produccion
            DataGridView3.DataSource = fuente_produccion


            conexion.cerrarConexion()
            DataGridView3.Columns("n_ot").ReadOnly = True
            DataGridView3.Columns("tipo_hora").ReadOnly = False
            DataGridView3.Columns("hr").ReadOnly = False
            DataGridView3.Columns("hcl").ReadOnly = False
            DataGridView3.Columns("codigo_improd").ReadOnly = True
            DataGridView3.Columns("Grabar").ReadOnly = False
            DataGridView3.Columns("Administracion").ReadOnly = False


            DataGridView3.Columns("n_ot").Width = 100
            DataGridView3.Columns("tipo_hora").Width = 60
            DataGridView3.Columns("hr").Width = 40
            DataGridView3.Columns("hcl").Width = 40
            DataGridView3.Columns("codigo_improd").Width = 80
            DataGridView3.Columns("Grabar").Width = 60
            DataGridView3.Columns("Administracion").Width = 60
            DataGridView3.Columns("id_produccion").Visible = False
            DataGridView3.Columns("id_not").Visible = False
            DataGridView3.Columns("id_tipohora").Visible = False




            DataGridView3.AllowUserToAddRows = False

        End If

    End Sub

    ''' <summary>
    ''' Returns the work order's end date, or the current time when that date is NULL. If no active
    ''' row matches, it returns the default Date value.
    ''' </summary>
    Private Function fecha_fin_ot(n_ot As Integer) As Date
        Dim con As New Conexion
        If con.isOpen = False Then
            con.abrirConexion()
        End If
        Dim reader As MySqlDataReader

        Dim cadena As String =
            "SELECT n.fecha_fin FROM gstpr_prod_not AS n WHERE n.fecha_eliminacion IS NULL AND n.id_not = " & n_ot

        reader = con.consulta(cadena)
        Dim fecha_fin As Date
        While reader.Read
            If IsDBNull(reader("fecha_fin")) Then
                fecha_fin = Now()
            Else
                fecha_fin = reader("fecha_fin")
            End If
        End While
        reader.Close()
        con.cerrarConexion()
        Return fecha_fin
    End Function

    ''' <summary>
    ''' Finds the price-list end date to use for a work order. The search date is the order's
    ''' fecha_fin, or fecha_buscar when that is NULL. Only the subject's latest fecha_fin_preciario
    ''' is considered, and it is returned when the search date falls on or before it.
    ''' </summary>
    Private Function fecha_valor_preciario(n_ot As Integer, fecha_buscar As String) As String
        Dim con As New Conexion
        If con.isOpen = False Then
            con.abrirConexion()
        End If
        Dim reader As MySqlDataReader

        ' The batch runs as several statements with session variables. If the work order is
        ' missing, @fecha_buscar is NULL, the comparison yields NULL, and so does seleccion.
        Dim cadena As String =
        "SET @asunto := " & asunto & ";
SET @id_not := " & n_ot & ";
SET @fecha:='" & fecha_buscar & "';
SET @fecha_buscar := (SELECT IFNULL(n.fecha_fin, @fecha)
  FROM gstpr_prod_not AS n
  WHERE n.fecha_eliminacion IS NULL AND n.id_not = @id_not);
SELECT p.seleccion
FROM (
    SELECT DISTINCT
IF(@fecha_buscar <= p.fecha_fin_preciario, p.fecha_fin_preciario, NULL) as seleccion
FROM gstpr_prod_preciario as p
WHERE p.id_asunto=@asunto
ORDER BY p.fecha_fin_preciario DESC
LIMIT 1
) AS p;"

        reader = con.consulta(cadena)
        Dim fecha_fin As Date
        While reader.Read
            ' A NULL selection becomes today's date. If the subject has no price-list rows,
            ' fecha_fin keeps the default Date value.
            fecha_fin = IIf(IsDBNull(reader("seleccion")), Now(), reader("seleccion"))
        End While
        reader.Close()
        con.cerrarConexion()
        Return fecha_fin.ToString("yyyy-MM-dd")
    End Function
End Class
