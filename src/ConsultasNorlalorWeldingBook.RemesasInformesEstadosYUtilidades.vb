' Builds and runs MySQL queries that list required NDT records with their shipment (remesa) or
' report (informe) codes and union attributes, and propagates states from unions up to their
' parent elements. The four wm_datos_* methods only return SQL text; each wraps
' wm_caracteristicas_de_uniones(3, id_asunto) as the CTE w and joins it by id_union.
' consulta_datatable and consulta_string execute SQL on a fresh Conexion that they open and close
' themselves. estado_padre_union and estado_padre_end compute a target state with those helpers
' and write it through InsertNorlalorWeldingBook.wm_anadir_estado only when it differs from the
' stored one.
Imports MySqlConnector
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing.Drawing2D

Partial Public Class ConsultasNorlalorWeldingBook
    ''' <summary>
    ''' Returns SQL text without executing it, keeping only non-deleted required NDT rows that
    ''' already belong to a remesa; every other join is LEFT, so missing union, NDT, state or
    ''' attribute data yields NULL columns rather than dropping the row.
    ''' </summary>
    Public Function wm_datos_remesas(id_asunto As Integer) As String
        Dim sql As String = wm_caracteristicas_de_uniones(3, id_asunto)
        sql =
        "WITH w as (" & sql & ") SELECT r.id_end_requerido, er.cod_end_remesa, u.cod_union, e.cod_end, w.cod_isometrico, w.cod_circuito, w.cod_tramo, w.est_activo, w.est_fabricacion, 
etd.cod_estado_ensayo as est_ensayo, w.cod_orden_fabricacion, w.diametro, w.tipo_union, w.zona_trabajo, w.schedule, w.rating, w.material FROM gstpr_wm_end_requeridos as r 
LEFT JOIN gstpr_wm_uniones as u on u.id_union=r.id_union AND u.f_eliminar IS NULL LEFT JOIN gstpr_wm_end as e on e.id_end=r.id_end AND e.f_eliminar IS NULL
LEFT JOIN gstpr_wm_end_remesas as er on er.id_end_remesa=r.id_end_remesa AND er.f_eliminar IS NULL LEFT JOIN w as w on w.id_union=u.id_union 
LEFT JOIN gstpr_wm_datos_estados_end_requerido as est on est.id_end_requerido=r.id_end_requerido AND est.f_eliminar IS NULL 
LEFT JOIN gstpr_wm_estados_ensayos as etd on etd.id_estado_ensayo=est.id_estado_end_requerido AND est.f_eliminar IS NULL WHERE r.f_eliminar IS NULL AND r.id_end_remesa IS NOT NULL;"
        Return sql
    End Function

    ''' <summary>
    ''' Same column list as wm_datos_remesas, but the filter is id_end_informe IS NULL, so it
    ''' returns rows not yet in a report whether or not they have a remesa, and cod_end_remesa is
    ''' NULL for those without one.
    ''' </summary>
    Public Function wm_datos_remesas_con_marcados(id_asunto As Integer) As String
        Dim sql As String = wm_caracteristicas_de_uniones(3, id_asunto)
        sql =
        "WITH w as (" & sql & ") SELECT r.id_end_requerido, er.cod_end_remesa, u.cod_union, e.cod_end, w.cod_isometrico, w.cod_circuito, w.cod_tramo, w.est_activo, w.est_fabricacion, 
etd.cod_estado_ensayo as est_ensayo, w.cod_orden_fabricacion, w.diametro, w.tipo_union, w.zona_trabajo, w.schedule, w.rating, w.material FROM gstpr_wm_end_requeridos as r 
LEFT JOIN gstpr_wm_uniones as u on u.id_union=r.id_union AND u.f_eliminar IS NULL LEFT JOIN gstpr_wm_end as e on e.id_end=r.id_end AND e.f_eliminar IS NULL
LEFT JOIN gstpr_wm_end_remesas as er on er.id_end_remesa=r.id_end_remesa AND er.f_eliminar IS NULL LEFT JOIN w as w on w.id_union=u.id_union 
LEFT JOIN gstpr_wm_datos_estados_end_requerido as est on est.id_end_requerido=r.id_end_requerido AND est.f_eliminar IS NULL 
LEFT JOIN gstpr_wm_estados_ensayos as etd on etd.id_estado_ensayo=est.id_estado_end_requerido AND est.f_eliminar IS NULL WHERE r.f_eliminar IS NULL AND r.id_end_informe IS NULL;"
        Return sql
    End Function

    ''' <summary>
    ''' Report variant: joins gstpr_wm_end_informes under the alias er, so the second column is
    ''' cod_end_informe, and keeps only rows that have a report.
    ''' </summary>
    Public Function wm_datos_informes(id_asunto As Integer) As String
        Dim sql As String = wm_caracteristicas_de_uniones(3, id_asunto)
        sql =
        "WITH w as (" & sql & ") SELECT r.id_end_requerido, er.cod_end_informe, u.cod_union, e.cod_end, w.cod_isometrico, w.cod_circuito, w.cod_tramo, w.est_activo, w.est_fabricacion, 
