' Saves radiography (RX) inspection results from the report tab, moves joints to another batch,
' and propagates a header checkbox to the joint checkboxes in each panel. Button28 asks for
' confirmation and then calls the first-pass or repeat-pass saver. Each saver walks the GroupBoxes
' in TabPage8, reads ids from underscore-separated control names, inserts a result row and marks
' the batch line done. It then creates a repetition record and a new required batch line for each
' rejected joint, and redraws through dibujar_remesa_resultados_informes. All database work goes
' through the shared cnx connection and lect reader, which are opened and closed around each unit
' of work.
Imports DataGridViewAutoFilter
Imports Renci.SshNet
Imports System.Drawing
Imports MySqlConnector
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.Reflection.Emit
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

#Region "CONTROL CALIDAD"
#Region "CALIDAD-INFORMES"
    ''' <summary>
    ''' Saves first-pass RX results. Group box names carry ids by position: token 1 is the test id,
    ''' token 2 the joint id and token 7 the batch line id. For example, "gb_3_145_a_b_c_d_902"
    ''' gives id_ensayo 3, id_union 145 and linea_remesa 902. Every result row is written before any
    ''' rejection is processed.
    ''' </summary>
    Private Sub guardar_rechazos_rx_primeravez()
        ' Ends the loop as the number of rejected boxes, because it is incremented for every box
        ' and decremented again when the box is released. For example, three boxes with one
        ' released leaves 2, and the repetition stage runs only when the count is above zero.
        Dim contador_resultados As Integer = 0
        ' Each entry is (id_union, id_ensayo, sector) for one rejected joint. The list is filled
        ' during the result loop and consumed afterwards.
        Dim rechazos As New List(Of Tuple(Of Integer, Integer, String))
        Dim lista_resultados As New ArrayList
        '--- repeticion RX
        Dim id_ensayo As Integer
        Dim id_informe As Integer = ComboBox54.SelectedValue
        Dim id_union As Integer
        Dim Resultado As Integer
        Dim inicio As Integer = 0
        Dim fin As Integer = 0
        ' The date is sent as ToShortDateString and parsed by MySQL with '%d/%m/%Y', so the
        ' current culture's short date must be in day/month/year order.
        Dim fecha As Date = DateTimePicker6.Value
        Dim id_usuario As Integer = _auth_id
        Dim sector As String = Nothing

        For Each c As Control In TabPage8.Controls
            If TypeOf (c) Is GroupBox Then

                Dim gb As GroupBox = CType(c, GroupBox)
                contador_resultados += 1
                ' FirstOrDefault returns Nothing when no radio button is checked, and rb.Name on
                ' the next line would then throw. Every group box must therefore have one checked
                ' option before saving.
                Dim rb As RadioButton = gb.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                ' The result code is the second token of the checked radio's name. Code 1 means
                ' released (liberado 1); any other code counts as a rejection. For example, "rb_1"
                ' gives 1 and "rb_2" gives 0.
                Resultado = Split(rb.Name, "_")(1)
                Dim liberado As Integer = IIf(Resultado = 1, 1, 0)
                contador_resultados = IIf(liberado = 1, contador_resultados - 1, contador_resultados)
                ' The sector is the group box caption up to its first underscore. It is later
                ' stored both in the result row and in causa_no_repetir.
                sector = Split(gb.Text, "_")(0)
                id_ensayo = Split(gb.Name, "_")(1)
                id_union = Split(gb.Name, "_")(2)
                Dim linea_remesa As Integer = Split(gb.Name, "_")(7)
                If liberado = 0 Then rechazos.Add(Tuple.Create(id_union, id_ensayo, sector))

                '--- vamos a por los tags de la union: inicio y fin
                For Each ctl As Control In gb.Controls
                    If TypeOf (ctl) Is TextBox Then
                        Dim tb As TextBox = CType(ctl, TextBox)
                        ' "inicio" is tested first, so a text box whose name contains both words
                        ' feeds inicio. Val returns 0 for text that is not numeric.
                        If tb.Name.Contains("inicio") Then
                            inicio = Val(tb.Text)
                        ElseIf tb.Name.Contains("fin") Then
                            fin = Val(tb.Text)
                        End If
                    End If
                Next

                '--- creamos el querys que crea los resultados de las uniones
                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                ' Writes the joint's result, with placas fixed at 1. The sector text goes through
                ' MySqlHelper.EscapeString, and the numeric ids are concatenated directly.
                Dim str_rx As String = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, sector, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa, placas, inicio, fin) VALUES (" & id_ensayo & ", " & id_informe & ", " & id_union & ", " & Resultado & ", '" & MySqlHelper.EscapeString(sector) & "', " & id_usuario & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & liberado & ", " & linea_remesa & ", 1, " & inicio & ", " & fin & ")"
                cnx.manipuladorDatos(str_rx)
                lista_resultados.Add(cnx.ultimo_id("gstpr_calidad_resultados_ensayos"))

                '--- se indica en la remesa del isometrico que para esta union y este ensayo el tipo de ensayo se ha actualizado
                str_rx = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & linea_remesa
                ' Marks the batch line taken from token 7 as done for this joint and test.
                cnx.manipuladorDatos(str_rx)
                ' The connection is closed after every group box and reopened at the start of the
                ' next one.
                cnx.cerrarConexion()
            End If
        Next

        ' Each rejected joint gets its own repeat and required batch line.
        If contador_resultados > 0 Then
            For Each rechazo As Tuple(Of Integer, Integer, String) In rechazos
            id_union = rechazo.Item1
            id_ensayo = rechazo.Item2
            sector = rechazo.Item3

            '--- obtenemos el ultimo cod_repeticion
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            ' Finds the highest repetition id already recorded for this joint.
            Dim str_rx As String = "SELECT max( s.id_repeticion ) AS codigo FROM gstpr_iso_repeticion_ensayos AS s WHERE s.id_union = " & id_union
            lect = cnx.consulta(str_rx)
            Dim ultimo_codigo As Integer
            While lect.Read
                ' A NULL maximum (no earlier repetition) becomes 1; otherwise the maximum is kept.
                ' The insert below stores that value and the value plus one, so a maximum of 4
                ' gives 4 and 5, and no rows gives 1 and 2.
                ultimo_codigo = IIf(IsDBNull(lect("codigo")), 1, lect("codigo"))
            End While
            lect.Close()

            '--- vamos a registrar una nueva repeticion
            str_rx = "INSERT INTO gstpr_iso_repeticion_ensayos (fecha, id_union, id_informe, cod_repeticion, cod_repeticion_siguiente) VALUES (STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_union & ", " & id_informe & ", " & ultimo_codigo & ", " & ultimo_codigo + 1 & ")"
            cnx.manipuladorDatos(str_rx)

            '--- obtenemos el isometrico de la union
            str_rx = "SELECT id_isometrico FROM gstpr_iso_union WHERE id_union = " & id_union
            lect = cnx.consulta(str_rx)
            Dim iso As Integer
            While lect.Read
                ' If the joint has no row in gstpr_iso_union, iso stays 0 for the insert below.
                iso = lect("id_isometrico")
            End While
            lect.Close()

            '--- obtenemos el codigo de la remesa
            str_rx = "SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa = 'requerido " & MySqlHelper.EscapeString(ComboBox23.Text) & "'"
            ' The target batch is found by name: "requerido " followed by the text of ComboBox23.
            ' If no batch matches, remesa stays 0.
            lect = cnx.consulta(str_rx)
            Dim remesa As Integer
            While lect.Read
                remesa = lect("id_remesa")
            End While
            lect.Close()

            '--- ahora necesito crear la repetición para poder operar con la unión de nuevo.
            str_rx = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, realizado, id_usuario_modif, fecha_modificacion, causa_no_repetir, requerida, id_cod_repeticion) VALUES (" & remesa & ", " & iso & ", " & id_union & ", " & id_ensayo & ", Null, " & id_usuario & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), '" & MySqlHelper.EscapeString(sector) & "', '1', " & ultimo_codigo & ")"

            ' Adds a new batch line so the joint can be tested again. It has realizado NULL and
            ' requerida '1', and it points at the repetition just inserted through
            ' id_cod_repeticion = ultimo_codigo.
            cnx.manipuladorDatos(str_rx)
            cnx.cerrarConexion()
            Next
        End If
        cnx.cerrarConexion()
        ' Redraws the batch and report view after all inserts.
        dibujar_remesa_resultados_informes()
    End Sub

    ''' <summary>
    ''' Saves RX results for a repeat pass, with the same steps as the first pass plus three
    ''' differences. Token 10 of the group box name identifies the earlier result row, and that row
    ''' is set to released. Each new result row gets a revision number. The new required batch line
    ''' starts with realizado 0 instead of NULL.
    ''' </summary>
    Private Sub guardar_rechazos_rx_nveces()
        Dim contador_resultados As Integer = 0
        Dim rechazos As New List(Of Tuple(Of Integer, Integer, String))
        Dim lista_resultados As New ArrayList
        '--- repeticion RX
        Dim id_ensayo As Integer
        Dim id_informe As Integer = ComboBox54.SelectedValue
        Dim id_union As Integer
        Dim Resultado As Integer
        Dim inicio As Integer = 0
        Dim fin As Integer = 0
        Dim fecha As Date = DateTimePicker6.Value
        Dim id_usuario As Integer = _auth_id
        Dim sector As String = Nothing

        For Each c As Control In TabPage8.Controls
            If TypeOf (c) Is GroupBox Then

                Dim gb As GroupBox = CType(c, GroupBox)
                contador_resultados += 1
                Dim rb As RadioButton = gb.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Resultado = Split(rb.Name, "_")(1)
                Dim liberado As Integer = IIf(Resultado = 1, 1, 0)
                contador_resultados = IIf(liberado = 1, contador_resultados - 1, contador_resultados)
                sector = Split(gb.Text, "_")(0)
                id_ensayo = Split(gb.Name, "_")(1)
                id_union = Split(gb.Name, "_")(2)
                Dim linea_remesa As Integer = Split(gb.Name, "_")(7)
                If liberado = 0 Then rechazos.Add(Tuple.Create(id_union, id_ensayo, sector))
                ' Token 10 is the id of the earlier result row for this joint, so repeat-pass
                ' group boxes need at least eleven name tokens.
                Dim id_primera_vez As Integer = Split(gb.Name, "_")(10)

                '--- vamos a por los tags de la union: inicio y fin
                For Each ctl As Control In gb.Controls
                    If TypeOf (ctl) Is TextBox Then
                        Dim tb As TextBox = CType(ctl, TextBox)
                        If tb.Name.Contains("inicio") Then
                            inicio = Val(tb.Text)
                        ElseIf tb.Name.Contains("fin") Then
                            fin = Val(tb.Text)
                        End If
                    End If
                Next

                '--- creamos el querys que crea los resultados de las uniones
                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                Dim str_rx As String = "SELECT MAX(id_revision_realizacion) AS revision FROM gstpr_calidad_resultados_ensayos WHERE id_ensayo = " & id_ensayo & " AND id_union = " & id_union
                lect = cnx.consulta(str_rx)
                Dim ultima_revision As Integer
                While lect.Read
                    ' The revision is the previous maximum for the same test and joint plus one.
                    ' No earlier rows gives 0 + 1 = 1, and a maximum of 2 gives 3.
                    ultima_revision = IIf(IsDBNull(lect("revision")), 0, lect("revision")) + 1
                End While
                lect.Close()

                str_rx = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, Resultado, sector, id_usuario_modif, fecha_modificacion, liberado, id_linea_remesa, placas, id_revision_realizacion, inicio, fin) VALUES (" & id_ensayo & ", " & id_informe & ", " & id_union & ", " & Resultado & ", '" & MySqlHelper.EscapeString(sector) & "', " & id_usuario & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & liberado & ", " & linea_remesa & ", 1, " & ultima_revision & ", " & inicio & ", " & fin & ")"
                cnx.manipuladorDatos(str_rx)
                lista_resultados.Add(cnx.ultimo_id("gstpr_calidad_resultados_ensayos"))

                '--- se indica en la remesa del isometrico que para esta union y este ensayo el tipo de ensayo se ha actualizado
                str_rx = "UPDATE gstpr_calidad_resultados_ensayos SET liberado = 1 WHERE id_resultado_ensayo = " & id_primera_vez
                ' The earlier result row is set to released whatever the outcome of the new one. A
                ' rejection is carried forward by the new row and the new batch line instead.
                cnx.manipuladorDatos(str_rx)
                str_rx = "UPDATE gstpr_calidad_datos_remesa SET realizado = 1 WHERE id_ensayo_union = " & linea_remesa
                cnx.manipuladorDatos(str_rx)

                '--- obtenemos el ultimo cod_repeticion
                str_rx = "SELECT max( s.id_repeticion ) AS codigo FROM gstpr_iso_repeticion_ensayos AS s WHERE s.id_union = " & id_union
                lect = cnx.consulta(str_rx)

                ' Closes the connection before the next group box, as in the first-pass loop.
                cnx.cerrarConexion()
            End If
        Next

        ' Each rejected joint gets its own repeat and required batch line.
        If contador_resultados > 0 Then
            For Each rechazo As Tuple(Of Integer, Integer, String) In rechazos
            id_union = rechazo.Item1
            id_ensayo = rechazo.Item2
            sector = rechazo.Item3

            '--- obtenemos el ultimo cod_repeticion
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim str_rx As String = "SELECT max( s.id_repeticion ) AS codigo FROM gstpr_iso_repeticion_ensayos AS s WHERE s.id_union = " & id_union
            lect = cnx.consulta(str_rx)
            Dim ultimo_codigo As Integer
            While lect.Read
                ultimo_codigo = IIf(IsDBNull(lect("codigo")), 1, lect("codigo"))
            End While
            lect.Close()

            '--- vamos a registrar una nueva repeticion
            str_rx = "INSERT INTO gstpr_iso_repeticion_ensayos (fecha, id_union, id_informe, cod_repeticion, cod_repeticion_siguiente) VALUES (STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_union & ", " & id_informe & ", " & ultimo_codigo & ", " & ultimo_codigo + 1 & ")"
            cnx.manipuladorDatos(str_rx)

            '--- obtenemos el isometrico de la union
            str_rx = "SELECT id_isometrico FROM gstpr_iso_union WHERE id_union = " & id_union
            lect = cnx.consulta(str_rx)
            Dim iso As Integer
            While lect.Read
                iso = lect("id_isometrico")
            End While
            lect.Close()

            '--- obtenemos el codigo de la remesa
            str_rx = "SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa = 'requerido " & MySqlHelper.EscapeString(ComboBox23.Text) & "'"
            lect = cnx.consulta(str_rx)
            Dim remesa As Integer
            While lect.Read
                remesa = lect("id_remesa")
            End While
            lect.Close()

            '--- ahora necesito crear la repetición para poder operar con la unión de nuevo.
            str_rx = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, realizado, id_usuario_modif, fecha_modificacion, causa_no_repetir, requerida, id_cod_repeticion) VALUES (" & remesa & ", " & iso & ", " & id_union & ", " & id_ensayo & ", 0, " & id_usuario & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), '" & MySqlHelper.EscapeString(sector) & "', '1', " & ultimo_codigo & ")"
            cnx.manipuladorDatos(str_rx)

            cnx.cerrarConexion()
            Next
        End If
        ' Redraws the batch and report view once every rejection has been handled.
        dibujar_remesa_resultados_informes()
    End Sub

    ''' <summary>
    ''' Saves only when the user answers Yes; No and Cancel do nothing. The guardar_rechazos field
    ''' picks the saver: 1 for the first pass, 2 for a repeat pass, and any other value saves
    ''' nothing.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If MsgBox("Ha comprobado los datos del informe", MsgBoxStyle.YesNoCancel, "GUARDAR INFORME") = vbYes Then
            If guardar_rechazos = 1 Then
                guardar_rechazos_rx_primeravez()
            ElseIf guardar_rechazos = 2 Then
                guardar_rechazos_rx_nveces()
            End If
        End If
    End Sub
#End Region

#Region "CALIDAD-I-CAMBIO REMESA"
    ''' <summary>
    ''' Moves each checked joint in Panel4 to the batch selected in ComboBox64. A checkbox name's
    ''' fourth token is a result row id, which is resolved to its batch line before that line's
    ''' remesa is updated. One connection is held open for the whole loop. The confirmation message
    ''' appears even when no box was checked.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim linea_union As Integer
        For Each c1 As Control In Panel4.Controls
            If TypeOf (c1) Is CheckBox Then
                Dim cb As CheckBox = CType(c1, CheckBox)
                ' Only checkboxes whose names contain "union" are joints; the isometric header
                ' boxes are skipped.
                If cb.Name.Contains("union") And cb.Checked = True Then
                    linea_union = Split(cb.Name, "_")(3)
                    ' Looks up the batch line that the result row came from, because the update
                    ' below is keyed on id_ensayo_union rather than on the result id.
                    Dim str_rx As String = "SELECT id_linea_remesa FROM gstpr_calidad_resultados_ensayos WHERE id_resultado_ensayo= " & linea_union
                    lect = cnx.consulta(str_rx)
                    While lect.Read
                        linea_union = lect("id_linea_remesa")
                    End While
                    lect.Close()
                    str_rx = "UPDATE gstpr_calidad_datos_remesa SET remesa = " & ComboBox64.SelectedValue & " WHERE id_ensayo_union = " & linea_union
                    cnx.manipuladorDatos(str_rx)
                End If
            End If
        Next
        MsgBox("Las uniones indicadas se han cambiado de remesa", MsgBoxStyle.Information, "CAMBIO REMESA REALIZADO")
        cnx.cerrarConexion()
    End Sub

#End Region

#Region "PANELES CONTROL CALIDAD"
    ''' <summary>
    ''' Copies the isometric header checkbox state to its joint checkboxes in Panel4. Token 1 of the
    ''' sender's name is the isometric id. A joint matches when its token 2 is "union" and its token
    ''' 4 equals that id. Token 2 is read for every CheckBox in the panel, so each name there needs
    ''' at least three tokens.
    ''' </summary>
    Private Sub seleccionar_uniones_del_isometrico_panel4(sender As CheckBox, e As EventArgs)
        Dim id_isometrico As Integer = Split(sender.Name, "_")(1)
        For Each c1 As Control In Panel4.Controls
            If TypeOf (c1) Is CheckBox Then
                Dim cb As CheckBox = CType(c1, CheckBox)
                ' AndAlso skips token 4 for checkboxes that are not joints. The string token is
                ' compared with the integer id numerically, so "012" matches 12.
                If Split(cb.Name, "_")(2) = "union" AndAlso Split(cb.Name, "_")(4) = id_isometrico Then
                    ' The two branches together set cb.Checked to the sender's Checked value.
                    If sender.Checked = True Then
                        cb.Checked = True
                    ElseIf sender.Checked = False Then
                        cb.Checked = False
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Panel5 variant. The joint's isometric id is token 3, not token 4. Only checkboxes whose left
    ''' edge is under 260 pixels are changed, so boxes placed further right keep their state.
    ''' </summary>
    Private Sub seleccionar_uniones_del_isometrico_panel5(sender As CheckBox, e As EventArgs)
        Dim id_isometrico As Integer = Split(sender.Name, "_")(1)
        For Each c2 As Control In Panel5.Controls
            If TypeOf (c2) Is CheckBox Then
                Dim cb As CheckBox = CType(c2, CheckBox)
                If Split(cb.Name, "_")(2) = "union" Then
                    ' Both conditions are evaluated because And does not short-circuit. A box
                    ' matching the id at X = 300 is left untouched.
                    If Split(cb.Name, "_")(3) = id_isometrico And cb.Location.X < 260 Then
                        If sender.Checked = True Then
                            cb.Checked = True
                        ElseIf sender.Checked = False Then
                            cb.Checked = False
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Panel3 variant with the same rules as Panel5: isometric id in token 3, and only boxes left
    ''' of X = 260 are changed.
    ''' </summary>
    Private Sub seleccionar_uniones_del_isometrico_panel3(sender As CheckBox, e As EventArgs)
        Dim id_isometrico As Integer = Split(sender.Name, "_")(1)
        For Each c2 As Control In Panel3.Controls
            If TypeOf (c2) Is CheckBox Then
                Dim cb As CheckBox = CType(c2, CheckBox)
                If Split(cb.Name, "_")(2) = "union" Then
                    If Split(cb.Name, "_")(3) = id_isometrico And cb.Location.X < 260 Then
                        If sender.Checked = True Then
                            cb.Checked = True
                        ElseIf sender.Checked = False Then
                            cb.Checked = False
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Panel2 variant: isometric id in token 3 and no position filter, so every matching joint
    ''' follows the header.
    ''' </summary>
    Private Sub seleccionar_uniones_del_isometrico_panel2(sender As CheckBox, e As EventArgs)
        Dim id_isometrico As Integer = Split(sender.Name, "_")(1)
        For Each c2 As Control In Panel2.Controls
            If TypeOf (c2) Is CheckBox Then
                Dim cb As CheckBox = CType(c2, CheckBox)
                If Split(cb.Name, "_")(2) = "union" AndAlso Split(cb.Name, "_")(3) = id_isometrico Then
                    If sender.Checked = True Then
                        cb.Checked = True
                    ElseIf sender.Checked = False Then
                        cb.Checked = False
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Panel1 variant with the same rules as Panel2: every joint whose token 3 equals the header's
    ''' isometric id takes the header's checked state.
    ''' </summary>
    Private Sub seleccionar_uniones_del_isometrico_panel1(sender As CheckBox, e As EventArgs)
        Dim id_isometrico As Integer = Split(sender.Name, "_")(1)
        For Each c As Control In Panel1.Controls
            If TypeOf (c) Is CheckBox Then
                Dim cb As CheckBox = CType(c, CheckBox)
                If Split(cb.Name, "_")(2) = "union" AndAlso Split(cb.Name, "_")(3) = id_isometrico Then
                    If sender.Checked = True Then
                        cb.Checked = True
                    ElseIf sender.Checked = False Then
                        cb.Checked = False
                    End If
                End If
            End If
        Next
    End Sub

#End Region

#End Region
End Class
