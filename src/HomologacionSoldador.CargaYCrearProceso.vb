Imports DataGridViewAutoFilter
Imports MySqlConnector
Imports Renci.SshNet.Messages

Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form

    Private Sub HomologacionSoldador_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binding a DataSource changes the selected index, so these handlers stay detached until
        ' RunWorkerCompleted has seeded every field and added them back.
        RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        RemoveHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged
        RemoveHandler ComboBox4.SelectedIndexChanged, AddressOf ComboBox4_SelectedIndexChanged
        RemoveHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
        RemoveHandler ComboBox6.SelectedIndexChanged, AddressOf ComboBox6_SelectedIndexChanged

        WindowState = FormWindowState.Maximized
        ' The lists are fetched off the UI thread, and the combo boxes stay empty until completion
        ' binds them.
        BackgroundWorker1.RunWorkerAsync()
        AddHandler btmaterial1.Click, AddressOf boton_material_p
        AddHandler bttipoun.Click, AddressOf boton_material_p
        AddHandler btdiseno.Click, AddressOf boton_material_p
        AddHandler btmaterial2.Click, AddressOf boton_material_p
        AddHandler btgtaw.Click, AddressOf boton_si_no
        AddHandler btsmaw.Click, AddressOf boton_si_no
        AddHandler btndoc_3.Click, AddressOf Button_SubirDocumentacion
        AddHandler btnvisor_3.Click, AddressOf visor_de_documentos
        AddHandler btndown_3.Click, AddressOf Button_DescargarDocumentacion
        AddHandler btndoc_5.Click, AddressOf Button_SubirDocumentacion
        AddHandler btnvisor_5.Click, AddressOf visor_de_documentos
        AddHandler btndown_5.Click, AddressOf Button_DescargarDocumentacion
        ' Called directly: PerformClick does not raise Click while the form is not yet visible.
        Seleccionar_informe_end_pqr(btpqrinf_5, EventArgs.Empty)

        DtgSoldadores()
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' DoWork only fills the form's collections and touches no controls; the controls are read
        ' and set later in RunWorkerCompleted.
        Dim _Consultas = New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        TodosWPS = _Consultas.GetWPS()


        ' Today's date goes to the queries as a yyyy-MM-dd string.
        TodosEmpleados = _Consultas.GetEmpleados(Now().ToString("yyyy-MM-dd"))
        TodosEmpleados2 = _Consultas.GetEmpleados2(-1, Now().ToString("yyyy-MM-dd"))
        TodosPQR = _Consultas.GetPQR()
        TodosDelegaciones = _Consultas.GetDelegaciones()
        TodosProcesoHomologacion = _Consultas.GetProcesoHomologacion()
        TodosLaboratorios = _Consultas.GetLaboratorios()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' A query exception reaches here as e.Error. Returning early leaves the combos unbound and
        ' the handlers detached, so later selections will not update the fields.
        If e IsNot Nothing AndAlso e.Error IsNot Nothing Then
            MsgBox("Error al cargar los datos: " & e.Error.Message)
            Exit Sub
        End If
        ' Every combo shows the "nombre" column and yields "codigo" as its SelectedValue.
        ComboBox4.DataSource = TodosWPS
        ComboBox4.DisplayMember = "nombre"
        ComboBox4.ValueMember = "codigo"

        ComboBox6.DataSource = TodosEmpleados
        ComboBox6.DisplayMember = "nombre"
        ComboBox6.ValueMember = "codigo"

        ComboBox2.DataSource = TodosPQR
        ComboBox2.DisplayMember = "nombre"
        ComboBox2.ValueMember = "codigo"

        ComboBox1.DataSource = TodosDelegaciones
        ComboBox1.DisplayMember = "nombre"
        ComboBox1.ValueMember = "codigo"

        ComboBox5.DataSource = TodosProcesoHomologacion
        ComboBox5.DisplayMember = "nombre"
        ComboBox5.ValueMember = "codigo"

        ComboBox3.DataSource = TodosLaboratorios
        ComboBox3.DisplayMember = "nombre"
        ComboBox3.ValueMember = "codigo"

        ' CInt(Nothing) is 0, so an empty list leaves its id at 0. Button4 rejects that for
        ' laboratory, delegation and WPS.
        iddelegacion = CInt(ComboBox1.SelectedValue)
        txtdelegacion = ComboBox1.Text
        idpqr = CInt(ComboBox2.SelectedValue)
        txtpqr = ComboBox2.Text
        idlaboratorio = CInt(ComboBox3.SelectedValue)
        txtlaboratorio = ComboBox3.Text
        idwps = CInt(ComboBox4.SelectedValue)
        txtwps = ComboBox4.Text
        idprocesoshomolog = CInt(ComboBox5.SelectedValue)
        txtprocesoshomolog = ComboBox5.Text
        ' Only the id is kept for the requester; its text is read straight from ComboBox6 in the
        ' confirmation message.
        idsolicitadopor = CInt(ComboBox6.SelectedValue)

        ' Added back only after the fields match the current selections, so each later change
        ' keeps them in sync.
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        AddHandler ComboBox3.SelectedIndexChanged, AddressOf ComboBox3_SelectedIndexChanged
        AddHandler ComboBox4.SelectedIndexChanged, AddressOf ComboBox4_SelectedIndexChanged
        AddHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
        AddHandler ComboBox6.SelectedIndexChanged, AddressOf ComboBox6_SelectedIndexChanged
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim id_proceso As Integer
        Dim entrada_idlaboratorio As Integer = idlaboratorio
        ' The process key is WPS text, date, delegation text and laboratory id. For example, WPS
        ' "A", delegation "B" and laboratory 7 give A_yyyyMMdd_B_7.
        Dim txtid As String = txtwps & "_" & DateTimePicker2.Value.ToString("yyyyMMdd") & "_" & txtdelegacion & "_" & entrada_idlaboratorio
        Dim entrada_iddelegacion As Integer = iddelegacion
        Dim entrada_idwps As Integer = idwps
        Dim fecha As String = DateTimePicker2.Value.ToString("yyyy-MM-dd")
        Dim entrada_idsolicitadopor As Integer = idsolicitadopor
        Dim entrada_idpqr As Integer = idpqr
        ' Only laboratory, delegation and WPS are checked. The PQR id goes to the insert as it
        ' stands.
        If entrada_idlaboratorio <= 0 Or entrada_iddelegacion <= 0 Or entrada_idwps <= 0 Then
            MsgBox("Falta seleccionar laboratorio, delegación o procedimiento")
            Exit Sub
        End If

        Dim _Consultas = New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)

        ' A result of -1 means no process has this key yet; any other value is an existing
        ' process.
        id_proceso = _Consultas.ExisteProcesoHomologacion(txtid)

        If id_proceso = -1 Then 'Registro de proceso de homologación
            If MsgBox("Se va a generar el proceso de homologación " & txtid & " solicitado por " & ComboBox6.Text & ", Continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            Else
                'Insertar nuevo proceso de homologación
                id_proceso = _Consultas.InsertProcesoHomologacion(txtid, fecha, entrada_idlaboratorio, entrada_idwps, entrada_idpqr, entrada_iddelegacion)
                ' The list is reloaded so that it contains the new process, and then that process
                ' is selected. Selecting it can raise ComboBox5's change handler, which is
                ' attached by now.
                ComboBox5.DataSource = _Consultas.GetProcesoHomologacion()
                ComboBox5.SelectedValue = id_proceso
            End If
        Else
            ' When the key already exists, nothing is inserted and the selection is left as it is.
            MsgBox("El proceso ya existe")
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Button4 reads these fields, not the combo box, so they must follow each change.
        iddelegacion = CInt(ComboBox1.SelectedValue)
        txtdelegacion = ComboBox1.Text
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        idpqr = CInt(ComboBox2.SelectedValue)
        txtpqr = ComboBox2.Text
        ' Any PDF shown in the panel is cleared whenever the PQR selection changes.
        VisorPdf.LimpiarVisor(PanelVisorPdf)
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' The laboratory id is used both as the key suffix and as an insert argument.
        idlaboratorio = CInt(ComboBox3.SelectedValue)
        txtlaboratorio = ComboBox3.Text
    End Sub
End Class
