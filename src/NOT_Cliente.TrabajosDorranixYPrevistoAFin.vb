' Handles the parts of the client work-order form that pick tariff lines and edit the "previsto a
' fin" records. Choosing a service and a department by radio button loads the matching preciario
' lines of the current asunto into ComboBox6. Button3 and Button2 then add those lines with a
' quantity to DataGridView1, or drop the ticked ones. Button7 and Button8 act on the rows selected
' in DataGridView2: each selected record is soft-deleted by stamping its deletion time and the
' user in _auth_id, and Button7 also inserts a replacement built from the form fields. Both then
' reload the grid through actualizar_previsto_a_fin.
Imports MySqlConnector

Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Runs on every check change of the four radios, so it fires for the radio that clears as well
  ''' as the one that sets. It reads the checked radio in each group rather than sender, and does
  ''' nothing until both a service and a department are chosen.
  ''' </summary>
  Public Sub clickrbuttonDepartamentos(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged, RadioButton7.CheckedChanged, RadioButton12.CheckedChanged, RadioButton13.CheckedChanged
    Dim c As New Conexion
    If Not c.isOpen() Then
      c.abrirConexion()
    End If
    Try
      Dim myReader As MySqlDataReader
      Dim sel_servicio As RadioButton = GroupBox2.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
      Dim sel_departamento As RadioButton = GroupBox3.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

      If Not IsNothing(sel_departamento) AndAlso Not IsNothing(sel_servicio) Then
        Dim sel_departamento_texto As String = sel_departamento.Text
        Dim sel_servicio_texto As String = sel_servicio.Text

        Dim id_departamento_dorranix As Integer
        Dim consulta_departamento_dorranix As String = "SELECT id_clasificacion FROM gstpr_prod_clasificaciones_basicas WHERE titulo= 'Departamento' AND elemento= '" & MySqlHelper.EscapeString(sel_departamento_texto) & "'"
        myReader = c.consulta(consulta_departamento_dorranix)

        ' If several rows match, the last one read wins; if none match, the id stays 0 and the
        ' preciario query then looks for lines where that column is 0.
        While myReader.Read()
          id_departamento_dorranix = myReader("id_clasificacion")
        End While
        myReader.Close()

        Dim id_servicio_dorranix As Integer
        Dim consulta_servicio_dorranix As String = "SELECT id_clasificacion FROM gstpr_prod_clasificaciones_basicas WHERE titulo= 'Servicio' AND elemento= '" & MySqlHelper.EscapeString(sel_servicio_texto) & "'"
        myReader = c.consulta(consulta_servicio_dorranix)

        While myReader.Read()
          id_servicio_dorranix = myReader("id_clasificacion")

        End While
        myReader.Close()

        Dim consulta_PB As String = "SELECT pr.linea, pr.id_preciario FROM gstpr_prod_preciario AS pr 
            WHERE pr.servicio_dorranix = " & id_servicio_dorranix & " AND pr.departamento_dorranix = " & id_departamento_dorranix & " AND pr.id_asunto = " & id_asunto_
        Dim adaptador3 As New MySqlDataAdapter(consulta_PB, c.conexion)
        ' tabla3 is cleared before Fill so lines from an earlier selection don't pile up in the
        ' combo's source.
        tabla3.Clear()
        adaptador3.Fill(tabla3)

        c.cerrarConexion()

        ComboBox6.DataSource = tabla3
        ComboBox6.DisplayMember = "linea"
        ComboBox6.ValueMember = "id_preciario"
        ' ResetText leaves no line shown as picked, so the user has to choose one from the new
        ' list.
        ComboBox6.ResetText()
      Else
        c.cerrarConexion()
      End If
    Catch ex As Exception
      c.cerrarConexion()
      ' The third MsgBox argument is the title, so the error description shows in the caption and
      ' the number in the body.
      MsgBox("Error numero: " & Err.Number, MsgBoxStyle.ApplicationModal, Err.Description)
    End Try
  End Sub

  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    Try

      ' Nothing is added unless both a line and a quantity are given; the quantity is kept as
      ' typed text.
      If ComboBox6.Text = "" Or TextBox5.Text = "" Then
      Else
        Dim linea As String = ComboBox6.Text
        Dim cantidad As String = TextBox5.Text
        Dim id_preciario As Integer = ComboBox6.SelectedValue

        ' The column order is tick box, line text, quantity, preciario id; Button2 reads the tick
        ' in column 0.
        Me.DataGridView1.Rows.Add(New Object() {False, linea, cantidad, id_preciario})
        Me.DataGridView1.AllowUserToAddRows = False
      End If
    Catch ex As Exception
      MsgBox("Error numero: " & Err.Number, MsgBoxStyle.ApplicationModal, Err.Description)
    End Try
  End Sub

  Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    Try
      ' Walks backwards so removing a row doesn't shift the index of rows not yet visited; with
      ' rows 0 to 3 and row 2 ticked, rows 0 and 1 keep their places.
      For i As Integer = Me.DataGridView1.Rows.Count - 1 To 0 Step -1
        Dim row As Object = Me.DataGridView1.Rows(i)
        If row.cells(0).value = True Then
          Me.DataGridView1.Rows.Remove(row)
        End If
      Next
    Catch ex As Exception
      MsgBox("Error numero: " & Err.Number, MsgBoxStyle.ApplicationModal, Err.Description)
    End Try
  End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Try
            ' The form values are read again on each pass but don't depend on the row, so every
            ' selected record is replaced with the same asunto, line, quantity, date and order.
            For Each row As DataGridViewRow In DataGridView2.Rows
                Dim Asunto_previsto As Integer = id_asunto_
                Dim Linea_previsto As Integer = ComboBox17.SelectedValue
                Dim Cantidad_previsto As String = TextBox11.Text
                Dim Fecha As Date = DateTimePicker1.Value
                n_ot = ComboBox5_1.SelectedValue
                If row.Selected Then

                    Dim id_previsto As Long
                    ' Column 5 of DataGridView2 holds the record id; the old row is kept and only
                    ' marked as deleted.
                    id_previsto = row.Cells(5).Value
                    Dim eliminar_previsto As String = ("UPDATE gstpr_prod_previsto_a_fin SET fecha_eliminacion= Now(), empleado_eliminacion= " & _auth_id & " WHERE id_previsto_a_fin = " & id_previsto)

                    c.manipuladorDatos(eliminar_previsto)

                    ' A comma decimal becomes a dot, so "2,5" is stored as "2.5". The date relies
                    ' on the short date form being day/month/year to match the STR_TO_DATE
                    ' pattern.
                    Dim insertar_previsto As String = ("INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & Asunto_previsto & ", " & Linea_previsto & ", '" & MySqlHelper.EscapeString(Cantidad_previsto.Replace(",", ".")) &
                                         "', STR_TO_DATE('" & Fecha.ToShortDateString() & "', '%d/%m/%Y'), " & n_ot & ")")

                    c.manipuladorDatos(insertar_previsto)
                    c.cerrarConexion()

                End If
            Next
            c.cerrarConexion()
            ' Reloads DataGridView2 so the marked rows and any new ones show.
            actualizar_previsto_a_fin()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.ApplicationModal, Err.Description)
        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Try
            Dim fechaactual As DateTime = DateTimePicker1.Value
            For Each row As DataGridViewRow In DataGridView2.Rows
                If row.Selected Then

                    Dim id_previsto As Long
                    id_previsto = row.Cells(5).Value
                    ' Same soft delete as in Button7, with no insert after it.
                    Dim eliminar_previsto As String = ("UPDATE gstpr_prod_previsto_a_fin SET fecha_eliminacion= Now(), empleado_eliminacion= " & _auth_id & " WHERE id_previsto_a_fin = " & id_previsto)

                    c.manipuladorDatos(eliminar_previsto)
                    c.cerrarConexion()

                End If
            Next
            c.cerrarConexion()
            actualizar_previsto_a_fin()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.ApplicationModal, Err.Description)
        End Try
    End Sub

End Class
