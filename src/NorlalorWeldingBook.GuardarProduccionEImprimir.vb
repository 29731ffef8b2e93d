' Records the choices made in a production-entry panel and drives welding-book printing from a
' second panel. Toggle buttons and combo boxes carry their role inside their underscore-separated
' names, and their handlers write the chosen ids into shared form fields (pr_colada1, pr_wps,
' pr_tubero and so on) and the two date fields. Two background workers read the fitter and welder
' dates from the tlp_crear_produccion panel and load employee lists into shared fields. Their
' completion handlers then bind those lists to the combo boxes. Button11 rebuilds a print panel
' whose buttons cycle two mode fields and then build a filter clause and group name for Exportar.
Imports System.ComponentModel
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports MySqlConnector

Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggle handler for production buttons whose name ends in _0 (off) or _1 (on). The key is the
    ''' second name segment, so "btn_Colada1_0" splits into "btn", "Colada1" and "0", giving the key
    ''' "Colada1". Switching on takes the id from the sibling combo box whose name contains the key.
    ''' Switching off stores -1.
    ''' </summary>
    Private Sub Botones_guardar_produccion_Click(sender As System.Windows.Forms.Button, e As System.EventArgs)
        ' -1 is what the field receives when the button is switched off, or when switching on
        ' finds neither a matching combo nor an empty one.
        Dim idselect As Integer = -1
        Dim arrname As String() = Split(sender.Name, "_")

        Dim nombre_boton As String = arrname(1)


        ' The "_0" test comes first. Replace swaps every occurrence in the name, so the suffix
        ' flips between the two states on each click.
        If sender.Name.Contains("_0") Then
            sender.Name = sender.Name.Replace("_0", "_1")
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText

            ' Sibling controls are scanned in collection order. An empty non-matching combo seen
            ' before the match sets 0, and a later match overwrites it. If there is no match, the
            ' result is 0 when any non-matching combo is empty, otherwise -1.
            For Each ctrl As Control In sender.Parent.Controls
                If TypeOf ctrl Is ComboBox Then
                    Dim cmb As ComboBox = ctrl
                    If cmb.Name.Contains(nombre_boton) Then
                        idselect = cmb.SelectedValue
                        ' Leaving the loop here also skips any date pickers that come after the
                        ' matching combo, so the date fields keep their earlier values in that
                        ' case.
                        Exit For

                    Else
                        If cmb.Text = "" Then
                            idselect = 0

                        End If

                    End If

                End If
                ' Each date picker found before the loop ends refreshes the matching shared date
                ' as a year-month-day string with hyphens, the format the date fields hold
                ' throughout this class.
                If TypeOf ctrl Is DateTimePicker Then
                    Dim dtp As DateTimePicker = ctrl
                    If dtp.Name = "dtp_fecha_tubero" Then
                        fecha_fabricacion = dtp.Value.ToString("yyyy-MM-dd")
                    ElseIf dtp.Name = "dtp_fecha_soldador" Then
                        fecha_soldado = dtp.Value.ToString("yyyy-MM-dd")
                    End If


                End If
            Next

        ElseIf sender.Name.Contains("_1") Then

            ' Switching off does no scan, so idselect stays -1 and the field below is reset to -1.
            sender.Name = sender.Name.Replace("_1", "_0")
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText

        End If


        ' Copies the result into the shared field named by the key. Keys not listed here change
        ' nothing.
        Select Case nombre_boton
            Case "Colada1"
                pr_colada1 = idselect
            Case "Colada2"
                pr_colada2 = idselect
            Case "Coladamaporte"
                pr_coladamaporte = idselect
            Case "WPS"
                pr_wps = idselect
            Case "tubero"
                pr_tubero = idselect
            Case "soldador1"
                pr_soldador1 = idselect
            Case "soldador2"
                pr_soldador2 = idselect
            Case "eliminarproduccion"
                ' 1 while the button is on, -1 once it is switched off again.
                eliminarproduccion = If(sender.Name.Contains("_1"), 1, -1)

        End Select

    End Sub
    ''' <summary>
    ''' Wired to SelectedIndexChanged of the employee combos. The key is the third name segment:
    ''' "cb1_produccion_tubero" gives "tubero". The new selection is stored only while the sibling
    ''' button for that key is switched on; otherwise the field gets -1.
    ''' </summary>
    Private Sub combobox_guardar_produccion_Click(sender As ComboBox, e As System.EventArgs)
        Dim idselect As Integer = -1
        Dim arrname As String() = Split(sender.Name, "_")
        Dim nombre_boton As String = arrname(2)

        For Each ctrl As Control In sender.Parent.Controls


            If TypeOf ctrl Is Button Then
                Dim btn As Button = ctrl

                ' Matches names such as "btn_soldador1_1", meaning the button for this key is in
                ' its on state.
                If btn.Name.Contains(nombre_boton & "_1") Then
                    ' The value is only read here, and the Exit For used in the button handler is
                    ' absent. Every sibling is visited, so both date fields are always refreshed
                    ' when the matching pickers exist.
                    idselect = sender.SelectedValue

                End If

            End If

            If TypeOf ctrl Is DateTimePicker Then
                Dim dtp As DateTimePicker = ctrl
                If dtp.Name = "dtp_fecha_tubero" Then
                    fecha_fabricacion = dtp.Value.ToString("yyyy-MM-dd")
                ElseIf dtp.Name = "dtp_fecha_soldador" Then
                    fecha_soldado = dtp.Value.ToString("yyyy-MM-dd")
                End If


            End If

        Next
        ' An empty combo text wins over everything, giving 0 even when the button is off and the
        ' value would otherwise be -1.
        If sender.Text = "" Then
            idselect = 0
        End If

        ' Same mapping as the button handler, except it has no eliminarproduccion case.
        Select Case nombre_boton
            Case "Colada1"
                pr_colada1 = idselect
            Case "Colada2"
                pr_colada2 = idselect
            Case "Coladamaporte"
                pr_coladamaporte = idselect
            Case "WPS"
                pr_wps = idselect
            Case "tubero"
                pr_tubero = idselect
            Case "soldador1"
                pr_soldador1 = idselect
            Case "soldador2"
                pr_soldador2 = idselect

        End Select
    End Sub
    ''' <summary>
    ''' RunWorkerAsync raises InvalidOperationException if the worker is still busy, so this must
    ''' not be called again before the previous load completes.
    ''' </summary>
    Private Sub empleados1_tubero()
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub empleados2_soldador()
        BackgroundWorker2.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Finds the fitter date picker inside tlp_crear_produccion and loads the employees for that
    ''' date. If no such picker exists, fecha stays Nothing and is passed as is.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim queryWeldingBook As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim fecha As String

        For Each ctrl As Control In TableLayoutPanel5.Controls
            If TypeOf ctrl Is TableLayoutPanel Then
                Dim tlp As TableLayoutPanel = ctrl
                If tlp.Name = "tlp_crear_produccion" Then
                    For Each ctrl1 As Control In tlp.Controls
                        If TypeOf ctrl1 Is DateTimePicker Then
                            Dim dtp As DateTimePicker = ctrl1
                            If dtp.Name = "dtp_fecha_tubero" Then
                                fecha = dtp.Value.ToString("yyyy-MM-dd")
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' The list is kept in a shared field rather than e.Result.
        ' BackgroundWorker1_RunWorkerCompleted reads it from there.
        todosEmpleados1 = queryWeldingBook.GetEmpleados1(fecha)


    End Sub
    ''' <summary>
    ''' Same lookup as the fitter worker, but using the welder date. That one date feeds two
    ''' queries, whose results fill the two welder combos.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim queryWeldingBook As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim fecha As String

        For Each ctrl As Control In TableLayoutPanel5.Controls
            If TypeOf ctrl Is TableLayoutPanel Then
                Dim tlp As TableLayoutPanel = ctrl
                If tlp.Name = "tlp_crear_produccion" Then
                    For Each ctrl1 As Control In tlp.Controls

                        If TypeOf ctrl1 Is DateTimePicker Then
                            Dim dtp As DateTimePicker = ctrl1
                            If dtp.Name = "dtp_fecha_soldador" Then
                                fecha = dtp.Value.ToString("yyyy-MM-dd")
                            End If
                        End If
                    Next
                End If
            End If
        Next

        todosEmpleados2 = queryWeldingBook.GetEmpleados2(fecha)
        todosEmpleados3 = queryWeldingBook.GetEmpleados3(fecha)


    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        For Each ctrl As Control In TableLayoutPanel5.Controls

            If TypeOf ctrl Is TableLayoutPanel Then
                Dim tlp As TableLayoutPanel = ctrl

                If tlp.Name = "tlp_crear_produccion" Then
                    For Each ctrl1 As Control In tlp.Controls
                        If TypeOf ctrl1 Is ComboBox Then
                            Dim cb As ComboBox = ctrl1

                            If cb.Name = "cb1_produccion_tubero" Then

                                cb.DataSource = todosEmpleados1
                                cb.DisplayMember = "nombre"
                                cb.ValueMember = "codigo"
                                ' Clears the shown text so the box starts empty. An empty text
                                ' makes combobox_guardar_produccion_Click store 0.
                                cb.ResetText()
                                cb.Select()

                                ' The handlers are attached after DataSource is assigned, so
                                ' selection changes caused by the binding itself do not reach
                                ' combobox_guardar_produccion_Click.
                                AddHandler cb.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click
                                AddHandler cb.KeyDown, AddressOf ComboBox_KeyDown_buscar

                            End If


                        End If
                    Next
                End If
            End If
        Next

    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        For Each ctrl As Control In TableLayoutPanel5.Controls
            If TypeOf ctrl Is TableLayoutPanel Then
                Dim tlp As TableLayoutPanel = ctrl
                If tlp.Name = "tlp_crear_produccion" Then
                    For Each ctrl1 As Control In tlp.Controls

                        If TypeOf ctrl1 Is ComboBox Then
                            Dim cb As ComboBox = ctrl1
                            If cb.Name = "cb1_produccion_soldador1" Then
                                cb.DataSource = todosEmpleados2
                                cb.DisplayMember = "nombre"
                                cb.ValueMember = "codigo"
                                cb.ResetText()
                                cb.Select()

                                AddHandler cb.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click
                                AddHandler cb.KeyDown, AddressOf ComboBox_KeyDown_buscar

                            End If
                        End If
                        ' A second type check on the same control handles the other welder combo
                        ' in the same pass over the panel.
                        If TypeOf ctrl1 Is ComboBox Then
                            Dim cb As ComboBox = ctrl1
                            If cb.Name = "cb1_produccion_soldador2" Then
                                cb.DataSource = todosEmpleados3
                                cb.DisplayMember = "nombre"
                                cb.ValueMember = "codigo"
                                cb.ResetText()

                                AddHandler cb.SelectedIndexChanged, AddressOf combobox_guardar_produccion_Click
                                AddHandler cb.KeyDown, AddressOf ComboBox_KeyDown_buscar

                            End If
                        End If


                    Next
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Replaces the contents of both SplitContainer13 panels with a new print panel. Only
    ''' TableLayoutPanel children are removed; other controls stay.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        ' Iterating backwards keeps the remaining indices valid while items are removed from the
        ' collection.
        For i As Integer = SplitContainer13.Panel1.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = SplitContainer13.Panel1.Controls(i)
            If TypeOf ctrl Is TableLayoutPanel Then
                SplitContainer13.Panel1.Controls.Remove(ctrl)
            End If
        Next

        For i As Integer = SplitContainer13.Panel2.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = SplitContainer13.Panel2.Controls(i)
            If TypeOf ctrl Is TableLayoutPanel Then
                SplitContainer13.Panel2.Controls.Remove(ctrl)
            End If
        Next

        '//////////////////////crear tlp_imprimir_segun productos
        Dim tlp_imprimir_welding As New TableLayoutPanel
        tlp_imprimir_welding.Name = "tlp_imprimir_welding"
        tlp_imprimir_welding.Dock = DockStyle.Fill
        SplitContainer13.Panel1.Controls.Add(tlp_imprimir_welding)
        Dim btn1_imprimir_normal_reducido As New Button
        btn1_imprimir_normal_reducido.Name = "btn1_imprimir_normal_reducido"
        btn1_imprimir_normal_reducido.Text = "Selecciona Normal/reducido"
        btn1_imprimir_normal_reducido.Dock = DockStyle.Fill
        btn1_imprimir_normal_reducido.Margin = New Padding(1)
        AddHandler btn1_imprimir_normal_reducido.Click, AddressOf Bt_imprimir_welding_normal_reducido

        Dim btn2_imprimir_total_iso_linea_circuito As New Button
        btn2_imprimir_total_iso_linea_circuito.Name = "btn2_imprimir_total_iso_linea_circuito"
        btn2_imprimir_total_iso_linea_circuito.Text = "Selecciona opción a imprimir"
        btn2_imprimir_total_iso_linea_circuito.Dock = DockStyle.Fill
        btn2_imprimir_total_iso_linea_circuito.Margin = New Padding(1)
        AddHandler btn2_imprimir_total_iso_linea_circuito.Click, AddressOf Bt_imprimir_welding_Total_Iso_Circuito_Linea_Spool

        Dim btn3_imprimir As New Button
        btn3_imprimir.Name = "btn3_imprimir"
        btn3_imprimir.Text = "imprimir"
        btn3_imprimir.Dock = DockStyle.Fill
        btn3_imprimir.Margin = New Padding(1)
        AddHandler btn3_imprimir.Click, AddressOf imprimir_wb_seleccionado

        Dim btn4_imprimir_wb As New Button
        btn4_imprimir_wb.Name = "btn4_imprimir"
        btn4_imprimir_wb.Text = "imprimir WB Huelva"
        btn4_imprimir_wb.Dock = DockStyle.Fill
        btn4_imprimir_wb.Margin = New Padding(1)
        AddHandler btn4_imprimir_wb.Click, AddressOf imprimir_wb_Huelva


        ' One 25 percent row per button, so the four rows share the height equally.
        tlp_imprimir_welding.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
        tlp_imprimir_welding.Controls.Add(btn1_imprimir_normal_reducido, 0, 0)
        tlp_imprimir_welding.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
        tlp_imprimir_welding.Controls.Add(btn2_imprimir_total_iso_linea_circuito, 0, 1)
        tlp_imprimir_welding.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
        tlp_imprimir_welding.Controls.Add(btn3_imprimir, 0, 2)
        tlp_imprimir_welding.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
        tlp_imprimir_welding.Controls.Add(btn4_imprimir_wb, 0, 3)


    End Sub
    ''' <summary>
    ''' Toggles imprimir_NormalReducido between 0 and 1. The text and colour show the mode just
    ''' chosen, and 1 selects the reduced export in imprimir_wb_seleccionado. Any other value leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub Bt_imprimir_welding_normal_reducido(sender As Button, e As System.EventArgs)

        If imprimir_NormalReducido = 0 Then
            sender.Text = "Reducido"
            sender.BackColor = Color.PaleGreen  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_NormalReducido = 1
        ElseIf imprimir_NormalReducido = 1 Then
            sender.Text = "Normal"
            sender.BackColor = Color.PaleGoldenrod  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_NormalReducido = 0
        End If


    End Sub
    ''' <summary>
    ''' Cycles imprimir_IsoCircuitoLineaSpool through 0, 1, 2, 3, 4 and back to 0, labelling the
    ''' mode now in force. 1 is Isometrico, 2 Total, 3 Circuito, 4 Linea and 0 Spool. The print
    ''' handlers treat only 1 and 3 as narrowed scopes.
    ''' </summary>
    Private Sub Bt_imprimir_welding_Total_Iso_Circuito_Linea_Spool(sender As Button, e As System.EventArgs)

        If imprimir_IsoCircuitoLineaSpool = 0 Then
            sender.Text = "Isometrico"
            sender.BackColor = Color.PaleGreen  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_IsoCircuitoLineaSpool = 1

        ElseIf imprimir_IsoCircuitoLineaSpool = 1 Then

            sender.Text = "Total"
            sender.BackColor = Color.PaleGoldenrod  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_IsoCircuitoLineaSpool = 2

        ElseIf imprimir_IsoCircuitoLineaSpool = 2 Then

            sender.Text = "Circuito"
            sender.BackColor = Color.PaleVioletRed  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_IsoCircuitoLineaSpool = 3

        ElseIf imprimir_IsoCircuitoLineaSpool = 3 Then

            sender.Text = "Linea"
            sender.BackColor = Color.PaleTurquoise  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_IsoCircuitoLineaSpool = 4

        ElseIf imprimir_IsoCircuitoLineaSpool = 4 Then

            sender.Text = "Spool"
            sender.BackColor = Color.Aquamarine  ' Cambiar el color cuando se hace clic
            sender.ForeColor = SystemColors.ControlText
            imprimir_IsoCircuitoLineaSpool = 0
        End If



    End Sub
    ''' <summary>
    ''' Builds the row filter and the group name from both modes, then exports. Reduced mode always
    ''' filters by the isometric id in TextBox4. Normal mode filters by isometric (1), by circuit
    ''' from TextBox6 (3), or by the whole asunto (0, 2 and 4 alike).
    ''' </summary>
    Private Sub imprimir_wb_seleccionado(sender As Button, e As System.EventArgs)
        Dim consultaImprimir As String
        Dim nombregrupo As String
        If imprimir_NormalReducido = 0 Then
            If imprimir_IsoCircuitoLineaSpool = 1 Then
                ' Val reads the leading number and CLng makes it whole, so "12abc" gives 12 and
                ' text with no leading digits gives 0.
                consultaImprimir = "i.id_isometrico = " & CLng(Val(TextBox4.Text))
                ' The group name has no separator before "isometrico_". With asunto_ "A" and
                ' TextBox1 "7", it becomes "asunto_Aisometrico_7".
                nombregrupo = "asunto_" & asunto_ & "isometrico_" & TextBox1.Text
            ElseIf imprimir_IsoCircuitoLineaSpool = 3 Then
                consultaImprimir = "u.id_circuito = " & CLng(Val(TextBox6.Text))
                nombregrupo = "asunto_" & asunto_ & "circuito_" & TextBox6.Text
            ElseIf imprimir_IsoCircuitoLineaSpool = 0 Then
                consultaImprimir = "i.id_asunto = " & id_asunto_
                nombregrupo = "asunto_" & asunto_
            ElseIf imprimir_IsoCircuitoLineaSpool = 2 Then
                consultaImprimir = "i.id_asunto = " & id_asunto_
                nombregrupo = "asunto_" & asunto_
            ElseIf imprimir_IsoCircuitoLineaSpool = 4 Then
                consultaImprimir = "i.id_asunto = " & id_asunto_
                nombregrupo = "asunto_" & asunto_
            End If

        Else
            consultaImprimir = "i.id_isometrico = " & CLng(Val(TextBox4.Text))
            nombregrupo = "asunto_" & asunto_ & "isometrico_" & TextBox1.Text
        End If

        ' The check runs after the clause has been built. It blocks both reduced mode and
        ' isometric scope when TextBox4 is empty.
        If TextBox4.Text = "" And (imprimir_NormalReducido = 1 Or imprimir_IsoCircuitoLineaSpool = 1) Then
            MsgBox("Introduce un isometrico")
            Exit Sub
        End If
        Dim _exportar As New Exportar(id_asunto_, _auth_id, id_cliente_)

        ' The mode, filter clause, group name and TextBox1 text go to Exportar.imprimir. The
        ' messages below repeat the file name pattern for each mode.
        _exportar.imprimir(imprimir_NormalReducido, consultaImprimir, nombregrupo, TextBox1.Text)


        If imprimir_NormalReducido = 0 Then

            MsgBox("El WeldingBook ya está disponible en mis documentos con el nombre Welding Book- Bilingue_" & nombregrupo & ".xlsx")

        Else
            MsgBox("El WeldingBook ya está disponible en mis documentos con el nombre Welding Book- Bilingue_reducido_" & nombregrupo & ".xlsx")
        End If
    End Sub
    ''' <summary>
    ''' Same scope selection as imprimir_wb_seleccionado, but the normal/reduced mode is ignored and
    ''' the export goes through imprimirHuelva.
    ''' </summary>
    Private Sub imprimir_wb_Huelva(sender As Button, e As System.EventArgs)
        Dim consultaImprimir As String
        Dim nombregrupo As String

        If imprimir_IsoCircuitoLineaSpool = 1 Then
            consultaImprimir = "i.id_isometrico = " & CLng(Val(TextBox4.Text))
            nombregrupo = "asunto_" & asunto_ & "isometrico_" & TextBox1.Text
        ElseIf imprimir_IsoCircuitoLineaSpool = 3 Then
            consultaImprimir = "u.id_circuito = " & CLng(Val(TextBox6.Text))
            nombregrupo = "asunto_" & asunto_ & "circuito_" & TextBox6.Text
        ElseIf imprimir_IsoCircuitoLineaSpool = 0 Then
            consultaImprimir = "i.id_asunto = " & id_asunto_
            nombregrupo = "asunto_" & asunto_
        ElseIf imprimir_IsoCircuitoLineaSpool = 2 Then
            consultaImprimir = "i.id_asunto = " & id_asunto_
            nombregrupo = "asunto_" & asunto_
        ElseIf imprimir_IsoCircuitoLineaSpool = 4 Then
            consultaImprimir = "i.id_asunto = " & id_asunto_
            nombregrupo = "asunto_" & asunto_
        End If



        ' Only the isometric scope needs TextBox4 here, because there is no reduced mode on this
        ' path.
        If TextBox4.Text = "" And imprimir_IsoCircuitoLineaSpool = 1 Then
            MsgBox("Introduce un isometrico")
            Exit Sub
        End If
        Dim _exportar As New Exportar(id_asunto_, _auth_id, id_cliente_)

        _exportar.imprimirHuelva(consultaImprimir, nombregrupo, TextBox1.Text)

        ' The message always shows the non-reduced name pattern, e.g. "Welding Book-
        ' Bilingue_asunto_A.xlsx" for a whole-asunto export with asunto_ "A".
        MsgBox("El WeldingBook ya está disponible en mis documentos con el nombre Welding Book- Bilingue_" & nombregrupo & ".xlsx")

    End Sub

End Class
