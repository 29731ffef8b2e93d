' Fills the form's lookup combo boxes from MySQL tables and creates, updates and revises isometric
' records from the values chosen in them. Each cargar_ loader runs a SELECT that renames the label
' column to nombre and the key to codigo. It then refills a DataTable and binds it to the given
' ComboBox, so the save handlers can read keys through SelectedValue. Several loaders and both
' save handlers read ComboBox23.SelectedValue, so that box needs a selection before they run.
' Button1 inserts an isometric with its first revision, Button54 rewrites the selected isometric,
' Button5 adds a further revision, and ComboBox26 narrows ComboBox1 to isometrics with unions in
' the chosen circuit.
Imports System.Data.Common
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' This is the pattern the cargar_ loaders share. The aliases nombre and codigo must match the
    ''' DisplayMember and ValueMember strings set below. The caller's DataTable is reused, so
    ''' calling again refreshes the same combo without binding a new table.
    ''' </summary>
    Private Sub cargar_rating(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT rating AS nombre, id_rating AS codigo FROM gstpr_iso_rating"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        ' Clear drops the old rows so a repeated load does not append duplicates to the rows
        ' already bound.
        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        ' Clears the shown text after binding, so the box does not display the first row's name as
        ' though the user had picked it.
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_schedule(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT schedule AS nombre, id_schedule AS codigo FROM gstpr_iso_schedule"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Lists only the systems of the subject selected in ComboBox23. Its value is appended to the
    ''' WHERE text, so ComboBox23 must have a selection first.
    ''' </summary>
    Private Sub cargar_system(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT system AS nombre, id_system AS codigo FROM gstpr_iso_system WHERE id_asunto= " & ComboBox23.SelectedValue
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_tipo_union(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT tipo_union AS nombre, id_tipo_union AS codigo FROM gstpr_iso_tipo_union"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub


    ''' <summary>
    ''' Works like the other loaders, but always fills the form field tabla11 instead of a passed
    ''' table, filtered by the ComboBox23 subject.
    ''' </summary>
    Private Sub cargar_unidad(sender As ComboBox)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT unidad AS nombre, id_unidad AS codigo FROM gstpr_iso_unidad WHERE id_asunto= " & ComboBox23.SelectedValue
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tabla11.Clear()
        adaptador.Fill(tabla11)

        sender.DataSource = tabla11
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_ubicacion(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT zona_trabajo AS nombre, id_zona_trabajo AS codigo FROM gstpr_iso_zonas_trabajo"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Filters on the column asunto, not id_asunto as in cargar_system and cargar_unidad, using the
    ''' same ComboBox23 value.
    ''' </summary>
    Private Sub cargar_informe(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT informe AS nombre, id_informe AS codigo FROM gstpr_iso_informe WHERE asunto= " & ComboBox23.SelectedValue
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Fills the form field tabla16. Folders have no subject filter, so every row of
    ''' gstpr_ubicacion_carpetas is listed.
    ''' </summary>
    Private Sub cargar_carpeta_ubicacion(sender As ComboBox)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "Select carpeta As nombre, id_carpeta As codigo FROM gstpr_ubicacion_carpetas"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tabla16.Clear()
        adaptador.Fill(tabla16)

        sender.DataSource = tabla16
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub


    Private Sub cargar_coladas(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT colada AS nombre, id_colada AS codigo FROM gstpr_calidad_coladas"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub

    Private Sub cargar_wps(sender As ComboBox, tbl As DataTable)
        If cnx.isOpen = False Then cnx.abrirConexion()

        Dim consultaSQL As String = "SELECT procedimiento AS nombre, id_wps AS codigo FROM gstpr_calidad_wps"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

        tbl.Clear()
        adaptador.Fill(tbl)

        sender.DataSource = tbl
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()

        cnx.cerrarConexion()
    End Sub


    ''' <summary>
    ''' Creates an isometric in four steps: it inserts the header row, reads back its key, inserts a
    ''' revision row for that key, then reloads ComboBox1 and selects the new entry.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim iddiametro As Long = ComboBox2.SelectedValue
        ' An empty selection becomes -1, which the INSERT writes as SQL Null, so these lookups are
        ' optional. The diameter above has no such fallback.
        Dim idsystem As Long = IIf(IsNothing(ComboBox3.SelectedValue), -1, ComboBox3.SelectedValue)
        Dim idunidad As Long = IIf(IsNothing(ComboBox5.SelectedValue), -1, ComboBox5.SelectedValue)
        Dim idmodulo As Long = IIf(IsNothing(ComboBox4.SelectedValue), -1, ComboBox4.SelectedValue)
        Dim idlinea As Long = IIf(IsNothing(ComboBox7.SelectedValue), -1, ComboBox7.SelectedValue)
        Dim idhoja As Long = IIf(IsNothing(ComboBox6.SelectedValue), -1, ComboBox6.SelectedValue)
        ' TextBox1.Text is converted to Long implicitly. Non-numeric text throws here, before the
        ' Try, so the handler's error message does not cover it.
        Dim revision As Long = TextBox1.Text
        Dim fcreacion As Date = DateTimePicker26.Value
        Dim fisometrico As Date = DateTimePicker2.Value
        Dim categoria As Long = IIf(IsNothing(ComboBox58.SelectedValue), -1, ComboBox58.SelectedValue)
        Dim especificacion As Long = IIf(IsNothing(ComboBox57.SelectedValue), -1, ComboBox57.SelectedValue)
        Dim material As Long = IIf(IsNothing(ComboBox56.SelectedValue), -1, ComboBox56.SelectedValue)
        Dim servicio As Long = IIf(IsNothing(ComboBox55.SelectedValue), -1, ComboBox55.SelectedValue)
        ' The weld text carries its own leading dash, so descripcion gets the same layout as the
        ' code built in Button54_Click. For example, texts 4, AG, L01, A1, S and H1 give
        ' 4-AG-L01-A1-S-H1.
        Dim sold As String = "-" & TextBox19.Text
        Dim obs As String = TextBox51.Text
        Dim descripcion As String = ComboBox2.Text & "-" & ComboBox55.Text & "-" & ComboBox7.Text & "-" & ComboBox57.Text & sold & "-" & ComboBox6.Text

        Try
            If cnx.isOpen = False Then cnx.abrirConexion()

            ' STR_TO_DATE with %d/%m/%Y expects ToShortDateString to produce day/month/year, which
            ' depends on the thread's culture. ComboBox23 and ComboBox30 have no Null fallback, so
            ' both need a selection.
            Dim consultaSQL As String = "INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_diametro, id_system, id_unidad, id_modulo, id_linea, id_hoja, id_empleado, fecha_creacion, id_asunto, id_obra_generica, id_categoria, id_servicio, id_especificacion, id_material) VALUES ('" &
                MySqlHelper.EscapeString(descripcion) & "', " & iddiametro & ", " & IIf(idsystem = -1, "Null", idsystem) & ", " & IIf(idunidad = -1, "Null", idunidad) & ", " & IIf(idmodulo = -1, "Null", idmodulo) & ", " & IIf(idlinea = -1, "Null", idlinea) & ", " &
                IIf(idhoja = -1, "Null", idhoja) & ", " & _auth_id & ", STR_TO_DATE('" & fcreacion.ToShortDateString() & "', '%d/%m/%Y'), " & ComboBox23.SelectedValue & ", " & ComboBox30.SelectedValue & ", " & IIf(categoria = -1, "Null", categoria) &
                ", " & IIf(servicio = -1, "Null", servicio) & ", " & IIf(especificacion = -1, "Null", especificacion) & ", " & IIf(material = -1, "Null", material) & ")"

            cnx.manipuladorDatos(consultaSQL)

            ' The key returned by cnx.ultimo_id for gstpr_iso_isometricos is taken as the new
            ' row's id. This call must therefore follow the INSERT and come before the revision
            ' INSERT that references it.
            Dim idisometrico As Integer = cnx.ultimo_id("gstpr_iso_isometricos")

            ' The first revision uses the number typed in TextBox1 and the date from
            ' DateTimePicker2, not the creation date.
            Dim pconsultaSQL As String = "INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision, observaciones) VALUES (" & idisometrico & ", " & revision & ", STR_TO_DATE('" & fisometrico.ToShortDateString() & "', '%d/%m/%Y'), '" & MySqlHelper.EscapeString(obs) & "')"

            cnx.manipuladorDatos(pconsultaSQL)

            cnx.cerrarConexion()

            ' ComboBox1 is reloaded before selecting, so the new id is present in its data source
            ' when SelectedValue is set.
            cargar_isometricos(ComboBox1, tabla30)
            ComboBox1.SelectedValue = idisometrico

            MsgBox("El isometrico ha sido creado")
        Catch ex As Exception
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

        cnx.cerrarConexion()

    End Sub

    ''' <summary>
    ''' Overwrites the columns of the isometric selected in ComboBox1 with the current form values
    ''' and rebuilds cod_isometrico in the same dash layout as Button1_Click. It adds no revision
    ''' row and shows no message on success.
    ''' </summary>
    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click

        Dim iddiametro As Long = ComboBox2.SelectedValue
        Dim idsystem As Long = IIf(IsNothing(ComboBox3.SelectedValue), -1, ComboBox3.SelectedValue)
        Dim idunidad As Long = IIf(IsNothing(ComboBox5.SelectedValue), -1, ComboBox5.SelectedValue)
        Dim idmodulo As Long = IIf(IsNothing(ComboBox4.SelectedValue), -1, ComboBox4.SelectedValue)
        Dim idlinea As Long = IIf(IsNothing(ComboBox7.SelectedValue), -1, ComboBox7.SelectedValue)
        Dim idhoja As Long = IIf(IsNothing(ComboBox6.SelectedValue), -1, ComboBox6.SelectedValue)
        Dim revision As Long = TextBox1.Text
        Dim fcreacion As Date = DateTimePicker26.Value
        Dim fisometrico As Date = DateTimePicker2.Value
        Dim categoria As Long = IIf(IsNothing(ComboBox58.SelectedValue), -1, ComboBox58.SelectedValue)
        Dim especificacion As Long = IIf(IsNothing(ComboBox57.SelectedValue), -1, ComboBox57.SelectedValue)
        Dim material As Long = IIf(IsNothing(ComboBox56.SelectedValue), -1, ComboBox56.SelectedValue)
        Dim servicio As Long = IIf(IsNothing(ComboBox55.SelectedValue), -1, ComboBox55.SelectedValue)
        Dim sold As String = TextBox19.Text
        Dim iso As String = ComboBox2.Text & "-" & ComboBox55.Text & "-" & ComboBox7.Text & "-" & ComboBox57.Text & "-" & sold & "-" & ComboBox6.Text

        Try
            If cnx.isOpen = False Then cnx.abrirConexion()

            ' The -1 values become Null exactly as in the insert. id_empleado is also set to the
            ' current _auth_id, and fecha_creacion to DateTimePicker26, each time the row is
            ' updated.
            Dim consultaSQL As String = "UPDATE gstpr_iso_isometricos SET id_diametro = " & iddiametro & ", id_system = " &
                IIf(idsystem = -1, "Null", idsystem) & ", id_unidad = " & IIf(idunidad = -1, "Null", idunidad) & ", id_modulo = " & IIf(idmodulo = -1, "Null", idmodulo) & ", id_linea = " & IIf(idlinea = -1, "Null", idlinea) &
                ", id_hoja = " & IIf(idhoja = -1, "Null", idhoja) & ", id_empleado = " & _auth_id & ", fecha_creacion = STR_TO_DATE('" & fcreacion.ToShortDateString() &
                "', '%d/%m/%Y'), id_asunto = " & ComboBox23.SelectedValue & ", id_obra_generica = " & ComboBox30.SelectedValue & ", id_categoria = " & IIf(categoria = -1, "Null", categoria) &
                ", id_servicio = " & IIf(servicio = -1, "Null", servicio) & ", cod_isometrico = '" & MySqlHelper.EscapeString(iso) & "', id_especificacion = " & IIf(especificacion = -1, "Null", especificacion) &
                ", id_material = " & IIf(material = -1, "Null", material) & " WHERE id_isometrico = " & ComboBox1.SelectedValue

            cnx.manipuladorDatos(consultaSQL)

            cnx.cerrarConexion()
        Catch ex As Exception
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Restricts ComboBox1 to isometrics that have at least one union in the circuit chosen in
    ''' ComboBox26. It uses a local Conexion rather than the form's cnx.
    ''' </summary>
    Private Sub ComboBox26_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox26.SelectedIndexChanged
        Dim cnx As New Conexion
        Try
            ' Detaches these handlers while ComboBox1 is rebound, so changing its DataSource does
            ' not run ComboBox1_SelectedIndexChanged during the rebind. Both the success and error
            ' paths reattach them.
            RemoveHandler Button1.Click, AddressOf Button1_Click
            RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

            If cnx.isOpen = False Then cnx.abrirConexion()

            ' The WHERE on u.id_circuito discards isometrics with no matching union, so the LEFT
            ' JOIN acts as an inner join. GROUP BY keeps one row per isometric that has several
            ' unions in the circuit. An empty ComboBox26 produces = Null, which matches no row.
            Dim consultaSQL As String = "SELECT i.id_isometrico, i.cod_isometrico FROM gstpr_iso_isometricos AS i
            LEFT JOIN gstpr_iso_union AS u ON u.id_isometrico=i.id_isometrico
            WHERE u.id_circuito = " & IIf(ComboBox26.Text = "", "Null", ComboBox26.SelectedValue) & " GROUP BY i.id_isometrico"
            Dim adaptador As New MySqlDataAdapter(consultaSQL, cnx.conexion)

            tabla23_7.Clear()
            adaptador.Fill(tabla23_7)

            ' An empty result keeps ComboBox1's current binding. If ComboBox1 is already bound to
            ' tabla23_7, though, the Clear above has already emptied it.
            If tabla23_7.Rows.Count() <> 0 Then
                ComboBox1.DataSource = tabla23_7
                ComboBox1.DisplayMember = "cod_isometrico"
                ComboBox1.ValueMember = "id_isometrico"
            End If

            cnx.cerrarConexion()
            AddHandler Button1.Click, AddressOf Button1_Click
            AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        Catch ex As Exception
            ' The handlers are reattached here too, because the Try's own AddHandler calls are
            ' skipped when an error occurs before them.
            AddHandler Button1.Click, AddressOf Button1_Click
            AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Adds another revision to the isometric selected in ComboBox1 using the number in TextBox4,
    ''' then shows the highest stored revision in TextBox1.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim revision As Long = TextBox4.Text
        Dim fecha As Date = DateTimePicker2.Value
        Dim idisometrico As Long = ComboBox1.SelectedValue
        Dim observaciones As String = TextBox51.Text
        Dim insertSQL As String

        Try
            If cnx.isOpen = False Then cnx.abrirConexion()

            insertSQL = "INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision, observaciones) VALUES (" & idisometrico & ", " & revision & ", STR_TO_DATE('" & fecha.ToShortDateString() & "', '%d/%m/%Y'), '" & MySqlHelper.EscapeString(observaciones) & "')"
            cnx.manipuladorDatos(insertSQL)

            ' The maximum is read back rather than copied from TextBox4, so entering a lower
            ' number leaves TextBox1 at the highest. For example, existing revisions 0 and 2 plus
            ' a new 1 show 2.
            Dim pconsultaSQL As String = "SELECT max(revision) AS revis FROM gstpr_iso_revision WHERE id_isometrico= " & ComboBox1.SelectedValue
            Dim dr As MySqlDataReader = cnx.consulta(pconsultaSQL)

            ' MAX returns one row, and it is not Null because the insert above has just added a
            ' revision for this isometric.
            While dr.Read
                TextBox1.Text = dr.Item("revis")
            End While

            dr.Close()
            cnx.cerrarConexion()

        Catch ex As Exception
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub
End Class
