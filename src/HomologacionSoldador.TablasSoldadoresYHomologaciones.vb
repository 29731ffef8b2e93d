Imports MySqlConnector

Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form

    Private Sub DtgSoldadores_todos()
        ' Primero, eliminar el DataGridView existente
        For i As Integer = SplitContainer8.Panel1.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = SplitContainer8.Panel1.Controls(i)
            If TypeOf ctrl Is DataGridView Then
                Dim existingDtg As DataGridView = CType(ctrl, DataGridView)
                RemoveHandler existingDtg.DataBindingComplete, AddressOf configurar_dtg
                SplitContainer8.Panel1.Controls.Remove(existingDtg)
                existingDtg.Dispose()
            End If
        Next
        ' Crear una instancia de la clase ConsultasHomologacionSoldador
        Dim consultas As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        ' The date chosen in DateTimePicker1, not today's date, is sent to the query as a
        ' yyyy-MM-dd string.
        Dim fecha_actual As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")

        ' Obtener los datos a través de la clase ConsultasHomologacionSoldador
        TodosEmpleados3 = consultas.GetEmpleados2Todos(-1, fecha_actual)

        ' Crear un nuevo DataGridView
        Dim dtg As New DataGridView()
        ' Hooked before DataSource is set, so column visibility is applied as soon as binding
        ' completes.
        AddHandler dtg.DataBindingComplete, AddressOf configurar_dtg

        ' Crear una nueva instancia de BindingSource
        Dim bindingSource As New BindingSource()
        bindingSource.DataSource = TodosEmpleados3

        ' Establecer el nombre y la fuente de datos del DataGridView
        dtg.Name = "dtg_Soldadores"
        dtg.DataSource = bindingSource
        ' The grid goes into the panel before the coloring loop below, which reads the rows that
        ' binding has created.
        SplitContainer8.Panel1.Controls.Add(dtg)
        ' The double-click reads Cells(0) of the clicked row, so this query's first column must be
        ' the employee code.
        AddHandler dtg.CellMouseDoubleClick, AddressOf Consulta_Homologaciones_Soldador

        dtg.Dock = DockStyle.Fill
        dtg.AllowUserToResizeColumns = True
        dtg.AllowUserToAddRows = True
        dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Coloreando las filas
        For Each row As DataGridViewRow In dtg.Rows
            row.DefaultCellStyle.BackColor = Color.PaleGreen
            ' Column 6 is read by position, not by name. Rows with no date in it keep PaleGreen,
            ' and so does the empty new row that AllowUserToAddRows adds.
            If IsDBNull(row.Cells.Item(6).Value) Or IsNothing(row.Cells.Item(6).Value) Then
                Continue For
            Else
                ' Coloreando las filas
                Dim dias_proximidad_alerta As Integer
                ' DateDiff counts whole days from today to the date. A date five days ahead gives
                ' 5, which turns the row OrangeRed. Today or any past date gives 0 or less, which
                ' turns it Red. Values above 20 keep PaleGreen.
                dias_proximidad_alerta = DateDiff("d", Now.Date, Date.Parse(row.Cells.Item(6).Value))
                ' Comprobar si el documento ha vencido o está próximo a vencer
                If dias_proximidad_alerta < 1 Then
                    row.DefaultCellStyle.BackColor = Color.Red
                    ' Documento vencido, poner en rojo
                ElseIf dias_proximidad_alerta = 1 Or dias_proximidad_alerta = 2 Or dias_proximidad_alerta = 3 Or dias_proximidad_alerta = 4 Or dias_proximidad_alerta = 5 Or dias_proximidad_alerta = 6 Or dias_proximidad_alerta = 7 Or dias_proximidad_alerta = 8 Or dias_proximidad_alerta = 9 Or dias_proximidad_alerta = 10 Then
                    row.DefaultCellStyle.BackColor = Color.OrangeRed
                    ' Documento próximo a vencer
                ElseIf dias_proximidad_alerta = 11 Or dias_proximidad_alerta = 12 Or dias_proximidad_alerta = 13 Or dias_proximidad_alerta = 14 Or dias_proximidad_alerta = 15 Or dias_proximidad_alerta = 16 Or dias_proximidad_alerta = 17 Or dias_proximidad_alerta = 18 Or dias_proximidad_alerta = 19 Or dias_proximidad_alerta = 20 Then
                    row.DefaultCellStyle.BackColor = Color.PaleGoldenrod
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs on every DataBindingComplete of the welder grid. Each named column must exist in the
    ''' bound table, because looking up a missing name returns Nothing and the Visible assignment
    ''' would then throw.
    ''' </summary>
    Private Sub configurar_dtg(sender As DataGridView, e As DataGridViewBindingCompleteEventArgs)
        sender.Columns("codigo").Visible = False
        sender.Columns("dni").Visible = False
        sender.Columns("estado_empleado").Visible = False
        sender.Columns("ordenar").Visible = False
        sender.Columns("nombre").Visible = True
        sender.Columns("cod_soldador").Visible = True
        sender.Columns("procedimiento").Visible = False
    End Sub
    ''' <summary>
    ''' Shows the Empleado table that Consulta_Homologaciones_Soldador loaded just before calling
    ''' this method. It replaces any grid already in SplitContainer8.Panel2 and uses the same color
    ''' bands as the welder grid.
    ''' </summary>
    Private Sub DtgHomologacionesCandidato()

        ' Primero, eliminar el DataGridView existente
        For i As Integer = SplitContainer8.Panel2.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = SplitContainer8.Panel2.Controls(i)
            If TypeOf ctrl Is DataGridView Then
                Dim existingDtg As DataGridView = CType(ctrl, DataGridView)
                RemoveHandler existingDtg.DataBindingComplete, AddressOf configurar_dtg_homologaciones_individuales
                SplitContainer8.Panel2.Controls.Remove(existingDtg)
                existingDtg.Dispose()
            End If
        Next

        ' Crear un nuevo DataGridView
        Dim dtg As New DataGridView()
        AddHandler dtg.DataBindingComplete, AddressOf configurar_dtg_homologaciones_individuales

        ' Crear una nueva instancia de BindingSource
        Dim bindingSource As New BindingSource()
        ' Empleado is a form field, not a new query, so this grid shows whatever the last
        ' double-click loaded.
        bindingSource.DataSource = Empleado

        ' Establecer el nombre y la fuente de datos del DataGridView
        dtg.Name = "dtg_HomologacionesSoldadores"
        dtg.DataSource = bindingSource

        ' Agregar el DataGridView al SplitContainer8.Panel2
        SplitContainer8.Panel2.Controls.Add(dtg)

        ' Configurar el DataGridView
        dtg.Dock = DockStyle.Fill
        dtg.AllowUserToResizeColumns = True
        dtg.AllowUserToAddRows = True
        dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Coloreando las filas
        For Each row As DataGridViewRow In dtg.Rows
            row.DefaultCellStyle.BackColor = Color.PaleGreen
            If IsDBNull(row.Cells.Item(6).Value) Or IsNothing(row.Cells.Item(6).Value) Then
                Continue For
            Else
                ' Coloreando las filas
                If Date.Parse(row.Cells.Item(6).Value) >= Now.Date.AddDays(11) And Date.Parse(row.Cells.Item(6).Value) <= Now.Date.AddDays(20) Then
                    row.DefaultCellStyle.BackColor = Color.PaleGoldenrod
                    ' La fecha está en el rango de 11-20 días, realizar las acciones correspondientes aquí
                ElseIf Date.Parse(row.Cells.Item(6).Value) >= Now.Date.AddDays(1) And Date.Parse(row.Cells.Item(6).Value) <= Now.Date.AddDays(10) Then
                    row.DefaultCellStyle.BackColor = Color.OrangeRed
                    ' La fecha está en el rango de 1-10 días, realizar las acciones correspondientes aquí
                ElseIf Date.Parse(row.Cells.Item(6).Value) <= Now Then
                    row.DefaultCellStyle.BackColor = Color.Red
                    ' La fecha ya ha pasado, realizar las acciones correspondientes aquí
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same rules as configurar_dtg, except that the procedimiento column is shown in this grid.
    ''' </summary>
    Private Sub configurar_dtg_homologaciones_individuales(sender As DataGridView, e As DataGridViewBindingCompleteEventArgs)
        sender.Columns("codigo").Visible = False
        sender.Columns("dni").Visible = False
        sender.Columns("estado_empleado").Visible = False
        sender.Columns("ordenar").Visible = False
        sender.Columns("nombre").Visible = True
        sender.Columns("cod_soldador").Visible = True
        sender.Columns("procedimiento").Visible = True
    End Sub
    ''' <summary>
    ''' Replaces the Panel1 grid with the people called to the process selected in ComboBox5. This
    ''' grid gets no row coloring.
    ''' </summary>
    Private Sub DtgCandidatosProcesoHomologacion()
        ' Primero, eliminar el DataGridView existente
        For i As Integer = SplitContainer8.Panel1.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = SplitContainer8.Panel1.Controls(i)
            If TypeOf ctrl Is DataGridView Then
                Dim existingDtg As DataGridView = CType(ctrl, DataGridView)
                RemoveHandler existingDtg.DataBindingComplete, AddressOf configurar_dtg

                SplitContainer8.Panel1.Controls.Remove(existingDtg)
                existingDtg.Dispose()
            End If
        Next

        ' Crear una instancia de la clase ConsultasHomologacionSoldador
        Dim consultas As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)

        ' Obtener los datos a través de la clase ConsultasHomologacionSoldador
        Dim id_proceso As String
        ' SelectedValue is converted to a String implicitly before it is passed to the filter
        ' query.
        id_proceso = ComboBox5.SelectedValue
        TodosconvocadosProcHomolog = consultas.FiltrarConvocadosProcesoHomologacion(id_proceso)

        ' Crear un nuevo DataGridView
        Dim dtg As New DataGridView()
        AddHandler dtg.DataBindingComplete, AddressOf configurar_dtg_Proceso

        ' Crear una nueva instancia de BindingSource
        Dim bindingSource As New BindingSource()
        bindingSource.DataSource = TodosconvocadosProcHomolog

        ' Establecer el nombre y la fuente de datos del DataGridView
        dtg.Name = "dtg_SoldadoresEnProceso"
        dtg.DataSource = bindingSource

        ' Agregar el DataGridView al SplitContainer8.Panel1
        SplitContainer8.Panel1.Controls.Add(dtg)
        ' Shares the double-click handler with the welder grid, so Cells(0) of this query's rows
        ' must also hold the employee code.
        AddHandler dtg.CellMouseDoubleClick, AddressOf Consulta_Homologaciones_Soldador

        ' Configurar el DataGridView
        dtg.Dock = DockStyle.Fill
        dtg.AllowUserToResizeColumns = True
        dtg.AllowUserToAddRows = True
        dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

    End Sub
    ''' <summary>
    ''' Column rules for the process grid: it hides id_homologacion and shows Resultado, and it does
    ''' not touch estado_empleado, ordenar or procedimiento.
    ''' </summary>
    Private Sub configurar_dtg_Proceso(sender As DataGridView, e As DataGridViewBindingCompleteEventArgs)
        sender.Columns("codigo").Visible = False
        sender.Columns("dni").Visible = False
        sender.Columns("id_homologacion").Visible = False
        sender.Columns("nombre").Visible = True
        sender.Columns("cod_soldador").Visible = True
        sender.Columns("Resultado").Visible = True
    End Sub
    Private Sub Consulta_Homologaciones_Soldador(sender As DataGridView, e As DataGridViewCellMouseEventArgs)
        ' A double-click on the column header gives a RowIndex of -1, so no data row is read.
        If e.RowIndex < 0 Then Return

        ' Clears the previous welder's details first, so that fields left out below stay empty
        ' instead of showing stale values.
        TextBox1.ResetText()
        TextBox2.ResetText()
        TextBox3.ResetText()
        TextBox4.ResetText()
        TextBox5.ResetText()
        TextBox6.ResetText()
        TextBox7.ResetText()
        TextBox14.ResetText()
        Button47.ResetText()

        Dim consultasHomologacionSoldador As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        sender.Rows(e.RowIndex).Selected = True


        Dim fechaSeleccionada As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        ' Cells(0) of the double-clicked row must hold the welder's employee code, in both the
        ' welder grid and the candidates grid.
        Dim cod_empleado As Integer = sender.Rows(e.RowIndex).Cells(0).Value
        ' Loads the homologations valid on the date chosen in DateTimePicker1. Each row supplies
        ' id_wps and id_homologacion to botonera_Pdf.
        TodosHomologacionesSoldador = consultasHomologacionSoldador.GetHomologacionSoldadores(cod_empleado, fechaSeleccionada)

        ' Eliminar el TableLayoutPanel anterior si existe
        For i As Integer = SplitContainer6.Panel1.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = SplitContainer6.Panel1.Controls(i)
            If TypeOf ctrl Is TableLayoutPanel Then
                SplitContainer6.Panel1.Controls.Remove(ctrl)
                ctrl.Dispose()
            End If
        Next

        Dim tlp_homologaciones As New TableLayoutPanel
        tlp_homologaciones.Name = "tlp_crear_uniones"
        tlp_homologaciones.Dock = DockStyle.Fill
        tlp_homologaciones.AutoScroll = True
        SplitContainer6.Panel1.Controls.Add(tlp_homologaciones)

        Dim panel_height As Integer
        Dim panel_width As Integer

        ' Height and Width are already integers. They pass through an implicit string conversion
        ' and are parsed back unchanged.
        panel_height = Integer.Parse(SplitContainer6.Panel1.Height)
        panel_width = Integer.Parse(SplitContainer6.Panel1.Width)
        ' Two strips fit in each row. Five homologations give Floor(2.5) + 1 = 3 rows, and four
        ' give 3 rows as well, one more than they fill.
        Dim filas_totales As Integer = Math.Floor(TodosHomologacionesSoldador.Rows.Count / 2) + 1

        ' Two equal fixed-width columns. A panel 804 pixels wide gives (804 - 4) / 2 = 400 pixels
        ' per column.
        tlp_homologaciones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (panel_width - 4) / 2))
        tlp_homologaciones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (panel_width - 4) / 2))

        Dim contador_fila As Integer = 0
        Dim contador_columna As Integer = 0


        ' The VerTodos_SoloAlta flag chooses which of the two employee queries fills Empleado for
        ' the clicked code.
        If VerTodos_SoloAlta = 1 Then
            ' Mostrar todos los empleados
            Empleado = consultasHomologacionSoldador.GetEmpleados2Todos(cod_empleado, fechaSeleccionada)
        Else
            'o solo los de alta
            Empleado = consultasHomologacionSoldador.GetEmpleados2(cod_empleado, fechaSeleccionada)

        End If

        ' If the query returns more than one row, the last row's values are the ones left in the
        ' text boxes.
        For Each row In Empleado.Rows
            ' Accede a los valores de las columnas específicas en la fila actual
            ' Realiza las operaciones necesarias con la fila
            TextBox1.Text = row("cod_soldador")
            ' The optional codes are copied only when they are not DBNull. Otherwise the box keeps
            ' the empty text set by ResetText above.
            If Not IsDBNull(row("cod_soldador_Portugal")) Then
                TextBox2.Text = row("cod_soldador_Portugal")
            End If

            TextBox3.Text = row("dni")
            If Not IsDBNull(row("cod_soldador_BP")) Then
                TextBox4.Text = row("cod_soldador_BP")
            End If
            TextBox5.Text = row("codigo")
            TextBox6.Text = ""
            TextBox7.Text = ""
            ' Shows the text after the first underscore, so "A_B" shows "B". A nombre with no
            ' underscore throws an index error here.
            TextBox14.Text = row("nombre").ToString().Split("_")(1)
            Button47.Text = row("estado_empleado")
        Next row


        For Each row In TodosHomologacionesSoldador.Rows

            ' Adds one row style per homologation. A panel 600 high with 3 rows gives (600 - 2*3)
            ' / 3 = 198 pixels per row.
            tlp_homologaciones.RowStyles.Add(New RowStyle(SizeType.Absolute, ((panel_height - (2 * filas_totales)) / filas_totales)))
            Dim botonera As New TableLayoutPanel

            ' 4 is passed as the documentation table id and becomes part of the names of the
            ' upload, view and download buttons.
            botonera = botonera_Pdf(4, row("id_wps"), row("id_homologacion"))
            botonera.Dock = DockStyle.Fill
            tlp_homologaciones.Controls.Add(botonera, contador_columna, contador_fila)

            ' Fills left to right, then moves down a row. The strips land at (0,0), (1,0), (0,1),
            ' (1,1) and so on.
            If contador_columna < 1 Then
                contador_columna += 1
            Else
                contador_columna = 0
                ' Si se alcanza el número máximo de columnas, cambiar a la siguiente fila

                If contador_fila < filas_totales Then
                    contador_fila += 1
                Else
                    contador_fila = 0
                    ' Si se alcanza el número máximo de filas, reiniciar el contador de fila
                End If
            End If
        Next row
        ' Must run after Empleado is assigned above, because that grid binds directly to the
        ' field.
        DtgHomologacionesCandidato()

    End Sub
    Function DTGSoldadoresCompatibles()


    End Function
    ''' <summary>
    ''' Builds one strip with four buttons for a homologation: the WPS procedure, upload, view PDF
    ''' and download.
    ''' </summary>
    Private Function botonera_Pdf(id_tabla_documentacion As Integer, id_wps As Integer, id_homologacion As Integer) As TableLayoutPanel
        Dim tlp_pdf As New TableLayoutPanel
        tlp_pdf.Name = "tlp_pdf"

        ' Botón con el procedimiento de la WPS
        Dim btn_procedimiento As New Button
        btn_procedimiento.Name = id_wps
        Dim consultasHomologacionSoldador As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        ' Overwrites the shared datoswpsfiltrosoldador field on every call, so after a full layout
        ' it holds the last strip's WPS.
        datoswpsfiltrosoldador = consultasHomologacionSoldador.GetConsultaWPS(id_wps)
        Dim btn_up As Button
        Dim btn_visor As Button
        Dim btn_down As Button
        ' The procedure button shows the procedimiento value of the last row returned. It stays
        ' blank if the WPS query returns no rows.
        For Each row In datoswpsfiltrosoldador.Rows
            btn_procedimiento.Text = row("procedimiento")
        Next row
        btn_procedimiento.TextAlign = ContentAlignment.MiddleCenter
        btn_procedimiento.Dock = DockStyle.Fill
        btn_procedimiento.Margin = New Padding(1)
        AddHandler btn_procedimiento.Click, AddressOf ver_wps_compatible

        ' Botón para subir documentación
        btn_up = New Button
        ' The name carries both ids, so table 4 and homologation 17 give "btnup_4_17". No other
        ' per-homologation data is set on these three buttons.
        btn_up.Name = "btnup_" & id_tabla_documentacion & "_" & id_homologacion
        btn_up.Text = ""
        btn_up.BackgroundImage = My.Resources.boton_up1
        btn_up.TextImageRelation = TextImageRelation.Overlay
        btn_up.BackgroundImageLayout = ImageLayout.Zoom
        btn_up.TextAlign = ContentAlignment.MiddleCenter
        btn_up.ImageAlign = ContentAlignment.MiddleCenter
        btn_up.FlatStyle = FlatStyle.Standard
        btn_up.Dock = DockStyle.Fill
        btn_up.Margin = New Padding(1)
        AddHandler btn_up.Click, AddressOf Button_SubirDocumentacion

        ' Botón para ver el documento
        btn_visor = New Button
        btn_visor.Name = "btnvisor_" & id_tabla_documentacion & "_" & id_homologacion
        btn_visor.Text = "Pdf"
        btn_visor.TextAlign = ContentAlignment.MiddleCenter
        btn_visor.Dock = DockStyle.Fill
        btn_visor.Margin = New Padding(1)
        AddHandler btn_visor.Click, AddressOf visor_de_documentos

        ' Botón para descargar documentación
        btn_down = New Button
        btn_down.Name = "btndown_" & id_tabla_documentacion & "_" & id_homologacion
        btn_down.Text = ""
        btn_down.BackgroundImage = My.Resources.boton_down
        btn_down.TextImageRelation = TextImageRelation.Overlay
        btn_down.BackgroundImageLayout = ImageLayout.Zoom
        btn_down.TextAlign = ContentAlignment.MiddleCenter
        btn_down.ImageAlign = ContentAlignment.MiddleCenter
        btn_down.FlatStyle = FlatStyle.Standard
        btn_down.Dock = DockStyle.Fill
        btn_down.Margin = New Padding(1)
        AddHandler btn_down.Click, AddressOf Button_DescargarDocumentacion

        ' The four column widths are 50, 15, 20 and 15 percent, which add up to the full width of
        ' the strip.
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tlp_pdf.Controls.Add(btn_procedimiento, 0, 0)
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 15))
        tlp_pdf.Controls.Add(btn_up, 1, 0)
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 20))
        tlp_pdf.Controls.Add(btn_visor, 2, 0)
        tlp_pdf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 15))
        tlp_pdf.Controls.Add(btn_down, 3, 0)
        Return tlp_pdf
    End Function

End Class
