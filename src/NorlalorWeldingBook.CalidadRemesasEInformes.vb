' Builds and drives a quality-control panel for laboratory batches (remesas) and reports
' (informes) inside TableLayoutPanel5. crear_TLP_calidad_zona2 empties that host panel, reloads
' laboratories, batches and reports into form fields, then lays out a 4-column, 5-row grid whose
' mode comes from AccionesEND: 1 creates batches, 2 creates reports. The button handlers keep
' form-level toggles (ventana, resultado_provisional, resultado_aceptado_noac,
' Ver_Remesa_en_Informe) and recolour the pressed button to show the current state. The creation
' handlers find dates and names by searching the clicked button's sibling controls for substrings
' of their Name. They insert through InsertNorlalorWeldingBook, re-query the list and select the
' new row, so the control names set during the build are what those lookups depend on.
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    '******** CALIDAD *****************************************

    Private Sub crear_TLP_calidad_zona2()
        ' The loop runs backwards because each pass removes a control from
        ' TableLayoutPanel5.Controls, and a forward loop would shift the next control into the
        ' freed index and skip it. Every child, grid or not, is removed and disposed, so the host
        ' is empty before the new layout goes in.
        For fila As Integer = TableLayoutPanel5.Controls.Count - 1 To 0 Step -1
            Dim control = TableLayoutPanel5.Controls(fila)

            ' Grids get extra teardown first: their columns are unfrozen, as the note below
            ' explains, and then cleared before the grid is disposed.
            If TypeOf control Is DataGridView Then
                Dim dgv = CType(control, DataGridView)

                ' ? IMPORTANTE: columnas fijadas dejan el DGV "congelado"
                For Each col As DataGridViewColumn In dgv.Columns
                    col.Frozen = False
                Next

                dgv.Columns.Clear()
            End If

            TableLayoutPanel5.Controls.Remove(control)
            control.Dispose()
        Next
        ' The new panel fills cell (0,0) of the host, and every control built below is added to
        ' it, so sender.Parent in each click handler is this panel and their sibling searches
        ' cover exactly this grid.
        Dim tlp_crear_remesas As New TableLayoutPanel
        tlp_crear_remesas.Name = "tlp_crear_remesas"
        tlp_crear_remesas.Dock = DockStyle.Fill
        TableLayoutPanel5.Controls.Add(tlp_crear_remesas, 0, 0)
        TableLayoutPanel5.SetRowSpan(tlp_crear_remesas, 1)
        ' Sizes are read once from the host's current layout: filas is the pixel height of host
        ' row 1 and columnas the pixel width of host column 0. The absolute styles computed from
        ' them do not follow later resizes.
        Dim filas As Integer = Integer.Parse(TableLayoutPanel5.GetRowHeights()(1))
        Dim columnas As Integer = Integer.Parse(TableLayoutPanel5.GetColumnWidths()(0))

        Dim consulta_self As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        TodosLaboratorios = consulta_self.GetLaboratorios
        TodosRemesas = consulta_self.GetRemesas
        TodosInformes = consulta_self.GetInformes
        Dim lab_lb As New Label
        lab_lb.Text = "Laboratorio"
        lab_lb.TextAlign = ContentAlignment.MiddleCenter
        Dim remesa_lb As New Label
        remesa_lb.Text = "Remesa"
        remesa_lb.TextAlign = ContentAlignment.MiddleCenter
        Dim remesa_cb_laboratorio As New ComboBox
        remesa_cb_laboratorio.Name = "remesa_cb_laboratorio"
        remesa_cb_laboratorio.Dock = DockStyle.Fill
        remesa_cb_laboratorio.Margin = New Padding(1)
        ' DropDown style with SuggestAppend over ListItems lets the user type into the box and get
        ' completion from the loaded names.
        remesa_cb_laboratorio.DropDownStyle = ComboBoxStyle.DropDown
        remesa_cb_laboratorio.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        remesa_cb_laboratorio.AutoCompleteSource = AutoCompleteSource.ListItems
        remesa_cb_laboratorio.DataSource = TodosLaboratorios
        ' The bound items must expose nombre and codigo; the box shows nombre, and SelectedValue
        ' returns codigo.
        remesa_cb_laboratorio.DisplayMember = "nombre"
        remesa_cb_laboratorio.ValueMember = "codigo"
        remesa_cb_laboratorio.SelectedValue = True
        ' Attached after the data source is bound, so the selection changes made by binding do not
        ' call laboratorio; the lab preselected by binding is stored by calling it once.
        AddHandler remesa_cb_laboratorio.SelectedIndexChanged, AddressOf laboratorio
        laboratorio(remesa_cb_laboratorio, EventArgs.Empty)
        ' The batch combo is built like the laboratory one: its handler is attached after binding
        ' and then called once, so the preselected batch is handled as well.
        Dim remesa_cb_remesas As New ComboBox
        remesa_cb_remesas.Name = "remesa_cb_remesas"
        remesa_cb_remesas.Dock = DockStyle.Fill
        remesa_cb_remesas.Margin = New Padding(1)
        remesa_cb_remesas.DropDownStyle = ComboBoxStyle.DropDown
        remesa_cb_remesas.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        remesa_cb_remesas.AutoCompleteSource = AutoCompleteSource.ListItems
        remesa_cb_remesas.DataSource = TodosRemesas
        remesa_cb_remesas.DisplayMember = "nombre"
        remesa_cb_remesas.ValueMember = "codigo"
        AddHandler remesa_cb_remesas.SelectedIndexChanged, AddressOf remesa_laboratorio
        remesa_laboratorio(remesa_cb_remesas, EventArgs.Empty)
        ' Every control is created for both modes. The branches below only configure them, and the
        ' layout section decides which ones are added, so a control a branch skips is added with
        ' default properties.
        Dim lab_lb2 As New Label
        Dim dtp_fecha_aviso As DateTimePicker = New DateTimePicker()
        Dim btn_remesa_crear As Button = New Button
        Dim btn_remesa_consultar As Button = New Button
        Dim btn_remesa_ver As Button = New Button
        Dim btn_remesa_imprimir As Button = New Button
        Dim btn_remesa_buscar As Button = New Button
        Dim btn_remesa_criterio_buscar As Button = New Button
        Dim fecha_ensayo_lb As New Label
        Dim dtp_fecha_ensayo As DateTimePicker = New DateTimePicker()
        Dim btn_event_mañana As Button = New Button
        Dim btn_event_mediodía As Button = New Button
        Dim btn_event_tarde As Button = New Button
        Dim btn_event_noche As Button = New Button
        Dim remesa_cb_informes As New ComboBox
        Dim tlp_pdf As TableLayoutPanel = New TableLayoutPanel
        Dim btn_remesa_1 As Button = New Button
        Dim btn_remesa_2 As Button = New Button
        ' Batch mode: it adds a notice-date picker and four time-window buttons that share
        ' seleccionar_ventana. btn_remesa_1 and btn_remesa_2 get empty text and no handler in this
        ' mode.
        If AccionesEND = 1 Then
            lab_lb2.Text = "Fecha Aviso"
            lab_lb2.TextAlign = ContentAlignment.MiddleCenter
            dtp_fecha_aviso.Name = "dtp_fecha_aviso"
            dtp_fecha_aviso.Format = DateTimePickerFormat.Short
            btn_remesa_crear.Name = "btn_remesa_crear"
            btn_remesa_crear.Text = "Crear"
            btn_remesa_crear.Dock = DockStyle.Fill
            btn_remesa_crear.Margin = New Padding(1)
            AddHandler btn_remesa_crear.Click, AddressOf Bt_crear_remesa
            btn_remesa_consultar.Name = "btn_remesa_consultar"
            btn_remesa_consultar.Text = "Consultar"
            btn_remesa_consultar.Dock = DockStyle.Fill
            btn_remesa_consultar.Margin = New Padding(1)
            btn_remesa_ver.Name = "btn_remesa_ver"
            btn_remesa_ver.Text = "Ver"
            btn_remesa_ver.Dock = DockStyle.Fill
            btn_remesa_ver.Margin = New Padding(1)
            AddHandler btn_remesa_ver.Click, AddressOf Bt_ver_remesa_en_informe
            btn_remesa_imprimir.Name = "btn_remesa_imprimir"
            btn_remesa_imprimir.Text = "Imprimir"
            btn_remesa_imprimir.Dock = DockStyle.Fill
            btn_remesa_imprimir.Margin = New Padding(1)
            AddHandler btn_remesa_imprimir.Click, AddressOf Bt_imprimir_remesa
            btn_remesa_buscar.Name = "btn_remesa_buscar"
            btn_remesa_buscar.Text = "Buscar"
            btn_remesa_buscar.Dock = DockStyle.Fill
            btn_remesa_buscar.Margin = New Padding(1)
            btn_remesa_criterio_buscar.Name = "btn_remesa_criterio_buscar"
            btn_remesa_criterio_buscar.Text = "Criterio Busqueda"
            btn_remesa_criterio_buscar.Dock = DockStyle.Fill
            btn_remesa_criterio_buscar.Margin = New Padding(1)

            fecha_ensayo_lb.Text = "Fecha Ensayo"
            fecha_ensayo_lb.TextAlign = ContentAlignment.MiddleCenter
            dtp_fecha_ensayo.Name = "dtp_fecha_ensayo"
            dtp_fecha_ensayo.Format = DateTimePickerFormat.Short
            ' Each window button's Name holds "btn_vent" plus the window word without an accent;
            ' seleccionar_ventana depends on both substrings to reset its siblings and to pick the
            ' value for ventana.
            btn_event_mañana.Name = "btn_vent_mañana"
            btn_event_mañana.Text = "Vent Mañana"
            btn_event_mañana.Dock = DockStyle.Fill
            btn_event_mañana.Margin = New Padding(1)
            AddHandler btn_event_mañana.Click, AddressOf seleccionar_ventana
            btn_event_mediodía.Name = "btn_vent_mediodia"
            btn_event_mediodía.Text = "Vent Mediodia"
            btn_event_mediodía.Dock = DockStyle.Fill
            btn_event_mediodía.Margin = New Padding(1)
            AddHandler btn_event_mediodía.Click, AddressOf seleccionar_ventana
            btn_event_tarde.Name = "btn_vent_tarde"
            btn_event_tarde.Text = "Vent Tarde"
            btn_event_tarde.Dock = DockStyle.Fill
            btn_event_tarde.Margin = New Padding(1)
            AddHandler btn_event_tarde.Click, AddressOf seleccionar_ventana
            btn_event_noche.Name = "btn_vent_noche"
            btn_event_noche.Text = "Vent Noche"
            btn_event_noche.Dock = DockStyle.Fill
            btn_event_noche.Margin = New Padding(1)
            AddHandler btn_event_noche.Click, AddressOf seleccionar_ventana
            btn_remesa_1.Name = "btn_remesa_1"
            btn_remesa_1.Text = ""
            btn_remesa_1.Dock = DockStyle.Fill
            btn_remesa_1.Margin = New Padding(1)
            btn_remesa_2.Name = "btn_remesa_2"
            btn_remesa_2.Text = ""
            btn_remesa_2.Dock = DockStyle.Fill
            btn_remesa_2.Margin = New Padding(1)
        ElseIf AccionesEND = 2 Then
            lab_lb2.Text = "Informe"
            lab_lb2.TextAlign = ContentAlignment.MiddleCenter
            remesa_cb_informes.Name = "remesa_cb_informes"
            remesa_cb_informes.Dock = DockStyle.Fill
            remesa_cb_informes.Margin = New Padding(1)
            remesa_cb_informes.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            remesa_cb_informes.AutoCompleteSource = AutoCompleteSource.ListItems
            remesa_cb_informes.DataSource = TodosInformes
            remesa_cb_informes.DisplayMember = "nombre"
            remesa_cb_informes.ValueMember = "codigo"
            ' This handler is attached after binding and, unlike the laboratory and batch combos,
            ' is not called afterwards, so nothing runs for the initially bound report until the
            ' selection changes.
            AddHandler remesa_cb_informes.SelectedIndexChanged, AddressOf informe_laboratorio

            btn_remesa_crear.Name = "btn_remesa_crear"
            btn_remesa_crear.Text = "Crear"
            btn_remesa_crear.Dock = DockStyle.Fill
            btn_remesa_crear.Margin = New Padding(1)
            AddHandler btn_remesa_crear.Click, AddressOf Bt_crear_informe
            btn_remesa_consultar.Name = "btn_remesa_consultar"
            btn_remesa_consultar.Text = "Consultar"
            btn_remesa_consultar.Dock = DockStyle.Fill
            btn_remesa_consultar.Margin = New Padding(1)
            btn_remesa_ver.Name = "btn_remesa_ver"
            btn_remesa_ver.Text = "Ver"
            btn_remesa_ver.Dock = DockStyle.Fill
            btn_remesa_ver.Margin = New Padding(1)
            AddHandler btn_remesa_ver.Click, AddressOf Bt_ver_remesa_en_informe
            btn_remesa_imprimir.Name = "btn_remesa_imprimir"
            btn_remesa_imprimir.Text = "Imprimir"
            btn_remesa_imprimir.Dock = DockStyle.Fill
            btn_remesa_imprimir.Margin = New Padding(1)
            AddHandler btn_remesa_imprimir.Click, AddressOf Bt_imprimir_informe
            btn_remesa_buscar.Name = "btn_remesa_buscar"
            btn_remesa_buscar.Text = "Buscar"
            btn_remesa_buscar.Dock = DockStyle.Fill
            btn_remesa_buscar.Margin = New Padding(1)
            btn_remesa_criterio_buscar.Name = "btn_remesa_criterio_buscar"
            btn_remesa_criterio_buscar.Text = "Criterio Busqueda"
            btn_remesa_criterio_buscar.Dock = DockStyle.Fill
            btn_remesa_criterio_buscar.Margin = New Padding(1)

            fecha_ensayo_lb.Text = "Fecha Informe"
            fecha_ensayo_lb.TextAlign = ContentAlignment.MiddleCenter
            dtp_fecha_ensayo.Name = "dtp_fecha_informe"
            dtp_fecha_ensayo.Format = DateTimePickerFormat.Short
            ' The panel returned by botonera_Pdf(2) replaces the empty one created earlier and
            ' later goes into row 0, column 3.
            tlp_pdf = botonera_Pdf(2)
            tlp_pdf.Dock = DockStyle.Fill
            'Botónes invisibles
            btn_event_mediodía.Name = "btn_vent_mediodia"
            btn_event_mediodía.Text = "Vent Mediodia"
            btn_event_mediodía.Dock = DockStyle.Fill
            btn_event_mediodía.Margin = New Padding(1)
            btn_event_mediodía.Visible = False
            AddHandler btn_event_mediodía.Click, AddressOf seleccionar_ventana
            ' In this mode the "noche" button becomes a visible provisional-result toggle; it
            ' keeps its "btn_vent" name but is wired to seleccionar_resultado_provisional instead.
            btn_event_noche.Name = "btn_vent_noche"
            btn_event_noche.Text = "Resultado Provisional"
            btn_event_noche.Dock = DockStyle.Fill
            btn_event_noche.Margin = New Padding(1)
            AddHandler btn_event_noche.Click, AddressOf seleccionar_resultado_provisional
            btn_remesa_1.Name = "btn_aceptado_0"
            btn_remesa_1.Text = "ACEPTADO"
            btn_remesa_1.Dock = DockStyle.Fill
            btn_remesa_1.Margin = New Padding(1)
            btn_remesa_1.Visible = False
            ' It starts as a green "ACEPTADO", which matches the handler's 0 branch; each click
            ' then flips the text, the colour and resultado_aceptado_noac together.
            btn_remesa_2.Name = "btn_noaceptado_0"
            btn_remesa_2.Text = "ACEPTADO"
            btn_remesa_2.Dock = DockStyle.Fill
            btn_remesa_2.Margin = New Padding(1)
            btn_remesa_2.BackColor = Color.PaleGreen
            AddHandler btn_remesa_2.Click, AddressOf resultado_aceptado_noaceptado
        End If

        ' The four columns are equal and absolute: (columnas - 8) / 4. For example, a 408-pixel
        ' host column gives 100-pixel columns; CSng keeps fractions, so 405 gives 99.25.
        tlp_crear_remesas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, CSng((columnas - 8) / 4)))
        tlp_crear_remesas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, CSng((columnas - 8) / 4)))
        tlp_crear_remesas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, CSng((columnas - 8) / 4)))
        tlp_crear_remesas.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, CSng((columnas - 8) / 4)))
        ' The five rows are likewise (filas - 10) / 5; a 310-pixel host row gives 60-pixel rows.
        tlp_crear_remesas.RowStyles.Add(New RowStyle(SizeType.Absolute, CSng((filas - 10) / 5)))
        tlp_crear_remesas.RowStyles.Add(New RowStyle(SizeType.Absolute, CSng((filas - 10) / 5)))
        tlp_crear_remesas.RowStyles.Add(New RowStyle(SizeType.Absolute, CSng((filas - 10) / 5)))
        tlp_crear_remesas.RowStyles.Add(New RowStyle(SizeType.Absolute, CSng((filas - 10) / 5)))
        tlp_crear_remesas.RowStyles.Add(New RowStyle(SizeType.Absolute, CSng((filas - 10) / 5)))
        ' Column 0 holds the row labels for rows 0 to 3; what sits beside the label in row 0
        ' depends on the mode.
        tlp_crear_remesas.Controls.Add(lab_lb2, 0, 0)
        tlp_crear_remesas.Controls.Add(fecha_ensayo_lb, 0, 1)
        tlp_crear_remesas.Controls.Add(lab_lb, 0, 2)
        tlp_crear_remesas.Controls.Add(remesa_lb, 0, 3)
        ' In batch mode row 0 holds the notice date and the morning and afternoon buttons. In
        ' report mode it holds the report combo spanning columns 1–2 and the PDF panel in column
        ' 3.
        If AccionesEND = 1 Then
            tlp_crear_remesas.Controls.Add(dtp_fecha_aviso, 1, 0)
            tlp_crear_remesas.Controls.Add(btn_event_mañana, 2, 0)
            tlp_crear_remesas.Controls.Add(btn_event_tarde, 3, 0)
        ElseIf AccionesEND = 2 Then
            tlp_crear_remesas.Controls.Add(remesa_cb_informes, 1, 0)
            tlp_crear_remesas.SetColumnSpan(remesa_cb_informes, 2)
            tlp_crear_remesas.Controls.Add(tlp_pdf, 3, 0)
        End If
        tlp_crear_remesas.Controls.Add(dtp_fecha_ensayo, 1, 1)
        tlp_crear_remesas.Controls.Add(remesa_cb_laboratorio, 1, 2)
        tlp_crear_remesas.Controls.Add(remesa_cb_remesas, 1, 3)
        ' Row 4 holds the action buttons; columns 2–3 of rows 1 to 3 hold the window or result
        ' buttons and the two search buttons.
        tlp_crear_remesas.Controls.Add(btn_remesa_crear, 0, 4)
        tlp_crear_remesas.Controls.Add(btn_remesa_ver, 1, 4)
        tlp_crear_remesas.Controls.Add(btn_remesa_consultar, 2, 4)
        tlp_crear_remesas.Controls.Add(btn_remesa_imprimir, 3, 4)
        tlp_crear_remesas.Controls.Add(btn_remesa_buscar, 2, 3)
        tlp_crear_remesas.Controls.Add(btn_remesa_criterio_buscar, 3, 3)
        tlp_crear_remesas.Controls.Add(btn_remesa_1, 2, 2)
        tlp_crear_remesas.Controls.Add(btn_remesa_2, 3, 2)
        tlp_crear_remesas.Controls.Add(btn_event_mediodía, 2, 1)
        tlp_crear_remesas.Controls.Add(btn_event_noche, 3, 1)
    End Sub
    ''' <summary>
    ''' This works as a radio group: each sibling Button whose Name contains "btn_vent" is reset to
    ''' default colours, then the clicked one is painted green and ventana is set from its Name. For
    ''' example, clicking "btn_vent_tarde" clears the other window buttons and sets ventana to
    ''' "Tarde". A name matching none of the four leaves ventana unchanged.
    ''' </summary>
    Private Sub seleccionar_ventana(sender As Button, e As EventArgs)
        For Each item As Control In sender.Parent.Controls
            If TypeOf item Is Button Then
                Dim btn As Button = CType(item, Button)
                If item.Name.Contains("btn_vent") Then
                    btn.BackColor = SystemColors.Control
                    btn.ForeColor = SystemColors.ControlText
                End If
            End If
        Next
        sender.BackColor = Color.PaleGreen
        sender.ForeColor = SystemColors.ControlText
        If sender.Name.Contains("mañana") Then
            ventana = "Mañana"
        ElseIf sender.Name.Contains("mediodia") Then
            ventana = "Mediodia"
        ElseIf sender.Name.Contains("tarde") Then
            ventana = "Tarde"
        ElseIf sender.Name.Contains("noche") Then
            ventana = "Noche"
        End If
    End Sub
    ''' <summary>
    ''' This flips resultado_provisional between 0 and 1 and paints the button green for 1 and
    ''' default for 0; any other value leaves both the field and the button as they are.
    ''' </summary>
    Private Sub seleccionar_resultado_provisional(sender As Button, e As EventArgs)
        If resultado_provisional = 0 Then
            resultado_provisional = 1
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
        ElseIf resultado_provisional = 1 Then
            resultado_provisional = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub
    ''' <summary>
    ''' This flips resultado_aceptado_noac between 0 ("ACEPTADO", green) and 1 ("NO ACEPTADO",
    ''' violet-red); any other value changes nothing.
    ''' </summary>
    Private Sub resultado_aceptado_noaceptado(sender As Button, e As EventArgs)
        If resultado_aceptado_noac = 0 Then
            sender.Text = "NO ACEPTADO"
            sender.BackColor = Color.PaleVioletRed
            sender.ForeColor = SystemColors.ControlText
            resultado_aceptado_noac = 1
        ElseIf resultado_aceptado_noac = 1 Then
            sender.Text = "ACEPTADO"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            resultado_aceptado_noac = 0
        End If
    End Sub
    Private Sub Bt_crear_remesa(sender As Button, e As EventArgs)
        ' Creation is refused until a window has been chosen, because ventana becomes the suffix
        ' of the batch name.
        If IsNothing(ventana) Then
            MsgBox("Seleccione una ventana para ensayo")
            Exit Sub
        End If
        Dim fecha_aviso As String
        Dim fecha_ensayo As String
        Dim nombre As String
        ' The picker whose name contains "aviso" gives the notice date and the one with "ensayo"
        ' gives the test date, both as yyyy-MM-dd strings. The name is the first three characters
        ' of Txt_laboratorio, the six yyMMdd digits of the test date, "_" and ventana. For
        ' example, laboratory text "XYZ Lab" with window "Tarde" gives "XYZ" + six digits +
        ' "_Tarde". Mid returns fewer characters if the text is shorter.
        For Each item As Control In sender.Parent.Controls  'datepicker
            If TypeOf item Is DateTimePicker Then
                Dim datepicker As DateTimePicker = CType(item, DateTimePicker)
                If datepicker.Name.Contains("aviso") Then
                    fecha_aviso = datepicker.Value.ToString("yyyy-MM-dd")
                End If
                If datepicker.Name.Contains("ensayo") Then
                    fecha_ensayo = datepicker.Value.ToString("yyyy-MM-dd")
                    nombre = Mid(Txt_laboratorio, 1, 3) + datepicker.Value.ToString("yyMMdd") + "_" + ventana
                End If
            End If
        Next
        Dim consulta As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' The insert returns the new batch's value, which is used below to select it once the list
        ' has been reloaded.
        Dim NuevaRemesa = consulta.Añadir_Remesa_Calidad(nombre, fecha_aviso, fecha_ensayo, Id_laboratorio)

        Dim consulta_act_remesa As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        TodosRemesas = consulta_act_remesa.GetRemesas
        ' Rebinding replaces the combo's items with the fresh list. Setting SelectedValue then
        ' selects the new batch, and that selection change raises SelectedIndexChanged, so
        ' remesa_laboratorio runs for it.
        For Each item As Control In sender.Parent.Controls  'comboboxremesa
            If TypeOf item Is ComboBox Then
                Dim combobox As ComboBox = CType(item, ComboBox)
                If combobox.Name.Contains("remesa_cb_remesas") Then
                    combobox.DataSource = TodosRemesas
                    combobox.SelectedValue = NuevaRemesa
                End If
            End If
        Next
    End Sub
    Private Sub Bt_crear_informe(sender As Button, e As EventArgs)
        Dim fecha_informe As String
        Dim nombre_informe As String
        ' In report mode the only picker whose name contains "informe" is the renamed date picker,
        ' and the only matching combo is remesa_cb_informes. The report name is whatever text that
        ' combo shows, typed or selected.
        For Each item As Control In sender.Parent.Controls  'datepicker
            If TypeOf item Is DateTimePicker Then
                Dim datepicker As DateTimePicker = CType(item, DateTimePicker)
                If datepicker.Name.Contains("informe") Then
                    fecha_informe = datepicker.Value.ToString("yyyy-MM-dd")
                End If
            End If
            If TypeOf item Is ComboBox Then
                Dim combobox As ComboBox = CType(item, ComboBox)
                If combobox.Name.Contains("informe") Then
                    nombre_informe = combobox.Text
                End If
            End If
        Next
        ' The controls are read before this check; a zero in either id counts as no selection, and
        ' nothing is inserted.
        If Id_laboratorio = 0 Or Id_Remesa_laboratorio = 0 Then
            MsgBox("Selecciona laboratorio y remesa")
            Exit Sub
        End If
        Dim consulta As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim Nuevo_informe = consulta.Añadir_Informe_Calidad(nombre_informe, fecha_informe, Id_laboratorio, Id_Remesa_laboratorio)

        ' This is the same reload-and-select step as for batches: the report list is re-queried,
        ' rebound and set to the new report's value.
        Dim consulta_act_remesa As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        TodosInformes = consulta_act_remesa.GetInformes
        For Each item As Control In sender.Parent.Controls  'comboboxInformes
            If TypeOf item Is ComboBox Then
                Dim combobox As ComboBox = CType(item, ComboBox)
                If combobox.Name.Contains("remesa_cb_informes") Then
                    combobox.DataSource = TodosInformes
                    combobox.SelectedValue = Nuevo_informe
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' This toggles whether the joints grid is drawn for the selected batch. When on, it passes
    ''' Id_Remesa_laboratorio to dibujar_TLP_uniones; when off, it passes -1. In both cases the
    ''' summary is rebuilt after the grid so the two agree.
    ''' </summary>
    Private Sub Bt_ver_remesa_en_informe(sender As Button, e As EventArgs)
        If Ver_Remesa_en_Informe = 0 Then
            Ver_Remesa_en_Informe = 1
            sender.BackColor = Color.PaleGreen
            dibujar_TLP_uniones(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona, Id_Remesa_laboratorio)
            tlp_resumen_uniones()
        ElseIf Ver_Remesa_en_Informe = 1 Then
            Ver_Remesa_en_Informe = 0
            sender.BackColor = SystemColors.Control
            dibujar_TLP_uniones(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona, -1)
            tlp_resumen_uniones()
        End If
    End Sub
    ''' <summary>
    ''' This exports the selected batch by its displayed name and id. The message is shown right
    ''' after the call and names the file remesa_calidad_&lt;batch name&gt;.xlsx.
    ''' </summary>
    Private Sub Bt_imprimir_remesa(sender As Button, e As EventArgs)
        Dim exp As New Exportar(id_asunto_, _auth_id, id_cliente_)
        exp.imprimir_remesa(Txt_Remesa_laboratorio, Id_Remesa_laboratorio)
        MsgBox("La remesa ya está disponible en mis documentos con el nombre remesa_calidad_" + Txt_Remesa_laboratorio + ".xlsx")
    End Sub
    Private Sub Bt_imprimir_informe(sender As Button, e As EventArgs)
        Dim exp As New Exportar(id_asunto_, _auth_id, id_cliente_)
        ' The report is printed from its batch's joints, under the report's own name.
        exp.imprimir_remesa(Txt_Informe_laboratorio, Id_Remesa_laboratorio)
        ' The file name keeps the remesa_calidad_ prefix, followed by the report's name passed to
        ' the export.
        MsgBox("El informe ya está disponible en mis documentos con el nombre remesa_calidad_" + Txt_Informe_laboratorio + ".xlsx")
    End Sub
End Class
