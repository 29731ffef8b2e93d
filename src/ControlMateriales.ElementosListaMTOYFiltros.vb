' Adds an element to a materials list or to an MTO, and holds the mode, filter and selector
' handlers that set the shared form state the add reads. Button19 and Button20 set seleccion_MTO
' or seleccion_LISTA and swap the visible panels. The accept button then branches on those flags,
' validates the typed quantity, inch value and dates, and sends them to Materiales_Produccion
' along with estado_suministro, which the supply buttons set. After a save it reloads
' DataGridView23. Button100 rebuilds DataGridView22 over the materials catalogue with lookup-bound
' combo columns, and the isometric and spool combo boxes recompute equivalent inch totals through
' a new query object built from id_asunto, _auth_id and id_cliente.
Imports System.ComponentModel
Imports System.Reflection.Emit

Partial Public Class ControlMateriales
    Inherits System.Windows.Forms.Form

#Region "BOTON ACEPTAR"

    '----- al hacer click en el botom de aceptar tiene que leer si el seleccionado es MTO o es listas de materiales

    'los checkbox seleccionados
    '-----tiene que leer si esta seleccionada la opcion de lista de material o la opcion de MTO
    Private Sub Button106_Click(sender As Object, e As EventArgs) Handles Button106.Click

        ' The list flag is tested first, so if both flags were 1 the list path would win. If
        ' neither is 1, because no mode button has been clicked yet, the click does nothing.
        ' Button19 and Button20 always set the two flags to opposite values.
        If seleccion_LISTA = 1 Then
            añadir_elementos_lista()
        ElseIf seleccion_MTO = 1 Then
            añadir_elementos_MTO()
        End If

    End Sub

    ''' <summary>
    ''' Checks the form input for an element of the selected materials list and saves it. Each check
    ''' shows a message and returns before anything is saved, so the order of the checks decides
    ''' which message the user sees first.
    ''' </summary>
    Private Sub añadir_elementos_lista()

        Dim cantidad As Decimal

        If TextBox69.Text = "" Then
            ' Decimal.Parse(0) turns the number into the text "0" and parses it back, so an empty
            ' box gives 0 and the quantity check below rejects it.
            cantidad = Math.Round(Decimal.Parse(0), 2)

        Else
            ' Text that does not parse as a number in the current culture gives 0, which the
            ' quantity check further down rejects. Math.Round uses banker's rounding by default: 2.345
            ' becomes 2.34 and 2.355 becomes 2.36.
            If Decimal.TryParse(TextBox69.Text, cantidad) Then cantidad = Math.Round(cantidad, 2)

        End If

        Dim pulg_min As Decimal

        ' Non-numeric text in TextBox5 makes Decimal.Parse throw a FormatException here, before
        ' the Try block, so the error dialog further down does not handle it.
        If TextBox5.Text = "" Then
            pulg_min = Math.Round(Decimal.Parse(0), 2)

        Else
            ' Parsed with Decimal.Parse and rounded like the quantity; an empty box gives 0, and unlike the
            ' quantity, 0 is accepted here.
            pulg_min = Math.Round(Decimal.Parse(TextBox5.Text), 2)

        End If

        '-----aqui estan con la fecha_limite tiene que ser mayor que la fecha_de solicitud
        If fecha_limite_lista_seleccionada < DateAndTime.Now() Then
            ' On this path fecha_limite_lista_seleccionada is not set in this method. It is
            ' compared with the current date and time, not only the date, so a limit of 09:00
            ' today is rejected when it is now 10:00.
            MsgBox("La fecha limite tiene que ser mayor o igual que la fecha de solicitud")
            Exit Sub
        End If
        ' -1 means nothing is selected, both here for the list and below for
        ' id_material_base_datos.
        If id_lista_material_nivel1 = -1 Then
            MsgBox("Falta seleccionar lista de materiales")
            Exit Sub
        End If

        If id_material_base_datos = -1 Then
            MsgBox("Falta introducir material")
            Exit Sub
        End If
        ' This check catches both an empty box and unparsable text, since both leave cantidad at
        ' 0. A negative quantity passes.
        If cantidad = 0 Then
            MsgBox("Falta introducir cantidad")
            Exit Sub
        End If

        If DateTimePicker1.Text = "" Then
            MsgBox("seleccione una fecha")
            Exit Sub
        End If

        Dim id_colada As Integer
        If id_colada = -1 Then
            MsgBox("Falta introducir colada")
            Exit Sub
        End If
        Try


            ' A new query object is built on each add from the current job, user and client
            ' fields.
            Dim fabricacion As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)

            ' Arguments in order: list id, material id, rounded quantity, limit date, the supply
            ' state chosen with Button2 to Button6 (0 after Button2 or Ctrl+Q), colada id, and
            ' rounded inch value.
            fabricacion.GetanadirElementoLista(id_lista_material_nivel1, id_material_base_datos, cantidad, fecha_limite_lista_seleccionada, estado_suministro, id_colada, pulg_min)
            ' The grid is reloaded from storage so it shows the saved row as stored, rather than
            ' adding the row locally.
            rellenar_tabla_lista_materiales()
            MsgBox("Se ha añadido un nuevo elemento a la lista de material")
        Catch ex As Exception
            ' A failure in the constructor, the save or the reload lands here. The success message
            ' is then skipped and the exception text is shown under the application title.
            MessageBox.Show(ex.Message, My.Application.Info.Title,
                        MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try

    End Sub
    ''' <summary>
    ''' Follows the same steps as the list path, with two differences: the limit date is read from
    ''' DateTimePicker2 into the shared field before it is checked, and no list selection is
    ''' checked. The save still passes id_lista_material_nivel1.
    ''' </summary>
    Private Sub añadir_elementos_MTO()

        Dim cantidad As Decimal

        If TextBox69.Text = "" Then
            cantidad = Math.Round(Decimal.Parse(0), 2)

        Else
            If Decimal.TryParse(TextBox69.Text, cantidad) Then cantidad = Math.Round(cantidad, 2)

        End If

        Dim pulg_min As Decimal

        If TextBox5.Text = "" Then
            pulg_min = Math.Round(Decimal.Parse(0), 2)

        Else
            pulg_min = Math.Round(Decimal.Parse(TextBox5.Text), 2)

        End If

        '-----aqui estan con la fecha_limite tiene que ser mayor que la fecha_de solicitud
        fecha_limite_lista_seleccionada = (DateTimePicker2.Value)
        ' The picker value has already been written into fecha_limite_lista_seleccionada, so this
        ' add also changes the date the list path will use if the user switches mode afterwards.
        If fecha_limite_lista_seleccionada < DateAndTime.Now() Then
            MsgBox("La fecha limite tiene que ser mayor o igual que la fecha de solicitud")
            Exit Sub
        End If

        If id_material_base_datos = -1 Then
            MsgBox("Falta introducir material")
            Exit Sub
        End If
        If cantidad = 0 Then
            MsgBox("Falta introducir cantidad")
            Exit Sub
        End If

        If DateTimePicker1.Text = "" Then
            MsgBox("seleccione una fecha")
            Exit Sub
        End If

        Dim id_colada As Integer
        If id_colada = -1 Then
            MsgBox("Falta introducir colada")
            Exit Sub
        End If
        Try
            Dim fabricacion As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)

            ' Uses the same GetanadirElementoLista call and list reload as the list path, so
            ' elements added here are stored and shown through DataGridView23 as well.
            fabricacion.GetanadirElementoLista(id_lista_material_nivel1, id_material_base_datos, cantidad, fecha_limite_lista_seleccionada, estado_suministro, id_colada, pulg_min)
            rellenar_tabla_lista_materiales()
            MsgBox("Se ha añadido un nuevo elemento a la lista de material")
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title,
                       MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try

    End Sub

    Private Sub rellenar_tabla_lista_materiales()

        Dim ObjDt As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)

        todosRellenarListaMateriales = ObjDt.Get_rellenar_lista_materiales(id_lista_material_nivel1)

        bindingsource4.DataSource = todosRellenarListaMateriales
        DataGridView23.DataSource = bindingsource4

        ' The id column stays visible but read-only so the key cannot be edited in the grid, while
        ' id_material is hidden.
        DataGridView23.Columns("id_elementos_lista").Visible = True
        DataGridView23.Columns("id_elementos_lista").ReadOnly = True

        DataGridView23.Columns("id_material").Visible = False

        DataGridView23.Columns("Material").Width = 450
        DataGridView23.Columns("cantidad").Width = 100
        DataGridView23.Columns("colada").Width = 100
        DataGridView23.Columns("fecha_limite").Width = 100
        DataGridView23.Columns("Solicitado").Width = 100
        DataGridView23.Columns("Prevision_entrega").Width = 100
        DataGridView23.Columns("reclamado").Width = 100
        DataGridView23.Columns("Recepcionado").Width = 100
        DataGridView23.Columns("estado_fabricacion").Width = 100

        ' Every listed data column is read-only, which makes the grid display-only for these
        ' fields.
        DataGridView23.Columns("Material").ReadOnly = True
        DataGridView23.Columns("cantidad").ReadOnly = True
        DataGridView23.Columns("colada").ReadOnly = True
        DataGridView23.Columns("fecha_limite").ReadOnly = True
        DataGridView23.Columns("Solicitado").ReadOnly = True
        DataGridView23.Columns("Prevision_entrega").ReadOnly = True
        DataGridView23.Columns("reclamado").ReadOnly = True
        DataGridView23.Columns("Recepcionado").ReadOnly = True
        DataGridView23.Columns("estado_fabricacion").ReadOnly = True

        ' Stops the grid from showing a blank new-entry row at the bottom.
        DataGridView23.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' On each call, recolours every row of the grid, not just the cell being formatted. A row
    ''' turns pale red when column 4 is below column 3. It turns pale green when the two are equal
    ''' and column 10 holds non-empty text, or when column 4 is null and column 10 is non-empty.
    ''' Rows that match none of these keep their current colour. Example: 5 in column 4 and 10 in
    ''' column 3 give red; 10 and 10 with a date in column 10 give green.
    ''' </summary>
    Private Sub dgv_CellFormatting_estado_materiales(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)

        For Each row As DataGridViewRow In dgv.Rows

            ' Verificar si el valor en la columna es null
            If Not IsDBNull(row.Cells(4).Value) Then

                If row.Cells(4).Value < row.Cells(3).Value Then
                    row.DefaultCellStyle.BackColor = Color.PaleVioletRed

                ElseIf row.Cells(4).Value = row.Cells(3).Value AndAlso Not IsDBNull(row.Cells(10).Value) AndAlso row.Cells(10).Value <> "" Then
                    row.DefaultCellStyle.BackColor = Color.PaleGreen

                End If

            Else
                If Not IsDBNull(row.Cells(10).Value) AndAlso row.Cells(10).Value <> "" Then
                    'aplicamos que colo verde si cuando en la celda de "Recepcionado" lleva una fecha
                    row.DefaultCellStyle.BackColor = Color.PaleGreen
                End If

            End If

        Next
    End Sub

    ''' <summary>
    ''' Toggles bloqueo_acciones between 0 and 1 and shows a closed or an open padlock image to
    ''' match. Any other value is left as it is, and so is the image.
    ''' </summary>
    Private Sub Button108_Click(sender As Button, e As EventArgs) Handles Button108.Click

        If bloqueo_acciones = 0 Then
            bloqueo_acciones = 1
            sender.BackgroundImage = My.Resources.candado_cerrado


        ElseIf bloqueo_acciones = 1 Then
            bloqueo_acciones = 0
            sender.BackgroundImage = My.Resources.candado_abierto


        End If

    End Sub
    ''' <summary>
    ''' On each tick, puts Button108's background colour back to Transparent. The check avoids
    ''' reassigning the colour when it is already transparent.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If Button108.BackColor <> Color.Transparent Then
            Button108.BackColor = Color.Transparent

        End If
    End Sub
    Private Sub TextBox66_Enter(sender As Object, e As EventArgs) Handles TextBox66.Enter

        Dim fabricacion As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)

        todosproveedores = fabricacion.Getproveedores(id_asunto)
        fabricacion.Get_Listbox(TextBox66, todosproveedores)

    End Sub

