' Handles fabrication orders for pipe supports on the Isometrico form. One handler loads an
' existing order into the editing controls. Three buttons save an order at increasing stages:
' scheduled, fabricated, and fabricated and inspected. Consulta_Soportes fills DataGridView15 with
' supports, their orders and a total weight. Each save button works either on the single support
' chosen in ComboBox92 or, when CheckBox12 is ticked, on every selected grid row, and all saves go
' through crear_orden_fabricacion with dates built as yyyy-MM-dd text. The grid layout and the
' column indexes used by the buttons both rest on the column order of the SELECT in
' Consulta_Soportes.
Imports MySqlConnector
Imports System.Globalization

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código

    ''' <summary>
    ''' Loads the order chosen in ComboBox94 through Consultas_soportes and copies its fields into
    ''' the editing controls. If the query returns no rows, the controls keep their previous values.
    ''' If it returns several, each row overwrites the previous one, so the last row wins.
    ''' </summary>
    Private Sub ComboBox94_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox94.SelectedIndexChanged
        Dim c As Consultas_soportes = New Consultas_soportes(_asunto, _auth_id, id_cliente)
        DatosOrdenFabricacion = c.GetDatosOrdenFabricacion(ComboBox94.SelectedValue)
        For Each dataRow2 In DatosOrdenFabricacion.Rows 'Recorremos el Resultados
            ' A missing scheduled date shows the current date instead, so the picker always holds
            ' a value; the real fabrication date below follows the same rule.
            DateTimePicker17.Value = IIf(IsDBNull(dataRow2("fecha_fabricacion_programada")), Now, dataRow2("fecha_fabricacion_programada")) 'fecha_programada
            ' Each of the two worker combos is set only when its column has a value; otherwise it
            ' keeps its current selection.
            If Not IsDBNull(dataRow2("id_soldador")) Then ComboBox86.SelectedValue = dataRow2("id_soldador") 'id_soldador
            If Not IsDBNull(dataRow2("id_tubero")) Then ComboBox87.SelectedValue = dataRow2("id_tubero") 'id_tubero
            ' Unlike the combos above, id_soporte is assigned with no null check.
            ComboBox92.SelectedValue = dataRow2("id_soporte") 'id_soporte
            DateTimePicker18.Value = IIf(IsDBNull(dataRow2("fecha_fabricacion_real")), Now, dataRow2("fecha_fabricacion_real")) 'fecha__fabricada__
            ' A null insp_visual date means no visual inspection is recorded: the checkbox is
            ' cleared, and the report combo and date picker are left as they were.
            If IsDBNull(dataRow2("insp_visual")) Then
                CheckBox6.Checked = False
            Else
                CheckBox6.Checked = True
                If Not IsDBNull(dataRow2("informe_visual")) Then ComboBox93.SelectedValue = dataRow2("informe_visual")
                DateTimePicker22.Value = IIf(IsDBNull(dataRow2("insp_visual")), 1, dataRow2("insp_visual"))

            End If
            ' The liquidos column follows the same rule with CheckBox7, ComboBox95 and
            ' DateTimePicker23.
            If IsDBNull(dataRow2("liquidos")) Then
                CheckBox7.Checked = False
            Else
                CheckBox7.Checked = True
                If Not IsDBNull(dataRow2("informe_liquidos")) Then ComboBox95.SelectedValue = dataRow2("informe_liquidos")
                DateTimePicker23.Value = IIf(IsDBNull(dataRow2("liquidos")), 1, dataRow2("liquidos"))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Saves the order at its first stage with only the scheduled date and the two worker combos.
    ''' Fabrication date, reports and inspection dates go as "-1" and the status as "SI en
    ''' fabricación". The worker combos are optional here: an empty combo text sends -1 in place of
    ''' its SelectedValue.
    ''' </summary>
    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click
        Dim fechaProgramada As String
        ' Single mode needs a support picked in ComboBox92; without one, nothing is saved.
        If Not CheckBox12.Checked Then
            If IsNothing(ComboBox92.SelectedValue) Then
                MsgBox("Faltan datos por rellenar")
                Exit Sub
            End If
            ' Builds a yyyy-MM-dd string by padding month and day to two digits, so month 3 and
            ' day 7 become "03" and "07".
            fechaProgramada = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")
            crear_orden_fabricacion(ComboBox92.SelectedValue, fechaProgramada, IIf(ComboBox86.Text = "", -1, ComboBox86.SelectedValue), IIf(ComboBox87.Text = "", -1, ComboBox87.SelectedValue), "-1", "-1", "-1", "-1", "-1", "SI en fabricación")
            Exit Sub
        End If
        If CheckBox12.Checked Then
            ' Batch mode creates one order per selected row, all sharing the same dates and
            ' workers from the form. With no rows selected, nothing is saved and no message is
            ' shown.
            For Each item In DataGridView15.SelectedRows
                ' Column 11 is id_soporte in the SELECT of Consulta_Soportes (nombre is 0, peso is
                ' 10), so reordering that query changes which value is read here.
                Dim numeroSoporte As Integer = DataGridView15.Rows(item.index).Cells(11).Value
                Dim fechaProgramada1 As String = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")
                crear_orden_fabricacion(numeroSoporte, fechaProgramada1, IIf(ComboBox86.Text = "", -1, ComboBox86.SelectedValue), IIf(ComboBox87.Text = "", -1, ComboBox87.SelectedValue), "-1", "-1", "-1", "-1", "-1", "SI en fabricación")
            Next item
        End If
    End Sub
    ''' <summary>
    ''' Saves the order as finished ("SI terminado") with the fabrication date, leaving reports and
    ''' inspection dates as "-1".
    ''' </summary>
    Private Sub Button84_Click(sender As Object, e As EventArgs) Handles Button84.Click
        ' Both worker combos are required at this stage, and the fabrication date may not be later
        ' than the scheduled date. For example, scheduled on day 10 and fabricated on day 12 is
        ' rejected, while day 10 or earlier passes.
        If IsNothing(ComboBox86.SelectedValue) Or IsNothing(ComboBox87.SelectedValue) Or DateTimePicker18.Value.Date > DateTimePicker17.Value.Date Then
            MsgBox("Faltan datos por rellenar")
            Exit Sub
        End If
        Dim fechaProgramada As String
        Dim fechaFabricada As String
        If Not CheckBox12.Checked Then
            If IsNothing(ComboBox92.SelectedValue) Then
                MsgBox("Faltan datos por rellenar")
                Exit Sub
            End If
            fechaProgramada = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")
            fechaFabricada = DateTimePicker18.Value.Year & "-" & Format(DateTimePicker18.Value.Month, "00") & "-" & Format(DateTimePicker18.Value.Day, "00")
            crear_orden_fabricacion(ComboBox92.SelectedValue, fechaProgramada, ComboBox86.SelectedValue, ComboBox87.SelectedValue, fechaFabricada, "-1", "-1", "-1", "-1", "SI terminado")
            Exit Sub
        End If
        If CheckBox12.Checked Then
            For Each item In DataGridView15.SelectedRows
                Dim numeroSoporte As Integer = DataGridView15.Rows(item.index).Cells(11).Value
                Dim fechaProgramada1 As String = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")
                Dim FechaFabricada1 As String = DateTimePicker18.Value.Year & "-" & Format(DateTimePicker18.Value.Month, "00") & "-" & Format(DateTimePicker18.Value.Day, "00")
                crear_orden_fabricacion(numeroSoporte, fechaProgramada1, ComboBox86.SelectedValue, ComboBox87.SelectedValue, FechaFabricada1, "-1", "-1", "-1", "-1", "SI terminado")
            Next item
        End If
    End Sub
    ''' <summary>
    ''' Saves the finished order together with both inspection results. It requires everything
    ''' Button84 needs, plus both inspection checkboxes ticked.
    ''' </summary>
    Private Sub Button90_Click(sender As Object, e As EventArgs) Handles Button90.Click
        If IsNothing(ComboBox86.SelectedValue) Or IsNothing(ComboBox87.SelectedValue) Or Not CheckBox6.Checked Or Not CheckBox7.Checked Or DateTimePicker18.Value.Date > DateTimePicker17.Value.Date Then
            MsgBox("Faltan datos por rellenar")
            Exit Sub
        End If
        Dim fechaProgramada As String
        Dim fechaFabricada As String
        Dim fechaVisual As String
        Dim fechaLiquidos As String
        If Not CheckBox12.Checked Then
            If IsNothing(ComboBox92.SelectedValue) Then
                MsgBox("Faltan datos por rellenar")
                Exit Sub
            End If
            fechaProgramada = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")
            fechaFabricada = DateTimePicker18.Value.Year & "-" & Format(DateTimePicker18.Value.Month, "00") & "-" & Format(DateTimePicker18.Value.Day, "00")
            ' The inspection dates are taken from their pickers as shown, which the ComboBox94
            ' handler fills from insp_visual and liquidos.
            fechaVisual = DateTimePicker22.Value.Year & "-" & Format(DateTimePicker22.Value.Month, "00") & "-" & Format(DateTimePicker22.Value.Day, "00")
            fechaLiquidos = DateTimePicker23.Value.Year & "-" & Format(DateTimePicker23.Value.Month, "00") & "-" & Format(DateTimePicker23.Value.Day, "00")
            crear_orden_fabricacion(ComboBox92.SelectedValue, fechaProgramada, ComboBox86.SelectedValue, ComboBox87.SelectedValue, fechaFabricada.ToString, IIf(CheckBox6.Checked, ComboBox93.SelectedValue, "Null"), IIf(CheckBox7.Checked, ComboBox95.SelectedValue, "Null"), fechaVisual, fechaLiquidos, "SI terminado")
            Exit Sub
        End If
        If CheckBox12.Checked Then
            ' Same batch rule as Button78: each selected row's column 11 gives the support id, and
            ' every order gets identical dates, workers and reports.
            For Each item In DataGridView15.SelectedRows
                Dim numeroSoporte As Integer = DataGridView15.Rows(item.index).Cells(11).Value
                Dim fechaProgramada1 As String = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")
                Dim FechaFabricada1 As String = DateTimePicker18.Value.Year & "-" & Format(DateTimePicker18.Value.Month, "00") & "-" & Format(DateTimePicker18.Value.Day, "00")
                Dim fechaVisual1 As String = DateTimePicker22.Value.Year & "-" & Format(DateTimePicker22.Value.Month, "00") & "-" & Format(DateTimePicker22.Value.Day, "00")
                Dim fechaLiquidos1 As String = DateTimePicker23.Value.Year & "-" & Format(DateTimePicker23.Value.Month, "00") & "-" & Format(DateTimePicker23.Value.Day, "00")
                crear_orden_fabricacion(numeroSoporte, fechaProgramada1, ComboBox86.SelectedValue, ComboBox87.SelectedValue, FechaFabricada1.ToString, IIf(CheckBox6.Checked, ComboBox93.SelectedValue, "Null"), IIf(CheckBox7.Checked, ComboBox95.SelectedValue, "Null"), fechaVisual1, fechaLiquidos1, "SI terminado")
            Next item
        End If
    End Sub

    ''' <summary>
    ''' Fills DataGridView15 with every support joined to its delegation, fabrication order and
    ''' isometric, then styles the grid and totals the weight. The five arguments are SQL text
    ''' appended after the joins in the order given, so the caller supplies the WHERE/AND text with
    ''' its own spacing; empty strings leave the list unfiltered.
    ''' </summary>
    Private Sub Consulta_Soportes(filtro As String, end_pendientes As String, orden_cancelada As String, orden_en_fabricacion As String, orden_fabricada As String)
        Try
            ' Opens the shared connection only if it is closed; the adapter below is given the
            ' connection string separately.
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim consulta As String = "SELECT
s.nombre,
s.revision_del_soporte as Revision,
IF(s.revision_del_soporte=(SELECT max(s1.revision_del_soporte) FROM gstpr_iso_sop_soportes_proyecto as s1 where s1.nombre=s.nombre), ' (U.R.)', '') as Ult_Rev,
i.cod_isometrico,
d.delegacion,
s.id_origen as prioridad,
o.fecha_fabricacion_programada as Fecha_Programado,
o.fecha_fabricacion_real as Fecha_Fabricado,
o.facturable as facturable,
if(IF(s.revision_del_soporte=(SELECT max(s1.revision_del_soporte) FROM gstpr_iso_sop_soportes_proyecto as s1 where s1.nombre=s.nombre), ' (U.R.)', '')='','No Aplica', IF(ISNULL(o.liquidos) and ISNULL(o.insp_visual), 'Todo Pte', IF(ISNULL(o.liquidos),'Pte_liquidos',IF(ISNULL(o.insp_visual), 'Pte. Insp Vis','liberado')))) as liberado_end,
s.peso,
s.id_soporte,
o.id_orden_fabricacion_soportes
FROM gstpr_iso_sop_soportes_proyecto as s
LEFT JOIN delegaciones as d on d.id_delegacion=s.id_delegacion
LEFT JOIN gstpr_iso_sop_orden_fabricacion as o on o.id_soporte=s.id_soporte 
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=s.id_isometrico " & filtro & end_pendientes & orden_cancelada & orden_en_fabricacion & orden_fabricada

            Dim conectionstr As String
            conectionstr = cnx.conectionString

            Dim sqlcommand As MySqlCommand
            Dim sqldataadapter As New MySqlDataAdapter
            Dim bindingsorce As New BindingSource


            sqldataadapter = New MySqlDataAdapter(consulta, conectionstr)
            Dim sqlcommandbuilder As MySqlCommandBuilder = New MySqlCommandBuilder(sqldataadapter)
            Dim datatable As New DataTable
            datatable.Reset()
            ' The invariant locale keeps the table's culture-dependent comparisons independent of
            ' the user's regional settings.
            datatable.Locale = CultureInfo.InvariantCulture
            sqldataadapter.Fill(datatable)
            bindingsorce.DataSource = datatable
            ' Binding builds the grid columns from the query, so every name used in the layout
            ' below must match an alias in the SELECT.
            DataGridView15.DataSource = bindingsorce

            ' The id columns stay in the grid, only hidden, because the batch buttons read
            ' id_soporte from it by index.
            DataGridView15.Columns("id_soporte").Visible = False
            DataGridView15.Columns("id_orden_fabricacion_soportes").Visible = False
            DataGridView15.Columns("nombre").Width = 100
            DataGridView15.Columns("Revision").Width = 55
            DataGridView15.Columns("Ult_Rev").Width = 55
            DataGridView15.Columns("cod_isometrico").Width = 95
            DataGridView15.Columns("delegacion").Width = 80
            DataGridView15.Columns("prioridad").Width = 60
            DataGridView15.Columns("Fecha_Programado").Width = 120
            DataGridView15.Columns("Fecha_Fabricado").Width = 110
            DataGridView15.Columns("facturable").Width = 90
            DataGridView15.Columns("liberado_end").Width = 85
            DataGridView15.Columns("peso").Width = 50
            DataGridView15.Columns("nombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("Revision").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("Ult_Rev").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("cod_isometrico").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("delegacion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("prioridad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("Fecha_Programado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("Fecha_Fabricado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("facturable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("liberado_end").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("peso").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView15.Columns("peso").DefaultCellStyle.Format = "N2"
            DataGridView15.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
            DataGridView15.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            ' Turning off the new-row placeholder before the loop below keeps that empty row out
            ' of the weight total.
            DataGridView15.AllowUserToAddRows = False
            cnx.cerrarConexion()


#Disable Warning BC42016 ' Conversión de "Double" a "String".
            Dim totalPeso As Double = 0

            For Each row As DataGridViewRow In DataGridView15.Rows
                ' Column 10 is peso, and a null weight counts as 0. For weights 12.5 and 3.25 the
                ' total is 15.75.
                totalPeso += IIf(IsDBNull(row.Cells(10).Value), 0, row.Cells(10).Value)

            Next
#Enable Warning BC42016 ' Conversión de "Double" a "String".
            ' The Double is converted to text for Decimal.Parse and shown with "N" formatting: two
            ' decimals with group separators in the current culture, so 1234.5 shows as 1,234.50
            ' under an English culture.
            TextBox62.Text = Format(Decimal.Parse(totalPeso), "N")
        Catch ex As Exception
            ' Any failure, including a column name in the layout above that the query did not
            ' return, is shown with the form title, and the connection is closed.
            MsgBox("" & ex.Message, MsgBoxStyle.Exclamation, Text)
            cnx.cerrarConexion()
        End Try
        cnx.cerrarConexion()


    End Sub
    Private Sub DataGridView15_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView15.CellContentClick

    End Sub

    ''' <summary>
    ''' Converts every typed character to upper case before ComboBox92 receives it.
    ''' </summary>
    Private Sub ComboBox92_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox92.KeyPress
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

End Class
