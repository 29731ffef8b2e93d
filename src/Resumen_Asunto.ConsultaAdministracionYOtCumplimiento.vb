Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the main list. The date mode and the certification filter come from the checked radio
    ''' button in Panel25 and Panel27. FirstOrDefault gives Nothing when no button is checked, so
    ''' each panel needs one button checked before this runs.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Dim rd = Panel25.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rdA = Panel27.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        Dim fecha_ini As String
        Dim fecha_fin As String
        Dim certificadas As String

        ' For a whole contract, both dates are sent as the literal "x" instead of a date.
        ' Otherwise DateTimePicker16 gives the start and DateTimePicker15 the end, each as
        ' year-month-day text with the month and day padded to two digits, so month 3 and day 7
        ' end in -03-07.
        If rd.Text = "Contrato Completo" Then
            fecha_ini = "x"
            fecha_fin = "x"
        Else
            fecha_ini = CStr(DateTimePicker16.Value.Year) & "-" & Format(DateTimePicker16.Value.Month, "00") & "-" & Format(DateTimePicker16.Value.Day, "00")
            fecha_fin = CStr(DateTimePicker15.Value.Year) & "-" & Format(DateTimePicker15.Value.Month, "00") & "-" & Format(DateTimePicker15.Value.Day, "00")
        End If

        ' The filter becomes a code held in a String and converted with CInt at the call: Todas
        ' gives 2, Certificadas gives 1 and No Certificadas gives 0.
        If rdA.Text = "Todas" Then
            certificadas = 2
        ElseIf rdA.Text = "Certificadas" Then
            certificadas = 1
        ElseIf rdA.Text = "No Certificadas" Then
            certificadas = 0
        End If

        Dim cn As New Consultas_Resumen_Asunto(CStr(id_asunto_), _auth_id, CStr(id_cliente))
        todosAdministracion = cn.GetAdministracion(fecha_ini, fecha_fin, CInt(certificadas), -1)

        ' Binding through a BindingSource creates one grid column per result field, and the
        ' settings below look these columns up by name. If the query drops one of the names, the
        ' lookup returns Nothing and the property set throws.
        Dim bs As New BindingSource
        bs.DataSource = todosAdministracion
        DataGridView15.DataSource = bs

        ' The id columns are hidden but stay in each row, so the double-click can still read
        ' id_not by position.
        DataGridView15.Columns("id_produccion").Visible = False
        DataGridView15.Columns("id_not").Visible = False
        DataGridView15.Columns("id_asunto").Visible = False
        DataGridView15.Columns("cert_administracion").Visible = False

        DataGridView15.Columns("not_nueva").Visible = True
        DataGridView15.Columns("nombre").Visible = True
        DataGridView15.Columns("fecha").Visible = True
        DataGridView15.Columns("tipo_hora").Visible = True
        DataGridView15.Columns("hcl").Visible = True
        DataGridView15.Columns("grabar").Visible = True
        DataGridView15.Columns("Certificado").Visible = True
        DataGridView15.Columns("observaciones").Visible = True
        DataGridView15.Columns("Jefe_equipo").Visible = True

        DataGridView15.Columns("id_produccion").Width = 90
        DataGridView15.Columns("id_not").Width = 90
        DataGridView15.Columns("id_asunto").Width = 90
        DataGridView15.Columns("not_nueva").Width = 80
        DataGridView15.Columns("nombre").Width = 190
        DataGridView15.Columns("fecha").Width = 80
        DataGridView15.Columns("tipo_hora").Width = 60
        DataGridView15.Columns("hcl").Width = 40
        DataGridView15.Columns("grabar").Width = 40
        DataGridView15.Columns("Certificado").Width = 70
        DataGridView15.Columns("observaciones").Width = 275
        DataGridView15.Columns("Jefe_equipo").Width = 100

        ' Only observaciones is left editable in this grid. In DataGridView16 every column is
        ' read-only.
        DataGridView15.Columns("not_nueva").ReadOnly = True
        DataGridView15.Columns("nombre").ReadOnly = True
        DataGridView15.Columns("fecha").ReadOnly = True
        DataGridView15.Columns("tipo_hora").ReadOnly = True
        DataGridView15.Columns("hcl").ReadOnly = True
        DataGridView15.Columns("grabar").ReadOnly = True
        DataGridView15.Columns("Certificado").ReadOnly = True
        DataGridView15.Columns("observaciones").ReadOnly = False
        DataGridView15.Columns("Jefe_equipo").ReadOnly = True

        DataGridView15.Columns("not_nueva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("nombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("tipo_hora").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("hcl").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("grabar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("cert_administracion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("observaciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView15.Columns("Jefe_equipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Turning off the new-row placeholder also keeps that empty row out of the totals loop
        ' below.
        DataGridView15.AllowUserToAddRows = False


        ' Example: rows of type N with 8 hours, E with 2 and some other type with 1.5 give 8
        ' normal, 2 extra and 11.5 total.
        Dim total_h As Decimal = 0.0
        Dim total_hn_h As Decimal = 0.0
        Dim total_he_h As Decimal = 0.0


        ' The totals read cells by position, so the query must keep the hour type at index 7 and
        ' the hours at index 8; hidden columns still count toward these indexes.
        For Each l As DataGridViewRow In DataGridView15.Rows
            total_h += l.Cells(8).Value
            ' Only hour type "N" (normal) and "E" (extra) are split out; a row with any other
            ' type adds to the total alone, so the total can exceed the sum of the other two.
            If l.Cells(7).Value = "N" Then
                total_hn_h += l.Cells(8).Value
            End If
            If l.Cells(7).Value = "E" Then
                total_he_h += l.Cells(8).Value
            End If
        Next
        ' Each total is turned into text, parsed back to Decimal and shown with two decimals and
        ' group separators for the current culture, so 1234.5 shows as 1,234.50 under an English
        ' culture.
        TextBox79.Text = Format(Decimal.Parse(total_hn_h), "N2")
        TextBox80.Text = Format(Decimal.Parse(total_he_h), "N2")
        TextBox81.Text = Format(Decimal.Parse(total_h), "N2")
    End Sub
    Private Sub DataGridView15_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView15.CellDoubleClick
        Dim datos As New DataTable

        Dim SearchCriteria As String

        ' Cell 1 is read by position as the id_not value. A row with id 12 gives the criterion
        ' "id_not = 12".
        SearchCriteria = "id_not = " & DataGridView15.CurrentRow.Cells(1).Value

        ' Copying the id into ComboBox4 makes a later Button26_Click query the same id.
        ComboBox4.SelectedValue = DataGridView15.CurrentRow.Cells(1).Value

        ' The criterion is applied to the table kept by Button22_Click, and the returned DataTable
        ' becomes the detail grid's source.
        datos = seleccionarDentroTabla(SearchCriteria, todosAdministracion)


        Dim bs As New BindingSource
        bs.DataSource = datos

        DataGridView16.DataSource = bs

        ' Every bind creates new columns, so hiding, widths and alignment have to be applied again
        ' after each bind.
        DataGridView16.Columns("id_produccion").Visible = False
        DataGridView16.Columns("id_not").Visible = False
        DataGridView16.Columns("id_asunto").Visible = False
        DataGridView16.Columns("cert_administracion").Visible = False

        DataGridView16.Columns("not_nueva").Visible = True
        DataGridView16.Columns("nombre").Visible = True
        DataGridView16.Columns("fecha").Visible = True
        DataGridView16.Columns("tipo_hora").Visible = True
        DataGridView16.Columns("hcl").Visible = True
        DataGridView16.Columns("grabar").Visible = True
        DataGridView16.Columns("Certificado").Visible = True
        DataGridView16.Columns("observaciones").Visible = True
        DataGridView16.Columns("Jefe_equipo").Visible = True

        DataGridView16.Columns("id_produccion").Width = 90
        DataGridView16.Columns("id_not").Width = 90
        DataGridView16.Columns("id_asunto").Width = 90
        DataGridView16.Columns("not_nueva").Width = 80
        DataGridView16.Columns("nombre").Width = 190
        DataGridView16.Columns("fecha").Width = 80
        DataGridView16.Columns("tipo_hora").Width = 60
        DataGridView16.Columns("hcl").Width = 40
        DataGridView16.Columns("grabar").Width = 40
        DataGridView16.Columns("Certificado").Width = 70
        DataGridView16.Columns("observaciones").Width = 275
        DataGridView16.Columns("Jefe_equipo").Width = 100

        DataGridView16.Columns("not_nueva").ReadOnly = True
        DataGridView16.Columns("nombre").ReadOnly = True
        DataGridView16.Columns("fecha").ReadOnly = True
        DataGridView16.Columns("tipo_hora").ReadOnly = True
        DataGridView16.Columns("hcl").ReadOnly = True
        DataGridView16.Columns("grabar").ReadOnly = True
        DataGridView16.Columns("Certificado").ReadOnly = True
        DataGridView16.Columns("observaciones").ReadOnly = True
        DataGridView16.Columns("Jefe_equipo").ReadOnly = True

        DataGridView16.Columns("not_nueva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("nombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("tipo_hora").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("hcl").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("grabar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("cert_administracion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("observaciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("Jefe_equipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView16.AllowUserToAddRows = False

        ' Only the filtered rows are summed here, so these boxes show the hours of a single
        ' id_not.
        Dim total_h_a As Decimal = 0.0
        Dim total_hn_h_a As Decimal = 0.0
        Dim total_he_h_a As Decimal = 0.0

        ' Same positional rule as the main list: index 7 is the hour type and index 8 the hours.
        For Each l As DataGridViewRow In DataGridView16.Rows
            total_h_a += l.Cells(8).Value
            If l.Cells(7).Value = "N" Then
                total_hn_h_a += l.Cells(8).Value
            End If
            If l.Cells(7).Value = "E" Then
                total_he_h_a += l.Cells(8).Value
            End If
        Next
        ' The detail boxes are TextBox90 for normal hours, TextBox89 for extra hours and TextBox88
        ' for the total. This is the reverse of the main list's order, 79 to 81.
        TextBox90.Text = Format(Decimal.Parse(total_hn_h_a), "N2")
        TextBox89.Text = Format(Decimal.Parse(total_he_h_a), "N2")
        TextBox88.Text = Format(Decimal.Parse(total_h_a), "N2")
    End Sub
    ''' <summary>
    ''' Selects or clears every row of DataGridView15 to match the box. A CheckBox raises Click
    ''' after its check state has toggled, so Checked already holds the new value. The sender is
    ''' typed as CheckBox, which holds because only this box's Click is handled.
    ''' </summary>
    Private Sub CheckBox3_Click(sender As CheckBox, e As EventArgs) Handles CheckBox3.Click
        If (sender.Checked) Then

            For Each r As DataGridViewRow In DataGridView15.Rows
                r.Selected = True
            Next
        Else

            For Each r As DataGridViewRow In DataGridView15.Rows
                r.Selected = False
            Next
        End If
    End Sub
    Private Sub DataGridView12_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellDoubleClick
        ' Sends the first cell of the double-clicked DataGridView12 row to ComboBox5 on
        ' Form_Produccion as its selected value.
        Form_Produccion.ComboBox5.SelectedValue = DataGridView12.CurrentRow.Cells(0).Value
    End Sub
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Dim rd = Panel25.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rdA = Panel27.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        Dim fecha_ini As String
        Dim fecha_fin As String
        Dim certificadas As String

        ' SelectedValue is converted implicitly. With nothing selected it is Nothing and becomes
        ' 0.
        Dim id_not As Integer = ComboBox4.SelectedValue
        If rd.Text = "Contrato Completo" Then
            fecha_ini = "x"
            fecha_fin = "x"
        Else
            fecha_ini = CStr(DateTimePicker16.Value.Year) & "-" & Format(DateTimePicker16.Value.Month, "00") & "-" & Format(DateTimePicker16.Value.Day, "00")
            fecha_fin = CStr(DateTimePicker15.Value.Year) & "-" & Format(DateTimePicker15.Value.Month, "00") & "-" & Format(DateTimePicker15.Value.Day, "00")
        End If

        If rdA.Text = "Todas" Then
            certificadas = 2
        ElseIf rdA.Text = "Certificadas" Then
            certificadas = 1
        ElseIf rdA.Text = "No Certificadas" Then
            certificadas = 0
        End If

        Dim cn As New Consultas_Resumen_Asunto(CStr(id_asunto_), _auth_id, CStr(id_cliente))
        ' The chosen id is passed where Button22_Click passes -1, so the query selects the id
        ' instead of an in-memory filter.
        todosAdministracion_1 = cn.GetAdministracion(fecha_ini, fecha_fin, CInt(certificadas), id_not)

        Dim bs As New BindingSource
        bs.DataSource = todosAdministracion_1
        DataGridView16.DataSource = bs

        ' The column settings repeat those of the double-click view, since this bind also replaces
        ' the columns.
        DataGridView16.Columns("id_produccion").Visible = False
        DataGridView16.Columns("id_not").Visible = False
        DataGridView16.Columns("id_asunto").Visible = False
        DataGridView16.Columns("cert_administracion").Visible = False

        DataGridView16.Columns("not_nueva").Visible = True
        DataGridView16.Columns("nombre").Visible = True
        DataGridView16.Columns("fecha").Visible = True
        DataGridView16.Columns("tipo_hora").Visible = True
        DataGridView16.Columns("hcl").Visible = True
        DataGridView16.Columns("grabar").Visible = True
        DataGridView16.Columns("Certificado").Visible = True
        DataGridView16.Columns("observaciones").Visible = True
        DataGridView16.Columns("Jefe_equipo").Visible = True

        DataGridView16.Columns("id_produccion").Width = 90
        DataGridView16.Columns("id_not").Width = 90
        DataGridView16.Columns("id_asunto").Width = 90
        DataGridView16.Columns("not_nueva").Width = 80
        DataGridView16.Columns("nombre").Width = 190
        DataGridView16.Columns("fecha").Width = 80
        DataGridView16.Columns("tipo_hora").Width = 60
        DataGridView16.Columns("hcl").Width = 40
        DataGridView16.Columns("grabar").Width = 40
        DataGridView16.Columns("Certificado").Width = 70
        DataGridView16.Columns("observaciones").Width = 275
        DataGridView16.Columns("Jefe_equipo").Width = 100

        DataGridView16.Columns("not_nueva").ReadOnly = True
        DataGridView16.Columns("nombre").ReadOnly = True
        DataGridView16.Columns("fecha").ReadOnly = True
        DataGridView16.Columns("tipo_hora").ReadOnly = True
        DataGridView16.Columns("hcl").ReadOnly = True
        DataGridView16.Columns("grabar").ReadOnly = True
        DataGridView16.Columns("Certificado").ReadOnly = True
        ' observaciones stays read-only here, as in the double-click view, unlike the main list.
        DataGridView16.Columns("observaciones").ReadOnly = True
        DataGridView16.Columns("Jefe_equipo").ReadOnly = True

        DataGridView16.Columns("not_nueva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("nombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("tipo_hora").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("hcl").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("grabar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("cert_administracion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("observaciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView16.Columns("Jefe_equipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView16.AllowUserToAddRows = False


        ' Totals restart at zero on each call, so repeated clicks replace the boxes rather than
        ' adding to them.
        Dim total_h As Decimal = 0.0
        Dim total_hn_h As Decimal = 0.0
        Dim total_he_h As Decimal = 0.0

        ' The hour type is at index 7 and the hours at index 8, the same positional rule as the
        ' other totals. These boxes are the ones the double-click also fills.
        For Each l As DataGridViewRow In DataGridView16.Rows
            total_h += l.Cells(8).Value
            If l.Cells(7).Value = "N" Then
                total_hn_h += l.Cells(8).Value
            End If
            If l.Cells(7).Value = "E" Then
                total_he_h += l.Cells(8).Value
            End If
        Next
        TextBox90.Text = Format(Decimal.Parse(total_hn_h), "N2")
        TextBox89.Text = Format(Decimal.Parse(total_he_h), "N2")
        TextBox88.Text = Format(Decimal.Parse(total_h), "N2")
    End Sub
End Class
