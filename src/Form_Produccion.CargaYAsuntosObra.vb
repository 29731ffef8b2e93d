Imports System.ComponentModel
Imports System.Data.SqlClient
Imports MySqlConnector

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    Private Sub Form_Produccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackgroundWorker_ActualizarAsunto.RunWorkerAsync()

        Me.WindowState = FormWindowState.Maximized

        RadioButton1.Checked = True
        ' The handler is detached while the default "30" is written so that TextBox8_TextChanged
        ' does not run for it.
        RemoveHandler TextBox8.TextChanged, AddressOf TextBox8_TextChanged
        TextBox8.Text = "30"
        AddHandler TextBox8.TextChanged, AddressOf TextBox8_TextChanged

        Tipo_mo_solvirel.id_cliente_ = id_cliente
        formulario_documentacion_ot()

        ' Building the asunto list may check a button and so raise
        ' RadioButton_CheckedChanged_Asunto while the form is still loading.
        añadir_asuntos_por_obra()

        ' These three stay hidden unless the first permission matches; the checks form an ElseIf
        ' chain, so a user holding several of these permissions gets only the first matching
        ' branch.
        Label59.Visible = False
        Panel3.Visible = False
        Button20.Visible = False

        If _permisos.Contains("accesos_datos_restringidos_produccion") Then
            Label59.Visible = True
            Panel3.Visible = True
            Button20.Visible = True
        ElseIf _permisos.Contains("consulta_produccion_tecnico_calidad") Then
            ' Me.Controls holds only top-level controls, so nested controls are hidden through
            ' their container rather than one by one.
            For Each cc As Control In Me.Controls
                cc.Visible = False
            Next
            Label7.Visible = True
            Label53.Visible = True
            Label58.Visible = True
            Label61.Visible = True
            ComboBox5.Visible = True
            ComboBox16.Visible = True
            TextBox1.Visible = True
            TextBox12.Visible = True
            DataGridView1.Visible = True
            DataGridView3.Visible = True
            DataGridView4.Visible = True
            GroupBox5.Visible = True
            GroupBox11.Visible = False

        ElseIf _permisos.Contains("acceso_usuario_en_practicas_produccion") Then
            For Each cc As Control In Me.Controls
                cc.Visible = False
            Next
            Label7.Visible = True
            Label53.Visible = True
            Label58.Visible = True
            ComboBox5.Visible = True
            TextBox1.Visible = True
            TextBox12.Visible = True
            DataGridView1.Visible = True
            DataGridView3.Visible = True
            DataGridView4.Visible = True
            GroupBox5.Visible = True

            ' Hiding these one by one also reaches any that sit inside a container shown just
            ' above, which the loop over Me.Controls does not touch.
            GroupBox11.Visible = False
            ComboBox12.Visible = False
            NumericUpDown7.Visible = False
            TextBox7.Visible = False
            TextBox11.Visible = False
            TextBox13.Visible = False
            TextBox14.Visible = False
            TextBox15.Visible = False
            Button4.Visible = False
            Button5.Visible = False
            Button6.Visible = False
            Button8.Visible = False
            Button9.Visible = False
            DataGridView2.Visible = False
            Label36.Visible = False
            Label37.Visible = False
            Label38.Visible = False
            Label39.Visible = False
            Label40.Visible = False
            Label41.Visible = False
            Label42.Visible = False
        End If

        NOT_Cliente.actualizar_not_form_produccion = 0

    End Sub

    Private Sub BackgroundWorker_ActualizarAsunto_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_ActualizarAsunto.DoWork
        ' Runs on the worker thread and only assigns form fields, touching no controls; an
        ' exception from any query ends DoWork and comes back as e.Error.
        Dim Consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        Resumen_not = Consulta.GetCalcular_resumen_asunto_not
        Resumen_horas = Consulta.GetCalcular_resumen_asunto_horas
        Resumen_importe = Consulta.GetCalcular_resumen_asunto_importe
        todosEmpleados = Consulta.GetEmpleados
        todosEmpleados1 = Consulta.GetEmpleados1
        todosEmpleados2 = Consulta.GetEmpleados2
        todostipoHoraNorravex = Consulta.Gettipo_hora_cl
        todostipoImproductivos = Consulta.GetImproductivo
        todossupervisores = Consulta.GetSupervisor

    End Sub

    Private Sub BackgroundWorker_ActualizarAsunto_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker_ActualizarAsunto.RunWorkerCompleted
        ' On error the message is shown and no combo box is bound, and calcular_resumen_asunto is
        ' not called.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            Exit Sub
        End If

        calcular_resumen_asunto()

        ' Binding a DataSource and calling ResetText would raise these events with half-set data,
        ' so they are detached until all combos are bound; ComboBox6, ComboBox19 and ComboBox2
        ' have no handlers detached here.
        RemoveHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox16_SelectedIndexChanged
        RemoveHandler ComboBox20.TextChanged, AddressOf ComboBox20_TextChanged
        RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

        ' This second query object is used only for the default hour type of ComboBox19, which
        ' runs here on the UI thread.
        Dim Consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)

        ComboBox16.DataSource = Nothing
        ComboBox16.DataSource = todosEmpleados
        ComboBox16.DisplayMember = "nombre"
        ComboBox16.ValueMember = "codigo"
        ' Clears the text shown after binding, so the box does not look as if an employee had been
        ' picked.
        ComboBox16.ResetText()

        ComboBox1.DataSource = todosEmpleados1
        ComboBox1.DisplayMember = "nombre"
        ComboBox1.ValueMember = "codigo"
        ComboBox1.ResetText()

        ComboBox6.DataSource = todosEmpleados2
        ComboBox6.DisplayMember = "nombre"
        ComboBox6.ValueMember = "codigo"
        ComboBox6.ResetText()

        ComboBox19.DataSource = todostipoHoraNorravex
        ComboBox19.DisplayMember = "nombre"
        ComboBox19.ValueMember = "codigo"
        ' Unlike the other combos, this one gets a preselected value instead of an empty text.
        ComboBox19.SelectedValue = Consulta.GetTipo_hora_cliente_por_defecto()

        ComboBox20.DataSource = todostipoImproductivos
        ComboBox20.DisplayMember = "nombre"
        ComboBox20.ValueMember = "codigo"
        ComboBox20.ResetText()

        ComboBox2.DataSource = todossupervisores
        ComboBox2.DisplayMember = "nombre"
        ComboBox2.ValueMember = "codigo"
        ComboBox2.ResetText()

        AddHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox16_SelectedIndexChanged
        AddHandler ComboBox20.TextChanged, AddressOf ComboBox20_TextChanged
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

    End Sub

    Private Sub añadir_asuntos_por_obra()
        Dim con1 As New Conexion

        If Not con1.isOpen Then con1.abrirConexion()

        Dim dr As MySqlDataReader
        Dim delegacion_nivel_asunto As Integer
        Dim permiso_usuario_asunto As String = ""

        ' With no rows for the user, MAX returns NULL and the IsDBNull check leaves the level at
        ' 0; with rows at levels 0 and 2 the level is 2.
        Dim consulta_asunto_permiso_delegacion As String = "SELECT MAX(delegacion) AS nivel FROM gstpr_permisos_asunto WHERE usuario = " & _auth_id
        dr = con1.consulta(consulta_asunto_permiso_delegacion)

        While dr.Read
            If Not IsDBNull(dr("nivel")) Then delegacion_nivel_asunto = dr("nivel")
        End While
        dr.Close()

        ' Level 0 allows only the asuntos listed for the user, level 1 the asuntos whose
        ' delegation is one of the employee's delegations, and level 2 adds no filter; any other
        ' value also leaves the filter empty.
        If delegacion_nivel_asunto = 0 Then
            permiso_usuario_asunto = " AND cc.id_asunto IN (SELECT asunto FROM gstpr_permisos_asunto WHERE usuario = @usuario)"

        ElseIf delegacion_nivel_asunto = 1 Then
            permiso_usuario_asunto = " AND cc.id_asunto IN (SELECT id_asunto AS codigo FROM asuntos WHERE id_delegacion_libro_asuntos IN (SELECT id_delegacion FROM relacion_empleado_delegacion WHERE cod_empleado = @usuario))"

        ElseIf delegacion_nivel_asunto = 2 Then
            permiso_usuario_asunto = ""

        End If

        ' The permission filter is spliced in before ORDER BY, and the LEFT JOIN keeps contract
        ' rows even when no asunto row matches.
        Dim consulta_asunto As String = "SELECT cc.id_asunto, a.asunto FROM gstpr_prod_contrato_cliente AS cc
