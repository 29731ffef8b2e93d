' Drives the login form through its visible controls and checks what follows each attempt. The
' checks cover the remembered user, the messages for empty fields, a wrong password and a bad
' domain, and the shortcut panel that opens after a valid login. Tests that need an employee first
' write its rows with Ejecutar, and the Finally block deletes them so later runs start clean.
' Preparar runs before each test and CerrarTodo after it.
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
        ' With ChkUser set, the saved StrUser is expected in the email box when the form is shown.
        NorlaLor.My.MySettings.Default.ChkUser = True
        NorlaLor.My.MySettings.Default.StrUser = "ana.garcia@empresa.example"
        Dim login = Formularios.Formulario_Acceso
        login.Show()
        Esperar()
        Assert.Equal("ana.garcia@empresa.example", login.email.Text)
        ' The authenticate button is the form's AcceptButton, so Enter in either box starts a
        ' login.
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
        ' The assertion needs this one message and no other, and the form must stay open.
        Assert.Equal({"Error de autenticación, compruebe que todos los campos estan rellenos."}, Mensajes.ToArray())
        Assert.True(login.Visible)
    End Sub

    ''' <summary>A unique employee id for the rows a test makes.</summary>
    Friend Shared Function Unico() As Integer
        ' Next(99999999) returns 0 to 99999998, so the id falls between 700000000 and 799999998
        ' and still fits an Integer.
        Return 700000000 + New Random().Next(99999999)
    End Function

    ''' <summary>Texts of the shortcuts the panel shows.</summary>
    Friend Shared Function Accesos(panel As Form_Accesos_Directos) As String()
        ' The texts come back in the panel's layout order. Hidden buttons are left out, so the
        ' result lists only the shortcuts the permissions turned on.
        Return panel.FlowLayoutPanel1.Controls.OfType(Of Button)().Where(Function(b) b.Visible).Select(Function(b) b.Text).ToArray()
    End Function

    Private Shared Sub Permitir(empleado As Integer, slug As String)
        ' The permission is looked up by slug through INSERT … SELECT, so an unknown slug inserts
        ' no row rather than failing.
        Ejecutar("INSERT INTO permission_user (user_id, permission_id) SELECT @p0, id FROM permissions WHERE slug = @p1", empleado, slug)
    End Sub

    <Fact>
    Public Sub L2_el_login_ldap_abre_la_sesion_y_el_panel_con_sus_accesos()
        Dim emp = Unico()
        Ejecutar("INSERT INTO empleados (cod_empleado, email) VALUES (@p0, 'luis.perez@empresa.example')", emp)
        Permitir(emp, "acceso_produccion")
        Permitir(emp, "acceso_check_list")
        ' two sessions left open by earlier runs of the program: the login closes them too
        Ejecutar("INSERT INTO gstpr_acceso (usuario, fecha_acceso) VALUES (@p0, NOW() - INTERVAL 2 DAY), (@p0, NOW() - INTERVAL 1 DAY)", emp)
        Try
            Dim login = Formularios.Formulario_Acceso
            login.Show()
            login.email.Text = "luis.perez@empresa.example"
            login.password.Text = "Clave.Prueba2"
            login.btn_autenticar.PerformClick()
            Esperar()
            Assert.Empty(Mensajes)
            Dim panel = Application.OpenForms.OfType(Of Form_Accesos_Directos)().Single()
            ' After the login, exactly one open row (fecha_salida NULL) must be left for the
            ' employee, and the panel must carry its id.
            Dim sesion = Filas("SELECT id_acceso FROM gstpr_acceso WHERE usuario = @p0 AND fecha_acceso IS NOT NULL AND fecha_salida IS NULL", emp)
            Assert.Equal(1, sesion.Rows.Count)
            Assert.Equal(CInt(sesion.Rows(0)(0)), panel.id_acceso)
            Assert.Same(panel.ComboBox23, panel.ActiveControl)
            ' Only the two permissions granted above appear, in this order.
            Assert.Equal({"Producción", "Check list"}, Accesos(panel))
            Assert.False(login.Visible)
        Finally
            ' Rows are removed links first, then sessions, then the employee they point to.
            Ejecutar("DELETE FROM permission_user WHERE user_id = @p0", emp)
            Ejecutar("DELETE FROM gstpr_acceso WHERE usuario = @p0", emp)
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", emp)
        End Try
    End Sub

    <Fact>
    Public Sub L3_una_clave_erronea_avisa_y_no_entra()
        Dim login = Formularios.Formulario_Acceso
        login.Show()
        login.email.Text = "ana.garcia@empresa.example"
        login.password.Text = "clave-erronea"
        login.btn_autenticar.PerformClick()
        Esperar()
        Assert.Equal({"Error de autenticación, compruebe los datos."}, Mensajes.ToArray())
        Assert.True(login.Visible)
        ' After a rejected login no shortcut panel may be open.
        Assert.Empty(Application.OpenForms.OfType(Of Form_Accesos_Directos)())
    End Sub

    <Fact>
    Public Sub L3_un_dominio_sin_punto_avisa_y_no_entra()
        Dim login = Formularios.Formulario_Acceso
        login.Show()
        login.email.Text = "ana.garcia@empresa"
        login.password.Text = "Clave.Prueba1"
        login.btn_autenticar.PerformClick()
        Esperar()
        ' A domain without a dot gets the same message as a wrong password.
        Assert.Equal({"Error de autenticación, compruebe los datos."}, Mensajes.ToArray())
        Assert.True(login.Visible)
    End Sub

    <Fact>
    Public Sub L4_el_usuario_de_prueba_llega_al_panel()
        ' Employee 5647 gets one extra permission just for this test. The Finally block removes
        ' only that permission link.
        Permitir(5647, "acceso_isometrico")
        Try
            Dim login = Formularios.Formulario_Acceso
            login.Show()
            login.email.Text = "admin.usuario.prueba"
            ' No password is typed for this user name.
            login.btn_autenticar.PerformClick()
            Esperar()
            Dim panel = Application.OpenForms.OfType(Of Form_Accesos_Directos)().Single()
            Assert.Contains("Isométricos", Accesos(panel))
            Assert.False(login.Visible)
        Finally
            Ejecutar("DELETE FROM permission_user WHERE user_id = 5647 AND permission_id = (SELECT id FROM permissions WHERE slug = 'acceso_isometrico')")
        End Try
    End Sub

    <Fact>
    Public Sub L5_la_sesion_es_la_propia_aunque_otro_puesto_entre_a_la_vez()
        Dim emp = Unico(), otro = Unico()
        Ejecutar("INSERT INTO empleados (cod_empleado, email) VALUES (@p0, 'luis.perez@empresa.example')", emp)
        ' another workstation logs in as soon as this login has written its session row
        Dim otroPuesto As New Threading.Thread(
            Sub()
                Dim fin = Now.AddSeconds(30)
                ' This loop polls until the login has written this employee's session row, or
                ' until 30 seconds have passed.
                Do While CInt(Valor("SELECT COUNT(*) FROM gstpr_acceso WHERE usuario = @p0", emp)) = 0 AndAlso Now < fin
                Loop
                ' The other user's row is written just after ours, so it is the newest row in
                ' gstpr_acceso when the login reads its session back.
                Ejecutar("INSERT INTO gstpr_acceso (usuario, fecha_acceso) VALUES (@p0, Now())", otro)
            End Sub)
        Try
            otroPuesto.Start()
            Dim login = Formularios.Formulario_Acceso
            login.Show()
            login.email.Text = "luis.perez@empresa.example"
            login.password.Text = "Clave.Prueba2"
            login.btn_autenticar.PerformClick()
            ' The join comes before Esperar, so the other workstation's row exists before the
            ' panel is checked.
            otroPuesto.Join()
            Esperar()
            Dim panel = Application.OpenForms.OfType(Of Form_Accesos_Directos)().Single()
            ' The panel must hold this employee's own session id, not the id of the row the other
            ' workstation inserted afterwards.
            Assert.Equal(CInt(Valor("SELECT id_acceso FROM gstpr_acceso WHERE usuario = @p0", emp)), panel.id_acceso)
        Finally
            Ejecutar("DELETE FROM gstpr_acceso WHERE usuario IN (@p0, @p1)", emp, otro)
            Ejecutar("DELETE FROM empleados WHERE cod_empleado = @p0", emp)
        End Try
    End Sub
End Class
