' Handles secondary actions of the welding-book form: toggling a circuit test result, building
' grids that summarise isometrics or their joints inside a chosen TableLayoutPanel cell,
' duplicating an isometric, creating joints in bulk and toggling which joint attributes are to be
' configured. Each grid builder runs a ConsultasNorlalorWeldingBook query, stores the table in a
' shared form field (cons_isometr or DesgloseIsometricos), binds it through a BindingSource and
' then picks the visible columns and their order by name. Handlers pass state through form fields:
' cantidad and inicial are filled from text boxes and consumed by Boton_crear_union_Click, while
' resultado_prueba_circuito and the cofigurar_ flags hold -1 for unset and 0 or 1 for set. Much of
' the behaviour depends on btn_seleccionado and on the isometric id held in TextBox4.
Imports MySqlConnector
Imports System.DirectoryServices.ActiveDirectory
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail

Partial Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    Private Sub Boton_crear_aceptar_prueba_circuito(sender As Button, e As EventArgs)

        ' Nothing is recorded until a circuit is shown in TextBox6, so the buttons cannot set a
        ' result with no circuit selected.
        If TextBox6.Text = "" Then
            MsgBox("Seleccione un circuito")
        Else
            ' Each button toggles: the first click sets its value and colour, and a second click
            ' returns the result to -1 with the default colour. The _Nopasada button sets 0 in
            ' PaleVioletRed and any other button sets 1 in PaleGreen; the colour of the button
            ' that was clicked decides which branch runs.
            If sender.Name.Contains("_Nopasada") Then
                If sender.BackColor = Color.PaleVioletRed Then
                    resultado_prueba_circuito = -1
                    sender.BackColor = SystemColors.Control
                Else
                    resultado_prueba_circuito = 0
                    sender.BackColor = Color.PaleVioletRed
                End If
            Else
                If sender.BackColor = Color.PaleGreen Then
                    resultado_prueba_circuito = -1
                    sender.BackColor = SystemColors.Control
                Else
                    resultado_prueba_circuito = 1
                    sender.BackColor = Color.PaleGreen

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds the compact joint grid for one isometric, or for a circuit when id_circuito is not
    ''' -1, and places it in cell (columna, fila) of tlp spanning filas_spam rows. Double-clicking a
    ''' cell opens datos_individuales_union.
    ''' </summary>
    Private Sub dtg_resumen_iso_por_uniones(ByVal id_isometrico As Integer, ByVal id_circuito As Integer, ByVal tlp As TableLayoutPanel, ByVal fila As Integer, ByVal columna As Integer, ByVal filas_spam As Integer, ByVal columnas_spam As Integer)

        Dim consult As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' The table goes into the shared cons_isometr field, so it replaces whatever a previous
        ' summary left there.
        cons_isometr = consult.consulta_completa_isometrico(id_isometrico, id_circuito, "*")

        Dim bind As New BindingSource
        bind.DataSource = cons_isometr

        Dim dtg As New DataGridView
        dtg.Name = "dtg_resumen_iso_por_uniones"

        ' One auto-filter text column is created per query column, bound by DataPropertyName and
        ' hidden. Only the columns named further down are switched back on.
        For Each c As DataColumn In cons_isometr.Columns
            Dim temp As New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn

            temp.DataPropertyName = c.ColumnName
            temp.Name = c.ColumnName
            temp.HeaderText = c.ColumnName
            temp.Visible = False
            dtg.Columns.AddRange(temp)
        Next

        dtg.DataSource = bind

        tlp.Controls.Add(dtg, columna, fila)
        tlp.SetRowSpan(dtg, filas_spam)
        dtg.Dock = DockStyle.Fill

        AddHandler dtg.CellMouseDoubleClick, AddressOf datos_individuales_union

        dtg.AllowUserToResizeColumns = True
        dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dtg.AllowUserToAddRows = False

        Dim indice_columnas As Integer = 0

        ' In circuit mode the isometric code is shown frozen at position 0 and every later
        ' DisplayIndex shifts by one. For example, cod_union goes to 1 and end_liberados to 7,
        ' instead of 0 and 6 for a single isometric.
        If id_circuito <> -1 Then
            dtg.Columns("cod_isometrico").Visible = True
            dtg.Columns("cod_isometrico").Frozen = True
            dtg.Columns("cod_isometrico").DisplayIndex = 0
            indice_columnas = 1
        End If


        ' These lookups are by name, so the query must return columns named cod_union,
        ' fecha_armado, fecha_soldado, total_placas, end_marcados, end_realizados, end_liberados
        ' and id_union.
        dtg.Columns("cod_union").Visible = True
        dtg.Columns("cod_union").DisplayIndex = 0 + indice_columnas

        dtg.Columns("fecha_armado").Visible = True
        dtg.Columns("fecha_armado").DisplayIndex = 1 + indice_columnas

        dtg.Columns("fecha_soldado").Visible = True
        dtg.Columns("fecha_soldado").DisplayIndex = 2 + indice_columnas

        dtg.Columns("total_placas").Visible = True
        dtg.Columns("total_placas").DisplayIndex = 3 + indice_columnas

        dtg.Columns("end_marcados").Visible = True
        dtg.Columns("end_marcados").DisplayIndex = 4 + indice_columnas

        dtg.Columns("end_realizados").Visible = True
        dtg.Columns("end_realizados").DisplayIndex = 5 + indice_columnas

        dtg.Columns("end_liberados").Visible = True
        dtg.Columns("end_liberados").DisplayIndex = 6 + indice_columnas

        dtg.Columns("id_union").Visible = False
        dtg.Columns("cod_union").Frozen = True
    End Sub
    ''' <summary>
    ''' Same query, placement and double-click handler as the compact grid, but it shows design data
    ''' per joint (diameter, type, zone, schedule, rating, material, circuit, spool and both
    ''' pieces). The columns come from binding instead of being declared by hand.
    ''' </summary>
    Private Sub dtg_resumen_iso_por_uniones_vista_completa(ByVal id_isometrico As Integer, ByVal id_circuito As Integer, ByVal tlp As TableLayoutPanel, ByVal fila As Integer, ByVal columna As Integer, ByVal filas_spam As Integer, ByVal columnas_spam As Integer)

        Dim consult As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        cons_isometr = consult.consulta_completa_isometrico(id_isometrico, id_circuito, "*")

        Dim bind As New BindingSource
        bind.DataSource = cons_isometr

        Dim dtg As New DataGridView
        dtg.Name = "dtg_resumen_iso_por_uniones"
        dtg.DataSource = bind

        tlp.Controls.Add(dtg, columna, fila)
        tlp.SetRowSpan(dtg, filas_spam)
        dtg.Dock = DockStyle.Fill

        AddHandler dtg.CellMouseDoubleClick, AddressOf datos_individuales_union

        dtg.AllowUserToResizeColumns = True
        dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dtg.AllowUserToAddRows = False


        ' This loop hides the columns generated from the binding. That is why it comes after both
        ' the DataSource assignment and the placement in the panel, and why only the columns named
        ' below stay visible.
        For Each Column As DataGridViewColumn In dtg.Columns
            Column.Visible = False
        Next

        Dim indice_columnas As Integer = 0

        If id_circuito <> -1 Then
            dtg.Columns("cod_isometrico").Visible = True
            dtg.Columns("cod_isometrico").Frozen = True
            dtg.Columns("cod_isometrico").DisplayIndex = 0
            indice_columnas = 1
        End If

        dtg.Columns("cod_union").Visible = True
        dtg.Columns("cod_union").Frozen = True
        ' With cod_isometrico at 0 in circuit mode, cod_union lands at 1 and Pieza2 at 11; for a
        ' single isometric the positions are 0 and 10.
        dtg.Columns("cod_union").DisplayIndex = 0 + indice_columnas

        dtg.Columns("diametro_pulgadas").Visible = True
        dtg.Columns("diametro_pulgadas").DisplayIndex = 1 + indice_columnas

        dtg.Columns("tipo_union").Visible = True
        dtg.Columns("tipo_union").DisplayIndex = 2 + indice_columnas

        dtg.Columns("zona_trabajo").Visible = True
        dtg.Columns("zona_trabajo").DisplayIndex = 3 + indice_columnas

        dtg.Columns("schedule").Visible = True
        dtg.Columns("schedule").DisplayIndex = 4 + indice_columnas

        dtg.Columns("rating").Visible = True
        dtg.Columns("rating").DisplayIndex = 5 + indice_columnas

        dtg.Columns("material").Visible = True
        dtg.Columns("material").DisplayIndex = 6 + indice_columnas

        dtg.Columns("numero_circuito").Visible = True
        dtg.Columns("numero_circuito").DisplayIndex = 7 + indice_columnas

        dtg.Columns("spool").Visible = True
        dtg.Columns("spool").DisplayIndex = 8 + indice_columnas

        dtg.Columns("Pieza1").Visible = True
        dtg.Columns("Pieza1").DisplayIndex = 9 + indice_columnas

        dtg.Columns("Pieza2").Visible = True
        dtg.Columns("Pieza2").DisplayIndex = 10 + indice_columnas


    End Sub
    ''' <summary>
    ''' Lists isometrics or circuits for the current matter, grouped according to btn_seleccionado,
    ''' and colours each row by its estado_lib_end state. Double-clicking a row goes to
    ''' desplegar_datos_zona2.
    ''' </summary>
    Private Sub dtg_resumen_iso_por_asunto(ByVal tlp As TableLayoutPanel, ByVal fila As Integer, ByVal columna As Integer, ByVal filas_spam As Integer, ByVal columnas_spam As Integer)

        Dim consult As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        DesgloseIsometricos = consult.GetDesgloseIsometricos(id_asunto_, btn_seleccionado)

        'dtg se llena con los datos de la consulta
        Dim bind As New BindingSource
        bind.DataSource = DesgloseIsometricos

        Dim dtg As New DataGridView
        dtg.Name = "dtg_isometrico"
        dtg.DataSource = bind

        tlp.Controls.Add(dtg, columna, fila)
        tlp.SetRowSpan(dtg, filas_spam)
        dtg.Dock = DockStyle.Fill

        AddHandler dtg.CellMouseDoubleClick, AddressOf desplegar_datos_zona2

        dtg.AllowUserToResizeColumns = True
        dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        dtg.AllowUserToAddRows = False

        ' Selections 1 and 2 hide id_isometrico and selection 5 hides id_circuito, so each
        ' selection's query must return that column. Selections 3 and 4 hide neither.
        If btn_seleccionado = 1 Or btn_seleccionado = 2 Then
            dtg.Columns("id_isometrico").Visible = False
        ElseIf btn_seleccionado = 5 Then
            dtg.Columns("id_circuito").Visible = False
        End If

        ' estado_lib_end stays in the grid only to drive the row colours below. It is hidden
        ' rather than removed so that linea.Cells("estado_lib_end") can still be read.
        dtg.Columns("estado_lib_end").Visible = False

        ' State 0 is white, 1 PaleGreen, 2 PaleTurquoise and 3 PaleVioletRed. Any other value
        ' keeps the grid's default row colour.
        For Each linea As DataGridViewRow In dtg.Rows
            If linea.Cells("estado_lib_end").Value = 0 Then
                linea.DefaultCellStyle.BackColor = Color.White
            ElseIf linea.Cells("estado_lib_end").Value = 1 Then
                linea.DefaultCellStyle.BackColor = Color.PaleGreen
            ElseIf linea.Cells("estado_lib_end").Value = 2 Then
                linea.DefaultCellStyle.BackColor = Color.PaleTurquoise
            ElseIf linea.Cells("estado_lib_end").Value = 3 Then
                linea.DefaultCellStyle.BackColor = Color.PaleVioletRed
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the isometric whose id is in TextBox4 under the new code typed in TextBox11.
    ''' </summary>
    Private Sub Duplicar_isometrico(sender As Button, e As EventArgs) Handles Button8.Click
        Dim consult As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim insert As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim id_iso As String = TextBox4.Text
        Dim cod_iso As String = TextBox11.Text

        ' All three conditions must hold: selection 1 is active, an isometric id has been loaded
        ' into TextBox4 and a new code has been typed.
        If btn_seleccionado <> 1 Or TextBox4.Text = "" Or TextBox11.Text = "" Then
            MsgBox("No se cumplen los requisitos para duplicar el isométrico, tiene que seleccionar un isometrico con doble click, el botón principal 'ISOMETRICO' en verde y el nombre del nuevo isometrico")
        Else
            ' GetDuplicarIsometrico returns -1 on failure. The new code was already copied into
            ' cod_iso, so clearing TextBox11 next does not affect the success message.
            Dim duplicacion As Integer = insert.GetDuplicarIsometrico(CInt(id_iso), cod_iso)
            TextBox11.ResetText()

            If duplicacion = -1 Then
                MsgBox("Error al generar el isométrico")
            Else
                MsgBox("El isométrico " + cod_iso + " se ha generado correctamente")
            End If

        End If

    End Sub

    Private Sub OcultarVisorPdf(sender As Button, e As EventArgs) Handles Button12.Click
        ' Clearing Panel2 first removes the viewer controls before the panel is collapsed. A panel
        ' that is already collapsed is left untouched.
        If SplitContainer30.Panel2Collapsed = False Then
            SplitContainer30.Panel2.Controls.Clear()
            SplitContainer30.Panel2Collapsed = True

        End If
    End Sub


    'métodos funcionales generales
    Private Sub limpiar_etiquetas_datos_individuales()
        ' Only direct children and their own children are reset. A TextBox or ComboBox nested two
        ' or more levels deep inside TableLayoutPanel2 keeps its text.
        For Each Control As Control In TableLayoutPanel2.Controls
            If TypeOf Control Is TextBox Or TypeOf Control Is ComboBox Then
                Control.ResetText()
            Else
                If Control.HasChildren Then
                    For Each control_childs As Control In Control.Controls
                        If TypeOf control_childs Is TextBox Or TypeOf control_childs Is ComboBox Then
                            control_childs.ResetText()
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills the two halves of SplitContainer13 with the secondary controls for the current
    ''' btn_seleccionado; selections 3, 4 and 5 add nothing.
    ''' </summary>
    Private Sub Botones_e_infrmacion_secundarios()
        Select Case btn_seleccionado

            Case 1
                TableLayoutPanel10.Visible = True
                ' Adding the designer panels to SplitContainer13 moves them out of their previous
                ' parent, because a control can have only one parent.
                SplitContainer13.Panel1.Controls.Add(TableLayoutPanel10)
                TableLayoutPanel10.Dock = DockStyle.Fill

                TableLayoutPanel6.Visible = True
                SplitContainer13.Panel2.Controls.Add(TableLayoutPanel6)
                TableLayoutPanel6.Dock = DockStyle.Fill

            Case 2
                Dim tlp_btn_1 As New TableLayoutPanel
                tlp_btn_1.Name = "tlp_uniones_btn_produccion"
                tlp_btn_1.Dock = DockStyle.Fill
                SplitContainer13.Panel2.Controls.Add(tlp_btn_1)

                Dim btn1_1 As New Button
                btn1_1.Name = "btn1_produccion"
                btn1_1.Text = "Fabricación"
                btn1_1.Dock = DockStyle.Fill
                btn1_1.Margin = New Padding(1)
                ' Only the first production button has a handler; the other three are blank
                ' placeholders.
                AddHandler btn1_1.Click, AddressOf crear_TLP_produccion_zona2

                Dim btn1_2 As New Button
                btn1_2.Name = "btn2_produccion"
                btn1_2.Text = ""
                btn1_2.Dock = DockStyle.Fill
                btn1_2.Margin = New Padding(1)

                Dim btn1_3 As New Button
                btn1_3.Name = "btn3_produccion"
                btn1_3.Text = ""
                btn1_3.Dock = DockStyle.Fill
                btn1_3.Margin = New Padding(1)

                Dim btn1_4 As New Button
                btn1_4.Name = "btn4_produccion"
                btn1_4.Text = ""
                btn1_4.Dock = DockStyle.Fill
                btn1_4.Margin = New Padding(1)

                ' Four rows at 25% each split the panel height evenly, one button per row in
                ' column 0.
                tlp_btn_1.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_1.Controls.Add(btn1_1, 0, 0)
                tlp_btn_1.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_1.Controls.Add(btn1_2, 0, 1)
                tlp_btn_1.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_1.Controls.Add(btn1_3, 0, 2)
                tlp_btn_1.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_1.Controls.Add(btn1_4, 0, 3)

                Dim tlp_btn_2 As New TableLayoutPanel
                tlp_btn_2.Name = "tlp_uniones_btn_calidad"
                tlp_btn_2.Dock = DockStyle.Fill
                SplitContainer13.Panel1.Controls.Add(tlp_btn_2)

                Dim btn2_2 As New Button
                btn2_2.Name = "btn1_0_marcar_end"
                btn2_2.Text = "Marcar END"
                btn2_2.Dock = DockStyle.Fill
                btn2_2.Margin = New Padding(1)
                ' The three quality buttons share one handler, so their Name values are what tell
                ' the actions apart.
                AddHandler btn2_2.Click, AddressOf boton_calidad_marcar_remesa_informe_end

                Dim btn2_3 As New Button
                btn2_3.Name = "btn1_1_remesa"
                btn2_3.Text = "Gestión Remesas"
                btn2_3.Dock = DockStyle.Fill
                btn2_3.Margin = New Padding(1)
                AddHandler btn2_3.Click, AddressOf boton_calidad_marcar_remesa_informe_end

                Dim btn2_4 As New Button
                btn2_4.Name = "btn1_2_informe"
                btn2_4.Text = "Gestión Informes"
                btn2_4.Dock = DockStyle.Fill
                btn2_4.Margin = New Padding(1)
                AddHandler btn2_4.Click, AddressOf boton_calidad_marcar_remesa_informe_end

                Dim btn2_5 As New Button
                btn2_5.Name = "btn1_3_calidad"
                btn2_5.Text = ""
                btn2_5.Dock = DockStyle.Fill
                btn2_5.Margin = New Padding(1)

                tlp_btn_2.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_2.Controls.Add(btn2_2, 0, 0)
                tlp_btn_2.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_2.Controls.Add(btn2_3, 0, 1)
                tlp_btn_2.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_2.Controls.Add(btn2_4, 0, 2)
                tlp_btn_2.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
                tlp_btn_2.Controls.Add(btn2_5, 0, 3)
            Case 3, 4, 5

        End Select
    End Sub

    ''' <summary>
    ''' Shared TextChanged handler for the two creation boxes, routed by the box name.
    ''' </summary>
    Private Sub tb_cantidad_uniones_a_crear_TextChanged(sender As TextBox, e As EventArgs)
        If sender.Name.Contains("uniones_a_crear") Then
            ' A box that is emptied, holds non-digits or a value beyond the Int32 range gives 0.
            Integer.TryParse(sender.Text, cantidad)
        ElseIf sender.Name.Contains("num_inicial") Then
            ' A box whose text does not parse leaves inicial at 0, not at the default of 1 that
            ' Boton_crear_union_Click restores.
            Integer.TryParse(sender.Text, inicial)
        End If
    End Sub

    Private Sub Boton_crear_union_Click(sender As Button, e As EventArgs)

        ' The implicit conversion from TextBox4.Text throws if the box is empty or not numeric,
        ' which stops creation before any insert runs.
        Dim id_iso As Integer = TextBox4.Text
        Dim insert As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' Creates cantidad joints numbered from inicial for the isometric in TextBox4. A result
        ' such as "A_B" is shown to the user as "A".
        Dim res As String = insert.crear_uniones_masiva(cantidad, inicial, CInt(TextBox4.Text))

        ' The counters return to 0 and 1 without changing the text boxes, so the next creation
        ' uses these defaults unless a box is edited again.
        cantidad = 0
        inicial = 1

        MsgBox(res.Split("_"c)(0))

        Dim consult As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        ' The isometric summary is rebuilt in cell (0, 0) of TableLayoutPanel7 so the new joints
        ' appear.
        dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)
    End Sub

    Private Sub Boton_configurar_union_Click(sender As Button, e As EventArgs)
        resetear_configurar_uniones(TableLayoutPanel2)
    End Sub

    ''' <summary>
    ''' Toggles a configuration button through the _0 or _1 suffix in its name and sets the matching
    ''' cofigurar_ flag to 1 when switched on or -1 when switched off. For example, a button named
    ''' "btn_diametro_0" becomes "btn_diametro_1", turns PaleGreen and sets cofigurar_diametro to 1;
    ''' the next click reverses all three.
    ''' </summary>
    Private Sub Botones_crear_uniones_Click(sender As Button, e As EventArgs)
        If sender.Name.Contains("_0") Then
            ' Replace changes every "_0" in the name, and the name itself stores the state between
            ' clicks. A name with neither suffix does nothing.
            sender.Name = sender.Name.Replace("_0", "_1")
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            ' Contains is case-sensitive and the first match wins, so each button name must
            ' contain exactly one of these keys with this spelling, for example "pieza1" rather
            ' than "Pieza1".
            If sender.Name.Contains("diametro") Then
                cofigurar_diametro = 1
            ElseIf sender.Name.Contains("tipounion") Then
                cofigurar_tipounion = 1
            ElseIf sender.Name.Contains("ubicacion") Then
                cofigurar_ubicacion = 1
            ElseIf sender.Name.Contains("schedule") Then
                cofigurar_schedule = 1
            ElseIf sender.Name.Contains("rating") Then
                cofigurar_rating = 1
            ElseIf sender.Name.Contains("material") Then
                cofigurar_material = 1
            ElseIf sender.Name.Contains("spool") Then
                cofigurar_spool = 1
            ElseIf sender.Name.Contains("circuito") Then
                cofigurar_circuito = 1
            ElseIf sender.Name.Contains("Tie_in") Then
                cofigurar_Tie_in = 1
            ElseIf sender.Name.Contains("pieza1") Then
                cofigurar_Pieza1 = 1
            ElseIf sender.Name.Contains("pieza2") Then
                cofigurar_Pieza2 = 1
            ElseIf sender.Name.Contains("ConexionUnion") Then
                cofigurar_TipoConexionUnion = 1
            ElseIf sender.Name.Contains("UnionCritica") Then
                cofigurar_UnionCritica = 1
            ElseIf sender.Name.Contains("Observaciones") Then
                cofigurar_observaciones = 1
            End If

        ElseIf sender.Name.Contains("_1") Then
            ' The _1 check runs only when the name has no _0, so a name holding both is always
            ' treated as off.
            sender.Name = sender.Name.Replace("_1", "_0")
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText

            If sender.Name.Contains("diametro") Then
                cofigurar_diametro = -1
            ElseIf sender.Name.Contains("tipounion") Then
                cofigurar_tipounion = -1
            ElseIf sender.Name.Contains("ubicacion") Then
                cofigurar_ubicacion = -1
            ElseIf sender.Name.Contains("schedule") Then
                cofigurar_schedule = -1
            ElseIf sender.Name.Contains("rating") Then
                cofigurar_rating = -1
            ElseIf sender.Name.Contains("material") Then
                cofigurar_material = -1
            ElseIf sender.Name.Contains("spool") Then
                cofigurar_spool = -1
            ElseIf sender.Name.Contains("circuito") Then
                cofigurar_circuito = -1
            ElseIf sender.Name.Contains("Tie_in") Then
                cofigurar_Tie_in = -1
            ElseIf sender.Name.Contains("pieza1") Then
                cofigurar_Pieza1 = -1
            ElseIf sender.Name.Contains("pieza2") Then
                cofigurar_Pieza2 = -1
            ElseIf sender.Name.Contains("ConexionUnion") Then
                cofigurar_TipoConexionUnion = -1
            ElseIf sender.Name.Contains("UnionCritica") Then
                cofigurar_UnionCritica = -1
            ElseIf sender.Name.Contains("Observaciones") Then
                cofigurar_observaciones = -1
            End If
        End If
    End Sub
End Class
