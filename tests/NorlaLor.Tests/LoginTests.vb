Imports NorlaLor

''' <summary>The start: the login window (Formulario_Acceso), the program's main form.</summary>
Public Class LoginTests
    Implements IDisposable

    Public Sub New()
        Preparar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    <Fact>
    Public Sub L1_el_usuario_recordado_se_rellena()
        NorlaLor.My.MySettings.Default.ChkUser = True
        NorlaLor.My.MySettings.Default.StrUser = "ana.garcia@empresa.example"
        Dim login = Formularios.Formulario_Acceso
        login.Show()
        Esperar()
        Assert.Equal("ana.garcia@empresa.example", login.email.Text)
        Assert.Same(login.btn_autenticar, login.AcceptButton)
    End Sub

    <Fact>
    Public Sub L3_un_campo_vacio_avisa_y_no_entra()
        Dim login = Formularios.Formulario_Acceso
        login.Show()
        login.email.Text = "ana.garcia@empresa.example"
        login.password.Text = ""
        login.btn_autenticar.PerformClick()
        Esperar()
        Assert.Equal({"Error de autenticación, compruebe que todos los campos estan rellenos."}, Mensajes.ToArray())
        Assert.True(login.Visible)
    End Sub
End Class
