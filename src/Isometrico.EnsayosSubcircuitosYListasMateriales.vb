' Code for the isometric form that works out test, assembly and welding dates for one union, lays
' out a batch's test results as check boxes, adds subcircuits, fills a grid for the chosen scope,
' and loads or creates material lists. Each routine opens the shared cnx connection if it is
' closed, runs its query, and closes it again. Query results go through MySqlDataAdapter into
' form-level tables such as tabla40, tabla48 and tabla51, which are then bound to controls.
' calculo_de_fechas returns nothing; it leaves its results in the form fields fecha_ensayo,
' fecha_armado and fecha_soldado for the caller to read.
Imports MySqlConnector
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the test rows of one union and keeps the earliest test date plus its assembly and
    ''' welding dates. A repeticion of -1 selects rows with no repetition code, and a tipo_ensayo of
    ''' 0 filters on type 100.
    ''' </summary>
    Public Sub calculo_de_fechas(union As Integer, repeticion As Integer, tipo_ensayo As Integer)
        Try
            Dim tipo, codigo_rep, consulta As String

            ' For example, calculo_de_fechas(5, -1, 0) filters on id_union 5, a null repetition
            ' and id_tipo_ensayo 100.
            If tipo_ensayo = 0 Then
                tipo = " AND dr.id_tipo_ensayo= " & 100
            Else
                tipo = " AND dr.id_tipo_ensayo= " & tipo_ensayo
            End If

            If Not cnx.isOpen() Then cnx.abrirConexion()
            ' The transaction is committed after the reads and rolled back in the Catch block.
            cnx.mytrans = cnx.conexion.BeginTransaction()

            ' Both IIf branches are plain strings, so evaluating both is harmless. A repeticion of
            ' 3 gives " AND dr.id_cod_repeticion= 3".
            codigo_rep = IIf(repeticion = -1, " AND ISNULL(dr.id_cod_repeticion)", " AND dr.id_cod_repeticion= " & repeticion)
            ' GROUP BY id_tipo_ensayo returns one row for each test type found for the union.
            consulta = "SELECT
dr.id_tipo_ensayo,
dr.id_cod_repeticion,
p.fecha_armado,
p.fecha_soldado,
r.fecha_ensayo
FROM gstpr_calidad_datos_remesa as dr
LEFT JOIN gstpr_calidad_remesas AS r ON r.id_remesa=dr.remesa
LEFT JOIN gstpr_iso_produccion AS p ON p.id_union=dr.id_union 
WHERE dr.id_union= " & union & codigo_rep & tipo & " GROUP BY dr.id_tipo_ensayo"

            Dim dataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
            tabla48.Clear()
            dataAdapter.Fill(tabla48)

            ' The 2050 start value is replaced by any earlier test date. It is kept when there
            ' are no rows or the batch has no test date yet.
            fecha_ensayo = "01/01/2050"
            For Each fila As Object In tabla48.Rows
                If Not IsDBNull(fila("fecha_ensayo")) AndAlso fila("fecha_ensayo") < fecha_ensayo Then
                    fecha_ensayo = fila("fecha_ensayo")
                End If
            Next

            ' Only the first row is read because the production dates are joined on id_union,
            ' which is fixed by the WHERE clause, so every row carries the same values. A null
            ' date, or no row at all, becomes 01/01/2000.
            fecha_armado = If(tabla48.Rows.Count = 0 OrElse IsDBNull(tabla48.Rows(0).Item("fecha_armado")), "01/01/2000", tabla48.Rows(0).Item("fecha_armado"))
            fecha_soldado = If(tabla48.Rows.Count = 0 OrElse IsDBNull(tabla48.Rows(0).Item("fecha_soldado")), "01/01/2000", tabla48.Rows(0).Item("fecha_soldado"))

            cnx.mytrans.Commit()
            cnx.cerrarConexion()
        Catch ex As Exception
            ' On a failure the date fields keep whatever was assigned before the exception, and
            ' the connection is not closed here.
            cnx.mytrans.Rollback()
        End Try
    End Sub

    Private Sub TabControl2_Click(sender As Object, e As EventArgs) Handles TabControl2.Click
        ' Marks the batch unions only when the control's TabIndex property is 0.
        If TabControl2.TabIndex = 0 Then
            marcar_uniones_remesa()
        End If
    End Sub

    ''' <summary>
    ''' Highlights the checked button among all radio buttons in GroupBox10 and resets the others.
    ''' activar_ubicacion is set to 1 so other code can see that a location was chosen.
    ''' </summary>
    Private Sub RadioButtonUbicacion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged, RadioButton8.CheckedChanged, RadioButton9.CheckedChanged
        For Each ctl As Control In GroupBox10.Controls
            If TypeOf ctl Is RadioButton Then
                Dim o As RadioButton = DirectCast(ctl, RadioButton)
                If o.Checked Then
                    o.BackColor = Color.Yellow
                Else
                    o.BackColor = Control.DefaultBackColor
                End If
            End If
        Next
        activar_ubicacion = 1
    End Sub

    ''' <summary>
    ''' Creates the subcircuit typed in ComboBox40 under the circuit chosen in ComboBox35 if the
    ''' name is new. It then reloads both subcircuit combos and selects the new id.
    ''' </summary>
    Private Sub Label146_Click(sender As Object, e As EventArgs) Handles Label146.Click
        Dim consulta As String
        ' When the name already exists, no insert runs, this stays at its default of 0, and 0 is
        ' what gets assigned to SelectedValue.
        Dim _id_subcircuito As Integer
        Dim subcircuito As String = ComboBox40.Text
        Dim circuito As Integer = ComboBox35.SelectedValue

        If ComboBox35.Text = "" Then
            MsgBox("Seleccione un circuito")
            Exit Sub
        End If
        If Not cnx.isOpen() Then cnx.abrirConexion()

        consulta = "SELECT id_subcircuito FROM gstpr_calidad_subcircuitos
WHERE subcircuito = '" & MySqlHelper.EscapeString(subcircuito) & "' AND id_circuito = " & circuito
        lect = cnx.consulta(consulta)
        ' HasRows is read before the connection is closed, because the reader depends on that
        ' connection.
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()

        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen() Then cnx.abrirConexion()

            Dim consulta_sub As String = "INSERT INTO gstpr_calidad_subcircuitos (subcircuito, id_circuito) VALUES ('" & MySqlHelper.EscapeString(subcircuito) & "', " & circuito & ")"
            cnx.manipuladorDatos(consulta_sub)

            ' The new id is read on the same open connection as the insert, before that connection
            ' is closed.
            _id_subcircuito = cnx.ultimo_id("gstpr_calidad_subcircuitos")
            cnx.cerrarConexion()
        End If
        ' Both combos are reloaded so the new subcircuit shows in each.
        cargar_subcircuito(ComboBox40, tabla49, circuito)
        cargar_subcircuito(ComboBox41, tabla49_1, circuito)

        ComboBox40.SelectedValue = _id_subcircuito
    End Sub

    Private Sub ComboBox38_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox38.SelectedIndexChanged
    End Sub

    Private Sub RB_isometrico_CheckedChanged(sender As Object, e As EventArgs) Handles RB_asunto.CheckedChanged, RB_circuito.CheckedChanged, RB_isometrico.CheckedChanged, RB_general.CheckedChanged
        ' The Text of the checked radio button picks the query. Every query aliases its columns as
        ' codigo and nombre, so the grid setup at the end works for any scope.
        Dim alcance = GroupBox19.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text
        Dim consulta As String

        If Not cnx.isOpen() Then cnx.abrirConexion()

        If alcance = "Isometrico" Then
            consulta = "SELECT id_isometrico AS codigo, cod_isometrico AS nombre FROM gstpr_iso_isometricos
WHERE id_asunto = " & ComboBox23.SelectedValue
        ElseIf alcance = "Circuito" Then
            consulta = "SELECT id_circuito AS codigo, numero_circuito AS nombre FROM gstpr_calidad_circuitos
WHERE id_asunto = " & ComboBox23.SelectedValue
        ElseIf alcance = "Asunto" Then
            consulta = "SELECT o.id_asunto AS codigo, a.asunto AS nombre FROM gstpr_prod_contrato_cliente AS o
LEFT JOIN asuntos AS a ON a.id_asunto=o.id_asunto
WHERE o.obra_generica = " & ComboBox30.SelectedValue
        ElseIf alcance = "Obra" Then
            consulta = "SELECT id_obra_generica AS codigo, obra_generica AS nombre FROM gstpr_prod_obra_generica"
        ElseIf alcance = "General" Then
            consulta = "SELECT o.id_asunto AS codigo, a.asunto AS nombre FROM gstpr_prod_contrato_cliente AS o
LEFT JOIN asuntos AS a ON a.id_asunto=o.id_asunto"
        End If

        Dim connectionString = cnx.conectionString
        Dim sqlDataAdapter As New MySqlDataAdapter
        Dim bindingsource As New BindingSource
        ' This adapter opens its own connection from the connection string instead of using
        ' cnx.conexion.
        sqlDataAdapter = New MySqlDataAdapter(consulta, connectionString)
        Dim commandBuilder As New MySqlCommandBuilder(sqlDataAdapter)
        Dim table As New DataTable
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        sqlDataAdapter.Fill(table)
        bindingsource.DataSource = table
        DataGridView2.DataSource = bindingsource
        cnx.cerrarConexion()

        ' codigo is hidden but stays in the bound table, so each row keeps its id.
        DataGridView2.Columns("codigo").Visible = False
        DataGridView2.Columns("nombre").Width = 200
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        actualizar_conceptos()
    End Sub

    ''' <summary>
    ''' Rebuilds Panel4 for the batch chosen in ComboBox22. It adds a blue label for each test, a
    ''' check box for each isometric under that test, and an indented check box for each union. Each
    ''' new control is placed 30 pixels below the previous one.
    ''' </summary>
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Panel4.VerticalScroll.Visible = True
        Panel4.Controls.Clear()

        Dim remesa As Integer
        Dim consulta As String
        Dim chec As CheckBox
        Dim datería As New ArrayList

        ' The names are collected first and removed afterwards, because removing controls while
        ' enumerating TabPage8.Controls would change the collection during the loop.
        For Each ctl1 As Control In TabPage8.Controls
            If TypeOf ctl1 Is GroupBox Then datería.Add(ctl1.Name)
        Next

        For Each buscar As Object In datería
            TabPage8.Controls.RemoveByKey(buscar)
        Next

        remesa = ComboBox22.SelectedValue
        If Not cnx.isOpen() Then cnx.abrirConexion()


        ' The loop below starts a new header each time orden, the isometric key or id_union
        ' differs from the previous row, so the query orders the rows by test, then isometric, then
        ' union.
        consulta = "SELECT dr.id_tipo_ensayo, m.material, te.orden, te.nombre_ensayo, i.id_isometrico, u.id_union, u.id_tipo_union, cr.cod_repeticion, i.cod_isometrico, u.cod_union, t.tipo_union, d.diametro_pulgadas, rr.cod_repeticion AS id_cod_repeticion, r.fecha_ensayo, dr.id_ensayo_union, r.id_remesa, d.placas FROM gstpr_calidad_datos_remesa AS dr
