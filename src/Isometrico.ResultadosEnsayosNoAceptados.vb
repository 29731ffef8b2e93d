' Two CheckBox handlers read the test and union ids, result, user id, date, released flag, remesa
' line id and union name from underscore-separated segments 1 to 8 of the box's Name.
' datos_no_aceptado_rx only rebuilds the per-sector editors on TabPage8: blank ones when the union
' has no unreleased result for that test, otherwise one per stored non-accepted row, and it
' reports which case it drew through guardar_rechazos. datos_no_aceptado writes to
' gstpr_calidad_resultados_ensayos: on check it inserts a result or replaces the existing one, and
' on uncheck it deletes it. It then always calls dibujar_remesa_resultados_informes. The row id it
' writes is appended to the box's Name as a tenth segment, and the uncheck path reads it back from
' there, so both handlers depend on that naming order.
Imports System.Data.OleDb
Imports MySqlConnector
Imports System.IO.Ports
Imports Renci.SshNet
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queries the unreleased results for this union and test, and from them chooses whether to
    ''' draw blank sector editors or editors for the rows already stored.
    ''' </summary>
    Private Sub datos_no_aceptado_rx(sender As CheckBox, e As EventArgs)
        ' Reset first, so that a failure before the end leaves 0 rather than a stale 1 or 2.
        guardar_rechazos = 0
        Dim id_ensayo As Integer = CInt(Split(sender.Name, "_")(1))
        Dim id_informe As Integer = CInt(ComboBox54.SelectedValue)
        Dim id_union As Integer = CInt(Split(sender.Name, "_")(2))
        Dim placas As Integer
        ' Takes the default plate count from the Panel4 text box named placas_<id_union>. Val
        ' gives 0 for empty or non-numeric text, and placas stays 0 when no such box exists.
        For Each ctrl As Control In Panel4.Controls
            If TypeOf ctrl Is TextBox AndAlso ctrl.Name = "placas_" & id_union Then
                placas = CInt(Val(ctrl.Text))
            End If
        Next
        Dim resultado As Integer = CInt(Split(sender.Name, "_")(3))
        Dim id_usuario As Integer = CInt(Split(sender.Name, "_")(4))
        Dim fecha As Date = CDate(Split(sender.Name, "_")(5))
        Dim liberado As Integer = CInt(Split(sender.Name, "_")(6))
        Dim id_linea_remesa As Integer = CInt(Split(sender.Name, "_")(7))
        Dim nombre_union As String = Split(sender.Name, "_")(8)
        Dim conexionAux As New Conexion()
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' The ids are concatenated straight into the SQL. Only rows with liberado different from 1
        ' count, so released results never trigger the editing of stored rows below.
        Dim sql As String = "SELECT r.*, i.informe, e.nombre_ensayo FROM gstpr_calidad_resultados_ensayos AS r" & vbCrLf &
            "LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=r.id_informe" & vbCrLf &
            "LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON e.id_ensayo=r.id_ensayo" & vbCrLf &
            "WHERE r.id_union = " & id_union & " AND r.id_ensayo = " & id_ensayo & " AND r.liberado <> 1"
        Dim adaptador As New MySqlDataAdapter(sql, cnx.conexion)
        ' tabla41 is cleared before Fill so rows from a previous union or test do not mix into
        ' this one.
        tabla41.Clear()
        adaptador.Fill(tabla41)
        cnx.cerrarConexion()

        ' No pending result exists, so blank editors are drawn according to the check state, and
        ' the sub exits with guardar_rechazos = 1.
        If tabla41.Rows.Count = 0 Then
            If sender.Checked Then
                ' Cancelling the prompt returns an empty string, which Val turns into 0. The old
                ' group boxes are still removed, and the loop then creates none.
                Dim num_placas As Integer = CInt(Val(InputBox("Introduzca el numero de placas realizadas", "PLACAS", CStr(placas), 100, 100)))
                ' The count is capped at 5 editors. Zero or negative input is not capped and
                ' simply produces no editors.
                If num_placas > 5 Then
                    num_placas = 5
                End If
                Dim posicion As Integer = 30
                Dim grupos As New ArrayList()
                ' Names are gathered first and removed afterwards, because removing controls while
                ' enumerating TabPage8.Controls would change the collection during the loop.
                For Each ctrl As Control In TabPage8.Controls
                    If TypeOf ctrl Is GroupBox Then
                        grupos.Add(ctrl.Name)
                    End If
                Next
                For Each nombre As Object In grupos
                    TabPage8.Controls.RemoveByKey(CStr(nombre))
                Next
                ' Each editor is stacked 40 pixels below the previous one, starting at y = 30, at
                ' a fixed x of 1240.
                For i As Integer = 1 To num_placas
                    Dim grupo As New GroupBox()
                    grupo.Name = sender.Name & "_sector_" & i
                    ' The sector labels close the circle. For 3 plates they read "Sector 0 - 1",
                    ' "Sector 1 - 2" and "Sector 2 - 0".
                    If i = num_placas Then
                        grupo.Text = "Sector " & (i - 1) & " - 0"
                    Else
                        grupo.Text = "Sector " & (i - 1) & " - " & i
                    End If
                    grupo.Height = 40
                    grupo.Width = 300
                    grupo.Location = New Point(1240, posicion)
                    grupo.Visible = True
                    TabPage8.Controls.Add(grupo)
                    posicion = posicion + 40
                    Dim rb_aceptado As New RadioButton()
                    ' The radio names carry the result code after the first underscore: 1 for A, 0
                    ' for N/A and 2 for RF. These match the Resultado values tested further down.
                    rb_aceptado.Name = "aceptado_1_" & i
                    rb_aceptado.Text = "A"
                    rb_aceptado.Height = 17
                    rb_aceptado.Width = 45
                    rb_aceptado.Location = New Point(10, 15)
                    rb_aceptado.Visible = True
                    grupo.Controls.Add(rb_aceptado)
                    Dim rb_no_aceptado As New RadioButton()
                    rb_no_aceptado.Name = "noaceptado_0_" & i
                    rb_no_aceptado.Text = "N/A"
                    rb_no_aceptado.Height = 17
                    rb_no_aceptado.Width = 45
                    rb_no_aceptado.Location = New Point(60, 15)
                    rb_no_aceptado.Visible = True
                    grupo.Controls.Add(rb_no_aceptado)
                    Dim rb_rf As New RadioButton()
                    rb_rf.Name = "RF_2_" & i
                    rb_rf.Text = "RF"
                    rb_rf.Height = 17
                    rb_rf.Width = 45
                    rb_rf.Location = New Point(110, 15)
                    rb_rf.Visible = True
                    grupo.Controls.Add(rb_rf)
                    ' The inicio_ and fin_ boxes share the sector index i with the radios, so each
                    ' set of controls for one sector can be found by that suffix.
                    Dim txt_inicio As New TextBox()
                    txt_inicio.Name = "inicio_" & i
                    txt_inicio.Height = 18
                    txt_inicio.Width = 50
                    txt_inicio.Location = New Point(180, 12)
                    txt_inicio.Visible = True
                    grupo.Controls.Add(txt_inicio)
                    Dim txt_inicio_2 As New TextBox()
                    txt_inicio_2.Name = "fin_" & i
                    txt_inicio_2.Height = 18
                    txt_inicio_2.Width = 50
                    txt_inicio_2.Location = New Point(240, 12)
                    txt_inicio_2.Visible = True
                    grupo.Controls.Add(txt_inicio_2)
                Next
            ElseIf Not sender.Checked Then
                ' When the box is unchecked and nothing is stored, all editors are simply cleared.
                Dim grupos_quitar As New ArrayList()
                For Each ctrl As Control In TabPage8.Controls
                    If TypeOf ctrl Is GroupBox Then
                        grupos_quitar.Add(ctrl.Name)
                    End If
                Next
                For Each nombre As Object In grupos_quitar
                    TabPage8.Controls.RemoveByKey(CStr(nombre))
                Next
            End If
            guardar_rechazos = 1
            Exit Sub
        End If

        ' At least one unreleased result exists, so the editors are rebuilt from the stored rows
        ' instead of from a plate count.
        Dim grupos_existentes As New ArrayList()
        Dim posicion_y As Integer
        For Each ctrl As Control In TabPage8.Controls
            If TypeOf ctrl Is GroupBox Then
                grupos_existentes.Add(ctrl.Name)
            End If
        Next
        For Each nombre As Object In grupos_existentes
            TabPage8.Controls.RemoveByKey(CStr(nombre))
        Next
        posicion_y = 30
        Dim sufijo As String
        ' Controls are suffixed with the row's index in tabla41 rather than a counter, so the
        ' skipped accepted rows leave gaps. For example, rows with Resultado 1, 0 and 2 give
        ' suffixes _1 and _2 only.
        For Each fila As Object In tabla41.Rows
            ' Accepted rows (Resultado 1) get no editor.
            If Not fila("Resultado") = 1 Then
                If fila("Resultado") = 2 Then
                    sufijo = "_ (RF)"
                ElseIf fila("Resultado") = 0 Then
                    sufijo = "_ (N/A)"
                End If
                Dim grupo As New GroupBox()
                ' The group name adds the stored id_resultado_ensayo, so a later save can tie each
                ' editor back to its database row.
                grupo.Name = CStr(sender.Name & "_sector_" & fila("id_resultado_ensayo") & "_" & tabla41.Rows.IndexOf(fila))
                grupo.Text = CStr(fila("sector") & sufijo)
                grupo.Height = 40
                grupo.Width = 300
                grupo.Location = New Point(1240, posicion_y)
                grupo.Visible = True
                TabPage8.Controls.Add(grupo)
                posicion_y = posicion_y + 40
                Dim rb_aceptado As New RadioButton()
                rb_aceptado.Name = "aceptado_1_" & tabla41.Rows.IndexOf(fila)
                rb_aceptado.Text = "A"
                rb_aceptado.Height = 17
                rb_aceptado.Width = 45
                rb_aceptado.Location = New Point(10, 15)
                rb_aceptado.Visible = True
                grupo.Controls.Add(rb_aceptado)
                Dim rb_no_aceptado As New RadioButton()
                rb_no_aceptado.Name = "noaceptado_0_" & tabla41.Rows.IndexOf(fila)
                rb_no_aceptado.Text = "N/A"
                rb_no_aceptado.Height = 17
                rb_no_aceptado.Width = 45
                rb_no_aceptado.Location = New Point(60, 15)
                rb_no_aceptado.Visible = True
                grupo.Controls.Add(rb_no_aceptado)
                Dim rb_rf As New RadioButton()
                rb_rf.Name = "RF_2_" & tabla41.Rows.IndexOf(fila)
                rb_rf.Text = "RF"
                rb_rf.Height = 17
                rb_rf.Width = 45
                rb_rf.Location = New Point(110, 15)
                rb_rf.Visible = True
                grupo.Controls.Add(rb_rf)
                Dim txt_inicio As New TextBox()
                txt_inicio.Name = "inicio_" & tabla41.Rows.IndexOf(fila)
                txt_inicio.Height = 18
                txt_inicio.Width = 50
                txt_inicio.Location = New Point(180, 12)
                txt_inicio.Visible = True
                grupo.Controls.Add(txt_inicio)
                Dim txt_inicio_2 As New TextBox()
                txt_inicio_2.Name = "fin_" & tabla41.Rows.IndexOf(fila)
                txt_inicio_2.Height = 18
                txt_inicio_2.Width = 50
                txt_inicio_2.Location = New Point(240, 12)
                txt_inicio_2.Visible = True
                grupo.Controls.Add(txt_inicio_2)
            End If
        Next
        ' A value of 2 marks that the editors hold existing rows, as opposed to 1 for blank ones.
        guardar_rechazos = 2
    End Sub

    ''' <summary>
    ''' Checking the box saves or replaces the result after confirmation, and unchecking it deletes
    ''' the row whose id was appended to the Name. Either way the remesa view is redrawn at the end.
    ''' </summary>
    Private Sub datos_no_aceptado(sender As CheckBox, e As EventArgs)
        Dim informe As String
        Dim estado As String
        Dim nombre_ensayo As String
        Dim id_resultado As Integer
        If sender.Checked Then
            ' Only a Yes continues. No or Cancel skips all database work, but the redraw at the
            ' end still runs.
            If MsgBox("Ha comprobado los datos del informe", MsgBoxStyle.YesNoCancel, "GUARDAR INFORME") = MsgBoxResult.Yes Then
                Dim id_ensayo As Integer = CInt(Split(sender.Name, "_")(1))
                Dim id_informe As Integer = CInt(ComboBox54.SelectedValue)
                Dim id_union As Integer = CInt(Split(sender.Name, "_")(2))
                Dim resultado As Integer = CInt(Split(sender.Name, "_")(3))
                Dim id_usuario As Integer = CInt(Split(sender.Name, "_")(4))
                Dim fecha As Date = CDate(Split(sender.Name, "_")(5))
                Dim liberado As Integer = CInt(Split(sender.Name, "_")(6))
                Dim id_linea_remesa As Integer = CInt(Split(sender.Name, "_")(7))
                Dim nombre_union As String = Split(sender.Name, "_")(8)
                Dim conexionAux As New Conexion()
                ' The shared cnx handles the lookup, and conexionAux, a second connection, handles
                ' the writes.
                If Not cnx.isOpen() Then
                    cnx.abrirConexion()
                End If
                ' Same filter as in datos_no_aceptado_rx: only results with liberado different
                ' from 1 for this union and test.
                Dim sql As String = "SELECT r.id_resultado_ensayo, r.liberado, i.informe, e.nombre_ensayo " & vbCrLf &
                    "FROM gstpr_calidad_resultados_ensayos AS r" & vbCrLf &
                    "LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=r.id_informe" & vbCrLf &
                    "LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON e.id_ensayo=r.id_ensayo" & vbCrLf &
                    "WHERE r.id_union = " & id_union & " AND r.id_ensayo = " & id_ensayo & " AND r.liberado <> 1"
                lect = cnx.consulta(sql)
                If lect.HasRows Then
                    ' Each row read appends its id to sender.Name. After one row the Name has ten
                    ' segments, and the last segment is what the uncheck branch deletes.
                    While lect.Read()
                        informe = CStr(lect("informe"))
                        estado = CStr(IIf(lect("liberado") = 1, "el ensayo esta liberado", "el ensayo es no apto, pendiente de reparar"))
                        nombre_ensayo = CStr(lect("nombre_ensayo"))
                        id_resultado = CInt(lect("id_resultado_ensayo"))
                        sender.Name = sender.Name & "_" & id_resultado
                    End While
                    lect.Close()
                    ' The yellow background marks a box whose union already had a result for this
                    ' test.
                    sender.BackColor = Color.Yellow
                    ' The replacement below uses id_resultado from the last row read. Answering
                    ' anything but Yes disables the box so it cannot be toggled again.
                    If MsgBox("La union " & nombre_union & " tiene realizado el ensayo " & nombre_ensayo & " segun informe " & informe & " y " & estado & ". Si continúa reemplazará el ensayo registrado por el nuevo indicado. ¿Quiere reemplazarlo?", MsgBoxStyle.YesNoCancel, "REEMPLAZAR INFORME DE ENSAYO") = MsgBoxResult.Yes Then
                        If Not conexionAux.isOpen() Then
                            conexionAux.abrirConexion()
                        End If
                        ' The existing row is rewritten with the new report and Resultado 0. Its
                        ' id_union, id_ensayo and liberado are left as they were.
                        Dim sql_reemplazo As String = "UPDATE gstpr_calidad_resultados_ensayos SET id_informe = " & id_informe & ", Resultado = 0, id_usuario_modif = " & id_usuario & ", fecha_modificacion = STR_TO_DATE('" & fecha.ToShortDateString() & "', '%d/%m/%Y') WHERE id_resultado_ensayo = " & id_resultado
                        conexionAux.manipuladorDatos(sql_reemplazo)
                        conexionAux.cerrarConexion()
                    Else
                        sender.Enabled = False
                    End If
                Else
                    ' The reader must be closed before the new connection writes. The shared cnx
                    ' stays open until the cnerrarConexion call below.
                    lect.Close()
                    If Not conexionAux.isOpen() Then
                        conexionAux.abrirConexion()
                    End If
                    ' STR_TO_DATE expects day/month/year with slashes, so ToShortDateString must
                    ' produce that order under the current culture.
                    Dim sql_datos As String = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, " & vbCrLf &
                        "Resultado, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa) " & vbCrLf &
                        "VALUES (" & id_ensayo & ", " & id_informe & ", " & id_union & ", " & resultado & ", " & id_usuario & ", " & vbCrLf &
                        "STR_TO_DATE('" & fecha.ToShortDateString() & "', '%d/%m/%Y'), " & liberado & ", " & id_linea_remesa & ")"
                    conexionAux.manipuladorDatos(sql_datos)
                    ' The new row's id becomes the tenth Name segment, which lets a later uncheck
                    ' delete exactly this insert.
                    sender.Name = sender.Name & "_" & conexionAux.ultimo_id("gstpr_calidad_resultados_ensayos")
                    ' The remesa row whose id_ensayo_union equals segment 7 of the Name is flagged
                    ' as done.
                    sql_datos = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & id_linea_remesa
                    conexionAux.manipuladorDatos(sql_datos)
                    conexionAux.cerrarConexion()
                End If
                cnx.cerrarConexion()
            End If
        ElseIf Not sender.Checked Then
            ' The base Name has nine segments (indices 0 to 8). More than nine means an id was
            ' appended by a save, and the last segment is then taken as that id. This only works
            ' if no segment itself contains an underscore.
            Dim partes_borrar As String() = Split(sender.Name, "_")
            Dim id_borrar As Integer = CInt(IIf(partes_borrar.Length > 9, partes_borrar(partes_borrar.Length - 1), -1))
            ' A box that was never saved gives -1 and is skipped without a prompt.
            If id_borrar <> -1 AndAlso MsgBox("Va a eliminar un resultado de la base de datos, ¿es correcto?", MsgBoxStyle.YesNoCancel, "ELIMINAR REGISTRO") = MsgBoxResult.Yes Then
                If Not cnx.isOpen() Then
                    cnx.abrirConexion()
                End If
                Dim sql_borrar As String = "DELETE FROM gstpr_calidad_resultados_ensayos WHERE id_resultado_ensayo = " & id_borrar
                cnx.manipuladorDatos(sql_borrar)
                cnx.cerrarConexion()
            End If
            ' Closing again here also covers the path that skipped the delete.
            cnx.cerrarConexion()
        End If
        ' The redraw runs on every path, including a declined confirmation.
        dibujar_remesa_resultados_informes()
    End Sub
End Class