#Region " RADIOBUTTON DESCRIPCION LISTAS "
#End Region
#Region "RADIOBUTTON Piping classes standart"
    Private Sub Button118_Click(sender As Object, e As EventArgs)
    End Sub
#End Region
#Region "BOTON MATERIALES"
    '--------------boton materiales-------------
#End Region
#Region "DATA GRID VIEW 22"
    ''' <summary>
    ''' Rebuilds DataGridView22 from scratch: it unbinds the grid, removes all columns and declares
    ''' each column below by hand.
    ''' </summary>
    Private Sub Button100_Click_1(sender As Object, e As EventArgs) Handles Button100.Click

        Dim ObjDt As New Materiales_Produccion(id_asunto, _auth_id, id_cliente)

        DataGridView22.DataSource = Nothing

        DataGridView22.Columns.Clear()
        ' With automatic columns off, only fields named by a column's DataPropertyName are shown;
        ' other fields from GetMateriales are not displayed.
        DataGridView22.AutoGenerateColumns = False

        '------------ definicion de los bingindsource----
        todosTipoMaterialesCliente = ObjDt.GetTipo_materialesCliente
        ' Each lookup list gets its own BindingSource, so the combo columns do not share a current
        ' position.
        Dim BindingSourceCliente As New BindingSource
        BindingSourceCliente.DataSource = todosTipoMaterialesCliente


        todosTipoUnion = ObjDt.GetTipoUnion
        Dim BindingSourceTipoUnion As New BindingSource
        BindingSourceTipoUnion.DataSource = todosTipoUnion


        todosDiametro = ObjDt.GetDiametro
        Dim BindingSourceDiametro As New BindingSource
        BindingSourceDiametro.DataSource = todosDiametro


        todosDiametro2 = ObjDt.GetDiametro2
        Dim BindingSourceDiametro2 As New BindingSource
        BindingSourceDiametro2.DataSource = todosDiametro2

        todosSchedule = ObjDt.GetSchedule
        Dim BindingSourceSchedule As New BindingSource
        BindingSourceSchedule.DataSource = todosSchedule

        todosRating = ObjDt.GetRating
        Dim BindingSourceRating As New BindingSource
        BindingSourceRating.DataSource = todosRating

        todosClasesMateriales = ObjDt.GetClasesMateriales
        Dim BindingSourceClasesMateriales As New BindingSource
        BindingSourceClasesMateriales.DataSource = todosClasesMateriales


        todosUnidadesMedida = ObjDt.GetUnidadesMedida
        Dim BindingSourceUnidadesmedidas As New BindingSource
        BindingSourceUnidadesmedidas.DataSource = todosUnidadesMedida

        '-----------------aqui empiezan las columnas-----

        Dim idMaterial As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        idMaterial.Name = "id_material"
        idMaterial.DataPropertyName = "id_material"
        idMaterial.Width = 50
        ' The column is hidden but still bound, so the material id can still be read from each
        ' row.
        idMaterial.Visible = False
        DataGridView22.Columns.Add(idMaterial)

        Dim Codcliente As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        Codcliente.Name = "Cod_cliente"
        Codcliente.DataPropertyName = "Cod_cliente"
        Codcliente.Width = 120
        Codcliente.Visible = True
        DataGridView22.Columns.Add(Codcliente)

        Dim Descripcion As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        Descripcion.Name = "Descripcion"
        Descripcion.DataPropertyName = "Descripcion"
        Descripcion.Width = 475
        Descripcion.Visible = True
        DataGridView22.Columns.Add(Descripcion)

        Dim cliente As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        cliente.Name = "Cliente"
        cliente.DataPropertyName = "Cliente"
        cliente.Width = 50
        cliente.Visible = False
        DataGridView22.Columns.Add(cliente)

        Dim MaterialSolvirel As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        MaterialSolvirel.Name = "Material_Solvirel"
        MaterialSolvirel.DataPropertyName = "Material_Solvirel"
        MaterialSolvirel.Width = 350
        MaterialSolvirel.ReadOnly = True
        DataGridView22.Columns.Add(MaterialSolvirel)

        Dim Tipo As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        Tipo.Name = "Tipo"
        Tipo.DataPropertyName = "Tipo"
        Tipo.AutoComplete = True
        ' A combo cell's value comes from its bound field and must match an entry of the
        ' ValueMember in its lookup list; any other value makes the grid raise its DataError
        ' event. Tipo uses "tipo" for both display and value, while most columns below store
        ' "codigo" and show "nombre".
        Tipo.DataSource = BindingSourceCliente
        Tipo.DisplayMember = "tipo"
        Tipo.ValueMember = "tipo"
        Tipo.Width = 100

        DataGridView22.Columns.Add(Tipo)

        Dim tipo_Union As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        tipo_Union.Name = "tipo_union"
        tipo_Union.DataPropertyName = "tipo_union"
        tipo_Union.AutoComplete = True
        tipo_Union.DataSource = BindingSourceTipoUnion
        tipo_Union.DisplayMember = "nombre"
        tipo_Union.ValueMember = "codigo"
        tipo_Union.Width = 75

        DataGridView22.Columns.Add(tipo_Union)

        Dim Diametro As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        Diametro.Name = "Diametro"
        Diametro.DataPropertyName = "Diametro"
        Diametro.AutoComplete = True
        Diametro.DataSource = BindingSourceDiametro
        Diametro.DisplayMember = "nombre"
        Diametro.ValueMember = "codigo"
        Diametro.Width = 75

        DataGridView22.Columns.Add(Diametro)

        Dim Diametro_menor As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        Diametro_menor.Name = "Diametro_menor"
        ' The data binding uses DataPropertyName, "Diametro_memor", whereas code that finds this
        ' column by name must use "Diametro_menor".
        Diametro_menor.DataPropertyName = "Diametro_memor"
        Diametro_menor.AutoComplete = True
        Diametro_menor.DataSource = BindingSourceDiametro2
        Diametro_menor.DisplayMember = "nombre"
        Diametro_menor.ValueMember = "codigo"
        Diametro_menor.Width = 75

        DataGridView22.Columns.Add(Diametro_menor)

        Dim schedule As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        schedule.Name = "Schedule"
        schedule.DataPropertyName = "Schedule"
        schedule.AutoComplete = True
        schedule.DataSource = BindingSourceSchedule
        schedule.DisplayMember = "nombre"
        schedule.ValueMember = "codigo"
        schedule.Width = 75

        DataGridView22.Columns.Add(schedule)

        Dim rating As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        rating.Name = "Rating"
        rating.DataPropertyName = "Rating"
        rating.AutoComplete = True
        rating.DataSource = BindingSourceRating
        rating.DisplayMember = "nombre"
        rating.ValueMember = "codigo"
        rating.Width = 75

        DataGridView22.Columns.Add(rating)

        Dim Material As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        Material.Name = "Material"
        Material.DataPropertyName = "Material"
        Material.AutoComplete = True
        Material.DataSource = BindingSourceClasesMateriales
        Material.DisplayMember = "nombre"
        Material.ValueMember = "codigo"
        Material.Width = 100

        DataGridView22.Columns.Add(Material)

        ' Standar is a plain text column with no lookup list.
        Dim Standar As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        Standar.Name = "Standar"
        Standar.DataPropertyName = "Standar"
        Standar.Width = 75

        DataGridView22.Columns.Add(Standar)

        Dim Unidad_medida As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        Unidad_medida.Name = "Unidad_medida"
        Unidad_medida.DataPropertyName = "Unidad_medida"
        Unidad_medida.AutoComplete = True
        Unidad_medida.DataSource = BindingSourceUnidadesmedidas
        Unidad_medida.DisplayMember = "tipo"
        Unidad_medida.ValueMember = "tipo"
        Unidad_medida.Width = 75

        DataGridView22.Columns.Add(Unidad_medida)


        ' The catalogue is bound only after all the columns exist, so its fields fill the declared
        ' columns and no new columns are generated.
        todoslistaMateriales = ObjDt.GetMateriales
        bindingsource1.DataSource = todoslistaMateriales


        DataGridView22.DataSource = bindingsource1


        ' The four button columns come after the 14 data columns, which take indices 0 to 13.
        ' DisplayIndex values 14 to 17 therefore place them at the right end in the order +, M, -,
        ' B. They have no bound field, and UseColumnTextForButtonValue shows the same Text on
        ' every row.
        Dim btnColumnAnadir As New DataGridViewButtonColumn()
        btnColumnAnadir.Name = "Añadir"
        btnColumnAnadir.HeaderText = "+"
        btnColumnAnadir.Text = "+"
        btnColumnAnadir.DisplayIndex = 14
        btnColumnAnadir.Width = 25
        btnColumnAnadir.Visible = True
        btnColumnAnadir.UseColumnTextForButtonValue = True
        btnColumnAnadir.DefaultCellStyle.BackColor = Color.Green
        DataGridView22.Columns.Add(btnColumnAnadir)

        Dim btnColumnModificar As New DataGridViewButtonColumn()
        btnColumnModificar.Name = "Modificar"
        btnColumnModificar.HeaderText = "M"
        btnColumnModificar.Text = "M"
        btnColumnModificar.DisplayIndex = 15
        btnColumnModificar.Width = 25
        btnColumnModificar.Visible = True
        btnColumnModificar.UseColumnTextForButtonValue = True
        btnColumnModificar.DefaultCellStyle.BackColor = Color.Yellow

        DataGridView22.Columns.Add(btnColumnModificar)

        Dim btnColumnEliminar As New DataGridViewButtonColumn()
        btnColumnEliminar.Name = "Eliminar"
        btnColumnEliminar.HeaderText = "-"
        btnColumnEliminar.Text = "-"
        btnColumnEliminar.DisplayIndex = 16
        btnColumnEliminar.Width = 25
        btnColumnEliminar.Visible = True
        btnColumnEliminar.UseColumnTextForButtonValue = True
        btnColumnEliminar.DefaultCellStyle.BackColor = Color.Red

        DataGridView22.Columns.Add(btnColumnEliminar)

        ' Unlike the other three button columns, this one gets no background colour.
        Dim btnColumnBloqueo_acciones As New DataGridViewButtonColumn()
        btnColumnBloqueo_acciones.Name = "bloquear"
        btnColumnBloqueo_acciones.HeaderText = "B"
        btnColumnBloqueo_acciones.Text = "B"
        btnColumnBloqueo_acciones.DisplayIndex = 17
        btnColumnBloqueo_acciones.Width = 25
        btnColumnBloqueo_acciones.Visible = True
        btnColumnBloqueo_acciones.UseColumnTextForButtonValue = True

        DataGridView22.Columns.Add(btnColumnBloqueo_acciones)

        DataGridView22.AllowUserToAddRows = False

    End Sub
