' Data access for the support (soporte) screens: most public methods open a new Conexion, run one
' MySQL query and close it again, returning either a DataTable of nombre/codigo pairs for lookup
' lists or a single id. The engineering catalogue is read top-down, from engineering to standard
' to class to support to variant, and Get_name_inversa walks back up from a support to its
' parents; in the filtered list methods a -1 argument drops that filter. Project supports are
' scoped by the asunto passed to the constructor and are found by name and revision, and the
' newest revision is used when none is given. Each list method refills a table owned by the
' instance and returns that same object, and the single-value lookups keep their result in
' instance fields, so a later call overwrites what an earlier caller still holds. subir_imagenes
' is the only method that writes: it inserts an upload record, sends the image over SFTP and links
' it to a standard support.
Imports MySqlConnector
Imports System.Data.SqlClient
Public Class Consultas_soportes

    ''' <summary>
    ''' Concatenated unquoted into the uploads INSERT as id_empleado_upload, so it has to hold
    ''' numeric text.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList

    '------------ Global ------------------------
    Public asunto As Integer
    Public id_cliente As Integer
    '-------------------------------- 
    Dim todosEmpleados1 As New DataTable
    ''' <summary>
    ''' Each list method owns one of these tables and clears and refills it on every call. Clear
    ''' drops only the rows, so the columns created by the first Fill stay, and later fills map onto
    ''' them by name.
    ''' </summary>
    Dim todosEmpleados2 As New DataTable
    Dim todosIngenieria As New DataTable
    Dim todosstandart As New DataTable
    Dim todosclass As New DataTable
    Dim todos_name As New DataTable
    Dim todos_name2 As New DataTable
    Dim todos_nameinversa As New DataTable
    Dim todoselementos As New DataTable
    Dim todosvariantes As New DataTable

    Dim todosvariables As New DataTable
    Dim todoselementosSoportes As New DataTable
    Dim todosSoportesProyecto As New DataTable
    Dim todosDatosSoportesProyecto As New DataTable
    Dim todosDatosSoportesProyectoRevision_n As New DataTable
    Dim todosdatosfabricacion As New DataTable
    Dim todosIsometricosPrioridad As New DataTable
    Dim todosZonasPrioridad As New DataTable
    Dim todosTipoSoportePrioridad As New DataTable
    Dim DatosOrdenFabricacion As New DataTable
    Dim todosOrdenFabricacion As New DataTable
    Dim todosDelegaciones As New DataTable
    Dim todosExcelNuevaPlantilla As New DataTable
    Dim todosLineas As New DataTable
    Dim todosProntuario As New DataTable
    Dim todosDiametrosPlanillas As New DataTable

    ''' <summary>
    ''' These hold the last value found by the matching single-value lookup. The value persists
    ''' across calls, so a lookup that reads no row and has no -1 branch returns whatever an earlier
    ''' call left, or 0 at first.
    ''' </summary>
    Dim id_soporte_proyecto As Integer
    Dim id_soporte_ingenieria As Integer
    Dim id_variante_soporte_ingenieria As Integer
    Dim revision_standart_ingenieria As Integer
    Dim MaximaRevision As Integer
    Dim OrdenFabricacion As Integer
    Dim tipo_elemento As Integer
    Dim IdRevisionSoporte As Integer
    ''' <summary>
    ''' All three arguments arrive as text. asunto and id_cliente are converted on assignment to
    ''' their Integer fields, so non-numeric text throws here, while _auth_id is kept as text.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub
    ''' <summary>
    ''' Prepares a value for use inside a single-quoted MySQL literal. Nothing becomes an empty
    ''' string, each backslash is doubled because MySQL reads it as an escape, and each quote is
    ''' doubled. For example, a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function EscaparSql(valor As String) As String
        Return If(valor, "").Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Fills the first employee list. The returned table is the instance's own, so calling this
    ''' again clears it under any control bound to it.
    ''' </summary>
    Public Function GetEmpleados1() As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        ' The subquery matches each employee only to their latest contract start. An employee is
        ' kept if they have no contract (the LEFT JOIN gives a NULL f_baja), if that contract is
        ' still open, or if it ended less than 90 days ago.
        Dim consulta As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
LEFT JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado AND hc.f_alta IN (SELECT max(f_alta) FROM historico_contratos WHERE cod_empleado = e.cod_empleado)
WHERE hc.f_baja IS NULL or hc.f_baja > DATE_SUB(now(),INTERVAL 90 DAY) ORDER BY nombre"
        Dim dataAdaptertodosEmpleados1 As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosEmpleados1.Clear()
        dataAdaptertodosEmpleados1.Fill(todosEmpleados1)
        con.cerrarConexion()
        Return todosEmpleados1
    End Function
    ''' <summary>
    ''' Same query as GetEmpleados1, but it fills a separate table, so two employee lists can be
    ''' bound at once without one refill emptying the other.
    ''' </summary>
    Public Function GetEmpleados2() As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
