' Summarises work orders and staff hours for one case, filling grids and text boxes from query
' results. One handler filters the stored production table to rows whose Estado_ot is 'TT' and
' totals its numeric columns into text boxes. Another runs the hours queries for a picked day and
' shows per-employee rows plus grand totals. The remaining handlers act as mutually exclusive
' toggles that load the monthly timesheet grid by employee, by employee with incidents, or by
' sub-case. They share the form-level flags fijar_empleado, fijar_subasunto and fijar_ot, and the
' BlueViolet back colour marks the active toggle.
Imports MySql.Data.MySqlClient
Imports DataGridViewAutoFilter
Imports Renci.SshNet

Imports System.Data.SqlClient

Imports System.IO.File
Imports System.IO.Directory
Imports System.Security.Cryptography

Partial Public Class Resumen_Asunto
    Inherits Form


    ''' <summary>
    ''' Runs on every CheckedChanged event, so it fires when the radio button is cleared as well as
    ''' when it is checked. Either way the grid is reloaded with the TT rows and the totals are
    ''' recomputed.
    ''' </summary>
    Private Sub RadioButton66_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton66.CheckedChanged
        '4 LABORABLE POR DIA, 5 LABORABLE TOTAL, 8 HORA FACTURADA, 9 IMPORTE Y % DE FACTURACION, 10 IMPORTE Y % PRESUPUESTO
        '17 TT, 20 GRABAN, 21 TOTAL
        Dim tabla As New DataTable
        '4 LABORABLE POR DIA, 5 LABORABLE TOTAL, 8 HORA FACTURADA, 9 IMPORTE Y % DE FACTURACION, 10 IMPORTE Y % PRESUPUESTO
        '17 TT, 20 GRABAN, 21 TOTAL
        tabla = seleccionarDentroTabla("Estado_ot='TT'", todosInfProduccion)
        ' The filtered table is bound through a BindingSource. TextBox5 then takes the grid's row
        ' count, which the loop below also walks.
        Dim bs As New BindingSource
        bs.DataSource = tabla
        DataGridView2.DataSource = bs
        TextBox5.Text = DataGridView2.Rows.Count


        Dim ndias As Double = 0
        Dim total_lab_dia As Double = 0
        Dim total_lab As Double = 0
        Dim total_horas As Double = 0

        Dim facturado_imp As Double = 0
        Dim facturado_horas As Double = 0
        Dim presupuesto_hora As Double = 0

        Dim precioFacMedio_hr_fac As Double = 0
        Dim impTotal_fracionTT As Double = 0

        Dim coste_Cybenor_web As Double = 0

        ' The totals are read by column position, 12 to 21, so they depend on the column order of
        ' the table that seleccionarDentroTabla returns. A DBNull cell adds 0 instead of failing.
        For Each fila As DataGridViewRow In DataGridView2.Rows
            ndias += IIf(IsDBNull(fila.Cells(12).Value), 0, fila.Cells(12).Value)
            total_lab_dia += IIf(IsDBNull(fila.Cells(13).Value), 0, fila.Cells(13).Value)
            total_lab += IIf(IsDBNull(fila.Cells(14).Value), 0, fila.Cells(14).Value)
            total_horas += IIf(IsDBNull(fila.Cells(15).Value), 0, fila.Cells(15).Value)

            facturado_imp += IIf(IsDBNull(fila.Cells(16).Value), 0, fila.Cells(16).Value)
            facturado_horas += IIf(IsDBNull(fila.Cells(17).Value), 0, fila.Cells(17).Value)
            presupuesto_hora += IIf(IsDBNull(fila.Cells(18).Value), 0, fila.Cells(18).Value)

            precioFacMedio_hr_fac += IIf(IsDBNull(fila.Cells(19).Value), 0, fila.Cells(19).Value)
            impTotal_fracionTT += IIf(IsDBNull(fila.Cells(20).Value), 0, fila.Cells(20).Value)

            coste_Cybenor_web += IIf(IsDBNull(fila.Cells(21).Value), 0, fila.Cells(21).Value)

        Next
        ' Each Double total becomes a Decimal and is shown with the "N" format, which adds group
        ' separators and the culture's default decimals. For example, 1234.5 shows as 1,234.50
        ' under an English culture.
        TextBox105.Text = Format(Decimal.Parse(ndias), "N")
        TextBox6.Text = Format(Decimal.Parse(total_lab_dia), "N")
        TextBox7.Text = Format(Decimal.Parse(total_lab), "N")
        TextBox92.Text = Format(Decimal.Parse(total_horas), "N")

        TextBox8.Text = Format(Decimal.Parse(facturado_imp), "N") & " €"
        ' These ratios need nonzero totals. If total_lab_dia, total_lab or total_horas sums to
        ' zero, the boxes that divide by it are left empty.
        ' Example: 12000 billed over 40 working days shows 300.00 €.
        TextBox9.Text = If(total_lab_dia = 0, "", Format(Decimal.Divide(Decimal.Parse(facturado_imp), Decimal.Parse(total_lab_dia)), "N") & " €")
        TextBox10.Text = If(total_lab = 0, "", Format(Decimal.Divide(Decimal.Parse(facturado_imp), Decimal.Parse(total_lab)), "N") & " €")

        ' The column-19 total is shown as is and then divided per working day, per total working
        ' days and per hour. The same zero guards apply as for the billed amount.
        TextBox17.Text = Format(Decimal.Parse(precioFacMedio_hr_fac), "N") & " €"
        TextBox18.Text = If(total_lab_dia = 0, "", Format(Decimal.Divide(Decimal.Parse(precioFacMedio_hr_fac), Decimal.Parse(total_lab_dia)), "N") & " €")
        TextBox19.Text = If(total_lab = 0, "", Format(Decimal.Divide(Decimal.Parse(precioFacMedio_hr_fac), Decimal.Parse(total_lab)), "N") & " €")

        ' Example: a column-19 total of 600 over 20 hours shows 30.00 €.
        TextBox77.Text = If(total_horas = 0, "", Format(Decimal.Divide(Decimal.Parse(precioFacMedio_hr_fac), Decimal.Parse(total_horas)), "N") & " €")

        ' This line is reached once all the boxes above are filled.
        Button11.Enabled = True

    End Sub
    ''' <summary>
    ''' Reloads the hours data for the day picked in DateTimePicker17. It fills three period groups
    ''' of four boxes, then binds the per-employee table to DataGridView17 and writes column totals
    ''' and employee counts.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        ' Builds a yyyy-MM-dd string by hand, padding the month and day to two digits, so month 3
        ' and day 5 give 03 and 05.
        Dim Fecha_peq_ = DateTimePicker17.Value.Year & "-" & Format(DateTimePicker17.Value.Month, "00") & "-" & Format(DateTimePicker17.Value.Day, "00")

        Dim resumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        todosHorasNorlalorCybenor = resumen.GetHorasNorlalorCybenor(Fecha_peq_)

        Dim boton As New Button
        boton = sender
        ' Clears every TextBox that sits directly in the clicked button's container. Boxes inside
        ' nested panels are not touched. This keeps values from an earlier date from lingering
        ' when a query returns no rows.
        For Each c As Control In boton.Parent.Controls
            If TypeOf c Is TextBox Then
                Dim text = CType(c, TextBox)
                c.ResetText()
            End If

        Next

        '<------->Hr NORLALOR
        Dim horasNorlalorCybenor_Global_hOY As New DataTable
        horasNorlalorCybenor_Global_hOY = resumen.GetHorasNorlalorCybenor_totales(1, Fecha_peq_)
        ' If several rows come back, the last one wins; if none come back, the boxes stay cleared.
        ' The first argument of GetHorasNorlalorCybenor_totales selects the period, and 1, 2 and 3 each
        ' fill their own group of four boxes.
        For Each fila In horasNorlalorCybenor_Global_hOY.Rows

            TextBox293.Text = fila("horas_Cybenor")
            TextBox292.Text = fila("hr_Norlalor")
            TextBox291.Text = fila("hcl_Norlalor_graban")
            TextBox290.Text = fila("hcl_Norlalor_total")
        Next

        '<------->Hr NORLALOR
        Dim horasNorlalorCybenor_Global_hAYER As New DataTable
        ' Code 2 fills the 282–285 boxes, using the same four result columns as code 1.
        horasNorlalorCybenor_Global_hAYER = resumen.GetHorasNorlalorCybenor_totales(2, Fecha_peq_)
        For Each fila In horasNorlalorCybenor_Global_hAYER.Rows

            TextBox285.Text = fila("horas_Cybenor")
            TextBox284.Text = fila("hr_Norlalor")
            TextBox283.Text = fila("hcl_Norlalor_graban")
            TextBox282.Text = fila("hcl_Norlalor_total")
        Next

        '<------->Hr NORLALOR
        Dim horasNorlalorCybenor_Global_MES As New DataTable
        ' Code 3 fills the 286–289 boxes.
        horasNorlalorCybenor_Global_MES = resumen.GetHorasNorlalorCybenor_totales(3, Fecha_peq_)
        For Each fila In horasNorlalorCybenor_Global_MES.Rows

            TextBox289.Text = fila("horas_Cybenor")
            TextBox288.Text = fila("hr_Norlalor")
            TextBox287.Text = fila("hcl_Norlalor_graban")
            TextBox286.Text = fila("hcl_Norlalor_total")
        Next

        Dim bs As New BindingSource
        bs.DataSource = todosHorasNorlalorCybenor
        DataGridView17.DataSource = bs

        ' Each named column must exist in the returned table. Otherwise the lookup gives no column
        ' and the property access fails.
        DataGridView17.Columns("cod_empleado").Visible = False
        DataGridView17.Columns("nombre_completo").Visible = True
        DataGridView17.Columns("horas_Cybenor").Visible = True
        DataGridView17.Columns("hr_Norlalor").Visible = True
        DataGridView17.Columns("hcl_Norlalor_graban").Visible = True
        DataGridView17.Columns("hcl_Norlalor_total").Visible = True

        DataGridView17.Columns("cod_empleado").Width = 90
        DataGridView17.Columns("nombre_completo").Width = 190
        DataGridView17.Columns("horas_Cybenor").Width = 90
        DataGridView17.Columns("hr_Norlalor").Width = 90
        DataGridView17.Columns("hcl_Norlalor_graban").Width = 90
        DataGridView17.Columns("hcl_Norlalor_total").Width = 90

        DataGridView17.Columns("cod_empleado").ReadOnly = True
        DataGridView17.Columns("nombre_completo").ReadOnly = True
        DataGridView17.Columns("horas_Cybenor").ReadOnly = True
        DataGridView17.Columns("hr_Norlalor").ReadOnly = True
        DataGridView17.Columns("hcl_Norlalor_graban").ReadOnly = True
        DataGridView17.Columns("hcl_Norlalor_total").ReadOnly = True

        DataGridView17.Columns("cod_empleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView17.Columns("nombre_completo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView17.Columns("horas_Cybenor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView17.Columns("hr_Norlalor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView17.Columns("hcl_Norlalor_graban").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView17.Columns("hcl_Norlalor_total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' The placeholder new-row is turned off before counting. This keeps Rows.Count equal to
        ' the employee rows and keeps the empty row out of the sums.
        DataGridView17.AllowUserToAddRows = False
        Dim numero_empleados As Decimal = DataGridView17.Rows.Count
        Dim todos_horas_Cybenor As Decimal = 0
        Dim empleados_con_horas_Cybenor As Decimal = 0

        Dim todos_hr_Norlalor As Decimal = 0
        Dim todos_hcl_Norlalor_graban As Decimal = 0
        Dim todos_hcl_Norlalor_total As Decimal = 0
        Dim empleados_con_horas_Norlalor As Decimal = 0

        ' Sums are read by position, cells 2 to 5, which match horas_Cybenor through
        ' hcl_Norlalor_total only while the table keeps that column order.
        For Each fila As DataGridViewRow In DataGridView17.Rows
            todos_horas_Cybenor += fila.Cells(2).Value
            ' A row whose horas_Cybenor is 0 adds to the sum but not to the count of employees
            ' with hours.
            If fila.Cells(2).Value <> 0 Then
                empleados_con_horas_Cybenor += 1
            End If
            todos_hr_Norlalor += fila.Cells(3).Value
            todos_hcl_Norlalor_graban += fila.Cells(4).Value
            todos_hcl_Norlalor_total += fila.Cells(5).Value
            ' This counts employees with any nonzero value in cells 3, 4 or 5.
            If fila.Cells(3).Value <> 0 Or fila.Cells(4).Value <> 0 Or fila.Cells(5).Value <> 0 Then
                empleados_con_horas_Norlalor += 1
            End If
        Next


        ' Counts are formatted with "N2" like the hour sums, so 12 employees show as 12.00.
        TextBox98.Text = Format(Decimal.Parse(todos_horas_Cybenor), "N2")
        TextBox99.Text = Format(Decimal.Parse(todos_hr_Norlalor), "N2")
        TextBox100.Text = Format(Decimal.Parse(todos_hcl_Norlalor_graban), "N2")
        TextBox102.Text = Format(Decimal.Parse(empleados_con_horas_Cybenor), "N2")
        TextBox101.Text = Format(Decimal.Parse(empleados_con_horas_Norlalor), "N2")
        TextBox103.Text = Format(Decimal.Parse(numero_empleados), "N2")
        TextBox104.Text = Format(Decimal.Parse(todos_hcl_Norlalor_total), "N2")

    End Sub
    ''' <summary>
    ''' Toggles the employee view of the monthly timesheet for the month of DateTimePicker18. When
    ''' turned on, it turns off the sub-case and work-order toggles and reloads DataGridView18.
    ''' </summary>
    Private Sub Button30_Click(sender As Button, e As EventArgs) Handles Button30.Click

        ' The grids and boxes are cleared before the branch, so turning the toggle off also leaves
        ' them empty.
        DataGridView18.Columns.Clear()

        DataGridView19.Columns.Clear()
        DataGridView19.Visible = False

        DataGridView20.Columns.Clear()
        DataGridView20.Visible = False

        TextBox107.ResetText()
        TextBox109.ResetText()
        TextBox110.ResetText()

        ' Button48 shares fijar_empleado. Its BlueViolet colour tells this handler that the flag
        ' belongs to the other button, so clicking here takes over the mode instead of switching
        ' it off.
        If fijar_empleado = 0 OrElse Button48.BackColor = Color.BlueViolet Then
            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White
            fijar_empleado = 1
            Button48.BackColor = Color.Transparent
            Button48.ForeColor = SystemColors.ControlText

            fijar_subasunto = 0
            Button31.BackColor = Color.Transparent
            Button31.ForeColor = SystemColors.ControlText

            fijar_ot = 0
            Button32.BackColor = Color.Transparent
            Button32.ForeColor = SystemColors.ControlText


            Dim resumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
            ' Mes and Mes_fin are the first and last days of the picked month as yyyy-MM-dd
            ' strings, so the query covers the whole month whatever day was picked.
            Dim Mes = resumen.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            Dim Mes_fin = resumen.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            ' The -1 sits in the third argument here and in the fourth in Button31_Click. The
            ' visible label column, nombre_completo here and subasunto there, follows that choice.
            ParteHorasTodosEmpleadosMes = resumen.GetParteHorasTodosEmpleadosMes(Mes, Mes_fin, -1, 0, 0, "")

            Dim bs As New BindingSource
            bs.DataSource = ParteHorasTodosEmpleadosMes
            DataGridView18.DataSource = bs

            ' The grid is expected to start with these six columns. Only the name column is shown.
            DataGridView18.Columns("id_empleado").Visible = False
            DataGridView18.Columns("id_subasunto").Visible = False
            DataGridView18.Columns("id_not").Visible = False
            DataGridView18.Columns("nombre_completo").Visible = True
            DataGridView18.Columns("subasunto").Visible = False
            DataGridView18.Columns("N_OT").Visible = False

            DataGridView18.Columns("nombre_completo").Width = 190
            ' Setting Frozen on a column freezes it and every column to its left, so the label
            ' columns stay put while scrolling sideways.
            DataGridView18.Columns("nombre_completo").Frozen = True

            DataGridView18.Columns("subasunto").Width = 150
            DataGridView18.Columns("subasunto").Frozen = True

            DataGridView18.Columns("N_OT").Width = 75
            DataGridView18.Columns("N_OT").Frozen = True

            ' Every column from index 6 on is narrowed to 35, which assumes the six columns above
            ' come first.
            For k As Integer = 6 To DataGridView18.ColumnCount() - 1
                DataGridView18.Columns(k).Width = 35
            Next

        ElseIf fijar_empleado = 1 Then
            ' Turning off only clears this button's colour and the flag. The grid was already
            ' emptied above.
            sender.BackColor = Color.Transparent
            sender.ForeColor = SystemColors.ControlText
            fijar_empleado = 0


        End If
    End Sub


    Private Sub Button48_Click(sender As Button, e As EventArgs) Handles Button48.Click
        ' Picks the first checked RadioButton placed directly in Panel213. Its Text decides the
        ' case scope below.
        Dim rb = Panel213.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)


        DataGridView18.Columns.Clear()

        DataGridView19.Columns.Clear()
        DataGridView19.Visible = False

        DataGridView20.Columns.Clear()
        DataGridView20.Visible = False

        TextBox107.ResetText()
        TextBox109.ResetText()
        TextBox110.ResetText()

        ' Unlike Button30_Click, this only checks the flag. When fijar_empleado is already 1 it
        ' goes to the turn-off branch, whichever button set it.
        If fijar_empleado = 0 Then
            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White
            fijar_empleado = 1

            fijar_subasunto = 0
            Button31.BackColor = Color.Transparent
            Button31.ForeColor = SystemColors.ControlText

            fijar_ot = 0
            Button32.BackColor = Color.Transparent
            Button32.ForeColor = SystemColors.ControlText


            Dim resumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
            Dim Mes = resumen.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            Dim Mes_fin = resumen.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            Dim asunt = id_asunto_
            If rb.Text = "Todos" Then

                asunt = -1
            End If

            ParteHorasTodosEmpleadosMesINCIDENCIAS = resumen.GetParteHorasTodosEmpleadosMesINCIDENCIAS(Mes, Mes_fin, asunt)

            Dim bs As New BindingSource
            bs.DataSource = ParteHorasTodosEmpleadosMesINCIDENCIAS
            DataGridView18.DataSource = bs

            ' This table names the work-order column n_ot rather than N_OT. The same six-column
            ' layout and width rule as the employee view are applied.
            DataGridView18.Columns("id_empleado").Visible = False
            DataGridView18.Columns("id_subasunto").Visible = False
            DataGridView18.Columns("id_not").Visible = False
            DataGridView18.Columns("nombre_completo").Visible = True
            DataGridView18.Columns("subasunto").Visible = False
            DataGridView18.Columns("n_ot").Visible = False

            DataGridView18.Columns("nombre_completo").Width = 190
            DataGridView18.Columns("nombre_completo").Frozen = True

            DataGridView18.Columns("subasunto").Width = 150
            DataGridView18.Columns("subasunto").Frozen = True

            DataGridView18.Columns("n_ot").Width = 75
            DataGridView18.Columns("n_ot").Frozen = True

            For k As Integer = 6 To DataGridView18.ColumnCount() - 1
                DataGridView18.Columns(k).Width = 35
            Next

        ElseIf fijar_empleado = 1 Then
            sender.BackColor = Color.Transparent
            sender.ForeColor = SystemColors.ControlText
            fijar_empleado = 0


        End If

    End Sub

    ''' <summary>
    ''' Toggles the sub-case view of the monthly timesheet. It turns off both employee buttons and
    ''' the work-order button, and reloads DataGridView18 with subasunto as the visible label.
    ''' </summary>
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        DataGridView18.Columns.Clear()

        DataGridView19.Columns.Clear()
        DataGridView19.Visible = False

        DataGridView20.Columns.Clear()
        DataGridView20.Visible = False

        TextBox107.ResetText()
        TextBox109.ResetText()
        TextBox110.ResetText()

        If fijar_subasunto = 0 Then
            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White
            fijar_subasunto = 1

            ' Both employee buttons are reset because either one may hold the fijar_empleado mode.
            fijar_empleado = 0
            Button30.BackColor = Color.Transparent
            Button30.ForeColor = SystemColors.ControlText
            Button48.BackColor = Color.Transparent
            Button48.ForeColor = SystemColors.ControlText


            fijar_ot = 0
            Button32.BackColor = Color.Transparent
            Button32.ForeColor = SystemColors.ControlText

            Dim resumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)


            Dim Mes = resumen.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            Dim Mes_fin = resumen.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            ParteHorasTodosEmpleadosMes = resumen.GetParteHorasTodosEmpleadosMes(Mes, Mes_fin, 0, -1, 0, "")

            Dim bs As New BindingSource
            bs.DataSource = ParteHorasTodosEmpleadosMes
            DataGridView18.DataSource = bs

            DataGridView18.Columns("id_empleado").Visible = False
            DataGridView18.Columns("id_subasunto").Visible = False
            DataGridView18.Columns("id_not").Visible = False
            ' The layout matches Button30_Click except for which label column is shown. The hidden
            ' name column is still sized and frozen.
            DataGridView18.Columns("nombre_completo").Visible = False
            DataGridView18.Columns("subasunto").Visible = True
            DataGridView18.Columns("N_OT").Visible = False

            DataGridView18.Columns("nombre_completo").Width = 190
            DataGridView18.Columns("nombre_completo").Frozen = True

            DataGridView18.Columns("subasunto").Width = 150
            DataGridView18.Columns("subasunto").Frozen = True

            DataGridView18.Columns("N_OT").Width = 75
            DataGridView18.Columns("N_OT").Frozen = True

            For k As Integer = 6 To DataGridView18.ColumnCount() - 1
                DataGridView18.Columns(k).Width = 35
            Next

        ElseIf fijar_subasunto = 1 Then
            sender.BackColor = Color.Transparent
            sender.ForeColor = SystemColors.ControlText
            fijar_subasunto = 0


        End If

    End Sub
End Class
