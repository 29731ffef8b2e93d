' Handles quality-control actions on the isometric form. Each one reads its inputs from combo
' boxes, the grid or dynamically named controls and writes them to MySQL tables through the shared
' cnx connection object. Checkboxes built elsewhere carry record ids inside their names, split on
' underscores, so the position of each token in a name is part of the contract with the code that
' creates them. Handlers that touch the database open cnx only when isOpen is false and close it
' when done. Several then call a dibujar_ routine so the panel is rebuilt from the updated data,
' and saving report results writes through a second Conexion while cnx serves the reads.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both radio buttons share this handler, and switching between them fires it twice, once for
    ''' the button losing its check; the early exit keeps only the event of the newly checked one,
    ''' so the prompt appears once.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        ' Stays 0 if the circuit has no row, which later takes the modify branch; a NULL column is
        ' mapped to -1 to mean the circuit has not been tested yet.
        Dim circuito_pr As Integer
        Dim consulta As String = "SELECT prueba_realizada FROM gstpr_calidad_circuitos WHERE id_circuito = " & ComboBox35.SelectedValue
        lect = cnx.consulta(consulta)
        While lect.Read
            circuito_pr = IIf(IsDBNull(lect("prueba_realizada")), -1, lect("prueba_realizada"))
        End While
        lect.Close()
        cnx.cerrarConexion()

        ' Finds whichever radio button in GroupBox6 is checked; the Text of that button decides
        ' the value that is stored.
        Dim seleccionado As RadioButton = GroupBox6.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        Dim resultado As Integer
        Dim consulta_resultado As String

        ' A is stored as 1 and N/A as 0, so choosing N/A writes prueba_realizada = 0; any other
        ' text leaves resultado at its default 0.
        If seleccionado.Text = "A" Then
            resultado = 1
            consulta_resultado = "A"
        ElseIf seleccionado.Text = "N/A" Then
            resultado = 0
            consulta_resultado = "N/A"
        End If


        ' -1 means the column was NULL, so the result is offered as a new save instead of a
        ' change.
        If circuito_pr = -1 Then
            Dim ok_new As MsgBoxResult = MsgBox("El circuito se ha probado con resultado " & seleccionado.Text & ", ¿Quiere guardarlo?", MsgBoxStyle.YesNo, "Guardar Resultado P.H.")
            If ok_new = MsgBoxResult.Yes Then
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If
                consulta = "UPDATE gstpr_calidad_circuitos SET prueba_realizada = " & resultado & " WHERE id_circuito = " & ComboBox35.SelectedValue
                cnx.manipuladorDatos(consulta)
                cnx.cerrarConexion()
            End If
            Exit Sub
        End If
        ' Any stored value other than 1 is shown as N/A in this prompt.
        Dim ok_mod As MsgBoxResult = MsgBox("El circuito ya esta probado con resultado " & IIf(circuito_pr = 1, "A", "N/A") & ", ¿Quiere modificarlo por " & seleccionado.Text & "?", MsgBoxStyle.YesNo, "Modificar Resultado P.H.")
        If ok_mod = MsgBoxResult.Yes Then
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            consulta = "UPDATE gstpr_calidad_circuitos SET prueba_realizada = " & resultado & " WHERE id_circuito = " & ComboBox35.SelectedValue
            cnx.manipuladorDatos(consulta)
            cnx.cerrarConexion()
        End If

    End Sub

    ''' <summary>
    ''' Moves the union of every selected grid row to the circuit and the two groupings chosen in
    ''' ComboBox35, ComboBox40 and ComboBox41, which are read once before the loop.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim consulta As String

        Dim circuito As Integer = ComboBox35.SelectedValue
        Dim agrupacion As Integer = ComboBox40.SelectedValue
        Dim pos_tramo As Integer = ComboBox41.SelectedValue

        For Each r As Object In DataGridView3.SelectedRows

            ' Column 5 of the grid holds the union id used as the update key.
            Dim id_revisar As Integer = DataGridView3.Rows(CInt(r.index)).Cells(5).Value

            ' The connection is opened and closed for each row rather than once for the batch.
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            consulta = "UPDATE gstpr_iso_union SET id_circuito = " & circuito & ", agrupacion_01 = " & agrupacion & ", agrupacion_02 = " & pos_tramo & " WHERE id_union = " & id_revisar
            cnx.manipuladorDatos(consulta)
            cnx.cerrarConexion()
        Next
    End Sub

    ''' <summary>
    ''' Reassigns the checked unions in Panel2 to the circuit and groupings from ComboBox38,
    ''' ComboBox25 and ComboBox24, keeping one connection open for the whole loop.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim circuito As Integer = ComboBox38.SelectedValue
        Dim agrupacion_01 As Integer = ComboBox25.SelectedValue
        Dim agrupacion_02 As Integer = ComboBox24.SelectedValue

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        For Each c As Control In Panel2.Controls
            If TypeOf c Is CheckBox Then
                Dim c_Ck As CheckBox = c
                If c_Ck.Name.Contains("union") And c_Ck.Checked Then
                    ' The name is split on underscores and the second token is the union id, so a
                    ' checkbox named union_37 updates id_union 37.
                    Dim id_union_select As Integer = Split(c_Ck.Name, "_")(1)
                    Dim consulta As String = "UPDATE gstpr_iso_union SET id_circuito = " & circuito & ", agrupacion_01 = " & agrupacion_01 & ", agrupacion_02 = " & agrupacion_02 & " WHERE id_union = " & id_union_select
                    cnx.manipuladorDatos(consulta)
                End If
            End If
        Next
        MsgBox("Las uniones indicadas se han cambiado de circuito", MsgBoxStyle.Information, "CAMBIO CIRCUITO REALIZADO")

        cnx.cerrarConexion()
        ' Redraws the circuit view so the moved unions show under their new circuit.
        Call dibujar_circuito()
    End Sub

    ''' <summary>
    ''' Assigns each checked result in Panel4 to the report selected in ComboBox65.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Dim id_resultado_ensayo As Integer
        For Each c As Control In Panel4.Controls
            If TypeOf c Is CheckBox Then
                Dim c_Ck As CheckBox = c
                If c_Ck.Name.Contains("union") And c_Ck.Checked Then
                    ' Here the fourth underscore token of the name is the result id, unlike
                    ' Panel2, where the second token is the union id.
                    id_resultado_ensayo = Split(c_Ck.Name, "_")(3)
                    Dim consulta As String = "UPDATE gstpr_calidad_resultados_ensayos SET id_informe = " & ComboBox65.SelectedValue & " WHERE id_resultado_Ensayo = " & id_resultado_ensayo
                    cnx.manipuladorDatos(consulta)
                End If
            End If
        Next
        MsgBox("Las uniones indicadas se han cambiado de informe", MsgBoxStyle.Information, "CAMBIO INFORME REALIZADO")
        cnx.cerrarConexion()
        ' Redraws the report view from the updated assignments.
        Call dibujar_informe()
    End Sub

    ''' <summary>
    ''' When the subject changes, this selects its generic work in ComboBox30 and reloads the
    ''' dependent combos.
    ''' </summary>
    Private Sub ComboBox23_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox23.SelectedIndexChanged
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Dim consulta As String = "SELECT o.obra_generica AS nombre, o.id_obra_generica AS codigo FROM gstpr_prod_obra_generica AS o
LEFT JOIN gstpr_prod_contrato_cliente AS c ON c.obra_generica=o.id_obra_generica
WHERE c.id_asunto = " & ComboBox23.SelectedValue

        lect = cnx.consulta(consulta)

        If Not lect.HasRows Then
            lect.Close()
        Else
            ' Each row sets the selection, so with several matching works the last one read stays
            ' selected.
            While lect.Read
                ComboBox30.SelectedValue = lect("codigo")
            End While
            lect.Close()
        End If

        cnx.cerrarConexion()

        Call cargar_remesas(ComboBox22, tabla) ' variable global2
        Call cargar_informe(ComboBox54, tabla15) ' variable global2

        ' The handler is detached while ComboBox39 is refilled so that loading it does not run its
        ' own selection logic, then it is attached again.
        RemoveHandler ComboBox39.SelectedIndexChanged, AddressOf ComboBox39_SelectedIndexChanged
        Call cargar_linea(ComboBox39, tabla4_2) ' variable global2
        AddHandler ComboBox39.SelectedIndexChanged, AddressOf ComboBox39_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Unchecks every checkbox in Panel1; other control types are left alone.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        For Each c As Control In Panel1.Controls
            If TypeOf c Is CheckBox Then
                Dim c_Ck As CheckBox = c
                c_Ck.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' After confirmation, saves a result for each row checked in Panel4; No and Cancel both leave
    ''' everything unchanged.
    ''' </summary>
    Private Sub Label159_Click(sender As Object, e As EventArgs) Handles Label159.Click
        Dim ok As MsgBoxResult = MsgBox("Ha comprobado los datos del informe", MsgBoxStyle.YesNoCancel, "GUARDAR INFORME")
        If ok = MsgBoxResult.Yes Then
            Dim decirle_cuantas As Integer = 0
            'ASIGNAR A CADA UNION SELECCIONADA UN VALOR A
            For Each c As Control In Panel4.Controls
                If TypeOf c Is CheckBox Then
                    Dim c_Ck As CheckBox = c
                    ' Rows are matched by position: the selection checkbox sits at X 46 and the
                    ' row's data checkbox at X 385 on the same Y.
                    If c_Ck.Checked And c_Ck.Location.X = 46 Then
                        'SI EL CHECK CONTROL ESTA CHECK & ESTA EN LA PRIMERA COLUMNA
                        'BUSCAR EN LA FILA DEL CHECK CONTROL, LOS OTROS DATOS
                        'RECOGER LA PLACA QUE HA INDICADO EN EL CONTROL TEXT BOX JUNTO A ESTE CHECK
                        'CALCULAR LA FECHA QUE DEBE LLEVAR LOS DATOS DEL RESULTADO CONSULTANDO EL TIPO DE ENSAYO QUE REALIZA
                        'ADICIONALMENTE DEBE DEVOLVER SI LA UNION DE INTERES PERTENCE A UNA LINEA O A UNA REMESA
                        For Each o As Control In Panel4.Controls
                            If TypeOf o Is CheckBox Then
                                Dim o_Ck As CheckBox = o
                                If o_Ck.Location.X = 385 And o_Ck.Location.Y = c_Ck.Location.Y Then
                                    ' The data checkbox name encodes the row: token 1 is the test
                                    ' type, 2 the union, 3 the result, 4 the user, 5 the
                                    ' modification date, 6 the released flag, 7 the batch line and
                                    ' 8 is read but not used.
                                    Dim tipo_ensayo As Integer = Split(o_Ck.Name, "_")(1)
                                    Dim informe As Integer = ComboBox54.SelectedValue
                                    Dim union As Integer = Split(o_Ck.Name, "_")(2)

                                    'ENCONTRADA UNION EN LA MISMA LINEA

                                    Dim placas As Integer
                                    ' Plates come from the TextBox named placas_ plus the union
                                    ' id; Val turns blank or non-numeric text into 0.
                                    For Each w As Control In Panel4.Controls
                                        If TypeOf w Is TextBox Then
                                            If w.Name = "placas_" & union Then
                                                placas = Val(w.Text)
                                            End If
                                        End If
                                    Next

                                    Dim insertar_resultado As Integer = Split(o_Ck.Name, "_")(3)
                                    Dim insertar_id_usuario_modif As Integer = Split(o_Ck.Name, "_")(4)
                                    Dim insertar_fecha_modificacion As Date = Split(o_Ck.Name, "_")(5)
                                    Dim insertar_liberado As Integer = Split(o_Ck.Name, "_")(6)
                                    Dim insertar_id_linea_remesa As Integer = Split(o_Ck.Name, "_")(7)
                                    Dim da_igual As String = Split(o_Ck.Name, "_")(8)

                                    ' A separate connection handles the inserts and updates, while
                                    ' cnx serves the reads in this block.
                                    Dim con As New Conexion
                                    If cnx.isOpen = False Then
                                        cnx.abrirConexion()
                                    End If
                                    ' Reads the test date of the batch linked to the report; with
                                    ' several rows the last one is kept, and with none the
                                    ' variable keeps Date's default value.
                                    Dim consulta_dimsio As String = "SELECT r.fecha_ensayo FROM gstpr_calidad_remesas AS r 
