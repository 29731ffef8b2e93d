' Stores and edits, per asunto, where an employee sits in the organization chart: department,
' role, superior and event-notification flags, kept in gstpr_config_organigrama and its child
' table gstpr_config_evento_organigrama. Radio buttons and checkboxes are generated at runtime
' with a database id as the second underscore-separated part of their names, and every handler
' recovers it with Split("_")(1). seleccion_cargos turns a clicked button's id into a role list in
' Panel21, whose buttons call cargar_combo_de_superiores to fill the superior combo. Selecting an
' employee reads any saved entry back into these controls. The two buttons insert or update that
' entry and redraw the chart, and two routines build checkbox lists of isometrics and circuits for
' assignment.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Adds the selected employee to the chart of the current asunto only when no row exists yet
    ''' for that employee and asunto; _id_eventos works purely as a flag set to 1 once that check
    ''' passes.
    ''' </summary>
    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        Dim _id_eventos As Integer = 0
        Dim _id_asunto As Integer = _asunto
        Dim _cod_empleado As Integer = ComboBox69.SelectedValue

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim sql As String = "SELECT id_config FROM gstpr_config_organigrama WHERE cod_empleado = " & _cod_empleado & " AND id_asunto = " & _id_asunto
        lect = cnx.consulta(sql)
        If Not lect.HasRows Then
            _id_eventos = 1
            lect.Close()
        Else
            MsgBox("El empleado ya está generado en este asunto.")
            lect.Close()
            Exit Sub
        End If

        cnx.cerrarConexion()

        If _id_eventos = 1 Then
            Dim _cod_superior As Integer = ComboBox70.SelectedValue
            Dim rb_departamento As RadioButton = Panel20.Controls.
                OfType(Of RadioButton).
                FirstOrDefault(Function(r) r.Checked)
            If IsNothing(rb_departamento) Then
                MsgBox("Introduce departamento")
                Exit Sub
            End If
            ' Department buttons are named like rbut_<id>_Panel20, so the middle part is the id;
            ' for example rbut_3_Panel20 yields 3.
            Dim _id_departamento As Integer = rb_departamento.Name.Split("_")(1)
            Dim rb_cargos As RadioButton = Panel21.Controls.
                OfType(Of RadioButton).
                FirstOrDefault(Function(r) r.Checked)
            If IsNothing(rb_cargos) Then
                MsgBox("Introduce cargo")
                Exit Sub
            End If
            Dim _id_cargo As Integer = rb_cargos.Name.Split("_")(1)

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If


            ' The creator comes from _auth_id and the creation time from the server's Now().
            Dim sql_insert_organigrama As String = "INSERT INTO gstpr_config_organigrama (cod_empleado, id_cargo, superior, id_asunto, id_departamento, empleado_creacion, fecha_creacion) VALUES (" & _cod_empleado & ", " & _id_cargo & ", " & _cod_superior & ", " & _id_asunto & ", " & _id_departamento & ", " & _auth_id & ",Now())"
            cnx.manipuladorDatos(sql_insert_organigrama)

            ' ultimo_id gives the key of the row just inserted, which links every event flag row
            ' written below to this entry.
            Dim id_insert As Integer = cnx.ultimo_id("gstpr_config_organigrama")

            ' One flag row is written per control in Panel22, checked or not, so each event gets
            ' an explicit comunicar of 1 or 0; the loop casts every control to CheckBox, so any
            ' other control type there would throw.
            For Each cb As CheckBox In Panel22.Controls
                Dim _id_evento As Integer = cb.Name.Split("_")(1)
                Dim _comunicar As Integer = IIf(cb.Checked, 1, 0)
                sql_insert_organigrama = "INSERT INTO gstpr_config_evento_organigrama (id_config, id_eventos, comunicar) VALUES (" & id_insert & ", " & _id_evento & ", " & _comunicar & ")"
                cnx.manipuladorDatos(sql_insert_organigrama)
            Next

            cnx.cerrarConexion()

            dibujar_organigrama_produccion()
            MsgBox("Empleado añadido a organigrama")
        End If

    End Sub


    ''' <summary>
    ''' Updates an existing chart entry for the selected employee and asunto, after the same
    ''' department and role checks as the add button and a confirmation prompt.
    ''' </summary>
    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        Dim _id_config As Integer
        Dim _id_asunto As Integer = _asunto
        Dim _cod_empleado As Integer = ComboBox69.SelectedValue
        Dim _cod_superior As Integer = ComboBox70.SelectedValue
        Dim rb_departamento As RadioButton = Panel20.Controls.
                OfType(Of RadioButton).
                FirstOrDefault(Function(r) r.Checked)
        If IsNothing(rb_departamento) Then
            MsgBox("Introduce departamento")
            Exit Sub
        End If
        Dim _id_departamento As Integer = rb_departamento.Name.Split("_")(1)
        Dim rb_cargos As RadioButton = Panel21.Controls.
            OfType(Of RadioButton).
            FirstOrDefault(Function(r) r.Checked)
        If IsNothing(rb_cargos) Then
            MsgBox("Introduce cargo")
            Exit Sub
        End If
        Dim _id_cargo As Integer = rb_cargos.Name.Split("_")(1)



        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' Only a Yes answer runs the lookup and updates; No and Cancel skip straight to the
        ' closing steps after this block.
        If MsgBox("Va a modificar los datos del empleado, desea continuar", MsgBoxStyle.YesNoCancel) = vbYes Then
            Dim sql As String = "SELECT id_config FROM gstpr_config_organigrama WHERE cod_empleado= " & _cod_empleado & " AND id_asunto = " & _id_asunto
            lect = cnx.consulta(sql)
            ' If several rows match, the last one read wins; _id_config stays 0 when none match,
            ' which is treated as not found.
            Do While lect.Read
                _id_config = lect("id_config")

            Loop
            lect.Close()
            If _id_config = 0 Then
                MsgBox("El empleado no está generado en este asunto.")
                cnx.cerrarConexion()
                Exit Sub
            End If


            sql = "UPDATE gstpr_config_organigrama SET id_cargo = " & _id_cargo & ", superior= " & _cod_superior & ", id_departamento = " & _id_departamento & ", empleado_modifica = " & _auth_id & ", fecha_modifica = Now() WHERE id_config = " & _id_config
            cnx.manipuladorDatos(sql)

            ' The left join returns one row per stored event flag, or a single row with null flag
            ' columns when the entry has none; the empleado alias carries id_config in both cases.
            sql = "SELECT e.*, c.id_config as empleado FROM gstpr_config_organigrama as c
LEFT JOIN gstpr_config_evento_organigrama AS e ON e.id_config=c.id_config
WHERE c.id_config = " & _id_config
            Dim DataCom As New MySqlDataAdapter(sql, cnx.conexion)
            tabla61.Clear()
            DataCom.Fill(tabla61)
            ' For each event checkbox, act is set to 1 when any joined row holds that event, and a
            ' new flag row is inserted only when act is still 0.
            For Each cb As CheckBox In Panel22.Controls
                Dim act As Integer = 0
                Dim _id_evento_organigrama As Integer
                Dim _id_evento_comunicar As Integer = cb.Name.Split("_")(1)
                Dim _comunicar As Integer = IIf(cb.Checked, 1, 0)
                For Each dr In tabla61.Rows
                    ' _id_config is re-read from the joined rows, so the insert below uses the id
                    ' carried by the query result.
                    _id_config = dr("empleado")
                    ' Null event ids from an entry with no flags become -1, so that single null
                    ' row matches no checkbox parsed from a positive id.
                    If _id_evento_comunicar = IIf(IsDBNull(dr("id_eventos")), -1, dr("id_eventos")) Then
                        _id_evento_organigrama = dr("id_evento_organigrama")
                        act = 1
                    End If
                    If act = 1 Then
                        sql = "UPDATE gstpr_config_evento_organigrama SET comunicar = " & _comunicar & " WHERE id_evento_organigrama = " & _id_evento_organigrama
                        cnx.manipuladorDatos(sql)

                    End If
                Next
                If act = 0 Then
                    sql = "INSERT INTO gstpr_config_evento_organigrama (id_config, id_eventos, comunicar) VALUES (" & _id_config & ", " & _id_evento_comunicar & ", " & _comunicar & ")"
                    cnx.manipuladorDatos(sql)
                End If

            Next

        End If
        cnx.cerrarConexion()
        dibujar_organigrama_produccion()
        dibujar_organigrama_calidad()
        MsgBox("Se ha modificado el organigrama")
    End Sub

    ''' <summary>
    ''' Shows the selected employee's saved entry for the current asunto: every checkbox and radio
    ''' button is cleared first, then the stored department, role, superior and active events are
    ''' checked.
    ''' </summary>
    Private Sub ComboBox69_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox69.SelectedIndexChanged

        Dim _id_asunto As Integer = _asunto
        Dim _cod_empleado As Integer = ComboBox69.SelectedValue
        Dim _id_config As Integer
        Dim _superior As Integer
        Dim rb_departamento As RadioButton
        Dim rb_cargos As RadioButton

        For Each cb As CheckBox In Panel22.Controls
            cb.Checked = False
        Next

        For Each rb As RadioButton In Panel20.Controls
            rb.Checked = False
        Next

        For Each cb As RadioButton In Panel21.Controls
            cb.Checked = False
        Next


        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim sql As String = "SELECT * FROM gstpr_config_organigrama 
