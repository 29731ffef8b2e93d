' Builds a scrollable organisation chart inside Panel18 from the gstpr_config_organigrama rows of
' the current _asunto in department 1, with one clickable label per employee. The first query
' fetches every row of that chart, ordered by c.orden. Each row not yet shown becomes a root, and
' nested loops then query its subordinates through o.superior, depth first, to six levels of
' indentation. The list asig and the running y offset desplazamiento are shared by all levels, so
' each employee appears at most once and labels stack in the order they are drawn. Each level
' fills its own class-level DataTable, tabla64 to tabla69.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Throws away the previous chart, opens the connection if needed, and redraws from scratch;
    ''' the connection is closed in Finally once drawing ends or a query throws.
    ''' </summary>
    Private Sub dibujar_organigrama_produccion()
        Panel18.VerticalScroll.Visible = True
        ' Runs backwards because disposing a child control removes it from Panel18.Controls, which
        ' shifts the indexes of the items after it; a forward loop would skip every other control.
        For i As Integer = Panel18.Controls.Count - 1 To 0 Step -1
            Dim viejo As Control = Panel18.Controls(i)
            Dim fuente As Font = viejo.Font
            ' Labels that never set a font inherit Panel18's Font object, and the level-one bold
            ' labels own a Font created for them. Comparing by reference disposes only fonts the
            ' label owns, never the panel's shared font. The font is read before the label is
            ' disposed.
            Dim propia As Boolean = fuente IsNot Panel18.Font
            viejo.Dispose()
            If propia Then fuente.Dispose()
        Next
        ' Empties anything the dispose loop left, so the chart always starts from an empty panel.
        Panel18.Controls.Clear()

        ' Opens only when closed, but the Finally below closes it in every case, including when it
        ' was already open on entry.
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Try

        ' Employee codes already drawn, at any depth. Every level checks it before drawing and
        ' adds to it after, which keeps duplicates out and stops the loops if superior links form
        ' a cycle (A under B and B under A).
        Dim asig As New ArrayList

        ' Returns every employee in the chart, not just the top ones. Ordering by c.orden makes
        ' the lowest-ordered unshown employee the next root, and the asig check skips anyone
        ' already drawn beneath an earlier root.
        Dim strSql As String = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
