' Creates and updates quality-test circuit records, loads isometrics and their joints into combo
' boxes and a grid, and draws the selected circuit in Panel2 as rows of checkboxes. Choosing a
' circuit in ComboBox35 loads its test type and pressure, reloads the sub-circuit combos, then
' calls dibujar_circuito. That method calls añadir_ensayos_a_circuito once per joint. Before each
' call it sets the form fields nombrex and localizadory, which pass the joint's checkbox name and
' vertical position. Each query opens the shared cnx connection if it is closed, and closes it
' once the data is read.
Imports Renci.SshNet
Imports Renci.SshNet.Common
Imports MySqlConnector
Imports System.DirectoryServices.Protocols
Imports System.DirectoryServices
Imports OfficeOpenXml
Imports System.Net.Mime.MediaTypeNames
Imports System.Windows

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form


    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim numero_circuito As String = Me.ComboBox35.Text

        ' Only RadioButtons placed directly on TabPage5 are searched, and the first checked one
        ' wins.
        Dim selectedRadio As RadioButton = Me.TabPage5.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        If IsNothing(selectedRadio) Then
            'Aquí manejas el caso en que ningún RadioButton está seleccionado
            MsgBox("Seleccione Prueba Hidráulica o Dosier Mecánico")
            Return
        End If

        ' The test type comes from the suffix after the underscore in the control name, so
        ' RadioButton29_0 gives 0 and RadioButton30_1 gives 1. This matches the mapping that the
        ' ComboBox35 handler uses in reverse.
        Dim radioButtonValue As Integer = Val(Split(selectedRadio.Name, "_")(1))
        Dim agrupacion_01 As Integer = Me.ComboBox40.SelectedValue
        Dim agrupacion_02 As Integer = Me.ComboBox41.SelectedValue
        Dim presion As String = Me.TextBox42.Text
        Dim id_asunto As Integer = Me.ComboBox23.SelectedValue 'asunto
        Dim id_obra As Integer = Me.ComboBox30.SelectedValue 'obra
        Dim fecha_crear As Date = Me.DateTimePicker26.Value
        Dim fecha_lim As Date = Me.DateTimePicker14.Value

        Dim conect_insert2 As New Conexion
        If (conect_insert2.isOpen() = False) Then
            conect_insert2.abrirConexion()
        End If

        Dim consulta_insert2 As String
        ' Only the circuit number and pressure are sent as parameters. The dates are written with
        ' ToShortDateString and parsed back with '%d/%m/%Y', so the current culture must format
        ' short dates as day, month, year.
        consulta_insert2 = "INSERT INTO gstpr_calidad_circuitos (" &
                          "agrupacion_01, agrupacion_02, numero_circuito, presion, id_asunto, id_obra_generica, tipo_prueba, fecha_limite, usuario, fecha_crear) VALUES (" & agrupacion_01 & ", " & agrupacion_02 & ", @numero_circuito, @presion, " & id_asunto & ", " & id_obra & ", " & radioButtonValue & ", STR_TO_DATE('" & fecha_lim.ToShortDateString & "', '%d/%m/%Y'), " & _auth_id & ", STR_TO_DATE('" & fecha_crear.ToShortDateString & "', '%d/%m/%Y'))"


        ' The Finally block closes the connection even when the insert throws, and the exception
        ' still reaches the caller.
        Try
            Using comando_insert2 As New MySqlCommand(consulta_insert2, conect_insert2.conexion)
                comando_insert2.Parameters.AddWithValue("@numero_circuito", numero_circuito)
                comando_insert2.Parameters.AddWithValue("@presion", presion)
                comando_insert2.ExecuteNonQuery()
            End Using
        Finally
            conect_insert2.cerrarConexion()
        End Try

    End Sub

    ''' <summary>
    ''' Updates the circuit whose id is ComboBox35's SelectedValue, whereas Button18 uses the
    ''' combo's text as the number of a new circuit.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim id_circuito As String = Me.ComboBox35.SelectedValue

        Dim selectedRadio As RadioButton = Me.TabPage5.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        If IsNothing(selectedRadio) Then
            MsgBox("Seleccione Prueba Hidráulica o Dosier Mecánico")
            Return
        End If

        Dim radioButtonValue As Integer = Val(Split(selectedRadio.Name, "_")(1))
        Dim agrupacion_01 As Integer = Me.ComboBox40.SelectedValue
        Dim agrupacion_02 As Integer = Me.ComboBox41.SelectedValue
        Dim presion As String = Me.TextBox42.Text
        Dim id_asunto As Integer = Me.ComboBox23.SelectedValue 'asunto
        Dim id_obra As Integer = Me.ComboBox30.SelectedValue 'obra
        ' DateTimePicker26 supplies the creation date on insert and the modification date here.
        Dim fecha_modif As Date = Me.DateTimePicker26.Value

        Dim conect_update2 As New Conexion
        If (conect_update2.isOpen() = False) Then
            conect_update2.abrirConexion()
        End If

        Dim consulta_update2 As String
        ' The circuit number and the deadline are left unchanged by this update.
        consulta_update2 = "UPDATE gstpr_calidad_circuitos SET agrupacion_01 = " & agrupacion_01 & ", agrupacion_02 = " & agrupacion_02 & " , presion = @presion , id_asunto = " & id_asunto & ", id_obra_generica = " & id_obra & " , tipo_prueba = " & radioButtonValue & " , usuario = " & _auth_id & " , fecha_modif = STR_TO_DATE('" & fecha_modif.ToShortDateString & "', '%d/%m/%Y') WHERE id_circuito = @id_circuito"

        Try
            Using comando_update2 As New MySqlCommand(consulta_update2, conect_update2.conexion)
                comando_update2.Parameters.AddWithValue("@presion", presion)
                comando_update2.Parameters.AddWithValue("@id_circuito", id_circuito)
                comando_update2.ExecuteNonQuery()
            End Using
        Finally
            conect_update2.cerrarConexion()
        End Try

        ' The three circuit combos are reloaded so they reflect the edited record.
        cargar_circuito(ComboBox26, tabla29)
        cargar_circuito(ComboBox20, tabla29_1)
        cargar_circuito(ComboBox38, tabla29_2)
    End Sub

    Private Sub ComboBox37_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox37.SelectedIndexChanged
        ' Detaching the handler stops ComboBox36 from querying joints while its DataSource is
        ' being rebound, since rebinding raises SelectedIndexChanged.
        RemoveHandler Me.ComboBox36.SelectedIndexChanged, AddressOf Me.ComboBox36_SelectedIndexChanged

        If (Me.cnx.isOpen()) = False Then
            Me.cnx.abrirConexion()
        End If

        Dim consulta As String = "SELECT id_isometrico, cod_isometrico FROM gstpr_iso_isometricos WHERE id_asunto = " & ComboBox23.SelectedValue & " AND id_linea = " & Me.ComboBox37.SelectedValue & " AND fecha_eliminar IS NULL"
        Dim poblar As New MySqlDataAdapter(consulta, cnx.conexion)
        Me.tabla23_12.Clear()
        poblar.Fill(Me.tabla23_12)
        cnx.cerrarConexion()

        ' With no isometrics the binding is not reset. A combo already bound to tabla23_12 then
        ' shows the table that was just cleared.
        If Me.tabla23_12.Rows.Count <> 0 Then
            Me.ComboBox36.DataSource = Me.tabla23_12
            ComboBox36.DisplayMember = "cod_isometrico"
            ComboBox36.ValueMember = "id_isometrico"
        End If

        ' The joint grid is cleared so joints of the previous isometric do not stay visible until
        ' a new isometric is chosen.
        AddHandler Me.ComboBox36.SelectedIndexChanged, AddressOf Me.ComboBox36_SelectedIndexChanged
        Me.DataGridView3.Rows.Clear()
    End Sub

    Private Sub ComboBox36_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox36.SelectedIndexChanged
        If (Me.cnx.isOpen()) = False Then
            Me.cnx.abrirConexion()
        End If
        ' LEFT JOINs keep joints that lack a diameter, type, material or schedule; those cells
        ' come back as DBNull.
        Dim consulta As String = "SELECT u.id_union, u.cod_union, u.id_diametro, d.diametro_pulgadas, t.tipo_union, s.schedule, m.material, u.id_isometrico FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule=u.id_schedule
WHERE u.id_isometrico = " & Me.ComboBox36.SelectedValue & " AND u.fecha_eliminar IS NULL"
        Dim poblar As New MySqlDataAdapter(consulta, cnx.conexion)
        Me.tabla35.Clear()
        poblar.Fill(Me.tabla35)
        cnx.cerrarConexion()

        ' The grid is emptied first, so the duplicate check below only skips repeated id_union
        ' values within this one result.
        Me.DataGridView3.Rows.Clear()
        For Each fila As DataRow In tabla35.Rows
            Dim anadir As Integer = 0
            For Each row In Me.DataGridView3.Rows
                ' Column 5 holds id_union, following the column order used in Rows.Add below.
                If Me.DataGridView3.Rows(row.index).Cells(5).Value = fila.Item("id_union") Then
                    anadir = 1
                End If
            Next
            If anadir = 0 Then
                Dim row_number As Integer = Me.DataGridView3.Rows.Count
                ' Column order is code, type, diameter, schedule, material, id_union,
                ' id_isometrico.
                Me.DataGridView3.Rows.Add(fila.Item("cod_union"), fila.Item("tipo_union"), fila.Item("diametro_pulgadas"), fila.Item("schedule"), fila.Item("material"), fila.Item("id_union"), fila.Item("id_isometrico"))
                ' Turning off the new-row placeholder keeps it out of the row count and the
                ' selection loop.
                Me.DataGridView3.AllowUserToAddRows = False

            End If
        Next

        ' Every loaded joint is selected by default.
        If ((Me.DataGridView3.Rows.Count) > 0) Then
            For A As Integer = 0 To (Me.DataGridView3.Rows.Count - 1)
                Me.DataGridView3.Rows(A).Selected = True
            Next
        End If

    End Sub

    Private Sub ComboBox35_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox35.SelectedIndexChanged
        If (Me.cnx.isOpen()) = False Then
            Me.cnx.abrirConexion()
        End If

        Dim tipo_prueba As Integer
        Dim presion As String
        ' If several rows match, the last row's values win. If none match, tipo_prueba stays 0 and
        ' presion stays Nothing.
        Dim consulta2 As String = "SELECT * FROM gstpr_calidad_circuitos WHERE id_circuito = " & Me.ComboBox35.SelectedValue
        lect = cnx.consulta(consulta2)
        While lect.Read()
            ' A null test type defaults to 1, and a null pressure is shown as 1.
            tipo_prueba = IIf(IsDBNull(lect("tipo_prueba")), 1, lect("tipo_prueba"))
            presion = IIf(IsDBNull(lect("presion")), 1, lect("presion"))
        End While
        lect.Close()
        cnx.cerrarConexion()
        Me.TextBox42.Text = presion


        ' Values other than 0 and 1 leave both radio buttons as they were.
        If tipo_prueba = 0 Then
            Me.RadioButton29_0.Checked = True
            Me.RadioButton30_1.Checked = False
        ElseIf tipo_prueba = 1 Then
            Me.RadioButton29_0.Checked = False
            Me.RadioButton30_1.Checked = True
        End If


        cargar_subcircuito(ComboBox40, tabla49, ComboBox35.SelectedValue)
        cargar_subcircuito(ComboBox41, tabla49_1, ComboBox35.SelectedValue)


        ' The panel is redrawn after the sub-circuit combos are reloaded, and focus then moves to
        ' Panel2.
        dibujar_circuito()
        Panel2.Select()

    End Sub


    Private Sub dibujar_circuito()

        Me.Panel2.VerticalScroll.Visible = True
        ' Disposing a control removes it from the collection, so index 0 always holds the next
        ' control and the loop ends when Panel2 is empty.
        While Me.Panel2.Controls.Count > 0
            Me.Panel2.Controls(0).Dispose()
        End While
        Me.Panel2.Controls.Clear()

        Dim id_circuito As Integer = Me.ComboBox35.SelectedValue


        If (Me.cnx.isOpen()) = False Then
            Me.cnx.abrirConexion()
        End If

        ' Ordering by isometric and then joint lets the loop detect group changes by comparing
        ' each row with the previous one. A joint with several repetitions yields several rows,
        ' and only the first row's cod_repeticion is drawn.
        Dim consulta As String = "SELECT i.id_isometrico, u.id_union, u.id_tipo_union, rr.id_repeticion, i.cod_isometrico, u.cod_union, t.tipo_union, d.diametro_pulgadas, rr.cod_repeticion FROM gstpr_iso_isometricos AS i
LEFT JOIN gstpr_iso_union AS u ON u.id_isometrico=i.id_isometrico
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union
WHERE u.id_circuito= " & id_circuito & " ORDER BY i.id_isometrico, u.id_union"

        Dim poblar As New MySqlDataAdapter(consulta, cnx.conexion)
        Me.tabla37.Clear()
        poblar.Fill(Me.tabla37)
        Me.cnx.cerrarConexion()

        ' Vertical layout cursor in pixels. It starts at 16 and grows by 30 for every isometric or
        ' joint checkbox.
        Dim localizadoy As Integer = 16
        Dim iso_actual As Integer = -1
        Dim union_actual As Integer = -1


        For Each fila As DataRow In tabla37.Rows

            Dim isometrico_fila As Integer = fila.Item("id_isometrico")
            If isometrico_fila <> iso_actual Then
                Dim iso_checkbox1 As New System.Windows.Forms.CheckBox()
                iso_checkbox1.Name = "circckbox_" & fila.Item("id_isometrico") & "_iso_Panel2"
                iso_checkbox1.Text = fila.Item("cod_isometrico")
                iso_checkbox1.Height = 20
                iso_checkbox1.Width = 250
                iso_checkbox1.Location = New System.Drawing.Point(16, localizadoy)
                iso_checkbox1.Visible = True
                AddHandler iso_checkbox1.Click, AddressOf Me.seleccionar_uniones_del_isometrico_panel2
                Me.Panel2.Controls.Add(iso_checkbox1)
                localizadoy = localizadoy + 30
                iso_actual = isometrico_fila
            End If


            Dim union_fila As Integer = fila.Item("id_union")
            ' A joint checkbox is drawn once per id_union, however many repetition rows the joint
            ' has.
            If union_fila <> union_actual Then


                Dim joint_checkbox = New CheckBox()
                joint_checkbox.Name = "circckbox_" & fila.Item("id_union") & "_union_" & isometrico_fila 'circckbox_5_union_1
                ' nombrex and localizadory hand this joint's name and y position to
                ' añadir_ensayos_a_circuito. Both must be set before the call below.
                nombrex = joint_checkbox.Name


                joint_checkbox.Text = fila.Item("tipo_union") & " - " & fila.Item("cod_union") & " - " & fila.Item("cod_repeticion") & " -Ø " & fila.Item("diametro_pulgadas")
                joint_checkbox.Height = 20
                joint_checkbox.Width = 150
                joint_checkbox.Location = New System.Drawing.Point(46, localizadoy)
                localizadory = localizadoy

                joint_checkbox.Visible = True
                ' The joint box is disabled, so only añadir_ensayos_a_circuito can check it.
                joint_checkbox.Enabled = False
                Me.Panel2.Controls.Add(joint_checkbox)
                localizadoy = localizadoy + 30
                union_actual = union_fila

                ' The call runs after the joint checkbox has been added, so the name search inside
                ' it can find the box.
                Me.añadir_ensayos_a_circuito()
            End If

        Next

    End Sub


    Private Sub añadir_ensayos_a_circuito()
        Dim error_realizacion As Integer = 0

        ' For a name like circckbox_5_union_1, the second underscore-separated part gives the
        ' joint id 5.
        Dim union_id As Integer = Val(Split(nombrex, "_")(1))

        If (Me.cnx.isOpen()) = False Then
            Me.cnx.abrirConexion()
        End If


        ' Grouping by joint and test type gives one row per test type, even when several result
        ' rows exist.
        Dim consulta As String = "SELECT d.id_union, d.id_tipo_ensayo, t.orden, e.liberado AS liberado FROM gstpr_calidad_datos_remesa AS d
        LEFT JOIN gstpr_calidad_tipos_ensayos AS t ON t.id_ensayo=d.id_tipo_ensayo
        LEFT JOIN gstpr_calidad_resultados_ensayos AS e ON e.id_ensayo = d.id_tipo_ensayo AND e.id_union = d.id_union
        WHERE d.id_union = " & union_id & " GROUP BY d.id_union, d.id_tipo_ensayo"


        Dim adaptador As New MySqlDataAdapter(consulta, cnx.conexion)
        Me.tabla38.Clear()
        adaptador.Fill(Me.tabla38)
        cnx.cerrarConexion()


        If (tabla38.Rows.Count <> 0) Then

            For Each fila As DataRow In tabla38.Rows

                Dim iso_checkbox = New CheckBox()
                ' The test's orden is appended to the joint's name, for example
                ' circckbox_5_union_1_2.
                iso_checkbox.Name = nombrex & "_" & fila.Item("orden")
                iso_checkbox.Height = 14
                iso_checkbox.Width = 13

                ' Test boxes sit on the joint's row at x = 230 + orden × 80, so orden 2 lands at
                ' 390.
                iso_checkbox.Location = New System.Drawing.Point(230 + (fila.Item("orden") * 80), localizadory)
                iso_checkbox.Visible = True
                iso_checkbox.FlatStyle = FlatStyle.Flat
                ' A liberado value of 1 marks the test as released (cyan and checked). Null or any
                ' other value shows red and flags the joint as incomplete.
                If IIf(IsDBNull(fila.Item("liberado")), 0, fila.Item("liberado")) = 1 Then
                    iso_checkbox.BackColor = Color.Cyan
                    iso_checkbox.Checked = True
                    iso_checkbox.Enabled = False
                Else
                    iso_checkbox.BackColor = Color.Red
                    iso_checkbox.Enabled = False
                    error_realizacion = 1
                End If

                Me.Panel2.Controls.Add(iso_checkbox)
            Next


            ' The joint box turns cyan and checked only when the joint has at least one test and
            ' every test is released.
            If error_realizacion = 0 Then
                For Each ctrl As Control In Me.Panel2.Controls
                    If TypeOf (ctrl) Is CheckBox Then
                        Dim chkBox As CheckBox = CType(ctrl, CheckBox)
                        ' An exact name match picks the joint box and excludes its test boxes,
                        ' whose names carry an extra suffix.
                        If chkBox.Name = nombrex Then
                            chkBox.Checked = True
                            chkBox.BackColor = Color.Cyan
                        End If
                    End If
                Next
            End If 'anadir si error realizacion=0

        End If ' end tabla_38 vacio

    End Sub


End Class
