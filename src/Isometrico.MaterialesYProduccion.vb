' Event handlers of the Isometrico form for materials, first-level and second-level material
' lists, and supplier lookup. Nearly every handler builds a fresh Materiales_Produccion from the
' form's _asunto, _auth_id and id_cliente and passes it grid cells or control values, with clicks
' on button columns mapped to add, modify and delete action numbers. Button101 inserts a new list
' directly and then clicks Button117. Button117 reloads the first-level lists and, when any exist,
' clicks Button119 to load the second level, so one refresh cascades into the next. The text
' filters on TextBox64 and TextBox72 narrow the grids, starting from the full tables held in the
' binding sources.
Partial Public Class Isometrico

    Inherits System.Windows.Forms.Form

    Private Sub DataGridView22_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView22.CellClick
        ' Columns 13 to 15 are the action buttons (actions 14 to 16: add, modify, delete), and
        ' cells 0 to 12 of the row are read as its data.
        If (e.ColumnIndex >= 13 And e.ColumnIndex <= 15) And e.RowIndex >= 0 Then
            Dim _columna As Integer = e.ColumnIndex
            ' Cells are read through Value.ToString, so an empty DBNull cell gives an empty
            ' string.
            Dim _id As String = DataGridView22.Rows(e.RowIndex).Cells(0).Value.ToString
            Dim _denominacion As String = DataGridView22.Rows(e.RowIndex).Cells(1).Value.ToString
            Dim _descripcion As String = DataGridView22.Rows(e.RowIndex).Cells(2).Value.ToString
            Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)
            Dim cliente_id As String
            ' The returned text decides the client value sent. An empty result falls back to the
            ' form's id_cliente, and " IS NULL " becomes the literal text Null. Any other result
            ' is passed on unchanged.
            cliente_id = materiales.establecer_cliente()
            If cliente_id = "" Then
                cliente_id = Me.id_cliente
            ElseIf cliente_id = " IS NULL " Then
                cliente_id = "Null"
            End If

            ' Empty optional cells become the text "-1". IIf evaluates both branches, so the cell
            ' is read twice either way.
            Dim proveedor As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(4).Value.ToString = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(4).Value.ToString)
            Dim numPedido As String = DataGridView22.Rows(e.RowIndex).Cells(5).Value.ToString
            Dim fechaPedido As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(6).Value.ToString = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(6).Value.ToString)
            Dim fecha_solicitud As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(7).Value.ToString = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(7).Value.ToString)
            Dim fecha_recepcion As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(8).Value.ToString = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(8).Value.ToString)
            Dim entrada_almacen As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(9).Value.ToString = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(9).Value.ToString)
            Dim ubicacion_entrega As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(10).Value.ToString = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(10).Value.ToString)
            Dim observaciones As String = DataGridView22.Rows(e.RowIndex).Cells(11).Value.ToString
            Dim estado As String = DataGridView22.Rows(e.RowIndex).Cells(12).Value.ToString

            ' The literal "-1" fills a parameter that has no matching grid cell, using the same
            ' empty marker as the optional cells above.
            materiales.acciones_materiales(_columna + 1, _id, _denominacion, _descripcion, cliente_id, proveedor, numPedido, fechaPedido, fecha_solicitud, "-1", fecha_recepcion, entrada_almacen, ubicacion_entrega, observaciones, estado)

        End If
    End Sub

    Private Sub DataGridView22_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView22.KeyDown
        ' Portapapeles
        If e.Control AndAlso e.KeyCode = Keys.V Then
            Try
                ' Each clipboard line is split on Cr only. The Lf left over from a CrLf line end
                ' is removed by the Trim below. Text that ends with a line break leaves a final
                ' empty line, which yields one cell and is skipped unless the list has a single
                ' column.
                Dim Filas As String() = System.Windows.Forms.Clipboard.GetText().Split(ControlChars.Cr)
                For Each Linea As String In Filas
                    Dim Celdas As String() = Linea.Trim.Split(ControlChars.Tab)
                    ' Lines whose cell count differs from the column count of the list the grid
                    ' shows are skipped without notice.
                    If Celdas.Length = todoslistaMateriales.Columns.Count Then
                        todoslistaMateriales.Rows.Add(Celdas)
                    End If
                Next
            Catch ex As Exception
                ' Any failure during the paste is reported in a dialog and the paste stops at that
                ' point. Rows added before the failure stay in the list.
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub Button101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button101.Click
        Dim lista_materiales As String = Me.TextBox64.Text
        ' The comparison with Now below converts this text back to a date at midnight. A date of
        ' today or earlier is therefore pushed forward 7 days. For example, picking today gives
        ' midnight, which is ≤ Now, so the stored date becomes today + 7.
        Dim fecha_limite As String = Me.DateTimePicker12.Value.ToString("yyyy/MM/dd")
        If fecha_limite <= Now Then
            fecha_limite = Me.DateTimePicker12.Value.AddDays(7).ToString("yyyy/MM/dd")
        End If

        ' The name is checked after the date adjustment, but the date is only used once the name
        ' is present.
        If lista_materiales = "" Then
            MsgBox("Introduzca un nombre de lista")
            Exit Sub
        End If
        ' If nothing is selected, SelectedValue is Nothing and the value becomes -1. A missing
        ' revision is later written as SQL Null, while a missing asunto stops the insert.
        Dim codigo_revision As Integer = IIf(IsNothing(Me.ComboBox1.SelectedValue), -1, Me.ComboBox1.SelectedValue)
        Dim numero_asunto As Integer = IIf(IsNothing(Me.ComboBox23.SelectedValue), -1, Me.ComboBox23.SelectedValue)
        If numero_asunto = -1 Then
            MsgBox("El asunto no existe, seleccione uno")
            Exit Sub
        End If
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            ' The statement is built by concatenation. Only the list name is escaped: backslashes
            ' are doubled, then quotes. The user id and asunto are numbers, the date is the
            ' formatted text, and a revision of -1 becomes Null.
            Dim strQuery As String = "INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_usuario, fecha_limite, id_asunto, fecha_creacion, id_isometrico) VALUES ('" & lista_materiales.Replace("\", "\\").Replace("'", "''") & "', " & CStr(Me._auth_id) & ", '" & fecha_limite & "', " & CStr(numero_asunto) & ", Now(), " & IIf(codigo_revision = -1, "Null", codigo_revision) & ")"
            cnx.manipuladorDatos(strQuery)
            cnx.cerrarConexion()
            ' Clicking Button117 reloads the first-level grid so that the new list appears.
            Me.Button117.PerformClick()
            MsgBox("Se ha creado una nueva lista")
        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
    End Sub

    Private Sub Button117_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button117.Click
        Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)

        ' Clearing the data source and columns first stops the three button columns from piling up
        ' on each refresh.
        Me.DataGridView24.DataSource = Nothing
        Me.DataGridView24.Columns.Clear()
        todosListasdeMateriales = materiales.GetListasdeMateriales(Me._asunto)

        ' bindingsource2 keeps the unfiltered table, which the TextBox64 filter starts from.
        Me.bindingsource2.DataSource = todosListasdeMateriales
        Me.DataGridView24.DataSource = Me.bindingsource2
        Me.DataGridView24.Columns("codigo").Visible = False
        Me.DataGridView24.Columns("nombre").Width = 175
        Me.DataGridView24.AllowUserToAddRows = False

        ' Buttons are added after the bound columns. With the three bound columns codigo, nombre and
        ' fecha_limite they get indexes 3, 4 and 5, which the cell click handler for DataGridView24
        ' relies on.
        Dim Column1 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        Column1.Name = "Añadir"
        Column1.HeaderText = "+"
        Column1.Text = "+"
        ' DisplayIndex moves each button on screen among the bound columns. Its column index stays
        ' after them.
        Column1.DisplayIndex = 2
        Column1.Width = 25
        Column1.Visible = True
        Column1.UseColumnTextForButtonValue = True
        Column1.DefaultCellStyle.BackColor = Color.Green
        Me.DataGridView24.Columns.Add(Column1)

        Dim Column2 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        Column2.Name = "Modificar"
        Column2.HeaderText = "M"
        Column2.Text = "M"
        Column2.DisplayIndex = 3
        Column2.Width = 25
        Column2.Visible = True
        Column2.UseColumnTextForButtonValue = True
        Column2.DefaultCellStyle.BackColor = Color.Yellow
        Me.DataGridView24.Columns.Add(Column2)

        Dim Column3 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        Column3.Name = "Eliminar"
        Column3.HeaderText = "-"
        Column3.Text = "-"
        Column3.DisplayIndex = 4
        Column3.Width = 25
        Column3.Visible = True
        Column3.UseColumnTextForButtonValue = True
        Column3.DefaultCellStyle.BackColor = Color.Red
        Me.DataGridView24.Columns.Add(Column3)

        ' The second-level grid is loaded only when there is at least one first-level list.
        If Me.DataGridView24.RowCount <> 0 Then
            Me.Button119.PerformClick()
        End If

    End Sub

    Private Sub TextBox64_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox64.TextChanged
        Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)
        ' The full table is taken back from bindingsource2. Filtering then always starts from all
        ' lists, not from the previous filter's result.
        todosListasdeMateriales = bindingsource2.DataSource
        ' The grid is bound to the filtered result directly, leaving bindingsource2 holding the
        ' full table.
        Me.DataGridView24.DataSource = materiales.GetFiltroDatagrid_uncampo("and", todosListasdeMateriales, Me.TextBox64.Text, "nombre")
        ' Every remaining row is selected before Button119 runs, and Button119 passes
        ' DataGridView24 to GetListasdeMateriales2nivel.
        For Each row As DataGridViewRow In Me.DataGridView24.Rows
            row.Selected = True
        Next
        If Me.DataGridView24.RowCount <> 0 Then
            Me.Button119.PerformClick()
        End If
    End Sub

    Private Sub Button119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button119.Click
        Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)

        Me.DataGridView25.DataSource = Nothing
        Me.DataGridView25.Columns.Clear()
        ' The check is made against the full first-level table, not the rows currently shown.
        If Me.todosListasdeMateriales.Rows.Count = 0 Then
            MsgBox("Seleccione primero una lista al menos de 1º Nivel")
            Exit Sub
        End If
        ' The second level is derived from the asunto together with the first-level grid itself.
        todosListasdeMateriales2nivel = materiales.GetListasdeMateriales2nivel(Me._asunto, Me.DataGridView24)

        Me.bindingsource3.DataSource = todosListasdeMateriales2nivel
        Me.DataGridView25.DataSource = Me.bindingsource3
        Me.DataGridView25.Columns("codigo").Visible = False
        Me.DataGridView25.Columns("nombre").Width = 175
        Me.DataGridView25.AllowUserToAddRows = False

        ' The cell click handler for DataGridView25 takes the action (3, 4, 5) from these names.
        Dim Column1 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        Column1.Name = "Añadir"
        Column1.HeaderText = "+"
        Column1.Text = "+"
        Column1.DisplayIndex = 3
        Column1.Width = 25
        Column1.Visible = True
        Column1.UseColumnTextForButtonValue = True
        Column1.DefaultCellStyle.BackColor = Color.Green
        Me.DataGridView25.Columns.Add(Column1)

        Dim Column2 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        Column2.Name = "Modificar"
        Column2.HeaderText = "M"
        Column2.Text = "M"
        Column2.DisplayIndex = 4
        Column2.Width = 25
        Column2.Visible = True
        Column2.UseColumnTextForButtonValue = True
        Column2.DefaultCellStyle.BackColor = Color.Yellow
        Me.DataGridView25.Columns.Add(Column2)

        Dim Column3 As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        Column3.Name = "Eliminar"
        Column3.HeaderText = "-"
        Column3.Text = "-"
        Column3.DisplayIndex = 5
        Column3.Width = 25
        Column3.Visible = True
        Column3.UseColumnTextForButtonValue = True
        Column3.DefaultCellStyle.BackColor = Color.Red
        Me.DataGridView25.Columns.Add(Column3)
    End Sub

    Private Sub TextBox72_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox72.TextChanged
        Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)
        Dim id_lista2nivel As New ArrayList
        ' The filter always starts from the full second-level table held by bindingsource3.
        todosListasdeMateriales2nivel = bindingsource3.DataSource
        Me.DataGridView25.DataSource = materiales.GetFiltroDatagrid_uncampo("and", todosListasdeMateriales2nivel, Me.TextBox72.Text, "nombre")

        Dim _parentIds As String
        For Each row As DataGridViewRow In Me.DataGridView25.Rows
            row.Selected = True
            ' Each shown second-level row contributes its id_lista_original, which is matched
            ' against codigo in the first-level table.
            id_lista2nivel.Add(row.Cells("id_lista_original").Value)
        Next
        For Each lista As String In id_lista2nivel
            ' The ids are joined with spaces. Starting from Nothing, ids 4 and 9 give "4" and then
            ' "4 9".
            _parentIds = (_parentIds & " " & lista).Trim()
        Next
        ' When the filter leaves no second-level rows, _parentIds stays Nothing and the
        ' first-level grid keeps its current rows.
        If IsNothing(_parentIds) = False Then
            ' With "or", a first-level row is kept when its codigo matches any of the joined ids.
            Me.DataGridView24.DataSource = materiales.GetFiltroDatagrid_uncampo("or", Me.todosListasdeMateriales, _parentIds, "codigo")
        End If
    End Sub

    Private Sub Rbt_Origen_ListaMaterial_CheckedChanged(ByVal sender As RadioButton, ByVal e As System.EventArgs) Handles _
