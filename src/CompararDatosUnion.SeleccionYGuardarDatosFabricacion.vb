' Lets the user choose which fabrication fields of one union to write to the database, and then
' saves them. Nine pairs of text boxes feed val_ fields, and nine toggle buttons set matching sel_
' flags to 0 or 1. The definir valor variables method pre-selects every field whose value differs
' between its two boxes. datos_union and datos_asignacion_union refill the shared datosUnion and
' datosAsignacionUnion tables. guardar_datos_Fabricacion reads their row counts, so datosUnion
' must be filled before saving; it then inserts or updates gstpr_iso_produccion and re-points
' material assignments. Button13 runs the save and then reloads the OrdenFabricacionIsometrico
' form's data.
Imports MySqlConnector
Partial Public Class CompararDatosUnion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the nine val_ fields and then, for each field, compares the value with its counterpart
    ''' box, pressing the matching toggle button in code when they differ.
    ''' </summary>
    Public Function actualizar_union_bbdd_definir_valor_variables()

        ' An empty box becomes -1, which later checks read as "no value". The same -1 becomes the
        ' Null check for the material columns in guardar_datos_Fabricacion.
        val_tubero1 = IIf(Me.TextBox26.Text = "", -1, Me.TextBox26.Text)
        val_tubero2 = IIf(Me.TextBox27.Text = "", -1, Me.TextBox27.Text)
        val_soldador1 = IIf(Me.TextBox29.Text = "", -1, Me.TextBox29.Text)
        val_soldador2 = IIf(Me.TextBox30.Text = "", -1, Me.TextBox30.Text)
        val_material1 = IIf(Me.TextBox28.Text = "", -1, Me.TextBox28.Text)
        val_material2 = IIf(Me.TextBox31.Text = "", -1, Me.TextBox31.Text)
        val_wps = IIf(Me.TextBox34.Text = "", -1, Me.TextBox34.Text)
        val_material_aporte = IIf(Me.TextBox32.Text = "", -1, Me.TextBox32.Text)
        val_colada_mat_aporte = IIf(Me.TextBox33.Text = "", -1, Me.TextBox33.Text)

        ' The handler is called directly, so it flips the flag rather than setting it. For
        ' example, TextBox26 = "15" and TextBox12 = "12" turns sel_tubero1 from 0 to 1 and the
        ' button blue, but a flag already at 1 would drop back to 0. When TextBox26 is empty,
        ' nothing happens, whatever TextBox12 holds.
        If Not val_tubero1 = -1 And val_tubero1 <> IIf(Me.TextBox12.Text = "", -1, Me.TextBox12.Text) Then
            Button15_Click(Button15, EventArgs.Empty)
        End If

        If Not val_tubero2 = -1 And val_tubero2 <> IIf(Me.TextBox13.Text = "", -1, Me.TextBox13.Text) Then
            Button16_Click(Button16, EventArgs.Empty)
        End If

        If Not val_soldador1 = -1 And val_soldador1 <> IIf(Me.TextBox15.Text = "", -1, Me.TextBox15.Text) Then
            Button17_Click(Button17, EventArgs.Empty)
        End If

        If Not val_soldador2 = -1 And val_soldador2 <> IIf(Me.TextBox16.Text = "", -1, Me.TextBox16.Text) Then
            Button18_Click(Button18, EventArgs.Empty)
        End If

        If Not val_material1 = -1 And val_material1 <> IIf(Me.TextBox14.Text = "", -1, Me.TextBox14.Text) Then
            Button19_Click(Button19, EventArgs.Empty)
        End If

        If Not val_material2 = -1 And val_material2 <> IIf(Me.TextBox17.Text = "", -1, Me.TextBox17.Text) Then
            Button20_Click(Button20, EventArgs.Empty)
        End If

        If Not val_wps = -1 And val_wps <> IIf(Me.TextBox11.Text = "", -1, Me.TextBox11.Text) Then
            Button23_Click(Button23, EventArgs.Empty)
        End If

        If Not val_material_aporte = -1 And val_material_aporte <> IIf(Me.TextBox9.Text = "", -1, Me.TextBox9.Text) Then
            Button21_Click(Button21, EventArgs.Empty)
        End If

        If Not val_colada_mat_aporte = -1 And val_colada_mat_aporte <> IIf(Me.TextBox10.Text = "", -1, Me.TextBox10.Text) Then
            Button22_Click(Button22, EventArgs.Empty)
        End If


    End Function
    ''' <summary>
    ''' Reads one non-deleted union with its lookup texts and ids. Rows go into the shared
    ''' datosUnion table, and that same table is returned.
    ''' </summary>
    Public Function datos_union(ByVal id_union As Integer) As DataTable
        Dim c_a As New Conexion()
        If Not c_a.isOpen() Then
            c_a.abrirConexion()
        End If
        ' orden1 is a sort key. "12.3" gives "12" (the text before the first dot), "45" gives 45,
        ' "A7" gives "1000_A7" because its conversion is 0 and it starts with a letter, and "0"
        ' stays "0". cod_union gets the repetition code appended only when one is joined.
        Dim query As String = "SELECT CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)) as cod_union, d.diametro_pulgadas, t.tipo_union, z.zona_trabajo, s.schedule, 