WHERE cod_empleado = " & _cod_empleado & " AND id_asunto = " & _id_asunto
        lect = cnx.consulta(sql)
        If lect.HasRows Then
            Do While lect.Read()
                _id_config = lect("id_config")
                _superior = lect("superior")
                For Each rb As RadioButton In Panel20.Controls
                    ' Buttons are matched by rebuilding the rbut_<id>_Panel20 name from the stored
                    ' department id.
                    If rb.Name = "rbut_" & lect("id_departamento") & "_Panel20" Then
                        rb.Checked = True
                        rb_departamento = rb
                    Else
                        rb.Checked = False
                    End If


                Next
                ' PerformClick fires the department button's Click handlers before Panel21 is
                ' searched for the stored role, so any role list those handlers build is in place
                ' first.
                rb_departamento.PerformClick()

                For Each rb As RadioButton In Panel21.Controls
                    If rb.Name = "rbut_" & lect("id_cargo") & "_Panel21" Then
                        rb.Checked = True
                        rb_cargos = rb
                    Else
                        rb.Checked = False
                    End If
                Next

            Loop
            lect.Close()
            ' Clicking the role fires its Click handlers, which can rebind ComboBox70, before the
            ' stored superior is selected on the next line.
            rb_cargos.PerformClick()
            ComboBox70.SelectedValue = _superior
            sql = "SELECT * FROM gstpr_config_evento_organigrama 