LEFT JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado AND hc.f_alta IN (SELECT max(f_alta) FROM historico_contratos WHERE cod_empleado = e.cod_empleado)
WHERE hc.f_baja IS NULL or hc.f_baja > DATE_SUB(now(),INTERVAL 90 DAY) ORDER BY nombre"
        Dim dataAdaptertodosempleados2 As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosEmpleados2.Clear()
        dataAdaptertodosempleados2.Fill(todosEmpleados2)
        con.cerrarConexion()
        Return todosEmpleados2
    End Function
    ''' <summary>
    ''' Lists delegations for a combo box, restricted by the fixed cod_tipo and id_empresa filters
    ''' in the query.
    ''' </summary>
    Public Function GetDelegaciones() As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String = "SELECT delegacion AS nombre, id_delegacion as codigo FROM delegaciones WHERE cod_tipo = 'Delegacion' AND id_empresa = 1 ORDER BY nombre"
        Dim dataAdaptertodosDelegaciones As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosDelegaciones.Clear()
        dataAdaptertodosDelegaciones.Fill(todosDelegaciones)
        con.cerrarConexion()
        Return todosDelegaciones
    End Function
    ''' <summary>
    ''' Top of the catalogue chain; its codigo values are what Getstandart expects as id_ingenieria.
    ''' </summary>
    Public Function GetIngenieria() As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String = "SELECT ingenieria AS nombre, id_ingenieria as codigo FROM gstpr_iso_ing_ingenierias ORDER BY nombre"
        Dim dataAdaptertodosIngenieria As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosIngenieria.Clear()
        dataAdaptertodosIngenieria.Fill(todosIngenieria)
        con.cerrarConexion()
        Return todosIngenieria
    End Function
    ''' <summary>
    ''' Second level of the chain: the standards of one engineering. For example, 4 adds WHERE
    ''' id_ingenieria = 4, and -1 lists every standard.
    ''' </summary>
    Public Function Getstandart(id_ingenieria As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If

        Dim consulta As String
        Dim where As String
        If id_ingenieria = -1 Then
            where = ""
        Else
            where = " WHERE id_ingenieria = " & id_ingenieria
        End If

        consulta = "SELECT nombre AS nombre, id_standar_ingenieria as codigo FROM gstpr_iso_ing_standar_ingenieria " & where & " ORDER BY nombre"
        Dim dataAdaptertodosstandart As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosstandart.Clear()
        dataAdaptertodosstandart.Fill(todosstandart)
        con.cerrarConexion()
        Return todosstandart
    End Function
    ''' <summary>
    ''' Third level: the classes of one standard, matched on id_standar. The codigo returned here is
    ''' the id_class that Get_name and Get_name2 take.
    ''' </summary>
    Public Function Getclass(id_standart As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_standart = -1 Then
            where = ""
        Else
            where = " WHERE id_standar = " & id_standart
        End If

        consulta = "SELECT clase AS nombre, id_clases_standar_soportes as codigo FROM gstpr_iso_ing_clases_standar_ing " & where & " ORDER BY nombre"
        Dim dataAdaptertodosclass As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosclass.Clear()
        dataAdaptertodosclass.Fill(todosclass)
        con.cerrarConexion()
        Return todosclass
    End Function
    ''' <summary>
    ''' Fourth level: the supports of one class, labelled by nombre_soporte, with codigo being
    ''' id_soporte_ingenieria.
    ''' </summary>
    Public Function Get_name(id_class As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_class = -1 Then
            where = ""
        Else
            where = " WHERE id_clase = " & id_class
        End If
        consulta = "SELECT nombre_soporte AS nombre, id_soporte_ingenieria as codigo FROM gstpr_iso_ing_soportes_standar " & where & " ORDER BY nombre"
        Dim dataAdaptertodos_name As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todos_name.Clear()
        dataAdaptertodos_name.Fill(todos_name)
        con.cerrarConexion()
        Return todos_name
    End Function

    ''' <summary>
    ''' Returns the same rows as Get_name but labels them by indice_soporte. codigo is still
    ''' id_soporte_ingenieria, so a choice in either list identifies the same support.
    ''' </summary>
    Public Function Get_name2(id_class As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_class = -1 Then
            where = ""
        Else
            where = " WHERE id_clase = " & id_class
        End If
        consulta = "SELECT indice_soporte AS nombre, id_soporte_ingenieria as codigo FROM gstpr_iso_ing_soportes_standar " & where & " ORDER BY nombre"
        Dim dataAdaptertodos_name2 As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todos_name2.Clear()
        dataAdaptertodos_name2.Fill(todos_name2)
        con.cerrarConexion()
        Return todos_name2
    End Function
    ''' <summary>
    ''' Walks the chain upwards from a support to the ids of its class, standard and engineering, so
    ''' all four lists can be preselected from one support id.
    ''' </summary>
    Public Function Get_name_inversa(id_name As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        ' The LEFT JOINs keep the support row even when a parent link is missing; the missing ids
        ' then come back as NULL instead of removing the row.
        consulta = "SELECT s.id_soporte_ingenieria, c.id_clases_standar_soportes, st.id_standar_ingenieria, i.id_ingenieria FROM gstpr_iso_ing_soportes_standar AS s
LEFT JOIN gstpr_iso_ing_clases_standar_ing AS c on c.id_clases_standar_soportes=s.id_clase
LEFT JOIN gstpr_iso_ing_standar_ingenieria AS st on st.id_standar_ingenieria=c.id_standar
LEFT JOIN gstpr_iso_ing_ingenierias AS i on i.id_ingenieria=st.id_ingenieria
WHERE s.id_soporte_ingenieria = " & id_name
        Dim dataAdaptertodos_nameinversa As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todos_nameinversa.Clear()
        dataAdaptertodos_nameinversa.Fill(todos_nameinversa)
        con.cerrarConexion()
        Return todos_nameinversa
    End Function
    ''' <summary>
    ''' Returns a local path under C:\temporal (in the system's separators: Mono's Image.FromFile takes a Windows name
    ''' literally). Use the database name plus ".png", or the default
    ''' file when there is no row or imagen is NULL. If several rows match, the last one read wins.
    ''' </summary>
    Public Function Get_imagen_soporte(imagen As Integer)
        Dim con = New Conexion
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim dataReader As MySqlDataReader
        Dim foto As String
        Dim foto2 As String

        foto = "SELECT imagen FROM gstpr_iso_ing_soportes_standar WHERE id_soporte_ingenieria = " & imagen
        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        If Not dataReader.HasRows Then
            foto2 = "C:\temporal\solvirel.png"
            dataReader.Close()

        Else

            While dataReader.Read
                foto2 = "C:\temporal\" & IIf(IsDBNull(dataReader.Item("imagen")), "solvirel.png", dataReader.Item("imagen") & ".png")
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return foto2.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function
    ''' <summary>
    ''' Fifth level: the variants of one support; -1 lists every variant.
    ''' </summary>
    Public Function GetVariante(id_soporte As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_soporte = -1 Then
            where = ""
        Else
            where = " WHERE id_soporte = " & id_soporte
        End If
        consulta = "SELECT nombre AS nombre, id_variante_soporte as codigo FROM gstpr_iso_ing_variante_soportes " & where & " ORDER BY nombre"
        Dim dataAdaptertodosvariantes As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosvariantes.Clear()
        dataAdaptertodosvariantes.Fill(todosvariantes)
        con.cerrarConexion()
        Return todosvariantes
    End Function

    ''' <summary>
    ''' Full element-type catalogue. Its codigo is the id_tipo_elemento that GetVariables and
    ''' Get_imagen_elemento take.
    ''' </summary>
    Public Function GetElementos() As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String = "SELECT tipo_elemento AS nombre, id_tipo_elemento as codigo FROM gstpr_iso_ing_tipos_elementos_soportes ORDER BY nombre"
        Dim dataAdaptertodoselementos As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todoselementos.Clear()
        dataAdaptertodoselementos.Fill(todoselementos)
        con.cerrarConexion()
        Return todoselementos
    End Function
    ''' <summary>
    ''' Lists the elements that make up one standard support, with their type and units.
    ''' </summary>
    Public Function GetElementosSoportes(id_soporte As String) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        ' id_soporte is text but is compared to -1 numerically, so "-1" drops the filter and
        ' non-numeric text throws. The parameter below is bound even when the clause does not use
        ' it.
        If id_soporte = -1 Then
            where = ""
        Else
            where = " WHERE e.id_soporte_standart = @id_soporte"
        End If
        ' nombre carries the element type id and tipo its readable name. A type with no catalogue
        ' row yields a NULL tipo but keeps the element through the LEFT JOIN.
        consulta = "SELECT e.id_tipo_elemento AS nombre, e.id_elemento_soporte as codigo, t.tipo_elemento AS tipo, e.unidades, e.id_soporte_standart AS id_soporte
    FROM gstpr_iso_ing_elementos_soporte AS e LEFT JOIN gstpr_iso_ing_tipos_elementos_soportes AS t ON t.id_tipo_elemento=e.id_tipo_elemento " & where
        Dim dataAdaptertodoselementosSoportes As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        dataAdaptertodoselementosSoportes.SelectCommand.Parameters.AddWithValue("@id_soporte", id_soporte)
        todoselementosSoportes.Clear()
        dataAdaptertodoselementosSoportes.Fill(todoselementosSoportes)
        con.cerrarConexion()
        Return todoselementosSoportes
    End Function
    ''' <summary>
    ''' Same path lookup as Get_imagen_soporte, but against the element-type catalogue keyed by
    ''' id_tipo_elemento, with the same default file for a missing row or a NULL imagen.
    ''' </summary>
    Public Function Get_imagen_elemento(imagen As Integer)
        Dim con = New Conexion
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim dataReader As MySqlDataReader
        Dim foto As String
        Dim foto2 As String

        foto = "SELECT imagen FROM gstpr_iso_ing_tipos_elementos_soportes WHERE id_tipo_elemento = " & imagen
        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        If Not dataReader.HasRows Then
            foto2 = "C:\temporal\solvirel.png"
            dataReader.Close()

        Else

            While dataReader.Read
                foto2 = "C:\temporal\" & IIf(IsDBNull(dataReader.Item("imagen")), "solvirel.png", dataReader.Item("imagen") & ".png")
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return foto2.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function
    ''' <summary>
    ''' Lists the variables defined for one element type. The query has no ORDER BY, so rows come
    ''' back in whatever order the server returns them.
    ''' </summary>
    Public Function GetVariables(id_elemento As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_elemento = -1 Then
            where = ""
        Else
            where = " WHERE id_tipo_elemento = " & id_elemento
        End If
        consulta = "SELECT nombre_variable AS nombre, id_variable as codigo, id_tipo_elemento FROM gstpr_iso_ing_variables_elementos_soporte " & where
        Dim dataAdaptertodosvariables As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosvariables.Clear()
        dataAdaptertodosvariables.Fill(todosvariables)
        con.cerrarConexion()
        Return todosvariables
    End Function

    ''' <summary>
    ''' Lists reference-table (prontuario) entries for one element, matched on the elemento column;
    ''' -1 lists them all.
    ''' </summary>
    Public Function GetProntuario(id_elemento As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_elemento = -1 Then
            where = ""
        Else
            where = " WHERE elemento = " & id_elemento
        End If
        consulta = "SELECT definicion AS nombre, id_prontuario as codigo FROM gstpr_iso_ing_prontuario " & where
        Dim dataAdaptertodosProntuario As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosProntuario.Clear()
        dataAdaptertodosProntuario.Fill(todosProntuario)
        con.cerrarConexion()
        Return todosProntuario
    End Function
    ''' <summary>
    ''' Filters a table already in memory without touching the database. The filter uses
    ''' DataTable.Select expression syntax, for example "codigo = 5", and a malformed expression
    ''' throws.
    ''' </summary>
    Public Function seleccionarDentroTabla(ByVal selectFilter As String, ByVal sourceDataTable As DataTable) As DataTable
        ' Clone copies only the schema, so the result starts empty with the same columns as the
        ' source.
        Dim tablaFiltradaPorSeleccion As DataTable = sourceDataTable.Clone()
        ' ImportRow copies each matching row's values and state into the new table and leaves the
        ' source table unchanged.
        For Each fila As DataRow In sourceDataTable.Select(selectFilter)
            tablaFiltradaPorSeleccion.ImportRow(fila)
        Next
        Return tablaFiltradaPorSeleccion
    End Function
    ''' <summary>
    ''' The uploads row is inserted first because its id names the remote file: id 57 gives
    ''' "57.png". nombre_fichero, without extension, is stored in that row and names the local
    ''' file: "S1" uploads S1.png from carpetita. If the SFTP step throws, the uploads row stays
    ''' and the support is not relinked. The function always returns Nothing.
    ''' </summary>
    Public Function subir_imagenes(nombre_fichero As String, id_soporte As Integer)
        ' Formatted as MySQL DATETIME text from the local clock, so the stored time is the client
        ' machine's time.
        Dim fh_upload As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim nombre As String = nombre_fichero & ".png"
        Dim carpetita As String
        ' The file name is appended to this folder directly, so the folder string must end with a
        ' separator.
        carpetita = "C:\Users\PC CASA\Documents\SOPORTES\soportes2\"

        Dim id_upload As Long
        Dim var_stream As System.IO.FileStream
        Dim queryUpdate As String

        ''' imagen
        Dim nombre_sin As String = nombre_fichero
        Dim extension As String = "png"
        Dim query As String
        Dim con = New Conexion
        If Not con.isOpen Then
            con.abrirConexion()
        End If

        ' Text values go through EscaparSql or are fixed literals, while _auth_id and fh_upload
        ' are inserted as built. The status and file-type ids are fixed by the query.
        query = "INSERT INTO uploads (" &
                    "nombre_fichero, " &
                    "extension, " &
                    "id_estado, " &
                    "id_empleado_upload, " &
                    "id_tipo_fichero, " &
                    "fh_upload" &
                 ") VALUES (" &
                     "'" & EscaparSql(nombre_sin) & "', " &
                     "'" & extension & "', " &
                     "3, " &
                     _auth_id & ", " &
                     "1 , '" &
                     fh_upload &
                "')"
        con.manipuladorDatos(query)
        ' Reads back the id of the row just inserted; that id names the remote file and is later
        ' written to the support.
        id_upload = con.ultimo_id("uploads")

        ' The host and port come from application settings, and Connect throws if the server
        ' cannot be reached.
        Dim sftpClient As New Renci.SshNet.SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
        sftpClient.Connect()

        ' After ChangeDirectory, the remote name given to UploadFile is resolved relative to this
        ' directory.
        sftpClient.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
        ' FileMode.Open requires the local file to exist, so a missing image throws here after the
        ' uploads row is already in place.
        var_stream = New System.IO.FileStream(carpetita & nombre, System.IO.FileMode.Open)
        sftpClient.BufferSize = 4096
        sftpClient.UploadFile(var_stream, id_upload & "." & extension)

        ' Links the standard support to the new upload. A support id with no matching row updates
        ' nothing and raises no error.
        queryUpdate = "UPDATE gstpr_iso_ing_soportes_standar SET id_upload = " & id_upload & " WHERE id_soporte_ingenieria = " & id_soporte

        con.manipuladorDatos(queryUpdate)

        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the header rows of a project support by name. orden = -1 picks the newest revision
    ''' through the subquery, and any other value picks that exact revision. For example, if "S-10"
    ''' has revisions 0, 1 and 2, then -1 returns the revision 2 row and 1 returns the revision 1
    ''' row.
    ''' </summary>
    Public Function GetDatosSoprteProyecto(nombre As String, orden As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If orden = -1 Then
            where = " AND s.revision_del_soporte = (SELECT MAX(ss.revision_del_soporte) FROM gstpr_iso_sop_soportes_proyecto as ss WHERE ss.nombre = '" & EscaparSql(nombre) & "')"
        Else
            where = " AND s.revision_del_soporte = " & orden
        End If
        consulta = "SELECT s.id_soporte, s.id_soporte_standart, s.id_variante, s.id_isometrico, s.id_diametro_ppal, s.id_delegacion, s.revision_del_soporte, s.id_codigo_union, s.peso 
FROM gstpr_iso_sop_soportes_proyecto as s 
WHERE s.nombre = '" & EscaparSql(nombre) & "' " & where
        Dim dataAdaptertodosDatosSoportesProyecto As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosDatosSoportesProyecto.Clear()
        dataAdaptertodosDatosSoportesProyecto.Fill(todosDatosSoportesProyecto)
        con.cerrarConexion()
        Return todosDatosSoportesProyecto
    End Function
    ''' <summary>
    ''' Gives the highest revision stored for one project support id. -1 skips the query and gives
    ''' 0. The return is an Object holding an Integer.
    ''' </summary>
    Public Function GetMaximaRevisionSoprteProyecto(id_soporte As Integer)
        If id_soporte = -1 Then
            MaximaRevision = 0
        Else
            Dim con = New Conexion
            Dim dataReader As MySqlDataReader
            Dim foto As String

            If Not con.isOpen Then
                con.abrirConexion()
            End If
            foto = "SELECT max(revision_del_soporte) AS MaximaRevision FROM gstpr_iso_sop_soportes_proyecto AS s WHERE s.id_soporte = " & id_soporte

            Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

            ' MAX over no matching rows still returns one row with a NULL value, so a support id
            ' that does not exist gives -1 through the DBNull check. For example, revisions 0, 1
            ' and 3 give 3.
            dataReader = con.consulta(foto)
            If Not dataReader.HasRows Then
                MaximaRevision = -1
                dataReader.Close()

            Else

                While dataReader.Read
                    MaximaRevision = IIf(IsDBNull(dataReader.Item("MaximaRevision")), -1, dataReader.Item("MaximaRevision"))
                End While
                dataReader.Close()
            End If
            con.cerrarConexion()
        End If
        Return MaximaRevision
    End Function
    ''' <summary>
    ''' Finds the id of one named project support at one exact revision. It has no HasRows branch,
    ''' so when nothing matches it returns the value left in IdRevisionSoporte by an earlier call.
    ''' </summary>
    Public Function GetIdRevisionSoprteProyecto(nombre As String, orden As Integer)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim foto As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        foto = "SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto AS s WHERE s.nombre = '" & EscaparSql(nombre) & "' AND s.revision_del_soporte = " & orden

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        While dataReader.Read
            IdRevisionSoporte = dataReader.Item("id_soporte")
        End While
        dataReader.Close()
        con.cerrarConexion()
        Return IdRevisionSoporte
    End Function
    ''' <summary>
    ''' Builds the manufacturing grid for a support. Both query branches return the same column
    ''' names in the same order, so one grid can show either source.
    ''' </summary>
    Public Function GetCargarDatosFabricacion(id_soporte As Integer, id_diametro_ppal As Integer, nombre As String) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        ' If either id is -1, the result is an empty table and no query runs.
        If id_soporte = -1 Or id_diametro_ppal = -1 Then
            todosdatosfabricacion.Clear()
        ElseIf GetExisteSoporteProyecto(nombre) = -1 Then
            Dim consulta As String
            consulta = "SELECT t.tipo_elemento, v.id_variable, v.nombre_variable, d.id_dimensiones, d.id_soporte, d.id_elemento as id_tipo, d.id_diametro_ppal, d.id_elemento_soporte, d.id_prontuario, 
        d.L, d.H, d.A, d.B, d.e, d.alfa, d.beta, p.peso_G_Kg_m as peso, p.definicion, e.unidades, '' as revision_del_soporte, '' as peso_pz
        FROM gstpr_iso_ing_prontuario AS p 
		LEFT JOIN gstpr_iso_ing_dimensiones_elementos_soportes AS d ON d.id_prontuario=p.id_prontuario
		LEFT JOIN gstpr_iso_ing_variables_elementos_soporte AS v ON v.id_tipo_elemento=d.id_elemento
		LEFT JOIN gstpr_iso_ing_tipos_elementos_soportes AS t ON t.id_tipo_elemento=d.id_elemento
		LEFT JOIN gstpr_iso_ing_elementos_soporte AS e ON e.id_elemento_soporte=d.id_elemento_soporte
		WHERE d.id_soporte = " & id_soporte & " AND d.id_diametro_ppal = " & id_diametro_ppal

            Dim dataAdaptertodosdatosfabricacion As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
            todosdatosfabricacion.Clear()
            dataAdaptertodosdatosfabricacion.Fill(todosdatosfabricacion)
        Else
            Dim consulta As String
            ' A saved project support reads its stored variable values, filtering on the project
            ' support id. Each stored row becomes one output row whose value sits only in the
            ' column named by its variable; for example, variable H with value 250 gives H = 250
            ' and NULL in L, A, B, e, alfa and beta. Rows are not merged per element.
            consulta = "SELECT t.tipo_elemento, s.id_variable, v.nombre_variable, d.id_dimensiones, p.id_soporte,  e.id_tipo_elemento as id_tipo, p.id_diametro_ppal, s.id_elemento as id_elemento_soporte, s.id_prontuario, 
	IF(v.nombre_variable='L', s.valor_variable, Null) as L,
	IF(v.nombre_variable='H', s.valor_variable, Null) as H,
	IF(v.nombre_variable='A', s.valor_variable, Null) as A,
	IF(v.nombre_variable='B', s.valor_variable, Null) as B,
	IF(v.nombre_variable='e', s.valor_variable, Null) as e,
	IF(v.nombre_variable='alfa', s.valor_variable, Null) as alfa,
	IF(v.nombre_variable='beta', s.valor_variable, Null) as beta,
	p.peso, pr.definicion, s.unidades, p.revision_del_soporte, s.peso as peso_pz
    FROM gstpr_iso_sop_datos_soportes_proyecto AS s
		LEFT JOIN gstpr_iso_ing_variables_elementos_soporte AS v ON v.id_variable=s.id_variable
		LEFT JOIN gstpr_iso_sop_soportes_proyecto AS p ON p.id_soporte=s.id_soporte_proyecto
		LEFT JOIN gstpr_iso_ing_elementos_soporte AS e ON e.id_elemento_soporte=s.id_elemento
		LEFT JOIN gstpr_iso_ing_tipos_elementos_soportes AS t ON t.id_tipo_elemento=e.id_tipo_elemento
		LEFT JOIN gstpr_iso_ing_prontuario AS pr ON pr.id_prontuario=s.id_prontuario
		LEFT JOIN gstpr_iso_ing_dimensiones_elementos_soportes AS d ON d.id_prontuario=s.id_prontuario AND d.id_diametro_ppal=p.id_diametro_ppal and d.id_variante=p.id_variante
		WHERE p.id_soporte = " & id_soporte

            Dim dataAdaptertodosdatosfabricacion As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
            todosdatosfabricacion.Clear()
            dataAdaptertodosdatosfabricacion.Fill(todosdatosfabricacion)
        End If
        con.cerrarConexion()
        Return todosdatosfabricacion
    End Function
    ''' <summary>
    ''' Returns the id of the newest revision of the named project support, or -1 when no row has
    ''' that name. For example, if "S-10" exists at revisions 0 and 2, the id of the revision 2 row
    ''' is returned.
    ''' </summary>
    Public Function GetExisteSoporteProyecto(nombre_soporte As String)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim foto As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        foto = "SELECT id_soporte FROM gstpr_iso_sop_soportes_proyecto WHERE nombre = '" & EscaparSql(nombre_soporte) & "' AND revision_del_soporte =(SELECT MAX(ss.revision_del_soporte) FROM gstpr_iso_sop_soportes_proyecto as ss WHERE ss.nombre = '" & EscaparSql(nombre_soporte) & "')"

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        If Not dataReader.HasRows Then
            id_soporte_proyecto = -1
            dataReader.Close()

        Else

            While dataReader.Read
                id_soporte_proyecto = IIf(IsDBNull(dataReader.Item("id_soporte")), -1, dataReader.Item("id_soporte"))
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return id_soporte_proyecto
    End Function
    ''' <summary>
    ''' Lists the non-deleted project supports of the current asunto, optionally narrowed to one
    ''' isometric. As in GetElementosSoportes, the text argument is compared to -1 numerically and
    ''' is always bound as a parameter.
    ''' </summary>
    Public Function GetSoporteProyecto(id_isometrico As String)
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        Dim where As String
        If id_isometrico = -1 Then
            where = ""
        Else
            where = " AND s.id_isometrico = @id_isometrico"
        End If
        consulta = "SELECT s.id_soporte as codigo, s.nombre as nombre FROM gstpr_iso_sop_soportes_proyecto AS s
LEFT JOIN gstpr_iso_isometricos as i ON i.id_isometrico=s.id_isometrico
WHERE i.id_asunto = " & asunto & where & " AND s.fecha_elimina IS NULL ORDER BY nombre"
        Dim dataAdaptertodosSoportesProyecto As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        dataAdaptertodosSoportesProyecto.SelectCommand.Parameters.AddWithValue("@id_isometrico", id_isometrico)
        todosSoportesProyecto.Clear()
        dataAdaptertodosSoportesProyecto.Fill(todosSoportesProyecto)
        con.cerrarConexion()
        Return todosSoportesProyecto
    End Function
    ''' <summary>
    ''' One of three lists (isometrics, modules, support types) in which each is narrowed by the
    ''' current choice in the other two, with -1 meaning no choice and the current asunto always
    ''' applied.
    ''' </summary>
    Public Function GetIsometricosPrioridad(zona As Integer, tipo_soporte As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim where_zona As String
        If zona = -1 Then
            where_zona = ""
        Else
            where_zona = " AND m.id_modulo = " & zona
        End If

        Dim where_tipo_soporte As String
        If tipo_soporte = -1 Then
            where_tipo_soporte = ""
        Else
            where_tipo_soporte = " AND ss.id_soporte = " & tipo_soporte
        End If
        Dim consulta As String
        ' The query has no DISTINCT, so an isometric appears once for each joined module and
        ' project support; for example, 2 modules and 3 supports give it 6 rows.
        consulta = "SELECT i.id_isometrico as codigo, i.cod_isometrico as nombre FROM gstpr_iso_isometricos AS i
LEFT JOIN gstpr_iso_modulo AS m ON m.id_isometrico=i.id_isometrico
LEFT JOIN gstpr_iso_sop_soportes_proyecto AS sp ON sp.id_isometrico=i.id_isometrico
LEFT JOIN gstpr_iso_ing_soportes_standar AS ss ON ss.id_soporte=sp.id_soporte_standart
WHERE id_asunto= " & asunto & where_zona & where_tipo_soporte & " ORDER BY cod_isometrico"
        Dim dataAdaptertodosIsometricosPrioridad As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosIsometricosPrioridad.Clear()
        dataAdaptertodosIsometricosPrioridad.Fill(todosIsometricosPrioridad)
        con.cerrarConexion()
        Return todosIsometricosPrioridad
    End Function
    ''' <summary>
    ''' Lists the modules (zones) of the current asunto, narrowed by isometric and support type. The
    ''' rows are sorted by isometric code, not by module name.
    ''' </summary>
    Public Function GetZonasPrioridad(isometrico As Integer, tipo_soporte As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim where_isometrico As String
        If isometrico = -1 Then
            where_isometrico = ""
        Else
            where_isometrico = " AND i.id_isometrico = " & isometrico
        End If

        Dim where_tipo_soporte As String
        If tipo_soporte = -1 Then
            where_tipo_soporte = ""
        Else
            where_tipo_soporte = " AND ss.id_soporte = " & tipo_soporte
        End If
        Dim consulta As String
        consulta = "SELECT m.id_modulo as codigo, m.modulo as nombre FROM gstpr_iso_modulo AS m
LEFT JOIN gstpr_iso_isometricos AS i ON m.id_isometrico=i.id_isometrico
LEFT JOIN gstpr_iso_sop_soportes_proyecto AS sp ON sp.id_isometrico=i.id_isometrico
LEFT JOIN gstpr_iso_ing_soportes_standar AS ss ON ss.id_soporte=sp.id_soporte_standart
WHERE id_asunto= " & asunto & where_isometrico & where_tipo_soporte & " ORDER BY cod_isometrico"
        Dim dataAdaptertodosZonasPrioridad As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosZonasPrioridad.Clear()
        dataAdaptertodosZonasPrioridad.Fill(todosZonasPrioridad)
        con.cerrarConexion()
        Return todosZonasPrioridad
    End Function
    ''' <summary>
    ''' Lists the standard support types used in the current asunto, narrowed by isometric and
    ''' module, with the same repeated rows from the joins.
    ''' </summary>
    Public Function GetTipoSoportePrioridad(isometrico As Integer, zona As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim where_isometrico As String
        If isometrico = -1 Then
            where_isometrico = ""
        Else
            where_isometrico = " AND i.id_isometrico = " & isometrico
        End If

        Dim where_zona As String
        If zona = -1 Then
            where_zona = ""
        Else
            where_zona = " AND m.id_modulo = " & zona
        End If
        Dim consulta As String
        consulta = "SELECT ss.id_soporte_ingenieria as codigo, ss.nombre_soporte as nombre FROM gstpr_iso_ing_soportes_standar AS ss
LEFT JOIN gstpr_iso_sop_soportes_proyecto AS sp ON sp.id_soporte_standart=ss.id_soporte
LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=sp.id_isometrico
LEFT JOIN gstpr_iso_modulo AS m ON m.id_isometrico=i.id_isometrico
WHERE id_asunto= " & asunto & where_isometrico & where_zona & " ORDER BY cod_isometrico"
        Dim dataAdaptertodosTipoSoportePrioridad As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosTipoSoportePrioridad.Clear()
        dataAdaptertodosTipoSoportePrioridad.Fill(todosTipoSoportePrioridad)
        con.cerrarConexion()
        Return todosTipoSoportePrioridad
    End Function
    ''' <summary>
    ''' Returns the manufacturing order of a project support, or -1 when there is none. If several
    ''' orders match, the last one read is kept.
    ''' </summary>
    Public Function GetExisteOrdenFabricacion(id_soporte As Integer)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim consulta As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        consulta = "SELECT id_orden_fabricacion_soportes FROM gstpr_iso_sop_orden_fabricacion WHERE id_soporte = " & id_soporte

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)

        dataReader = con.consulta(consulta)
        If Not dataReader.HasRows Then
            OrdenFabricacion = -1
            dataReader.Close()

        Else

            While dataReader.Read
                OrdenFabricacion = IIf(IsDBNull(dataReader.Item("id_orden_fabricacion_soportes")), -1, dataReader.Item("id_orden_fabricacion_soportes"))
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return OrdenFabricacion
    End Function
    ''' <summary>
    ''' Loads every column of one manufacturing order. The return is declared as Object but holds
    ''' the instance's DatosOrdenFabricacion table.
    ''' </summary>
    Public Function GetDatosOrdenFabricacion(id_orden As Integer)
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        consulta = "SELECT f.* 
FROM gstpr_iso_sop_orden_fabricacion AS f 
WHERE f.id_orden_fabricacion_soportes = " & id_orden
        Dim dataAdaptertodosordenfabricacion As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        DatosOrdenFabricacion.Clear()
        dataAdaptertodosordenfabricacion.Fill(DatosOrdenFabricacion)
        con.cerrarConexion()
        Return DatosOrdenFabricacion
    End Function
    ''' <summary>
    ''' Lists the orders that have not been cancelled. The order id serves as both codigo and
    ''' nombre, so the list shows the id itself.
    ''' </summary>
    Public Function GetOrdenFabricacion()
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If
        Dim consulta As String
        consulta = "SELECT f.id_orden_fabricacion_soportes as codigo, f.id_orden_fabricacion_soportes as nombre
FROM gstpr_iso_sop_orden_fabricacion AS f 
WHERE f.fecha_cancelacion_fabricacion IS NULL"
        Dim dataAdaptertodosordenfabricacion As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosOrdenFabricacion.Clear()
        dataAdaptertodosordenfabricacion.Fill(todosOrdenFabricacion)
        con.cerrarConexion()
        Return todosOrdenFabricacion
    End Function
    ''' <summary>
    ''' Maps a support element to its element type. When no row matches, it returns the value left
    ''' in tipo_elemento by an earlier call, or 0 at first.
    ''' </summary>
    Public Function GetRecuperarTipoElemento(id_elemento_soporte As Integer)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim consulta As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        consulta = "SELECT id_tipo_elemento FROM gstpr_iso_ing_elementos_soporte WHERE id_elemento_soporte = " & id_elemento_soporte

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)

        dataReader = con.consulta(consulta)
        While dataReader.Read
            tipo_elemento = dataReader.Item("id_tipo_elemento")
        End While
        dataReader.Close()
        con.cerrarConexion()

        Return tipo_elemento
    End Function
    ''' <summary>
    ''' Checks whether a standard support with this name already exists for the given class and
    ''' revision id. It returns the support's id, or -1 when there is none.
    ''' </summary>
    Public Function GetExisteSoporteIngenieria(nombre_soporte As String, clase As Integer, revision As Integer)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim foto As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        foto = "SELECT id_soporte_ingenieria FROM gstpr_iso_ing_soportes_standar WHERE nombre_soporte = '" & EscaparSql(nombre_soporte) & "' AND id_clase = " & clase & " AND 
        id_revision = " & revision

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        If Not dataReader.HasRows Then
            id_soporte_ingenieria = -1
            dataReader.Close()

        Else

            While dataReader.Read
                id_soporte_ingenieria = IIf(IsDBNull(dataReader.Item("id_soporte_ingenieria")), -1, dataReader.Item("id_soporte_ingenieria"))
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return id_soporte_ingenieria
    End Function

    ''' <summary>
    ''' Checks whether a variant with this name already exists for the given support and revision.
    ''' It returns the variant's id, or -1 when there is none.
    ''' </summary>
    Public Function GetExisteVarianteSoporteIngenieria(id_soporte As Integer, nombre As String, revision As Integer)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim foto As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        foto = "SELECT id_variante_soporte FROM gstpr_iso_ing_variante_soportes WHERE id_soporte = " & id_soporte & " AND nombre = '" & EscaparSql(nombre) & "' 
        AND id_revision = " & revision

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        If Not dataReader.HasRows Then
            id_variante_soporte_ingenieria = -1
            dataReader.Close()

        Else

            While dataReader.Read
                id_variante_soporte_ingenieria = IIf(IsDBNull(dataReader.Item("id_variante_soporte")), -1, dataReader.Item("id_variante_soporte"))
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return id_variante_soporte_ingenieria
    End Function

    ''' <summary>
    ''' Resolves a standard's revision position (orden) to the revision row's id. It returns -1 when
    ''' that standard has no revision at that position.
    ''' </summary>
    Public Function GetRevisionStandart(id_standart As Integer, orden As Integer)
        Dim con = New Conexion
        Dim dataReader As MySqlDataReader
        Dim foto As String

        If Not con.isOpen Then
            con.abrirConexion()
        End If
        foto = "SELECT id_revision_standar_ing FROM gstpr_iso_ing_revision_standar_ing WHERE id_standar = " & id_standart & " AND orden = " & orden

        Dim dataAdaptadorbusqueda2 As New MySqlConnector.MySqlDataAdapter(foto, con.conexion)

        dataReader = con.consulta(foto)
        If Not dataReader.HasRows Then
            revision_standart_ingenieria = -1
            dataReader.Close()

        Else

            While dataReader.Read
                revision_standart_ingenieria = IIf(IsDBNull(dataReader.Item("id_revision_standar_ing")), -1, dataReader.Item("id_revision_standar_ing"))
            End While
            dataReader.Close()
        End If
        con.cerrarConexion()
        Return revision_standart_ingenieria
    End Function
    ''' <summary>
    ''' Builds the rows for a new spreadsheet template for one support variant. There is one row for
    ''' each applicable diameter, each element of the variant and each variable of that element's
    ''' type. For example, 3 diameters and 2 elements with 4 variables each give 24 rows.
    ''' </summary>
    Public Function GetExcelNuevaPlantilla(id_soporte As Integer, id_variante As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If

        Dim consulta As String
        consulta = "SELECT d.id_diametro, i.diametro_pulgadas, e.id_tipo_elemento, t.tipo_elemento, v.id_variable, v.nombre_variable, e.id_elemento_soporte as elemento
FROM gstpr_iso_ing_diametros_aplicacion AS d
LEFT JOIN gstpr_iso_diametros AS i ON i.id_diametro=d.id_diametro
LEFT JOIN gstpr_iso_ing_elementos_soporte AS e ON e.id_soporte_standart=d.id_soporte AND e.id_variante=d.id_variante
LEFT JOIN gstpr_iso_ing_tipos_elementos_soportes AS t ON t.id_tipo_elemento=e.id_tipo_elemento
LEFT JOIN gstpr_iso_ing_variables_elementos_soporte AS v ON v.id_tipo_elemento=t.id_tipo_elemento
WHERE d.id_soporte = " & id_soporte & " AND d.id_variante = " & id_variante
        Dim dataAdaptertodosExcelNuevaPlantilla As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosExcelNuevaPlantilla.Clear()
        dataAdaptertodosExcelNuevaPlantilla.Fill(todosExcelNuevaPlantilla)
        con.cerrarConexion()
        Return todosExcelNuevaPlantilla
    End Function
    Public Function GetLineasFiltro(id_isometrico As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If

        Dim consulta As String
        ' Builds labels such as L100-2'-A1; the doubled quote inside the SQL literal produces one
        ' inch mark. GROUP BY gives one row per line even when the line has several isometrics,
        ' and CONCAT yields NULL when a diameter or specification is missing.
        consulta = "SELECT
concat(l.linea, '-', d.diametro_pulgadas,'''-', e.especificacion) AS nombre,
l.id_linea as codigo
FROM gstpr_iso_linea as l
INNER JOIN gstpr_iso_isometricos as i on i.id_linea=l.id_linea
LEFT JOIN gstpr_iso_diametros as d on d.id_diametro=i.id_diametro 
LEFT JOIN gstpr_iso_especificacion as e on e.id_especificacion=i.id_especificacion
where l.id_asunto= " & asunto & " GROUP BY l.id_linea ORDER BY nombre"
        Dim dataAdaptertodosLineas As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosLineas.Clear()
        dataAdaptertodosLineas.Fill(todosLineas)
        con.cerrarConexion()
        Return todosLineas
    End Function
    ''' <summary>
    ''' Lists the diameter ids that apply to one standard support and variant. These are the same
    ''' rows that GetExcelNuevaPlantilla expands into template rows.
    ''' </summary>
    Public Function GetDiametrosPlanillas(type As Integer, variante As Integer) As DataTable
        Dim con = New Conexion()
        If Not con.isOpen Then
            con.abrirConexion()
        End If

        Dim consulta As String
        consulta = "SELECT d.id_diametro FROM gstpr_iso_ing_diametros_aplicacion as d 
WHERE d.id_soporte = " & type & " AND id_variante = " & variante
        Dim dataAdaptertodosDiametrosPlanillas As New MySqlConnector.MySqlDataAdapter(consulta, con.conexion)
        todosDiametrosPlanillas.Clear()
        dataAdaptertodosDiametrosPlanillas.Fill(todosDiametrosPlanillas)
        con.cerrarConexion()
        Return todosDiametrosPlanillas
    End Function

End Class
