' Marks pipe joints for a chosen non-destructive test (END) inside one batch of test requests. The
' click handler first finds or creates a batch named "requerido " plus the project combo's text,
' and keeps its id. It then walks each diameter group box in GroupBox37 and each filled text box
' inside it. Each box names a material family and holds a required count. For each family, the
' matching joints of the chosen line, project and joint type are loaded into the shared tabla30,
' ordered by diameter, and the first ones are inserted into the batch detail table. The shared cnx
' connection and lect reader are reopened and closed around each query, while each insert uses its
' own Conexion.
Imports MySqlConnector
Imports System.Data
Imports DataGridViewAutoFilter
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two phases. The batch lookup or creation always happens on click, even if no test is
    ''' then chosen or the user answers No. The marking loop runs only with a checked radio button
    ''' and a Yes answer.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        'INSERTE DE ENSAYOS POR END
        Dim id_remesa As Integer
        ' The batch name comes from the visible project text, so project text "P-100" gives
        ' "requerido P-100". The same name is looked up below, so one batch per project text is
        ' reused across clicks.
        Dim nombre_remesa As String = "requerido " & ComboBox23.Text()
        Dim fecha_aviso As Date = DateTimePicker26.Value()
        ' cnx is a form-wide connection, and the isOpen check avoids reopening one still open from
        ' earlier work.
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        '-1) Miramos si existe o no la remesa
        Dim cadena_existe = "SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa= @remesa"
        Dim cmd_existe As New MySqlCommand(cadena_existe, cnx.conexion)
        cmd_existe.Parameters.AddWithValue("@remesa", nombre_remesa)
        lect = cmd_existe.ExecuteReader()
        ' With no existing batch, the reader is closed before continuing, then the batch is
        ' inserted and its new id taken. Otherwise the id is read from the found rows.
        If Not lect.HasRows() Then
            lect.Close()
            '-0) Inseramos la remesa
            Dim cnx3 As New Conexion()
            If Not cnx3.isOpen Then
                cnx3.abrirConexion()
            End If
            ' The notice date, test date and modification date all come from the same picker
            ' value. Its short date string is parsed by STR_TO_DATE as day/month/year, so that
            ' string must come out in that order under the running culture. The name and the two
            ' ids go in as parameters, and _auth_id goes in as literal text.
            Dim consulta_remesa As String = "INSERT INTO gstpr_calidad_remesas (remesa, fecha_aviso, fecha_ensayo, id_usuario_modif, fecha_modificacion, id_asunto, id_obra_generica) VALUES " & vbCrLf _
                                            & "(@remesa, STR_TO_DATE('" & fecha_aviso.toShortDateString() & "', '%d/%m/%Y'), STR_TO_DATE('" & fecha_aviso.toShortDateString() & "', '%d/%m/%Y'), " & _auth_id & ", STR_TO_DATE('" & fecha_aviso.toShortDateString() & "', '%d/%m/%Y'), " _
                                            & "@id_asunto, @id_obra_generica)"
            Dim cmd_remesa As New MySqlCommand(consulta_remesa, cnx3.conexion)
            cmd_remesa.Parameters.AddWithValue("@remesa", nombre_remesa)
            ' The ids come from SelectedValue, while the batch name above used the display text of
            ' the same project combo.
            cmd_remesa.Parameters.AddWithValue("@id_asunto", ComboBox23.SelectedValue)
            cmd_remesa.Parameters.AddWithValue("@id_obra_generica", ComboBox30.SelectedValue)
            cmd_remesa.ExecuteNonQuery()
            ' id_remesa is taken from cnx3.ultimo_id for this table right after the insert, while
            ' cnx3 is still open.
            id_remesa = cnx3.ultimo_id("gstpr_calidad_remesas")
            cnx3.cerrarConexion()
        Else
            ' If several batches share the name, the loop leaves id_remesa at the last row read.
            Do While lect.Read()
                id_remesa = lect.Item("id_remesa")
            Loop
            lect.Close()
        End If
        ' The batch phase ends here with cnx closed, and every later query reopens it.
        cnx.cerrarConexion()

        'Realizamos la inserción del remesado con la fecha que nos pasen, en todas las uniones que requieban ese END
        Dim fecha_inserte As Date = DateTimePicker26.Value
        ' These combo values fix the filter used by every joint query below. The picker date read
        ' just above is reused as the modification date of each detail row.
        Dim id_linea As Integer = ComboBox39.SelectedValue
        Dim id_asunto As Integer = ComboBox23.SelectedValue
        Dim id_obra_generica As Integer = ComboBox30.SelectedValue
        'Pasamos a insertar esos porcentajes
        Dim radio = GroupBox20.Controls.OfType(Of RadioButton)() _
                             .FirstOrDefault(Function(r) r.Checked)
        ' Only the first checked radio button in GroupBox20 is used. With none checked nothing is
        ' marked, though the batch from above already exists.
        If IsNothing(radio) Then
            MsgBox("No ha seleccionado ningún ensayo")
        Else
            ' The test type id is the text after the first underscore of the radio button's name,
            ' so a name "rb_4" gives 4. A name without an underscore makes the index (1) throw,
            ' and a non-numeric suffix gives 0 through Val.
            Dim id_tipo_ensayo As Integer = Val(Split(radio.Name, "_")(1))
            Dim mensaje = MsgBox("Se va a proceder a marcar las uniones que van a ser ensayadas segun el END tipo " & radio.Text, MsgBoxStyle.YesNo, "AUTOMARCADO DE END")
            If mensaje = MsgBoxResult.Yes Then
                ' Only direct children of GroupBox37 that are group boxes are processed, one per
                ' joint type, and other controls are ignored.
                For Each con1 As Control In GroupBox37.Controls
                    'ahora estamos diferenciando por groupbox del diámetro
                    If TypeOf con1 Is GroupBox Then
                        Dim gbx_ = CType(con1, GroupBox)
                        ' The joint type id is the last two characters of the group box name read
                        ' with Val. A name ending in "12" gives 12, and one ending in "_7" gives
                        ' 0, because Val stops at the first non-numeric character.
                        Dim id_tipo_union As Integer = Val(Mid(gbx_.Name, Len(gbx_.Name) - 1))
                        For Each con2 As Control In gbx_.Controls
                            If TypeOf con2 Is TextBox Then
                                Dim tbx_ = CType(con2, TextBox)
                                ' Empty boxes are skipped. A filled box is routed by its name with
                                ' a case-sensitive test, and the first match among "AC", "Inox"
                                ' and "Aleado" wins. The branches differ only in the material END
                                ' category in the query: 1 for AC, 3 for Inox, 2 for Aleado.
                                If tbx_.Text <> "" Then
                                    'Ahora nos estamos quedando producto por producto
                                    If tbx_.Name.Contains("AC") Then   'BUSCAMOS EL ACERO AL CARBONO
                                        ' The box text must look like "x / y" (required / total),
                                        ' and x is the number of joints to mark. For example,
                                        ' "2 / 5" gives 2. A quota of 0 skips the material.
                                        Dim porcentaje_requerido As Integer = Val(Split(con2.Text(), " / ")(0))
                                        ' contador counts joints visited, not joints inserted.
                                        Dim contador As Integer
                                        contador = 0
                                        ' A required count of 0, or text that Val cannot read,
                                        ' skips the material without any query.
                                        If porcentaje_requerido <> 0 Then
                                            If Not cnx.isOpen() Then
                                                cnx.abrirConexion()
                                            End If
                                            ' Selects the joints of the chosen line, project and
                                            ' joint type whose material belongs to END category 1,
                                            ' lowest diameter ids first, so those are marked
                                            ' first. The WHERE conditions on i, l and me drop rows
                                            ' with no match, so the left joins act as inner joins
                                            ' here.
                                            Dim cadena_verificacion_eeii As String = "SELECT u.id_union AS `UNION`, u.id_diametro AS diametro, u.id_isometrico AS isometrico FROM gstpr_iso_union AS u
                            LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico
                            LEFT JOIN gstpr_iso_linea AS l ON l.id_linea=i.id_linea
                            LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
                            LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
                            WHERE l.id_linea = " & id_linea & " AND i.id_asunto = " & id_asunto & " AND u.id_tipo_union = " & id_tipo_union & " AND me.id_materiales_porcentaje_end = 1 
                            ORDER BY u.id_diametro"
                                            Dim adaptador_eeii = New MySqlDataAdapter(cadena_verificacion_eeii, cnx.conexion)
                                            ' tabla30 is shared by the form. Fill appends, so
                                            ' clearing it first keeps rows from a previous
                                            ' material or group from being counted again.
                                            tabla30.Clear()
                                            adaptador_eeii.Fill(tabla30)
                                            cnx.cerrarConexion()
                                            ' Takes the first porcentaje_requerido joints of the
                                            ' list, and once contador reaches that count the loop
                                            ' exits.
                                            For Each fila30 In tabla30.Rows
                                                If contador < porcentaje_requerido Then
                                                    ' The query aliases the column as UNION. DataTable
                                                    ' column lookup is case-insensitive when names are
                                                    ' unique, so "union" finds it.
                                                    Dim id_union As Integer = fila30("union")
                                                    Dim id_isometrico_interno As Integer = fila30("isometrico")
                                                    'Seleccionamos que se ha marcado para END SELECTO
                                                    'Ahora si todo era correcto lo insertamos (Hay que verificar la union no lo esté)
                                                    If Not cnx.isOpen() Then
                                                        cnx.abrirConexion()
                                                    End If
                                                    ' The check covers every batch, not just id_remesa,
                                                    ' so a joint that already has this test type
                                                    ' anywhere is not inserted again.
                                                    Dim cadena_ver As String = "SELECT id_union FROM gstpr_calidad_datos_remesa WHERE id_union= " & id_union & " AND id_tipo_ensayo= " & id_tipo_ensayo
                                                    lect = cnx.consulta(cadena_ver)
                                                    Dim hay_filas As Boolean = lect.HasRows
                                                    cnx.cerrarConexion()
                                                    ' A joint found here still uses one slot of the
                                                    ' quota, since contador grows for every visited row.
                                                    ' With a quota of 2 where the first joint is already
                                                    ' marked, one new row is written, not two.
                                                    If Not hay_filas Then
                                                        lect.Close()
                                                        Dim cnx2 As New Conexion()
                                                        'hacemos el insert
                                                        If Not cnx2.isOpen Then
                                                            cnx2.abrirConexion()
                                                        End If
                                                        ' Each row links batch, isometric, joint and test
                                                        ' type, with requerida set to '1' and the date
                                                        ' parsed as day/month/year like the batch dates.
                                                        Dim cadena_add As String = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, id_usuario_modif, fecha_modificacion, requerida) VALUES (" & id_remesa & ", " & id_isometrico_interno & ", " & id_union & ", " & id_tipo_ensayo & ", " & _auth_id & ", STR_TO_DATE('" & fecha_inserte.ToShortDateString & "', '%d/%m/%Y'), '1')"
                                                        cnx2.manipuladorDatos(cadena_add)
                                                        cnx2.cerrarConexion()
                                                    End If
                                                Else
                                                    Exit For
                                                End If
                                                contador = contador + 1
                                            Next
                                        End If
                                    ElseIf tbx_.Name.Contains("Inox") Then   'BUSCAMOS LA INOX
                                        ' Same steps as the AC branch, for material END category
                                        ' 3.
                                        Dim porcentaje_requerido As Integer = Val(Split(con2.Text(), " / ")(0))
                                        Dim contador As Integer
                                        contador = 0
                                        If porcentaje_requerido <> 0 Then
                                            If Not cnx.isOpen() Then
                                                cnx.abrirConexion()
                                            End If
                                            Dim cadena_verificacion_eeii As String = "SELECT u.id_union AS `UNION`, u.id_diametro AS diametro, u.id_isometrico AS isometrico FROM gstpr_iso_union AS u
                            LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico
                            LEFT JOIN gstpr_iso_linea AS l ON l.id_linea=i.id_linea
                            LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
                            LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
                            WHERE l.id_linea = " & id_linea & " AND i.id_asunto = " & id_asunto & " AND u.id_tipo_union = " & id_tipo_union & " AND me.id_materiales_porcentaje_end = 3 
                            ORDER BY u.id_diametro"
                                            Dim adaptador_eeii = New MySqlDataAdapter(cadena_verificacion_eeii, cnx.conexion)
                                            tabla30.Clear()
                                            adaptador_eeii.Fill(tabla30)
                                            cnx.cerrarConexion()
                                            For Each fila30 In tabla30.Rows
                                                If contador < porcentaje_requerido Then
                                                    Dim id_union As Integer = fila30("union")
                                                    Dim id_isometrico_interno As Integer = fila30("isometrico")
                                                    'Seleccionamos que se ha marcado para END SELECTO
                                                    'Ahora si todo era correcto lo insertamos (Hay que verificar la union no lo esté)
                                                    If Not cnx.isOpen() Then
                                                        cnx.abrirConexion()
                                                    End If
                                                    Dim cadena_ver As String = "SELECT id_union FROM gstpr_calidad_datos_remesa WHERE id_union= " & id_union & " AND id_tipo_ensayo= " & id_tipo_ensayo
                                                    lect = cnx.consulta(cadena_ver)
                                                    Dim hay_filas As Boolean = lect.HasRows
                                                    ' In this branch the reader is closed before the
                                                    ' connection, and cnx is closed on both paths of the
                                                    ' check.
                                                    lect.Close()
                                                    If Not hay_filas Then
                                                        cnx.cerrarConexion()
                                                        'hacemos el insert
                                                        Dim cnx2 As New Conexion()
                                                        If Not cnx2.isOpen Then
                                                            cnx2.abrirConexion()
                                                        End If
                                                        Dim cadena_add As String = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, id_usuario_modif, fecha_modificacion, requerida) VALUES (" & id_remesa & ", " & id_isometrico_interno & ", " & id_union & ", " & id_tipo_ensayo & ", " & _auth_id & ", STR_TO_DATE('" & fecha_inserte.ToShortDateString & "', '%d/%m/%Y'),'1')"
                                                        cnx2.manipuladorDatos(cadena_add)
                                                        cnx2.cerrarConexion()
                                                    Else
                                                        cnx.cerrarConexion()
                                                    End If
                                                Else
                                                    Exit For
                                                End If
                                                contador = contador + 1
                                            Next
                                        End If
                                    ElseIf tbx_.Name.Contains("Aleado") Then   'BUSCAMOS LA ALEADO
                                        ' Same steps again for the Aleado family, END category 2.
                                        Dim porcentaje_requerido As Integer = Val(Split(con2.Text(), " / ")(0))
                                        Dim contador As Integer
                                        contador = 0
                                        If porcentaje_requerido <> 0 Then
                                            If Not cnx.isOpen() Then
                                                cnx.abrirConexion()
                                            End If
                                            Dim cadena_verificacion_eeii As String = "SELECT u.id_union AS `UNION`, u.id_diametro AS diametro, u.id_isometrico AS isometrico FROM gstpr_iso_union AS u
                            LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico
                            LEFT JOIN gstpr_iso_linea AS l ON l.id_linea=i.id_linea
                            LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
                            LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
                            WHERE l.id_linea = " & id_linea & " AND i.id_asunto = " & id_asunto & " AND u.id_tipo_union = " & id_tipo_union & " AND me.id_materiales_porcentaje_end = 2 
                            ORDER BY u.id_diametro"
                                            Dim adaptador_eeii = New MySqlDataAdapter(cadena_verificacion_eeii, cnx.conexion)
                                            tabla30.Clear()
                                            adaptador_eeii.Fill(tabla30)
                                            cnx.cerrarConexion()
                                            For Each fila30 In tabla30.Rows
                                                If contador < porcentaje_requerido Then
                                                    Dim id_union As Integer = fila30("union")
                                                    Dim id_isometrico_interno As Integer = fila30("isometrico")
                                                    'Seleccionamos que se ha marcado para END SELECTO
                                                    'Ahora si todo era correcto lo insertamos (Hay que verificar la union no lo esté)
                                                    If Not cnx.isOpen() Then
                                                        cnx.abrirConexion()
                                                    End If
                                                    Dim cadena_ver As String = "SELECT id_union FROM gstpr_calidad_datos_remesa WHERE id_union= " & id_union & " AND id_tipo_ensayo= " & id_tipo_ensayo
                                                    lect = cnx.consulta(cadena_ver)
                                                    Dim hay_filas As Boolean = lect.HasRows
                                                    cnx.cerrarConexion()
                                                    If Not hay_filas Then
                                                        lect.Close()
                                                        'hacemos el insert
                                                        Dim cnx2 As New Conexion()
                                                        If Not cnx2.isOpen Then
                                                            cnx2.abrirConexion()
                                                        End If
                                                        Dim cadena_add As String = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, id_usuario_modif, fecha_modificacion, requerida) VALUES (" & id_remesa & ", " & id_isometrico_interno & ", " & id_union & ", " & id_tipo_ensayo & ", " & _auth_id & ", STR_TO_DATE('" & fecha_inserte.ToShortDateString & "', '%d/%m/%Y'), '1')"
                                                        cnx2.manipuladorDatos(cadena_add)
                                                        cnx2.cerrarConexion()
                                                    End If
                                                Else
                                                    Exit For
                                                End If
                                                contador = contador + 1
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                ' Reached once every group and box has been processed, whether or not any row was
                ' inserted.
                MsgBox("Los ensayos indicados se han insertado")
                ' desglose_linea runs only after a confirmed marking, not on the No or
                ' no-selection paths.
                desglose_linea() 'REvision para ver si ha cambiado el END 
            End If
        End If
    End Sub

End Class
