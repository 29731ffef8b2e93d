' Marks unions as removed, toggles highlight flags, shows and creates spools, creates quality
' remesas and runs keyword lookups that refill combo boxes, all against MySQL through the shared
' cnx helper. Database routines mostly open cnx only when isOpen is False, run their SQL and close
' it again, so no connection is kept between events. The isometric chosen in ComboBox1 and the
' asunto in ComboBox23 scope most queries, while ComboBox47 picks the spool whose totals are
' shown. The three buscar_ routines share one pattern: split the typed text on spaces, require
' every word through one LIKE each, and reload the full list when the text is empty.
Imports MySqlConnector
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Globalization

Partial Public Class Isometrico
    Inherits Form

    ''' <summary>
    ''' Unions are never deleted here. Each selected row's union is stamped with the current user,
    ''' the isometric's latest revision id and the date from DateTimePicker26. The revision is read
    ''' once before the loop, so every row in one click shares it.
    ''' </summary>
    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Try
            ' Cancel leaves every row untouched.
            If MsgBox("Va a eliminar las uniones seleccionadas, desea continuar", MsgBoxStyle.OkCancel, "Eliminar unión") = MsgBoxResult.Ok Then

                'abrimos la conexion
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If

                Dim fecha As Date


                Dim id_revision_elim As Integer = -1
                ' The latest revision is the highest one. With no revision no row is read and -1
                ' stays, which is written as Null.
                Dim txt_revision As String = "SELECT revision AS revis, id_revision FROM gstpr_iso_revision WHERE 
id_isometrico= " & ComboBox1.SelectedValue & " ORDER BY revision DESC, id_revision DESC LIMIT 1"

                Dim lector_revision As MySqlDataReader = cnx.consulta(txt_revision)
                While lector_revision.Read
                    id_revision_elim = lector_revision.Item("id_revision")
                End While
                lector_revision.Close()
                ' The connection is closed after the revision lookup and reopened for each row
                ' inside the loop.
                cnx.cerrarConexion()

                For Each row In DataGridView1.SelectedRows

                    ' Cell 17 holds id_union. DBNull there means the row has no database record
                    ' yet, so that row only gets a message and the loop goes on to the next
                    ' selected row.
                    If IsDBNull(DataGridView1.Rows(row.index).Cells(17).Value) Then
                        MsgBox("La union aun no ha sido creada, tiene que utilizar el botón de borrar")
                    Else

                        Dim id_union As Long = DataGridView1.Rows(row.index).Cells(17).Value
                        Dim fecha_borrada_dato As DateTime = DateTimePicker26.Value

                        'abrimos la conexion
                        If cnx.isOpen = False Then
                            cnx.abrirConexion()
                        End If

                        Dim txt As String

                        ' The date goes through ToShortDateString and is parsed back with
                        ' '%d/%m/%Y', so the culture's short date must be day/month/year: 5 March
                        ' 2024 must appear as 05/03/2024. IIf inserts the literal text Null when
                        ' no revision was found.
                        txt = "UPDATE gstpr_iso_union SET id_empleado_eliminar = " & _auth_id & ", 
id_revision_eliminacion = " & IIf(id_revision_elim = -1, "Null", id_revision_elim) & " , 
fecha_eliminar = STR_TO_DATE('" & fecha_borrada_dato.ToShortDateString & "', '%d/%m/%Y') WHERE id_union = " & id_union

                        cnx.manipuladorDatos(txt)

                        'cerramos la conexion
                        cnx.cerrarConexion()

                    End If

                Next
            End If

        Catch ex As Exception

            ' An exception stops the remaining selected rows. Rows already updated keep their
            ' update, since each UPDATE runs on its own.
            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly,
                   Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Each label toggles its paired combo box between orange and white and mirrors the state in a
    ''' cod_ flag: orange is 1, white is 0. Any colour other than orange counts as off, so the first
    ''' click turns it orange. Label23 to Label19 pair with ComboBox19 down to ComboBox15 and cod_01
    ''' to cod_05; Label107, Label122 and Label97 pair with ComboBox59, ComboBox20, ComboBox63 and
    ''' cod_06 to cod_08.
    ''' </summary>
    Private Sub Label23_Click(sender As Object, e As EventArgs) Handles Label23.Click
        If ComboBox19.BackColor = Color.Orange Then
            ComboBox19.BackColor = Color.White
            cod_01 = 0
        Else
            ComboBox19.BackColor = Color.Orange
            cod_01 = 1
        End If
    End Sub

    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click
        If ComboBox18.BackColor = Color.Orange Then
            ComboBox18.BackColor = Color.White
            cod_02 = 0
        Else
            ComboBox18.BackColor = Color.Orange
            cod_02 = 1
        End If
    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click
        If ComboBox17.BackColor = Color.Orange Then
            ComboBox17.BackColor = Color.White
            cod_03 = 0
        Else
            ComboBox17.BackColor = Color.Orange
            cod_03 = 1
        End If
    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click
        If ComboBox16.BackColor = Color.Orange Then
            ComboBox16.BackColor = Color.White
            cod_04 = 0
        Else
            ComboBox16.BackColor = Color.Orange
            cod_04 = 1
        End If
    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click
        If ComboBox15.BackColor = Color.Orange Then
            ComboBox15.BackColor = Color.White
            cod_05 = 0
        Else
            ComboBox15.BackColor = Color.Orange
            cod_05 = 1
        End If
    End Sub

    Private Sub Label107_Click(sender As Object, e As EventArgs) Handles Label107.Click
        If ComboBox59.BackColor = Color.Orange Then
            ComboBox59.BackColor = Color.White
            cod_06 = 0
        Else
            ComboBox59.BackColor = Color.Orange
            cod_06 = 1
        End If

    End Sub

    Private Sub Label122_Click(sender As Object, e As EventArgs) Handles Label122.Click
        If ComboBox20.BackColor = Color.Orange Then
            ComboBox20.BackColor = Color.White
            cod_07 = 0
        Else
            ComboBox20.BackColor = Color.Orange
            cod_07 = 1
        End If
    End Sub

    Private Sub Label97_Click(sender As Object, e As EventArgs) Handles Label97.Click
        If ComboBox63.BackColor = Color.Orange Then
            ComboBox63.BackColor = Color.White
            cod_08 = 0
        Else
            ComboBox63.BackColor = Color.Orange
            cod_08 = 1
        End If
    End Sub

    ''' <summary>
    ''' Fills the spool detail fields for the spool picked in ComboBox47, then refreshes the
    ''' per-isometric spool grid.
    ''' </summary>
    Private Sub ComboBox47_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox47.SelectedIndexChanged

        'abrimos la conexion
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Dim txt As String
        ' The LEFT JOINs keep a spool with no unions, giving total_uniones 0. COUNT(DISTINCT
        ' IF(...)) counts each union once, even when it has several production rows. For example,
        ' a union with two production rows, only one with fecha_armado, adds 1 to
        ' total_fabricadas. MIN and MAX give the first and last armado and soldado dates.
        txt = "SELECT 
