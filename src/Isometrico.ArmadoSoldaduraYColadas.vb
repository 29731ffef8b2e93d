' Three button handlers act on the unions whose checkboxes are ticked in Panel5. The first two
' copy a pair of combo boxes and a date picker into DataGridView17. They either update the rows
' whose column 7 holds the union id or append a new row, and both store the union's latest
' repetition id in column 12. The third asks for confirmation, then writes heats, filler material
' and WPS straight to the database. All three share the form's cnx connection and lect reader,
' opening and closing the connection once per union.
Imports MySqlConnector
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills columns 1–3 (names and date) and 8–9 (their selected values) of the grid for each
    ''' ticked union, leaving columns 4–6 and 10–11 untouched on existing rows.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Try
            For Each c As Control In Me.Panel5.Controls
                If TypeOf c Is CheckBox Then
                    Dim chb As CheckBox = c

                    ' Only checkboxes at X of 30 or more are treated as unions. "And" evaluates
                    ' both sides, not short-circuiting.
                    If chb.Location.X >= 30 And chb.Checked = True Then
                        ' The id is the second underscore-separated part of the control name, so
                        ' "chb_57" gives 57. Val yields 0 for a non-numeric part, and a name
                        ' without an underscore throws, ending the loop in the Catch.
                        Dim id_union As Integer = Val(Split(chb.Name, "_")(1))
                        ' Takes the second space-separated word after the first hyphen of the
                        ' caption, so "A- 12 B" gives " 12 B", then "12". Val drops any trailing
                        ' letters before the number is stored as text.
                        Dim union As String = Val(Split(Split(chb.Text, "-")(1), " ")(1))

                        If cnx.isOpen = False Then cnx.abrirConexion()

                        ' The subquery keeps only the row with the highest id_repeticion for this
                        ' union, so at most that one row comes back.
                        Dim str As String = "SELECT re.id_repeticion, cr.cod_repeticion FROM gstpr_iso_repeticion_ensayos AS re
                        LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=re.cod_repeticion 
                        WHERE re.id_union= " & id_union & " AND re.id_repeticion = ( SELECT max( s.id_repeticion ) FROM gstpr_iso_repeticion_ensayos AS s WHERE s.id_union = '" & id_union & "')"

                        Me.lect = cnx.consulta(str)
                        Dim id_repeticion As Integer

                        ' -1 marks a union with no repetition record and is what column 12
                        ' receives in that case.
                        If lect.HasRows = False Then
                            id_repeticion = -1
                        Else
                            While lect.Read
                                ' A NULL id_repeticion is also turned into -1.
                                id_repeticion = IIf(IsDBNull(lect.Item("id_repeticion")), -1, lect.Item("id_repeticion"))
                            End While
                        End If

                        ' The reader must be closed before the connection, and the next union
                        ' reopens it through the isOpen check.
                        lect.Close()
                        cnx.cerrarConexion()

                        ' Set to 1 once any grid row matches the union, so a new row is added only
                        ' when none does.
                        Dim contador As Integer = 0
                        For Each row In DataGridView17.Rows

                            ' Every row with this id in column 7 is updated, so duplicates all
                            ' receive the same values.
                            If DataGridView17.Rows(row.index).Cells(7).Value = id_union Then
                                DataGridView17.Rows(row.index).Cells(7).Value = id_union
                                DataGridView17.Rows(row.index).Cells(1).Value = Me.ComboBox61.Text
                                DataGridView17.Rows(row.index).Cells(2).Value = Me.ComboBox27.Text
                                DataGridView17.Rows(row.index).Cells(3).Value = Me.DateTimePicker24.Value.ToShortDateString
                                ' Blank combos store -1 in the hidden id columns here, while the
                                ' add path below stores SelectedValue as is.
                                DataGridView17.Rows(row.index).Cells(8).Value = IIf(Me.ComboBox61.Text = "", -1, Me.ComboBox61.SelectedValue)
                                DataGridView17.Rows(row.index).Cells(9).Value = IIf(Me.ComboBox27.Text = "", -1, Me.ComboBox27.SelectedValue)
                                DataGridView17.Rows(row.index).Cells(12).Value = id_repeticion

                                contador = 1
                            End If
                        Next

                        If contador = 0 Then
                            ' New row layout across 13 cells: display number, names 1–3, blank
                            ' 4–6, id_union at 7, ids 8–9, blank 10–11, repetition at 12.
                            DataGridView17.Rows.Add(union, Me.ComboBox61.Text, Me.ComboBox27.Text,
                                                    Me.DateTimePicker24.Value.ToShortDateString, "", "", "", id_union,
                                                    Me.ComboBox61.SelectedValue, Me.ComboBox27.SelectedValue, "", "", id_repeticion)
                            ' Hides the grid's blank new-row placeholder after the first
                            ' programmatic add.
                            DataGridView17.AllowUserToAddRows = False
                        End If
                    End If
                End If

            Next
        Catch ex As Exception
            ' An error for one union stops processing of the remaining unions, while grid changes
            ' already made stay.
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of Button30_Click for the second group: columns 4–6 and 10–11 from ComboBox62,
    ''' ComboBox28 and DateTimePicker25, with the same repetition lookup into column 12.
    ''' </summary>
    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Try
            For Each c As Control In Me.Panel5.Controls
                If TypeOf c Is CheckBox Then
                    Dim chb As CheckBox = c

                    If chb.Location.X >= 30 And chb.Checked = True Then
                        Dim id_union As Integer = Val(Split(chb.Name, "_")(1))
                        Dim union As String = Val(Split(Split(chb.Text, "-")(1), " ")(1))

                        If cnx.isOpen = False Then cnx.abrirConexion()

                        Dim str As String = "SELECT re.id_repeticion, cr.cod_repeticion FROM gstpr_iso_repeticion_ensayos AS re
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=re.cod_repeticion
WHERE re.id_union= " & id_union & " AND re.id_repeticion = ( SELECT max( s.id_repeticion ) FROM gstpr_iso_repeticion_ensayos AS s WHERE s.id_union = '" & id_union & "')"

                        Me.lect = cnx.consulta(str)
                        Dim id_repeticion As Integer


                        If lect.HasRows = False Then
                            id_repeticion = -1
                        Else
                            While lect.Read
                                id_repeticion = IIf(IsDBNull(lect.Item("id_repeticion")), -1, lect.Item("id_repeticion"))
                            End While
                        End If

                        lect.Close()
                        cnx.cerrarConexion()
                        Dim contador As Integer = 0
                        For Each row In DataGridView17.Rows

                            ' Only the second group's cells and column 12 are written, so
                            ' first-group data set by Button30 survives.
                            If DataGridView17.Rows(row.index).Cells(7).Value = id_union Then
                                DataGridView17.Rows(row.index).Cells(4).Value = Me.ComboBox62.Text
                                DataGridView17.Rows(row.index).Cells(5).Value = Me.ComboBox28.Text
                                DataGridView17.Rows(row.index).Cells(6).Value = Me.DateTimePicker25.Value.ToShortDateString
                                DataGridView17.Rows(row.index).Cells(10).Value = IIf(Me.ComboBox62.Text = "", -1, Me.ComboBox62.SelectedValue)
                                DataGridView17.Rows(row.index).Cells(11).Value = IIf(Me.ComboBox28.Text = "", -1, Me.ComboBox28.SelectedValue)

                                DataGridView17.Rows(row.index).Cells(12).Value = id_repeticion

                                contador = 1
                            End If
                        Next

                        If contador = 0 Then
                            ' Adds a row with the first group blank and this group's names, date
                            ' and selected values in columns 4–6 and 10–11.
                            DataGridView17.Rows.Add(union, "", "", "", Me.ComboBox62.Text,
                                                    Me.ComboBox28.Text, Me.DateTimePicker25.Value.ToShortDateString, id_union,
                                                    "", "", Me.ComboBox62.SelectedValue, Me.ComboBox28.SelectedValue, id_repeticion)

                            DataGridView17.AllowUserToAddRows = False
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)

        End Try
    End Sub


    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        Try
            ' Nothing is written unless the user answers Yes.
            If MsgBox("Va a añadir o modificar las coladas de las uniones seleccionadas, es correcto", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                For Each c As Control In Me.Panel5.Controls
                    If TypeOf c Is CheckBox Then
                        Dim chb As CheckBox = c

                        ' Requires X exactly 46, a narrower test than the X >= 30 used by the grid
                        ' handlers.
                        If chb.Location.X = 46 And chb.Checked = True Then
                            Dim id_union As Integer = Val(Split(chb.Name, "_")(1))
                            Dim union As String = Val(Split(Split(chb.Text, "-")(1), " ")(1))

                            ' Keeps only the text before the first underscore and, if an R is
                            ' present, before the R, so "12R1" would become "12".
                            union = union.Split("_"c)(0)
                            If union Like "*R*" Then
                                union = union.Split("R"c)(0)
                            End If

                            If cnx.isOpen = False Then cnx.abrirConexion()

                            ' The id taken from the checkbox name is replaced by the union row
                            ' matching the selected isometric and cod_union. If no row matches,
                            ' the checkbox id is kept, and with several rows the last one read
                            ' wins.
                            Dim sql_union As String = "SELECT id_union FROM gstpr_iso_union WHERE id_isometrico= " & Me.ComboBox1.SelectedValue & " AND cod_union= " & union

                            lect = cnx.consulta(sql_union)

                            While lect.Read
                                id_union = lect.Item("id_union")
                            End While

                            lect.Close()

                            ' Ascending order means the loop ends holding the highest
                            ' id_repeticion, the same value the max subquery picks above. It stays
                            ' -1 when there are none.
                            Dim str As String = "SELECT re.id_repeticion FROM gstpr_iso_repeticion_ensayos AS re WHERE re.id_union= " & id_union & " ORDER BY re.id_repeticion"
                            lect = cnx.consulta(str)
                            Dim id_repeticion As Integer

                            If lect.HasRows = False Then
                                id_repeticion = -1
                            Else
                                While lect.Read
                                    id_repeticion = lect.Item("id_repeticion")
                                End While
                            End If

                            lect.Close()
                            cnx.cerrarConexion()

                            ' The connection closed just above is reopened for the updates.
                            If cnx.isOpen = False Then cnx.abrirConexion()
                            Dim sql As String

                            ' Each field is updated only when its combo has text. Heats go to the
                            ' union table, while filler material and WPS go to the production rows
                            ' of the current repetition.
                            If Me.ComboBox32.Text <> "" Then
                                sql = "UPDATE gstpr_iso_union SET colada1 = " & Me.ComboBox32.SelectedValue & " WHERE id_union = " & id_union
                                cnx.manipuladorDatos(sql)
                            End If

                            If Me.ComboBox31.Text <> "" Then
                                sql = "UPDATE gstpr_iso_union SET colada2 = " & Me.ComboBox31.SelectedValue & " WHERE id_union = " & id_union
                                cnx.manipuladorDatos(sql)
                            End If
                            If Me.ComboBox33.Text <> "" Then
                                ' With id_repeticion -1 the update targets the production rows
                                ' whose id_cod_repeticion is NULL. Otherwise, for example with id
                                ' 5, it targets "id_cod_repeticion = 5".
                                sql = "UPDATE gstpr_iso_produccion SET material_aporte = " & Me.ComboBox33.SelectedValue & " WHERE id_union = " & id_union & " AND " & IIf(id_repeticion = -1, "id_cod_repeticion IS NULL", "id_cod_repeticion = " & id_repeticion)
                                cnx.manipuladorDatos(sql)
                            End If
                            If Me.ComboBox34.Text <> "" Then
                                sql = "UPDATE gstpr_iso_produccion SET id_wps = " & Me.ComboBox34.SelectedValue & " WHERE id_union = " & id_union & " AND " & IIf(id_repeticion = -1, "id_cod_repeticion IS NULL", "id_cod_repeticion = " & id_repeticion)
                                cnx.manipuladorDatos(sql)
                            End If

                            cnx.cerrarConexion()
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' Closes the connection on failure so the next click reopens it, and unions already
            ' updated keep their changes.
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub
End Class