#End Region

#Region "BOTONES SELECCION LISTAS O MTO"
    ''' <summary>
    ''' Switches to MTO mode: sets the flags the accept button reads, highlights this button and
    ''' resets Button20, fills the area with TableLayoutPanel4 and hides the list panels.
    ''' DataGridView23's columns are cleared so the previous mode's element columns do not remain.
    ''' </summary>
    Private Sub Button19_Click(sender As Button, e As EventArgs) Handles Button19.Click

        DataGridView23.Columns.Clear()
        sender.BackColor = Color.PaleGreen
        Button20.BackColor = SystemColors.Control
        seleccion_MTO = 1
        seleccion_LISTA = 0

        TableLayoutPanel4.Visible = True
        TableLayoutPanel4.Dock = DockStyle.Fill

        SplitContainer4.Visible = False
        SplitContainer4.Dock = DockStyle.None
        TableLayoutPanel2.Visible = False

    End Sub

    ''' <summary>
    ''' Mirror of Button19 for list mode: it sets the list flag and shows SplitContainer4 and
    ''' TableLayoutPanel2 in place of TableLayoutPanel4.
    ''' </summary>
    Private Sub Button20_Click(sender As Button, e As EventArgs) Handles Button20.Click

        DataGridView23.Columns.Clear()
        sender.BackColor = Color.PaleGreen
        Button19.BackColor = SystemColors.Control
        seleccion_MTO = 0
        seleccion_LISTA = 1
        TableLayoutPanel4.Visible = False
        TableLayoutPanel4.Dock = DockStyle.None
        SplitContainer4.Visible = True
        SplitContainer4.Dock = DockStyle.Fill
        TableLayoutPanel2.Visible = True

    End Sub

#End Region

#Region "BOTONES SELECCION LIMITE DE ENTREGA"
    ''' <summary>
    ''' Button2 to Button6 work as one choice group: the clicked button turns pale green and the
    ''' other four go back to the system colour. Button2 sets limite_entrega to 1 and
    ''' estado_suministro to 0. Button3 to Button6 set estado_suministro to 1, 2, 3 and 4 and set
    ''' limite_entrega to 0. estado_suministro is the supply state passed when an element is added.
    ''' </summary>
    Private Sub Button2_Click(sender As Button, e As EventArgs) Handles Button2.Click

        sender.BackColor = Color.PaleGreen

        Button3.BackColor = SystemColors.Control
        Button4.BackColor = SystemColors.Control
        Button5.BackColor = SystemColors.Control
        Button6.BackColor = SystemColors.Control
        '-----estos son los filtros de limite de fecha de entrega
        limite_entrega = 1
        estado_suministro = 0
    End Sub

    Private Sub Button3_Click(sender As Button, e As EventArgs) Handles Button3.Click

        sender.BackColor = Color.PaleGreen

        Button2.BackColor = SystemColors.Control
        Button4.BackColor = SystemColors.Control
        Button5.BackColor = SystemColors.Control
        Button6.BackColor = SystemColors.Control

        '----
        estado_suministro = 1
        limite_entrega = 0
    End Sub
    Private Sub Button4_Click(sender As Button, e As EventArgs) Handles Button4.Click

        sender.BackColor = Color.PaleGreen

        Button2.BackColor = SystemColors.Control
        Button3.BackColor = SystemColors.Control
        Button5.BackColor = SystemColors.Control
        Button6.BackColor = SystemColors.Control

        '----
        estado_suministro = 2
        limite_entrega = 0
    End Sub
    Private Sub Button5_Click(sender As Button, e As EventArgs) Handles Button5.Click

        sender.BackColor = Color.PaleGreen

        Button2.BackColor = SystemColors.Control
        Button3.BackColor = SystemColors.Control
        Button4.BackColor = SystemColors.Control
        Button6.BackColor = SystemColors.Control

        '----
        estado_suministro = 3
        limite_entrega = 0
    End Sub
    Private Sub Button6_Click(sender As Button, e As EventArgs) Handles Button6.Click

        sender.BackColor = Color.PaleGreen

        Button2.BackColor = SystemColors.Control
        Button3.BackColor = SystemColors.Control
        Button4.BackColor = SystemColors.Control
        Button5.BackColor = SystemColors.Control
        '----
        estado_suministro = 4
        limite_entrega = 0
    End Sub
#End Region
#Region "BOTONES SELECCION ESTADO DE FABRICACION"
    ''' <summary>
    ''' Button7 to Button9 form a second group, with dark grey as the unselected colour; they set
    ''' estado_fabricacion to 5, 6 and 7.
    ''' </summary>
    Private Sub Button7_Click(sender As Button, e As EventArgs) Handles Button7.Click

        sender.BackColor = Color.PaleGreen

        Button8.BackColor = Color.DarkGray
        Button9.BackColor = Color.DarkGray

        estado_fabricacion = 5

    End Sub

    Private Sub Button8_Click(sender As Button, e As EventArgs) Handles Button8.Click
        sender.BackColor = Color.PaleGreen

        Button7.BackColor = Color.DarkGray
        Button9.BackColor = Color.DarkGray

        estado_fabricacion = 6

    End Sub
    Private Sub Button9_Click(sender As Button, e As EventArgs) Handles Button9.Click
        sender.BackColor = Color.PaleGreen

        Button7.BackColor = Color.DarkGray
        Button8.BackColor = Color.DarkGray

        estado_fabricacion = 7

    End Sub

    ''' <summary>
    ''' Ctrl+Q, pressed while any of Button2 to Button9 has focus, clears both groups: their colours
    ''' reset and estado_suministro and estado_fabricacion go to 0. limite_entrega is left as it is,
    ''' so after Button2 it stays 1.
    ''' </summary>
    Private Sub quitar_seleccion_filtro_estado_fabricacion_suministro(sender As Button, e As KeyEventArgs) Handles _
    Button2.KeyDown,
    Button3.KeyDown,
    Button4.KeyDown,
    Button5.KeyDown,
    Button6.KeyDown,
    Button7.KeyDown,
    Button8.KeyDown,
    Button9.KeyDown

        If e.Control AndAlso e.KeyCode = Keys.Q Then
            'si pulsamos ctrl + q descellecionamos
            Button2.BackColor = SystemColors.Control
            Button3.BackColor = SystemColors.Control
            Button4.BackColor = SystemColors.Control
            Button5.BackColor = SystemColors.Control
            Button6.BackColor = SystemColors.Control
            '---------------
            estado_suministro = 0
            Button7.BackColor = Color.DarkGray
            Button8.BackColor = Color.DarkGray
            Button9.BackColor = Color.DarkGray
            estado_fabricacion = 0

        End If

    End Sub


