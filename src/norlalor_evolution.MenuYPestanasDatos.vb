' Builds the form's button menus and opens data tabs. cargar_menu turns each row of the menus
' table into a page of TCmenus, with a TableLayoutPanel of buttons loaded per menu through
' ConsultasNorlalorWeldingBook and wired to handlers chosen by submenu code. One DrawItem handler
' paints the tabs of both TCInicio and TCmenus. evento_click_tabcontrol_menu enables or disables
' the selected menu's buttons according to the active TCInicio page, whose Tag must hold its id.
' datos_inicio and abrir_orden_fabricacion build a tab name and tag string and, when
' existe_pestaña returns 0, create the tab with añadir_pestaña_tabcontrol and fill it with
' llenar_datagridview; otherwise they try to reselect it.
Imports MySqlConnector
Imports NorlaLor.norlalor_evolution
Imports NorlaLor.ConsultasNorlalorWeldingBook
Imports Renci.SshNet

Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form


    Private Sub cargar_menu()
        ' Clearing first lets a second call rebuild the pages from the current menus table instead
        ' of adding duplicates.
        TCmenus.TabPages.Clear()

        ' cod_menu gives the page name and caption, and id_menu goes into Tag so
        ' evento_click_tabcontrol_menu can read the menu id back.
        For Each row_tp In menus.Rows
            Dim tp As New TabPage
            tp.Name = row_tp("cod_menu")
            tp.Text = row_tp("cod_menu")
            tp.Tag = row_tp("id_menu")
            TCmenus.TabPages.Add(tp)

            Dim layout As New TableLayoutPanel
            layout.Name = "controles_menu_" & row_tp("cod_menu")

            layout.RowCount = 1
            ' The column count starts at 0 and is reset from each button's ordinal below.
            layout.ColumnCount = 0

            layout.AutoSizeMode = AutoSizeMode.GrowAndShrink
            layout.AutoSize = True
            layout.Dock = DockStyle.Fill

            tp.Controls.Add(layout)
            '**cargar botones
            Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            ' submenu is a form-level field, so after the outer loop it holds the rows of the last
            ' menu.
            submenu = CW.GetSubMenus(row_tp("id_menu"))

            For Each row_bt In submenu.Rows

                ' For example, a button with ordinal 3 makes the grid 4 columns wide at that
                ' moment.
                layout.ColumnCount = row_bt("ordinal") + 1

                Dim bt As New Button

                bt.Dock = DockStyle.Fill
                bt.Name = row_bt("cod_submenu")
                bt.Text = row_bt("cod_submenu")
                bt.Tag = row_bt("tag")
                ' image_button names an entry in the project resources, and
                ' ResourceManager.GetObject returns Nothing for a name it lacks, which leaves the
                ' button without an image.
                Dim imageButton As String = row_bt("image_button")
                bt.BackgroundImage = My.Resources.ResourceManager.GetObject(imageButton)
                bt.BackgroundImageLayout = ImageLayout.Zoom
                bt.TextImageRelation = TextImageRelation.ImageAboveText
                bt.FlatAppearance.MouseOverBackColor = Color.DarkGray
                bt.FlatAppearance.BorderSize = 0
                bt.Margin = New Padding(0)
                bt.Padding = New Padding(0)
                bt.FlatStyle = FlatStyle.Flat
                bt.BackColor = Color.Transparent
                bt.TextAlign = ContentAlignment.BottomCenter

                ' The handler is picked from the button's code text, and a code not listed here
                ' gets no click handler. Several codes share the two
                ' asignar_evento_dinamico_submenu handlers, which receive the clicked button as
                ' sender.
                Select Case row_bt("cod_submenu")
                    Case "Editar"
                        AddHandler bt.MouseClick, AddressOf editar_isometr_circ_union
                    Case "Cerrar Asunto" : AddHandler bt.MouseClick, AddressOf cerrar_asunto
                    Case "Cerrar Hoja" : AddHandler bt.MouseClick, AddressOf cerrar_hoja
                    Case "Tramear" : AddHandler bt.MouseClick, AddressOf Tramear
                    Case "Orden de Fabricacion" : AddHandler bt.MouseClick, AddressOf Orden_Fabricacion
                    Case "Fabricar" : AddHandler bt.MouseClick, AddressOf Asignar_Fabricacion
                    Case "Gestion Ord. Fabric." : AddHandler bt.MouseClick, AddressOf Modificar_Fabricacion
                    Case "Refresh" : AddHandler bt.MouseClick, AddressOf Refresh
                    Case "Pintura" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_sin_tabpage
                    Case "Tratamiento Termico" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_sin_tabpage
                    Case "Listado_DDCC" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_sin_tabpage
                    Case "DDCC" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_con_tabpage
                    Case "Subir Documento" : AddHandler bt.MouseClick, AddressOf Button_Subir_Documento
                    Case "Ver Documento" : AddHandler bt.MouseClick, AddressOf Button_Ver_Documento
                    Case "Descargar Documento" : AddHandler bt.MouseClick, AddressOf Button_Descargar_Documento
                    Case "Cerrar Visor" : AddHandler bt.MouseClick, AddressOf cerrar_visor
                    Case "Marcar Requerido" : AddHandler bt.MouseClick, AddressOf Marcar_end
                    Case "Abrir Remesa" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_con_tabpage
                    Case "Abrir Informe" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_con_tabpage
                    Case "Uniones Bridadas" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_con_tabpage
                    Case "MTO" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_sin_tabpage
                    Case "Materiales" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_con_tabpage
                    Case "Lista Material" : AddHandler bt.MouseClick, AddressOf asignar_evento_dinamico_submenu_sin_tabpage
                    Case "Duplicar" : AddHandler bt.MouseClick, AddressOf Duplicar_isometrico
                End Select

                ' The button goes into column ordinal of the only row, so ordinals are zero-based:
                ' ordinal 0 fills the first column.
                layout.Controls.Add(bt, row_bt("ordinal"), 0)

            Next

            ' The grid is padded to 15 columns so few buttons don't stretch across the page. With
            ' 4 columns the loop runs i from 4 to 15 and ends at 15, leaving 11 empty columns. A
            ' layout with 15 or more columns is left as is.
            If layout.ColumnCount < 15 Then
                For i As Integer = layout.ColumnCount To 15
                    layout.ColumnCount = i
                Next
            End If

        Next

    End Sub


    ''' <summary>
    ''' Serves both tab controls and paints the caption, background and close icon itself for every
    ''' tab.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object,
  e As DrawItemEventArgs) _
  Handles TCInicio.DrawItem, TCmenus.DrawItem
        Dim tc As TabControl = CType(sender, TabControl)
        Dim tp As TabPage = tc.TabPages(e.Index)
        Dim rect As Rectangle = tc.GetTabRect(e.Index)
        Dim back As New SolidBrush(SystemColors.Control)
        Dim fore As New SolidBrush(Color.Black)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' The selected tab gets a pale green background and is grown by 2 pixels on every side.
        If (e.State And DrawItemState.Selected) <> 0 Then
            back.Color = Color.PaleGreen
            fore.Color = Color.Black
            rect.Inflate(2, 2)
        End If

        ' For side tabs the drawing origin moves to the tab's centre and is rotated, 270 degrees
        ' for left and 90 for right, and the rectangle is rebuilt around that origin with width
        ' and height swapped. A 20 by 80 tab at (0,100) gets centre (10,140) and becomes
        ' (-40,-10,80,20).
        If tc.Alignment = TabAlignment.Left Or
    tc.Alignment = TabAlignment.Right Then
            Dim angle As Single = 90
            If tc.Alignment = TabAlignment.Left Then angle = 270
            Dim cp As New PointF(rect.Left +
       rect.Width \ 2, rect.Top + rect.Height \ 2)
            e.Graphics.TranslateTransform(cp.X, cp.Y)
            e.Graphics.RotateTransform(angle)
            rect = New Rectangle(-rect.Height \ 2, -rect.Width \ 2,
             rect.Height, rect.Width)
        End If

        e.Graphics.FillRectangle(back, rect)
        e.Graphics.DrawString(tp.Text, e.Font, fore, rect, sf)
        ' The transform must be reset here so the close icon below is drawn in normal coordinates.
        e.Graphics.ResetTransform()

        back.Dispose() : fore.Dispose()

        ' The icon uses a fresh tab rectangle, not the grown or rotated one: 18 by 18 pixels, one
        ' pixel in from the top-left corner.
        Dim r As Rectangle = tc.GetTabRect(e.Index)
        r.Offset(1, 1)
        r.Width = 18
        r.Height = 18

        Dim icono_cerrar As Image = My.Resources.x_cerrar
        e.Graphics.DrawImage(icono_cerrar, r)
    End Sub

    ''' <summary>
    ''' The menu id comes from the Tag of the selected TCmenus page and the page id from the Tag of
    ''' the selected TCInicio page. Each stays -1 when no page's TabIndex equals the control's
    ''' SelectedIndex.
    ''' </summary>
    Private Sub evento_click_tabcontrol_menu()

        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim id_menu As Integer = -1
        Dim id_tabpage As Integer = -1

        For Each p As TabPage In TCmenus.TabPages
            If p.TabIndex = TCmenus.SelectedIndex Then
                id_menu = TCmenus.TabPages.Item(TCmenus.SelectedIndex).Tag
            End If
        Next

        For Each p As TabPage In TCInicio.TabPages
            If p.TabIndex = TCInicio.SelectedIndex Then
                id_tabpage = TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag
            End If
        Next

        ' tag_visibles is a comma-separated list, and the added commas make Contains match whole
        ' entries: "1,2" becomes ",1,2,", which contains ",2," but not ",12,".
        Dim array_Tag_visibles As String = "," & CW.consulta_string("SELECT tag_visibles FROM gstpr_wm_menu_principal_form WHERE id_menu = " & id_menu, "tag_visibles") & ","

        ' An entry of 0 enables the buttons for any page, and otherwise the active page's id must
        ' be in the list.
        If array_Tag_visibles.Contains(",0,") Or array_Tag_visibles.Contains("," & id_tabpage & ",") Then
            'así habilitamos todos los botones
            For Each p As Control In TCmenus.TabPages(TCmenus.SelectedIndex).Controls
                If TypeOf p Is TableLayoutPanel Then
                    Dim control_TableLayoutPanel As TableLayoutPanel = CType(p, TableLayoutPanel)
                    For Each bt As Control In control_TableLayoutPanel.Controls
                        If TypeOf bt Is Button Then
                            Dim boton As Button = CType(bt, Button)
                            boton.Enabled = True
                        End If
                    Next
                End If
            Next
        Else
            ' When the active page is not listed, every button of the selected menu is disabled.
            For Each p As Control In TCmenus.TabPages(TCmenus.SelectedIndex).Controls
                If TypeOf p Is TableLayoutPanel Then
                    Dim control_TableLayoutPanel As TableLayoutPanel = CType(p, TableLayoutPanel)
                    For Each bt As Control In control_TableLayoutPanel.Controls
                        If TypeOf bt Is Button Then
                            Dim boton As Button = CType(bt, Button)
                            boton.Enabled = False
                        End If
                    Next
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Only pages tagged 1, 2, 3, 7 or 9 have their grid reloaded, using the page's tag, caption
    ''' and name.
    ''' </summary>
    Private Sub evento_gotfocus_tabpage()

        If TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag = 1 Or
    TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag = 2 Or
    TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag = 3 Or
    TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag = 7 Or
    TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag = 9 Then
            actualizar_grid_iso_circ_unio_tramo(TCInicio.TabPages.Item(TCInicio.SelectedIndex).Tag, TCInicio.TabPages.Item(TCInicio.SelectedIndex).Text, TCInicio.TabPages.Item(TCInicio.SelectedIndex).Name)
        End If

    End Sub


    ''' <summary>
    ''' Tags 1, 2 and 9 pick isometric, circuit or section data, and any other tag leaves id_tag at
    ''' -1 and dt empty.
    ''' </summary>
    Private Sub datos_inicio(sender As Button, e As EventArgs)
        Dim id_tag = -1
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim texto As String = ComboBox1.Text
        Dim valor As Integer = CType(ComboBox1.SelectedValue, Integer)
        Dim dt As New DataTable

        If sender.Tag = 1 Then id_tag = 1
        If sender.Tag = 2 Then id_tag = 2
        If sender.Tag = 9 Then id_tag = 9

        Dim titulo_tag As String = CW.Gettag_texto(id_tag)

        ' With value 35 and tag 2 the tag string is "35 2", and the name is the combo text
        ' followed by the tag title.
        Dim name As String = texto & " " & titulo_tag
        Dim tag As String = valor & " " & id_tag

        If existe_pestaña(name) = 0 Then
            ' This SplitContainer is replaced by the one returned from añadir_pestaña_tabcontrol.
            Dim sp As New SplitContainer
            If sender.Tag = 1 Then
                dt = CW.consulta_datatable(CW.wm_caracteristicas_de_isometricos(valor))
            ElseIf sender.Tag = 2 Then
                dt = CW.consulta_datatable(CW.wm_caracteristicas_de_circuitos(valor))
            ElseIf sender.Tag = 9 Then
                dt = CW.consulta_datatable(CW.wm_caracteristicas_de_tramos(9, valor))
            End If
            sp = añadir_pestaña_tabcontrol(name, tag, id_tag)

            llenar_datagridview(dt, sp, tag, 1)

        Else
            ' Looks for a page whose Name equals the tag string and selects it through its
            ' TabIndex.
            For Each p As TabPage In TCInicio.TabPages
                If p.Name = tag Then
                    Dim TabIndex As String = p.TabIndex
                    TCInicio.SelectedIndex = TabIndex
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The tag string has the form "asunto 10_order", so asunto 4 with order 77 gives "4 10_77".
    ''' </summary>
    Private Sub abrir_orden_fabricacion(id_orden_fabricacion As Integer, cod_orden_fabricacion As String, id_asunto As Integer)
        Dim id_tag = 10
        Dim CW As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim texto As String = CW.Gettag_texto(id_tag)

        Dim name As String = texto & " " & cod_orden_fabricacion
        Dim tag As String = id_asunto & " " & id_tag & "_" & id_orden_fabricacion
        Dim dt As DataTable

        If existe_pestaña(name) = 0 Then
            Dim sp As SplitContainer

            ' The new DataTable and SplitContainer are replaced by the query result and the
            ' created tab's container.
            dt = New DataTable
            sp = New SplitContainer
            ' The order query uses the id_asunto argument, while the title query above uses the
            ' form's id_asunto_.
            Dim COF As New Consultas_OrdenFabricacion(id_asunto, _auth_id, id_cliente_, id_ObraGenerica)
            dt = COF.wm_GetDatosOrdenFabricacion(id_orden_fabricacion)
            sp = añadir_pestaña_tabcontrol(name, tag, id_tag)
            llenar_datagridview(dt, sp, tag, 1)

        Else
            ' As in datos_inicio, only a page whose Name equals the tag string is selected.
            For Each p As TabPage In TCInicio.TabPages
                If p.Name = tag Then
                    Dim TabIndex As String = p.TabIndex
                    TCInicio.SelectedIndex = TabIndex
                End If
            Next
        End If

    End Sub


End Class
