' Handlers on the production form for confirming a daily report, switching lookup lists, capturing
' unproductive-time notes and maintaining predefined concept texts. The confirm handler turns each
' row of DataGridView11 into a call to introducir_horas_produccion and then marks the line and, at
' the end, the whole report as confirmed. Several handlers only set form fields such as loto,
' observ_improductivos and guardar_Cybenor, which other form code reads when saving. Each database
' action opens its own Conexion, runs SQL built by string concatenation and closes it again.
Imports NorlaLor.Utilidades
Imports System.Net.Mail
Imports weldatro.Utilidades
Imports System.Runtime.InteropServices.ComTypes
Imports WeldaTro.Utilidades.JVMAvisos
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form


    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        ' The button stays Aqua while rows are processed and turns YellowGreen only when the whole
        ' loop and the refresh have finished, so an exception leaves it Aqua.
        Button47.BackColor = Color.Aqua

        Dim mi_ParteDiario As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        ' TextBox96 holds "<report id>_<responsible>"; the responsible is booked as team leader.
        Dim NPARTE As String = TextBox96.Text
        Dim NumerosNP() As String = NPARTE.Split("_")
        Dim id_jefeequipo As Integer = NumerosNP(1)
        Dim FECHA As Date
        FECHA = DateTimePicker7.Value
        ' The date is formatted as yyyy-MM-dd for the booking, so 7 March 2024 becomes 2024-03-07.
        Dim USER_FECHA As String = FECHA.ToString("yyyy-MM-dd")
        Dim id_parte As Integer = TextBox102.Text

        Dim not_parte, id_linea, id_empleado, nocturna, festivo, id_codigo_improductivo, existe_inc, taller, subasunto_parte, administracion As Integer
        Dim grabar, incidencia As String
        Dim hr_n, hr_e, hcl_n, hcl_e, hr_n_imp, hr_e_imp As Double

        ' Rows are processed in grid order, and nothing catches errors. If a row throws, earlier
        ' rows stay booked and marked, and the report is not marked as confirmed.
        For Each opRow In DataGridView11.Rows
            not_parte = opRow.cells(1).value
            id_empleado = opRow.cells(2).value
            subasunto_parte = opRow.cells(3).value
            id_linea = opRow.cells(4).value
            existe_inc = opRow.cells(5).value
            hr_n = opRow.cells(7).value
            hr_e = opRow.cells(8).value
            hcl_n = opRow.cells(9).value
            hcl_e = opRow.cells(10).value
            hr_n_imp = opRow.cells(11).value
            hr_e_imp = opRow.cells(12).value
            ' The flag cells are compared with the text False. Any other value, including True,
            ' gives S here or 1 in the next lines.
            grabar = IIf(opRow.cells(13).value = "False", "N", "S")
            nocturna = IIf(opRow.cells(14).value = "False", 0, 1)
            festivo = IIf(opRow.cells(15).value = "False", 0, 1)
            taller = IIf(opRow.cells(16).value = "False", 0, 1)
            administracion = IIf(opRow.cells(17).value = "False", 0, 1)
            id_codigo_improductivo = IIf(opRow.cells(18).value = "False", 0, 1)
            ' A 0 in column 19 is sent as -1. Any other value is passed through unchanged.
            id_codigo_improductivo = IIf(opRow.cells(19).value = 0, -1, opRow.cells(19).value)
            incidencia = opRow.cells(20).value
            Dim validar As Boolean = opRow.cells(21).value

            Dim observ_admin As String = Nothing
            Dim trat_termico As Integer = 0
            ' These three values are the same for every row and are not read from the grid.
            Dim id_tipo_hora_cliente As Integer = 14

            Dim id_tnp As Integer

            ' As with column 19, a 0 in column 26 is sent as -1.
            id_tnp = IIf(opRow.cells(26).value = 0, -1, opRow.cells(26).value)
            introducir_horas_produccion(id_empleado, nocturna, festivo, subasunto_parte, USER_FECHA, taller, administracion, trat_termico, observ_admin, id_codigo_improductivo, id_tipo_hora_cliente, id_jefeequipo, hr_n, hr_e, hcl_n, hcl_e, hr_n_imp, hr_e_imp, existe_inc, incidencia, not_parte, asunto, grabar, id_tnp)
            ' The line is marked only after its hours call returns, so a line whose booking threw
            ' is never marked.
            mi_ParteDiario.marcar_linea_conformada(id_linea)
        Next

        ' The report is marked only after every grid row has been booked and marked.
        mi_ParteDiario.marcar_parte_conformado(id_parte, asunto)
        actualizar_datos()
        Button47.BackColor = Color.YellowGreen

    End Sub


    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView11.DataError
    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
    End Sub

    Private Sub CheckBox19_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox24_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox24.CheckedChanged
        Dim not1 As Integer = ComboBox5.SelectedValue
        If sender.Checked Then
            Dim Consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            Dim todosnot_proyecto As DataTable
            todosnot_proyecto = New DataTable

            ' The list depends on the work order selected in ComboBox5 at the moment the box is
            ' checked, and it does not follow later changes to ComboBox5.
            todosnot_proyecto = Consulta.GetTNP(not1)

            Dim bindingSource1 As New BindingSource
            bindingSource1.DataSource = todosnot_proyecto

            ComboBox14.DataSource = bindingSource1
            ComboBox14.DisplayMember = "nombre"
            ComboBox14.ValueMember = "codigo"
        ElseIf Not sender.Checked Then
            ' Unchecking only clears the shown text. ComboBox14 keeps the list it was bound to.
            ComboBox14.ResetText()
        End If
    End Sub

    Private Sub CheckBox26_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox26.CheckedChanged
        ' The handler is detached so that rebinding and ResetText do not trigger
        ' ComboBox16_SelectedIndexChanged. It is attached again at the end.
        RemoveHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox16_SelectedIndexChanged

        ComboBox16.DataSource = Nothing

        If sender.Checked Then
            Dim Consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            ' Checked limits the employee list to the generic site, and unchecked loads every
            ' employee. Both results are kept in form fields.
            todosEmpleadosObraGenerica = Consulta.GetEmpleados_ObraGenerica(id_obra_generica)

            Dim bindingSource2 As New BindingSource
            bindingSource2.DataSource = todosEmpleadosObraGenerica

            ComboBox16.DataSource = bindingSource2
            ComboBox16.DisplayMember = "nombre"
            ComboBox16.ValueMember = "codigo"
            ComboBox16.ResetText()

        ElseIf Not sender.Checked Then
            Dim Consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            todosEmpleados = Consulta.GetEmpleados()

            Dim bindingSource As New BindingSource
            bindingSource.DataSource = todosEmpleados

            ComboBox16.DataSource = todosEmpleados
            ComboBox16.DisplayMember = "nombre"
            ComboBox16.ValueMember = "codigo"
            ComboBox16.ResetText()
        End If

        AddHandler ComboBox16.SelectedIndexChanged, AddressOf ComboBox16_SelectedIndexChanged
    End Sub

    Private Sub Label66_DoubleClick(sender As Object, e As EventArgs) Handles Label66.DoubleClick

        ' Each label double-click sets its own pair of NumericUpDown controls to zero.
        NumericUpDown1.Value = 0
        NumericUpDown4.Value = 0
    End Sub

    Private Sub Label65_DoubleClick(sender As Object, e As EventArgs) Handles Label65.DoubleClick

        NumericUpDown2.Value = 0
        NumericUpDown3.Value = 0
    End Sub

    Private Sub Label33_DoubleClick(sender As Object, e As EventArgs) Handles Label33.DoubleClick

        NumericUpDown5.Value = 0
        NumericUpDown6.Value = 0
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged

        If CheckBox2.Checked Then
            ' guardar_Cybenor mirrors CheckBox2 as 1 or 0.
            guardar_Cybenor = 1
        ElseIf Not CheckBox2.Checked Then
            guardar_Cybenor = 0
        End If
    End Sub

    Private Sub Label56_DoubleClick(sender As Object, e As EventArgs) Handles Label56.DoubleClick
        SplitContainer1.Visible = True
        ' Opening the panel resets observ_improductivos and loto, so notes or a lockout mark from
        ' an earlier entry do not carry over.
        SplitContainer1.Location = New Point(800, 100)

        observ_improductivos = Nothing
        loto = 0
        CheckBox15.Checked = False
        TextBox94.ResetText()
        TextBox94.Focus()
    End Sub

    Private Sub TextBox94_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox94.KeyDown
        ' Escape both hides the panel and commits the text. An empty box is stored as Nothing
        ' rather than an empty string.
        If e.KeyData = Keys.Escape Then
            SplitContainer1.Visible = False
            If TextBox94.Text = "" Then
                observ_improductivos = Nothing
            Else
                observ_improductivos = TextBox94.Text
            End If
        End If
    End Sub

    Private Sub CheckBox15_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox15.CheckedChanged
        If sender.Checked Then
            loto = 1
        ElseIf Not sender.Checked Then
            loto = 0
        End If
    End Sub

    Private Sub CheckBox15_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckBox15.KeyDown
        If e.KeyData = Keys.Escape Then
            ' Escape here only hides the panel, so observ_improductivos keeps whatever it had.
            ' That is Nothing if the text box has not been left with Escape since the panel
            ' opened.
            SplitContainer1.Visible = False
        End If
    End Sub

    Private Sub CheckBox16_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox16.CheckedChanged
        If sender.Checked Then
            Dim Consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            ' Checking swaps the free-text box for a list of predefined concepts. The add, delete
            ' and modify buttons work only while it is checked.
            todosConceptosTipo = Consulta.GetConceptosTipo()

            ComboBox7.DataSource = todosConceptosTipo
            ComboBox7.DisplayMember = "nombre"
            ComboBox7.ValueMember = "codigo"
            ComboBox7.ResetText()
            ComboBox7.Visible = True
            TextBox12.Visible = False

            Button49.Enabled = True
            Button50.Enabled = True
            Button51.Enabled = True
        Else
            ComboBox7.Visible = False
            TextBox12.Visible = True

            Button49.Enabled = False
            Button50.Enabled = False
            Button51.Enabled = False


        End If
    End Sub

    Private Function descripcion_tipo(ByVal accion As Integer)
        ' Backslashes and single quotes are doubled so the text fits inside a quoted SQL literal.
        ' For example, O'Neil becomes O''Neil.
        Dim concepto As String = ComboBox7.Text.Replace("\", "\\").Replace("'", "''")
        ' id_concepto is a form field taken from the selected item. Delete and modify act on that
        ' row, not on the typed text.
        id_concepto = ComboBox7.SelectedValue

        Dim mi_connection As New Conexion
        If Not mi_connection.isOpen() Then
            mi_connection.abrirConexion()
        End If
        Dim mi_sql As String

        ' 1 inserts the typed text as a new concept. 2 marks the selected concept as deleted by
        ' stamping the user and time, without removing the row. 3 overwrites the selected
        ' concept's text.
        If accion = 1 Then
            mi_sql = "INSERT gstpr_prod_descripciones_tipo (concepto, asunto, empleado_crear, fecha_crear) VALUES ('" & concepto & "', " & asunto & ", " & _auth_id & ", Now())"
        ElseIf accion = 2 Then
            mi_sql = "UPDATE gstpr_prod_descripciones_tipo SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_concepto_predefinido = " & id_concepto
        ElseIf accion = 3 Then
            mi_sql = "UPDATE gstpr_prod_descripciones_tipo SET concepto = '" & concepto & "', empleado_modificar = " & _auth_id & ", fecha_modificar = Now() WHERE id_concepto_predefinido = " & id_concepto
        End If

        ' confirmado separates failures before the commit, which are rolled back, from failures
        ' while reloading the list afterwards, where the change is already saved and only the
        ' message is shown.
        Dim confirmado As Boolean = False
        Try
            mi_connection.mytrans = mi_connection.conexion.BeginTransaction
            mi_connection.manipuladorDatos(mi_sql)
            mi_connection.mytrans.Commit()
            confirmado = True
            mi_connection.cerrarConexion()
            Dim Consulta = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            todosConceptosTipo = Consulta.GetConceptosTipo()

            ' After a successful change, the list is reloaded so the combo shows the current
            ' concepts.
            ComboBox7.DataSource = todosConceptosTipo
            ComboBox7.DisplayMember = "nombre"
            ComboBox7.ValueMember = "codigo"
            ComboBox7.ResetText()
        Catch ex As Exception
            If Not confirmado Then
                mi_connection.mytrans.Rollback()
            End If
            MsgBox("No se ha podido llevar a cabo la acción: " & ex.Message)
            mi_connection.cerrarConexion()
        End Try

    End Function

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Dim accion As Integer = 1
        descripcion_tipo(accion)
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Dim accion As Integer = 2
        descripcion_tipo(accion)
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Dim accion As Integer = 3
        descripcion_tipo(accion)
    End Sub

    Private Sub editar_pintura()

    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Dim not1 As String = ComboBox5.Text
        Dim not_id As String = ComboBox5.SelectedValue

        ' This culture-formatted date is used only in the confirmation message. The query uses the
        ' yyyy-MM-dd form on the next line.
        Dim fecha As String = (DateTimePicker1.Value)
        Dim user_FECHA As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim jefe As Integer = ComboBox1.SelectedValue

        Dim res As Integer = MsgBox("Va a cambiar el Jefe de Equipo de la OT " & not1 & " en el dia " & fecha, MsgBoxStyle.YesNoCancel, Nothing)
        ' Only Yes proceeds, and No or Cancel change nothing.
        If res = MsgBoxResult.Yes Then
            Dim mi_connection As New Conexion
            If Not mi_connection.isOpen() Then
                mi_connection.abrirConexion()
            End If
            Dim mi_sql As String
            ' Every non-deleted production row for that work order and day gets the new team
            ' leader, whatever employee it belongs to.
            mi_sql = "UPDATE gstpr_prod_produccion SET id_jefeequipo = " & jefe & ", fecha_modifica= Now(), empleado_modifica= " & _auth_id & " WHERE fecha_elimina IS NULL AND fecha = '" & user_FECHA & "' AND id_not = " & not_id
            Try
                mi_connection.manipuladorDatos(mi_sql)
            Finally
                ' The connection is closed even if the update throws. The exception then
                ' propagates, and the success message is not shown.
                mi_connection.cerrarConexion()
            End Try
            MsgBox("Jefe de equipo modificado")
        End If

    End Sub

End Class