LEFT JOIN asuntos AS a ON a.id_asunto=cc.id_asunto
WHERE cc.obra_generica = @obra_generica" & permiso_usuario_asunto &
" ORDER BY a.asunto"

        Dim da As MySqlConnector.MySqlDataAdapter

        da = New MySqlConnector.MySqlDataAdapter(consulta_asunto, con1.conexion)
        da.SelectCommand.Parameters.AddWithValue("@obra_generica", id_obra_generica)
        ' @usuario is always supplied, even when the chosen filter does not use it.
        da.SelectCommand.Parameters.AddWithValue("@usuario", _auth_id)
        ' Clearing first keeps rows from an earlier fill from piling up in tabla10.
        tabla10.Clear()
        da.Fill(tabla10)
        con1.cerrarConexion()

        ' Buttons start at y=35 and step 25 down, so the third sits at y=85; each name carries the
        ' id after "asunto_".
        Dim Interval As Integer = 35

        For Each Row In tabla10.Rows
            Dim radio As New RadioButton
            radio.Name = "asunto_" & Row("id_asunto")
            radio.Text = Row("asunto")
            radio.Height = 22
            radio.Width = 120
            radio.Font = New Font(radio.Font, FontStyle.Bold)
            radio.Location = New Point(10, Interval)
            Interval += 25
            radio.Visible = True

            AddHandler radio.CheckedChanged, AddressOf RadioButton_CheckedChanged_Asunto

            Panel1.Controls.Add(radio)
        Next

        ' Checking happens after all buttons are added; since they share Panel1, checking one
        ' unchecks the others, so if several texts match asunto_, the last one stays checked.
        For Each Obj As Control In Panel1.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radio As RadioButton
                radio = Obj

                If Obj.Text = asunto_ Then
                    radio.Checked = True
                End If
            End If
        Next
    End Sub

    Private Sub añadir_subasuntos_por_obra()
        Dim con1 As New Conexion

        ' The panel is emptied and its heading rebuilt so that each call shows only the subasuntos
        ' of the current asunto.
        Panel2.Controls.Clear()
        Dim Label_subasunto As New Label
        Label_subasunto.Name = "Label_subasunto"
        Label_subasunto.Text = "Subasunto"
        Label_subasunto.Height = 18
        Label_subasunto.Width = 97
        Label_subasunto.Font = New Font(Me.Font.FontFamily, 11.25)
        Label_subasunto.Font = New Font(Label_subasunto.Font, FontStyle.Bold)
        Label_subasunto.Location = New Point(16, 9)
        Label_subasunto.Visible = True
        Panel2.Controls.Add(Label_subasunto)

        If Not con1.isOpen Then con1.abrirConexion()

        ' The shown text is subasunto, an underscore, then the name, with a space when the name is
        ' null: "03" with no name becomes "03_ ".
        Dim consulta_subasunto As String = "SELECT s.id_subasunto, s.subasunto, CONCAT(s.subasunto, '_', IF(ISNULL(s.nombre_subasunto), ' ', s.nombre_subasunto)) AS subasunto_ FROM subasuntos AS s