LEFT JOIN gstpr_calidad_remesas AS r ON r.id_remesa=dr.remesa
LEFT JOIN gstpr_iso_union AS u ON u.id_union=dr.id_union
LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
LEFT JOIN gstpr_calidad_tipos_ensayos AS te ON te.id_ensayo=dr.id_tipo_ensayo
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=rr.cod_repeticion
WHERE dr.remesa= " & remesa & " ORDER BY te.orden, i.id_isometrico, u.id_union"

        Dim dataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
        tabla40.Clear()
        dataAdapter.Fill(tabla40)

        Dim altura As Integer = 16
        Dim nensayo As Integer = -1
        Dim niso As Integer = -1
        Dim nunion As Integer = -1
        Dim nombre_ensayo As String
        Dim orden As Integer
        chec = New CheckBox

        For Each fila As Object In tabla40.Rows
            nombre_ensayo = fila("nombre_ensayo")
            orden = fila("orden")

            If orden <> nensayo Then
                Dim etiqueta_ensayo As New Label

                etiqueta_ensayo.Name = "ensayo_resultado_" & fila("orden")
                etiqueta_ensayo.Text = nombre_ensayo
                etiqueta_ensayo.Height = 20
                etiqueta_ensayo.BackColor = Color.Blue
                etiqueta_ensayo.ForeColor = Color.White
                etiqueta_ensayo.Location = New Point(16, altura)
                etiqueta_ensayo.Visible = True
                Panel4.Controls.Add(etiqueta_ensayo)

                altura = altura + 30
            End If

            ' The isometric id and orden are joined as text and then converted. For example, id 12
            ' and orden 3 give "123", or 123, so the same isometric under a new test still gets
            ' its own header.
            Dim niso2 As Integer = fila("id_isometrico") & fila("orden")

            If niso2 <> niso Then
                chec = New CheckBox

                chec.Name = "circckbox_" & fila("id_isometrico") & "_iso_Panel4"
                chec.Text = fila("cod_isometrico")
                chec.Height = 20
                chec.Width = 250
                chec.Location = New Point(16, altura)
                chec.Visible = True
                AddHandler chec.Click, AddressOf seleccionar_uniones_del_isometrico_panel4
                Panel4.Controls.Add(chec)

                altura = altura + 30
            End If

            Dim nunion2 As Integer = fila("id_union")

            ' A union box is added when the union changes, or when the same union appears under a
            ' new test. The three trackers are updated only inside this block.
            If nunion2 <> nunion Or (nunion2 = nunion And orden <> nensayo) Then

                chec = New CheckBox
                ' The name carries id_union, id_ensayo_union and id_isometrico, separated by
                ' underscores.
                chec.Name = "circckbox_" & fila("id_union") & "_union_" & fila("id_ensayo_union") & "_" & fila("id_isometrico")
                chec.Text = fila("tipo_union") & " - " & fila("cod_union") & fila("cod_repeticion") & " -Ø " & fila("diametro_pulgadas") & " - " & fila("material")
                chec.Height = 20
                chec.Width = 150
                chec.Location = New Point(46, altura)
                chec.Visible = True
                AddHandler chec.Click, AddressOf datos_union
                Panel4.Controls.Add(chec)

                altura = altura + 30

                nensayo = orden
                niso = niso2
                nunion = nunion2
            End If

        Next
        lect.Close()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Loads the material lists for the asunto chosen in ComboBox23 into the given combo. Clearing
    ''' tbl before Fill stops a reload from appending duplicate rows.
    ''' </summary>
    Private Sub cargar_listas_material(ByVal sender As ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then cnx.abrirConexion()
        Dim consulta As String = "SELECT id_lista_mat AS codigo, lista_materiales AS nombre FROM gstpr_prod_list_listademateriales WHERE id_asunto= " & ComboBox23.SelectedValue & " ORDER BY nombre"
        Dim dataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub
    ''' <summary>
    ''' Loads the client's materials as "code - description", sorted by that text, for the client in
    ''' id_cliente.
    ''' </summary>
    Private Sub cargar_materiales_lista(ByVal sender As ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then cnx.abrirConexion()
        Dim consulta As String = "SELECT id_material AS codigo, CONCAT(cod_material_cliente, ' - ', descripcion) AS nombre FROM gstpr_prod_list_material_cliente WHERE cliente= " & id_cliente & " ORDER BY nombre"
        Dim dataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub
    ''' <summary>
    ''' Works the same way as cargar_materiales_lista, but shows only the client's material code.
    ''' </summary>
    Private Sub cargar_materiales_lista_sin_descripcion(ByVal sender As ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then cnx.abrirConexion()
        Dim consulta As String = "SELECT id_material AS codigo, cod_material_cliente AS nombre FROM gstpr_prod_list_material_cliente WHERE cliente= " & id_cliente & " ORDER BY nombre"
        Dim dataAdapter = New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub
    ''' <summary>
    ''' Inserts a new material list named from ComboBox44 for the chosen isometric and asunto. A
    ''' value of -1 stands for a missing selection, and the method stops before the insert in that
    ''' case.
    ''' </summary>
    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Dim nombre As String = ComboBox44.Text
        Dim id_isometrico As Integer = IIf(IsNothing(ComboBox1.SelectedValue), -1, ComboBox1.SelectedValue)

        If id_isometrico = -1 Then
            MsgBox("No ha seleccionado ningún isometrico, seleccione uno")
            Exit Sub
        End If

        Dim asunto As Integer = IIf(IsNothing(ComboBox23.SelectedValue), -1, ComboBox23.SelectedValue)

        If asunto = -1 Then
            MsgBox("El asunto no existe, seleccione uno")
            Exit Sub
        End If

        Try
            If Not cnx.isOpen() Then
                cnx.abrirConexion()
            End If
            ' The short date string is parsed as day/month/year, so the stored date is correct
            ' only when the current culture writes dates in that order.
            Dim consulta As String = "INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_usuario, fecha_limite, id_asunto, fecha_creacion, id_isometrico) VALUES ('" & MySqlHelper.EscapeString(nombre) & "', " & _auth_id & ", STR_TO_DATE('" & DateTimePicker12.Value.ToShortDateString & "', '%d/%m/%Y'), " & asunto & ", Now(), " & id_isometrico & ")"
            cnx.manipuladorDatos(consulta)
            cnx.cerrarConexion()
            ' The list combo is reloaded so the new list can be chosen right away.
            cargar_listas_material(ComboBox44, tabla51)
            MsgBox("Se ha creado una nueva lista")
        Catch ex As Exception
            ' Err.Number and Err.Description come from the exception caught here.
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
    End Sub
End Class
