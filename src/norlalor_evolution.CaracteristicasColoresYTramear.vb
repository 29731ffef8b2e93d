' Builds an editing panel on the selected tab and clears it, and styles data grids after binding.
' Tramear empties the left panel of the tab's SplitContainer and adds an inner container whose
' name ends in "editar". Its top half is a two-column grid of label buttons and input controls
' made from characteristic rows. Combo boxes are filled through datatable_caracteristicas and
' cargar_combobox, and existing records appear in an auto-filter DataGridView below.
' reset_parametros("editar") works only after that inner container exists, and the
' DataBindingComplete handlers colour rows and status cells once a grid has bound.
Imports System.Runtime.InteropServices.ComTypes
Imports Renci.SshNet
Imports System.Data.SqlClient
Imports DataGridViewAutoFilter
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Cryptography
Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The loop overwrites sc on every match, so the last SplitContainer whose name contains panel
    ''' wins. If none matches, sc stays a new empty container and every loop below does nothing.
    ''' </summary>
    Private Sub reset_parametros(panel As String)

        Dim sc As New SplitContainer
        For Each ctrl In ObtenerControles(Of SplitContainer)(TCInicio.TabPages(TCInicio.SelectedIndex))
            If ctrl.Name.Contains(panel) Then
                sc = ctrl
            End If
        Next

        ' A button tagged "1" counts as selected. It gets the default control colour back and its
        ' tag is set to 0.
        For Each bt As Button In ObtenerControles(Of Button)(sc.Panel1)
            If Not IsDBNull(bt.Tag) Then
                If bt.Tag = "1" Then
                    bt.BackColor = SystemColors.Control
                    bt.Tag = 0

                End If

            End If
        Next
        For Each cb As ComboBox In ObtenerControles(Of ComboBox)(sc.Panel1)
            ' An index of -1 clears the selection rather than choosing the first item.
            cb.SelectedIndex = -1


        Next
        For Each tb As TextBox In ObtenerControles(Of TextBox)(sc.Panel1)
            tb.Text = ""

        Next
        For Each dtp As DateTimePicker In ObtenerControles(Of DateTimePicker)(sc.Panel1)
            ' Date pickers cannot be blank, so they reset to the current moment.
            dtp.Value = Now


        Next
        For Each chk As CheckBox In ObtenerControles(Of CheckBox)(sc.Panel1)
            chk.Checked = False

        Next
    End Sub
    ''' <summary>
    ''' Returns distinct pairs with the columns nombre and codigo, the names cargar_combobox binds
    ''' to. Example: tabla "t", campo_id "id", campo_nombre "n" and both filters 0 give "SELECT
    ''' DISTINCT x.n as nombre, x.id AS codigo FROM t as x".
    ''' </summary>
    Private Function datatable_caracteristicas(tabla As String, campo_id As String, campo_nombre As String, filtro_asunto As Integer, id_asunto As Integer, filtro_isometrico As Integer, id_isometrico As Integer) As DataTable
        Dim tabla_dat As New DataTable


        Dim sql As String
        Dim sql3 As String
        Dim cn As New Conexion


        ' The connection is opened only if it is closed, and the Finally below closes it whether
        ' Fill succeeds or throws. Exceptions still reach the caller.
        If Not cn.isOpen Then

            cn.abrirConexion()

        End If


        ' With the isometric filter on, each name is prefixed with the isometric code through a
        ' left join, and the WHERE clause restricts rows to one isometric.
        If filtro_isometrico = 0 Then
            sql3 = ""
            campo_nombre = "x." + campo_nombre
        Else

            campo_nombre = " CONCAT(i.cod_isometrico, '_', x." + campo_nombre + ")"

            sql3 = " LEFT JOIN gstpr_wm_isometricos as i on i.id_isometrico=x.id_isometrico WHERE x.id_isometrico = " & id_isometrico

        End If

        If filtro_asunto = 0 Then
            sql = ""
            ' Both branches above already add "x." to the name, so this check leaves it as it is.
            campo_nombre = IIf(campo_nombre.Contains("x"), campo_nombre, "x." + campo_nombre)

        Else


            ' The asunto condition starts with WHERE when there is no isometric clause and with
            ' AND otherwise, so the query has a single WHERE. Example with isometric 7 and asunto
            ' 3: "... WHERE x.id_isometrico = 7 AND x.id_asunto = 3".
            sql = IIf(sql3 = "", " WHERE ", " AND ") & "x.id_asunto = " & id_asunto
            campo_nombre = IIf(campo_nombre.Contains("x"), campo_nombre, "x." + campo_nombre)

        End If


        Dim sql2 As String = "SELECT DISTINCT " + campo_nombre + " as nombre, x." + campo_id + " AS codigo FROM " + tabla + " as x" + sql3 + sql

        Try
            Dim da As New MySqlConnector.MySqlDataAdapter(sql2, cn.conexion)
            da.Fill(tabla_dat)


        Finally
            cn.cerrarConexion()
        End Try

        Return tabla_dat

    End Function
    ''' <summary>
    ''' Binds the table, shows the nombre column and returns codigo as SelectedValue. The two calls
    ''' after that clear the visible text.
    ''' </summary>
    Function cargar_combobox(cb As ComboBox, dt As DataTable)

        cb.DataSource = dt
        cb.DisplayMember = "nombre"
        cb.ValueMember = "codigo"

        cb.ResetText()
        cb.SelectedText = 0

    End Function


    ''' <summary>
    ''' Runs after a grid binds. It alternates row colours, colours the est_fabricacion and
    ''' est_ensayo cells by status and marks est_activo. If any of those columns is missing, the
    ''' indexer throws and the empty Catch ends styling for the remaining rows.
    ''' </summary>
    Sub dgv_DataBindingComplete(sender As DataGridView, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs)
        Try
            sender.CellBorderStyle = DataGridViewCellBorderStyle.Raised
            sender.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For Each row As DataGridViewRow In sender.Rows
                ' Uses the last digit of the row index: index 12 ends in "2" and gets LightGray,
                ' index 7 gets WhiteSmoke. The commas cannot match a single digit.
                If "0,2,4,6,8".Contains(row.Index.ToString.Substring(row.Index.ToString.Length - 1, 1)) Then
                    row.DefaultCellStyle.BackColor = Color.LightGray
                Else
                    row.DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If

                ' A null cell reads as an empty string, so no status matches and the cell keeps
                ' the row colour.
                Dim est_fab As String = Convert.ToString(row.Cells("est_fabricacion").Value)

                Dim est_act As String = Convert.ToString(row.Cells("est_activo").Value)

                Dim est_ensa As String = Convert.ToString(row.Cells("est_ensayo").Value)

                ' Statuses that match no branch leave the cell with the row colour.
                If est_fab = "prefabricacion" Then
                    row.Cells("est_fabricacion").Style.BackColor = Color.Gray
                ElseIf est_fab = "montad@" Then
                    row.Cells("est_fabricacion").Style.BackColor = Color.Orange
                ElseIf est_fab = "soldad@" Then
                        row.Cells("est_fabricacion").Style.BackColor = Color.Olive
                    ElseIf est_fab = "cortad@" Then
                        row.Cells("est_fabricacion").Style.BackColor = Color.Red
                    ElseIf est_fab = "trat_term" Then
                        row.Cells("est_fabricacion").Style.BackColor = Color.Salmon
                    ElseIf Array.IndexOf(New String() {"pendiente pintura", "enviado a pintura", "en pintura", "recogido de pintura", "pintar en campo", "pintad@"}, est_fab) >= 0 Then
                        row.Cells("est_fabricacion").Style.BackColor = Color.Aqua
                ElseIf est_fab = "liberad@" Then
                    row.Cells("est_fabricacion").Style.BackColor = Color.PaleGreen
                ElseIf est_fab = "sin planificar" Then

                End If
                If est_ensa = "marcad@" Then
                    row.Cells("est_ensayo").Style.BackColor = Color.Gray
                ElseIf est_ensa = "remes@" Then
                        row.Cells("est_ensayo").Style.BackColor = Color.Orange
                    ElseIf est_ensa = "ensayad@" Then
                        row.Cells("est_ensayo").Style.BackColor = Color.Olive
                    ElseIf est_ensa = "cortad@" Then
                        row.Cells("est_ensayo").Style.BackColor = Color.Red
                    ElseIf est_ensa = "rechazad@" Then
                        row.Cells("est_ensayo").Style.BackColor = Color.Salmon
                    ElseIf est_ensa = "liberad@" Then
                        row.Cells("est_ensayo").Style.BackColor = Color.Aqua
                End If

                If est_act = "activo" Then
                    row.Cells("est_activo").Style.ForeColor = Color.DarkGreen
                    row.Cells("est_activo").Style.Font = New Font("Sylfaen", 12, FontStyle.Bold)
                ElseIf est_act = "anulado" Then
                    ' A cancelled row gets a red background over the alternating colour.
                    ' Cell-level colours set above still win over this row default.
                    row.DefaultCellStyle.BackColor = Color.Red
                End If


            Next
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Same alternation as the handler above, but it colours only est_ddcc, one colour per status.
    ''' </summary>
    Sub dgv_DataBindingComplete2(sender As DataGridView, e As DataGridViewBindingCompleteEventArgs)
        Try
            sender.CellBorderStyle = DataGridViewCellBorderStyle.Raised
            sender.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter



            For Each row As DataGridViewRow In sender.Rows
                If "0,2,4,6,8".Contains(row.Index.ToString.Substring(row.Index.ToString.Length - 1, 1)) Then
                    row.DefaultCellStyle.BackColor = Color.LightGray
                Else
                    row.DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If

                Dim est_ddcc As String = Convert.ToString(row.Cells("est_ddcc").Value)

                If est_ddcc = "pendiente" Then
                    row.Cells("est_ddcc").Style.BackColor = Color.Gray
                ElseIf est_ddcc = "autorizado_colocar" Then
                    row.Cells("est_ddcc").Style.BackColor = Color.Olive
                ElseIf est_ddcc = "colocado" Then
                    row.Cells("est_ddcc").Style.BackColor = Color.Salmon
                ElseIf est_ddcc = "autorizado_retirar" Then
                    row.Cells("est_ddcc").Style.BackColor = Color.Orange
                ElseIf est_ddcc = "retirado" Then
                    row.Cells("est_ddcc").Style.BackColor = Color.Aqua
                ElseIf est_ddcc = "liberado" Then
                    row.Cells("est_ddcc").Style.BackColor = Color.PaleGreen
                End If


            Next
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Handler for grids without status columns: borders, centring and alternating colours only.
    ''' </summary>
    Sub dgv_DataBindingComplete_solo_alternar_color_filas(sender As DataGridView, e As DataGridViewBindingCompleteEventArgs)
        Try
            sender.CellBorderStyle = DataGridViewCellBorderStyle.Raised
            sender.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter



            For Each row As DataGridViewRow In sender.Rows
                If "0,2,4,6,8".Contains(row.Index.ToString.Substring(row.Index.ToString.Length - 1, 1)) Then
                    row.DefaultCellStyle.BackColor = Color.LightGray
                Else
                    row.DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If

            Next
        Catch ex As Exception

        End Try


    End Sub
    Private Sub Tramear()
        ' Code 9 serves as the characteristic code for Gettag_texto, as id_tramo for
        ' GetCaracteristicas and the buttons, and as the filter for the record query.
        Dim cod_cara_tramo As Integer = 9
        Dim cn As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim nombre_asunto = ComboBox1.Text
        Dim id_asunto_elegido As Integer = ComboBox1.SelectedValue
        cn.Gettag_texto(cod_cara_tramo)

        Dim sc_padre As New SplitContainer

        ' The outer container is the last SplitContainer placed directly on a tab page whose
        ' TabIndex equals the selected index. If none is found, sc_padre stays an unparented new
        ' container.
        For Each tab As TabPage In TCInicio.TabPages
            If tab.TabIndex = TCInicio.SelectedIndex Then
                For Each ctl As Control In tab.Controls
                    If TypeOf ctl Is SplitContainer Then
                        sc_padre = ctl
                        sc_padre.SplitterDistance = 375
                    End If
                Next

            End If
        Next

        Dim id_tramo As Integer = cod_cara_tramo
        Dim isometrico As Integer
        sc_padre.Panel1Collapsed = False

        Dim cont As Integer = sc_padre.Controls.Count
        Dim ct As Control
        ' Removing from the last index down keeps the indices still to visit valid while the
        ' collection shrinks.
        For i = sc_padre.Panel1.Controls.Count - 1 To 0 Step -1
            ct = sc_padre.Panel1.Controls.Item(i)
            sc_padre.Panel1.Controls.Remove(ct)
        Next

        ' The "editar" suffix is what reset_parametros("editar") later searches for. Panel2 of
        ' this container holds the records grid.
        Dim sc As New SplitContainer With {.Name = sc_padre.Name & "editar", .Dock = DockStyle.Fill}
        sc.Width = sc_padre.Panel1.Width
        sc.Height = sc_padre.Panel1.Height
        sc.Orientation = Orientation.Horizontal

        ' Gives the input area a third of the height. Example: height 600 gives a splitter
        ' distance of 198.
        sc.SplitterDistance = sc.Height * 0.99 / 3

        sc_padre.Panel1.Controls.Add(sc)

        Dim tlp As New TableLayoutPanel
        tlp.Location = New Point(1, 1)
        tlp.Name = "tlp_" & sc.Name
        tlp.ColumnCount = 2
        tlp.RowCount = 6

        tlp.AutoSizeMode = AutoSizeMode.GrowAndShrink
        tlp.AutoSize = AutoSize
        For c As Integer = 0 To tlp.ColumnCount - 1
            ' Each column gets half the panel width. Example: width 400 gives 200 per column.
            Dim anchoColumna As Single = sc.Panel1.Width / tlp.ColumnCount
            tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, anchoColumna))
        Next

        For f As Integer = 0 To tlp.RowCount - 1
            ' The Double result is rounded to an Integer. Example: height 198 gives six rows of
            ' 33.
            Dim alturaFila As Integer = sc.Panel1.Height / tlp.RowCount
            tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, alturaFila))
        Next

        tlp.Dock = DockStyle.Fill

        sc.Panel1.Controls.Add(tlp)


        'datatable de caracteristicas del tramo
        caracteristicas = cn.GetCaracteristicas(id_tramo, "1,2,3,4,5,6")
        Dim fila As Integer = 0
        For Each dr In caracteristicas.Rows

            Dim bt As New Button
            ' The last argument is 1 when id_tipo_caracteristica occurs in the text "1,5,6" and 0
            ' otherwise. The same value is passed for the input control.
            bt = crear_cuadro_herramienta(5, "bt" & dr("cod_caracteristica"), dr("cod_caracteristica"), 0, IIf("1,5,6".Contains(dr("id_tipo_caracteristica")), 1, 0))
            AddHandler bt.MouseClick, AddressOf seleccionar_boton
            tlp.Controls.Add(bt, 0, fila)



            Dim cuadro As New Object
            ' id_cuadro_herramienta chooses the kind of input control. Only ComboBox and CheckBox
            ' get extra setup below.
            cuadro = crear_cuadro_herramienta(dr("id_cuadro_herramienta"), "cb" & dr("cod_caracteristica"), dr("cod_caracteristica"), dr("id_cuadro_herramienta"), IIf("1,5,6".Contains(dr("id_tipo_caracteristica")), 1, 0))

            If TypeOf cuadro Is ComboBox Then
                Dim dt As New DataTable

                If Not IsDBNull(dr("tabla_caracteristica")) Then
                    Dim cb1 As ComboBox = cuadro


                    If dr("filtro_isometrico") = 1 Then
                        ' The isometric id is the second underscore-separated part of the tab
                        ' name. Example: "iso_42" gives 42. The asunto id passed below is the
                        ' first space-separated word of sc_padre's name.
                        isometrico = TCInicio.TabPages(TCInicio.SelectedIndex).Name.Split("_")(1)
                    Else
                        isometrico = -1
                    End If

                    dt = datatable_caracteristicas(dr("tabla_caracteristica"), dr("campoid"), dr("campo_nombre"), dr("filtro_asunto"), sc_padre.Name.Split(" ")(0), dr("filtro_isometrico"), isometrico)

                    cargar_combobox(cb1, dt)
                    ' The "empl" tag marks combo boxes filled from the employees table.
                    If dr("tabla_caracteristica") = "empleados" Then cb1.Tag = "empl"
                    cuadro = cb1
                End If


            ElseIf TypeOf cuadro Is CheckBox Then
                Dim ck As CheckBox = cuadro
                AddHandler ck.Click, AddressOf checkedchange_caracteristicas
                ' A check box characteristic disables its label button, and its clicks go to
                ' checkedchange_caracteristicas.
                bt.Enabled = False

            End If

            tlp.Controls.Add(cuadro, 1, fila)
            fila += 1
        Next
        ' Clears every input just created, so the form starts empty.
        reset_parametros("editar")
        Dim bt_añadir As New Button
        bt_añadir = crear_cuadro_herramienta(5, "btn_nuevo", "AÑADIR", id_tramo, 1)
        ' The AÑADIR and CERRAR buttons are fixed in the last grid row, row 5.
        tlp.Controls.Add(bt_añadir, 0, 5)
        AddHandler bt_añadir.Click, AddressOf bt_añadir_tramo

        Dim bt_cerrar_editar As New Button
        bt_cerrar_editar = crear_cuadro_herramienta(5, "btn_cerrar_editar", "CERRAR", id_tramo, 1)
        AddHandler bt_cerrar_editar.Click, AddressOf cerrar_editar
        tlp.Controls.Add(bt_cerrar_editar, 1, 5)

        Dim dt_tramos As New DataTable

        ' Loads the existing records for code 9 and the asunto held in BT_asunto.Tag.
        dt_tramos = cn.consulta_datatable(cn.wm_caracteristicas_de_tramos(cod_cara_tramo, BT_asunto.Tag))

        For i = sc.Panel2.Controls.Count - 1 To 0 Step -1
            Dim ct2 = sc.Panel2.Controls.Item(i)
            sc.Panel2.Controls.Remove(ct2)
        Next

        Dim bs As New BindingSource
        Dim dt2 As New DataTable
        ' The grid binds to a copy, so filtering and edits in the grid do not touch dt_tramos.
        dt2 = dt_tramos.Copy
        bs.DataSource = dt2

        Dim dgv As New DataGridView
        dgv.Name = "dtg" & sc.Name
        dgv.Tag = sc.Tag

        For Each col As DataColumn In dt2.Columns

            Dim columna_filtro As New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()

            columna_filtro.DataPropertyName = col.ColumnName
            columna_filtro.Name = col.ColumnName
            columna_filtro.HeaderText = col.ColumnName

            ' A column stays visible only when its name occurs within this text. All other columns
            ' are bound but hidden.
            If Not "id_tramo, cod_tramo, cod_isometrico".Contains(col.ColumnName) Then
                columna_filtro.Visible = False
            End If

            dgv.Columns.AddRange(New DataGridViewColumn() {columna_filtro})

        Next
        ' The handler is attached before DataSource is set, so the first binding already gets its
        ' colours.
        AddHandler dgv.DataBindingComplete, AddressOf dgv_DataBindingComplete

        dgv.DataSource = bs
        sc.Panel2.Controls.Add(dgv)
        dgv.Dock = DockStyle.Fill
        dgv.BorderStyle = BorderStyle.Fixed3D
        dgv.AllowUserToResizeColumns = True

        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Turning off the new-row line keeps the grid read-only for inserts; new records are added
        ' through the AÑADIR button.
        dgv.AllowUserToAddRows = False

    End Sub

End Class
