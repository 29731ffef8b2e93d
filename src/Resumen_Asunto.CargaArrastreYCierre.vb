' Lets the user drag this summary window by its body, fills its labels and summary query in Load,
' and closes it on double-click. Load starts a background worker that fetches employees, employee
' ids, contract differences, supervisors and sub-matters into shared fields. When the worker
' completes, the UI thread binds those lists to ComboBox2 and ComboBox1. Label double-clicks store
' the clicked label's text in resumen_.
Imports System.Runtime.ConstrainedExecution
Imports DataGridViewAutoFilter

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the cursor's offset inside the form so dragging keeps that grip point under the
    ''' pointer.
    ''' </summary>
    Private Sub Form1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        desplazamiento_x = e.X
        desplazamiento_y = e.Y
        Arrastre = True
    End Sub
    Private Sub Form1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Arrastre = False
    End Sub
    Private Sub Form1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Arrastre = True Then
            ' The form moves to the cursor's position minus the grip offset. For example, a grip
            ' at (10,5) with the cursor at screen (300,200) places the form at (290,195), provided
            ' the client area begins at Location.
            Me.Location = Me.PointToScreen(New Point(Control.MousePosition.X - Me.Location.X - desplazamiento_x, Control.MousePosition.Y - Me.Location.Y - desplazamiento_y))
        End If
    End Sub

    Private Sub Resumen_Asunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim consulta_resumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        ' The worker fills the list fields off the UI thread, while the queries below run
        ' synchronously.
        Me.BackgroundWorker_cargarDatos.RunWorkerAsync(sender.Name)
        Label1.Text = asunto_
        If resumen_ = "Dias sin actividad" Then
            Label2.Text = ""
            Label3.Text = "Días Sin Actividad"
            Call consulta_sin_actividad()
        Else
            Label2.Text = resumen_
            Label3.Text = "Días Sin Actividad"
            Call consulta()
        End If
        RadioButton1.Checked = True
        RadioButton3.Checked = True

        ' Only these four matter ids preset TextBox193. Any other id leaves its current text
        ' untouched.
        If id_asunto_ = 16043 Then
            TextBox193.Text = "27,18"
        ElseIf id_asunto_ = 46435 Then
            TextBox193.Text = "30,95"
        ElseIf id_asunto_ = 48956 Then
            TextBox193.Text = "30,61"
        ElseIf id_asunto_ = 48934 Then
            TextBox193.Text = "27,18"
        End If
    End Sub

    ''' <summary>
    ''' Only fills fields here. Controls are bound in RunWorkerCompleted, which runs on the UI
    ''' thread.
    ''' </summary>
    Private Sub BackgroundWorker_cargarDatos_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_cargarDatos.DoWork
        Dim consulta_resumen As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        todosEmpleados = consulta_resumen.GetEmpleados()
        Empleados_ids = consulta_resumen.getIdsEmpleados()
        todosDiferencias = consulta_resumen.GetDifeciasContrato()
        todossupervisores = consulta_resumen.GetSupervisor()
        todossubasuntos = consulta_resumen.GetSubasunto()

    End Sub
    Private Sub BackgroundWorker_cargarDatos_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_cargarDatos.RunWorkerCompleted
        ' On a failed load the combos stay unbound and only the message is shown.
        If e.Error IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show(e.Error.Message)
            Exit Sub
        End If
        ' Binding a DataSource changes the selection, so the handler is detached to keep that
        ' change from acting like a user choice.
        RemoveHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
        Call cargar_diferencias(ComboBox2)
        Call cargar_empleados(ComboBox1)
        AddHandler ComboBox2.SelectedIndexChanged, AddressOf ComboBox2_SelectedIndexChanged
    End Sub

    Private Sub cargar_diferencias(sender As ComboBox)
        sender.DataSource = todosDiferencias
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        ' Clears the displayed text after binding.
        sender.ResetText()
    End Sub
    Private Sub cargar_empleados(sender As ComboBox)
        sender.DataSource = todosEmpleados
        sender.DisplayMember = "nombre"
        sender.ValueMember = "codigo"
        sender.ResetText()
    End Sub

    Private Sub Seleccionar_consulta(sender As Object, e As EventArgs) Handles Label3.DoubleClick, Label34.DoubleClick, Label35.DoubleClick, Label46.DoubleClick, Label47.DoubleClick, Label48.DoubleClick, Label49.DoubleClick, Label28.DoubleClick, Label29.DoubleClick, Label24.DoubleClick, Label25.DoubleClick, Label22.DoubleClick, Label21.DoubleClick
        ' Only records the label's text in resumen_. Load is the code that reads it.
        resumen_ = sender.text
    End Sub

    Private Sub Resumen_Asunto_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        Me.Close()
    End Sub
End Class
