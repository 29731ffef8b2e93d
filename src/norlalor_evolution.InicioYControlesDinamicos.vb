' Sets up the form when it loads and supports the controls it builds at run time. On load the form
' is maximized, menus are fetched through ConsultasNorlalorWeldingBook, the tab and start-button
' handlers are attached, the asunto combo is filled from the permission tables and the menu is
' built. Dynamically created controls carry a form member name in Tag, and the
' asignar_evento_dinamico_* handlers pass sender and e to that member through CallByName. The
' combo handler and the tab handler both write the current asunto into BT_asunto's Text and Tag,
' so whichever fired last wins.
Imports System
Imports System.ComponentModel.Design
Imports System.Reflection.Emit
Imports System.Runtime.InteropServices.ComTypes
Imports System.Security.Claims
Imports MySqlConnector
Imports Renci.SshNet
Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form

    Private Sub norlalor_evolution_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint, True)
        ' The query object is built from the current asunto, user, client and generic obra, so
        ' menus depend on these values being set before the form loads.
        Dim bd As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        menus = bd.GetMenus()
        AddHandler TCmenus.MouseClick, AddressOf evento_click_tabcontrol_menu
        AddHandler TCInicio.MouseClick, AddressOf evento_click_tabcontrol_menu
        AddHandler TCInicio.MouseDown, AddressOf cerrar_tabpage
        AddHandler Button2.Click, AddressOf datos_inicio
        AddHandler Button3.Click, AddressOf datos_inicio
        AddHandler Button4.Click, AddressOf datos_inicio
        ' The combo is filled and left with nothing selected. Setting SelectedValue afterwards
        ' raises ComboBox1_SelectedIndexChanged, which copies that asunto into BT_asunto before
        ' cargar_menu runs.
        cargar_asuntos_permiso(ComboBox1)
        ComboBox1.SelectedValue = id_asunto_
        cargar_menu()
    End Sub

    ''' <summary>
    ''' The close hotspot is a 20x20 square at the top-left corner of each tab header. The first
    ''' page can never be closed.
    ''' </summary>
    Public Sub cerrar_tabpage(sender As Object, e As MouseEventArgs)
        Dim tabcontrol As TabControl = sender
        For i As Integer = 0 To tabcontrol.TabPages.Count - 1
            Dim close_tab_rect As Rectangle = tabcontrol.GetTabRect(i)
            Dim position_rectangle As New Rectangle(close_tab_rect.Left, close_tab_rect.Top, 20, 20)
            If position_rectangle.Contains(e.Location) Then
                ' Verificar si el tabPage no es el primero (inicio)
                If tabcontrol.TabPages.IndexOf(tabcontrol.TabPages(i)) <> 0 Then
                    ' Removing a page changes the collection being looped over, so the loop stops
                    ' right after one removal. The remaining pages are renumbered 0..n-1 and the
                    ' last one is selected. For example, with 4 pages, closing index 2 leaves
                    ' TabIndex 0,1,2 and selects index 2.
                    tabcontrol.TabPages.RemoveAt(i)
                    Dim tab_index As Integer = 0
                    For Each pagina As TabPage In tabcontrol.TabPages
                        pagina.TabIndex = tab_index
                        tab_index += 1
                    Next
                    tabcontrol.SelectedIndex = tab_index - 1
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Tag must hold the name of a member of this form that accepts (sender, e). The same pattern
    ''' repeats below for each control kind, differing only in the cast.
    ''' </summary>
    Private Sub asignar_evento_dinamico_button(sender As Object, e As EventArgs)
        Dim funcionAEjecutar As String = CType(sender, Button).Tag
        CallByName(Me, funcionAEjecutar, CallType.Get, sender, e)
    End Sub
    Private Sub asignar_evento_dinamico_combobox(sender As Object, e As EventArgs)
        Dim funcionAEjecutar As String = CType(sender, ComboBox).Tag
        CallByName(Me, funcionAEjecutar, CallType.Get, sender, e)
    End Sub
    Private Sub asignar_evento_dinamico_textbox(sender As Object, e As EventArgs)
        Dim funcionAEjecutar As String = CType(sender, TextBox).Tag
        CallByName(Me, funcionAEjecutar, CallType.Get, sender, e)
    End Sub
    Private Sub asignar_evento_dinamico_datetimepicker(sender As Object, e As EventArgs)
        Dim funcionAEjecutar As String = CType(sender, DateTimePicker).Tag
        CallByName(Me, funcionAEjecutar, CallType.Get, sender, e)
    End Sub

    ''' <summary>
    ''' The target is fixed by name, whatever the button's Tag holds. The submenu-with-tabpage
    ''' variant below works the same way with its own target.
    ''' </summary>
    Private Sub asignar_evento_dinamico_submenu_sin_tabpage(sender As Object, e As EventArgs)
        Dim string_tag As String = CType(sender, Button).Tag
        Dim funcionAEjecutar As String = "crear_panel_submenu_sin_tabpage"
        CallByName(Me, funcionAEjecutar, CallType.Get, sender, e)
    End Sub
    Private Sub asignar_evento_dinamico_submenu_con_tabpage(sender As Object, e As EventArgs)
        Dim string_tag As String = CType(sender, Button).Tag
        Dim funcionAEjecutar As String = "crear_panel_submenu_con_tabpage"
        CallByName(Me, funcionAEjecutar, CallType.Get, sender, e)
    End Sub

    Private Sub cargar_asuntos_permiso(combo As ComboBox)
        Dim conex As New Conexion
        If conex.isOpen = False Then : conex.abrirConexion() : End If
        Dim consulta As String
        Dim resultados As MySqlDataReader = Nothing
        Dim nivel As Integer = 0
        '**********Buscamos el nivel Delegación de empleado
        Dim consulta_delegacion As String = "SELECT delegacion as nivel FROM gstpr_permisos_asunto WHERE usuario = @usuario"
        Dim cmd_delegacion As New MySqlCommand(consulta_delegacion, conex.conexion)
        cmd_delegacion.Parameters.AddWithValue("@usuario", _auth_id)
        Try
        resultados = cmd_delegacion.ExecuteReader()
        If resultados.HasRows Then
            While resultados.Read()
                nivel = CType(resultados("nivel"), Integer)
            End While
        End If
        resultados.Close()
        '*********
        If nivel = 0 Then : consulta = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos WHERE id_asunto IN (SELECT asunto FROM gstpr_permisos_asunto WHERE usuario = @usuario)"
        ElseIf nivel = 1 Then : consulta = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos WHERE id_delegacion_libro_asuntos IN (SELECT id_delegacion FROM relacion_empleado_delegacion WHERE cod_empleado = @usuario)"
        ElseIf nivel = 2 Then : consulta = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos"
        End If
        ' The adapter reuses the connection opened above. The Finally block closes the reader and
        ' the connection even if a query throws.
        Dim adapter As New MySqlDataAdapter(consulta, conex.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@usuario", _auth_id)
        ' The shared table is cleared before filling so that reloading does not duplicate rows.
        asuntos_permiso.Clear()
        adapter.Fill(asuntos_permiso)
        Finally
            If resultados IsNot Nothing AndAlso Not resultados.IsClosed Then resultados.Close()
            conex.cerrarConexion()
        End Try
        combo.DisplayMember = "nombre"
        combo.ValueMember = "codigo"
        combo.DataSource = asuntos_permiso
        ' Binding selects the first row by default. Resetting to -1 leaves the choice to the
        ' caller.
        combo.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Returns an untyped control chosen by a numeric kind: 1 combo, 2 textbox, 3 date picker, 4
    ''' label, 5 button, 6 checkbox, 7 toolstrip, anything else Nothing. Callers must cast the
    ''' result and handle Nothing.
    ''' </summary>
    Private Function crear_cuadro_herramienta(ByVal id_cuadro_herramienta As Integer, ByVal nombre As String, ByVal texto As String, ByVal tag As String, ByVal activo As Integer)
        'activo
        'es para desactivar algunos cuadros de herramientas 
        'si activo = 1 entonces se activa
        'si activo = 0 entonces se desactiva
        Dim enabled As Boolean = IIf(activo = 1, True, False)
        If id_cuadro_herramienta = 1 Then 'combobox
            ' Tag receives the caller's tag string, which the dynamic handlers later read as the
            ' member name to call.
            Dim cb As New ComboBox : cb.Name = nombre : cb.Dock = DockStyle.Fill : cb.Margin = New Padding(1) : cb.DropDownStyle = ComboBoxStyle.DropDown : cb.AutoCompleteMode = AutoCompleteMode.SuggestAppend : cb.AutoCompleteSource = AutoCompleteSource.ListItems : cb.SelectedText = 0 : cb.Tag = tag : cb.Enabled = enabled
            Return cb
        ElseIf id_cuadro_herramienta = 2 Then 'textbox
            Dim tb As New TextBox : tb.Name = nombre : tb.Text = texto : tb.TextAlign = HorizontalAlignment.Center : tb.Dock = DockStyle.Fill : tb.Margin = New Padding(1) : tb.Multiline = False : tb.Tag = tag : tb.Enabled = enabled
            AddHandler tb.Click, AddressOf seleccionartexto_textbox
            Return tb
        ElseIf id_cuadro_herramienta = 3 Then 'datetimepicker
            Dim dt As New DateTimePicker : dt.Name = nombre : dt.Format = DateTimePickerFormat.Short : dt.Dock = DockStyle.Fill : dt.Tag = tag : dt.Enabled = enabled
            Return dt
        ElseIf id_cuadro_herramienta = 4 Then 'label texto cuadro herramienta
            Dim lb As New System.Windows.Forms.Label : lb.Name = nombre : lb.Text = texto : lb.Dock = DockStyle.Fill : lb.Margin = New Padding(1) : lb.TextAlign = ContentAlignment.MiddleCenter : lb.Tag = tag : lb.Enabled = enabled
            Return lb
        ElseIf id_cuadro_herramienta = 5 Then 'button
            Dim bt As New Button : bt.Name = nombre : bt.Text = texto : bt.Tag = tag : bt.Dock = DockStyle.Fill : bt.Margin = New Padding(1) : bt.FlatStyle = FlatStyle.Flat : bt.FlatAppearance.MouseOverBackColor = Color.PaleGreen : bt.FlatAppearance.BorderSize = 1 : bt.FlatAppearance.BorderColor = Color.DarkGray : bt.BackColor = Color.Transparent : bt.TextAlign = ContentAlignment.MiddleCenter : bt.Enabled = enabled
            Return bt
        ElseIf id_cuadro_herramienta = 6 Then 'checkBox
            Dim cbk As New CheckBox : cbk.Name = nombre : cbk.Text = texto : cbk.Dock = DockStyle.Fill : cbk.Margin = New Padding(1) : cbk.TextAlign = ContentAlignment.MiddleCenter : cbk.Tag = tag : cbk.Enabled = enabled : cbk.Checked = False
            Return cbk
        ElseIf id_cuadro_herramienta = 7 Then 'toolStrip
            Dim ts As New ToolStrip() : ts.Name = nombre : ts.Dock = DockStyle.Fill : ts.Margin = New Padding(1) : ts.Tag = tag : ts.Enabled = enabled
            Return ts
        Else
            Return Nothing 'nada
        End If
    End Function
    ''' <summary>
    ''' Tag is reused here as a selection flag: a left click toggles between PaleGreen with Tag 1
    ''' and the default colour with Tag 0. Any other mouse button only shows a message.
    ''' </summary>
    Private Sub seleccionar_boton(sender As Button, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then : If sender.BackColor = Color.PaleGreen Then : sender.BackColor = SystemColors.Control : sender.Tag = 0  'desactivar
            Else : sender.BackColor = Color.PaleGreen : sender.Tag = 1
            End If
        Else : MsgBox("añadir caracteristica")
        End If
    End Sub
    ''' <summary>
    ''' Behaves like a radio group among the Isometrico, Circuito, Tramo and Union buttons that
    ''' share the clicked button's parent. Other buttons on the panel are left untouched.
    ''' </summary>
    Private Sub seleccionar_boton_reservar_materiales(sender As Button, e As MouseEventArgs)
        'he creado a parte este método, por que tengo que desactivar las otros botones del panel
        'Isometrico, Circuito, Tramo, Union
        If e.Button = MouseButtons.Left Then
            For Each elemento As Control In sender.Parent.Controls
                If TypeOf elemento Is Button Then
                    '   El control es un botón, puedes realizar acciones específicas de botones aquí.
                    Dim btn As Button = DirectCast(elemento, Button)
                    ' Contains is a substring test on the joined text, not a list lookup. Any
                    ' button whose text appears inside that string is treated as part of the
                    ' group.
                    If "Isometrico,Circuito,Tramo,Union".Contains(btn.Text) And btn.Text <> sender.Text Then : btn.BackColor = SystemColors.Control : btn.Tag = 0  'desactivar
                    ElseIf "Isometrico,Circuito,Tramo,Union".Contains(btn.Text) And btn.Text = sender.Text Then : btn.BackColor = Color.PaleGreen : btn.Tag = 1
                    End If
                End If
            Next
        Else : MsgBox("añadir caracteristica")
        End If
    End Sub
    ''' <summary>
    ''' The asunto id lives in Tag and its display name in Text, so code reading BT_asunto.Tag gets
    ''' the selected id.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Cuando se selecciona un item del combobox, hará que cambie el nombre del asunto
        BT_asunto.Text = ComboBox1.Text : BT_asunto.Tag = ComboBox1.SelectedValue
    End Sub
    Private Sub TCInicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TCInicio.SelectedIndexChanged 'Change tag asunto when select tab page
        ' Only the first space-separated word of the tab's Text and Name is kept. A page titled
        ' "1234 Obra" named "1234 x" gives Text and Tag "1234". This assumes SelectedIndex is
        ' valid, since -1 would fail on TabPages(-1).
        BT_asunto.Text = TCInicio.TabPages(TCInicio.SelectedIndex).Text.Split(" ")(0) : BT_asunto.Tag = TCInicio.TabPages(TCInicio.SelectedIndex).Name.Split(" ")(0)
    End Sub

End Class
