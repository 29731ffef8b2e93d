Imports MySqlConnector

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backslashes are doubled before quotes are doubled, so the escapes added for quotes are not
    ''' escaped again. For example, O'Brien\x becomes O''Brien\\x, which can sit inside a
    ''' single-quoted literal. Nothing is returned unchanged as Nothing.
    ''' </summary>
    Private Function escapar_sql(valor As String) As String
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    '############################################################################################################################################
    ' Insert onto BBDD of rows worked
    '############################################################################################################################################
    Public Function insertar_produccion(not_parte As Integer, asunto_parte As Integer, fecha As String, permiso As Integer, subasunto As Integer, id_empleado As Integer, id_tipohora As Integer, hr_n As Decimal, hcl_n As Decimal,
                                        id_codigo_improductivo As Integer, taller As Integer, nocturno As Integer, administracion As Integer, trat_termico As Integer,
                                        festivo As Integer, id_jefeequipo As Integer, id_tipo_hora_cliente As Integer, grabar As String, observ_admin As String, id_tnp As Integer, num_linea_tarragona As Integer)
        Dim conexion_Base As New Conexion
        If conexion_Base.isOpen = False Then
            conexion_Base.abrirConexion()
        End If

        ' The value -1 stands for SQL Null in permiso, id_codigo_improductivo, id_tnp and
        ' num_linea_tarragona, and the string "Null" does the same for observ_admin. Decimals are
        ' written with the current culture and then any comma is turned into a dot, so 7,5 becomes
        ' 7.5. Improductive observations come from the form field and are only written when an
        ' improductive code is given.
        Dim insertbd As String = "INSERT INTO gstpr_prod_produccion (fecha, id_permiso, id_not, id_asunto, id_subasunto, 
                id_empleado, id_tipohora, hr, hcl, id_codigo_improductivo, taller, nocturno, administracion, trat_termico, festiva, id_jefeequipo, 
                id_tipo_hora_cliente, grabar_cliente, observaciones_administracion, observaciones_improductivos, tnp, num_linea, subtipo_improd, empleado_creacion, fecha_creacion) VALUES ('" & escapar_sql(fecha) & "', 
                " & IIf(permiso = -1, "Null", permiso) & ", " & not_parte & ", " & asunto_parte & ", " & subasunto & ", " & id_empleado & ", " & id_tipohora & ", 
                " & hr_n.ToString.Replace(",", ".") & ", " & hcl_n.ToString.Replace(",", ".") & ", 
                " & IIf(id_codigo_improductivo = -1, "Null", id_codigo_improductivo) & ", " & taller & ", " & nocturno & ", 
                " & administracion & ", " & trat_termico & ", " & festivo & ", " & id_jefeequipo & ", " & id_tipo_hora_cliente & ", '" & escapar_sql(grabar) & "', " & IIf(observ_admin = "Null", "Null", "'" & escapar_sql(observ_admin) & "'") & ", 
                " & IIf(id_codigo_improductivo = -1 Or IsNothing(observ_improductivos), "Null", "'" & escapar_sql(observ_improductivos) & "'") & ", " & IIf(id_tnp = -1, "Null", id_tnp) & ", " & IIf(num_linea_tarragona = -1, "Null", num_linea_tarragona) & ", 
                " & IIf(IsNothing(loto), "Null", loto) & ", " & _auth_id & ", Now())"
        'Insert:
        conexion_Base.manipuladorDatos(insertbd)
        insertar_produccion = conexion_Base.ultimo_id("gstpr_prod_produccion")
        conexion_Base.cerrarConexion()

        'En lugar de leer un excel, instroducimos horas directamente y luego registramos el último responsable y jefe de equipo
        ultimo_responsable(id_empleado, id_jefeequipo, fecha)
        ' The ArrayList holds each employee only once, so TextBox6 shows how many distinct
        ' employees were inserted, not how many rows.
        If Not cuenta_empleados.Contains(id_empleado) Then
            cuenta_empleados.Add(id_empleado)
        End If
        TextBox6.Text = cuenta_empleados.Count
        consulta_ultimo_responsable(ListBox1)
    End Function
    ''' <summary>
    ''' An incidence takes precedence over the hour-type tables. The result is kept in the form
    ''' field, so when no branch matches, the previous value is returned unchanged. This happens
    ''' when totalMttoyMej is not 0 or 1, id_tipohora is not 1 or 2, the flags are not 0 or 1, or
    ''' the description lookup finds no row.
    ''' </summary>
    Public Function definir_tipohora(id_tipohora As Integer, nocturna As Integer, festivo As Integer, existe_inc As Integer, incidencia As String)
        Dim conexion_Base As New Conexion
        Dim consultas As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)

        Dim sql As String
        Dim datos_asunto As MySqlDataReader

        ' Si asunto principal, o mtto corrrectivo o mejoras
        Dim totalMttoyMej As Integer
        totalMttoyMej = consultas.GetasuntosMtto(asunto)  ' en función del tipo de asunto, mtto, mejora o proyecto, si está dentro del grupo, se da un trato u otro

        ' Si se crea por incidencia y hemos pasado el valor a insertar
        If existe_inc = 1 Then
            If Not IsNumeric(incidencia) Then
                If conexion_Base.isOpen = False Then
                    conexion_Base.abrirConexion()
                End If
                sql = "SELECT id_tipo_hora FROM tipos_horas WHERE descripcion= '" & escapar_sql(incidencia) & "'"
                Dim adapter = New MySqlDataAdapter(sql, conexion_Base.conexion)
                datos_asunto = conexion_Base.consulta(sql)

                ' If several rows share the description, the last one read wins.
                While datos_asunto.Read()
                    id_tipohora_novita = datos_asunto.Item("id_tipo_hora")
                End While
                datos_asunto.Close()
                conexion_Base.cerrarConexion()
            Else
                ' A numeric incidence is used directly as the hour type.
                id_tipohora_novita = incidencia
            End If

        ElseIf totalMttoyMej = 0 Then
            ' In this group, normal hours map to 1 and night hours to 6. Overtime maps to 2, or 5
            ' at night. Any holiday maps to 3, whether or not it is at night.
            If id_tipohora = 1 Then
                If nocturna = 0 And festivo = 0 Then
                    id_tipohora_novita = 1
                ElseIf nocturna = 1 And festivo = 0 Then
                    id_tipohora_novita = 6
                ElseIf nocturna = 0 And festivo = 1 Then
                    id_tipohora_novita = 3
                ElseIf nocturna = 1 And festivo = 1 Then
                    id_tipohora_novita = 3
                End If
            ElseIf id_tipohora = 2 Then
                If nocturna = 0 And festivo = 0 Then
                    id_tipohora_novita = 2
                ElseIf nocturna = 1 And festivo = 0 Then
                    id_tipohora_novita = 5
                ElseIf nocturna = 0 And festivo = 1 Then
                    id_tipohora_novita = 3
                ElseIf nocturna = 1 And festivo = 1 Then
                    id_tipohora_novita = 3
                End If
            End If

        ElseIf totalMttoyMej = 1 Then

            ' In the maintenance and improvement group, a holiday maps to 16 in every case. Normal
            ' hours map to 1, or 6 at night. Overtime maps to 4, or 17 at night.
            If id_tipohora = 1 Then
                If nocturna = 0 And festivo = 0 Then
                    id_tipohora_novita = 1
                ElseIf nocturna = 1 And festivo = 0 Then
                    id_tipohora_novita = 6
                ElseIf nocturna = 0 And festivo = 1 Then
                    id_tipohora_novita = 16
                ElseIf nocturna = 1 And festivo = 1 Then
                    id_tipohora_novita = 16
                End If
            ElseIf id_tipohora = 2 Then
                If nocturna = 0 And festivo = 0 Then
                    id_tipohora_novita = 4   'cambiado el 6/2/23
                ElseIf nocturna = 1 And festivo = 0 Then
                    id_tipohora_novita = 17
                ElseIf nocturna = 0 And festivo = 1 Then
                    id_tipohora_novita = 16
                ElseIf nocturna = 1 And festivo = 1 Then
                    id_tipohora_novita = 16
                End If
            End If
        End If

        Return id_tipohora_novita
    End Function
    ''' <summary>
    ''' The normal block and the overtime block are each checked, confirmed and inserted
    ''' independently. Answering No for one still lets the other be saved.
    ''' </summary>
    Sub introducir_horas_produccion(id_empleado As String, nocturna As Integer, festivo As Integer, subasunto_parte As Integer, fecha As String, taller As Integer, administracion As Integer, trat_termico As Integer,
                                                            observ_admin As String, id_codigo_improductivo As Integer, id_tipo_hora_cliente As Integer, id_jefeequipo As Integer,
                                                            hr_n As Double, hr_e As Double, hcl_n As Double, hcl_e As Double, hr_n_imp As Double, hr_e_imp As Double,
                                                            existe_inc As Integer, incidencia As String, not_parte As Integer, asunto_parte As Integer, grabar As String, id_tnp As Integer)


        Dim conexion_Base2 As New Conexion
        Dim id_produc_introd As Integer
        Dim id_tipohora_novita As Integer

        'Si no seleccionamos subasunto, no lo permitimos
        If subasunto_parte = -1 Then
            MsgBox("No ha seleccionado ningún subasunto. Por favor seleccione subasunto")
            Return
        End If

        ' This holds "-1" and is converted to the Integer -1 when passed, so id_permiso is stored
        ' as Null.
        Dim permiso As String = -1

        If administracion = 1 Then
            observ_admin = observ_admin
        Else
            observ_admin = "Null"
        End If
        ' Improductive hours are taken out of both the worked hours and the client hours and saved
        ' as their own row. For example, hr_n 8 and hr_n_imp 2 give a productive row of 6 and an
        ' improductive row of 2.
        hr_n = IIf(hr_n_imp = 0, hr_n, hr_n - hr_n_imp)
        hr_e = IIf(hr_e_imp = 0, hr_e, hr_e - hr_e_imp)
        hcl_n = IIf(hr_n_imp = 0, hcl_n, hcl_n - hr_n_imp)
        hcl_e = IIf(hr_e_imp = 0, hcl_e, hcl_e - hr_e_imp)
        ' sumando horas por produccion a permisos, hay que doblar horas por producción
        Dim hora_maxnormal As Double = IIf(festivo = 0, 8, 0)
        Dim hora_maxextra As Double = IIf(festivo = 0, 4, 12)
        Dim hora_maxnormal_prod As Double = IIf(festivo = 0, 8, 0)
        Dim hora_maxextra_Prod As Double = IIf(festivo = 0, 4, 12)
        Dim hr_n_bdd, hr_e_bdd, hcl_n_bdd, hcl_e_bdd As Double
        ' These totals are taken after the improductive hours are subtracted, and they are what
        ' the standby rows record.
        Dim hr_n_total = hr_n
        Dim hr_e_total = hr_e
        Dim hcl_n_total = hcl_n
        Dim hcl_e_total = hcl_e

        ' This local shadows the form field of the same name, so the counts kept in this Sub never
        ' reach the ArrayList used by insertar_produccion.
        Dim cuenta_empleados As Integer = 1
        ' metemos contador de lineas para tarragona
        Dim num_linea As Integer = 0

        'Cargar horas hechas en el día (la OT y la fecha de la línea que se graba):
        hora_firma_permisos(not_parte, fecha)
        'Validar si horas más horas del día superan las de la BD y consultar si desea introducirlas:
        ' Mejor sacarlo en una tabla para permitir iterar y presentar varios empleados en los que se supere las jornada laboral

        Dim consultas As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        TodosHorasEmpleadosDia = consultas.GetTotal_Horas_Empleados(id_empleado, fecha)
        NombreEmpleado = consultas.GetNombreEmpleado(id_empleado)
        ' Each row overwrites the previous values, so only the last row counts. An empty table
        ' leaves all four at 0.
        For Each fila In TodosHorasEmpleadosDia.Rows
            'nuevo tratamiento para producción
            hr_n_bdd = IIf(IsDBNull(fila("hr_N")), 0, fila("hr_N"))
            hr_e_bdd = IIf(IsDBNull(fila("hr_E")), 0, fila("hr_E"))
            hcl_n_bdd = IIf(IsDBNull(fila("hcl_N")), 0, fila("hcl_N"))
            hcl_e_bdd = IIf(IsDBNull(fila("hcl_E")), 0, fila("hcl_E"))
        Next
        Dim hr_n_acum, hr_e_acum, hcl_n_acum, hcl_e_acum As Double
        ' Stored hours plus the new ones are checked against the caps. For example, 6 stored plus
        ' 3 new gives 9, which is over 8 and asks for confirmation.
        hr_n_acum = hr_n_bdd + hr_n
        hr_e_acum = hr_e_bdd + hr_e
        hcl_n_acum = hcl_n_bdd + hcl_n
        hcl_e_acum = hcl_e_bdd + hcl_e

        Dim introdhoras As Integer
        introdhoras = 1
        ' When there is nothing normal to enter, the block is skipped without any prompt.
        If hr_n = 0 And hcl_n = 0 And hr_n_imp = 0 Then
            introdhoras = 0
        Else
            If hr_n_acum > hora_maxnormal Or hcl_n_acum > hora_maxnormal_prod Then
                If MsgBox(NombreEmpleado & " tiene " & hr_n_bdd & "/" & hcl_n_bdd & " horas  normales en base de datos, si introduce " & hr_n & " horas mas, supera las horas maximas establecidas para la fecha indicada", MsgBoxStyle.YesNo, "Horas Solvirel") = MsgBoxResult.Yes Then 'And hr_e = 0 - cuando trabajen por la noche habrá que indicar la hora de salida
                Else
                    introdhoras = 0
                End If
            End If
        End If

        If introdhoras = 1 Then
            ' The argument 1 selects the normal-hour table. The overtime block passes 2.
            id_tipohora_novita = definir_tipohora(1, nocturna, festivo, existe_inc, incidencia)

            'añadimos una función para que las 2 horas se tengan en cuenta según en que linea van y las máximas a registrar y si es nocturna o diurna
            num_linea = consultas.GetNum_linea_tarragona(not_parte, id_tipohora_novita, 0)

            ' SE DEBEN GUARDAR SOLO LAS QUE VAN SIN INCIDENCIAS IMPRODUCTIVAS, LAS IMPRODUCTIVAS VAN ENLAZADAS CON LAS DE GSTVW_HORAS_PRODUCCION
            ' MODIFICADO FUNCION PARA QUE COJA EL ID DE PRODUCCION DE EXISTIR.
            If hr_n_imp > 0 Then  ' Desde el convertidor de Produccion viene un string No informado, por lo que no genera problemas
                ' The improductive row goes first, with hr and hcl both equal to the improductive
                ' hours and carrying the improductive code. The productive row then passes -1, so
                ' it gets no code and no improductive observations.
                id_produc_introd = insertar_produccion(not_parte, asunto_parte, fecha, permiso, subasunto_parte, id_empleado, id_tipohora_novita, hr_n_imp, hr_n_imp, id_codigo_improductivo, taller, nocturna, administracion, trat_termico, festivo,
                                    id_jefeequipo, id_tipo_hora_cliente, grabar, observ_admin, id_tnp, num_linea)
                ' Si devuelve como ultimo id insertado el de improductivo vamos bien.
            End If
            If hr_n > 0 Or hcl_n > 0 Then
                id_produc_introd = insertar_produccion(not_parte, asunto_parte, fecha, permiso, subasunto_parte, id_empleado, id_tipohora_novita, hr_n, hcl_n, -1, taller, nocturna, administracion, trat_termico, festivo,
                                    id_jefeequipo, id_tipo_hora_cliente, grabar, observ_admin, id_tnp, num_linea)
                ' When both rows are inserted, id_produc_introd ends up holding the productive
                ' row's id, and that id is what the standby row links to.
            End If
            ' The combined hours are passed on. For example, 2 improductive plus 6 productive
            ' gives 8. Client-only hours do not trigger this.
            If guardar_Cybenor = 1 And (hr_n_imp > 0 Or hr_n > 0) Then
                insertarBBDD(id_empleado, subasunto_parte, fecha, id_tipohora_novita, (hr_n_imp + hr_n))
            End If

            ' Retencion de datos para el formulario
            If CheckBox7.Checked = True And (hr_n_total > 0 Or hcl_n_total > 0) Then
                Dim empleados_reten As Integer = 1
                cuenta_empleados = empleados_reten
                ' para recuperar el ultimo id hay que hacer una consulta
                If conexion_Base2.isOpen = False Then
                    conexion_Base2.abrirConexion()
                End If

                Dim inserthoras As String = "INSERT INTO gstpr_prod_reten (id_not, fecha_reten, cuenta_empleados, hr, 
hcl, id_tipohora, id_produccion) VALUES (" & not_parte & ", '" & escapar_sql(fecha) & "', " & empleados_reten & ", " & hr_n_total.ToString.Replace(",", ".") & ", 
" & hcl_n_total.ToString.Replace(",", ".") & ", " & id_tipohora_novita & ", " & id_produc_introd & ")"

                'Insert:
                conexion_Base2.manipuladorDatos(inserthoras)
                conexion_Base2.cerrarConexion()
            End If
        End If
        'Agregado nocturno
        introdhoras = 1
        ' The overtime block is reset here, so it is evaluated regardless of the answer given for
        ' normal hours.
        If hr_e = 0 And hcl_e = 0 And hr_e_imp = 0 Then 'para nocturno hay que sumar primero el de la maniana y si es >0 poner el dialogo
            introdhoras = 0
        Else
            If hr_e_acum > hora_maxextra Or hcl_e_acum > hora_maxextra_Prod Then
                If MsgBox(NombreEmpleado & " tiene " & hr_e_bdd & "/" & hcl_e_bdd & " horas  extras en base de datos, si introduce " & hr_e & " horas mas, supera las horas maximas establecidas para la fecha indicada", MsgBoxStyle.YesNo, "Horas Solvirel") = MsgBoxResult.Yes Then 'And hr_e = 0 - cuando trabajen por la noche habrá que indicar la hora de salida
                Else
                    introdhoras = 0
                End If
            End If
        End If

        If introdhoras = 1 Then
            id_tipohora_novita = definir_tipohora(2, nocturna, festivo, existe_inc, incidencia)

            'añadimos una función para que las 2 horas se tengan en cuenta según en que linea van y las máximas a registrar y si es nocturna o diurna
            num_linea = consultas.GetNum_linea_tarragona(not_parte, id_tipohora_novita, hcl_e + hr_e_imp)

            'Para permitir horas improductivas a los empleados sin tiempos detallados:
            If hr_e_imp > 0 Then  ' Desde el convertidor de Produccion viene un string No informado, por lo que no genera problemas
                id_produc_introd = insertar_produccion(not_parte, asunto_parte, fecha, permiso, subasunto_parte, id_empleado, id_tipohora_novita, hr_e_imp, hr_e_imp, id_codigo_improductivo, taller, nocturna, administracion, trat_termico, festivo,
                                    id_jefeequipo, id_tipo_hora_cliente, grabar, observ_admin, id_tnp, num_linea)
                ' Si devuelve como ultimo id insertado el de improductivo vamos bien.
            End If
            If hr_e > 0 Or hcl_e > 0 Then
                id_produc_introd = insertar_produccion(not_parte, asunto_parte, fecha, permiso, subasunto_parte, id_empleado, id_tipohora_novita, hr_e, hcl_e, -1, taller, nocturna, administracion, trat_termico, festivo,
                                    id_jefeequipo, id_tipo_hora_cliente, grabar, observ_admin, id_tnp, num_linea)
            End If

            If guardar_Cybenor = 1 And (hr_e_imp > 0 Or hr_e > 0) Then
                insertarBBDD(id_empleado, subasunto_parte, fecha, id_tipohora_novita, (hr_e_imp + hr_e))
            End If

            If CheckBox7.Checked = True And (hr_e_total > 0 Or hcl_e_total > 0) Then
                Dim empleados_reten As Integer = 1
                cuenta_empleados = empleados_reten
                ' para recuperar el ultimo id hay que hacer una consulta
                If conexion_Base2.isOpen = False Then
                    conexion_Base2.abrirConexion()
                End If

                Dim inserthoras As String = "INSERT INTO gstpr_prod_reten (id_not, fecha_reten, cuenta_empleados, hr, 
hcl, id_tipohora, id_produccion) VALUES (" & not_parte & ", '" & escapar_sql(fecha) & "', " & empleados_reten & ", " & hr_e_total.ToString.Replace(",", ".") & ", 
" & hcl_e_total.ToString.Replace(",", ".") & ", " & id_tipohora_novita & ", " & id_produc_introd & ")"

                'Insert:
                conexion_Base2.manipuladorDatos(inserthoras)
                conexion_Base2.cerrarConexion()
            End If
        End If
        TodosEmpleadosJefeEquipoDia = consultas.GetEmpleados_JefeEquipo_dia_not(not_parte, id_jefeequipo, fecha)  ' para sacar el nombre del empleado de forma más eficiente
        ' Answering Yes keeps standby mode on for the next entry. Answering No turns it off.
        If CheckBox7.Checked = True Then
            If MsgBox("Va a seguir añadiendo datos al RETEN", MsgBoxStyle.YesNo, "RETEN") = MsgBoxResult.Yes Then
                CheckBox7.Checked = True
                cuenta_empleados = cuenta_empleados + 1
            Else
                CheckBox7.Checked = False
                cuenta_empleados = 1
            End If
        End If

        ' Every control in GroupBox8 must be a RadioButton, otherwise the cast throws
        ' InvalidCastException.
        For Each control In GroupBox8.Controls
            CType(control, RadioButton).Checked = False
        Next

    End Sub

    Private Sub actualizar_datos()
        calculo_horas_dia() 'A ver si podemos refrescar las horas de días anteriores y próximos
        actualizar_not(n_ot)
        ComboBox16.Select()
    End Sub

End Class
