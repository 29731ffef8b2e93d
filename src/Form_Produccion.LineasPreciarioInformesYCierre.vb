' Manages the production form's price-list lines and their executed, forecast-to-end and certified
' quantities, plus the report, certification and close actions. actualizar_lineas_preciario_coruña
' binds the price-list lines of a subject into ComboBox12 and stores that subject in the shared
' field asunto, which Button7 and Button10 later read. The grid buttons walk DataGridView2 and
' write to the database. Deletion is always logical, through marcar_eliminado, and a changed
' quantity is saved by retiring the old record and inserting a new one. After each write,
' actualizar_not reloads the OT view.
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebinds ComboBox12 to the price-list lines of a subject. Normally only lines with no
    ''' fecha_fin_preciario are listed. For three specific subject ids, an OT in ComboBox5 that ends
    ''' before a cutoff switches the filter to the lines closed on the day before that cutoff, and
    ''' TextBox7 turns yellow to show that the older list is in use.
    ''' </summary>
    Private Sub actualizar_lineas_preciario_coruña(id_asunto As Integer)
        Dim cnx As New Conexion

        ' The colour is reset first so that yellow left by an earlier call does not stay when this
        ' subject uses the current list.
        TextBox7.BackColor = SystemColors.Window

        Dim filtro_sin_fin_preciario As String = " AND fecha_fin_preciario IS NULL"

        ' The handler is detached so that setting DataSource and calling ResetText do not fire
        ' ComboBox12_SelectedIndexChanged while the list is half bound. It is attached again at
        ' the end.
        RemoveHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged


        If id_asunto = 10504 Then

            ' When the OT ends before the cutoff, the IS NULL filter is replaced by an equality on
            ' the closing day, so only lines from the closed list match.
            If fecha_fin_ot(ComboBox5.SelectedValue) < CDate("2020-07-09") Then
                filtro_sin_fin_preciario = " AND fecha_fin_preciario = '" & "2020-07-08" & "'"
                TextBox7.BackColor = Color.Yellow
            End If
        ElseIf id_asunto = 46435 Then
            If fecha_fin_ot(ComboBox5.SelectedValue) < CDate("2022-12-01") Then
                filtro_sin_fin_preciario = " AND fecha_fin_preciario = '" & "2022-11-30" & "'"
                TextBox7.BackColor = Color.Yellow
            End If
        ElseIf id_asunto = 67944 Then
            If fecha_fin_ot(ComboBox5.SelectedValue) < CDate("2023-03-01") Then
                filtro_sin_fin_preciario = " AND fecha_fin_preciario = '" & "2023-02-28" & "'"
                TextBox7.BackColor = Color.Yellow
            End If
        End If

        ' Stored in the shared field so that the query below, Button7 and Button10 all work on the
        ' same subject.
        asunto = id_asunto

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' The aliases codigo and nombre match ValueMember and DisplayMember below. A line "12"
        ' with description "Pipe" shows as "12 - Pipe".
        Dim consulta As String = "SELECT p.id_preciario AS codigo, CONCAT(p.linea, ' - ', p.descripcion) AS nombre FROM gstpr_prod_preciario AS p
    WHERE p.id_asunto= " & asunto & filtro_sin_fin_preciario

        Dim adaptador As New MySqlConnector.MySqlDataAdapter(consulta, cnx.conexion)
        Dim tabla As New DataTable()
        adaptador.Fill(tabla)
        ' The connection can be closed straight after Fill because the DataTable keeps the rows
        ' without it.
        cnx.cerrarConexion()

        ComboBox12.DataSource = tabla
        ComboBox12.DisplayMember = "nombre"
        ComboBox12.ValueMember = "codigo"
        ' Clears the shown text so that no line looks chosen right after binding.
        ComboBox12.ResetText()

        AddHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged
    End Sub


    Private Sub marcar_eliminado(cnx As Conexion, consulta As String, id As Long)
        Dim comando As New MySqlConnector.MySqlCommand(consulta, cnx.conexion)
        comando.Parameters.AddWithValue("@empleado", _auth_id)
        comando.Parameters.AddWithValue("@id", id)
        comando.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Soft-deletes the executed record behind each selected row of DataGridView2, then reloads the
    ''' OT. The message is the same whatever the number of selected rows.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim cnx As New Conexion
        Dim fecha As Date = Me.DateTimePicker1.Value

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        For Each row As DataGridViewRow In DataGridView2.Rows
            If row.Selected = True Then


                ' Column 9 holds the executed record id. A row with no saved record yields -1,
                ' which is still sent to the UPDATE.
                Dim id_ejecutado As Long = IIf(IsDBNull(row.Cells(9).Value), -1, row.Cells(9).Value)

                Dim consulta As String = "UPDATE gstpr_prod_ejecutado SET fecha_eliminacion= Now(), empleado_eliminacion= @empleado WHERE id_ejecutado = @id"

                marcar_eliminado(cnx, consulta, id_ejecutado)

            End If
        Next

        cnx.cerrarConexion()

        ' The reload runs after the connection is closed so the grid shows the deletions.
        Dim id_not As Integer = CInt(Me.ComboBox5.SelectedValue)

        actualizar_not(id_not)

        MsgBox("Se ha eliminado una linea de contrato")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        'este metodo esta aqui deshabilitado porque cuando actualizas no se notifica al usuari por mensaje en el contrato, pero no se actualiza porque el evento click no se lanza
        MsgBox("Ahora para modificar el ejecutado tienes que hacerlo desde el grid de datos")
    End Sub

    ''' <summary>
    ''' Saves the forecast-to-end quantity for every grid row, selected or not. With no saved record
    ''' it inserts one. Otherwise it retires the old record and, unless the new quantity is 0,
    ''' inserts a replacement, so earlier values stay in the table marked as deleted.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Dim cnx As New Conexion
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        For Each row As DataGridViewRow In DataGridView2.Rows

            ' The text of the checked radio button in Panel1 is looked up as a subject name again
            ' for each row.
            Dim texto_seleccionado As RadioButton = Panel1.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked) 'este asunto tiene contrato y ot y siempre selecciona asunto Ot

            Dim consulta As String = "SELECT id_asunto FROM asuntos WHERE asunto= @asunto"

            Dim adaptador As New MySqlConnector.MySqlDataAdapter(consulta, cnx.conexion)
            Dim informacion As MySqlConnector.MySqlDataReader

            Dim comando As New MySqlConnector.MySqlCommand(consulta, cnx.conexion)
            comando.Parameters.AddWithValue("@asunto", texto_seleccionado.Text)
            informacion = comando.ExecuteReader()

            Dim n_asunto As Integer

            ' If several subjects share the name, the last one read wins. If none match, n_asunto
            ' stays 0.
            While informacion.Read
                n_asunto = CInt(informacion("id_asunto"))
            End While

            informacion.Close()

            Dim linea As Long = row.Cells(12).Value 'es el id de la linea del precario en la tabla prod_preciario
            ' The quantity is 0 when column 3 is 0, otherwise the larger of columns 3 and 5. For
            ' example, 4 and 6 give 6, 7 and 6 give 7, and 0 and 6 give 0.
            Dim previsto_a_fin As Decimal = IIf(row.Cells(3).Value = 0, 0, IIf(row.Cells(3).Value >= row.Cells(5).Value, row.Cells(3).Value, row.Cells(5).Value))

            Dim fecha As Date = Me.DateTimePicker1.Value

            Dim id_not As Integer = CInt(Me.ComboBox5.SelectedValue)

            ' Column 10 holds the id of the saved forecast. -1 means none exists yet, so the row
            ' takes the insert branch even when its quantity is 0.
            Dim id_previsto_a_fin As Long = IIf(IsDBNull(row.Cells(10).Value), -1, row.Cells(10).Value)


            If id_previsto_a_fin = -1 Then
                ' The decimal comma is swapped for a point so the SQL reads a number, so 2,5
                ' becomes 2.5. The date is written with ToShortDateString and parsed as %d/%m/%Y,
                ' which relies on the culture producing day/month/year.
                Dim ConsultaCorregirImportes As String = "INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & n_asunto & ", " & linea & ", " & previsto_a_fin.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_not & ")"

                cnx.manipuladorDatos(ConsultaCorregirImportes)

            Else

                ' A zero quantity only retires the existing forecast and inserts nothing.
                If previsto_a_fin = 0 Then
                    'eliminamos
                    Dim consultaEliminar As String = "UPDATE gstpr_prod_previsto_a_fin SET fecha_eliminacion= Now(), empleado_eliminacion= @empleado WHERE id_previsto_a_fin = @id"
                    marcar_eliminado(cnx, consultaEliminar, id_previsto_a_fin)
                Else

                    'eliminamos
                    Dim consultaEliminar As String = "UPDATE gstpr_prod_previsto_a_fin SET fecha_eliminacion= Now(), empleado_eliminacion= @empleado WHERE id_previsto_a_fin = @id"
                    ' The old record is retired before the new one is inserted, so only one
                    ' undeleted forecast remains for the line.
                    marcar_eliminado(cnx, consultaEliminar, id_previsto_a_fin)


                    Dim ConsultaCorregirImportes As String = "INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & n_asunto & ", " & linea & ", " & previsto_a_fin.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_not & ")"

                    cnx.manipuladorDatos(ConsultaCorregirImportes)
                End If


            End If
        Next

        cnx.cerrarConexion()

        actualizar_not(n_ot)

        MsgBox("Se ha actualizado el previsto a fin")
    End Sub

    ''' <summary>
    ''' Certifies the OT, but only after checking that the OT has an end date. It then applies the
    ''' same insert-or-replace pattern as Button8 to certified quantities, using columns 5, 7 and
    ''' 11.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        Dim cnx As New Conexion
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' Only OT rows that are not deleted are checked.
        Dim consultaOt As String = "SELECT fecha_fin FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND id_not = " & Me.ComboBox5.SelectedValue
        Dim adaptador As New MySqlConnector.MySqlDataAdapter(consultaOt, cnx.conexion)
        Dim informacion As MySqlConnector.MySqlDataReader

        informacion = cnx.consulta(consultaOt)


        ' A null end date aborts before any write, closing the reader and the connection first. If
        ' no OT row matches, certification goes ahead.
        While informacion.Read
            If IsDBNull(informacion("fecha_fin")) Then
                MsgBox("No se puede certificar, la OT no tiene fecha de fin")
                informacion.Close()
                cnx.cerrarConexion()
                Return
            End If
        End While

        informacion.Close()

        For Each row As DataGridViewRow In DataGridView2.Rows

            Dim texto_seleccionado As RadioButton = Panel1.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked) 'este asunto tiene contrato y ot y siempre selecciona asunto Ot

            Dim consulta As String = "SELECT id_asunto FROM asuntos WHERE asunto= @asunto"

            Dim adaptador2 As New MySqlConnector.MySqlDataAdapter(consulta, cnx.conexion)
            Dim informacion2 As MySqlConnector.MySqlDataReader

            Dim comando2 As New MySqlConnector.MySqlCommand(consulta, cnx.conexion)
            comando2.Parameters.AddWithValue("@asunto", texto_seleccionado.Text)
            informacion2 = comando2.ExecuteReader()

            Dim n_asunto As Integer

            While informacion2.Read
                n_asunto = CInt(informacion2("id_asunto"))
            End While

            informacion2.Close()

            Dim linea As Long = row.Cells(12).Value 'es el id de la linea del precario en la tabla prod_preciario
            ' The quantity is 0 when column 5 is 0, otherwise the larger of columns 5 and 7. For
            ' example, 3 and 5 give 5.
            Dim certificado As Decimal = IIf(row.Cells(5).Value = 0, 0, IIf(row.Cells(5).Value >= row.Cells(7).Value, row.Cells(5).Value, row.Cells(7).Value))

            Dim fecha As Date = Me.DateTimePicker1.Value

            Dim id_not As Integer = CInt(Me.ComboBox5.SelectedValue)

            ' Column 11 holds the id of the saved certification, and -1 means none exists yet.
            Dim id_certificado As Long = IIf(IsDBNull(row.Cells(11).Value), -1, row.Cells(11).Value)


            ' The same branches as the forecast: insert when nothing is saved, retire only when
            ' the quantity is 0, and otherwise retire and re-insert.
            If id_certificado = -1 Then
                Dim ConsultaCorregirImportes As String = "INSERT INTO gstpr_prod_certificado (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & n_asunto & ", " & linea & ", " & certificado.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_not & ")"

                cnx.manipuladorDatos(ConsultaCorregirImportes)

            Else

                If certificado = 0 Then
                    'eliminamos
                    Dim consultaEliminar As String = "UPDATE gstpr_prod_certificado SET fecha_eliminacion= Now(), empleado_eliminacion= @empleado WHERE id_certificado = @id"
                    marcar_eliminado(cnx, consultaEliminar, id_certificado)
                Else

                    'eliminamos
                    Dim consultaEliminar As String = "UPDATE gstpr_prod_certificado SET fecha_eliminacion= Now(), empleado_eliminacion= @empleado WHERE id_certificado = @id"
                    marcar_eliminado(cnx, consultaEliminar, id_certificado)


                    Dim ConsultaCorregirImportes As String = "INSERT INTO gstpr_prod_certificado (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & n_asunto & ", " & linea & ", " & certificado.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_not & ")"

                    cnx.manipuladorDatos(ConsultaCorregirImportes)
                End If

            End If

        Next

        cnx.cerrarConexion()

        actualizar_not(n_ot)

        MsgBox("Se ha certificado la not")
    End Sub

    ''' <summary>
    ''' When the form closes, the exit time is written on the access record id_acceso before the
    ''' thread is ended.
    ''' </summary>
    Private Sub Isometrico_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Dim cnx As New Conexion
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        Dim consultaEntrada As String = "UPDATE gstpr_acceso SET fecha_salida= Now() WHERE id_acceso = " & id_acceso
        cnx.manipuladorDatos(consultaEntrada)

        cnx.cerrarConexion()

        Application.ExitThread() 'cierra el hilo de la aplicación para que se puede cerrar todo
    End Sub

    ''' <summary>
    ''' Fills the shared report fields from the form: the date, the contract for asunto, the OT, the
    ''' supervisor and a type code. It then has Exportar generate the report for the contractor id
    ''' returned by Consultas_Form_Produccion.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        Dim cnx As New Conexion
        Dim informacion As MySqlConnector.MySqlDataReader

        Dim fecha_year As String = Me.DateTimePicker1.Value.Year
        Dim fecha_month As String = Format(Me.DateTimePicker1.Value.Month, "00")
        Dim fecha_day As String = Format(Me.DateTimePicker1.Value.Day, "00")
        ' The month and day are padded to two digits, so month 3 and day 5 give "03" and "05" in a
        ' yyyy-MM-dd string.
        fecha_parterepsol = fecha_year & "-" + fecha_month & "-" + fecha_day

        Dim texto_selec As RadioButton = Panel1.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim selec As RadioButton = GroupBox3.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        Dim consulta3 As String = "SELECT cc.contrato FROM gstpr_prod_contrato_cliente AS cc 
WHERE cc.id_asunto= " & asunto

        Dim adaptador3 As New MySqlConnector.MySqlDataAdapter(consulta3, cnx.conexion)
        ' If several contracts match, the last one read wins. If none match, the contract field
        ' keeps whatever value it already had.
        informacion = cnx.consulta(consulta3)

        While informacion.Read
            id_asunto_parterepsol = asunto
            contrato_parterepsol = CStr(informacion("contrato"))
        End While

        informacion.Close()

        cnx.cerrarConexion()

        n_ot_parterepsol = ComboBox5.Text
        id_n_ot_parterepsol = ComboBox5.SelectedValue

        ' Typed supervisor text is taken here, but in "Supervisor" mode it is overwritten below by
        ' the id in SelectedValue.
        If ComboBox2.Text <> "" Then
            supervisor_parterepsol = ComboBox2.Text
        End If
        ' The option text maps to a type code: "Fecha" gives F, "Supervisor" gives FS and "Nº OT"
        ' gives FTS. Any other text leaves the previous code in place.
        If selec.Text = "Fecha" Then
            tipo_parterepsol = "F"
        ElseIf selec.Text = "Supervisor" Then
            tipo_parterepsol = "FS"
            supervisor_parterepsol = ComboBox2.SelectedValue
        ElseIf selec.Text = "Nº OT" Then
            tipo_parterepsol = "FTS"
        End If

        Dim consultas As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        Dim id_contratista As Integer = consultas.GetCod_contratista

        Dim Exporta As New Exportar(id_asunto_parterepsol, _auth_id, id_cliente)
        Call Exporta.generar_parte_norravex_NUEVO(id_contratista)

    End Sub

    ''' <summary>
    ''' One handler for three radio buttons, so checking any of them re-evaluates the state. Only
    ''' when RadioButton5 is checked are the date range, its two text boxes and GroupBox2 enabled.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged, RadioButton10.CheckedChanged, RadioButton5.CheckedChanged


        If RadioButton5.Checked = True Then
            Me.DateTimePicker3.Enabled = True
            Me.DateTimePicker4.Enabled = True
            Me.TextBox79.Enabled = True
            Me.TextBox80.Enabled = True
            Me.GroupBox2.Enabled = True
        Else
            Me.DateTimePicker3.Enabled = False
            Me.DateTimePicker4.Enabled = False
            Me.TextBox79.Enabled = False
            Me.TextBox80.Enabled = False
            Me.GroupBox2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a certification report. It passes the text of the option checked in GroupBox4, the
    ''' main date, the from and to dates (all as yyyy-MM-dd), the shared asunto and the OT in
    ''' ComboBox5.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim cnx As New Conexion

        Dim fecha As String = Format(Me.DateTimePicker1.Value, "yyyy-MM-dd")
        Dim fecha_desde As String = Format(Me.DateTimePicker3.Value, "yyyy-MM-dd")
        Dim fecha_hasta As String = Format(Me.DateTimePicker4.Value, "yyyy-MM-dd")

        Dim selec As RadioButton = GroupBox4.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        ' The range dates are passed even when RadioButton5 is unchecked and their pickers are
        ' disabled.
        Dim Certif As New CertificacionesNorravex(asunto, _auth_id, id_cliente, ComboBox5.SelectedValue)

        Call Certif.certificacion(selec.Text, fecha, fecha_desde, fecha_hasta)


    End Sub


End Class
