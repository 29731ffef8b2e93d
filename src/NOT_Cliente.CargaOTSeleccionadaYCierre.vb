' Loads the order selected in ComboBox5_1 into the form and handles tab changes and closing.
' actualizar_previsto_a_fin binds the forecast-to-finish lines to DataGridView2, sums their
' totals, fills the order's general fields and then calls establecer_orden, which writes the order
' number into TextBox1 and reselects the order. Typing a number in TextBox1 switches to that order
' within the same n_ot, and leaving ComboBox5_1 loads the highest one; both paths detach the
' TextChanged or LostFocus handlers around their own writes so one load does not start another.
' The third tab loads its valuation combos once, and closing refreshes and syncs the production
' form's order lists.
Imports MySqlConnector
Imports System.Globalization

Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    'FUNCION PARA ACTUALIZAR PREVISTO A FIN DE UNA ORDEN
    Public Sub actualizar_previsto_a_fin()
        'ABRIMOS CONEXION
        Dim cls1 As New Conexion
        ' Each method makes its own Conexion and opens it only if it is closed; every path, the
        ' Catch included, closes it again.
        If Not cls1.isOpen Then cls1.abrirConexion()
        Try
            'Esta orden sql me muestra los datos del previsto a fin de la NOT (descripcion, precio, cantidad, total) y me permite ordenarlo de diferentes maneras ;)
            Dim sql As String = "SELECT p.descripcion AS Descripcion, p.precio_unitario AS P_Unit, pf.cantidad as Cant, (pf.cantidad*p.precio_unitario) AS Total, pf.linea, pf.id_previsto_a_fin FROM gstpr_prod_previsto_a_fin AS pf
            LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=pf.linea
            WHERE pf.fecha_eliminacion IS NULL AND pf.id_not= " & ComboBox5_1.SelectedValue
            'DEFINIMOS LAS VARIABLES
            Dim cadenaConexion As String = cls1.conectionString
            Dim dataAdapter As New MySqlDataAdapter()
            Dim bindingSource As New BindingSource()
            Dim commandBuilder As MySqlCommandBuilder
            ' The adapter gets the connection string rather than cls1's open connection, so Fill
            ' opens and closes a connection of its own and cls1 can be closed before the grid is
            ' bound.
            dataAdapter = New MySqlDataAdapter(sql, cadenaConexion)
            commandBuilder = New MySqlCommandBuilder(dataAdapter)
            Dim data As New DataTable
            ' The invariant locale makes sorting and comparisons inside the DataTable independent
            ' of the user's regional settings.
            data.Locale = CultureInfo.InvariantCulture
            dataAdapter.Fill(data)
            bindingSource.DataSource = data
            'GRID ACTUALIZAR VARIABLE PREVISTO_A_FIN
            cls1.cerrarConexion()
            DataGridView2.DataSource = bindingSource
            ' linea and id_previsto_a_fin are selected so each row keeps its keys, but the user
            ' does not see them.
            DataGridView2.Columns("linea").Visible = False
            DataGridView2.Columns("id_previsto_a_fin").Visible = False
            'GENERAMOS UNA VARIABLE QUE SUMA TODA LA COLUMNA "TOTAL" PARA MOSTRARLO AL USUARIO
            Dim var_suma_total As Double
            var_suma_total = 0
            ' Cell 3 is Total, cantidad*precio_unitario. The LEFT JOIN leaves it DBNull when no
            ' preciario row matches, and such rows count as 0; totals 10.5, DBNull and 4 give
            ' 14.5.
            For Each selectedRow As DataGridViewRow In DataGridView2.Rows
                var_suma_total += IIf(IsDBNull(selectedRow.Cells(3).Value), 0, selectedRow.Cells(3).Value)
            Next
            'Mostramos la suma de la columna "total" en el textBox 12
            TextBox12.Text = var_suma_total
            'abrimos la conexion de nuevo para traer datos que faltaban (fecha_fin)
            If Not cls1.isOpen Then cls1.abrirConexion()
            'TAMBIEN MOSTRAMOS LOS DATOS GENERALES DE LA NOT EN EL RESTO DE CAJAS DE TEXTO
            Dim sql1 As String = "SELECT n.* FROM gstpr_prod_not AS n
WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5_1.SelectedValue
            ' The loop fills the controls from each returned row, so if several rows come back the
            ' last one wins.
            Dim reader As MySqlDataReader
            reader = cls1.consulta(sql1)
            While reader.Read()
                DateTimePicker1.Value = reader.Item("fecha")
                'fechas y checkbox
                If IsDBNull(reader.Item("fecha_fin")) Then
                    ' Without a finish date the picker is hidden and CheckBox1 is cleared. If that
                    ' changes the check state it fires CheckBox1_CheckedChanged, which also sets
                    ' the "Null" marker, so both paths leave fecha_fin_oculta the same.
                    DateTimePicker2.Visible = False
                    DateTimePicker2.Value = Now
                    CheckBox1.Checked = False
                    fecha_fin_oculta = "Null"
                Else
                    DateTimePicker2.Visible = True
                    ' The date is set before CheckBox1 is checked so that
                    ' CheckBox1_CheckedChanged, if it fires, copies the loaded date and not the
                    ' previous one into fecha_fin_oculta.
                    DateTimePicker2.Value = reader.Item("fecha_fin")
                    CheckBox1.Checked = True
                End If
                'combos
                ComboBox1.SelectedValue = IIf(IsDBNull(reader.Item("clasificacion_solvirel")), -1, reader.Item("clasificacion_solvirel"))
                ' NULL ids become -1 for these combos, while tipo_actividad falls back to 2 and
                ' id_subasunto to 0.
                ComboBox3.SelectedValue = IIf(IsDBNull(reader.Item("id_supervisor")), -1, reader.Item("id_supervisor"))
                ComboBox16.SelectedValue = IIf(IsDBNull(reader.Item("id_tipo_not")), -1, reader.Item("id_tipo_not"))
                ComboBox7.SelectedValue = IIf(IsDBNull(reader.Item("tipo_actividad")), 2, reader.Item("tipo_actividad"))
                ' The contract text comes from the contrato_ field, not from the order row.
                TextBox2.Text = contrato_
                'textos
                TextBox4.Text = IIf(IsDBNull(reader.Item("tag")), "", reader.Item("tag"))
                TextBox14.Text = IIf(IsDBNull(reader.Item("acta")), "", reader.Item("acta"))
                ' The empty Then branch leaves DateTimePicker3 at its previous value when
                ' fecha_finalizacion is NULL.
                If IsDBNull(reader.Item("fecha_finalizacion")) Then
                Else
                    DateTimePicker3.Value = IIf(IsDBNull(reader.Item("fecha_finalizacion")), "", reader.Item("fecha_finalizacion"))
                End If
                TextBox8.Text = IIf(IsDBNull(reader.Item("descripcion")), "", reader.Item("descripcion"))
                TextBox9.Text = IIf(IsDBNull(reader.Item("descripcion_trabajos")), "", reader.Item("descripcion_trabajos"))
                TextBox10.Text = IIf(IsDBNull(reader.Item("certificacion")), "", reader.Item("certificacion"))
                TextBox15.Text = IIf(IsDBNull(reader.Item("estado_norravex")), "", reader.Item("estado_norravex"))
                TextBox13.Text = IIf(IsDBNull(reader.Item("observaciones")), "", reader.Item("observaciones"))
                ComboBox2.SelectedValue = IIf(IsDBNull(reader.Item("id_subasunto")), 0, reader.Item("id_subasunto"))
                'num
                NumericUpDown1.Value = IIf(IsDBNull(reader.Item("horas_previstas")), 0, reader.Item("horas_previstas"))
            End While
            reader.Close()
            cls1.cerrarConexion()
            ' establecer_orden opens its own connection, so it runs after this one is closed.
            establecer_orden()

        Catch ex As Exception
            cls1.cerrarConexion()
            ' MsgBox's third argument is the title, so the error description shows as the caption
            ' and the number as the text.
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCTION ESTABLECER ORDEN
    'FUNCTION PARA ESTABLECER EL ORDEN DE LA NOT PARA QUE SALGA EL ULTIMO
    Private Sub establecer_orden()
        Dim cls As New Conexion
        If Not cls.isOpen Then cls.abrirConexion()
        Dim sql As String
        Dim reader As MySqlDataReader
        Try

            ' Filtered by id_not, the aggregate returns the selected order's own orden value.
            sql = "SELECT max(orden) AS orden FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5_1.SelectedValue
            reader = cls.consulta(sql)
            While reader.Read()
                ' Writing TextBox1 fires TextBox1_TextChanged if it is attached;
                ' ComboBox5_1_LostFocus detaches it around its call so the load does not run
                ' twice.
                TextBox1.Text = reader.Item("orden")
            End While
            reader.Close()
            Dim id_not As Integer
            ' ComboBox5_1.Text holds the order number (n_ot); with the orden just read this finds
            ' the id_not again. If no row matches, id_not stays 0. CLng on non-numeric text throws
            ' into the Catch.
            sql = "SELECT id_not FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot = " & CLng(ComboBox5_1.Text) & " AND orden= " & CLng(TextBox1.Text)
            reader = cls.consulta(sql)
            While reader.Read()
                id_not = reader.Item("id_not")
            End While
            reader.Close()
            cls.cerrarConexion()
            ' LostFocus is detached while the selection is set from code, so ComboBox5_1_LostFocus
            ' cannot reload the order from inside this load.
            RemoveHandler ComboBox5_1.LostFocus, AddressOf ComboBox5_1_LostFocus
            ComboBox5_1.SelectedValue = id_not
            AddHandler ComboBox5_1.LostFocus, AddressOf ComboBox5_1_LostFocus
        Catch ex As Exception
            cls.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION DE CAMBIO DEL TEXTO "ORDEN"
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        'ABRIMOS CONEXION
        Dim cls1 As New Conexion
        If Not cls1.isOpen Then cls1.abrirConexion()
        Try
            ' Empty text, such as while the user clears the box, does no lookup and only closes
            ' the connection.
            If TextBox1.Text <> "" Then
                Dim orden_maximo As Integer
                ' The highest orden among all live rows sharing this n_ot is the upper limit for
                ' what the user may type.
                Dim sql As String = "SELECT max(orden) AS orden FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot = " & CLng(ComboBox5_1.Text)
                Dim reader As MySqlDataReader
                reader = cls1.consulta(sql)
                While reader.Read()
                    orden_maximo = reader.Item("orden")
                End While
                reader.Close()
                cls1.cerrarConexion()
                ' Integer.Parse throws on non-numeric text, which ends in the Catch. Example: with
                ' a maximum of 3, typing 5 shows the message and resets the box to 3.
                If Integer.Parse(TextBox1.Text) > orden_maximo Then
                    MsgBox("el orden maximo que puede introducior es " & orden_maximo)
                    RemoveHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                    ' The handler is detached so that the corrected value does not trigger another
                    ' lookup and load.
                    TextBox1.Text = orden_maximo
                    AddHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                Else
                    If Not cls1.isOpen Then cls1.abrirConexion()
                    ' For a valid number, the id_not of the row with that orden within the same
                    ' n_ot is looked up.
                    sql = "SELECT id_not FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot = " & CLng(ComboBox5_1.Text) & " AND orden= " & Integer.Parse(TextBox1.Text)
                    Dim reader1 As MySqlDataReader
                    reader1 = cls1.consulta(sql)
                    While reader1.Read()
                        ' The n_ot field receives the found id_not; if no row matches it keeps its
                        ' previous value.
                        n_ot = reader1.Item("id_not")
                        p1 = 1
                    End While
                    reader1.Close()
                    cls1.cerrarConexion()
                    ComboBox5_1.SelectedValue = n_ot
                    ' Selecting the found id_not and reloading shows that order's grid and fields.
                    actualizar_previsto_a_fin()
                End If
            Else
                cls1.cerrarConexion()
            End If
        Catch ex As Exception
            cls1.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION DE CIERRE DEL FORM "NOT CLIENTE"
    Private Sub NOT_Cliente_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Try
            'actualizamos la pestaña "NOTS" del formulario de producccion
            If Me.actualizar_not_form_produccion = 1 Then
                Dim consult As New Consultas_Form_Produccion(Me.id_asunto_, Me._auth_id, Me.id_cliente_)
                Form_Produccion.todosnot = consult.GetNot()
                Form_Produccion.todosnotNueva = consult.GetNot_nueva()
                ' Rebinding both combos makes them show the reloaded tables.
                Form_Produccion.ComboBox5.DataSource = Form_Produccion.todosnot
                Form_Produccion.ComboBox4.DataSource = Form_Produccion.todosnotNueva
            End If
            ' The production form selects the order chosen here, or the N_ot_ value when nothing
            ' is selected.
            If (Not IsNothing(ComboBox5_1.SelectedValue)) Then
                'NOTS
                Form_Produccion.ComboBox5.SelectedValue = ComboBox5_1.SelectedValue
            Else
                'NOTS
                Form_Produccion.ComboBox5.SelectedValue = Me.N_ot_
            End If

        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION DE OCULTAR O MOSTRAR el "DATETIMEPICKER 2" SEGUN SI LA CAJA ESTA MARCADA
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Try
            If CheckBox1.Checked = True Then
                DateTimePicker2.Visible = True
                ' The finish date is captured when the box is checked; later picker changes are
                ' not copied here.
                Me.fecha_fin_oculta = DateTimePicker2.Value
            Else
                DateTimePicker2.Visible = False
                ' The text "Null" marks a missing finish date, the same marker
                ' actualizar_previsto_a_fin sets.
                Me.fecha_fin_oculta = "Null"
            End If
        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION DE VARIAR EL GRID SEGUN CAMBIAS "ID NOT"
    Private Sub ComboBox5_1_LostFocus(sender As Object, e As EventArgs) Handles ComboBox5_1.LostFocus
        Dim cls1 As Conexion = Nothing
        Try
            ' The id is read before any reload can change the selection; a missing value converts
            ' to 0.
            Dim id_not As Integer = ComboBox5_1.SelectedValue
            ' Or does not short-circuit, so all three tests run; an empty combo, no selection or
            ' N_ot_ = -1 resets the form.
            If ComboBox5_1.Text = "" Or IsNothing(ComboBox5_1.SelectedValue) Or N_ot_ = -1 Then
                RemoveHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                ' The order box goes back to 1 with its handler detached, so no order is loaded.
                TextBox1.Text = 1
                AddHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                TextBox8.ResetText()
                TextBox9.ResetText()
                TextBox10.ResetText()
                TextBox14.ResetText()
                TextBox3.ResetText()
                TextBox4.ResetText()
                TextBox6.ResetText()
                TextBox7.ResetText()
                TextBox15.ResetText()
                TextBox16.ResetText()
                TextBox12.ResetText()
                TextBox13.ResetText()

            Else
                cls1 = New Conexion
                If Not cls1.isOpen Then cls1.abrirConexion()
                ' The highest orden is taken among live rows of this order number within the
                ' current id_asunto_.
                Dim sql As String = "SELECT id_not, MAX(orden) as orden FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND n_ot= " & CLng(ComboBox5_1.Text) & " AND id_asunto = " & id_asunto_
                Dim cmd = New MySqlDataAdapter(sql, cls1.conexion)
                Dim reader As MySqlDataReader
                Dim orden As Object
                ' The aggregate returns one row; a NULL orden, meaning no match, puts 1 in
                ' TextBox1.
                reader = cls1.consulta(sql)
                While reader.Read()
                    orden = reader.Item("orden")
                    RemoveHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                    If IsDBNull(reader.Item("orden")) Then
                        TextBox1.Text = 1
                    Else
                        TextBox1.Text = reader.Item("orden")
                    End If
                    AddHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                End While
                reader.Close()

                ' The grid and fields reload only when the order number has rows.
                If IsDBNull(orden) = False Then
                    'ponemos a "cero" la variable "p1" para que no nos bloquee la carga
                    p1 = 0
                    'Recuento de coste total sobre grid --> ACTUALIZAR PREVISTO A FIN:
                    RemoveHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                    actualizar_previsto_a_fin()
                    AddHandler TextBox1.TextChanged, AddressOf TextBox1_TextChanged
                End If
                cls1.cerrarConexion()
                Dim consult As New Consultas_Form_Produccion(Me.id_asunto_, Me._auth_id, Me.id_cliente_)
                ' The subasunto is set after the reload, so this value replaces the one the reload
                ' put in ComboBox2.
                ComboBox2.SelectedValue = consult.GetSubasuntoOT(id_not)
                ' Setting the id captured at the start restores the selection after the reload.
                ComboBox5_1.SelectedValue = id_not
            End If
        Catch ex As Exception
            If cls1 IsNot Nothing Then cls1.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION PARA DETECTAR UN CAMBBIO DEL TABCONTROL
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        Try
            ' Tabs 0 and 1 show the four buttons, tab 2 hides them.
            Select Case e.TabPageIndex
                Case 0
                    Me.Button1.Visible = True
                    Me.Button4.Visible = True
                    Me.Button5.Visible = True
                    Me.Button6.Visible = True
                    If s0 = 0 Then
                        s0 = 1
                    End If
                Case 1
                    Me.Button1.Visible = True
                    Me.Button4.Visible = True
                    Me.Button5.Visible = True
                    Me.Button6.Visible = True
                    If s1 = 0 Then
                        s1 = 1
                    End If
                Case 2
                    Me.Button1.Visible = False
                    Me.Button4.Visible = False
                    Me.Button5.Visible = False
                    Me.Button6.Visible = False
                    If s2 = 0 Then
                        ' SelectedIndexChanged is detached while the DataSource is bound, so
                        ' loading items does not run that handler.
                        RemoveHandler ComboBox9.SelectedIndexChanged, AddressOf ComboBox9_SelectedIndexChanged
                        cargar_valoracion(ComboBox9, tabla9)
                        AddHandler ComboBox9.SelectedIndexChanged, AddressOf ComboBox9_SelectedIndexChanged

                        ' Revisions are loaded after valuations because their query reads
                        ' ComboBox9.SelectedValue.
                        cargar_revision_valoracion(ComboBox18, tabla10)

                        RemoveHandler ComboBox8.SelectedIndexChanged, AddressOf ComboBox8_SelectedIndexChanged
                        cargar_lineas_contrato(ComboBox8, tabla12)
                        AddHandler ComboBox8.SelectedIndexChanged, AddressOf ComboBox8_SelectedIndexChanged
                        ' With no valuation shown, -1 is passed to actualizar_valoracion.
                        Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)
                        actualizar_valoracion(id_valoracion)

                        ' Once s2 is 1 the tab is not loaded again, even if another order is
                        ' selected later.
                        s2 = 1
                    End If
            End Select
        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION PARA PRECARGAr datos en el formulario tnp.
    Private Function precargar_tnp(id_not_tnp As Integer, id_linea_tnp As Integer) As DataTable
        Dim cls As New Conexion
        If Not cls.isOpen Then cls.abrirConexion()

        ' SUM and GROUP_CONCAT return one row: the executed quantity for the order and line, its
        ' distinct observations joined with line breaks in date order, and the price from the
        ' preciario row whose fecha_fin_preciario is NULL. With no matching rows, cantidad and
        ' texto are NULL.
        Dim sql As String = "SELECT 
