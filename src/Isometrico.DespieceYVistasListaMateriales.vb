' Splits the materials of a list into pieces cut from standard-length bars and switches the list
' panel between its view, create and split modes. guardar_despiece reads each edited row of
' DataGridView12, checks that the requested pieces fit in the available bars, and writes the
' resulting pieces, whole bars and offcuts as rows of gstpr_prod_list_despiece. ComboBox45 holds
' the list element those rows belong to; the mode radio buttons rebind it from tabla53 for the
' list chosen in ComboBox44. Each database step opens the shared cnx connection if it is closed
' and closes it afterwards. The ComboBox46 handler copies a material's stored attributes into the
' form controls.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each grid row with a value in Nueva_pieza becomes one or more inserted rows. A row that
    ''' fails the capacity check stops the whole loop, but rows before it stay saved, because each
    ''' row's statements run and commit on their own.
    ''' </summary>
    Private Sub guardar_despiece()
        ' ComboBox45's value member is codigo, which is el.id_elementos_lista from the mode
        ' handler's query, so every inserted row is tied to that list element.
        Dim id_elemento_lista As Integer = ComboBox45.SelectedValue 'lista numero x, componente numero y
        Try
            For Each row2 In DataGridView12.Rows
                ' Rows with an empty Nueva_pieza are skipped. The numeric cells are parsed with
                ' the current culture, so a malformed value raises an exception that the Catch
                ' below reports.
                If Not row2.cells("Nueva_pieza").value = "" Then
                    Dim disponible As Decimal = Decimal.Parse(row2.cells("Nueva_pieza").value)
                    Dim pz_disp As Decimal = Decimal.Parse(row2.cells("Pz_Disp").value)
                    Dim longitud_estandar As Decimal = Decimal.Parse(row2.cells("Estandar").value)
                    Dim largo As Decimal = Decimal.Parse(row2.cells("largo").value)
                    ' Int truncates, so a 6000 bar and 1400 pieces give 4 pieces per bar. A largo
                    ' of 0 throws on the division, and a piece longer than the bar gives 0.
                    Dim piezas_por_barra As Integer = Int(longitud_estandar / largo)
                    Dim id_resto As Integer
                    ' A grid row with no id_despiece uses -1 as its marker. In that case the
                    ' inserts write Null for id_resto.
                    If IsDBNull(row2.cells("id_despiece").value) Then
                        id_resto = -1
                    Else
                        id_resto = Integer.Parse(row2.cells("id_despiece").value)
                    End If
                    ' Capacity check: 4 pieces per bar with 2 bars available allows up to 8, so
                    ' asking for 9 is refused. When piezas_por_barra is 0, any positive request is
                    ' refused here, which keeps the divisions below from reaching zero.
                    If piezas_por_barra * pz_disp < disponible Then
                        MsgBox("no se puede establecer la combinación seleccionada")
                        Exit Sub
                    End If

                    ' When the row comes from an earlier split, that source row's id_resto link is
                    ' cleared before the new rows are written.
                    If id_resto <> -1 Then
                        If cnx.isOpen = False Then
                            cnx.abrirConexion()
                        End If

                        Dim sql_despiece As String = "UPDATE gstpr_prod_list_despiece SET id_resto= Null WHERE id_despiece=" & id_resto
                        cnx.manipuladorDatos(sql_despiece)

                        cnx.cerrarConexion()
                    End If
                    ' The request needs more than one bar, so it is split into full bars, spare
                    ' whole bars and offcuts.
                    If disponible > piezas_por_barra Then
                        ' Bars left whole: with 3 bars, 4 pieces per bar and 9 requested, 9 / 4 =
                        ' 2.25 rounds to 2, leaving 1. Math.Round on a Decimal rounds halves to
                        ' even, so 10 / 4 = 2.5 also gives 2.
                        Dim entero As Integer = pz_disp - Math.Round(disponible / piezas_por_barra, 0)
                        ' Offcut left on every bar cut to piezas_por_barra pieces. For example, 6000 - 4 ×
                        ' 1400 = 400, and 6000 with 1500 pieces leaves 0.
                        Dim resto As Decimal = longitud_estandar - (piezas_por_barra * largo)
                        ' Total length used by the rounded number of bars plus one offcut.
                        ' Continuing the example: 2 × 4 × 1400 + 400 = 11600.
                        Dim cantidad_piezas_resto As Decimal = (Math.Round(disponible / piezas_por_barra, 0) * piezas_por_barra * largo) + resto

                        If cnx.isOpen = False Then
                            cnx.abrirConexion()
                        End If
                        ' Commas in the decimal text are swapped for dots so the SQL literal
                        ' parses whatever the culture's decimal separator is.
                        Dim sql_despiece As String = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, origen, id_resto, usuario, fecha_alta) VALUES" & vbCrLf &
                                "(" & id_elemento_lista & ", " & disponible.ToString.Replace(",", ".") & ", " & largo.ToString.Replace(",", ".") & ", Null, " & codigo_despiece & ", " & IIf(id_resto = -1, "Null", id_resto) & ", " & _auth_id & ", Now())"
                        cnx.manipuladorDatos(sql_despiece)
                        ' After each insert, the source row is flagged with pasa_a_despiece = 1.
                        ' With id_resto at -1, the WHERE clause matches an id_despiece of -1.
                        sql_despiece = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece=" & id_resto
                        cnx.manipuladorDatos(sql_despiece)
                        cnx.cerrarConexion()
                        ' Whole bars are written as a separate row at the full standard length,
                        ' and only if at least one bar is left uncut.
                        If entero > 0 Then
                            If cnx.isOpen = False Then
                                cnx.abrirConexion()
                            End If
                            sql_despiece = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES" & vbCrLf &
                                "(" & id_elemento_lista & ", " & entero.ToString.Replace(",", ".") & ", " & longitud_estandar.ToString.Replace(",", ".") & ", Null," & IIf(id_resto = -1, "Null", id_resto) & ", Null, " & _auth_id & ", Now())"
                            cnx.manipuladorDatos(sql_despiece)
                            sql_despiece = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece=" & id_resto
                            cnx.manipuladorDatos(sql_despiece)
                            cnx.cerrarConexion()
                        End If
                        ' Offcut rows are written only when the bar does not divide evenly. Their
                        ' count is the truncated bar count, Int(9 / 4) = 2 in the example.
                        If resto <> 0 Then
                            Dim piezas_resto As Integer = System.Convert.ToInt32(Int(disponible / piezas_por_barra))
                            If cnx.isOpen = False Then
                                cnx.abrirConexion()
                            End If
                            sql_despiece = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES" & vbCrLf &
                                        "(" & id_elemento_lista & ", " & piezas_resto.ToString.Replace(",", ".") & ", " & resto.ToString.Replace(",", ".") & ", Null, Null, " & IIf(id_resto = -1, "Null", id_resto) & ", Null, " & _auth_id & ", Now())"
                            cnx.manipuladorDatos(sql_despiece)
                            sql_despiece = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece=" & id_resto
                            cnx.manipuladorDatos(sql_despiece)
                            cnx.cerrarConexion()
                        End If

                        ' A single row with cantidad 1 records the combined length computed above.
                        If cantidad_piezas_resto <> 0 Then
                            If cnx.isOpen = False Then
                                cnx.abrirConexion()
                            End If
                            sql_despiece = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, origen, id_resto, usuario, pz_enteras, fecha_alta) VALUES" & vbCrLf &
                                "(" & id_elemento_lista & ", 1, " & cantidad_piezas_resto.ToString.Replace(",", ".") & ", Null, " & IIf(id_resto = -1, "Null", id_resto) & ", Null, " & _auth_id & ", Null, Now())"
                            cnx.manipuladorDatos(sql_despiece)
                            sql_despiece = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece=" & id_resto
                            cnx.manipuladorDatos(sql_despiece)
                            cnx.cerrarConexion()
                        End If

                    Else
                        ' The request fits in one bar. For example, 3 pieces of 1400 from 6000
                        ' leave 1800.
                        Dim resto As Decimal = longitud_estandar - (disponible * largo)
                        ' At most one offcut row comes from a single bar; resto2 is 0 when the cut
                        ' is exact.
                        Dim resto2 As Integer = IIf(resto = 0, 0, 1)
                        Dim entero2 As Integer = System.Convert.ToInt32(pz_disp - 1)
                        If cnx.isOpen = False Then
                            cnx.abrirConexion()
                        End If
                        Dim sql_despiece As String = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES" & vbCrLf &
                                    "(" & id_elemento_lista & ", " & disponible.ToString.Replace(",", ".") & ", " & largo.ToString.Replace(",", ".") & ", Null, Null, " & IIf(id_resto = -1, "Null", id_resto) & ", Null, " & _auth_id & ", Now())"
                        cnx.manipuladorDatos(sql_despiece)
                        sql_despiece = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece=" & id_resto
                        cnx.manipuladorDatos(sql_despiece)
                        If resto2 = 1 Then
                            sql_despiece = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES" & vbCrLf &
                                "(" & id_elemento_lista & ", " & resto2.ToString.Replace(",", ".") & ", " & resto.ToString.Replace(",", ".") & ", Null, Null, " & IIf(id_resto = -1, "Null", id_resto) & ", Null, " & _auth_id & ", Now())"
                            cnx.manipuladorDatos(sql_despiece)
                            sql_despiece = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece=" & id_resto
                            cnx.manipuladorDatos(sql_despiece)
                        End If
                        cnx.cerrarConexion()
                    End If
                End If

            Next
        Catch ex As Exception
            ' Any exception in the loop is shown here with the VB error number and message.
            ' Processing then stops for the remaining rows.
            MsgBox("Error numero: " & Err.Number & " " & ex.Message)
        Finally
            ' Closes the connection if an exception happened between an open and its matching
            ' close.
            If cnx.isOpen Then
                cnx.cerrarConexion()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills the detail controls from the material chosen in ComboBox46. A query with no rows
    ''' leaves the controls unchanged, and with several rows the last one wins.
    ''' </summary>
    Private Sub ComboBox46_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox46.SelectedIndexChanged
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        Dim mconsulta As String = "SELECT 
l.*
FROM gstpr_prod_list_material_cliente AS l
WHERE l.id_material = " & ComboBox46.SelectedValue
        ' The reader is stored in the shared lect field and must be closed before the connection
        ' is closed.
        lect = cnx.consulta(mconsulta)
        While lect.Read()
            Dim descripcion As String = IIf(IsDBNull(lect("descripcion")), "", lect("descripcion"))
            TextBox50.Text = descripcion
            ' A null foreign key maps to -1, and then the matching combo box keeps its current
            ' selection instead of being cleared.
            Dim id_material_solvirel As Integer = IIf(IsDBNull(lect("id_material_solvirel")), -1, lect("id_material_solvirel"))
            If id_material_solvirel <> -1 Then
                ComboBox51.SelectedValue = id_material_solvirel
            End If

            Dim id_tipo_union As Integer = IIf(IsDBNull(lect("id_tipo_union")), -1, lect("id_tipo_union"))
            If id_tipo_union <> -1 Then
                ComboBox66.SelectedValue = id_tipo_union
            End If

            Dim id_diametro As Integer = IIf(IsDBNull(lect("id_diametro")), -1, lect("id_diametro"))
            If id_diametro <> -1 Then
                ComboBox67.SelectedValue = id_diametro
            End If

            Dim id_schedule As Integer = IIf(IsDBNull(lect("id_schedule")), -1, lect("id_schedule"))
            If id_schedule <> -1 Then
                ComboBox60.SelectedValue = id_schedule
            End If

            Dim id_rating As Integer = IIf(IsDBNull(lect("id_rating")), -1, lect("id_rating"))
            If id_rating <> -1 Then
                ComboBox53.SelectedValue = id_rating
            End If

            Dim id_tipo_material As Integer = IIf(IsDBNull(lect("id_tipo_material")), -1, lect("id_tipo_material"))
            If id_tipo_material <> -1 Then
                ComboBox52.SelectedValue = id_tipo_material
            End If

            ' The unit of measure is matched by text, not by value, because it is read as a
            ' string.
            Dim id_unidad_medida As String = IIf(IsDBNull(lect("id_unidad_medida")), "", lect("id_unidad_medida"))
            If id_unidad_medida <> "" Then
                ComboBox48.Text = id_unidad_medida
            End If

            Dim tipo_pieza As String = IIf(IsDBNull(lect("tipo_pieza")), "", lect("tipo_pieza"))
            ' Sets the piece-type radio buttons: Chapa checks RadioButton43, Tuberia checks
            ' RadioButton35, and Accesorio checks RadioButton36. Any other value, null included,
            ' leaves them as they were.
            If tipo_pieza = "Chapa" Then
                RadioButton35.Checked = False
                RadioButton36.Checked = False
                RadioButton43.Checked = True
            ElseIf tipo_pieza = "Tuberia" Then
                RadioButton35.Checked = True
                RadioButton36.Checked = False
                RadioButton43.Checked = False
            ElseIf tipo_pieza = "Accesorio" Then
                RadioButton35.Checked = False
                RadioButton36.Checked = True
                RadioButton43.Checked = False
            End If

            TextBox7.Text = IIf(IsDBNull(lect("estandar")), "", lect("estandar"))
        End While
        lect.Close()
        cnx.cerrarConexion()
    End Sub
    ''' <summary>
    ''' One handler serves the three mode buttons and tells them apart by their Text. It fires for
    ''' the button being unchecked as well, but only the checked one acts.
    ''' </summary>
    Private Sub RadioButton45_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton45.CheckedChanged, RadioButton46.CheckedChanged, RadioButton47.CheckedChanged

        ' Detaching the handler keeps the rebinding of ComboBox45 below from firing its selection
        ' event part-way through. Every exit path re-attaches it, including the two early returns.
        RemoveHandler ComboBox45.SelectedIndexChanged, AddressOf ComboBox45_SelectedIndexChanged
        Dim radioSender As RadioButton = CType(sender, RadioButton)
        If radioSender.Text = "Ver Lista" Then
            If radioSender.Checked = True Then
                For Each ctl As Control In Panel13.Controls
                    If TypeOf ctl Is TextBox Then
                        Dim ctl2 As TextBox = CType(ctl, TextBox)
                        ' Only white or Control-coloured text boxes are toggled; text boxes with
                        ' any other background keep their state. View and create modes disable
                        ' them, and Despiece mode enables them.
                        If (ctl2.BackColor = Color.White) Or (ctl2.BackColor = SystemColors.Control) Then
                            ctl2.Enabled = False
                        End If
                    End If
                Next
                ' Viewing needs a list in ComboBox44, because its value is the @id_lista
                ' parameter.
                If ComboBox44.Text = "" Then
                    MsgBox("No hay lista seleccionada")
                    AddHandler ComboBox45.SelectedIndexChanged, AddressOf ComboBox45_SelectedIndexChanged
                    Exit Sub
                End If
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If

                ' The WHERE on el.id_lista drops any material with no matching list element, so
                ' the LEFT JOIN returns only that list's materials.
                Dim consulta As String = "SELECT el.id_elementos_lista AS codigo, CONCAT(mc.cod_material_cliente, ' - ', mc.descripcion) AS nombre FROM gstpr_prod_list_material_cliente AS mc
LEFT JOIN gstpr_prod_list_elementosdelalista AS el on el.id_material=mc.id_material
WHERE el.id_lista= @id_lista"
                Dim data As MySqlDataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
                data.SelectCommand.Parameters.AddWithValue("@id_lista", ComboBox44.SelectedValue)
                ' tabla53 is cleared before filling so rows from a previously shown list do not
                ' build up.
                tabla53.Clear()
                data.Fill(tabla53)
                ComboBox45.DataSource = tabla53
                ComboBox45.DisplayMember = "nombre"
                ComboBox45.ValueMember = "codigo"
                cnx.cerrarConexion()
                rellenar_tabla_lista_materiales()

            End If
        ElseIf radioSender.Text = "Crear lista" Then
            If radioSender.Checked = True Then
                For Each ctl As Control In Panel13.Controls
                    If TypeOf ctl Is TextBox Then
                        Dim ctl2 As TextBox = CType(ctl, TextBox)
                        If (ctl2.BackColor = Color.White) Or (ctl2.BackColor = SystemColors.Control) Then
                            ctl2.Enabled = False
                        End If
                    End If
                Next
                ' Create mode skips the list-selected check and rebinds ComboBox45 through
                ' cargar_materiales_lista with the same tabla53.
                cargar_materiales_lista(ComboBox45, tabla53)
                rellenar_tabla_lista_materiales()
            End If
        ElseIf radioSender.Text = "Despiece" Then
            If radioSender.Checked = True Then
                For Each ctl As Control In Panel13.Controls
                    If TypeOf ctl Is TextBox Then
                        Dim ctl2 As TextBox = CType(ctl, TextBox)
                        If (ctl2.BackColor = Color.White) Or (ctl2.BackColor = SystemColors.Control) Then
                            ctl2.Enabled = True
                        End If
                    End If
                Next
                If ComboBox44.Text = "" Then
                    MsgBox("No hay lista seleccionada")
                    AddHandler ComboBox45.SelectedIndexChanged, AddressOf ComboBox45_SelectedIndexChanged
                    Exit Sub
                End If
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If

                ' Same element query as view mode, so ComboBox45 values stay id_elementos_lista,
                ' which guardar_despiece relies on. Afterwards the grid is filled by the
                ' split-specific routine.
                Dim consulta As String = "SELECT el.id_elementos_lista AS codigo, CONCAT(mc.cod_material_cliente, ' - ', mc.descripcion) AS nombre FROM gstpr_prod_list_material_cliente AS mc
LEFT JOIN gstpr_prod_list_elementosdelalista AS el on el.id_material=mc.id_material
WHERE el.id_lista= @id_lista"
                Dim data As MySqlDataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
                data.SelectCommand.Parameters.AddWithValue("@id_lista", ComboBox44.SelectedValue)
                tabla53.Clear()
                data.Fill(tabla53)
                ComboBox45.DataSource = tabla53
                ComboBox45.DisplayMember = "nombre"
                ComboBox45.ValueMember = "codigo"
                cnx.cerrarConexion()
                rellenar_tabla_lista_materiales_por_desglose()
            End If
        End If
        AddHandler ComboBox45.SelectedIndexChanged, AddressOf ComboBox45_SelectedIndexChanged
    End Sub

    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        guardar_despiece()
    End Sub

    ''' <summary>
    ''' Double-clicking the group unchecks all of its radio buttons. This gives a no-choice state
    ''' that clicking a radio button alone cannot reach.
    ''' </summary>
    Private Sub groupbox40_DoubleClick(sender As Object, e As EventArgs) Handles GroupBox40.DoubleClick
        For Each ctl As Control In GroupBox40.Controls
            If TypeOf ctl Is RadioButton Then
                CType(ctl, RadioButton).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets RadioButton44 be cleared by a double-click, since a single click can only check it.
    ''' </summary>
    Private Sub RadioButton44_DoubleClick(sender As Object, e As EventArgs) Handles RadioButton44.DoubleClick
        RadioButton44.Checked = False
    End Sub

End Class