#Region "combobox seleccion de isometrico y de spool del apartado materiales"
    ''' <summary>
    ''' Selecting an isometric reloads its spools into ComboBox3 and fills TextBox8 with the
    ''' equivalent inches computed for that isometric.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(_sender As Object, _e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' CInt of Nothing gives 0, so an empty selection sets idisometrico to 0.
        idisometrico = CInt(ComboBox1.SelectedValue)
        ComboBox3.ResetText()

        Dim obj As New ConsultasNorlalorWeldingBook(id_asunto, _auth_id, id_cliente, _obra_generica)

        TodosSpool = obj.GetSpool(idisometrico)

        ' Setting DataSource normally selects the first spool and can raise ComboBox3's
        ' SelectedIndexChanged, which fills TextBox9. idspool is read again after binding, giving
        ' the first spool's id, or 0 when the list is empty.
        ComboBox3.DataSource = TodosSpool
        ComboBox3.DisplayMember = "nombre"
        ComboBox3.ValueMember = "codigo"

        idspool = CInt(ComboBox3.SelectedValue)
        ' Removing the handler before adding it stops repeated isometric changes from stacking
        ' extra subscriptions, so the number of subscriptions stays as it was.
        RemoveHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged
        AddHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged

        '-----en el momento que se hace una seleccion de un isometrico hay que calcular el numero de puJL
        If Button22.Text = "PULG. Ø" Then

            ' Button22's caption picks the last argument: "PULG. Ø" passes 0 and any other caption
            ' passes 1. This call passes 0 with the isometric id and -1 for the spool, whereas
            ' ComboBox3 passes 1 with -1 and the spool id. The parsed decimal is written back as
            ' text in the current culture.
            TextBox8.Text = Decimal.Parse(obj.CalculoPulgEquivalentes(0, idisometrico, -1, 0))
        Else
            TextBox8.Text = Decimal.Parse(obj.CalculoPulgEquivalentes(0, idisometrico, -1, 1))

        End If



    End Sub

    ''' <summary>
    ''' Recomputes TextBox9 for the selected spool, using the same caption rule on Button22 as the
    ''' isometric handler.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(_sender As Object, _e As EventArgs) Handles ComboBox3.SelectedIndexChanged


        Dim obj As New ConsultasNorlalorWeldingBook(id_asunto, _auth_id, id_cliente, _obra_generica)

        '--------transformar el scpool en id y valor
        idspool = CInt(ComboBox3.SelectedValue)

        If Button22.Text = "PULG. Ø" Then

            TextBox9.Text = Decimal.Parse(obj.CalculoPulgEquivalentes(1, -1, idspool, 0))
        Else
            TextBox9.Text = Decimal.Parse(obj.CalculoPulgEquivalentes(1, -1, idspool, 1))

        End If

    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged

        ' CInt of Nothing gives 0, so an empty selection sets iddelegacion to 0.
        iddelegacion = CInt(ComboBox6.SelectedValue)

    End Sub

#End Region

#End Region

#End Region

End Class
