' Handles valuations of work orders on the client form. Picking an executor selects its
' supervisor, and two checkboxes set or clear the supervisor and client acceptance times of the
' valuation chosen in ComboBox9. Two buttons pass form values to Exportar to build the valuation
' and TNP spreadsheets. TNP lines are loaded into TextBox19, TextBox20 and TextBox24 either from
' precargar_tnp or from a clicked grid row. Predefined descriptions are added, removed or renamed
' through descripcion_tipo, and handlers that reach the database create their own Conexion, open
' it if isOpen reports it closed, and close it when done.
Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds supervisors whose ejecutante contains the selected text, which is escaped first and
    ''' matched with LIKE wildcards on both sides. Each matching row sets ComboBox3.SelectedValue,
    ''' so with several matches the last row wins. A null codigo sets -1, and with no match
    ''' ComboBox3 keeps its current selection.
    ''' </summary>
    Private Sub ComboBox19_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox19.SelectedIndexChanged
        Dim conexion As New Conexion

        If conexion.isOpen() = False Then
            conexion.abrirConexion()
        End If

        Try
            Dim reader As Global.MySqlConnector.MySqlDataReader
            Dim ejecutante As String = ComboBox19.Text
            Dim sql As String = "SELECT cod_supervisor AS nombre, id_supervisor AS codigo FROM gstpr_prod_supervisores WHERE ejecutante LIKE '%" & Global.MySqlConnector.MySqlHelper.EscapeString(ejecutante) & "%'"

            reader = conexion.consulta(sql)
            While reader.Read()
                If IsDBNull(reader.Item("codigo")) Then
                    ComboBox3.SelectedValue = -1
                Else
                    ComboBox3.SelectedValue = reader.Item("codigo")
                End If

            End While
            reader.Close()
            conexion.cerrarConexion()
        Catch ex As Exception
            conexion.cerrarConexion()
            ' The message shows the number and description held by the VB Err object for the
            ' caught exception.
            MsgBox("Error numero: " & Err().Number, MsgBoxStyle.OkOnly, Err().Description)
        End Try

    End Sub

    ''' <summary>
    ''' Checking writes the server's current time into aceptada_supervisor for the valuation in
    ''' ComboBox9, and unchecking sets it back to NULL. CheckedChanged also fires when code sets
    ''' Checked, so such code causes this update too.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox2.CheckedChanged
        Dim conexion As New Conexion

        If conexion.isOpen() = False Then
            conexion.abrirConexion()
        End If

        If sender.Checked = True Then
            Dim query As String = "UPDATE gstpr_prod_valoraciones SET aceptada_supervisor = Now() WHERE id_valoracion = " & ComboBox9.SelectedValue
            conexion.manipuladorDatos(query)
            conexion.cerrarConexion()

        ElseIf sender.Checked = False Then
            Dim query As String = "UPDATE gstpr_prod_valoraciones SET aceptada_supervisor = Null WHERE id_valoracion = " & ComboBox9.SelectedValue
            conexion.manipuladorDatos(query)
            conexion.cerrarConexion()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as CheckBox2, applied to aceptada_cliente.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox3.CheckedChanged
        Dim conexion As New Conexion

        If conexion.isOpen() = False Then
            conexion.abrirConexion()
        End If

        If sender.Checked = True Then
            Dim query As String = "UPDATE gstpr_prod_valoraciones SET aceptada_cliente = Now() WHERE id_valoracion = " & ComboBox9.SelectedValue
            conexion.manipuladorDatos(query)
            conexion.cerrarConexion()

        ElseIf sender.Checked = False Then
            Dim query As String = "UPDATE gstpr_prod_valoraciones SET aceptada_cliente = Null WHERE id_valoracion = " & ComboBox9.SelectedValue
            conexion.manipuladorDatos(query)
            conexion.cerrarConexion()
        End If

    End Sub

    ''' <summary>
    ''' Copies the valuation inputs into form fields and then asks a new Exportar, built with the
    ''' asunto, user and client ids, to generate the valuation workbook.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim conexion As New Conexion

        Dim fecha_val_year As String = DateTimePicker4.Value.Year
        ' The "00" format zero-pads, so month 3 and day 5 become "03" and "05", giving a
        ' year-month-day string.
        Dim fecha_val_month As String = Format(DateTimePicker4.Value.Month, "00")
        Dim fecha_val_day As String = Format(DateTimePicker4.Value.Day, "00")

        Me.fecha_valoracion = fecha_val_year + "-" + fecha_val_month + "-" + fecha_val_day
        Me.id_not_valoracion = ComboBox5_1.SelectedValue
        Me.tag_valor_norravex = TextBox4.Text
        Me.descripcion_valor_norravex = TextBox17.Text
        Me.total_horas = TextBox23.Text
        Me.contrato_valoracion = TextBox2.Text

        Dim mensaje_valoracion As String = "Se va a generar la valoracion de la OT's " & ComboBox5_1.Text
        Dim g As New Exportar(id_asunto_, _auth_id, id_cliente_)
        ' RELLENANDO FORMATO EXCEL VALORACION OCT
        g.generar_valoracion_norravex()


    End Sub


    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim conexion As New Conexion

        If conexion.isOpen() = False Then
            conexion.abrirConexion()
        End If

        ' An empty ComboBox9 text maps to -1, which skips the query and exits. IIf evaluates both
        ' branches, so SelectedValue is read even then.
        Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)

        If id_valoracion <> -1 Then

            ' The subquery picks the highest revision among non-deleted revisions of this
            ' valuation, so the revision join brings only the latest live revision. Without one,
            ' r's columns come back NULL. Contracts are joined by asunto, so an asunto with
            ' several contracts yields several rows.
            Dim sql As String = "SELECT v.nombre, c.contrato, n.n_ot, r.fecha, r.texto, r.revision, n.id_not
        FROM gstpr_prod_valoraciones AS v
        LEFT JOIN gstpr_prod_revision_valoraciones as r on r.id_valoracion=v.id_valoracion and r.revision=(SELECT MAX(revision) FROM gstpr_prod_revision_valoraciones 
        WHERE fecha_eliminacion IS NULL AND id_valoracion= " & id_valoracion & ")
        LEFT JOIN gstpr_prod_contrato_cliente as c on c.id_asunto=v.id_asunto
        LEFT JOIN gstpr_prod_not as n on n.id_not=v.id_not
        WHERE v.fecha_eliminacion IS NULL AND v.id_valoracion = " & id_valoracion
            Dim reader As Global.MySqlConnector.MySqlDataReader
            reader = conexion.consulta(sql)

            ' No rows means the valuation is missing or deleted, so the reader and connection are
            ' closed before the message and exit.
            If reader.HasRows = False Then
                reader.Close()
                conexion.cerrarConexion()
                MsgBox("no hay datos que mostrar")
                Exit Sub
            End If

            Dim nombre_ As String
            Dim fecha_ As String
            Dim contrato_ As String
            Dim n_ot_ As String
            Dim id_not_ As Integer
            Dim texto_ As String
            Dim revision_ As String

            ' Each row overwrites the previous values, so the last row read is what gets exported.
            While reader.Read()
                nombre_ = reader.Item("nombre")
                ' A null date becomes an empty string, otherwise it is formatted as
                ' day-month-year. texto and revision use ToString, which turns DBNull into an
                ' empty string.
                fecha_ = If(IsDBNull(reader.Item("fecha")), "", Format(reader.Item("fecha"), "dd-MM-yyyy"))
                contrato_ = reader.Item("contrato")
                n_ot_ = reader.Item("n_ot")
                id_not_ = reader.Item("id_not")
                texto_ = reader.Item("texto").ToString()
                revision_ = reader.Item("revision").ToString()
            End While
            reader.Close()
            conexion.cerrarConexion()

            Dim g As New Exportar(id_asunto_, _auth_id, id_cliente_)

            ' The reader and connection are already closed here, so the export runs with plain
            ' values only.
            g.generar_TNP_norravex(nombre_, fecha_, contrato_, n_ot_, texto_, revision_, id_valoracion, id_not_)

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reloads the form for the chosen valuation, passing -1 when the combo text is empty.
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged

        Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)
        actualizar_valoracion(id_valoracion)

    End Sub

    ''' <summary>
    ''' Clears the three TNP boxes and refills them from precargar_tnp for the OT in ComboBox5_1 and
    ''' the TNP in ComboBox8.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged

        TextBox19.ResetText()
        TextBox20.ResetText()
        TextBox24.ResetText()
        Dim tabla As DataTable = precargar_tnp(ComboBox5_1.SelectedValue, ComboBox8.SelectedValue)
        Dim Cobjeto As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)

        Dim precio_hora As Decimal
        ' The divisor is 50 when GetClasificacionSolvirel returns 16, otherwise 30.
        If Cobjeto.GetClasificacionSolvirel() = 16 Then
            precio_hora = 50
        Else
            precio_hora = 30
        End If

        ' Rows with a null cantidad are skipped, and a later row overwrites an earlier one.
        ' Example with divisor 30: precio 120 and cantidad 2 give 240 / 30 = 8. "N" shows it with
        ' the culture's default decimals, and "N3" shows cantidad with three decimals.
        For Each fila In tabla.Rows
            If IsDBNull(fila("cantidad")) = False Then
                TextBox19.Text = Format(Decimal.Parse(fila("cantidad")), "N3")
                TextBox20.Text = Format((Decimal.Parse(fila("precio")) * Decimal.Parse(fila("cantidad"))) / precio_hora, "N")
                TextBox24.Text = UCase(fila("texto"))
            End If
        Next

    End Sub

    Private Sub DataGridView3_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellClick

        ' CARGA EN TEXBOXES LAS LINEAS DE PI
        Dim fila As Integer = e.RowIndex
        ' Header clicks report RowIndex -1 and are ignored.
        If fila < 0 Then Exit Sub
        ' Grid columns used: 7 is the TNP id, 2 the description, 4 the hours, 5 the total and 6
        ' the classification.
        Dim tnp_ As Integer = DataGridView3.Rows(fila).Cells(7).Value
        Dim descr_ As String = DataGridView3.Rows(fila).Cells(2).Value
        Dim horas_ As Decimal = DataGridView3.Rows(fila).Cells(4).Value
        Dim total_ As Decimal = DataGridView3.Rows(fila).Cells(5).Value
        Dim clasif_ As String = DataGridView3.Rows(fila).Cells(6).Value

        ' Changing SelectedValue can raise ComboBox8_SelectedIndexChanged, which refills the boxes
        ' from the database. Setting the boxes afterwards makes the grid row's values the ones
        ' left showing.
        ComboBox8.SelectedValue = tnp_
        TextBox19.Text = horas_
        TextBox20.Text = total_
        TextBox24.Text = descr_

        ' Checks the radio button in Panel3 whose text equals the row's classification and clears
        ' the rest, so all end unchecked if none matches.
        For Each CurrentControlObject As Control In Me.Panel3.Controls

            If TypeOf CurrentControlObject Is RadioButton Then
                Dim CurrentControl As RadioButton
                CurrentControl = CType(CurrentControlObject, RadioButton)
                If CurrentControl.Text = clasif_ Then
                    CurrentControl.Checked = True
                Else
                    CurrentControl.Checked = False
                End If
            End If

        Next

    End Sub

    Private Sub TextBox24_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox24.KeyPress
        ' Upper-cases each typed character, matching the upper-case text the ComboBox8 handler
        ' loads. Pasted text does not pass through KeyPress.
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Switches the description between free text in TextBox8 and the predefined list in
    ''' ComboBox21, enabling the add, delete and rename buttons only in list mode. Each check
    ''' reloads the list from GetConceptosTipo.
    ''' </summary>
    Private Sub CheckBox16_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox16.CheckedChanged

        If sender.Checked = True Then
            sender.Text = "Descripción Tipo"

            Dim Cobjeto As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)
            todosConceptosTipo = Cobjeto.GetConceptosTipo()

            ComboBox21.DataSource = todosConceptosTipo
            ComboBox21.DisplayMember = "nombre" ' columna datatable
            ComboBox21.ValueMember = "codigo" ' columna datatable
            ComboBox21.ResetText()
            ComboBox21.Visible = True
            TextBox8.Visible = False
            Button49.Enabled = True
            Button50.Enabled = True
            Button51.Enabled = True

        Else
            sender.Text = "Descripción"
            ComboBox21.Visible = False
            TextBox8.Visible = True
            Button49.Enabled = False
            Button50.Enabled = False
            Button51.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' accion 1 inserts ComboBox21's typed text as a new concept for the current asunto. accion 2
    ''' marks the selected concept deleted by stamping the user and time. accion 3 renames the
    ''' selected concept to the typed text. Callers ignore the return value.
    ''' </summary>
    Private Function descripcion_tipo(accion As Integer) As Object

        Dim descripcion As String = ComboBox21.Text
        ' The selected id is used by delete and rename and is not part of the insert.
        id_concepto = ComboBox21.SelectedValue

        Dim conexion As New Conexion

        If conexion.isOpen() = False Then
            conexion.abrirConexion()
        End If

        Dim query As String

        If accion = 1 Then
            query = "INSERT gstpr_prod_descripciones_tipo (concepto, asunto, empleado_crear, fecha_crear) VALUES ('" & Global.MySqlConnector.MySqlHelper.EscapeString(descripcion) & "', " & id_asunto_ & ", " & _auth_id & ", Now())"
        ElseIf accion = 2 Then
            query = "UPDATE gstpr_prod_descripciones_tipo SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_concepto_predefinido = " & id_concepto
        ElseIf accion = 3 Then
            query = "UPDATE gstpr_prod_descripciones_tipo SET concepto = '" & Global.MySqlConnector.MySqlHelper.EscapeString(descripcion) & "', empleado_modificar = " & _auth_id & ", fecha_modificar = Now() WHERE id_concepto_predefinido = " & id_concepto
        End If

        Try
            ' The transaction is begun on the connection opened above. On failure it is rolled
            ' back before the connection is closed.
            conexion.mytrans = conexion.conexion.BeginTransaction
            conexion.manipuladorDatos(query)
            conexion.mytrans.Commit()

            conexion.cerrarConexion()

            ' After the commit the list is reloaded so it shows the change, and ResetText clears
            ' the typed text.
            Dim Cobjeto As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)
            todosConceptosTipo = Cobjeto.GetConceptosTipo()

            ComboBox21.DataSource = todosConceptosTipo
            ComboBox21.DisplayMember = "nombre" ' columna datatable
            ComboBox21.ValueMember = "codigo" ' columna datatable
            ComboBox21.ResetText()

        Catch ex As Exception
            conexion.mytrans.Rollback()
            MsgBox("No se ha podido llevar a cabo la acción: " + ex.Message)
            conexion.cerrarConexion()
        End Try

    End Function

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        ' Button49 adds the typed description.
        descripcion_tipo(1)
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        ' Button50 marks the selected description deleted.
        descripcion_tipo(2)
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        ' Button51 renames the selected description to the typed text.
        descripcion_tipo(3)
    End Sub

End Class
