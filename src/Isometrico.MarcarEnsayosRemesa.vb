' Builds a grid of checkboxes in Panel3 for the joints of the selected isometric, with one
' checkbox per test type, and colours each one by how that test stands against the remesa chosen
' in ComboBox23. Double-clicking a column header label ticks every cyan box in that column. The
' button handler then writes the ticked, enabled boxes into the general remesa from ComboBox22.
' The grid must be built by marcar_uniones_remesa first, because the transfer reads each test's id
' back out of the checkbox names. The methods share cnx, lect, tabla39, tabla39_1 and
' activar_ubicacion.
Imports MySqlConnector
Partial Public Class Isometrico
    Inherits Form

    Private Sub marcar_uniones_remesa()

        ' If no radio button in GroupBox10 is checked, rbutonUbicacion is Nothing.
        rbutonUbicacion = GroupBox10.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim ubicacion As Integer
        Dim condicion As String
        Dim sql As String
        ' An activar_ubicacion of 0 means no work-zone filter is applied. Any other value looks up
        ' the checked radio button's text to get its zone id.
        If activar_ubicacion = 0 Then
            condicion = ""
            Label153.Text = "Desglose Isometrico"
        Else
            Label153.Text = "Desglose Isometrico " & rbutonUbicacion.Text

            If Not cnx.isOpen() Then cnx.abrirConexion()
            sql = "SELECT id_zona_trabajo AS codigo FROM gstpr_iso_zonas_trabajo WHERE zona_trabajo = '" & MySqlHelper.EscapeString(rbutonUbicacion.Text) & "'"
            lect = cnx.consulta(sql)
            ' If several rows match, the last one wins. If no row matches, ubicacion stays 0 and
            ' the filter becomes id_zona_trabajo = 0.
            While lect.Read
                ubicacion = lect("codigo")
            End While
            lect.Close()
            cnx.cerrarConexion()
            condicion = " AND u.id_zona_trabajo = " & ubicacion

        End If
        ' The remesa name is the ComboBox23 text with "requerido " in front, so "A1" becomes
        ' "requerido A1". If no remesa matches, id_remesa stays 0.
        Dim remesa As String = "requerido " & ComboBox23.Text
        If Not cnx.isOpen() Then cnx.abrirConexion()
        sql = "SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa= '" & MySqlHelper.EscapeString(remesa) & "'"
        Dim id_remesa As Integer
        lect = cnx.consulta(sql)
        While lect.Read
            id_remesa = lect("id_remesa")
        End While
        lect.Close()
        cnx.cerrarConexion()


        Panel3.VerticalScroll.Visible = True
        ' Disposing a control removes it from Panel3.Controls, so the loop keeps taking index 0
        ' until the panel is empty.
        While Panel3.Controls.Count > 0
            Panel3.Controls(0).Dispose()
        End While
        Panel3.Controls.Clear()
        Dim id_isometrico As Integer = ComboBox1.SelectedValue
        If Not cnx.isOpen() Then cnx.abrirConexion()
        ' orden1 gives the joint code a sort key. "12.3" becomes "12", a purely numeric code is
        ' converted to a number, and a code starting with a non-digit gets "1000_" in front. The
        ' key is then cast to an integer for the ORDER BY.
        sql = "SELECT i.id_isometrico, u.id_union, u.id_tipo_union, rr.id_repeticion, i.cod_isometrico, u.cod_union, t.tipo_union, d.diametro_pulgadas, cr.cod_repeticion,
IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1
FROM gstpr_iso_isometricos AS i
LEFT JOIN gstpr_iso_union AS u ON u.id_isometrico=i.id_isometrico
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=rr.cod_repeticion
WHERE u.fecha_eliminar IS NULL AND u.id_isometrico= " & id_isometrico & condicion & " ORDER BY i.id_isometrico, CAST(orden1 as INT)ASC, u.id_union"

        Dim cmd As New MySqlDataAdapter(sql, cnx.conexion)

        tabla39.Clear()
        cmd.Fill(tabla39)
        cnx.cerrarConexion()

        ' y is the vertical cursor. Each isometric header and each joint row moves it down 30
        ' pixels.
        Dim y As Integer = 16
        Dim iso As Integer = -1
        Dim union As Integer = -1
        Dim CheckedListBox1 As New CheckBox
        For Each row In tabla39.Rows

            id_isometrico = row("id_isometrico")

            ' Rows are ordered by isometric, so a header checkbox is added only when the id
            ' changes. Because the WHERE filters on a single isometric, only one header appears.
            If id_isometrico <> iso Then
                Dim CheckI As New CheckBox

                CheckI.Name = "remesaiso_" & row("id_isometrico") & "_iso_Panel3"
                CheckI.Text = row("cod_isometrico")
                CheckI.Height = 20
                CheckI.Width = 250
                CheckI.Location = New Point(16, y)
                CheckI.Visible = True

                AddHandler CheckI.Click, AddressOf seleccionar_uniones_del_isometrico_panel3
                Panel3.Controls.Add(CheckI)
                y += 30
                iso = id_isometrico
            End If

            If Not cnx.isOpen() Then cnx.abrirConexion()
            Dim id_union As Integer = row("id_union")
            ' For each test type with orden below 12, this returns the newest (highest id)
            ' non-deleted remesa data row for the joint. A test type with no data comes back with
            ' nulls.
            sql = "SELECT
	t.orden,
	dr.id_ensayo_union,
    dr.requerida,
    dr.realizado,
    dr.remesa
    FROM
	gstpr_calidad_tipos_ensayos AS t
	LEFT JOIN (
	SELECT
		MAX( d.id_ensayo_union ) AS id_ensayo_union,
		d.id_tipo_ensayo 
	FROM
		gstpr_calidad_datos_remesa AS d 
	WHERE
		d.fecha_eliminacion IS NULL AND d.id_union = " & id_union & " GROUP BY
		d.id_union,
		d.id_tipo_ensayo 
	) AS s ON s.id_tipo_ensayo = t.id_ensayo
	LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.id_ensayo_union = s.id_ensayo_union 
	WHERE
	t.orden < 12 
    ORDER BY
	t.orden ASC"

            Dim cmd2 As New MySqlDataAdapter(sql, cnx.conexion)

            tabla39_1.Clear()
            cmd2.Fill(tabla39_1)

            cnx.cerrarConexion()

            Dim CheckU As New CheckBox
            ' The repetition join can return several consecutive rows for the same id_union. Only
            ' the first of them creates a joint row, so only the first repetition code is shown.
            If id_union <> union Then
                Dim CheckU1 As New CheckBox
                CheckU1.Name = "remesauni_" & row("id_union") & "_union_" & id_isometrico
                CheckU1.Text = row("tipo_union") & " - " & row("cod_union") & row("cod_repeticion") & " -Ø " & row("diametro_pulgadas")
                CheckU1.Height = 20
                CheckU1.Width = 150
                CheckU1.Location = New Point(46, y)
                CheckU1.Visible = True
                CheckU1.Enabled = True
                AddHandler CheckU1.Click, AddressOf datos_union

                Panel3.Controls.Add(CheckU1)
                CheckU = CheckU1
                y += 30
                union = id_union

                If tabla39_1.Rows.Count <> Nothing Then
                    For Each row2 In tabla39_1.Rows
                        Dim chk_ensayo As New CheckBox
                        ' The name has the form
                        ' remesauni_{union}_union_{iso}_{orden}_{id_ensayo_union}. Split on "_",
                        ' index 5 holds id_ensayo_union, and pasar_remesa_genrica_a_laboratorio
                        ' reads that index. A null id leaves index 5 empty.
                        chk_ensayo.Name = CheckU.Name & "_" & row2("orden") & "_" & row2("id_ensayo_union")
                        chk_ensayo.Height = 14
                        chk_ensayo.Width = 13
                        ' Each test column sits at 260 + orden × 80 pixels, so orden 0 is at 260
                        ' and orden 1 is at 340.
                        chk_ensayo.Location = New Point(260 + (row2("orden") * 80), CheckU.Location.Y)
                        chk_ensayo.Visible = True
                        chk_ensayo.FlatStyle = FlatStyle.Flat

                        ' Yellow and disabled means the test is assigned to another remesa and not
                        ' yet done. Yellow, checked and disabled means it is required and done.
                        ' Cyan and enabled means it is required and pending. Anything else,
                        ' including a test with no data, is red and disabled. A null remesa counts
                        ' as the current one.
                        If Not IIf(IsDBNull(row2("remesa")), id_remesa, row2("remesa")) = id_remesa And IsDBNull(row2("realizado")) Then
                            chk_ensayo.BackColor = Color.Yellow
                            chk_ensayo.Enabled = False
                        ElseIf IIf(IsDBNull(row2("requerida")), 0, row2("requerida")) = 1 And IIf(IsDBNull(row2("realizado")), 0, row2("realizado")) = 1 Then
                            chk_ensayo.BackColor = Color.Yellow
                            chk_ensayo.Checked = True
                            chk_ensayo.Enabled = False
                        ElseIf IIf(IsDBNull(row2("requerida")), 0, row2("requerida")) = 1 And IsDBNull(row2("realizado")) Then
                            chk_ensayo.BackColor = Color.Cyan
                        Else
                            chk_ensayo.BackColor = Color.Red
                            chk_ensayo.Enabled = False
                        End If

                        Panel3.Controls.Add(chk_ensayo)

                    Next row2
                End If

            End If

        Next row

        ' After the grid is built, every location radio button is cleared and activar_ubicacion
        ' returns to 0. The next build is therefore unfiltered unless a zone is chosen again.
        For Each c As Control In GroupBox10.Controls
            If TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = False
                activar_ubicacion = 0
            End If
        Next c
    End Sub

    Private Sub Label152_Click(sender As Label, e As EventArgs) Handles Label139.DoubleClick, Label140.DoubleClick, Label152.DoubleClick, Label151.DoubleClick, Label141.DoubleClick, Label150.DoubleClick, Label149.DoubleClick, Label142.DoubleClick, Label145.DoubleClick, Label144.DoubleClick, Label143.DoubleClick

        ' A checkbox belongs to the clicked label's column when its X lies strictly between the
        ' label's X minus 50 and the label's X. Only cyan boxes are ticked; disabled ones are left
        ' alone.
        Dim columna As Integer = sender.Location.X
        For Each m As Control In Panel3.Controls
            If TypeOf (m) Is CheckBox Then
                If columna - 50 < CType(m, CheckBox).Location.X And CType(m, CheckBox).Location.X < columna And CType(m, CheckBox).BackColor = Color.Cyan Then
                    CType(m, CheckBox).Checked = True
                End If
            End If
        Next m
    End Sub
    Private Sub pasar_remesa_genrica_a_laboratorio()

        ' If the remesa id is not found, fecha_ensayo keeps the default Date value.
        Dim id_remesa_general As String = ComboBox22.SelectedValue
        Dim usuario As Long = _auth_id

        If Not cnx.isOpen() Then cnx.abrirConexion()
        Dim sql As String = "SELECT fecha_ensayo FROM gstpr_calidad_remesas WHERE id_remesa= '" & MySqlHelper.EscapeString(id_remesa_general) & "'"
        Dim fecha_ensayo As Date

        lect = cnx.consulta(sql)
        While lect.Read
            fecha_ensayo = lect("fecha_ensayo")
        End While
        lect.Close()
        cnx.cerrarConexion()


        Dim opcion As Integer
        Dim union As Long

        Try
            opcion = MsgBox("Va a a generar una remesa de END para realizar el dia " & fecha_ensayo & ", por el laboratorio " & ComboBox21.Text & ". Es Correcto", vbYesNoCancel, "GENERAR REMESA")

            If opcion = MsgBoxResult.Yes Then

                For Each c As Control In Panel3.Controls
                    If TypeOf c Is CheckBox Then
                        ' X > 325 skips the isometric header at 16, the joint boxes at 46 and the
                        ' orden 0 column at 260. Requiring Enabled keeps only cyan boxes, which
                        ' always carry a data row.
                        If CType(c, CheckBox).Location.X > 325 And CType(c, CheckBox).Checked = True And CType(c, CheckBox).Enabled = True Then
                            ' Val returns 0 when the name part is empty.
                            union = Val(Split(CType(c, CheckBox).Name, "_")(5))
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            ' The date is formatted with the current culture's short pattern and
                            ' then parsed as %d/%m/%Y. The two only agree when the culture writes
                            ' dates as day/month/year.
                            sql = "UPDATE gstpr_calidad_datos_remesa Set remesa = '" & MySqlHelper.EscapeString(id_remesa_general) & "', id_usuario_modif = " & usuario & ", fecha_modificacion = STR_TO_DATE('" & fecha_ensayo.ToShortDateString & "', '%d/%m/%Y') WHERE id_ensayo_union = " & union

                            cnx.manipuladorDatos(sql)
                            cnx.cerrarConexion()
                        End If
                    End If
                Next
                MsgBox("las uniones seleccionadas se han agregado a la remesa")
            End If
        Catch ex As Exception
            cnx.cerrarConexion()
            ' Err.Number and Err.Description describe the exception that was just caught.
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
        cnx.cerrarConexion()

    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click

        pasar_remesa_genrica_a_laboratorio()

    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        ' The handler is detached so that changes to ComboBox22 made during the search do not
        ' trigger it, and it is reattached at the end.
        RemoveHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged
        Dim criterio As Integer
        ' Input that is not a number, or a cancelled prompt, leaves criterio at 0, which falls to
        ' the Else branch.
        Integer.TryParse(InputBox("Introduce un criterio de busqueda (1)Isométrico, (2)Linea o (3)Cod. Circuito", "BUSCAR REMESA", 1), criterio)
        If criterio = 1 Then

        ElseIf criterio = 2 Then

        Else


        End If

        AddHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged
    End Sub

End Class
