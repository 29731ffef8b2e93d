' These handlers edit a daily report's hours grid, DataGridView10, whose hour blocks are 12
' columns wide and start at column 4. Button49 writes the entry panel's values into one block,
' either for one row (multiempleado = 0) or for every selected row once Button65 has switched to
' multi-employee mode and stored valor_horas. The Fijar and insertar_directo buttons keep 0/1
' flags in form fields that other handlers read; Button49 needs fijar_subasunto and fijar_ot both
' set in multi mode. Button49 and Button48 both reset the entry panel and hide SplitContainer2;
' only Button49 changes the grid and then calls sumar_hr.
Imports DataGridViewAutoFilter
Imports MySqlConnector
Imports Renci.SshNet
Imports System.DirectoryServices

Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FormParteDiario
    Inherits System.Windows.Forms.Form

    'esto es para los combo que estan en las columnas 

    Private Sub ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox11.SelectedIndexChanged
        'Motivo incidencia
        motivo_inc = CInt(ComboBox11.SelectedValue)
        ' A new Parte_Diario is built on each change from the form's current asunto, _auth_id,
        ' id_cliente and id_obra_generica. tb_select and tb_value hold the name and text of
        ' whichever hour textbox last lost focus.
        Dim objetoParte As New NorlaLor.Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        objetoParte.crear_label_horas(tb_select, tb_value)
    End Sub
    Private Sub ComboBox15_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox15.SelectedIndexChanged
        'trabajo no productivo ot 
        tnp_ot = CInt(ComboBox15.SelectedValue)
        ' Same flow as the motive combo: store the selected value, then pass the last-focused
        ' textbox name and text to crear_label_horas.
        Dim objetoParte As New NorlaLor.Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        objetoParte.crear_label_horas(tb_select, tb_value)
    End Sub
    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        'ESTO ES PARA INTRODUCIR HORAS
        If multiempleado = 0 Then

            ' Single mode uses fila_parte_horas and columna_parte_horas exactly as they already
            ' are; this branch never sets them. Offsets 1 to 11 of the block are blanked first, so
            ' offset 11, which nothing below writes, ends up empty, and the block's first column
            ' keeps its old value.
            For i = 1 To 11


                DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + i).Value = ""

            Next
            ' Offset 1 receives the column's own Name, so the cell stores the name of the column
            ' it sits in.
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 1).Value = DataGridView10.Columns(columna_parte_horas + 1).Name
            ' Offset 2 gets -1 when its column name contains "_ot", otherwise the column name. For
            ' example, a column named "x_ot" stores -1 and one named "x" stores "x".
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 2).Value = IIf(DataGridView10.Columns(columna_parte_horas + 2).Name.Contains("_ot"), -1, DataGridView10.Columns(columna_parte_horas + 2).Name)
            ' Offsets 3 to 10 take the eight shared values uno to ocho, in that order.
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 3).Value = uno
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 4).Value = dos
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 5).Value = tres
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 6).Value = cuatro
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 7).Value = cinco
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 8).Value = seis
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 9).Value = siete
            DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 10).Value = ocho
        ElseIf multiempleado = 1 Then
            ' In VB, Not binds looser than "=", so this leaves unless both fijar_subasunto and
            ' fijar_ot equal 1.
            If Not fijar_subasunto = 1 Or Not fijar_ot = 1 Then
                MsgBox("Debe fijar Subasunto y OT para continuar")
                Exit Sub
            End If
            ' The target column is searched afresh, so any earlier row and column position is
            ' discarded.
            fila_parte_horas = 0
            columna_parte_horas = 0
            For Each columnas As DataGridViewColumn In DataGridView10.Columns
                ' The header is built from ComboBox1 text, "-", the first word of ComboBox8 text
                ' up to its first underscore, a space, and ComboBox9 text. For example, "A", "12
                ' foo_bar" and "B" give "A-12 B". The loop does not stop early, so if several
                ' headers match, the last one wins.
                If columnas.HeaderText = ComboBox1.Text + "-" + Split(ComboBox8.Text, "_")(0).Split(" ")(0) + " " + ComboBox9.Text Then
                    columna_parte_horas = columnas.Index


                End If

            Next
            ' Index 0 doubles as "not found", so a match on column 0 would also be rejected.
            If columna_parte_horas = 0 Then
                MsgBox("No existe la columna de horas seleccionada")
                Exit Sub
            End If
            ' Rows are written one at a time. An empty employee cell aborts the loop, and rows
            ' handled before it keep their new values.
            For Each fila In DataGridView10.SelectedRows
                'El resto de columnas
                If CStr(DataGridView10.Rows(fila.index).Cells(0).Value) = "" Then
                    MsgBox("Introduzca un empleado, por favor")
                    Exit Sub
                End If
                For i = 1 To 11


                    ' Unlike single mode, the block's first column then receives valor_horas, the
                    ' total typed in Button65.
                    DataGridView10.Rows(fila.index).Cells(columna_parte_horas + i).Value = ""

                Next


                'Columnas requeridas

                DataGridView10.Rows(fila.index).Cells(columna_parte_horas).Value = valor_horas
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 1).Value = DataGridView10.Columns(columna_parte_horas + 1).Name
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 2).Value = IIf(DataGridView10.Columns(columna_parte_horas + 2).Name.Contains("_ot"), -1, DataGridView10.Columns(columna_parte_horas + 2).Name)
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 3).Value = uno
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 4).Value = dos
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 5).Value = tres
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 6).Value = cuatro
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 7).Value = cinco
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 8).Value = seis
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 9).Value = siete
                DataGridView10.Rows(fila.index).Cells(columna_parte_horas + 10).Value = ocho

            Next

        End If
        ' Only Panels sitting directly in SplitContainer2.Panel2 are reset: checkboxes unchecked,
        ' textboxes cleared and whitened, comboboxes whitened and shown again. Controls nested
        ' deeper are not reached.
        For Each ctrl As Control In SplitContainer2.Panel2.Controls
            If TypeOf ctrl Is Panel Then
                Dim Panel As Panel = ctrl
                For Each ctrl2 As Control In Panel.Controls
                    If TypeOf ctrl2 Is CheckBox Then
                        Dim check As CheckBox = ctrl2
                        check.Checked = False
                    End If
                    If TypeOf ctrl2 Is TextBox Then
                        Dim txt11 As TextBox = ctrl2
                        txt11.BackColor = SystemColors.Window
                        txt11.Clear()
                    End If
                    If TypeOf ctrl2 Is ComboBox Then
                        Dim txt11 As ComboBox = ctrl2
                        txt11.BackColor = SystemColors.Window
                        txt11.Visible = True
                    End If

                Next

            End If
        Next
        ' After each entry, the form returns to single mode and the panel closes, so multi mode
        ' must be turned on again for the next batch. sumar_hr then runs against the updated grid.
        multiempleado = 0
        Button65.BackColor = Color.SkyBlue
        SplitContainer2.Visible = False
        sumar_hr()
    End Sub
    ''' <summary>
    ''' Two-state toggle: 0 gives a violet "Deshacer" button and 1 gives a sky-blue "Fijar" button.
    ''' Any value other than 0 or 1 leaves both the flag and the button unchanged.
    ''' </summary>
    Private Sub Button86_Click(sender As Button, e As EventArgs) Handles Button86.Click
        If fijar_asunto = 0 Then

            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White
            sender.Text = "Deshacer"
            fijar_asunto = 1
        Else
            If fijar_asunto = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                sender.Text = "Fijar"
                fijar_asunto = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for fijar_subasunto, one of the two flags Button49 requires in multi mode.
    ''' </summary>
    Private Sub Button89_Click(sender As Button, e As EventArgs) Handles Button89.Click
        If fijar_subasunto = 0 Then

            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White
            sender.Text = "Deshacer"
            fijar_subasunto = 1
        Else
            If fijar_subasunto = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                sender.Text = "Fijar"
                fijar_subasunto = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for fijar_ot, the other flag Button49 requires in multi mode.
    ''' </summary>
    Private Sub Button90_Click(sender As Button, e As EventArgs) Handles Button90.Click
        If fijar_ot = 0 Then

            sender.BackColor = Color.BlueViolet
            sender.ForeColor = Color.White
            sender.Text = "Deshacer"
            fijar_ot = 1
        Else
            If fijar_ot = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                sender.Text = "Fijar"
                fijar_ot = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The textbox that lost focus is recorded for crear_label_horas and becomes the only one of
    ''' the eight painted green; the rest go back to the window colour.
    ''' </summary>
    Private Sub TextBoxParteHoras_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox97.LostFocus, TextBox98.LostFocus, TextBox99.LostFocus, TextBox100.LostFocus, TextBox108.LostFocus, TextBox109.LostFocus, TextBox111.LostFocus, TextBox112.LostFocus
        tb_select = sender.name
        tb_value = sender.text
        If TextBox97.Name = sender.Name Then
            TextBox97.BackColor = Color.LawnGreen
        Else
            TextBox97.BackColor = SystemColors.Window
        End If
        If TextBox98.Name = sender.Name Then
            TextBox98.BackColor = Color.LawnGreen
        Else
            TextBox98.BackColor = SystemColors.Window
        End If
        If TextBox99.Name = sender.Name Then
            TextBox99.BackColor = Color.LawnGreen
        Else
            TextBox99.BackColor = SystemColors.Window
        End If
        If TextBox100.Name = sender.Name Then
            TextBox100.BackColor = Color.LawnGreen
        Else
            TextBox100.BackColor = SystemColors.Window
        End If
        If TextBox108.Name = sender.Name Then
            TextBox108.BackColor = Color.LawnGreen
        Else
            TextBox108.BackColor = SystemColors.Window
        End If
        If TextBox109.Name = sender.Name Then
            TextBox109.BackColor = Color.LawnGreen
        Else
            TextBox109.BackColor = SystemColors.Window
        End If
        If TextBox111.Name = sender.Name Then
            TextBox111.BackColor = Color.LawnGreen
        Else
            TextBox111.BackColor = SystemColors.Window
        End If
        If TextBox112.Name = sender.Name Then
            TextBox112.BackColor = Color.LawnGreen
        Else
            TextBox112.BackColor = SystemColors.Window
        End If

        ' Changing textbox clears all eight checkboxes and the three combos, so their choices
        ' apply only to the textbox just selected.
        CheckBox16.Checked = False
        CheckBox17.Checked = False
        CheckBox18.Checked = False
        CheckBox19.Checked = False
        CheckBox20.Checked = False
        CheckBox21.Checked = False
        CheckBox22.Checked = False
        CheckBox25.Checked = False
        ComboBox10.ResetText()
        ComboBox11.ResetText()
        ComboBox15.ResetText()
    End Sub

    ''' <summary>
    ''' multiempleado = 1 lets Button49 write one entry into every selected row. A second click only
    ''' clears the flag and the colour; SplitContainer2 stays as it is.
    ''' </summary>
    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        'la variable multiempleado sirve para saber si podemos seleccionar varios empleados o no cambiamos el estado cuando hacemos click en el boton
        'esto es para introducir varios empleados a la vez
        If multiempleado = 0 Then
            multiempleado = 1

            Button65.BackColor = Color.Blue
            ' Entering multi mode needs at least two selected rows; the blue colour set just above
            ' is undone when the check fails.
            If Not DataGridView10.SelectedRows.Count > 1 Then
                MsgBox("Ha de seleccionar mas de un trabajador")
                multiempleado = 0
                Button65.BackColor = Color.SkyBlue
                Exit Sub
            End If
            ' InputBox returns "" on Cancel, so cancelling and an empty answer both back out of
            ' multi mode. Any other text, numeric or not, is kept as valor_horas.
            valor_horas = InputBox("Introduzca total horas").ToString
            If valor_horas = "" Then
                multiempleado = 0
                Button65.BackColor = Color.SkyBlue
                Exit Sub
            End If
            ' The entry panel is shown only once the row count and total are accepted.
            SplitContainer2.Visible = True
            SplitContainer2.BringToFront()

        ElseIf multiempleado = 1 Then
            multiempleado = 0
            Button65.BackColor = Color.SkyBlue
        End If
    End Sub

    Private Sub DateTimePicker6_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker6.ValueChanged
        ' Nothing is looked up unless TextBox94 holds a number.
        If Not IsNumeric(TextBox94.Text) Then Exit Sub
        ' Text passing IsNumeric is converted by VB rules: decimals are rounded, and values
        ' outside the Integer range throw.
        Dim valor_obra As Integer = TextBox94.Text
        Dim fecha As String
        Dim id_parte As Integer
        ' The date goes to parte_horas_fecha as yyyy-MM-dd.
        fecha = DateTimePicker6.Value.ToString("yyyy-MM-dd")
        Dim objetoParte As New NorlaLor.Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)

        ' -1 means no report exists for this work and date, and TextBox101 is then emptied.
        ' Otherwise the report id is shown and its employee names are loaded.
        id_parte = objetoParte.parte_horas_fecha(valor_obra, fecha)
        If Not id_parte = -1 Then
            TextBox101.Text = id_parte
            rellenar_nombresempleados_parte(id_parte)
        Else
            TextBox101.ResetText()

        End If

    End Sub
    ''' <summary>
    ''' Handling the event with an empty body stops the grid from raising its default error dialog;
    ''' the bad value is still not committed.
    ''' </summary>
    Private Sub DataGridView10_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView10.DataError
        'No sé por qué sale un error, lo evito ocultándolo
    End Sub

    ''' <summary>
    ''' Cancelling resets the same panel controls as Button49 but leaves the grid untouched and does
    ''' not call sumar_hr.
    ''' </summary>
    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        'CANCELAR

        For Each ctrl As Control In SplitContainer2.Panel2.Controls
            If TypeOf ctrl Is Panel Then
                Dim Panel As Panel = ctrl
                For Each ctrl2 As Control In Panel.Controls
                    If TypeOf ctrl2 Is CheckBox Then
                        Dim check As CheckBox = ctrl2
                        check.Checked = False
                    End If
                    If TypeOf ctrl2 Is TextBox Then
                        Dim txt11 As TextBox = ctrl2
                        txt11.BackColor = SystemColors.Window
                        txt11.Clear()
                    End If
                    If TypeOf ctrl2 Is ComboBox Then
                        Dim txt11 As ComboBox = ctrl2
                        txt11.BackColor = SystemColors.Window
                        txt11.Visible = True
                    End If

                Next

            End If
        Next

        ' Labels are removed from the last index down, because removing while counting up would
        ' shift later controls onto indices already passed. Each removed label is then disposed.
        For k = Panel11.Controls.Count - 1 To 0 Step -1
            Dim ctrl3 As Control = Panel11.Controls(k)
            If TypeOf ctrl3 Is Label Then
                Panel11.Controls.Remove(ctrl3)
                ctrl3.Dispose()
            End If
        Next
        multiempleado = 0
        Button65.BackColor = Color.SkyBlue
        SplitContainer2.Visible = False
    End Sub

    ''' <summary>
    ''' Duplication needs a report id in TextBox101. The grid rows stay loaded; only the date and
    ''' the id change.
    ''' </summary>
    Private Sub Button76_Click(sender As Object, e As EventArgs) Handles Button76.Click
        'DUPLICAR PARTE

        If Not TextBox101.Text = "" Then
            Dim Fecha_act As String
            Dim Fecha_nuevo As String

            Fecha_act = DateTimePicker6.Value.ToString("yyyy-MM-dd")

            ' Today's short date is offered as the default answer; IsDate rejects anything that
            ' cannot be read as a date.
            Fecha_nuevo = InputBox("introduzca nueva fecha", "DUPLICAR PARTE", Now.ToShortDateString)
            If Not IsDate(Fecha_nuevo) Then
                MsgBox("la fecha introducida no tiene el formato correcto")
                ' The picker's own value has not changed at this point, so this assignment puts
                ' back the same date.
                DateTimePicker6.Value = Fecha_act
                Exit Sub
            End If
            ' The ValueChanged handler is detached so that moving to the new date does not look up
            ' an existing report and reload employee names. TextBox101 is emptied, so no report id
            ' is left tied to the copied rows.
            RemoveHandler DateTimePicker6.ValueChanged, AddressOf DateTimePicker6_ValueChanged
            DateTimePicker6.Value = Fecha_nuevo
            TextBox101.ResetText()
            AddHandler DateTimePicker6.ValueChanged, AddressOf DateTimePicker6_ValueChanged

        End If
    End Sub

    Private Sub Button50_Click_1(sender As Object, e As EventArgs) Handles Button50.Click
        Me.Close()
    End Sub

    Private Sub Button84_Click(sender As Object, e As EventArgs) Handles Button84.Click
        Dim objetoParte As New NorlaLor.Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        ' The whole grid is handed to GridAExcel on a fresh Parte_Diario built from the current
        ' form fields.
        objetoParte.GridAExcel(DataGridView10)

    End Sub
    ''' <summary>
    ''' N and E exclude each other: switching N on also switches E off and restores Button68's
    ''' colours. Switching N off leaves E alone.
    ''' </summary>
    Private Sub insertar_directo_N(sender As Button, e As EventArgs) Handles Button75.Click
        If fijar_N = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_N = 1
            Button68.BackColor = Color.SkyBlue
            Button68.ForeColor = SystemColors.ControlText
            fijar_E = 0
        Else
            If fijar_N = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_N = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the N toggle: switching E on clears fijar_N and restores Button75's colours.
    ''' </summary>
    Private Sub insertar_directo_E(sender As Button, e As EventArgs) Handles Button68.Click
        If fijar_E = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_E = 1
            Button75.BackColor = Color.SkyBlue
            Button75.ForeColor = SystemColors.ControlText
            fijar_N = 0
        Else
            If fijar_E = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_E = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' T, Nc, A, F and R toggle independently, each with the same Tomato/SkyBlue colours and its
    ''' own 0/1 flag.
    ''' </summary>
    Private Sub insertar_directo_T(sender As Button, e As EventArgs) Handles Button74.Click
        If fijar_T = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_T = 1
        Else
            If fijar_T = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_T = 0
            End If
        End If
    End Sub

    Private Sub insertar_directo_Nc(sender As Button, e As EventArgs) Handles Button69.Click
        If fijar_Nc = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_Nc = 1
        Else
            If fijar_Nc = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_Nc = 0
            End If
        End If
    End Sub
    Private Sub insertar_directo_A(sender As Button, e As EventArgs) Handles Button70.Click
        If fijar_A = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_A = 1
        Else
            If fijar_A = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_A = 0
            End If
        End If
    End Sub

    Private Sub insertar_directo_F(sender As Button, e As EventArgs) Handles Button73.Click
        If fijar_F = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_F = 1
        Else
            If fijar_F = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_F = 0
            End If
        End If
    End Sub

    Private Sub insertar_directo_R(sender As Button, e As EventArgs) Handles Button71.Click
        If fijar_R = 0 Then
            sender.BackColor = Color.Tomato
            sender.ForeColor = Color.White
            fijar_R = 1
        Else
            If fijar_R = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_R = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' While Tipo_Hora_Unico is 1, the button reads "Tipo Hora Múltiple", the mode the next click
    ''' switches to, and the reverse holds while it is 0.
    ''' </summary>
    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        'TIpo de Hora Único
        If Tipo_Hora_Unico = 0 Then
            sender.BackColor = Color.GreenYellow
            sender.ForeColor = Color.White
            sender.Text = "Tipo Hora Múltiple"
            Tipo_Hora_Unico = 1

        ElseIf Tipo_Hora_Unico = 1 Then
            sender.BackColor = Color.SkyBlue
            sender.ForeColor = SystemColors.ControlText
            sender.Text = "Tipo Hora Único"
            Tipo_Hora_Unico = 0
        End If
    End Sub

    ''' <summary>
    ''' Any header click sets the selection. The delete and clear buttons act only when it points at
    ''' the first column of an hour block (4, 16, 28...: the employee, the two totals and the
    ''' observations come first).
    ''' </summary>
    Private Sub DataGridView10_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView10.ColumnHeaderMouseClick
        'paera borrar columnas de horas
        columna_Seleccionada = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The column must be the first of a block (4 plus a multiple of 12), and the block's last
    ''' column, 11 further on, must exist. For example, with column 16 and 28 columns, index 27 is
    ''' below 28, so indices 27 down to 16 are removed.
    ''' </summary>
    Private Sub Button80_Click(sender As Object, e As EventArgs) Handles Button80.Click
        'esto es para borrar columnas
        If columna_Seleccionada < 4 Or (columna_Seleccionada - 4) Mod 12 <> 0 Or columna_Seleccionada + 11 >= DataGridView10.Columns.Count Then Exit Sub
        ' Removing from the highest index down keeps the lower indices valid. Later blocks shift
        ' left by 12, so the 4 + 12k alignment still holds, and columna_Seleccionada now points at
        ' the block that followed.
        For i = columna_Seleccionada + 11 To columna_Seleccionada Step -1
            DataGridView10.Columns.RemoveAt(i)
        Next
        sumar_hr()
    End Sub

    ''' <summary>
    ''' Uses the same block-start guard as deletion, but keeps the columns and blanks all 12 cells,
    ''' including the hours column, in every row.
    ''' </summary>
    Private Sub Button81_Click(sender As Object, e As EventArgs) Handles Button81.Click
        'esto es para borrar las horas
        If columna_Seleccionada < 4 Or (columna_Seleccionada - 4) Mod 12 <> 0 Or columna_Seleccionada + 11 >= DataGridView10.Columns.Count Then Exit Sub
        For i = columna_Seleccionada To columna_Seleccionada + 11
            For Each fila In DataGridView10.Rows
                DataGridView10.Rows(fila.index).Cells(i).Value = ""
            Next
        Next
        sumar_hr()
    End Sub

End Class
