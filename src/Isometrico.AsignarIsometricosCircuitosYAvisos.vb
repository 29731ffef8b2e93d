' Assigns isometrics and circuits to employees per department, shows who holds an assignment, and
' assembles notification emails for a union. The two button handlers take the department from the
' checked radio in Panel20 and the employee from ComboBox69. For each checked box they insert an
' assignment row or, after confirmation, update the existing one. The marcar_ routines load the
' assignment rows of one clicked item into shared tables and color the matching employee labels:
' Panel18 for department 1 and Panel19 for department 2. datos_a_comunicar gathers the assignees
' of a union's isometric and circuit, climbs the organigram through buscar_superior to add their
' superiors, and passes html_correo's text to EnvioMail.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigns the employee chosen in ComboBox69 to each checked isometric for the department
    ''' chosen in Panel20. Where an assignment row already exists for that isometric and department,
    ''' the row is reused through an update instead of a second insert.
    ''' </summary>
    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        Dim cnx_ As New Conexion
        Dim id_asignacion As Integer
        If ComboBox69.Text = "" Then
            MsgBox("Introduce un empleado")
            Exit Sub
        End If
        ' The department id is the part of the checked radio's name after the first underscore, so
        ' a radio named "rb_2" gives id_departamento 2.
        Dim depart = Panel20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim departamento() As String = depart.Name.Split("_")
        Dim id_departamento As Integer = departamento(1)
        ' SelectedValue is converted to Integer, so the combo's values must be numeric employee
        ' codes.
        Dim cod_empleado As Integer = ComboBox69.SelectedValue
        Dim insertErrores As String
        Dim id_isometrico As Integer
        ' The shared connection cnx runs the lookups into the shared reader lect. Writes go
        ' through the local cnx_, which is opened and closed for each checked box.
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        ' Each control in Panel23 is cast to CheckBox, so the panel must hold only check boxes.
        ' The isometric id is the second underscore-separated part of the box name.
        For Each Bt As CheckBox In Panel23.Controls
            If Bt.Checked Then

                Dim dat() As String = Bt.Name.Split("_")
                id_isometrico = dat(1)

                ' An empty result means the isometric has no assignment in this department yet,
                ' which leads to an insert.
                Dim sql As String = "SELECT id_asignar_iso FROM gstpr_config_asignar_isometrico WHERE id_isometrico= " & id_isometrico & " AND id_departamento= " & id_departamento
                lect = cnx.consulta(sql)


                If lect.HasRows = False Then
                    lect.Close()
                    If cnx_.isOpen = False Then
                        cnx_.abrirConexion()
                    End If

                    ' _auth_id is recorded as the creator, and Now() lets the database server
                    ' stamp the creation time.
                    insertErrores = "INSERT INTO gstpr_config_asignar_isometrico (id_isometrico, cod_empleado, empleado_crear, fecha_crear, id_departamento) VALUES (" & id_isometrico & ", " & cod_empleado & ", " & _auth_id & ",Now(), " & id_departamento & ")"
                    cnx_.manipuladorDatos(insertErrores)
                    cnx_.cerrarConexion()
                Else
                    ' If several rows match, the id of the last row read is the one that gets
                    ' updated.
                    While lect.Read
                        id_asignacion = lect("id_asignar_iso")
                    End While
                    lect.Close()
                    If cnx_.isOpen = False Then
                        cnx_.abrirConexion()
                    End If
                    ' Only Yes updates the row. No or Cancel leaves it untouched and leaves the
                    ' loop, so later checked boxes are not processed, yet the closing message
                    ' still reports that the selection was assigned.
                    If MsgBox("el isometrico ya estaba asignado, desea cambiarlo", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                        insertErrores = "UPDATE gstpr_config_asignar_isometrico SET id_isometrico = " & id_isometrico & " , cod_empleado = " & cod_empleado & " , empleado_modificar = " & _auth_id & " , fecha_modificar = Now() WHERE id_asignar_iso = " & id_asignacion
                        cnx_.manipuladorDatos(insertErrores)
                        cnx_.cerrarConexion()
                    Else
                        cnx_.cerrarConexion()
                        lect.Close()
                        Exit For
                    End If

                End If
                ' These close calls run on every processed box, whichever branch was taken, so
                ' each iteration starts with cnx_ closed.
                cnx_.cerrarConexion()
                lect.Close()
            End If
        Next
        ' Reached both after a full pass and after the user stopped the loop.
        cnx.cerrarConexion()
        MsgBox("Los isometricos seleccionados se han asignado")

    End Sub

    ''' <summary>
    ''' Same flow as the isometric handler, applied to the checked circuit boxes in Panel24 and the
    ''' gstpr_config_asignar_circuito table.
    ''' </summary>
    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        Dim cnx_ As New Conexion

        Dim id_asignacion As Integer
        If ComboBox69.Text = "" Then
            MsgBox("Introduce un empleado")
            Exit Sub
        End If
        Dim depart = Panel20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim departamento() As String = depart.Name.Split("_")
        Dim id_departamento As Integer = departamento(1)
        Dim cod_empleado As Integer = ComboBox69.SelectedValue
        Dim insertErrores As String
        Dim id_circuito As Integer
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        For Each Bt As CheckBox In Panel24.Controls
            If Bt.Checked Then

                ' The circuit id is the second underscore-separated part of the box name, for
                ' example "cb_15" gives 15.
                Dim dat() As String = Bt.Name.Split("_")
                id_circuito = dat(1)

                Dim sql As String = "SELECT id_asignar_circuito FROM gstpr_config_asignar_circuito WHERE id_circuito= " & id_circuito & " AND id_departamento= " & id_departamento
                lect = cnx.consulta(sql)


                If lect.HasRows = False Then
                    lect.Close()
                    If cnx_.isOpen = False Then
                        cnx_.abrirConexion()
                    End If

                    insertErrores = "INSERT INTO gstpr_config_asignar_circuito (id_circuito, cod_empleado, empleado_crear, fecha_crear, id_departamento) VALUES (" & id_circuito & ", " & cod_empleado & ", " & _auth_id & ",Now(), " & id_departamento & ")"
                    ' Unlike the isometric path, cnx_ stays open here and is closed after the If
                    ' block.
                    cnx_.manipuladorDatos(insertErrores)
                Else
                    While lect.Read
                        id_asignacion = lect("id_asignar_circuito")
                    End While
                    lect.Close()
                    If cnx_.isOpen = False Then
                        cnx_.abrirConexion()
                    End If
                    ' Only Yes updates the row. Any other answer stops processing the remaining
                    ' boxes.
                    If MsgBox("el circuito ya estaba asignado, desea cambiarlo", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                        insertErrores = "UPDATE gstpr_config_asignar_circuito SET id_circuito = " & id_circuito & " , cod_empleado = " & cod_empleado & " , empleado_modificar = " & _auth_id & " , fecha_modificar = Now() WHERE id_asignar_circuito = " & id_asignacion
                        cnx_.manipuladorDatos(insertErrores)
                    Else
                        cnx_.cerrarConexion()
                        lect.Close()
                        Exit For
                    End If

                End If
                cnx_.cerrarConexion()
                lect.Close()
            End If
        Next
        cnx.cerrarConexion()
        MsgBox("Los circutos seleccionados se han asignado")
    End Sub
    ''' <summary>
    ''' Loads the assignment rows of the clicked isometric into tabla74. It then paints the assigned
    ''' employee's label yellow in Panel18 for department 1 or in Panel19 for department 2.
    ''' </summary>
    Private Sub marcar_isometrico_asignado(sender As CheckBox, e As EventArgs)
        Dim cnx_ As New Conexion
        If cnx_.isOpen = False Then
            cnx_.abrirConexion()
        End If

        Dim sql As String = "SELECT cod_empleado, id_departamento FROM gstpr_config_asignar_isometrico WHERE id_isometrico= " & sender.Name.Split("_")(1)
        ' The adapter fills through the local connection. tabla74 is cleared first so rows from an
        ' earlier click do not mix in.
        Dim data As New MySqlDataAdapter(sql, cnx_.conexion)
        tabla74.Clear()
        data.Fill(tabla74)


        cnx_.cerrarConexion()
        ' Every label in both panels goes back to the default color before painting, so highlights
        ' from a previous item disappear.
        For Each Label As Label In Panel18.Controls
            Label.BackColor = SystemColors.Control
        Next
        For Each Label As Label In Panel19.Controls
            Label.BackColor = SystemColors.Control
        Next
        If tabla74.Rows.Count = 0 Then
            For Each Label As Label In Panel18.Controls
                Label.BackColor = SystemColors.Control
            Next
            For Each Label As Label In Panel19.Controls
                Label.BackColor = SystemColors.Control
            Next
        End If


        ' Each row repaints its whole panel and resets every other label in it. When two rows
        ' share a department, only the last row's employee stays yellow: rows for employees 4 then
        ' 9 in department 1 leave only label_9_Panel18 marked.
        For Each r In tabla74.Rows
            If r("id_departamento") = 1 Then
                For Each Label As Label In Panel18.Controls
                    ' The expected label suffix differs in case between panels, "_Panel18" against
                    ' "_panel19". Under the default binary compare the = test is case-sensitive,
                    ' so the labels must be named exactly this way.
                    If Label.Name = "label_" & r("cod_empleado") & "_Panel18" Then
                        Label.BackColor = Color.Yellow
                    Else
                        Label.BackColor = SystemColors.Control
                    End If
                Next
            ElseIf r("id_departamento") = 2 Then
                For Each Label As Label In Panel19.Controls
                    If Label.Name = "label_" & r("cod_empleado") & "_panel19" Then
                        Label.BackColor = Color.Yellow
                    Else
                        Label.BackColor = SystemColors.Control
                    End If
                Next
            End If

        Next
    End Sub
    ''' <summary>
    ''' Circuit counterpart of the isometric routine: it fills tabla75 and paints the assigned
    ''' employees' labels aquamarine.
    ''' </summary>
    Private Sub marcar_circuito_asignado(sender As CheckBox, e As EventArgs)
        Dim cnx_ As New Conexion
        If cnx_.isOpen = False Then
            cnx_.abrirConexion()
        End If

        Dim sql As String = "SELECT cod_empleado, id_departamento FROM gstpr_config_asignar_circuito WHERE id_circuito= " & sender.Name.Split("_")(1)
        Dim data As New MySqlDataAdapter(sql, cnx_.conexion)
        tabla75.Clear()
        data.Fill(tabla75)


        cnx_.cerrarConexion()
        ' Labels are reset only when the circuit has no rows at all. A panel whose department has
        ' no row keeps the colors of the previous click, such as a yellow left by the isometric
        ' routine.
        If tabla75.Rows.Count = 0 Then
            For Each Label As Label In Panel18.Controls
                Label.BackColor = SystemColors.Control
            Next
            For Each Label As Label In Panel19.Controls
                Label.BackColor = SystemColors.Control
            Next
        End If


        For Each r In tabla75.Rows
            If r("id_departamento") = 1 Then
                For Each Label As Label In Panel18.Controls
                    If Label.Name = "label_" & r("cod_empleado") & "_Panel18" Then
                        Label.BackColor = Color.Aquamarine
                    Else
                        Label.BackColor = SystemColors.Control
                    End If
                Next
            ElseIf r("id_departamento") = 2 Then
                For Each Label As Label In Panel19.Controls
                    If Label.Name = "label_" & r("cod_empleado") & "_panel19" Then
                        Label.BackColor = Color.Aquamarine
                    Else
                        Label.BackColor = SystemColors.Control
                    End If
                Next
            End If


        Next
    End Sub

    ''' <summary>
    ''' Builds and sends the notification for one union. It looks up the union's isometric and
    ''' circuit, collects the assigned employees and every superior above them, then mails
    ''' html_correo's text with evento plus ComboBox23's text as subject.
    ''' </summary>
    Private Sub datos_a_comunicar(evento As String, id_union As Integer, motivo As String)
        Dim fecha_ok As Date = Now()
        Dim id_isometrico As Integer
        Dim id_circuito As Integer
        Dim cod_union As String
        Dim empleado_asignado As Integer
        Dim cod_isometrico As String
        Dim numero_circuito As String
        Dim res_produccion_iso As String
        Dim res_calidad_iso As String
        Dim res_produccion_circuito As String
        Dim res_calidad_circuito As String

        ' empleados_asignados holds the direct assignees to climb from. cods_empleados accumulates
        ' every recipient once; ArrayList.Contains compares the boxed integers by value.
        Dim empleados_asignados As New ArrayList
        Dim cods_empleados As New ArrayList

        ' This local reader shadows the shared lect field, so the routine leaves that field alone.
        Dim lect As MySqlDataReader

        Dim cnx_ As New Conexion
        If cnx_.isOpen = False Then
            cnx_.abrirConexion()
        End If

        Dim sql As String = "SELECT u.id_union, u.id_isometrico, u.id_circuito, u.cod_union, i.cod_isometrico, c.numero_circuito FROM gstpr_iso_union as u
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_calidad_circuitos as c on c.id_circuito=u.id_circuito
WHERE u.id_union= " & id_union
        lect = cnx_.consulta(sql)

        ' With no union row the ids stay 0. A null circuit becomes id 0, and a null circuit number
        ' becomes an empty string.
        While lect.Read
            id_isometrico = lect("id_isometrico")
            id_circuito = IIf(IsDBNull(lect("id_circuito")), 0, lect("id_circuito"))
            cod_union = lect("cod_union")
            cod_isometrico = lect("cod_isometrico")
            numero_circuito = IIf(IsDBNull(lect("numero_circuito")), "", lect("numero_circuito"))
        End While
        lect.Close()

        sql = "SELECT ci.cod_empleado, ci.id_departamento, e.nombre_completo FROM gstpr_config_asignar_isometrico as ci 