LEFT JOIN gstpr_iso_informe AS i ON i.id_remesa=r.id_remesa 
WHERE i.id_informe= " & informe
                                    lect = cnx.consulta(consulta_dimsio)
                                    Dim dimision_de_informe As Date
                                    While lect.Read
                                        dimision_de_informe = lect("fecha_ensayo")
                                    End While
                                    lect.Close()

                                    'COMPROBAR QUE UNION+TIPO DE ENSAYO NO ESTA INSERT ANTES EN BBDD
                                    consulta_dimsio = "SELECT r.id_resultado_ensayo, r.liberado, i.informe, e.nombre_ensayo, r.placas, r.id_revision_realizacion FROM gstpr_calidad_resultados_ensayos AS r
LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=r.id_informe
LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON e.id_ensayo=r.id_ensayo
WHERE r.id_union = " & union & " AND r.id_ensayo = " & tipo_ensayo & " AND r.liberado <> 1 ORDER BY r.id_revision_realizacion DESC"
                                    ' Loads earlier unreleased results for the same union and test
                                    ' type into the shared tabla42, highest revision first.
                                    Dim adaptador_ensderecho As New MySqlDataAdapter(consulta_dimsio, cnx.conexion)
                                    Me.tabla42.Clear()
                                    adaptador_ensderecho.Fill(Me.tabla42)


                                    ' With no earlier result, the dates are computed with -1 as
                                    ' the revision and the row is inserted without a revision
                                    ' number.
                                    If tabla42.Rows.Count = 0 Then
                                        Call calculo_de_fechas(union, -1, tipo_ensayo)   ' variables GLOBALES fecha_ensayo / fecha_soldado
                                        ' Refuses the insert when the welding date set by
                                        ' calculo_de_fechas is later than the batch test date.
                                        If fecha_soldado > dimision_de_informe Then
                                            MsgBox("El ensayo está realizando con anterioridad a la fecha de produccion, no se puede grabar este informe para esta union")
                                        Else

                                            If con.isOpen = False Then
                                                con.abrirConexion()
                                            End If
                                            consulta_dimsio = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa, placas) VALUES (" & tipo_ensayo & ", " & informe & ", " & union & ", " & insertar_resultado & ", " & insertar_id_usuario_modif & ", STR_TO_DATE('" & insertar_fecha_modificacion.ToShortDateString & "', '%d/%m/%Y'), " & insertar_liberado & ", " & insertar_id_linea_remesa & ", " & placas & ")"
                                            con.manipuladorDatos(consulta_dimsio)

                                            ' Each new result id is appended to the clicked
                                            ' label's Name as another underscore token.
                                            sender.Name = sender.Name & "_" & con.ultimo_id("gstpr_calidad_resultados_ensayos")

                                            ' Marks the batch line from token 7 as realizado once
                                            ' its result is stored.
                                            consulta_dimsio = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & insertar_id_linea_remesa
                                            con.manipuladorDatos(consulta_dimsio)
                                            con.cerrarConexion()
                                            decirle_cuantas += 1
                                        End If
                                    Else
                                        For Each fila In tabla42.Rows
                                            If con.isOpen = False Then
                                                con.abrirConexion()
                                            End If

                                            ' Stays 0 for test types other than 1 and 15, so those
                                            ' rows get revision 1.
                                            Dim id_revision_rea As Integer

                                            ' Test types 1 and 15 always get one plate and
                                            ' continue the revision chain. For example, a prior
                                            ' revision 2 is passed to calculo_de_fechas and the
                                            ' new row stores 3, while a NULL revision becomes 0,
                                            ' passes -1 and stores 1.
                                            If tipo_ensayo = 1 Or tipo_ensayo = 15 Then
                                                placas = 1
                                                id_revision_rea = IIf(IsDBNull(fila("id_revision_realizacion")), 0, fila("id_revision_realizacion"))
                                            Else
                                                ' For other test types, placas 0 is written to the
                                                ' database as Null.
                                                placas = 0
                                            End If

                                            Call calculo_de_fechas(union, IIf(id_revision_rea = 0, -1, id_revision_rea), tipo_ensayo)   ' variables GLOBALES fecha_ensayo / fecha_soldado
                                            If fecha_soldado > dimision_de_informe Then
                                                MsgBox("El ensayo está realizando con anterioridad a la fecha de produccion, no se puede grabar este informe para esta union")
                                                con.cerrarConexion()
                                            Else
                                                ' The day/month/year pattern given to STR_TO_DATE
                                                ' has to match the text that ToShortDateString
                                                ' produces for the modification date.
                                                consulta_dimsio = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa, placas, id_revision_realizacion) VALUES (" & tipo_ensayo & ", " & informe & ", " & union & ", " & insertar_resultado & ", " & insertar_id_usuario_modif & ", STR_TO_DATE('" & insertar_fecha_modificacion.ToShortDateString & "', '%d/%m/%Y'), " & insertar_liberado & ", " & insertar_id_linea_remesa & ", " & IIf(placas = 0, "Null", placas) & ", " & (id_revision_rea + 1) & ")"
                                                con.manipuladorDatos(consulta_dimsio)
                                                sender.Name = sender.Name & "_" & con.ultimo_id("gstpr_calidad_resultados_ensayos")

                                                consulta_dimsio = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & insertar_id_linea_remesa
                                                con.manipuladorDatos(consulta_dimsio)
                                                con.cerrarConexion()
                                                decirle_cuantas += 1
                                            End If
                                            ' One row is inserted, based on the unreleased result
                                            ' with the highest revision.
                                            Exit For
                                        Next
                                    End If
                                    ' Closes the reader and cnx once per matched row, after the
                                    ' write connection has finished.
                                    lect.Close()
                                    cnx.cerrarConexion()
                                End If
                            End If
                        Next
                        'ENCONTRADA UNION Y FECHA
                    End If
                End If
            Next
            ' The count includes only rows actually inserted, not those refused by the date check.
            MsgBox("Ha introducido " & decirle_cuantas & " resultados con valor A")
            ' Redraws the batch results so the newly saved results appear.
            dibujar_remesa_resultados_informes()
        End If
    End Sub

End Class