RadioButton76.CheckedChanged, RadioButton77.CheckedChanged
        ' "Interna" shows both panels and sets the origin to the literal text Null (written as SQL
        ' NULL); any other text, also the default Cliente checked before its text is set, the client.
        If sender.Text <> "Interna" Then
            Me.SplitContainer6.Visible = False
            Me.SplitContainer7.Visible = False
            Me.origenlistamateriales = Me.id_cliente
        Else
            Me.SplitContainer6.Visible = True
            Me.SplitContainer7.Visible = True
            Me.origenlistamateriales = "Null"
        End If
    End Sub

    Private Sub DataGridView24_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView24.CellClick
        ' After the bound columns codigo, nombre and fecha_limite, indexes 3, 4 and 5 are the add,
        ' modify and delete buttons, in that order. The index is passed as the action.
        If (e.ColumnIndex >= 3 And e.ColumnIndex <= 5) And e.RowIndex >= 0 Then
            Dim _columna As Integer = e.ColumnIndex
            Dim _id As String = DataGridView24.Rows(e.RowIndex).Cells(0).Value.ToString
            Dim _lista As String = DataGridView24.Rows(e.RowIndex).Cells(1).Value.ToString
            ' An empty revision combo gives -1. Otherwise its SelectedValue is converted to an
            ' Integer.
            Dim _revision As Integer = IIf(Me.ComboBox1.Text = "", -1, Me.ComboBox1.SelectedValue)
            Dim _fecha_limite As String = Me.DateTimePicker12.Value.ToString("yyyy/MM/dd")
            ' This uses the same rule as Button101: a date of today or earlier becomes the picked
            ' date + 7 days.
            If _fecha_limite <= Now Then
                _fecha_limite = Me.DateTimePicker12.Value.AddDays(7).ToString("yyyy/MM/dd")
            End If
            Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)
            ' The client value returned here is not used. Only the call itself happens before the
            ' action.
            materiales.establecer_cliente()
            Dim _column_numero_asunto As Integer = -1
            Dim _column_cliente_listademateriales As String = Me.TextBox67.Text
            Dim _column_proyecto As Integer = -1
            ' Level 1 is passed with a fixed -1 as the last argument. In the same position, the
            ' second-level handler passes the parent list id.
            materiales.acciones_listas_materiales(1, _columna, _id, _lista, _revision, Me._asunto, _fecha_limite, Me.origenlistamateriales, _column_numero_asunto, _column_cliente_listademateriales, _column_proyecto)
            ' Button117 reloads both levels after the action.
            Me.Button117.PerformClick()
        End If
    End Sub

    Private Sub DataGridView25_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView25.CellClick
        ' Any button column is accepted, whatever its index. The action is taken from the column
        ' name below.
        If (e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso TypeOf DataGridView25.Columns(e.ColumnIndex) Is DataGridViewButtonColumn) Then
            Dim id_lista_padre As Integer
            ' Exactly one selected first-level row is required, and its first cell gives the
            ' parent list id.
            If Me.DataGridView24.SelectedRows.Count = 0 Then
                MsgBox("seleccione una lista padre")
                Exit Sub
            End If
            If Me.DataGridView24.SelectedRows.Count > 1 Then
                MsgBox("Solo puede seleccionar una lista padre")
                Exit Sub
            Else
                For Each row As DataGridViewRow In Me.DataGridView24.SelectedRows
                    id_lista_padre = row.Cells(0).Value
                Next
            End If
            ' Name lookup maps Añadir to 0 + 3 = 3, Modificar to 4 and Eliminar to 5, the same
            ' numbers the first level passes as column indexes. An unknown name would give -1 + 3
            ' = 2.
            Dim _columna As Integer = Array.IndexOf({"Añadir", "Modificar", "Eliminar"}, DataGridView25.Columns(e.ColumnIndex).Name) + 3
            Dim _id As String = DataGridView25.Rows(e.RowIndex).Cells(0).Value.ToString
            Dim _lista As String = DataGridView25.Rows(e.RowIndex).Cells(1).Value.ToString
            Dim _revision As Integer = IIf(Me.ComboBox1.Text = "", -1, Me.ComboBox1.SelectedValue)
            Dim _fecha_limite As String = Me.DateTimePicker12.Value.ToString("yyyy/MM/dd")
            If _fecha_limite <= Now Then
                _fecha_limite = Me.DateTimePicker12.Value.AddDays(7).ToString("yyyy/MM/dd")
            End If
            Dim materiales As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)
            materiales.establecer_cliente()
            Dim _column_numero_asunto As Integer = -1
            Dim _column_cliente_listademateriales As String = Me.TextBox67.Text
            materiales.acciones_listas_materiales(2, _columna, _id, _lista, _revision, Me._asunto, _fecha_limite, Me.origenlistamateriales, _column_numero_asunto, _column_cliente_listademateriales, id_lista_padre)
            ' Only the second-level grid is reloaded after the action.
            Me.Button119.PerformClick()
        End If
    End Sub

    Private Sub Button106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button106.Click

    End Sub

    Private Sub Button108_Click(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles Button108.Click
        ' The value toggles between 0 and 1 and the lock image shows the state. Any other value is
        ' left unchanged.
        If Me.bloqueo_acciones = 0 Then
            Me.bloqueo_acciones = 1
            sender.BackgroundImage = My.Resources.candado_cerrado
        ElseIf Me.bloqueo_acciones = 1 Then
            Me.bloqueo_acciones = 0
            sender.BackgroundImage = My.Resources.candado_abierto
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' On each tick the panel returns to transparent whenever its colour was set to anything
        ' else.
        If Me.SplitContainer18.Panel2.BackColor <> Color.Transparent Then
            Me.SplitContainer18.Panel2.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub TextBox66_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox66.Enter
        Dim proveedores As New Materiales_Produccion(Me._asunto, Me._auth_id, Me.id_cliente)
        ' Suppliers are reloaded every time the field gains focus and are then attached to
        ' TextBox66 through Get_Listbox.
        Me.todosproveedores = proveedores.Getproveedores(Me._asunto)
        proveedores.Get_Listbox(Me.TextBox66, Me.todosproveedores)
    End Sub

End Class