LEFT JOIN empleados as e on e.cod_empleado=ci.cod_empleado WHERE ci.id_isometrico= " & id_isometrico

        lect = cnx_.consulta(sql)

        While lect.Read
            ' A later row for the same department overwrites the name, so the last row read is the
            ' one reported.
            If lect("id_departamento") = 1 Then
                res_produccion_iso = lect("nombre_completo")
            ElseIf lect("id_departamento") = 2 Then
                res_calidad_iso = lect("nombre_completo")
            End If
            empleado_asignado = lect("cod_empleado")
            If empleados_asignados.Contains(empleado_asignado) = False Then
                empleados_asignados.Add(empleado_asignado)
            End If
            If cods_empleados.Contains(empleado_asignado) = False Then
                cods_empleados.Add(empleado_asignado)
            End If
        End While
        lect.Close()



        Dim empleado_anterior As Integer = 0

        For Each empleado As Integer In empleados_asignados
            ' Climbs the organigram for _asunto until buscar_superior returns the current employee
            ' unchanged. Employee 12 with superior 30, whose own superior is 30, adds 30 and stops
            ' on the second pass. An employee without a chart row yields 0, which is added to the
            ' recipients.
            While empleado <> empleado_anterior
                empleado_anterior = empleado
                empleado = buscar_superior(empleado, _asunto)
                If cods_empleados.Contains(empleado) = False Then
                    cods_empleados.Add(empleado)
                End If
            End While
        Next
        ' Cleared so the circuit climb starts only from circuit assignees, while cods_empleados
        ' keeps the isometric recipients.
        empleados_asignados.Clear()

        sql = "SELECT cc.cod_empleado, cc.id_departamento, e.nombre_completo FROM gstpr_config_asignar_circuito as cc 