s.id_spool,
s.spool,
s.fecha_trameado,
e1.nombre_completo AS empleado_tramear_nombre,
e2.nombre_completo AS responsable_ejecucion_nombre,
COUNT(DISTINCT u.id_union) AS total_uniones,
COUNT(DISTINCT IF(p.fecha_armado is not null, p.id_union, NULL)) AS total_fabricadas,
COUNT(DISTINCT IF(p.fecha_soldado is not null, p.id_union, NULL)) AS total_soldadas,
s.empleado_tramear,
s.responsable_ejecucion,
MIN(p.fecha_armado) AS arm_prim_union,
MIN(p.fecha_soldado) AS sol_prim_union,
MAX(p.fecha_armado) AS arm_ult_union,
MAX(p.fecha_soldado) AS sol_ult_union
FROM gstpr_iso_spool as s
LEFT JOIN gstpr_iso_union as u on u.spool=s.id_spool
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN empleados as e1 on e1.cod_empleado=s.empleado_tramear
LEFT JOIN empleados as e2 on e2.cod_empleado=s.responsable_ejecucion
WHERE s.id_spool= " & ComboBox47.SelectedValue
        lect = cnx.consulta(txt)

        Dim fecha_tramear As Date
        Dim empl_tramear As Integer
        Dim resp_ejecucion As Integer
        Dim total_uniones As Integer
        Dim total_fabr As Integer
        Dim total_sold As Integer
        Dim arm_prim_union As String
        Dim sol_prim_union As String
        Dim arm_ult_union As String
        Dim sol_ult_union As String
        ' If no row comes back, the locals keep their defaults: 0 for the counts and Nothing for
        ' the date strings.
        While lect.Read


            ' DBNull is replaced per column: Now for the date, -1 for the employee codes, 0 for
            ' the counts and "" for the first/last dates.
            fecha_tramear = IIf(IsDBNull(lect.Item("fecha_trameado")), Now, lect.Item("fecha_trameado"))
            empl_tramear = IIf(IsDBNull(lect.Item("empleado_tramear")), -1, lect.Item("empleado_tramear"))
            resp_ejecucion = IIf(IsDBNull(lect.Item("responsable_ejecucion")), -1, lect.Item("responsable_ejecucion"))
            total_uniones = IIf(IsDBNull(lect.Item("total_uniones")), 0, lect.Item("total_uniones"))
            total_fabr = IIf(IsDBNull(lect.Item("total_fabricadas")), 0, lect.Item("total_fabricadas"))
            total_sold = IIf(IsDBNull(lect.Item("total_soldadas")), 0, lect.Item("total_soldadas"))
            arm_prim_union = IIf(IsDBNull(lect.Item("arm_prim_union")), "", lect.Item("arm_prim_union"))
            sol_prim_union = IIf(IsDBNull(lect.Item("sol_prim_union")), "", lect.Item("sol_prim_union"))
            arm_ult_union = IIf(IsDBNull(lect.Item("arm_ult_union")), "", lect.Item("arm_ult_union"))
            sol_ult_union = IIf(IsDBNull(lect.Item("sol_ult_union")), "", lect.Item("sol_ult_union"))

        End While
        lect.Close()

        'cerramos la conexion
        cnx.cerrarConexion()

        TextBox21.Text = Integer.Parse(total_uniones)
        TextBox14.Text = Integer.Parse(total_fabr)
        ' Pending is the total minus those done. For example, 10 unions with 7 armado shows 3
        ' here; the soldado pair below works the same way.
        TextBox12.Text = Integer.Parse(total_uniones - total_fabr)
        TextBox15.Text = Integer.Parse(total_uniones)
        TextBox13.Text = Integer.Parse(total_sold)
        TextBox10.Text = Integer.Parse(total_uniones - total_sold)
        ' A value of -1 selects an employee only if ComboBox42/43 contain that value.
        ComboBox42.SelectedValue = empl_tramear
        ComboBox43.SelectedValue = resp_ejecucion


        TextBox26.Text = arm_prim_union
        TextBox40.Text = arm_ult_union
        TextBox27.Text = sol_prim_union
        TextBox41.Text = sol_ult_union

        contar_uniones_por_spool()

    End Sub

    ''' <summary>
    ''' Creates a spool named by the text typed in ComboBox47, under the isometric in ComboBox1.
    ''' Both fecha_trameado and fecha_crear take today's date.
    ''' </summary>
    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Dim spool As String = ComboBox47.Text
        Dim fecha_tramear As Date = DateTimePicker8.Value
        Dim emp_tramear As Integer = ComboBox42.SelectedValue
        Dim resp_ejecucion As Integer = ComboBox43.SelectedValue
        Dim id_isometrico As Integer = ComboBox1.SelectedValue
        Dim id_spool_ult As Integer

        Try

            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim txt As String

            txt = "INSERT INTO gstpr_iso_spool (spool, id_isometrico, fecha_trameado, empleado_tramear, responsable_ejecucion, id_usuario_crear, fecha_crear) 
