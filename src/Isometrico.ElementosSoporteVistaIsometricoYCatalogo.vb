Imports DataGridViewAutoFilter
Imports System.ComponentModel
Imports System.Net.Mail

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tears down whatever Panel28 holds, then lays out one block per support element: an image, a
    ''' type label, a definition box, and rows for units, weight and each variable. Every row is 23
    ''' px tall, with labels at x 165 and boxes at x 255. Control names join fields with "_", and
    ''' the weight pass at the end splits those names to find boxes again.
    ''' </summary>
    Private Sub pintar_elemento_en_formulario()
        ' Runs backwards because disposing a control also removes it from Panel28.Controls, and a
        ' forward index would then skip every other control.
        For i As Integer = Panel28.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = Panel28.Controls(i)
            ' The font is read before Dispose. Controls given no font of their own return the
            ' panel's shared font, which must survive.
            Dim fnt As Font = ctl.Font
            ' Image.FromFile keeps the source file locked until the image is disposed, so each
            ' redraw releases the previous images first.
            If TypeOf ctl Is PictureBox AndAlso DirectCast(ctl, PictureBox).Image IsNot Nothing Then
                DirectCast(ctl, PictureBox).Image.Dispose()
            End If
            ctl.Dispose()
            ' Each font created below is a separate instance per control, so only those are
            ' disposed here.
            If fnt IsNot Panel28.Font Then
                fnt.Dispose()
            End If
        Next
        Panel28.Controls.Clear()
        ' Element layout state: altura_px is the top of the current element, and
        ' pos_ancho_elemento is the fixed left margin that the label and box columns offset from.
        Dim altura_px As Integer = 10
        Dim pos_ancho_elemento As Integer = 15
        Dim ftsz As Double = 9.75
        Dim altura_pixel_dentro_elemento As Integer = 0
        Dim consultas_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)
        ' Both trackers start at 0, so a first row whose element or variable id is 0 would not
        ' open a block.
        Dim id_elemento_previo As Integer = 0
        Dim id_variable_previa As Integer = 0

        For Each row As Object In todosdatosfabricacion.Rows
            Dim id_soporte As Integer = row("id_soporte")
            Dim tipo_elemento As Integer = row("id_tipo")
            Dim id_elemento As String = row("id_elemento_soporte")
            ' The image path is looked up for every row, although it is only used when a new
            ' element starts.
            Dim imagen_soporte As String = consultas_soportes.Get_imagen_elemento(tipo_elemento)

            If row("id_elemento_soporte") <> id_elemento_previo Then
                ' altura_px is the top of the current element and altura_pixel_dentro_elemento is the next free line, 23 px
                ' apart. If the last element ran below altura_px, one blank line is left. For example, a
                ' first element at 10 with two variables ends with altura_pixel_dentro_elemento 125, so the next one
                ' starts at 148.
                If altura_px < altura_pixel_dentro_elemento Then
                    altura_px = altura_pixel_dentro_elemento + 23
                End If
                ' Each element is queued once as "id_tipo", for example "12_3", for the weight
                ' pass after the loop.
                If Not elemento_a_pesar.Contains(id_elemento & "_" & tipo_elemento) Then
                    elemento_a_pesar.Add(id_elemento & "_" & tipo_elemento)
                End If
                Dim NewpictureBox As New PictureBox()
                NewpictureBox.Name = id_elemento & "_PB_" & row("id_tipo") & "_imagen"
                NewpictureBox.Height = 120
                NewpictureBox.Width = 140
                NewpictureBox.Location = New System.Drawing.Point(pos_ancho_elemento, altura_px)
                NewpictureBox.Visible = True
                NewpictureBox.SizeMode = PictureBoxSizeMode.StretchImage
                ' Image.FromFile throws if the returned path does not name a readable image file.
                NewpictureBox.Image = Image.FromFile(imagen_soporte)
                AddHandler NewpictureBox.DoubleClick, AddressOf PictureBox_DoubleClick
                Panel28.Controls.Add(NewpictureBox)


                Dim NewLabel As New Label()
                NewLabel.Name = id_elemento & "_LB_" & row("id_tipo") & "_etiqueta"
                NewLabel.Height = 24
                NewLabel.Width = 90
                NewLabel.Location = New System.Drawing.Point(pos_ancho_elemento + 150, altura_px)
                NewLabel.Visible = True
                NewLabel.Text = row("tipo_elemento")
                Panel28.Controls.Add(NewLabel)

                Dim NewTextBox As New TextBox()
                ' Unlike the other boxes, this name carries id_prontuario in its third field.
                NewTextBox.Name = id_elemento & "_TB_" & row("id_prontuario") & "_elemento"
                NewTextBox.Height = 24
                NewTextBox.Width = 60
                NewTextBox.Location = New System.Drawing.Point(pos_ancho_elemento + 240, altura_px)
                NewTextBox.Visible = True
                NewTextBox.Enabled = False
                NewTextBox.Text = row("definicion")
                NewTextBox.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(NewTextBox)

                'unidades
                altura_pixel_dentro_elemento = altura_px + 23
                Dim LbUnds As New Label()
                LbUnds.Name = id_elemento & "_LB_0_unidades"
                LbUnds.Height = 24
                LbUnds.Width = 50
                LbUnds.Location = New System.Drawing.Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                LbUnds.Visible = True
                LbUnds.Text = "unidades"
                LbUnds.TextAlign = ContentAlignment.TopRight
                LbUnds.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                AddHandler LbUnds.DoubleClick, AddressOf TextBox_enabled
                Panel28.Controls.Add(LbUnds)

                Dim TbUnds As New TextBox()
                TbUnds.Name = id_elemento & "_TB_0_unidades"
                TbUnds.Height = 24
                TbUnds.Width = 60
                TbUnds.Location = New System.Drawing.Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                TbUnds.Visible = True
                ' N2 gives two decimals with group separators, which Decimal.TryParse still
                ' accepts in the later weight pass.
                TbUnds.Text = Format((row("unidades")), "N2")
                TbUnds.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                TbUnds.Enabled = False

                Panel28.Controls.Add(TbUnds)

                'Peso
                altura_pixel_dentro_elemento = altura_pixel_dentro_elemento + 23
                Dim LbPeso As New Label()
                LbPeso.Name = id_elemento & "_LB_0_peso_"
                LbPeso.Height = 24
                LbPeso.Width = 50
                LbPeso.Location = New System.Drawing.Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                LbPeso.Visible = True
                LbPeso.TextAlign = ContentAlignment.TopRight
                LbPeso.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                AddHandler LbPeso.DoubleClick, AddressOf TextBox_enabled
                LbPeso.Text = "Peso"
                Panel28.Controls.Add(LbPeso)

                Dim TbPeso As New TextBox()
                ' Split on "_", this name yields id, "TB", "0", "peso" and the raw peso value. The
                ' final loop matches on field 3 being "peso".
                TbPeso.Name = id_elemento & "_TB_0_peso_" & row("peso")
                TbPeso.Height = 24
                TbPeso.Width = 60
                TbPeso.Location = New System.Drawing.Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                TbPeso.Visible = True
                TbPeso.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                TbPeso.Enabled = False
                TbPeso.Text = Format((row("peso_pz")), "N2")
                Panel28.Controls.Add(TbPeso)

                id_elemento_previo = row("id_elemento_soporte")
                ' Resetting to 0 makes the first variable row of each element always draw, unless
                ' its id is 0.
                id_variable_previa = 0
                altura_pixel_dentro_elemento = altura_pixel_dentro_elemento + 23

            End If

            ' Only a change of id_variable from the row before draws a new pair.
            ' id_variable_previa is reset per element, so consecutive equal ids within one element draw once.
            If row("id_variable") <> id_variable_previa Then
                Dim NewTextBox As New Label()
                NewTextBox.Name = id_elemento & "_LB_" & row("id_variable") & "_" & row("nombre_variable")
                NewTextBox.Height = 24
                NewTextBox.Width = 50
                NewTextBox.Location = New System.Drawing.Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                NewTextBox.Visible = True
                NewTextBox.Text = row("nombre_variable")
                NewTextBox.TextAlign = ContentAlignment.TopRight
                AddHandler NewTextBox.DoubleClick, AddressOf TextBox_enabled
                NewTextBox.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(NewTextBox)

                Dim NewTextBox2 As New TextBox()
                NewTextBox2.Name = id_elemento & "_TB_" & row("id_variable") & "_" & row("nombre_variable")
                NewTextBox2.Height = 24
                NewTextBox2.Width = 60
                NewTextBox2.Location = New System.Drawing.Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                NewTextBox2.Visible = True
                NewTextBox2.Enabled = False

                ' The table carries one column per variable name. The box shows the cell of the
                ' column named by nombre_variable, and stays empty if no column has that name.
                For Each col As DataColumn In todosdatosfabricacion.Columns
                    If col.ColumnName = row("nombre_variable") Then
                        Dim celdaIndex As Integer = col.Ordinal
                        ' DBNull cells show as an empty string rather than failing the text
                        ' assignment.
                        NewTextBox2.Text = IIf(IsDBNull(row(celdaIndex)), "", row(celdaIndex))
                    End If
                Next

                ' The box starts disabled; edits are picked up when it loses focus.
                AddHandler NewTextBox2.LostFocus, AddressOf TextBox_Valor_Variable_Change
                NewTextBox2.Font = New Font(False, ftsz, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(NewTextBox2)
                altura_pixel_dentro_elemento += 23

                id_variable_previa = row("id_variable")

            End If


        Next

        ' Weight pass: for each queued element, any weight box whose text does not parse as
        ' Decimal gets the value from GetCalculoPeso.
        For Each y As Object In elemento_a_pesar
            ' For example, "12_3" gives element 12 and type 3.
            Dim id_element As Integer = y.ToString.Split("_")(0)
            Dim id_tipo_element As Integer = y.ToString.Split("_")(1)

            For Each xs As Control In Panel28.Controls
                If TypeOf xs Is TextBox Then
                    Dim control As TextBox = xs
                    ' Only TextBoxes are checked, so the "Peso" label, whose name also has "peso"
                    ' in field 3, is never overwritten.
                    If control.Name.Split("_")(0) = id_element And control.Name.Split("_")(3) = "peso" Then
                        Dim strValue As String = control.Text
                        Dim dec As Decimal = 0
                        Dim parseado = Decimal.TryParse(strValue, dec)
                        Dim esNumerico As Boolean = parseado

                        If Not esNumerico Then
                            control.Text = GetCalculoPeso(id_element, id_tipo_element)
                        End If
                    End If
                End If
            Next
        Next

        ' Emptied so the next redraw queues only the elements it draws.
        elemento_a_pesar.Clear()
    End Sub
    Private Sub DataGridView18_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView18.CellDoubleClick
        ' A header double-click has row index -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Column 0 of the clicked row supplies the isometric id passed to a new
        ' Panel_Nuevo_Isometrico.
        Dim idisometrico As Integer = DataGridView18.Rows(e.RowIndex).Cells(0).Value
        Dim abrirdatosproduccion As New Panel_Nuevo_Isometrico(_asunto, _auth_id, id_cliente)
        abrirdatosproduccion.rellenar_isometricosRev(idisometrico)
    End Sub
    Private Sub DataGridView19_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView19.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim idisometrico As Integer = DataGridView19.Rows(e.RowIndex).Cells(0).Value
        ' This grid also supplies the revision from column 1, and the panel is filled through the
        ' filtered variant.
        Dim idRev As Integer = DataGridView19.Rows(e.RowIndex).Cells(1).Value
        Dim abrirdatosproduccion As New Panel_Nuevo_Isometrico(_asunto, _auth_id, id_cliente)
        abrirdatosproduccion.rellenar_isometricosRevFiltros(idisometrico, idRev)
    End Sub
    Private Sub DataGridView19_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView19.KeyDown
        ' Escape hides the grid rather than closing the form.
        If e.KeyData = Keys.Escape Then
            DataGridView19.Visible = False
        End If
    End Sub
    Private Sub DataGridView21_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView21.KeyDown
        If e.KeyData = Keys.Escape Then
            DataGridView21.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the materials catalog grid from scratch. It loads lookup tables into the class
    ''' fields, defines every column by hand, then binds the material list through bindingsource1.
    ''' </summary>
    Private Sub Button100_Click(sender As Object, e As EventArgs) Handles Button100.Click
        Dim consult As New Materiales_Produccion(_asunto, _auth_id, id_cliente)
        ' The data source and columns are cleared first, so repeated clicks do not stack columns.
        ' With auto-generation off, only the columns defined below appear.
        DataGridView22.DataSource = Nothing
        DataGridView22.Columns.Clear()
        DataGridView22.AutoGenerateColumns = False

        ' Each lookup table is kept in a field and wrapped in its own BindingSource, which the
        ' matching combo column uses as its list.
        todosTipoMaterialesCliente = consult.GetTipo_materialesCliente()
        Dim BindingSource2 As New BindingSource()
        BindingSource2.DataSource = todosTipoMaterialesCliente
        todosTipoUnion = consult.GetTipoUnion()
        Dim BindingSource5 As New BindingSource()
        BindingSource5.DataSource = todosTipoUnion
        todosDiametro = consult.GetDiametro()
        Dim BindingSource6 As New BindingSource()
        BindingSource6.DataSource = todosDiametro
        todosSchedule = consult.GetSchedule()
        Dim BindingSource11 As New BindingSource()
        BindingSource11.DataSource = todosSchedule
        todosRating = consult.GetRating()
        Dim BindingSource12 As New BindingSource()
        BindingSource12.DataSource = todosRating
        todosClasesMateriales = consult.GetClasesMateriales()
        Dim BindingSource13 As New BindingSource()
        BindingSource13.DataSource = todosClasesMateriales
        todosUnidadesMedida = consult.GetUnidadesMedida()
        Dim BindingSource7 As New BindingSource()
        BindingSource7.DataSource = todosUnidadesMedida

        Dim celda1 As New DataGridViewTextBoxColumn()
        ' Hidden id column, kept so the row still carries id_material for later use.
        celda1.Name = "id_material"
        celda1.DataPropertyName = "id_material"
        celda1.Width = 50
        celda1.Visible = False
        DataGridView22.Columns.Add(celda1)

        Dim celda2 As New DataGridViewTextBoxColumn()
        celda2.Name = "Cod_cliente"
        celda2.DataPropertyName = "Cod_cliente"
        celda2.Width = 120
        celda2.Visible = True
        DataGridView22.Columns.Add(celda2)

        Dim celda3 As New DataGridViewTextBoxColumn()
        celda3.Name = "Descripcion"
        celda3.DataPropertyName = "Descripcion"
        celda3.Width = 475
        celda3.Visible = True
        DataGridView22.Columns.Add(celda3)

        Dim celda4 As New DataGridViewTextBoxColumn()
        celda4.Name = "Cliente"
        celda4.DataPropertyName = "Cliente"
        celda4.Width = 50
        celda4.Visible = False
        DataGridView22.Columns.Add(celda4)

        Dim celda5 As New DataGridViewTextBoxColumn()
        celda5.Name = "Material_Solvirel"
        celda5.DataPropertyName = "Material_Solvirel"
        celda5.Width = 350
        ' Read-only, so this column cannot be edited in the grid.
        celda5.ReadOnly = True
        DataGridView22.Columns.Add(celda5)

        ' A combo cell value missing from its lookup list raises the grid's DataError event.
        Dim Combo6 As New DataGridViewComboBoxColumn()
        Combo6.Name = "Tipo"
        Combo6.DataPropertyName = "Tipo"
        Combo6.AutoComplete = True
        Combo6.DataSource = BindingSource2
        Combo6.DisplayMember = "tipo"
        ' Tipo and Unidad_medida show and store the same "tipo" field. The other combos show
        ' nombre but store codigo.
        Combo6.ValueMember = "tipo"
        Combo6.Width = 100
        DataGridView22.Columns.Add(Combo6)

        Dim Combo9 As New DataGridViewComboBoxColumn()
        Combo9.Name = "tipo_union"
        Combo9.DataPropertyName = "tipo_union"
        Combo9.AutoComplete = True
        Combo9.DataSource = BindingSource5
        Combo9.DisplayMember = "nombre"
        Combo9.ValueMember = "codigo"
        Combo9.Width = 75
        DataGridView22.Columns.Add(Combo9)

        Dim Combo10 As New DataGridViewComboBoxColumn()
        Combo10.Name = "Diametro"
        Combo10.DataPropertyName = "Diametro"
        Combo10.AutoComplete = True
        Combo10.DataSource = BindingSource6
        Combo10.DisplayMember = "nombre"
        Combo10.ValueMember = "codigo"
        Combo10.Width = 75
        DataGridView22.Columns.Add(Combo10)

        Dim Combo14 As New DataGridViewComboBoxColumn()
        Combo14.Name = "Schedule"
        Combo14.DataPropertyName = "Schedule"
        Combo14.AutoComplete = True
        Combo14.DataSource = BindingSource11
        Combo14.DisplayMember = "nombre"
        Combo14.ValueMember = "codigo"
        Combo14.Width = 75
        DataGridView22.Columns.Add(Combo14)

        Dim Combo15 As New DataGridViewComboBoxColumn()
        Combo15.Name = "Rating"
        Combo15.DataPropertyName = "Rating"
        Combo15.AutoComplete = True
        Combo15.DataSource = BindingSource12
        Combo15.DisplayMember = "nombre"
        Combo15.ValueMember = "codigo"
        Combo15.Width = 75
        DataGridView22.Columns.Add(Combo15)

        Dim Combo16 As New DataGridViewComboBoxColumn()
        Combo16.Name = "Material"
        Combo16.DataPropertyName = "Material"
        Combo16.AutoComplete = True
        Combo16.DataSource = BindingSource13
        Combo16.DisplayMember = "nombre"
        Combo16.ValueMember = "codigo"
        Combo16.Width = 100
        DataGridView22.Columns.Add(Combo16)

        Dim celda11 As New DataGridViewTextBoxColumn()
        celda11.Name = "Standar"
        celda11.DataPropertyName = "Standar"
        celda11.Width = 75
        DataGridView22.Columns.Add(celda11)

        Dim Combo8 As New DataGridViewComboBoxColumn()
        Combo8.Name = "Unidad_medida"
        Combo8.DataPropertyName = "Unidad_medida"
        Combo8.AutoComplete = True
        Combo8.DataSource = BindingSource7
        Combo8.DisplayMember = "tipo"
        Combo8.ValueMember = "tipo"
        Combo8.Width = 75
        DataGridView22.Columns.Add(Combo8)

        'todosMateriales
        todoslistaMateriales = consult.GetMateriales()
        ' Binding happens after the typed columns exist, so each DataPropertyName maps onto the
        ' list's fields.
        bindingsource1.DataSource = todoslistaMateriales
        DataGridView22.DataSource = bindingsource1

        ' The 13 data columns take display indexes 0 to 12, so the four button columns set to 13
        ' through 16 sit at the right edge.
        Dim CeldaBotonAdd As New DataGridViewButtonColumn
        CeldaBotonAdd.Name = "Añadir"
        CeldaBotonAdd.HeaderText = "+"
        CeldaBotonAdd.Text = "+"
        CeldaBotonAdd.DisplayIndex = 13
        CeldaBotonAdd.Width = 25
        CeldaBotonAdd.Visible = True
        CeldaBotonAdd.UseColumnTextForButtonValue = True
        CeldaBotonAdd.DefaultCellStyle.BackColor = Color.Green
        DataGridView22.Columns.Add(CeldaBotonAdd)

        Dim CeldaBotonModificar As New DataGridViewButtonColumn
        CeldaBotonModificar.Name = "Modificar"
        CeldaBotonModificar.HeaderText = "M"
        CeldaBotonModificar.Text = "M"
        CeldaBotonModificar.DisplayIndex = 14
        CeldaBotonModificar.Width = 25
        CeldaBotonModificar.Visible = True
        CeldaBotonModificar.UseColumnTextForButtonValue = True
        CeldaBotonModificar.DefaultCellStyle.BackColor = Color.Yellow
        DataGridView22.Columns.Add(CeldaBotonModificar)

        Dim CeldaBotonEliminar As New DataGridViewButtonColumn
        CeldaBotonEliminar.Name = "Eliminar"
        CeldaBotonEliminar.HeaderText = "-"
        CeldaBotonEliminar.Text = "-"
        CeldaBotonEliminar.DisplayIndex = 15
        CeldaBotonEliminar.Width = 25
        CeldaBotonEliminar.Visible = True
        CeldaBotonEliminar.UseColumnTextForButtonValue = True
        CeldaBotonEliminar.DefaultCellStyle.BackColor = Color.Red
        DataGridView22.Columns.Add(CeldaBotonEliminar)


        Dim CeldaBotonBloquear As New DataGridViewButtonColumn
        CeldaBotonBloquear.Name = "bloquear"
        CeldaBotonBloquear.HeaderText = "B"
        CeldaBotonBloquear.Text = "B"
        CeldaBotonBloquear.DisplayIndex = 16
        CeldaBotonBloquear.Width = 25
        CeldaBotonBloquear.Visible = True
        CeldaBotonBloquear.UseColumnTextForButtonValue = True
        DataGridView22.Columns.Add(CeldaBotonBloquear)


        ' Hides the blank new-row line, so rows are only added through the grid's buttons.
        DataGridView22.AllowUserToAddRows = False

    End Sub
    ''' <summary>
    ''' Runs on every keystroke. bindingsource1 still holds the full list set by Button100, so each
    ''' filter starts from the unfiltered data, not the last result.
    ''' </summary>
    Private Sub TextBox63_TextChanged(sender As Object, e As EventArgs) Handles TextBox63.TextChanged
        Dim filtros_materiales As New Materiales_Produccion(_asunto, _auth_id, id_cliente)
        todoslistaMateriales = bindingsource1.DataSource
        DataGridView22.DataSource = filtros_materiales.GetFiltroDatagrid(todoslistaMateriales, TextBox63)
    End Sub
End Class
