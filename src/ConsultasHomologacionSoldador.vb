' Reads and writes welder qualification data in MySQL: employees with their contract state and
' renewal dates, WPS and PQR procedures, qualification processes, laboratories, delegations, and
' the per-welder homologation rows. Every public method opens its own Conexion, runs one query or
' a short run of statements, closes the connection and returns a DataTable, a number or a string.
' Reads fill DataTable fields of the instance that are cleared first, so each call overwrites what
' the same field returned before. Writes stamp rows with _auth_id and Now(), and deletions are
' soft: they set fecha_eliminar, which every read of the homologation table filters on.
Imports MySqlConnector

Public Class ConsultasHomologacionSoldador 

    ''' <summary>
    ''' Stored as empleado_crear and empleado_eliminar on the rows this class writes.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto As Integer
    Public id_cliente As Integer
    Dim TodosEmpleados As New DataTable
    Dim TodosEmpleados2 As New DataTable
    Dim TodosEmpleados3 As New DataTable
    Dim TodosWPS As New DataTable
    Dim TodosDatosWPS As New DataTable
    Dim TodosPQR As New DataTable
    Dim TodosDelegaciones As New DataTable
    Dim TodosProcesoHomologacion As New DataTable
	Dim TodosLaboratorios As New DataTable
    Dim Todoswpscompatibles As New DataTable
    Dim TodosHomologacionSoldadores As New DataTable
    Dim TodosProcesoHomologacionSoldadores As New DataTable

    ''' <summary>
    ''' asunto and id_cliente arrive as strings and are converted implicitly to the Integer fields,
    ''' so a non-numeric value throws InvalidCastException here.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub

    Public Function GetEmpleados(fecha As String) As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado 
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) ORDER BY nombre"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        ' fecha is bound as a string and MySQL compares it with the date columns, so it must be in
        ' a form MySQL reads as a date, such as yyyy-MM-dd.
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        TodosEmpleados.Clear()
        adaptador.Fill(TodosEmpleados)
        c.cerrarConexion()
        Return TodosEmpleados
    End Function

    ''' <summary>
    ''' Welder list with each employee's renewal data. cod_empleado = -1 means all employees: the
    ''' subquery groups accepted, non-deleted homologations per employee and keeps the earliest
    ''' fecha_renovacion. Any other value adds a WHERE on that employee and leaves the subquery
    ''' ungrouped, so the employee appears once per accepted homologation. The LEFT JOIN keeps
    ''' welders with no accepted homologation, with NULL renewal columns.
    ''' </summary>
    Public Function GetEmpleados2(cod_empleado As Integer, fecha As String) As DataTable
        Dim filtro_empleado, agrupar_empleado, campo_renovacion As String
        If cod_empleado = -1 Then
            filtro_empleado = ""
            agrupar_empleado = "GROUP BY h.cod_empleado"
            campo_renovacion = "MIN(h.fecha_renovacion)"
        Else
            filtro_empleado = " WHERE e.cod_empleado = " & cod_empleado
            agrupar_empleado = ""
            campo_renovacion = "h.fecha_renovacion"
        End If
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' ordenar drops the first two characters of cod_soldador and casts the rest to a number,
        ' so "AB7" sorts before "AB12" rather than after it as text would. The HAVING clause needs
        ' no GROUP BY in MySQL; it drops employees without a welder code, and filtro_empleado must stay before
        ' it because WHERE has to precede HAVING.
        Dim consultaSQL As String = "SELECT 
