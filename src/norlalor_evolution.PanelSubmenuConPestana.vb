' Builds the form panel for a general element when a menu button is clicked; the button's Tag
' holds the element id. The handler reads the element's rows, characteristics and buttons from the
' database, then opens or reuses a TCInicio tab named after the subject button BT_asunto and the
' element. It rebuilds that tab's left pane as a split container, with a two-column
' TableLayoutPanel of label buttons and input controls on top and a filterable class grid below.
' Grid queries come from ConsultasNorlalorWeldingBook methods called by the names stored in the
' element rows.
Imports NorlaLor.ConsultasNorlalorWeldingBook
Imports NorlaLor.MySQLDatabase
Imports System.Runtime.InteropServices

Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sender's Tag must convert to an Integer element id; it keys all three queries and
    ''' becomes the code stored on the tab and the table.
    ''' </summary>
    Public Sub crear_panel_submenu_con_tabpage(ByVal sender As Button, e As EventArgs)
        Dim id_elemento_general As Integer = sender.Tag
        Dim consultas As New Consultas_OrdenFabricacion(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim consultasWeldingBook As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim clave_pestaña As String
        Dim code As Integer
        Dim tag As String
        Dim nombre_pestaña, tag_pestaña As String
        Dim clases = consultasWeldingBook.consulta_datatable("SELECT * FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & id_elemento_general)
        Dim caracteristicas = consultasWeldingBook.GetCaracteristicas(id_elemento_general, "1,2,3,4,5,6")
        Dim botones = consultasWeldingBook.consulta_datatable("SELECT * FROM gstpr_wm_button WHERE id_elemento_general = " & id_elemento_general)

        Dim max_fila_botones As Integer = 0

        ' Buttons carry a zero-based table row in "fila", so the highest value plus one is the
        ' number of rows needed below the characteristics; fila values 0 and 2 give 3, and no
        ' buttons give 1.
        For Each fila In botones.Rows
            max_fila_botones = IIf(fila("fila") > max_fila_botones, fila("fila"), max_fila_botones)
        Next
        max_fila_botones += 1

        Dim sc_pestaña_inicio As New SplitContainer

        For Each Tabpage As TabPage In TCInicio.TabPages
            If Tabpage.TabIndex = TCInicio.SelectedIndex Then
                For Each ctrl As Control In Tabpage.Controls
                    If TypeOf ctrl Is SplitContainer Then
                        sc_pestaña_inicio = ctrl
                    End If
                Next
            End If
        Next

        code = id_elemento_general
        nombre_pestaña = BT_asunto.Text
        Dim id_tema As Integer = BT_asunto.Tag
        ' The caption, subject text plus the element's tag text, is what existe_pestaña checks,
        ' while clave_pestaña "id_tema code" keys a newly added tab.
        tag = consultasWeldingBook.Gettag_texto(code)
        tag_pestaña = nombre_pestaña & " " & tag
        clave_pestaña = id_tema & " " & code
        Dim existe_tag As Integer = existe_pestaña(tag_pestaña)
        Dim sc1 As New SplitContainer
        Dim formato_dtg_metodo, formato_dtg_clase As Integer
        If existe_tag = 0 Then
            Dim datatable As New DataTable
            For Each row_metodos In clases.Rows
                ' Each method named in addhandler_metodo is invoked with the subject id and must
                ' return SQL text, which is then run; with several rows only the last row's table
                ' and format numbers survive.
                datatable = consultasWeldingBook.consulta_datatable(CallByName(consultasWeldingBook, row_metodos("addhandler_metodo"), CallType.Method, BT_asunto.Tag))
                formato_dtg_metodo = row_metodos("formato_dtg_metodo")
                formato_dtg_clase = row_metodos("formato_dtg_clase")
            Next

            sc1 = añadir_pestaña_tabcontrol(tag_pestaña, clave_pestaña, code)
            llenar_datagridview(datatable, sc1, clave_pestaña, formato_dtg_metodo)

        Else
            ' For an existing tab the caption is matched and the tab selected; if its
            ' SplitContainer's Panel1 is collapsed the handler stops there and rebuilds nothing.
            For Each pestaña As TabPage In TCInicio.TabPages
                If pestaña.Text = nombre_pestaña & " " & tag Then
                    Dim cod As String = CStr(pestaña.TabIndex)
                    Me.TCInicio.SelectedIndex = cod
                    For Each ctrl_pestaña As Control In pestaña.Controls
                        If TypeOf ctrl_pestaña Is SplitContainer Then
                            sc1 = ctrl_pestaña
                        End If
                    Next
                    If sc1.Panel1Collapsed = True Then
                        Exit Sub
                    End If
                End If
            Next pestaña
        End If

        ' The rebuild continues only when the selected tab's Tag equals this element's code; any
        ' other tab makes the handler exit at its first control, and a matching tab gets its
        ' splitter set to 375 pixels.
        For Each Tabpage As TabPage In TCInicio.TabPages
            If Tabpage.TabIndex = TCInicio.SelectedIndex Then
                For Each ctrl As Control In Tabpage.Controls
                    If Not Tabpage.Tag = code Then
                        Exit Sub
                    Else
                        If TypeOf ctrl Is SplitContainer Then
                            sc1 = ctrl
                            sc1.SplitterDistance = 375
                        End If
                    End If
                Next
            End If
        Next

        Dim sc1_Name As String
        sc1.Panel1Collapsed = False
        Dim cont_sc1 As Integer = sc1.Controls.Count

        'Eliminando contenedores
        For i As Integer = sc1.Panel1.Controls.Count - 1 To 0 Step -1
            ' Controls are removed from the last index down so each removal does not shift those
            ' not yet visited, and each is disposed because the pane is rebuilt from scratch
            ' below.
            Dim sc2_ctrl As Control = sc1.Panel1.Controls(i)
            sc1.Panel1.Controls.Remove(sc2_ctrl)
            sc2_ctrl.Dispose()
        Next
        Dim sc2 As New SplitContainer

        sc2.Name = sc1.Name & "crear_panel"
        sc2.Dock = DockStyle.Fill
        sc2.Width = sc1.Panel1.Width
        sc2.Height = sc1.Panel1.Height
        sc2.Orientation = Orientation.Horizontal
        ' The top pane gets three quarters of 99% of sc1's full height, for example 800 * 0.99 / 4
        ' * 3 = 594 pixels.
        sc2.SplitterDistance = sc1.Height * 0.99 / 4 * 3
        sc1.Panel1.Controls.Add(sc2)

        Dim tlp_pestaña As New TableLayoutPanel

        tlp_pestaña.Location = New Point(1, 1)
        tlp_pestaña.Name = "tlp_" & sc1.Name

        'obtener filas y columnas
        tlp_pestaña.ColumnCount = 2
        ' Rows are the characteristics plus the button rows, so 6 characteristics and a highest
        ' fila of 2 give 9 rows.
        tlp_pestaña.RowCount = caracteristicas.Rows.Count + max_fila_botones
        tlp_pestaña.AutoSizeMode = AutoSizeMode.GrowAndShrink
        tlp_pestaña.AutoSize = AutoSize
        tlp_pestaña.Tag = code

        For i As Integer = 0 To tlp_pestaña.ColumnCount - 1
            ' Both columns are absolute halves of the top pane's width at build time and do not
            ' follow later resizes.
            tlp_pestaña.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, sc2.Panel1.Width / tlp_pestaña.ColumnCount))
        Next
        For i As Integer = 0 To tlp_pestaña.RowCount - 1
            ' Rows share the pane height evenly with a floor of 25; a 180 pixel pane with 9 rows
            ' gives 20, raised to 25 for 225 pixels in total, so scrolling is enabled and right
            ' padding leaves room for the vertical scrollbar.
            Dim h_row As Integer = sc2.Panel1.Height / tlp_pestaña.RowCount
            If h_row < 25 Then
                h_row = 25
                tlp_pestaña.AutoScroll = True
                tlp_pestaña.Padding = New Padding(0, 0, SystemInformation.VerticalScrollBarWidth, 0)
            End If
            tlp_pestaña.RowStyles.Add(New RowStyle(SizeType.Absolute, h_row))
        Next

        tlp_pestaña.Dock = DockStyle.Fill
        sc2.Panel1.Controls.Add(tlp_pestaña)

        Dim fila_actual As Integer = 0
        Dim filter_caracteristicas As String = "''"
        Dim filter_grua As String = "''"
        Dim name_cuadro As String
        For Each row In caracteristicas.Rows

            Dim button As New Button
            ' Column 0 holds a type 5 button named "bt" plus the code; the last argument is 1 when
            ' the characteristic type's text occurs in "1,5,6", and the input control gets the
            ' same flag.
            button = crear_cuadro_herramienta(5, "bt" & row("cod_caracteristica"), row("cod_caracteristica"), 0, IIf("1,5,6".Contains(row("id_tipo_caracteristica")), 1, 0))
            AddHandler button.MouseClick, AddressOf seleccionar_boton
            tlp_pestaña.Controls.Add(button, 0, fila_actual)

            Dim cuadro = New Object
            ' The input control's kind comes from id_cuadro_herramienta; a null addhandler is
            ' passed as "0".
            cuadro = crear_cuadro_herramienta(row("id_cuadro_herramienta"), "cb" & row("cod_caracteristica"), row("cod_caracteristica"), IIf(IsDBNull(row("addhandler")), "0", row("addhandler")), IIf("1,5,6".Contains(row("id_tipo_caracteristica")), 1, 0))

            If TypeOf cuadro Is ComboBox Then

                Dim datatable = New DataTable

                If Not IsDBNull(row("tabla_caracteristica")) Then
                    Dim combobox As ComboBox = cuadro
                    ' Combo items come from the characteristic's own table, id and name fields,
                    ' filtered by the first space-separated token of sc1's name and the row's
                    ' filter flags; a combo with no table stays empty.
                    datatable = datatable_caracteristicas(row("tabla_caracteristica"), row("campoid"), row("campo_nombre"), row("filtro_asunto"), sc1.Name.Split(" "c)(0), row("filtro_isometrico"), -1)
                    cargar_combobox(combobox, datatable)

                    ' The selection handler is attached only when the combo's Tag differs from
                    ' "0", the value sent for a missing addhandler.
                    If combobox.Tag <> "0" Then
                        AddHandler combobox.SelectedIndexChanged, AddressOf asignar_evento_dinamico_combobox
                    End If
                    cuadro = combobox
                End If

            ElseIf TypeOf cuadro Is DateTimePicker Then
                Dim DateTime_picker As DateTimePicker = cuadro
                ' Every date picker reloads employees when its value changes.
                AddHandler DateTime_picker.ValueChanged, AddressOf cargar_empleados_por_fecha
                cuadro = DateTime_picker
            End If
            tlp_pestaña.Controls.Add(cuadro, 1, fila_actual)

            ' After the loop fila_actual equals the characteristic count, which is the offset
            ' where button rows start.
            fila_actual += 1
        Next


        reset_parametros("crear_panel")

        For Each row_button In botones.Rows
            Dim button As New Button
            button = crear_cuadro_herramienta(5, row_button("name_button"), row_button("cod_button"), id_elemento_general, 1)
            ' The Tag returned by crear_cuadro_herramienta is overwritten with the row's
            ' addhandler value.
            button.Tag = row_button("addhandler")

            button.Font = New Font("arial", 9, FontStyle.Bold)
            AddHandler button.Click, AddressOf asignar_evento_dinamico_button

            ' A button lands in its own column at fila plus the characteristic count, so with 6
            ' characteristics, fila 2 goes to row 8, the last of 9.
            tlp_pestaña.Controls.Add(button, row_button("columna"), fila_actual + row_button("fila"))
        Next

        Dim datatable_dtg_clases As New DataTable
        For Each row_clases In clases.Rows
            ' Same call-by-name scheme as the method grid, using addhandler_clase; only the last
            ' row's result is kept, and no rows leave an empty table.
            datatable_dtg_clases = consultasWeldingBook.consulta_datatable(CallByName(consultasWeldingBook, row_clases("addhandler_clase"), CallType.Method, BT_asunto.Tag))
        Next

        For i As Integer = sc2.Panel2.Controls.Count - 1 To 0 Step -1
            Dim sc3_ctrl As Control = sc2.Panel2.Controls(i)
            sc2.Panel2.Controls.Remove(sc3_ctrl)
        Next i
        Dim bd_dtg As New BindingSource
        bd_dtg.DataSource = datatable_dtg_clases

        'Create a DataGridView control.
        Dim dataGridView1 As New DataGridView
        dataGridView1.Name = "dtg" & sc2.Name

        dataGridView1.Tag = sc2.Tag

        ' The format number from the element rows is applied before any column exists.
        formato_dtg(formato_dtg_clase, dataGridView1)

        For Each column As DataColumn In datatable_dtg_clases.Columns
            ' Columns are built by hand as auto-filter text columns bound by name; a column is
            ' hidden when its name is contained in the text "Nombre", which includes "Nombre"
            ' itself.
            Dim column_dtg As New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
            column_dtg.DataPropertyName = column.ColumnName
            column_dtg.Name = column.ColumnName
            column_dtg.HeaderText = column.ColumnName

            If "Nombre".Contains(column.ColumnName) Then
                column_dtg.Visible = False
            End If

            dataGridView1.Columns.AddRange(New DataGridViewColumn() {column_dtg})
        Next
        ' Binding through the BindingSource happens after the columns are added, so values fill
        ' the hand-built columns by DataPropertyName.
        dataGridView1.DataSource = bd_dtg

        sc2.Panel2.Controls.Add(dataGridView1)
        dataGridView1.Dock = DockStyle.Fill
        dataGridView1.BorderStyle = BorderStyle.Fixed3D
        dataGridView1.AllowUserToResizeColumns = True
        dataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dataGridView1.AllowUserToAddRows = False
    End Sub
End Class
