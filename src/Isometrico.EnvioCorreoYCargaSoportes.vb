Imports DataGridViewAutoFilter
Imports MySqlConnector
Imports System.ComponentModel

Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports System.Net
Imports System.Net.Mail
Imports System.Windows

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    'Cargamos todos los combos


    Public Sub EnvioMail(ByVal destinatarios_correo As ArrayList, ByVal asunto_correo As String, ByVal cuerpo_correo As String)
        ' Builds one UTF-8 HTML message and sends it synchronously on the calling thread; any SMTP
        ' failure from Send propagates to the caller, since nothing here catches it.
        Dim message As New System.Net.Mail.MailMessage
        Dim smtp As New System.Net.Mail.SmtpClient
        Dim correo As String = Formulario_Acceso.usuario

        If correo.Contains("@") Then
            correo = Formulario_Acceso.usuario
        Else
            correo = Formulario_Acceso.usuario + "@empresa.example"
        End If

        ' The display name is the raw user name, without the domain that the sender address may
        ' have received.
        Dim nombre As String = Formulario_Acceso.usuario
        Dim contraseña As String = Formulario_Acceso.contraseña


        message.From = New System.Net.Mail.MailAddress(correo, nombre, System.Text.Encoding.UTF8)

        Dim correo_destino As String
        correo_destino = "destinatario@empresa.example"

        ' The message goes only to the fixed address set just above.
        message.To.Add(correo_destino)


        message.SubjectEncoding = System.Text.Encoding.UTF8
        message.Subject = asunto_correo
        message.Body = cuerpo_correo
        message.BodyEncoding = System.Text.Encoding.UTF8
        message.IsBodyHtml = True


        message.Priority = System.Net.Mail.MailPriority.Normal
        ' The login is the full sender address built above, not the bare user name, paired with
        ' the password kept by the access form.
        smtp.Credentials = New System.Net.NetworkCredential(correo, contraseña)
        ' Port 587 with EnableSsl makes SmtpClient upgrade the connection with STARTTLS before
        ' authenticating.
        smtp.Port = 587
        smtp.Host = My.Settings.ServidorSmtp
        smtp.EnableSsl = True
        smtp.Send(message)

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and only fills fields, touching no control; binding waits for
    ''' RunWorkerCompleted. It passes -1 where the selection handlers later pass a selected code.
    ''' </summary>
    Private Sub BackgroundWorker_soportes_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_soportes.DoWork
        Dim consultas_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)


        todosIngenieria = consultas_soportes.GetIngenieria()
        todosstandart = consultas_soportes.Getstandart(-1)
        todosclass = consultas_soportes.Getclass(-1)


        todos_name = consultas_soportes.Get_name(-1)
        todos_name2 = consultas_soportes.Get_name2(-1)

        todosvariantes = consultas_soportes.GetVariante(-1)

        todosDelegaciones = consultas_soportes.GetDelegaciones()

        todosSoportesProyecto = consultas_soportes.GetSoporteProyecto(-1)

        todosLineas = consultas_soportes.GetLineasFiltro(-1)

    End Sub

    ''' <summary>
    ''' Second loader, independent of the first, for employees, elements and fabrication orders; its
    ''' results are bound in BackgroundWorker_soportes2_RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker_soportes2_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_soportes2.DoWork
        Dim consultas_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)

        todosEmpleados1 = consultas_soportes.GetEmpleados1()
        todosEmpleados2 = consultas_soportes.GetEmpleados2()
        todoselementos = consultas_soportes.GetElementos()
        todosOrdenFabricacion = consultas_soportes.GetOrdenFabricacion()

    End Sub




    ''' <summary>
    ''' Runs on the UI thread after DoWork returns. The handlers are detached first because
    ''' assigning a DataSource changes the selected index, which would otherwise run ComboBox78's
    ''' queries and image load against half-bound lists.
    ''' </summary>
    Private Sub BackgroundWorker_soportes_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker_soportes.RunWorkerCompleted

        RemoveHandler ComboBox76.SelectedIndexChanged, AddressOf ComboBox76_SelectedIndexChanged
        RemoveHandler ComboBox82.SelectedIndexChanged, AddressOf ComboBox82_SelectedIndexChanged
        RemoveHandler ComboBox81.SelectedIndexChanged, AddressOf ComboBox81_SelectedIndexChanged
        RemoveHandler ComboBox92.SelectedIndexChanged, AddressOf ComboBox92_SelectedIndexChanged
        RemoveHandler ComboBox78.SelectedIndexChanged, AddressOf ComboBox78_SelectedIndexChanged
        RemoveHandler ComboBox39.SelectedIndexChanged, AddressOf ComboBox39_SelectedIndexChanged

        ComboBox76.DataSource = todosIngenieria
        ComboBox76.DisplayMember = "nombre"
        ComboBox76.ValueMember = "codigo"
        ' ResetText clears the shown text so no item looks chosen. ComboBox82, ComboBox78 and
        ' ComboBox80 are not reset and keep whatever item binding selects.
        ComboBox76.ResetText()

        ComboBox82.DataSource = todosstandart
        ComboBox82.DisplayMember = "nombre"
        ComboBox82.ValueMember = "codigo"

        ComboBox92.DataSource = todosSoportesProyecto
        ComboBox92.DisplayMember = "nombre"
        ComboBox92.ValueMember = "codigo"
        ComboBox92.ResetText()

        ComboBox84.DataSource = todosvariantes
        ComboBox84.DisplayMember = "nombre"
        ComboBox84.ValueMember = "codigo"
        ComboBox84.ResetText()

        ComboBox81.DataSource = todosclass
        ComboBox81.DisplayMember = "nombre"
        ComboBox81.ValueMember = "codigo"
        ComboBox81.ResetText()

        ComboBox78.DataSource = todos_name
        ComboBox78.DisplayMember = "nombre"
        ComboBox78.ValueMember = "codigo"

        ComboBox80.DataSource = todos_name2
        ComboBox80.DisplayMember = "nombre"
        ComboBox80.ValueMember = "codigo"

        ComboBox85.DataSource = todosDelegaciones
        ComboBox85.DisplayMember = "nombre"
        ComboBox85.ValueMember = "codigo"
        ' The delegation combo starts on the entry whose codigo is 11; its own handler is not
        ' detached here.
        ComboBox85.SelectedValue = 11


        ComboBox39.DataSource = todosLineas
        ComboBox39.DisplayMember = "nombre"
        ComboBox39.ValueMember = "codigo"
        ComboBox39.ResetText()


        AddHandler ComboBox76.SelectedIndexChanged, AddressOf ComboBox76_SelectedIndexChanged
        AddHandler ComboBox82.SelectedIndexChanged, AddressOf ComboBox82_SelectedIndexChanged
        AddHandler ComboBox81.SelectedIndexChanged, AddressOf ComboBox81_SelectedIndexChanged
        AddHandler ComboBox92.SelectedIndexChanged, AddressOf ComboBox92_SelectedIndexChanged
        AddHandler ComboBox78.SelectedIndexChanged, AddressOf ComboBox78_SelectedIndexChanged
        AddHandler ComboBox39.SelectedIndexChanged, AddressOf ComboBox39_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Only ComboBox94 has its handler detached; the other three combos bound here are not among
    ''' those detached.
    ''' </summary>
    Private Sub BackgroundWorker_soportes2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker_soportes2.RunWorkerCompleted
        RemoveHandler ComboBox94.SelectedIndexChanged, AddressOf ComboBox94_SelectedIndexChanged

        ComboBox94.DataSource = todosOrdenFabricacion
        ComboBox94.DisplayMember = "nombre"
        ComboBox94.ValueMember = "codigo"
        ComboBox94.ResetText()


        ComboBox89.DataSource = todoselementos
        ComboBox89.DisplayMember = "nombre"
        ComboBox89.ValueMember = "codigo"
        ComboBox89.ResetText()

        ComboBox86.DataSource = todosEmpleados1
        ComboBox86.DisplayMember = "nombre"
        ComboBox86.ValueMember = "codigo"
        ComboBox86.ResetText()

        ComboBox87.DataSource = todosEmpleados2
        ComboBox87.DisplayMember = "nombre"
        ComboBox87.ValueMember = "codigo"
        ComboBox87.ResetText()
        AddHandler ComboBox94.SelectedIndexChanged, AddressOf ComboBox94_SelectedIndexChanged
    End Sub

    Private Sub ComboBox76_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox76.SelectedIndexChanged

    End Sub

    Private Sub ComboBox82_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox82.SelectedIndexChanged

    End Sub

    Private Sub ComboBox81_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox81.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' When a standard support is picked, this handler clears the project support, reloads the
    ''' variants of that support and shows its image. It then reloads the fabrication data and,
    ''' through the inverse lookup, selects the matching engineering, class and standard entries.
    ''' Finally it repaints and recomputes the weight.
    ''' </summary>
    Private Sub ComboBox78_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox78.SelectedIndexChanged

        ComboBox92.ResetText()

        Dim consultas_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)

        todosvariantes = consultas_soportes.GetVariante(ComboBox78.SelectedValue)


        Dim imageFileName As String = consultas_soportes.Get_imagen_soporte(ComboBox78.SelectedValue)


        ComboBox84.DataSource = todosvariantes
        ComboBox84.DisplayMember = "nombre"
        ComboBox84.ValueMember = "codigo"
        ' ComboBox80 is keyed by the same codes, so it follows the support chosen in ComboBox78.
        ComboBox80.SelectedValue = ComboBox78.SelectedValue

        PictureBox4.Image = Image.FromFile(imageFileName)

        ' IIf returns Object and evaluates both branches. An empty diameter combo sends -1, and an
        ' empty project support sends the text "nulo", so a support picked on its own loads its
        ' generic fabrication data.
        Dim _id_diametro_ppal_index As Object = IIf(ComboBox83.Text = "", -1, ComboBox83.SelectedValue)
        Dim _fecha_alta As String = IIf(ComboBox92.Text = "", "nulo", ComboBox92.Text)


        todosdatosfabricacion.Clear()
        todosdatosfabricacion = consultas_soportes.GetCargarDatosFabricacion(ComboBox78.SelectedValue, _id_diametro_ppal_index, _fecha_alta)


        todos_nameinversa.Clear()
        todos_nameinversa = consultas_soportes.Get_name_inversa(ComboBox78.SelectedValue)

        ' If the lookup returns several rows, the last row's values remain selected.
        For Each row In todos_nameinversa.Rows
            ComboBox76.SelectedValue = row("id_ingenieria")
            ComboBox81.SelectedValue = row("id_clases_standar_soportes")
            ComboBox82.SelectedValue = row("id_standar_ingenieria")

        Next
        pintar_elemento_en_formulario()
        TextBox59.Text = GetCalculoPesoTotal()
    End Sub


    ''' <summary>
    ''' Loads the latest revision of the chosen project support. ComboBox78 and ComboBox83 are
    ''' detached so that setting their values from the stored row does not run their own reloads.
    ''' </summary>
    Private Sub ComboBox92_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox92.SelectedIndexChanged

        RemoveHandler ComboBox78.SelectedIndexChanged, AddressOf ComboBox78_SelectedIndexChanged

        RemoveHandler ComboBox83.SelectedIndexChanged, AddressOf ComboBox83_SelectedIndexChanged

        Dim consultas_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)
        Dim _id_diametro_ppal As Integer
        Dim imageFileName As String
        'Todos los datos del conjunto
        todosDatosSoportesProyecto.Clear()


        ' The maximum revision is looked up by the selected code, while the revision id and data
        ' use the combo's text together with that maximum.
        MaximaRevision = consultas_soportes.GetMaximaRevisionSoprteProyecto(ComboBox92.SelectedValue)

        IdRevisionSoporte = consultas_soportes.GetIdRevisionSoprteProyecto(ComboBox92.Text, MaximaRevision)

        todosDatosSoportesProyecto2 = consultas_soportes.GetDatosSoprteProyecto(ComboBox92.Text, MaximaRevision)
        For Each row In todosDatosSoportesProyecto2.Rows
            _id_diametro_ppal = row("id_diametro_ppal")
            ComboBox78.SelectedValue = row("id_soporte_standart")
            ' Variants depend on the support, so the list is rebuilt before id_variante is
            ' selected; selecting first would look in the old list.
            todosvariantes = consultas_soportes.GetVariante(ComboBox78.SelectedValue)

            ComboBox84.DataSource = todosvariantes
            ComboBox84.DisplayMember = "nombre"
            ComboBox84.ValueMember = "codigo"

            ComboBox84.SelectedValue = row("id_variante")
            ComboBox83.SelectedValue = row("id_diametro_ppal")
            ComboBox85.SelectedValue = row("id_delegacion")

            ComboBox1.SelectedValue = row("id_isometrico")
            TextBox59.Text = Format(row("peso"), "N2")
            ' A null union code becomes -1 before it is assigned to ComboBox88.
            Dim isNullSoportesPrincipales As Object = IIf(IsDBNull(row("id_codigo_union")), -1, row("id_codigo_union"))
            ComboBox88.SelectedValue = isNullSoportesPrincipales
            ' Detaching keeps the revision handler from firing on this assignment, which would
            ' call back into this method.
            RemoveHandler NumericUpDown3.TextChanged, AddressOf NumericUpDown3_TextChanged
            NumericUpDown3.Value = row("revision_del_soporte")
            AddHandler NumericUpDown3.TextChanged, AddressOf NumericUpDown3_TextChanged
        Next

        todos_nameinversa.Clear()
        todos_nameinversa = consultas_soportes.Get_name_inversa(ComboBox78.SelectedValue)

        For Each row In todos_nameinversa.Rows
            ComboBox76.SelectedValue = row("id_ingenieria")
            ComboBox81.SelectedValue = row("id_clases_standar_soportes")
            ComboBox82.SelectedValue = row("id_standar_ingenieria")

        Next
        imageFileName = consultas_soportes.Get_imagen_soporte(ComboBox78.SelectedValue)
        PictureBox4.Image = Image.FromFile(imageFileName)
        todosdatosfabricacion.Clear()
        ' Uses the revision id and the last row's main diameter, unlike ComboBox78's handler,
        ' which passes the support code. The stored peso shown above is kept and not recomputed.
        todosdatosfabricacion = consultas_soportes.GetCargarDatosFabricacion(IdRevisionSoporte, _id_diametro_ppal, ComboBox92.Text)

        pintar_elemento_en_formulario()
        ' The latest revision is shown, so the warning of an older one goes.
        Label260.Visible = False

        ' Reattached only after painting, so the whole reload runs without nested selection
        ' events.
        AddHandler ComboBox78.SelectedIndexChanged, AddressOf ComboBox78_SelectedIndexChanged

        AddHandler ComboBox83.SelectedIndexChanged, AddressOf ComboBox83_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Compares the typed revision with the highest stored one. Equal shows the latest revision
    ''' again, as choosing the support does.
    ''' Lower loads that revision and shows a warning; with a maximum of 3, entering 2 loads
    ''' revision 2 and the label reads "(3)". Higher shows an error and puts the maximum back.
    ''' </summary>
    Private Sub NumericUpDown3_TextChanged(sender As Object, e As EventArgs) Handles NumericUpDown3.TextChanged
        ' MaximaRevision is refreshed on every change, so a revision added since the support was
        ' chosen counts as existing.
        Dim consultas_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)
        Dim _id_diametro_ppal As Integer
        'Todos los datos del conjunto

        MaximaRevision = consultas_soportes.GetMaximaRevisionSoprteProyecto(ComboBox92.SelectedValue)
        ' Value is taken from the text first: under Mono it can keep an earlier number after typing.
        sender.Value = Val(sender.Text)

        ' The equal case reuses the project-support handler, which also hides Label260.
        If (MaximaRevision = sender.Value) Then
            ComboBox92_SelectedIndexChanged(ComboBox92, EventArgs.Empty)
        ElseIf (MaximaRevision > sender.Value) Then

            Label260.BackColor = Color.Yellow
            Label260.Text = "La revision seleccionada no es la última (" & MaximaRevision & ")"
            Label260.Visible = True

            ' Value is Decimal, so it is converted to Int32 for the revision queries.
            IdRevisionSoporte = consultas_soportes.GetIdRevisionSoprteProyecto(ComboBox92.Text, Convert.ToInt32(sender.Value))


            todosDatosSoportesProyecto = consultas_soportes.GetDatosSoprteProyecto(ComboBox92.Text, Convert.ToInt32(sender.Value))
            todosdatosfabricacion.Clear()

            ' Fabrication data is fetched before the loop sets ComboBox83 from the row, so it uses
            ' the diameter shown before this revision was loaded.
            todosdatosfabricacion = consultas_soportes.GetCargarDatosFabricacion(IdRevisionSoporte, ComboBox83.SelectedValue, ComboBox92.Text)

            RemoveHandler ComboBox78.SelectedIndexChanged, AddressOf ComboBox78_SelectedIndexChanged
            RemoveHandler ComboBox83.SelectedIndexChanged, AddressOf ComboBox83_SelectedIndexChanged


            For Each row In todosDatosSoportesProyecto.Rows
                ComboBox78.SelectedValue = row("id_soporte_standart")
                todosvariantes = consultas_soportes.GetVariante(ComboBox78.SelectedValue)

                ComboBox84.DataSource = todosvariantes
                ComboBox84.DisplayMember = "nombre"
                ComboBox84.ValueMember = "codigo"

                ComboBox84.SelectedValue = row("id_variante")
                ComboBox83.SelectedValue = row("id_diametro_ppal")

                ComboBox85.SelectedValue = row("id_delegacion")

                ComboBox1.SelectedValue = row("id_isometrico")
                TextBox59.Text = Format(row("peso"), "N2")
                Dim isNullSoportesPrincipales As Object = IIf(IsDBNull(row("id_codigo_union")), -1, row("id_codigo_union"))
                ComboBox88.SelectedValue = isNullSoportesPrincipales
                _id_diametro_ppal = row("id_diametro_ppal")

            Next
            AddHandler ComboBox78.SelectedIndexChanged, AddressOf ComboBox78_SelectedIndexChanged

            AddHandler ComboBox83.SelectedIndexChanged, AddressOf ComboBox83_SelectedIndexChanged
            pintar_elemento_en_formulario()
            ' The weight from GetCalculoPesoTotal overwrites the stored peso written in the loop,
            ' whereas the latest-revision path keeps the stored value.
            TextBox59.Text = GetCalculoPesoTotal()
        Else
            ' Reached when the typed number exceeds the maximum; for example, with a maximum of 3,
            ' typing 5 ends here.
            MsgBox("La revision introducida no existe")
            ' Writing the text raises TextChanged again. The value now equals the maximum, so that
            ' call shows the latest revision, which sets the value with this handler detached, and
            ' does not loop.
            NumericUpDown3.Text = MaximaRevision
            ' Restores the label's normal background after the yellow warning state.
            Label260.BackColor = SystemColors.Window
            Label260.Visible = False
        End If
    End Sub
End Class
