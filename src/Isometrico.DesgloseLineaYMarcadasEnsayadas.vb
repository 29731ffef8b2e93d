' Two form routines read the chosen test type from the checked radio button in GroupBox20 and the
' scope from GroupBox44: one isometric from ComboBox1 or one line from ComboBox39. Each builds a
' WHERE fragment from that scope, fills a DataTable from MySQL through the shared cnx connection,
' which is opened only when needed and closed after Fill, and then draws the result.
' desglose_linea fills Panel1 with one checkbox per isometric, each followed by indented
' checkboxes for its unions, and shades yellow the unions required for the chosen test.
' calculo_marcadas_ensayadas writes "required / done" counts per union type and material into text
' boxes nested inside GroupBox21 and colours them by completion.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Panel1 as a checkbox tree: isometric headers at x=16 and their unions at x=46,
    ''' stacked 30 pixels apart.
    ''' </summary>
    Private Sub desglose_linea()

        Dim radio_ensayo_seleccionado As RadioButton = GroupBox20.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim radio_seleccionado As RadioButton = GroupBox44.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim condiciones As String


        ' The comparisons use the exact accented captions, so a caption spelled differently
        ' matches neither branch.
        If radio_seleccionado.Text = "Isométrico" Then
            If ComboBox1.Text = "" Then
                MsgBox("Seleccione un isométrico")
                Exit Sub
            End If

            Dim id_isometrico As Integer = ComboBox1.SelectedValue
            condiciones = "i.id_isometrico = " & id_isometrico

        ElseIf radio_seleccionado.Text = "Línea" Then
            If ComboBox39.Text = "" Then
                MsgBox("Seleccione una linea")
                Exit Sub
            End If
            Dim linea As Integer = ComboBox39.SelectedValue
            ' In this query the line filter goes through the isometric table's id_linea column,
            ' because no line table is joined here.
            condiciones = "i.id_linea = " & linea
        End If

        If IsNothing(radio_ensayo_seleccionado) Then
            MsgBox("No ha seleccionado ningún ensayo")
            Exit Sub
        End If

        ' The test id is the second underscore-separated part of the radio button's name. For
        ' example, "rb_3_x" splits into {"rb","3","x"}, and Val("3") gives 3. A part with no
        ' leading digits gives 0.
        Dim ensayo As Integer = Val(Split(radio_ensayo_seleccionado.Name, "_", -1)(1))

        Panel1.VerticalScroll.Visible = True
        ' Disposing a control removes it from Panel1.Controls, so index 0 always holds the next
        ' remaining control until the collection is empty.
        While Panel1.Controls.Count > 0
            Panel1.Controls(0).Dispose()
        End While
        Panel1.Controls.Clear()
        'Rellena el panel con los botones
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' orden1 takes the part of cod_union before the first dot ("12.3" gives "12"), or else its
        ' numeric value. A code that does not start with a digit gets a "1000_" prefix ("A5" gives
        ' "1000_A5"). Rows are sorted by isometric, then by orden1 cast to an integer, then by
        ' id_union. The LEFT JOINs can return several rows for one union, one per remesa, result
        ' or repetition row.
        Dim query As String = "SELECT i.id_isometrico, u.id_union, u.id_tipo_union, dr.requerida, dr.id_tipo_ensayo, re.liberado, rr.id_repeticion, i.cod_isometrico, u.cod_union, t.tipo_union, d.diametro_pulgadas, dr.fecha_eliminacion, cr.cod_repeticion,
IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1
FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.id_union=u.id_union
LEFT JOIN gstpr_calidad_resultados_ensayos AS re ON re.id_union=u.id_union
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=rr.cod_repeticion
WHERE u.fecha_eliminar IS NULL AND i.fecha_eliminar IS NULL AND " & condiciones & " ORDER BY i.id_isometrico, CAST(orden1 as INT)ASC, u.id_union"
        Dim adaptador As New MySqlDataAdapter(query, cnx.conexion)
        ' Clearing first keeps rows from an earlier query out of the new result.
        tabla33.Clear()
        adaptador.Fill(tabla33)
        cnx.cerrarConexion()

        Dim pos_y As Integer = 16
        ' The -1 sentinels force a header and a union checkbox on the first row. Grouping works
        ' only because the ORDER BY keeps rows of the same isometric and union next to each other.
        Dim id_isometrico_anterior As Integer = -1
        Dim id_union_anterior As Integer = -1

        ' Holds the most recent union checkbox, so repeated rows for that union can still shade
        ' it.
        Dim ck As CheckBox = New CheckBox

        'AÑADE UN CHECKBOX POR CADA FILA DE LA TABLA
        If tabla33.Rows.Count = 0 Then
            MsgBox("No hay uniones que mostrar")
            Exit Sub
        Else
            For Each r In tabla33.Rows
                Dim id_isometrico As Integer = r("id_isometrico")

                ' A header checkbox is added each time the isometric id changes from the previous
                ' row.
                If id_isometrico <> id_isometrico_anterior Then

                    'Creamos un control dinamico dentro del foreach    
                    Dim Ckb As New CheckBox

                    'le decimos que vamos a tener en ese control    
                    Ckb.Name = "ckbox_" & r("id_isometrico") & "_iso_Panel1"
                    ' Its Name has the form "ckbox_<id_isometrico>_iso_Panel1", and its Click
                    ' event is wired to seleccionar_uniones_del_isometrico_panel1.
                    Ckb.Text = r("cod_isometrico")
                    Ckb.Height = 20
                    Ckb.Width = 250

                    'le damos una locacion en el formulario  
                    Ckb.Location = New Point(16, pos_y)
                    Ckb.Visible = True

                    'Le asignamos que objeto vamos a tener dentro del evento    
                    AddHandler Ckb.Click, AddressOf seleccionar_uniones_del_isometrico_panel1

                    'Lo pasamos al formulario    
                    Panel1.Controls.Add(Ckb)

                    pos_y = pos_y + 30
                    id_isometrico_anterior = id_isometrico


                End If

                'Crear Checkbox con paquete soldadura y diámetro: Miro el id_union como el id_isometrico
                Dim id_union As Integer = r("id_union")

                ' Repeated rows for the same union, produced by the joins, create only one
                ' checkbox.
                If id_union <> id_union_anterior Then

                    Dim cb As New CheckBox()
                    ' Union names have the form "ckbox_<id_union>_union_<id_isometrico>", for
                    ' example ckbox_57_union_12.
                    cb.Name = "ckbox_" & r("id_union") & "_union_" & id_isometrico
                    ' The repetition code is appended directly after cod_union with no separator.
                    cb.Text = r("tipo_union") & " - " & r("cod_union") & r("cod_repeticion") & " -Ø " & r("diametro_pulgadas")
                    cb.Height = 20
                    cb.Width = 250
                    cb.Location = New Point(46, pos_y)
                    cb.Visible = True

                    ' A union turns yellow only when the row has requerida = 1, its test type
                    ' equals the selected test, and it has no deletion date. NULLs count as 0. For
                    ' example, requerida 1, id_tipo_ensayo 3, ensayo 3 and fecha_eliminacion NULL
                    ' gives yellow.
                    If (IIf(IsDBNull(r("requerida")), 0, r("requerida")) = 1) _
                And (IIf(IsDBNull(r("id_tipo_ensayo")), 0, r("id_tipo_ensayo")) = ensayo) And (IsDBNull(r("fecha_eliminacion"))) Then
                        cb.BackColor = Color.Yellow
                    Else
                        cb.Checked = False
                    End If

                    Panel1.Controls.Add(cb)
                    pos_y = pos_y + 30
                    id_union_anterior = id_union
                    ck = cb

                Else

                    ' Any later row for the same union that meets the rule shades the last
                    ' checkbox. A row that fails the rule never clears the shading.
                    If (IIf(IsDBNull(r("requerida")), 0, r("requerida")) = 1) _
                And (IIf(IsDBNull(r("id_tipo_ensayo")), 0, r("id_tipo_ensayo")) = ensayo) And (IsDBNull(r("fecha_eliminacion"))) Then
                        ck.BackColor = Color.Yellow

                    End If

                End If


            Next
        End If

    End Sub


    ''' <summary>
    ''' Fills the count boxes in GroupBox21 for the selected test, scope and subject (asunto).
    ''' </summary>
    Public Sub calculo_marcadas_ensayadas()
        Dim radio_ensayo_seleccionado As RadioButton = GroupBox20.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim radio_seleccionado As RadioButton = GroupBox44.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim condiciones As String

        If radio_seleccionado.Text = "Isométrico" Then
            If ComboBox1.Text = "" Then
                MsgBox("Seleccione un isométrico")
                Exit Sub
            End If

            Dim id_isometrico As Integer = ComboBox1.SelectedValue
            condiciones = "i.id_isometrico = " & id_isometrico

        ElseIf radio_seleccionado.Text = "Línea" Then
            If ComboBox39.Text = "" Then
                MsgBox("Seleccione una linea")
                Exit Sub
            End If
            Dim linea As Integer = ComboBox39.SelectedValue
            ' This query joins the line table as l, so the line filter uses l.id_linea.
            condiciones = "l.id_linea = " & linea
        End If

        If IsNothing(radio_ensayo_seleccionado) Then
            MsgBox("No ha seleccionado ningún ensayo")
            Exit Sub
        End If

        Dim ensayo As Integer = Val(Split(radio_ensayo_seleccionado.Name, "_", -1)(1))

        Dim asunto As Integer = ComboBox23.SelectedValue
        Dim tipo_union As Integer = ComboBox30.SelectedValue
        ' Every text box in GroupBox21's inner group boxes is blanked and set to white first, so
        ' union types missing from the result show empty.
        For Each ctrl As Control In GroupBox21.Controls
            If TypeOf ctrl Is GroupBox Then
                Dim GBx As GroupBox = ctrl
                For Each ctrl2 As Control In GBx.Controls
                    If TypeOf ctrl2 Is TextBox Then

                        Dim TBx As TextBox = ctrl2
                        TBx.Text = ""
                        TBx.BackColor = Color.White
                    End If

                Next
            End If
        Next


        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' cuenta counts the distinct unions with remesa data for the chosen test. realizadas
        ' counts how many of those unions have at least one result row. Rows are grouped by union
        ' type, material class and line.
        Dim consulta As String = "SELECT
	COUNT( DISTINCT d.id_union ) AS cuenta,
	COUNT( DISTINCT e.id_union ) AS realizadas,
	t.tipo_union AS nombre_union,
	u.id_tipo_union,
	u.id_material,
    me.id_materiales_porcentaje_end AS material,
	l.id_linea 
FROM
	gstpr_calidad_datos_remesa AS d
	LEFT JOIN gstpr_iso_union AS u ON u.id_union = d.id_union
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico
	LEFT JOIN gstpr_iso_linea AS l ON l.id_linea = i.id_linea
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
	LEFT JOIN gstpr_iso_material AS m ON m.id_material = u.id_material
    LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
	LEFT JOIN gstpr_calidad_resultados_ensayos AS e ON e.id_union=d.id_union
	WHERE " & condiciones & " AND i.id_asunto = " & asunto & " AND d.id_tipo_ensayo = " & ensayo &
                             " GROUP BY
	u.id_tipo_union,
	me.id_materiales_porcentaje_end,
	l.id_linea"
        'Cambio para tener en cuenta los materiales inox, cs, aleado, totalmente materiales
        Dim adaptador As New MySqlDataAdapter(consulta, cnx.conexion)
        ' The table is cleared before Fill so the counts reflect only this query.
        tabla34.Clear()
        adaptador.Fill(tabla34)
        cnx.cerrarConexion()


        For Each r In tabla34.Rows
            Dim nombre As String = r("nombre_union")

            For Each ctrl As Control In GroupBox21.Controls
                If TypeOf ctrl Is GroupBox Then
                    Dim GBx As GroupBox = ctrl

                    ' A result row is matched to the inner group box whose caption equals its
                    ' union-type name.
                    If GBx.Text = r("nombre_union") Then

                        For Each ctrl2 As Control In GBx.Controls
                            If TypeOf ctrl2 Is TextBox Then

                                Dim TBx As TextBox = ctrl2

                                ' The text box name picks the material class: "AC" takes material
                                ' 1, "Aleado" takes 2 and "Inox" takes 3. A NULL material counts
                                ' as 0 and matches none of them. The text reads "cuenta /
                                ' realizadas", for example "5 / 3".
                                If ctrl2.Name.Contains("AC") And IIf(IsDBNull(r("material")), 0, r("material")) = 1 Then
                                    ctrl2.Text = ""
                                    ctrl2.Text = r("cuenta") & " / " & r("realizadas")

                                    ' The box turns cyan when every required union has a result,
                                    ' as in 4 / 4 or 4 / 5, and red when some are pending, as in 5
                                    ' / 3.
                                    If (r("cuenta") <= r("realizadas")) Then
                                        ctrl2.BackColor = Color.Cyan
                                    ElseIf r("cuenta") > r("realizadas") Then
                                        ctrl2.BackColor = Color.Red
                                    End If
                                End If

                                ' This branch follows the same rule for boxes whose name contains
                                ' "Inox" and rows with material class 3.
                                If ctrl2.Name.Contains("Inox") And IIf(IsDBNull(r("material")), 0, r("material")) = 3 Then
                                    ctrl2.Text = ""
                                    ctrl2.Text = r("cuenta") & " / " & r("realizadas")

                                    If (r("cuenta") <= r("realizadas")) Then
                                        ctrl2.BackColor = Color.Cyan
                                    ElseIf r("cuenta") > r("realizadas") Then
                                        ctrl2.BackColor = Color.Red
                                    End If

                                End If

                                ' This branch follows the same rule for boxes whose name contains
                                ' "Aleado" and rows with material class 2.
                                If ctrl2.Name.Contains("Aleado") And IIf(IsDBNull(r("material")), 0, r("material")) = 2 Then
                                    ctrl2.Text = ""
                                    ctrl2.Text = r("cuenta") & " / " & r("realizadas")

                                    If (r("cuenta") <= r("realizadas")) Then
                                        ctrl2.BackColor = Color.Cyan
                                    ElseIf r("cuenta") > r("realizadas") Then
                                        ctrl2.BackColor = Color.Red
                                    End If

                                End If

                            End If
                        Next
                    End If
                End If
            Next
        Next
    End Sub

End Class
