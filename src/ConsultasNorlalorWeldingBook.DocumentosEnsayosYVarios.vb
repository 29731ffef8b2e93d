' Reads document, test-result, union, project and menu data from MySQL. Nearly every function
' opens a Conexion, runs one query, clears and refills a DataTable field of the class, closes the
' connection and returns that field, so a table handed out earlier changes when the same function
' runs again. consulta_completa_isometrico depends on consulta_produccion_isometrico,
' consulta_remesa_isometrico and consulta_informe_isometrico running first: each stores its SQL
' text in a text field that the full union query embeds as a CTE. ParametrosLista turns a
' comma-separated string into numbered parameters for the IN lists of uniones_anuladas and
' GetCaracteristicas.
Imports MySqlConnector

Partial Public Class ConsultasNorlalorWeldingBook

    ''' <summary>
    ''' tabla is matched against id_tabla_documentacion as a bound parameter, so its text goes into
    ''' the query as a value, not as SQL.
    ''' </summary>
    Function DatosDocumentacion(tabla As String) As DataTable
        'Funcion que nos devuelve todos los datos de la tabla gstpr_calidad_documentacion
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT * FROM gstpr_calidad_documentacion WHERE id_tabla_documentacion = @tabla"

        Dim da As New MySqlDataAdapter(sql, conn.conexion)
        da.SelectCommand.Parameters.AddWithValue("@tabla", tabla)
        DatosTablaDocumentos.Clear()
        da.Fill(DatosTablaDocumentos)

        conn.cerrarConexion()

        Return DatosTablaDocumentos
    End Function

    ''' <summary>
    ''' Returns the id_gestor_documentacion (resultado 0) or id_upload (any other resultado) of the
    ''' matching live row, or -1 when none matches. With several matches the last row read wins.
    ''' </summary>
    Function ExisteDocumentoEnGestor(id_tabla As Integer, id_documento As Integer, hashdoc As String, resultado As Integer) As Integer
        'Devuelve el numero de registros que tengan un documento especifico.
        Dim ExisteDoc As Integer
        Dim sql As String
        Dim columna As String

        ' A hash of "#" switches the lookup to table and element ids. For example, id_tabla 5 and
        ' id_documento 3 give "id_tabla = 5 AND id_elemento_general = 3". Any other hashdoc is
        ' matched against hash_doc.
        If hashdoc = "#" Then
            sql = " id_tabla = " & id_tabla & " AND id_elemento_general = " & id_documento
        Else
            sql = " hash_doc = @hashdoc"
        End If

        If resultado = 0 Then
            columna = "id_gestor_documentacion"
        Else
            columna = "id_upload"
        End If
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim consulta As MySqlDataReader

        Dim sqlc As String = "SELECT " & columna &
                " FROM gstpr_gestor_documental WHERE fecha_eliminar IS NULL AND " & sql
        Dim cmd As New MySqlCommand(sqlc, conn.conexion)
        ' The parameter is added in both cases. In the "#" case the text has no @hashdoc, so the
        ' value is simply not used.
        cmd.Parameters.AddWithValue("@hashdoc", hashdoc)
        consulta = cmd.ExecuteReader()
        If consulta.HasRows = False Then
            ExisteDoc = -1
            consulta.Close()
        Else
            While consulta.Read
                ExisteDoc = CInt(consulta(columna))
            End While
            consulta.Close()
        End If
        conn.cerrarConexion()
        Return ExisteDoc
    End Function

    ''' <summary>
    ''' Works in two steps. It first reads, for one document manager row, the target table, the row
    ''' id and, through gstpr_calidad_documentacion, the names of the name column and the id column.
    ''' It then reads that name column from that table. It returns Nothing when the row is missing
    ''' or any of the three names is null or empty.
    ''' </summary>
    Public Function IdentificarRegistroporHash(id_gestor_documental As Integer) As String
        'Funcion que devuelve el valor del registro que tiene ese id_tabla y id_elemento_general
        Dim consulta As MySqlDataReader
        Dim dato As String
        Dim tabla As String
        Dim campo_nombre As String
        Dim campo_id As String
        Dim id_tabla As Integer


        Dim conn As New Conexion
        Try
            If conn.isOpen <> True Then conn.abrirConexion()

            Dim sql As String = "SELECT g.tabla, g.id_tabla, c.campo_nombre, c.campo_id FROM gstpr_gestor_documental as g LEFT JOIN gstpr_calidad_documentacion as c on c.id_tabla_documentacion = g.id_elemento_general " & vbCrLf &
                                    "WHERE g.id_gestor_documentacion = " & id_gestor_documental

            consulta = conn.consulta(sql)
            ' With several rows the last one read supplies all four values.
            While consulta.Read
                tabla = If(IsDBNull(consulta("tabla")), Nothing, CStr(consulta("tabla")))
                campo_nombre = If(IsDBNull(consulta("campo_nombre")), Nothing, CStr(consulta("campo_nombre")))
                campo_id = If(IsDBNull(consulta("campo_id")), Nothing, CStr(consulta("campo_id")))
                id_tabla = consulta("id_tabla")

            End While
            consulta.Close()
            ' This early Return still runs the Finally block below, so the reader and the
            ' connection are closed on this path too.
            If String.IsNullOrEmpty(tabla) OrElse String.IsNullOrEmpty(campo_nombre) OrElse String.IsNullOrEmpty(campo_id) Then Return dato

            ' Table and column names come from stored data, so this second query is shaped at run
            ' time by the rows read above.
            sql = "SELECT " & campo_nombre & " FROM " & tabla & " WHERE " & campo_id & " = " & id_tabla

            consulta = conn.consulta(sql)

            While consulta.Read
                ' Double quotes in the value become spaces before it is returned.
                dato = consulta(campo_nombre).ToString.Replace("""", " ")
            End While
            consulta.Close()

        Finally
            ' Closes the reader only if an exception left it open. On the normal path it was
            ' already closed above.
            If consulta IsNot Nothing AndAlso Not consulta.IsClosed Then consulta.Close()
            conn.cerrarConexion()
        End Try
        Return dato
    End Function


    ''' <summary>
    ''' Returns the non-deleted results for one union and test type whose liberado is not 1. Rows
    ''' with a NULL liberado are not returned either, because NULL &lt;&gt; 1 is not true in SQL.
    ''' </summary>
    Function ExisteRechazo(id_tipo_ensayo As Integer, id_union As Integer) As DataTable
        'Funcion que devuelve el Rechazo no Liberado de un tipo de ensayo y por linea
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()


        Dim sql As String = "SELECT r.*, i.informe, e.nombre_ensayo FROM gstpr_calidad_resultados_ensayos AS r" & vbCrLf &
                            "LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=r.id_informe" & vbCrLf &
                            "LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON e.id_ensayo=r.id_ensayo" & vbCrLf &
                            "WHERE r.fecha_eliminar IS NULL AND r.id_union = " & id_union & " AND r.id_ensayo = " & id_tipo_ensayo & " AND r.liberado <> 1"

        Dim da As New MySqlDataAdapter(sql, conn.conexion)
        existe_Rechazo.Clear()
        da.Fill(existe_Rechazo)

        conn.cerrarConexion()

        Return existe_Rechazo
    End Function

    ''' <summary>
    ''' Counterpart of ExisteRechazo: only results with liberado = 1, with the report name, test
    ''' name, plates and remittance line.
    ''' </summary>
    Function DatosInformeporUnion(id_tipo_ensayo As Integer, id_union As Integer) As DataTable
        'Funcion que devuelve los resultados liberados de un tipo de ensayo y por union
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()


        Dim sql As String = "SELECT r.id_resultado_ensayo, r.liberado, i.informe, e.nombre_ensayo, r.placas, r.id_linea_remesa, " & vbCrLf &
                            "r.id_revision_realizacion FROM gstpr_calidad_resultados_ensayos AS r" & vbCrLf &
                            "LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=r.id_informe" & vbCrLf &
                            "LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON e.id_ensayo=r.id_ensayo" & vbCrLf &
                            "WHERE r.fecha_eliminar IS NULL AND r.id_union = " & id_union & " AND r.id_ensayo = " & id_tipo_ensayo & " AND r.liberado = 1"

        Dim da As New MySqlDataAdapter(sql, conn.conexion)
        Dato_informe_por_union.Clear()
        da.Fill(Dato_informe_por_union)

        conn.cerrarConexion()

        Return Dato_informe_por_union
    End Function

    ''' <summary>
    ''' Returns the plate count for a union. Union types 6 and 15 always count as 1. Other types
    ''' take placas from the union's diameter row. With no union row the result stays 0.
    ''' </summary>
    Function numero_placas(id_union As Integer) As Integer
        Dim placas As Integer
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT d.placas, u.id_tipo_union FROM gstpr_iso_union as u LEFT JOIN gstpr_iso_diametros as d on d.id_diametro=u.id_diametro WHERE u.id_union = " & id_union
        Dim consulta As MySqlDataReader
        consulta = conn.consulta(sql)
        While consulta.Read
            ' Or evaluates both comparisons. The value is read from the reader twice, but that
            ' does not change the result.
            If consulta("id_tipo_union") = 6 Or consulta("id_tipo_union") = 15 Then
                placas = 1
            Else
                placas = consulta("placas")
            End If
        End While
        consulta.Close()
        conn.cerrarConexion()
        Return placas
    End Function

    ''' <summary>
    ''' Returns 0 both when the union does not exist and when its id_cod_repeticion is NULL, so
    ''' callers cannot tell these two cases apart.
    ''' </summary>
    Function GetCodigoRepeticion(id_union As Integer) As Integer
        Dim cod_repeticion As Integer
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT u.id_cod_repeticion FROM gstpr_iso_union as u WHERE u.id_union = " & id_union

        Dim consulta As MySqlDataReader
        consulta = conn.consulta(sql)

        If consulta.HasRows = False Then
            cod_repeticion = 0
            consulta.Close()
        Else
            While consulta.Read
                If (IsDBNull(consulta("id_cod_repeticion"))) Then
                    cod_repeticion = 0
                Else
                    cod_repeticion = consulta("id_cod_repeticion")
                End If
            End While
            consulta.Close()
        End If

        conn.cerrarConexion()
        Return cod_repeticion
    End Function

    ''' <summary>
    ''' Picks which projects the current user (_auth_id) may see, using the delegacion level stored
    ''' in gstpr_permisos_asunto. With several permission rows the last level read wins. With none
    ''' the level is 0.
    ''' </summary>
    Function asuntosvisiblesporusuario() As DataTable
        'Funcion que devuelve los asuntos visibles para el usuario
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim consultaNivel = "SELECT delegacion as nivel FROM gstpr_permisos_asunto WHERE usuario = @auth_id"
        Dim consulta As MySqlDataReader

        Dim nivel As Integer = 0

        Dim cmdNivel As New MySqlCommand(consultaNivel, conn.conexion)
        cmdNivel.Parameters.AddWithValue("@auth_id", _auth_id)
        consulta = cmdNivel.ExecuteReader()

        While consulta.Read
            nivel = consulta("nivel")
        End While
        consulta.Close()

        Dim sql As String
        ' Level 0 lists only the projects granted to the user one by one. Level 1 lists every
        ' project whose delegation the user belongs to. Level 2 lists all projects.
        If nivel = 0 Then
            ' The LEFT JOIN to contracts returns a project once per contract row, so a project
            ' with two contract rows appears twice.
            sql = "SELECT a.asunto AS nombre, a.id_asunto AS codigo, c.id_cliente, c.obra_generica FROM asuntos as a" & vbCrLf &
                    "LEFT JOIN gstpr_prod_contrato_cliente as c on c.id_asunto=a.id_asunto" & vbCrLf &
                    "WHERE a.id_asunto IN (SELECT asunto FROM gstpr_permisos_asunto WHERE usuario = @auth_id)"
        ElseIf nivel = 1 Then
            sql = "SELECT a.asunto AS nombre, a.id_asunto AS codigo, c.id_cliente, c.obra_generica FROM asuntos as a" & vbCrLf &
                    "LEFT JOIN gstpr_prod_contrato_cliente as c on c.id_asunto=a.id_asunto WHERE id_delegacion_libro_asuntos IN (SELECT id_delegacion FROM relacion_empleado_delegacion WHERE cod_empleado = @auth_id)"
        ElseIf nivel = 2 Then
            sql = "SELECT a.asunto AS nombre, a.id_asunto AS codigo, c.id_cliente, c.obra_generica FROM asuntos as a" & vbCrLf &
                    "LEFT JOIN gstpr_prod_contrato_cliente as c on c.id_asunto=a.id_asunto"
        End If

        Dim da As New MySqlDataAdapter(sql, conn.conexion)
        ' The parameter is added for every level. The level 2 text has no @auth_id, so there it
        ' has no effect.
        da.SelectCommand.Parameters.AddWithValue("@auth_id", _auth_id)
        asuntosvisibles.Clear()
        da.Fill(asuntosvisibles)

        conn.cerrarConexion()

        Return asuntosvisibles
    End Function


    ''' <summary>
    ''' Sums equivalent inches over the non-deleted unions of one isometric (elemento 0) or one
    ''' spool (elemento 1). tipo_pulgadas 0 adds each union's diameter_centesimal rounded to two
    ''' decimals. tipo_pulgadas 1 adds the stored pulgadas_equivalentes. For example, unions of 2.0,
    ''' 4.5 and 6.0 give 12.5, returned as text.
    ''' </summary>
    Public Function CalculoPulgEquivalentes(elemento As Integer, id_isometrico As Integer, id_spool As Integer, tipo_pulgadas As Integer) As String
        Dim pulg_equivalentes As String
        Dim rel_elemento As String
        Dim texto_pulg_equivalentes As String
        Dim textojoin As String
        Select Case elemento
            Case 0
                rel_elemento = "u.id_isometrico = " & id_isometrico
            Case 1
                rel_elemento = "u.spool = " & id_spool
        End Select
        Select Case tipo_pulgadas
            Case 0
                texto_pulg_equivalentes = "ROUND(d.diametro_centesimal, 2)"
                ' The diameter join is needed only for tipo 0. For tipo 1 textojoin is empty and
                ' the union's own column is summed.
                textojoin = " LEFT JOIN gstpr_iso_diametros as d on d.id_diametro=u.id_diametro "
            Case 1
                texto_pulg_equivalentes = "u.pulgadas_equivalentes"
                textojoin = ""
        End Select
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT SUM(" & texto_pulg_equivalentes & ") as total FROM gstpr_iso_union as u " & vbCrLf &
            textojoin & vbCrLf &
            "WHERE u.fecha_eliminar IS NULL AND " & rel_elemento
        Dim consulta As MySqlDataReader
        consulta = conn.consulta(sql)

        ' SUM over no matching unions yields one row holding NULL rather than no row, so the
        ' IsDBNull branch below is what normally turns an empty selection into 0.
        If consulta.HasRows = False Then
            pulg_equivalentes = 0
            consulta.Close()
        Else
            While consulta.Read
                If (IsDBNull(consulta("total"))) Then
                    pulg_equivalentes = 0
                Else
                    pulg_equivalentes = consulta("total")
                End If
            End While
            consulta.Close()
        End If

        conn.cerrarConexion()
        Return pulg_equivalentes

    End Function

    Function uniones_anuladas(uniones As String) As ArrayList
        Dim tabla As New DataTable
        Dim ids_anulados_union As New ArrayList
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()


        Dim cmd As New MySqlCommand()
        ' The parameters must be added to cmd before the adapter is built on it, which is why the
        ' command is created empty and filled in afterwards.
        Dim lista As String = ParametrosLista(cmd, "union", uniones)
        Dim sql As String = "SELECT u.id_union FROM gstpr_iso_union as u WHERE u.fecha_anular IS NOT NULL AND u.fecha_eliminar IS NULL AND u.id_union IN (" & lista & ")"
        cmd.CommandText = sql
        cmd.Connection = conn.conexion

        Dim da As New MySqlDataAdapter(cmd)

        tabla.Clear()
        da.Fill(tabla)

        conn.cerrarConexion()

        For Each r In tabla.Rows
            ids_anulados_union.Add(r("id_union"))
        Next
        Return ids_anulados_union
    End Function

    ''' <summary>
    ''' Reads the delegation of the project held in the class field asunto. It returns 0 when the
    ''' project is missing or has no delegation.
    ''' </summary>
    Function GetDelegacionAsunto() As Integer
        Dim delegacion As Integer
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT a.id_delegacion_libro_asuntos FROM asuntos as a WHERE a.id_asunto = " & asunto


        Dim consulta As MySqlDataReader
        consulta = conn.consulta(sql)

        If consulta.HasRows = False Then
            delegacion = 0
            consulta.Close()
        Else
            While consulta.Read
                If (IsDBNull(consulta("id_delegacion_libro_asuntos"))) Then
                    delegacion = 0
                Else
                    delegacion = consulta("id_delegacion_libro_asuntos")
                End If
            End While
            consulta.Close()
        End If

        conn.cerrarConexion()
        Return delegacion
    End Function


    ''' <summary>
    ''' Builds and runs the full per-union grid for one isometric or circuit. It returns the columns
    ''' listed in col_visibles, which use the rsm alias the way GetColVisibles produces them.
    ''' </summary>
    Function consulta_completa_isometrico(id_isometrico As Integer, id_circuito As Integer, col_visibles As String) As DataTable
        Dim campo_seleccion As String
        Dim valor_seleccion As Integer

        ' The isometric takes precedence. The circuit is used only when id_isometrico is -1. When
        ' both are -1 the filter falls back to id_isometrico = -1.
        If id_isometrico <> -1 Then
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = id_isometrico
        ElseIf id_circuito <> -1 Then
            campo_seleccion = "u.id_circuito"
            valor_seleccion = id_circuito
        Else
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = -1
        End If

        ' The final joins read the CTEs informes, remesa and produccion, which are defined only in
        ' sqlFinal. Their renamed keys id_union_nfr, id_union_rms and id_union_prd keep them apart
        ' from u.id_union. GROUP BY u.id_union reduces the rows multiplied by these joins and by
        ' revisions to one per union.
        Dim sql = " SELECT" & vbCrLf &
            "u.id_union," & vbCrLf &
            "CONCAT(u.cod_union, if(crp.cod_repeticion IS NULL, '', crp.cod_repeticion)) as cod_union," & vbCrLf &
            "iso.cod_isometrico," & vbCrLf &
            "rv.revision," & vbCrLf &
            "s.`schedule`," & vbCrLf &
            "rt.rating," & vbCrLf &
            "sp.spool," & vbCrLf &
            "sy.system," & vbCrLf &
            "c.numero_circuito," & vbCrLf &
            "mt.material," & vbCrLf &
            "d.diametro_pulgadas," & vbCrLf &
            "d.diametro_centesimal," & vbCrLf &
            "tu.tipo_union," & vbCrLf &
            "z.zona_trabajo," & vbCrLf &
            "u.id_isometrico," & vbCrLf &
            "u.id_diametro," & vbCrLf &
            "u.id_tipo_union," & vbCrLf &
            "u.id_zona_trabajo," & vbCrLf &
            "u.id_schedule," & vbCrLf &
            "u.id_rating," & vbCrLf &
            "u.id_material," & vbCrLf &
            "u.spool as id_spool," & vbCrLf &
            "u.id_circuito," & vbCrLf &
            "u.Pieza1," & vbCrLf &
            "u.Pieza2," & vbCrLf &
            "u.tie_in," & vbCrLf &
            "u.pulgadas_equivalentes," & vbCrLf &
            "u.observaciones," & vbCrLf &
            "u.id_cod_repeticion," & vbCrLf &
            "u.id_union_critica," & vbCrLf &
            "u.id_tipo_conexion," & vbCrLf &
            "IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0," &
            "CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), " &
            "u.cod_union)))  as orden1," & vbCrLf &
            "r.*," & vbCrLf &
            "i.*," & vbCrLf &
            "p.*" & vbCrLf &
            "FROM" & vbCrLf &
            "gstpr_iso_union AS u" & vbCrLf &
            "LEFT JOIN gstpr_iso_isometricos AS iso ON iso.id_isometrico = u.id_isometrico AND iso.fecha_eliminar IS NULL" & vbCrLf &
            "LEFT JOIN gstpr_iso_revision AS rv ON rv.id_isometrico = iso.id_isometrico" & vbCrLf &
            "LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule = u.id_schedule" & vbCrLf &
            "LEFT JOIN gstpr_iso_rating AS rt ON rt.id_rating = u.id_rating" & vbCrLf &
            "LEFT JOIN gstpr_iso_spool AS sp ON sp.id_spool = u.spool" & vbCrLf &
            "LEFT JOIN gstpr_iso_system AS sy ON sy.id_system = iso.id_system" & vbCrLf &
            "LEFT JOIN gstpr_calidad_circuitos AS c ON c.id_circuito = u.id_circuito" & vbCrLf &
            "LEFT JOIN gstpr_iso_material AS mt ON mt.id_material = u.id_material" & vbCrLf &
            "LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro = iso.id_diametro" & vbCrLf &
            "LEFT JOIN gstpr_iso_tipo_union AS tu ON tu.id_tipo_union = u.id_tipo_union" & vbCrLf &
            "LEFT JOIN gstpr_iso_zonas_trabajo AS z ON z.id_zona_trabajo = u.id_zona_trabajo" & vbCrLf &
            "LEFT JOIN gstpr_iso_codigo_repeticion AS crp ON crp.id_cod_repeticion = u.id_cod_repeticion " & vbCrLf &
            "LEFT JOIN (SELECT i.* FROM informes AS i) AS i ON i.id_union_nfr=u.id_union " & vbCrLf &
            "LEFT JOIN (SELECT r.* FROM remesa as r) AS r ON r.id_union_rms=u.id_union " & vbCrLf &
            "LEFT JOIN (SELECT p.* FROM produccion as p) AS p ON p.id_union_prd=u.id_union " & vbCrLf &
            "WHERE " & campo_seleccion & " = @variable AND u.fecha_eliminar IS NULL" & vbCrLf &
            "GROUP BY u.id_union" & vbCrLf &
            "ORDER BY CAST(orden1 as INT)ASC, u.id_union DESC"

        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        ' The text fields are cleared and then refilled by the three calls below. These calls also
        ' run their own queries and refill their own tables before the combined query is built.
        textoconsultaproduccion = ""
        textoconsultaremesa = ""
        textoconsultainforme = ""

        consulta_produccion_isometrico(id_isometrico, id_circuito)
        consulta_remesa_isometrico(id_isometrico, id_circuito)
        consulta_informe_isometrico(id_isometrico, id_circuito)

        ' @variable is set in the same command text as the SELECT, so the embedded CTE bodies,
        ' which all filter on @variable, see the chosen isometric or circuit id.
        Dim sqlFinal As String = "SET @variable := " & valor_seleccion & "; " &
            "SELECT " & col_visibles & " FROM ( " &
            "WITH informes as (" & textoconsultainforme & "), " &
            "remesa AS (" & textoconsultaremesa & "), " &
            "produccion as (" & textoconsultaproduccion & ") " &
            sql & ") as rsm;"

        Dim da As New MySqlDataAdapter(sqlFinal, conn.conexion)
        todosconsultadatosunion.Clear()
        da.Fill(todosconsultadatosunion)
        conn.cerrarConexion()

        Return todosconsultadatosunion
    End Function

    ''' <summary>
    ''' Returns the non-deleted production rows of the unions of one isometric or circuit, with the
    ''' names of the fitters, welder codes, WPS and heat numbers. It also stores the bare SELECT in
    ''' textoconsultaproduccion for consulta_completa_isometrico.
    ''' </summary>
    Function consulta_produccion_isometrico(id_isometrico As Integer, id_circuito As Integer) As DataTable
        Dim campo_seleccion As String
        Dim valor_seleccion As Integer

        ' Same selection rule as consulta_completa_isometrico: the isometric first, then the
        ' circuit, and id_isometrico = -1 when both are -1.
        If id_isometrico <> -1 Then
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = id_isometrico
        ElseIf id_circuito <> -1 Then
            campo_seleccion = "u.id_circuito"
            valor_seleccion = id_circuito
        Else
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = -1
        End If


        Dim conn As New Conexion
        ' Window w covers all production rows of one union. total_armados counts the rows with
        ' armado1 set and total_soldados the rows with soldado1 set, and both counts repeat on
        ' every row of that union.
        Dim sql As String = "SELECT" & vbCrLf &
            "p.id_union as id_union_prd," & vbCrLf &
            "p.armado1," & vbCrLf &
            "p.armado2," & vbCrLf &
            "p.fecha_armado," & vbCrLf &
            "p.soldado1," & vbCrLf &
            "p.soldado2," & vbCrLf &
            "p.fecha_soldado," & vbCrLf &
            "p.material_aporte," & vbCrLf &
            "p.id_wps," & vbCrLf &
            "p.id_colada1," & vbCrLf &
            "p.id_colada2," & vbCrLf &
            "p.orden_fabricacion," & vbCrLf &
            "p.fabricado," & vbCrLf &
            "p.fecha_fabricado," & vbCrLf &
            "e_a1.nombre_completo as tubero1," & vbCrLf &
            "e_a2.nombre_completo as tubero2," & vbCrLf &
            "e_s1.cod_soldador as cod_soldador1," & vbCrLf &
            "e_s2.cod_soldador as cod_soldador2," & vbCrLf &
            "e_s1.cod_soldador_BP as cod_soldador_BP1," & vbCrLf &
            "e_s2.cod_soldador_BP as cod_soldador_BP2," & vbCrLf &
            "e_s1.cod_soldador_Portugal as cod_soldador_PT1," & vbCrLf &
            "e_s2.cod_soldador_Portugal as cod_soldador_PT2," & vbCrLf &
            "wps.procedimiento," & vbCrLf &
            "c1.colada as colada_mat1," & vbCrLf &
            "c2.colada as colada_mat2," & vbCrLf &
            "ca.colada as colada_mat_aporte," & vbCrLf &
            "COUNT(p.armado1) OVER w as total_armados," & vbCrLf &
            "COUNT(p.soldado1) OVER w as total_soldados" & vbCrLf &
            "FROM gstpr_iso_produccion as p" & vbCrLf &
            "LEFT JOIN gstpr_iso_union as u on u.id_union=p.id_union" & vbCrLf &
            "LEFT JOIN empleados as e_a1 on e_a1.cod_empleado=p.armado1" & vbCrLf &
            "LEFT JOIN empleados as e_a2 on e_a2.cod_empleado=p.armado2" & vbCrLf &
            "LEFT JOIN empleados as e_s1 on e_s1.cod_empleado=p.soldado1" & vbCrLf &
            "LEFT JOIN empleados as e_s2 on e_s2.cod_empleado=p.soldado2" & vbCrLf &
            "LEFT JOIN gstpr_calidad_wps as wps on wps.id_wps=p.id_wps" & vbCrLf &
            "LEFT JOIN gstpr_calidad_coladas as c1 on c1.id_colada=p.id_colada1" & vbCrLf &
            "LEFT JOIN gstpr_calidad_coladas as c2 on c2.id_colada=p.id_colada2" & vbCrLf &
            "LEFT JOIN gstpr_calidad_coladas as ca on ca.id_colada=p.material_aporte" & vbCrLf &
            "LEFT JOIN gstpr_prod_list_ordenfabricacion as of on of.id_orden_fabricacion=p.orden_fabricacion" & vbCrLf &
            "WHERE p.fecha_eliminar IS NULL AND " & campo_seleccion & " = @variable AND u.fecha_eliminar IS NULL" & vbCrLf &
            "window w as (PARTITION BY p.id_union) ORDER BY u.id_isometrico"

        ' The text is stored without the SET and without the trailing semicolon so it can go
        ' straight inside a CTE.
        textoconsultaproduccion = sql
        Dim sqlFinal As String = "SET @variable := " & valor_seleccion & "; " & sql & ";"


        If conn.isOpen <> True Then conn.abrirConexion()

        Dim da As New MySqlDataAdapter(sqlFinal, conn.conexion)
        todosconsultaproduccion.Clear()
        da.Fill(todosconsultaproduccion)

        conn.cerrarConexion()

        Return todosconsultaproduccion
    End Function

    ''' <summary>
    ''' Returns the test requests of the unions of one isometric or circuit, with remittance name,
    ''' laboratory and dates. It stores the bare SELECT in textoconsultaremesa.
    ''' </summary>
    Function consulta_remesa_isometrico(id_isometrico As Integer, id_circuito As Integer) As DataTable
        Dim campo_seleccion As String
        Dim valor_seleccion As Integer
        Dim sqlFinal As String

        If id_isometrico <> -1 Then
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = id_isometrico
        ElseIf id_circuito <> -1 Then
            campo_seleccion = "u.id_circuito"
            valor_seleccion = id_circuito
        Else
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = -1
        End If

        Dim conn As New Conexion
        ' Rows are grouped per union and test type before window w is applied. end_marcados
        ' therefore counts the test types of the union, and end_realizados counts those whose kept
        ' row has realizado set. For example, types 1 and 2 with only type 1 done give 2 and 1.
        Dim sql As String = "SELECT d.id_ensayo_union , d.id_union as id_union_rms, d.id_tipo_ensayo, d.empleado_crear, d.fecha_crear, d.realizado, " & vbCrLf &
            "d.causa_no_repetir, d.requerida, d.fecha_eliminacion, d.id_usuario_eliminacion, d.empleado_modificar, d.fecha_modificar," & vbCrLf &
            "r.remesa as nombre," & vbCrLf &
            "l.laboratorio," & vbCrLf &
            "r.fecha_aviso," & vbCrLf &
            "r.fecha_ensayo," & vbCrLf &
            "COUNT(d.id_tipo_ensayo) OVER w as end_marcados," & vbCrLf &
            "COUNT(d.realizado) OVER w as end_realizados" & vbCrLf &
            "FROM gstpr_calidad_datos_remesa as d" & vbCrLf &
            "LEFT JOIN gstpr_calidad_remesas as r ON r.id_remesa=d.remesa" & vbCrLf &
            "LEFT JOIN gstpr_calidad_laboratorios as l ON l.id_laboratorio=r.id_laboratorio" & vbCrLf &
            "LEFT JOIN gstpr_iso_union as u on u.id_union=d.id_union" & vbCrLf &
            "WHERE " & campo_seleccion & " = @variable AND d.fecha_eliminacion IS NULL AND u.fecha_eliminar IS NULL" & vbCrLf &
            "GROUP BY d.id_union, d.id_tipo_ensayo" & vbCrLf &
            "window w as (PARTITION BY d.id_union) ORDER BY u.id_isometrico"

        textoconsultaremesa = sql
        sqlFinal = "SET @variable := " & valor_seleccion & "; " & sql & ";"


        If conn.isOpen <> True Then conn.abrirConexion()

        Dim da As New MySqlDataAdapter(sqlFinal, conn.conexion)
        todosconsultaremesa.Clear()
        da.Fill(todosconsultaremesa)

        conn.cerrarConexion()

        Return todosconsultaremesa
    End Function

    ''' <summary>
    ''' Returns test results of the unions of one isometric or circuit, one row per union, test type
    ''' and report. It stores the SQL in textoconsultainforme.
    ''' </summary>
    Function consulta_informe_isometrico(id_isometrico As Integer, id_circuito As Integer) As DataTable
        Dim campo_seleccion As String
        Dim valor_seleccion As Integer
        Dim sqlFinal As String

        If id_isometrico <> -1 Then
            campo_seleccion = "u.id_isometrico"
            valor_seleccion = id_isometrico
        ElseIf id_circuito <> -1 Then
            campo_seleccion = "u.id_circuito"
            valor_seleccion = id_circuito
        Else
            campo_seleccion = "u.id_isometrico" 'Ponemos para que siempre de error y no salga el isometrico
            valor_seleccion = -1
        End If


        Dim conn As New Conexion

        ' In the inner informes CTE, resultado counts the results of a report and liberados sums
        ' their liberado. lib_end is 1 and estado is 'OK' when the liberados of all reports of
        ' that union and test type add up to the largest per-report count. For example, report A
        ' with 2 results and 0 released plus report B with 2 results and 2 released gives 2 = 2,
        ' so 'OK'.
        Dim sql As String = "WITH informes as (SELECT i.id_union as id_union_nfr, i.id_resultado_ensayo, i.id_ensayo, i.id_informe, COUNT(i.Resultado) as resultado, i.Sector, SUM(i.liberado) as liberados, i.id_linea_remesa, sum(i.placas) as placas, i.id_revision_realizacion, i.inicio, i.fin, u.id_isometrico as id_isometrico_nfr, f.fecha, f.informe," & vbCrLf &
            "if(SUM(SUM(i.liberado)) OVER w2=MAX(COUNT(i.Resultado)) OVER w2,1,0) as lib_end," & vbCrLf &
            "if(SUM(SUM(i.liberado)) OVER w2=MAX(COUNT(i.Resultado)) OVER w2,'OK','Rechazado') as estado," & vbCrLf &
            "if(i.id_ensayo IN (1,15),sum(sum(i.placas)) OVER w,0) as total_placas," & vbCrLf &
            "if(i.id_ensayo IN (1,15),sum(sum(i.placas)) OVER w4,0) as total_placas_inf," & vbCrLf &
            "LAST_VALUE(f.informe) OVER w2 as inf_liberacion," & vbCrLf &
            "LAST_VALUE(f.fecha) OVER w2 as fecha_liberacion," & vbCrLf &
            "COUNT(i.id_informe) OVER w1 as orden_informes," & vbCrLf &
            "COUNT(i.id_informe) OVER w2 as total_informes_end" & vbCrLf &
            "FROM gstpr_calidad_resultados_ensayos as i" & vbCrLf &
            "LEFT JOIN gstpr_iso_union as u on u.id_union=i.id_union" & vbCrLf &
            "LEFT JOIN gstpr_iso_informe as f on f.id_informe=i.id_informe" & vbCrLf &
            "WHERE " & campo_seleccion & " = @variable AND i.fecha_eliminar IS NULL " & vbCrLf &
            "GROUP BY id_union_nfr, i.id_ensayo, i.id_informe" & vbCrLf &
            "window w as (PARTITION BY id_union_nfr)," & vbCrLf &
            "w1 as (PARTITION BY id_union_nfr, i.id_ensayo ORDER BY i.id_resultado_ensayo ASC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW)," & vbCrLf &
            "w2 as (PARTITION BY id_union_nfr, i.id_ensayo)," & vbCrLf &
            "w3 as (PARTITION BY id_union_nfr, i.id_ensayo, i.id_informe ORDER BY i.id_resultado_ensayo ASC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW)," & vbCrLf &
            "w4 as (PARTITION BY id_union_nfr, i.id_ensayo, i.id_informe)" & vbCrLf &
            "ORDER BY id_union_nfr ASC, i.id_ensayo ASC)," & vbCrLf &
            "end_liberados as (SELECT DISTINCT id_ensayo, id_union_nfr FROM informes WHERE estado = 'OK' GROUP BY id_union_nfr, id_ensayo, estado)" & vbCrLf &
            "SELECT " & vbCrLf &
            "i.*," & vbCrLf &
            "count(l.id_ensayo) as end_liberados" & vbCrLf &
            "FROM informes as i" & vbCrLf &
            "LEFT JOIN end_liberados as l on l.id_union_nfr=i.id_union_nfr" & vbCrLf &
            "GROUP BY i.id_union_nfr, i.id_ensayo, i.id_informe" & vbCrLf &
            "ORDER BY id_isometrico_nfr"

        textoconsultainforme = sql
        sqlFinal = "SET @variable := " & valor_seleccion & "; " & sql & ";"


        If conn.isOpen <> True Then conn.abrirConexion()

        Dim da As New MySqlDataAdapter(sqlFinal, conn.conexion)
        todosconsultainformes.Clear()
        da.Fill(todosconsultainformes)

        conn.cerrarConexion()

        Return todosconsultainformes
    End Function


    ''' <summary>
    ''' Returns every row of the main menu table, with no filter or order.
    ''' </summary>
    Function GetMenus() As DataTable
        'Funcion que devuelve todos los elementos del menu
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT * FROM gstpr_wm_menu_principal_form"

        Dim da As New MySqlDataAdapter(sql, conn.conexion)
        todosmenu.Clear()
        da.Fill(todosmenu)

        conn.cerrarConexion()

        Return todosmenu
    End Function

    ''' <summary>
    ''' Returns the submenu rows whose id_menu matches.
    ''' </summary>
    Function GetSubMenus(id_menu As Integer) As DataTable
        'Funcion que devuelve los subelementos que dependen de un menu
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim sql As String = "SELECT * FROM gstpr_wm_menu_submenu_form WHERE id_menu = " & id_menu

        Dim da As New MySqlDataAdapter(sql, conn.conexion)
        todossubmenu.Clear()
        da.Fill(todossubmenu)

        conn.cerrarConexion()

        Return todossubmenu
    End Function

    Function GetCaracteristicas(id_elemento As Integer, tipo_caracteristica As String) As DataTable
        'Funcion que devuelve las caracteristicas que dependen de menu, submenu o documento
        Dim conn As New Conexion
        If conn.isOpen <> True Then conn.abrirConexion()

        Dim cmd As New MySqlCommand()
        Dim lista As String = ParametrosLista(cmd, "tipo", tipo_caracteristica)
        Dim sql As String = "SELECT * FROM gstpr_wm_caracteristicas WHERE id_elemento_general = " & id_elemento & " AND id_tipo_caracteristica IN (" & lista & ") ORDER BY orden;"
        cmd.CommandText = sql
        cmd.Connection = conn.conexion

        Dim da As New MySqlDataAdapter(cmd)
        todoscaracteristicas.Clear()
        da.Fill(todoscaracteristicas)

        conn.cerrarConexion()

        Return todoscaracteristicas
    End Function

    Private Shared Function ParametrosLista(cmd As MySqlCommand, prefijo As String, valores As String) As String
        'Añade un parametro por cada valor de la lista separada por comas y devuelve sus nombres
        Dim nombres As New List(Of String)
        Dim i As Integer = 0
        For Each valor As String In valores.Split(","c)
            Dim nombre As String = "@" & prefijo & i
            cmd.Parameters.AddWithValue(nombre, valor.Trim())
            nombres.Add(nombre)
            i += 1
        Next
        Return String.Join(", ", nombres)
    End Function

End Class
