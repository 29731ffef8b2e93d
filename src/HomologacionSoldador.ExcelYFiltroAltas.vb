' Shows a message asking the user to copy PDF data into Excel by hand, forwards one button to
' copiar_a_excel, and uses a second button to flip VerTodos_SoloAlta between 0 and 1 and reload
' the welder grid to match.
Imports MySqlConnector
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form


    Private Sub extraer_datos()
        ' Only informs the user; nothing is read or written.
        MessageBox.Show("Abra el PDF en el visor externo y copie los datos manualmente al Excel.", "NorlaLor", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        copiar_a_excel()
    End Sub

    Private Sub Button39_Click(sender As Button, e As EventArgs) Handles Button39.Click
        Dim ConsultasHomologacionSoldador As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        ' A value other than 0 or 1 matches neither branch, so the button and grid stay unchanged.
        If VerTodos_SoloAlta = 0 Then
            sender.Text = "Ver todos"
            VerTodos_SoloAlta = 1
            sender.BackColor = Color.PaleGreen
            DtgSoldadores_todos()
        ElseIf VerTodos_SoloAlta = 1 Then
            sender.Text = "Sólo Alta"
            VerTodos_SoloAlta = 0
            sender.BackColor = SystemColors.Control
            DtgSoldadores()
        End If
    End Sub

End Class
