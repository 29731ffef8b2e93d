''' <summary>
''' Checks a user's password by binding to an LDAP directory with a DN built from the email, then
''' looks up that email's employee code in the database. The outcome is left in the public fields
''' validado and id_empleado_auth, so read them only after autenticarUsuarioLDAP returns.
''' </summary>
Public Class autenticarLDAP

    Public id_empleado_auth As Integer
    Public validado As Boolean = False
    Dim cnx As New Conexion
    Dim lect As MySqlConnector.MySqlDataReader

    Public Function autenticarUsuarioLDAP(ByVal path As String, ByVal dominio As String, ByVal email As String, ByVal contrasena As String) As Boolean

        ' An empty password is rejected here because an LDAP simple bind with no password can
        ' succeed without checking credentials.
        If String.IsNullOrEmpty(contrasena) Then
            Return False
        End If

        Dim dc = "dc=empresa,dc=example"
        Dim usuario = ""
        Dim dominio_correo = ""

        If email.Contains("@") Then
            Dim vEmail As String() = Split(email, "@")
            Dim vDominio As String() = Split(vEmail(1), ".")
            If vDominio.Length < 2 Then
                Return False
            End If
            dc = "dc=" & EscaparValorDN(vDominio(0)) & ",dc=" & EscaparValorDN(vDominio(1))
            usuario = vEmail(0)
            dominio_correo = vDominio(0) & "." & vDominio(1)
        Else
            usuario = email
            dominio_correo = "empresa.example"
        End If

        Dim dn_usuario = "uid=" & EscaparValorDN(usuario) & ",ou=people," & dc

        Dim oRoot = New System.DirectoryServices.DirectoryEntry("LDAP://" & dominio, dn_usuario, contrasena, System.DirectoryServices.AuthenticationTypes.None)

        Try
            ' DirectoryEntry binds lazily, so reading Name forces the bind. Bad credentials throw
            ' here and are caught below.
            Dim null1 = oRoot.Name

            ' validado is set before the database check and is reset to False if no employee row
            ' matches.
            validado = True

            lect = cnx.consulta("SELECT cod_empleado FROM empleados WHERE email LIKE '" & MySqlConnector.MySqlHelper.EscapeString(usuario & "@" & dominio_correo) & "'")
            Dim encontrado As Boolean = False
            ' If several rows match, the code from the last row read is kept.
            While lect.Read
                id_empleado_auth = Long.Parse(lect.Item("cod_empleado"))
                encontrado = True
            End While
            lect.Close()
            cnx.cerrarConexion()
            If Not encontrado Then
                validado = False
                Return False
            End If
        Catch e As Exception
            validado = False
            Return False
        Finally
            oRoot.Dispose()
        End Try

        Return True

    End Function

    Private Shared Function EscaparValorDN(ByVal valor As String) As String
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To valor.Length - 1
            Dim c As Char = valor(i)
            ' DN special characters are backslash-escaped, so "a,b" becomes "a\,b". A leading
            ' space or "#" and a trailing space are also escaped, so " x " becomes "\ x\ ".
            If c = ","c OrElse c = "+"c OrElse c = """"c OrElse c = "\"c OrElse c = "<"c OrElse c = ">"c OrElse c = ";"c OrElse c = "="c _
                OrElse (i = 0 AndAlso (c = " "c OrElse c = "#"c)) OrElse (i = valor.Length - 1 AndAlso c = " "c) Then
                sb.Append("\"c)
            End If
            sb.Append(c)
        Next
        Return sb.ToString()
    End Function

End Class
