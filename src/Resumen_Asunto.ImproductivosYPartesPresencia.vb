' Drives two views on this form: a query of unproductive hours and a control list of presence
' reports. Filter buttons store integer flags in form fields and recolor themselves. Button44
' reads the unproductive flags, the combo selections and the date pickers, and hands them to
' Consultas_Resumen_Asunto to fill DataGridView21. The presence-report buttons set their own flags
' and reload DataGridView22 at once through recuperar_partes_presencia, which passes those flags
' and a date range to the presence-report class. The type-ahead combos re-filter the lists held in
' form fields on every keystroke, and the result tables are also kept in form fields.
Imports System.Data.OleDb
Imports MySqlConnector
Imports Renci.SshNet

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form


    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        Dim objConsultas As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        ' The picker follows the box both ways: checking enables DateTimePicker20 and unchecking
        ' disables it.
        If sender.Checked Then
            DateTimePicker20.Enabled = True
        ElseIf sender.Checked = False Then
            DateTimePicker20.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Recomputes six totals from the amount in cell 8, split by the type code in cell 7 ("N" or
    ''' "E"). The variables without Selec sum only the selected rows, while the *_Selec variables
    ''' sum every row whatever its selection. Example: rows (N, 2), (E, 3) and (X, 1.5) with only
    ''' the first selected give total=2, total_N=2, total_E=0, total_Selec=6.5, total_N_Selec=2 and
    ''' total_E_Selec=3. A row whose code is neither N nor E counts only in the overall totals.
    ''' </summary>
    Private Sub DataGridView16_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView16.SelectionChanged
        Dim total As Decimal = 0
        Dim total_N As Decimal = 0
        Dim total_E As Decimal = 0
        Dim total_N_Selec As Decimal = 0
        Dim total_E_Selec As Decimal = 0
        Dim total_Selec As Decimal = 0

        ' Both branches add to the *_Selec sums, so those figures stay the same however the
        ' selection changes.
        For Each row As DataGridViewRow In DataGridView16.Rows
            If row.Selected Then
                total = total + row.Cells(8).Value
                total_Selec = total_Selec + row.Cells(8).Value
                If row.Cells(7).Value = "N" Then
                    total_N = total_N + row.Cells(8).Value
                    total_N_Selec = total_N_Selec + row.Cells(8).Value
                End If
                If row.Cells(7).Value = "E" Then
                    total_E = total_E + row.Cells(8).Value
                    total_E_Selec = total_E_Selec + row.Cells(8).Value
                End If


            Else
                total_Selec = total_Selec + row.Cells(8).Value
                If row.Cells(7).Value = "N" Then
                    total_N_Selec = total_N_Selec + row.Cells(8).Value
                End If
                If row.Cells(7).Value = "E" Then
                    total_E_Selec = total_E_Selec + row.Cells(8).Value
                End If
            End If
        Next
        ' TextBox90, 89 and 88 show the all-row sums, and TextBox87, 86 and 85 show the
        ' selected-row sums, each with two decimals in the current culture's number format.
        TextBox90.Text = Format(Decimal.Parse(total_N_Selec), "N2")
        TextBox89.Text = Format(Decimal.Parse(total_E_Selec), "N2")
        TextBox88.Text = Format(Decimal.Parse(total_Selec), "N2")
        TextBox87.Text = Format(Decimal.Parse(total_N), "N2")
        TextBox86.Text = Format(Decimal.Parse(total_E), "N2")
        TextBox85.Text = Format(Decimal.Parse(total), "N2")

    End Sub
    ''' <summary>
    ''' Toggles the employee filter between 0 (off, SkyBlue) and 1 (on, Tomato). Button44 uses
    ''' ComboBox7's value only while the flag is 1. If the flag holds any other value, neither
    ''' branch runs and the click changes nothing.
    ''' </summary>
    Private Sub fitrar_empleado_impr(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button39.Click

        If empleado_impr = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            empleado_impr = 1
        ElseIf empleado_impr = 1 Then
            sender.BackColor = Color.SkyBlue
            sender.ForeColor = SystemColors.ControlText
            empleado_impr = 0
        End If
    End Sub
    ''' <summary>
    ''' Toggles the period filter. When on, it shows Panel201 and relabels the button as the period
    ''' start. While periodo_impr is 1, Button44 sends DateTimePicker22 as the end date; otherwise
    ''' it sends "-1".
    ''' </summary>
    Private Sub fitrar_perido_impr(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button40.Click

        If periodo_impr = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            Panel201.Visible = True
            Button40.Text = "Inicio Periodo"
            periodo_impr = 1
        ElseIf periodo_impr = 1 Then
            sender.BackColor = Color.SkyBlue
            sender.ForeColor = SystemColors.ControlText
            Panel201.Visible = False
            Button40.Text = "Fecha"
            periodo_impr = 0
        End If
    End Sub
    ''' <summary>
    ''' Same two-state toggle for the code filter, which Button44 reads to decide whether
    ''' ComboBox8's value is sent or -1.
    ''' </summary>
    Private Sub fitrar_cod_improductivo_impr(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button42.Click

        If cod_improductivo_impr = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White

            cod_improductivo_impr = 1
        ElseIf cod_improductivo_impr = 1 Then
            sender.BackColor = Color.SkyBlue
            sender.ForeColor = SystemColors.ControlText

            cod_improductivo_impr = 0
        End If
    End Sub
    ''' <summary>
    ''' Same two-state toggle for the order-number filter, which gates ComboBox9's value in
    ''' Button44.
    ''' </summary>
    Private Sub fitrar_n_ot_impr(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button43.Click

        If n_ot_impr = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White

            n_ot_impr = 1
        ElseIf n_ot_impr = 1 Then
            sender.BackColor = Color.SkyBlue
            sender.ForeColor = SystemColors.ControlText

            n_ot_impr = 0
        End If
    End Sub
    ''' <summary>
    ''' Toggles top_impr. Button44 passes this flag to getImporductivos together with the raw text
    ''' of TextBox259.
    ''' </summary>
    Private Sub fitrar_top_impr(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button38.Click
        If top_impr = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White

            top_impr = 1
        ElseIf top_impr = 1 Then
            sender.BackColor = Color.SkyBlue
            sender.ForeColor = SystemColors.ControlText

            top_impr = 0
        End If
    End Sub
    Private Sub ComboBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.TextChanged

        ComboBox7.DroppedDown = True
        Dim texto_filtro As String = ComboBox7.Text
        Dim objConsultas As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        ComboBox7.DataSource = objConsultas.GetFiltrocombobox_improductivos(Todos_Empleados_Imporductivos, texto_filtro)
        ComboBox7.Text = texto_filtro
        ComboBox7.Select(ComboBox7.Text.Length, 0)

    End Sub
    Private Sub ComboBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.TextChanged

        ComboBox8.DroppedDown = True
        Dim texto_filtro As String = ComboBox8.Text
        Dim objConsultas As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        ComboBox8.DataSource = objConsultas.GetFiltrocombobox_improductivos(Todos_Cod_improd_Imporductivos, texto_filtro)
        ComboBox8.Text = texto_filtro
        ComboBox8.Select(ComboBox8.Text.Length, 0)
    End Sub
    Private Sub ComboBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.TextChanged

        ComboBox9.DroppedDown = True
        Dim texto_filtro As String = ComboBox9.Text
        Dim objConsultas As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        ComboBox9.DataSource = objConsultas.GetFiltrocombobox_improductivos(Todos_Not_Imporductivos, texto_filtro)
        ComboBox9.Text = texto_filtro
        ComboBox9.Select(ComboBox9.Text.Length, 0)
    End Sub
    ''' <summary>
    ''' Each optional filter value becomes -1 when its flag is off. Example: with only the employee
    ''' filter on and employee 12 selected, the call gets empleado=12, cod_improductivo=-1, n_ot=-1,
    ''' the start date from DateTimePicker21 and fin="-1". IIf evaluates both branches, so
    ''' SelectedValue is read even when the flag is 0.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click

        Dim empleado As Integer = IIf(empleado_impr = 1, ComboBox7.SelectedValue, -1)
        Dim cod_improductivo As Integer = IIf(cod_improductivo_impr = 1, ComboBox8.SelectedValue, -1)
        Dim n_ot As Integer = IIf(n_ot_impr = 1, ComboBox9.SelectedValue, -1)
        Dim top As String = TextBox259.Text
        ' Dates are sent as yyyy-MM-dd strings. The start date is always taken from
        ' DateTimePicker21, even when the period filter is off.
        Dim inicio As String = DateTimePicker21.Value.ToString("yyyy-MM-dd")
        Dim fin As String = IIf(periodo_impr = 1, DateTimePicker22.Value.ToString("yyyy-MM-dd"), "-1")
        Dim objConsultas As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

        ' The flags are passed alongside the values, so the query receives both whether a filter
        ' is on and what its value is.
        TodosImporductivos = objConsultas.getImporductivos(empleado_impr, periodo_impr, cod_improductivo_impr, n_ot_impr, top_impr, 1, 1, 1, 1, empleado,
        inicio, fin, cod_improductivo, n_ot, top)

        ' Binding through a BindingSource lets the grid regenerate its columns from the returned
        ' table. The width settings below look up columns by name, so the table must contain each
        ' of those names or the lookup yields Nothing.
        Dim source As New BindingSource()
        source.DataSource = TodosImporductivos
        DataGridView21.DataSource = source

        DataGridView21.Columns("Numero_OT").Width = 70
        DataGridView21.Columns("fecha").Width = 70
        DataGridView21.Columns("Empleado").Width = 175
        DataGridView21.Columns("Hr").Width = 50
        DataGridView21.Columns("Motivo_Impr").Width = 70
        DataGridView21.Columns("observaciones").Width = 200
    End Sub

    ''' <summary>
    ''' opcion 0 reloads both the control list and the per-state count table, using the five
    ''' fijar_partes_presencia_* flags and the range from DateTimePicker24 (start) to
    ''' DateTimePicker23 (end). opcion 1 reloads only the list, filtered by filtro and valor, so the
    ''' counter boxes keep their previous values. The callers shown here all pass 0, 1 and "#", so
    ''' filtro and valor go unused in those calls.
    ''' </summary>
    Private Sub recuperar_partes_presencia(opcion As Integer, filtro As Integer, valor As String)

        Dim inicio As String = DateTimePicker24.Value.ToString("yyyy-MM-dd")
        Dim fin As String = DateTimePicker23.Value.ToString("yyyy-MM-dd")
        Dim objOrigen As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
        If opcion = 0 Then
            control_partes_presencia = objOrigen.control_not_tarragona(fijar_partes_presencia_estado, fijar_partes_presencia_linea, fijar_partes_presencia_certificado, fijar_partes_presencia_fecha_fin, fijar_partes_presencia_fecha_trabajo, inicio, fin)
            cuenta_control_partes_presencia = objOrigen.Cuenta_control_not_tarragona(fijar_partes_presencia_estado, fijar_partes_presencia_linea, fijar_partes_presencia_certificado, fijar_partes_presencia_fecha_fin, fijar_partes_presencia_fecha_trabajo, inicio, fin)
        ElseIf opcion = 1 Then
            control_partes_presencia = objOrigen.GetFiltrarPartePresenciaOt(filtro, valor)
        End If
        ' Clearing the columns before rebinding drops any columns from a previous result, so the
        ' grid rebuilds them from the new table before the name-based settings below run.
        DataGridView22.Columns.Clear()
        Dim source As New BindingSource()
        source.DataSource = control_partes_presencia
        DataGridView22.DataSource = source

        ' j_e, nombre_excel, tipo_actividad, id_parte_presencia_norravex and id_not are hidden but
        ' remain in the bound data.
        DataGridView22.Columns("PT").Visible = True
        DataGridView22.Columns("TAC").Visible = True
        DataGridView22.Columns("n_ot").Visible = True
        DataGridView22.Columns("descripcion").Visible = True
        DataGridView22.Columns("cod_supervisor").Visible = True
        DataGridView22.Columns("j_e").Visible = False
        DataGridView22.Columns("jefe_equipo").Visible = True
        DataGridView22.Columns("grupo").Visible = True
        DataGridView22.Columns("fecha").Visible = True
        DataGridView22.Columns("fecha_fin").Visible = True
        DataGridView22.Columns("H.N.").Visible = True
        DataGridView22.Columns("H.E.").Visible = True
        DataGridView22.Columns("TOTAL_HORAS").Visible = True
        DataGridView22.Columns("ESTADO").Visible = True
        DataGridView22.Columns("certificacion").Visible = True
        DataGridView22.Columns("estado_certificacion").Visible = True
        DataGridView22.Columns("nombre_excel").Visible = False
        DataGridView22.Columns("tipo_actividad").Visible = False
        DataGridView22.Columns("id_parte_presencia_norravex").Visible = False
        DataGridView22.Columns("id_not").Visible = False

        DataGridView22.Columns("PT").Width = 70
        DataGridView22.Columns("TAC").Width = 70
        DataGridView22.Columns("n_ot").Width = 70
        DataGridView22.Columns("descripcion").Width = 250
        DataGridView22.Columns("cod_supervisor").Width = 70
        DataGridView22.Columns("j_e").Width = 70
        DataGridView22.Columns("jefe_equipo").Width = 100
        DataGridView22.Columns("grupo").Width = 50
        DataGridView22.Columns("fecha").Width = 70
        DataGridView22.Columns("fecha_fin").Width = 70
        DataGridView22.Columns("H.N.").Width = 50
        DataGridView22.Columns("H.E.").Width = 50
        DataGridView22.Columns("TOTAL_HORAS").Width = 70
        DataGridView22.Columns("ESTADO").Width = 70
        DataGridView22.Columns("certificacion").Width = 70
        DataGridView22.Columns("estado_certificacion").Width = 70
        DataGridView22.Columns("nombre_excel").Width = 70
        DataGridView22.Columns("tipo_actividad").Width = 70
        DataGridView22.Columns("id_parte_presencia_norravex").Width = 70
        DataGridView22.Columns("id_not").Width = 70

        ' Turning off the new-row placeholder keeps an empty editable row out of the list.
        DataGridView22.AllowUserToAddRows = False

        ' Each row overwrites the same five boxes, so with several rows the last one wins, and an
        ' empty table leaves the boxes as they were. DBNull counts are shown as 0.
        For Each fila In cuenta_control_partes_presencia.Rows
            TextBox268.Text = IIf(IsDBNull(fila("Total")) = True, 0, fila("Total"))
            TextBox269.Text = IIf(IsDBNull(fila("terminado")) = True, 0, fila("terminado"))
            TextBox270.Text = IIf(IsDBNull(fila("Aceptado")) = True, 0, fila("Aceptado"))
            TextBox271.Text = IIf(IsDBNull(fila("Pendiente_Aceptacion")) = True, 0, fila("Pendiente_Aceptacion"))
            TextBox272.Text = IIf(IsDBNull(fila("Rechazado")) = True, 0, fila("Rechazado"))
        Next


    End Sub
    ''' <summary>
    ''' Loads the reports awaiting certification into DataGridView23 and shows how many there are in
    ''' TextBox267.
    ''' </summary>
    Private Sub recuperar_partes_presencia_para_certificar()
        Dim objOrigen As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
        control2_partes_presencia = objOrigen.partes_presencia_para_certificar()

        Dim source As New BindingSource()
        source.DataSource = control2_partes_presencia
        DataGridView23.DataSource = source

        DataGridView23.Columns("id_not").Visible = False
        DataGridView23.Columns("TAC").Visible = True
        DataGridView23.Columns("n_ot").Visible = True
        DataGridView23.Columns("cod_supervisor").Visible = True

        DataGridView23.Columns("id_not").Width = 35
        DataGridView23.Columns("TAC").Width = 35
        DataGridView23.Columns("n_ot").Width = 60
        DataGridView23.Columns("cod_supervisor").Width = 70

        DataGridView23.AllowUserToAddRows = False

        ' The count is read after AllowUserToAddRows is set to False, so the placeholder row is
        ' not included.
        TextBox267.Text = DataGridView23.Rows.Count
    End Sub
    Private Sub filtrar_partes_presencia_todos(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button49.Click

        If fijar_partes_presencia_todos = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_todos = 1

            Button59.BackColor = SystemColors.Control
            Button59.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_aceptado = 0

            Button69.BackColor = SystemColors.Control
            Button69.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_pte_aceptacion = 0


            Button79.BackColor = SystemColors.Control
            Button79.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_terminado = 0

            fijar_partes_presencia_estado = 0
            Call recuperar_partes_presencia(0, 1, "#")

            Call recuperar_partes_presencia_para_certificar()
        ElseIf fijar_partes_presencia_todos = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_todos = 0

        End If
    End Sub
    ''' <summary>
    ''' Selects state 1, clearing the other three state buttons.
    ''' </summary>
    Private Sub filtrar_partes_presencia_aceptado(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button59.Click

        If fijar_partes_presencia_aceptado = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_aceptado = 1

            Button49.BackColor = SystemColors.Control
            Button49.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_todos = 0

            Button69.BackColor = SystemColors.Control
            Button69.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_pte_aceptacion = 0

            Button79.BackColor = SystemColors.Control
            Button79.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_terminado = 0

            fijar_partes_presencia_estado = 1
            Call recuperar_partes_presencia(0, 1, "#")
        ElseIf fijar_partes_presencia_aceptado = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_aceptado = 0

        End If
    End Sub
    ''' <summary>
    ''' Selects state 2, clearing the other three state buttons.
    ''' </summary>
    Private Sub filtrar_partes_presencia_pte_aceptacion(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button69.Click

        If fijar_partes_presencia_pte_aceptacion = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_pte_aceptacion = 1

            Button59.BackColor = SystemColors.Control
            Button59.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_aceptado = 0

            Button49.BackColor = SystemColors.Control
            Button49.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_todos = 0

            Button79.BackColor = SystemColors.Control
            Button79.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_terminado = 0


            fijar_partes_presencia_estado = 2
            Call recuperar_partes_presencia(0, 1, "#")
        ElseIf fijar_partes_presencia_pte_aceptacion = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_pte_aceptacion = 0

        End If
    End Sub
    ''' <summary>
    ''' Selects state 3, clearing the other three state buttons.
    ''' </summary>
    Private Sub filtrar_partes_presencia_terminado(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button79.Click

        If fijar_partes_presencia_terminado = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_terminado = 1

            Button59.BackColor = SystemColors.Control
            Button59.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_aceptado = 0

            Button69.BackColor = SystemColors.Control
            Button69.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_pte_aceptacion = 0

            Button49.BackColor = SystemColors.Control
            Button49.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_todos = 0

            fijar_partes_presencia_estado = 3
            Call recuperar_partes_presencia(0, 1, "#")
        ElseIf fijar_partes_presencia_terminado = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_terminado = 0

        End If
    End Sub
    ''' <summary>
    ''' Cycles the line filter 0 → 1 → 2 → 0, labelling the button with the state just entered
    ''' ("Linea 1", "Linea 0", then both). Unlike the state buttons, it reloads on every click,
    ''' including when returning to 0.
    ''' </summary>
    Private Sub filtrar_partes_presencia_linea(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button50.Click

        If fijar_partes_presencia_linea = 0 Then
            sender.Text = "Linea 1"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_linea = 1

        ElseIf fijar_partes_presencia_linea = 1 Then
            sender.Text = "Linea 0"
            sender.BackColor = Color.LightCoral
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_linea = 2

        ElseIf fijar_partes_presencia_linea = 2 Then
            sender.Text = "Linea 1 / 0"
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_linea = 0

        End If
        Call recuperar_partes_presencia(0, 1, "#")
    End Sub
    ''' <summary>
    ''' Three-state cycle for certification: 1 certified, 2 not certified, 0 both. It reloads on
    ''' every click.
    ''' </summary>
    Private Sub filtrar_partes_presencia_certificado(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button60.Click

        If fijar_partes_presencia_certificado = 0 Then
            sender.Text = "Certificado"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_certificado = 1

        ElseIf fijar_partes_presencia_certificado = 1 Then
            sender.Text = "No Certificado"
            sender.BackColor = Color.LightCoral
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_certificado = 2

        ElseIf fijar_partes_presencia_certificado = 2 Then
            sender.Text = "Certificado / No cert."
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_certificado = 0

        End If
        Call recuperar_partes_presencia(0, 1, "#")
    End Sub
    ''' <summary>
    ''' Two-state toggle for the work-date filter, where 1 applies it and 0 shows all. It reloads on
    ''' every click.
    ''' </summary>
    Private Sub filtrar_partes_presencia_fecha_trabajo(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button71.Click

        If fijar_partes_presencia_fecha_trabajo = 0 Then
            sender.Text = "fecha Trabajo"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_fecha_trabajo = 1

        ElseIf fijar_partes_presencia_fecha_trabajo = 1 Then
            sender.Text = "Todos F_trabajo"
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_fecha_trabajo = 0
        End If
        Call recuperar_partes_presencia(0, 1, "#")
    End Sub
    ''' <summary>
    ''' Three-state cycle for the end-date filter (1, 2, then back to 0), with the label showing the
    ''' state entered. It reloads on every click.
    ''' </summary>
    Private Sub filtrar_partes_presencia_fecha_fin(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button70.Click

        If fijar_partes_presencia_fecha_fin = 0 Then
            sender.Text = "TT en fecha"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            fijar_partes_presencia_fecha_fin = 1

        ElseIf fijar_partes_presencia_fecha_fin = 1 Then
            sender.Text = "TC"
            sender.BackColor = Color.LightCoral
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_fecha_fin = 2

        ElseIf fijar_partes_presencia_fecha_fin = 2 Then
            sender.Text = "Todos TT"
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_partes_presencia_fecha_fin = 0

        End If
        Call recuperar_partes_presencia(0, 1, "#")
    End Sub
    ''' <summary>
    ''' Only a Yes answer runs the file import; No and Cancel both leave everything unchanged.
    ''' </summary>
    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        Dim msg As Integer = MsgBox("Para poder actualizar necesita el archivo descargado de la plataforma de Norravex y actualizado con el listado de partes. ¿Desea Continuar?", vbYesNoCancel)

        If msg = vbYes Then


            Dim objOrigen As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
            ' Reads the downloaded report file through the presence-report object, then refreshes
            ' the certification grid. DataGridView22 and its counters are not reloaded here.
            objOrigen.leer_Archivo_parte_presencia_norravex()
            MsgBox("El proceso ha terminado")
            Call recuperar_partes_presencia_para_certificar()
        End If
    End Sub
End Class
