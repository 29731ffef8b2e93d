Imports MySqlConnector

Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    'BOTÓN GUARDAR DATOS
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim c As New Conexion
        Dim Reader As MySqlDataReader
        Dim s As String
        Dim v As String
        Dim x As String

        Try '-------------------------------------- DATOS DEL PRODUCTO [INICIO] ------------------------------------------------------------------------------------------------------------------------


            Dim horas_presistas As Integer = Convert.ToInt32(NumericUpDown1.Value)      'RECOGER LAS HORAS PRESTADAS               
            s = DateTimePicker3.Value.Year      'Obtenemos el año de fin producto
            v = Format(DateTimePicker3.Value.Month, "00")
            x = Format(DateTimePicker3.Value.Day, "00")
            Dim fecha_fin_prod As String = IIf(s & "-" & v & "-" & x = "2000-01-01", "Null", "'" & s & "-" & v & "-" & x & "'")

            'LIMPIAR COSTE
            Dim coste As Decimal
            coste = Decimal.Parse(IIf(IsNothing(TextBox12.Text), "0", TextBox12.Text))

            'DATOS LINEALES DEL PRODUCTO
            Dim proveedor As String = ComboBox5_1.Text
            Dim importe_previsto As Integer = TextBox1.Text

            Dim fecha_inicio As Date = DateTimePicker1.Value
            Dim fecha_fin As Date = DateTimePicker2.Value

            Dim id_cliente As Integer = id_cliente_
            Dim id_asunto As Integer = id_asunto_
            Dim id_supervisor As Integer = IIf(ComboBox2.Text = "", 0, ComboBox2.SelectedValue)
            Dim Clas_Solvirel As Integer = IIf(ComboBox1.Text = "", 14, ComboBox1.SelectedValue)
            Dim id_proyecto As String = TextBox3.Text

            Dim Contrato As String = MySqlHelper.EscapeString(TextBox2.Text)

            Dim descripcion As String
            If TextBox8.Visible Then
                descripcion = IIf(TextBox8.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox8.Text) & "'")
            ElseIf ComboBox21.Visible Then
                descripcion = IIf(ComboBox21.Text = "", "Null", "'" & MySqlHelper.EscapeString(ComboBox21.Text) & "'")
            End If

            Dim descripcio_trabajos As String = IIf(TextBox9.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox9.Text) & "'")

            Dim obervaciones As String = IIf(TextBox13.Text = "", "Null", "'" & MySqlHelper.EscapeString(TextBox13.Text) & "'")

            Dim certificacion As String = IIf(TextBox10.Text = "", "x", MySqlHelper.EscapeString(TextBox10.Text))

            Dim norravex_aprueba As String = IIf(TextBox15.Text = "", "x", MySqlHelper.EscapeString(TextBox15.Text))

            Dim id_acta As String = IIf(TextBox14.Text = "", "x", MySqlHelper.EscapeString(TextBox14.Text))

            Dim id_tipo_not As Integer = ComboBox16.SelectedValue

            Dim Key_documental As Integer
            Dim Au_Documental As String = Nothing
            Dim gr_planifcacion_dorranix As String = Nothing
            Dim tipo_act_dorranix As String = Nothing
            Dim planificacion_dorranix As String = Nothing
            Dim servicio_dorranix As String = Nothing
            Dim Puesto_responsable_trabajo As String = Nothing

            Dim id_puesto_trabajo As Integer = 0
            Dim id_planificacion_dorranix As Integer = 0
            Dim id_aplicacion As Integer = 0

            If TabPage1.Enabled = True Then
                Au_Documental = MySqlHelper.EscapeString(TextBox4.Text)
                Key_documental = ComboBox7.SelectedValue
                Puesto_responsable_trabajo = IIf(IsDBNull(ComboBox3.SelectedValue), 0, ComboBox3.SelectedValue)
                planificacion_dorranix = IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)
                gr_planifcacion_dorranix = TextBox6.Text
                tipo_act_dorranix = MySqlHelper.EscapeString(TextBox7.Text)
                servicio_dorranix = Nothing
                id_puesto_trabajo = 0
                id_planificacion_dorranix = 0
                id_aplicacion = 0
            ElseIf TabPage2.Enabled = True Then
                Dim clasificacionSeleccionada As RadioButton = GroupBox2.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim tipoActividadSeleccionado As RadioButton = GroupBox3.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim planificacionSeleccionado As RadioButton = GroupBox4.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Dim ClasificacionOrden As String = clasificacionSeleccionada.Text
                Dim PuestoTrabajoDorranix As Integer = ComboBox10.SelectedValue
                id_puesto_trabajo = ComboBox12.SelectedValue
                Puesto_responsable_trabajo = IIf(IsDBNull(ComboBox13.SelectedValue), 0, ComboBox13.SelectedValue)
                id_aplicacion = ComboBox11.SelectedValue
                Au_Documental = Nothing
                planificacion_dorranix = IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)
                tipo_act_dorranix = Nothing
                If Not c.isOpen Then
                    c.abrirConexion()
                End If
                Dim sql_servicio_dorranix As String = "SELECT id_cl_orden FROM gstpr_dorranix_cl_orden WHERE cl_orden = '" & clasificacionSeleccionada.Text & "'"
                Reader = c.consulta(sql_servicio_dorranix)
                While Reader.Read()
                    servicio_dorranix = Reader("id_cl_orden")
                End While
                Reader.Close()

                Dim sql_tipo_act_dorranix As String = "SELECT id_cl_actividad FROM gstpr_dorranix_cl_actividad WHERE cl_actividad = '" & tipoActividadSeleccionado.Text & "'"
                Reader = c.consulta(sql_tipo_act_dorranix)
                While Reader.Read()
                    Key_documental = Reader("id_cl_actividad")
                End While
                Reader.Close()

                Dim sql_plan_dorranix As String = "SELECT id_gr_planificacion FROM gstpr_dorranix_gr_planificacion WHERE gr_planificacion = '" & planificacionSeleccionado.Text & "'"
                Reader = c.consulta(sql_plan_dorranix)
                While Reader.Read()
                    id_planificacion_dorranix = Reader("id_gr_planificacion")
                End While
                Reader.Close()

                c.cerrarConexion()
            End If

            If fecha_fin_oculta <> "Null" Then
                fecha_fin_oculta = " STR_TO_DATE('" & fecha_fin.ToShortDateString & "', '%d/%m/%Y')"
            End If


            If Not c.isOpen Then
                c.abrirConexion()
            End If

            Dim modificar_producto As String
            modificar_producto = "UPDATE gstpr_prod_not SET fecha = STR_TO_DATE('" & fecha_inicio.ToShortDateString & "', '%d/%m/%Y')" &
                                                    ", fecha_fin = " & fecha_fin_oculta &
                                                    ", tag = '" & Au_Documental &
                                                    "', fecha_finalizacion = " & fecha_fin_prod &
                                                    ", importe_previsto = " & coste.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                                                    ", id_asunto = " & id_asunto &
                                                    ", contrato = '" & Contrato &
                                                    "', id_supervisor = " & Puesto_responsable_trabajo &
                                                    ", clasificacion_solvirel = '" & Clas_Solvirel &
                                                    "', id_subasunto = " & id_supervisor &
                                                    ", id_proyecto = " & IIf(planificacion_dorranix = -1, "Null", planificacion_dorranix) &
                                                    ", descripcion = " & descripcion &
                                                    ", descripcion_trabajos = " & descripcio_trabajos &
                                                    ", tipo_actividad = " & Key_documental &
                                                    ", vario = '" & tipo_act_dorranix &
                                                    "', certificacion = " & IIf(certificacion = "x", "Null", "'" & certificacion & "'") &
                                                    ", estado_norravex = " & IIf(norravex_aprueba = "x", "Null", "'" & norravex_aprueba & "'") &
                                                    ", acta = " & IIf(id_acta = "x", "Null", "'" & id_acta & "'") &
                                                    ", gr_planificacion_dorranix ='" & id_planificacion_dorranix &
                                                    "', id_tipo_not = " & id_tipo_not &
                                                    ", instalacion_sistema_dorranix = '" & id_aplicacion &
                                                    "', Puesto_trabajo_responsable_dorranix = " & id_puesto_trabajo &
                                                    ", Servicio_dorranix = '" & servicio_dorranix &
                                                    "', horas_previstas = " & horas_presistas &
                                                    ", observaciones = " & obervaciones &
                                                    " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5_1.SelectedValue
            c.manipuladorDatos(modificar_producto)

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

            Dim eliminar_producto As String
            eliminar_producto = "UPDATE gstpr_prod_not SET fecha_eliminacion = Now(), id_empleado_elimina = " & _auth_id & " WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5_1.SelectedValue
            c.manipuladorDatos(eliminar_producto)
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
        n_ot = ComboBox5_1.SelectedValue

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
            sql = "INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & asunto & ", " & linea & ", " & Decimal.Parse(cantidad.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & n_ot & ")"
            c.manipuladorDatos(sql)
            c.cerrarConexion()
        Catch ex As MySqlException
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
        actualizar_previsto_a_fin()
    End Sub

End Class
