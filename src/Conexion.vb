Imports MySqlConnector

Public Class Conexion
    Public conexion As MySqlConnection
    Public conectionString As String
    Public mytrans As MySqlTransaction
    Dim db As String

    Public Sub New()
        conexion = New MySqlConnection()
        ' Configuración de la conexión a la base de datos
        conexion.ConnectionString = My.Settings.CadenaConexion
        db = "Produccion"
        conectionString = conexion.ConnectionString
        ' Tratamos de abrir la conexión principal sin trans
        Try
            conexion.Open()
        Catch ex As MySqlException
            MessageBox.Show("Error de Conexión a la Base de Datos: " & ex.Message)
        End Try
    End Sub

    Public Function consulta(sentenciaSql As String) As MySqlDataReader
        Return montadorSentencia(sentenciaSql).ExecuteReader()
    End Function

    Public Function manipuladorDatos(sentenciaSql As String) As Integer
        ' Las funciones de inserción y actualización devulven el número de filas afectadas.
        Return montadorSentencia(sentenciaSql).ExecuteNonQuery()
    End Function

    Private Function montadorSentencia(sentenciaSql As String) As MySqlCommand
        ' Preparamos una sentencia sql que no se va a repetir...
        Return New MySqlCommand() With {    ' Preparamos el comando
            .CommandText = sentenciaSql,
            .CommandType = CommandType.Text,
            .Connection = conexion,
            .Transaction = mytrans,
            .CommandTimeout = 0
        }
    End Function

    Public Function ultimo_id(tabla As String) As Long
        ' El id que generó el último INSERT de esta conexión (tabla solo dice de qué tabla es), no el de otra sesión.
        Dim command As MySqlCommand = montadorSentencia("SELECT LAST_INSERT_ID() AS id")
        Dim myDr As MySqlDataReader = command.ExecuteReader()
        Dim id As Long
        While myDr.Read()
            id = Long.Parse(myDr.Item("id"))

            ' Como no nos queremos comer más de una tupla, hacemos break.
            Exit While
        End While
        ' Una vez consumido el recurso hay que cerrarlo
        myDr.Close()
        Return id
    End Function

    Public Function id_update(tabla As String, campo As String, id_union As Integer) As Long
        Dim myDr As MySqlDataReader = consulta("SELECT " & identificador(campo) & " FROM " & identificador(tabla) & " WHERE id_union = " & id_union & " ORDER BY lastmodified DESC LIMIT 1")
        Dim id As Long
        While myDr.Read()
            id = Long.Parse(myDr.Item(campo))
            Exit While
        End While
        myDr.Close()
        Return id
    End Function

    Private Shared Function identificador(nombre As String) As String
        Return "`" & nombre.Replace("`", "``") & "`"
    End Function

    Public Function nombre_campo_id(tabla As String) As String
        Dim command As MySqlCommand = montadorSentencia("select column_name from information_schema.COLUMNS where TABLE_SCHEMA = 'intranet' and TABLE_NAME = @tabla and ordinal_position = 1")
        command.Parameters.AddWithValue("@tabla", tabla)
        Dim myDr As MySqlDataReader = command.ExecuteReader()
        Dim nombre As String
        While myDr.Read()
            nombre = myDr.Item("column_name")
            Exit While
        End While
        myDr.Close()
        Return nombre
    End Function

    Public Function tabla_ultima_accion() As String
        Dim myDr As MySqlDataReader = consulta("SELECT table_name FROM information_schema.`TABLES` WHERE LAST_INSERT_ID()")
        Dim tabla As String
        While myDr.Read()
            tabla = myDr.Item("table_name")

            ' Como no nos queremos comer más de una tupla, hacemos break.
            Exit While
        End While
        ' Una vez consumido el recurso hay que cerrarlo
        myDr.Close()
        Return tabla
    End Function


    Public Sub cerrarConexion()
        conexion.Close()
    End Sub

    Public Sub abrirConexion()
        conexion.Open()
    End Sub

    Public Function isOpen() As Boolean
        If conexion.State = ConnectionState.Open Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
