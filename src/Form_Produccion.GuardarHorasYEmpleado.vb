' Books worked hours for one or more employees against the selected OT, and keeps the hour fields
' and the employee box in step with the chosen employee and date. Button2_Click reads every flag,
' hour box and the incident choice first, then checks the selections and asks for confirmation. It
' then calls introducir_horas_produccion once per grid row (when Panel6 is visible) or once for
' ComboBox16's employee, and refreshes. Changing the employee or the date reruns calculo_horas_dia
' and consulta_ult_dia, which fill the day totals, preset the hour boxes and colour ComboBox16.
' ultimo_responsable keeps one row per employee in gstpr_prod_ultimo_responsable, inserting it the
' first time and updating it afterwards.
Imports MySqlConnector
Partial Public Class Form_Produccion
    Inherits Form

    ''' <summary>
    ''' All values are read from the controls before any check runs, so a failed check below still
    ''' leaves these reads done. The Decimal hour values are converted to Double only at the call.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)

        Dim nocturna As Integer
        ' nocturna and festivo come through consulta.Getcheckbox, unlike the other flags, which
        ' are turned into 1 or 0 here with IIf.
        nocturna = consulta.Getcheckbox(CheckBox4)

        Dim festivo As Integer
        festivo = consulta.Getcheckbox(CheckBox1)
        Dim subasunto_parte As Integer
        subasunto_parte = subasunto

        ' Month and day are zero-padded, so month 3 and day 5 become "03" and "05", giving a
        ' yyyy-MM-dd string that matches the format ultimo_responsable parses.
        Dim fecha As String = DateTimePicker1.Value.Year & "-" & Format(DateTimePicker1.Value.Month, "00") & "-" & Format(DateTimePicker1.Value.Day, "00")
        ' n_ot is a form-level field, so it keeps this value even when one of the checks below
        ' exits the save.
        n_ot = ComboBox5.SelectedValue
        Dim taller As Integer
        taller = IIf(CheckBox5.Checked, 1, 0)

        Dim id_tnp As Integer
        ' -1 means no TNP valuation and is used when CheckBox24 is off or ComboBox14 is empty.
        id_tnp = IIf(CheckBox24.Checked, IIf(ComboBox14.Text = "", -1, ComboBox14.SelectedValue), -1)

        Dim administracion As Integer
        administracion = IIf(CheckBox3.Checked, 1, 0)


        Dim trat_termico As Integer
        trat_termico = IIf(CheckBox20.Checked, 1, 0)

        Dim observ_admin As String
        observ_admin = TextBox81.Text


        Dim id_codigo_improductivo As Integer
        ' -1 stands for no unproductive code when ComboBox20 is empty. IIf evaluates both
        ' branches, so SelectedValue is read in either case.
        id_codigo_improductivo = IIf(ComboBox20.Text = "", -1, ComboBox20.SelectedValue)

        Dim tipo_hora_cliente_por_defecto As Integer = consulta.GetTipo_hora_cliente_por_defecto()
        Dim tipo_hora_cliente As Integer
        ' Without a selection in ComboBox19, the client's default hour type fetched above is used.
        tipo_hora_cliente = IIf(IsNothing(ComboBox19.SelectedValue), tipo_hora_cliente_por_defecto, ComboBox19.SelectedValue)

        ' This is read before ComboBox1 is checked for Nothing. The assignment gives 0 in that
        ' case, and the check further down still stops the save.
        Dim id_jefeequipo As Integer = ComboBox1.SelectedValue

        Dim hr_n As Decimal
        hr_n = NumericUpDown1.Value
        Dim hr_e As Decimal
        hr_e = NumericUpDown4.Value
        Dim hcl_n As Decimal
        hcl_n = NumericUpDown2.Value

        Dim hcl_e As Decimal
        hcl_e = NumericUpDown3.Value

        Dim hr_n_imp As Decimal
        hr_n_imp = NumericUpDown6.Value

        Dim hr_e_imp As Decimal
        hr_e_imp = NumericUpDown5.Value


        Dim incidencia As String
        ' If no radio button is checked, existe_inc stays 0 and incidencia stays Nothing, and both are
        ' passed on as they are.
        Dim existe_inc As Integer = 0
        ' Only RadioButtons placed directly in GroupBox8 are searched, and the incident text is
        ' the caption of the first checked one.
        Dim rb = GroupBox8.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked = True)

        If Not IsNothing(rb) Then
            incidencia = rb.Text
            existe_inc = 1
        End If

        ' The checks run in order (employee, team leader, OT), and the first missing selection
        ' stops the save with its message.
        If IsNothing(ComboBox16.SelectedValue) Then
            MsgBox("nombre empleado incorrecto")
            Exit Sub
        ElseIf IsNothing(ComboBox1.SelectedValue) Then
            MsgBox("No ha seleccionado jefe de equipo")
            Exit Sub
        ElseIf IsNothing(ComboBox5.SelectedValue) Then
            MsgBox("No ha seleccionado numero de OT")
            Exit Sub
        End If

        ' The questions appear only when TextBox22 (end date) or TextBox76 (certification) holds
        ' text, because OrElse short-circuits. Answering No to either skips the save without any
        ' message.
        If TextBox22.Text = "" OrElse MsgBox("La OT tiene fecha de fin. ¿Desea continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
            If TextBox76.Text = "" OrElse MsgBox("La OT está certificada. ¿Desea continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then

                'Grabar
                If Panel6.Visible = True Then
                    ' In this mode every grid employee receives the same hours, flags, date and
                    ' incident. Only the employee id and grabar_norravex differ per row.
                    For Each fila_empleado In DataGridView9.Rows

                        ' The last grid row is never booked, so a grid of 4 rows books rows 0 to
                        ' 2.
                        If Not DataGridView9.Rows.IndexOf(fila_empleado) = DataGridView9.Rows.Count - 1 Then

                            ' Rows whose first cell is DBNull carry no employee id and are
                            ' skipped.
                            If Not IsDBNull(fila_empleado.cells(0).value) Then

                                ' Getgrabar receives 1 here with the grid's employee, and 0 with
                                ' ComboBox16's employee in the single-employee branch.
                                Dim grabar_norravex As String = consulta.Getgrabar(CheckBox11, 1, fila_empleado.cells(0).value, id_obra_generica)

                                introducir_horas_produccion(fila_empleado.cells(0).value, nocturna, festivo, subasunto_parte, fecha, taller, administracion, trat_termico, observ_admin, id_codigo_improductivo, tipo_hora_cliente, id_jefeequipo, Convert.ToDouble(hr_n), Convert.ToDouble(hr_e), Convert.ToDouble(hcl_n), Convert.ToDouble(hcl_e), Convert.ToDouble(hr_n_imp), Convert.ToDouble(hr_e_imp), existe_inc, incidencia, n_ot, asunto, grabar_norravex, id_tnp)

                            End If
                        End If

                    Next
                ElseIf Panel6.Visible = False Then
                    Dim grabar_norravex As String
                    grabar_norravex = consulta.Getgrabar(CheckBox11, 0, ComboBox16.SelectedValue, id_obra_generica)


                    introducir_horas_produccion(ComboBox16.SelectedValue, nocturna, festivo, subasunto_parte, fecha, taller, administracion, trat_termico, observ_admin, id_codigo_improductivo, tipo_hora_cliente, id_jefeequipo, Convert.ToDouble(hr_n), Convert.ToDouble(hr_e), Convert.ToDouble(hcl_n), Convert.ToDouble(hcl_e), Convert.ToDouble(hr_n_imp), Convert.ToDouble(hr_e_imp), existe_inc, incidencia, n_ot, asunto, grabar_norravex, id_tnp)
                End If

                ' These form-level values are cleared after booking, so the next save starts
                ' without them, and then the display is refreshed.
                observ_improductivos = Nothing
                loto = 0

                actualizar_datos()

                ' The WScript.Shell popup closes itself after 1 second, so the user does not have
                ' to dismiss it.
                CreateObject("WScript.Shell").Popup("El proceso ha finalizado", 1, "Guardar Producción")
            End If
        End If

    End Sub
    ''' <summary>The employee, team leader and date (yyyy-MM-dd) of the line just booked.</summary>
    Private Sub ultimo_responsable(id_empleado As Integer, id_responsable As Integer, fecha As String)
        ' Two connections are used because the reader opened on conexion stays open while
        ' conexion_in runs the INSERT or UPDATE.
        Dim conexion = New Conexion
        Dim conexion_in = New Conexion
        Dim consulta As MySqlDataReader
        Dim hoy As Date
        ' fecha must be exactly yyyy-MM-dd, or ParseExact throws a FormatException.
        hoy = Date.ParseExact(fecha, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        Dim id_responsable_bd As Integer

        If conexion.isOpen = False Then conexion.abrirConexion()

        Dim consulta_responsable As String = "SELECT id_ultimo_responsable FROM gstpr_prod_ultimo_responsable
           WHERE cod_empleado = " & id_empleado
        consulta = conexion.consulta(consulta_responsable)
        If Not consulta.HasRows Then
            If conexion_in.isOpen = False Then conexion_in.abrirConexion()
            ' The short date text must come out as day/month/year for STR_TO_DATE with '%d/%m/%Y'
            ' to read it.
            Dim Squery As String = "INSERT INTO gstpr_prod_ultimo_responsable (cod_empleado, cod_ultimo_responsable, fecha) VALUES (" & id_empleado & ", " & id_responsable & ", STR_TO_DATE('" & hoy.ToShortDateString & "', '%d/%m/%Y'))"
            conexion_in.manipuladorDatos(Squery)
            conexion_in.cerrarConexion()
        Else
            ' If several rows exist for the employee, the id read last is the one updated.
            While consulta.Read()
                id_responsable_bd = consulta.Item("id_ultimo_responsable")
            End While
            If conexion_in.isOpen = False Then conexion_in.abrirConexion()
            ' Only the team leader is changed on an existing row. Its fecha column keeps the value
            ' stored at insert time.
            Dim Squery As String = "UPDATE gstpr_prod_ultimo_responsable SET cod_ultimo_responsable= " & id_responsable & " WHERE id_ultimo_responsable= " & id_responsable_bd
            conexion_in.manipuladorDatos(Squery)
            conexion_in.cerrarConexion()
        End If
        consulta.Close()
        conexion.cerrarConexion()
    End Sub
    ''' <summary>
    ''' Rewrites the start date of the selected OT from DateTimePicker1 and then reloads that OT
    ''' through actualizar_not.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim conexion = New Conexion
        If ComboBox5.Text = "" Then
            MsgBox("No se ha indicado OT para modificar fecha de Inicio")
            Exit Sub
        End If
        ' As in ultimo_responsable, the short date text must match '%d/%m/%Y'.
        Dim fecha_inicio As String = " STR_TO_DATE('" & DateTimePicker1.Value.ToShortDateString & "', '%d/%m/%Y')"


        If conexion.isOpen = False Then conexion.abrirConexion()
        ' Only an OT whose fecha_eliminacion is NULL is updated.
        Dim actualiza_fecha_ini As String = "UPDATE gstpr_prod_not SET fecha = " & fecha_inicio & " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5.SelectedValue
        conexion.manipuladorDatos(actualiza_fecha_ini)
        conexion.cerrarConexion()
        MsgBox("Fecha de Inicio modificada")
        actualizar_not(ComboBox5.SelectedValue)
    End Sub
    Private Sub ComboBox16_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox16.SelectedIndexChanged

        Dim conexion = New Conexion
        Dim consulta As MySqlDataReader

        Dim id_personal As Integer
        ' Both queries match the id against either id_empleados or id_empleado_no_solvirel,
        ' limited to the current generic work (obra_generica).
        id_personal = ComboBox16.SelectedValue
        Dim nombre_personal As String = ComboBox16.Text
        If conexion.isOpen = False Then conexion.abrirConexion()

        Dim categorias As String = "SELECT id_empleados_produccion, Categoria_zalreto, grabar_norravex FROM gstpr_prod_empleadosmeisa 
           WHERE Categoria_zalreto IS NOT NULL AND obra_generica = " & id_obra_generica & " AND (id_empleados= " & id_personal & " Or id_empleado_no_solvirel= " & id_personal & ")"
        consulta = conexion.consulta(categorias)
        ' With no category row, the Tipo_mo_solvirel dialog opens modally for this single worker,
        ' using a one-row table with nombre and idnombre.
        If Not consulta.HasRows Then
            Dim tabla_empleado As New DataTable
            Dim nombre As New DataColumn("nombre", Type.GetType("System.String"))
            Dim idnombre As New DataColumn("idnombre", Type.GetType("System.Int32"))

            tabla_empleado.Columns.Add(nombre)
            tabla_empleado.Columns.Add(idnombre)
            Dim row As DataRow
            row = tabla_empleado.NewRow
            row(nombre) = nombre_personal
            row(idnombre) = id_personal
            tabla_empleado.Rows.Add(row)

            Tipo_mo_solvirel.tabla_empleado = tabla_empleado
            Tipo_mo_solvirel.DateTimePicker9.Value = DateTimePicker1.Value
            Tipo_mo_solvirel.obra_generica = id_obra_generica
            Tipo_mo_solvirel.id_cliente_ = id_cliente
            Tipo_mo_solvirel.ShowDialog()
        Else
            While consulta.Read()

                TextBox34.Text = consulta.Item("Categoria_zalreto")


                ' CheckBox11 is unchecked only when grabar_norravex is exactly "N". A NULL or any
                ' other value checks it.
                If IIf(IsDBNull(consulta.Item("grabar_norravex")), "", consulta.Item("grabar_norravex")) = "N" Then CheckBox11.Checked = False Else CheckBox11.Checked = True

            End While
        End If
        consulta.Close()

        ' This query requires tipo_mo_solvirel, so a worker who has a category but no type gets
        ' the dialog again. When a row is found, TextBox34 is overwritten with the category name
        ' from the join.
        Dim consult As String = "SELECT em.id_empleados_produccion, cc.categoria_cliente, tm.tipo_mo_solvirel, grabar_norravex FROM gstpr_prod_empleadosmeisa AS em
LEFT JOIN gstpr_prod_categorias_clientes AS cc ON cc.id_categoria_cliente=em.Categoria_zalreto
LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel AS tm ON tm.id_tipo_mo_solvirel=em.tipo_mo_solvirel
           WHERE em.tipo_mo_solvirel IS NOT NULL AND obra_generica = " & id_obra_generica & " AND (em.id_empleados= " & id_personal & " Or em.id_empleado_no_solvirel= " & id_personal & ")"
        ' The same reader variable and connection are reused, which works because the first reader
        ' was closed just above.
        consulta = conexion.consulta(consult)
        If Not consulta.HasRows Then
            consulta.Close()

            Dim tabla_empleado2 As New DataTable
            Dim nombre2 As New DataColumn("nombre", Type.GetType("System.String"))
            Dim idnombre2 As New DataColumn("idnombre", Type.GetType("System.Int32"))

            tabla_empleado2.Columns.Add(nombre2)
            tabla_empleado2.Columns.Add(idnombre2)
            Dim row As DataRow
            row = tabla_empleado2.NewRow
            row(nombre2) = nombre_personal
            row(idnombre2) = id_personal
            tabla_empleado2.Rows.Add(row)

            Tipo_mo_solvirel.tabla_empleado = tabla_empleado2
            Tipo_mo_solvirel.DateTimePicker9.Value = DateTimePicker1.Value
            Tipo_mo_solvirel.obra_generica = id_obra_generica
            Tipo_mo_solvirel.ShowDialog()

        Else
            While consulta.Read()

                ' Missing category or type values show as empty text instead of failing on DBNull.
                TextBox34.Text = IIf(IsDBNull(consulta("categoria_cliente")), "", consulta("categoria_cliente"))
                TextBox35.Text = IIf(IsDBNull(consulta("tipo_mo_solvirel")), "", consulta("tipo_mo_solvirel"))
                If IIf(IsDBNull(consulta.Item("grabar_norravex")), "", consulta.Item("grabar_norravex")) = "N" Then CheckBox11.Checked = False Else CheckBox11.Checked = True
            End While


            consulta.Close()
        End If

        ' After the lookups, the day totals, the listing colour and the employee refresh all use
        ' the newly selected employee and the current date.
        ComboBox16.Focus()
        conexion.cerrarConexion()

        calculo_horas_dia()
        TextBox36.Text = ComboBox16.SelectedValue
        consulta_ult_dia()
        actualizar_empleados()


    End Sub

    ''' <summary>
    ''' Fills the four day-total boxes for the selected employee and date, and presets the hour
    ''' boxes unless CheckBox6 is checked. Lines on deleted OTs and lines with fecha_elimina set are
    ''' excluded from both sums.
    ''' </summary>
    Private Sub calculo_horas_dia()
        Dim conexion = New Conexion
        Dim consulta As MySqlDataReader
        Dim id_empleado As Integer
        id_empleado = ComboBox16.SelectedValue
        Dim nombre_empleado As String = ComboBox16.Text

        Dim year As String = DateTimePicker1.Value.Year
        Dim month As String = Format(DateTimePicker1.Value.Month, "00")
        Dim day As String = Format(DateTimePicker1.Value.Day, "00")
        Dim fecha As String = year & "-" & month & "-" & day
        Dim festivo As Integer
        If conexion.isOpen = False Then conexion.abrirConexion()

        ' If the calendar has no row for this date and asunto, festivo stays 0 and the day is
        ' treated as a working day.
        Dim consulta_festivo As String = "SELECT festivo FROM gstpr_prod_calendario WHERE fecha= '" & fecha & "' AND id_asunto= " & asunto
        consulta = conexion.consulta(consulta_festivo)
        While consulta.Read
            festivo = consulta.Item("festivo")
        End While
        consulta.Close()

        Dim hr_dia As Double
        Dim hr_dia_noct As Double
        Dim hcl_dia As Double
        Dim hcl_dia_noct As Double
        ' The first list of hour-type ids is summed into TextBox2 and TextBox3, and the second
        ' list into TextBox5 and TextBox4. A NULL sum (no lines) becomes 0.
        Dim consult_hr_dia As String = "SELECT SUM(p.hr) AS hr, SUM(p.hcl) AS hcl FROM gstpr_prod_produccion AS p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE n.fecha_eliminacion IS NULL AND p.fecha= '" & fecha & "' AND p.id_empleado= " & id_empleado & " AND p.id_tipohora IN (1, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15) AND p.fecha_elimina IS NULL"

        consulta = conexion.consulta(consult_hr_dia)
        While consulta.Read
            hr_dia = IIf(IsDBNull(consulta.Item("hr")), 0, consulta.Item("hr"))
            hcl_dia = IIf(IsDBNull(consulta.Item("hcl")), 0, consulta.Item("hcl"))
        End While
        consulta.Close()

        Dim consult_hr_dia_noct As String = "SELECT SUM(p.hr) AS hr1, SUM(p.hcl) AS hcl1 FROM gstpr_prod_produccion as p 
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE n.fecha_eliminacion IS NULL AND p.fecha= '" & fecha & "' AND p.id_empleado= " & id_empleado & " AND p.id_tipohora IN (2, 3, 4, 5, 16, 17) AND p.fecha_elimina IS NULL"
        consulta = conexion.consulta(consult_hr_dia_noct)
        While consulta.Read
            hr_dia_noct = IIf(IsDBNull(consulta.Item("hr1")), 0, consulta.Item("hr1"))
            hcl_dia_noct = IIf(IsDBNull(consulta.Item("hcl1")), 0, consulta.Item("hcl1"))
        End While
        consulta.Close()

        conexion.cerrarConexion()

        TextBox2.Text = Format(hr_dia, "N")
        TextBox5.Text = Format(hr_dia_noct, "N")
        TextBox3.Text = Format(hcl_dia, "N")
        TextBox4.Text = Format(hcl_dia_noct, "N")

        ' On a working day, normal hours are set to what is left up to 8 and extra hours to 0.
        ' With 5.5 hours booked, normal becomes 2.5; with 9 booked, it becomes 0.
        If CheckBox6.Checked = False Then
            If festivo = 0 Then
                ' Setting NumericUpDown1 fires its handler, which copies the value into
                ' NumericUpDown2. The next lines then overwrite NumericUpDown2, so the order
                ' matters.
                NumericUpDown1.Value = IIf(CDbl(TextBox2.Text) > 8, 0, 8 - CDbl(TextBox2.Text))
                NumericUpDown4.Value = 0
                NumericUpDown2.Value = IIf(CDbl(TextBox3.Text) > 8, 0, 8 - CDbl(TextBox3.Text))
                NumericUpDown3.Value = 0
            ElseIf festivo = 1 Then
                NumericUpDown1.Value = -CDbl(TextBox2.Text)
                NumericUpDown4.Value = -CDbl(TextBox5.Text)
                NumericUpDown2.Value = 12 - IIf(CDbl(TextBox3.Text) > 12, 12, CDbl(TextBox3.Text))
                NumericUpDown3.Value = 12 - IIf(CDbl(TextBox4.Text) > 12, 12, CDbl(TextBox4.Text))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Colours ComboBox16 by whether the date falls within the employee's listing period. Only
    ''' id_empleados is matched here.
    ''' </summary>
    Private Sub consulta_ult_dia()
        Dim conexion = New Conexion
        Dim consulta As MySqlDataReader
        Dim id_empleado As Integer
        id_empleado = ComboBox16.SelectedValue

        Dim fecha_entrada As Date
        Dim fecha_salida As Date

        If conexion.isOpen = False Then conexion.abrirConexion()

        Dim listado_solvirel As String = "SELECT entra_listado_zalreto, sale_listado_zalreto FROM gstpr_prod_empleadosmeisa WHERE id_empleados = " & id_empleado & " AND obra_generica = " & id_obra_generica
        consulta = conexion.consulta(listado_solvirel)
        While consulta.Read
            ' A NULL date becomes the 01/01/2000 marker. With no row at all, both dates keep
            ' Date's default value, the range test below is true and the box turns cyan.
            fecha_entrada = IIf(IsDBNull(consulta.Item("entra_listado_zalreto")), "01/01/2000", consulta.Item("entra_listado_zalreto"))
            fecha_salida = IIf(IsDBNull(consulta.Item("sale_listado_zalreto")), "01/01/2000", consulta.Item("sale_listado_zalreto"))
        End While
        consulta.Close()
        conexion.cerrarConexion()

        ' An employee whose exit date is the marker is shown orange whatever the date.
        If fecha_salida = "01/01/2000" Then
            ComboBox16.BackColor = Color.FromArgb(255, 192, 128)
            Exit Sub
        ElseIf DateTimePicker1.Value < fecha_entrada Or DateTimePicker1.Value > fecha_salida.AddDays(1) Then
            ComboBox16.BackColor = Color.Cyan
            Exit Sub
        Else
            ComboBox16.BackColor = Color.FromArgb(255, 192, 128)
        End If
    End Sub

    ''' <summary>
    ''' A date change reruns the per-day lookups. It also resets the counter cuenta to 0, shown in
    ''' TextBox6, and empties cuenta_empleados when that collection exists.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

        calculo_horas_dia()
        consulta_ult_dia()
        actualizar_empleados()
        consulta_ultimo_responsable(ListBox1)

        cuenta = 0
        If Not IsNothing(cuenta_empleados) Then
            cuenta_empleados.Clear()
        End If

        TextBox6.Text = cuenta

        ' The permission check receives the OT and the new date as yyyy-MM-dd text.
        comprobar_hora_firma_permisos(ComboBox5.SelectedValue, DateTimePicker1.Value.ToString("yyyy-MM-dd"))
    End Sub


    ''' <summary>
    ''' The text is rewritten with a comma as the decimal separator. Normal hours are copied into
    ''' client normal hours, so editing NumericUpDown1 overwrites any earlier change to
    ''' NumericUpDown2.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        NumericUpDown1.Text = NumericUpDown1.Text.Replace(".", ",")
        NumericUpDown2.Value = NumericUpDown1.Value

    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged
        NumericUpDown2.Text = NumericUpDown2.Text.Replace(".", ",")
    End Sub
    Private Sub NumericUpDown3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown3.ValueChanged
        NumericUpDown3.Text = NumericUpDown3.Text.Replace(".", ",")


    End Sub
    ''' <summary>
    ''' Extra hours are copied into client extra hours in the same way, overwriting NumericUpDown3.
    ''' </summary>
    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4.ValueChanged
        NumericUpDown4.Text = NumericUpDown4.Text.Replace(".", ",")
        NumericUpDown3.Value = NumericUpDown4.Value

    End Sub
    Private Sub NumericUpDown5_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown5.ValueChanged
        NumericUpDown5.Text = NumericUpDown5.Text.Replace(".", ",")
    End Sub
    Private Sub NumericUpDown6_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown6.ValueChanged
        NumericUpDown6.Text = NumericUpDown6.Text.Replace(".", ",")
    End Sub

    ''' <summary>
    ''' CheckBox4 is the night flag read as nocturna when saving, and the form's background shows
    ''' its state.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged

        If CheckBox4.Checked = True Then
            Me.BackColor = Color.Aquamarine
        Else
            Me.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' CheckBox5 is the workshop flag saved as taller, and both panels turn purple while it is
    ''' checked.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Panel1.BackColor = Color.Purple
            Panel2.BackColor = Color.Purple
        Else
            Panel1.BackColor = SystemColors.Control
            Panel2.BackColor = SystemColors.Control
        End If
    End Sub
End Class