e.cod_empleado as codigo, 
concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, 
e.cod_soldador, 
e.dni, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar,
a.fecha_renovacion,
a.procedimiento,
a.tipo_renovacion,
e.cod_soldador_BP, 
e.cod_soldador_Portugal 
FROM empleados as e 
INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL))  
LEFT JOIN (SELECT 
h.cod_empleado, 
" & campo_renovacion & " as fecha_renovacion,
hc.f_alta,
hc.f_baja,
DATE_ADD(h.fecha_renovacion,INTERVAL -180 DAY) as dif_dias,
w.procedimiento,
IF(Now() > h.fecha_renovacion, 'Externa', IF(hc.id_historico_contrato IS NOT NULL, 'Interna', 'Externa')) As tipo_renovacion
FROM gstpr_calidad_homol_homologacionesSoldadores as h
LEFT JOIN gstpr_calidad_wps as w on w.id_wps=h.id_wps
LEFT JOIN historico_contratos as hc on hc.cod_empleado=h.cod_empleado AND hc.f_alta <= DATE_ADD(h.fecha_renovacion,INTERVAL -180 DAY) AND (hc.f_baja >= DATE_ADD(h.fecha_renovacion,INTERVAL -180 DAY) OR hc.f_baja IS NULL)
WHERE h.fecha_eliminar IS NULL AND h.resultado = 1 " & agrupar_empleado & ") as a on a.cod_empleado=e.cod_empleado " & filtro_empleado & " HAVING e.cod_soldador IS NOT NULL ORDER BY ordenar"
        ' In the query above, tipo_renovacion is 'Externa' when the renewal date has already
        ' passed. Otherwise it is 'Interna' if some contract of the welder covered the day 180
        ' days before renewal, else 'Externa'. Example: a renewal still ahead, with a contract
        ' open since before that 180-day point, gives 'Interna'.
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        TodosEmpleados2.Clear()
        adaptador.Fill(TodosEmpleados2)
        c.cerrarConexion()
        Return TodosEmpleados2
    End Function

    Public Function GetEmpleados2Todos(cod_empleado As Integer, fecha As String) As DataTable
        Dim filtro_empleado, agrupar_empleado, campo_renovacion As String
        If cod_empleado = -1 Then
            filtro_empleado = ""
            agrupar_empleado = "GROUP BY h.cod_empleado"
            campo_renovacion = "MIN(h.fecha_renovacion)"
        Else
            filtro_empleado = " WHERE e.cod_empleado = " & cod_empleado
            agrupar_empleado = ""
            campo_renovacion = "h.fecha_renovacion"
        End If
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT 
DISTINCT e.cod_empleado as codigo, 
concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, 
e.cod_soldador, 
e.dni, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar,
a.fecha_renovacion,
a.procedimiento,
a.tipo_renovacion,
e.cod_soldador_BP, 
e.cod_soldador_Portugal 
FROM empleados as e 
INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND hc.f_alta = (SELECT max(x.f_alta) FROM historico_contratos as x WHERE x.cod_empleado= e.cod_empleado) 
LEFT JOIN (SELECT 
h.cod_empleado, 
" & campo_renovacion & " as fecha_renovacion,
hc.f_alta,
hc.f_baja,
DATE_ADD(h.fecha_renovacion,INTERVAL -180 DAY) as dif_dias,
w.procedimiento,
IF(Now() > h.fecha_renovacion, 'Externa', IF(hc.id_historico_contrato IS NOT NULL, 'Interna', 'Externa')) As tipo_renovacion
FROM gstpr_calidad_homol_homologacionesSoldadores as h
LEFT JOIN gstpr_calidad_wps as w on w.id_wps=h.id_wps
LEFT JOIN historico_contratos as hc on hc.cod_empleado=h.cod_empleado AND hc.f_alta <= DATE_ADD(h.fecha_renovacion,INTERVAL -180 DAY) AND (hc.f_baja >= DATE_ADD(h.fecha_renovacion,INTERVAL -180 DAY) OR hc.f_baja IS NULL)
WHERE h.fecha_eliminar IS NULL AND h.resultado = 1 " & agrupar_empleado & ") as a on a.cod_empleado=e.cod_empleado " & filtro_empleado & " HAVING e.cod_soldador IS NOT NULL ORDER BY ordenar"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        TodosEmpleados2.Clear()
        adaptador.Fill(TodosEmpleados2)
        c.cerrarConexion()
        Return TodosEmpleados2
    End Function


    ''' <summary>
    ''' Like GetEmpleados, but tied to the server clock: contracts are matched and estado_empleado
    ''' is computed against Now() instead of a parameter. nombre starts with cod_soldador, and rows
    ''' are sorted by nombre as text; ordenar is returned but not used for sorting here. CONCAT
    ''' returns NULL when any argument is NULL, so an employee without cod_soldador gets a NULL
    ''' nombre.
    ''' </summary>
    Public Function GetEmpleados3(fecha As String) As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT e.cod_empleado as codigo, concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, e.cod_soldador, e.dni, 
If(hc.f_baja IS NULL, if(hc.f_alta > Now(), 'Prevision de entrada', If(hc.f_alta < Now(),'Alta', 'Sin Histórico')),if(hc.f_baja < Now(),'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (Now() >= hc.f_alta AND (Now() <= hc.f_baja OR hc.f_baja IS NULL))  ORDER BY nombre"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosEmpleados3.Clear()
        adaptador.Fill(TodosEmpleados3)
        c.cerrarConexion()
        Return TodosEmpleados3
    End Function

    ''' <summary>
    ''' WPS procedures not soft-deleted, as nombre/codigo pairs sorted by procedure name. GetPQR,
    ''' GetProcesoHomologacion, GetLaboratorios and GetDelegaciones return the same two-column
    ''' shape.
    ''' </summary>
    Public Function GetWPS() As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT w.procedimiento AS nombre, w.id_wps as codigo FROM gstpr_calidad_wps as w WHERE w.fecha_eliminar IS NULL ORDER BY nombre"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosWPS.Clear()
        adaptador.Fill(TodosWPS)
        c.cerrarConexion()
        Return TodosWPS
    End Function

    ''' <summary>
    ''' All WPS columns plus the names of its two base materials, its union type and its union
    ''' design. Each lookup is a LEFT JOIN, so a missing reference gives NULLs instead of dropping
    ''' the WPS. A deleted or unknown id_wps gives an empty table.
    ''' </summary>
    Public Function GetConsultaWPS(id_wps As Integer) As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT w.*, p1.probeta_material as p_1, p1.material as material1, p2.probeta_material as p_2, p2.material as material2, t.nombre_tipo_union, d.diseno FROM gstpr_calidad_wps as w 
LEFT JOIN gstpr_calidad_homol_probetas as p1 on p1.id_probetas=w.n_P_y_grupo
LEFT JOIN gstpr_calidad_homol_probetas as p2 on p2.id_probetas=w.n_P_y_grupo_2 
LEFT JOIN gstpr_calidad_homol_tipounion as t on t.id_tipo_union_homologacion=w.tipounion
LEFT JOIN gstpr_calidad_homol_diseño as d on d.id_diseno_homologacion=w.disenounion
WHERE w.fecha_eliminar IS NULL AND id_wps = " & id_wps
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosDatosWPS.Clear()
        adaptador.Fill(TodosDatosWPS)
        c.cerrarConexion()
        Return TodosDatosWPS
    End Function


    ''' <summary>
    ''' PQR records not soft-deleted, sorted by name.
    ''' </summary>
    Public Function GetPQR() As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT p.pqr AS nombre, p.id_pqr as codigo FROM gstpr_calidad_homol_pqr as p WHERE p.fecha_eliminar IS NULL ORDER BY nombre"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosPQR.Clear()
        adaptador.Fill(TodosPQR)
        c.cerrarConexion()
        Return TodosPQR
    End Function

    ''' <summary>
    ''' Qualification processes not soft-deleted, sorted by name.
    ''' </summary>
    Public Function GetProcesoHomologacion() As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT p.nombre_proceso AS nombre, p.id_proceso_homologacion AS codigo FROM gstpr_calidad_homol_procesos as p WHERE p.fecha_eliminar IS NULL ORDER BY nombre"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosProcesoHomologacion.Clear()
        adaptador.Fill(TodosProcesoHomologacion)
        c.cerrarConexion()
        Return TodosProcesoHomologacion
    End Function

    ''' <summary>
    ''' Returns the process's fecha_realizacion plus 182 days, formatted as yyyy-MM-dd. If no row
    ''' matches, result is never assigned and Nothing is returned. A NULL fecha_realizacion cannot
    ''' be converted to a date, so the call throws.
    ''' </summary>
    Public Function GetFechaRenovacionProcesoHomologacion(id_proceso As Integer) As String
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim result As String
        Dim dr As MySqlDataReader
        Dim consulta As String = "SELECT p.fecha_realizacion AS fecha FROM gstpr_calidad_homol_procesos as p WHERE p.id_proceso_homologacion = " & id_proceso
        dr = c.consulta(consulta)
        While dr.Read
            ' Integer.Parse receives 182 converted implicitly to the string "182" and gives 182
            ' back.
            result = DateAdd("d", Integer.Parse(182), dr.Item("fecha")).ToString("yyyy-MM-dd")
        End While
        dr.Close()
        c.cerrarConexion()
        Return result
    End Function

	''' <summary>
	''' Every laboratory, with no soft-delete filter and no ORDER BY, so rows come back in whatever
	''' order the server returns them.
	''' </summary>
	Public Function GetLaboratorios() As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT laboratorio AS nombre, id_laboratorio AS codigo FROM gstpr_calidad_laboratorios"
		Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
		TodosLaboratorios.Clear()
		adaptador.Fill(TodosLaboratorios)
		c.cerrarConexion()
		Return TodosLaboratorios
	End Function

    ''' <summary>
    ''' Delegations with id_empresa 1, leaving out the one named '* BAJA'. The rows are not sorted.
    ''' </summary>
    Public Function GetDelegaciones() As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT d.delegacion AS nombre, d.id_delegacion AS codigo FROM delegaciones as d WHERE d.id_empresa = 1 and d.delegacion <> '* BAJA'"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosDelegaciones.Clear()
        adaptador.Fill(TodosDelegaciones)
        c.cerrarConexion()
        Return TodosDelegaciones
    End Function

    ''' <summary>
    ''' Looks up a process by its exact name, bound as a parameter, and returns its id, or -1 when
    ''' none exists. With several matches, the id of the last row read wins. Soft-deleted processes
    ''' are not filtered out.
    ''' </summary>
    Public Function ExisteProcesoHomologacion(nombre_proceso As String) As Integer
        Dim id_proceso As Integer = -1
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim dr As MySqlDataReader

        Dim Consulta As String = "SELECT id_proceso_homologacion, fecha_realizacion FROM gstpr_calidad_homol_procesos WHERE nombre_proceso = @nombre_proceso"
        Dim cmd As New MySqlCommand(Consulta, c.conexion)
        cmd.Parameters.AddWithValue("@nombre_proceso", nombre_proceso)
        dr = cmd.ExecuteReader()
        If dr.HasRows = False Then
            id_proceso = -1
            dr.Close()
        Else
            While dr.Read
                id_proceso = dr.Item("id_proceso_homologacion")
            End While
            dr.Close()
        End If

        c.cerrarConexion()
        Return id_proceso
    End Function

    ''' <summary>
    ''' Creates a process and returns its new id. -1 for laboratorio, id_wps or delegacion, and any
    ''' value of 0 or less for id_pqr, is written as NULL; other values are inserted as numbers.
    ''' Example: laboratorio -1, id_wps 5, id_pqr 0 and delegacion 2 store NULL, 5, NULL, 2.
    ''' fecha_solicitud and fecha_crear come from the server clock, and id_periodo_revision is
    ''' always 4.
    ''' </summary>
    Public Function InsertProcesoHomologacion(nombre_proceso As String, fecha_realizacion As String, laboratorio As Integer, id_wps As Integer, id_pqr As Integer, delegacion As Integer) As Integer
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultasql As String
        consultasql = "INSERT INTO gstpr_calidad_homol_procesos (nombre_proceso, fecha_solicitud, fecha_realizacion, laboratorio, id_wps, id_pqr, delegacion, empleado_crear, fecha_crear, id_periodo_revision) 
VALUES (@nombre_proceso, Now(), @fecha_realizacion, " & IIf(laboratorio = -1, "Null", laboratorio) & ", " & IIf(id_wps = -1, "Null", id_wps) & ", " & IIf(id_pqr <= 0, "Null", id_pqr) & ", 
" & IIf(delegacion = -1, "Null", delegacion) & ", @auth_id, Now(), 4)"
        Dim cmd As New MySqlCommand(consultasql, c.conexion)
        cmd.Parameters.AddWithValue("@nombre_proceso", nombre_proceso)
        cmd.Parameters.AddWithValue("@fecha_realizacion", fecha_realizacion)
        cmd.Parameters.AddWithValue("@auth_id", _auth_id)
        cmd.ExecuteNonQuery()
        Dim id As Integer
        ' Read before cerrarConexion, on the same Conexion that ran the INSERT.
        id = c.ultimo_id("gstpr_calidad_homol_procesos")
        c.cerrarConexion()
        Return id
    End Function

    ''' <summary>
    ''' Builds the command used by every statement in InsertHomologacionSoldador. An empty
    ''' observaciones, and the marker "#" for fecha_renovacion, become DBNull. CObj gives both If
    ''' branches the type Object. All three parameters are added even when the SQL does not use
    ''' them.
    ''' </summary>
    Private Function ComandoHomologacion(c As Conexion, consultasql As String, observaciones As String, fecha_renovacion As String) As MySqlCommand
        Dim cmd As New MySqlCommand(consultasql, c.conexion)
        cmd.Parameters.AddWithValue("@observaciones", If(observaciones = "", CObj(DBNull.Value), observaciones))
        cmd.Parameters.AddWithValue("@fecha_renovacion", If(fecha_renovacion = "#", CObj(DBNull.Value), fecha_renovacion))
        cmd.Parameters.AddWithValue("@auth_id", _auth_id)
        Return cmd
    End Function

    ''' <summary>
    ''' Writes one welder homologation according to accion. 1 inserts a new row, named
    ''' cod_empleado_id_wps (for example 37_5), without resultado, and returns its new id. 0 updates
    ''' fecha_renovacion, resultado and renovacion_interna on id_homologacion. 2 soft-deletes that
    ''' row and inserts a replacement carrying the new result. For 0, 2 and any other value the
    ''' passed id_homologacion is returned, and any other value runs no SQL. In both inserts,
    ''' enproceso -1 becomes NULL.
    ''' </summary>
    Public Function InsertHomologacionSoldador(accion As Integer, cod_empleado As Integer, id_wps As Integer, id_proceso_homologacion As Integer, aceptado As Integer, observaciones As String, fecha_renovacion As String, renovacion_interna As Integer, id_homologacion As Integer, enproceso As Integer) As Integer
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultasql As String
        If accion = 1 Then
            consultasql = "INSERT INTO gstpr_calidad_homol_homologacionesSoldadores (cod_empleado, id_wps, id_proceso_homologacion, observaciones, nombre, empleado_crear, fecha_crear, fecha_renovacion, 
participa_en_proceso) VALUES (" & cod_empleado & ", " & id_wps & ", " & id_proceso_homologacion & ", @observaciones, 
'" & cod_empleado & "_" & id_wps & "', @auth_id, Now(), @fecha_renovacion, " & IIf(enproceso = -1, "Null", enproceso) & ")"
            ComandoHomologacion(c, consultasql, observaciones, fecha_renovacion).ExecuteNonQuery()
            id_homologacion = c.ultimo_id("gstpr_calidad_homol_homologacionesSoldadores")
        ElseIf accion = 0 Then
            ' observaciones is not part of this UPDATE, so text passed with accion 0 is not
            ' stored.
            consultasql = "UPDATE gstpr_calidad_homol_homologacionesSoldadores SET fecha_renovacion = @fecha_renovacion, resultado = " & aceptado & ", renovacion_interna = " & renovacion_interna & " WHERE id_homologacion = " & id_homologacion
            ComandoHomologacion(c, consultasql, observaciones, fecha_renovacion).ExecuteNonQuery()
        ElseIf accion = 2 Then
            ' After both statements, readers filtering on fecha_eliminar IS NULL see only the
            ' replacement. The two statements run separately, so a failing INSERT leaves the old
            ' row already marked deleted. The replacement's new id is not read, so the old id is
            ' what gets returned.
            consultasql = "UPDATE gstpr_calidad_homol_homologacionesSoldadores SET fecha_eliminar = Now(), empleado_eliminar = @auth_id WHERE id_homologacion = " & id_homologacion
            ComandoHomologacion(c, consultasql, observaciones, fecha_renovacion).ExecuteNonQuery()
            consultasql = "INSERT INTO gstpr_calidad_homol_homologacionesSoldadores (cod_empleado, id_wps, id_proceso_homologacion, observaciones, nombre, empleado_crear, fecha_crear, fecha_renovacion, 
participa_en_proceso, resultado, renovacion_interna) VALUES (" & cod_empleado & ", " & id_wps & ", " & id_proceso_homologacion & ", @observaciones, 
'" & cod_empleado & "_" & id_wps & "', @auth_id, Now(), @fecha_renovacion, " & IIf(enproceso = -1, "Null", enproceso) & ", " & aceptado & ", " & renovacion_interna & ")"
            ComandoHomologacion(c, consultasql, observaciones, fecha_renovacion).ExecuteNonQuery()
        End If

        c.cerrarConexion()
        Return id_homologacion
    End Function

    ''' <summary>
    ''' Adds to fecha the dias of the review period linked to document type documento. The resulting
    ''' Date is converted to String implicitly, so its format follows the current culture rather
    ''' than the yyyy-MM-dd used by GetFechaRenovacionProcesoHomologacion. With several matching
    ''' rows the last one wins; with none, Nothing is returned.
    ''' </summary>
    Public Function GetFechaRenovacion(fecha As String, documento As Integer) As String
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim dr As MySqlDataReader
        Dim consulta As String = "SELECT p.dias FROM periodos_revision as p LEFT JOIN gstpr_calidad_documentacion as d on d.id_periodo_revision=p.id_periodo_revision WHERE d.id_tipo_fichero = " & documento
        dr = c.consulta(consulta)
        While dr.Read
            GetFechaRenovacion = DateAdd("d", Integer.Parse(dr.Item("dias")), fecha)
        End While
        dr.Close()
        c.cerrarConexion()
    End Function


    ''' <summary>
    ''' Returns the largest value of campo in tabla. Both names are placed into the SQL as text, so
    ''' they must be valid column and table names. On an empty table MAX gives NULL, which cannot be
    ''' converted to Integer, so the call throws.
    ''' </summary>
    Public Function maximoidtabla(tabla As String, campo As String) As Integer
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim dr As MySqlDataReader
        Dim consulta As String = "SELECT MAX(" & campo & ") as max_id FROM " & tabla
        dr = c.consulta(consulta)
        While dr.Read
            maximoidtabla = dr.Item("max_id")
        End While
        dr.Close()
        c.cerrarConexion()
    End Function


    ''' <summary>
    ''' Returns campo, as a string, from the row of tabla whose campo_id equals id_. All three names
    ''' go into the SQL as text. With several matches the last row wins; with none, Nothing is
    ''' returned.
    ''' </summary>
    Public Function Getconsultatabla(tabla As String, campo As String, campo_id As String, id_ As Integer) As String
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim dr As MySqlDataReader
        Dim consulta As String = "SELECT " & campo & " as nombre FROM " & tabla & " WHERE " & campo_id & " = " & id_
        dr = c.consulta(consulta)
        While dr.Read
            Getconsultatabla = dr.Item("nombre")
        End While
        dr.Close()
        c.cerrarConexion()
    End Function

    ''' <summary>
    ''' Finds the other WPS (any id_wps other than idwps) that share the given base materials, union
    ''' type, union design, varilla (gtaw) and electrodo (smaw). total = 1 returns them all; any
    ''' other value also requires espesor1 &gt; minespesor and espesor2 &lt; maxespesor.
    ''' </summary>
    Public Function compatibilidad_procedimientos(idwps As Integer, material1 As Integer, gtaw As String, smaw As String, tipounion As Integer, diseno As Integer, material2 As Integer, total As Integer, minespesor As Decimal, maxespesor As Decimal) As DataTable
        Dim horas As String
        If total = 1 Then
            horas = ""
        Else
            ' Decimal.ToString follows the current culture, so a decimal comma is swapped for the
            ' dot SQL expects: 2,5 becomes 2.5. HAVING without GROUP BY works here because
            ' espesor1 and espesor2 are in the select list. Both bounds are strict: a WPS whose
            ' espesor1 equals minespesor is excluded.
            horas = " HAVING w.espesor1 > " & minespesor.ToString.Replace(",", ".") & " AND w.espesor2 < " & maxespesor.ToString.Replace(",", ".")
        End If
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT w.procedimiento AS nombre, w.id_wps as codigo, w.espesor1, w.espesor2 FROM gstpr_calidad_wps as w WHERE w.fecha_eliminar IS NULL AND w.id_wps <> " & idwps & " AND w.n_P_y_grupo = " & material1 & " 
AND w.varilla = @gtaw AND w.electrodo = @smaw AND w.tipounion = " & tipounion & " AND w.disenounion = " & diseno &
        " AND w.n_P_y_grupo_2 = " & material2 & horas & " ORDER BY nombre"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@gtaw", gtaw)
        adaptador.SelectCommand.Parameters.AddWithValue("@smaw", smaw)
        Todoswpscompatibles.Clear()
        adaptador.Fill(Todoswpscompatibles)
        c.cerrarConexion()
        Return Todoswpscompatibles
    End Function


    Public Function GetExisteHomologacionSoldadores(cod_empleado As Integer, proceso As Integer) As String
        GetExisteHomologacionSoldadores = "0"
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT h.id_homologacion, h.cod_empleado, p.id_wps, p.id_proceso_homologacion
FROM gstpr_calidad_homol_homologacionesSoldadores as h 
LEFT JOIN gstpr_calidad_homol_procesos as p on p.id_proceso_homologacion = h.id_proceso_homologacion
WHERE h.id_proceso_homologacion = " & proceso & " AND h.cod_empleado = " & cod_empleado & " AND h.fecha_eliminar IS NULL"
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosHomologacionSoldadores.Clear()
        adaptador.Fill(TodosHomologacionSoldadores)
        c.cerrarConexion()
        If TodosHomologacionSoldadores.Rows.Count <> 0 Then
            For Each fila In TodosHomologacionSoldadores.Rows
                GetExisteHomologacionSoldadores = TodosHomologacionSoldadores.Rows.Count & "_" & fila("id_homologacion") & "_" & fila("cod_empleado") & "_" & fila("id_wps") & "_" & fila("id_proceso_homologacion")
            Next
        End If
    End Function

    Public Function GetHomologacionSoldadores(cod_empleado As Integer, fecha As String) As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT h.id_homologacion, h.cod_empleado, h.id_wps, h.resultado, concat(e.apellidos, ', ', e.nombre) AS nombre, e.cod_soldador, e.dni, w.procedimiento, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado 
