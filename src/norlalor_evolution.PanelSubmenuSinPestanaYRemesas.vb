' Builds a submenu form inside the SplitContainer of the selected data tab, then saves paint and
' heat-treatment batches from that form. The panel is rebuilt only when the container's Tag
' matches the element's secondary id. Its top half holds a label button and an input control for
' each characteristic row, with the action buttons below them. Its bottom half holds a filterable
' records grid. The builder calls reset_parametros("crear_panel"), and the batch handlers then
' read values under the same "crear_panel" key through caracteristicas_activadas. The handlers
' find their name combo through sender.Parent, so their buttons must sit in the panel that was
' built.
Imports System.Data.SqlClient
Imports MySqlConnector
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports System.DirectoryServices.ActiveDirectory
Imports NorlaLor.ConsultasNorlalorWeldingBook
Imports NorlaLor.ConsultasN4V2
Imports NorlaLor.ExportacionExcel
Imports DataGridViewAutoFilter

Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form

#Region "Crear subnmenu"

    ''' <summary>
    ''' Opens a panel for the topic in BT_asunto.Tag without adding a tab. The clicked button's Tag
    ''' holds the general element id, which selects the element row, its characteristics and its
    ''' action buttons.
    ''' </summary>
    Public Sub crear_panel_submenu_sin_tabpage(sender As Button, e As EventArgs)
        Dim id_elemento_general As Integer = sender.Tag

        Dim cons_OF As New Consultas_OrdenFabricacion(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim cons As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim dt_elementos_generales As DataTable = cons.consulta_datatable("SELECT * FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & id_elemento_general)

        Dim dt_caracteristicas As DataTable = cons.GetCaracteristicas(id_elemento_general, "1,2,3,4,5,6")

        Dim dt_buttons_formularios As DataTable = cons.consulta_datatable("SELECT * FROM gstpr_wm_button WHERE id_elemento_general = " & id_elemento_general)


        Dim id_elemento_general_del_secundario As Integer
        ' Each row overwrites the value, so only the last element row decides which container Tag
        ' the panel needs.
        For Each fila_secundario As Object In dt_elementos_generales.Rows
            id_elemento_general_del_secundario = fila_secundario("id_elemento_general_del_secundario")
        Next

        '############# PARA OBTENER ROWCOUNT DEL TLP ############
        Dim fila_mayor As Integer = 0
        ' Finds the highest "fila" among the action buttons, then adds one to get the rows they
        ' need. For example, fila values 0 and 2 need 3 rows, and with no buttons 1 row is still
        ' reserved.
        For Each fila As Object In dt_buttons_formularios.Rows
            fila_mayor = IIf(fila("fila") > fila_mayor, fila("fila"), fila_mayor)
        Next

        fila_mayor = fila_mayor + 1

        Dim sc As New SplitContainer

        '#########################################

        For Each tab_page As TabPage In TCInicio.TabPages
            ' The selected page is found by comparing TabIndex with SelectedIndex. If no page
            ' matches, sc stays the new empty container.
            If tab_page.TabIndex = TCInicio.SelectedIndex Then
                For Each item As Control In tab_page.Controls

                    If TypeOf item Is SplitContainer Then
                        sc = item
                        sc.SplitterDistance = 375
                    End If
                Next
            End If

        Next

        ' Nothing is built unless the container was tagged with this element's secondary id. A
        ' click from another data tab therefore leaves the view unchanged.
        If sc.Tag = id_elemento_general_del_secundario Then

            sc.Panel1Collapsed = False

            Dim control_a_eliminar As Control

            ' Walks backwards so removing controls does not shift the indexes still to be visited.
            For i = sc.Panel1.Controls.Count - 1 To 0 Step -1
                control_a_eliminar = sc.Panel1.Controls(i)
                sc.Panel1.Controls.Remove(control_a_eliminar)
                control_a_eliminar.Dispose()
            Next

            Dim sc_crear_panel As New SplitContainer
            sc_crear_panel.Name = sc.Name & "crear_panel"
            sc_crear_panel.Dock = DockStyle.Fill
            sc_crear_panel.Width = sc.Panel1.Width
            sc_crear_panel.Height = sc.Panel1.Height
            sc_crear_panel.Orientation = Orientation.Horizontal
            ' Splits the height evenly. For example, a container 800 px high gives 800 × 0.99 / 2
            ' = 396 px for the top panel.
            sc_crear_panel.SplitterDistance = sc.Height * 0.99 / 2

            sc.Panel1.Controls.Add(sc_crear_panel)

            Dim tlp_componentes As New TableLayoutPanel

            '###### TABLA ######'

            tlp_componentes.Location = New Point(1, 1)
            tlp_componentes.Name = "tlp_" & sc.Name
            tlp_componentes.ColumnCount = 2
            ' Needs one row per characteristic, followed by the rows reserved for action buttons.
            tlp_componentes.RowCount = dt_caracteristicas.Rows.Count + fila_mayor
            tlp_componentes.AutoSizeMode = AutoSizeMode.GrowAndShrink
            tlp_componentes.AutoSize = AutoSize

            tlp_componentes.Tag = id_elemento_general

            '##### DEFINICION DE COLUMNAS Y FILAS #####

            For i As Integer = 0 To tlp_componentes.ColumnCount - 1
                ' Each column gets an absolute half of the top panel's width, computed once, so
                ' the widths do not follow later resizes.
                tlp_componentes.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (sc_crear_panel.Panel1.Width) / tlp_componentes.ColumnCount))
            Next

            Dim alto_fila As Integer

            For i As Integer = 0 To tlp_componentes.RowCount - 1
                ' Shares the top panel's height among the rows, with 25 px as the minimum. For
                ' example, 300 px over 15 rows gives 20 px, which is raised to 25. The grid then
                ' overflows and scrolls, and the right padding keeps the scrollbar off the
                ' controls.
                alto_fila = sc_crear_panel.Panel1.Height / tlp_componentes.RowCount
                If alto_fila < 25 Then
                    alto_fila = 25
                    tlp_componentes.AutoScroll = True
                    tlp_componentes.Padding = New Padding(0, 0, SystemInformation.VerticalScrollBarWidth, 0)
                End If
                tlp_componentes.RowStyles.Add(New RowStyle(SizeType.Absolute, alto_fila))
            Next

            tlp_componentes.Dock = DockStyle.Fill
            sc_crear_panel.Panel1.Controls.Add(tlp_componentes)

            '#### FIN DE DEFINICION DE COLUMNAS Y FILAS ####

            '###########################################'

            Dim conta As Integer = 0

            For Each fila_caracteristicas As Object In dt_caracteristicas.Rows
                Dim button_caracteristicas As New Button

                ' Column 0 holds a label button for the characteristic. The "1,5,6" test is a
                ' substring check on the type id, and a match passes 1 as the last argument.
                button_caracteristicas = crear_cuadro_herramienta(5, "bt" & fila_caracteristicas("cod_caracteristica"), fila_caracteristicas("cod_caracteristica"), 0, IIf("1,5,6".Contains(fila_caracteristicas("id_tipo_caracteristica")), 1, 0))

                AddHandler button_caracteristicas.MouseClick, AddressOf seleccionar_boton

                tlp_componentes.Controls.Add(button_caracteristicas, 0, conta)

                Dim controlNew As New Object()

                ' A null addhandler becomes "0". The type checks below attach a dynamic handler
                ' only to controls whose Tag is not "0".
                controlNew = crear_cuadro_herramienta(fila_caracteristicas("id_cuadro_herramienta"), "cb" & fila_caracteristicas("cod_caracteristica"), fila_caracteristicas("cod_caracteristica"), IIf(IsDBNull(fila_caracteristicas("addhandler")), "0", fila_caracteristicas("addhandler")), IIf("1,5,6".Contains(fila_caracteristicas("id_tipo_caracteristica")), 1, 0))

                If TypeOf controlNew Is ComboBox Then
                    Dim dt_caracteristicas_tabla As New DataTable

                    '################ AQUI #####################
                    If Not IsDBNull(fila_caracteristicas("tabla_caracteristica")) Then
                        Dim cb As ComboBox = controlNew
                        ' The first part of the container name, up to the first space, goes
                        ' through CInt as the filter value, so that part must be numeric. Without
                        ' a source table, the combo is added with no items.
                        dt_caracteristicas_tabla = datatable_caracteristicas(fila_caracteristicas("tabla_caracteristica"), fila_caracteristicas("campoid"), fila_caracteristicas("campo_nombre"), fila_caracteristicas("filtro_asunto"), CInt(sc.Name.Split(" ")(0)), fila_caracteristicas("filtro_isometrico"), -1)
                        cargar_combobox(cb, dt_caracteristicas_tabla)
                        If cb.Tag <> "0" Then
                            AddHandler cb.SelectedIndexChanged, AddressOf asignar_evento_dinamico_combobox
                        End If
                        controlNew = cb
                    End If

                ElseIf TypeOf controlNew Is DateTimePicker Then
                    Dim dtp As DateTimePicker = controlNew
                    If dtp.Tag <> "0" Then
                        AddHandler dtp.ValueChanged, AddressOf asignar_evento_dinamico_datetimepicker
                    End If
                    controlNew = dtp

                ElseIf TypeOf controlNew Is TextBox Then
                    Dim tb As TextBox = controlNew
                    If tb.Tag <> "0" Then
                        AddHandler tb.TextChanged, AddressOf asignar_evento_dinamico_textbox
                    End If
                    controlNew = tb
                End If

                tlp_componentes.Controls.Add(controlNew, 1, conta)

                conta = conta + 1
            Next

            '################ AQUI #####################

            reset_parametros("crear_panel")

            For Each fila_botones_formularios As Object In dt_buttons_formularios.Rows
                Dim button_BOTON As New Button

                ' Each action button's Tag is replaced with its addhandler text, which
                ' asignar_evento_dinamico_button receives on click.
                button_BOTON = crear_cuadro_herramienta(5, fila_botones_formularios("name_button"), fila_botones_formularios("cod_button"), id_elemento_general, 1)

                button_BOTON.Tag = fila_botones_formularios("addhandler")

                AddHandler button_BOTON.Click, AddressOf asignar_evento_dinamico_button

                ' Buttons are placed below the characteristic rows. For example, with 4
                ' characteristics, a button with fila 1 lands in grid row 5 at its given column.
                tlp_componentes.Controls.Add(button_BOTON, fila_botones_formularios("columna"), conta + fila_botones_formularios("fila"))
            Next

            Dim dt_dtg_clase As New DataTable

            For Each fila_elemento_general As Object In dt_elementos_generales.Rows
                ' Calls the method named in addhandler_clase with the topic id and runs the SQL
                ' text it returns. Only the last element row supplies the records table.
                dt_dtg_clase = cons.consulta_datatable(CallByName(cons, fila_elemento_general("addhandler_clase"), CallType.Method, BT_asunto.Tag))
            Next

            ' Empties the bottom panel before the new grid is added.
            For i As Integer = sc_crear_panel.Panel2.Controls.Count - 1 To 0 Step -1
                control_a_eliminar = sc_crear_panel.Panel2.Controls(i)
                sc_crear_panel.Panel2.Controls.Remove(control_a_eliminar)
            Next

            Dim bs_dtg As New BindingSource
            bs_dtg.DataSource = dt_dtg_clase

            Dim dtg_visualizar_fichero As New DataGridView

            dtg_visualizar_fichero.Name = "dtg" & sc_crear_panel.Name
            dtg_visualizar_fichero.Tag = sc_crear_panel.Tag

            Dim id_formato_dtg As Integer
            ' As above, only the last element row supplies the grid format id.
            For Each fila_formato As Object In dt_elementos_generales.Rows
                id_formato_dtg = fila_formato("formato_dtg_clase")
            Next
            formato_dtg(id_formato_dtg, dtg_visualizar_fichero)

            ' Columns are built by hand so each header gets the auto-filter dropdown.
            For Each column As DataColumn In dt_dtg_clase.Columns
                Dim textColumn As New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn

                textColumn.DataPropertyName = column.ColumnName
                textColumn.Name = column.ColumnName
                textColumn.HeaderText = column.ColumnName

                ' Hides any column whose name is a substring of "Nombre", such as "Nombre" or
                ' "Nom".
                If "Nombre".Contains(column.ColumnName) Then
                    textColumn.Visible = False
                End If

                dtg_visualizar_fichero.Columns.AddRange(New DataGridViewColumn() {
                                                    textColumn
                    })
            Next

            dtg_visualizar_fichero.DataSource = bs_dtg

            sc_crear_panel.Panel2.Controls.Add(dtg_visualizar_fichero)

            dtg_visualizar_fichero.Dock = DockStyle.Fill
            dtg_visualizar_fichero.BorderStyle = BorderStyle.Fixed3D
            dtg_visualizar_fichero.AllowUserToResizeColumns = True
            dtg_visualizar_fichero.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            dtg_visualizar_fichero.AllowUserToAddRows = False

        End If


    End Sub

#End Region

#Region "REMESAS"

    ''' <summary>
    ''' Saves a paint batch under the name in the panel's name combo. If no batch with that name
    ''' exists for the topic, it inserts one and reselects it. It then stores the activated
    ''' characteristics of element 11 against the batch id.
    ''' </summary>
    Public Sub remesa_pintura(sender As Button, e As EventArgs)

        Dim cons_wb As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim cons As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        ' The topic comes from BT_asunto.Tag. The query objects are still built with the form's
        ' id_asunto_.
        Dim id_asunto_elegido As Integer = BT_asunto.Tag

        Dim nombre_remesa As String
        Dim id_pintura As Integer
        Dim current_cb As ComboBox

        ' Only combos whose Name contains "Nombre" are read. A text of "0" or an empty text
        ' cancels the save with a message.
        For Each nombre_cb As ComboBox In ObtenerControles(Of ComboBox)(sender.Parent)
            If nombre_cb.Name.Contains("Nombre") Then
                current_cb = nombre_cb
                nombre_remesa = current_cb.Text
                If current_cb.Text = "0" Or current_cb.Text = "" Then
                    MsgBox("Seleccione Nombre. Proceso cancelado")
                    Exit Sub
                Else
                    id_pintura = current_cb.SelectedValue
                End If
            End If
        Next

        ' Doubles backslashes and single quotes so the name fits inside the quoted SQL literal.
        ' The result of ejecutar_insert becomes the batch id.
        If Not existe_remesa_pintura(nombre_remesa, id_asunto_elegido) Then
            Dim text_sql As String = nombre_remesa.Replace("\", "\\").Replace("'", "''")
            id_pintura = cons_wb.ejecutar_insert("INSERT INTO gstpr_wm_pintura (cod_pintura, id_asunto, f_crear, e_crear) VALUES ('" + text_sql + "', " + id_asunto_elegido.ToString + ", Now(), " + _auth_id + ");", "gstpr_wm_pintura")
            ' Reloads the combo so the new batch is listed, then selects it by its id.
            cargar_combobox(current_cb, cons.consulta_datatable("SELECT id_pintura as codigo, cod_pintura as nombre FROM gstpr_wm_pintura WHERE f_eliminar IS NULL AND id_asunto = " & id_asunto_elegido))
            current_cb.SelectedValue = id_pintura
        End If

        Dim data As New DataTable
        data = cons.GetCaracteristicas(11, "1,2,3,4,5,6")

        For Each fila_caracteristica As Object In data.Rows
            Dim id_caracteristica As Integer = fila_caracteristica("id_caracteristica")
            ' caracteristicas_activadas gives "" or "_" when nothing is set. Any other value is
            ' split at "_", and its first two parts are passed on. For example, "7_abc" passes "7"
            ' and "abc".
            Dim existe_caracteristica As String = caracteristicas_activadas(fila_caracteristica("cod_caracteristica"), "crear_panel")
            Dim id_tipo_caracteristica As Integer = fila_caracteristica("id_tipo_caracteristica")

            If existe_caracteristica <> "" And existe_caracteristica <> "_" Then
                cons_wb.wm_anadir_caracteristicas(11, id_pintura, id_caracteristica, existe_caracteristica.Split("_")(0), existe_caracteristica.Split("_")(1), id_tipo_caracteristica)
            End If
        Next
        data = Nothing
    End Sub

    ''' <summary>
    ''' Works like remesa_pintura, but saves to the heat-treatment table and stores the
    ''' characteristics of element 12.
    ''' </summary>
    Public Sub remesa_tratamiento_termico(sender As Button, e As EventArgs)

        Dim cons_wb As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim cons As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim id_asunto_elegido As Integer = BT_asunto.Tag

        Dim nombre_remesa As String
        Dim id_tratamiento_termico As Integer
        Dim current_cb As ComboBox

        For Each nombre_cb As ComboBox In ObtenerControles(Of ComboBox)(sender.Parent)
            If nombre_cb.Name.Contains("Nombre") Then
                current_cb = nombre_cb
                nombre_remesa = current_cb.Text
                ' Cancels with a message when the name combo shows "0" or nothing. Otherwise the
                ' combo's SelectedValue is taken as the existing batch id.
                If current_cb.Text = "0" Or current_cb.Text = "" Then
                    MsgBox("Seleccione Nombre. Proceso cancelado")
                    Exit Sub
                Else
                    id_tratamiento_termico = current_cb.SelectedValue
                End If
            End If
        Next

        ' A name not yet used for this topic is inserted with quotes and backslashes escaped. The
        ' combo is then reloaded and set to the new id.
        If Not existe_remesa_tratamiento_termico(nombre_remesa, id_asunto_elegido) Then
            Dim text_sql As String = nombre_remesa.Replace("\", "\\").Replace("'", "''")
            id_tratamiento_termico = cons_wb.ejecutar_insert("INSERT INTO gstpr_wm_tratamiento_termico (cod_tratamiento_termico, id_asunto, f_crear, e_crear) VALUES ('" + text_sql + "', " + id_asunto_elegido.ToString + ", Now(), " + _auth_id + ");", "gstpr_wm_tratamiento_termico")
            cargar_combobox(current_cb, cons.consulta_datatable("SELECT id_tratamiento_termico as codigo, cod_tratamiento_termico as nombre FROM gstpr_wm_tratamiento_termico WHERE f_eliminar IS NULL AND id_asunto = " & id_asunto_elegido))
            current_cb.SelectedValue = id_tratamiento_termico
        End If

        Dim data As New DataTable
        data = cons.GetCaracteristicas(12, "1,2,3,4,5,6")

        For Each fila_caracteristica As Object In data.Rows
            Dim id_caracteristica As Integer = fila_caracteristica("id_caracteristica")
            Dim existe_caracteristica As String = caracteristicas_activadas(fila_caracteristica("cod_caracteristica"), "crear_panel")
            Dim id_tipo_caracteristica As Integer = fila_caracteristica("id_tipo_caracteristica")

            ' Skips characteristics left empty ("" or "_"). Each remaining value is split at "_"
            ' into the two parts stored for element 12.
            If existe_caracteristica <> "" And existe_caracteristica <> "_" Then
                cons_wb.wm_anadir_caracteristicas(12, id_tratamiento_termico, id_caracteristica, existe_caracteristica.Split("_")(0), existe_caracteristica.Split("_")(1), id_tipo_caracteristica)
            End If
        Next
        data = Nothing
    End Sub

#End Region

End Class