WHERE id_config = " & _id_config
            Dim DataCom As New MySqlDataAdapter(sql, cnx.conexion)
            tabla72.Clear()
            DataCom.Fill(tabla72)

            For Each dr In tabla72.Rows

                For Each cb As CheckBox In Panel22.Controls
                    ' A checkbox is checked only when its stored comunicar is 1; rows with 0 leave
                    ' it cleared from the reset at the top.
                    If cb.Name = "rbut_" & dr("id_eventos") & "_Panel22" And dr("comunicar") = 1 Then
                        cb.Checked = True
                        Exit For
                    End If
                Next

            Next

            lect.Close()
        Else
            lect.Close()
        End If


        cnx.cerrarConexion()

    End Sub

    ''' <summary>
    ''' Fills ComboBox70 with employees of the current asunto and selected department whose role id
    ''' is one below the clicked role's id, except that role ids 1 and 6 look up their own id; for
    ''' example rbut_4_Panel21 lists holders of role 3, while rbut_6_Panel21 lists holders of role
    ''' 6.
    ''' </summary>
    Private Sub cargar_combo_de_superiores(sender As RadioButton, e As EventArgs)
        Dim _id_layer As Integer = IIf(sender.Name.Split("_")(1) = 1, 1, IIf(sender.Name.Split("_")(1) = 6, 6, sender.Name.Split("_")(1) - 1))
        Dim rb_departamento As RadioButton = Panel20.Controls.
        OfType(Of RadioButton).
        FirstOrDefault(Function(r) r.Checked)
        If IsNothing(rb_departamento) Then
            MsgBox("Introduce departamento")
            Exit Sub
        End If
        Dim _id_departamento As Integer = rb_departamento.Name.Split("_")(1)
        Dim _id_asunto As Integer = _asunto

        ' A local Conexion shadows the form-level cnx here, so this lookup opens and closes its
        ' own connection.
        Dim cnx As New Conexion
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim sql As String = "SELECT o.*, e.nombre_completo FROM gstpr_config_organigrama AS o
LEFT JOIN empleados as e on e.cod_empleado=o.cod_empleado
WHERE o.id_cargo = " & _id_layer & " AND o.id_asunto = " & _asunto & " AND o.id_departamento = " & _id_departamento
        Dim DataCom As New MySqlDataAdapter(sql, cnx.conexion)
        tabla73.Clear()
        DataCom.Fill(tabla73)
        ' nombre_completo is shown and cod_empleado is the value, which the add and modify buttons
        ' read back through SelectedValue as the superior.
        ComboBox70.DataSource = tabla73
        ComboBox70.DisplayMember = "nombre_completo"
        ComboBox70.ValueMember = "cod_empleado"

        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Rebuilds Panel23 as a vertical list of checkboxes, one per isometric of the asunto with no
    ''' deletion date, named iso_&lt;id&gt;, stacked 25 pixels apart from y 11 and wired to
    ''' marcar_isometrico_asignado.
    ''' </summary>
    Private Sub dibujar_isometrico_asignar()
        Dim _id_asunto As Integer = _asunto
        Panel23.VerticalScroll.Visible = True
        Panel23.Controls.Clear()
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim sql As String = "SELECT * FROM gstpr_iso_isometricos
WHERE fecha_eliminar IS NULL AND id_asunto = " & _id_asunto
        Dim DataCom As New MySqlDataAdapter(sql, cnx.conexion)
        tabla70.Clear()
        DataCom.Fill(tabla70)
        Dim _y_loc As Integer = 11

        ' The instance created here is replaced on the first iteration and never added to the
        ' panel.
        Dim var As New CheckBox
        For Each dr In tabla70.Rows
            var = New CheckBox
            var.Name = "iso_" & dr("id_isometrico")
            var.Text = dr("cod_isometrico")
            var.Height = 20
            var.Width = 200
            var.Location = New Point(10, _y_loc)
            var.Visible = True
            var.Enabled = True
            AddHandler var.Click, AddressOf marcar_isometrico_asignado
            Panel23.Controls.Add(var)
            _y_loc = _y_loc + 25
        Next
        cnx.cerrarConexion()

    End Sub

    ''' <summary>
    ''' Same layout as the isometric list, built for every circuit of the asunto, with
    ''' circ_&lt;id&gt; names, 100-pixel width and marcar_circuito_asignado as the click handler.
    ''' </summary>
    Private Sub dibujar_circuito_asignar()
        Dim _id_asunto As Integer = _asunto
        Panel24.VerticalScroll.Visible = True
        Panel24.Controls.Clear()
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim sql As String = "SELECT * FROM gstpr_calidad_circuitos
WHERE id_asunto = " & _id_asunto
        Dim DataCom As New MySqlDataAdapter(sql, cnx.conexion)
        tabla71.Clear()
        DataCom.Fill(tabla71)
        Dim _y_loc As Integer = 11

        Dim var As New CheckBox
        For Each dr In tabla71.Rows
            var = New CheckBox
            var.Name = "circ_" & dr("id_circuito")
            var.Text = dr("numero_circuito")
            var.Height = 20
            var.Width = 100
            var.Location = New Point(10, _y_loc)
            var.Visible = True
            var.Enabled = True
            AddHandler var.Click, AddressOf marcar_circuito_asignado
            Panel24.Controls.Add(var)
            _y_loc = _y_loc + 25
        Next
        cnx.cerrarConexion()

    End Sub

    Private Sub etiquetas_organigramas(sender As Label, e As EventArgs)
        ' Label names carry an employee code as their middle part; setting SelectedValue selects
        ' that employee, and when the index changes the loading handler above fills the form.
        ComboBox69.SelectedValue = CInt(sender.Name.Split("_")(1))
    End Sub

    ''' <summary>
    ''' Replaces Panel21's role buttons with those of the department whose id is in the clicked
    ''' button's name, ordered by orden and stacked 23 pixels apart from y 11.
    ''' </summary>
    Private Sub seleccion_cargos(sender As RadioButton, e As EventArgs)
        ' Old buttons are disposed before clearing because Controls.Clear only detaches controls
        ' from the panel without releasing them.
        For Each old As Control In Panel21.Controls.OfType(Of Control).ToList()
            old.Dispose()
        Next
        Panel21.Controls.Clear()
        Dim cnx As New Conexion
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim _departamento As Integer = sender.Name.Split("_")(1)
        Dim sql As String = "SELECT * FROM gstpr_cargos WHERE id_departamento = " & _departamento & " ORDER BY orden"
        Dim DataCom As New MySqlDataAdapter(sql, cnx.conexion)
        tabla63.Clear()
        DataCom.Fill(tabla63)
        Dim _y_loc As Integer = 11

        Dim var As RadioButton
        For Each dr In tabla63.Rows
            var = New RadioButton
            ' The rbut_<id>_Panel21 name is what the save buttons parse and what the employee
            ' loader matches against the stored id_cargo.
            var.Name = "rbut_" & dr("id_cargos") & "_Panel21"
            var.Text = dr("cargo")
            var.Height = 20
            var.Width = 88
            var.Location = New Point(10, _y_loc)
            var.Visible = True
            ' Each new role button refreshes the superior list for its own role when clicked.
            AddHandler var.Click, AddressOf cargar_combo_de_superiores
            Panel21.Controls.Add(var)
            _y_loc = _y_loc + 23
        Next
        cnx.cerrarConexion()
    End Sub


End Class
