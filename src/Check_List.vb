Public Class Check_List
    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto, id_cliente, id_acceso, _obra_generica As Integer
    Dim todosAsuntos, todosChecklist, todosreferencias As New DataTable
    Dim todosCapitulos, todosLineas, todosRespuestas As New DataTable
    Dim todosFiltroInferior, todosFiltroInferiorDefinido, todosFiltroSuperior, todosFiltroSuperiorDefinido As New DataTable
    Dim existe As Boolean
    Dim ultimo_capitulo_seleccionado, ultima_linea_seleccionada, ultima_respuesta_seleccionada As Integer

    ''' <summary>
    ''' Load builds its query object from asunto, _auth_id, id_cliente and _obra_generica, so the
    ''' caller must set these public fields before the form is shown.
    ''' </summary>
    Private Sub Check_List_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' While the subject and filter combos are being filled, these handlers are detached so
        ' that binding data does not start the cascade with a partly loaded list.
        RemoveHandler ComboBox7.SelectedIndexChanged, AddressOf ComboBox7_SelectedIndexChanged
        RemoveHandler ComboBox9.SelectedIndexChanged, AddressOf ComboBox9_SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)

        todosAsuntos = consultas_.GetAsunto()
        consultas_.CargarCombobox(ComboBox7, todosAsuntos)

        todosreferencias = consultas_.Getreferencias()
        consultas_.CargarCombobox(ComboBox9, todosreferencias)

        ' The handlers are attached again before the next assignment, so that setting ComboBox7 to
        ' the incoming subject fires ComboBox7_SelectedIndexChanged and fills the checklist,
        ' chapter and line combos.
        AddHandler ComboBox7.SelectedIndexChanged, AddressOf ComboBox7_SelectedIndexChanged
        AddHandler ComboBox9.SelectedIndexChanged, AddressOf ComboBox9_SelectedIndexChanged

        ComboBox7.SelectedValue = asunto

    End Sub
    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        ' The local asunto hides the field of the same name. The combo's value feeds
        ' GetCheck_list, while the constructor below is given the form field through Me.asunto.
        Dim asunto, check_list As Integer
        asunto = ComboBox7.SelectedValue
        RemoveHandler ComboBox8.SelectedIndexChanged, AddressOf ComboBox8_SelectedIndexChanged
        RemoveHandler ComboBox8.TextChanged, AddressOf ComboBox8_TextChanged
        Dim consultas_ As New Consultas_check_list(Me.asunto, _auth_id, id_cliente, _obra_generica)
        todosChecklist = consultas_.GetCheck_list(asunto)
        check_list = consultas_.CargarCombobox(ComboBox8, todosChecklist)
        ' The ComboBox8 handlers are attached again before the value is assigned, so selecting the
        ' checklist returned by CargarCombobox runs the chapter and filter loading in the handlers
        ' below.
        AddHandler ComboBox8.SelectedIndexChanged, AddressOf ComboBox8_SelectedIndexChanged
        AddHandler ComboBox8.TextChanged, AddressOf ComboBox8_TextChanged
        ComboBox8.SelectedValue = check_list
    End Sub
    ''' <summary>
    ''' This handler loads the chapters of the chosen checklist and the lines of the first chapter.
    ''' If the checklist already exists, it also locks ComboBox9 to that checklist's filter and
    ''' loads the upper and lower filters from it.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim checlist_id As Integer = ComboBox8.SelectedValue
        Dim checlist_text As String = ComboBox8.Text

        todosCapitulos = consultas_.GetCapitulo(checlist_id)

        ' ComboBox10 stays silent while its value is set, so its own handler does not load the
        ' lines. The lines for the returned chapter are loaded directly a few lines further down.
        RemoveHandler ComboBox10.SelectedIndexChanged, AddressOf ComboBox10_SelectedIndexChanged

        Dim capitulo As Integer = consultas_.CargarCombobox(ComboBox10, todosCapitulos)
        ComboBox10.SelectedValue = capitulo
        AddHandler ComboBox10.SelectedIndexChanged, AddressOf ComboBox10_SelectedIndexChanged


        RemoveHandler ComboBox11.SelectedIndexChanged, AddressOf ComboBox11_SelectedIndexChanged


        todosLineas = consultas_.GetLinea(capitulo)
        consultas_.CargarCombobox(ComboBox11, todosLineas)

        AddHandler ComboBox11.SelectedIndexChanged, AddressOf ComboBox11_SelectedIndexChanged


        ' Existence is checked by the typed text, but the filter value is looked up by id. A green
        ' Button24 and a disabled ComboBox9 mark a checklist that already has a filter.
        existe = consultas_.ExisteCheck_list(checlist_text)
        If existe = True Then
            ' ComboBox9 is detached here so that the filter loading below runs only once, inline,
            ' rather than also through ComboBox9_SelectedIndexChanged.
            RemoveHandler ComboBox9.SelectedIndexChanged, AddressOf ComboBox9_SelectedIndexChanged
            ComboBox9.SelectedValue = consultas_.ExisteCheck_list_valor(checlist_id)
            ComboBox9.Enabled = False
            Button24.BackColor = Color.PaleGreen
            AddHandler ComboBox9.SelectedIndexChanged, AddressOf ComboBox9_SelectedIndexChanged


            Dim filtro_id As Integer = ComboBox9.SelectedValue

            todosFiltroSuperior = consultas_.GetFiltroSuperior(filtro_id)
            todosFiltroInferior = consultas_.GetFiltroInferior(filtro_id)
            pintar_desglose_inferior(todosFiltroInferior)
            RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
            Dim filtro_superior_id As Integer = consultas_.CargarCombobox(ComboBox1, todosFiltroSuperior)
            AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
            ' A returned id of 0 is treated as "no upper filter". Both upper combos are then
            ' unbound and blanked instead of loading the defined values.
            If filtro_superior_id <> 0 Then
                ComboBox1.SelectedValue = filtro_superior_id
                todosFiltroSuperiorDefinido = consultas_.GetFiltroSuperiorDefinido(filtro_superior_id)
                RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
                ComboBox2.SelectedValue = consultas_.CargarCombobox(ComboBox2, todosFiltroSuperiorDefinido)
                AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
            Else

                ' Setting DataSource to Nothing can raise SelectedIndexChanged. ComboBox2 is
                ' detached so it does not redraw the summary, and ComboBox1's handler skips its
                ' work because its DataSource is Nothing.
                RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
                ComboBox1.DataSource = Nothing
                ComboBox2.DataSource = Nothing

                ComboBox1.ResetText()
                ComboBox2.ResetText()
                AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
            End If
        Else
            ComboBox9.ResetText()
            ComboBox9.Enabled = True
            Button24.BackColor = SystemColors.Control
        End If
    End Sub
    ''' <summary>
    ''' The TextChanged handler runs on every edit of the checklist text. It always clears the upper
    ''' filters, then checks again whether a checklist with that text exists.
    ''' </summary>
    Private Sub ComboBox8_TextChanged(sender As Object, e As EventArgs) Handles ComboBox8.TextChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        ' SelectedValue is read as a String here, unlike the Integer in the SelectedIndexChanged
        ' handler, and passed that way to ExisteCheck_list_valor.
        Dim checlist_id As String = ComboBox8.SelectedValue
        Dim checlist_text As String = ComboBox8.Text

        RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        ComboBox1.DataSource = Nothing
        ComboBox2.DataSource = Nothing

        ComboBox1.ResetText()
        ComboBox2.ResetText()
        AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        existe = consultas_.ExisteCheck_list(checlist_text)
        If existe = True Then

            ' ComboBox9's handler stays attached in this branch. A change of value therefore fires
            ' ComboBox9_SelectedIndexChanged, which reloads the filters and redraws the lower
            ' radios.
            ComboBox9.SelectedValue = consultas_.ExisteCheck_list_valor(checlist_id)
            ComboBox9.Enabled = False
            Button24.BackColor = Color.PaleGreen


        Else
            ComboBox9.ResetText()
            ComboBox9.Enabled = True
            Button24.BackColor = SystemColors.Control

        End If

    End Sub
    ''' <summary>
    ''' This handler loads the upper and lower filter tables for the chosen filter, draws the lower
    ''' radios, and fills ComboBox1 and ComboBox2. It repeats the existing-checklist branch of
    ''' ComboBox8_SelectedIndexChanged, so a change to one should be copied to the other.
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim filtro_id As Integer = ComboBox9.SelectedValue

        todosFiltroSuperior = consultas_.GetFiltroSuperior(filtro_id)
        todosFiltroInferior = consultas_.GetFiltroInferior(filtro_id)
        pintar_desglose_inferior(todosFiltroInferior)
        RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        Dim filtro_superior_id As Integer = consultas_.CargarCombobox(ComboBox1, todosFiltroSuperior)
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

        If filtro_superior_id <> 0 Then
            ComboBox1.SelectedValue = filtro_superior_id
            todosFiltroSuperiorDefinido = consultas_.GetFiltroSuperiorDefinido(filtro_superior_id)
            RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
            Dim combo2 As Integer = consultas_.CargarCombobox(ComboBox2, todosFiltroSuperiorDefinido)

            ComboBox2.SelectedValue = combo2
            AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        Else

            RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
            ComboBox1.DataSource = Nothing
            ComboBox2.DataSource = Nothing

            ComboBox1.ResetText()
            ComboBox2.ResetText()
            AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        End If
    End Sub
    ''' <summary>
    ''' The chapter handler stores the chosen chapter for Button27 and Button28, then reloads the
    ''' lines. ComboBox11 is detached, so the line handler is not run from here.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim capitulo As Integer = ComboBox10.SelectedValue
        ' This value is the chapter passed as the fourth argument to Insert_Capitulo by Button27
        ' and Button28. It keeps its old value until ComboBox10 raises SelectedIndexChanged.
        ultimo_capitulo_seleccionado = capitulo
        RemoveHandler ComboBox11.SelectedIndexChanged, AddressOf ComboBox11_SelectedIndexChanged
        todosLineas = consultas_.GetLinea(capitulo)
        Dim linea As Integer = consultas_.CargarCombobox(ComboBox11, todosLineas)
        ComboBox11.SelectedValue = linea
        AddHandler ComboBox11.SelectedIndexChanged, AddressOf ComboBox11_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' The line handler stores the line for Button26 and Button30, marks the answer-type radio in
    ''' Panel4 that matches the line, and loads its answers.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox11.SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim linea_id As Integer = ComboBox11.SelectedValue
        ultima_linea_seleccionada = linea_id
        Dim tipo_de_respuesta As Integer = consultas_.Get_Linea_tipo_respuesta(linea_id)

        For Each controlPpal As Control In Panel4.Controls
            If TypeOf controlPpal Is RadioButton Then
                Dim radio As RadioButton = CType(controlPpal, RadioButton)
                ' Panel4 radios carry the answer type after an underscore in their name. For
                ' example, a type of 0 matches a name such as RadioButton4_0, and that radio
                ' becomes checked.
                If radio.Name.Contains("_" & tipo_de_respuesta) Then
                    radio.Checked = True
                End If
            End If
        Next


        todosRespuestas = consultas_.GetRespuestas(linea_id)
        RemoveHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged
        Dim respuesta As Integer = consultas_.CargarCombobox(ComboBox12, todosRespuestas)
        ComboBox12.SelectedValue = respuesta
        AddHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged
    End Sub
    Private Sub ComboBox12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox12.SelectedIndexChanged
        ' This stored value is the fourth argument for Button36 and Button37 when they insert
        ' relative to the current answer.
        ultima_respuesta_seleccionada = ComboBox12.SelectedValue
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        pintar_resumen_de_datos()
    End Sub
    ''' <summary>
    ''' The guard on DataSource skips the work while ComboBox1 is being unbound. Otherwise it loads
    ''' the defined values of the chosen upper filter into ComboBox2 without redrawing the summary.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        If Not IsNothing(ComboBox1.DataSource) Then
            Dim filtro_superior_id As Integer = ComboBox1.SelectedValue
            todosFiltroSuperiorDefinido = consultas_.GetFiltroSuperiorDefinido(filtro_superior_id)
            RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
            Dim combo2 As Integer = consultas_.CargarCombobox(ComboBox2, todosFiltroSuperiorDefinido)
            ComboBox2.SelectedValue = combo2
            AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' This button inserts a checklist named by ComboBox8's text, under the subject in ComboBox7
    ''' and the filter in ComboBox9. An empty text inserts nothing.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim nueva_check_list As String
        Dim asunto As Integer = ComboBox7.SelectedValue
        nueva_check_list = ComboBox8.Text
        Dim filtro As Integer = ComboBox9.SelectedValue

        If nueva_check_list <> "" Then

            Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
            consultas_.Insert_Check_list(nueva_check_list, asunto, filtro)
            todosChecklist = consultas_.GetCheck_list(asunto)
            ' ComboBox8's handlers are not detached, so reloading it can raise
            ' SelectedIndexChanged and TextChanged and run the chapter and filter loading again.
            consultas_.CargarCombobox(ComboBox8, todosChecklist)


        End If
    End Sub
    ''' <summary>
    ''' This button inserts a chapter with mode 1 and -1 as the reference chapter. It then reloads
    ''' the chapters and selects the returned id, and that selection fires the chapter handler,
    ''' which loads the lines.
    ''' </summary>
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click

        Dim nuevo_capitulo As String = ComboBox10.Text
        Dim checklist_id As Integer = ComboBox8.SelectedValue


        If nuevo_capitulo <> "" Then

            Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
            Dim capitulo As Integer = consultas_.Insert_Capitulo(1, checklist_id, nuevo_capitulo, -1)
            todosCapitulos = consultas_.GetCapitulo(checklist_id)
            consultas_.CargarCombobox(ComboBox10, todosCapitulos)
            ComboBox10.SelectedValue = capitulo
        End If
    End Sub
    ''' <summary>
    ''' Same flow as Button29, but with mode 2 and the chapter last chosen in ComboBox10 as the
    ''' reference. The current ComboBox10 text is passed even when it is empty.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        Dim checklist_id As Integer = ComboBox8.SelectedValue
        Dim nuevo_capitulo As String = ComboBox10.Text
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim capitulo As String = consultas_.Insert_Capitulo(2, checklist_id, nuevo_capitulo, ultimo_capitulo_seleccionado)
        todosCapitulos = consultas_.GetCapitulo(checklist_id)
        consultas_.CargarCombobox(ComboBox10, todosCapitulos)
        ComboBox10.SelectedValue = capitulo
    End Sub
    ''' <summary>
    ''' Mode 3 passes "#" as the text together with the last chosen chapter. Reloading and selecting
    ''' the returned value refreshes the lines as in the other chapter buttons.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Dim checklist_id As Integer = ComboBox8.SelectedValue
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim capitulo As String = consultas_.Insert_Capitulo(3, checklist_id, "#", ultimo_capitulo_seleccionado)
        todosCapitulos = consultas_.GetCapitulo(checklist_id)
        consultas_.CargarCombobox(ComboBox10, todosCapitulos)
        ComboBox10.SelectedValue = capitulo
    End Sub
    ''' <summary>
    ''' The answer type comes from the checked Panel4 radio. The part after the first underscore in
    ''' its name is parsed as an Integer, so "RadioButton4_0" gives 0. This is read before the
    ''' empty-text check, so it happens even when nothing is inserted.
    ''' </summary>
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        Dim nuevo_linea As String = ComboBox11.Text
        Dim capitulo As Integer = ComboBox10.SelectedValue
        Dim selectedRadioButton As RadioButton = Panel4.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim tipo_respuesta As Integer = Integer.Parse(selectedRadioButton.Name.Split("_")(1))

        If nuevo_linea <> "" Then
            Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
            ' Line inserts follow the chapter pattern: mode 1 with -1, mode 2 with the last line
            ' chosen, mode 3 with "#". Each also passes the answer type, and mode 3 passes -1 for
            ' it.
            Dim linea As Integer = consultas_.Insert_Linea(1, capitulo, nuevo_linea, -1, tipo_respuesta)
            todosLineas = consultas_.GetLinea(capitulo)

            consultas_.CargarCombobox(ComboBox11, todosLineas)
            ComboBox11.SelectedValue = linea
        End If
    End Sub
    ''' <summary>
    ''' This inserts a line with mode 2, using the stored line as the reference, then reloads
    ''' ComboBox11 and selects the result. That selection fires the line handler, which sets the
    ''' type radio and loads the answers.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Dim capitulo As Integer = ComboBox10.SelectedValue
        Dim nueva_linea As String = ComboBox11.Text

        Dim selectedRadioButton As RadioButton = Panel4.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim tipo_respuesta As Integer = Integer.Parse(selectedRadioButton.Name.Split("_")(1))

        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim linea As Integer = consultas_.Insert_Linea(2, capitulo, nueva_linea, ultima_linea_seleccionada, tipo_respuesta)
        todosLineas = consultas_.GetLinea(capitulo)
        consultas_.CargarCombobox(ComboBox11, todosLineas)
        ComboBox11.SelectedValue = linea
    End Sub
    ''' <summary>
    ''' Mode 3 inserts "#" with the last selected line as the reference and -1 as the type. No
    ''' Panel4 radio is read, unlike Button31 and Button26.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Dim capitulo As Integer = ComboBox10.SelectedValue

        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim linea As Integer = consultas_.Insert_Linea(3, capitulo, "#", ultima_linea_seleccionada, -1)
        todosLineas = consultas_.GetLinea(capitulo)
        consultas_.CargarCombobox(ComboBox11, todosLineas)
        ComboBox11.SelectedValue = linea
    End Sub


    ''' <summary>
    ''' Answer inserts use the same three-mode pattern as chapters and lines, here keyed by the line
    ''' in ComboBox11. An empty ComboBox12 text skips mode 1.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        Dim nuevo_respuesta As String = ComboBox12.Text
        Dim linea As Integer = ComboBox11.SelectedValue
        If nuevo_respuesta <> "" Then
            Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
            Dim respuesta As Integer = consultas_.Insert_Respuestas(1, linea, nuevo_respuesta, -1)
            todosRespuestas = consultas_.GetRespuestas(linea)
            consultas_.CargarCombobox(ComboBox12, todosRespuestas)
            ComboBox12.SelectedValue = respuesta
        End If
    End Sub
    ''' <summary>
    ''' Mode 2 passes the typed answer and the answer last chosen in ComboBox12. The returned value
    ''' selects the new entry after the reload.
    ''' </summary>
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Dim linea As Integer = ComboBox11.SelectedValue
        Dim nuevo_respuesta As String = ComboBox12.Text

        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim respuesta As String = consultas_.Insert_Respuestas(2, linea, nuevo_respuesta, ultima_respuesta_seleccionada)
        todosRespuestas = consultas_.GetRespuestas(linea)
        consultas_.CargarCombobox(ComboBox12, todosRespuestas)
        ComboBox12.SelectedValue = respuesta


    End Sub
    ''' <summary>
    ''' Mode 3 passes "#" and the last chosen answer, then reloads and reselects like the other
    ''' answer buttons.
    ''' </summary>
    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Dim linea As Integer = ComboBox11.SelectedValue
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim respuesta As String = consultas_.Insert_Respuestas(3, linea, "#", ultima_respuesta_seleccionada)
        todosRespuestas = consultas_.GetRespuestas(linea)
        consultas_.CargarCombobox(ComboBox12, todosRespuestas)
        ComboBox12.SelectedValue = respuesta


    End Sub


    ''' <summary>
    ''' This opens the duplication panel and fills ComboBox3 with the subjects. ComboBox3 is silent
    ''' while the value is assigned, so ComboBox4 is filled only when the user changes ComboBox3.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        RemoveHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged
        TableLayoutPanel5.Visible = True
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim todosAsuntos As New DataTable
        todosAsuntos = consultas_.GetAsunto()
        ComboBox3.SelectedValue = consultas_.CargarCombobox(ComboBox3, todosAsuntos)
        AddHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Duplicar_check_list receives ComboBox4's selected value and text, and ComboBox7's subject as
    ''' the destination, then the panel is hidden. The checklist combos are not reloaded here.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim asunto_origen As Integer = ComboBox4.SelectedValue
        Dim asunto_destino As Integer = ComboBox7.SelectedValue

        Dim check_list As String = ComboBox4.Text
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        consultas_.Duplicar_check_list(asunto_origen, asunto_destino, check_list)
        TableLayoutPanel5.Visible = False
    End Sub
    ''' <summary>
    ''' This fills ComboBox4 with the checklists of the subject chosen in the duplication panel,
    ''' using a local table so the form-level checklist table is left unchanged.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        Dim todosChecklist As New DataTable
        todosChecklist = consultas_.GetCheck_list(ComboBox3.SelectedValue)
        consultas_.CargarCombobox(ComboBox4, todosChecklist)
    End Sub


    ''' <summary>
    ''' A checked RadioButton4_0 hides TableLayoutPanel15, and any other state shows it. The line
    ''' handler can trigger this when it checks the type-0 radio.
    ''' </summary>
    Private Sub RadioButton4_0_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4_0.CheckedChanged
        If RadioButton4_0.Checked Then
            TableLayoutPanel15.Visible = False
        Else
            TableLayoutPanel15.Visible = True

        End If
    End Sub


    ''' <summary>
    ''' This draws one radio button per lower-filter row that has a codigo, named by the codigo and
    ''' labelled by nombre. It clears the checkbox panel, whose contents depend on which radio is
    ''' chosen.
    ''' </summary>
    Private Sub pintar_desglose_inferior(tb As DataTable)
        SplitContainer8.Panel1.Controls.Clear()
        SplitContainer9.Panel2.Controls.Clear()


        ' The radios are stacked 30 pixels apart from Y=30, so three rows sit at 30, 60 and 90.
        Dim locationY As Integer = 30
        For Each row In tb.Rows
            If Not IsDBNull(row("codigo")) Then
                Dim radioButton As New RadioButton()
                radioButton.Name = row("codigo")
                radioButton.Text = row("nombre")
                radioButton.Height = 20
                radioButton.Width = 200
                radioButton.Location = New Point(16, locationY)
                radioButton.Visible = True
                radioButton.Checked = False

                ' The Click event fires after the radio has become checked, so
                ' pintar_opciones_desglose_inferior finds it with FirstOrDefault.
                AddHandler radioButton.Click, Sub(sender As Object, e As EventArgs)

                                                  pintar_opciones_desglose_inferior()

                                              End Sub
                SplitContainer8.Panel1.Controls.Add(radioButton)
                locationY = locationY + 30

            End If

        Next
        ' This resets the caption until a radio is chosen. pintar_opciones_desglose_inferior then
        ' writes the chosen radio's text here.
        Button6.Text = "Opción Seleccionada"

    End Sub
    ''' <summary>
    ''' This draws one checkbox per defined lower-filter row of the chosen radio, whose name is
    ''' parsed as an Integer. The radio names come from codigo, so codigo must hold a whole number.
    ''' </summary>
    Private Sub pintar_opciones_desglose_inferior()
        Dim selectedRadioButton As RadioButton = SplitContainer8.Panel1.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim filtro_super_definido As Integer = Integer.Parse(selectedRadioButton.Name)
        Button6.Text = selectedRadioButton.Text

        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        todosFiltroInferiorDefinido = consultas_.GetFiltroInferiorDefinido(filtro_super_definido)

        SplitContainer9.Panel2.Controls.Clear()
        Dim locationY As Integer = 30
        For Each row In todosFiltroInferiorDefinido.Rows
            If Not IsDBNull(row("codigo")) Then
                Dim checkBox As New CheckBox()
                checkBox.Name = row("codigo")
                checkBox.Text = row("nombre")
                checkBox.Height = 20
                checkBox.Width = 200
                checkBox.Location = New Point(16, locationY)
                checkBox.Visible = True
                checkBox.Checked = False


                AddHandler checkBox.Click, Sub(sender As Object, e As EventArgs)

                                               pintar_resumen_de_datos()
                                           End Sub
                SplitContainer9.Panel2.Controls.Add(checkBox)
                locationY = locationY + 30

            End If

        Next

    End Sub
    ''' <summary>
    ''' This returns the names of the checked checkboxes as a comma-separated list, or "-1" when
    ''' none is checked. For example, boxes named 4 and 7 give "4,7".
    ''' </summary>
    Function listado_filtro() As String
        Dim lista As String = Nothing
        Dim arraylist As New ArrayList

        For Each controlPpal As Control In SplitContainer9.Panel2.Controls

            ' Verifica si el control es un CheckBox
            If TypeOf controlPpal Is CheckBox Then
                Dim check As CheckBox = CType(controlPpal, CheckBox)
                If check.Checked Then
                    arraylist.Add(check.Name)

                End If
            End If
        Next

        For Each elemento In arraylist
            ' Each pass rebuilds the same full join, so the result after the loop equals one join
            ' of the whole list. When the list is empty the loop never runs and lista stays
            ' Nothing.
            lista = String.Join(",", arraylist.ToArray())
        Next

        ' Len of Nothing is 0, so the "-1" sentinel covers both an empty selection and a panel
        ' with no checkboxes.
        If Len(lista) = 0 Then
            lista = "-1"
        End If

        Return lista
    End Function
    ''' <summary>
    ''' This rebuilds the result grid. It gathers the filter, chosen radio, checked boxes, subject
    ''' and upper-filter values, runs the custom query for matching codigo values, and passes them
    ''' as a list to GetUnion.
    ''' </summary>
    Private Sub pintar_resumen_de_datos()
        Dim filtro_id As Integer = ComboBox9.SelectedValue
        Dim filtro_super_definido As Integer
        Dim selectedRadioButton As RadioButton = SplitContainer8.Panel1.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        ' Expects one generated radio in SplitContainer8.Panel1 to be checked. FirstOrDefault
        ' gives Nothing when none is, and then no summary is drawn.
        If selectedRadioButton Is Nothing Then Exit Sub
        filtro_super_definido = Integer.Parse(selectedRadioButton.Name)

        Dim filtros_inferiores_definidos As String = listado_filtro()
        Dim asunto_seleccionado As Integer = ComboBox7.SelectedValue
        Dim filtro_item_lote As Integer = ComboBox1.SelectedValue
        Dim filtros_item_lote_definidos As Integer
        ' When ComboBox1 has no value, -1 is sent as the defined upper-filter value instead of
        ' reading ComboBox2.
        If ComboBox1.SelectedValue IsNot Nothing AndAlso Not IsDBNull(ComboBox1.SelectedValue) Then
            filtros_item_lote_definidos = ComboBox2.SelectedValue
        Else
            filtros_item_lote_definidos = -1
        End If

        Dim consultas_ As New Consultas_check_list(asunto, _auth_id, id_cliente, _obra_generica)
        todosFiltroInferiorDefinido = consultas_.consulta_checkList_personalizados(asunto_seleccionado, filtro_id, filtro_super_definido, filtros_inferiores_definidos, filtro_item_lote, filtros_item_lote_definidos)

        Dim arraylist As New ArrayList

        ' Each codigo of the custom-query result is collected and joined with commas. An empty
        ' result gives "-1", so GetUnion always receives a non-empty list.
        For Each fila In todosFiltroInferiorDefinido.Rows
            arraylist.Add(fila("codigo"))
        Next
        Dim lista As String = Nothing
        For Each elemento In arraylist
            lista = String.Join(",", arraylist.ToArray())

        Next
        If Len(lista) = 0 Then
            lista = "-1"
        End If

        ' The loop walks backwards because removing a control shifts the indexes of those after
        ' it. Each old grid is emptied, removed and disposed before the new one is added.
        For i As Integer = SplitContainer5.Panel2.Controls.Count - 1 To 0 Step -1
            Dim controlPpal As Control = SplitContainer5.Panel2.Controls(i)
            If TypeOf controlPpal Is DataGridView Then
                CType(controlPpal, DataGridView).Columns.Clear()
            End If
            SplitContainer5.Panel2.Controls.Remove(controlPpal)
            controlPpal.Dispose()

        Next

        Dim tbtotal As New DataTable
        tbtotal = consultas_.GetUnion(lista)

        Dim binding As New BindingSource()
        binding.DataSource = tbtotal
        Dim dgv As New DataGridView()

        dgv.DataSource = Nothing ' <-- Asigna null para permitir la modificación
        dgv.Columns.Clear()
        ' With AutoGenerateColumns off, the grid shows only the button columns built below. Each
        ' is bound to a result column through DataPropertyName, and binding happens only after all
        ' columns exist.
        dgv.AutoGenerateColumns = False
        dgv.Dock = DockStyle.Fill
        dgv.Name = "dtg_orden_fabricacion"
        SplitContainer5.Panel2.Controls.Add(dgv)

        For Each column As DataColumn In tbtotal.Columns
            Dim newColumn As New DataGridViewButtonColumn
            newColumn.HeaderText = column.ColumnName
            newColumn.UseColumnTextForButtonValue = False
            newColumn.DataPropertyName = column.ColumnName
            newColumn.Text = newColumn.Name.Split("_")(0)
            newColumn.ReadOnly = True
            newColumn.FlatStyle = FlatStyle.Popup
            newColumn.DefaultCellStyle.BackColor = Color.Transparent
            newColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            newColumn.DefaultCellStyle.SelectionBackColor = Color.Black
            dgv.Columns.Add(newColumn)


        Next

        dgv.DataSource = binding


        ' The columns are read as Object, so DataPropertyName, Width and DefaultCellStyle are
        ' late-bound. id_union and orden_fabricacion are hidden, while cod_union and estado get
        ' fixed widths and centred text.
        For Each columnP As Object In dgv.Columns
            Dim valor = columnP.DataPropertyName
            If valor = "id_union" Then
                columnP.Visible = False
            ElseIf valor = "cod_union" Then
                columnP.Visible = True
                columnP.Width = 75
                columnP.DefaultCellStyle.Alignment = ContentAlignment.MiddleCenter
            ElseIf valor = "estado" Then
                columnP.Visible = True
                columnP.Width = 100
                columnP.DefaultCellStyle.Alignment = ContentAlignment.MiddleCenter

            ElseIf valor = "orden_fabricacion" Then
                columnP.Visible = False


            End If
        Next
        dgv.AllowUserToAddRows = False
        ' A new grid is built on each redraw, so this handler is attached once per grid.
        AddHandler dgv.CellFormatting, AddressOf dgv_CellFormatting_asignar_uniones
    End Sub
    ''' <summary>
    ''' The handler colours every row by the text in its third cell, for example "RESERVADO" gives
    ''' PaleVioletRed and "FABRICADO" gives DeepSkyBlue. Rows with any other text keep their style.
    ''' It runs on each CellFormatting event.
    ''' </summary>
    Private Sub dgv_CellFormatting_asignar_uniones(sender As Object, e As DataGridViewCellFormattingEventArgs)


        Dim dgv As DataGridView = CType(sender, DataGridView)
        For Each Fila As DataGridViewRow In dgv.Rows
            If Fila.Cells(2).Value = "FABRICADO" Then
                Fila.DefaultCellStyle.BackColor = Color.DeepSkyBlue

            ElseIf Fila.Cells(2).Value = "PTE. O FABRIC" Then
                Fila.DefaultCellStyle.BackColor = Color.PaleGreen

            ElseIf Fila.Cells(2).Value = "RESERVADO" Then
                Fila.DefaultCellStyle.BackColor = Color.PaleVioletRed

            ElseIf Fila.Cells(2).Value = "SIN ASIGNAR" Then
                Fila.DefaultCellStyle.BackColor = Color.PaleGoldenrod

            ElseIf Fila.Cells(2).Value = "EN FABRICACION" Then
                Fila.DefaultCellStyle.BackColor = Color.PaleTurquoise

            End If

        Next


    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged

        Dim selectedRadioButton As RadioButton = Panel1.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If selectedRadioButton.Text = "Todos" Then
            For Each controlPpal As Control In SplitContainer9.Panel2.Controls

                ' Verifica si el control es un CheckBox
                If TypeOf controlPpal Is CheckBox Then
                    Dim checkBox As CheckBox = CType(controlPpal, CheckBox)
                    checkBox.Checked = True
                End If
            Next

        Else
            For Each controlPpal As Control In SplitContainer9.Panel2.Controls

                ' Verifica si el control es un CheckBox
                If TypeOf controlPpal Is CheckBox Then
                    Dim checkBox As CheckBox = CType(controlPpal, CheckBox)
                    checkBox.Checked = False
                End If
            Next

        End If
        pintar_resumen_de_datos()
    End Sub

End Class
