' Reads lookup lists and pending timesheets from MySQL and draws one timesheet's employees and
' sub-matter/work-order pairs as generated controls in the table layout panels of the shared
' Cybenor form. Control flows from añadir_panel, which stacks one button per pending timesheet, to
' btt_click, which queries that timesheet's detail twice with different GROUP BY clauses, empties
' and trims the grids, then fills their cells. Every generated control gets a name that joins its
' ids, the grid name, a kind tag and its column and row, so later code can find its data by name.
' The generated buttons share tecla_pulsada: a click right after Shift opens a side panel, and any
' other click toggles the button's highlight colour.
Imports MySqlConnector
Imports DataGridViewAutoFilter
Imports System.Data.Common
''' <summary>
''' Loads lookup tables from MySQL into member DataTables and builds the timesheet grid controls on
''' Cybenor. Each Get method clears and refills the same member table, so a table returned earlier
''' shows the new rows after the next call.
''' </summary>
Public Class Consultas_Cybenor
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' Set from strings by the constructor; id_cliente is the filter GetImproductivo uses.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer
    Public id_obra_generica As Integer
    Private PartesPendientes As New DataTable
    Private DesglosePartesPendientes As New DataTable
    Private todossubasuntos As New DataTable
    Private todosnot As New DataTable
    Private todosempleados As New DataTable
    Private TodosAsuntos As New DataTable
    Private todostipoImproductivos As New DataTable
    Private todosIncidencias As New DataTable
    Private todosTNP As New DataTable
    ''' <summary>
    ''' Holds the KeyValue of the last key pressed on any generated button. One value is shared by
    ''' all buttons, and only the Shift branch of a click handler resets it to 0.
    ''' </summary>
    Private tecla_pulsada As Integer = 0

    ''' <summary>
    ''' CType turns each numeric string into an Integer, for example "12" into 12, and throws
    ''' InvalidCastException on text such as "" or "abc". No object is created in that case.
    ''' </summary>
    Public Sub New(ByVal asunto As String, ByVal _auth_id As String, ByVal id_cliente As String, ByVal obra_generica As String)
        Me.asunto = CType(asunto, Integer)
        Me._auth_id = _auth_id
        Me.id_cliente = CType(id_cliente, Integer)
        Me.id_obra_generica = CType(obra_generica, Integer)
    End Sub
    Public Function GetEmpleados() As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' The join keeps only each employee's contract with the latest f_alta. The WHERE keeps
        ' employees whose latest contract has no end date or ended within the last 90 days. An
        ' employee with no contract at all gets NULL hc columns and so is also kept. Each name
        ' reads "surname, first name_code", and the list is sorted by that text.
        Dim query As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
LEFT JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado AND hc.f_alta IN (SELECT max(f_alta) FROM historico_contratos WHERE cod_empleado = e.cod_empleado)
WHERE hc.f_baja IS NULL or hc.f_baja >DATE_SUB(now(),INTERVAL 90 DAY) ORDER BY nombre"
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        ' Fill appends rows, so without this Clear a second call would add the same rows again.
        ' The columns stay in place, so only the rows are renewed.
        todosempleados.Clear()
        command.Fill(todosempleados)
        c.cerrarConexion()
        Return todosempleados
    End Function
    Public Function GetSubasunto(ByVal id_asunto As Integer) As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' The id is joined into the SQL as integer text, so an asunto with no sub-matters gives an
        ' empty table rather than an error.
        Dim query As String = "SELECT nombre_subasunto AS nombre, id_subasunto AS codigo FROM subasuntos WHERE id_asunto= " & id_asunto
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        todossubasuntos.Clear()
        command.Fill(todossubasuntos)
        c.cerrarConexion()
        Return todossubasuntos
    End Function
    Public Function GetNot(ByVal id_asunto As Integer) As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' Skips soft-deleted work orders, those with fecha_eliminacion set, and lists the newest
        ' id first.
        Dim query As String = "SELECT n.id_not as codigo, n.n_ot as nombre FROM gstpr_prod_not AS n 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto = " & id_asunto & " ORDER BY n.id_not desc"
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        todosnot.Clear()
        command.Fill(todosnot)
        c.cerrarConexion()
        Return todosnot
    End Function
    Public Function GetAsuntos() As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' Keeps only matters whose book status is one of the three listed values.
        Dim query As String = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos WHERE 
estado_asunto_libro ='Abierto' or estado_asunto_libro ='Gastos Delegación' or estado_asunto_libro='Gastos Generales'"
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        TodosAsuntos.Clear()
        command.Fill(TodosAsuntos)
        c.cerrarConexion()
        Return TodosAsuntos
    End Function
    Public Function GetImproductivo() As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' Uses the id_cliente given to the constructor, not a parameter, so the list depends on
        ' how this object was built.
        Dim query As String = "SELECT id_cod_improductivo as codigo, definicion as nombre FROM gstpr_prod_codigo_improductivo WHERE id_cliente= " & id_cliente
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        todostipoImproductivos.Clear()
        command.Fill(todostipoImproductivos)
        c.cerrarConexion()
        Return todostipoImproductivos
    End Function
    Public Function Getincidencias() As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' Only tipo_hora rows with an id above 6 are listed.
        Dim query As String = "SELECT id_tipo_hora as codigo, tipo_hora as nombre FROM gstpr_prod_tipo_hora WHERE id_tipo_hora > 6 "
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        todosIncidencias.Clear()
        command.Fill(todosIncidencias)
        c.cerrarConexion()
        Return todosIncidencias
    End Function
    Public Function GetTNP(ByVal id_not As Integer) As DataTable
        Dim c As New Conexion

        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If

        ' Lists the valuations of one work order that are not soft-deleted.
        Dim query As String = "SELECT nombre AS nombre, id_valoracion AS codigo 
FROM gstpr_prod_valoraciones WHERE fecha_eliminacion IS NULL AND id_not= " & id_not
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.conexion)
        todosTNP.Clear()
        command.Fill(todosTNP)
        c.cerrarConexion()
        Return todosTNP
    End Function
    Public Function GetPartesPendientes(ByVal id_empleado As Integer) As DataTable
        Dim c As New Conexion
        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If
        Dim query As String
        ' Lists the timesheets awaiting this employee's approval, oldest date first, each labelled
        ' "date_responsible name". Under MySQL's CONCAT rules, a responsible with no matching
        ' employee row gives a NULL label.
        query = "SELECT p.id_prod_parte as codigo, p.responsable, CONCAT(p.fecha, '_', e.nombre_completo) as nombre FROM gstpr_prod_partes_horas as p 
LEFT JOIN empleados as e on e.cod_empleado = p.responsable 
WHERE p.empleado_conforma = " & id_empleado & " ORDER BY p.fecha"
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.Conexion)
        PartesPendientes.Clear()
        command.Fill(PartesPendientes)
        c.cerrarConexion()
        Return PartesPendientes
    End Function
    Public Function GetDesglosePartePendiente(ByVal id_parte As Integer, ByVal consulta As String) As DataTable
        ' The caller passes a column list, not a whole clause. "d.cod_empleado" gives one row per
        ' employee, and "" leaves the query ungrouped with one row per detail line.
        If (consulta <> "") Then
            consulta = " GROUP BY " & consulta
        End If
        Dim c As New Conexion
        If (Not c.isOpen()) Then
            c.abrirConexion()
        End If
        Dim query As String
        ' The LEFT JOINs keep a detail line even when its employee, sub-matter, matter or work
        ' order has no matching row; the missing fields come back NULL.
        query = "SELECT d.cod_empleado, d.id_subasunto, d.id_not, d.id_tipo_hora, d.normales, e.nombre_completo, CONCAT(a.asunto, '-', s.nombre_subasunto) as subasunto, n.not_nueva 
FROM gstpr_prod_datos_partes_horas as d 
LEFT JOIN empleados as e on e.cod_empleado=d.cod_empleado
LEFT JOIN subasuntos as s on s.id_subasunto = d.id_subasunto
LEFT JOIN asuntos as a on a.id_asunto = s.id_asunto
LEFT JOIN gstpr_prod_not as n on n.id_not = d.id_not 
WHERE d.id_prod_parte = " & id_parte & consulta
        Dim command As MySqlDataAdapter
        command = New MySqlDataAdapter(query, c.Conexion)
        DesglosePartesPendientes.Clear()
        command.Fill(DesglosePartesPendientes)
        c.cerrarConexion()
        Return DesglosePartesPendientes
    End Function
    Public Function añadir_panel(ByVal nombre_panel As String, ByVal cuenta As Integer, ByVal nombre_boton As String, ByVal spt_p As SplitterPanel)
        ' Each panel is 34 px high and stacked from 4 px down. For cuenta = 2 the top is 4 + 2 ×
        ' 34 = 72, directly under the second panel.
        Dim p_y As Integer = 4 + (cuenta * 34)
        Dim pnl As New Panel
        ' This name must parse as an Integer, because btt_click reads the button's parent name as
        ' the timesheet id.
        pnl.Name = nombre_panel
        pnl.Height = 34
        pnl.Width = 260
        pnl.BackColor = Color.Transparent
        pnl.Location = New Point(4, p_y)

        spt_p.Controls.Add(pnl)
        Me.añadir_boton_panel(nombre_boton, pnl)

    End Function
    Public Function añadir_boton_panel(ByVal boton As String, ByVal panel As Panel)
        Dim btn As New Button

        btn.Name = boton
        btn.Dock = DockStyle.Fill
        btn.Font = New Font(btn.Font, FontStyle.Bold)
        btn.ForeColor = Color.Black
        btn.Text = boton
        ' Every timesheet button goes to btt_click, which tells them apart only by the name of the
        ' parent panel.
        AddHandler btn.Click, AddressOf btt_click
        panel.Controls.Add(btn)

    End Function
    Private Sub btt_click(sender As Button, e As EventArgs)
        Dim tabla As DataTable
        ' One detail row per employee of the clicked timesheet, the id being read from the name
        ' the button's panel got in añadir_panel.
        tabla = Me.GetDesglosePartePendiente(CType(sender.Parent.Name, Integer), "d.cod_empleado")
        ' Controls are removed before the rows are trimmed, so the column-0 counts in
        ' añadir_fila_empleado start from this timesheet alone.
        Cybenor.TLP_nombres.Controls.Clear()
        Cybenor.TLP_observaciones.Controls.Clear()
        Me.eliminar_fila_empleado(Cybenor.TLP_nombres)
        Me.eliminar_fila_empleado(Cybenor.TLP_observaciones)
        Dim cont As Integer = 0
        Dim cont2 As Integer
        Dim cont3 As Integer
        For Each r In tabla.Rows
            ' The first twelve employees (cont 0 to 11) go straight into rows 0 to 11. From the
            ' thirteenth on, the row index is the number of column-0 controls already present.
            ' With twelve name buttons in place, añadir_fila_empleado returns 12, so the
            ' thirteenth employee lands in row 12.
            If cont <= 11 Then
                cont2 = cont
                cont3 = cont
                cont = cont + 1
            Else
                cont2 = Me.añadir_fila_empleado(Cybenor.TLP_nombres)
                ' Keeps the hours grid at the same row count as the names grid; its return value
                ' is not needed.
                Me.añadir_fila_empleado(Cybenor.TLP_horas)
                cont3 = Me.añadir_fila_empleado(Cybenor.TLP_observaciones)
            End If
            ' In the names grid, column 0 holds the employee button and columns 1 and 2 hold text
            ' boxes. The observations grid gets one text box per employee in its column 0.
            Me.añadir_button_TLP_nombres(r("cod_empleado"), r("nombre_completo"), "#", "#", Cybenor.TLP_nombres, 0, cont2)
            Me.añadir_textbox_TLP(r("cod_empleado"), r("nombre_completo"), "#", "#", Cybenor.TLP_nombres, 1, cont2)
            Me.añadir_textbox_TLP(r("cod_empleado"), r("nombre_completo"), "#", "#", Cybenor.TLP_nombres, 2, cont2)
            Me.añadir_textbox_TLP(r("cod_empleado"), r("nombre_completo"), "#", "#", Cybenor.TLP_observaciones, 0, cont3)
        Next
        'CELDA DEL SUBASUNTO Y NOT DE NUEVA TAREA
        Dim tabla2 As DataTable
        ' The same timesheet is queried again, grouped this time by sub-matter and work order, so
        ' there is one column per distinct pair.
        tabla2 = Me.GetDesglosePartePendiente(CType(sender.Parent.Name, Integer), "d.id_subasunto, d.id_not")

        Cybenor.TLP_subasuntos.Controls.Clear()

        ' Trimming back to 10 columns after clearing means the counter below can reuse columns 0
        ' to 9 for this timesheet.
        Me.eliminar_columna_subasunto(Cybenor.TLP_subasuntos)
        Dim cont_subasunto As Integer = 0
        Dim cont_subasunto2 As Integer

        For Each r In tabla2.Rows
            ' The first 10 sub-matter/work order pairs use existing columns 0 to 9, and later
            ' ones add a column. Row 0 shows the sub-matter and row 1 the work order.
            If cont_subasunto < 10 Then
                cont_subasunto2 = cont_subasunto
                cont_subasunto = cont_subasunto + 1
            Else
                cont_subasunto2 = Me.añadir_columna_subasunto(Cybenor.TLP_subasuntos)
            End If

            Me.añadir_button_TLP_subasuntos("#", "#", r("subasunto"), "#", Cybenor.TLP_subasuntos, cont_subasunto2, 0)
            ' Passing not_nueva as id_not makes añadir_button_TLP_subasuntos show the work order.
            ' Row 0 passes "#" there, so that row shows the sub-matter instead.
            Me.añadir_button_TLP_subasuntos("#", "#", "#", r("not_nueva"), Cybenor.TLP_subasuntos, cont_subasunto2, 1)

        Next

    End Sub
    ''' <summary>
    ''' Counts the controls in column 0 (the name buttons in TLP_nombres, the observation text boxes
    ''' in TLP_observaciones), one per filled row. A 45 px row is added only while fewer than 11
    ''' exist, and the count from before any row is added is returned.
    ''' </summary>
    Public Function añadir_fila_empleado(ByVal tlp As TableLayoutPanel) As Integer
        Dim x As Integer = 0
        For Each ctrl As Control In tlp.Controls
            If tlp.GetColumn(ctrl) = 0 Then
                x = x + 1
            End If
        Next
        If x < 11 Then
            tlp.Height = tlp.Height + 45
            tlp.RowCount = tlp.RowCount + 1
            tlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 45.0F))
        End If
        Return x
    End Function
    ''' <summary>
    ''' Always returns 10. It drops all row styles and trims the rows added for an earlier timesheet,
    ''' down to the 11 rows of the designer, while AutoScroll is off.
    ''' </summary>
    Public Function eliminar_fila_empleado(ByVal tlp As TableLayoutPanel) As Integer
        tlp.RowStyles.Clear()
        tlp.AutoScroll = False
        While tlp.RowCount > 11
            tlp.RowCount = tlp.RowCount - 1
        End While
        tlp.AutoScroll = True

        Return 10
    End Function
    ''' <summary>
    ''' Width is an Integer, so adding 87.4 rounds: a width of 500 becomes 587. The returned number
    ''' is the new column's index, the ColumnCount read before the change.
    ''' </summary>
    Public Function añadir_columna_subasunto(ByVal tlp As TableLayoutPanel) As Integer
        Dim no_col As Integer = tlp.ColumnCount
        tlp.Width = tlp.Width + 87.4
        tlp.ColumnCount = tlp.ColumnCount + 1
        tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 87.4F))
        Return no_col
    End Function
    ''' <summary>
    ''' Always returns 10. It drops all column styles and trims the columns added for an earlier
    ''' timesheet, down to the 10 columns of the designer, while AutoScroll is off.
    ''' </summary>
    Public Function eliminar_columna_subasunto(ByVal tlp As TableLayoutPanel) As Integer
        tlp.ColumnStyles.Clear()
        tlp.AutoScroll = False
        While tlp.ColumnCount > 10
            tlp.ColumnCount = tlp.ColumnCount - 1
        End While
        tlp.AutoScroll = True

        Return 10
    End Function

    Public Function añadir_panel_TLP(ByVal id_empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer)
        Dim descripcion_TLP As String = tlp.Name.ToString
        Dim pnl As New Panel
        With pnl
            ' The name joins the ids, the grid name, the tag PNL and the cell, so each cell's
            ' panel has its own name.
            .Name = id_empleado & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_PNL_" & columna & "_" & fila
            .Dock = DockStyle.Fill
        End With
        tlp.Controls.Add(pnl, columna, fila)
    End Function
    Public Function obtener_nombre_objeto_tlp(ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer) As String
        Dim nombre As String = "#"
        ' GetControlFromPosition returns Nothing for an empty cell, and then "#" comes back, the
        ' same placeholder the other builders use. The cell must hold a Button or be empty, since
        ' DirectCast throws on any other control.
        Dim obj As Button = DirectCast(tlp.GetControlFromPosition(columna, fila), Button)
        If Not IsNothing(obj) Then
            nombre = obj.Name
        End If
        Return nombre
    End Function

    Public Function añadir_button_TLP_nombres(ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer)
        Dim descripcion_TLP As String = tlp.Name.ToString
        Dim btn As New Button
        With btn
            ' For employee 17 at column 0, row 3 of TLP_nombres, the name is
            ' "17_<nombre>_#_#_TLP_nombres_BTT_0_3".
            .Name = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_BTT_" & columna & "_" & fila
            .Dock = DockStyle.Fill
            .Text = nombre
        End With
        AddHandler btn.Click, AddressOf btt_click4
        ' The KeyDown handler records the key so that the next Click can tell a Shift-click from a
        ' plain click.
        AddHandler btn.KeyDown, AddressOf tecla
        ' Cybenor.btn_nuevo_empleado ends up holding the last button created, because each call
        ' overwrites it.
        Cybenor.btn_nuevo_empleado = btn
        tlp.Controls.Add(btn, columna, fila)
    End Function
    Public Function añadir_label_TLP(ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer)
        Dim descripcion_TLP As String = tlp.Name.ToString
        Dim lbl As New Label
        With lbl
            ' This name has no nombre segment and uses the BTT tag, so it has one "_"-separated
            ' part fewer than a button's name.
            .Name = empleado & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_BTT_" & columna & "_" & fila
            .Dock = DockStyle.Fill
            .Text = nombre
        End With

        tlp.Controls.Add(lbl, columna, fila)
    End Function
    Public Function añadir_button_TLP_subasuntos(ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer)
        Dim descripcion_TLP As String = tlp.Name.ToString
        Dim btn As New Button
        With btn
            .Name = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_BTT_" & columna & "_" & fila
            .Dock = DockStyle.Fill
            ' "#" marks an absent work order. In that case the sub-matter text is shown, otherwise
            ' the work order.
            If id_not = "#" Then
                .Text = id_subasunto
            Else
                .Text = id_not
            End If

        End With
        AddHandler btn.Click, AddressOf btt_click3
        AddHandler btn.KeyDown, AddressOf tecla
        ' As with the name buttons, the form field keeps only the last sub-matter button built.
        Cybenor.btn_nuevo_subasunto_tipo = btn

        tlp.Controls.Add(btn, columna, fila)
    End Function
    Public Function añadir_textbox_TLP(ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer)
        Dim descripcion_TLP As String = tlp.Name.ToString
        Dim tb As New TextBox
        With tb
            .Name = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_TB_" & columna & "_" & fila
            .Dock = DockStyle.Fill
            .Multiline = True
            .Text = ""
        End With
        ' The form field is overwritten on each call, so it holds the most recent text box.
        Cybenor.tb_nuevo_empleado_Tipo = tb
        tlp.Controls.Add(tb, columna, fila)
    End Function
    Public Function añadir_combobox_TLP(ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer, ByVal dt As DataTable)
        Dim dt2 As New DataTable
        Dim descripcion_TLP As String = tlp.Name.ToString
        dt2.TableName = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_CB_" & columna & "_" & fila

        ' Each combo binds to its own copy. Refilling the member table in a later Get call
        ' therefore leaves the combo's rows alone, and combos built from the same table don't
        ' share a selection.
        dt2 = dt.Copy()

        Dim cb As New ComboBox
        With cb
            .Name = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_CB_" & columna & "_" & fila
            .Dock = DockStyle.Fill
            .DataSource = dt2
            ' The table must have nombre and codigo columns; every Get method except
            ' GetDesglosePartePendiente aliases its columns to these names.
            .DisplayMember = "nombre"
            .ValueMember = "codigo"
        End With
        tlp.Controls.Add(cb, columna, fila)
    End Function
    Private Sub btt_click2(sender As Button, e As EventArgs)
    End Sub
    Private Sub tecla(sender As Object, e As KeyEventArgs)
        ' KeyValue is the key code, so Shift gives Keys.ShiftKey, which is 16.
        tecla_pulsada = e.KeyValue
    End Sub
    Private Sub btt_click3(sender As Button, e As EventArgs)
        ' A Shift keypress on a sub-matter button just before this click opens Panel1 and clears
        ' the recorded key, so the following click acts as a plain click.
        If Me.tecla_pulsada = 16 Then
            Me.tecla_pulsada = 0
            Cybenor.Panel1.Visible = True
            Cybenor.Panel1.BringToFront()
        Else
            Cybenor.Panel1.Visible = False
            ' A plain click flips the highlight between the default Control colour and LightCoral.
            ' A button showing any other colour keeps it.
            If sender.BackColor = SystemColors.Control Then
                sender.BackColor = Color.LightCoral
                sender.ForeColor = SystemColors.ControlText

            ElseIf sender.BackColor = Color.LightCoral Then
                sender.BackColor = SystemColors.Control
                sender.ForeColor = SystemColors.ControlText
            End If
        End If
    End Sub
    Private Sub btt_click4(sender As Button, e As EventArgs)

        ' A Shift keypress opens Panel3, records this button on the form as the one being edited,
        ' sets opcion to 1 and asks the form to show its employee panel.
        If Me.tecla_pulsada = 16 Then
            Me.tecla_pulsada = 0
            Cybenor.Panel3.Visible = True
            Cybenor.Panel3.BringToFront()
            Cybenor.btn_nuevo_empleado = sender
            Cybenor.opcion = 1
            Cybenor.ver_panel_empleados()

        Else
            Cybenor.Panel3.Visible = False
            ' A plain click flips between the default colour and DeepSkyBlue, which stands apart
            ' from the LightCoral used on sub-matter buttons.
            If sender.BackColor = SystemColors.Control Then
                sender.BackColor = Color.DeepSkyBlue
                sender.ForeColor = SystemColors.ControlText

            ElseIf sender.BackColor = Color.DeepSkyBlue Then
                sender.BackColor = SystemColors.Control
                sender.ForeColor = SystemColors.ControlText
            End If
        End If
    End Sub
    Public Function cambiar_nombre_button(ByVal btn As Button, ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer) As String
        Dim descripcion_TLP As String = tlp.Name.ToString
        ' The name is rebuilt with the same pattern as añadir_button_TLP_nombres, so a button
        ' moved or given new ids still matches it. The new name is returned.
        btn.Name = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_BTT_" & columna & "_" & fila
        Return btn.Name
    End Function
    Public Function cambiar_nombre_textbox(ByVal tb As TextBox, ByVal empleado As String, ByVal nombre As String, ByVal id_subasunto As String, ByVal id_not As String, ByVal tlp As TableLayoutPanel, ByVal columna As Integer, ByVal fila As Integer) As String
        Dim descripcion_TLP As String = tlp.Name.ToString
        ' Same as cambiar_nombre_button, with the TB tag used by añadir_textbox_TLP.
        tb.Name = empleado & "_" & nombre & "_" & id_subasunto & "_" & id_not & "_" & descripcion_TLP & "_TB_" & columna & "_" & fila
        Return tb.Name
    End Function
    Public Function valor_varible(ByVal valor As Integer)
        ' Swaps 1 and 0 and returns any other value unchanged, for example 5 stays 5.
        If valor = 1 Then
            valor = 0
        ElseIf valor = 0 Then
            valor = 1
        End If
        Return valor
    End Function
End Class
