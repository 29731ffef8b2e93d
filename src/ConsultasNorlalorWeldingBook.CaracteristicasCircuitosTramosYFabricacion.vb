' Builds MySQL pivot queries, each returning one row per entity with one column per characteristic
' defined for that entity's element type. Each function first reads the characteristic list from
' gstpr_wm_caracteristicas through Conexion and a MySqlDataAdapter. It then splices one outer and
' one inner column per characteristic into a fixed query skeleton and returns the SQL text without
' running it. The inner query spreads characteristic values across columns with window functions
' over joined rows, and the outer query groups them back into one row per entity. Only the
' characteristic lookup touches the database; the caller runs the returned text.
Imports MySqlConnector

Partial Public Class ConsultasNorlalorWeldingBook

    ''' <summary>
    ''' Returns one row per circuit of id_asunto, with the circuit's latest state codes plus one
    ''' column for each characteristic of id_elemento_general 2.
    ''' </summary>
    Public Function wm_caracteristicas_de_circuitos(ByVal id_asunto As Integer) As String
        Dim dtCaracteristicas As New DataTable
        ' q_select ends with ", " so the characteristic columns can follow it directly. The outer
        ' query reads only from derived table z, so every name here must be an inner alias.
        Dim q_select As String = "SELECT z.id_circuito, z.cod_circuito, z.est_activo, z.est_fabricacion, z.est_ensayo, ",
            q_select_coma As String = Nothing,
            q_from As String,
            q_from_coma As String = Nothing,
            q_where_and As String = " WHERE e1.id_estado_activo <> 2 AND c.id_asunto = " & id_asunto,
            q_where_coma As String,
            q_where As String,
            q_group_by As String

        ' FIRST_VALUE over w2 gives every row of a circuit the codes of the state with the highest
        ' id_estado_circuito left after WHERE. Because these values are the same on every row of a
        ' circuit, the outer query can select them without aggregating under GROUP BY
        ' z.id_circuito.
        q_from = " FROM(SELECT c.id_circuito, c.cod_circuito, cr.cod_caracteristica, car.id_valor, 
