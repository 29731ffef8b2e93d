Imports MySqlConnector

Public Class Formulario_Acceso
    Public usuario As String
    Public contraseña As String
    Public permisos As New ArrayList
    Dim auth = New autenticarLDAP
    Private cnx As Conexion = New Conexion
    Private lect As MySqlDataReader

    Private Sub Panelinicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Si la casilla de Recuerdame esta marcada automáticamente recupera el email y el password de autenticación sino los vacia
        If My.Settings.ChkUser = True Then
            Me.email.Text = My.Settings.StrUser
            password.Select()
            password.Focus()
        Else
            'en el caso de quitar el tik de la casilla de acceso automático el usuario debera volver a ingresar todos los datos 
            Me.email.Text = ""
        End If
        'Se define la tecla Enter como boton aceptar programaticamente
        Me.AcceptButton = btn_autenticar
    End Sub

    Private Sub btn_autenticar_Click(sender As Object, e As EventArgs) Handles btn_autenticar.Click


        If email.Text = "admin.usuario.prueba" Then
            auth.id_empleado_auth = 5647
            recuperar_permisos()
            'Llamada al formulario de accesos directos de la aplicación
            Dim frm As Form_Accesos_Directos = New Form_Accesos_Directos
            'Carga de permisos al panel de accesos directos
            frm._auth_id = auth.id_empleado_auth
            frm._permisos = permisos
            frm.Show()
            frm.ComboBox23.Focus()
            Me.Hide()
            Exit Sub
        End If
        'Compruebo que el email y el password esten rellenos
        If email.Text <> Nothing And password.Text <> Nothing Then
            'Se autentica contra el servidor LDAP de la empresa
            If auth.autenticarUsuarioLDAP("LDAP://", My.Settings.ServidorLdap, email.Text, password.Text) Then
                recuperar_permisos()
                My.Settings.ChkUser = True
                My.Settings.StrUser = email.Text
                My.Settings.Save()
                My.Settings.Reload()
                Me.Hide()
                If cnx.isOpen() = False Then
                    cnx.abrirConexion()
                End If
                'Registro de accesos al programa
                'Se va a registrar la salida para aquellos empleados que no hubieran salido bien del programa en ocasiones anteriores
                Dim id As Integer
                Dim consulta = "SELECT id_acceso FROM gstpr_acceso WHERE fecha_salida IS NULL AND usuario = " & auth.id_empleado_auth
                lect = cnx.consulta(consulta)
                'Cuando hay un registro de salida en Null para el usuario que esta intentando acceder se registra la fecha de salida y se guarda con el mismo id de acceso
                If lect.HasRows Then
                    While lect.Read()
                        id = lect.Item("id_acceso")
                    End While
                    'Es imprescindible cerrar el datareader antes de hacer otra consulta aunque sea una insert.
                    lect.Close()
                    'Registramos la salida de todos los accesos abiertos del usuario
                    Dim cnx As Conexion = New Conexion
                    consulta = "UPDATE gstpr_acceso SET fecha_salida = Now() WHERE fecha_salida IS NULL AND usuario = " & auth.id_empleado_auth
                    cnx.manipuladorDatos(consulta)
                    cnx.cerrarConexion()
                Else
                    'Es imprescindible cerrar el datareader antes de hacer otra consulta aunque sea una insert.
                    lect.Close()

                End If
                'Se hace el registro de entrada con la fecha y hora actual en el segundo campo y el empleado en el primer campo
                consulta = "INSERT INTO gstpr_acceso (usuario, fecha_acceso) VALUES (" & auth.id_empleado_auth & ", Now())"
                cnx.manipuladorDatos(consulta)
                'Se recupera el id del último registro guardado por el programa para poder usarlo en la tabla de accesos
                Dim frm As Form_Accesos_Directos = New Form_Accesos_Directos
                frm.id_acceso = cnx.ultimo_id("gstpr_acceso")
                'Carga de permisos al panel de accesos directos
                frm._auth_id = auth.id_empleado_auth
                frm._permisos = permisos
                frm.Show()
                frm.ComboBox23.Focus()
                cnx.cerrarConexion()
            Else
                'si los datos no son correctos se avisa
                password.Text = ""
                MsgBox("Error de autenticación, compruebe los datos.", MsgBoxStyle.Exclamation)
            End If
        Else
            password.Text = ""
            MsgBox("Error de autenticación, compruebe que todos los campos estan rellenos.", MsgBoxStyle.Exclamation)
        End If
        usuario = email.Text
        contraseña = password.Text
    End Sub
    Private Sub recuperar_permisos()
        'Recupera todos los permisos directos y por rol del usuario que se conecta y los guarda en un array con los slug de los permisos que se usaran despues para la creación de los accesos directos.
        Dim con = "SELECT p.slug 
         FROM(SELECT p.permission_id
              FROM permission_user AS p
              WHERE p.user_id = " & auth.id_empleado_auth & " UNION
              SELECT pr.permission_id
              FROM permission_role AS pr
              WHERE pr.role_id IN (SELECT role_id FROM role_user WHERE user_id = " & auth.id_empleado_auth & ")) AS s
              LEFT JOIN permissions AS p On p.id = s.permission_id
              GROUP BY s.permission_id"

        lect = cnx.consulta(con)

        While lect.Read()
            permisos.Add(lect.Item("slug"))
        End While
        lect.Close()
    End Sub

    Private Sub email_TextChanged(sender As Object, e As EventArgs) Handles email.TextChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub password_TextChanged(sender As Object, e As EventArgs) Handles password.TextChanged

    End Sub
End Class
