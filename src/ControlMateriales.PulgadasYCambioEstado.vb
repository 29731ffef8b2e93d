' Partial form code that switches the inch figure for an isometric or a spool between two
' calculation modes, keeps a quantity-times-inches total up to date, and applies the chosen supply
' state to the selected material rows. All handlers read form-level state set elsewhere:
' id_asunto, _auth_id, id_cliente, _obra_generica, idisometrico, idspool, estado_suministro,
' limite_entrega and iddelegacion. The state change runs per selected row of DataGridView23: first
' date checks against GetConsultaEstado, then either a reception through Getrecibido or a state
' change through GetCambioEstado. The whole batch runs inside one transaction that is committed at
' the end or rolled back on any exception.
Partial Public Class ControlMateriales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button caption works as a mode flag. When it reads "PULG. Ø", the click switches it to
    ''' "PULG. Eq" and calls CalculoPulgEquivalentes with flag 1; otherwise it switches back and
    ''' uses flag 0. First argument 0 with the isometric id and spool -1 selects the isometric
    ''' calculation, and the result goes to TextBox8.
    ''' </summary>
    Private Sub Button22_Click(sender As Button, e As EventArgs) Handles Button22.Click
        Dim con As New ConsultasNorlalorWeldingBook(id_asunto, _auth_id, id_cliente, _obra_generica)
        If sender.Text = "PULG. Ø" Then
            sender.Text = "PULG. Eq"
            TextBox8.Text = Decimal.Parse(con.CalculoPulgEquivalentes(0, idisometrico, -1, 1))
        Else
            sender.Text = "PULG. Ø"
            TextBox8.Text = Decimal.Parse(con.CalculoPulgEquivalentes(0, idisometrico, -1, 0))
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as Button22, but first argument 1 with isometric -1 and idspool selects the
    ''' spool calculation, and the result goes to TextBox9.
    ''' </summary>
    Private Sub Button24_Click(sender As Button, e As EventArgs) Handles Button24.Click
        Dim con As New ConsultasNorlalorWeldingBook(id_asunto, _auth_id, id_cliente, _obra_generica)
        If sender.Text = "PULG. Ø" Then
            sender.Text = "PULG. Eq"
            TextBox9.Text = Decimal.Parse(con.CalculoPulgEquivalentes(1, -1, idspool, 1))
        Else
            sender.Text = "PULG. Ø"
            TextBox9.Text = Decimal.Parse(con.CalculoPulgEquivalentes(1, -1, idspool, 0))
        End If
    End Sub
    ''' <summary>
    ''' Both values are rounded to two decimals before multiplying, e.g. inches 2.346 and quantity 3
    ''' give 2.35 * 3 = 7.05. If either text does not parse, TextBox1 keeps its previous value.
    ''' </summary>
    Private Sub TextBox69_TextChanged(sender As TextBox, e As EventArgs) Handles TextBox69.TextChanged
        Dim cantidad, pulgadas As Decimal
        If Decimal.TryParse(TextBox69.Text, cantidad) And Decimal.TryParse(TextBox5.Text, pulgadas) Then
            TextBox1.Text = Math.Round(pulgadas, 2) * Math.Round(cantidad, 2)
        End If

    End Sub
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim c As New Conexion
        Dim fecha As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        c.mytrans = c.conexion.BeginTransaction
        Try
            If Not c.isOpen Then
                c.abrirConexion()
            End If
            For Each row In DataGridView23.SelectedRows
                Dim var_final As Integer = 0 'variable para controlar que no se siguen ejecutando consultas y pasa de largo
                ' Cells(3) holds the total quantity. Cells(4), when not null and not above the
                ' total, becomes the amount to receive: total 10 with 4 gives 4, while 12 leaves
                ' it at 10.
                Dim cantidad As Decimal = Decimal.Parse(Me.DataGridView23.Rows(row.index).Cells(3).Value)
                Dim cantidad_a_recibir As Decimal = cantidad
                If Not IsDBNull(Me.DataGridView23.Rows(row.index).Cells(4).Value) Then
                    If row.Cells(4).Value <= row.Cells(3).Value Then
                        cantidad_a_recibir = DataGridView23.Rows(row.index).Cells(4).Value
                    End If
                End If
                Dim id_elementolista As Integer = Me.DataGridView23.Rows(row.index).Cells(0).Value
                Dim dt As New DataTable
                Dim mat As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
                ' Each state row in dt is checked against the chosen date. Messages that set
                ' var_final to 1 block the final step for this element; the others only warn. Any
                ' state of 6 or more always blocks.
                dt = mat.GetConsultaEstado(id_elementolista)
                ' Reception is blocked when the date is after fecha_limite, or when a state-1 row
                ' has an earlier fecha. Earlier dates against state 2 or 3 only warn.
                If estado_suministro = 4 Then
                    For Each row1 In dt.Rows
                        If row1("id_estado") < 6 Then
                            If Date.Parse(fecha) > CDate(row1("fecha_limite")) Then 'si la fecha limite es menor que la fecha de recepcion 
                                MsgBox("La recepcion que está introduciendo no puede ser posterior a la fecha limite. No se ha modificado")
                                var_final = 1
                            ElseIf row1("id_estado") = 1 And Date.Parse(fecha) < CDate(row1("fecha")) Then
                                MsgBox("La recepcion que está introduciendo no puede ser anterior a la solicitada. No se ha modificado")
                                var_final = 1
                            ElseIf row1("id_estado") = 2 And Date.Parse(fecha) < CDate(row1("fecha")) Then
                                MsgBox("La recepcion que está introduciendo es anterior a la fecha prevista")
                            ElseIf row1("id_estado") = 3 And Date.Parse(fecha) < CDate(row1("fecha")) Then
                                MsgBox("La recepcion que está introduciendo es anterior a la fecha de reclamación")
                            End If
                        Else
                            MsgBox("El material se encuentra montado o soldado. No se ha modificado")
                            var_final = 1
                        End If
                    Next
                ElseIf estado_suministro = 3 Then
                    For Each row1 In dt.Rows
                        If row1("id_estado") < 6 Then
                            If Date.Parse(fecha) > CDate(row1("fecha_limite")) Then 'si la fecha limite es menor que la fecha de recepcion 
                                MsgBox("La reclamación que está introduciendo no puede ser posterior a la fecha limite. No se ha modificado")
                                var_final = 1
                            ElseIf row1("id_estado") = 1 And Date.Parse(fecha) < CDate(row1("fecha")) Then
                                MsgBox("La reclamación que está introduciendo no puede ser anterior a la solicitada. No se ha modificado")
                                var_final = 1
                            ElseIf row1("id_estado") = 2 And Date.Parse(fecha) < CDate(row1("fecha")) Then
                                MsgBox("La reclamacion la esta realizando antes de la fecha prevista para recibir el material")
                            ElseIf row1("id_estado") = 4 And Date.Parse(fecha) > CDate(row1("fecha")) Then
                                MsgBox("La reclamación la está realizando con el material ya recibido")
                            End If
                        Else
                            MsgBox("El material se encuentra montado o soldado. No se ha modificado")
                            var_final = 1
                        End If
                    Next
                ElseIf estado_suministro = 2 Then
                    For Each row1 In dt.Rows
                        If row1("id_estado") < 6 Then
                            If row1("id_estado") = 1 And Date.Parse(fecha) < CDate(row1("fecha")) Then
                                MsgBox("La prevision que está introduciendo no puede ser anterior a la solicitada. No se ha modificado")
                                var_final = 1
                            ElseIf row1("id_estado") = 3 And Date.Parse(fecha) > CDate(row1("fecha")) Then
                                MsgBox("Se ajusta la previsión tras haberla reclamado")
                            ElseIf Date.Parse(fecha) > CDate(row1("fecha_limite")) Then 'si la fecha limite es menor que la fecha de recepcion 
                                MsgBox("La prevision que está introduciendo no puede ser posterior a la fecha limite. No se ha modificado")
                                var_final = 1
                            End If
                        Else
                            MsgBox("El material se encuentra montado o soldado. No se ha modificado")
                            var_final = 1
                        End If
                    Next
                ElseIf Not estado_suministro = 1 Then 'modificación de la fecha límite
                    If limite_entrega = 1 Then
                        For Each row1 In dt.Rows
                            If row1("id_estado") < 6 Then
                                'fecha límite
                                If Date.Parse(fecha) <> CDate(row1("fecha_limite")) Then
                                    Dim consu As String = "UPDATE gstpr_prod_list_elementosdelalista SET fecha_limite= '" & fecha & "' WHERE
        id_elementos_lista = " & id_elementolista
                                    c.manipuladorDatos(consu)
                                    MsgBox("Se ha modificado la fecha límite")
                                    var_final = 1
                                End If
                            Else
                                MsgBox("El material se encuentra montado o soldado. No se ha modificado")
                                var_final = 1
                            End If
                        Next
                    End If

                End If
                If var_final = 0 Then
                    If estado_suministro = 4 Then
                        ' If the new amount plus earlier receptions exceeds the total, the user is
                        ' asked to confirm, with the remaining amount as the default: total 10,
                        ' previous 7, to receive 5 gives 12 > 10, so the prompt proposes 3.
                        Dim rec_anterior As Decimal = mat.CantidadRecibidaAnterior(id_elementolista)
                        Dim imp As Decimal
                        If cantidad_a_recibir + rec_anterior > cantidad Then
                            imp = InputBox("La cantidad indicada supera la cantidad total a recibir, valide la cantidad correcta", "Cantidad Erronea", Decimal.Parse(cantidad - rec_anterior))
                        Else
                            imp = Decimal.Parse(cantidad_a_recibir)
                        End If
                        Dim largo As Decimal = mat.LargoElemento(id_elementolista)
                        ' rd is the checked radio button in Panel1, and its Text is passed on.
                        ' Blank header, line and reservation boxes are sent as "#".
                        Dim rd As RadioButton = Panel1.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                        Dim cabecera As String
                        cabecera = IIf(TextBox2.Text = "", "#", TextBox2.Text)
                        Dim linea As String
                        linea = IIf(TextBox3.Text = "", "#", TextBox3.Text)
                        Dim reserva As String
                        reserva = IIf(TextBox4.Text = "", "#", TextBox4.Text)
                        ' The first argument is the cumulative received amount (imp +
                        ' rec_anterior), while cantidad_a_recibir is passed separately as read
                        ' from the grid.
                        mat.Getrecibido((imp + rec_anterior), id_elementolista, largo, cantidad_a_recibir, iddelegacion, rd.Text, cabecera, linea, reserva)
                    Else
                        mat.GetCambioEstado(estado_suministro, id_elementolista)
                    End If
                End If
            Next
            ' Commit happens only after every selected row is processed, so the grid reload below
            ' runs only on success.
            c.mytrans.Commit()
            c.cerrarConexion()
            rellenar_tabla_lista_materiales()
        Catch ex As Exception
            ' On any exception the message is shown with the form title and the transaction is
            ' rolled back. The grid is not reloaded in this case.
            MsgBox(ex.Message, vbExclamation, Me.Text)
            c.mytrans.Rollback()
            c.cerrarConexion()
        End Try

    End Sub

End Class