FIRST_VALUE(e1.cod_estado_activo) over w2 AS est_activo,
FIRST_VALUE(e2.cod_estado_fabricacion) over w2 AS est_fabricacion,
FIRST_VALUE(e3.cod_estado_ensayo) over w2 AS est_ensayo, "

        ' Joining states and characteristics on the same circuit multiplies rows: 2 live state
        ' rows and 3 characteristic rows give 6 inner rows, which the outer GROUP BY folds back
        ' into one. Putting f_eliminar IS NULL in the ON clauses drops deleted rows without
        ' dropping the circuit.
        q_where_coma = " FROM gstpr_wm_circuitos as c "
        q_where_coma += " LEFT JOIN gstpr_wm_datos_estados_circuito as est on est.id_circuito=c.id_circuito AND est.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = est.id_estado_activo 
	LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = est.id_estado_fabricacion
	LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = est.id_estado_ensayo 
	LEFT JOIN gstpr_wm_datos_caracteristicas_circuito as car on car.id_circuito=c.id_circuito AND car.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica "

        ' d has no ORDER BY, so FIRST_VALUE over d spans the whole partition, and with two live
        ' values for one characteristic the query does not fix which one wins. w2 orders DESC with
        ' a frame from the partition start, so its first value is the newest state. The WINDOW
        ' clause follows WHERE, as MySQL clause order requires.
        Dim q_from_nofec = " window d As (PARTITION BY car.id_caracteristica, c.id_circuito), w2 as (PARTITION BY c.id_circuito ORDER BY est.id_estado_circuito DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "

        ' Closes the derived table opened by "FROM(" in q_from and names it z, the alias that
        ' q_select and q_group_by refer to.
        q_where = " ) as z "
        q_group_by = " GROUP BY z.id_circuito "

        Dim cn As New Conexion
        If Not cn.isOpen() Then
            cn.abrirConexion()
        End If
        ' Only characteristics with id_tipo_caracteristica other than 2 become columns, and ORDER
        ' BY orden sets their left-to-right order in the result.
        Dim q_caracteristicas = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 2 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da As New MySqlDataAdapter(q_caracteristicas, cn.conexion)
        dtCaracteristicas.Clear()
        ' Finally closes the connection even when Fill raises; the exception still reaches the
        ' caller.
        Try
            da.Fill(dtCaracteristicas)
        Finally
            cn.cerrarConexion()
        End Try

        Dim numfila = 1
        For Each row In dtCaracteristicas.Rows
            ' Each characteristic becomes a column named by its code. In the inner query that
            ' column holds the value on rows of that characteristic and '' on all others.
            ' GROUP_CONCAT(DISTINCT) folds the rows back into one per circuit, NULLIF leaving the ''
            ' out. The outer reference must match the inner alias exactly.
            q_select_coma = q_select_coma & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "

            ' Since d partitions by characteristic, every row in a partition shares one
            ' cr.cod_caracteristica, so this IF yields the value on all of them or '' on all of
            ' them. Example: for circuit 5 with DN = '100' and PN = '16', DN rows get '100' in
            ' column DN and '' in column PN, and the outer query returns DN = '100'.
            q_from_coma = q_from_coma & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "

            numfila += 1
        Next
        ' Drops the trailing ", " of the last fragment so each column list ends right before its
        ' FROM. With no characteristic rows the accumulators are still Nothing and Substring
        ' raises NullReferenceException, so at least one row is required.
        q_select_coma = q_select_coma.Substring(0, q_select_coma.Length - 2)
        q_from_coma = q_from_coma.Substring(0, q_from_coma.Length - 2)

        ' The parts assemble in this order: outer SELECT, inner SELECT list, FROM and joins,
        ' WHERE, WINDOW, closing of z, then GROUP BY.
        Return q_select & q_select_coma & q_from & q_from_coma & q_where_coma & q_where_and & q_from_nofec & q_where & q_group_by
    End Function

    ''' <summary>
    ''' Same pivot keyed by tramo: id_elemento_general picks the filter, and id_ is read as an
    ''' id_isometrico when it is 1 or an id_asunto when it is 9.
    ''' </summary>
    Public Function wm_caracteristicas_de_tramos(ByVal id_elemento_general As Integer, ByVal id_ As Integer) As String
        Dim q_where_and As String = Nothing
        ' Any other value leaves q_where_and as Nothing, which & joins as an empty string, so the
        ' query has no WHERE at all and returns every tramo with no active-state filter.
        Select Case id_elemento_general
            Case 1
                q_where_and = " WHERE e1.id_estado_activo <> 2 AND t.id_isometrico = " & id_
            Case 9
                ' i comes from the LEFT JOIN on gstpr_wm_isometricos, so tramos with no matching
                ' isometric fail this test and are excluded.
                q_where_and = " WHERE e1.id_estado_activo <> 2 AND i.id_asunto = " & id_
        End Select

        Dim dtCaracteristicas As New DataTable
        Dim q_select As String = "SELECT z.id_tramo, z.cod_tramo, z.cod_isometrico, z.est_activo, z.est_fabricacion, z.est_ensayo, ",
                q_select_coma As String = Nothing,
                q_from As String,
                q_from_coma As String = Nothing,
                q_where_coma As String,
                q_where As String,
                q_group_by As String

        q_from = " FROM(SELECT t.id_tramo, t.cod_tramo, i.cod_isometrico, cr.cod_caracteristica, car.id_valor, 
