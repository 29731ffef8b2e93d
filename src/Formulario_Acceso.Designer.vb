<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Formulario_Acceso
    Inherits System.Windows.Forms.Form

    'Form associado invalida o dispose para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.password = New System.Windows.Forms.TextBox
        Me.email = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_autenticar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'password
        '
        Me.password.Location = New System.Drawing.Point(103, 61)
        Me.password.Name = "password"
        Me.password.Size = New System.Drawing.Size(219, 20)
        Me.password.TabIndex = 6
        Me.password.UseSystemPasswordChar = True
        '
        'email
        '
        Me.email.Location = New System.Drawing.Point(103, 32)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(219, 20)
        Me.email.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Contraseña"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Usuario"
        '
        'btn_autenticar
        '
        Me.btn_autenticar.Location = New System.Drawing.Point(146, 131)
        Me.btn_autenticar.Name = "btn_autenticar"
        Me.btn_autenticar.Size = New System.Drawing.Size(127, 33)
        Me.btn_autenticar.TabIndex = 8
        Me.btn_autenticar.Text = "Entrar"
        Me.btn_autenticar.UseVisualStyleBackColor = True
        '
        'Formulario_Acceso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 196)
        Me.Controls.Add(Me.password)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_autenticar)
        Me.Name = "Formulario_Acceso"
        Me.Text = "Formulario_Acceso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents password As System.Windows.Forms.TextBox
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_autenticar As System.Windows.Forms.Button
End Class