etd.cod_estado_ensayo as est_ensayo, w.cod_orden_fabricacion, w.diametro, w.tipo_union, w.zona_trabajo, w.schedule, w.rating, w.material FROM gstpr_wm_end_requeridos as r 
LEFT JOIN gstpr_wm_uniones as u on u.id_union=r.id_union AND u.f_eliminar IS NULL LEFT JOIN gstpr_wm_end as e on e.id_end=r.id_end AND e.f_eliminar IS NULL
LEFT JOIN gstpr_wm_end_informes as er on er.id_end_informe=r.id_end_informe AND er.f_eliminar IS NULL LEFT JOIN w as w on w.id_union=u.id_union 
LEFT JOIN gstpr_wm_datos_estados_end_requerido as est on est.id_end_requerido=r.id_end_requerido AND est.f_eliminar IS NULL 
LEFT JOIN gstpr_wm_estados_ensayos as etd on etd.id_estado_ensayo=est.id_estado_end_requerido AND est.f_eliminar IS NULL WHERE r.f_eliminar IS NULL AND r.id_end_informe IS NOT NULL;"
        Return sql
    End Function

    ''' <summary>
    ''' Joins reports like wm_datos_informes but filters on id_end_remesa IS NOT NULL, so rows in a
    ''' remesa without a report come back with cod_end_informe NULL.
    ''' </summary>
    Public Function wm_datos_informes_con_remesas(id_asunto As Integer) As String
        Dim sql As String = wm_caracteristicas_de_uniones(3, id_asunto)
        sql =
        "WITH w as (" & sql & ") SELECT r.id_end_requerido, er.cod_end_informe, u.cod_union, e.cod_end, w.cod_isometrico, w.cod_circuito, w.cod_tramo, w.est_activo, w.est_fabricacion, 
