' Assigns up to two material ids to each joint ("union") of the isometric chosen in ComboBox1, and
' shows the current assignments in Panel13. The controls there are tied to a union only by name: a
' CheckBox id & "_union_" and TextBoxes id & "_mat1_" and id & "_mat2_".
' consultar_uniones_con_materiales sets those controls from each union's assembly and welding
' dates and its stored materials. Button46_Click reads the enabled boxes of the unchecked unions,
' checks each material's remaining quantity against its existing assignments, and inserts or
' updates gstpr_prod_list_asignacionmateriales. Both methods rely on the shared cnx connection and
' on this naming scheme.
Imports MySqlConnector
Imports DataGridViewAutoFilter

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each unchecked union, compares the one or two entered materials with their quantity in
    ''' gstpr_prod_list_despiece and writes one assignment row per union. It asks the user before a
    ''' partial write or before replacing a row, and redraws the lists after each union that had at
    ''' least one material.
    ''' </summary>
    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        For Each ctrl As Control In Panel13.Controls
            '1. Primero buscamos un "Union" que haya sido marcado
            '2. Una vez buscado buscamos los dos materiales que el usuario ingresó
            '3. lanzamos la consulta que busca todos los "despieces" originales de los dos materiales
            '4. una vez encontrados todos esos despieces sumamos todas las longitudes de los materiales
            '5. Luego ejecutamos la consulta que busca todos los despieces del material que ha sido consumido sumamos todas las longitudes de cada despiece
            '6. Verificamos si el material 1 aun tiene longitud para consumir por desglose
            '7. Verificamos si el material 2 aun tiene longitud para consumir por desglose
            '8. Verificamos si ya hay materiales asignados en esa Union para hacer un insert o un update
            If Not cnx.isOpen Then
                ' The open check runs once per control, so a connection closed by a write path or
                ' by the Catch is reopened before the next union is handled.
                cnx.abrirConexion()
            End If
            If TypeOf ctrl Is CheckBox Then
                Dim casilla_union As CheckBox = ctrl
                Dim y_val As Integer = Integer.Parse(casilla_union.[Location].Y)
                ' The union id is the text before the first underscore, so a box named "57_union_"
                ' gives 57. A non-numeric prefix raises an exception here, outside the Try below.
                Dim id_union As Integer = casilla_union.Name.Split("_")(0)
                Dim nom As String = casilla_union.Text
                ' In consultar_uniones_con_materiales a welded union's box is checked and
                ' disabled, so welded unions never reach this branch.
                If casilla_union.Checked = False Then
                    Try
                        Dim material1 As Integer = -1
                        For Each ctrl2 As Control In Panel13.Controls
                            If TypeOf ctrl2 Is TextBox Then
                                ' Only an enabled box is read, so boxes disabled for assembled or
                                ' welded unions leave the material at -1. Empty text also gives
                                ' -1, and non-numeric text fails the Integer conversion and is
                                ' reported by the Catch.
                                If ctrl2.Name = id_union & "_mat1_" And ctrl2.Enabled = True Then
                                    material1 = IIf(ctrl2.Text = "", -1, ctrl2.Text)
                                End If
                            End If
                        Next
                        Dim material2 As Integer = -1
                        For Each ctrl3 As Control In Panel13.Controls
                            If TypeOf ctrl3 Is TextBox Then
                                If ctrl3.Name = id_union & "_mat2_" And ctrl3.Enabled = True Then
                                    material2 = IIf(ctrl3.Text = "", -1, ctrl3.Text)
                                End If
                            End If
                        Next
                        ' With material -1 the filter becomes id_despiece = Null, which matches no
                        ' row, so SUM returns NULL and the length below becomes 0. Only pieces
                        ' with both pasa_a_despiece and id_resto NULL are summed.
                        Dim consulta_despiece As String = "Select 
SUM(cantidad) As cantidad
From gstpr_prod_list_despiece
Where pasa_a_despiece IS NULL AND id_resto IS NULL AND id_despiece = " & IIf(material1 = -1, "Null", material1)
                        lect = cnx.consulta(consulta_despiece)
                        Dim longitud_despiece_mat1 As Decimal
                        While lect.Read
                            longitud_despiece_mat1 = IIf(IsDBNull(lect("cantidad")), 0, lect("cantidad"))
                        End While
                        lect.Close()
                        consulta_despiece = "Select