LEFT JOIN empleados as e on e.cod_empleado=cc.cod_empleado WHERE cc.id_circuito= " & id_circuito

        lect = cnx_.consulta(sql)

        While lect.Read
            empleado_asignado = lect("cod_empleado")
            If lect("id_departamento") = 1 Then
                res_produccion_circuito = lect("nombre_completo")
            ElseIf lect("id_departamento") = 2 Then
                res_calidad_circuito = lect("nombre_completo")
            End If
            If empleados_asignados.Contains(empleado_asignado) = False Then
                empleados_asignados.Add(empleado_asignado)
            End If
            If cods_empleados.Contains(empleado_asignado) = False Then
                cods_empleados.Add(empleado_asignado)
            End If
        End While
        lect.Close()


        ' Reset so the first circuit assignee is not compared with the last value left by the
        ' isometric climb, which would skip its climb.
        empleado_anterior = 0

        For Each empleado As Integer In empleados_asignados
            While empleado <> empleado_anterior
                empleado_anterior = empleado
                empleado = buscar_superior(empleado, _asunto)
                If cods_empleados.Contains(empleado) = False Then
                    cods_empleados.Add(empleado)
                End If
            End While
        Next

        cnx_.cerrarConexion()


        ' html_correo supplies the body, and EnvioMail receives the whole recipient list at once.
        Dim response As String = html_correo(id_union, cod_union, cod_isometrico, numero_circuito, res_produccion_iso, res_calidad_iso, res_produccion_circuito, res_calidad_circuito, motivo)
        EnvioMail(cods_empleados, evento & " " & ComboBox23.Text, response)
    End Sub
    ''' <summary>
    ''' Returns the superior of cargo for the given asunto from gstpr_config_organigrama. With
    ''' several rows the last one read wins, and with none the result is 0.
    ''' </summary>
    Private Function buscar_superior(cargo As Integer, asunto As Integer)
        Dim cnx_ As New Conexion
        Dim result As MySqlDataReader
        If cnx_.isOpen = False Then
            cnx_.abrirConexion()
        End If
        Dim superior As Integer
        Dim query As String = "SELECT superior FROM gstpr_config_organigrama WHERE cod_empleado = " & cargo & " AND id_asunto= " & asunto
        result = cnx_.consulta(query)
        While result.Read
            superior = result("superior")
        End While
        result.Close()
        cnx_.cerrarConexion()
        Return superior
    End Function
    ''' <summary>
    ''' Queries the union's production staff and dates, then its test results per test type, and
    ''' returns the message text.
    ''' </summary>
    Private Function html_correo(id_union As Integer, union As String, isometrico As String, circuito As String, responsable_produccion_iso As String, responsable_calidad_iso As String, responsable_produccion_circuito As String, responsable_calidad_circuito As String, motivo As String)
        Dim cnx_ As New Conexion
        If cnx_.isOpen = False Then
            cnx_.abrirConexion()
        End If
        ' Joins four employee slots for the two assemblers and two welders. LEFT JOIN keeps the
        ' row when a slot is empty, and each null is turned into an empty string below.
        Dim datos_produccion = "SELECT e1.nombre_completo as armado1, e2.nombre_completo as armado2, e3.nombre_completo as soldado1, e4.nombre_completo as soldado2, p.fecha_armado, p.fecha_soldado FROM gstpr_iso_produccion as p 