etd.cod_estado_ensayo as est_ensayo, w.cod_orden_fabricacion, w.diametro, w.tipo_union, w.zona_trabajo, w.schedule, w.rating, w.material FROM gstpr_wm_end_requeridos as r 
LEFT JOIN gstpr_wm_uniones as u on u.id_union=r.id_union AND u.f_eliminar IS NULL LEFT JOIN gstpr_wm_end as e on e.id_end=r.id_end AND e.f_eliminar IS NULL
LEFT JOIN gstpr_wm_end_informes as er on er.id_end_informe=r.id_end_informe AND er.f_eliminar IS NULL LEFT JOIN w as w on w.id_union=u.id_union 
LEFT JOIN gstpr_wm_datos_estados_end_requerido as est on est.id_end_requerido=r.id_end_requerido AND est.f_eliminar IS NULL 
LEFT JOIN gstpr_wm_estados_ensayos as etd on etd.id_estado_ensayo=est.id_estado_end_requerido AND est.f_eliminar IS NULL WHERE r.f_eliminar IS NULL AND r.id_end_remesa IS NOT NULL;"
        Return sql
    End Function

    ''' <summary>
    ''' Runs the query on a new connection and returns every row; callers such as estado_padre_union
    ''' depend on it to execute multi-statement text, since it is passed through unchanged.
    ''' </summary>
    Public Function consulta_datatable(sql As String) As DataTable
        Dim table As New DataTable()
        Dim con As Conexion = New Conexion()
        If con.isOpen = False Then
            con.abrirConexion()
        End If
        Dim adp As MySqlDataAdapter
        adp = New MySqlDataAdapter(sql, con.conexion)
        table.Clear()
        ' Fill runs the whole SQL batch, and the table receives the result set produced by the
        ' final SELECT.
        adp.Fill(table)
        con.cerrarConexion()
        Return table
    End Function

    ''' <summary>
    ''' Returns the value of column campo from the last row whose value is not NULL, converted to
    ''' String; with no rows or only NULLs it returns an empty string, which estado_padre_end reads
    ''' as "no value".
    ''' </summary>
    Public Function consulta_string(sql As String, campo As String) As String
        Dim resp As String = ""
        Dim con As Conexion = New Conexion()
        If con.isOpen = False Then
            con.abrirConexion()
        End If
        Dim adp As MySqlDataAdapter
        adp = New MySqlDataAdapter(sql, con.conexion)
        Dim dr As MySqlDataReader = con.consulta(sql)
        If dr.HasRows = True Then
            ' Every row is read and later non-NULL values overwrite earlier ones, so for multi-row
            ' results the last one wins.
            While dr.Read
                If IsDBNull(dr.Item(campo)) = False Then
                    resp = dr.Item(campo)
                End If
            End While
            dr.Close()
        Else
            dr.Close()
        End If
        con.cerrarConexion()
        Return resp
    End Function

    ''' <summary>
    ''' Sets a parent element's state to the lowest (max_min 0) or highest (max_min 1) state id
    ''' found among all unions sharing that parent. Example: id_elememto_general 2, max_min 0,
    ''' estado 1 checks the circuit of id_union; if its unions hold ensayo states 2 and 4 and the
    ''' circuit stores 4, a new state 2 is added.
    ''' </summary>
    Public Function estado_padre_union(id_union As Integer, id_elememto_general As Integer, max_min As Integer, estado As Integer) As String
        Dim resp As String
        Dim table As New DataTable()
        Dim elemento As String = ""
        Dim tabla As String = ""
        Dim max_min_txt As String = ""
        Dim tipo_estado As String = ""
        ' Maps the element code to the column suffix and the table holding the union's parent id;
        ' codes 7 read the parent from production data. Any code outside 1, 2, 7 and 9 leaves
        ' elemento and tabla empty and the generated SQL cannot run.
        Select Case id_elememto_general
            Case 1
                elemento = "isometrico"
                tabla = "gstpr_wm_uniones"
            Case 2
                elemento = "circuito"
                tabla = "gstpr_wm_uniones"
            Case 7
                elemento = "orden_fabricacion"
                tabla = "gstpr_wm_datos_produccion_union"
            Case 9
                elemento = "tramo"
                tabla = "gstpr_wm_uniones"
        End Select
        Select Case max_min
            Case 0
                max_min_txt = "ASC"
            Case 1
                max_min_txt = "DESC"
        End Select
        ' The state type picks which state columns and catalogue table gstpr_wm_estados_<tipo> are
        ' used throughout the query.
        Select Case estado
            Case 0
                tipo_estado = "fabricacion"
            Case 1
                tipo_estado = "ensayo"
            Case 2
                tipo_estado = "suministro"
        End Select
        Dim el_id As String = elemento
        Dim est_el_id As String = "est_" + elemento
        Dim sql As String
        ' The batch first stores the union id and its parent id in MySQL user variables, so the
        ' connection must accept user variables and multiple statements. z holds the parent's
        ' stored state. Because the window partition is the constant parent id, FIRST_VALUE gives
        ' the same extreme state on every row, and GROUP BY collapses them to one row.
        sql = "SET @id_union := " + id_union.ToString + ";
SET @id_" + elemento + " := ( SELECT u.id_" + elemento + " FROM " + tabla + " AS u WHERE u.f_eliminar IS NULL AND u.id_union = @id_union );
WITH z as (SELECT id_" + elemento + ", id_estado_" + tipo_estado + " as est_" + elemento + " FROM gstpr_wm_datos_estados_" + elemento + " WHERE f_eliminar IS NULL AND id_" + elemento + " = @id_" + elemento + ")
SELECT a.id_estado_" + tipo_estado + ", a.estado_" + tipo_estado + ", a." + elemento + ", a.est_" + elemento + " 
FROM(
SELECT
	eu.id_union,
	@id_" + elemento + " AS " + elemento + ",
	FIRST_VALUE( ef.id_estado_" + tipo_estado + " ) over w AS id_estado_" + tipo_estado + ",
	FIRST_VALUE( ef.cod_estado_" + tipo_estado + " ) over w AS estado_" + tipo_estado + ",
	z.est_" + elemento + "
	 
FROM
	gstpr_wm_datos_estados_union AS eu
	LEFT JOIN " + tabla + " AS u ON u.id_union = eu.id_union
	LEFT JOIN gstpr_wm_estados_" + tipo_estado + " AS ef ON ef.id_estado_" + tipo_estado + " = eu.id_estado_" + tipo_estado + " 
    LEFT JOIN z AS z ON z.id_" + elemento + " = @id_" + elemento + " 
WHERE
	eu.f_eliminar IS NULL 
	AND u.id_" + elemento + " = @id_" + elemento + " window w AS ( PARTITION BY " + elemento + " ORDER BY ef.id_estado_" + tipo_estado + " " + max_min_txt + " ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW )) as a
	GROUP BY a.estado_" + tipo_estado + ";"
        table = consulta_datatable(sql)
        For Each row In table.Rows
            ' A NULL stored state (none recorded yet) or a mismatch triggers an insert; when the
            ' parent already holds the computed state nothing is written.
            If IsDBNull(row(est_el_id)) OrElse Not (row(est_el_id) = row("id_estado_" + tipo_estado)) Then
                Dim nuevoEstado As New InsertNorlalorWeldingBook(asunto, _auth_id, id_cliente, id_ObraGenerica)
                ' row(el_id) is the parent id, which the query exposes under a column named after
                ' the element.
                Call nuevoEstado.wm_anadir_estado(id_elememto_general, row(el_id), -1, row("id_estado_" + tipo_estado), -1, -1)
            End If
        Next
        Return resp
    End Function

    ''' <summary>
    ''' Syncs the union's ensayo state with the lowest state among its non-deleted required NDT
    ''' records. Example: NDT states 3 and 5 give MIN 3; if the union stores 5, state 3 is added; if
    ''' it stores 3, nothing happens.
    ''' </summary>
    Public Function estado_padre_end(id_union As Integer) As String
        Dim nuevoEstado As New InsertNorlalorWeldingBook(asunto, _auth_id, id_cliente, id_ObraGenerica)
        Dim resp As String
        ' MIN gives one row even when no NDT records exist; its NULL reaches consulta_string as an
        ' empty string.
        Dim sql As String = "SELECT MIN(e.id_estado_end_requerido) as id_estado_end_requerido, r.id_end_requerido, e.f_estado_end_requerido FROM gstpr_wm_end_requeridos as r
