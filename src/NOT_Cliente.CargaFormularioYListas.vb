' Loading the form fills fixed and database-backed combo boxes, restores the stored
' classification, area and order, and starts a background worker for the supervisor and activity
' lists, which are bound only when it completes. Each loader opens a Conexion, fills a DataTable
' through a MySqlDataAdapter, closes the connection and then binds the table to a combo box by
' display and value columns. The radio button handler resolves the checked service and department
' to classification ids and loads the matching price-list lines. The LostFocus handler of
' ComboBox5_1 is detached while values are set during load and reattached afterwards.
Imports MySqlConnector

Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    Private Sub NOT_Cliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fixed code list; these entries are not read from the database.
        ComboBox19.Items.Add("AD1")
        ComboBox19.Items.Add("M40")
        ComboBox19.Items.Add("M41")
        ComboBox19.Items.Add("M45")
        ComboBox19.Items.Add("M50")
        ComboBox19.Items.Add("M51")
        ComboBox19.Items.Add("M53")
        ComboBox19.Items.Add("M55")

        ' One query object, built from the matter, auth id and client, serves every synchronous
        ' lookup in Load.
        Dim consulta As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)

        clasificacion_not = consulta.GetClasificacionSolvirel() 'id_clasificacion
        tipo_not = GetTipoOTCliente() 'id_tipo_not (area)

        todossubasuntos = consulta.GetSubasuntos(id_asunto_)
        ComboBox2.DataSource = todossubasuntos
        ComboBox2.DisplayMember = "nombre"
        ComboBox2.ValueMember = "codigo"
        ComboBox2.SelectedValue = id_subasunto

        'desactivar OT para evitar que se vuelva a generar al perder foco
        RemoveHandler ComboBox5_1.LostFocus, AddressOf ComboBox5_1_LostFocus
        todosclasificacion = consulta.Getclasificacion()
        todostipo_not = consulta.Gettipo_not()

        ComboBox1.DataSource = todosclasificacion
        ComboBox1.DisplayMember = "nombre"
        ComboBox1.ValueMember = "codigo"

        ComboBox16.DataSource = todostipo_not
        ComboBox16.DisplayMember = "nombre"
        ComboBox16.ValueMember = "codigo"

        ' -1 is the not-found result, and skipping the assignment leaves whichever row the binding
        ' selected.
        If clasificacion_not <> -1 Then
            ComboBox1.SelectedValue = clasificacion_not
        End If

        If tipo_not <> -1 Then
            ComboBox16.SelectedValue = tipo_not
        End If

        todosnot = consulta.GetNot()

        ComboBox5_1.DataSource = todosnot
        ComboBox5_1.DisplayMember = "nombre"
        ComboBox5_1.ValueMember = "codigo"
        ' Binding auto-selects the first row, and clearing the selection empties the box before
        ' the stored order is applied.
        ComboBox5_1.SelectedIndex = -1

        ' An order id of -1 means no stored order, so the free text is shown instead. This works
        ' only because the selection was cleared just above.
        If N_ot_ = -1 Then
            ComboBox5_1.Text = N_ot_texto
        Else
            ComboBox5_1.SelectedValue = N_ot_
        End If
        TextBox21.Text = cliente_

        TextBox22.Text = asunto_

        TextBox2.Text = contrato_

        ' Refills the shared tabla11 and binds it to ComboBox17 as contract lines.
        cargar_lineas_contrato(ComboBox17, tabla11)

        'reactivar OT tras fijar valores
        AddHandler ComboBox5_1.LostFocus, AddressOf ComboBox5_1_LostFocus

        ' Both pickers start on the date of the production form's first picker.
        DateTimePicker1.Value = Form_Produccion.DateTimePicker1.Value
        DateTimePicker2.Value = Form_Produccion.DateTimePicker1.Value


        ' Supervisors and activity types load off the UI thread, so ComboBox3 and ComboBox7 stay
        ' unbound until RunWorkerCompleted.
        BackgroundWorkerNOTCliente.RunWorkerAsync()


    End Sub


    Private Sub BackgroundWorkerNOTCliente_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerNOTCliente.DoWork

        ' Runs on the worker thread and only stores results in shared fields; binding them to
        ' controls is left to RunWorkerCompleted on the UI thread.
        Dim consulta As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)

        todossupervisores = consulta.GetSupervisor()
        todostipo_actividad = consulta.Gettipo_actividad()

    End Sub


    Private Sub BackgroundWorkerNOTCliente_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerNOTCliente.RunWorkerCompleted

        ' If the query failed, the message is shown and both combo boxes stay unbound.
        If e.Error IsNot Nothing Then
            MsgBox("Error: " & e.Error.Message)
            Return
        End If

        ComboBox3.DataSource = todossupervisores
        ComboBox3.DisplayMember = "nombre"
        ComboBox3.ValueMember = "codigo"
        ' No supervisor is preselected; the user must choose one.
        ComboBox3.SelectedIndex = -1

        ComboBox7.DataSource = todostipo_actividad
        ComboBox7.DisplayMember = "nombre"
        ComboBox7.ValueMember = "codigo"
        ComboBox7.ResetText()

    End Sub

    ''' <summary>
    ''' Returns id_tipo_not of the last row read for the matter, and -1 when that column is NULL.
    ''' With no row it also returns -1, so Load keeps the row that binding selected.
    ''' </summary>
    Public Function GetTipoOTCliente()

        Dim conn As New Conexion()

        Dim Datareader As MySqlDataReader
        Dim consultaTipoOT As String
        Dim dataadapter2 As MySqlDataAdapter
        Dim resultado As String = "-1"

        If conn.isOpen = False Then
            conn.abrirConexion()
        End If
        ' There is no ORDER BY, so the last row is whichever one the server returns last.
        consultaTipoOT = "SELECT id_tipo_not FROM gstpr_prod_contrato_cliente WHERE id_asunto = " & id_asunto_

        dataadapter2 = New MySqlDataAdapter(consultaTipoOT, conn.conexion)

        Datareader = conn.consulta(consultaTipoOT)

        ' Each row overwrites the result, so the last row wins. For example, rows 3 and then NULL
        ' give -1, and rows NULL and then 3 give 3.
        While Datareader.Read()
            If IsDBNull(Datareader.Item("id_tipo_not")) Then
                resultado = -1
            Else
                resultado = Datareader.Item("id_tipo_not")
            End If
        End While

        Datareader.Close()

        conn.cerrarConexion()

        ' There is no As clause, so an Object holding a string such as "3" or "-1" is returned,
        ' and Load compares it with -1.
        Return resultado

    End Function

    ''' <summary>
    ''' Loads the client's supervisors into tbl, showing cod_supervisor and using id_supervisor as
    ''' the value, and binds tbl to the given combo box.
    ''' </summary>
    Private Sub cargar_supervisor(sender As ComboBox, tbl As DataTable)
        Dim conn As New Conexion

        If conn.isOpen = False Then
            conn.abrirConexion()
        End If

        Try
            Dim consulta As String
            Dim cmd As MySqlDataAdapter

            consulta = "SELECT cod_supervisor AS nombre, id_supervisor AS codigo FROM gstpr_prod_supervisores WHERE id_cliente= " & id_cliente_

            cmd = New MySqlDataAdapter(consulta, conn.conexion)
            ' Clearing first stops rows from piling up when the same table is filled again.
            tbl.Clear()
            cmd.Fill(tbl)
            conn.cerrarConexion()

            sender.DataSource = tbl
            sender.DisplayMember = "nombre"
            sender.ValueMember = "codigo"
            sender.ResetText()

            conn.cerrarConexion()

        Catch ex As Exception
            conn.cerrarConexion()
            ' Err holds the details of the exception just caught, so its number and text are
            ' shown.
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub
    Private Sub cargar_lineas_contrato(ByVal sender As ComboBox, tbl As DataTable)
        Dim conn As New Conexion

        If conn.isOpen = False Then
            conn.abrirConexion()
        End If

        Try
            Dim consulta As String
            Dim cmd As MySqlDataAdapter

            ' The filter on ct.id_cliente drops price lines whose matter has no contract row,
            ' because a NULL client never equals the id.
            consulta = "SELECT CONCAT(pr.linea, ' - ', pr.descripcion) AS descripcion, pr.id_preciario FROM gstpr_prod_preciario AS pr 
            LEFT JOIN gstpr_prod_contrato_cliente AS ct ON ct.id_asunto=pr.id_asunto
            WHERE pr.id_asunto = " & id_asunto_ & " AND ct.id_cliente = " & id_cliente_

            cmd = New MySqlDataAdapter(consulta, conn.conexion)
            tbl.Clear()
            cmd.Fill(tbl)
            conn.cerrarConexion()

            sender.DataSource = tbl
            sender.DisplayMember = "descripcion"
            sender.ValueMember = "id_preciario"
            sender.ResetText()

        Catch ex As Exception
            conn.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the matter's orders that have no deletion date into the shared tabla2, showing n_ot
    ''' with id_not as the value.
    ''' </summary>
    Private Sub cargar_not(ByVal sender As ComboBox)
        Dim conn As New Conexion

        If conn.isOpen = False Then
            conn.abrirConexion()
        End If

        Try
            Dim consulta, status As String
            Dim cmd As MySqlDataAdapter

            ' Here the matter id is embedded as a quoted string literal.
            consulta = "SELECT nt.id_not, nt.n_ot FROM gstpr_prod_not AS nt WHERE nt.fecha_eliminacion IS NULL AND nt.id_asunto = '" & id_asunto_ & "'"

            cmd = New MySqlDataAdapter(consulta, conn.conexion)
            tabla2.Clear()

            cmd.Fill(tabla2)
            conn.cerrarConexion()

            sender.DataSource = tabla2
            sender.DisplayMember = "n_ot"
            sender.ValueMember = "id_not"

        Catch ex As Exception
            conn.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)

        End Try

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so one click can run this twice:
    ''' once for the old button and once for the new.
    ''' </summary>
    Public Sub clickrbuttonServicios(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton16.CheckedChanged, RadioButton17.CheckedChanged
        Dim conn As New Conexion

        If conn.isOpen = False Then
            conn.abrirConexion()
        End If

        Dim Datareader As MySqlDataReader

        Try
            Dim RB_Servicio As RadioButton = GroupBox2.Controls.OfType(Of RadioButton)() _
                .FirstOrDefault(Function(r) r.Checked)

            Dim RB_Departamento As RadioButton = GroupBox3.Controls.OfType(Of RadioButton)() _
                .FirstOrDefault(Function(r) r.Checked)

            ' With no service button checked this is Nothing, reading Text throws, and the Catch
            ' shows the error message.
            Dim Servicio As String = RB_Servicio.Text
            Dim Departamento As String
            Dim id_departamento As Integer
            Dim id_servicio As Integer

            ' With no department checked nothing is queried and ComboBox6 keeps its previous list.
            If Not IsNothing(RB_Departamento) Then
                Departamento = RB_Departamento.Text

                Dim consulta As String
                Dim consulta2 As String

                Dim consulta4 As String
                Dim dataadapter3 As MySqlDataAdapter

                consulta = "SELECT id_clasificacion FROM gstpr_prod_clasificaciones_basicas WHERE titulo= 'Departamento' AND elemento= @elemento"
                Dim cmdDepartamento As New MySqlCommand(consulta, conn.conexion)
                cmdDepartamento.Parameters.AddWithValue("@elemento", Departamento)
                Datareader = cmdDepartamento.ExecuteReader()
                ' The last matching row wins; with no match the id keeps its Integer default of 0,
                ' which then filters the price-list query on 0.
                While Datareader.Read()
                    id_departamento = Datareader.Item("id_clasificacion")
                End While
                Datareader.Close()

                consulta2 = "SELECT id_clasificacion FROM gstpr_prod_clasificaciones_basicas WHERE titulo= 'Servicio' AND elemento= @elemento"
                Dim cmdServicio As New MySqlCommand(consulta2, conn.conexion)
                cmdServicio.Parameters.AddWithValue("@elemento", Servicio)
                Datareader = cmdServicio.ExecuteReader()
                While Datareader.Read()
                    id_servicio = Datareader.Item("id_clasificacion")
                End While
                Datareader.Close()

                ' Both ids are Integers, so they appear in the text as plain numeric literals.
                consulta4 = "SELECT pr.linea, pr.id_preciario FROM gstpr_prod_preciario AS pr 
            WHERE pr.servicio_dorranix = " & id_servicio & " AND pr.departamento_dorranix = " & id_departamento & " AND pr.id_asunto = " & id_asunto_

                dataadapter3 = New MySqlDataAdapter(consulta4, conn.conexion)
                tabla3.Clear()

                dataadapter3.Fill(tabla3)
                conn.cerrarConexion()

                ' The price lines for that service, department and matter are bound to ComboBox6,
                ' with no line preselected.
                ComboBox6.DataSource = tabla3
                ComboBox6.DisplayMember = "linea"
                ComboBox6.ValueMember = "id_preciario"
                ComboBox6.ResetText()

            Else
                conn.cerrarConexion()
            End If

        Catch ex As Exception
            conn.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try


    End Sub

End Class
