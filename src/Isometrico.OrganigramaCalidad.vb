' Draws an indented, colour-coded organisation chart of department 2 for the current _asunto as a
' column of clickable labels inside Panel19. The top-level query returns every configured row of
' the department ordered by c.orden. Each row not yet drawn becomes a top-level label, followed by
' up to five nested levels of subordinates, each level fetched by querying for rows whose superior
' is the parent's cod_empleado. A shared list of drawn codes keeps each employee to one label, and
' a running vertical offset stacks the labels in drawing order.
Imports Renci.SshNet
Imports MySqlConnector
Imports DataGridViewAutoFilter
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the chart from scratch on every call, so it can be called again after the
    ''' configuration or _asunto changes without stale labels being left behind.
    ''' </summary>
    Private Sub dibujar_organigrama_calidad()
        Panel19.VerticalScroll.Visible = True
        ' Disposing a child control removes it from Panel19.Controls, so the count shrinks on each
        ' pass and the loop ends once the panel is empty; the labels and their fonts are released
        ' rather than only detached.
        While Panel19.Controls.Count > 0
            Panel19.Controls(0).Dispose()
        End While
        Panel19.Controls.Clear()
        ' Opens the shared connection only when it is closed; the method closes it at the end in
        ' every case that reaches that line, even if it was already open on entry.
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        ' Codes of every employee already drawn, at any level; each nested level checks this list
        ' before drawing, so an employee reachable by several paths appears only once, at the
        ' first place it is reached.
        Dim cod_empleado As New ArrayList

        ' The top-level query has no filter on superior, so it returns subordinates as well as
        ' heads; they are skipped later only if an earlier branch has already drawn them.
        Dim sql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
