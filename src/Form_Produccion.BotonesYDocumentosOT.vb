' Event handlers of the production form that act on the order selected in ComboBox5: they save
' observations and certification numbers, book hours for indirect employees, list orders with no
' recent activity and show the employees of the generic job. The second half builds one checkbox
' and two buttons in Panel8 for every document type returned by GetDocumentosOt. The checkbox
' marks a document as required for the order, the up button records an upload row and sends the
' file by SFTP, and the down button copies that file into C:\temporal. Handlers that run SQL
' directly create a Conexion, open it if it is not open, and close it themselves. Dynamic controls
' are tied back to their document by the number before the underscore in their Name.
Imports MySqlConnector
Imports System.IO
Imports Renci.SshNet

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    'BOTONES FORM PRODUCCION

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click

        ' Passes the session user, permissions and asunto to Subcontratas_Mantenimiento before
        ' showing it, so it opens in the same context as this form.
        Subcontratas_Mantenimiento._auth_id = _auth_id
        Subcontratas_Mantenimiento._permisos = _permisos
        Subcontratas_Mantenimiento.asunto_ = asunto

        ' With no order selected, -1 is passed as the order number.
        Subcontratas_Mantenimiento.N_ot_ = IIf(IsNothing(ComboBox5.SelectedValue), -1, ComboBox5.SelectedValue)
        Subcontratas_Mantenimiento.Show()
    End Sub

    Private Sub Label72_DoubleClick(sender As Object, e As EventArgs) Handles Label72.DoubleClick
        Dim myConexion As New Conexion
        ' The order selected in ComboBox5.
        Dim id_not As Integer = ComboBox5.SelectedValue

        If Not myConexion.isOpen() Then
            myConexion.abrirConexion()
        End If

        ' Double-clicking the label saves the whole text of TextBox81 as the observations of the
        ' selected order, replacing what was stored before.
        Dim insert As String = "UPDATE gstpr_prod_not SET observaciones= @observaciones WHERE id_not= " & id_not
        Dim cmd As New MySqlCommand(insert, myConexion.conexion)
        cmd.Parameters.AddWithValue("@observaciones", TextBox81.Text)
        cmd.ExecuteNonQuery()


        myConexion.cerrarConexion()
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        ' Passes the selected order and the DateTimePicker1 date, formatted as yyyy-MM-dd, to
        ' hora_firma_permisos.
        hora_firma_permisos(ComboBox5.SelectedValue, DateTimePicker1.Value.ToString("yyyy-MM-dd"))

    End Sub

    ''' <summary>
    ''' Fires when any of the three radio buttons is checked or unchecked, and clears the check of
    ''' DateTimePicker5 each time.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged, RadioButton11.CheckedChanged, RadioButton12.CheckedChanged
        DateTimePicker5.Checked = False
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Dim myconexion As New Conexion

        If Not myconexion.isOpen() Then
            myconexion.abrirConexion()

        End If

        ' Reads the code of every employee flagged indirecto = 1 for the current generic job,
        ' id_obra_generica.
        Dim sql As String = "SELECT e.id_empleados as codigo FROM gstpr_prod_empleadosmeisa AS e WHERE e.indirecto = 1 AND e.obra_generica = " & id_obra_generica
        Dim adaptarador As New MySqlDataAdapter(sql, myconexion.conexion)
        Dim tabla As New DataTable

        adaptarador.Fill(tabla)
        ' The connection is closed before the hours prompt appears, so it is not held open while
        ' the user types.
        myconexion.cerrarConexion()

        ' The default 0,25 uses a comma. Cancelling the InputBox returns an empty string, which
        ' takes the empty branch and books nothing.
        Dim inputtime As String = InputBox("introduzca numero de horas", "INDIRECTOS", "0,25")
        If IsNothing(inputtime) Or inputtime = "" Then

        Else
            ' Books the same hours for every indirect employee by selecting them in ComboBox16,
            ' setting NumericUpDown1 and clicking Button2 from code, so the saving itself is done
            ' by Button2's handler.
            For Each fila In tabla.Rows

                ComboBox16.SelectedValue = fila("codigo")
                ' Dots are turned into commas first, so an input of "0.5" becomes "0,5", which
                ' converts to 0.5 under a culture that uses the comma as decimal separator.
                NumericUpDown1.Value = inputtime.Replace(".", ",")
                Button2.PerformClick()

            Next
        End If


    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        ' Looks up the order by the certification number in TextBox77 and selects it in ComboBox5.
        ComboBox5.SelectedValue = consulta.GetBuscarCertificacion(TextBox77.Text)
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Dim myconexion As New Conexion
        Dim numcertificacion As String = TextBox77.Text
        Dim sql_update_certificacion As String
        ' An empty certification ends the handler before any connection is opened.
        If TextBox77.Text = "" Then
            MsgBox("No ha indicado ninguna certificación")
            Exit Sub
        Else
            ' Only Yes saves. No and Cancel both leave without changes.
            Dim resultado As MsgBoxResult = MsgBox("ha comprobado el número de certificación", MsgBoxStyle.YesNoCancel)
            If resultado = MsgBoxResult.Yes Then

                Try

                    If Not myconexion.isOpen() Then
                        myconexion.abrirConexion()
                    End If

                    ' Stores the text of TextBox77 as the certification of the order selected in
                    ' ComboBox5, replacing any earlier value.
                    sql_update_certificacion = "UPDATE gstpr_prod_not SET certificacion = @certificacion WHERE id_not = " & ComboBox5.SelectedValue
                    Dim cmd As New MySqlCommand(sql_update_certificacion, myconexion.conexion)
                    cmd.Parameters.AddWithValue("@certificacion", numcertificacion)
                    cmd.ExecuteNonQuery()
                    myconexion.cerrarConexion()

                    MsgBox("Numero de certificación introducido")
                    ' actualizar_not runs for the same order only after the UPDATE has succeeded.
                    actualizar_not(ComboBox5.SelectedValue)
                Catch ex As Exception

                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    ' On an error the connection is still closed, and the certification is not
                    ' saved.
                    myconexion.cerrarConexion()
                End Try

            End If

        End If

    End Sub

    Private Sub TextBox77_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox77.KeyPress
        ' Upper-cases each typed character, so certification numbers are entered in capitals.
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    'RECORDATORIO DE MAS DE 10 O X DIAS SIN SESION
    Private Sub mas_10_dias_sin_trabajar()
        ' The day threshold comes from TextBox83. Integer.Parse throws on empty or non-numeric
        ' text.
        Dim dias As Integer = Integer.Parse(TextBox83.Text)
        Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        TodosUltimoDiaTrabajado = consulta.GetUltimoDiaTrabajado(dias)

        Dim bs As New BindingSource
        bs.DataSource = TodosUltimoDiaTrabajado
        DataGridView7.DataSource = bs

        ' These names must match the columns returned by GetUltimoDiaTrabajado. A name that is not
        ' found makes Columns(...) return Nothing, and setting its property then fails.
        DataGridView7.Columns("id_not").Visible = False
        DataGridView7.Columns("not_nueva").Visible = True
        DataGridView7.Columns("fecha_inicio").Visible = True
        DataGridView7.Columns("ultimo_dia").Visible = True
        DataGridView7.Columns("hr").Visible = True
        DataGridView7.Columns("hcl").Visible = True
        DataGridView7.Columns("not_nueva").Width = 100
        DataGridView7.Columns("fecha_inicio").Width = 100
        DataGridView7.Columns("ultimo_dia").Width = 100
        DataGridView7.Columns("hr").Width = 50
        DataGridView7.Columns("hcl").Width = 50
        DataGridView7.Columns("not_nueva").ReadOnly = True
        DataGridView7.Columns("fecha_inicio").ReadOnly = True
        DataGridView7.Columns("ultimo_dia").ReadOnly = True
        DataGridView7.Columns("hr").ReadOnly = True
        DataGridView7.Columns("hcl").ReadOnly = True
        ' The new-row line is turned off before counting, so the count equals the orders returned:
        ' 7 rows give "7 OT con más de 10 días sin actividad".
        DataGridView7.AllowUserToAddRows = False
        Label76.Text = DataGridView7.Rows.Count & " OT con más de " & dias & " días sin actividad"

    End Sub
    Private Sub Label17_DoubleClick(sender As Object, e As EventArgs) Handles Label19.DoubleClick, Label17.DoubleClick
        ' Shows the panel at a fixed position and resets the threshold to 10 days before filling
        ' the list.
        Panel5.Visible = True
        Panel5.Location = New Point(50, 464)
        TextBox83.Text = 10

        mas_10_dias_sin_trabajar()

    End Sub
    Private Sub Panel5_DoubleClick(sender As Object, e As EventArgs) Handles Panel5.DoubleClick
        ' Double-clicking hides the panel. The grid keeps its data until the next fill.
        Panel5.Visible = False
    End Sub
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click

        ' Refills the list with whatever number of days TextBox83 now holds.
        mas_10_dias_sin_trabajar()
    End Sub

    'EMPLEADOS ASUNTO

    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click

        ' Toggles Panel6: a click while it is shown hides it, and the next click rebuilds the grid
        ' and shows it.
        If Panel6.Visible = True Then
            Panel6.Visible = False
        ElseIf Panel6.Visible = False Then
            Panel6.Location = New Point(93, 37)

            ' Clearing the columns stops repeated opens from adding a second combo column.
            DataGridView9.Columns.Clear()
            DataGridView9.ColumnHeadersVisible = False
            Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            todosEmpleadosMultiples = consulta.GetEmpleados_ObraGenerica(id_obra_generica)

            Dim bs As New BindingSource
            bs.DataSource = todosEmpleadosMultiples

            ' A single combo column lists the generic job's employees by nombre and stores their
            ' codigo as the cell value.
            Dim combo As New DataGridViewComboBoxColumn
            combo.Name = "nombre"
            combo.AutoComplete = True
            combo.DataSource = bs
            combo.DisplayMember = "nombre"
            combo.ValueMember = "codigo"
            DataGridView9.Columns.Add(combo)
            DataGridView9.Columns("nombre").Width = 265

            Panel6.Visible = True
        End If

    End Sub

    'DOCUMENTOS OT
    Private Sub Panel7_DoubleClick(sender As Object, e As EventArgs) Handles Panel7.DoubleClick
        Panel7.Visible = False
    End Sub

    Private Sub Panel8_DoubleClick(sender As Object, e As EventArgs) Handles Panel8.DoubleClick
        ' Hides the documents panel. Its dynamic controls stay until formulario_documentacion_ot
        ' rebuilds them.
        Panel8.Visible = False
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Dim nombre_documento As String = TextBox84.Text
        Dim requerido As Integer
        Dim calidad As Integer
        Dim correo As String = TextBox85.Text
        ' The two checkbox states become 0/1 flags for the requerido and calidad columns.
        If CheckBox14.Checked = True Then
            requerido = 1
        ElseIf CheckBox14.Checked = False Then
            requerido = 0
        End If
        If CheckBox13.Checked = True Then
            calidad = 1
        ElseIf CheckBox13.Checked = False Then
            calidad = 0
        End If
        Dim myconexion As New Conexion
        If Not myconexion.isOpen() Then
            myconexion.abrirConexion()
        End If

        ' Adds a new document type to the current asunto. The name and mail address are bound as
        ' parameters; asunto, the flags and the user id are written into the SQL text.
        Dim sql = "INSERT INTO gstpr_prod_documento_ot (nombre_documento, asunto, requerido, calidad, correo, usuario_crear,
            fecha_crear) VALUES (@nombre_documento, " & asunto & ", " & requerido & ", " & calidad & ", @correo,
            " & _auth_id & ", Now())"
        Dim cmd As New MySqlCommand(sql, myconexion.conexion)
        cmd.Parameters.AddWithValue("@nombre_documento", nombre_documento)
        cmd.Parameters.AddWithValue("@correo", correo)
        cmd.ExecuteNonQuery()
        myconexion.cerrarConexion()
        MsgBox("Añadido documento al asunto")
        ' documentacion_ot is then called for the selected order.
        documentacion_ot(ComboBox5.SelectedValue)
    End Sub

    ''' <summary>
    ''' Click handler that formulario_documentacion_ot attaches to each dynamic checkbox. A Name
    ''' such as "12_ck" yields document id 12.
    ''' </summary>
    Private Sub CheckBox_documentacion(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs)
        Dim myconexion As New Conexion
        Dim id_not As Integer = ComboBox5.SelectedValue
        Dim id_documento As Integer = sender.Name.Split(CType("_", Char))(0)

        Dim consulta As Consultas_Form_Produccion
        ' The colour the box had before the click, put back when nothing could be saved.
        Dim color_anterior As Color = sender.BackColor

        If Not myconexion.isOpen() Then
            myconexion.abrirConexion()
        End If

        Try

            ' Click is raised after Checked has already flipped, so Checked here holds the new
            ' state.
            If sender.Checked = True Then
                sender.BackColor = Color.Red

                ' Checking inserts a row for this order and document with requerido '1', recording
                ' who created it and when.
                Dim sql As String = "INSERT INTO gstpr_prod_documentacion_gestion (id_not, id_documento, requerido, empleado_creacion, fecha_creacion) VALUES (" & id_not & ", " & id_documento & ", '1', " & _auth_id & ", Now())"
                myconexion.manipuladorDatos(sql)
                myconexion.cerrarConexion()
                MsgBox("Añadido documento a OT")

                consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
                ' A result other than "x" is used as the recipient of the optional e-mail to
                ' quality.
                enviarcorreocalidad = consulta.GetDocumentosOtCalidad(id_documento)
                If enviarcorreocalidad <> "x" Then
                    Dim resultado As MsgBoxResult = MsgBox("¿Desea informar a calidad del documento pendiente de gestionar", MsgBoxStyle.YesNo)
                    If resultado = MsgBoxResult.Yes Then


                        ' The subject joins a fixed prefix, the checkbox text, the ComboBox5 text
                        ' and TextBox1. The body repeats the subject.
                        Dim asunto_mail = "NORLALOR " & sender.Text & " " & ComboBox5.Text & "-" & TextBox1.Text
                        Dim body_mail = "Hola, requerimos la siguiente documentacion por parte de su departamento " & asunto_mail
                        consulta.EnvioMail(enviarcorreocalidad, asunto_mail, body_mail)

                    End If
                End If

            ElseIf sender.Checked = False Then

                ' Unchecking keeps the row but sets requerido to '0' and records who changed it
                ' and when.
                sender.BackColor = Color.Salmon
                If Not myconexion.isOpen() Then
                    myconexion.abrirConexion()

                End If
                Dim sql As String = "UPDATE gstpr_prod_documentacion_gestion SET requerido= '0', empleado_modifica = " & _auth_id & ", fecha_modifica = Now() WHERE id_not = " & id_not & " AND id_documento = " & id_documento
                myconexion.manipuladorDatos(sql)
                myconexion.cerrarConexion()

            End If

        Catch ex As MySqlException
            ' When the INSERT fails with error 1062, the row for this order and document is set
            ' back to requerido '1', and the same quality e-mail is offered as after a normal
            ' insert.
            If ex.Number = 1062 Then
                Dim sql As String = "UPDATE gstpr_prod_documentacion_gestion SET requerido= '1', empleado_modifica = " & _auth_id & ", fecha_modifica = Now() WHERE id_not = " & id_not & " AND id_documento = " & id_documento
                myconexion.manipuladorDatos(sql)
                myconexion.cerrarConexion()


                consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
                enviarcorreocalidad = consulta.GetDocumentosOtCalidad(id_documento)
                If enviarcorreocalidad <> "x" Then

                    Dim resultado As MsgBoxResult = MsgBox("¿Desea informar a calidad del documento pendiente de gestionar", MsgBoxStyle.YesNo)

                    If resultado = MsgBoxResult.Yes Then
                        Dim asunto_mail = "NORLALOR " & sender.Text & " " & ComboBox5.Text & "-" & TextBox1.Text
                        Dim body_mail = "Hola, requerimos la siguiente documentacion por parte de su departamento " & asunto_mail
                        consulta.EnvioMail(enviarcorreocalidad, asunto_mail, body_mail)
                    End If
                End If

            Else
                ' Any other error saved nothing, so the box goes back to how it was before the click.
                sender.Checked = Not sender.Checked
                sender.BackColor = color_anterior
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Any exception that is not a MySqlException only shows its message. Checked and
            ' BackColor keep the state the click gave them.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            myconexion.cerrarConexion()
        End Try

        ' Runs on every path, including after the Catch branches have already closed the
        ' connection.
        myconexion.cerrarConexion()

    End Sub

    ''' <summary>
    ''' Click handler of the "_bt1" buttons. It records the file in uploads, sends it by SFTP under
    ''' a name built from the new id, then links the id to the order's document row.
    ''' </summary>
    Private Sub Button_SubirDocumentacion(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs)
        Dim myconexion As New Conexion

        ' A cancel keeps the previous FileName, so it must not upload that file again.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim full_path As String = OpenFileDialog1.FileName
        ' Index of the last part after splitting on "\" and on ".". For C:\docs\plano.v2.pdf the
        ' file part is plano.v2.pdf and the extension is pdf.
        Dim index_slash = full_path.Split("\").Count - 1
        Dim index_point = full_path.Split(".").Count - 1

        ' Keeps only the text before the first dot of the file part, so plano.v2.pdf is stored as
        ' plano. A path with no dot makes the extension the whole path.
        Dim nombre_fichero As String = full_path.Split("\")(index_slash).Split(".")(0)
        Dim extension As String = full_path.Split(".")(index_point)

        ' The timestamp comes from the local clock and is written as text into fh_upload.
        Dim timenow As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")

        Dim id_not As Integer = ComboBox5.SelectedValue
        Dim id_documento As Integer = sender.Name.Split(CType("_", Char))(0)

        If Not myconexion.isOpen() Then
            myconexion.abrirConexion()
        End If

        ' The uploads INSERT runs under this transaction, so an exception before Commit, including
        ' one from the SFTP transfer, rolls that row back.
        myconexion.mytrans = myconexion.conexion.BeginTransaction()

        Try

            Dim sql_upload As String = "INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, id_tipo_fichero, fh_upload) VALUES (@nombre_fichero, @extension, 3, " & _auth_id & ", 1 , '" & timenow & "')"
            Dim cmd As New MySqlCommand(sql_upload, myconexion.conexion)
            cmd.Transaction = myconexion.mytrans
            cmd.Parameters.AddWithValue("@nombre_fichero", nombre_fichero)
            cmd.Parameters.AddWithValue("@extension", extension)
            cmd.ExecuteNonQuery()

            ' The new uploads id becomes the remote file name: id 845 with extension pdf is stored
            ' as 845.pdf.
            Dim id_upload As Long = myconexion.ultimo_id("uploads")

            'INICIO CODIGO FTP

            Dim SFTP As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")

            ' Server and port come from My.Settings. The working directory is changed first, so
            ' the id-based name is written into the fixed uploads folder.
            SFTP.Connect()
            SFTP.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")

            ' If the local file cannot be opened, the exception goes to the Catch and the
            ' transaction rolls back.
            Dim fichero_stream As FileStream = New FileStream(full_path, FileMode.Open)
            SFTP.BufferSize = 4096
            SFTP.UploadFile(fichero_stream, id_upload & "." & extension)
            fichero_stream.Close()
            SFTP.Disconnect()

            'FIN CODIGO FTP


            Dim sql As String = "UPDATE gstpr_prod_documentacion_gestion SET id_upload = " & id_upload & " WHERE id_not = " & id_not & " AND id_documento = " & id_documento
            ' Links the upload to this order's document row. If no row exists for that pair, the
            ' UPDATE changes nothing but the upload is still committed.
            myconexion.manipuladorDatos(sql)

            myconexion.mytrans.Commit()
            myconexion.cerrarConexion()

            MsgBox("Documento subido")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            ' Rollback removes only the uploads row. A file already sent to the server stays
            ' there.
            myconexion.mytrans.Rollback()
            myconexion.cerrarConexion()

        End Try
    End Sub

    ''' <summary>
    ''' Click handler of the "_bt2" buttons. It finds the upload linked to this order and document
    ''' and copies the file from the server into C:\temporal under a readable name.
    ''' </summary>
    Private Sub Button_DescargarDocumentacion(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs)

        Dim id_not As Integer = ComboBox5.SelectedValue
        Dim id_documento As Integer = sender.Name.Split(CType("_", Char))(0)
        Dim id_upload As Integer
        Dim nombre_documento As String
        Dim nombre_archivo As String

        Dim myConexion As New Conexion
        Dim sql As String
        Dim dataadapter As MySqlDataAdapter

        If Not myConexion.isOpen() Then
            myConexion.abrirConexion()
        End If

        sql = "SELECT g.id_upload, d.nombre_documento, n.not_nueva, n.tag FROM gstpr_prod_documentacion_gestion as g
        LEFT JOIN gstpr_prod_documento_ot as d on d.id_documento=g.id_documento
        LEFT JOIN gstpr_prod_not as n on n.id_not=g.id_not
        WHERE g.id_not = " & id_not & " AND g.id_documento = " & id_documento
        dataadapter = New MySqlDataAdapter(sql, myConexion.conexion)

        Dim myReader As MySqlDataReader
        myReader = myConexion.consulta(sql)

        ' No row, or a NULL id_upload, leaves id_upload at -1, and the method returns before
        ' contacting the server.
        If Not myReader.HasRows Then
            id_upload = -1
            myReader.Close()
        Else

            Do While myReader.Read()

                id_upload = IIf(IsDBNull(myReader("id_upload")), -1, myReader("id_upload"))
                nombre_documento = myReader("nombre_documento")
                ' With several rows the last one wins. The file is saved as
                ' not_nueva_tag_nombre_documento.pdf: order 2301, tag A and document Plano give
                ' 2301_A_Plano.pdf, whatever the real extension.
                nombre_archivo = myReader("not_nueva") & "_" & myReader("tag")

            Loop

            myReader.Close()
        End If
        myConexion.cerrarConexion()

        If id_upload = -1 Then Exit Sub

        ' The local target folder is created on first use.
        If Not IO.Directory.Exists("C:\temporal") Then
            IO.Directory.CreateDirectory("C:\temporal")
        End If


        ''''INICIO CODIGO FTP

        Dim SFTP As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")

        SFTP.Connect()

        ' The extension is not read from the database, so the whole remote directory is listed and
        ' files are matched by the number before their first dot.
        Dim files = SFTP.ListDirectory("/var/www/html/portalSolvirel/uploads/darwing/")

        For Each f In files

            ' Entries such as "." and ".." split to an empty first part and are skipped before
            ' CDbl. A first part that is not numeric makes CDbl throw.
            If f.Name.Split(".")(0) <> "" AndAlso CDbl(f.Name.Split(".")(0)) = id_upload Then

                Dim nombre_nuevo_documento As String = nombre_archivo & "_" & nombre_documento & ".pdf"

                ' An existing file with the target name in C:\temporal blocks the download, so a
                ' repeated click does nothing.
                If Not f.IsDirectory And Not File.Exists(Path.Combine("C:\temporal\", nombre_nuevo_documento)) Then
                    ' The file is first written under its remote name and then renamed to the
                    ' readable name.
                    Dim fs As FileStream = File.OpenWrite(Path.Combine("C:\temporal\", f.Name))
                    SFTP.DownloadFile(f.FullName, fs)
                    fs.Close()


                    Rename("C:\temporal\" & f.Name, "C:\temporal\" & nombre_nuevo_documento)
                    MsgBox("Documento descargado: " & nombre_nuevo_documento)
                End If
            End If
        Next
        SFTP.Disconnect()
    End Sub

    ''' <summary>
    ''' Rebuilds Panel8 from GetDocumentosOt. It removes the earlier dynamic controls, then adds a
    ''' row with a checkbox, an upload button and a download button for every document.
    ''' </summary>
    Private Sub formulario_documentacion_ot()

        ' The loop runs backwards because removing a control shifts the indexes of the controls
        ' after it. Only Buttons and CheckBoxes whose Name contains "_" are removed and disposed.
        For x = Panel8.Controls.Count - 1 To 0 Step -1
            Dim control_panel As Control = Panel8.Controls.Item(x)

            If TypeOf control_panel Is Button Then
                Dim boton As Button = control_panel
                If boton.Name.Contains("_") Then
                    Panel8.Controls.Remove(boton)
                    boton.Dispose()
                End If
            End If
            If TypeOf control_panel Is CheckBox Then
                Dim casilla As CheckBox = control_panel
                If casilla.Name.Contains("_") Then
                    Panel8.Controls.Remove(casilla)
                    casilla.Dispose()
                End If
            End If
        Next

        Panel8.Visible = True

        Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        TodosDocumentosOt = consulta.GetDocumentosOt()


        Dim ubicacionY = 55

        For Each fila In TodosDocumentosOt.Rows

            Dim ck As New CheckBox
            ' Each Name starts with codigo followed by an underscore, and the click handlers split
            ' on "_" to get the document id back.
            ck.Name = fila("codigo") & "_ck"
            ck.Location = New Point(15, ubicacionY)
            ck.Visible = True
            ck.Text = fila("nombre")
            ck.TextAlign = ContentAlignment.TopLeft
            ' Red marks requerido 1 and salmon marks 0, the same colours CheckBox_documentacion
            ' sets on a click. Checked always starts False, whatever requerido holds.
            If fila("requerido") = 1 Then
                ck.BackColor = Color.Red
            ElseIf fila("requerido") = 0 Then
                ck.BackColor = Color.Salmon
            End If
            ck.Checked = False

            ' The handler is wired to Click rather than CheckedChanged, so setting Checked from
            ' code, as the error path does, writes nothing to the database.
            AddHandler ck.Click, AddressOf CheckBox_documentacion
            Panel8.Controls.Add(ck)

            Dim bt1 As New Button
            bt1.Name = fila("codigo") & "_bt1"
            bt1.Location = New Point(240, ubicacionY)
            bt1.Width = 29
            bt1.Height = 27
            bt1.BackgroundImage = My.Resources.boton_up1
            bt1.BackgroundImageLayout = ImageLayout.Zoom
            bt1.TextAlign = ContentAlignment.MiddleCenter
            bt1.ImageAlign = ContentAlignment.MiddleCenter
            bt1.FlatStyle = FlatStyle.Standard
            AddHandler bt1.Click, AddressOf Button_SubirDocumentacion

            bt1.Visible = True
            Panel8.Controls.Add(bt1)

            Dim bt2 As New Button
            bt2.Name = fila("codigo") & "_bt2"
            bt2.Location = New Point(280, ubicacionY)
            bt2.Width = 29
            bt2.Height = 27

            bt2.Visible = True
            bt2.BackgroundImage = My.Resources.boton_down
            bt2.BackgroundImageLayout = ImageLayout.Zoom
            bt2.TextAlign = ContentAlignment.MiddleCenter
            bt2.ImageAlign = ContentAlignment.MiddleCenter
            AddHandler bt2.Click, AddressOf Button_DescargarDocumentacion
            bt2.Visible = True
            Panel8.Controls.Add(bt2)


            ' Rows are 33 pixels apart starting at y = 55, so the third document sits at y = 121.
            ubicacionY = ubicacionY + 33

        Next
    End Sub

End Class
