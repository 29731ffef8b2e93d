' Part of the form that handles test reports, shipments and welding book export. Choosing a
' shipment or a report reads its dates and laboratory into the date pickers and laboratory combos.
' Ticking CheckBox4 finds or creates a provisional report named after the subject and selects it
' in ComboBox54. Button12 redraws Panel4 as a read-only list of that report's results, and
' Button27 builds a filter and file name and passes them to Exportar.imprimir. Every handler opens
' the shared cnx connection if needed and closes it before it returns.
Imports System.Net.Mail
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the report called "Provisional " plus the subject text, and inserts it first if no
    ''' row has that name, so the report id is known either way. The lookup and insert run whether
    ''' the box was ticked or unticked; only the final step depends on Checked.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        Dim _asunto As String = "Provisional " + ComboBox23.Text
        ' Backslashes and single quotes are doubled so the name can sit inside a quoted SQL
        ' literal, and the lookup and the insert both use this value so they match, e.g.
        ' "Provisional A'B" is written as 'Provisional A''B'.
        Dim asunto_sql As String = _asunto.Replace("\", "\\").Replace("'", "''")
        Dim _id_informe As Integer
        Dim _fecha As Date

        Dim consulta As String
        _fecha = DateTimePicker6.Value
        Dim db_cal As New Conexion
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        consulta = "SELECT id_informe FROM gstpr_iso_informe WHERE informe= '" + asunto_sql + "'"
        lect = cnx.consulta(consulta)
        If Not lect.HasRows Then
            lect.Close()
            ' The insert goes through a second connection, db_cal, while cnx is still open, and
            ' ultimo_id is read on db_cal before it is closed.
            If Not db_cal.isOpen Then
                db_cal.abrirConexion()
            End If
            Dim insert As String
            insert = "INSERT INTO gstpr_iso_informe (id_remesa, id_laboratorio, informe, fecha, asunto, obra_generica) VALUES " & vbCrLf &
                "(" & ComboBox22.SelectedValue & ", " & ComboBox29.SelectedValue & ", '" & asunto_sql & "', STR_TO_DATE('" & _fecha.ToShortDateString & "', '%d/%m/%Y'), " & ComboBox23.SelectedValue & ", " & ComboBox30.SelectedValue & ")"
            db_cal.manipuladorDatos(insert)
            _id_informe = db_cal.ultimo_id("gstpr_iso_informe")
            db_cal.cerrarConexion()
        Else
            ' If several reports share the name, the id of the last row read is kept.
            While lect.Read
                _id_informe = lect("id_informe")
            End While
            lect.Close()
        End If
        cnx.cerrarConexion()
        ' Selecting the id in ComboBox54 raises its SelectedIndexChanged when the selection
        ' changes, which reloads the report's date and laboratory.
        If CheckBox4.Checked = True Then
            ComboBox54.SelectedValue = _id_informe
        Else
            ComboBox54.ResetText()
        End If
    End Sub

    Private Sub ComboBox22_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox22.SelectedIndexChanged
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim consulta As String
        ' When no shipment is selected the query uses id -1 instead, so the SQL text stays valid.
        consulta = "SELECT * FROM gstpr_calidad_remesas WHERE id_remesa= " & IIf(IsNothing(ComboBox22.SelectedValue), -1, ComboBox22.SelectedValue)
        lect = cnx.consulta(consulta)
        Dim fecha_aviso As Date
        Dim fecha_ensayo As Date
        Dim laboratorio As Integer
        ' If several rows come back, the last one wins. A null laboratory becomes 1, and no rows
        ' at all leave laboratorio at 0.
        While lect.Read
            If Not IsDBNull(lect("fecha_aviso")) Then fecha_aviso = lect("fecha_aviso")
            If Not IsDBNull(lect("fecha_ensayo")) Then fecha_ensayo = lect("fecha_ensayo")
            laboratorio = IIf(IsDBNull(lect("id_laboratorio")), 1, lect("id_laboratorio"))
        End While
        lect.Close()
        cnx.cerrarConexion()
        ' Date.MinValue means the column was null or no row was read, and the picker then keeps
        ' its current date.
        If fecha_aviso <> Date.MinValue Then DateTimePicker9.Value = fecha_aviso
        If fecha_ensayo <> Date.MinValue Then DateTimePicker7.Value = fecha_ensayo
        ComboBox21.SelectedValue = laboratorio
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        ' Built from the class-level _asunto, _auth_id and id_cliente fields, not from the combos
        ' read below.
        Dim correo As New Exportar(_asunto, _auth_id, id_cliente)
        ' r is the checked radio in GroupBox45 and selects Normal or reduced output. t is the
        ' checked radio in GroupBox19, and the words in its control name choose the scope.
        Dim r As RadioButton = GroupBox45.Controls.OfType(Of RadioButton).FirstOrDefault(Function(b) b.Checked = True)
        Dim t As RadioButton = GroupBox19.Controls.OfType(Of RadioButton).FirstOrDefault(Function(b) b.Checked = True)
        If IsNothing(t) Then
            MsgBox("Elija el WeldingBook que quiere imprimir")
            Exit Sub
        Else
            ' In Normal mode the scope follows t, e.g. a circuit radio with ComboBox26 value 7
            ' gives "u.id_circuito = 7" and the file name "asunto_" + subject + "circuito_" +
            ' circuit. Reduced mode always filters by the isometric in ComboBox1. If t's name
            ' holds none of the three words, the fields keep their earlier values.
            If r.Text = "Normal" Then
                _id_imprimir_Normal_Reducido = "Normal"
                If t.Name.Contains("isometrico") Then
                    _id_imprimir = "i.id_isometrico = " & ComboBox1.SelectedValue
                    _id_imprimir_nombre_archivo = "asunto_" + ComboBox23.Text + "isometrico_" + ComboBox1.Text
                ElseIf t.Name.Contains("circuito") Then
                    _id_imprimir = "u.id_circuito = " & ComboBox26.SelectedValue
                    _id_imprimir_nombre_archivo = "asunto_" + ComboBox23.Text + "circuito_" + ComboBox26.Text
                ElseIf t.Name.Contains("asunto") Then
                    _id_imprimir = "i.id_asunto = " & ComboBox23.SelectedValue
                    _id_imprimir_nombre_archivo = "asunto_" + ComboBox23.Text
                End If
            Else
                _id_imprimir_Normal_Reducido = "Reducido"
                _id_imprimir = "i.id_isometrico = " & ComboBox1.SelectedValue
                _id_imprimir_nombre_archivo = "asunto_" + ComboBox23.Text + "isometrico_" + ComboBox1.Text
            End If
        End If

        ' Mode 0 means Normal and 1 means reduced, and the message below repeats the same choice
        ' when it names the file.
        correo.imprimir(IIf(r.Text = "Normal", 0, 1), _id_imprimir, _id_imprimir_nombre_archivo, ComboBox1.Text)
        If r.Text = "Normal" Then
            MsgBox("El WeldingBook ya está disponible en mis documentos con el nombre Welding Book- Bilingue_" & _id_imprimir_nombre_archivo & ".xlsx")
        Else
            MsgBox("El WeldingBook ya está disponible en mis documentos con el nombre Welding Book- Bilingue_reducido_" & _id_imprimir_nombre_archivo & ".xlsx")
        End If

    End Sub
    ''' <summary>
    ''' Loads the selected report's date and laboratory. Here a null laboratory becomes -1, whereas
    ''' the shipment handler uses 1.
    ''' </summary>
    Private Sub ComboBox54_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox54.SelectedIndexChanged
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim consulta As String
        consulta = "SELECT * FROM gstpr_iso_informe WHERE id_informe= " & IIf(IsNothing(ComboBox54.SelectedValue), -1, ComboBox54.SelectedValue)
        lect = cnx.consulta(consulta)
        Dim _fecha As Date
        Dim laboratorio As Integer
        While lect.Read
            If Not IsDBNull(lect("fecha")) Then _fecha = lect("fecha")
            laboratorio = IIf(IsDBNull(lect("id_laboratorio")), -1, lect("id_laboratorio"))
        End While
        lect.Close()
        cnx.cerrarConexion()
        If _fecha <> Date.MinValue Then DateTimePicker6.Value = _fecha
        ComboBox29.SelectedValue = laboratorio
    End Sub

    Private Sub Button12_Click_1(sender As Object, e As EventArgs) Handles Button12.Click
        ' The tab is switched before drawing so the user lands on the page that holds Panel4.
        TabControl2.SelectedTab = TabPage8
        dibujar_informe()
    End Sub
    Private Sub dibujar_informe()
        Panel4.VerticalScroll.Visible = True
        ' The old controls are copied to an array, cleared, then disposed, because Clear only
        ' detaches them and the collection must not change while it is being enumerated.
        Dim anteriores As Control() = Panel4.Controls.Cast(Of Control)().ToArray()
        Panel4.Controls.Clear()
        For Each c As Control In anteriores
            c.Dispose()
        Next
        Dim inf As Integer
        inf = ComboBox54.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim consulta As String
        ' Grouping by re.id_union gives one row per union in the report, and GROUP_CONCAT packs
        ' all of its Resultado and Sector values as comma-separated lists. The other columns come
        ' from a single row of each group. The ordering by test order, isometric and union is what
        ' lets the loop below emit each header only when its key changes.
        consulta = "SELECT
	re.id_ensayo,
	m.material,
	te.orden,
	te.nombre_ensayo,
	i.id_isometrico,
	u.id_union,
	u.id_tipo_union,
	cr.cod_repeticion,
	i.cod_isometrico,
	u.cod_union,
	t.tipo_union,
	d.diametro_pulgadas,
	rr.cod_repeticion AS id_cod_repeticion,
	re.id_resultado_ensayo,
	inf.fecha,
	d.placas,
	GROUP_CONCAT(re.Resultado) AS Resultado,
	GROUP_CONCAT(re.Sector) AS Sector
FROM
	gstpr_calidad_resultados_ensayos AS re
	LEFT JOIN gstpr_iso_informe AS inf ON inf.id_informe = re.id_informe
	LEFT JOIN gstpr_iso_union AS u ON u.id_union = re.id_union
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
	LEFT JOIN gstpr_iso_material AS m ON m.id_material = u.id_material
	LEFT JOIN gstpr_calidad_tipos_ensayos AS te ON te.id_ensayo = re.id_ensayo
	LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro = u.id_diametro
	LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union = u.id_union
	LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion = rr.cod_repeticion 
WHERE
	re.id_informe = " + inf.ToString + " 
GROUP BY
	re.id_union 
ORDER BY
	te.orden,
	i.id_isometrico,
	u.id_union"

        Dim tb As New MySqlDataAdapter(consulta, cnx.conexion)
        ' The table is cleared before Fill so repeated draws do not pile up rows.
        tabla44.Clear()
        tb.Fill(tabla44)

        ' y is the running top position: each test header, isometric header and row advances it by
        ' 30 pixels.
        Dim y As Integer = 16
        Dim orden_encontrado, id_isometrico_encontrado, id_union_encontrado As Integer
        orden_encontrado = -1
        id_isometrico_encontrado = -1
        id_union_encontrado = -1
        Dim n_ot As CheckBox = New CheckBox
        For Each fila As Object In tabla44.Rows
            Dim dnde_ensayo As String = ""
            Dim nombre_ensayo As String = fila("nombre_ensayo")
            Dim orden As Integer = fila("orden")
            ' A blue header label is added whenever the test order changes from the previous row.
            If orden <> orden_encontrado Then
                Dim circ_lab As New Label
                circ_lab.Name = "ensayo_resultado_" & fila("orden")
                circ_lab.Text = nombre_ensayo
                circ_lab.Height = 20
                circ_lab.BackColor = Color.Blue
                circ_lab.ForeColor = Color.White
                circ_lab.Location = New Point(16, y)
                circ_lab.Visible = True
                Panel4.Controls.Add(circ_lab)
                y = y + 30
                orden_encontrado = orden
            End If
            Dim id_isometrico As Integer
            ' The isometric id and the order are joined as text and then converted, so the same
            ' isometric under another test gets a new header, e.g. isometric 12 with order 3 gives
            ' 123.
            id_isometrico = (fila("id_isometrico") & fila("orden"))
            If id_isometrico <> id_isometrico_encontrado Then
                Dim circckbox As CheckBox
                circckbox = New CheckBox
                circckbox.Name = "circckbox_" & fila("id_isometrico") & "_iso_Panel4"
                circckbox.Text = fila("cod_isometrico")
                circckbox.Height = 20
                circckbox.Width = 250
                circckbox.Location = New Point(16, y)
                circckbox.Visible = True
                ' The isometric checkbox gets a Click handler, unlike the other checkboxes in the
                ' panel.
                AddHandler circckbox.Click, AddressOf seleccionar_uniones_del_isometrico_panel4
                Panel4.Controls.Add(circckbox)
                y = y + 30
                id_isometrico_encontrado = id_isometrico
            End If
            Dim id_union As Integer
            id_union = fila("id_union")
            If id_union <> id_union_encontrado Then
                Dim numero_ensayos As Integer = 1
                ' A second query per union reads every liberado flag for that union in this
                ' report. numero_ensayos starts at 1 and drops to 0 if any flag is 0, e.g. flags
                ' 1,0,1 give 0.
                Dim consulta2 As String = "SELECT liberado FROM gstpr_calidad_resultados_ensayos WHERE id_union = " & id_union & " AND id_informe= " + inf.ToString
                Dim ta As New MySqlDataAdapter(consulta2, cnx.conexion)
                tabla46.Clear()
                ta.Fill(tabla46)

                For Each fila2 As Object In tabla46.Rows
                    If fila2("liberado") = 0 Then
                        numero_ensayos = 0
                    End If
                Next


                Dim cir_union As New CheckBox
                ' The checkbox name carries the union, result and isometric ids separated by
                ' underscores, and the text shows type, code, repetition, diameter and material.
                cir_union.Name = "circckbox_" & fila("id_union") & "_union_" & fila("id_resultado_ensayo") & "_" & fila("id_isometrico")
                cir_union.Text = fila("tipo_union") & " - " & fila("cod_union") & fila("cod_repeticion") & " -Ø " & fila("diametro_pulgadas") & " - " & fila("material")
                cir_union.Height = 20
                cir_union.Width = 150
                cir_union.Location = New Point(46, y)
                cir_union.Visible = True

                AddHandler cir_union.Click, AddressOf datos_union
                Panel4.Controls.Add(cir_union)

                Dim check_aceptado As New CheckBox
                Dim fe_ensayo As Date
                fe_ensayo = fila("fecha")
                ' The A and N/A boxes are disabled and only display the outcome: A is ticked when
                ' numero_ensayos is 1, N/A otherwise. Their names encode test, union, a 1/0 flag,
                ' user, date, result and union code.
                check_aceptado.Name = "aceptado_" & fila("id_ensayo") & "_" & fila("id_union") & "_1_" & _auth_id & "_" & fe_ensayo & "_1_" & fila("id_resultado_ensayo") & "_" & fila("cod_union")
                check_aceptado.Text = "A"
                check_aceptado.Height = 20
                check_aceptado.Width = 50
                check_aceptado.Location = New Point(385, y)
                check_aceptado.Visible = True
                check_aceptado.Enabled = False

                If numero_ensayos = 1 Then
                    check_aceptado.Checked = True
                Else
                    check_aceptado.Checked = False
                End If

                Panel4.Controls.Add(check_aceptado)

                Dim check_no_aceptado As New CheckBox
                check_no_aceptado.Name = "NOaceptado_" & fila("id_ensayo") & "_" & fila("id_union") & "_0_" & _auth_id & "_" & fe_ensayo & "_1_" & fila("id_resultado_ensayo") & "_" & fila("cod_union")
                Dim n_oaceptado As String = check_no_aceptado.Name
                check_no_aceptado.Text = "N/A"
                check_no_aceptado.Height = 20
                check_no_aceptado.Width = 60
                check_no_aceptado.Location = New Point(445, y)
                check_no_aceptado.Visible = True
                check_no_aceptado.Enabled = False

                If numero_ensayos = 1 Then
                    check_no_aceptado.Checked = False
                Else
                    check_no_aceptado.Checked = True
                End If

                Panel4.Controls.Add(check_no_aceptado)

                ' Results are mapped as 0 to (N/A), 1 to (A) and 2 to (RF), then paired with
                ' sectors by position. Resultado "1,0" with Sector "S1,S2" gives "     S1(A)
                ' S2(N/A)". Other result values add nothing, which moves later results up by one
                ' place.
                If Not IsDBNull(fila("Sector")) Then
                    Dim label_Ensayo As New Label
                    label_Ensayo.Name = "etiqueta_" & n_oaceptado
                    For i = 0 To UBound(Split(fila("Resultado"), ","))
                        If Split(fila("Resultado"), ",")(i) = 0 Then
                            dnde_ensayo += "(N/A),"
                        ElseIf Split(fila("Resultado"), ",")(i) = 1 Then
                            dnde_ensayo += "(A),"
                        ElseIf Split(fila("Resultado"), ",")(i) = 2 Then
                            dnde_ensayo += "(RF),"
                        End If
                    Next

                    Dim resultados_sector() As String = Split(dnde_ensayo, ",")
                    For h = 0 To UBound(Split(fila("Sector"), ","))
                        ' The If guard leaves a sector without a result when sectors outnumber
                        ' results.
                        label_Ensayo.Text += "     " & (Split(fila("Sector"), ",")(h)) & If(h <= UBound(resultados_sector), resultados_sector(h), "")
                    Next
                    label_Ensayo.Location = New Point(545, y)
                    label_Ensayo.Size = New Size(450, 15)
                    label_Ensayo.Visible = True

                    Panel4.Controls.Add(label_Ensayo)
                End If

                id_union_encontrado = id_union
            End If

            y = y + 30
        Next
        lect.Close()
        ' The adapters above ran on cnx.conexion, which was opened at the start of the method and
        ' is closed here.
        cnx.cerrarConexion()

    End Sub
End Class