FROM gstpr_calidad_homol_homologacionesSoldadores as h 
LEFT JOIN empleados as e on e.cod_empleado=h.cod_empleado
LEFT JOIN gstpr_calidad_wps as w on w.id_wps=h.id_wps
INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL))
WHERE h.fecha_eliminar IS NULL AND h.resultado = 1 AND h.cod_empleado = " & cod_empleado
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        TodosHomologacionSoldadores.Clear()
        adaptador.Fill(TodosHomologacionSoldadores)
        c.cerrarConexion()
        Return TodosHomologacionSoldadores
    End Function

    ''' <summary>
    ''' Every non-deleted homologation row of the process, with a Resultado label. It is 'No
    ''' realizado' while the process date is still ahead. After that it is 'No Presentado' when
    ''' resultado is NULL, 'Aceptado' for 1 and 'No Aceptado' for any other value. Example: a
    ''' process dated in the past with resultado 0 gives 'No Aceptado'.
    ''' </summary>
    Public Function FiltrarConvocadosProcesoHomologacion(id_proceso As Integer) As DataTable
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Dim consultaSQL As String = "SELECT e.cod_empleado as codigo, concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, e.cod_soldador, e.dni, h.id_homologacion, 
IF(p.fecha_realizacion > Now(),'No realizado', IF(ISNULL(h.resultado), 'No Presentado', IF(h.resultado = 1, 'Aceptado', 'No Aceptado'))) as Resultado
FROM gstpr_calidad_homol_homologacionesSoldadores as h 
LEFT JOIN empleados as e on e.cod_empleado = h.cod_empleado 
LEFT JOIN gstpr_calidad_homol_procesos as p on p.id_proceso_homologacion = h.id_proceso_homologacion 
WHERE h.fecha_eliminar IS NULL AND h.id_proceso_homologacion = " & id_proceso
        Dim adaptador As New MySqlDataAdapter(consultaSQL, c.conexion)
        TodosProcesoHomologacionSoldadores.Clear()
        adaptador.Fill(TodosProcesoHomologacionSoldadores)
        c.cerrarConexion()
        Return TodosProcesoHomologacionSoldadores
    End Function

End Class
