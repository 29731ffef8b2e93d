''' <summary>
''' Reads and edits check lists stored in MySQL, together with their chapter, line and answer
''' hierarchy and the lookup and filter tables used to choose which records a check list applies to.
''' Each database method creates its own Conexion, opens it if needed, runs SQL built as a string
''' and closes it again. Text values go through EscaparTexto, and lists of ids go through
''' ParametrosLista as bound parameters. Each read method fills one DataTable field and returns it,
''' so a later call of the same method clears the table it handed out earlier; CargarCombobox binds
''' these tables by their nombre and codigo columns. Changing a chapter, line or answer stamps the
''' old row as deleted, inserts a replacement and moves the live children to the new id.
''' Duplicar_check_list copies a whole tree inside one transaction.
''' </summary>
Public Class Consultas_check_list
    ''' <summary>
    ''' Employee id written without quotes into every create, modify and delete stamp below, so it
    ''' must hold a numeric value.
    ''' </summary>
    Public _auth_id As String
    ''' <summary>
    ''' Filled by the constructor from string arguments; asunto also restricts the rows returned by
    ''' GetFiltroSuperiorDefinido.
    ''' </summary>
    Public asunto, id_cliente, _obra_generica As Integer
    ''' <summary>
    ''' One result table per read method. Each method clears and refills its own table and returns
    ''' that same instance, so a control bound to an earlier result sees the new rows.
    ''' </summary>
    Dim todosasuntos As New DataTable
    Dim todosChecklist As New DataTable
    Dim todosReferencias As New DataTable
    Dim todosCapitulos As New DataTable
    Dim todosLineas As New DataTable
    Dim todosRespuestas As New DataTable
    Dim todosFiltroInferior As New DataTable
    Dim todosFiltroInferiorDefinido As New DataTable
    Dim todosFiltroSuperior As New DataTable
    Dim todosFiltroSuperiorDefinido As New DataTable
    Dim todoschecklistPersonalizados As New DataTable
    Dim todosUnion As New DataTable
    Public _permisos As ArrayList
    ''' <summary>
    ''' These fields keep the results of the last call: existe for ExisteCheck_list, existe_valor
    ''' for ExisteCheck_list_valor, and ultimo_valor_tb for the last codigo seen by CargarCombobox.
    ''' </summary>
    Dim existe As Boolean
    Dim existe_valor As Integer
    Dim ultimo_valor_tb As Integer
    ''' <summary>
    ''' All four arguments arrive as strings. The three Integer fields take them through Visual
    ''' Basic's implicit conversion, so a non-numeric text such as "abc" throws here, while _auth_id
    ''' is kept exactly as given.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String, obra_generica As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
        _obra_generica = obra_generica
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal by doubling backslashes and then single
    ''' quotes. For example, it's becomes it''s and a\b becomes a\\b. Nothing becomes an empty
    ''' literal instead of raising an exception.
    ''' </summary>
    Private Function EscaparTexto(texto As String) As String
        If texto Is Nothing Then
            Return ""
        End If
        Return texto.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a comma-separated list into named parameters for an IN clause. Each non-blank, trimmed
    ''' item is added to valores under a generated name, and the method returns the names joined
    ''' with ", " so the caller can bind them afterwards.
    ''' </summary>
    Private Function ParametrosLista(listado As String, prefijo As String, valores As System.Collections.Generic.Dictionary(Of String, Object)) As String
        Dim nombres As New System.Collections.Generic.List(Of String)
        If listado IsNot Nothing Then
            For Each elemento As String In listado.Split(","c)
                Dim valor As String = elemento.Trim()
                If valor <> "" Then
                    ' Names are numbered by how many names have been kept so far, so skipped
                    ' blanks leave no gaps. For example, " 3, ,7" with prefix fi gives @fi0 = "3"
                    ' and @fi1 = "7", and both are bound as strings.
                    Dim nombre As String = "@" & prefijo & nombres.Count
                    nombres.Add(nombre)
                    ' Dictionary.Add throws if the name is already present, so each call needs a
                    ' fresh dictionary or a prefix not used before in it.
                    valores.Add(nombre, valor)
                End If
            Next
        End If
        ' When nothing usable remains (Nothing, "" or only commas), the list becomes NULL. IN
        ' (NULL) matches no row, so the SQL stays valid and returns nothing.
        If nombres.Count = 0 Then
            Return "NULL"
        End If
        Return String.Join(", ", nombres)
    End Function

    ''' <summary>
    ''' Lists every subject as a nombre/codigo pair, the column pair that CargarCombobox binds to.
    ''' </summary>
    Public Function GetAsunto() As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos"
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        ' Clear removes the rows but keeps the columns from the first fill, so every refill reuses
        ' the same schema and the same instance.
        todosasuntos.Clear()
        da.Fill(todosasuntos)
        conexion.cerrarConexion()
        Return todosasuntos
    End Function
    ''' <summary>
    ''' Lists the check lists of one subject. Because id_asunto is an Integer, only a number can
    ''' reach the SQL text.
    ''' </summary>
    Public Function GetCheck_list(id_asunto As Integer) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT check_list AS nombre, id_check_list AS codigo FROM gstpr_chkl_check_list WHERE id_asunto = " & id_asunto
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosChecklist.Clear()
        da.Fill(todosChecklist)
        conexion.cerrarConexion()
        Return todosChecklist
    End Function
    ''' <summary>
    ''' Reports whether a check list with exactly this name already exists; the name is escaped into
    ''' a quoted literal.
    ''' </summary>
    Public Function ExisteCheck_list(check_list As String) As Boolean
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Dim dattareader As MySqlConnector.MySqlDataReader
        Dim Sqlcommand As String
        Sqlcommand = "SELECT id_check_list FROM gstpr_chkl_check_list WHERE check_list = '" & EscaparTexto(check_list) & "'"
        dattareader = conexion.consulta(Sqlcommand)
        existe = False
        ' Each row overwrites existe, so the result reflects the last row read. When no row is
        ' found, existe stays False.
        While dattareader.Read()
            existe = IIf(IsDBNull(dattareader("id_check_list")), False, True)
        End While
        dattareader.Close()
        conexion.cerrarConexion()
        Return existe
    End Function
    ''' <summary>
    ''' Returns the reference-table id of a check list: 0 when the check list doesn't exist, -1 when
    ''' it exists but has no reference, and the id otherwise. The argument has no declared type, so
    ''' its value is concatenated into the SQL as it is.
    ''' </summary>
    Public Function ExisteCheck_list_valor(id_check_list) As Integer
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Dim dattareader As MySqlConnector.MySqlDataReader
        Dim Sqlcommand As String
        Sqlcommand = "SELECT id_tablas_referencia_chkl FROM gstpr_chkl_check_list WHERE id_check_list = " & id_check_list
        dattareader = conexion.consulta(Sqlcommand)
        existe_valor = 0
        While dattareader.Read()
            ' When several rows come back, the last one read decides the result.
            existe_valor = IIf(IsDBNull(dattareader("id_tablas_referencia_chkl")), -1, dattareader("id_tablas_referencia_chkl"))
        End While
        dattareader.Close()
        conexion.cerrarConexion()
        Return existe_valor
    End Function
    ''' <summary>
    ''' Lists every reference table concept as nombre/codigo for a combo box.
    ''' </summary>
    Public Function Getreferencias() As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT concepto AS nombre, id_tablas_referencia_chkl AS codigo FROM gstpr_chkl_tablas_referencia"
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosReferencias.Clear()
        da.Fill(todosReferencias)
        conexion.cerrarConexion()
        Return todosReferencias
    End Function
    ''' <summary>
    ''' Returns only live chapters; rows stamped with fecha_eliminar by Insert_Capitulo are hidden.
    ''' </summary>
    Public Function GetCapitulo(id_check_list As Integer) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT capitulo AS nombre, id_capitulos_chkl AS codigo FROM gstpr_chkl_capitulos WHERE fecha_eliminar IS NULL AND id_check_list = " & id_check_list
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosCapitulos.Clear()
        da.Fill(todosCapitulos)
        conexion.cerrarConexion()
        Return todosCapitulos
    End Function
    ''' <summary>
    ''' Returns only live lines of one chapter; lines replaced or deleted by Insert_Linea carry
    ''' fecha_eliminar and are skipped.
    ''' </summary>
    Public Function GetLinea(id_capitulo As Integer) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT descripcion AS nombre, id_lineas_chkl AS codigo FROM gstpr_chkl_lineas WHERE fecha_eliminar IS NULL AND id_capitulos_chkl = " & id_capitulo
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosLineas.Clear()
        da.Fill(todosLineas)
        conexion.cerrarConexion()
        Return todosLineas
    End Function
    ''' <summary>
    ''' Returns the answer type of a live line. The result is 0 when the line is missing, deleted or
    ''' has a null type, because tipo_respuesta starts at the Integer default and is only set for
    ''' non-null values.
    ''' </summary>
    Public Function Get_Linea_tipo_respuesta(id_linea As Integer) As Integer
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim tipo_respuesta As Integer
        Dim dattareader As MySqlConnector.MySqlDataReader
        Dim Sqlcommand As String
        Sqlcommand = "SELECT  tipo_respuesta FROM gstpr_chkl_lineas WHERE fecha_eliminar IS NULL AND id_lineas_chkl = " & id_linea
        Dim da As MySqlConnector.MySqlDataAdapter
        da = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
        dattareader = conexion.consulta(Sqlcommand)
        While dattareader.Read()
            If Not IsDBNull(dattareader("tipo_respuesta")) Then
                tipo_respuesta = dattareader("tipo_respuesta")
            End If
        End While
        dattareader.Close()
        conexion.cerrarConexion()
        Return tipo_respuesta
    End Function
    ''' <summary>
    ''' Returns only live possible answers of one line, as nombre/codigo.
    ''' </summary>
    Public Function GetRespuestas(id_linea As Integer) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT respuesta AS nombre, id_respuestas_posibles_chkl AS codigo FROM gstpr_chkl_respuestas_por_linea WHERE fecha_eliminar IS NULL AND id_lineas_chkl = " & id_linea
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosRespuestas.Clear()
        da.Fill(todosRespuestas)
        conexion.cerrarConexion()
        Return todosRespuestas
    End Function
    ''' <summary>
    ''' Lists the upper filters declared for one reference table, shown by their concept.
    ''' </summary>
    Public Function GetFiltroSuperior(id_tabla_referencia As Integer) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT concepto AS nombre, id_filtro_superior AS codigo FROM gstpr_chkl_filtro_superior WHERE id_tablas_referencia_chkl = " & id_tabla_referencia
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosFiltroSuperior.Clear()
        da.Fill(todosFiltroSuperior)
        conexion.cerrarConexion()
        Return todosFiltroSuperior
    End Function
    ''' <summary>
    ''' Lists the lower filters declared for one reference table, shown by their concept.
    ''' </summary>
    Public Function GetFiltroInferior(id_tabla_referencia As Integer) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Dim Sqlcommand As String
        Sqlcommand = "SELECT concepto AS nombre, id_filtro_inferior AS codigo FROM gstpr_chkl_filtro_inferior WHERE id_tablas_referencia_chkl = " & id_tabla_referencia
        Dim da As New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)

        todosFiltroInferior.Clear()
        da.Fill(todosFiltroInferior)
        conexion.cerrarConexion()
        Return todosFiltroInferior
    End Function
    ''' <summary>
    ''' Works in two steps. First it reads how an upper filter is described (table, id column, name
    ''' column). Then it lists that table's live rows for the current subject as nombre/codigo. The
    ''' value "#" marks a description part that is missing or null.
    ''' </summary>
    Public Function GetFiltroSuperiorDefinido(id_filtro_superior As Integer) As DataTable
        Dim tabla_referencia As String = "#"
        Dim campo_id_tabla As String = "#"
        Dim campo_nombre_id As String = "#"
        Dim dattareader As MySqlConnector.MySqlDataReader
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Dim Sqlcommand As String
        Sqlcommand = "SELECT tabla_referencia, campo_id_tabla, campo_nombre_id FROM gstpr_chkl_filtro_superior WHERE id_filtro_superior = " & id_filtro_superior
        dattareader = conexion.consulta(Sqlcommand)

        While dattareader.Read()
            tabla_referencia = IIf(IsDBNull(dattareader("tabla_referencia")), "#", dattareader("tabla_referencia"))
            campo_id_tabla = IIf(IsDBNull(dattareader("campo_id_tabla")), "#", dattareader("campo_id_tabla"))
            campo_nombre_id = IIf(IsDBNull(dattareader("campo_nombre_id")), "#", dattareader("campo_nombre_id"))

        End While
        dattareader.Close()

        ' If any part of the description is missing, the field is set to Nothing and Nothing is
        ' returned, so callers must check before binding. The next successful call creates a new
        ' table.
        If tabla_referencia = "#" Or campo_id_tabla = "#" Or campo_nombre_id = "#" Then
            todosFiltroSuperiorDefinido = Nothing
        Else
            ' Table and column names come from stored rows and are placed into the SQL without
            ' quotes. The subject filter uses the asunto field set in the constructor, not an
            ' argument.
            Sqlcommand = "SELECT " & campo_nombre_id & " AS nombre, " & campo_id_tabla & " AS codigo FROM " & tabla_referencia & " WHERE fecha_eliminar IS NULL AND id_asunto = " & asunto
            Dim da As MySqlConnector.MySqlDataAdapter
            da = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
            If todosFiltroSuperiorDefinido Is Nothing Then
                todosFiltroSuperiorDefinido = New DataTable
            End If
            todosFiltroSuperiorDefinido.Clear()
            da.Fill(todosFiltroSuperiorDefinido)
        End If

        conexion.cerrarConexion()

        Return todosFiltroSuperiorDefinido
    End Function
    ''' <summary>
    ''' Reads how a lower filter is described, joining its row to its reference table, and then
    ''' lists the distinct values of the filter's source column as nombre/codigo. Returns Nothing
    ''' when the description is incomplete.
    ''' </summary>
    Public Function GetFiltroInferiorDefinido(id_filtro_inferior As Integer) As DataTable
        Dim tabla_referencia As String = "#"
        Dim concepto As String = "#"
        Dim tabla_tabla_referencia As String = "#"
        Dim campo_id_tabla As String = "#"
        Dim campo_seleccionar As String = "#"
        Dim campo_definicion_original As String = "#"
        Dim tabla_campo_original As String = "#"
        Dim dattareader As MySqlConnector.MySqlDataReader
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Dim Sqlcommand As String
        ' The WHERE on f.id_filtro_inferior drops reference rows that have no matching filter, so
        ' only the row linked to this filter is read.
        Sqlcommand = "SELECT r.id_tablas_referencia_chkl, r.tabla_referencia, r.campo_id_tabla, f.id_filtro_inferior, f.concepto, f.campo_seleccionar, f.tabla_campo_original, f.campo_definicion_original
FROM gstpr_chkl_tablas_referencia AS r LEFT JOIN gstpr_chkl_filtro_inferior AS f ON f.id_tablas_referencia_chkl=r.id_tablas_referencia_chkl WHERE f.id_filtro_inferior = " & id_filtro_inferior
        dattareader = conexion.consulta(Sqlcommand)

        While dattareader.Read()
            concepto = IIf(IsDBNull(dattareader("concepto")), "#", dattareader("concepto"))
            tabla_tabla_referencia = IIf(IsDBNull(dattareader("tabla_referencia")), "#", dattareader("tabla_referencia"))
            campo_id_tabla = IIf(IsDBNull(dattareader("campo_id_tabla")), "#", dattareader("campo_id_tabla"))
            campo_seleccionar = IIf(IsDBNull(dattareader("campo_seleccionar")), "#", dattareader("campo_seleccionar"))
            campo_definicion_original = IIf(IsDBNull(dattareader("campo_definicion_original")), "#", dattareader("campo_definicion_original"))
            tabla_campo_original = IIf(IsDBNull(dattareader("tabla_campo_original")), "#", dattareader("tabla_campo_original"))

        End While
        dattareader.Close()

        ' Only these four parts are checked. If any one of them is "#", the result is Nothing.
        If tabla_tabla_referencia = "#" Or concepto = "#" Or campo_id_tabla = "#" Or campo_seleccionar = "#" Then
            todosFiltroInferiorDefinido = Nothing
        Else
            ' Lists the source table: the shared column becomes codigo and the descriptive column
            ' becomes nombre. The source is joined to the reference table on the shared column and
            ' grouped by the descriptive column, so each nombre appears once.
            Sqlcommand = "SELECT o." & campo_seleccionar & " as codigo, o." & campo_definicion_original & " as nombre FROM " & tabla_campo_original &
                " AS o LEFT JOIN " & tabla_tabla_referencia & " AS t ON t." & campo_seleccionar & "=o." & campo_seleccionar & " 
GROUP BY o." & campo_definicion_original

            Dim da As MySqlConnector.MySqlDataAdapter
            da = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
            If todosFiltroInferiorDefinido Is Nothing Then
                todosFiltroInferiorDefinido = New DataTable
            End If
            todosFiltroInferiorDefinido.Clear()
            da.Fill(todosFiltroInferiorDefinido)
        End If

        conexion.cerrarConexion()
        Return todosFiltroInferiorDefinido
    End Function
    ''' <summary>
    ''' Binds a nombre/codigo table to the combo box and returns the codigo of its last row, or 0
    ''' when the table has no rows. For example, rows with codigo 4, 9 and 12 return 12. A table
    ''' without a codigo column, or Nothing from a Definido method, raises an exception here.
    ''' </summary>
    Public Function CargarCombobox(cb As ComboBox, tb As DataTable) As Integer
        Dim conexion As New Conexion()

        cb.DataSource = tb
        cb.DisplayMember = "nombre"
        cb.ValueMember = "codigo"

        ultimo_valor_tb = 0
        For Each inumDTrow In tb.Rows
            ultimo_valor_tb = inumDTrow.item("codigo")
        Next

        Return ultimo_valor_tb
    End Function
    ''' <summary>
    ''' Inserts a check list stamped with the current employee and time, and returns the id given by
    ''' conexion.ultimo_id. If an exception occurs, it closes the connection, shows the error and
    ''' returns 0.
    ''' </summary>
    Public Function Insert_Check_list(check_list As String, id_asunto As Integer, referencia As Integer) As Integer
        Dim conexion As New Conexion()
        Dim ultimo_id As Integer
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Try
            Dim Sqlcommand As String
            Sqlcommand = "INSERT INTO gstpr_chkl_check_list (check_list, id_asunto, id_tablas_referencia_chkl, empleado_crear, fecha_crear) VALUES 
('" & EscaparTexto(check_list) & "', " & id_asunto & ", " & referencia & ", " & _auth_id & ", Now())"
            conexion.manipuladorDatos(Sqlcommand)
            ultimo_id = conexion.ultimo_id("gstpr_chkl_check_list")
        Catch ex As Exception
            conexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
        End Try
        Return ultimo_id

    End Function
    ''' <summary>
    ''' accion selects the operation: 1 inserts, 2 replaces, 3 marks as deleted, and any other value
    ''' does nothing. Only action 1 assigns the return value, so actions 2 and 3 and any failure
    ''' return 0.
    ''' </summary>
    Public Function Insert_Capitulo(accion As Integer, id_check_list As Integer, capitulo As String, id_capitulo As Integer) As Integer
        Dim conexion As New Conexion()
        Dim ultimo_id As Integer
        Dim mensaje As String
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'insert
                Try
                    Dim Sqlcommand As String
                    Sqlcommand = "INSERT INTO gstpr_chkl_capitulos (id_check_list, capitulo, empleado_crear, fecha_crear) VALUES 
