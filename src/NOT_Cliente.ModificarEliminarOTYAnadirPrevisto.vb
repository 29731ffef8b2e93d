' Three button handlers change an existing OT and its previsto a fin quantities: saving the form
' over the current OT row, soft-deleting the OT, and adding a previsto a fin line. Saving gathers
' the same fields as OT creation, resolving the tab 2 radio buttons to ids through lookup queries.
' It then issues one UPDATE keyed by the id selected in ComboBox5_1 that only touches a live row.
' Adding a line inserts into gstpr_prod_previsto_a_fin. When MySQL reports a duplicate key, the
' typed quantity is instead added to the existing live row for the same OT and line. Each handler
' opens its own Conexion and closes it on its normal path and in its catch block.
Imports MySqlConnector

Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    'BOTÓN GUARDAR DATOS
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim c As New Conexion
        Dim Reader As MySqlDataReader
        Dim año As String
        Dim mes As String
        Dim dia As String

        Try '-------------------------------------- DATOS DE LA OT [INICIO] ------------------------------------------------------------------------------------------------------------------------


            Dim horas_previstas As Integer = Convert.ToInt32(NumericUpDown1.Value)      'HORAS PREVISTAS               
            año = DateTimePicker3.Value.Year      'Año de la fecha de finalización
            mes = Format(DateTimePicker3.Value.Month, "00")
            dia = Format(DateTimePicker3.Value.Day, "00")
            ' The finish date becomes a quoted yyyy-MM-dd literal, or Null when the picker holds
            ' the 2000-01-01 marker.
            Dim fecha_fin_prod As String = IIf(año & "-" & mes & "-" & dia = "2000-01-01", "Null", "'" & año & "-" & mes & "-" & dia & "'")

            'IMPORTE PREVISTO
            Dim importe_previsto As Decimal
            ' The amount is parsed with the current culture and written with the invariant
            ' culture, so the SQL always has a dot separator. Unlike creation, no rounding is
            ' applied here.
            importe_previsto = Decimal.Parse(IIf(IsNothing(TextBox12.Text), "0", TextBox12.Text))

            'DATOS DE LA OT
            Dim numero_ot As String = ComboBox5_1.Text
            Dim orden As Integer = TextBox1.Text

            Dim fecha_inicio As Date = DateTimePicker1.Value
            Dim fecha_fin As Date = DateTimePicker2.Value

            Dim id_cliente As Integer = id_cliente_
            Dim id_asunto As Integer = id_asunto_
            Dim subasunto As Integer = IIf(ComboBox2.Text = "", 0, ComboBox2.SelectedValue)
            ' An empty ComboBox1 falls back to 14, the same default used when creating an OT.
            Dim Clas_Solvirel As Integer = IIf(ComboBox1.Text = "", 14, ComboBox1.SelectedValue)
            Dim clasificacion_solvirel As String = TextBox3.Text

            Dim Contrato As String = MySqlHelper.EscapeString(TextBox2.Text)

            Dim descripcion As String
            If TextBox8.Visible Then
                descripcion = IIf(TextBox8.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox8.Text) & "'")
            ElseIf ComboBox21.Visible Then
                descripcion = IIf(ComboBox21.Text = "", "Null", "'" & MySqlHelper.EscapeString(ComboBox21.Text) & "'")
            End If

            Dim descripcion_trabajos As String = IIf(TextBox9.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox9.Text) & "'")

            Dim observaciones As String = IIf(TextBox13.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox13.Text) & "'")

            ' As in creation, "x" marks an empty optional field, and the UPDATE turns it into
            ' Null.
            Dim certificacion As String = IIf(TextBox10.Text = "", "x", MySqlHelper.EscapeString(TextBox10.Text))

            Dim norravex_aprueba As String = IIf(TextBox15.Text = "", "x", MySqlHelper.EscapeString(TextBox15.Text))

            Dim id_acta As String = IIf(TextBox14.Text = "", "x", MySqlHelper.EscapeString(TextBox14.Text))

            Dim id_tipo_not As Integer = ComboBox16.SelectedValue

            Dim tipo_actividad As Integer
            Dim tag_ As String = Nothing
            Dim servicio As String = Nothing
            Dim vario As String = Nothing
            Dim id_proyecto As String = Nothing
            Dim servicio_dorranix As String = Nothing
            Dim id_supervisor As String = Nothing

            Dim id_puesto_trabajo As Integer = 0
            Dim id_planificacion_dorranix As Integer = 0
            Dim instalacion As Integer = 0

            If TabPage1.Enabled = True Then
                tag_ = MySqlHelper.EscapeString(TextBox4.Text)
                tipo_actividad = ComboBox7.SelectedValue
                ' On tab 1, a DBNull supervisor is stored as 0, and supervisor and subasunto are
                ' not checked before saving.
                id_supervisor = IIf(IsDBNull(ComboBox3.SelectedValue), 0, ComboBox3.SelectedValue)
                id_proyecto = IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)
                servicio = TextBox6.Text
                vario = MySqlHelper.EscapeString(TextBox7.Text)
                servicio_dorranix = Nothing
                id_puesto_trabajo = 0
                id_planificacion_dorranix = 0
                instalacion = 0
            ElseIf TabPage2.Enabled = True Then
                Dim clasificacionSeleccionada As RadioButton = GroupBox2.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim tipoActividadSeleccionado As RadioButton = GroupBox3.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim planificacionSeleccionado As RadioButton = GroupBox4.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim ClasificacionOrden As String = clasificacionSeleccionada.Text
                Dim id_tipo_servicio As Integer = ComboBox10.SelectedValue
                id_puesto_trabajo = ComboBox12.SelectedValue
                id_supervisor = IIf(IsDBNull(ComboBox13.SelectedValue), 0, ComboBox13.SelectedValue)
                instalacion = ComboBox11.SelectedValue
                tag_ = Nothing
                id_proyecto = IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)
                vario = Nothing
                If Not c.isOpen Then
                    c.abrirConexion()
                End If
                ' Radio captions are matched by exact text. The last matching row wins, and no
                ' match leaves the value set above: Nothing for servicio_dorranix, 0 for
                ' tipo_actividad and id_planificacion_dorranix.
                Dim sql_servicio_dorranix As String = "SELECT id_cl_orden FROM gstpr_dorranix_cl_orden WHERE cl_orden = '" & clasificacionSeleccionada.Text & "'"
                Reader = c.consulta(sql_servicio_dorranix)
                While Reader.Read()
                    servicio_dorranix = Reader("id_cl_orden")
                End While
                Reader.Close()

                Dim sql_tipo_act_dorranix As String = "SELECT id_cl_actividad FROM gstpr_dorranix_cl_actividad WHERE cl_actividad = '" & tipoActividadSeleccionado.Text & "'"
                Reader = c.consulta(sql_tipo_act_dorranix)
                While Reader.Read()
                    tipo_actividad = Reader("id_cl_actividad")
                End While
                Reader.Close()

                Dim sql_plan_dorranix As String = "SELECT id_gr_planificacion FROM gstpr_dorranix_gr_planificacion WHERE gr_planificacion = '" & planificacionSeleccionado.Text & "'"
                Reader = c.consulta(sql_plan_dorranix)
                While Reader.Read()
                    id_planificacion_dorranix = Reader("id_gr_planificacion")
                End While
                Reader.Close()

                ' Closed here; the block below reopens the connection whether or not this branch
                ' ran.
                c.cerrarConexion()
            End If

            ' fecha_fin_oculta is kept outside this method and holds either the text "Null" or an
            ' SQL date expression. When it is not "Null", it is rebuilt from DateTimePicker2, so
            ' the end date follows the picker only for an OT whose end date is already set.
            If fecha_fin_oculta <> "Null" Then
                fecha_fin_oculta = " STR_TO_DATE('" & fecha_fin.ToShortDateString & "', '%d/%m/%Y')"
            End If


            If Not c.isOpen Then
                c.abrirConexion()
            End If

            Dim modificar_ot As String
            ' Every listed column is rewritten from the form: id_proyecto -1 and each "x" marker
            ' become Null. The fecha_eliminacion IS NULL condition leaves a soft-deleted OT
            ' unchanged.
            modificar_ot = "UPDATE gstpr_prod_not SET fecha = STR_TO_DATE('" & fecha_inicio.ToShortDateString & "', '%d/%m/%Y')" &
                                                    ", fecha_fin = " & fecha_fin_oculta &
                                                    ", tag = '" & tag_ &
                                                    "', fecha_finalizacion = " & fecha_fin_prod &
                                                    ", importe_previsto = " & importe_previsto.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                                                    ", id_asunto = " & id_asunto &
                                                    ", contrato = '" & Contrato &
                                                    "', id_supervisor = " & id_supervisor &
                                                    ", clasificacion_solvirel = '" & Clas_Solvirel &
                                                    "', id_subasunto = " & subasunto &
                                                    ", id_proyecto = " & IIf(id_proyecto = -1, "Null", id_proyecto) &
                                                    ", descripcion = " & descripcion &
                                                    ", descripcion_trabajos = " & descripcion_trabajos &
                                                    ", tipo_actividad = " & tipo_actividad &
                                                    ", vario = '" & vario &
                                                    "', certificacion = " & IIf(certificacion = "x", "Null", "'" & certificacion & "'") &
                                                    ", estado_norravex = " & IIf(norravex_aprueba = "x", "Null", "'" & norravex_aprueba & "'") &
                                                    ", acta = " & IIf(id_acta = "x", "Null", "'" & id_acta & "'") &
                                                    ", gr_planificacion_dorranix ='" & id_planificacion_dorranix &
                                                    "', id_tipo_not = " & id_tipo_not &
                                                    ", instalacion_sistema_dorranix = '" & instalacion &
                                                    "', Puesto_trabajo_responsable_dorranix = " & id_puesto_trabajo &
                                                    ", Servicio_dorranix = '" & servicio_dorranix &
                                                    "', horas_previstas = " & horas_previstas &
                                                    ", observaciones = " & observaciones &
                                                    " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5_1.SelectedValue
            c.manipuladorDatos(modificar_ot)

            c.cerrarConexion()
            MsgBox("La OT ha sido modificada")
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim c As New Conexion

        'ABRIMOS CONEXIÓN
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Try

            Dim eliminar_ot As String
            ' Soft delete: the row stays but receives the deletion time and the current user's id.
            ' The IS NULL condition leaves an already-deleted OT untouched.
            eliminar_ot = "UPDATE gstpr_prod_not SET fecha_eliminacion = Now(), id_empleado_elimina = " & _auth_id & " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5_1.SelectedValue
            c.manipuladorDatos(eliminar_ot)
            MsgBox("OT " & ComboBox5_1.Text & " Eliminada.")
            c.cerrarConexion()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim c As New Conexion

        If Not c.isOpen Then
            c.abrirConexion()
        End If

        ' A SelectedValue of Nothing means the OT number in the combo is not a saved row, so no
        ' line can be attached to it yet.
        If IsNothing(ComboBox5_1.SelectedValue) = True Then
            MsgBox("La OT indicada no está aun creada, guardela y procedad a añadir el previsto a fin")
            c.cerrarConexion()
            Exit Sub
        End If
        Dim Reader As MySqlDataReader

        'PARAMETROS QUE NECESITAMOS PARA INSERTAR UNA LINEA
        Dim asunto As Integer = id_asunto_
        Dim linea As Integer = ComboBox17.SelectedValue
        Dim cantidad As String = TextBox11.Text
        Dim fecha As Date = DateTimePicker1.Value
        ' n_ot is kept outside this method and receives the OT row id, not its displayed number.
        ' The duplicate-key branch reuses it.
        n_ot = ComboBox5_1.SelectedValue

        ' Each required input is checked in turn. The first missing one shows a message and closes
        ' the connection before leaving.
        If TextBox22.Text = "" Then
            MsgBox("Falta introducir asunto")
            c.cerrarConexion()
            Exit Sub
        End If
        If ComboBox17.Text = "" Then
            MsgBox("Falta introducir linea de contrato")
            c.cerrarConexion()
            Exit Sub
        End If
        If TextBox11.Text = "" Then
            MsgBox("Falta introducir cantidad")
            c.cerrarConexion()
            Exit Sub
        End If
        If DateTimePicker1.Text = "" Then
            MsgBox("seleccione una fecha")
            c.cerrarConexion()
            Exit Sub
        End If
        If ComboBox5_1.Text = "" Then
            MsgBox("Falta introducir n_ot")
            c.cerrarConexion()
            Exit Sub
        End If

        Try
            Dim sql As String
            ' Commas in the quantity become dots and the text is parsed with the invariant
            ' culture, so both "2,5" and "2.5" are stored as 2.5.
            sql = "INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & asunto & ", " & linea & ", " & Decimal.Parse(cantidad.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & n_ot & ")"
            c.manipuladorDatos(sql)
            c.cerrarConexion()
        Catch ex As MySqlException
            ' 1062 is MySQL's duplicate-entry error, so the quantities are merged into the
            ' existing live row for this OT and line. The loop adds each stored cantidad to the
            ' typed text; VB's + on a String and a Double converts both to numbers, so a typed "2"
            ' and a stored 3 give "5".
            If ex.Number = 1062 Then ' Clave duplicada
                Dim sql_ As String
                Dim id_previsto As Integer
                sql_ = "SELECT id_previsto_a_fin, cantidad FROM gstpr_prod_previsto_a_fin WHERE id_not = " & n_ot & " AND linea= " & linea & " AND fecha_eliminacion IS NULL "
                Reader = c.consulta(sql_)
                While Reader.Read()
                    id_previsto = Reader("id_previsto_a_fin")
                    cantidad += Convert.ToDouble(Decimal.Parse(Reader("cantidad")))
                End While
                Reader.Close()
                Dim update As String
                ' The sum is turned back into text in the current culture, so any comma is changed
                ' to a dot before it enters the SQL.
                update = "UPDATE gstpr_prod_previsto_a_fin SET cantidad= " & Replace(cantidad, ",", ".") & " WHERE id_previsto_a_fin = " & id_previsto
                c.manipuladorDatos(update)
                c.cerrarConexion()
            Else
                c.cerrarConexion()
                MsgBox("Error numero: " & ex.Number & " - " & ex.Message)
            End If
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
        ' The previsto list is refreshed after a successful insert, a merge or a reported error,
        ' but not after the early validation exits.
        actualizar_previsto_a_fin()
    End Sub

End Class
