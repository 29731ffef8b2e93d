' Copies the choices made in eight combo boxes into every row selected in DataGridView1, writing
' one text column and one value column per combo box. The eight form-level fields cod_01 to cod_08
' act as switches: only positions whose field equals 1 are written, and the other cells of each
' row keep their contents. The handler first turns those fields into a list of 0/1 flags, then
' walks the eight positions, so the fields must already be set when Button10 is clicked. A blank
' combo text sets both of that position's cells to DBNull.
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Each selected row is handled on its own, and with no rows selected nothing changes.
        ' Cells are reached through the row's index.
        For Each line In DataGridView1.SelectedRows
            Dim row As Integer = line.Index
            ' Rebuilt for every selected row, though the flags come out the same each time; it
            ' ends with eight entries, where entry n-1 belongs to cod_0n.
            Dim codigos As New ArrayList
            Dim cod As Integer
            ' Any value other than exactly 1, such as 0 or 2, becomes flag 0, so only 1 turns a
            ' position on.
            For linea = 1 To 8 Step 1
                If linea = 1 Then
                    If (cod_01 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 2 Then
                    If (cod_02 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 3 Then
                    If (cod_03 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 4 Then
                    If (cod_04 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 5 Then
                    If (cod_05 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 6 Then
                    If (cod_06 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 7 Then
                    If (cod_07 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                ElseIf linea = 8 Then
                    If (cod_08 = 1) Then
                        cod = 1
                    Else
                        cod = 0
                    End If
                End If
                ' Added in loop order, so codigos(0) holds cod_01's flag and codigos(7) holds
                ' cod_08's.
                codigos.Add(cod)
            Next
            ' Position column writes grid columns column+1 and column+9. For example, position 2
            ' (ComboBox17) fills columns 3 and 11, and position 7 (ComboBox63) fills columns 8 and
            ' 16. The combo box for each position is fixed in the branches below.
            For column As Integer = 0 To 7 Step 1
                If column = 0 Then
                    If (codigos(column) = 1) Then
                        ' Blank text is stored as DBNull rather than as an empty string.
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox19.Text = "", DBNull.Value, ComboBox19.Text)
                        ' The value cell depends on the text too: blank text gives DBNull even
                        ' when SelectedValue is set, and a SelectedValue of Nothing also gives
                        ' DBNull.
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox19.Text = "", DBNull.Value, IIf(IsNothing(ComboBox19.SelectedValue), DBNull.Value, ComboBox19.SelectedValue))
                    End If
                ElseIf column = 1 Then
                    If (codigos(column) = 1) Then
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox18.Text = "", DBNull.Value, ComboBox18.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox18.Text = "", DBNull.Value, IIf(IsNothing(ComboBox18.SelectedValue), DBNull.Value, ComboBox18.SelectedValue))
                    End If
                ElseIf column = 2 Then
                    If (codigos(column) = 1) Then
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox17.Text = "", DBNull.Value, ComboBox17.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox17.Text = "", DBNull.Value, IIf(IsNothing(ComboBox17.SelectedValue), DBNull.Value, ComboBox17.SelectedValue))
                    End If
                ElseIf column = 3 Then
                    If (codigos(column) = 1) Then
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox16.Text = "", DBNull.Value, ComboBox16.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox16.Text = "", DBNull.Value, IIf(IsNothing(ComboBox16.SelectedValue), DBNull.Value, ComboBox16.SelectedValue))
                    End If
                ElseIf column = 4 Then
                    If (codigos(column) = 1) Then
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox15.Text = "", DBNull.Value, ComboBox15.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox15.Text = "", DBNull.Value, IIf(IsNothing(ComboBox15.SelectedValue), DBNull.Value, ComboBox15.SelectedValue))
                    End If
                ElseIf column = 5 Then
                    If (codigos(column) = 1) Then
                        ' Position 5 reads ComboBox59 rather than continuing the 19-to-15 sequence
                        ' of the earlier positions.
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox59.Text = "", DBNull.Value, ComboBox59.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox59.Text = "", DBNull.Value, IIf(IsNothing(ComboBox59.SelectedValue), DBNull.Value, ComboBox59.SelectedValue))
                    End If
                ElseIf column = 6 Then
                    If (codigos(column) = 1) Then
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox20.Text = "", DBNull.Value, ComboBox20.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox20.Text = "", DBNull.Value, IIf(IsNothing(ComboBox20.SelectedValue), DBNull.Value, ComboBox20.SelectedValue))
                    End If
                ElseIf column = 7 Then
                    If (codigos(column) = 1) Then
                        DataGridView1.Item(column + 1, row).Value = IIf(ComboBox63.Text = "", DBNull.Value, ComboBox63.Text)
                        DataGridView1.Item(column + 9, row).Value = IIf(ComboBox63.Text = "", DBNull.Value, IIf(IsNothing(ComboBox63.SelectedValue), DBNull.Value, ComboBox63.SelectedValue))
                    End If
                End If
            Next
        Next
    End Sub

End Class
