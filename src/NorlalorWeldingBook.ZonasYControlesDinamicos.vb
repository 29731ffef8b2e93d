' Rebuilds the form's dynamic screen zones and handles the events of the controls created in them.
' It clears zones, loads a drawing, circuit or joint into the shared field controls, applies bulk
' joint configuration, and marks, batches and records NDT tests in the quality grid. It also saves
' production per joint and uploads or downloads documents over SFTP. Form-level state decides what
' each handler does: btn_seleccionado, AccionesEND, seleccion_produccion_calidad, the
' Tipo_*_Seleccionado filters, the Id_*_laboratorio selections and the cofigurar_* and pr_* flags.
' The view and combo handlers must therefore set that state before the grids are clicked. The
' current element's id lives in TextBox4, and grid-click handlers use BeginInvoke to postpone the
' redraw of the grid that raised the event.
Imports System.IO
Imports Renci.SshNet

Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    '******** ZONAS DE LA PANTALLA *****************************************

    ''' <summary>
    ''' Empties the dynamic content of the screen zones whose flag is 1 before a view is rebuilt:
    ''' 1 TLP11 (action boxes), 2 TLP5 (zona 2), 3 TLP7 (drawing/circuit list and summary), 4 the
    ''' test-type buttons under TLP12, 5 TLP9 (detail/END grid), 6 the PDF viewer, 7 both panels of
    ''' SplitContainer13 (secondary buttons).
    ''' </summary>
    Public Sub quitar_objetos_de_uniones(f1 As Integer, f2 As Integer, f3 As Integer, f4 As Integer, f5 As Integer, f6 As Integer, f7 As Integer)
        ' Each flag is compared with exactly 1, so 0 or any other value leaves that zone
        ' untouched. For example, desplegar_datos_zona2 passes (0,1,0,0,1,0,0), which clears only
        ' TLP5 and TLP9.
        If f1 = 1 Then vaciar_zona(TableLayoutPanel11)
        If f2 = 1 Then vaciar_zona(TableLayoutPanel5)
        If f3 = 1 Then vaciar_zona(TableLayoutPanel7)
        ' TableLayoutPanel12 is passed as the child to keep, so the fixed panel inside TLP8
        ' survives while the test-type buttons built around it are removed.
        If f4 = 1 Then vaciar_zona(TableLayoutPanel8, TableLayoutPanel12)
        If f5 = 1 Then vaciar_zona(TableLayoutPanel9)
        If f6 = 1 Then
            ' The viewer panel is cleared directly rather than through vaciar_zona. It is also
            ' collapsed so it takes no space until visor_de_documentos opens it again.
            SplitContainer30.Panel2.Controls.Clear()
            SplitContainer30.Panel2Collapsed = True
        End If
        If f7 = 1 Then
            vaciar_zona(SplitContainer13.Panel1)
            vaciar_zona(SplitContainer13.Panel2)
        End If
    End Sub

    ''' <summary>
    ''' Removes every child of the container except the one to keep. Frozen columns are released
    ''' first, or a removed grid leaves the next one "frozen" (as crear_TLP_calidad_zona2 does).
    ''' </summary>
    Private Sub vaciar_zona(zona As Control, Optional conservar As Control = Nothing)
        ' The loop walks backwards because Remove shifts the later indexes down. A forward loop
        ' would skip the control that follows each removed one.
        For i As Integer = zona.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = zona.Controls(i)
            ' This is a reference comparison. When conservar is Nothing no child matches, so every
            ' child is removed.
            If ctrl Is conservar Then Continue For
            If TypeOf ctrl Is DataGridView Then
                Dim dgv As DataGridView = CType(ctrl, DataGridView)
                ' Columns are unfrozen before they are cleared, in line with the rule given in the
                ' summary.
                For Each col As DataGridViewColumn In dgv.Columns
                    col.Frozen = False
                Next
                dgv.Columns.Clear()
            End If
            zona.Controls.Remove(ctrl)
        Next
    End Sub

    '******** DATOS INDIVIDUALES *****************************************

    ''' <summary>
    ''' Double-click on the drawing/circuit list: TextBox4 takes the id (Cells(0)) and TextBox1 the
    ''' code (Cells(1)); the element's data fill the fields and its joints fill TLP5 and TLP9.
    ''' </summary>
    Private Sub desplegar_datos_zona2(sender As DataGridView, e As DataGridViewCellMouseEventArgs)
        ' A RowIndex of -1 means the header row was double-clicked, and that selects no element.
        If e.RowIndex < 0 Then Exit Sub
        ' The circuit list also carries the (empty) drawing columns first, so circuits are read by name.
        Dim fila As DataGridViewRow = sender.Rows(e.RowIndex)
        ' From here on TextBox4 is the current element for the rest of the form: the summary, the
        ' bulk configuration, the quality grid and the production grid all read their id from it.
        ' Outside the circuit view, column 0 must hold a numeric id.
        TextBox4.Text = If(btn_seleccionado = 5, fila.Cells("id_circuito"), fila.Cells(0)).Value.ToString
        TextBox1.Text = If(btn_seleccionado = 5, fila.Cells("numero_circuito"), fila.Cells(1)).Value.ToString
        ' Zone 2 and TLP9 are cleared before the joint grids are regenerated; otherwise the new
        ' grids would be added next to the old ones.
        quitar_objetos_de_uniones(0, 1, 0, 0, 1, 0, 0)
        Select Case btn_seleccionado
            Case 1
                datos_individuales_isometrico(CInt(TextBox4.Text))
                ' For a drawing the id is passed as the first argument with -1 for the circuit.
                ' Case 5 swaps them, passing -1 for the drawing and the circuit id second.
                dtg_resumen_iso_por_uniones(CInt(TextBox4.Text), -1, TableLayoutPanel5, 0, 0, 1, 1)
                dtg_resumen_iso_por_uniones_vista_completa(CInt(TextBox4.Text), -1, TableLayoutPanel9, 0, 0, 2, 1)
            Case 2
                ' The joint fields depend on the drawing (its spools), so they are rebuilt.
                etiquetas_datos_individuales()
                dtg_resumen_iso_por_uniones(CInt(TextBox4.Text), -1, TableLayoutPanel5, 0, 0, 1, 1)
                dtg_resumen_iso_por_uniones_vista_completa(CInt(TextBox4.Text), -1, TableLayoutPanel9, 0, 0, 2, 1)
            Case 5
                datos_individuales_circuito(CInt(TextBox4.Text))
                dtg_resumen_iso_por_uniones(-1, CInt(TextBox4.Text), TableLayoutPanel5, 0, 0, 1, 1)
                dtg_resumen_iso_por_uniones_vista_completa(-1, CInt(TextBox4.Text), TableLayoutPanel9, 0, 0, 2, 1)
        End Select
    End Sub

    ''' <summary>
    ''' Loads one drawing into the fields of the drawing view and its revision data into TLP6/TLP10.
    ''' </summary>
    Public Sub datos_individuales_isometrico(id_isometrico As Integer)
        ' Every query object is built from the same four session values: asunto, user, client and
        ' generic works.
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim datos As DataTable = c.GetDatosIsometrico(id_isometrico)
        For Each fila As DataRow In datos.Rows
            ' A null id stops the loop, so the fields keep whatever the previously loaded element
            ' left in them.
            If IsDBNull(fila("id_isometrico")) Then Exit For
            TextBox6.Text = fila("id_isometrico").ToString
            TextBox5.Text = fila("cod_isometrico").ToString
            TextBox7.Text = fila("Observaciones").ToString
            TextBox8.Text = fila("revision").ToString
            TextBox9.Text = fila("plano").ToString
            ' poner_valor clears the combo when the stored id is null or not positive, instead of
            ' leaving the old selection.
            poner_valor(ComboBox2, fila("id_diametro"))
            poner_valor(ComboBox3, fila("id_system"))
            poner_valor(ComboBox4, fila("id_unidad"))
            poner_valor(ComboBox5, fila("id_modulo"))
            poner_valor(ComboBox6, fila("id_linea"))
            poner_valor(ComboBox7, fila("id_hoja"))
            poner_valor(ComboBox8, fila("id_categoria"))
            poner_valor(ComboBox10, fila("id_especificacion"))
            poner_valor(ComboBox11, fila("id_material"))
            poner_valor(ComboBox12, fila("id_servicio"))
            ' The revision and the observations are also copied into TextBox10 and TextBox12, so
            ' both pairs show the same values.
            TextBox10.Text = fila("revision").ToString
            TextBox12.Text = fila("Observaciones").ToString
            ' A null date leaves the picker at its previous value, because a DateTimePicker cannot
            ' hold an empty date.
            If Not IsDBNull(fila("fecha_modificar")) Then DateTimePicker2.Value = fila("fecha_modificar")
            If Not IsDBNull(fila("fecha_creacion")) Then DateTimePicker1.Value = fila("fecha_creacion")
        Next
        ' This runs after the loop, so TextBox13 is filled even when the query returns no row.
        TextBox13.Text = c.CalculoPulgEquivalentes(0, id_isometrico, -1, 1)
    End Sub

    ''' <summary>
    ''' Loads one circuit into the fields of the circuit view (NorlalorWeldingBook.PanelDatosIndividuales.vb case 5).
    ''' </summary>
    Public Sub datos_individuales_circuito(id_circuito As Integer)
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' The same field controls change meaning with the view: ComboBox2 holds the test type here
        ' and the diameter in the drawing view. The combos must already carry the circuit view's
        ' lists.
        For Each fila As DataRow In c.GetDatos_Circuito(id_circuito).Rows
            TextBox6.Text = fila("id_circuito").ToString
            TextBox5.Text = fila("numero_circuito").ToString
            poner_valor(ComboBox2, fila("tipo_prueba"))
            poner_valor(ComboBox3, fila("agrupacion_01"))
            poner_valor(ComboBox7, fila("agrupacion_02"))
            TextBox7.Text = fila("observaciones").ToString
            TextBox9.Text = fila("presion").ToString
            If Not IsDBNull(fila("fecha_prueba")) Then DateTimePicker3.Value = fila("fecha_prueba")
            ' A value of -1 marks a circuit with no recorded test outcome; otherwise the stored
            ' integer is kept as it is.
            resultado_prueba_circuito = If(IsDBNull(fila("prueba_realizada")), -1, CInt(fila("prueba_realizada")))
        Next
    End Sub

    ''' <summary>Double-click on a joint grid: the joint of that row goes into the joint fields.</summary>
    Private Sub datos_individuales_union(sender As DataGridView, e As DataGridViewCellMouseEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        ' The id is read by column name, so this works for any joint grid that has an id_union
        ' column, whatever its column order.
        cargar_union(CInt(sender.Rows(e.RowIndex).Cells("id_union").Value))
    End Sub

    ''' <summary>"ID" button of the joint view: reloads the joint whose id is in TextBox6.</summary>
    Private Sub Datos_union(sender As Button, e As EventArgs)
        ' Val returns 0 for empty or non-numeric text, so an empty ID field does nothing.
        If Val(TextBox6.Text) > 0 Then cargar_union(CInt(TextBox6.Text))
    End Sub

    ''' <summary>
    ''' Fills the joint fields as the joint view lays them out (NorlalorWeldingBook.PanelDatosIndividuales.vb case 2). In
    ''' another view the combos hold other lists, so only the joint view is filled.
    ''' </summary>
    Private Sub cargar_union(id_union As Integer)
        ' In any other view the combos are bound to other lists, so a joint id would select the
        ' wrong items; the method returns without filling anything.
        If btn_seleccionado <> 2 Then Exit Sub
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        For Each fila As DataRow In c.GetDatosUniones(id_union).Rows
            TextBox6.Text = fila("id_union").ToString
            TextBox5.Text = fila("cod_union").ToString
            poner_valor(ComboBox2, fila("id_diametro"))
            poner_valor(ComboBox3, fila("id_zona_trabajo"))
            poner_valor(ComboBox4, fila("id_tipo_union"))
            poner_valor(ComboBox5, fila("id_circuito"))
            ' The spool is stored and selected as an id value of ComboBox6, like the other combo
            ' fields.
            poner_valor(ComboBox6, fila("spool"))
            poner_valor(ComboBox7, fila("id_schedule"))
            poner_valor(ComboBox8, fila("id_rating"))
            poner_valor(ComboBox10, fila("Pieza1"))
            poner_valor(ComboBox11, fila("Pieza2"))
            poner_valor(ComboBox12, fila("id_material"))
            poner_valor(ComboBox1, fila("id_tipo_conexion"))
            poner_valor(ComboBox9, fila("id_union_critica"))
            TextBox7.Text = fila("Observaciones").ToString
            TextBox9.Text = fila("Tie_in").ToString
            ' The equivalent inches are shown as stored. They are recalculated only when the joint
            ' is saved through Botones_Configurar_Guardar_Click.
            TextBox8.Text = fila("pulgadas_equivalentes").ToString
        Next
    End Sub

    ''' <summary>Selects a combo's item by id; an empty id leaves the combo with no text.</summary>
    Private Sub poner_valor(cb As ComboBox, valor As Object)
        ' Val of the text decides the case. DBNull, "", "0" and "-1" all clear the combo, while
        ' "7" selects the item whose value is 7.
        If IsDBNull(valor) OrElse Val(valor.ToString) <= 0 Then
            cb.SelectedIndex = -1
            ' ResetText also clears any typed text, which setting SelectedIndex to -1 alone may
            ' leave in an editable combo.
            cb.ResetText()
        Else
            cb.SelectedValue = CInt(Val(valor.ToString))
        End If
    End Sub

    '******** CONFIGURAR UNIONES *****************************************

    ''' <summary>
    ''' "Cód Unión / Guardar": writes the fields switched on (cofigurar_* = 1) to the joints selected
    ''' in the full joint grid (TLP9); the other fields keep each joint's own values.
    ''' </summary>
    Private Sub Botones_Configurar_Guardar_Click(sender As Button, e As EventArgs)
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim uniones As New List(Of Integer)
        ' Joints are gathered from every grid in TLP9 that has an id_union column, so selections
        ' in several grids are combined.
        For Each ctrl As Control In TableLayoutPanel9.Controls
            If TypeOf ctrl Is DataGridView AndAlso CType(ctrl, DataGridView).Columns.Contains("id_union") Then
                For Each fila As DataGridViewRow In CType(ctrl, DataGridView).SelectedRows
                    ' Only rows selected as whole rows appear in SelectedRows; cells selected on
                    ' their own add nothing here.
                    uniones.Add(CInt(fila.Cells("id_union").Value))
                Next
            End If
        Next
        If uniones.Count = 0 Then
            MsgBox("Seleccione las uniones a configurar")
            Exit Sub
        End If
        ' GetUltimaRevision returns text whose part before the first "_" is the revision number.
        ' For example "3_A" gives 3, and a non-numeric prefix gives 0.
        Dim revision As Integer = CInt(Val(c.GetUltimaRevision(CInt(TextBox4.Text)).Split("_"c)(0)))
        For Each id_union As Integer In uniones
            ' Each joint is read again from the database, so the fields that are switched off keep
            ' the stored values rather than what any grid shows.
            For Each u As DataRow In c.GetDatosUniones(id_union).Rows
                Dim diametro = valor_configurado(cofigurar_diametro, ComboBox2, u("id_diametro"))
                Dim ubicacion = valor_configurado(cofigurar_ubicacion, ComboBox3, u("id_zona_trabajo"))
                Dim tipounion = valor_configurado(cofigurar_tipounion, ComboBox4, u("id_tipo_union"))
                Dim circuito = valor_configurado(cofigurar_circuito, ComboBox5, u("id_circuito"))
                Dim spool = valor_configurado(cofigurar_spool, ComboBox6, u("spool"))
                Dim schedule = valor_configurado(cofigurar_schedule, ComboBox7, u("id_schedule"))
                Dim rating = valor_configurado(cofigurar_rating, ComboBox8, u("id_rating"))
                Dim pieza1 = valor_configurado(cofigurar_Pieza1, ComboBox10, u("Pieza1"))
                Dim pieza2 = valor_configurado(cofigurar_Pieza2, ComboBox11, u("Pieza2"))
                Dim material = valor_configurado(cofigurar_material, ComboBox12, u("id_material"))
                Dim conexion = valor_configurado(cofigurar_TipoConexionUnion, ComboBox1, u("id_tipo_conexion"))
                Dim critica = valor_configurado(cofigurar_UnionCritica, ComboBox9, u("id_union_critica"))
                ' Text fields follow their flag alone: with the flag at 1 the textbox text is
                ' written even when it is empty. Combos, by contrast, fall back to the joint's own
                ' value when empty.
                Dim tie_in As String = If(cofigurar_Tie_in = 1, TextBox9.Text, u("Tie_in").ToString)
                Dim observaciones As String = If(cofigurar_observaciones = 1, TextBox7.Text, u("Observaciones").ToString)
                ' The inches are recomputed from the final type, diameter, schedule and rating, so
                ' changing any of them updates the stored inches.
                Dim pulgadas As Decimal = c.GetPulgadasEquivalentes(id_union, tipounion, diametro, schedule, rating)
                ' Every field is rewritten. The joint code is always the stored one, and the
                ' revision and the drawing id in TextBox4 are shared by all the joints in this
                ' save.
                ins.crear_uniones_anadir_datos(id_union, u("cod_union").ToString, diametro, tipounion, ubicacion, schedule, rating, material, spool, circuito,
                                               tie_in, pulgadas, pieza1, pieza2, critica, conexion, observaciones, revision, CInt(TextBox4.Text))
            Next
        Next
        ' The full grid is rebuilt so the new values show, and the user's row selection is lost.
        quitar_objetos_de_uniones(0, 0, 0, 0, 1, 0, 0)
        dtg_resumen_iso_por_uniones_vista_completa(CInt(TextBox4.Text), -1, TableLayoutPanel9, 0, 0, 2, 1)
        MsgBox("Se han configurado " & uniones.Count & " uniones")
    End Sub

    ''' <summary>The combo's id when its field is switched on, otherwise the joint's own id (-1 = none).</summary>
    Private Function valor_configurado(activo As Integer, cb As ComboBox, actual As Object) As Integer
        ' A combo counts only when its flag is 1, it shows text and it has a value. For example,
        ' with the flag at 1 and value 4 selected the result is 4; with the flag at -1, or with an
        ' empty combo, the joint keeps its own id.
        If activo = 1 AndAlso cb.Text <> "" AndAlso cb.SelectedValue IsNot Nothing Then Return CInt(cb.SelectedValue)
        ' A null stored id becomes -1, which is the "none" value passed to the insert.
        If IsDBNull(actual) Then Return -1
        Return CInt(actual)
    End Function

    ''' <summary>
    ''' "Reset Etiquetas": every switched-on field button of the panel goes back to "_0" and its
    ''' colour, and every cofigurar_* flag to -1.
    ''' </summary>
    Private Sub resetear_configurar_uniones(tlp As TableLayoutPanel)
        ' Only buttons in Panel2 of SplitContainers placed directly in the given panel are
        ' examined; buttons nested deeper are not reset.
        For Each ctrl As Control In tlp.Controls
            If TypeOf ctrl Is SplitContainer Then
                For Each btn As Control In CType(ctrl, SplitContainer).Panel2.Controls
                    ' The on/off state is kept in the last two characters of the button's name, so
                    ' a name ending "x_1" becomes "x_0". Names already ending "_0" are left as
                    ' they are.
                    If TypeOf btn Is Button AndAlso btn.Name.EndsWith("_1") Then
                        btn.Name = btn.Name.Substring(0, btn.Name.Length - 2) & "_0"
                        btn.BackColor = SystemColors.Control
                        btn.ForeColor = SystemColors.ControlText
                    End If
                Next
            End If
        Next
        ' Reset sets the flags to -1. valor_configurado and the text fields only act on 1, so -1
        ' switches every field off.
        cofigurar_diametro = -1 : cofigurar_tipounion = -1 : cofigurar_ubicacion = -1 : cofigurar_schedule = -1
        cofigurar_rating = -1 : cofigurar_material = -1 : cofigurar_spool = -1 : cofigurar_circuito = -1
        cofigurar_Tie_in = -1 : cofigurar_Pieza1 = -1 : cofigurar_Pieza2 = -1 : cofigurar_UnionCritica = -1
        cofigurar_TipoConexionUnion = -1 : cofigurar_observaciones = -1
    End Sub

    '******** CALIDAD: END, REMESAS E INFORMES *****************************************

    ''' <summary>
    ''' One button per test type (gstpr_calidad_tipos_ensayos shown by default) in zone 4 (TLP8,
    ''' under TLP12). A click selects the test type whose counts the summary shows.
    ''' </summary>
    Private Sub crear_botones_tipos_ensayos_zona_4()
        ' The fixed TableLayoutPanel12 is kept, and only the previous test-type panel and the
        ' other children are removed.
        vaciar_zona(TableLayoutPanel8, TableLayoutPanel12)
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' The table is kept in the form field TLP_ensayos as well as being used to build the
        ' buttons.
        TLP_ensayos = c.consulta_ensayos_TLP(1)
        Dim tlp As New TableLayoutPanel With {.Name = "tlp_tipos_ensayos", .Dock = DockStyle.Fill, .AutoScroll = True}
        For Each fila As DataRow In TLP_ensayos.Rows
            ' Each test type gets its own 28-pixel row. Adding the button at RowStyles.Count - 1
            ' places it in the row just created.
            tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
            Dim btn As New Button With {
                .Name = "btn_ensayo_" & fila("codigo").ToString,
                .Text = fila("nombre").ToString,
                .Tag = CInt(fila("codigo")),
                .Dock = DockStyle.Fill,
                .Margin = New Padding(1)
            }
            ' The current selection is highlighted again after each rebuild, so the colour
            ' survives when the zone is redrawn.
            If CInt(fila("codigo")) = Tipo_Ensayo_Seleccionado Then btn.BackColor = Color.PaleGreen
            AddHandler btn.Click, AddressOf seleccionar_tipo_ensayo
            tlp.Controls.Add(btn, 0, tlp.RowStyles.Count - 1)
        Next
        ' The panel goes into row 1 of TLP8; the kept TableLayoutPanel12 occupies the other row.
        TableLayoutPanel8.Controls.Add(tlp, 0, 1)
    End Sub

    Private Sub seleccionar_tipo_ensayo(sender As Button, e As EventArgs)
        ' All sibling buttons go back to the default colour before the clicked one is highlighted,
        ' so only one test type looks selected.
        For Each btn As Control In sender.Parent.Controls
            btn.BackColor = SystemColors.Control
        Next
        sender.BackColor = Color.PaleGreen
        Tipo_Ensayo_Seleccionado = CInt(sender.Tag)
        ' Only the summary is rebuilt for the new test type; the END grid is not redrawn here.
        tlp_resumen_uniones()
    End Sub

    ''' <summary>
    ''' "Marcar END" (AccionesEND 0), "Gestión Remesas" (1) and "Gestión Informes" (2): the quality
    ''' panel for batches or reports, the summary and the END grid of the drawing in TextBox4.
    ''' </summary>
    Private Sub boton_calidad_marcar_remesa_informe_end(sender As Button, e As EventArgs)
        ' The action is chosen by a substring of the button name. A button matching none of them
        ' leaves AccionesEND unchanged, but the rest of the method still runs.
        If sender.Name.Contains("btn1_0_marcar_end") Then
            AccionesEND = 0
        ElseIf sender.Name.Contains("btn1_1_remesa") Then
            AccionesEND = 1
        ElseIf sender.Name.Contains("btn1_2_informe") Then
            AccionesEND = 2
        End If
        ' This resets the colours two levels down, clearing the highlight on buttons held inside
        ' containers in Panel2 of SplitContainer13.
        For Each ctrl As Control In SplitContainer13.Panel2.Controls
            For Each btn As Control In ctrl.Controls
                btn.BackColor = SystemColors.Control
            Next
        Next
        For Each btn As Control In sender.Parent.Controls
            btn.BackColor = SystemColors.Control
        Next
        sender.BackColor = Color.PaleGreen
        sender.ForeColor = SystemColors.ControlText

        ' Switching to quality mode clears the production mode and the batch filter, so the redraw
        ' below shows every batch.
        seleccion_produccion_calidad = 0
        calidad_produccion = 0
        Ver_Remesa_en_Informe = 0
        ' Only batches and reports need the extra quality panel in zone 2; marking END (0) keeps
        ' zone 2 as it is.
        If AccionesEND = 1 Or AccionesEND = 2 Then crear_TLP_calidad_zona2()
        tlp_resumen_uniones()
        ' A remesa argument of -1 means the grid is not filtered by batch.
        dibujar_TLP_uniones(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona, -1)
    End Sub

    ''' <summary>
    ''' Summary under the drawing list (TLP7, row 1): per material and joint type, total - marked -
    ''' done joints of the selected test type, or total - fitted - welded in production. A button
    ''' filters the grid by its material and joint type; a second click removes the filter.
    ''' </summary>
    Private Sub tlp_resumen_uniones()
        ' Only the previous summary panel, found by name, is removed. The drawing or circuit list
        ' in the other row of TLP7 stays.
        For i As Integer = TableLayoutPanel7.Controls.Count - 1 To 0 Step -1
            If TableLayoutPanel7.Controls(i).Name = "tlp_resumen_uniones" Then TableLayoutPanel7.Controls.RemoveAt(i)
        Next
        ' With no current element in TextBox4 no summary is drawn, although the old summary has
        ' already been removed.
        If Val(TextBox4.Text) <= 0 Then Exit Sub
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim resumen As DataTable
        If seleccion_produccion_calidad = 1 Then
            TodosUnionesTotalesfabricadas = c.calculo_uniones_totales_fabricadas(btn_seleccionado, CInt(TextBox4.Text), -1, -1, seleccionar_zona)
            resumen = TodosUnionesTotalesfabricadas
        Else
            TodosUnionesTotalesRequeridas = c.calculo_uniones_totales_requeridas(btn_seleccionado, CInt(TextBox4.Text), Tipo_Ensayo_Seleccionado, -1, -1, seleccionar_zona)
            resumen = TodosUnionesTotalesRequeridas
        End If
        Dim tlp As New TableLayoutPanel With {.Name = "tlp_resumen_uniones", .Dock = DockStyle.Fill, .AutoScroll = True}
        For Each fila As DataRow In resumen.Rows
            ' A row lacking a material or a joint type cannot be turned into a filter button, so
            ' it gets no button.
            If IsDBNull(fila("material")) Or IsDBNull(fila("id_tipo_union")) Then Continue For
            tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
            Dim btn As New Button With {
                .Name = "btn_resumen_" & fila("material").ToString & "_" & fila("id_tipo_union").ToString,
                .Text = fila("nombre_union").ToString & ": " & fila("mostrar").ToString,
                .Tag = fila("material").ToString & "_" & fila("id_tipo_union").ToString,
                .Dock = DockStyle.Fill,
                .Margin = New Padding(1)
            }
            If CInt(fila("material")) = Tipo_Material_RU_Seleccionado And CInt(fila("id_tipo_union")) = Tipo_union_RU_Seleccionado Then btn.BackColor = Color.PaleGreen
            AddHandler btn.Click, AddressOf seleccionar_resumen_uniones
            tlp.Controls.Add(btn, 0, tlp.RowStyles.Count - 1)
        Next
        TableLayoutPanel7.Controls.Add(tlp, 0, 1)
    End Sub

    Private Sub seleccionar_resumen_uniones(sender As Button, e As EventArgs)
        ' A Tag of "3_12" gives material 3 and joint type 12.
        Dim material As Integer = CInt(sender.Tag.ToString.Split("_"c)(0))
        Dim tipo As Integer = CInt(sender.Tag.ToString.Split("_"c)(1))
        ' Clicking the button that is already selected sets both filters to -1, which removes the
        ' filter.
        If material = Tipo_Material_RU_Seleccionado And tipo = Tipo_union_RU_Seleccionado Then
            Tipo_Material_RU_Seleccionado = -1 : Tipo_union_RU_Seleccionado = -1
        Else
            Tipo_Material_RU_Seleccionado = material : Tipo_union_RU_Seleccionado = tipo
        End If
        ' The batch filter applies only while Ver_Remesa_en_Informe is 1; otherwise -1 shows all
        ' batches.
        Dim remesa As Integer = If(Ver_Remesa_en_Informe = 1, Id_Remesa_laboratorio, -1)
        ' tlp_resumen_uniones removes the panel that holds the clicked button. Deferring the work
        ' lets this Click handler finish before its own button is removed.
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             If seleccion_produccion_calidad = 1 Then
                                                 dibujar_TLP_uniones_produccion(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona)
                                             Else
                                                 dibujar_TLP_uniones(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona, remesa)
                                             End If
                                             tlp_resumen_uniones()
                                         End Sub))
    End Sub

    ''' <summary>
    ''' Click on a test cell of the END grid (columns 2-19 are test ids 1-18; the hidden column 18
    ''' places to the right holds "remesa#nombre#id_ensayo_union"). AccionesEND 0 marks or unmarks
    ''' the test as required (in the batch "requerido &lt;asunto&gt;"), 1 moves it into the selected
    ''' batch, 2 records the result of the selected report (or removes a result already recorded).
    ''' </summary>
    Private Sub añadir_evento_dgv_calidad(sender As Object, e As DataGridViewCellEventArgs)
        ' Clicks outside the test columns, such as the id and code columns 0 and 1 or the hidden
        ' columns, are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 2 Or e.ColumnIndex > 19 Then Exit Sub
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim fila As DataRowView = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        Dim id_union As Integer = CInt(fila("id_union"))
        ' The test id is the column index minus one: column 2 gives test 1 and column 19 gives
        ' test 18.
        Dim id_tipo_ensayo As Integer = e.ColumnIndex - 1
        ' The state is the cell text. "Requerido" and "Realizado" are the values the branches
        ' below test for.
        Dim estado As String = fila(e.ColumnIndex).ToString
        ' Each test column's data sit 18 columns to its right, so column 2 is paired with column
        ' 20. For example "12#x#57" splits into three parts, and the id used is 57.
        Dim datos As String() = fila(e.ColumnIndex + 18).ToString.Split("#"c)
        ' Any value that does not split into exactly three parts means the test has no data row
        ' yet, which is marked as -1.
        Dim id_datoremesa As Integer = If(datos.Length = 3, CInt(Val(datos(2))), -1)
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Select Case AccionesEND
            Case 0
                ' The batch is looked up by the name in Txt_Remesa_laboratorio and created when
                ' missing, so the first mark on a project also creates its batch.
                If id_datoremesa = -1 Then
                    Dim id_req As Integer = c.GetConsultaRemesa(Txt_Remesa_laboratorio)
                    ' The new batch is created with "#" in the two text fields and -1 as its last
                    ' argument.
                    If id_req = -1 Then id_req = ins.Añadir_Remesa_Calidad(Txt_Remesa_laboratorio, "#", "#", -1)
                    ins.Añadir_Datos_Remesa_Calidad("insert", id_req, CInt(TextBox4.Text), id_union, id_tipo_ensayo, -1)
                ElseIf estado = "Requerido" Then
                    ins.Quitar_Datos_Remesa_Calidad(id_datoremesa)
                End If
            Case 1
                ' 0 means no batch has been chosen yet; remesa_laboratorio sets the id when the
                ' batch combo changes.
                If Id_Remesa_laboratorio = 0 Then
                    MsgBox("Seleccione una remesa")
                    Exit Sub
                End If
                ' Only tests that already have a data row and are not yet done are moved into the
                ' selected batch.
                If id_datoremesa <> -1 And estado <> "Realizado" Then ins.Añadir_a_Remesa_Laboratorio(id_datoremesa, Id_Remesa_laboratorio)
            Case 2
                If Id_Informe_laboratorio = 0 Then
                    MsgBox("Seleccione un informe")
                    Exit Sub
                End If
                ' A test that was never marked or batched has nothing to record a result against,
                ' so the click does nothing.
                If id_datoremesa = -1 Then Exit Sub
                If estado = "Realizado" Then
                    If MsgBox("Va a eliminar un resultado de la base de datos, ¿es correcto?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Every recorded result of this test type for this joint is deleted, each
                        ' one together with the test's data row id.
                        For Each r As DataRow In c.DatosInformeporUnion(id_tipo_ensayo, id_union).Rows
                            ins.eliminar_ensayorealizado(CInt(r("id_resultado_ensayo")), id_datoremesa)
                        Next
                    End If
                Else
                    ' With resultado_aceptado_noac at 1 the result saved is 0 (not accepted),
                    ' otherwise 1. With resultado_provisional at 1, liberado is 0.
                    Dim resultado As Integer = If(resultado_aceptado_noac = 1, 0, 1)
                    Dim liberado As Integer = If(resultado_provisional = 1, 0, 1)
                    Dim revision As Integer = CInt(Val(c.GetUltimaRevision(CInt(TextBox4.Text)).Split("_"c)(0)))
                    ' The first part of the hidden cell is passed as a number, and any sector
                    ' value that is Nothing is replaced by "#".
                    ins.guardar_aceptado(id_tipo_ensayo, Id_Informe_laboratorio, id_union, c.numero_placas(id_union), revision, id_datoremesa, resultado, liberado,
                                         CInt(Val(datos(0))), If(sector, "#"), If(sector_inicio, "#"), If(sector_fin, "#"))
                    ' A rejected joint is repaired: it takes the next repetition code.
                    If resultado = 0 Then ins.GuardarCodigoRepeticion(id_union, c.GetCodigoRepeticion(id_union), Id_Informe_laboratorio)
                End If
        End Select

        ' The grid is rebuilt once this click has finished, not from inside its own event.
        Dim remesa As Integer = If(Ver_Remesa_en_Informe = 1, Id_Remesa_laboratorio, -1)
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             dibujar_TLP_uniones(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona, remesa)
                                             tlp_resumen_uniones()
                                         End Sub))
    End Sub

    Private Sub laboratorio(sender As Object, e As EventArgs)
        Dim cb As ComboBox = CType(sender, ComboBox)
        ' This skips the values a bound combo reports while its data source is being attached,
        ' before ValueMember takes effect, as well as an empty selection.
        If cb.SelectedValue Is Nothing OrElse TypeOf cb.SelectedValue Is DataRowView Then Exit Sub
        Id_laboratorio = CInt(cb.SelectedValue)
        Txt_laboratorio = cb.Text
    End Sub

    Private Sub remesa_laboratorio(sender As Object, e As EventArgs)
        Dim cb As ComboBox = CType(sender, ComboBox)
        If cb.SelectedValue Is Nothing OrElse TypeOf cb.SelectedValue Is DataRowView Then Exit Sub
        Id_Remesa_laboratorio = CInt(cb.SelectedValue)
        Txt_Remesa_laboratorio = cb.Text
        ' A change of batch redraws the grid only while the grid is filtered by batch; otherwise
        ' only the selection is stored.
        If Ver_Remesa_en_Informe = 1 Then
            dibujar_TLP_uniones(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona, Id_Remesa_laboratorio)
            tlp_resumen_uniones()
        End If
    End Sub

    Private Sub informe_laboratorio(sender As Object, e As EventArgs)
        Dim cb As ComboBox = CType(sender, ComboBox)
        If cb.SelectedValue Is Nothing OrElse TypeOf cb.SelectedValue Is DataRowView Then Exit Sub
        ' Only the selection is stored; the report is used the next time a test cell is clicked
        ' with AccionesEND 2.
        Id_Informe_laboratorio = CInt(cb.SelectedValue)
        Txt_Informe_laboratorio = cb.Text
    End Sub

    '******** PRODUCCION *****************************************

    Private Sub colada(sender As Object, e As EventArgs)
        Dim cb As ComboBox = CType(sender, ComboBox)
        If cb.SelectedValue Is Nothing OrElse TypeOf cb.SelectedValue Is DataRowView Then Exit Sub
        ' Id_colada is the record that document uploads and downloads use for process 7.
        Id_colada = CInt(cb.SelectedValue)
        Txt_colada = cb.Text
    End Sub

    ''' <summary>
    ''' Production grid of the drawing in TextBox4 (TLP9). A click on a joint row saves on it the
    ''' production values switched on in the production panel (pr_*), or deletes its production
    ''' when "Eliminar Producción" is on.
    ''' </summary>
    Private Sub dibujar_TLP_uniones_produccion(id_material As Integer, id_tipo_union As Integer, id_zona_trabajo As Integer)
        ' vaciar_zona releases frozen columns and removes whatever grid the quality or
        ' configuration views left in TLP9.
        vaciar_zona(TableLayoutPanel9)
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim tabla As DataTable = c.consulta_dgv_produccion(CInt(TextBox4.Text), id_material, id_tipo_union, id_zona_trabajo)
        Dim dgv As New DataGridView With {
            .Name = "dtg_isometrico_produccion",
            .Dock = DockStyle.Fill,
            .AllowUserToAddRows = False,
            .ReadOnly = True,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        }
        ' Binding through a BindingSource makes each row's DataBoundItem a DataRowView, which
        ' guardar_produccion_union reads by column name.
        dgv.DataSource = New BindingSource With {.DataSource = tabla}
        TableLayoutPanel9.Controls.Add(dgv, 0, 0)
        ' The grid spans both rows of TLP9 and takes the whole zone.
        TableLayoutPanel9.SetRowSpan(dgv, 2)
        ' The id columns stay in the data for the click handler but are hidden. The Contains check
        ' lets queries that lack some of these columns still load.
        For Each nombre As String In {"id_union", "id_tipo_union", "id_material", "id_zona_trabajo", "cod_repeticion", "orden1"}
            If dgv.Columns.Contains(nombre) Then dgv.Columns(nombre).Visible = False
        Next
        AddHandler dgv.CellClick, AddressOf guardar_produccion_union
    End Sub

    Private Sub guardar_produccion_union(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim fila As DataRowView = CType(CType(sender, DataGridView).Rows(e.RowIndex).DataBoundItem, DataRowView)
        Dim id_union As Integer = CInt(fila("id_union"))
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim ins As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' -1 means the joint has no production record yet, so an insert is made; any other value
        ' is the id of the record to update.
        Dim id_produccion As Integer = CInt(c.Comprobar_union_fabricada(id_union))
        ' A fabrication or welding date that is Nothing is saved as today in yyyy-MM-dd form.
        ' eliminarproduccion is passed through so the same call can delete the production instead.
        ins.Añadir_Datos_Produccion(If(id_produccion = -1, "insert", "update"), id_produccion, id_union, pr_tubero, pr_soldador1, pr_soldador2,
                                    If(fecha_fabricacion, Now.ToString("yyyy-MM-dd")), If(fecha_soldado, Now.ToString("yyyy-MM-dd")),
                                    pr_colada1, pr_colada2, pr_coladamaporte, pr_wps, eliminarproduccion)
        ' The grid being clicked is rebuilt, so the rebuild waits until this CellClick handler has
        ' returned.
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             dibujar_TLP_uniones_produccion(Tipo_Material_RU_Seleccionado, Tipo_union_RU_Seleccionado, seleccionar_zona)
                                             tlp_resumen_uniones()
                                         End Sub))
    End Sub

    ''' <summary>
    ''' Type-to-search in the employee combos: Enter selects the first item whose text contains
    ''' what was typed.
    ''' </summary>
    Private Sub ComboBox_KeyDown_buscar(sender As ComboBox, e As KeyEventArgs)
        ' Other keys pass through untouched, so normal typing still works.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim texto As String = sender.Text
        For i As Integer = 0 To sender.Items.Count - 1
            ' The match is a case-insensitive substring and the first match wins. For example,
            ' typing "sol" selects the first item containing "SOL" or "sol".
            If sender.GetItemText(sender.Items(i)).IndexOf(texto, StringComparison.OrdinalIgnoreCase) >= 0 Then
                sender.SelectedIndex = i
                Exit For
            End If
        Next
        ' The key is marked as handled whether or not an item matched; with no match the selection
        ' stays as it was.
        e.Handled = True
    End Sub

    '******** DOCUMENTOS (SFTP) *****************************************

    ''' <summary>
    ''' Up / Pdf / down buttons for the documents of one kind (gstpr_calidad_documentacion id):
    ''' 2 the selected NDT report, 7 the selected heat's certificate (model: HomologacionSoldador).
    ''' </summary>
    Private Function botonera_Pdf(id_tabla_documentacion As Integer) As TableLayoutPanel
        Dim tlp_pdf As New TableLayoutPanel With {.Name = "tlp_pdf"}
        ' Each button name carries the document kind after its first "_", for example "btnup_7".
        ' The handlers split on "_" to read it back.
        Dim btn_up As New Button With {
            .Name = "btnup_" & id_tabla_documentacion,
            .Text = "",
            .BackgroundImage = My.Resources.boton_up1,
            .BackgroundImageLayout = ImageLayout.Zoom,
            .Dock = DockStyle.Fill,
            .Margin = New Padding(1)
        }
        AddHandler btn_up.Click, AddressOf Button_SubirDocumentacion
        Dim btn_visor As New Button With {
            .Name = "btnvisor_" & id_tabla_documentacion,
            .Text = "Pdf",
            .Dock = DockStyle.Fill,
            .Margin = New Padding(1)
        }
        AddHandler btn_visor.Click, AddressOf visor_de_documentos
        Dim btn_down As New Button With {
            .Name = "btndown_" & id_tabla_documentacion,
            .Text = "",
            .BackgroundImage = My.Resources.boton_down,
            .BackgroundImageLayout = ImageLayout.Zoom,
            .Dock = DockStyle.Fill,
            .Margin = New Padding(1)
        }
        AddHandler btn_down.Click, AddressOf Button_DescargarDocumentacion
        ' The three buttons share the width in 33/34/33 percent columns.
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33))
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 34))
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33))
        tlp_pdf.Controls.Add(btn_up, 0, 0)
        tlp_pdf.Controls.Add(btn_visor, 1, 0)
        tlp_pdf.Controls.Add(btn_down, 2, 0)
        Return tlp_pdf
    End Function

    ''' <summary>The record a document belongs to: 1 the drawing, 2 the report, 7 the heat.</summary>
    Private Function id_registro_documento(proceso As Integer) As Integer
        Select Case proceso
            Case 1
                Return CInt(Val(TextBox4.Text))
            Case 2
                Return Id_Informe_laboratorio
            Case 7
                Return Id_colada
        End Select
        ' Any other kind returns 0, which the upload rejects as "no record selected".
        Return 0
    End Function

    Private Function cliente_sftp() As SftpClient
        Dim client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
        ' The returned client is already connected; callers wrap it in Using, so it is disposed
        ' when they finish.
        client.Connect()
        Return client
    End Function

    Private Sub Button_SubirDocumentacion(sender As Object, e As EventArgs)
        ' A button named "btnup_7" gives process 7, which means the heat certificate.
        Dim proceso As Integer = CInt(CType(sender, Control).Name.Split("_"c)(1))
        Dim ruta_fichero As Integer = id_registro_documento(proceso)
        If ruta_fichero <= 0 Then
            MsgBox("Seleccione el registro al que pertenece el documento")
            Exit Sub
        End If
        Dim consultas As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim tabla As String = "", id_fichero As Integer
        ' If several rows come back the last one wins. With no row, tabla stays "" and id_fichero
        ' stays 0.
        For Each Row As DataRow In consultas.DatosDocumentacion(proceso).Rows
            tabla = Row("tabla").ToString
            id_fichero = CInt(Row("id_tipo_fichero"))
        Next
        ' Cancelling the dialog leaves before anything is written to the database or the server.
        If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim sFileName As String = OpenFileDialog1.FileName
        Dim nombre_archivo As String = Path.GetFileNameWithoutExtension(sFileName)
        Dim extension As String = Path.GetExtension(sFileName).TrimStart("."c)
        Dim hash_doc As String
        ' The MD5 of the file content becomes 32 hex characters, because BitConverter's "AB-CD-…"
        ' form has its dashes removed. The same file yields the same hash wherever it is attached.
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create(), fs As FileStream = File.OpenRead(sFileName)
            hash_doc = BitConverter.ToString(md5.ComputeHash(fs)).Replace("-", String.Empty)
        End Using

        Dim conex As New Conexion
        ' The hash search returns -1 when no stored document has this content; otherwise it
        ' returns the id of the gestor row that holds it.
        Dim id_doc As Integer = consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, hash_doc, 0)
        If id_doc <> -1 Then
            ' Only Yes continues. No and Cancel close the connection and leave without changing
            ' anything.
            If MsgBox("El documento ya está subido, como adjunto de " & consultas.IdentificarRegistroporHash(id_doc) & ", ¿desea eliminarlo y asignarlo al registro actual?", MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                conex.cerrarConexion()
                Exit Sub
            End If
            ' The old attachment is marked as deleted by the current user. This runs before the
            ' transaction begins, so a later rollback does not undo it.
            conex.manipuladorDatos("UPDATE gstpr_gestor_documental SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_gestor_documentacion = " & id_doc)
        End If
        conex.mytrans = conex.conexion.BeginTransaction
        Try
            ' With "#" as the hash the search finds any current document of this record, which is
            ' then moved to history so only the new one stays current.
            If consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 0) <> -1 Then
                conex.manipuladorDatos("UPDATE gstpr_gestor_documental SET fecha_historico = Now() WHERE id_tabla = " & ruta_fichero & " AND id_elemento_general = " & proceso)
            End If
            Dim cmd As New MySqlConnector.MySqlCommand("INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, id_tipo_fichero, fh_upload, tam_bytes, hash) VALUES (@nombre, @ext, 3, @emp, @tipo, Now(), @tam, @hash)", conex.conexion, conex.mytrans)
            cmd.Parameters.AddWithValue("@nombre", nombre_archivo)
            cmd.Parameters.AddWithValue("@ext", extension)
            cmd.Parameters.AddWithValue("@emp", _auth_id)
            cmd.Parameters.AddWithValue("@tipo", id_fichero)
            cmd.Parameters.AddWithValue("@tam", New FileInfo(sFileName).Length)
            cmd.Parameters.AddWithValue("@hash", hash_doc)
            cmd.ExecuteNonQuery()
            ' The new uploads id names the remote file "<id>.<extension>", for example 57.pdf.
            ' descargar_documento later finds the file by that number.
            Dim ultimo_id As Long = conex.ultimo_id("uploads")
            Using client As SftpClient = cliente_sftp(), fs As New FileStream(sFileName, FileMode.Open, FileAccess.Read)
                client.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
                ' The SFTP transfer buffer is set to 4 KB.
                client.BufferSize = 4 * 1024
                client.UploadFile(fs, ultimo_id & "." & extension)
            End Using
            ' This links the upload to its record: tabla comes from DatosDocumentacion, id_tabla
            ' is the record id and id_elemento_general is the process.
            cmd = New MySqlConnector.MySqlCommand("INSERT INTO gstpr_gestor_documental (tabla, id_tabla, id_elemento_general, id_upload, hash_doc, empleado_crear, fecha_crear) VALUES (@tabla, @id_tabla, @proceso, @upload, @hash, @emp, Now())", conex.conexion, conex.mytrans)
            cmd.Parameters.AddWithValue("@tabla", tabla)
            cmd.Parameters.AddWithValue("@id_tabla", ruta_fichero)
            cmd.Parameters.AddWithValue("@proceso", proceso)
            cmd.Parameters.AddWithValue("@upload", ultimo_id)
            cmd.Parameters.AddWithValue("@hash", hash_doc)
            cmd.Parameters.AddWithValue("@emp", _auth_id)
            cmd.ExecuteNonQuery()
            ' The commit comes only after the history update, both inserts and the upload have
            ' succeeded; any exception before it rolls back the database changes inside the
            ' transaction.
            conex.mytrans.Commit()
            MsgBox("Documento subido")
        Catch ex As Exception
            conex.mytrans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The connection is closed on every path, whether the upload succeeded, failed or was
            ' rolled back.
            conex.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the current document of the record into C:\temporal\ as
    ''' "&lt;asunto&gt;_&lt;description&gt;.pdf" and returns that path, or Nothing when there is none.
    ''' </summary>
    Private Function descargar_documento(sender As Object) As String
        Dim proceso As Integer = CInt(CType(sender, Control).Name.Split("_"c)(1))
        Dim ruta_fichero As Integer = id_registro_documento(proceso)
        Dim consultas As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' With 1 as the last argument the search returns the upload id, which names the remote
        ' file. With 0, as on the next line, it returns the gestor row id that
        ' IdentificarRegistroporHash takes.
        Dim id_upload As Integer = consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 1)
        If id_upload = -1 Then Return Nothing
        Dim descripcion As String = consultas.IdentificarRegistroporHash(consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 0))
        ' Slashes in the asunto are replaced because they would be read as folders; "A/12" becomes
        ' "A_12_<description>.pdf". The extension is always .pdf.
        Dim destino As String = Path.Combine("C:\temporal\", asunto_.Replace("/", "_") & "_" & descripcion & ".pdf")
        Using client As SftpClient = cliente_sftp()
            For Each fichero As Renci.SshNet.Sftp.ISftpFile In client.ListDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
                ' Files are matched on the text before the first dot, so "57.pdf" matches upload
                ' 57. Directories are skipped.
                If Not fichero.IsDirectory AndAlso fichero.Name.Split("."c)(0) = id_upload.ToString Then
                    Using fs As Stream = File.Create(destino)
                        client.DownloadFile(fichero.FullName, fs)
                    End Using
                End If
            Next
        End Using
        Return destino
    End Function

    Private Sub visor_de_documentos(sender As Object, e As EventArgs)
        Dim ruta As String = descargar_documento(sender)
        If ruta Is Nothing Then
            MsgBox("No hay documento para mostrar")
            Exit Sub
        End If
        ' The viewer panel is uncollapsed before the document is shown, reversing the collapse
        ' done in quitar_objetos_de_uniones.
        SplitContainer30.Panel2Collapsed = False
        VisorPdf.MostrarEnPanel(SplitContainer30.Panel2, ruta)
    End Sub

    Private Sub Button_DescargarDocumentacion(sender As Object, e As EventArgs)
        Dim ruta As String = descargar_documento(sender)
        If ruta Is Nothing Then
            MsgBox("No hay documento para descargar")
        Else
            ' Only the file name is shown; the folder is the fixed one used in
            ' descargar_documento.
            MsgBox("Documento descargado: " & Path.GetFileName(ruta))
        End If
    End Sub

End Class