FIRST_VALUE(e1.cod_estado_activo) over w2 AS est_activo,
FIRST_VALUE(e2.cod_estado_fabricacion) over w2 AS est_fabricacion,
FIRST_VALUE(e3.cod_estado_ensayo) over w2 AS est_ensayo, "

        ' w and w1 attach the live paint and heat-treatment state codes to each tramo. Each extra
        ' live row in them multiplies the inner rows further, and their values reach the result
        ' only through the Sub_ columns.
        q_where_coma = " FROM gstpr_wm_tramos as t "
        q_where_coma += " LEFT JOIN gstpr_wm_datos_estados_tramo as est on est.id_tramo=t.id_tramo AND est.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = est.id_estado_activo 
	LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = est.id_estado_fabricacion
	LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = est.id_estado_ensayo 
	LEFT JOIN gstpr_wm_datos_caracteristicas_tramo as car on car.id_tramo=t.id_tramo AND car.f_eliminar	IS NULL 
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica 
    LEFT JOIN gstpr_wm_isometricos As i on i.id_isometrico=t.id_isometrico 
    LEFT JOIN (SELECT e.id_tramo, es.cod_estado_pintura FROM gstpr_wm_datos_estados_pintura as e 
    LEFT JOIN gstpr_wm_estados_pintura as es on es.id_estado_pintura=e.id_estado_pintura WHERE e.f_eliminar IS NULL ) as w on w.id_tramo=t.id_tramo 
    LEFT JOIN (SELECT e.id_tramo, es.cod_estado_tratamiento_termico FROM gstpr_wm_datos_estados_tratamiento_termico as e 
    LEFT JOIN gstpr_wm_estados_tratamiento_termico as es on es.id_estado_tratamiento_termico=e.id_estado_tratamiento_termico WHERE e.f_eliminar IS NULL) as w1 on w1.id_tramo=t.id_tramo"

        ' w2 picks the newest state by id_estado_tramo; d holds one characteristic of one tramo.
        Dim q_from_nofec = " window d As (PARTITION BY car.id_caracteristica, t.id_tramo), w2 as (PARTITION BY t.id_tramo ORDER BY est.id_estado_tramo DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "

        q_where = " ) as z "
        q_group_by = " GROUP BY z.id_tramo "

        Dim cn As New Conexion
        If Not cn.isOpen() Then
            cn.abrirConexion()
        End If
        ' The column list always comes from id_elemento_general 9, whatever value was passed in.
        Dim q_caracteristicas = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 9 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da As New MySqlDataAdapter(q_caracteristicas, cn.conexion)
        dtCaracteristicas.Clear()
        da.Fill(dtCaracteristicas)
        cn.cerrarConexion()

        Dim numfila = 1
        For Each row In dtCaracteristicas.Rows
            Dim cod_carac As String
            ' Sub_pintura and Sub_tratamiento_termico take their text from w or w1 instead of
            ' car.valor. The IF still tests cr.cod_caracteristica, so the state shows only when
            ' the tramo has a car row for that characteristic, and FIRST_VALUE keeps a single
            ' state even if several are live.
            Select Case row("cod_caracteristica")
                Case "Sub_pintura"
                    cod_carac = "w.cod_estado_pintura"

                Case "Sub_tratamiento_termico"
                    cod_carac = "w1.cod_estado_tratamiento_termico"

                Case Else
                    cod_carac = "car.valor"

            End Select
            ' Here the outer reference is backquoted like the inner alias, so a code only needs to
            ' match that alias exactly and need not be a bare identifier.
            q_select_coma = q_select_coma & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z.`" & row("cod_caracteristica") & "`, '')), '') as `" & row("cod_caracteristica") & "`, "
            q_from_coma = q_from_coma & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', " & cod_carac & ", '')) over d as `" & row("cod_caracteristica") & "`, "

            numfila += 1
        Next
        q_select_coma = q_select_coma.Substring(0, q_select_coma.Length - 2)
        q_from_coma = q_from_coma.Substring(0, q_from_coma.Length - 2)

        Return q_select & q_select_coma & q_from & q_from_coma & q_where_coma & q_where_and & q_from_nofec & q_where & q_group_by
    End Function

    ''' <summary>
    ''' Returns one row per fabrication order of id_asunto. The pivot matches circuits, but it also
    ''' requires c.f_eliminar IS NULL, so deleted orders are left out, and its columns come from
    ''' id_elemento_general 7.
    ''' </summary>
    Public Function wm_caracteristicas_de_ordenes_fabricacion(ByVal id_asunto As Integer) As String
        Dim dtCaracteristicas As New DataTable
        Dim q_select As String = "SELECT z.id_orden_fabricacion, z.cod_orden_fabricacion, z.est_activo, z.est_fabricacion, z.est_ensayo, ",
            q_select_coma As String = Nothing,
            q_from As String,
            q_from_coma As String = Nothing,
            q_where_and As String = " WHERE e1.id_estado_activo <> 2 AND c.f_eliminar IS NULL AND c.id_asunto = " & id_asunto,
            q_where_coma As String,
            q_where As String,
            q_group_by As String

        ' The state columns read from w2, ordered by id_estado_orden_fabricacion DESC, so they
        ' carry the newest state left after WHERE.
        q_from = " FROM(SELECT c.id_orden_fabricacion, c.cod_orden_fabricacion, cr.cod_caracteristica, car.id_valor, 
FIRST_VALUE(e1.cod_estado_activo) over w2 AS est_activo,
FIRST_VALUE(e2.cod_estado_fabricacion) over w2 AS est_fabricacion,
FIRST_VALUE(e3.cod_estado_ensayo) over w2 AS est_ensayo, "

        q_where_coma = " FROM gstpr_wm_ordenes_fabricacion as c "
        q_where_coma += " LEFT JOIN gstpr_wm_datos_estados_orden_fabricacion as est on est.id_orden_fabricacion=c.id_orden_fabricacion AND est.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = est.id_estado_activo 
	LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = est.id_estado_fabricacion
	LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = est.id_estado_ensayo 
	LEFT JOIN gstpr_wm_datos_caracteristicas_orden_fabricacion as car on car.id_orden_fabricacion=c.id_orden_fabricacion AND car.f_eliminar	IS NULL 
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica "

        ' As with circuits, d keeps one characteristic of one order per partition.
        Dim q_from_nofec = " window d As (PARTITION BY car.id_caracteristica, c.id_orden_fabricacion), w2 as (PARTITION BY c.id_orden_fabricacion ORDER BY est.id_estado_orden_fabricacion DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "

        q_where = " ) as z "
        q_group_by = " GROUP BY z.id_orden_fabricacion "

        Dim cn As New Conexion
        If Not cn.isOpen() Then
            cn.abrirConexion()
        End If
        Dim q_caracteristicas = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 7 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da As New MySqlDataAdapter(q_caracteristicas, cn.conexion)
        dtCaracteristicas.Clear()
        ' Unlike the circuit version, the connection is closed only after Fill returns.
        da.Fill(dtCaracteristicas)
        cn.cerrarConexion()

        Dim numfila = 1
        For Each row In dtCaracteristicas.Rows
            q_select_coma = q_select_coma & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "

            ' Each column holds car.valor on the rows of its own characteristic and '' elsewhere,
            ' which NULLIF then removes in the outer query.
            q_from_coma = q_from_coma & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "

            numfila += 1
        Next
        q_select_coma = q_select_coma.Substring(0, q_select_coma.Length - 2)
        q_from_coma = q_from_coma.Substring(0, q_from_coma.Length - 2)

        Return q_select & q_select_coma & q_from & q_from_coma & q_where_coma & q_where_and & q_from_nofec & q_where & q_group_by
    End Function

    ''' <summary>
    ''' Returns one row per lista of id_asunto, with no state joins and no active-state filter. A
    ''' lista with no characteristic rows still appears: cr.cod_caracteristica is NULL, the IF falls
    ''' to '', NULLIF turns that into NULL, GROUP_CONCAT gives NULL, and COALESCE returns '' in
    ''' every column.
    ''' </summary>
    Public Function wm_caracteristicas_de_Listas_ddcc(ByVal id_asunto As Integer) As String
        Dim dtCaracteristicas As New DataTable
        Dim q_select As String = "SELECT z.id_lista_ddcc, z.cod_lista_ddcc, ",
            q_select_coma As String = Nothing,
            q_from As String,
            q_from_coma As String = Nothing,
            q_where_and As String = " WHERE t.id_asunto = " & id_asunto,
            q_where_coma As String,
            q_where As String,
            q_group_by As String

        ' The inner list has no state columns, so q_select names only the id, the code and the
        ' characteristic columns.
        q_from = " FROM(SELECT t.id_lista_ddcc, t.cod_lista_ddcc, cr.cod_caracteristica, car.id_valor, "
        q_where_coma = " FROM gstpr_wm_listas_ddcc AS t "
        q_where_coma += " LEFT JOIN gstpr_wm_datos_caracteristicas_lista_ddcc AS car ON car.id_lista_ddcc = t.id_lista_ddcc AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "

        ' Only d feeds the characteristic columns.
        Dim q_from_nofec = " window d AS ( PARTITION BY car.id_caracteristica, t.id_lista_ddcc ), w2 AS ( PARTITION BY t.id_lista_ddcc ) "

        q_where = " ) as z "
        q_group_by = " GROUP BY z.id_lista_ddcc "

        Dim cn As New Conexion
        If Not cn.isOpen() Then
            cn.abrirConexion()
        End If
        ' Columns come from id_elemento_general 14, in orden order.
        Dim q_caracteristicas = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 14 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da As New MySqlDataAdapter(q_caracteristicas, cn.conexion)
        dtCaracteristicas.Clear()
        da.Fill(dtCaracteristicas)
        cn.cerrarConexion()

        Dim numfila = 1
        For Each row In dtCaracteristicas.Rows
            ' As in the other methods, the outer reference to z is bare while the alias is
            ' backquoted, so each code must be a valid bare identifier here.
            q_select_coma = q_select_coma & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "
            q_from_coma = q_from_coma & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "

            numfila += 1
        Next
        q_select_coma = q_select_coma.Substring(0, q_select_coma.Length - 2)
        q_from_coma = q_from_coma.Substring(0, q_from_coma.Length - 2)

        Return q_select & q_select_coma & q_from & q_from_coma & q_where_coma & q_where_and & q_from_nofec & q_where & q_group_by
    End Function

    ''' <summary>
    ''' Returns one row per pintura of id_asunto, in the same stateless shape as the lista query,
    ''' with characteristic columns from id_elemento_general 11.
    ''' </summary>
    Public Function wm_caracteristicas_de_pintura(ByVal id_asunto As Integer) As String
        Dim dtCaracteristicas As New DataTable
        Dim q_select As String = "SELECT z.id_pintura, z.cod_pintura, ",
            q_select_coma As String = Nothing,
            q_from As String,
            q_from_coma As String = Nothing,
            q_where_and As String = " WHERE t.id_asunto = " & id_asunto,
            q_where_coma As String,
            q_where As String,
            q_group_by As String

        q_from = " FROM(SELECT t.id_pintura, t.cod_pintura, cr.cod_caracteristica, car.id_valor, "
        q_where_coma = " FROM gstpr_wm_pintura AS t "
        q_where_coma += " LEFT JOIN gstpr_wm_datos_caracteristicas_pintura AS car ON car.id_pintura = t.id_pintura AND car.f_eliminar	IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "

        ' d partitions by characteristic and pintura, so each column carries at most one value per
        ' pintura.
        Dim q_from_nofec = " window d AS ( PARTITION BY car.id_caracteristica, t.id_pintura ), w2 AS ( PARTITION BY t.id_pintura ) "

        q_where = " ) as z "
        q_group_by = " GROUP BY z.id_pintura "

        Dim cn As New Conexion
        If Not cn.isOpen() Then
            cn.abrirConexion()
        End If
        ' Columns come from id_elemento_general 11.
        Dim q_caracteristicas = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 11 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da As New MySqlDataAdapter(q_caracteristicas, cn.conexion)
        dtCaracteristicas.Clear()
        da.Fill(dtCaracteristicas)
        cn.cerrarConexion()

        Dim numfila = 1
        For Each row In dtCaracteristicas.Rows
            q_select_coma = q_select_coma & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "
            q_from_coma = q_from_coma & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "

            numfila += 1
        Next
        q_select_coma = q_select_coma.Substring(0, q_select_coma.Length - 2)
        q_from_coma = q_from_coma.Substring(0, q_from_coma.Length - 2)

        Return q_select & q_select_coma & q_from & q_from_coma & q_where_coma & q_where_and & q_from_nofec & q_where & q_group_by
    End Function

    ''' <summary>
    ''' Returns one row per tratamiento_termico of id_asunto, in the same stateless shape, with
    ''' characteristic columns from id_elemento_general 12.
    ''' </summary>
    Public Function wm_caracteristicas_de_tratamiento_termico(ByVal id_asunto As Integer) As String
        Dim dtCaracteristicas As New DataTable
        Dim q_select As String = "SELECT z.id_tratamiento_termico, z.cod_tratamiento_termico, ",
            q_select_coma As String = Nothing,
            q_from As String,
            q_from_coma As String = Nothing,
            q_where_and As String = " WHERE t.id_asunto = " & id_asunto,
            q_where_coma As String,
            q_where As String,
            q_group_by As String

        q_from = " FROM(SELECT t.id_tratamiento_termico, t.cod_tratamiento_termico, cr.cod_caracteristica, car.id_valor, "
        q_where_coma = " FROM gstpr_wm_tratamiento_termico AS t "
        q_where_coma += " LEFT JOIN gstpr_wm_datos_caracteristicas_tratamiento_termico AS car ON car.id_tratamiento_termico = t.id_tratamiento_termico AND car.f_eliminar	IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "

        ' d partitions by characteristic and id_tratamiento_termico, so each column carries at
        ' most one value per treatment.
        Dim q_from_nofec = " window d AS ( PARTITION BY car.id_caracteristica, t.id_tratamiento_termico ), w2 AS ( PARTITION BY t.id_tratamiento_termico ) "

        q_where = " ) as z "
        q_group_by = " GROUP BY z.id_tratamiento_termico "

        Dim cn As New Conexion
        If Not cn.isOpen() Then
            cn.abrirConexion()
        End If
        ' Columns come from id_elemento_general 12, in orden order.
        Dim q_caracteristicas = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 12 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da As New MySqlDataAdapter(q_caracteristicas, cn.conexion)
        dtCaracteristicas.Clear()
        da.Fill(dtCaracteristicas)
        cn.cerrarConexion()

        Dim numfila = 1
        For Each row In dtCaracteristicas.Rows
            q_select_coma = q_select_coma & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "
            q_from_coma = q_from_coma & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "

            numfila += 1
        Next
        ' The same two-character trim applies as in the other methods, and so does the need for at
        ' least one characteristic row.
        q_select_coma = q_select_coma.Substring(0, q_select_coma.Length - 2)
        q_from_coma = q_from_coma.Substring(0, q_from_coma.Length - 2)

        Return q_select & q_select_coma & q_from & q_from_coma & q_where_coma & q_where_and & q_from_nofec & q_where & q_group_by
    End Function
End Class