LEFT JOIN gstpr_wm_datos_estados_end_requerido as e on e.id_end_requerido=r.id_end_requerido and e.f_eliminar is null
where r.id_union = " + id_union.ToString + " and r.f_eliminar is null;"
        Dim id_estado_end_requerido As String = consulta_string(sql, "id_estado_end_requerido")
        Dim id_end As Integer
        ' An empty result means no NDT state at all, encoded as 0.
        If id_estado_end_requerido = "" Then
            id_end = Integer.Parse(0)
        Else
            id_end = Integer.Parse(id_estado_end_requerido)
        End If
        sql = "SELECT id_estado_ensayo FROM gstpr_wm_datos_estados_union WHERE f_eliminar IS NULL AND id_union = " & id_union.ToString
        ' Val turns an empty result (no state row for the union) into 0.
        Dim estado_ensayo_union As Integer = Val(consulta_string(sql, "id_estado_ensayo"))
        ' With no tracking yet the union gets the fixed value 1 in the same argument slot that
        ' otherwise carries id_end.
        If id_end = 0 Then '-----aun no existe seguimiento END
            Call nuevoEstado.wm_anadir_estado(3, id_union, -1, -1, 1, -1)
        Else
            If id_end <> estado_ensayo_union Then
                Call nuevoEstado.wm_anadir_estado(3, id_union, -1, -1, id_end, -1)
            End If
        End If
        Return resp
    End Function

    ''' <summary>
    ''' Returns the plate count for a union: 1 when characteristic 18 has value 6 or 15, otherwise
    ''' the placas of the diameter chosen in characteristic 17. It is 0 when the union has no
    ''' characteristic 18 row or no matching diameter.
    ''' </summary>
    Public Function wm_numero_placas(id_union As Integer) As Integer
        Dim placas As Integer = 0
        Dim sql As String
        Dim con As Conexion = New Conexion()
        Dim dr As MySqlDataReader
        If con.isOpen = False Then
            con.abrirConexion()
        End If
        ' The CTE resolves the diameter's plate count; the LEFT JOIN keeps the characteristic 18
        ' row even without a diameter, which yields NULL placas.
        sql = "WITH w AS ( SELECT u.id_union, d.placas FROM gstpr_wm_datos_caracteristicas_union AS u LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro = u.id_valor WHERE u.f_eliminar IS NULL AND u.id_caracteristica = 17 AND u.id_union = " + id_union.ToString + " ) SELECT
IF
	( u.id_valor = 6 OR u.id_valor = 15, 1, w.placas ) AS placas 
FROM
	gstpr_wm_datos_caracteristicas_union AS u
	LEFT JOIN w AS w ON w.id_union = u.id_union 
WHERE
	u.f_eliminar IS NULL 
	AND u.id_caracteristica = 18 
	AND u.id_union = " & id_union.ToString
        dr = con.consulta(sql)
        While dr.Read
            ' NULL becomes 0, and with several rows the last value read is returned.
            placas = If(IsDBNull(dr.Item("placas")), 0, dr.Item("placas"))
        End While
        dr.Close()
        con.cerrarConexion()
        Return placas
    End Function

End Class
