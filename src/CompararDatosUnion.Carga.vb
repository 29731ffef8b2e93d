' On load, fills the parent, hides SplitContainer5's second panel and shows estado on Button30,
' disabling Button13 and Button27 and coloring Button30 red when estado is "FABRICADO". It then
' clears every TextBox in the three table panels and wires them to TextBox_TextChanged before
' running the two actualizar_union_bbdd routines.
Partial Public Class CompararDatosUnion
    Inherits System.Windows.Forms.Form

    Private Sub CompararDatosUnion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill
        SplitContainer5.Panel2Collapsed = True

        Button30.Text = estado
        If estado = "FABRICADO" Then
            Button13.Enabled = False
            Button27.Enabled = False
            Button30.BackColor = Color.Red
            Button30.ForeColor = Color.White
        Else
            Button13.Enabled = True
            Button27.Enabled = True
            Button30.BackColor = SystemColors.Control
            Button30.ForeColor = Color.Black
        End If

        ' ResetText comes before AddHandler, so clearing the boxes does not raise
        ' TextBox_TextChanged; only TextBoxes placed directly in the panel are reached, not ones
        ' nested deeper.
        For Each ctrl As Control In TableLayoutPanel1.Controls()
            If TypeOf (ctrl) Is TextBox Then
                Dim tb As TextBox = ctrl
                tb.ResetText()
                AddHandler tb.TextChanged, AddressOf TextBox_TextChanged
            End If
        Next
        For Each ctrl As Control In TableLayoutPanel2.Controls()
            If TypeOf (ctrl) Is TextBox Then
                Dim tb As TextBox = ctrl
                tb.ResetText()
                AddHandler tb.TextChanged, AddressOf TextBox_TextChanged
            End If
        Next
        For Each ctrl As Control In TableLayoutPanel3.Controls()
            If TypeOf (ctrl) Is TextBox Then
                Dim tb As TextBox = ctrl
                tb.ResetText()
                AddHandler tb.TextChanged, AddressOf TextBox_TextChanged
            End If
        Next

        ' Runs after the handlers are attached, so any text these calls put into the boxes raises
        ' TextBox_TextChanged.
        actualizar_union_bbdd_datos_seleccionados(todosDatosFabricacionPorUnion, todosDatosSeleccionadosPorUnion)
        actualizar_union_bbdd_definir_valor_variables()

    End Sub

End Class