WHERE s.id_asunto = @id_asunto ORDER BY s.subasunto"

        Dim da As MySqlConnector.MySqlDataAdapter
        da = New MySqlConnector.MySqlDataAdapter(consulta_subasunto, con1.conexion)
        da.SelectCommand.Parameters.AddWithValue("@id_asunto", asunto)
        tabla11.Clear()
        da.Fill(tabla11)
        con1.cerrarConexion()

        Dim Interval As Integer = 35
        Dim cont_1 As Integer = 0

        For Each Row In tabla11.Rows
            Dim radio As New RadioButton
            radio.Name = "subasunto_" & Row("id_subasunto")
            radio.Text = Row("subasunto_")
            radio.Height = 22
            radio.Width = 375
            radio.Font = New Font(radio.Font, FontStyle.Bold)
            radio.Location = New Point(10, Interval)
            Interval += 25
            radio.Visible = True

            ' The first button is checked before its CheckedChanged handler is attached, so the
            ' handler does not fire and Me.subasunto is set directly instead; with no rows,
            ' subasunto keeps its previous value.
            If cont_1 = 0 Then
                'Marco el primero por defecto
                radio.Checked = True
                cont_1 = 1
                Me.subasunto = Row("id_subasunto")
            End If

            AddHandler radio.CheckedChanged, AddressOf RadioButton_CheckedChanged_Subasunto

            Panel2.Controls.Add(radio)
        Next


    End Sub

    Private Sub ComboBox16_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox16.KeyDown
        RemoveHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox16_SelectedIndexChanged ' Para evitar que se dispare el evento al cambiar la fuente de datos del combobox

        ' Each space-separated word becomes nombre LIKE '%word%', joined with AND and with quotes
        ' doubled: "ana lo'pez" gives nombre like '%ana%' and nombre like '%lo''pez%'. A double
        ' space yields an empty word, whose '%%' matches every name.
        If e.KeyData = CType(Keys.Control Or Keys.B, Keys) Then
            Dim cont_palabras_busqueda As Integer = sender.Text.ToString.Split(" ").Count
            Dim Busqueda As String = ""

            For contador = 0 To (cont_palabras_busqueda - 1)
                Dim palabra = sender.Text.ToString.Split(" ")(contador).Replace("'", "''")
                If contador = 0 Then
                    Busqueda = "nombre like '%" & palabra & "%'"
                Else
                    Busqueda = Busqueda & " and " & "nombre like '%" & palabra & "%'"
                End If
            Next

            sender.DataSource = seleccionarDentroTabla(Busqueda, todosEmpleados)
            sender.DisplayMember = "nombre"
            sender.ValueMember = "codigo"
        End If

        ' The handler is reattached after every key, not only after Ctrl+B, matching the removal
        ' at the top.
        AddHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox16_SelectedIndexChanged
    End Sub
End Class
