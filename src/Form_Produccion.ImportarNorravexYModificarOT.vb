' Event handlers for the production form: they run client file imports and the valuation letter
' through Exportar, edit or soft-delete employee hour rows, change an order's end date and
' description, and show a daily hours summary. Most handlers share three pieces of state:
' ComboBox5.SelectedValue as the current order id, asunto as the current matter, and _auth_id as
' the acting user. Database handlers open a Conexion only if it is not already open, run literal
' SQL, close the connection and then call actualizar_not to reload the order. DataGridView3 holds
' either the order's hour rows or the daily summary, so its handlers first check which of the two
' it holds.
Imports System.ComponentModel
Imports MySqlConnector
Imports System.Data.SqlClient
Imports DataGridViewAutoFilter
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports Renci.SshNet
Imports System.Data.OleDb

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged
        ' The recalculation runs only when TextBox8 and the factor boxes all hold valid Decimal text.
        Dim f8 As Decimal, f41 As Decimal, f45 As Decimal, f37 As Decimal
        If Decimal.TryParse(TextBox8.Text, f8) AndAlso Decimal.TryParse(TextBox41.Text, f41) AndAlso Decimal.TryParse(TextBox45.Text, f45) AndAlso Decimal.TryParse(TextBox37.Text, f37) Then
            ' Example: TextBox8=2, TextBox41=10, TextBox45=3 and TextBox37=5 give TextBox28=20.00,
            ' TextBox39=6.00, TextBox30=11.00 and TextBox25=31.00.
            TextBox28.Text = Format(f41 * f8, "N")
            TextBox39.Text = Format(f45 * f8, "N")
            ' This sum reads TextBox39 after the line above has written it, so the two lines must
            ' stay in this order. The sum also uses the formatted, rounded text rather than the
            ' raw product.
            TextBox30.Text = Format(f37 + Decimal.Parse(TextBox39.Text), "N")
            ' The total is built from the two boxes just written, so it adds displayed values and
            ' inherits their rounding.
            TextBox25.Text = Format(Decimal.Parse(TextBox28.Text) + Decimal.Parse(TextBox30.Text), "N")
        End If

    End Sub
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' No and Cancel both leave without importing.
        If MsgBoxResult.Yes = MsgBox("Para poder actualizar necesita el archivo descargado de la plataforma de Norravex y actualizado con el listado de certificaciones. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel) Then
            ' Each import builds a new Exportar from the current matter, user and client, and then
            ' runs the reading routine that matches the button.
            Dim leer As New Exportar(asunto, _auth_id, id_cliente)
            leer.leer_Archivo_certificacion_norravex()
            Dim notificacion = MsgBox("El proceso ha terminado", MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If MsgBoxResult.Yes = MsgBox("Para poder actualizar necesita el archivo descargado de la plataforma de Norravex y actualizado con el listado de certificaciones. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel) Then
            Dim leer As New Exportar(asunto, _auth_id, id_cliente)
            ' Same confirmation as Button11, but it calls the variant of the certification reader
            ' used for matching single records.
            leer.leer_Archivo_certificacion_norravex_para_casar_unicos()

            Dim notificacion = MsgBox("El proceso ha terminado", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If MsgBoxResult.Yes = MsgBox("Para poder actualizar necesita el archivo con la carga de trabajo suministrado por el cliente. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel) Then
            Dim leer As New Exportar(asunto, _auth_id, id_cliente)
            ' Reads the client's workload file instead of the certification file.
            leer.leer_carga_trabajo_Norravex()

            Dim notificacion = MsgBox("El proceso ha terminado", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If MsgBoxResult.Yes = MsgBox("Para Emitir la carta de valoración se utilizan los datos de previsto a fin y tiene que estar la NOT en estado TT. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel) Then
            ' The letter is printed only when the order status shown in Label18 is exactly "TT".
            ' In any other status, confirming does nothing and shows no message.
            If Label18.Text = "TT" Then
                Dim leer As New Exportar(asunto, _auth_id, id_cliente)
                leer.imprimir_carta_valoracion()

                Dim notificacion = MsgBox("El proceso ha terminado", MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        If MsgBoxResult.Yes = MsgBox("Para poder actualizar necesita el archivo con la fecha de programación suministrado por el cliente. ¿Desea Continuar?", MsgBoxStyle.YesNoCancel) Then
            Dim leer As New Exportar(asunto, _auth_id, id_cliente)
            ' Reads the client's scheduling-date file through the same Exportar entry point.
            leer.leer_fecha_programcion_Norravex()

            Dim notificacion = MsgBox("El proceso ha terminado", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub Abrir_Formulario_Resumen_Asuntos(sender As Object, e As EventArgs) Handles Label24.DoubleClick, Label25.DoubleClick, Label22.DoubleClick, Label28.DoubleClick, Label29.DoubleClick, Label21.DoubleClick, Label34.DoubleClick, Label35.DoubleClick, Label45.DoubleClick, Label46.DoubleClick, Label47.DoubleClick, Label48.DoubleClick, Label49.DoubleClick
        ' The matter name passed on comes from whichever RadioButton in Panel1 is checked. One of
        ' them needs to be checked, because aux.Text is read without a check for Nothing.
        Dim valor = (From radio As RadioButton In Panel1.Controls.OfType(Of RadioButton) Where radio.Checked = True)
        Dim aux As RadioButton = valor.FirstOrDefault
        ' sender is late-bound, so any of the listed labels works, and its visible text becomes
        ' the summary key for Resumen_Asunto.
        Resumen_Asunto.resumen_ = sender.text
        Resumen_Asunto.id_asunto_ = asunto
        Resumen_Asunto.asunto_ = aux.Text
        Resumen_Asunto._auth_id = _auth_id
        ' Both group boxes are hidden while the summary form is open. Double-clicking either box
        ' normally starts the refresh worker.
        GroupBox12.Visible = False
        GroupBox1.Visible = False
        Resumen_Asunto.Show()
    End Sub
    Private Sub GroupBox12_DoubleClick(sender As Object, e As EventArgs) Handles GroupBox12.DoubleClick
        ' RunWorkerAsync throws if the worker is already running, so a double-click during a
        ' refresh is ignored.
        If Not BackgroundWorker_ActualizarAsunto.IsBusy Then
            BackgroundWorker_ActualizarAsunto.RunWorkerAsync()
        End If
    End Sub
    Private Sub GroupBox1_DoubleClick(sender As Object, e As EventArgs) Handles GroupBox1.DoubleClick
        If Not BackgroundWorker_ActualizarAsunto.IsBusy Then
            BackgroundWorker_ActualizarAsunto.RunWorkerAsync()
        End If
    End Sub
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim conex As New Conexion
        Dim total As Integer = 0
        ' The "Horas Día" summary (Button14) shows only four columns and no ids, so its rows are
        ' neither modified, deleted nor followed to their order.
        If Not DataGridView3.Columns.Contains("id_produccion") Then Exit Sub
        If MsgBox("Va a modificar las horas del empleado seleccionado, es correcto", MsgBoxStyle.YesNo, "MODIFICAR HORAS") = Windows.Forms.DialogResult.Yes Then
            ' Each selected row is saved separately. If a row fails validation, the method exits,
            ' but rows already processed stay written.
            For Each row In DataGridView3.SelectedRows
                Dim id As Integer = DataGridView3.Rows(row.index).Cells(6).Value
                Dim hr As Double = DataGridView3.Rows(row.index).Cells(2).Value
                Dim hcl As Double = DataGridView3.Rows(row.index).Cells(3).Value
                Dim id_tipo_hora As Integer
                ' Hour types above 2 keep their stored id. Types 1 and 2 are chosen again from the
                ' cell 1 flag: "N" maps to 1 and anything else maps to 2.
                If DataGridView3.Rows(row.index).Cells(8).Value > 2 Then
                    MsgBox("El tipo de hora existente no es modificable")
                    id_tipo_hora = DataGridView3.Rows(row.index).Cells(8).Value
                Else
                    id_tipo_hora = IIf(DataGridView3.Rows(row.index).Cells(1).Value = "N", 1, 2)
                End If
                Dim valor_grabar As String = DataGridView3.Rows(row.index).Cells(5).Value
                Dim administracion As String = DataGridView3.Rows(row.index).Cells(9).Value
                ' Both flags must be exactly "S" or "N". Administracion is stored as 1 for "S" and
                ' 0 for "N".
                If valor_grabar <> "N" And valor_grabar <> "S" Then
                    MsgBox("Grabar solo puede ser S o N, no se ha modificado el empleado")
                    Exit Sub
                ElseIf administracion <> "N" And administracion <> "S" Then
                    MsgBox("Administracion solo puede ser S o N, no se ha modificado el empleado")
                    Exit Sub
                Else
                    If conex.isOpen = False Then
                        conex.abrirConexion()
                    End If
                    ' Decimal commas are swapped for points so a culture-formatted value such as
                    ' 7,5 becomes the SQL literal 7.5.
                    Dim sql As String = "UPDATE gstpr_prod_produccion SET hr=" + hr.ToString.Replace(",", ".") + ", hcl=" + hcl.ToString.Replace(",", ".") + ", id_tipohora = " & id_tipo_hora & ", grabar_cliente = '" + valor_grabar + "', Administracion = " & IIf(administracion = "N", 0, 1) & ", empleado_modifica=" & _auth_id & ", fecha_modifica= Now() WHERE id_produccion=" & id
                    conex.manipuladorDatos(sql)
                    ' The matching gstpr_prod_reten row gets the same hours and type, but not the
                    ' grabar or Administracion flags.
                    sql = "UPDATE gstpr_prod_reten SET hr=" + hr.ToString.Replace(",", ".") + ", hcl=" + hcl.ToString.Replace(",", ".") + ", id_tipohora = " & id_tipo_hora & ", empleado_modifica=" + _auth_id + ", fecha_modifica= Now() WHERE id_produccion=" & id
                    conex.manipuladorDatos(sql)
                    ' The connection is closed on every pass. The isOpen check above reopens it
                    ' for the next selected row.
                    conex.cerrarConexion()
                    actualizar_not(ComboBox5.SelectedValue)
                    MsgBox("Empleado modificado")
                End If
            Next
        End If
    End Sub
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim conex As New Conexion
        If Not DataGridView3.Columns.Contains("id_produccion") Then Exit Sub
        If MsgBox("Va a eliminar las horas del empleado seleccionado, es correcto", MsgBoxStyle.YesNo, "ELIMINAR HORAS") = Windows.Forms.DialogResult.Yes Then
            For Each row In DataGridView3.SelectedRows
                Dim id As Integer = DataGridView3.Rows(row.index).Cells(6).Value
                If conex.isOpen = False Then
                    conex.abrirConexion()
                End If
                ' Deletion is soft: it stamps the user and time rather than removing the row. The
                ' daily summary filters on fecha_elimina IS NULL, so these rows drop out of it.
                Dim sql = "UPDATE gstpr_prod_produccion SET empleado_elimina=" + _auth_id + ", fecha_elimina= Now() WHERE id_produccion=" & id
                conex.manipuladorDatos(sql)
                ' The reten table uses differently named deletion columns, empleado_eliminacion
                ' and fecha_eliminacion.
                sql = "UPDATE gstpr_prod_reten SET empleado_eliminacion=" + _auth_id + ", fecha_eliminacion= Now() WHERE id_produccion=" & id
                conex.manipuladorDatos(sql)
                conex.cerrarConexion()
                actualizar_not(ComboBox5.SelectedValue)
            Next
        End If
    End Sub
    Private Sub avisos_reten()
        Dim conex As New Conexion
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        ' Any gstpr_prod_reten row for the selected order, whatever its deletion columns hold,
        ' turns GroupBox5 yellow.
        Dim select_reten As String = "SELECT id_reten FROM gstpr_prod_reten WHERE id_not= " & ComboBox5.SelectedValue
        Dim data As New MySqlDataAdapter(select_reten, conex.conexion)
        Dim data_reder As MySqlDataReader
        data_reder = conex.consulta(select_reten)
        If data_reder.HasRows = False Then
            GroupBox5.BackColor = SystemColors.Control
        Else
            GroupBox5.BackColor = Color.Yellow
        End If
        data_reder.Close()
        conex.cerrarConexion()
    End Sub
    Private Sub DataGridView3_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellContentDoubleClick
        If Not DataGridView3.Columns.Contains("id_produccion") Then Exit Sub
        ' Column 7 holds the row's order id. Assigning it to ComboBox5 selects that order.
        Dim id_not As Integer = DataGridView3.Rows(e.RowIndex).Cells(7).Value
        ComboBox5.SelectedValue = id_not
    End Sub
    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Dim id_empleado As Integer = DataGridView1.Rows(e.RowIndex).Cells(1).Value
        Dim fecha As String = DataGridView1.Rows(e.RowIndex).Cells(3).Value
        ComboBox16.SelectedValue = id_empleado
        ' The date cell is read as a String and converted to Date on assignment, which uses the
        ' current culture's date format.
        DateTimePicker1.Value = fecha
    End Sub
    Private Sub GroupBox8_DoubleClick(sender As Object, e As EventArgs) Handles GroupBox8.DoubleClick
        ' Clicking cannot clear RadioButtons, so a double-click on the box is the way to leave
        ' none of them selected.
        For Each control As Control In GroupBox8.Controls
            If TypeOf control Is RadioButton Then
                CType(control, RadioButton).Checked = False
            End If
        Next
    End Sub
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        If RadioButton7.Checked = True Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
    End Sub
    Private Sub consulta_horas_dia_obra()
        Dim conex As New Conexion
        Dim anio As String = DateTimePicker1.Value.Year
        Dim mes = Format(DateTimePicker1.Value.Month, "00")
        Dim dia = Format(DateTimePicker1.Value.Day, "00")
        ' Builds a yyyy-MM-dd literal, for example 2024-03-05 for 5 March, from the picker's date.
        Dim fecha_consulta = anio + "-" + mes + "-" + dia
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        ' Hours are grouped per employee and hour type. Client hours (hcl) count only where
        ' grabar_cliente='S'. Hour rows that are soft-deleted, or whose order is deleted, are
        ' excluded; because of the LEFT JOIN, rows with no matching order still pass.
        Dim consulta_produccion = "SELECT 
e.nombre_completo, 
t.tipo_hora,
SUM(p.hr) AS hr,
SUM(IF(p.grabar_cliente='S', p.hcl, 0)) AS hcl
FROM gstpr_prod_produccion as p
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
LEFT JOIN gstpr_prod_tipo_hora as t on t.id_tipo_hora=p.id_tipohora
LEFT JOIN gstpr_prod_not AS n on n.id_not=p.id_not
WHERE p.id_asunto = " & asunto & " AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND p.fecha= '" + fecha_consulta + "' GROUP BY e.nombre_completo, p.id_tipohora"
        Dim conectionstring As String = conex.conectionString
        Dim data As New MySqlDataAdapter
        Dim bindingsours As New BindingSource
        data = New MySqlDataAdapter(consulta_produccion, conectionstring)
        Dim comand As New MySqlCommandBuilder(data)
        Dim dt As New DataTable
        dt.Locale = CultureInfo.InvariantCulture
        data.Fill(dt)
        bindingsours.DataSource = dt
        ' Binding this summary replaces the order's detail rows in DataGridView3. Those rows have
        ' no id_produccion column, which is why the edit, delete and navigate handlers check for
        ' it first.
        DataGridView3.DataSource = bindingsours
        conex.cerrarConexion()
        DataGridView3.Columns("nombre_completo").Width = 200
        DataGridView3.Columns("tipo_hora").Width = 60
        DataGridView3.Columns("hr").Width = 45
        DataGridView3.Columns("hcl").Width = 45
        DataGridView3.Columns("nombre_completo").ReadOnly = True
        DataGridView3.Columns("tipo_hora").ReadOnly = True
        DataGridView3.Columns("hr").ReadOnly = True
        DataGridView3.Columns("hcl").ReadOnly = True
        DataGridView3.AllowUserToAddRows = False
    End Sub
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        consulta_horas_dia_obra()
    End Sub
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim conex As New Conexion
        If ComboBox5.Text = "" Then
            MsgBox("No se ha indicado OT para modificar fecha de fin")
            Exit Sub
        End If
        ' The date is passed as short-date text and parsed with %d/%m/%Y. This only matches when
        ' the system short date pattern is day/month/year.
        Dim fecha_fin_ = " STR_TO_DATE('" + DateTimePicker1.Value.ToShortDateString + "', '%d/%m/%Y')"
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        ' Only an order that is not soft-deleted is updated. A deleted order is left unchanged,
        ' but the success message still appears.
        Dim update As String = "UPDATE gstpr_prod_not SET fecha_fin = " + fecha_fin_ + " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5.SelectedValue
        conex.manipuladorDatos(update)
        conex.cerrarConexion()
        MsgBox("Fecha de fin modificada")
        actualizar_not(ComboBox5.SelectedValue)
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Dim conex As New Conexion
        If ComboBox5.Text = "" Then
            MsgBox("No se ha indicado OT para modificar descripción")
            Exit Sub
        End If
        Dim texto As String
        ' The new description comes from whichever editor is visible, checking TextBox12 first. If
        ' neither is visible, texto stays Nothing, which VB concatenation treats as an empty
        ' string.
        If TextBox12.Visible = True Then
            texto = TextBox12.Text
        ElseIf ComboBox7.Visible = True Then
            texto = ComboBox7.Text
        End If
        If texto IsNot Nothing Then
            ' Escaping lets quotes in the description sit inside the single-quoted SQL literal.
            texto = MySqlHelper.EscapeString(texto)
        End If
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        Dim update As String = "UPDATE gstpr_prod_not SET descripcion = " + "'" + texto + "'" + " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5.SelectedValue
        conex.manipuladorDatos(update)
        conex.cerrarConexion()
        MsgBox("Descripcion modificada")
        actualizar_not(ComboBox5.SelectedValue)
    End Sub
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Dim conex As New Conexion
        If ComboBox5.Text = "" Then
            MsgBox("No se ha indicado OT para modificar fecha de fin")
            Exit Sub
        End If
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        ' Clears the end date that Button15 sets, leaving the order without a fecha_fin.
        Dim update2 As String = "UPDATE gstpr_prod_not SET fecha_fin = Null WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5.SelectedValue
        conex.manipuladorDatos(update2)
        conex.cerrarConexion()
        MsgBox("Fecha de fin modificada")
        actualizar_not(ComboBox5.SelectedValue)
    End Sub

    Private Sub DataGridView4_CellDoubleClick(sender As DataGridView, e As DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        ' A RowIndex of -1 means a header double-click, which has no data row to read.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Column 0 holds the order id and column 2 holds the order number. The number is copied
        ' into TextBox1 alongside the selection.
        Dim id_not As Integer = DataGridView4.Rows(e.RowIndex).Cells(0).Value
        Dim orden As Integer = DataGridView4.Rows(e.RowIndex).Cells(2).Value
        ComboBox5.SelectedValue = id_not
        TextBox1.Text = orden
        p1 = 0
    End Sub

    Private Sub ComboBox12_MouseHover(sender As Object, e As EventArgs) Handles ComboBox12.MouseHover
        ' A Static local keeps one ToolTip for the life of the form instead of creating a new one
        ' on each hover. SelectedText is the highlighted part of the edit text, not the selected
        ' item.
        Static toolTip1 As New ToolTip
        toolTip1.SetToolTip(ComboBox12, ComboBox12.SelectedText)
    End Sub

End Class