LEFT JOIN empleados as e1 on e1.cod_empleado=p.armado1
LEFT JOIN empleados as e2 on e2.cod_empleado=p.armado2
LEFT JOIN empleados as e3 on e3.cod_empleado=p.soldado1
LEFT JOIN empleados as e4 on e4.cod_empleado=p.soldado2
WHERE p.id_union= " & id_union
        Dim result_produccion As MySqlDataReader
        result_produccion = cnx_.consulta(datos_produccion)

        While result_produccion.Read
            Dim armador1 As String = IIf(IsDBNull(result_produccion("armado1")), "", result_produccion("armado1"))
            Dim armador2 As String = IIf(IsDBNull(result_produccion("armado2")), "", result_produccion("armado2"))
            Dim soldador1 As String = IIf(IsDBNull(result_produccion("soldado1")), "", result_produccion("soldado1"))
            Dim soldador2 As String = IIf(IsDBNull(result_produccion("soldado2")), "", result_produccion("soldado2"))
            Dim res_armado As String = IIf(IsDBNull(result_produccion("fecha_armado")), "", result_produccion("fecha_armado"))
            Dim res_soldado As String = IIf(IsDBNull(result_produccion("fecha_soldado")), "", result_produccion("fecha_soldado"))
        End While

        result_produccion.Close()
        ' Yields one row per test type with orden below 12. For each type the subquery picks the
        ' highest id_ensayo_union among this union's records with no deletion date. The
        ' requirement and release flags become SI, NO or NULL, and the result rows' sectors are
        ' joined by GROUP_CONCAT.
        Dim sql_resultados_union As String = "SELECT t.orden, t.nombre_ensayo, IF(dr.requerida is NULL, NULL, IF(dr.requerida='1', 'SI','NO')) as requerido, dr.remesa,r.remesa as nombre_remesa, i.informe, IF(ri.liberado is NULL, NULL, IF(ri.liberado=1, 'SI','NO')) as liberado, GROUP_CONCAT(ri.Sector) as sectores FROM gstpr_calidad_tipos_ensayos AS t
	LEFT JOIN (SELECT MAX( d.id_ensayo_union ) AS id_ensayo_union, d.id_tipo_ensayo FROM gstpr_calidad_datos_remesa AS d WHERE
		        d.fecha_eliminacion IS NULL AND d.id_union = " & id_union & " GROUP BY d.id_union, d.id_tipo_ensayo) AS s ON s.id_tipo_ensayo = t.id_ensayo
	LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.id_ensayo_union = s.id_ensayo_union 
	LEFT JOIN gstpr_calidad_remesas AS r ON r.id_remesa = dr.remesa 
	LEFT JOIN gstpr_calidad_resultados_ensayos AS ri ON ri.id_union = " & id_union & " AND ri.id_ensayo=t.id_ensayo
	LEFT JOIN gstpr_iso_informe AS i ON i.id_informe = ri.id_informe 
	WHERE t.orden < 12 GROUP BY liberado, orden	ORDER BY t.orden ASC
"

        Dim data_ As New MySqlDataAdapter(sql_resultados_union, cnx_.conexion)
        ' tabla76 is a shared field, cleared before each fill so only this union's rows remain.
        tabla76.Clear()
        data_.Fill(tabla76)
        cnx_.cerrarConexion()

        For Each i As DataRow In tabla76.Rows
        Next


        ' The returned text is motivo, a carriage return and a fixed suffix.
        Return motivo & vbCr & " prueba de mensaje"
    End Function
End Class
