' Loads delegations and isometrics on a background worker and binds them to the combo boxes. The
' combo selection handlers are attached only after that binding, so binding does not fire them.
' Material rows in DataGridView22 and two levels of material lists are edited by clicking action
' columns, whose codes go to acciones_materiales or acciones_listas_materiales on a
' Materiales_Produccion instance. Level 1 lists are in DataGridView24 and level 2 lists in
' DataGridView25. After each list action the grid is rebuilt by clicking Button117 or Button119,
' and rebuilding level 1 also rebuilds level 2. Text boxes filter the grids from the full data
' held in the binding sources, and form fields such as id_lista_material_nivel1 and
' origenlistamateriales carry selections between handlers.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DataGridViewAutoFilter


Partial Public Class ControlMateriales
    Inherits System.Windows.Forms.Form

    Private Sub ControlMateriales_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Attached at load so the colouring in dgv_CellFormatting_estado_materiales applies to
        ' every later binding of DataGridView23.
        AddHandler DataGridView23.CellFormatting,
            AddressOf dgv_CellFormatting_estado_materiales
        ' The combo handlers are detached before the worker binds data sources, because setting
        ' DataSource and SelectedValue raises SelectedIndexChanged. ComboBox1 and ComboBox6 are
        ' re-attached at the end of RunWorkerCompleted.
        RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        RemoveHandler ComboBox6.SelectedIndexChanged, AddressOf ComboBox6_SelectedIndexChanged
        RemoveHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged
        Me.WindowState = FormWindowState.Maximized
        BackgroundWorker1.RunWorkerAsync()
        Timer1.Interval = 4000
        Timer1.Start()
        ' PerformClick runs these click handlers synchronously, before the background worker has
        ' finished, so they must not depend on the combo values.
        Button3.PerformClick()
        Button20.PerformClick()

    End Sub
    ''' <summary>
    ''' Runs off the UI thread, so it only stores query results in form fields and touches no
    ''' control.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim ConsultasHomologacionSoldador As New ConsultasHomologacionSoldador(id_asunto, _auth_id, id_cliente)
        TodosDelegaciones = ConsultasHomologacionSoldador.GetDelegaciones()
        Dim ConsultasControlProduccion = New ConsultasNorlalorWeldingBook(id_asunto, _auth_id, id_cliente, _obra_generica)
        TodosIsometricos = ConsultasControlProduccion.GetTodosIsometricos
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On failure the message is shown and the method returns, leaving both combos unbound and
        ' their selection handlers detached.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, My.Application.Info.Title,
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ComboBox6.DataSource = TodosDelegaciones
        ComboBox6.DisplayMember = "nombre"
        ComboBox6.ValueMember = "codigo"
        Dim ConsultasMaterialesProduccion As New ConsultasNorlalorWeldingBook(id_asunto, _auth_id, id_cliente, _obra_generica)
        ' The matter's own delegation is queried separately and preselected in the full delegation
        ' list.
        iddelegacion = ConsultasMaterialesProduccion.GetDelegacionAsunto
        ComboBox6.SelectedValue = iddelegacion
        ComboBox1.DataSource = TodosIsometricos
        ComboBox1.DisplayMember = "cod_isometrico"
        ComboBox1.ValueMember = "id_isometrico"
        ' Takes the first isometric of the bound list as the initial selection, since no handler
        ' is attached yet to set it.
        idisometrico = ComboBox1.SelectedValue
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        AddHandler ComboBox6.SelectedIndexChanged, AddressOf ComboBox6_SelectedIndexChanged

    End Sub

    Private Sub TextBox63_TextChanged(sender As Object, e As EventArgs) Handles TextBox63.TextChanged
        Dim ConsultasMaterialesProduccion As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
        ' Re-reads the binding source's unfiltered table on every keystroke, so each filter starts
        ' from the full list rather than from the previous filtered result.
        todoslistaMateriales = bindingsource1.DataSource
        DataGridView22.DataSource = ConsultasMaterialesProduccion.GetFiltroDatagrid(todoslistaMateriales, TextBox63)
    End Sub

    Private Sub TextBox65_TextChanged(sender As Object, e As EventArgs) Handles TextBox65.TextChanged
        Dim ConsultasMaterialesProduccion As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
        todosRellenarListaMateriales = bindingsource4.DataSource
        DataGridView23.DataSource = ConsultasMaterialesProduccion.GetFiltroDatagrid(todosRellenarListaMateriales, TextBox65)
    End Sub

    Private Sub DataGridView22_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView22.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Column 12 is copied to TextBox5 and column 0 is kept as the selected material id, on
        ' every click, including clicks that run no action.
        TextBox5.Text = DataGridView22.Rows(e.RowIndex).Cells(12).Value.ToString()
        id_material_base_datos = DataGridView22.Rows(e.RowIndex).Cells(0).Value.ToString()
        If TextBox69.Text <> "" And TextBox5.Text <> "" Then
            ' Both factors are rounded to two decimals before multiplying. For example, 1.256
            ' becomes 1.26, and times 3 gives 3.78 in TextBox1.
            TextBox1.Text = Math.Round(Decimal.Parse(TextBox5.Text), 2) * Math.Round(Decimal.Parse(TextBox69.Text), 2)
        End If

        ' Clicks in columns 14 to 17 are actions, and the column index itself is passed as the
        ' action code.
        If e.ColumnIndex >= 14 And e.ColumnIndex <= 17 Then
            Try
                Dim _accion As Integer = e.ColumnIndex
                Dim _id_material_base_datos As String = id_material_base_datos
                Dim _Code_Material As String = DataGridView22.Rows(e.RowIndex).Cells(1).Value.ToString()
                Dim _Version_Material As String = DataGridView22.Rows(e.RowIndex).Cells(2).Value.ToString()
                Dim ConsultasListaMateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
                Dim _id_cliente As String = ConsultasListaMateriales.establecer_cliente()
                ' An empty client from establecer_cliente falls back to the form's id_cliente. The
                ' marker " IS NULL " is turned into the literal "Null" for the query.
                If _id_cliente = "" Then
                    _id_cliente = id_cliente
                ElseIf _id_cliente = " IS NULL " Then
                    _id_cliente = "Null"
                End If

                Dim _Cantidad As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(4).Value.ToString() = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(4).Value.ToString())
                Dim _Tipo_Material As String = DataGridView22.Rows(e.RowIndex).Cells(5).Value.ToString()
                Dim _Material_Rot As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(6).Value.ToString() = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(6).Value.ToString())
                Dim _Size As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(7).Value.ToString() = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(7).Value.ToString())
                Dim _Size_Rot As String = "-1"
                Dim _Sch_Wt_Rot As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(9).Value.ToString() = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(9).Value.ToString())
                Dim _Producto As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(10).Value.ToString() = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(10).Value.ToString())
                Dim _Norma As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(11).Value.ToString() = "", "-1", DataGridView22.Rows(e.RowIndex).Cells(11).Value.ToString())
                Dim _Schedule_Weight As String = IIf(DataGridView22.Rows(e.RowIndex).Cells(12).Value.ToString() = "", "1", DataGridView22.Rows(e.RowIndex).Cells(12).Value.ToString())
                Dim _Material As String = DataGridView22.Rows(e.RowIndex).Cells(13).Value.ToString()

                ConsultasListaMateriales.acciones_materiales(_accion, _id_material_base_datos, _Code_Material, _Version_Material, _id_cliente, _Cantidad, _Tipo_Material, _Material_Rot, _Size, _Size_Rot, _Sch_Wt_Rot, _Producto, _Norma, _Schedule_Weight, _Material)
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Application.Info.Title,
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub

    Private Sub DataGridView22_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView22.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.V Then
            Try
                For Each row As String In Clipboard.GetText.Split(ControlChars.CrLf)
                    ' Each clipboard line is trimmed of spaces and leftover CR/LF before splitting
                    ' on tabs, so Excel-style copied rows map cell by cell.
                    Dim CellsText() As String = row.Trim(" "c, ControlChars.Cr, ControlChars.Lf).Split(ControlChars.Tab)
                    ' A pasted row is added only if its tab-separated cell count equals the column
                    ' count of the list the grid shows. Other rows are skipped without a message.
                    If CellsText.Length = todoslistaMateriales.Columns.Count Then
                        todoslistaMateriales.Rows.Add(CellsText)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Application.Info.Title,
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' DataGridViewRow.Clone copies the row and cell structure but not the cell values, so each
    ''' value is copied by index.
    ''' </summary>
    Function CloneWithValues(ByVal row As DataGridViewRow) As DataGridViewRow
        Dim rowClone As DataGridViewRow = row.Clone
        For index As Integer = 0 To row.Cells.Count - 1
            rowClone.Cells(index).Value = row.Cells(index).Value
        Next
        Return rowClone
    End Function

    Private Sub Button101_Click(sender As Object, e As EventArgs) Handles Button101.Click
        Dim conexion As New Conexion
        Dim _nombre_lista As String = TextBox64.Text
        Dim _fechaentrega As String
        _fechaentrega = DateTimePicker1.Value.ToString("yyyy/MM/dd")

        ' The string is compared with Now by late conversion. A delivery date not later than now
        ' is replaced with seven days from now, so a picker left on today gives today plus 7.
        If _fechaentrega <= Now Then
            _fechaentrega = Now.AddDays(7).ToString("yyyy/MM/dd")
        End If
        If _nombre_lista = "" Then
            MsgBox("Introduzca un nombre de lista")
            Exit Sub
        End If
        ' An empty isometric selection is sent as -1.
        Dim _idisometrico As Integer = IIf((IsNothing(ComboBox1.SelectedValue)), -1, ComboBox1.SelectedValue)
        If id_asunto = -1 Then
            MsgBox("El asunto no existe, seleccione uno")
            Exit Sub
        End If

        Try
            Dim ConsultasListaMateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
            Dim _id_lista_material_nivel1 As Integer = -1
            Dim _Id_area As String = TextBox67.Text
            Dim _Id_paquete As Integer = -1
            ' Level 1 and action 3, the same code as the "+" column, with -1 as the id of the new
            ' list. The origin comes from the radio buttons via origenlistamateriales.
            ConsultasListaMateriales.acciones_listas_materiales(1, 3, -1, _nombre_lista, _idisometrico, id_asunto, _fechaentrega, origenlistamateriales, _id_lista_material_nivel1, _Id_area, _Id_paquete)
            ' Reloads level 1, which in turn reloads level 2 when any list exists.
            Button117.PerformClick()
            MsgBox("Se ha creado una nueva lista")
        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number, vbCritical, Err.Description)
        End Try

    End Sub


    Private Sub Button117_Click(sender As Object, e As EventArgs) Handles Button117.Click
        Dim consultasListasmateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
        DataGridView24.DataSource = Nothing
        ' Columns are cleared along with the data source so the three button columns are not added
        ' again on each reload.
        DataGridView24.Columns.Clear()

        todosListasdeMateriales = consultasListasmateriales.GetListasdeMateriales(id_asunto)

        bindingsource2.DataSource = todosListasdeMateriales

        DataGridView24.DataSource = bindingsource2
        ' codigo is hidden but stays in the grid, and the click handlers read it as the list id.
        DataGridView24.Columns("codigo").Visible = False

        DataGridView24.Columns("nombre").Width = 175
        DataGridView24.Columns("fecha_limite").Width = 100
        DataGridView24.AllowUserToAddRows = False
        'Anadir Botones +----------------------------------------------------------------------------------
        Dim Add_button As New DataGridViewButtonColumn()
        Add_button.Name = "Añadir"
        Add_button.HeaderText = "+"
        Add_button.Text = "+"
        ' DisplayIndex only sets where the column is shown. Its collection index is after the data
        ' columns, and that index is what DataGridView24_CellClick compares with 3 to 5.
        Add_button.DisplayIndex = 3
        Add_button.Width = 25
        Add_button.Visible = True
        Add_button.UseColumnTextForButtonValue = True
        Add_button.DefaultCellStyle.BackColor = Color.Green
        DataGridView24.Columns.Add(Add_button)
        'Anadir Botones M----------------------------------------------------------------------------------
        Dim Mod_button As New DataGridViewButtonColumn()
        Mod_button.Name = "Modificar"
        Mod_button.HeaderText = "M"
        Mod_button.Text = "M"
        Mod_button.DisplayIndex = 4
        Mod_button.Width = 25
        Mod_button.Visible = True
        Mod_button.UseColumnTextForButtonValue = True
        Mod_button.DefaultCellStyle.BackColor = Color.Yellow
        DataGridView24.Columns.Add(Mod_button)
        'Anadir Botones -----------------------------------------------------------------------------------
        Dim Del_button As New DataGridViewButtonColumn()
        Del_button.Name = "Eliminar"
        Del_button.HeaderText = "-"
        Del_button.Text = "-"
        Del_button.DisplayIndex = 5
        Del_button.Width = 25
        Del_button.Visible = True
        Del_button.UseColumnTextForButtonValue = True
        Del_button.DefaultCellStyle.BackColor = Color.Red
        DataGridView24.Columns.Add(Del_button)
        ' Level 2 is reloaded only when level 1 has rows. Button119 otherwise stops with a
        ' message.
        If DataGridView24.RowCount <> 0 Then
            Button119.PerformClick()
        End If

    End Sub

    Private Sub TextBox64_TextChanged(sender As Object, e As EventArgs) Handles TextBox64.TextChanged
        Dim ConsultasListasMateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
        todosListasdeMateriales = bindingsource2.DataSource
        DataGridView24.DataSource = ConsultasListasMateriales.GetFiltroDatagrid_uncampo("and", todosListasdeMateriales, TextBox64.Text, "nombre")
        For Each itmRow As DataGridViewRow In DataGridView24.Rows
            ' All rows that pass the filter are selected.
            itmRow.Selected() = True
        Next

        If DataGridView24.RowCount <> 0 Then
            Button119.PerformClick()
        End If

    End Sub

    Private Sub Button119_Click(sender As Object, e As EventArgs) Handles Button119.Click
        Dim consultasListasmateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
        DataGridView25.DataSource = Nothing
        DataGridView25.Columns.Clear()

        ' Level 2 is not loaded while the level 1 table is empty. The level 2 query itself takes
        ' only id_asunto.
        If todosListasdeMateriales.Rows.Count = 0 Then
            MsgBox("Seleccione primero una lista al menos de 1º Nivel")
            Exit Sub
        End If

        ' Loaded into bindingsource3 so TextBox72 can later filter from this full table.
        todosListasdeMateriales2nivel = consultasListasmateriales.GetListasdeMateriales2nivel(id_asunto)

        bindingsource3.DataSource = todosListasdeMateriales2nivel

        DataGridView25.DataSource = bindingsource3
        DataGridView25.Columns("codigo").Visible = False

        DataGridView25.Columns("nombre").Width = 175

        DataGridView25.AllowUserToAddRows = False
        'Anadir Botones +----------------------------------------------------------------------------------
        Dim Add_button As New DataGridViewButtonColumn()
        Add_button.Name = "Añadir"
        Add_button.HeaderText = "+"
        Add_button.Text = "+"
        Add_button.DisplayIndex = 3
        Add_button.Width = 25
        Add_button.Visible = True
        Add_button.UseColumnTextForButtonValue = True
        Add_button.DefaultCellStyle.BackColor = Color.Green
        DataGridView25.Columns.Add(Add_button)
        'Anadir Botones M----------------------------------------------------------------------------------
        Dim Mod_button As New DataGridViewButtonColumn()
        Mod_button.Name = "Modificar"
        Mod_button.HeaderText = "M"
        Mod_button.Text = "M"
        Mod_button.DisplayIndex = 4
        Mod_button.Width = 25
        Mod_button.Visible = True
        Mod_button.UseColumnTextForButtonValue = True
        Mod_button.DefaultCellStyle.BackColor = Color.Yellow
        DataGridView25.Columns.Add(Mod_button)
        'Anadir Botones -----------------------------------------------------------------------------------
        Dim Del_button As New DataGridViewButtonColumn()
        Del_button.Name = "Eliminar"
        Del_button.HeaderText = "-"
        Del_button.Text = "-"
        Del_button.DisplayIndex = 5
        Del_button.Width = 25
        Del_button.Visible = True
        Del_button.UseColumnTextForButtonValue = True
        Del_button.DefaultCellStyle.BackColor = Color.Red
        DataGridView25.Columns.Add(Del_button)


    End Sub

    Private Sub TextBox72_TextChanged(sender As Object, e As EventArgs) Handles TextBox72.TextChanged
        Dim ConsultasListasMateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
        Dim filtrolistamaterialesid As New ArrayList
        todosListasdeMateriales2nivel = bindingsource3.DataSource

        DataGridView25.DataSource = ConsultasListasMateriales.GetFiltroDatagrid_uncampo("and", todosListasdeMateriales2nivel, TextBox72.Text, "nombre")

        For Each itmRow As DataGridViewRow In DataGridView25.Rows
            itmRow.Selected() = True
            ' Collects the level 1 parent id of every level 2 row that passes the name filter.
            filtrolistamaterialesid.Add(itmRow.Cells("id_lista_original").Value)

        Next


        Dim unionfiltrolistamateriales As String
        For Each ids As String In filtrolistamaterialesid
            ' Joins the ids with single spaces, so ids 5 and 8 give "5 8".
            unionfiltrolistamateriales = (unionfiltrolistamateriales & " " & ids).ToString.Trim
        Next


        ' With no matching level 2 rows the string stays Nothing, and the level 1 grid is left as
        ' it was. Otherwise level 1 is narrowed to the parents by an "or" filter on codigo.
        If Not IsNothing(unionfiltrolistamateriales) Then
            DataGridView24.DataSource = ConsultasListasMateriales.GetFiltroDatagrid_uncampo("or", todosListasdeMateriales, unionfiltrolistamateriales, "codigo")

        End If

    End Sub

    Private Sub Rbt_Origen_ListaMaterial_CheckedChanged(sender As RadioButton, e As EventArgs) Handles RadioButton76.CheckedChanged, RadioButton77.CheckedChanged

        ' Branches on the sender's text, not on Checked. "Interna" sends the literal "Null" (SQL NULL) and shows the
        ' area controls; any other text, also the default Cliente checked before its text is set, the client id.
        If sender.Text <> "Interna" Then
            Button104.Visible = False
            Button105.Visible = False
            TextBox66.Visible = False
            TextBox67.Visible = False
            origenlistamateriales = id_cliente
        Else
            Button104.Visible = True
            Button105.Visible = True
            TextBox66.Visible = True
            TextBox67.Visible = True
            origenlistamateriales = "Null"
        End If

    End Sub

    Private Sub DataGridView24_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView24.CellClick

        If e.RowIndex < 0 Then Exit Sub
        ' Every click on a row stores its id and date and refills the material table, even when no
        ' action column is clicked.
        id_lista_material_nivel1 = DataGridView24.Rows(e.RowIndex).Cells(0).Value.ToString()
        fecha_limite_lista_seleccionada = Format(Date.Parse(DataGridView24.Rows(e.RowIndex).Cells(2).Value.ToString()), "yyyy-MM-dd")
        rellenar_tabla_lista_materiales()


        ' Only column indexes 3 to 5 act, and that index is the action code (3 "+", 4 "M", 5 "-").
        ' This holds only while the button columns sit at those collection indexes.
        If e.ColumnIndex >= 3 And e.ColumnIndex <= 5 Then
            Try
                Dim _accion As Integer = e.ColumnIndex
                Dim _id_lista_material_nivel1 As String = id_lista_material_nivel1
                Dim _nombre_lista As String = DataGridView24.Rows(e.RowIndex).Cells(1).Value.ToString()
                Dim _idisometrico As Integer = IIf(ComboBox1.Text = "", -1, ComboBox1.SelectedValue)
                Dim _fechaentrega As String
                _fechaentrega = fecha_limite_lista_seleccionada
                ' Here the stored list date is checked, but a past date is replaced by the picker
                ' value plus seven days, not by now plus seven.
                If _fechaentrega <= Now Then
                    _fechaentrega = DateTimePicker1.Value.AddDays(7).ToString("yyyy/MM/dd")
                End If

                Dim ConsultasListaMateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
                Dim _id_cliente As String = ConsultasListaMateriales.establecer_cliente()
                Dim _id_lista_padre As Integer = -1
                Dim _Id_area As String = TextBox67.Text
                Dim _Id_paquete As Integer = -1
                ' Level 1 call. The parent slot and the last slot are both -1.
                ConsultasListaMateriales.acciones_listas_materiales(1, _accion, _id_lista_material_nivel1, _nombre_lista, _idisometrico, id_asunto, _fechaentrega, origenlistamateriales, _id_lista_padre, _Id_area, _Id_paquete)
                ' Rebuilds level 1, and through it level 2, so the grid shows the result of the
                ' action.
                Button117.PerformClick()
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Application.Info.Title,
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub

    Private Sub DataGridView25_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView25.CellClick
        ' Any button column triggers, and its name, not its position, decides the action.
        If e.ColumnIndex >= 0 AndAlso TypeOf DataGridView25.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
            Try
                Dim lista_seleccionada_nivel_1 As Integer
                ' Exactly one level 1 row must be selected, because its id becomes the parent of
                ' the level 2 list.
                If DataGridView24.SelectedRows.Count() = 0 Then
                    MsgBox("seleccione una lista padre")
                    Exit Sub
                End If

                If DataGridView24.SelectedRows.Count > 1 Then
                    MsgBox("Solo puede seleccionar una lista padre")
                    Exit Sub
                End If

                For Each fila_selecccionada As DataGridViewRow In DataGridView24.SelectedRows
                    lista_seleccionada_nivel_1 = fila_selecccionada.Cells(0).Value
                Next

                ' The action code comes from the column name: "Añadir" gives 0 + 3 = 3,
                ' "Modificar" 4 and "Eliminar" 5, the same codes level 1 uses.
                Dim _accion As Integer = Array.IndexOf({"Añadir", "Modificar", "Eliminar"}, DataGridView25.Columns(e.ColumnIndex).Name) + 3
                Dim _id_lista_material_nivel2 As String = DataGridView25.Rows(e.RowIndex).Cells(0).Value.ToString()
                Dim _nombre_lista As String = DataGridView25.Rows(e.RowIndex).Cells(1).Value.ToString()
                Dim _idisometrico As Integer = IIf(ComboBox1.Text = "", -1, ComboBox1.SelectedValue)
                Dim _fechaentrega As String
                ' Level 2 actions always start from the picker date, not from a stored list date.
                _fechaentrega = DateTimePicker1.Value.ToString("yyyy/MM/dd")
                If _fechaentrega <= Now Then
                    _fechaentrega = DateTimePicker1.Value.AddDays(7).ToString("yyyy/MM/dd")
                End If

                Dim ConsultasListaMateriales As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)
                Dim _id_cliente As String = ConsultasListaMateriales.establecer_cliente()
                Dim _Id_lista_material_nivel1 As Integer = -1
                Dim _Id_area As String = TextBox67.Text
                ' Level 2 call. The selected parent id goes in the last argument, the slot level 1
                ' calls fill with -1, while the level 1 slot gets -1.
                ConsultasListaMateriales.acciones_listas_materiales(2, _accion, _id_lista_material_nivel2, _nombre_lista, _idisometrico, id_asunto, _fechaentrega, origenlistamateriales, _Id_lista_material_nivel1, _Id_area, lista_seleccionada_nivel_1)
                ' Only level 2 is rebuilt, so the level 1 selection used as parent is kept.
                Button119.PerformClick()
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Application.Info.Title,
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
    End Sub
End Class
