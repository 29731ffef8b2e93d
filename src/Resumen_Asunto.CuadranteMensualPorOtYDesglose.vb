' Builds a three-level drill-down of monthly hour records for the current matter, where the
' grouping flag that is set decides what each level shows. Button32 turns the work-order grouping
' on or off. Turning it on clears the employee and sub-matter flags and fills DataGridView18 for
' the month of DateTimePicker18. Double-clicking one of the first six columns of a row there loads
' DataGridView19, and clicking cell content in DataGridView19 loads DataGridView20; each load
' narrows the query with ids read from the clicked row. Every load builds a fresh
' Consultas_Resumen_Asunto and passes the month's first and last day as yyyy-MM-dd strings, while
' Button33 hides and empties the two detail grids.
Imports MySqlConnector
Imports DataGridViewAutoFilter


Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both turning the grouping on and turning it off first wipe all three grids and the three
    ''' label text boxes, so no stale drill-down survives a toggle.
    ''' </summary>
    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click

        DataGridView18.Columns.Clear()
        DataGridView19.Columns.Clear()
        DataGridView19.Visible = False
        DataGridView20.Columns.Clear()
        DataGridView20.Visible = False

        TextBox107.ResetText()
        TextBox109.ResetText()
        TextBox110.ResetText()

        ' Turning on paints the button as pressed and makes work order the active grouping.
        If fijar_ot = 0 Then

            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White

            fijar_ot = 1

            ' Zeroing the other two flags matters because the click handlers below test
            ' fijar_empleado first, then fijar_subasunto, then fijar_ot, so a leftover flag would
            ' win over the work-order grouping.
            fijar_subasunto = 0
            Button31.BackColor = Color.Transparent
            Button31.ForeColor = SystemColors.ControlText

            fijar_empleado = 0
            Button30.BackColor = Color.Transparent
            Button30.ForeColor = SystemColors.ControlText

            Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
            Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
            ' The third to fifth arguments are 0, 0, -1, and in this call, as in each second-level
            ' call, the position passed as -1 lines up with the column left visible (here N_OT).
            ' The result is kept in a form field.
            ParteHorasTodosEmpleadosMes = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, 0, 0, (-1), "")


            ' The grid's columns come from the bound result; they contain only the new columns
            ' because Columns.Clear ran at the start of the handler.
            Dim bindingSource1 As New BindingSource()
            bindingSource1.DataSource = ParteHorasTodosEmpleadosMes
            DataGridView18.DataSource = bindingSource1

            ' The columns are looked up by name, so the result must contain all six names; a
            ' missing name returns Nothing from the indexer and the property set throws.
            DataGridView18.Columns("id_empleado").Visible = False
            DataGridView18.Columns("id_subasunto").Visible = False
            DataGridView18.Columns("id_not").Visible = False
            DataGridView18.Columns("nombre_completo").Visible = False
            DataGridView18.Columns("subasunto").Visible = False
            DataGridView18.Columns("N_OT").Visible = True

            ' Freezing a column also freezes every column to its left, so the six leading columns
            ' stay in place while the narrow columns scroll horizontally. The widths set on hidden
            ' columns only take effect if those columns are shown.
            DataGridView18.Columns("nombre_completo").Width = 190
            DataGridView18.Columns("nombre_completo").Frozen = True
            DataGridView18.Columns("subasunto").Width = 150
            DataGridView18.Columns("subasunto").Frozen = True
            DataGridView18.Columns("N_OT").Width = 75
            DataGridView18.Columns("N_OT").Frozen = True

            ' Every column after the six leading ones gets 35 pixels; for example, with 37
            ' columns, indexes 6 through 36 (31 columns) are narrowed. With six or fewer columns
            ' the loop does not run.
            For i = 6 To DataGridView18.ColumnCount - 1
                DataGridView18.Columns(i).Width = 35
            Next

        ElseIf fijar_ot = 1 Then

            ' Turning off only restores the button and clears the flag; DataGridView18 stays empty
            ' because its columns were cleared above.
            sender.BackColor = Color.Transparent
            sender.ForeColor = SystemColors.ControlText

            fijar_ot = 0

        End If

    End Sub

    ''' <summary>
    ''' Opens the second level in DataGridView19 for the double-clicked row, filtered by whichever
    ''' grouping flag is 1.
    ''' </summary>
    Private Sub DataGridView18_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView18.CellDoubleClick

        ' A click on a header gives index -1, so header clicks are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return

        ' Only the six leading columns start a drill-down; double-clicks on the narrow columns do
        ' nothing.
        If e.ColumnIndex < 6 Then

            Dim Columna = DataGridView18.Columns(e.ColumnIndex).Name

            ' These ids are read by position rather than by name, so the query result must keep
            ' these three values as its first three columns, and the cells must hold numbers that
            ' convert to Integer.
            Dim id_empleado As Integer = DataGridView18.Rows(e.RowIndex).Cells(0).Value
            Dim id_subasunto As Integer = DataGridView18.Rows(e.RowIndex).Cells(1).Value
            Dim N_OT As Integer = DataGridView18.Rows(e.RowIndex).Cells(2).Value


            ' The grid is shown before any branch runs, so if none of the three flags is 1 it
            ' appears with nothing loaded.
            DataGridView19.Visible = True

            If fijar_empleado = 1 Then

                ' The label for the employee drill-down comes from cell 3, while the other
                ' branches read cells 4 and 5.
                TextBox107.Text = DataGridView18.Rows(e.RowIndex).Cells(3).Value

                Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                ' This call filters by the clicked employee and passes -1 in the second filter
                ' position, so the sub-matter column is the one left visible.
                ParteHorasTodosEmpleadosMes1 = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, id_empleado, (-1), 0, "")

                ' Clearing before rebinding keeps columns from the previous drill-down out of the
                ' new layout.
                DataGridView19.Columns.Clear()

                Dim bindingSource1 As New BindingSource()
                bindingSource1.DataSource = ParteHorasTodosEmpleadosMes1
                DataGridView19.DataSource = bindingSource1

                DataGridView19.Columns("id_empleado").Visible = False
                DataGridView19.Columns("id_subasunto").Visible = False
                DataGridView19.Columns("id_not").Visible = False
                DataGridView19.Columns("nombre_completo").Visible = False
                DataGridView19.Columns("subasunto").Visible = True
                DataGridView19.Columns("N_OT").Visible = False

                DataGridView19.Columns("nombre_completo").Width = 190
                DataGridView19.Columns("nombre_completo").Frozen = True
                DataGridView19.Columns("subasunto").Width = 150
                DataGridView19.Columns("subasunto").Frozen = True
                DataGridView19.Columns("N_OT").Width = 75
                DataGridView19.Columns("N_OT").Frozen = True

                For i = 6 To DataGridView19.ColumnCount - 1
                    DataGridView19.Columns(i).Width = 35
                Next

            ElseIf fijar_subasunto = 1 Then

                ' For the sub-matter grouping, the label comes from cell 4, and the query filters
                ' by the row's sub-matter id with -1 in the work-order position, so N_OT is shown.
                TextBox109.Text = DataGridView18.Rows(e.RowIndex).Cells(4).Value

                Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                ParteHorasTodosEmpleadosMes1 = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, 0, id_subasunto, (-1), "")

                DataGridView19.Columns.Clear()

                Dim bindingSource1 As New BindingSource()
                bindingSource1.DataSource = ParteHorasTodosEmpleadosMes1
                DataGridView19.DataSource = bindingSource1

                DataGridView19.Columns("id_empleado").Visible = False
                DataGridView19.Columns("id_subasunto").Visible = False
                DataGridView19.Columns("id_not").Visible = False
                DataGridView19.Columns("nombre_completo").Visible = False
                DataGridView19.Columns("subasunto").Visible = False
                DataGridView19.Columns("N_OT").Visible = True

                DataGridView19.Columns("nombre_completo").Width = 190
                DataGridView19.Columns("nombre_completo").Frozen = True
                DataGridView19.Columns("subasunto").Width = 150
                DataGridView19.Columns("subasunto").Frozen = True
                DataGridView19.Columns("N_OT").Width = 75
                DataGridView19.Columns("N_OT").Frozen = True

                For i = 6 To DataGridView19.ColumnCount - 1
                    DataGridView19.Columns(i).Width = 35
                Next

            ElseIf fijar_ot = 1 Then

                ' For the work-order grouping, the label comes from cell 5, and the query filters
                ' by the row's N_OT with -1 in the sub-matter position, so the sub-matter column
                ' is shown.
                TextBox110.Text = DataGridView18.Rows(e.RowIndex).Cells(5).Value

                Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                ' The result replaces the form field, while DataGridView19 keeps the object held
                ' by its new BindingSource.
                ParteHorasTodosEmpleadosMes1 = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, 0, (-1), N_OT, "")

                DataGridView19.Columns.Clear()

                Dim bindingSource1 As New BindingSource()
                bindingSource1.DataSource = ParteHorasTodosEmpleadosMes1
                DataGridView19.DataSource = bindingSource1

                DataGridView19.Columns("id_empleado").Visible = False
                DataGridView19.Columns("id_subasunto").Visible = False
                DataGridView19.Columns("id_not").Visible = False
                DataGridView19.Columns("nombre_completo").Visible = False
                DataGridView19.Columns("subasunto").Visible = True
                DataGridView19.Columns("N_OT").Visible = False

                DataGridView19.Columns("nombre_completo").Width = 190
                DataGridView19.Columns("nombre_completo").Frozen = True
                DataGridView19.Columns("subasunto").Width = 150
                DataGridView19.Columns("subasunto").Frozen = True
                DataGridView19.Columns("N_OT").Width = 75
                DataGridView19.Columns("N_OT").Frozen = True

                For i = 6 To DataGridView19.ColumnCount - 1
                    DataGridView19.Columns(i).Width = 35
                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes both detail levels: their columns are removed and the grids hidden, while
    ''' DataGridView18 and the text boxes keep their contents.
    ''' </summary>
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click

        DataGridView19.Columns.Clear()
        DataGridView20.Columns.Clear()
        DataGridView19.Visible = False
        DataGridView20.Visible = False

    End Sub


    ''' <summary>
    ''' Opens the third level in DataGridView20. Unlike DataGridView18, this grid reacts to
    ''' CellContentClick, which fires only when the cell's content is clicked rather than anywhere
    ''' in the cell.
    ''' </summary>
    Private Sub DataGridView19_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView19.CellContentClick

        ' Header and row-header clicks carry index -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return

        If e.ColumnIndex < 6 Then

            Dim Columna = DataGridView19.Columns(e.ColumnIndex).Name

            ' The ids come from a row of the second-level result, so they already carry the filter
            ' chosen at level two. They are read by position in the same way.
            Dim id_empleado As Integer = DataGridView19.Rows(e.RowIndex).Cells(0).Value
            Dim id_subasunto As Integer = DataGridView19.Rows(e.RowIndex).Cells(1).Value
            Dim N_OT As Integer = DataGridView19.Rows(e.RowIndex).Cells(2).Value

            DataGridView20.Visible = True

            ' With the employee grouping, the clicked row's sub-matter fills TextBox109 next to
            ' the employee already in TextBox107.
            If fijar_empleado = 1 Then

                TextBox109.Text = DataGridView19.Rows(e.RowIndex).Cells(4).Value

                Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                ' This call combines the employee and sub-matter ids with 0 for work order, and
                ' the grid shows N_OT. No argument is -1 at this level.
                ParteHorasTodosEmpleadosMes1 = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, id_empleado, id_subasunto, 0, "")

                ' Clearing before rebinding keeps the previous third-level columns out of the new
                ' layout.
                DataGridView20.Columns.Clear()

                Dim bindingSource1 As New BindingSource()
                bindingSource1.DataSource = ParteHorasTodosEmpleadosMes1
                DataGridView20.DataSource = bindingSource1

                DataGridView20.Columns("id_empleado").Visible = False
                DataGridView20.Columns("id_subasunto").Visible = False
                DataGridView20.Columns("id_not").Visible = False
                DataGridView20.Columns("nombre_completo").Visible = False
                DataGridView20.Columns("subasunto").Visible = False
                DataGridView20.Columns("N_OT").Visible = True

                DataGridView20.Columns("nombre_completo").Width = 190
                DataGridView20.Columns("nombre_completo").Frozen = True
                DataGridView20.Columns("subasunto").Width = 150
                DataGridView20.Columns("subasunto").Frozen = True
                DataGridView20.Columns("N_OT").Width = 75
                DataGridView20.Columns("N_OT").Frozen = True

                For i = 6 To DataGridView20.ColumnCount - 1
                    DataGridView20.Columns(i).Width = 35
                Next

            ElseIf fijar_subasunto = 1 Then

                ' With the sub-matter grouping, the work order from cell 5 fills TextBox110 next
                ' to the sub-matter label set at level one.
                TextBox110.Text = DataGridView19.Rows(e.RowIndex).Cells(5).Value

                Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                ' This call filters by both the row's sub-matter and work order and shows the
                ' employee name column.
                ParteHorasTodosEmpleadosMes1 = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, 0, id_subasunto, N_OT, "")

                DataGridView20.Columns.Clear()

                Dim bindingSource1 As New BindingSource()
                bindingSource1.DataSource = ParteHorasTodosEmpleadosMes1
                DataGridView20.DataSource = bindingSource1

                DataGridView20.Columns("id_empleado").Visible = False
                DataGridView20.Columns("id_subasunto").Visible = False
                DataGridView20.Columns("id_not").Visible = False
                DataGridView20.Columns("nombre_completo").Visible = True
                DataGridView20.Columns("subasunto").Visible = False
                DataGridView20.Columns("N_OT").Visible = False

                DataGridView20.Columns("nombre_completo").Width = 190
                DataGridView20.Columns("nombre_completo").Frozen = True
                DataGridView20.Columns("subasunto").Width = 150
                DataGridView20.Columns("subasunto").Frozen = True
                DataGridView20.Columns("N_OT").Width = 75
                DataGridView20.Columns("N_OT").Frozen = True

                For i = 6 To DataGridView20.ColumnCount - 1
                    DataGridView20.Columns(i).Width = 35
                Next

            ElseIf fijar_ot = 1 Then

                ' With the work-order grouping, the sub-matter from cell 4 fills TextBox109,
                ' leaving TextBox110 as set at level one.
                TextBox109.Text = DataGridView19.Rows(e.RowIndex).Cells(4).Value

                Dim consulta_resumen_asunto As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                Dim primerDia As String = consulta_resumen_asunto.PrimerDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                Dim ultimoDia As String = consulta_resumen_asunto.UltimoDiaDelMes(DateTimePicker18.Value).ToString("yyyy-MM-dd")
                ' The ids passed match the sub-matter branch, but this is the only call with a
                ' non-empty last argument, which alone separates the two queries.
                ParteHorasTodosEmpleadosMes1 = consulta_resumen_asunto.GetParteHorasTodosEmpleadosMes(primerDia, ultimoDia, 0, id_subasunto, N_OT, "_1")

                DataGridView20.Columns.Clear()

                Dim bindingSource1 As New BindingSource()
                bindingSource1.DataSource = ParteHorasTodosEmpleadosMes1
                DataGridView20.DataSource = bindingSource1

                DataGridView20.Columns("id_empleado").Visible = False
                DataGridView20.Columns("id_subasunto").Visible = False
                DataGridView20.Columns("id_not").Visible = False
                ' As in the sub-matter branch, the employee name is the only visible label column.
                DataGridView20.Columns("nombre_completo").Visible = True
                DataGridView20.Columns("subasunto").Visible = False
                DataGridView20.Columns("N_OT").Visible = False

                DataGridView20.Columns("nombre_completo").Width = 190
                DataGridView20.Columns("nombre_completo").Frozen = True
                DataGridView20.Columns("subasunto").Width = 150
                DataGridView20.Columns("subasunto").Frozen = True
                DataGridView20.Columns("N_OT").Width = 75
                DataGridView20.Columns("N_OT").Frozen = True

                For i = 6 To DataGridView20.ColumnCount - 1
                    DataGridView20.Columns(i).Width = 35
                Next

            End If

        End If

    End Sub

End Class