VALUES (@spool, " & id_isometrico & ", STR_TO_DATE('" & Now.ToShortDateString & "', '%d/%m/%Y'), " & emp_tramear & ", " & resp_ejecucion & ", " & _auth_id & ", STR_TO_DATE('" & Now.ToShortDateString & "', '%d/%m/%Y'))"
            ' Only the spool name goes in as a parameter. The ids are numbers joined into the
            ' text.
            Dim cmd As New MySqlCommand(txt, cnx.conexion)
            cmd.Parameters.AddWithValue("@spool", spool)
            cmd.ExecuteNonQuery()


            ' The new id is read while the connection that ran the INSERT is still open.
            id_spool_ult = cnx.ultimo_id("gstpr_iso_spool")

            'cerramos la conexion
            cnx.cerrarConexion()

        Catch ex As Exception

            cnx.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly,
                   Err.Description)
        End Try

        ' Runs whether or not the insert succeeded; after a failure id_spool_ult stays 0. Setting
        ' ComboBox47.SelectedValue raises ComboBox47_SelectedIndexChanged whenever the selection
        ' changes, which loads that spool's totals.
        contar_uniones_por_spool()
        cargar_spool(ComboBox47, tabla56)
        ComboBox47.SelectedValue = id_spool_ult
        cargar_spool(ComboBox49, tabla56_1)
    End Sub

    ''' <summary>
    ''' Builds one grid row per spool of the current isometric through GROUP BY s.id_spool, with the
    ''' same distinct counts as the detail query. The grid is bound through a BindingSource to a
    ''' fresh DataTable.
    ''' </summary>
    Private Sub contar_uniones_por_spool()

        'abrimos la conexion
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Dim txt As String
        txt = "SELECT 
s.id_spool,
s.spool,
s.fecha_trameado,
e1.nombre_completo AS empleado_tramear,
e2.nombre_completo AS responsable_ejecucion,
COUNT(DISTINCT u.id_union) AS total_uniones,
COUNT(DISTINCT IF(p.fecha_armado is not null, p.id_union, NULL)) AS total_fabricadas,
COUNT(DISTINCT IF(p.fecha_soldado is not null, p.id_union, NULL)) AS total_soldadas
FROM gstpr_iso_spool as s
LEFT JOIN gstpr_iso_union as u on u.spool=s.id_spool
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN empleados as e1 on e1.cod_empleado=s.empleado_tramear
LEFT JOIN empleados as e2 on e2.cod_empleado=s.responsable_ejecucion
WHERE s.id_isometrico= " & ComboBox1.SelectedValue & " GROUP BY s.id_spool"



        ' The adapter gets the connection string, not cnx.conexion, so Fill opens and closes its
        ' own connection.
        Dim s As String = cnx.conectionString
        Dim adaptador As New MySqlDataAdapter
        Dim bs As New BindingSource


        adaptador = New MySqlDataAdapter(txt, s)

        Dim commandbuilder = New MySqlCommandBuilder(adaptador)
        Dim dt As New DataTable
        dt.Reset()
        dt.Locale = CultureInfo.InvariantCulture
        adaptador.Fill(dt)

        bs.DataSource = dt
        DataGridView20.DataSource = bs

        'cerramos la conexion
        cnx.cerrarConexion()

        ' Columns are found by the SQL aliases, so renaming an alias in the query breaks these
        ' lookups.
        DataGridView20.Columns("id_spool").Visible = False
        DataGridView20.Columns("spool").Width = 200
        DataGridView20.Columns("fecha_trameado").Width = 75
        DataGridView20.Columns("empleado_tramear").Width = 75
        DataGridView20.Columns("responsable_ejecucion").Width = 75
        DataGridView20.Columns("total_uniones").Width = 75
        DataGridView20.Columns("total_fabricadas").Width = 75
        DataGridView20.Columns("total_soldadas").Width = 75

        DataGridView20.Columns("spool").ReadOnly = True
        DataGridView20.Columns("fecha_trameado").ReadOnly = True
        DataGridView20.Columns("empleado_tramear").ReadOnly = True
        DataGridView20.Columns("responsable_ejecucion").ReadOnly = True
        DataGridView20.Columns("total_uniones").ReadOnly = True
        DataGridView20.Columns("total_fabricadas").ReadOnly = True
        DataGridView20.Columns("total_soldadas").ReadOnly = True
        ' With all data columns read-only and no new-row line, the grid works as a display only.
        DataGridView20.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only if subscribed with AddHandler. It hides
    ''' TabControl2.
    ''' </summary>
    Private Sub TabPage25_Enter(sender As Object, e As EventArgs)

        Try

            TabControl2.Visible = False

        Catch ex As Exception

            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly,
                   Err.Description)

        End Try
    End Sub

    ''' <summary>
    ''' Creates a quality remesa named from the test date and the checked window radio button. A
    ''' button labelled A with 15 March 2024 in DateTimePicker7 gives 20240315_A.
    ''' </summary>
    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Dim laboratorio As Long = ComboBox21.SelectedValue
        Dim fecha_aviso As Date = DateTimePicker9.Value
        Dim fecha_ensayo As Date = DateTimePicker7.Value
        Dim user_mod As Long = _auth_id
        Dim fecha_mod As Date = Date.Now.ToString("yyyy/MM/dd")
        Dim rbControl As IEnumerable(Of RadioButton) = Me.GroupBox14.Controls.OfType(Of RadioButton)
        ' FirstOrDefault gives Nothing when no radio button in GroupBox14 is checked, and reading
        ' .Text below then throws. One button must be checked beforehand.
        Dim seleccionado As RadioButton = rbControl.FirstOrDefault(Function(r) r.Checked)
        Dim remesa As String = DateTimePicker7.Value.ToString("yyyyMMdd") & "_" & seleccionado.Text
        Dim asunto As Integer = ComboBox23.SelectedValue
        Dim obra As Integer = ComboBox30.SelectedValue
        Dim id_remesa_ult As Integer
        ' Because of Or, the block runs when any one of the three tests holds.
        If seleccionado.Text <> "" Or ComboBox21.Text <> "" Or IsNothing(laboratorio) = False Then

            'abrimos la conexion
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim txt As String

            ' Duplicates are checked by name. HasRows is read before the connection is closed.
            txt = "SELECT r.remesa FROM gstpr_calidad_remesas as r WHERE r.remesa = '" & remesa & "'"

            lect = cnx.consulta(txt)
            Dim existe As Boolean = lect.HasRows

            'cerramos la conexion
            cnx.cerrarConexion()

            Dim resp_remesa As MsgBoxResult

            ' Only a new name leads to the Yes/No prompt; No inserts nothing.
            If existe = False Then
                resp_remesa = MsgBox("Se va a generar la remesa de fecha " & fecha_ensayo &
                                     " en la ventana de " & seleccionado.Text &
                                     " y creada por codigo de empleado " & user_mod, MsgBoxStyle.YesNo, "Nueva Remesa")

                If resp_remesa = vbYes Then

                    Try

                        'abrimos la conexion
                        If cnx.isOpen = False Then
                            cnx.abrirConexion()
                        End If

                        Dim txt2 As String

                        ' The three dates use the same ToShortDateString plus '%d/%m/%Y' round
                        ' trip, so they need a day/month/year culture. fecha_mod holds today.
                        txt2 = "INSERT INTO gstpr_calidad_remesas (remesa, id_laboratorio, fecha_aviso, fecha_ensayo, id_usuario_modif, fecha_modificacion, id_asunto, id_obra_generica) VALUES ('" & remesa & "', " & laboratorio & ", STR_TO_DATE('" & fecha_aviso.ToShortDateString & "', '%d/%m/%Y'), STR_TO_DATE('" & fecha_ensayo.ToShortDateString & "', '%d/%m/%Y'), " & user_mod & ", STR_TO_DATE('" & fecha_mod.ToShortDateString & "', '%d/%m/%Y'), " & asunto & ", " & obra & ")"
                        cnx.manipuladorDatos(txt2)
                        ' The new id is kept so ComboBox64 can select it at the end. ComboBox22 is
                        ' reloaded right away with the new remesa.
                        id_remesa_ult = cnx.ultimo_id("gstpr_calidad_remesas")
                        cargar_remesas(ComboBox22, tabla)
                        lect.Close()
                        'cerramos la conexion
                        cnx.cerrarConexion()

                    Catch ex As Exception

                        cnx.cerrarConexion()
                        MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly,
                               Err.Description)
                        lect.Close()
                    End Try
                End If

            Else
                ' An existing name inserts nothing, and id_remesa_ult stays 0.
                MsgBox("la remesa ya existe", MsgBoxStyle.OkCancel)
                lect.Close()
            End If

            cnx.cerrarConexion()

        End If

        ' These lines run whether or not a remesa was created. ComboBox64 is reloaded from tabla_b
        ' and pointed at the new id, or at 0.
        ComboBox22.Refresh()
        cargar_remesas(ComboBox64, tabla_b)
        ComboBox64.ResetText()
        ComboBox64.SelectedValue = id_remesa_ult

    End Sub

    ''' <summary>
    ''' ComboBox54's SelectedIndexChanged handler is detached while the data source is replaced, so
    ''' rebinding does not trigger it. It is reattached at the end.
    ''' </summary>
    Private Sub buscar_informe(sender As ComboBox)
        RemoveHandler ComboBox54.SelectedIndexChanged, AddressOf ComboBox54_SelectedIndexChanged

        Dim text_serch As Integer = 0

        If sender.Text = "" Then
            text_serch = 1
        Else
            text_serch = 0
        End If


        Dim input As String = sender.Text
        ' Each space-separated word adds one LIKE, and all must match. "codo 90" builds " AND
        ' informe LIKE @p0 AND informe LIKE @p1" with values "%codo%" and "%90%", so only informes
        ' containing both words are returned. Consecutive spaces yield an empty word, whose "%%"
        ' matches everything.
        Dim keywords As String() = input.Split(" "c)
        Dim chunks As Integer = input.Split.Count
        Dim palab As Integer
        Dim tx_con As String = Nothing

        For palab = 0 To chunks - 1
            If palab = 0 Then
                tx_con = tx_con & " AND informe LIKE @p" & palab
            Else
                tx_con = tx_con & " AND informe LIKE @p" & palab
            End If
        Next

        If text_serch = 0 Then

            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim txt As String
            ' Results are limited to the asunto selected in ComboBox23.
            txt = "SELECT informe, id_informe FROM gstpr_iso_informe
            WHERE asunto = " & ComboBox23.SelectedValue & tx_con

            Dim data As New MySqlDataAdapter(txt, cnx.conexion)
            For palab = 0 To chunks - 1
                data.SelectCommand.Parameters.AddWithValue("@p" & palab, "%" & keywords(palab) & "%")
            Next

            ' tabla14 is cleared and refilled in place. The combo is then bound to it with informe
            ' shown and id_informe as the value.
            tabla14.Clear()
            data.Fill(tabla14)
            'cerramos la conexion
            cnx.cerrarConexion()

            sender.DataSource = tabla14
            sender.DisplayMember = "informe"
            sender.ValueMember = "id_informe"
        ElseIf text_serch = 1 Then
            ' Empty text reloads the unfiltered list through cargar_informe.
            cargar_informe(sender, tabla14)
        End If

        AddHandler ComboBox54.SelectedIndexChanged, AddressOf ComboBox54_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same word-by-word search over folders, without any asunto scope. No handler is detached
    ''' here.
    ''' </summary>
    Private Sub buscar_carpeta(sender As ComboBox)

        Dim text_serch As Integer = 0

        If sender.Text = "" Then
            text_serch = 1
        Else
            text_serch = 0
        End If

        'separamos el texto original para hacer la consulta
        Dim input As String = sender.Text
        Dim keywords As String() = input.Split(" "c)
        Dim chunks As Integer = input.Split.Count
        Dim palab As Integer
        Dim tx_con As String = Nothing
        For palab = 0 To chunks - 1
            tx_con = tx_con & " AND carpeta LIKE @p" & palab
        Next

        If text_serch = 0 Then

            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim txt As String
            ' WHERE 1=1 lets every generated condition start with AND, even for the first word.
            txt = "SELECT carpeta, id_carpeta FROM gstpr_ubicacion_carpetas
            WHERE 1=1" & tx_con

            Dim data As New MySqlDataAdapter(txt, cnx.conexion)
            For palab = 0 To chunks - 1
                data.SelectCommand.Parameters.AddWithValue("@p" & palab, "%" & keywords(palab) & "%")
            Next

            tabla16.Clear()
            data.Fill(tabla16)
            'cerramos la conexion
            cnx.cerrarConexion()

            sender.DataSource = tabla16
            sender.DisplayMember = "carpeta"
            sender.ValueMember = "id_carpeta"

        ElseIf text_serch = 1 Then
            ' Empty text reloads the full folder list through cargar_carpeta_ubicacion.
            cargar_carpeta_ubicacion(sender)
        End If

    End Sub

    ''' <summary>
    ''' Same word-by-word search over remesas of the asunto in ComboBox23. The caller supplies the
    ''' table to fill, and it is then bound to sender with remesa shown and id_remesa as the value.
    ''' </summary>
    Private Sub buscar_remesa(sender As ComboBox, tbl As DataTable)
        ' ComboBox22's handler is detached for the whole search, whichever combo is passed as
        ' sender.
        RemoveHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged
        Dim text_serch As Integer = 0

        If sender.Text = "" Then
            text_serch = 1
        Else
            text_serch = 0
        End If


        Dim input As String = sender.Text
        Dim keywords As String() = input.Split(" "c)
        Dim chunks As Integer = input.Split.Count
        Dim palab As Integer
        Dim tx_con As String = Nothing

        For palab = 0 To chunks - 1
            tx_con = tx_con & " AND remesa LIKE @p" & palab
        Next

        If text_serch = 0 Then

            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim txt As String
            txt = "SELECT remesa, id_remesa FROM gstpr_calidad_remesas 
            WHERE id_asunto = " & ComboBox23.SelectedValue & tx_con

            Dim data As New MySqlDataAdapter(txt, cnx.conexion)
            For palab = 0 To chunks - 1
                data.SelectCommand.Parameters.AddWithValue("@p" & palab, "%" & keywords(palab) & "%")
            Next

            tbl.Clear()
            data.Fill(tbl)
            'cerramos la conexion
            cnx.cerrarConexion()

            sender.DataSource = tbl
            sender.DisplayMember = "remesa"
            sender.ValueMember = "id_remesa"
        ElseIf text_serch = 1 Then
            ' Empty text reloads every remesa into tbl through cargar_remesas.
            cargar_remesas(sender, tbl)
        End If
        AddHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged
    End Sub


End Class