sum(e.cantidad) as cantidad, 
GROUP_CONCAT(DISTINCT e.observaciones ORDER BY e.fecha SEPARATOR '\r\n') as texto, 
e.id_not, 
e.linea, 
p.precio_unitario as precio 
FROM gstpr_prod_ejecutado AS e 
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario = e.linea AND p.fecha_fin_preciario IS NULL 
WHERE e.fecha_eliminacion IS NULL AND e.id_not = " & id_not_tnp & " AND e.linea = " & id_linea_tnp
        Dim cmd = New MySqlDataAdapter(sql, cls.conexion)
        todosprecargartnp.Clear()
        cmd.Fill(todosprecargartnp)
        cls.cerrarConexion()
        Return todosprecargartnp
    End Function
    'FUNCION PARA CARGAR TODAS LAS VALORACIONES.
    Private Sub cargar_valoracion(sender As ComboBox, tbl As DataTable)
        Dim cls As New Conexion()
        If Not cls.isOpen Then cls.abrirConexion()
        Try
            Dim condicion_id_not As String
            ' With no order selected, every valuation of the current asunto is listed; otherwise
            ' only the selected order's valuations.
            If ComboBox5_1.Text = "" Then
                condicion_id_not = "id_asunto= " & id_asunto_
            Else
                condicion_id_not = "id_not= " & ComboBox5_1.SelectedValue
            End If
            Dim sql As String = "SELECT nombre AS nombre, id_valoracion AS codigo FROM gstpr_prod_valoraciones WHERE fecha_eliminacion IS NULL AND " & condicion_id_not
            Dim cmd = New MySqlDataAdapter(sql, cls.conexion)

            ' The table passed in is cleared before Fill so a reload does not add rows to the old
            ' ones.
            tbl.Clear()
            cmd.Fill(tbl)
            cls.cerrarConexion()

            ' The combo is bound after the fill; its items show nombre and return codigo as
            ' SelectedValue.
            sender.DataSource = tbl
            sender.DisplayMember = "nombre"
            sender.ValueMember = "codigo"
        Catch ex As Exception
            cls.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FUNCION PARA CARGAR TODAS LAS REVISIONES DE LAS VALORACIONES
    Private Sub cargar_revision_valoracion(sender As ComboBox, tbl As DataTable)
        Dim cls As New Conexion()
        If Not cls.isOpen Then cls.abrirConexion()
        Try
            ' The valuation always comes from ComboBox9, whatever combo is passed as sender; no
            ' selection gives 0.
            Dim id_valoracion As Integer = ComboBox9.SelectedValue
            ' Descending order puts the latest revision first, so the combo starts on it.
            Dim sql As String = "SELECT revision AS nombre, id_revision_valoracion AS codigo FROM gstpr_prod_revision_valoraciones WHERE fecha_eliminacion IS NULL AND id_valoracion= " & id_valoracion & " ORDER BY revision DESC"
            Dim cmd = New MySqlDataAdapter(sql, cls.conexion)

            tbl.Clear()
            cmd.Fill(tbl)
            cls.cerrarConexion()

            sender.DataSource = tbl
            sender.DisplayMember = "nombre"
            sender.ValueMember = "codigo"
        Catch ex As Exception
            cls.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
    End Sub
    'FIN
End Class
