' Creates a new revision row of an OT in gstpr_prod_not from the form when Button5 is clicked. The
' handler first turns every field into a quoted or Null SQL literal. Then, depending on which tab
' is enabled, it either checks supervisor and subasunto or resolves three radio-button choices to
' ids through lookup queries. Next it reads the highest existing orden for the same n_ot and
' asunto, asks the user to confirm the next number, inserts the row and reloads ComboBox5_1 with
' the new id selected. One Conexion is opened and closed several times along this path, and the
' catch block closes it before showing the error.
Imports System.ComponentModel
Imports MySqlConnector


Partial Public Class NOT_Cliente
    Inherits Form


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim rd As MySqlDataReader

        Try
            Dim _año, _mes, _dia, fecha_ As String
            Dim horas_previstas As Integer
            Dim numero_ot As String
            Dim orden As Integer
            Dim fecha, fecha_fin As Date
            Dim cliente As Integer

            Dim subasunto, cliente_mantenimiento_solvirel, supervisor As Integer

            Dim clasificacion_solvirel As String

            Dim importe_previsto As Decimal
            Dim index_asunto As Integer
            Dim contrato, acta, descripcion, descripcion_trabajos, vario, observaciones As String
            Dim tipo_actividad As Integer

            Dim certificacion, estado As String
            Dim id_tipo_servicio, id_tipo_not, instalacion, puesto_trabajo, id_planificacion As Integer
            Dim tag_, servicio, id_proyecto As String


            horas_previstas = NumericUpDown1.Value

            _año = DateTimePicker3.Value.Year
            _mes = Format(DateTimePicker3.Value.Month, "00")
            _dia = Format(DateTimePicker3.Value.Day, "00")

            ' Builds the finish date as an SQL literal with month and day zero-padded, so month 3
            ' gives "03". The marker value 2000-01-01 becomes the unquoted keyword Null instead of
            ' a quoted date.
            fecha_ = IIf(_año & "-" & _mes & "-" & _dia = "2000-01-01", "Null", "'" & _año & "-" & _mes & "-" & _dia & "'")

            ' An empty box counts as 0. Otherwise the text is parsed in the current culture and
            ' rounded to two decimals away from zero, so 12.345 becomes 12.35.
            importe_previsto = Math.Round(Decimal.Parse(IIf(TextBox12.Text = "", "0", TextBox12.Text)), 2, MidpointRounding.AwayFromZero)

            numero_ot = MySqlHelper.EscapeString(ComboBox5_1.Text)
            orden = Integer.Parse(TextBox1.Text)
            fecha = DateTimePicker1.Value
            ' When CheckBox1 is off, fecha_fin takes the marker date 2000-01-01, which the insert
            ' later turns into Null.
            fecha_fin = IIf(CheckBox1.Checked, DateTimePicker2.Value, "2000-01-01")

            cliente = id_cliente_
            index_asunto = id_asunto_


            subasunto = IIf(ComboBox2.Text = "", 0, ComboBox2.SelectedValue)
            ' An empty ComboBox1 falls back to 14. This is the value the insert writes to the
            ' clasificacion_solvirel column.
            cliente_mantenimiento_solvirel = IIf(ComboBox1.Text = "", 14, ComboBox1.SelectedValue)

            clasificacion_solvirel = TextBox3.Text


            contrato = MySqlHelper.EscapeString(TextBox2.Text)
            ' Optional text fields use "x" as an in-code marker for empty, and the insert turns
            ' "x" back into Null.
            acta = IIf(TextBox14.Text = "", "x", MySqlHelper.EscapeString(TextBox14.Text))


            If TextBox8.Visible = True Then
                ' Here the result is already a complete SQL literal: either the escaped text in
                ' single quotes or the bare word Null. It is therefore concatenated into the
                ' insert without extra quotes.
                descripcion = IIf(TextBox8.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox8.Text) & "'")
            ElseIf ComboBox21.Visible = True Then
                descripcion = IIf(ComboBox21.Text = "", "Null", "'" & MySqlHelper.EscapeString(ComboBox21.Text) & "'")
            End If

            descripcion_trabajos = IIf(TextBox9.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox9.Text) & "'")
            observaciones = IIf(TextBox13.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox13.Text) & "'")

            certificacion = IIf(TextBox10.Text = "", "x", MySqlHelper.EscapeString(TextBox10.Text))
            estado = IIf(TextBox15.Text = "", "x", MySqlHelper.EscapeString(TextBox15.Text))

            id_tipo_not = ComboBox16.SelectedValue

            'PARA EL GR SIES

            Dim cl_orden As String

            ' Resets the tab-specific values, so whichever tab is enabled only overrides its own
            ' fields and the insert still has a value for every column.
            tag_ = Nothing
            id_proyecto = Nothing
            vario = Nothing
            cl_orden = Nothing
            puesto_trabajo = 0
            id_planificacion = 0
            instalacion = 0

            'PARA EL GR SIES

            If TabPage1.Enabled = True Then


                tag_ = MySqlHelper.EscapeString(TextBox4.Text)

                tipo_actividad = IIf(IsDBNull(ComboBox7.SelectedValue), -1, ComboBox7.SelectedValue)

                supervisor = IIf(IsDBNull(ComboBox3.SelectedValue), -1, ComboBox3.SelectedValue)

                id_proyecto = IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)


                servicio = TextBox6.Text

                vario = MySqlHelper.EscapeString(TextBox7.Text)

                cl_orden = Nothing

                puesto_trabajo = 0
                id_planificacion = 0
                instalacion = 0

                ' Tab 1 rejects a missing supervisor (DBNull is mapped to -1, and 0 is also
                ' refused) and a missing subasunto. Each exit closes the connection first, and
                ' nothing has been written yet.
                If supervisor = -1 Or supervisor = 0 Then
                    MsgBox("No ha introducido supervisor")
                    c.cerrarConexion()
                    Exit Sub
                End If

                If subasunto = -1 Or subasunto = 0 Then
                    MsgBox("No ha introducido subasunto")
                    c.cerrarConexion()
                    Exit Sub
                End If

            ElseIf TabPage2.Enabled = True Then

                ' Each group holds radio buttons. FirstOrDefault returns the checked one, or
                ' Nothing if none is checked.
                Dim clase = GroupBox2.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim actividad = GroupBox3.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim planificacion = GroupBox4.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)


                Dim no_sia = clase.Text

                id_tipo_servicio = ComboBox10.SelectedValue

                puesto_trabajo = ComboBox12.SelectedValue

                supervisor = IIf(IsDBNull(ComboBox13.SelectedValue), 0, ComboBox13.SelectedValue)

                instalacion = ComboBox11.SelectedValue

                tag_ = Nothing


                id_proyecto = IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)

                vario = Nothing

                'GR-SIES

                Dim select_cl_orden As String
                Dim select_cl_actividad As String
                Dim select_gr_planificacion As String

                ' The checked captions are mapped to ids by exact text match. The loop keeps the
                ' last row returned, and when nothing matches the variable keeps its earlier value
                ' (Nothing for cl_orden, 0 for id_planificacion and tipo_actividad).
                select_cl_orden = "SELECT id_cl_orden FROM gstpr_dorranix_cl_orden WHERE cl_orden = '" & MySqlHelper.EscapeString(clase.Text) & "'"

                rd = c.consulta(select_cl_orden)

                While rd.Read()
                    cl_orden = rd.Item("id_cl_orden")
                End While
                rd.Close()

                select_cl_actividad = "SELECT id_cl_actividad FROM gstpr_dorranix_cl_actividad WHERE cl_actividad = '" & MySqlHelper.EscapeString(actividad.Text) & "'"

                rd = c.consulta(select_cl_actividad)

                While rd.Read()
                    tipo_actividad = rd.Item("id_cl_actividad")
                End While
                rd.Close()

                select_gr_planificacion = "SELECT id_gr_planificacion FROM gstpr_dorranix_gr_planificacion WHERE gr_planificacion = '" & MySqlHelper.EscapeString(planificacion.Text) & "'"

                rd = c.consulta(select_gr_planificacion)

                While rd.Read()
                    id_planificacion = rd.Item("id_gr_planificacion")
                End While
                rd.Close()

                ' Closed here; the block below reopens the connection whether or not this branch
                ' ran.
                c.cerrarConexion()


            End If

            If Not c.isOpen Then
                c.abrirConexion()
            End If


            Dim select_not As String
            ' MAX without GROUP BY always returns exactly one row, with a NULL orden when no live
            ' revision exists for this n_ot and asunto. The loop therefore runs once and sets
            ' orden to 0 or to the current maximum, replacing whatever was typed in TextBox1.
            select_not = "SELECT id_not, MAX(orden) as orden FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot= '" & MySqlHelper.EscapeString(ComboBox5_1.Text) &
            "' AND id_asunto = " & id_asunto_

            rd = c.consulta(select_not)

            While rd.Read

                If IsDBNull(rd.Item("orden")) Then

                    orden = 0

                Else

                    orden = Val(rd.Item("orden"))

                End If

            End While
            rd.Close()

            c.cerrarConexion()

            Dim f_fin As String

            ' STR_TO_DATE uses a day/month/year pattern, which matches ToShortDateString only when
            ' the current culture's short date is in that order.
            If fecha_fin <> "2000-01-01" Then
                f_fin = " STR_TO_DATE('" & fecha_fin.ToShortDateString & "', '%d/%m/%Y')"
            Else
                f_fin = "Null"
            End If


            ' Only a Yes answer creates the row; No and Cancel leave the database unchanged.
            ' Example: with a current maximum of 2, the prompt offers revision 3 and not_nueva is
            ' stored as the n_ot text followed by "-3".
            If MsgBox("Va a crear la revision " & orden + 1 & " , es correcto?", MsgBoxStyle.YesNoCancel, "NUEVA OT") = vbYes Then

                orden = orden + 1

                Dim fecha_actual = Now

                If Not c.isOpen Then
                    c.abrirConexion()
                End If

                Dim insert_not As String

                ' Column order must match the VALUES list below. The supervisor id goes in
                ' unquoted, cl_orden is written to Servicio_dorranix, id_proyecto -1 becomes Null,
                ' and importe_previsto is formatted with the invariant culture so its decimal
                ' separator is always a dot.
                insert_not = "INSERT INTO gstpr_prod_not (n_ot, orden, not_nueva, fecha, fecha_fin, tag, id_asunto, contrato, id_supervisor, clasificacion_solvirel," &
                " id_subasunto, id_proyecto, descripcion, descripcion_trabajos, tipo_actividad, vario, certificacion, gr_planificacion_dorranix," &
                " id_tipo_not, instalacion_sistema_dorranix, Puesto_trabajo_responsable_dorranix, Servicio_dorranix, fecha_creacion, id_empleado_creacion," &
                " horas_previstas, fecha_finalizacion, importe_previsto, acta, estado_norravex, observaciones)" & vbCrLf &
                "        VALUES ('" & numero_ot & "', " & orden & ", '" & numero_ot & "-" & orden &
                "', STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & f_fin & ", '" & tag_ & "', " & index_asunto & ", '" & contrato & "', " & supervisor & ", '" & cliente_mantenimiento_solvirel &
                "', " & subasunto & ", " &
                IIf(id_proyecto = -1, "Null", id_proyecto) & ", " & descripcion & ", " & descripcion_trabajos & ", " & tipo_actividad & ", '" & vario & "', " & IIf(certificacion = "x", "Null", "'" & certificacion & "'") & ", '" & id_planificacion & "', " & id_tipo_not &
                ", '" & instalacion & "', " & puesto_trabajo & ", '" & cl_orden & "', Now(), " & _auth_id & ", " & horas_previstas & ", " & fecha_ & ", " & importe_previsto.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & IIf(acta = "x", "Null", "'" & acta & "'") & ", " & IIf(estado = "x", "Null", "'" & estado & "'") & ", " & observaciones & ")"

                c.manipuladorDatos(insert_not)

                ' The value returned by ultimo_id for gstpr_prod_not is taken as the new row's id.
                ' It is read before the connection is closed.
                Dim ultimo_id As Integer = c.ultimo_id("gstpr_prod_not")

                c.cerrarConexion()

                ' The OT list is reloaded before the new id is selected, because the old items do
                ' not contain it. actualizar_not_form_produccion is then set to 1.
                cargar_not(ComboBox5_1)


                ComboBox5_1.SelectedValue = ultimo_id
                actualizar_not_form_produccion = 1
                MsgBox("La OT se ha creado correctamente")

            End If

        Catch ex As Exception

            ' Any exception ends here after the connection is closed, including a parse error from
            ' TextBox1 or TextBox12.
            c.cerrarConexion()

            MsgBox("Error numero: " & Err.Number & " " & Err.Description)


        End Try

    End Sub
End Class
