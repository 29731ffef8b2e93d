' Builds a scrollable list of the unfinished test lines of the remesa chosen in ComboBox22 and
' saves or deletes accepted results from it. dibujar_remesa_resultados_informes reads the lines
' into tabla40 and draws, inside Panel4, a header per test, a check box per isometric and a row of
' controls per union. Each "A" check box packs in its Name every value that guardar_aceptado
' needs. guardar_aceptado splits that Name, writes to gstpr_calidad_resultados_ensayos and
' gstpr_calidad_datos_remesa, then calls the drawing method again. Only lines whose realizado is
' still null come back after that redraw.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    Private Sub dibujar_remesa_resultados_informes()

        Panel4.VerticalScroll.Visible = True
        ' The controls are copied to an array before Clear so that each one can still be disposed
        ' after it has left the collection.
        Dim controles_anteriores(Panel4.Controls.Count - 1) As Control
        Panel4.Controls.CopyTo(controles_anteriores, 0)
        Panel4.Controls.Clear()
        For Each ctl As Control In controles_anteriores
            ctl.Dispose()
        Next

        ' The GroupBox names are collected first because removing controls from TabPage8 while
        ' enumerating its Controls would change the collection during the loop.
        Dim lista_grupos As New ArrayList
        For Each cntl As Control In TabPage8.Controls
            If TypeOf cntl Is GroupBox Then
                lista_grupos.Add(cntl.Name)
            End If
        Next
        For Each grupo In lista_grupos
            TabPage8.Controls.RemoveByKey(grupo)
        Next

        ' SelectedValue is converted to Integer here and concatenated straight into the WHERE
        ' clause below.
        Dim id_remesa As Integer = ComboBox22.SelectedValue

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        ' The sort on te.orden, then isometric, then union matters because the drawing loop only
        ' compares each row with the previous one. The rr join can yield several rows for the same
        ' union.
        Dim consulta As String = "SELECT dr.id_tipo_ensayo, m.material, te.orden, te.nombre_ensayo, i.id_isometrico, " & vbCrLf &
            "u.id_union, u.id_tipo_union, cr.cod_repeticion, i.cod_isometrico, u.cod_union, t.tipo_union, d.diametro_pulgadas, " & vbCrLf &
            "rr.cod_repeticion AS id_cod_repeticion, r.fecha_ensayo, dr.id_ensayo_union, r.id_remesa, d.placas " & vbCrLf &
            "FROM gstpr_calidad_datos_remesa AS dr" & vbCrLf &
            "LEFT JOIN gstpr_calidad_remesas AS r ON r.id_remesa=dr.remesa" & vbCrLf &
            "LEFT JOIN gstpr_iso_union AS u ON u.id_union=dr.id_union" & vbCrLf &
            "LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico" & vbCrLf &
            "LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union" & vbCrLf &
            "LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material" & vbCrLf &
            "LEFT JOIN gstpr_calidad_tipos_ensayos AS te ON te.id_ensayo=dr.id_tipo_ensayo" & vbCrLf &
            "LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro" & vbCrLf &
            "LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union" & vbCrLf &
            "LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=rr.cod_repeticion" & vbCrLf &
            "WHERE dr.remesa= " & id_remesa & " AND ISNULL(dr.realizado) AND ISNULL(dr.fecha_eliminacion) " & vbCrLf &
            "ORDER BY te.orden, i.id_isometrico, u.id_union"
        Dim sqlda As New MySqlDataAdapter(consulta, cnx.conexion)
        ' Fill appends rows, so the table is cleared first to drop the previous remesa.
        tabla40.Clear()
        sqlda.Fill(tabla40)
        cnx.cerrarConexion()

        ' Each drawn line advances posicion_y by 30 pixels, starting at 16.
        Dim posicion_y As Integer = 16
        Dim orden_anterior As Integer = -1
        Dim lista_isometricos As Integer = -1
        Dim lista_uniones As Integer = -1
        Dim check As New CheckBox

        For Each fila In tabla40.Rows
            Dim nombre_ensayo As String = fila("nombre_ensayo")
            Dim orden As Integer = fila("orden")
            ' With rows sorted by orden, a blue header label appears once for each test type, at
            ' the first row of that test.
            If orden <> orden_anterior Then
                Dim label_ensayo As New Label()
                label_ensayo.Name = "ensayo_resultado_" & fila("orden")
                label_ensayo.Text = nombre_ensayo
                label_ensayo.Height = 20
                label_ensayo.BackColor = System.Drawing.Color.Blue
                label_ensayo.ForeColor = System.Drawing.Color.White
                label_ensayo.Location = New System.Drawing.Point(16, posicion_y)
                label_ensayo.Visible = True
                Panel4.Controls.Add(label_ensayo)
                posicion_y += 30
            End If

            ' The ids are concatenated as text and then converted. Isometric 12 under orden 3
            ' gives "123", which becomes 123. The check box is redrawn when either the isometric
            ' or the test changes.
            Dim clave_isometrico As Integer = fila("id_isometrico") & fila("orden")
            If clave_isometrico <> lista_isometricos Then
                Dim check2 As New CheckBox()
                check2.Name = "circckbox_" & fila("id_isometrico") & "_iso_Panel4"
                check2.Text = fila("cod_isometrico")
                check2.Height = 20
                check2.Width = 250
                check2.Location = New System.Drawing.Point(16, posicion_y)
                check2.Visible = True
                ' The click is handled by seleccionar_uniones_del_isometrico_panel4.
                AddHandler check2.Click, AddressOf seleccionar_uniones_del_isometrico_panel4
                Panel4.Controls.Add(check2)
                posicion_y += 30
            End If

            Dim union As Integer = fila("id_union")
            ' The condition reduces to "the union or the test changed". A union is listed once per
            ' test, and consecutive repeat rows for the same union and test draw nothing and leave
            ' the state unchanged.
            If union <> lista_uniones Or (union = lista_uniones And orden <> orden_anterior) Then
                Dim check3 As New CheckBox()
                ' The Name holds id_union, id_ensayo_union and id_isometrico separated by
                ' underscores.
                check3.Name = "circckbox_" & fila("id_union") & "_union_" & fila("id_ensayo_union") & "_" & fila("id_isometrico")
                check3.Text = fila("tipo_union") & " - " & fila("cod_union") & fila("cod_repeticion") & " -Ø " & fila("diametro_pulgadas") & " - " & fila("material")
                check3.Height = 20
                check3.Width = 150
                check3.Location = New System.Drawing.Point(46, posicion_y)
                check3.Visible = True
                AddHandler check3.Click, AddressOf datos_union
                Panel4.Controls.Add(check3)

                Dim check4 As New CheckBox()
                ' CDate throws when fecha_ensayo is DBNull. The date is later written into the
                ' Name as text in the current culture's format.
                Dim fecha_ensayos = CDate(fila("fecha_ensayo"))
                ' Splitting on "_" gives: 0 prefix, 1 id_tipo_ensayo, 2 id_union, 3 the literal 1,
                ' 4 _auth_id, 5 date, 6 the literal 1, 7 id_ensayo_union, 8 cod_union.
                ' guardar_aceptado reads these positions, so they only line up while no part
                ' contains an underscore.
                check4.Name = "aceptado_" & fila("id_tipo_ensayo") & "_" & fila("id_union") & "_1_" & _auth_id & "_" & fecha_ensayos & "_1_" & fila("id_ensayo_union") & "_" & fila("cod_union")
                check4.Text = "A"
                check4.Height = 20
                check4.Width = 50
                check4.Location = New System.Drawing.Point(385, posicion_y)
                check4.Visible = True
                AddHandler check4.Click, AddressOf guardar_aceptado
                Panel4.Controls.Add(check4)

                Dim check5 As New CheckBox()
                ' The layout matches the "A" box, but with 0 at position 3.
                check5.Name = "NOaceptado_" & fila("id_tipo_ensayo") & "_" & fila("id_union") & "_0_" & _auth_id & "_" & fecha_ensayos & "_1_" & fila("id_ensayo_union") & "_" & fila("cod_union")
                check5.Text = "N/A"
                check5.Height = 20
                check5.Width = 60
                check5.Location = New System.Drawing.Point(445, posicion_y)
                check5.Visible = True
                ' Tests with orden 3 or 5 send the N/A click to datos_no_aceptado_rx and get a
                ' placas text box. Every other test uses datos_no_aceptado.
                If orden = 3 Or orden = 5 Then
                    AddHandler check5.Click, AddressOf datos_no_aceptado_rx
                Else
                    AddHandler check5.Click, AddressOf datos_no_aceptado
                End If
                Panel4.Controls.Add(check5)

                If orden = 3 Or orden = 5 Then
                    Dim textbox_placas As New TextBox()
                    textbox_placas.Name = "placas_" & fila("id_union")
                    textbox_placas.Height = 20
                    textbox_placas.Width = 60
                    ' A null placas shows as 0.
                    textbox_placas.Text = IIf(IsDBNull(fila("placas")), 0, fila("placas"))
                    textbox_placas.Location = New System.Drawing.Point(505, posicion_y)
                    textbox_placas.Visible = True
                    Panel4.Controls.Add(textbox_placas)
                End If
                posicion_y += 30

                ' The previous-row state is updated only here. Every header drawn above also
                ' reaches this block, because a change of test or isometric also satisfies the
                ' union condition.
                orden_anterior = orden
                lista_isometricos = clave_isometrico
                lista_uniones = union
            End If

        Next

    End Sub

    ''' <summary>
    ''' The event passes the clicked check box, and Checked already holds its new state.
    ''' </summary>
    Private Sub guardar_aceptado(sender As CheckBox, e As EventArgs)
        If sender.Checked Then
            ' MsgBox returns a MsgBoxResult. It compares equal to DialogResult.Yes because both
            ' enums give Yes the value 6. Answering No or Cancel writes nothing, but the list is
            ' still redrawn at the end.
            Dim result As DialogResult = MsgBox("Ha comprobado los datos del informe", MsgBoxStyle.YesNoCancel, "GUARDAR INFORME")
            If result = DialogResult.Yes Then
                ' The positions follow the Name layout built in
                ' dibujar_remesa_resultados_informes.
                Dim id_ensayo As Integer = Split(sender.Name, "_")(1)
                Dim id_informe As Integer = ComboBox54.SelectedValue
                Dim id_union As Integer = Split(sender.Name, "_")(2)
                ' The value comes from the union's placas text box. It stays 0 when no such box
                ' exists (tests other than orden 3 or 5), and Val also yields 0 for non-numeric
                ' text.
                Dim id_linea_remesa As Integer
                For Each ctrl As Control In Panel4.Controls
                    If TypeOf ctrl Is TextBox Then
                        If ctrl.Name = "placas_" & id_union Then
                            id_linea_remesa = Val(ctrl.Text)
                        End If
                    End If
                Next
                Dim id_revision As Integer = Split(sender.Name, "_")(3)
                Dim id_usuario_modif As Integer = Split(sender.Name, "_")(4)
                ' The date text is converted back using the current culture, the same one that
                ' produced it.
                Dim fecha_modificacion As Date = Split(sender.Name, "_")(5)
                Dim liberado As Integer = Split(sender.Name, "_")(6)
                Dim id_revision_realizacion As Integer = Split(sender.Name, "_")(7)
                Dim id_cod_union As String = Split(sender.Name, "_")(8)

                ' The inserts and updates go through a second connection object, cnx2, while cnx
                ' is used for the read.
                Dim cnx2 As New Conexion

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                ' Only unreleased results for this union and test are read, with the highest
                ' id_revision_realizacion first.
                Dim consulta3 As String = "SELECT r.id_resultado_ensayo, r.liberado, i.informe, e.nombre_ensayo, r.placas, " & vbCrLf &
                    "r.id_revision_realizacion FROM gstpr_calidad_resultados_ensayos AS r" & vbCrLf &
                    "LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=r.id_informe" & vbCrLf &
                    "LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON e.id_ensayo=r.id_ensayo" & vbCrLf &
                    "WHERE r.id_union = " & id_union & " AND r.id_ensayo = " & id_ensayo & " AND r.liberado <> 1" & vbCrLf &
                    "ORDER BY r.id_revision_realizacion DESC"
                Dim sqlda3 As New MySqlDataAdapter(consulta3, cnx.conexion)
                tabla42.Clear()
                sqlda3.Fill(tabla42)
                cnx.cerrarConexion()

                If tabla42.Rows.Count = 0 Then
                    If Not cnx2.isOpen Then
                        cnx2.abrirConexion()
                    End If
                    ' Values go in by position. Resultado receives Name part 3, id_linea_remesa
                    ' receives id_ensayo_union, and placas receives the text box value.
                    ' STR_TO_DATE parses with '%d/%m/%Y', so the short date must come out as
                    ' day/month/year.
                    Dim consultaDML As String = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, " & vbCrLf &
                        "Resultado, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa, placas) " & vbCrLf &
                        "VALUES (" & id_ensayo & ", " & id_informe & ", " & id_union & ", " & id_revision & ", " & id_usuario_modif & ", " & vbCrLf &
                        "STR_TO_DATE('" & fecha_modificacion.ToShortDateString & "', '%d/%m/%Y'), " & liberado & ", " & id_revision_realizacion & ", " & id_linea_remesa & ")"
                    cnx2.manipuladorDatos(consultaDML)

                    ' Appending the new id takes the Name from 9 parts to 10. The unchecked branch
                    ' needs that tenth part to know which row to delete.
                    sender.Name = sender.Name & "_" & cnx2.ultimo_id("gstpr_calidad_resultados_ensayos")
                    ' Setting realizado to 1 drops this line from the next redraw, whose query
                    ' keeps only rows where realizado is null.
                    consultaDML = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & id_revision_realizacion
                    cnx2.manipuladorDatos(consultaDML)
                    cnx2.cerrarConexion()
                Else
                    ' One row is inserted, based on the unreleased result with the highest revision.
                    ' For test ids 1 and 15, placas gets 1 and the revision is the stored revision plus one, so
                    ' a stored 2 gives 3 and a null gives 1. For other tests, placas is Null and
                    ' the revision is always 1, because p1 stays 0.
                    Dim p0 As Integer
                    Dim p1 As Integer
                    For Each fila In tabla42.Rows
                        If id_ensayo = 1 Or id_ensayo = 15 Then
                            p0 = 1
                            p1 = IIf(IsDBNull(fila("id_revision_realizacion")) = True, 0, fila("id_revision_realizacion"))
                        Else
                            p0 = 0
                        End If
                        If Not cnx2.isOpen Then
                            cnx2.abrirConexion()
                        End If
                        ' Unlike the first insert, this one also sets id_revision_realizacion,
                        ' using the value computed above.
                        Dim consultaDML As String = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, " & vbCrLf &
                            "Resultado, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa, placas, id_revision_realizacion) " & vbCrLf &
                            "VALUES (" & id_ensayo & ", " & id_informe & ", " & id_union & ", " & id_revision & ", " & id_usuario_modif & ", " & vbCrLf &
                            "STR_TO_DATE('" & fecha_modificacion.ToShortDateString & "', '%d/%m/%Y'), " & liberado & ", " & id_revision_realizacion & ", " & IIf(p0 = 0, "Null", p0) & ", " & p1 + 1 & ")"
                        cnx2.manipuladorDatos(consultaDML)

                        sender.Name = sender.Name & "_" & cnx2.ultimo_id("gstpr_calidad_resultados_ensayos")
                        consultaDML = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & id_revision_realizacion
                        cnx2.manipuladorDatos(consultaDML)
                        cnx2.cerrarConexion()
                        Exit For
                    Next
                End If
            End If
        ElseIf sender.Checked = False Then
            Dim partes() As String = Split(sender.Name, "_")
            ' A saved box has a Name like "aceptado_1_40_1_7_<date>_1_88_U3_512", which is 10
            ' parts, so 512 is the id. An unsaved box has 9 parts and gives -1.
            Dim id_resultado_ensayo As Integer = If(partes.Length > 9, CInt(partes(partes.Length - 1)), -1)
            Dim result As DialogResult = MsgBox("Va a eliminar un resultado de la base de datos, ¿es correcto?", MsgBoxStyle.YesNoCancel, "ELIMINAR REGISTRO")
            If result = DialogResult.Yes Then
                ' When the id is -1, confirming the dialog deletes nothing.
                If id_resultado_ensayo <> -1 Then
                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If
                    Dim eliminar_condicionante As String = "DELETE FROM gstpr_calidad_resultados_ensayos WHERE id_resultado_ensayo = " & id_resultado_ensayo
                    cnx.manipuladorDatos(eliminar_condicionante)
                    cnx.cerrarConexion()
                End If
            End If
        End If
        ' The panel is rebuilt on every path, so check states and appended ids on the current
        ' controls are discarded.
        dibujar_remesa_resultados_informes()
    End Sub
End Class
