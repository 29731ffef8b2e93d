Public Class Cybenor
    ''' <summary>
    ''' Used as the employee id for the pending parts, through CInt in Cybenor_Load, so it must hold
    ''' a whole number or the load throws InvalidCastException; it is also passed to every
    ''' Consultas_Cybenor built here.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' Passed to every Consultas_Cybenor, and preselected in ComboBox3 once the asuntos are bound.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer
    Public id_obra_generica As Integer

    ''' <summary>
    ''' Each table is replaced wholesale by the matching query result, either on load or each time a
    ''' picker panel opens; nothing here edits them in place.
    ''' </summary>
    Private PartesPendientes As New DataTable
    Private todosEmpleados As New DataTable
    Private todossubasuntos As New DataTable
    Private todosnot As New DataTable
    Private TodosAsuntos As New DataTable
    Private todosImproductivosPartes As New DataTable
    Private todosIncidenciasPartes As New DataTable
    Private todosTnpPartes As New DataTable

    Public btn_nuevo_empleado As New Button
    ''' <summary>
    ''' Read right after each añadir_* call in Button12_Click and Button13_Click and copied into a
    ''' specific field, so those fields end up with whatever this one holds at that moment.
    ''' </summary>
    Public tb_nuevo_empleado_Tipo As New TextBox
    Public tb_nuevo_empleado_N As New TextBox
    Public tb_nuevo_empleado_E As New TextBox
    Public tb_nuevo_empleado_obs As New TextBox
    ''' <summary>
    ''' Plays the same role for the subasunto and OT buttons that tb_nuevo_empleado_Tipo plays for
    ''' the textboxes.
    ''' </summary>
    Public btn_nuevo_subasunto_tipo As New Button
    Public btn_nuevo_subasunto As New Button
    Public btn_nuevo_not As New Button
    Public tb_nuevo_subasunto_totales As New TextBox
    ''' <summary>
    ''' Passed to GetTNP on load to choose which TNP rows fill ComboBox2.
    ''' </summary>
    Public id_not_novita As Integer
    ''' <summary>
    ''' Says what Button11 does with the chosen employee: 1 renames the placeholder row added by
    ''' Button12, 2 fills TextBox3/4, and 3 fills TextBox5/6.
    ''' </summary>
    Public opcion As Integer
    ''' <summary>
    ''' These four flags are 0/1 toggles. Only those two values are handled, so any other value
    ''' makes the matching click do nothing.
    ''' </summary>
    Public h_nocturnas As Integer = 0
    Public h_festivas As Integer = 0
    Public h_reten As Integer = 0
    Public h_incidencia As Integer = 0
    Public cliente_reales As Integer = 0

    Private Sub Cybenor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Borramos lo que tenga sat_cybenor
        Dim j As Integer
        ' Walks backwards because removing a control shifts the later indices down; a forward loop
        ' would skip every other control. Dispose is called because Remove alone does not free the
        ' control.
        For j = SplitContainer14.Panel1.Controls.Count - 1 To 0 Step -1
            ' item at i is a control, you may remove it   
            Dim ControlAR As Control = SplitContainer14.Panel1.Controls(j)
            SplitContainer14.Panel1.Controls.Remove(ControlAR)
            ControlAR.Dispose()
        Next j
        ' Runs after the clear, so the panel holds only the rows of this query and no leftovers
        ' from an earlier load.
        añadir_partes_pendientes(CInt(_auth_id))

        'rellenamos asuntos
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)

        'Buscar asunto de n por sat_id y su año
        TodosAsuntos = cn.GetAsuntos
        ComboBox3.DataSource = TodosAsuntos
        ComboBox3.DisplayMember = "nombre"
        ComboBox3.ValueMember = "codigo"
        ' Set after DataSource and ValueMember, so the value is matched against the "codigo"
        ' column of the asuntos.
        ComboBox3.SelectedValue = asunto


        'obtenemos improductivos para combobox de salir de taller
        todosImproductivosPartes = cn.GetImproductivo
        'obtenemos incidenciaspara el combobox de incidencias
        todosIncidenciasPartes = cn.Getincidencias
        ' Each combo gets its own BindingSource, so a choice in one does not move the current row
        ' of another.
        Dim bs_improductivos As New BindingSource
        Dim bs_incidencias As New BindingSource

        bs_improductivos.DataSource = todosImproductivosPartes
        bs_incidencias.DataSource = todosIncidenciasPartes
        ComboBox6.DataSource = bs_improductivos
        ComboBox6.DisplayMember = "nombre"
        ComboBox6.ValueMember = "codigo"
        ComboBox1.DataSource = bs_incidencias
        ComboBox1.DisplayMember = "nombre"
        ComboBox1.ValueMember = "codigo"

        'obtenemos tnp para combobox de tnp
        todosTnpPartes = cn.GetTNP(id_not_novita)
        Dim bs_tnp As New BindingSource
        bs_tnp.DataSource = todosTnpPartes
        ComboBox2.DataSource = bs_tnp
        ComboBox2.DisplayMember = "nombre"
        ComboBox2.ValueMember = "codigo"
    End Sub

    Private Sub insertar_nombre_button(sender As Button, e As EventArgs)
        Dim nombre_button As String = InputBox("Seleccione Nombre de empleado")
    End Sub


    Private Sub añadir_partes_pendientes(id_empleado As Integer)
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)
        'buscamos los partes pendientes
        PartesPendientes = cn.GetPartesPendientes(id_empleado)

        For Each DR In PartesPendientes.Rows
            ' The row's position in the table is passed as its index. For example, the third
            ' pending part gets 2, which añadir_panel receives together with its codigo and
            ' nombre.
            cn.añadir_panel(DR.item("codigo"), PartesPendientes.Rows.IndexOf(DR), DR.item("nombre"), SplitContainer14.Panel1)
        Next
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        'comprobamos si existe algun textbox en el ultimo row de empleados
        Dim flag As String = 0
        ' A button named "#_#_#_#_TLP_nombres_BTT_0_<last row>" is the placeholder left by an
        ' earlier click whose employee was never chosen (Button11 case 1 renames it). While it
        ' exists, no second new row is added.
        For Each c As Control In TLP_nombres.Controls
            If TypeOf (c) Is Button Then
                If CType(c, Button).Name = "#_#_#_#_" + TLP_nombres.Name + "_BTT_0_" + CStr(TLP_nombres.RowCount - 1) Then
                    flag = 1
                End If
            End If
        Next

        If flag = 0 Then
            'añadimos empleado nuevo a tla nombre
            Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)

            ' The returned row index places every control added next: the button in column 0, the
            ' textboxes in columns 1 and 2, and the observation in column 0 of TLP_observaciones
            ' on the same row, so the two tables stay row-aligned.
            Dim indice_fila As Integer = cn.añadir_fila_empleado(TLP_nombres)

            'añadimos los botones invisibles
            cn.añadir_button_TLP_nombres("#", "#", "#", "#", TLP_nombres, 0, indice_fila)

            'añadimos los textbox visibles
            cn.añadir_textbox_TLP("#", "#", "#", "#", TLP_nombres, 1, indice_fila)
            tb_nuevo_empleado_N = tb_nuevo_empleado_Tipo
            cn.añadir_textbox_TLP("#", "#", "#", "#", TLP_nombres, 2, indice_fila)
            tb_nuevo_empleado_E = tb_nuevo_empleado_Tipo
            cn.añadir_textbox_TLP("#", "#", "#", "#", TLP_observaciones, 0, indice_fila)
            tb_nuevo_empleado_obs = tb_nuevo_empleado_Tipo

            ver_panel_empleados()
            ' Set after the panel opens, so Button11 treats the next pick as naming this new row.
            opcion = 1
        End If

    End Sub

    Public Sub ver_panel_empleados()
        Panel3.Visible = True
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)

        todosEmpleados = cn.GetEmpleados
        ComboBox8.DataSource = todosEmpleados
        ComboBox8.DisplayMember = "nombre"
        ComboBox8.ValueMember = "codigo"

        ' Clears the text shown after binding, so the picker opens without a name displayed.
        ComboBox8.ResetText()

        Panel3.BringToFront()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        'comprobamos si existe algun combobox en el ultimo row de empleados
        Dim flag As String = 0
        For Each c As Control In TLP_subasuntos.Controls
            If TypeOf (c) Is Button Then
                ' Mirrors the row check in Button12_Click with the axes swapped: the placeholder
                ' sits in row 0 of the last column, e.g. "#_#_#_#_TLP_subasuntos_BTT_3_0" when
                ' ColumnCount is 4.
                If CType(c, Button).Name = "#_#_#_#_" + TLP_subasuntos.Name + "_BTT_" + CStr(TLP_subasuntos.ColumnCount - 1) + "_0" Then
                    flag = 1
                End If
            End If
        Next

        If flag = 0 Then
            'añadimos subasunto nuevo a tla subasunto
            Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)

            Dim indice_columna As Integer = cn.añadir_columna_subasunto(TLP_subasuntos)

            'añadimos los botones invisibles
            cn.añadir_button_TLP_subasuntos("#", "#", "#", "#", TLP_subasuntos, indice_columna, 0)
            ' Read after each add, so btn_nuevo_subasunto and btn_nuevo_not each take what
            ' btn_nuevo_subasunto_tipo holds after the row 0 and row 1 calls.
            btn_nuevo_subasunto = btn_nuevo_subasunto_tipo
            'añadimos los botones invisibles
            cn.añadir_button_TLP_subasuntos("#", "#", "#", "#", TLP_subasuntos, indice_columna, 1)
            btn_nuevo_not = btn_nuevo_subasunto_tipo

            'añadimos los textbox visibles
            cn.añadir_textbox_TLP("#", "#", "#", "#", TLP_totales, indice_columna, 0)
            tb_nuevo_subasunto_totales = tb_nuevo_empleado_Tipo
            ver_panel_subasuntos()
        End If
    End Sub

    Public Sub ver_panel_subasuntos()
        Panel1.Visible = True
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)

        ' Both lists depend on the asunto currently chosen in ComboBox3, so changing the asunto
        ' before adding a column changes what the picker offers.
        todossubasuntos = cn.GetSubasunto(ComboBox3.SelectedValue)
        todosnot = cn.GetNot(ComboBox3.SelectedValue)
        ComboBox4.DataSource = todossubasuntos
        ComboBox4.DisplayMember = "nombre"
        ComboBox4.ValueMember = "codigo"

        ComboBox4.ResetText()

        ComboBox5.DataSource = todosnot
        ComboBox5.DisplayMember = "nombre"
        ComboBox5.ValueMember = "codigo"

        ComboBox5.ResetText()

        Panel1.BringToFront()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)
        Dim id_empleado As String = CType(ComboBox8.SelectedValue, String)
        ' Takes the text before the first underscore of the displayed item, e.g. "ABC_12" gives
        ' "ABC".
        Dim nombre_empleado As String = ComboBox8.Text.Split("_")(0)

        Dim id_not = "#"
        Dim id_subasunto As String = "#"
        Select Case opcion
            Case 1
                'renombramos el textbox nombre
                Dim Tabla = TLP_nombres
                ' The row comes from part 8 of the name split on "_". In
                ' "#_#_#_#_TLP_nombres_BTT_0_5", the table name counts as two parts ("TLP",
                ' "nombres"), so part 7 is the column "0" and part 8 is the row "5". A table name
                ' with a different number of underscores would shift these indices.
                Dim j As Integer = CInt(btn_nuevo_empleado.Name.Split("_")(8))
                ' The returned name replaces the placeholder name, which lets Button12_Click add
                ' another row.
                btn_nuevo_empleado.Name = cn.cambiar_nombre_button(btn_nuevo_empleado, id_empleado, nombre_empleado, id_not, id_subasunto, Tabla, 0, j)
                btn_nuevo_empleado.Text = nombre_empleado
                'renombramos el textbox numero
                cn.cambiar_nombre_textbox(Tabla.GetControlFromPosition(1, j), id_empleado, nombre_empleado, id_not, id_subasunto, Tabla, 1, j)
                'renombramos el textbox tipo
                cn.cambiar_nombre_textbox(Tabla.GetControlFromPosition(2, j), id_empleado, nombre_empleado, id_not, id_subasunto, Tabla, 2, j)
                'renombramos el textbox observaciones de Tla_observaciones
                cn.cambiar_nombre_textbox(TLP_observaciones.GetControlFromPosition(0, j), id_empleado, nombre_empleado, id_not, id_subasunto, TLP_observaciones, 0, j)
            Case 2
                TextBox3.Text = id_empleado
                TextBox4.Text = nombre_empleado
            Case 3
                TextBox5.Text = id_empleado
                TextBox6.Text = nombre_empleado
        End Select
        ' The panel closes whatever opcion holds, including a value with no matching case.
        Panel3.Visible = False
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Closes the picker without changing opcion or any placeholder, so a new row added by
        ' Button12 stays unnamed and blocks further additions.
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Aceptar of Panel1: the new column's placeholder buttons take the chosen subasunto (row 0) and OT (row 1), named as
    ''' Consultas_Cybenor names them; part 7 of the placeholder name is the column.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)
        ' "#" is the same unfilled marker the placeholder names use, so an empty choice leaves
        ' that part of the name unfilled.
        Dim id_subasunto As String = If(ComboBox4.SelectedValue Is Nothing, "#", CStr(ComboBox4.SelectedValue))
        Dim id_not As String = If(ComboBox5.SelectedValue Is Nothing, "#", CStr(ComboBox5.SelectedValue))
        ' For example, "#_#_#_#_TLP_subasuntos_BTT_3_0" split on "_" gives "3" at index 7.
        Dim col As Integer = CInt(btn_nuevo_subasunto.Name.Split("_")(7))
        cn.cambiar_nombre_button(btn_nuevo_subasunto, "#", "#", id_subasunto, id_not, TLP_subasuntos, col, 0)
        ' GetItemText returns the display member, so an asunto "A" and subasunto "B" label the
        ' button "A-B".
        btn_nuevo_subasunto.Text = ComboBox3.Text & "-" & ComboBox4.GetItemText(ComboBox4.SelectedItem)
        cn.cambiar_nombre_button(btn_nuevo_not, "#", "#", id_subasunto, id_not, TLP_subasuntos, col, 1)
        btn_nuevo_not.Text = ComboBox5.GetItemText(ComboBox5.SelectedItem)
        Panel1.Visible = False
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel1.Visible = False
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Sets opcion before opening the panel, so Button11 writes the pick into TextBox3 and
        ' TextBox4.
        opcion = 2
        ver_panel_empleados()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        opcion = 3
        ver_panel_empleados()
    End Sub

    ''' <summary>
    ''' Both buttons share one flag and are always restyled together, so clicking either one toggles
    ''' both. The new fonts are built from the clicked button's font with only the style changed.
    ''' </summary>
    Private Sub fijar_nocturnas(sender As Button, e As EventArgs) Handles Button14.Click, Button20.Click
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)

        If h_nocturnas = 0 Then
            Button14.BackColor = Color.Blue
            Button14.ForeColor = Color.White
            Button14.Font = New Font(sender.Font, FontStyle.Bold)

            Button20.BackColor = Color.Blue
            Button20.ForeColor = Color.White
            Button20.Font = New Font(sender.Font, FontStyle.Bold)

            h_nocturnas = 1
        ElseIf h_nocturnas = 1 Then
            Button14.BackColor = Color.FromArgb(192, 192, 255)
            Button14.ForeColor = SystemColors.ControlText
            Button14.Font = New Font(sender.Font, FontStyle.Regular)

            Button20.BackColor = Color.FromArgb(192, 192, 255)
            Button20.ForeColor = Color.FromArgb(192, 192, 255)
            Button20.Font = New Font(sender.Font, FontStyle.Regular)

            h_nocturnas = 0
        End If
    End Sub

    ''' <summary>
    ''' Same shared toggle as fijar_nocturnas, for h_festivas with Button16 and Button22.
    ''' </summary>
    Private Sub fijar_festivas(sender As Button, e As EventArgs) Handles Button22.Click, Button16.Click
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)
        If h_festivas = 0 Then
            Button16.BackColor = Color.Red
            Button16.ForeColor = Color.White
            Button16.Font = New Font(sender.Font, FontStyle.Bold)

            Button22.BackColor = Color.Red
            Button22.ForeColor = Color.White
            Button22.Font = New Font(sender.Font, FontStyle.Bold)

            h_festivas = 1
        ElseIf h_festivas = 1 Then

            Button16.BackColor = Color.FromArgb(255, 192, 192)
            Button16.ForeColor = SystemColors.ControlText
            Button16.Font = New Font(sender.Font, FontStyle.Regular)

            Button22.BackColor = Color.FromArgb(255, 192, 192)
            Button22.ForeColor = Color.FromArgb(255, 192, 192)
            Button22.Font = New Font(sender.Font, FontStyle.Regular)

            h_festivas = 0
        End If
    End Sub

    ''' <summary>
    ''' Same shared toggle, for h_reten with Button18 and Button24.
    ''' </summary>
    Private Sub fijar_reten(sender As Button, e As EventArgs) Handles Button18.Click, Button24.Click
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)
        If h_reten = 0 Then
            Button18.BackColor = Color.Aqua
            Button18.ForeColor = SystemColors.ControlText
            Button18.Font = New Font(sender.Font, FontStyle.Bold)

            Button24.BackColor = Color.Aqua
            Button24.ForeColor = SystemColors.ControlText
            Button24.Font = New Font(sender.Font, FontStyle.Bold)

            h_reten = 1
        ElseIf h_reten = 1 Then
            Button18.BackColor = Color.FromArgb(192, 255, 255)
            Button18.ForeColor = Color.FromArgb(192, 255, 255)
            Button18.Font = New Font(sender.Font, FontStyle.Regular)

            Button24.BackColor = Color.FromArgb(192, 255, 255)
            Button24.ForeColor = SystemColors.ControlText
            Button24.Font = New Font(sender.Font, FontStyle.Regular)

            h_reten = 0
        End If
    End Sub

    ''' <summary>
    ''' Same shared toggle, for h_incidencia with Button19 and Button25.
    ''' </summary>
    Private Sub fijar_incidencias(sender As Button, e As EventArgs) Handles Button19.Click, Button25.Click
        Dim cn As New Consultas_Cybenor(asunto, _auth_id, id_cliente, id_obra_generica)
        If h_incidencia = 0 Then
            Button19.BackColor = Color.Yellow
            Button19.ForeColor = SystemColors.ControlText
            Button19.Font = New Font(sender.Font, FontStyle.Bold)

            Button25.BackColor = Color.Yellow
            Button25.ForeColor = SystemColors.ControlText
            Button25.Font = New Font(sender.Font, FontStyle.Bold)

            h_incidencia = 1
        ElseIf h_incidencia = 1 Then
            Button19.BackColor = Color.FromArgb(255, 255, 192)
            Button19.ForeColor = Color.FromArgb(255, 255, 192)
            Button19.Font = New Font(sender.Font, FontStyle.Regular)

            Button25.BackColor = Color.FromArgb(255, 255, 192)
            Button25.ForeColor = SystemColors.ControlText
            Button25.Font = New Font(sender.Font, FontStyle.Regular)

            h_incidencia = 0
        End If
    End Sub


    Private Sub Boton_cliente_reales(sender As Button, e As EventArgs) Handles Button40.Click
        ' At 0 the click switches the label and colour to the "Vista Solvirel" state and sets 1;
        ' at 1 it switches back.
        If cliente_reales = 0 Then
            sender.Text = "Vista Solvirel"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            cliente_reales = 1
        ElseIf cliente_reales = 1 Then
            sender.Text = "Vista Cliente"
            sender.BackColor = Color.LightCoral
            sender.ForeColor = SystemColors.ControlText

            cliente_reales = 0
        End If
    End Sub

    ''' <summary>
    ''' The last scroll position seen for each synced panel: 1 to 3 for the vertical group, 4 to 6
    ''' for the horizontal group.
    ''' </summary>
    Private mPrevPan1Pos As Point
    Private mPrevPan2Pos As Point
    Private mPrevPan3Pos As Point
    Private mPrevPan4Pos As Point
    Private mPrevPan5Pos As Point
    Private mPrevPan6Pos As Point

    Private Sub pnl_scrollV(sender As Panel, e As PaintEventArgs) Handles TLP_nombres.Paint, TLP_horas.Paint, TLP_observaciones.Paint
        ' Whichever panel's position differs from its last recorded value is taken as the one
        ' scrolled, and the ElseIf order picks the first when several differ. AutoScrollPosition
        ' reads back negative but is set with positive values, hence the 0 - X and 0 - Y.
        If Me.TLP_nombres.AutoScrollPosition <> mPrevPan1Pos Then
            ' TLP_horas keeps its own horizontal offset and takes only the vertical one, leaving
            ' its horizontal sync to pnl_scrollH.
            Me.TLP_horas.AutoScrollPosition = New Point(0 - Me.TLP_horas.AutoScrollPosition.X, 0 - Me.TLP_nombres.AutoScrollPosition.Y)
            Me.TLP_observaciones.AutoScrollPosition = New Point(0 - Me.TLP_nombres.AutoScrollPosition.X, 0 - Me.TLP_nombres.AutoScrollPosition.Y)
            ' Only the source's last position is recorded. On a later paint a target that just
            ' moved is seen as changed and copies back the same value, so the three settle after
            ' one extra pass.
            mPrevPan1Pos = Me.TLP_nombres.AutoScrollPosition
        ElseIf Me.TLP_horas.AutoScrollPosition <> mPrevPan2Pos Then
            Me.TLP_nombres.AutoScrollPosition = New Point(0 - Me.TLP_horas.AutoScrollPosition.X, 0 - Me.TLP_horas.AutoScrollPosition.Y)
            Me.TLP_observaciones.AutoScrollPosition = New Point(0 - Me.TLP_horas.AutoScrollPosition.X, 0 - Me.TLP_horas.AutoScrollPosition.Y)
            mPrevPan2Pos = Me.TLP_horas.AutoScrollPosition
        ElseIf Me.TLP_observaciones.AutoScrollPosition <> mPrevPan3Pos Then
            Me.TLP_nombres.AutoScrollPosition = New Point(0 - Me.TLP_observaciones.AutoScrollPosition.X, 0 - Me.TLP_observaciones.AutoScrollPosition.Y)
            Me.TLP_horas.AutoScrollPosition = New Point(0 - Me.TLP_horas.AutoScrollPosition.X, 0 - Me.TLP_observaciones.AutoScrollPosition.Y)
            mPrevPan3Pos = Me.TLP_observaciones.AutoScrollPosition
        End If
    End Sub

    ''' <summary>
    ''' Horizontal counterpart of pnl_scrollV. TLP_horas is in both groups, so its Paint runs both
    ''' handlers.
    ''' </summary>
    Private Sub pnl_scrollH(sender As Panel, e As PaintEventArgs) Handles TLP_subasuntos.Paint, TLP_horas.Paint, TLP_totales.Paint
        If Me.TLP_subasuntos.AutoScrollPosition <> mPrevPan4Pos Then
            ' TLP_horas keeps its own vertical offset and takes only the horizontal one from
            ' TLP_subasuntos.
            Me.TLP_horas.AutoScrollPosition = New Point(0 - Me.TLP_subasuntos.AutoScrollPosition.X, 0 - Me.TLP_horas.AutoScrollPosition.Y)
            Me.TLP_totales.AutoScrollPosition = New Point(0 - Me.TLP_subasuntos.AutoScrollPosition.X, 0 - Me.TLP_subasuntos.AutoScrollPosition.Y)
            mPrevPan4Pos = Me.TLP_subasuntos.AutoScrollPosition
        ElseIf Me.TLP_horas.AutoScrollPosition <> mPrevPan5Pos Then
            Me.TLP_subasuntos.AutoScrollPosition = New Point(0 - Me.TLP_horas.AutoScrollPosition.X, 0 - Me.TLP_horas.AutoScrollPosition.Y)
            Me.TLP_totales.AutoScrollPosition = New Point(0 - Me.TLP_horas.AutoScrollPosition.X, 0 - Me.TLP_horas.AutoScrollPosition.Y)
            mPrevPan5Pos = Me.TLP_horas.AutoScrollPosition
        ElseIf Me.TLP_totales.AutoScrollPosition <> mPrevPan6Pos Then
            Me.TLP_subasuntos.AutoScrollPosition = New Point(0 - Me.TLP_totales.AutoScrollPosition.X, 0 - Me.TLP_totales.AutoScrollPosition.Y)
            ' As with the other branches, TLP_horas keeps its Y, while TLP_subasuntos takes both
            ' coordinates from TLP_totales.
            Me.TLP_horas.AutoScrollPosition = New Point(0 - Me.TLP_totales.AutoScrollPosition.X, 0 - Me.TLP_horas.AutoScrollPosition.Y)
            mPrevPan6Pos = Me.TLP_totales.AutoScrollPosition
        End If
    End Sub

End Class
