' Event handlers on the production form that move production records between OTs, dates and
' employees, and edit executed quantities per line. ComboBox5, DateTimePicker1 and ComboBox16 hold
' the current values, and ComboBox4, DateTimePicker2 and ComboBox6 hold the target values. Each
' handler creates its own Conexion, opens it, runs its SQL and closes it, using the form-level
' asunto and _auth_id for scope and audit stamps. Records count as live only while their
' fecha_eliminacion (or fecha_elimina) is NULL, so "deleting" here means stamping that column.
Imports MySqlConnector
Imports System.DirectoryServices
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Globalization
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

#Region "MODIFICAR REGISTROS"
    ''' <summary>
    ''' Reassigns every live production record of the current asunto that matches the checked
    ''' criteria. Three steps run in order: build the SQL fragments, preview the matches in
    ''' DataGridView5, then run one UPDATE per matched record if the user answers Yes.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim conex As New Conexion
        If CheckBox8.Checked = False And CheckBox9.Checked = False And CheckBox10.Checked = False Then
            MsgBox("Nada que modificar")
            Return
        End If
        ' When no target OT is chosen, the current OT is used, so checking "Nº OT" with an empty
        ' ComboBox4 rewrites id_not to the same value. IIf evaluates both SelectedValue arguments
        ' before choosing one.
        Dim id_not_final As Integer = IIf(ComboBox4.Text = "", ComboBox5.SelectedValue, ComboBox4.SelectedValue)
        Dim id_empleado_final As Integer = IIf(ComboBox6.Text = "", ComboBox16.SelectedValue, ComboBox6.SelectedValue)
        ' Builds a yyyy-MM-dd literal by zero-padding month and day, so month 3 and day 5 become
        ' "03" and "05".
        Dim day_final As String = DateTimePicker2.Value.Year & "-" & Format(DateTimePicker2.Value.Month, "00") & "-" & Format(DateTimePicker2.Value.Day, "00")
        Dim id_not_inicial As Integer = ComboBox5.SelectedValue
        Dim id_empleado_inicial As Integer = ComboBox16.SelectedValue
        Dim day_inicial As String = DateTimePicker1.Value.Year & "-" & Format(DateTimePicker1.Value.Month, "00") & "-" & Format(DateTimePicker1.Value.Day, "00")
        ' These three strings start as a single space and only grow. Each busqueda piece starts
        ' with " AND" so it can follow the fixed WHERE clause. Each columnas piece starts with "
        ' ," so it can follow "fecha_modifica= Now()" in the SET list.
        Dim busqueda As String = " "
        Dim columnas As String = " "
        Dim mensaje As String = " "


        ' Checkboxes are matched by their caption text, not by control name, so changing a caption
        ' silently drops that criterion. For example, with OT 7 to 9 and "Nº OT" checked, busqueda
        ' gains " AND p.id_not = 7" and columnas gains " , id_not = 9".
        For Each ctrl As Control In Me.Panel3.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkbox = CType(ctrl, CheckBox)
                If chkbox.Checked = True And chkbox.Text = "Nº OT" Then
                    busqueda &= " AND p.id_not = " & id_not_inicial
                    columnas &= " , id_not = " & id_not_final
                    mensaje &= " OT nueva (" & IIf(ComboBox4.Text = "", ComboBox5.Text, ComboBox4.Text) & "),"
                ElseIf chkbox.Checked = True And chkbox.Text = "Día" Then
                    busqueda &= " AND p.fecha = '" & day_inicial & "'"
                    columnas &= " , fecha = '" & day_final & "'"
                    mensaje &= " Fecha nueva (" & day_final & "),"

                ElseIf chkbox.Checked = True And chkbox.Text = "Empleados" Then
                    busqueda &= " AND p.id_empleado = " & id_empleado_inicial
                    columnas &= " , id_empleado = " & id_empleado_final
                    mensaje &= " Empleado final (" & IIf(ComboBox6.Text = "", ComboBox16.Text, ComboBox6.Text) & "),"

                End If
            End If
        Next
        ' The joins only supply the OT and employee names for display. The WHERE scope is the
        ' current asunto plus the accumulated criteria, limited to records not yet deleted.
        If conex.isOpen = False Then conex.abrirConexion()
        Dim sql_seleccion As String = "SELECT p.id_produccion As codigo, n.not_nueva AS not_modificar, p.fecha as fecha_modoficar, e.nombre_completo as empleado_modificar " & vbCrLf &