FROM gstpr_config_organigrama AS o
LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
WHERE o.id_asunto = @asunto AND o.id_departamento = 1 ORDER BY c.orden"
        Dim da_nivel1 As New MySqlDataAdapter(strSql, cnx.conexion)
        da_nivel1.SelectCommand.Parameters.AddWithValue("@asunto", _asunto)

        ' Cleared before Fill so rows from an earlier call do not pile up in the shared table.
        tabla64.Clear()
        da_nivel1.Fill(tabla64)
        ' Y position of the next label, starting at 11 and growing by 23 per label at any level.
        ' The nth label drawn lands at 11 + 23*(n-1), so the fourth sits at y = 80.
        Dim desplazamiento As Integer = 11
        For Each dtRow In tabla64.Rows
            Dim ya_dibujado As Integer = 0
            ' Linear scan of asig with a late-bound Object comparison. With N employees, drawing
            ' costs about N*N/2 comparisons.
            For Each lista In asig
                If lista = dtRow("cod_empleado") Then
                    ya_dibujado = 1
                End If
            Next
            ' Trace with A (orden 1), B (orden 2, superior A), C (orden 3, superior B): A is drawn
            ' at (10, 11), B at (30, 34), C at (50, 57). When this outer loop reaches B and C,
            ' both are already in asig and are skipped.
            If ya_dibujado = 0 Then
                ' The join to gstpr_cargos is a left join. A row with no matching position gives
                ' DBNull here, which is read as 0.
                Dim orden As Integer = If(IsDBNull(dtRow("orden")), 0, dtRow("orden"))
                Dim Label1 As New Label()
                ' The label name carries the employee code between "label_" and "_Panel18", so one
                ' shared Click handler can tell labels apart.
                Label1.Name = "label_" & dtRow("cod_empleado") & "_Panel18"
                Label1.Text = dtRow("nombre_completo") & " (" & dtRow("cargo") & ")"
                Label1.Height = 20
                Label1.AutoSize = True
                Label1.Location = New Point(10, desplazamiento)
                Label1.Visible = True
                Label1.ForeColor = Color.Blue
                ' Only root labels get their own bold Font, which is why the clearing loop must
                ' dispose fonts that differ from the panel's.
                Label1.Font = New Font(Label1.Font, FontStyle.Bold)
                AddHandler Label1.Click, AddressOf etiquetas_organigramas
                Panel18.Controls.Add(Label1)
                ' Advanced before the subordinates are queried, so they are placed directly below
                ' their superior.
                desplazamiento += 23
                asig.Add(dtRow("cod_empleado"))

                ' Same columns, joins and ordering as the root query, narrowed to the direct
                ' reports of the employee just drawn.
                strSql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                    FROM gstpr_config_organigrama AS o
                    LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                    LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                    WHERE o.id_asunto = @asunto AND o.id_departamento = 1 AND o.superior= @superior ORDER BY c.orden"

                Dim da_nivel2 As New MySqlDataAdapter(strSql, cnx.conexion)
                da_nivel2.SelectCommand.Parameters.AddWithValue("@asunto", _asunto)
                ' Bound to the employee just drawn, so this level lists that person's direct
                ' reports in c.orden order.
                da_nivel2.SelectCommand.Parameters.AddWithValue("@superior", dtRow("cod_empleado"))

                ' Each level uses its own DataTable. Clearing tabla64 here, while the outer For
                ' Each is still enumerating its rows, would break that enumeration; tabla65 can be
                ' refilled for each root because its own loop has finished before the next root is
                ' handled.
                tabla65.Clear()
                da_nivel2.Fill(tabla65)
                For Each dtRow1 In tabla65.Rows
                    Dim ya_dibujado1 As Integer = 0
                    For Each lista1 In asig
                        If lista1 = dtRow1("cod_empleado") Then
                            ya_dibujado1 = 1
                        End If
                    Next
                    ' Same duplicate guard as the root level; someone already drawn under another
                    ' superior is not drawn again here.
                    If ya_dibujado1 = 0 Then
                        Dim orden1 As Integer = If(IsDBNull(dtRow1("orden")), 0, dtRow1("orden"))
                        Dim Label2 As New Label()
                        Label2.Name = "label_" & dtRow1("cod_empleado") & "_Panel18"
                        Label2.Text = dtRow1("nombre_completo") & " (" & dtRow1("cargo") & ")"
                        Label2.Height = 20
                        Label2.AutoSize = True
                        ' Indentation grows by 20 pixels per level (10, 30, 50, 70, 90, 110), and
                        ' each level has its own colour, so depth shows both ways.
                        Label2.Location = New Point(30, desplazamiento)
                        Label2.Visible = True
                        Label2.ForeColor = Color.Black
                        AddHandler Label2.Click, AddressOf etiquetas_organigramas
                        Panel18.Controls.Add(Label2)
                        desplazamiento += 23
                        asig.Add(dtRow1("cod_empleado"))


                        strSql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                FROM gstpr_config_organigrama AS o
                                LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                WHERE o.id_asunto = @asunto AND o.id_departamento = 1 AND o.superior= @superior ORDER BY c.orden"

                        Dim da_nivel3 As New MySqlDataAdapter(strSql, cnx.conexion)
                        da_nivel3.SelectCommand.Parameters.AddWithValue("@asunto", _asunto)
                        ' The same query text is reused; only @superior changes, now the level-two
                        ' employee just drawn.
                        da_nivel3.SelectCommand.Parameters.AddWithValue("@superior", dtRow1("cod_empleado"))

                        ' Cleared and refilled once per level-two employee; its rows are fully
                        ' consumed before the level-two loop moves on.
                        tabla66.Clear()
                        da_nivel3.Fill(tabla66)
                        For Each dtRow11 In tabla66.Rows
                            Dim ya_dibujado11 As Integer = 0
                            For Each lista11 In asig
                                If lista11 = dtRow11("cod_empleado") Then
                                    ya_dibujado11 = 1
                                End If
                            Next
                            If ya_dibujado11 = 0 Then
                                Dim orden11 As Integer = If(IsDBNull(dtRow11("orden")), 0, dtRow11("orden"))
                                Dim Label3 As New Label()
                                Label3.Name = "label_" & dtRow11("cod_empleado") & "_Panel18"
                                Label3.Text = dtRow11("nombre_completo") & " (" & dtRow11("cargo") & ")"
                                Label3.Height = 20
                                Label3.AutoSize = True
                                ' Third level, 50 pixels in and drawn in red.
                                Label3.Location = New Point(50, desplazamiento)
                                Label3.Visible = True
                                Label3.ForeColor = Color.Red
                                AddHandler Label3.Click, AddressOf etiquetas_organigramas
                                Panel18.Controls.Add(Label3)
                                desplazamiento += 23
                                asig.Add(dtRow11("cod_empleado"))


                                strSql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                            FROM gstpr_config_organigrama AS o
                                            LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                            LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                            WHERE o.id_asunto = @asunto AND o.id_departamento = 1 AND o.superior= @superior ORDER BY c.orden"

                                Dim da_nivel4 As New MySqlDataAdapter(strSql, cnx.conexion)
                                da_nivel4.SelectCommand.Parameters.AddWithValue("@asunto", _asunto)
                                da_nivel4.SelectCommand.Parameters.AddWithValue("@superior", dtRow11("cod_empleado"))

                                ' Fourth-level results go into tabla67, kept apart from the three
                                ' tables still being enumerated above.
                                tabla67.Clear()
                                da_nivel4.Fill(tabla67)

                                For Each dtRow111 In tabla67.Rows
                                    Dim ya_dibujado111 As Integer = 0
                                    For Each lista111 In asig
                                        If lista111 = dtRow111("cod_empleado") Then
                                            ya_dibujado111 = 1
                                        End If
                                    Next
                                    If ya_dibujado111 = 0 Then
                                        Dim orden111 As Integer = If(IsDBNull(dtRow111("orden")), 0, dtRow111("orden"))
                                        Dim Label4 As New Label()
                                        Label4.Name = "label_" & dtRow111("cod_empleado") & "_Panel18"
                                        Label4.Text = dtRow111("nombre_completo") & " (" & dtRow111("cargo") & ")"
                                        Label4.Height = 20
                                        Label4.AutoSize = True
                                        ' Fourth level, 70 pixels in and drawn in blue violet.
                                        Label4.Location = New Point(70, desplazamiento)
                                        Label4.Visible = True
                                        Label4.ForeColor = Color.BlueViolet
                                        AddHandler Label4.Click, AddressOf etiquetas_organigramas
                                        Panel18.Controls.Add(Label4)
                                        desplazamiento += 23
                                        asig.Add(dtRow111("cod_empleado"))


                                        strSql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                                        FROM gstpr_config_organigrama AS o
                                                        LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                                        LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                                        WHERE o.id_asunto = @asunto AND o.id_departamento = 1 AND o.superior= @superior ORDER BY c.orden"
                                        Dim da_nivel5 As New MySqlDataAdapter(strSql, cnx.conexion)
                                        da_nivel5.SelectCommand.Parameters.AddWithValue("@asunto", _asunto)
                                        da_nivel5.SelectCommand.Parameters.AddWithValue("@superior", dtRow111("cod_empleado"))

                                        ' Fifth query depth. Each level runs one query per drawn
                                        ' employee, so a wide chart issues many round trips.
                                        tabla68.Clear()
                                        da_nivel5.Fill(tabla68)
                                        For Each dtRow1111 In tabla68.Rows
                                            Dim ya_dibujado1111 = 0
                                            For Each lista1111 In asig
                                                If lista1111 = dtRow1111("cod_empleado") Then
                                                    ya_dibujado1111 = 1
                                                End If
                                            Next
                                            If ya_dibujado1111 = 0 Then
                                                Dim orden1111 As Integer = If(IsDBNull(dtRow1111("orden")), 0, dtRow1111("orden"))
                                                Dim Label5 As New Label()
                                                Label5.Name = "label_" & dtRow1111("cod_empleado") & "_Panel18"
                                                Label5.Text = dtRow1111("nombre_completo") & " (" & dtRow1111("cargo") & ")"
                                                Label5.Height = 20
                                                Label5.AutoSize = True
                                                ' Fifth level, 90 pixels in and drawn in chocolate.
                                                Label5.Location = New Point(90, desplazamiento)
                                                Label5.Visible = True
                                                Label5.ForeColor = Color.Chocolate
                                                AddHandler Label5.Click, AddressOf etiquetas_organigramas
                                                Panel18.Controls.Add(Label5)
                                                desplazamiento += 23
                                                asig.Add(dtRow1111("cod_empleado"))


                                                strSql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                                                    FROM gstpr_config_organigrama AS o
                                                                    LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                                                    LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                                                    WHERE o.id_asunto = @asunto AND o.id_departamento = 1 AND o.superior= @superior ORDER BY c.orden"
                                                Dim da_nivel6 As New MySqlDataAdapter(strSql, cnx.conexion)
                                                da_nivel6.SelectCommand.Parameters.AddWithValue("@asunto", _asunto)
                                                da_nivel6.SelectCommand.Parameters.AddWithValue("@superior", dtRow1111("cod_empleado"))
                                                tabla69.Clear()
                                                ' Fills tabla69 with the reports of the fifth-level
                                                ' employee. This is the last query issued, so these
                                                ' rows are the deepest ones drawn as a nested tree.
                                                da_nivel6.Fill(tabla69)

                                                For Each dtRow11111 In tabla69.Rows
                                                    Dim ya_dibujado11111 = 0
                                                    For Each lista11111 In asig
                                                        If lista11111 = dtRow11111("cod_empleado") Then
                                                            ya_dibujado11111 = 1
                                                        End If
                                                    Next
                                                    If ya_dibujado11111 = 0 Then
                                                        Dim orden11111 As Integer = If(IsDBNull(dtRow11111("orden")), 0, dtRow11111("orden"))
                                                        Dim Label6 As New Label()
                                                        Label6.Name = "label_" & dtRow11111("cod_empleado") & "_Panel18"
                                                        Label6.Text = dtRow11111("nombre_completo") & " (" & dtRow11111("cargo") & ")"
                                                        Label6.Height = 20
                                                        Label6.AutoSize = True
                                                        ' Sixth and deepest drawn level, 110 pixels in and
                                                        ' drawn in green. Employees below this depth are not
                                                        ' nested here. They surface later in the root loop,
                                                        ' at x = 10 in bold blue, when their c.orden turn
                                                        ' comes.
                                                        Label6.Location = New Point(110, desplazamiento)
                                                        Label6.Visible = True
                                                        Label6.ForeColor = Color.Green
                                                        AddHandler Label6.Click, AddressOf etiquetas_organigramas
                                                        Panel18.Controls.Add(Label6)
                                                        desplazamiento += 23
                                                        asig.Add(dtRow11111("cod_empleado"))


                                                        strSql = "SELECT e.nombre_completo, c.cargo, c.orden, o.cod_empleado, o.superior
                                                                    FROM gstpr_config_organigrama AS o
                                                                    LEFT JOIN gstpr_cargos AS c ON c.id_cargos=o.id_cargo
                                                                    LEFT JOIN empleados AS e ON e.cod_empleado=o.cod_empleado
                                                                    WHERE o.id_asunto = @asunto AND o.id_departamento = 1 AND o.superior= @superior ORDER BY c.orden"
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

        Finally
            ' Runs whether the drawing finishes or any Fill throws, so the shared connection is
            ' released after every redraw.
            cnx.cerrarConexion()
        End Try
    End Sub

End Class
