' Loads lookup lists into combo boxes when certain tabs are selected, and builds the contract-line
' summary: a query result in DataGridView10 plus counts, totals and efficiency percentages in text
' boxes. Tabs 11 and 15 load their lists only on the first visit, using the not_administracion and
' tabpage_imporductivos flags as one-shot guards, while tabs 13, 16 and 17 query again on every
' visit. Button16 runs consulta_lineas_contrato, which reads the date pickers and checked radio
' buttons, fetches rows through Consultas_Resumen_Asunto, then runs its own count queries with SQL
' fragments matching the chosen date filter. A run that finds rows enables Button15, and its
' export disables it again, so each export follows a fresh query.
Imports DataGridViewAutoFilter
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Dispatches on the zero-based index of the newly selected tab; indexes without a Case do
    ''' nothing.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected

        Dim index As Integer = e.TabPageIndex
        Select Case index
            ' Tab 7 presets a radio button and two text values from ComboBox2.SelectedValue: 4
            ' gives RadioButton18 with 8 and 8.16, 5 gives RadioButton17 with 10 and 20.40; 6, 7
            ' and any other value leave the controls unchanged.
            Case 7


                If ComboBox2.SelectedValue = 4 Then
                    RadioButton18.Checked = True
                    TextBox39.Text = "8"
                    TextBox44.Text = "8.16"
                ElseIf ComboBox2.SelectedValue = 5 Then
                    RadioButton17.Checked = True
                    TextBox39.Text = "10"
                    TextBox44.Text = "20.40"
                ElseIf ComboBox2.SelectedValue = 6 Then
                ElseIf ComboBox2.SelectedValue = 7 Then
                End If
            Case 11

                ' Once set to 1 at the end of this block, the flag makes later visits to tab 11
                ' keep the lists already bound instead of querying again.
                If not_administracion = 0 Then
                    Dim l As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

                    todosNot = l.GetNot
                    todosLineasContrato = l.GetLineasContrato

                    todosEmpleados2 = l.GetEmpleados

                    ComboBox4.DataSource = todosNot
                    ComboBox4.DisplayMember = "nombre"
                    ComboBox4.ValueMember = "codigo"

                    ComboBox17.DataSource = todosLineasContrato
                    ComboBox17.DisplayMember = "nombre"
                    ComboBox17.ValueMember = "codigo"

                    ComboBox5.DataSource = todosEmpleados2
                    ComboBox5.DisplayMember = "nombre"
                    ComboBox5.ValueMember = "codigo"

                    not_administracion = 1

                End If
            Case 13

                ' No guard here, so the name is fetched again on each visit and shown as the
                ' RadioButton74 caption.
                Dim l As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                RadioButton74.Text = l.GetNombreAsunto(id_asunto_)
            Case 15

                If tabpage_imporductivos = 0 Then
                    ' TextChanged handlers are detached while DataSource, DisplayMember and
                    ' ValueMember are assigned, because binding changes each box's text and would
                    ' run the handlers against partly configured lists; they are reattached after
                    ' all three are bound.
                    RemoveHandler ComboBox7.TextChanged, AddressOf ComboBox7_TextChanged
                    RemoveHandler ComboBox8.TextChanged, AddressOf ComboBox8_TextChanged
                    RemoveHandler ComboBox9.TextChanged, AddressOf ComboBox9_TextChanged

                    Dim l As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

                    Todos_Empleados_Imporductivos = l.GetEmpleados
                    Todos_Not_Imporductivos = l.GetNot

                    ' The unproductive codes come from Consultas_Form_Produccion, built with the
                    ' same asunto, auth and client ids as the other query object.
                    Dim f As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente)

                    Todos_Cod_improd_Imporductivos = f.GetImproductivo

                    ComboBox7.DataSource = Todos_Empleados_Imporductivos
                    ComboBox7.DisplayMember = "nombre"
                    ComboBox7.ValueMember = "codigo"

                    ComboBox8.DataSource = Todos_Cod_improd_Imporductivos
                    ComboBox8.DisplayMember = "nombre"
                    ComboBox8.ValueMember = "codigo"

                    ComboBox9.DataSource = Todos_Not_Imporductivos
                    ComboBox9.DisplayMember = "nombre"
                    ComboBox9.ValueMember = "codigo"

                    AddHandler ComboBox7.TextChanged, AddressOf ComboBox7_TextChanged
                    AddHandler ComboBox8.TextChanged, AddressOf ComboBox8_TextChanged
                    AddHandler ComboBox9.TextChanged, AddressOf ComboBox9_TextChanged

                    tabpage_imporductivos = 1

                End If
            Case 16

                ' Tab 16 has no guard, so both lists are queried and rebound on every visit, which
                ' resets any selection made earlier.
                Dim l As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
                todosNot2 = l.GetNot

                ComboBox12.DataSource = todosNot2
                ComboBox12.DisplayMember = "nombre"
                ComboBox12.ValueMember = "codigo"


                Dim p As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
                Todos_Partes_presencia = p.GetPartesPresencia

                ComboBox19.DataSource = Todos_Partes_presencia
                ComboBox19.DisplayMember = "nombre"
                ComboBox19.ValueMember = "codigo"

            Case 17
                ' Only cb_mot_not_nueva has its SelectedIndexChanged handler detached; it is
                ' reattached after all four lists are bound, so loading does not trigger it.
                RemoveHandler cb_mot_not_nueva.SelectedIndexChanged, AddressOf cb_mot_not_nueva_SelectedIndexChanged

                Dim l As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

                todosNot3 = l.GetNot

                cb_mot_not_nueva.DataSource = todosNot3
                cb_mot_not_nueva.DisplayMember = "nombre"
                cb_mot_not_nueva.ValueMember = "codigo"

                todosSupervisores3 = l.GetSupervisor

                cb_mot_supervisor.DataSource = todosSupervisores3
                cb_mot_supervisor.DisplayMember = "nombre"
                cb_mot_supervisor.ValueMember = "codigo"

                todossubasuntos3 = l.GetSubasunto

                cb_mot_subasunto.DataSource = todossubasuntos3
                cb_mot_subasunto.DisplayMember = "nombre"
                cb_mot_subasunto.ValueMember = "codigo"


                todosEmpleados3 = l.GetEmpleados

                cb_mot_jefe_equipo.DataSource = todosEmpleados3
                cb_mot_jefe_equipo.DisplayMember = "nombre"
                cb_mot_jefe_equipo.ValueMember = "codigo"

                AddHandler cb_mot_not_nueva.SelectedIndexChanged, AddressOf cb_mot_not_nueva_SelectedIndexChanged
        End Select
    End Sub
    ''' <summary>
    ''' Builds the contract-line report for the current asunto. Each of Panel220, Panel12, Panel13,
    ''' Panel211 and Panel221 needs one checked RadioButton, because each result's Text is read
    ''' without a null check.
    ''' </summary>
    Private Sub consulta_lineas_contrato()

        Dim conBBDD As Conexion = New Conexion

        Dim s As DateTime = DateTimePicker8.Value
        ' Dates are formatted as yyyy-MM-dd regardless of the UI culture, both for the SQL text
        ' below and for Getconsulta_lineas_contrato.
        Dim fecha_inicio_contrato As String = s.ToString("yyyy-MM-dd")

        Dim e As DateTime = DateTimePicker7.Value
        Dim fecha_hoy As String = e.ToString("yyyy-MM-dd")

        Dim acumulados As RadioButton = Panel220.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        Dim periodos As RadioButton = Panel12.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        Dim text_periodos As String
        Dim text_periodos_certificados As String
        Dim leftJoin_periodos As String


        ' These fragments serve only the two count queries further down, because the grid rows are
        ' filtered inside Getconsulta_lineas_contrato from the same radio texts. Filtering on
        ' n.fecha or n.fecha_fin needs the join to gstpr_prod_not, certification date needs
        ' gstpr_prod_certificado, and work date filters p.fecha with no join.
        If periodos.Text = "Periodo Seleccionado" Then
            If acumulados.Text = "Datos por Fecha Inicio OT" Then
                text_periodos = " AND n.fecha >= '" + fecha_inicio_contrato + "' AND n.fecha <= '" + fecha_hoy + "'"
                text_periodos_certificados = ""
                leftJoin_periodos = " LEFT JOIN gstpr_prod_not AS n ON n.id_not=p.id_not "
            ElseIf acumulados.Text = "Datos por Fecha Fin OT" Then
                text_periodos = " AND n.fecha_fin >= '" + fecha_inicio_contrato + "' AND n.fecha_fin <= '" + fecha_hoy + "'"
                text_periodos_certificados = ""
                leftJoin_periodos = " LEFT JOIN gstpr_prod_not AS n ON n.id_not=p.id_not "
            ElseIf acumulados.Text = "Datos por Fecha Certificación OT" Then
                text_periodos = ""
                text_periodos_certificados = " AND c.fecha >= '" + fecha_inicio_contrato + "' AND c.fecha <= '" + fecha_hoy + "'"
                leftJoin_periodos = " LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=p.id_not "
            ElseIf acumulados.Text = "Datos por Fecha Trabajo" Then
                text_periodos = ""
                ' Either condition variable would work for the work-date filter, since both are
                ' appended to the same WHERE clause.
                text_periodos_certificados = " AND p.fecha >= '" + fecha_inicio_contrato + "' AND p.fecha <= '" + fecha_hoy + "'"
                leftJoin_periodos = ""
            End If
        Else
            ' With no selected period no date condition applies and leftJoin_periodos stays
            ' Nothing, which VB string concatenation treats as empty, so the counts cover the
            ' whole asunto; the same holds if acumulados matches none of the four texts.
            text_periodos = ""
            text_periodos_certificados = ""
        End If
        Dim rb_por_ot As RadioButton = Panel13.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipo_horas As RadioButton = Panel211.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipo_datos As RadioButton = Panel221.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        ' CheckBox8 becomes a 0/1 flag passed as the last argument of the query.
        Dim cert_ord_fecha As Integer = 0
        If CheckBox8.Checked Then
            cert_ord_fecha = 1
        End If

        Dim l As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

        ' The first two arguments are fixed at 0. The returned table is kept in
        ' EjecutadoCertificadolineasContrato and bound to the grid through a BindingSource.
        EjecutadoCertificadolineasContrato = l.Getconsulta_lineas_contrato(0, 0, fecha_inicio_contrato, fecha_hoy, acumulados.Text, periodos.Text, rb_por_ot.Text, rb_tipo_horas.Text, rb_tipo_datos.Text, cert_ord_fecha)

        Dim bindingSource1 As New BindingSource
        bindingSource1.DataSource = EjecutadoCertificadolineasContrato

        DataGridView10.DataSource = bindingSource1

        conBBDD.cerrarConexion()

        ' With no rows the method returns before styling columns or computing totals, so the text
        ' boxes keep values from any earlier run and Button15 is not enabled.
        If EjecutadoCertificadolineasContrato.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If


        ' Column names must match the returned table exactly; a missing name makes Columns(name)
        ' return Nothing and the property access then throws.
        DataGridView10.Columns("id_not").Visible = False
        DataGridView10.Columns("not_nueva").Visible = True
        DataGridView10.Columns("linea").Visible = True
        DataGridView10.Columns("descripcion").Visible = True
        DataGridView10.Columns("precio_unitario").Visible = True
        DataGridView10.Columns("Cantidad").Visible = True
        DataGridView10.Columns("total").Visible = True
        DataGridView10.Columns("h_dir_contr").Visible = True
        DataGridView10.Columns("h_ind_contr").Visible = True
        DataGridView10.Columns("MO_D").Visible = True
        DataGridView10.Columns("MO_I").Visible = True
        DataGridView10.Columns("fecha").Visible = True

        DataGridView10.Columns("id_not").Width = 60
        DataGridView10.Columns("not_nueva").Width = 70
        DataGridView10.Columns("linea").Width = 50
        DataGridView10.Columns("descripcion").Width = 300
        DataGridView10.Columns("precio_unitario").Width = 80
        DataGridView10.Columns("Cantidad").Width = 50
        DataGridView10.Columns("total").Width = 90
        DataGridView10.Columns("h_dir_contr").Width = 90
        DataGridView10.Columns("h_ind_contr").Width = 90
        DataGridView10.Columns("MO_D").Width = 90
        DataGridView10.Columns("MO_I").Width = 90
        DataGridView10.Columns("fecha").Width = 90

        ' C2 shows currency with two decimals and N2 a grouped number with two decimals, both in
        ' the current culture.
        DataGridView10.Columns("precio_unitario").DefaultCellStyle.Format = "C2"
        DataGridView10.Columns("Cantidad").DefaultCellStyle.Format = "N2"
        DataGridView10.Columns("total").DefaultCellStyle.Format = "C2"
        DataGridView10.Columns("h_dir_contr").DefaultCellStyle.Format = "N2"
        DataGridView10.Columns("h_ind_contr").DefaultCellStyle.Format = "N2"
        DataGridView10.Columns("MO_D").DefaultCellStyle.Format = "N2"
        DataGridView10.Columns("MO_I").DefaultCellStyle.Format = "N2"
        DataGridView10.Columns("cantidad_contrato").DefaultCellStyle.Format = "N2"

        DataGridView10.Columns("id_not").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("not_nueva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("linea").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("descripcion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView10.Columns("precio_unitario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("h_dir_contr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("h_ind_contr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("MO_D").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("MO_I").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("cantidad_contrato").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView10.Columns("fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Turning off the new-row placeholder keeps it out of DataGridView10.Rows, which the
        ' totals loop below walks.
        DataGridView10.AllowUserToAddRows = False

        ' The connection was closed right after binding, so it is reopened here for the count
        ' queries.
        If (conBBDD.isOpen = False) Then
            conBBDD.abrirConexion()
        End If

        ' Counts distinct nots and distinct (not, date) pairs among non-deleted production rows of
        ' the asunto, with the same join and date filter. TextBox55 is their ratio, the average
        ' number of distinct work dates per not: 4 nots over 10 not-date pairs give 2.5.
        Dim consulta As String = "SELECT COUNT(DISTINCT p.id_not) as cuenta_not, COUNT(DISTINCT p.id_not, p.fecha) as cuenta_not_fecha FROM gstpr_prod_produccion AS p " + leftJoin_periodos + " WHERE p.fecha_elimina IS NULL AND p.id_asunto= " + CStr(id_asunto_) + text_periodos + text_periodos_certificados
        Dim resul As MySqlConnector.MySqlDataReader = conBBDD.consulta(consulta)
        While resul.Read()

            TextBox53.Text = Format(Decimal.Parse(resul.Item("cuenta_not")), "N")
            TextBox54.Text = Format(Decimal.Parse(resul.Item("cuenta_not_fecha")), "N")
            TextBox55.Text = Format(Decimal.Parse(resul.Item("cuenta_not_fecha") / resul.Item("cuenta_not")), "N")

        End While
        resul.Close()

        ' Counts how many of those same nots have fecha equal to fecha_fin in gstpr_prod_not, so
        ' they start and end on the same day.
        consulta = "SELECT COUNT(DISTINCT n.id_not) as not_uno FROM gstpr_prod_not AS n WHERE n.fecha=n.fecha_fin AND n.id_not IN (SELECT DISTINCT p.id_not FROM gstpr_prod_produccion AS p " + leftJoin_periodos + " WHERE p.fecha_elimina IS NULL AND p.id_asunto= " + CStr(id_asunto_) + text_periodos + text_periodos_certificados + ")"
        resul = conBBDD.consulta(consulta)
        While resul.Read()
            TextBox63.Text = Format(Decimal.Parse(resul.Item("not_uno")), "N")
        End While
        resul.Close()
        conBBDD.cerrarConexion()

        ' Share of same-day nots, found by parsing back the formatted texts of TextBox63 and
        ' TextBox53: 3 of 12 gives 25.00 %.
        TextBox64.Text = Format((Decimal.Parse((Format(Decimal.Parse(TextBox63.Text), "N")) / Format(Decimal.Parse(TextBox53.Text), "N"))) * 100, "N2") + " %"

        Dim total_precio As Double = 0
        Dim mano_obra_directa As Double = 0
        Dim mano_obra_indirecta As Double = 0
        Dim horas_directas As Double = 0
        Dim horas_indirecta As Double = 0

        ' Totals read cells by position 6 to 10, not by name, so they depend on the column order
        ' of the returned table; DBNull cells count as 0.
        For Each row As DataGridViewRow In DataGridView10.Rows
            total_precio += IIf(IsDBNull(row.Cells(6).Value), 0, row.Cells(6).Value)
            mano_obra_directa += IIf(IsDBNull(row.Cells(7).Value), 0, row.Cells(7).Value)
            mano_obra_indirecta += IIf(IsDBNull(row.Cells(8).Value), 0, row.Cells(8).Value)
            horas_directas += IIf(IsDBNull(row.Cells(9).Value), 0, row.Cells(9).Value)
            horas_indirecta += IIf(IsDBNull(row.Cells(10).Value), 0, row.Cells(10).Value)
        Next

        TextBox50.Text = Format(Decimal.Parse(total_precio), "N") + " €"
        TextBox49.Text = Format(Decimal.Parse(mano_obra_directa), "N")
        TextBox46.Text = Format(Decimal.Parse(mano_obra_indirecta), "N")
        TextBox47.Text = Format(Decimal.Parse(horas_directas), "N")
        TextBox48.Text = Format(Decimal.Parse(horas_indirecta), "N")

        ' Este contador de eficiencia es a nivel de horas.
        If horas_directas = 0 Then
            TextBox278.Text = "0%"
        Else
            Dim contador_eficiencia As Double
            ' Direct labour over direct hours minus one, shown as a percentage: 120 over 100 gives
            ' 0.2, shown as 20.00%. A zero hour total shows 0% instead of dividing.
            contador_eficiencia = mano_obra_directa / horas_directas - 1
            TextBox278.Text = Format(Decimal.Parse(contador_eficiencia) * 100, "N2") + "%"
        End If
        If horas_indirecta = 0 Then
            TextBox279.Text = "0%"
        Else
            Dim contador_eficiencia_id As Double
            ' The indirect figure adds 0.1 before subtracting 1: 90 over 100 gives 0.9 + 0.1 - 1 =
            ' 0, shown as 0.00%.
            contador_eficiencia_id = mano_obra_indirecta / horas_indirecta + 0.1 - 1
            TextBox279.Text = Format(Decimal.Parse(contador_eficiencia_id) * 100, "N2") + "%"
        End If
        ' Export becomes available only after a query that returned rows and finished its totals.
        Button15.Enabled = True


    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Runs the full query, grid layout and summary calculation each time the button is
        ' pressed.
        consulta_lineas_contrato()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        Dim e_exportar As New Exportar(id_asunto_, _auth_id, id_cliente)
        ' After exporting the button is disabled, so a new export first needs another run through
        ' Button16.
        e_exportar.imprimir_lineas_contrato()
        Button15.Enabled = False
    End Sub

End Class