"FROM gstpr_prod_produccion AS p " & vbCrLf &
"LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not AND n.fecha_eliminacion IS NULL" & vbCrLf &
"LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado" & vbCrLf &
"WHERE p.id_asunto = " & asunto & busqueda & " AND p.fecha_elimina IS NULL"

        ' tabla12 is the set whose codigo values drive the UPDATE loop below.
        Dim cmdDatos8 As New MySqlDataAdapter(sql_seleccion, conex.conexion)
        tabla12.Clear()
        cmdDatos8.Fill(tabla12)

        Dim constr13 As String = conex.conectionString
        Dim mDataAdp12 As New MySqlDataAdapter
        Dim bSource12 As New BindingSource
        ' A second adapter fills a separate table, dt12, for the grid. Rows removed from
        ' DataGridView5 therefore leave tabla12, and so the set of updated records, unchanged.
        mDataAdp12 = New MySqlDataAdapter(sql_seleccion, constr13)
        Dim cmdb12 As New MySqlCommandBuilder(mDataAdp12)
        Dim dt12 As New DataTable
        dt12.Reset()
        dt12.Locale = CultureInfo.InvariantCulture
        mDataAdp12.Fill(dt12)
        bSource12.DataSource = dt12
        conex.cerrarConexion()

        DataGridView5.DataSource = bSource12
        DataGridView5.Columns("codigo").Visible = False
        DataGridView5.Columns("not_modificar").Visible = True
        DataGridView5.Columns("fecha_modoficar").Visible = True
        DataGridView5.Columns("empleado_modificar").Visible = True
        DataGridView5.Columns("codigo").Width = 50
        DataGridView5.Columns("not_modificar").Width = 100
        DataGridView5.Columns("fecha_modoficar").Width = 100
        DataGridView5.Columns("empleado_modificar").Width = 200
        DataGridView5.Columns("codigo").ReadOnly = True
        DataGridView5.Columns("not_modificar").ReadOnly = True
        DataGridView5.Columns("fecha_modoficar").ReadOnly = True
        DataGridView5.Columns("empleado_modificar").ReadOnly = True
        DataGridView5.AllowUserToAddRows = False
        ' The panel is enlarged before the confirmation box opens, so the affected records are
        ' visible while the user decides.
        Panel4.Visible = True
        Panel4.Location = New Point(717, 50)
        Panel4.Width = 463
        Panel4.Height = 1000
        DataGridView5.Width = 435
        DataGridView5.Height = 900

        ' Only Yes applies the change. No and Cancel both take the Else branch, which shrinks the
        ' panel to a different height than the Yes branch.
        If MsgBox("Va a modificar los datos seleccionados, " & vbCrLf & mensaje & vbCrLf & " ¿es correcto?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
            Panel4.Visible = False
            Panel4.Location = New Point(717, 1011)
            Panel4.Width = 463
            Panel4.Height = 87
            DataGridView5.Width = 435
            DataGridView5.Height = 40
            For Each row As DataGridViewRow In DataGridView5.SelectedRows
                Me.DataGridView5.Rows.Remove(row)
            Next

            If conex.isOpen = False Then conex.abrirConexion()
            ' Each record gets its own UPDATE through manipuladorDatos. The audit columns are
            ' always stamped, then the columnas pieces follow, e.g. "SET empleado_modifica= …,
            ' fecha_modifica= Now() , id_not = 9 WHERE id_production = …".
            For Each items As Object In tabla12.Rows
                Dim strSQL As String = "UPDATE gstpr_prod_produccion SET empleado_modifica= " & _auth_id & ", fecha_modifica= Now() " & columnas & " WHERE id_produccion = " & items("codigo")
                conex.manipuladorDatos(strSQL)
            Next
            conex.cerrarConexion()
            MsgBox("los datos se han modificado")
        Else
            Panel4.Visible = False
            Panel4.Location = New Point(717, 1011)
            Panel4.Width = 463
            Panel4.Height = 323
            DataGridView5.Width = 435
            DataGridView5.Height = 275
            For Each row As DataGridViewRow In DataGridView5.SelectedRows
                Me.DataGridView5.Rows.Remove(row)
            Next

        End If



    End Sub

    ''' <summary>
    ''' Moves the live executed, forecast-to-end or certified rows of the current OT (ComboBox5) to
    ''' the target OT (ComboBox4). Original rows are kept but soft-deleted, and their dates stay
    ''' unchanged.
    ''' </summary>
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Dim conex As New Conexion
        ' And binds tighter than Or, so this returns when all three boxes are unchecked, or when
        ' no target OT is selected whatever the boxes say.
        If CheckBox17.Checked = False And CheckBox18.Checked = False And CheckBox19.Checked = False Or ComboBox4.Text = "" Then
            MsgBox("Nada que modificar")
            Return
        End If
        Dim id_not_final As Integer = ComboBox4.SelectedValue
        Dim fecha_not_final As String = DateTimePicker2.Value.ToString("yyyy-MM-dd")
        Dim id_not_inicial As Integer = ComboBox5.SelectedValue
        Dim fecha_not_inicial As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        ' Moving an OT onto itself is rejected. This also keeps the later UPDATE, which filters on
        ' id_not_inicial, from matching the rows that were just inserted.
        If id_not_final = id_not_inicial Then
            MsgBox("Nada que modificar")
            Return
        End If
        If MsgBox("Va a cambiar ejecutado, previsto a fin o certificado de la OT " & ComboBox5.Text & " a la OT " & ComboBox4.Text & ", se mantienen las mismas fechas de ejecutado, previsto a fin y certificado, " & vbCrLf & "¿Es correcto?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Each table follows the same order: INSERT…SELECT copies the live rows with
            ' id_not_final and a fresh modification stamp, then UPDATE soft-deletes the originals.
            ' Reversing the order would copy nothing, because the SELECT only takes rows whose
            ' fecha_eliminacion is still NULL.
            If CheckBox19.Checked = True Then
                If conex.isOpen = False Then conex.abrirConexion()
                Try
                    Dim sInsert As String = "INSERT INTO gstpr_prod_ejecutado (asunto, linea, cantidad, fecha, id_not, observaciones, administracion, empleado_modificacion, fecha_modificacion) SELECT asunto, linea, " & vbCrLf & "cantidad, fecha, " & id_not_final & ", observaciones, administracion, " & _auth_id & ", Now() FROM gstpr_prod_ejecutado WHERE fecha_eliminacion IS NULL AND id_not = " & id_not_inicial
                    conex.manipuladorDatos(sInsert)

                    Dim sUpdate As String = "UPDATE gstpr_prod_ejecutado SET empleado_eliminacion = " & _auth_id & ", fecha_eliminacion = Now() " & vbCrLf & "WHERE fecha_eliminacion IS NULL AND id_not = " & id_not_inicial
                    conex.manipuladorDatos(sUpdate)


                    conex.cerrarConexion()
                Catch ex As Exception
                    conex.cerrarConexion()
                    ' Err.Number and Err.Description describe the caught exception. Because each
                    ' table has its own Try, a failure here does not stop the forecast and
                    ' certified blocks from running.
                    MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
                End Try
            End If
            ' Same copy-then-soft-delete sequence as above, applied to gstpr_prod_previsto_a_fin.
            If CheckBox18.Checked = True Then
                If conex.isOpen = False Then conex.abrirConexion()
                Try
                    Dim sInsert As String = "INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not, observaciones, administracion, empleado_modificacion, fecha_modificacion) SELECT asunto, linea, " & vbCrLf & "cantidad, fecha, " & id_not_final & ", observaciones, administracion, " & _auth_id & ", Now() FROM gstpr_prod_previsto_a_fin WHERE fecha_eliminacion IS NULL AND id_not = " & id_not_inicial
                    conex.manipuladorDatos(sInsert)
                    sInsert = "UPDATE gstpr_prod_previsto_a_fin SET empleado_eliminacion = " & _auth_id & ", fecha_eliminacion = Now() " & vbCrLf & "WHERE fecha_eliminacion IS NULL AND id_not = " & id_not_inicial
                    conex.manipuladorDatos(sInsert)
                    conex.cerrarConexion()
                Catch ex As Exception
                    conex.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
                End Try
            End If
            ' Same sequence again for gstpr_prod_certificado. Tables already processed above stay
            ' changed whatever happens here.
            If CheckBox17.Checked = True Then
                If conex.isOpen = False Then conex.abrirConexion()
                Try
                    Dim sInsert As String = "INSERT INTO gstpr_prod_certificado (asunto, linea, cantidad, fecha, id_not, observaciones, administracion, empleado_modificacion, fecha_modificacion) SELECT asunto, linea, " & vbCrLf & "cantidad, fecha, " & id_not_final & ", observaciones, administracion, " & _auth_id & ", Now() FROM gstpr_prod_certificado WHERE fecha_eliminacion IS NULL AND id_not = " & id_not_inicial
                    conex.manipuladorDatos(sInsert)
                    sInsert = "UPDATE gstpr_prod_certificado SET empleado_eliminacion = " & _auth_id & ", fecha_eliminacion = Now() " & vbCrLf & "WHERE fecha_eliminacion IS NULL AND id_not = " & id_not_inicial
                    conex.manipuladorDatos(sInsert)
                    conex.cerrarConexion()
                Catch ex As Exception
                    conex.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggles GroupBox12 and GroupBox1 together, and GroupBox12's visibility decides which way.
    ''' Opening them also starts the background refresh of the asunto.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click

        If GroupBox12.Visible = True Then
            GroupBox12.Visible = False
            GroupBox1.Visible = False
        Else
            ' RunWorkerAsync throws InvalidOperationException if the worker is still running, so
            ' it is only started when the worker is not busy.
            If Not BackgroundWorker_ActualizarAsunto.IsBusy Then BackgroundWorker_ActualizarAsunto.RunWorkerAsync()
            GroupBox12.Visible = True
            GroupBox1.Visible = True
            GroupBox12.BringToFront()
            GroupBox1.BringToFront()
        End If


    End Sub


    Private Sub DataGridView2_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView2.RowHeaderMouseClick
        Dim id_asunto As Integer = asunto
        Dim id_not As Integer = ComboBox5.SelectedValue

    End Sub


#End Region

#Region "PROCESOS OT"
    ''' <summary>
    ''' Shows the executed records for the clicked line and the current OT in two forms: as tooltip
    ''' text on DataGridView2 and as an editable grid in DataGridView6. The row comes from
    ''' CurrentRow, and column 12 is read as the line id while column 0 supplies the concept.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As DataGridView, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim conn As Conexion = New Conexion
        Dim id_linea As Integer = DataGridView2.CurrentRow.Cells(12).Value
        Dim concepto As String = DataGridView2.CurrentRow.Cells(0).Value
        Dim id_not As Integer = ComboBox5.SelectedValue
        Dim items As String = Nothing

        If conn.isOpen = False Then conn.abrirConexion()
        Dim mystring20 As String = "SELECT e.fecha, e.cantidad, e.observaciones, e.id_ejecutado FROM gstpr_prod_ejecutado AS e" & vbCrLf &
"WHERE e.fecha_eliminacion IS NULL AND e.linea = " & id_linea & " AND e.id_not= " & id_not &
" ORDER BY e.fecha"
        Dim cmdDatos48 As New MySqlDataAdapter(mystring20, conn.conexion)
        tabla15.Clear()
        ' tabla15 feeds only the tooltip text. The editable grid is filled separately below from
        ' the same query.
        cmdDatos48.Fill(tabla15)
        conn.cerrarConexion()

        ' The text is a header line plus one "concept, date, quantity" line per record, each
        ' ending in vbCr. The quantity is shown in "N" format for the current culture, e.g. 1234.5
        ' becomes "1,234.50" under en-US.
        items = String.Format("{0}, {1}, {2}", "LINEA", "FECHA", "CANTIDAD") & vbCr
        For Each item As Object In tabla15.Rows
            Dim fecha As Date = item("fecha")
            Dim cantidad As String = Format(Decimal.Parse(item("cantidad").ToString), "N")
            items &= String.Format("{0}, {1}, {2}", concepto, fecha.ToShortDateString, cantidad) & vbCr
        Next
        ToolTip2.SetToolTip(DataGridView2, items)

        DataGridView6.Visible = True
        DataGridView6.BringToFront()

        Dim constr21 As String = conn.conectionString
        Dim mDataAdp20 As New MySqlDataAdapter
        Dim bSource20 As New BindingSource
        ' The SELECT column order (fecha, cantidad, observaciones, id_ejecutado) becomes the
        ' grid's cell order. DataGridView6_KeyDown reads cells 0 to 3 by position, so it relies on
        ' that order.
        mDataAdp20 = New MySqlDataAdapter(mystring20, constr21)
        Dim cmdb20 As New MySqlCommandBuilder(mDataAdp20)
        Dim dt20 As New DataTable
        dt20.Reset()
        dt20.Locale = CultureInfo.InvariantCulture
        mDataAdp20.Fill(dt20)
        bSource20.DataSource = dt20
        DataGridView6.DataSource = bSource20
        DataGridView6.Columns("id_ejecutado").Visible = False
        DataGridView6.Columns("fecha").Visible = True
        DataGridView6.Columns("cantidad").Visible = True
        DataGridView6.Columns("observaciones").Visible = True
        DataGridView6.Columns("fecha").Width = 75
        DataGridView6.Columns("cantidad").Width = 50
        DataGridView6.Columns("observaciones").Width = 400
        ' fecha and cantidad are explicitly editable. observaciones also stays editable because it
        ' is never set ReadOnly, while id_ejecutado is hidden but kept for the save.
        DataGridView6.Columns("fecha").ReadOnly = False
        DataGridView6.Columns("cantidad").ReadOnly = False
        DataGridView6.AllowUserToAddRows = False
        DataGridView6.Focus()

    End Sub

    ''' <summary>
    ''' Column 0 of DataGridView4 is taken as the OT id.
    ''' </summary>
    Private Sub DataGridView4_CellContentClick(sender As Object, e As EventArgs) Handles DataGridView4.CellContentClick
        Dim id_not As Integer = DataGridView4.CurrentRow.Cells(0).Value
        releacionCertificadoN_OT(id_not)
    End Sub
    ''' <summary>
    ''' Lists the live certified lines of an OT in DataGridView8, joining each line to the price
    ''' list and computing total = cantidad × precio_unitario in SQL. The function always returns
    ''' Nothing.
    ''' </summary>
    Private Function releacionCertificadoN_OT(id_not As Integer)
        Dim conn As Conexion = New Conexion
        If conn.isOpen = False Then conn.abrirConexion()
        Dim mystring81 As String = "SELECT c.id_certificado, p.linea, p.descripcion, p.precio_unitario, c.cantidad, (c.cantidad*p.precio_unitario) as total FROM gstpr_prod_certificado AS c" & vbCrLf &
"LEFT JOIN gstpr_prod_preciario as p on p.id_preciario=c.linea WHERE c.fecha_eliminacion IS NULL AND c.id_not= " & id_not
        Dim cmdDatos33 As New MySqlDataAdapter(mystring81, conn.conexion)
        conn.cerrarConexion()
        DataGridView8.Visible = True

        Dim constr16 As String = conn.conectionString
        Dim mDataAdp15 As New MySqlDataAdapter
        Dim bSource15 As New BindingSource
        ' This adapter is built from the connection string and manages its own connection during
        ' Fill, so it still works after conn was closed above.
        mDataAdp15 = New MySqlDataAdapter(mystring81, constr16)
        Dim cmdb15 As New MySqlCommandBuilder(mDataAdp15)
        Dim dt15 As New DataTable
        dt15.Reset()
        dt15.Locale = CultureInfo.InvariantCulture
        mDataAdp15.Fill(dt15)
        bSource15.DataSource = dt15
        DataGridView8.DataSource = bSource15
        DataGridView8.Columns("id_certificado").Visible = False
        DataGridView8.Columns("linea").Width = 50
        DataGridView8.Columns("descripcion").Width = 400
        DataGridView8.Columns("precio_unitario").Width = 75
        ' The price and total columns are loaded but hidden, so the grid shows only linea,
        ' descripcion and cantidad.
        DataGridView8.Columns("precio_unitario").Visible = False
        DataGridView8.Columns("cantidad").Width = 75
        DataGridView8.Columns("total").Width = 75
        DataGridView8.Columns("total").Visible = False
        DataGridView8.AllowUserToAddRows = False
        DataGridView8.Focus()
        Return Nothing
    End Function

    ''' <summary>
    ''' Escape hides the grid. Ctrl+G writes every row back to gstpr_prod_ejecutado, changed or not.
    ''' KeyData must equal the exact combination, so Ctrl+Shift+G does not save.
    ''' </summary>
    Private Sub DataGridView6_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView6.KeyDown
        If e.KeyData = Keys.Escape Then
            DataGridView6.Visible = False
        ElseIf e.KeyData = (Keys.G Or Keys.Control) Then
            Dim conex As New Conexion
            If conex.isOpen = False Then conex.abrirConexion()
            Try
            For Each row As Object In Me.DataGridView6.Rows
                ' Cells are read by position, following the SELECT order: 0 fecha, 1 cantidad, 2
                ' observaciones, 3 id_ejecutado.
                Dim id_ejecutado As Integer = DataGridView6.Rows(row.index).Cells(3).Value
                Dim cantidad_modificada As Decimal = DataGridView6.Rows(row.index).Cells(1).Value
                Dim fecha_modificada As Date = DataGridView6.Rows(row.index).Cells(0).Value
                ' An empty observation is stored as NULL.
                Dim observaciones As String = DataGridView6.Rows(row.index).Cells(2).Value.ToString
                Dim strSQL As String = "UPDATE gstpr_prod_ejecutado SET fecha_modificacion= Now(), empleado_modificacion= " & _auth_id & ", fecha= @fecha, " & vbCrLf & "cantidad = @cantidad, observaciones= @observaciones WHERE id_ejecutado = @id_ejecutado"
                Using cmd As New MySqlCommand(strSQL, conex.conexion)
                    ' Unlike the other statements in this form, the edited values are passed as
                    ' parameters, with the date sent as yyyy-MM-dd text.
                    cmd.Parameters.AddWithValue("@fecha", Format(fecha_modificada, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@cantidad", cantidad_modificada)
                    cmd.Parameters.AddWithValue("@observaciones", If(observaciones = "", CObj(DBNull.Value), CObj(observaciones)))
                    cmd.Parameters.AddWithValue("@id_ejecutado", id_ejecutado)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Finally
            ' Finally closes the connection even when an UPDATE throws. The exception still
            ' propagates, and rows already saved stay saved.
            conex.cerrarConexion()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Escape only hides the certificate grid; nothing is written.
    ''' </summary>
    Private Sub DataGridView8_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView8.KeyDown
        If e.KeyData = Keys.Escape Then
            DataGridView8.Visible = False
        End If
    End Sub
    Private Sub DataGridView6_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView6.CellValueChanged

        ' For the quantity column, dots are turned into commas before the text is converted to
        ' Decimal with the current culture. This assumes the comma is the decimal separator, so
        ' "2.5" becomes "2,5" and then 2.5.
        If e.ColumnIndex = 1 Then
            Dim cantidad As Decimal = DataGridView6.CurrentCell.EditedFormattedValue.ToString().Replace(".", ",")
            DataGridView6.CurrentCell.Value = cantidad
        End If
    End Sub


#End Region

End Class