SUM(cantidad) As cantidad
FROM gstpr_prod_list_despiece
WHERE pasa_a_despiece IS NULL AND id_resto IS NULL AND id_despiece= " & IIf(material2 = -1, "Null", material2)
                        lect = cnx.consulta(consulta_despiece)
                        Dim longitud_despiece_mat2 As Decimal
                        While lect.Read
                            longitud_despiece_mat2 = IIf(IsDBNull(lect("cantidad")), 0, lect("cantidad"))
                        End While
                        lect.Close()
                        ' Counts existing assignment rows that use this id in the id_material1
                        ' column only; uses in id_material2 are counted separately for material2.
                        ' With -1 the Null comparison matches nothing and the count is 0.
                        Dim consulta_material1_asignado As String = "SELECT 
COUNT(id_material1) as cuenta
FROM gstpr_prod_list_asignacionmateriales
WHERE id_material1= " & IIf(material1 = -1, "Null", material1)
                        lect = cnx.consulta(consulta_material1_asignado)
                        Dim count_mat1 As Decimal
                        While lect.Read
                            count_mat1 = IIf(IsDBNull(lect("cuenta")), 0, lect("cuenta"))
                        End While
                        lect.Close()
                        Dim consulta_material2_asignado As String = "SELECT 
COUNT(id_material2) as cuenta
FROM gstpr_prod_list_asignacionmateriales
WHERE id_material2= " & IIf(material2 = -1, "Null", material2)
                        lect = cnx.consulta(consulta_material2_asignado)
                        Dim count_mat2 As Decimal
                        While lect.Read
                            count_mat2 = IIf(IsDBNull(lect("cuenta")), 0, lect("cuenta"))
                        End While
                        lect.Close()
                        If Not (material1 = -1 And material2 = -1) Then
                            ' A material counts as used up once its assignment count reaches its
                            ' summed cantidad. For example, with cantidad 3 and 3 existing rows it
                            ' is full, but with 2 rows it is not. A blank material has 0 and 0, so
                            ' it always counts as full.
                            If count_mat1 >= longitud_despiece_mat1 And count_mat2 >= longitud_despiece_mat2 Then
                                MsgBox("En la union " & nom & " el material ya está asignado en su totalidad tanto como material1 como material2")
                            ElseIf count_mat1 >= longitud_despiece_mat1 And count_mat2 < longitud_despiece_mat2 Then
                                ' This branch is also reached when material1 was left blank and
                                ' only material2 was typed, so that case shows the material1
                                ' message too. Setting material1 to -1 makes the insert below
                                ' store Null for it.
                                material1 = -1
                                ' Only Yes leads to a write. No and Cancel skip it, but the lists
                                ' are still redrawn below.
                                If MsgBox("En la union " & nom & " el material1 ya está asignado en su totalidad, solo se va a asignar el material2, desea continuar", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                                    Dim compro_existe_material_union As String = "SELECT id_union FROM gstpr_prod_list_asignacionmateriales WHERE id_union= " & id_union
                                    lect = cnx.consulta(compro_existe_material_union)
                                    If lect.HasRows = False Then
                                        lect.Close()
                                        cnx.cerrarConexion()
                                        If Not cnx.isOpen Then
                                            cnx.abrirConexion()
                                        End If
                                        ' The date is formatted as text and parsed back by
                                        ' STR_TO_DATE, so the inserted fecha has no time of day,
                                        ' unlike the NOW() used by the updates.
                                        Dim insert As String = "INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1, id_material2, id_usuario, fecha)
            VALUES (" & id_union & ", " & IIf(material1 = -1, "Null", material1) & ", " & IIf(material2 = -1, "Null", material2) & ", " & _auth_id & ", STR_TO_DATE('" & Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "', '%d/%m/%Y'))"
                                        cnx.manipuladorDatos(insert)
                                    Else
                                        While lect.Read
                                            ' The query filtered on id_union, so this reads back
                                            ' the same id.
                                            id_union = lect("id_union")
                                        End While
                                        lect.Close()
                                        If MsgBox("la union " & nom & " ya tiene asignados materiales, quiere reemplazarlos", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                                            cnx.cerrarConexion()
                                            If Not cnx.isOpen Then
                                                cnx.abrirConexion()
                                            End If
                                            ' Only id_material2 is replaced; the union's stored
                                            ' id_material1 is kept, because the used-up material1
                                            ' is not written.
                                            Dim update As String = "UPDATE gstpr_prod_list_asignacionmateriales SET id_material2= " & IIf(material2 = -1, "Null", material2) & ", id_usuario= " & _auth_id & ", fecha= nOW() WHERE id_union= " & id_union
                                            cnx.manipuladorDatos(update)
                                        Else
                                            If Not cnx.isOpen Then
                                                cnx.abrirConexion()
                                            End If
                                        End If
                                    End If
                                    lect.Close()
                                End If
                            ElseIf count_mat1 < longitud_despiece_mat1 And count_mat2 >= longitud_despiece_mat2 Then
                                ' Mirror of the branch above: a blank material2 with an entered
                                ' material1 lands here, and material2 is stored as Null on insert.
                                material2 = -1
                                If MsgBox("En la union " & nom & " el material2 ya está asignado en su totalidad, solo se va a asignar el material1, desea continuar", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                                    Dim compro_existe_material_union As String = "SELECT id_union FROM gstpr_prod_list_asignacionmateriales WHERE id_union= " & id_union
                                    lect = cnx.consulta(compro_existe_material_union)
                                    If lect.HasRows = False Then
                                        lect.Close()
                                        cnx.cerrarConexion()
                                        If Not cnx.isOpen Then
                                            cnx.abrirConexion()
                                        End If
                                        Dim insert As String = "INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1, id_material2, id_usuario, fecha)
            VALUES (" & id_union & ", " & IIf(material1 = -1, "Null", material1) & ", " & IIf(material2 = -1, "Null", material2) & ", " & _auth_id & ", STR_TO_DATE('" & Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "', '%d/%m/%Y'))"
                                        cnx.manipuladorDatos(insert)
                                    Else
                                        While lect.Read
                                            id_union = lect("id_union")
                                        End While
                                        lect.Close()
                                        If MsgBox("la union " & nom & " ya tiene asignados materiales, quiere reemplazarlos", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                                            cnx.cerrarConexion()
                                            If Not cnx.isOpen Then
                                                cnx.abrirConexion()
                                            End If
                                            ' Only id_material1 is replaced; the stored
                                            ' id_material2 is kept.
                                            Dim update As String = "UPDATE gstpr_prod_list_asignacionmateriales SET id_material1= " & IIf(material1 = -1, "Null", material1) & ", id_usuario= " & _auth_id & ", fecha= nOW() WHERE id_union= " & id_union
                                            cnx.manipuladorDatos(update)
                                        Else
                                            If Not cnx.isOpen Then
                                                cnx.abrirConexion()
                                            End If
                                        End If
                                    End If
                                    lect.Close()
                                End If
                            Else
                                ' Reached only when both materials still have quantity left. An
                                ' insert here is made without asking, and only replacing an
                                ' existing row needs a Yes.
                                Dim compro_existe_material_union As String = "SELECT id_union FROM gstpr_prod_list_asignacionmateriales WHERE id_union= " & id_union
                                lect = cnx.consulta(compro_existe_material_union)
                                If lect.HasRows = False Then
                                    lect.Close()
                                    cnx.cerrarConexion()
                                    If Not cnx.isOpen Then
                                        cnx.abrirConexion()
                                    End If
                                    Dim insert As String = "INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1, id_material2, id_usuario, fecha)
            VALUES (" & id_union & ", " & IIf(material1 = -1, "Null", material1) & ", " & IIf(material2 = -1, "Null", material2) & ", " & _auth_id & ", STR_TO_DATE('" & Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "', '%d/%m/%Y'))"
                                    cnx.manipuladorDatos(insert)
                                Else
                                    While lect.Read
                                        id_union = lect("id_union")
                                    End While
                                    lect.Close()
                                    If MsgBox("la union " & nom & " ya union ya tiene asignados materiales, quiere reemplazarlos", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                                        cnx.cerrarConexion()
                                        If Not cnx.isOpen Then
                                            cnx.abrirConexion()
                                        End If
                                        ' Both columns are overwritten with the values entered
                                        ' now.
                                        Dim update As String = "UPDATE gstpr_prod_list_asignacionmateriales SET id_material1= " & IIf(material1 = -1, "Null", material1) & ", id_material2= " & IIf(material2 = -1, "Null", material2) & ", id_usuario= " & _auth_id & ", fecha= nOW() WHERE id_union= " & id_union
                                        cnx.manipuladorDatos(update)
                                    Else
                                        If Not cnx.isOpen Then
                                            cnx.abrirConexion()
                                        End If
                                    End If
                                End If
                            End If
                            ' Runs after every union with at least one material, whatever the user
                            ' answered, so the tables show the writes made so far.
                            rellenar_tabla_lista_materiales_por_desglose()
                            dibujar_estado_proyecto()
                        End If
                    Catch ex As Exception
                        ' Every exception from this joint is reported with its own
                        ' message. The loop then carries on with the next control.
                        MsgBox("Error al asignar el material de la union " & nom & ": " & ex.Message)
                        cnx.cerrarConexion()
                    End Try
                End If
            End If
        Next
        ' Closes the connection once all controls have been handled.
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Reloads the union controls for the isometric in ComboBox1. A welded union is checked and
    ''' locked, and an assembled one is unchecked. Their material boxes show the id with the date
    ''' and are disabled, so Button46_Click ignores them.
    ''' </summary>
    Private Sub consultar_uniones_con_materiales()
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim material1 As Integer
        Dim material2 As Integer
        Dim id_uni As Integer
        Dim fecha_sold As String
        Dim fecha_armad As String
        Dim consulta_uniones As String = "SELECT u.id_union, p.fecha_armado, p.fecha_soldado, l.id_material1, l.id_material2 FROM gstpr_iso_union as u
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN gstpr_prod_list_asignacionmateriales as l on l.id_union=u.id_union
WHERE u.id_isometrico= @id_isometrico"
        Dim adapter As New MySqlDataAdapter(consulta_uniones, cnx.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@id_isometrico", ComboBox1.SelectedValue)
        ' The connection is closed before Fill; DbDataAdapter.Fill opens a closed connection
        ' itself and closes it again afterwards.
        cnx.cerrarConexion()
        tabla55.Clear()
        adapter.Fill(tabla55)
        ' Because of the LEFT JOINs, a union with several production or assignment rows appears
        ' more than once here, and the last of its rows decides how its controls look.
        For Each row In tabla55.Rows
            id_uni = row("id_union")
            ' DBNull becomes -1 for materials and "x" for dates, and the checks below test for
            ' these values.
            material1 = IIf(IsDBNull(row("id_material1")), -1, row("id_material1"))
            material2 = IIf(IsDBNull(row("id_material2")), -1, row("id_material2"))
            fecha_armad = IIf(IsDBNull(row("fecha_armado")), "x", row("fecha_armado").ToString)
            fecha_sold = IIf(IsDBNull(row("fecha_soldado")), "x", row("fecha_soldado").ToString)
            For Each ctrl As Control In Panel13.Controls
                If TypeOf ctrl Is CheckBox Then
                    Dim nombre_obj As CheckBox = ctrl
                    If nombre_obj.Name = id_uni & "_union_" Then
                        ' A welding date wins over an assembly date. With neither date the
                        ' checkbox is left as it was.
                        If fecha_sold <> "x" Then
                            nombre_obj.Checked = True
                            nombre_obj.Enabled = False
                        ElseIf fecha_armad <> "x" Then
                            nombre_obj.Checked = False
                            nombre_obj.Enabled = True
                        End If
                    End If
                End If
            Next
            For Each ctrl2 As Control In Panel13.Controls
                If TypeOf ctrl2 Is TextBox Then
                    If ctrl2.Name = id_uni & "_mat1_" Then
                        ' For example, material 12 on a welded union shows "12-" followed by the
                        ' welding date. Because the box is disabled, Button46_Click never tries to
                        ' parse that text.
                        If fecha_sold <> "x" Then
                            ctrl2.Text = IIf(material1 = -1, "", material1 & "-" & fecha_sold)
                            ctrl2.Enabled = False
                            ctrl2.BackColor = Color.Aquamarine
                        ElseIf fecha_armad <> "x" And fecha_sold = "x" Then
                            ctrl2.Text = IIf(material1 = -1, "", material1 & "-" & fecha_armad)
                            ctrl2.Enabled = False
                            ctrl2.BackColor = Color.YellowGreen
                        Else
                            Dim material As TextBox = ctrl2
                            ' Without dates the box keeps only the id and is made ReadOnly but
                            ' stays enabled, so Button46_Click still reads its value. A missing
                            ' material shows as empty text, which that method turns back into -1.
                            material.Text = IIf(material1 = -1, "", material1)
                            material.ReadOnly = True
                        End If
                    End If
                End If
            Next
            ' Same rules as for material1, applied to the "_mat2_" box.
            For Each ctrl3 As Control In Panel13.Controls
                If TypeOf ctrl3 Is TextBox Then
                    If ctrl3.Name = id_uni & "_mat2_" Then
                        If fecha_sold <> "x" Then
                            ctrl3.Text = IIf(material2 = -1, "", material2 & "-" & fecha_sold)
                            ctrl3.Enabled = False
                            ctrl3.BackColor = Color.Aquamarine
                        ElseIf fecha_armad <> "x" And fecha_sold = "x" Then
                            ctrl3.Text = IIf(material2 = -1, "", material2 & "-" & fecha_armad)
                            ctrl3.Enabled = False
                            ctrl3.BackColor = Color.YellowGreen
                        Else
                            Dim material As TextBox = ctrl3
                            material.Text = IIf(material2 = -1, "", material2)
                            material.ReadOnly = True
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Changing the selection in ComboBox49 redraws the materials through dibujar_materiales.
    ''' </summary>
    Private Sub ComboBox49_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox49.SelectedIndexChanged
        dibujar_materiales()
    End Sub

End Class