FROM gstpr_config_organigrama AS o
LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
WHERE o.id_asunto = " & _asunto & " AND o.id_departamento = 2 ORDER BY c.orden"
        Dim da_nivel1 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
        ' Clearing before Fill stops rows from a previous call from piling up in the reused table.
        tabla64.Clear()

        da_nivel1.Fill(tabla64)

        ' Vertical position of the next label; it starts at 11 and grows by 23 per label at any
        ' depth, so the third label drawn sits at 11 + 2 × 23 = 57.
        Dim top_actual As Integer = 11
        ' Rows arrive in c.orden order. If a subordinate has a lower orden than its superior, it
        ' is reached here first and drawn as a top-level label; when the superior's branch is
        ' expanded later, that subordinate is skipped because it is already in the list.
        For Each fila In tabla64.Rows
            Dim orden As Integer

            Dim esta As Integer = 0
            ' Linear scan of all codes drawn so far; the comparison is late-bound on the row's
            ' Object value, and the loop keeps running after a match.
            For Each item In cod_empleado
                If item = fila("cod_empleado") Then
                    esta = 1
                End If
            Next
            If esta = 0 Then
                If Not IsDBNull(fila("orden")) Then orden = fila("orden")
                ' Top-level labels are the only ones drawn in bold and blue; the deeper levels use
                ' black, red, blue-violet, chocolate and green in that order.
                Dim etiqueta As Label = New Label
                etiqueta.Name = "label_" & fila("cod_empleado") & "_panel19"
                etiqueta.Text = fila("nombre_completo") & " (" & fila("cargo") & ")"
                etiqueta.Height = 20
                etiqueta.AutoSize = True
                ' Horizontal indentation shows depth: 10 for the top level, then 30, 50, 70, 90
                ' and 110, growing by 20 per level.
                etiqueta.Location = New Point(10, top_actual)
                etiqueta.Visible = True
                etiqueta.ForeColor = Color.Blue
                etiqueta.Font = New Font(etiqueta.Font, FontStyle.Bold)

                ' Every label, at any depth, sends its clicks to the same handler; the name set
                ' above, built from cod_empleado, is the per-employee identifier the label
                ' carries, and it is unique in the panel because of the de-duplication.
                AddHandler etiqueta.Click, AddressOf etiquetas_organigramas
                Panel19.Controls.Add(etiqueta)
                ' The step of 23 is the nominal height of 20 plus a gap of 3; with AutoSize on,
                ' labels are still placed at this fixed pitch.
                top_actual = top_actual + 23

                ' Recorded before its subordinates are fetched, so a row that names itself as its
                ' own superior is skipped instead of being drawn twice.
                cod_empleado.Add(fila("cod_empleado"))

                ' Each nested level reuses this query text, adding a superior filter bound to the
                ' parent's code; _asunto and the department stay the same as at the top level.
                sql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                    FROM gstpr_config_organigrama AS o
                    LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                    LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                    WHERE o.id_asunto = " & _asunto & " AND o.id_departamento = 2 AND o.superior= @superior ORDER BY c.orden"
                Dim da_nivel2 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
                ' The parent's code is sent as the @superior parameter value; the nested queries
                ' at every deeper level bind it the same way.
                da_nivel2.SelectCommand.Parameters.AddWithValue("@superior", fila("cod_empleado"))
                ' Each depth fills its own table (tabla65 through tabla69) because the enclosing
                ' For Each is still enumerating the parent's table. Clearing is needed so that one
                ' sibling's subordinates do not carry over into the next sibling's list.
                tabla65.Clear()

                da_nivel2.Fill(tabla65)
                ' The children of one parent are drawn in c.orden order, directly beneath that
                ' parent and before the parent's next sibling, giving a depth-first layout.
                For Each fila2 In tabla65.Rows
                    Dim esta2 As Integer = 0
                    For Each item2 In cod_empleado
                        If item2 = fila2("cod_empleado") Then
                            esta2 = 1
                        End If
                    Next
                    If esta2 = 0 Then
                        Dim orden2 As Integer = If(IsDBNull(fila2("orden")), 0, fila2("orden"))
                        Dim label2 As Label = New Label
                        label2.Name = "label_" & fila2("cod_empleado") & "_panel19"
                        label2.Text = fila2("nombre_completo") & " (" & fila2("cargo") & ")"
                        label2.Height = 20
                        label2.AutoSize = True
                        ' Second level: x = 30, drawn in the default font in black.
                        label2.Location = New Point(30, top_actual)
                        label2.Visible = True
                        label2.ForeColor = Color.Black

                        AddHandler label2.Click, AddressOf etiquetas_organigramas
                        Panel19.Controls.Add(label2)
                        top_actual = top_actual + 23
                        cod_empleado.Add(fila2("cod_empleado"))

                        ' Third-level query for the subordinates of the second-level employee just
                        ' drawn.
                        sql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                FROM gstpr_config_organigrama AS o
                                LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                WHERE o.id_asunto = " & _asunto & " AND o.id_departamento = 2 AND o.superior= @superior ORDER BY c.orden"
                        Dim da_nivel3 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
                        da_nivel3.SelectCommand.Parameters.AddWithValue("@superior", fila2("cod_empleado"))
                        ' This table is cleared and refilled once per second-level employee drawn.
                        tabla66.Clear()

                        da_nivel3.Fill(tabla66)
                        For Each fila3 In tabla66.Rows
                            Dim esta3 As Integer = 0
                            For Each item3 In cod_empleado
                                If item3 = fila3("cod_empleado") Then
                                    esta3 = 1
                                End If
                            Next
                            If esta3 = 0 Then
                                Dim orden3 As Integer = If(IsDBNull(fila3("orden")), 0, fila3("orden"))
                                Dim label3 As Label = New Label
                                label3.Name = "label_" & fila3("cod_empleado") & "_panel19"
                                label3.Text = fila3("nombre_completo") & " (" & fila3("cargo") & ")"
                                label3.Height = 20
                                label3.AutoSize = True
                                ' Fourth level overall, indented to x = 50 and drawn in red.
                                label3.Location = New Point(50, top_actual)
                                label3.Visible = True
                                label3.ForeColor = Color.Red

                                AddHandler label3.Click, AddressOf etiquetas_organigramas
                                Panel19.Controls.Add(label3)
                                top_actual = top_actual + 23
                                cod_empleado.Add(fila3("cod_empleado"))

                                sql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                            FROM gstpr_config_organigrama AS o
                                            LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                            LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                            WHERE o.id_asunto = " & _asunto & " AND o.id_departamento = 2 AND o.superior= @superior ORDER BY c.orden"
                                Dim da_nivel4 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
                                da_nivel4.SelectCommand.Parameters.AddWithValue("@superior", fila3("cod_empleado"))
                                tabla67.Clear()

                                da_nivel4.Fill(tabla67)
                                For Each fila4 In tabla67.Rows
                                    Dim esta4 As Integer = 0
                                    For Each item4 In cod_empleado
                                        If item4 = fila4("cod_empleado") Then
                                            esta4 = 1
                                        End If
                                    Next
                                    If esta4 = 0 Then
                                        Dim orden4 As Integer = If(IsDBNull(fila4("orden")), 0, fila4("orden"))
                                        Dim label4 As Label = New Label
                                        label4.Name = "label_" & fila4("cod_empleado") & "_panel19"
                                        label4.Text = fila4("nombre_completo") & " (" & fila4("cargo") & ")"
                                        label4.Height = 20
                                        label4.AutoSize = True
                                        ' Fifth level: x = 70, blue-violet.
                                        label4.Location = New Point(70, top_actual)
                                        label4.Visible = True
                                        label4.ForeColor = Color.BlueViolet

                                        AddHandler label4.Click, AddressOf etiquetas_organigramas
                                        Panel19.Controls.Add(label4)
                                        top_actual = top_actual + 23
                                        cod_empleado.Add(fila4("cod_empleado"))

                                        sql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                                        FROM gstpr_config_organigrama AS o
                                                        LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                                        LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                                        WHERE o.id_asunto = " & _asunto & " AND o.id_departamento = 2 AND o.superior= @superior ORDER BY c.orden"
                                        Dim da_nivel5 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
                                        da_nivel5.SelectCommand.Parameters.AddWithValue("@superior", fila4("cod_empleado"))
                                        tabla68.Clear()

                                        da_nivel5.Fill(tabla68)
                                        For Each fila5 In tabla68.Rows
                                            Dim esta5 As Integer = 0
                                            For Each item5 In cod_empleado
                                                If item5 = fila5("cod_empleado") Then
                                                    esta5 = 1
                                                End If
                                            Next
                                            If esta5 = 0 Then
                                                Dim orden5 As Integer = If(IsDBNull(fila5("orden")), 0, fila5("orden"))
                                                Dim label5 As Label = New Label
                                                label5.Name = "label_" & fila5("cod_empleado") & "_panel19"
                                                label5.Text = fila5("nombre_completo") & " (" & fila5("cargo") & ")"
                                                label5.Height = 20
                                                label5.AutoSize = True
                                                ' Sixth level of subordinates below the top level: x
                                                ' = 90, chocolate.
                                                label5.Location = New Point(90, top_actual)
                                                label5.Visible = True
                                                label5.ForeColor = Color.Chocolate

                                                AddHandler label5.Click, AddressOf etiquetas_organigramas
                                                Panel19.Controls.Add(label5)
                                                top_actual = top_actual + 23
                                                cod_empleado.Add(fila5("cod_empleado"))

                                                sql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                                                    FROM gstpr_config_organigrama AS o
                                                                    LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                                                    LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                                                    WHERE o.id_asunto = " & _asunto & " AND o.id_departamento = 2 AND o.superior= @superior ORDER BY c.orden"
                                                Dim da_nivel6 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
                                                da_nivel6.SelectCommand.Parameters.AddWithValue("@superior", fila5("cod_empleado"))
                                                tabla69.Clear()

                                                da_nivel6.Fill(tabla69)
                                                ' Deepest level that is drawn nested, at x = 110. No
                                                ' query is made beneath it, so anyone further down
                                                ' is not nested here and is drawn only when the
                                                ' outer loop reaches their own row, flush left as a
                                                ' top-level label.
                                                For Each fila6 In tabla69.Rows
                                                    Dim esta6 As Integer = 0
                                                    For Each item6 In cod_empleado
                                                        If item6 = fila6("cod_empleado") Then
                                                            esta6 = 1
                                                        End If
                                                    Next
                                                    If esta6 = 0 Then
                                                        Dim orden6 As Integer = If(IsDBNull(fila6("orden")), 0, fila6("orden"))
                                                        Dim label6 As Label = New Label
                                                        label6.Name = "label_" & fila6("cod_empleado") & "_panel19"
                                                        label6.Text = fila6("nombre_completo") & " (" & fila6("cargo") & ")"
                                                        label6.Height = 20
                                                        label6.AutoSize = True
                                                        ' Unlike the levels above, a label here is added
                                                        ' without fetching its subordinates.
                                                        label6.Location = New Point(110, top_actual)
                                                        label6.Visible = True
                                                        label6.ForeColor = Color.Green

                                                        AddHandler label6.Click, AddressOf etiquetas_organigramas
                                                        Panel19.Controls.Add(label6)
                                                        top_actual = top_actual + 23
                                                        cod_empleado.Add(fila6("cod_empleado"))
                                                    End If
                                                Next
                                            End If
                                        Next
                                    End If

                                Next
                            End If

                        Next
                    End If

                Next
            End If

        Next
        ' Closed only after all nested fills are done, since every level reuses the same
        ' connection while the outer loops are still running.
        cnx.cerrarConexion()
    End Sub

End Class
