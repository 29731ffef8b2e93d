' Lets the user add new catalogue entries typed into the form's combo boxes, add new material
' batches, and draw the welds grid. Each add button works only in the mode given by
' btn_seleccionado. It sends the combo's text to an InsertNorlalorWeldingBook method, which
' returns the new id or -1. It then reloads the list from ConsultasNorlalorWeldingBook into a form
' field and back into the combo, and selects the new id. crear_colada follows the same pattern
' after a confirmation and finds its combos by name among the clicked button's siblings.
' dibujar_TLP_uniones replaces whatever sits in TableLayoutPanel9 with a new grid, whose
' formatting handler dgv_CellFormatting_calidad colours weld statuses and sets the column layout.
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the text typed in ComboBox6 as a new line only when btn_seleccionado is 1; in any other
    ''' mode the click does nothing. The list is reloaded whether or not NuevoLinea returned -1.
    ''' </summary>
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_linea As Integer = InsertNorlalor.NuevoLinea(ComboBox6.Text)

            todosLinea = ConsultasBBDD.GetLinea()
            ConsultasBBDD.cargar_combobox(ComboBox6, todosLinea)

            If pr_id_linea <> -1 Then
                ComboBox6.SelectedValue = pr_id_linea
            End If
        End If

    End Sub
    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_hoja As Integer = InsertNorlalor.NuevoHoja(ComboBox7.Text)

            todosHoja = ConsultasBBDD.GetHoja()
            ConsultasBBDD.cargar_combobox(ComboBox7, todosHoja)

            If pr_id_hoja <> -1 Then
                ComboBox7.SelectedValue = pr_id_hoja
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow for categories on ComboBox8; a result of -1 leaves whatever selection the reload
    ''' produced.
    ''' </summary>
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_categoria As Integer = InsertNorlalor.NuevoCategoria(ComboBox8.Text)

            todosCategoria = ConsultasBBDD.GetCategoria()

            ConsultasBBDD.cargar_combobox(ComboBox8, todosCategoria)
            If pr_id_categoria <> -1 Then
                ComboBox8.SelectedValue = pr_id_categoria
            End If
        End If
    End Sub
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_servicio As Integer = InsertNorlalor.NuevoServicio(ComboBox12.Text)

            todosServicio = ConsultasBBDD.GetServicio()
            ConsultasBBDD.cargar_combobox(ComboBox12, todosServicio)

            If pr_id_servicio <> -1 Then
                ComboBox12.SelectedValue = pr_id_servicio
            End If
        End If

    End Sub
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        ' The early exit has the same effect as the wrapped body in the other buttons: nothing
        ' happens unless btn_seleccionado is 1.
        If btn_seleccionado <> 1 Then Exit Sub
        Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

        Dim pr_id_material As Integer = InsertNorlalor.NuevoMaterial(ComboBox11.Text)

        todosMaterial = ConsultasBBDD.GetMaterial()
        ConsultasBBDD.cargar_combobox(ComboBox11, todosMaterial)

        If pr_id_material <> -1 Then
            ComboBox11.SelectedValue = pr_id_material
        End If
    End Sub
    ''' <summary>
    ''' ComboBox10 serves two modes: with btn_seleccionado 1 its text becomes a new specification,
    ''' with 2 it becomes a new piece type, and any other value does nothing.
    ''' </summary>
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_especificacion As Integer = InsertNorlalor.NuevoEspecificacion(ComboBox10.Text)

            todosEspecificacion = ConsultasBBDD.GetEspecificacion()
            ConsultasBBDD.cargar_combobox(ComboBox10, todosEspecificacion)

            If pr_id_especificacion <> -1 Then
                ComboBox10.SelectedValue = pr_id_especificacion
            End If
        ElseIf btn_seleccionado = 2 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_TipoPieza As Integer = InsertNorlalor.NuevoTipoPieza(ComboBox10.Text)

            ' In piece mode both piece lists are reloaded and rebound, to ComboBox10 and
            ' ComboBox11, but only ComboBox10 gets the new id selected.
            todosPiezas1 = ConsultasBBDD.GetPiezasMateriales1()
            todosPiezas2 = ConsultasBBDD.GetPiezasMateriales2()

            ConsultasBBDD.cargar_combobox(ComboBox10, todosPiezas1)
            ConsultasBBDD.cargar_combobox(ComboBox11, todosPiezas2)

            If pr_id_TipoPieza <> -1 Then
                ComboBox10.SelectedValue = pr_id_TipoPieza
            End If
        End If
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_tipoaislamiento As Integer = InsertNorlalor.NuevoTipoAislamiento(ComboBox1.Text)

            todosTipoAislamiento = ConsultasBBDD.GetTipoAislamiento()
            ConsultasBBDD.cargar_combobox(ComboBox1, todosTipoAislamiento)

            If pr_id_tipoaislamiento <> -1 Then
                ComboBox1.SelectedValue = pr_id_tipoaislamiento
            End If
        End If
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_EspesorAislamiento As Integer = InsertNorlalor.NuevoEspesorAislamiento(ComboBox9.Text)

            todosEspesorAislamiento = ConsultasBBDD.GetEspesorAislamiento()
            ConsultasBBDD.cargar_combobox(ComboBox9, todosEspesorAislamiento)

            If pr_id_EspesorAislamiento <> -1 Then
                ComboBox9.SelectedValue = pr_id_EspesorAislamiento
            End If
        End If
    End Sub
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        If btn_seleccionado = 1 Then
            Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
            Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)

            Dim pr_id_SecEjecucion As Integer = InsertNorlalor.NuevoSecEjecucion(ComboBox14.Text)

            todosSecEjecucion = ConsultasBBDD.GetSecEjecucion()
            ConsultasBBDD.cargar_combobox(ComboBox14, todosSecEjecucion)

            If pr_id_SecEjecucion <> -1 Then
                ComboBox14.SelectedValue = pr_id_SecEjecucion
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a new batch from the text in the first colada combo after the user confirms.
    ''' pr_coladamaporte decides the kind: 1 gives colada_maporte 1, a filler-material batch, and
    ''' any other value gives 0, materials to weld. Unlike the catalogue buttons it does not look at
    ''' btn_seleccionado.
    ''' </summary>
    Private Sub crear_colada(sender As Button, e As EventArgs)

        Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim InsertNorlalor = New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)


        Dim colada_maporte As Integer = 0
        If pr_coladamaporte = 1 Then
            colada_maporte = 1
        End If

        'En función del tipo de colada es coladmaporte 1 o 0 para saber si aviso de aporte o no
        If colada_maporte = 0 Then
            ' Any answer other than Yes, including Cancel or closing the box, jumps to the label
            ' at the end, so nothing is inserted or reloaded.
            If MsgBox("Va a crear una remesa de materiales para soldar, continuar?", MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                GoTo salir_sin_crear_colada

            End If

        Else
            If MsgBox("Va a crear una remesa de material de aporte, continuar?", MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                GoTo salir_sin_crear_colada

            End If
        End If
        'Carga los textos de cb_produccion_Colada en id_colada y se comprueba si hay texto o no.
        Dim cb_p_colada1 As ComboBox
        Dim cb_p_colada2 As ComboBox
        Dim cb_p_Coladamaporte As ComboBox

        ' Searches only the direct children of the clicked button's parent, by exact name. That
        ' container must hold cb_produccion_Colada1 and the combos the chosen kind rebinds,
        ' otherwise the variable is still Nothing when used below.
        For Each rep As Control In sender.Parent.Controls
            If TypeOf rep Is ComboBox Then
                Dim cb As ComboBox = CType(rep, ComboBox)
                If cb.Name = "cb_produccion_Colada1" Then

                    cb_p_colada1 = cb
                End If
                If cb.Name = "cb_produccion_Colada2" Then

                    cb_p_colada2 = cb
                End If
                If cb.Name = "cb_produccion_Coladamaporte" Then

                    cb_p_Coladamaporte = cb
                End If
            End If
        Next

        'Inserto la colada
        Dim pr_id_NuevaColada As Integer = InsertNorlalor.NuevoColada(cb_p_colada1.Text, colada_maporte)
        If pr_id_NuevaColada <> -1 Then 'Si el valor es -1 es que la colada no se ha creado
            ' A materials batch rebinds both colada combos from their separate queries and selects
            ' the new id in both; a filler batch changes only the maporte combo.
            If colada_maporte = 0 Then

                todosColadas1 = ConsultasBBDD.GetColadas1()
                todosColadas2 = ConsultasBBDD.GetColadas2()

                ConsultasBBDD.cargar_combobox(cb_p_colada1, todosColadas1)
                ConsultasBBDD.cargar_combobox(cb_p_colada2, todosColadas2)

                cb_p_colada1.SelectedValue = pr_id_NuevaColada
                cb_p_colada2.SelectedValue = pr_id_NuevaColada
            Else

                todosColadasMaporte = ConsultasBBDD.GetColadasMaporte()
                ConsultasBBDD.cargar_combobox(cb_p_Coladamaporte, todosColadasMaporte)
                cb_p_Coladamaporte.SelectedValue = pr_id_NuevaColada
            End If

            ' The confirmation message appears only when an id was returned; a -1 ends silently
            ' with no reload.
            MsgBox("la colada se ha añadido")
        End If
salir_sin_crear_colada:
    End Sub

    ''' <summary>
    ''' Rebuilds the weld grid for the given material, weld type, work zone and batch. TextBox4 must
    ''' hold an integer, because CInt throws on text it cannot convert, and that happens before
    ''' anything is removed from the panel.
    ''' </summary>
    Private Sub dibujar_TLP_uniones(id_material As Integer, id_tipo_union As Integer, id_zona_trabajo As Integer, remesa As Integer)
        Dim ConsultasBBDD = New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim pr_tablaUniones As New DataTable
        pr_tablaUniones = ConsultasBBDD.consulta_dgv_end(CInt(Me.TextBox4.Text), id_material, id_tipo_union, id_zona_trabajo, remesa)
        'Quitar los datagridviews del TLP 
        Dim i As Integer
        ' Walks backwards because each Remove shifts later controls down one index, so a forward
        ' loop would skip every other control. Grids get their columns cleared and are disposed;
        ' other controls are only taken off the panel.
        For i = TableLayoutPanel9.Controls.Count - 1 To 0 Step -1
            Dim ctrl = TableLayoutPanel9.Controls(i)
            If TypeOf ctrl Is DataGridView Then CType(ctrl, DataGridView).Columns.Clear()
            TableLayoutPanel9.Controls.Remove(ctrl)
            If TypeOf ctrl Is DataGridView Then ctrl.Dispose()
        Next
        'Creo el nuevo dgv para las uniones y lo configuro
        Dim dtg_uniones As New DataGridView
        dtg_uniones.DataSource = Nothing
        dtg_uniones.Columns.Clear()
        ' With AutoGenerateColumns off, only the columns added in the loop below appear, so the
        ' layout is decided entirely by column ordinals.
        dtg_uniones.AutoGenerateColumns = False
        dtg_uniones.Dock = DockStyle.Fill
        Dim oBindingSource_uniones = New BindingSource
        oBindingSource_uniones.DataSource = pr_tablaUniones

        dtg_uniones.Name = "dtg_isometrico_calidad"

        ' Placed in column 0, row 0 of the panel and spanning two rows.
        Me.TableLayoutPanel9.Controls.Add(dtg_uniones, 0, 0)
        TableLayoutPanel9.SetRowSpan(dtg_uniones, 2)

        With dtg_uniones

            ' Clicks go to añadir_evento_dgv_calidad, and formatting goes to
            ' dgv_CellFormatting_calidad, which relies on the column layout built here.
            AddHandler dtg_uniones.CellClick, AddressOf Me.añadir_evento_dgv_calidad

        End With
        AddHandler dtg_uniones.CellFormatting, AddressOf dgv_CellFormatting_calidad

        'Metodo para añadir columnas dentro del datagridview y bindingsource
        'Indicamos las columnas del dgv: las uniones como botones y el resto como columnas ocultas
        For Each columna As DataColumn In pr_tablaUniones.Columns
            ' Ordinals 0 to 19 become visible button columns showing the cell value, since
            ' UseColumnTextForButtonValue is False. From ordinal 2 they are flat, which lets the
            ' status back colour fill the button. Ordinals 20 and up are hidden but still bound,
            ' so values such as column 47 stay readable by the formatting handler.
            If columna.Ordinal < 20 Then
                Dim col_boton As New DataGridViewButtonColumn
                col_boton.HeaderText = columna.ColumnName
                col_boton.UseColumnTextForButtonValue = False
                col_boton.DataPropertyName = columna.ColumnName
                col_boton.Text = col_boton.Name.Split("_"c)(0)
                If columna.Ordinal > 1 Then
                    col_boton.FlatStyle = FlatStyle.Flat
                End If
                dtg_uniones.Columns.Add(col_boton)
            End If
            If columna.Ordinal >= 20 Then
                Dim col_oculta As New DataGridViewTextBoxColumn
                col_oculta.HeaderText = columna.ColumnName
                col_oculta.Visible = False
                col_oculta.DataPropertyName = columna.ColumnName
                dtg_uniones.Columns.Add(col_oculta)
            End If
        Next
        ' Bound once its columns exist: a grid bound before its columns are added keeps no rows.
        dtg_uniones.DataSource = oBindingSource_uniones
        ' Turns off the blank new-row line, so every grid row is a bound row from the table.
        dtg_uniones.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Colours status cells and sets the layout each time a cell is formatted. It expects the grid
    ''' from dibujar_TLP_uniones: at least 20 columns for the width loop and at least 48 for the
    ''' index-47 check.
    ''' </summary>
    Private Sub dgv_CellFormatting_calidad(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim sndr As DataGridView = CType(sender, DataGridView)
        Dim celda As DataGridViewCell
        celda = sndr(e.ColumnIndex, e.RowIndex)
        ' Only status columns 2 to 19 are coloured. Exact values are tested before the underscore
        ' test: Requerido gives pale goldenrod, a value like A_1 gives pale turquoise, and any
        ' other text falls through to pale violet red.
        If e.ColumnIndex > 1 And e.ColumnIndex < 20 Then
            If IsDBNull(celda.Value) Then
                celda.Style.BackColor = SystemColors.Control
            ElseIf celda.Value = "No Req" Then
                celda.Style.BackColor = SystemColors.Control
            ElseIf celda.Value = "Requerido" Then
                celda.Style.BackColor = Color.PaleGoldenrod
            ElseIf celda.Value = "Realizado" Then
                celda.Style.BackColor = Color.PaleGreen
            ElseIf celda.Value.ToString.Contains("_") Then
                celda.Style.BackColor = Color.PaleTurquoise
            Else
                celda.Style.BackColor = Color.PaleVioletRed

            End If
        End If
        ' Widths and frozen columns are reapplied on every formatting event, and the row pass
        ' below walks all rows each time, so this work repeats for each cell painted.
        sndr.Columns(0).Width = 150
        For i As Integer = 1 To 19
            sndr.Columns(i).Width = 75
        Next
        For Each row As DataGridViewRow In sndr.Rows
            ' A row whose column 47 reads Anulada gets a pale violet red default; AndAlso runs the
            ' null check first, so DBNull is never compared with the string. A cell's own Style
            ' takes precedence over the row default, so coloured status cells in such a row keep
            ' their colour.
            If Not IsDBNull(row.Cells(47).Value) AndAlso row.Cells(47).Value = "Anulada" Then
                row.DefaultCellStyle.BackColor = Color.PaleVioletRed
            End If
        Next
        ' Freezing the first two columns keeps them in view while the status columns scroll
        ' horizontally.
        sndr.Columns(0).Frozen = True
        sndr.Columns(1).Frozen = True

    End Sub


End Class
