' Fills the form's combo boxes, grid columns and a list box from MySQL lookup tables. Most loaders
' follow the same pattern: open the shared connection `cnx` if it is closed, fill a DataTable,
' bind it with "nombre" as the display column and "codigo" as the value column, then close the
' connection. Many queries filter by the asunto selected in ComboBox23, and some by the drawing
' selected in ComboBox1, so those combos must hold a value before the dependent loaders run. The
' Load handler sets that order: it detaches change handlers, loads asunto and obra genérica first,
' loads everything that depends on them, and reattaches the handlers at the end.
Imports System.Data
Imports System.Data.SqlClient
Imports MySqlConnector
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DataGridViewAutoFilter

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Detaches the change handlers before filling and preselecting combos, so that binding data
    ''' and assigning SelectedValue do not run cascading reloads while the form is only half built.
    ''' Each handler detached here is attached again further down, once its combo has data.
    ''' </summary>
    Private Sub Isometrico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
        RemoveHandler ComboBox23.SelectedIndexChanged, AddressOf ComboBox23_SelectedIndexChanged
        cargar_obra_generica(ComboBox30)
        cargar_asunto(ComboBox23)
        ' Asunto has to be set before hoja, línea, módulo and circuito are loaded, because their
        ' queries read ComboBox23.SelectedValue as the @asunto parameter.
        ComboBox23.SelectedValue = _asunto
        ComboBox30.SelectedValue = _obra_generica
        RemoveHandler ComboBox19.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
        RemoveHandler ComboBox18.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
        RemoveHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
        RemoveHandler ComboBox15.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged


        RemoveHandler ComboBox26.SelectedIndexChanged, AddressOf ComboBox26_SelectedIndexChanged

        RemoveHandler ComboBox54.SelectedIndexChanged, AddressOf ComboBox54_SelectedIndexChanged
        RemoveHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged

        RemoveHandler RadioButton34.CheckedChanged, AddressOf RadioButton34_CheckedChanged
        RemoveHandler RadioButton37.CheckedChanged, AddressOf RadioButton34_CheckedChanged

        TabPage19.Select()
        ' RadioButton34's CheckedChanged handler is detached at this point, so checking it here
        ' only sets the starting state and runs none of that handler's logic.
        RadioButton34.Checked = True
        cargar_diametro(ComboBox2, tabla2)
        cargar_hoja(ComboBox6)
        cargar_linea(ComboBox7, tabla4)
        cargar_modulo(ComboBox4)
        cargar_system(ComboBox3, tabla8)
        cargar_unidad(ComboBox5)


        cargar_circuito(ComboBox26, tabla29)

        ' These two tabs stay disabled from the start and are only enabled by code outside this
        ' method.
        TabPage4.Enabled = False
        TabPage10.Enabled = False

        ' Clears the visible text left by data binding, so the filter combos start blank.
        ' cargar_isometricos_like treats a blank Text as "no filter".
        ComboBox2.ResetText()
        ComboBox3.ResetText()
        ComboBox4.ResetText()
        ComboBox5.ResetText()
        ComboBox6.ResetText()
        ComboBox7.ResetText()

        ' With no drawing selected the revision box shows "0". Otherwise it shows the highest
        ' revision number stored for that drawing.
        If IsNothing(ComboBox1.SelectedValue) Then
            TextBox1.Text = "0"
        Else
            If Not cnx.isOpen() Then
                cnx.abrirConexion()
            End If
            ' MAX is an aggregate, so the query returns a single row, and the loop assigns
            ' TextBox1 at most once.
            Dim consulta As String = "SELECT max(revision) AS revis FROM gstpr_iso_revision WHERE id_isometrico= " & CInt(ComboBox1.SelectedValue)
            Dim myReader As MySqlDataReader = cnx.consulta(consulta)
            While myReader.Read
                TextBox1.Text = myReader("revis")
            End While
            myReader.Close()
            cnx.cerrarConexion()
        End If
        ' Asunto and circuito are now bound and preselected, so their handlers can react to user
        ' changes from here on.
        AddHandler ComboBox23.SelectedIndexChanged, AddressOf ComboBox23_SelectedIndexChanged
        AddHandler ComboBox26.SelectedIndexChanged, AddressOf ComboBox26_SelectedIndexChanged

        AddHandler RadioButton34.CheckedChanged, AddressOf RadioButton34_CheckedChanged
        AddHandler RadioButton37.CheckedChanged, AddressOf RadioButton34_CheckedChanged

        cargar_rating(ComboBox15, tabla6)
        cargar_schedule(ComboBox16, tabla7)
        cargar_tipo_union(ComboBox18, tabla9)
        cargar_diametro(ComboBox19, tabla2_1)
        cargar_ubicacion(ComboBox17, tabla12)
        cargar_categoria(ComboBox58, tabla25)
        cargar_servicio(ComboBox55, tabla26)
        cargar_especificacion(ComboBox57, tabla27)
        cargar_material(ComboBox56, tabla28)
        cargar_material(ComboBox59, tabla28_1)


        cargar_circuito(ComboBox20, tabla29_1)

        ' Runs while ComboBox19's handler is still detached, so the assignment and the ResetText
        ' that follows raise no ComboBox19_ValueMemberChanged call.
        ComboBox19.SelectedValue = ComboBox2.SelectedValue
        ComboBox15.ResetText()
        ComboBox16.ResetText()
        ComboBox17.ResetText()
        ComboBox18.ResetText()
        ComboBox19.ResetText()
        AddHandler ComboBox54.SelectedIndexChanged, AddressOf ComboBox54_SelectedIndexChanged
        AddHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged

        ' One shared handler serves diameter, joint type, schedule and rating. A change in any of
        ' the four goes through the same routine, and it is attached only after all four combos
        ' are bound and cleared.
        AddHandler ComboBox19.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
        AddHandler ComboBox18.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
        AddHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
        AddHandler ComboBox15.SelectedIndexChanged, AddressOf ComboBox19_ValueMemberChanged
    End Sub

    ''' <summary>
    ''' Binds a DataGridView combo column to a lookup table. The table must contain "nombre" and
    ''' "codigo" columns. ValueType is String, so cell values are treated as text whatever the
    ''' column type in the table. Any binding error is shown in a message box and then swallowed.
    ''' </summary>
    Private Sub cargar_combo_datagrid(ByVal sender As DataGridViewComboBoxColumn, ByVal tabla As DataTable)
        Try
            sender.DataSource = tabla
            sender.DisplayMember = "nombre"
            sender.ValueMember = "codigo"
            sender.ValueType = GetType(String)
        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Binds an employee combo by cod_empleado, ordered by full name. The caller passes in the
    ''' DataTable, which is cleared and refilled, so several combos can each keep their own employee
    ''' list.
    ''' </summary>
    Private Sub cargar_empleados_varias_tablas(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT apellidos, cod_empleado, nombre_completo FROM empleados ORDER BY nombre_completo"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre_completo"
        sender.ValueMember = "cod_empleado"
        ' Binding a DataSource normally selects the first row. Index -1 together with ResetText
        ' leaves the combo with no selection and no text.
        sender.SelectedIndex = -1
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_soldadores_varias_tablas(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Only employees that have a welder code are returned. The label is built as "cod_soldador
        ' - nombre_completo", for example "S12 - Pérez Juan", and aliased back to nombre_completo
        ' so the same DisplayMember works as in the employee loader. Unlike that loader,
        ' SelectedIndex is not reset to -1 here.
        Dim consulta As String = "SELECT apellidos, cod_empleado, CONCAT(cod_soldador,  ' - ', nombre_completo) AS nombre_completo " & _
            "FROM empleados WHERE NOT ISNULL(cod_soldador) ORDER BY nombre_completo"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre_completo"
        sender.ValueMember = "cod_empleado"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Lists every drawing of the selected asunto that has no deletion date, with no other filter.
    ''' This is the fallback when all filters are empty.
    ''' </summary>
    Private Sub cargar_isometricos(ByVal sender1 As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT id_isometrico, cod_isometrico FROM gstpr_iso_isometricos WHERE id_asunto= @asunto" & _
            " AND fecha_eliminar IS NULL ORDER BY cod_isometrico"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        ' The @asunto value comes from the form's asunto combo, not from the combo being filled.
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", ComboBox23.SelectedValue)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender1.DataSource = tbl
        sender1.DisplayMember = "cod_isometrico"
        sender1.ValueMember = "id_isometrico"
        sender1.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_isometricos_like(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable) '---> Cargar los combobox de los isometricos con todos los filtros
        ' The ten combo texts are joined with "$", which gives nine separators. The string equals
        ' exactly "$$$$$$$$$" only when all ten are empty. For example, a diameter text of "2"
        ' alone gives "2$$$$$$$$$", and that selects the filtered query.
        Dim columnas As String = ComboBox2.Text & "$" & ComboBox4.Text & "$" & ComboBox3.Text & "$" & ComboBox5.Text & "$" & ComboBox6.Text & "$" & ComboBox7.Text & "$" & ComboBox55.Text & "$" & _
            ComboBox56.Text & "$" & ComboBox57.Text & "$" & ComboBox58.Text
        ' IIf evaluates both branches, but both are plain string literals here, so that is
        ' harmless. Each clause appears only when its combo has text.
        Dim diametro As String = IIf(ComboBox2.Text = "", "", " AND id_diametro = @diametro")
        Dim sistema As String = IIf(ComboBox3.Text = "", "", " AND id_system = @system")
        Dim unidad As String = IIf(ComboBox5.Text = "", "", " AND id_unidad = @unidad")
        Dim modulos As String = IIf(ComboBox4.Text = "", "", " AND id_modulo = @modulo")
        Dim linea As String = IIf(ComboBox7.Text = "", "", " AND id_linea = @linea")
        Dim hoja As String = IIf(ComboBox6.Text = "", "", " AND id_hoja = @hoja")
        Dim categoria As String = IIf(ComboBox58.Text = "", "", " AND id_categoria = @categoria")
        Dim especificacion As String = IIf(ComboBox57.Text = "", "", " AND id_especificacion = @especificacion")
        Dim servicio As String = IIf(ComboBox55.Text = "", "", " AND id_servicio = @servicio")
        Dim material As String = IIf(ComboBox56.Text = "", "", " AND id_material = @material")
        ' The asunto id is converted to Integer and written directly into the SQL text. The other
        ' filters travel as parameters.
        Dim asunto As Integer = ComboBox23.SelectedValue
        Dim sel As Integer
        If columnas = "$$$$$$$$$" Then '----> sel = 1 se carga con total de isometros /sel = 0 con el LIKE
            sel = 1
        Else
            sel = 0
        End If
        ' Button1's Click handler is detached while the list is rebuilt and attached again at the
        ' end, so a click cannot start a second load in the middle of this one.
        RemoveHandler Button1.Click, AddressOf Button1_Click '<---Anular el funcionamiento del boton para que se pueda cargar sin filtrar
        ' Uses its own Conexion instance rather than the shared cnx. When no filter is set,
        ' however, cargar_isometricos still opens and closes cnx.
        Dim conexion As New Conexion
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        If sel = 0 Then
            Dim consulta As String = "SELECT id_isometrico, cod_isometrico FROM gstpr_iso_isometricos
            WHERE id_asunto = " & asunto & " AND fecha_eliminar IS NULL" & categoria & diametro & sistema & unidad & modulos & linea & hoja & especificacion & servicio & material
            Dim dataAdapter As New MySqlDataAdapter(consulta, conexion.conexion)
            ' All ten parameters are added every time, even for filters whose clause was left out
            ' of the SQL. Only the names that appear in the query text are used to filter.
            dataAdapter.SelectCommand.Parameters.AddWithValue("@diametro", ComboBox2.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@system", ComboBox3.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@unidad", ComboBox5.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@modulo", ComboBox4.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@linea", ComboBox7.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@hoja", ComboBox6.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@categoria", ComboBox58.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@especificacion", ComboBox57.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@servicio", ComboBox55.SelectedValue)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@material", ComboBox56.SelectedValue)
            tbl.Clear()
            dataAdapter.Fill(tbl)
            ' When no drawing matches, the combo keeps whatever list it had before, instead of
            ' being bound to an empty table.
            If tbl.Rows.Count <> 0 Then
                sender.DataSource = tbl
                sender.DisplayMember = "cod_isometrico"
                sender.ValueMember = "id_isometrico"
            End If
        ElseIf sel = 1 Then
            ' With no filters set, the list falls back to all live drawings of the asunto. It is
            ' loaded into tabla24 and not into the table passed by the caller.
            cargar_isometricos(sender, tabla24)
        End If
        conexion.cerrarConexion()
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

    Private Sub cargar_remesas(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' The remesas are limited to the current asunto and returned as nombre/codigo, like the
        ' other lookups.
        Dim consulta As String = "SELECT remesa AS nombre, id_remesa AS codigo FROM gstpr_calidad_remesas WHERE id_asunto= @asunto"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", ComboBox23.SelectedValue)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_spool(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Spools exist only for a specific drawing, so nothing is queried or rebound when
        ' ComboBox1 is empty. The combo keeps its previous list, and the connection is still
        ' closed afterwards.
        If ComboBox1.Text <> "" Then
            Dim consulta As String = "SELECT spool AS nombre, id_spool AS codigo FROM gstpr_iso_spool WHERE id_isometrico= @isometrico"
            Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@isometrico", ComboBox1.SelectedValue)
            tbl.Clear()
            dataAdapter.Fill(tbl)
            sender.DataSource = tbl
            sender.DisplayMember = "nombre"
            sender.ValueMember = "codigo"
            sender.ResetText()
        End If
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_categoria(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Categoría, servicio, especificación, material, laboratorio and diámetro are global
        ' lookups with no asunto filter. Each one fills the table passed by the caller, so the
        ' same lookup can feed two combos through two tables, as with material in Load.
        Dim consulta As String = "SELECT categoria AS nombre, id_categoria AS codigo FROM gstpr_iso_categoria"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_circuito(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Circuits belong to an asunto. Load calls this twice with different tables, once for
        ' ComboBox26 and once for ComboBox20.
        Dim consulta As String = "SELECT numero_circuito AS nombre, id_circuito AS codigo FROM gstpr_calidad_circuitos WHERE id_asunto= @asunto"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", ComboBox23.SelectedValue)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_servicio(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT servicio AS nombre, id_servicio AS codigo FROM gstpr_iso_servicio"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_especificacion(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT especificacion AS nombre, id_especificacion AS codigo FROM gstpr_iso_especificacion"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_material(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT material AS nombre, id_material AS codigo FROM gstpr_iso_material"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Always fills the form-level tabla18, no matter which combo is passed. Two combos bound
    ''' through this method would therefore share one table.
    ''' </summary>
    Private Sub cargar_obra_generica(ByVal sender As System.Windows.Forms.ComboBox)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT obra_generica AS nombre, id_obra_generica AS codigo FROM gstpr_prod_obra_generica"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tabla18.Clear()
        dataAdapter.Fill(tabla18)
        sender.DataSource = tabla18
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.SelectedIndex = -1
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Subcircuits are filtered by the circuit id that the caller passes in, rather than by reading
    ''' a combo. The id is written directly into the SQL text.
    ''' </summary>
    Private Sub cargar_subcircuito(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable, ByVal circuito As Integer)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT subcircuito AS nombre, id_subcircuito AS codigo FROM gstpr_calidad_subcircuitos WHERE id_circuito= " & circuito
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Fills the form-level tabla19 with every asunto, unfiltered. The selection is cleared
    ''' afterwards, and Load then assigns _asunto itself.
    ''' </summary>
    Private Sub cargar_asunto(ByVal sender As System.Windows.Forms.ComboBox)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tabla19.Clear()
        dataAdapter.Fill(tabla19)
        sender.DataSource = tabla19
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.SelectedIndex = -1
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    '-----------------> CARGA EL COMBO DE LAS UNIONES
    Private Sub cargar_uniones(ByVal sender As System.Windows.Forms.ComboBox)
        ' Any database or binding error closes the shared connection before the message box is
        ' shown, so a failure does not leave cnx open.
        Try
            If Not IsNothing(ComboBox1.Text) Then
                If Not cnx.isOpen() Then

                    cnx.abrirConexion()
                End If
                Dim consulta As String = "SELECT u.cod_union AS nombre, u.id_union AS codigo FROM gstpr_iso_union as u WHERE u.id_isometrico = @isometrico" & " AND u.fecha_eliminar IS NULL ORDER BY nombre"
                Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@isometrico", ComboBox1.SelectedValue)
                ' The joints always go into tabla10, whichever combo receives them. Rows with a
                ' deletion date are excluded, and the list is sorted by joint code.
                tabla10.Clear()
                dataAdapter.Fill(tabla10)
                sender.DataSource = tabla10
                sender.DisplayMember = "nombre"
                sender.ValueMember = "codigo"
                sender.ResetText()
                cnx.cerrarConexion()
            End If
        Catch ex As Exception
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
        End Try
    End Sub

    Private Sub cargar_uniones_listbox(ByVal sender As System.Windows.Forms.ListBox)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' LEFT JOINs keep joints that have no joint type or no test repetition. A joint with
        ' several repetition rows yields one row per repetition, so it can appear more than once
        ' in the list.
        Dim consulta As String = "SELECT u.cod_union AS nombre, u.id_union AS codigo, t.tipo_union as tipo, cr.cod_repeticion FROM gstpr_iso_union as u
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union = u.id_union
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion = rr.cod_repeticion 
WHERE u.id_isometrico = " & CInt(ComboBox1.SelectedValue) & " AND u.fecha_eliminar IS NULL"
        ' The ListBox is filled item by item through a reader, without data binding. Each entry
        ' has the form code + repetition code + "_" + joint type, for example "U1" + "R" + "_" +
        ' "SW" gives "U1R_SW".
        sender.Items.Clear()
        Dim myReader As MySqlDataReader = cnx.consulta(consulta)
        While myReader.Read
            sender.Items.Add(myReader("nombre") & myReader("cod_repeticion") & "_" & myReader("tipo"))
        End While
        myReader.Close()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_laboratorios(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        Dim consulta As String = "SELECT laboratorio AS nombre, id_laboratorio AS codigo FROM gstpr_calidad_laboratorios"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_diametro(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' The display text is the diameter in inches, while the value is id_diametro. This is the
        ' id that cargar_isometricos_like sends as @diametro.
        Dim consulta As String = "SELECT diametro_pulgadas AS nombre, id_diametro AS codigo FROM gstpr_iso_diametros"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_hoja(ByVal sender1 As System.Windows.Forms.ComboBox)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Hojas are scoped to the current asunto and always go into the form-level tabla3.
        Dim consulta As String = "SELECT hoja AS nombre, id_hoja AS codigo FROM gstpr_iso_hoja WHERE id_asunto= @asunto"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", ComboBox23.SelectedValue)
        tabla3.Clear()
        dataAdapter.Fill(tabla3)
        sender1.DataSource = tabla3
        sender1.DisplayMember = "nombre"
        sender1.ValueMember = "codigo"
        sender1.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_linea(ByVal sender As System.Windows.Forms.ComboBox, ByVal tbl As DataTable)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Unlike the other loaders, this one does not call ResetText, so binding may leave the
        ' first line's text showing. Load clears ComboBox7 afterwards.
        Dim consulta As String = "SELECT linea AS nombre, id_linea AS codigo FROM gstpr_iso_linea WHERE id_asunto= @asunto"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", ComboBox23.SelectedValue)
        tbl.Clear()
        dataAdapter.Fill(tbl)
        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_modulo(ByVal sender1 As System.Windows.Forms.ComboBox)
        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' Módulos are scoped to the current asunto and always go into the form-level tabla5,
        ' whichever combo is passed.
        Dim consulta As String = "SELECT modulo AS nombre, id_modulo AS codigo FROM gstpr_iso_modulo WHERE id_asunto= @asunto"
        Dim dataAdapter As New MySqlDataAdapter(consulta, cnx.conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", ComboBox23.SelectedValue)
        tabla5.Clear()
        dataAdapter.Fill(tabla5)
        sender1.DataSource = tabla5
        sender1.DisplayMember = "nombre"
        sender1.ValueMember = "codigo"
        sender1.ResetText()
        cnx.cerrarConexion()
    End Sub

End Class