r.rating, m.material, c.numero_circuito, sp.spool, u.id_diametro, u.id_tipo_union, u.id_zona_trabajo, u.id_schedule, 
u.id_rating, u.id_material, u.id_circuito, u.spool AS id_spool, u.id_union,  
IF(d.diametro_centesimal > 0, d.diametro_centesimal, 0) as diametro_centesimal, 
IF(u.pulgadas_equivalentes > 0, u.pulgadas_equivalentes, 0) as pulgadas_equivalentes,
IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1), 
if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED), 
IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1, 
u.tie_in,
i.cod_isometrico
FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_zonas_trabajo AS z ON z.id_zona_trabajo=u.id_zona_trabajo
LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule=u.id_schedule
LEFT JOIN gstpr_iso_rating AS r ON r.id_rating=u.id_rating
LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
LEFT JOIN gstpr_calidad_circuitos AS c ON c.id_circuito=u.id_circuito
LEFT JOIN gstpr_iso_spool AS sp ON sp.id_spool=u.spool
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=u.id_cod_repeticion
WHERE u.fecha_eliminar IS NULL AND u.id_union= " & id_union & " ORDER BY CAST(orden1 as INT) ASC, u.id_union"

        Dim da = New MySqlDataAdapter(query, c_a.conexion)
        ' Fill adds rows to whatever the table already holds, so without Clear the rows of earlier
        ' unions would stay in the shared table.
        datosUnion.Clear()
        da.Fill(datosUnion)
        c_a.cerrarConexion()
        Return datosUnion
    End Function
    ''' <summary>
    ''' Returns the union's material assignments that have not been removed (fecha_quitar_asignacion
    ''' is null), using the shared datosAsignacionUnion table in the same clear-then-fill way as
    ''' datos_union.
    ''' </summary>
    Public Function datos_asignacion_union(ByVal id_union As Integer) As DataTable
        Dim c_a As New Conexion()
        If Not c_a.isOpen() Then
            c_a.abrirConexion()
        End If
        Dim query As String = "SELECT 
a.id_asign_materiales, 
a.id_material1, 
a.id_material2, 
a.punto_conexion, 
a.id_usuario,
a.fecha
FROM gstpr_prod_list_asignacionmateriales AS a
WHERE a.fecha_quitar_asignacion IS NULL AND a.id_union= " & id_union

        Dim da = New MySqlDataAdapter(query, c_a.conexion)
        datosAsignacionUnion.Clear()
        da.Fill(datosAsignacionUnion)
        c_a.cerrarConexion()
        Return datosAsignacionUnion
    End Function


    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click

    End Sub

    ''' <summary>
    ''' Closing raises the Closed event handled below.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Close()
    End Sub
    Public Sub CompararDatosUnion_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' When this form closes, the second panel of SplitContainer9 on the
        ' OrdenFabricacionIsometrico form is collapsed.
        OrdenFabricacionIsometrico.SplitContainer9.Panel2Collapsed = True
    End Sub
    Private Sub TextBox_TextChanged(sender As System.Windows.Forms.TextBox, e As System.EventArgs)
        ' Shows a box's full text as its tooltip, which helps when the text is longer than the
        ' box.
        ToolTip1.SetToolTip(sender, sender.Text)
    End Sub

    ''' <summary>
    ''' Each toggle button works this way: a 0 flag becomes 1 and the button turns blue on white, a
    ''' 1 becomes 0 and system colours return, and any other value is left unchanged. A flag of 1
    ''' means guardar_datos_Fabricacion writes that field.
    ''' </summary>
    Private Sub Button15_Click(sender As Button, e As EventArgs) Handles Button15.Click
        If sel_tubero1 = 0 Then
            sel_tubero1 = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_tubero1 = 1 Then
            sel_tubero1 = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub

    ''' <summary>
    ''' The toggle for the second pipe fitter, fed by TextBox27 and compared with TextBox13.
    ''' </summary>
    Private Sub Button16_Click(sender As Button, e As EventArgs) Handles Button16.Click
        If sel_tubero2 = 0 Then
            sel_tubero2 = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_tubero2 = 1 Then
            sel_tubero2 = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub

    Private Sub Button17_Click(sender As Button, e As EventArgs) Handles Button17.Click
        If sel_soldador1 = 0 Then
            sel_soldador1 = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_soldador1 = 1 Then
            sel_soldador1 = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub

    ''' <summary>
    ''' The toggle for the second welder, fed by TextBox30 and compared with TextBox16.
    ''' </summary>
    Private Sub Button18_Click(sender As Button, e As EventArgs) Handles Button18.Click
        If sel_soldador2 = 0 Then
            sel_soldador2 = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_soldador2 = 1 Then
            sel_soldador2 = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub

    Private Sub Button19_Click(sender As Button, e As EventArgs) Handles Button19.Click
        If sel_material1 = 0 Then
            sel_material1 = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_material1 = 1 Then
            sel_material1 = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub

    ''' <summary>
    ''' The toggle for material2, which is saved into gstpr_prod_list_asignacionmateriales instead
    ''' of gstpr_iso_produccion.
    ''' </summary>
    Private Sub Button20_Click(sender As Button, e As EventArgs) Handles Button20.Click
        If sel_material2 = 0 Then
            sel_material2 = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_material2 = 1 Then
            sel_material2 = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub
    ''' <summary>
    ''' The toggle for the WPS, fed by TextBox34 and compared with TextBox11.
    ''' </summary>
    Private Sub Button23_Click(sender As Button, e As EventArgs) Handles Button23.Click
        If sel_wps = 0 Then
            sel_wps = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_wps = 1 Then
            sel_wps = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub
    Private Sub Button21_Click(sender As Button, e As EventArgs) Handles Button21.Click
        If sel_material_aporte = 0 Then
            sel_material_aporte = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_material_aporte = 1 Then
            sel_material_aporte = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub
    ''' <summary>
    ''' The toggle for the filler heat, which writes the same material_aporte column as Button21.
    ''' </summary>
    Private Sub Button22_Click(sender As Button, e As EventArgs) Handles Button22.Click
        If sel_colada_mat_aporte = 0 Then
            sel_colada_mat_aporte = 1
            sender.BackColor = Color.Blue
            sender.ForeColor = Color.White
        ElseIf sel_colada_mat_aporte = 1 Then
            sel_colada_mat_aporte = 0
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
        End If
    End Sub
    ''' <summary>
    ''' Writes the selected fields. When datosUnion has no rows, it inserts a production record;
    ''' otherwise it updates the record identified by id_produccion_iso. The material1 and material2
    ''' choices go to the assignment table in both cases.
    ''' </summary>
    Private Sub guardar_datos_Fabricacion()
        Dim c_a As New Conexion()
        If Not c_a.isOpen() Then
            c_a.abrirConexion()
        End If
        ' The form's date is formatted as a MySQL date literal and used for both fecha_armado and
        ' fecha_soldado on insert.
        Dim fecha As String = OrdenFabricacionIsometrico.DateTimePicker1.Value.ToString("yyyy-MM-dd")

        ' The filler heat (colada de material de aporte) is stored in material_aporte.
        If sel_tubero1 + sel_tubero2 + sel_soldador1 + sel_soldador2 + sel_material1 + sel_material2 + sel_material_aporte + sel_wps + sel_colada_mat_aporte = 0 Then
            ' With every flag at 0 there is nothing to write, so the connection opened above is
            ' closed before leaving.
            MsgBox("No hay datos para modificar")
            c_a.cerrarConexion()
            Exit Sub
        End If

        Dim query As String

        '<Obtener datos de asignación de materiales para esta unión
        datos_asignacion_union(id_union)
        ' When the union has no active assignment, the assignment updates below target rows stored
        ' under id_union 1 and move them to this union; otherwise they rewrite this union's own
        ' rows.
        Dim asignacion_material_union_id_union As Integer
        If datosAsignacionUnion.Rows.Count = 0 Then
            asignacion_material_union_id_union = 1
        Else
            asignacion_material_union_id_union = id_union
        End If
        '/>

        Try
            '<Si no hay datos obtenidos de la union 
            If datosUnion.Rows.Count = 0 Then
                ' Unselected fields are inserted as Null. material_aporte takes the filler
                ' material when Button21 is selected, otherwise the filler heat when Button22 is
                ' selected, otherwise Null.
                query = "INSERT INTO gstpr_iso_produccion (id_union, armado1, armado2, fecha_armado, soldado1, soldado2, fecha_soldado, material_aporte, id_wps, empleado_crear, fecha_crear) VALUES 
(" & id_union & ", " & IIf(sel_tubero1 = 1, val_tubero1, "Null") & ", " & IIf(sel_tubero2 = 1, val_tubero2, "Null") & ", " & "'" & fecha & "'" & ", " & IIf(sel_soldador1 = 1, val_soldador1, "Null") & ", " & IIf(sel_soldador2 = 1, val_soldador2, "Null") & ", 
" & "'" & fecha & "'" & ", " & IIf(sel_material_aporte = 1, val_material_aporte, IIf(sel_colada_mat_aporte = 1, val_colada_mat_aporte, "Null")) & ", " & IIf(sel_wps = 1, val_wps, "Null") & ", " & _auth_id & ", Now())"
                c_a.manipuladorDatos(query)

                ' Assignment rows are changed only when the user created them (id_usuario =
                ' _auth_id) and they are still active.
                If sel_material1 = 1 Then
                    query = "UPDATE gstpr_prod_list_asignacionmateriales SET id_union = " & id_union & ", id_material1 = " & IIf(val_material1 = -1, "Null", val_material1) & " WHERE id_union = " & asignacion_material_union_id_union & " AND fecha_quitar_asignacion IS NULL AND id_usuario = " & _auth_id
                    c_a.manipuladorDatos(query)
                End If

                If sel_material2 = 1 Then
                    query = "UPDATE gstpr_prod_list_asignacionmateriales SET id_union = " & id_union & ", id_material2 = " & IIf(val_material2 = -1, "Null", val_material2) & " WHERE id_union = " & asignacion_material_union_id_union & " AND fecha_quitar_asignacion IS NULL AND id_usuario = " & _auth_id
                    c_a.manipuladorDatos(query)
                End If

                c_a.cerrarConexion()
            Else
                ' Each selected field adds "column = value," to the SET list, and the final
                ' fecha_modificar ends the list, so the trailing commas never dangle. If both
                ' filler toggles are selected, material_aporte appears twice, with the heat value
                ' last.
                query = "UPDATE gstpr_iso_produccion SET empleado_modificar = " & _auth_id & "," & IIf(sel_tubero1 = 1, " armado1 = " & val_tubero1 & ",", "") & IIf(sel_tubero2 = 1, " armado2 = " & val_tubero2 & ",", "") & IIf(sel_soldador1 = 1, " soldado1 = " & val_soldador1 & ",", "") & IIf(sel_soldador2 = 1, " 
soldado2 = " & val_soldador2 & ",", "") & IIf(sel_material_aporte = 1, " material_aporte = " & val_material_aporte & ",", "") & IIf(sel_wps = 1, " id_wps = " & val_wps & ",", "") & IIf(sel_colada_mat_aporte = 1, " material_aporte = " & val_colada_mat_aporte & ",", "") & " fecha_modificar = Now() WHERE id_produccion_iso = " & id_produccion_iso
                c_a.manipuladorDatos(query)
                ' Unlike the insert branch, these assignment updates do not filter by id_usuario.
                If sel_material1 = 1 Then
                    query = "UPDATE gstpr_prod_list_asignacionmateriales SET id_union = " & id_union & ", id_material1 = " & IIf(val_material1 = -1, "Null", val_material1) & " WHERE id_union = " & asignacion_material_union_id_union & " AND fecha_quitar_asignacion IS NULL"
                    c_a.manipuladorDatos(query)
                End If

                If sel_material2 = 1 Then
                    query = "UPDATE gstpr_prod_list_asignacionmateriales SET id_union = " & id_union & ", id_material2 = " & IIf(val_material2 = -1, "Null", val_material2) & " WHERE id_union = " & asignacion_material_union_id_union & " AND fecha_quitar_asignacion IS NULL"
                    c_a.manipuladorDatos(query)
                End If

                c_a.cerrarConexion()
            End If
            '/>

        Catch ex As Exception
            ' The connection is closed on failure too, and Err reports the caught exception's
            ' number and description.
            c_a.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly, Err.Description)
        End Try

    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        ' The save runs before the reloads below so they read the new values.
        guardar_datos_Fabricacion()
        Dim Consultas_union As New Consultas_OrdenFabricacion(asunto, _auth_id, id_cliente, _obra_generica)
        Consultas_union.Quitar_Reserva_material_antes_asignar(-1, -1)

        OrdenFabricacionIsometrico.obtener_datos_fabricacion_por_union()
        OrdenFabricacionIsometrico.pasar_datos_fabricacion_por_union()

        ' After the main form is refreshed, the selections are recomputed from the reloaded data
        ' and the text boxes. The despiece and union lists are then refilled.
        actualizar_union_bbdd_datos_seleccionados(todosDatosFabricacionPorUnion, todosDatosSeleccionadosPorUnion)
        actualizar_union_bbdd_definir_valor_variables()
        OrdenFabricacionIsometrico.llenar_despiece()
        OrdenFabricacionIsometrico.obtener_todosUnion()
    End Sub

End Class