(" & id_check_list & ", '" & EscaparTexto(capitulo) & "', " & _auth_id & ", Now())"
                    conexion.manipuladorDatos(Sqlcommand)
                    ultimo_id = conexion.ultimo_id("gstpr_chkl_capitulos")
                    mensaje = "El capitulo " & capitulo & " ha sido creado"
                    Insert_Capitulo = ultimo_id
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try
            Case 2 'modificar
                Try
                    Dim Sqlcommand As String
                    ' A change never edits the row in place. The old chapter is stamped as both
                    ' modified and deleted, which hides it from GetCapitulo, and a new row
                    ' carrying the new text is inserted below.
                    Sqlcommand = "UPDATE gstpr_chkl_capitulos SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_capitulos_chkl = " & id_capitulo
                    conexion.manipuladorDatos(Sqlcommand)
                    Sqlcommand = "INSERT INTO gstpr_chkl_capitulos (id_check_list, capitulo, empleado_crear, fecha_crear) VALUES 
(" & id_check_list & ", '" & EscaparTexto(capitulo) & "', " & _auth_id & ", Now())"
                    conexion.manipuladorDatos(Sqlcommand)
                    ultimo_id = conexion.ultimo_id("gstpr_chkl_capitulos")
                    ' Moves the old chapter's live lines to the new chapter id, which is known
                    ' only after ultimo_id. Without this step they would stay attached to the
                    ' hidden row.
                    Sqlcommand = "UPDATE gstpr_chkl_lineas SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_capitulos_chkl = " & ultimo_id & " WHERE fecha_eliminar IS NULL AND id_capitulos_chkl = " & id_capitulo
                    conexion.manipuladorDatos(Sqlcommand)
                    mensaje = "El capitulo " & capitulo & " ha sido modificado"
                    conexion.cerrarConexion()
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try
            Case 3 'eliminar
                Try
                    Dim Sqlcommand As String
                    ' Only the chapter row is stamped as deleted; its lines keep their chapter id
                    ' and receive no stamp.
                    Sqlcommand = "UPDATE gstpr_chkl_capitulos SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_capitulos_chkl = " & id_capitulo

                    conexion.manipuladorDatos(Sqlcommand)
                    conexion.cerrarConexion()
                    mensaje = "El capitulo " & capitulo & " ha sido eliminado"
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try


        End Select
    End Function
    ''' <summary>
    ''' Offers the same three actions as Insert_Capitulo, applied to a line. Actions 1 and 2 return
    ''' the new line id; action 3 and any failure return 0. tipo_respuesta is written as a quoted
    ''' literal, for example '2'.
    ''' </summary>
    Public Function Insert_Linea(accion As Integer, id_capitulo As Integer, descripcion As String, id_linea As Integer, tipo_respuesta As Integer) As Integer
        Dim conexion As New Conexion()
        Dim ultimo_id As Integer
        Dim mensaje As String
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'insert
                Try
                    Dim Sqlcommand As String
                    Sqlcommand = "INSERT INTO gstpr_chkl_lineas (id_capitulos_chkl, descripcion, tipo_respuesta, empleado_crear, fecha_crear) VALUES 
(" & id_capitulo & ", '" & EscaparTexto(descripcion) & "', '" & tipo_respuesta & "', " & _auth_id & ", Now())"
                    conexion.manipuladorDatos(Sqlcommand)
                    ultimo_id = conexion.ultimo_id("gstpr_chkl_lineas")
                    mensaje = "La línea " & descripcion & " ha sido creada"
                    Insert_Linea = ultimo_id
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try
            Case 2 'modificar
                Try
                    Dim Sqlcommand As String
                    Sqlcommand = "UPDATE gstpr_chkl_lineas SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_lineas_chkl = " & id_linea
                    conexion.manipuladorDatos(Sqlcommand)
                    Sqlcommand = "INSERT INTO gstpr_chkl_lineas (id_capitulos_chkl, descripcion, tipo_respuesta, empleado_crear, fecha_crear) VALUES 
(" & id_capitulo & ", '" & EscaparTexto(descripcion) & "', '" & tipo_respuesta & "', " & _auth_id & ", Now())"
                    conexion.manipuladorDatos(Sqlcommand)
                    ultimo_id = conexion.ultimo_id("gstpr_chkl_lineas")
                    ' Live answers follow the line to its new id, in the same way that lines
                    ' follow a replaced chapter.
                    Sqlcommand = "UPDATE gstpr_chkl_respuestas_por_linea SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_lineas_chkl = " & ultimo_id & " WHERE fecha_eliminar IS NULL AND id_lineas_chkl = " & id_linea
                    conexion.manipuladorDatos(Sqlcommand)
                    mensaje = "La línea " & descripcion & " ha sido modificada"
                    Insert_Linea = ultimo_id
                    conexion.cerrarConexion()
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try
            Case 3 'eliminar
                Try
                    Dim Sqlcommand As String
                    ' Only the line is stamped as deleted; its answers keep pointing at it.
                    Sqlcommand = "UPDATE gstpr_chkl_lineas SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_lineas_chkl = " & id_linea

                    conexion.manipuladorDatos(Sqlcommand)
                    conexion.cerrarConexion()
                    mensaje = "La línea " & descripcion & " ha sido eliminada"
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try


        End Select

    End Function
    ''' <summary>
    ''' Offers the three actions for a single possible answer. Only action 1 assigns the return
    ''' value, so the other actions and any failure return 0.
    ''' </summary>
    Public Function Insert_Respuestas(accion As Integer, id_linea As Integer, respuesta As String, id_respuesta As Integer) As Integer
        Dim conexion As New Conexion()
        Dim ultimo_id As Integer
        Dim mensaje As String
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'insert
                Try
                    Dim Sqlcommand As String
                    Sqlcommand = "INSERT INTO gstpr_chkl_respuestas_por_linea (id_lineas_chkl, respuesta, empleado_crear, fecha_crear) VALUES (" & id_linea & ", '" & EscaparTexto(respuesta) & "', " & _auth_id & ", Now())"
                    conexion.manipuladorDatos(Sqlcommand)
                    ultimo_id = conexion.ultimo_id("gstpr_chkl_respuestas_por_linea")
                    mensaje = "La respuesta_tipo " & respuesta & " ha sido creada"
                    Insert_Respuestas = ultimo_id
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try
            Case 2 'modificar
                Try
                    Dim Sqlcommand As String
                    ' Stamps the old answer as modified and deleted before its replacement is
                    ' inserted for the same line.
                    Sqlcommand = "UPDATE gstpr_chkl_respuestas_por_linea SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_respuestas_posibles_chkl = " & id_respuesta
                    conexion.manipuladorDatos(Sqlcommand)
                    Sqlcommand = "INSERT INTO gstpr_chkl_respuestas_por_linea (id_lineas_chkl, respuesta, empleado_crear, fecha_crear) VALUES (" & id_linea & ", '" & EscaparTexto(respuesta) & "', " & _auth_id & ", Now())"
                    conexion.manipuladorDatos(Sqlcommand)
                    ultimo_id = conexion.ultimo_id("gstpr_chkl_respuestas_por_linea")
                    ' This statement matches answers of this line whose fecha_eliminar equals the
                    ' current Now() and writes back the same line id. It therefore only changes
                    ' empleado_modificar and fecha_modificar on rows deleted at that same
                    ' timestamp.
                    Sqlcommand = "UPDATE gstpr_chkl_respuestas_por_linea SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_lineas_chkl = " & id_linea & " WHERE fecha_eliminar = Now() AND id_lineas_chkl = " & id_linea
                    conexion.manipuladorDatos(Sqlcommand)
                    mensaje = "La respuesta_tipo " & respuesta & " ha sido modificada"
                    conexion.cerrarConexion()
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try
            Case 3 'eliminar
                Try
                    Dim Sqlcommand As String
                    ' Marks one answer as deleted by stamping the employee and time; the row
                    ' itself stays in the table.
                    Sqlcommand = "UPDATE gstpr_chkl_respuestas_por_linea SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_respuestas_posibles_chkl = " & id_respuesta
                    conexion.manipuladorDatos(Sqlcommand)
                    conexion.cerrarConexion()
                    mensaje = "La respuesta_tipo " & respuesta & " ha sido eliminada"
                Catch ex As Exception
                    conexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
                End Try


        End Select

    End Function
    ''' <summary>
    ''' Copies a check list, with its live chapters, lines and answers, under a new subject and name
    ''' in one transaction. Each child is inserted with the id returned by conexion.ultimo_id after
    ''' its parent's insert. On an exception it rolls back and shows the error. The function has no
    ''' declared result and returns Nothing.
    ''' </summary>
    Public Function Duplicar_check_list(id_check_list_antiguo As Integer, nuevo_asunto As Integer, nueva_descripcion As String)
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        ' In Visual Basic, each variable in this declaration gets its own DataTable. The nested
        ' loops rely on this: clearing the lines or answers table never touches the chapter rows
        ' being iterated.
        Dim lista_capitulos_antiguos, lista_lineas_antiguas, lista_respuestas_antiguas As New DataTable
        Dim Sqlcommand As String
        Dim ultimo_id_check_list, ultimo_id_capitulo, ultimo_id_linea As Integer
        Try
            ' MySqlConnector requires every command on a connection with an open transaction to
            ' carry that transaction, which is why each adapter below has its Transaction set.
            conexion.mytrans = conexion.conexion.BeginTransaction
            'inserta el check list con los mismos datos que el check listo antiguo pero con el nuevo asunto
            Sqlcommand = "INSERT INTO gstpr_chkl_check_list (check_list, id_asunto, id_tablas_referencia_chkl, empleado_crear, fecha_crear) SELECT  
'" & EscaparTexto(nueva_descripcion) & "', " & nuevo_asunto & ", id_tablas_referencia_chkl, " & _auth_id & ", Now() FROM gstpr_chkl_check_list WHERE id_check_list = " & id_check_list_antiguo
            ' The INSERT … SELECT takes id_tablas_referencia_chkl from the old row and the name
            ' and subject from the arguments. If the old id matches no row, nothing is inserted.
            conexion.manipuladorDatos(Sqlcommand)

            ' The chapter inserts below use this value as the parent check list id.
            ultimo_id_check_list = conexion.ultimo_id("gstpr_chkl_check_list")

            'select para recoger todos los capitulos del check list antiguo
            Sqlcommand = "SELECT c.id_capitulos_chkl FROM gstpr_chkl_capitulos AS c WHERE c.fecha_eliminar IS NULL AND c.id_check_list = " & id_check_list_antiguo
            Dim da_cap As MySqlConnector.MySqlDataAdapter
            da_cap = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
            da_cap.SelectCommand.Transaction = conexion.mytrans
            lista_capitulos_antiguos.Clear()
            da_cap.Fill(lista_capitulos_antiguos)
            'bucle para insertar los capitulos del check list antiguo en en check list nuevo
            For Each inumDTrow In lista_capitulos_antiguos.Rows
                ' Copies the chapter text from the old row and sets cod_capitulo to NULL on the
                ' copy.
                Sqlcommand = "INSERT INTO gstpr_chkl_capitulos (id_check_list, capitulo, cod_capitulo, empleado_crear, fecha_crear) SELECT " & ultimo_id_check_list & ", 
capitulo, Null, " & _auth_id & ", Now() FROM gstpr_chkl_capitulos WHERE id_capitulos_chkl = " & inumDTrow.item("id_capitulos_chkl")
                conexion.manipuladorDatos(Sqlcommand)
                ' The new chapter id becomes the parent of every line copied in the inner loop.
                ultimo_id_capitulo = conexion.ultimo_id("gstpr_chkl_capitulos")
                'select para recoger todas las lineas del capitulo antiguo
                Sqlcommand = "SELECT l.id_lineas_chkl FROM gstpr_chkl_lineas AS l WHERE l.fecha_eliminar IS NULL AND l.id_capitulos_chkl = " & inumDTrow.item("id_capitulos_chkl")
                Dim da_lin As MySqlConnector.MySqlDataAdapter
                da_lin = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
                da_lin.SelectCommand.Transaction = conexion.mytrans
                ' Cleared for each chapter so that lines of the previous chapter are not copied
                ' again.
                lista_lineas_antiguas.Clear()
                da_lin.Fill(lista_lineas_antiguas)
                'bucle para insertar las lineas del capitulo antiguo en el capitulo nuevo
                For Each inumDTrow1 In lista_lineas_antiguas.Rows
                    Sqlcommand = "INSERT INTO gstpr_chkl_lineas (id_capitulos_chkl, descripcion, tipo_respuesta, empleado_crear, fecha_crear) SELECT " & ultimo_id_capitulo & ", 
descripcion, tipo_respuesta, " & _auth_id & ", Now() FROM gstpr_chkl_lineas WHERE id_lineas_chkl = " & inumDTrow1.item("id_lineas_chkl")


                    conexion.manipuladorDatos(Sqlcommand)
                    ' The new line id becomes the parent of the answers copied below.
                    ultimo_id_linea = conexion.ultimo_id("gstpr_chkl_lineas")

                    'select para coger tods las respuestas de la linea anterior
                    Sqlcommand = "SELECT r.id_respuestas_posibles_chkl FROM gstpr_chkl_respuestas_por_linea AS r WHERE r.fecha_eliminar IS NULL AND r.id_lineas_chkl = " & inumDTrow1.item("id_lineas_chkl")
                    Dim da_res As MySqlConnector.MySqlDataAdapter
                    da_res = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
                    da_res.SelectCommand.Transaction = conexion.mytrans
                    ' Cleared for each line so that answers of the previous line are not repeated.
                    lista_respuestas_antiguas.Clear()
                    da_res.Fill(lista_respuestas_antiguas)
                    For Each inumDTrow2 In lista_respuestas_antiguas.Rows
                        Sqlcommand = "INSERT INTO gstpr_chkl_respuestas_por_linea (id_lineas_chkl, respuesta, empleado_crear, fecha_crear) SELECT " & ultimo_id_linea & ", 
respuesta, " & _auth_id & ", Now() FROM gstpr_chkl_respuestas_por_linea WHERE id_respuestas_posibles_chkl = " & inumDTrow2.item("id_respuestas_posibles_chkl")

                        conexion.manipuladorDatos(Sqlcommand)
                    Next

                Next
            Next


            MsgBox("Check list duplicado")
            conexion.mytrans.Commit()
            conexion.cerrarConexion()
        Catch ex As Exception
            ' Discards the work done under mytrans, then closes the connection and reports the
            ' error.
            conexion.mytrans.Rollback()
            conexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)

        End Try

    End Function
    ''' <summary>
    ''' Reads three stored descriptions (the reference table, the lower filter and the upper filter)
    ''' and then lists live rows of the reference table. The rows must match the chosen upper-filter
    ''' value and have a lower-filter column holding one of the chosen ids. Missing parts stay as
    ''' "#".
    ''' </summary>
    Public Function consulta_checkList_personalizados(asunto As Integer, id_tabla_referencia As Integer, id_filtro_inferior As Integer, ids_valores_filtro_inferior As String, id_filtro_superior As Integer, id_filtro_superior_valor As Integer) As DataTable
        Dim tabla_referencia As String = "#"
        Dim campo_id_tabla As String = "#"
        Dim campo_nombre_tabla As String = "#"
        Dim tabla_campo_filtro_inferior As String = "#"
        Dim campo_seleccionar_filtro_inferior As String = "#"
        Dim tabla_filtro_superior As String = "#"
        Dim campo_nombre_filtro_superior As String = "#"
        Dim campo_id_filtro_superior As String = "#"
        Dim dattareader As MySqlConnector.MySqlDataReader
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Dim Sqlcommand As String
        ' First of three description reads: the reference table with its id and name columns.
        Sqlcommand = "SELECT r.tabla_referencia, r.campo_id_tabla, r.campo_nombre_tabla FROM gstpr_chkl_tablas_referencia AS r WHERE r.id_tablas_referencia_chkl = " & id_tabla_referencia
        dattareader = conexion.consulta(Sqlcommand)
        While dattareader.Read()
            tabla_referencia = IIf(IsDBNull(dattareader("tabla_referencia")), "#", dattareader("tabla_referencia"))
            campo_id_tabla = IIf(IsDBNull(dattareader("campo_id_tabla")), "#", dattareader("campo_id_tabla"))
            campo_nombre_tabla = IIf(IsDBNull(dattareader("campo_nombre_tabla")), "#", dattareader("campo_nombre_tabla"))
        End While
        dattareader.Close()
        ' Lower filter: its source table and the column that links reference rows to the chosen
        ' values.
        Sqlcommand = "SELECT i.tabla_campo_original, i.campo_seleccionar FROM gstpr_chkl_filtro_inferior AS i WHERE i.id_filtro_inferior = " & id_filtro_inferior
        dattareader = conexion.consulta(Sqlcommand)
        While dattareader.Read()
            tabla_campo_filtro_inferior = IIf(IsDBNull(dattareader("tabla_campo_original")), "#", dattareader("tabla_campo_original"))
            campo_seleccionar_filtro_inferior = IIf(IsDBNull(dattareader("campo_seleccionar")), "#", dattareader("campo_seleccionar"))
        End While
        dattareader.Close()
        ' Upper filter: its table, name column and id column. The id column must also exist in the
        ' reference table, because the WHERE clause compares t with the chosen value through it.
        Sqlcommand = "SELECT s.tabla_referencia, s.campo_nombre_id, s.campo_id_tabla FROM gstpr_chkl_filtro_superior AS s WHERE s.id_filtro_superior = " & id_filtro_superior
        dattareader = conexion.consulta(Sqlcommand)
        While dattareader.Read()
            tabla_filtro_superior = IIf(IsDBNull(dattareader("tabla_referencia")), "#", dattareader("tabla_referencia"))
            campo_nombre_filtro_superior = IIf(IsDBNull(dattareader("campo_nombre_id")), "#", dattareader("campo_nombre_id"))
            campo_id_filtro_superior = IIf(IsDBNull(dattareader("campo_id_tabla")), "#", dattareader("campo_id_tabla"))
        End While
        dattareader.Close()
        Dim valores_filtro_inferior As New System.Collections.Generic.Dictionary(Of String, Object)
        ' Binds the chosen lower-filter ids as @fi0, @fi1 and so on. For "5,8" the clause reads IN
        ' (@fi0, @fi1). An empty list gives IN (NULL) and therefore no rows.
        Dim lista_filtro_inferior As String = ParametrosLista(ids_valores_filtro_inferior, "fi", valores_filtro_inferior)
        ' The result is decided by the WHERE clause. The two LEFT JOINs remove no rows, but a
        ' reference row is repeated when several joined rows match it.
        Sqlcommand = "SELECT t." & campo_id_tabla & " as codigo, t." & campo_nombre_tabla & " as nombre FROM " & tabla_referencia & " AS t 
LEFT JOIN " & tabla_campo_filtro_inferior & " AS o ON o." & campo_seleccionar_filtro_inferior & "=t." & campo_seleccionar_filtro_inferior & " 
LEFT JOIN " & tabla_filtro_superior & " AS r ON r." & campo_id_filtro_superior & "=t." & campo_id_filtro_superior & "  AND r.fecha_eliminar IS NULL
WHERE t." & campo_id_filtro_superior & " = " & id_filtro_superior_valor & " AND t." & campo_seleccionar_filtro_inferior & " IN (" & lista_filtro_inferior & ") AND t.fecha_eliminar IS NULL"

        Dim da As MySqlConnector.MySqlDataAdapter
        da = New MySqlConnector.MySqlDataAdapter(Sqlcommand, conexion.conexion)
        ' Each generated name is bound on the adapter's select command so it matches the
        ' placeholder written into the SQL.
        For Each par In valores_filtro_inferior
            da.SelectCommand.Parameters.AddWithValue(par.Key, par.Value)
        Next
        todoschecklistPersonalizados.Clear()
        da.Fill(todoschecklistPersonalizados)

        conexion.cerrarConexion()
        Return todoschecklistPersonalizados
    End Function

    ''' <summary>
    ''' Lists live unions with a production state computed from production and material-assignment
    ''' data, either for every union with a production order or for a given list of union ids.
    ''' </summary>
    Public Function GetUnion(listado As String) As DataTable
        Dim conexion As New Conexion()
        If Not conexion.isOpen() Then
            conexion.abrirConexion()
        End If
        Dim sqlcommand, pendienteFabricar As String
        Dim valores_listado As New System.Collections.Generic.Dictionary(Of String, Object)

        ' Visual Basic treats Nothing as equal to "" in this comparison, so both cases select
        ' every live union that has a production order.
        If listado = "" Then
            pendienteFabricar = " p.orden_fabricacion IS NOT NULL "
        Else
            ' A list made only of commas or spaces yields IN (NULL) and an empty result.
            pendienteFabricar = " u.id_union IN (" & ParametrosLista(listado, "un", valores_listado) & ") "
        End If

        ' The nested IFs are tested in order. With an order and fabricado = 1 the state is
        ' FABRICADO; with an order and a null fabricado it is EN FABRICACION. With a welder, both
        ' materials and no order it is PTE. O FABRIC. ASIGNADO is reached only when all of those
        ' are set but fabricado is neither 1 nor null; every other case is SIN ASIGNAR. Several
        ' assignment rows for one union repeat that union.
        sqlcommand = "SELECT
u.id_union,
u.cod_union,
IF(p.orden_fabricacion IS NOT NULL AND p.fabricado=1, 'FABRICADO', IF(p.orden_fabricacion IS NOT NULL AND p.fabricado IS NULL, 'EN FABRICACION', 
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL and p.orden_fabricacion IS NULL, 'PTE. O FABRIC',
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL, 'ASIGNADO','SIN ASIGNAR')))) as estado,
p.orden_fabricacion
FROM gstpr_iso_union as u
LEFT JOIN gstpr_iso_produccion as p on u.id_union=p.id_union and p.fecha_eliminar IS NULL
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_union=p.id_union
WHERE " & pendienteFabricar & " AND u.fecha_eliminar IS NULL"

        Dim da As MySqlConnector.MySqlDataAdapter
        da = New MySqlConnector.MySqlDataAdapter(sqlcommand, conexion.conexion)
        ' Binds the @un names created by ParametrosLista; when listado is empty the dictionary
        ' stays empty and nothing is bound.
        For Each par In valores_listado
            da.SelectCommand.Parameters.AddWithValue(par.Key, par.Value)
        Next
        todosUnion.Clear()
        da.Fill(todosUnion)
        conexion.cerrarConexion()
        Return todosUnion
    End Function
End Class
