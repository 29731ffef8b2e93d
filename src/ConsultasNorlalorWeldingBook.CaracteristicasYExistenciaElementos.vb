' Builds and runs MySQL queries over the welding-book tables: characteristics and states of
' isometrics, circuits, unions, fabrication orders and tramos, existence checks by id and code,
' visible-column lists, and dynamic per-characteristic pivot queries. Each query method opens its
' own Conexion, runs one statement through a MySqlDataAdapter or the reader from cnn.consulta,
' closes the connection and returns a DataTable or a value. Several methods clear and refill a
' class-level DataTable and return that same object, so a later call empties and replaces what an
' earlier caller is still holding. The two wm_caracteristicas_de_* builders only return SQL text;
' callers must execute it themselves, as wm_orden_fabricacion_por_asunto does with the text from
' wm_caracteristicas_de_ordenes_fabricacion.
Imports MySqlConnector
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports DataGridViewAutoFilter
Imports System.DirectoryServices
Imports NorlaLor.ConsultasExcel

Partial Public Class ConsultasNorlalorWeldingBook

    ''' <summary>
    ''' Returns the live characteristic rows of one element, picking the data table from id_elemento
    ''' (1 isometric, 2 circuit, 3 union). Only characteristics registered for that same general
    ''' element are kept. For example, id_elemento = 2 and id_ = 15 reads the circuit table with
    ''' c.id_circuito = 15 and restricts cr to id_elemento_general = 2.
    ''' </summary>
    Function Getdatos_Caracteristicas(id_elemento As Integer, id_ As Integer) As DataTable
        'Identificamos la tabla mediante el id_elemento
        Dim tabla As String
        ' Each fragment ends inside its WHERE clause, so the query string below continues it with
        ' AND rather than opening a new WHERE.
        If id_elemento = 1 Then 'Isometrico
            tabla = "gstpr_wm_datos_caracteristicas_isometrico as c LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica = c.id_caracteristica WHERE c.id_isometrico = " & id_
        ElseIf id_elemento = 2 Then ' Circuito
            tabla = "gstpr_wm_datos_caracteristicas_circuito as c LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica = c.id_caracteristica WHERE c.id_circuito = " & id_
        ElseIf id_elemento = 3 Then ' unión
            tabla = "gstpr_wm_datos_caracteristicas_union as c LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica = c.id_caracteristica WHERE c.id_union = " & id_
        End If
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        ' Rows with f_eliminar set count as deleted and are left out; the subquery drops
        ' characteristic rows whose definition belongs to another general element.
        Dim queryString As String = "SELECT c.*, cr.cod_caracteristica FROM " & tabla & " AND c. f_eliminar IS NULL AND c.id_caracteristica IN (SELECT id_caracteristica FROM gstpr_wm_caracteristicas WHERE id_elemento_general = " & id_elemento & ");"
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        ' Fill adds rows to whatever the table already holds, so the shared table is emptied
        ' first; without this, results of earlier calls would pile up.
        todosdatoscaracteristicas.Clear()
        conDataAdapter.Fill(todosdatoscaracteristicas)
        cnn.cerrarConexion()
        Return todosdatoscaracteristicas
    End Function
    ''' <summary>
    ''' Reads the tag_texto of one general element. When several rows match, the loop keeps the last
    ''' value; when none match, the result is Nothing.
    ''' </summary>
    Function Gettag_texto(id_elemento As Integer) As String
        Dim tag_texto As String
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        Dim queryString As String = "SELECT tag_texto FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & id_elemento
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        Dim reader As MySqlDataReader = cnn.consulta(queryString)
        While reader.Read
            tag_texto = reader.Item("tag_texto")
        End While
        reader.Close()

        cnn.cerrarConexion()

        Return tag_texto
    End Function
    ''' <summary>
    ''' Returns where a union sits: its isometric, circuit and tramo ids, from the union placement
    ''' table. The shared encaj_union table is cleared and refilled on each call.
    ''' </summary>
    Function encaje_union(id_union As Integer) As DataTable
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If

        Dim queryString As String = "SELECT id_union, id_isometrico, id_circuito, id_tramo FROM gstpr_wm_encaje_uniones WHERE id_union = " & id_union
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        encaj_union.Clear()
        conDataAdapter.Fill(encaj_union)
        cnn.cerrarConexion()
        Return encaj_union
    End Function

    ''' <summary>
    ''' Builds a comma-separated column list, each prefixed with rsm., for the mapping chosen by tag
    ''' (1 isometric, 2 circuit, 3 union), taking the columns whose flag for that mapping is '1'.
    ''' For example, rows A and B first give ", rsm.A, rsm.B", and removing the first two characters
    ''' leaves "rsm.A, rsm.B". With no matching rows the result is Nothing, so callers must handle
    ''' that before inserting it into SQL.
    ''' </summary>
    Function GetColVisibles(tag As Integer) As String

        Dim cons As String = Nothing
        Dim dtable As New DataTable
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If

        'obtenemos las columnas que se tienen que mostrar en cada mapeo
        Dim opcion As String
        If tag = 1 Then ' ISOMÉTRICO
            opcion = "opcion_visible_isometrico"
        ElseIf tag = 2 Then ' CIRCUITO
            opcion = "opcion_visible_circuito"
        ElseIf tag = 3 Then ' UNIÓN
            opcion = "opcion_visible_union"
        End If

        ' The chosen flag column is compared with the text '1', so only rows explicitly marked
        ' visible for that mapping are listed.
        Dim queryString As String = "SELECT cod_col_visible FROM gstpr_wm_col_visibles WHERE " & opcion & " = '1'"
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        conDataAdapter.Fill(dtable)
        For Each row In dtable.Rows
            ' On the first pass cons is Nothing, which the & operator treats as an empty string,
            ' so every piece starts with ", " and only the first one needs trimming afterwards.
            cons = cons & ", rsm." & row("cod_col_visible")

        Next

        'in nulo no va la primera coma, se lo quitamos
        If cons IsNot Nothing Then cons = cons.Substring(2, cons.Length - 2)

        cnn.cerrarConexion()

        Return cons
    End Function

    ''' <summary>
    ''' True only when a row exists for id_isometrico and its stored code equals cod_isometrico; a
    ''' missing id or a different code gives False. Only the first returned row is compared, because
    ''' the loop exits after one pass. For example, id 7 stored with code "A" returns True for "A"
    ''' and False for "B".
    ''' </summary>
    Function Getexiste_isometrico(id_isometrico As Integer, cod_isometrico As String) As Boolean
        Dim existe_isometrico As Boolean
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        Dim queryString As String = "SELECT cod_isometrico FROM gstpr_wm_isometricos WHERE id_isometrico = " & id_isometrico
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        Dim reader As MySqlDataReader = cnn.consulta(queryString)
        ' An id with no row returns False here without reading the reader.
        If Not reader.HasRows Then
            existe_isometrico = False
        Else
            While reader.Read
                If cod_isometrico = reader.Item("cod_isometrico") Then
                    existe_isometrico = True
                Else
                    existe_isometrico = False
                End If
                Exit While
            End While
        End If

        reader.Close()
        cnn.cerrarConexion()
        Return existe_isometrico
    End Function
    ''' <summary>
    ''' Same check as for isometrics, applied to circuits: True only when the id exists and the
    ''' first returned row carries the given cod_circuito.
    ''' </summary>
    Function Getexiste_circuito(id_circuito As Integer, cod_circuito As String) As Boolean
        Dim existe_circuito As Boolean
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        Dim queryString As String = "SELECT cod_circuito FROM gstpr_wm_circuitos WHERE id_circuito = " & id_circuito
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        Dim reader As MySqlDataReader = cnn.consulta(queryString)
        ' An id with no row returns False here without reading the reader.
        If Not reader.HasRows Then
            existe_circuito = False
        Else
            While reader.Read
                If cod_circuito = reader.Item("cod_circuito") Then
                    existe_circuito = True
                Else
                    existe_circuito = False
                End If
                Exit While
            End While
        End If

        reader.Close()
        cnn.cerrarConexion()
        Return existe_circuito
    End Function
    ''' <summary>
    ''' Looks up, in the general-elements table, which characteristic table and id column belong to
    ''' id_elemento_general, then reads the live rows of that table for the element id_, joined to
    ''' their characteristic codes. If the lookup returns several rows, the last one's table and
    ''' column are used.
    ''' </summary>
    Function caracteristicas_individuales(id_elemento_general As Integer, id_ As Integer) As DataTable
        'Identificamos la tabla mediante el id_elemento
        Dim tabla_c, campo_id As String
        Dim dtable_ As New DataTable
        ' This lookup runs through consulta_datatable before this method opens its own connection,
        ' so the two queries do not share a Conexion.
        dtable_ = consulta_datatable("SELECT * FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & id_elemento_general)
        For Each item In dtable_.Rows
            tabla_c = item("tabla_caracteristicas")
            campo_id = item("campo_id")
        Next

        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        ' Table and column names come straight from the lookup row. For example, table T and
        ' column id_tramo with id_ = 4 give FROM T as a ... WHERE f_eliminar IS NULL AND
        ' a.id_tramo = 4.
        Dim queryString As String = "SELECT a.*, c.cod_caracteristica FROM " & tabla_c & " as a LEFT JOIN gstpr_wm_caracteristicas as c on c.id_caracteristica=a.id_caracteristica WHERE f_eliminar IS NULL AND a." & campo_id & " = " & id_
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        ' Fill adds to existing rows, so the shared datocaracteristica table is emptied first so
        ' that only this element's rows are returned.
        datocaracteristica.Clear()
        conDataAdapter.Fill(datocaracteristica)
        cnn.cerrarConexion()
        Return datocaracteristica
    End Function
    ''' <summary>
    ''' Returns the live state rows of one element, mapping id_elemento_general 1, 2, 3, 7 and 9 to
    ''' the isometric, circuit, union, fabrication-order and tramo state tables and their id
    ''' columns. The shared datoestado table is cleared and refilled on each call.
    ''' </summary>
    Function estados_individuales(id_elemento_general As Integer, id_ As Integer) As DataTable
        'Identificamos la tabla mediante el id_elemento
        Dim tabla As String
        Dim campo_id As String
        If id_elemento_general = 1 Then ' ISOMÉTRICO
            tabla = "gstpr_wm_datos_estados_isometrico"
            campo_id = "id_isometrico"
        ElseIf id_elemento_general = 2 Then 'Circuito
            tabla = "gstpr_wm_datos_estados_circuito"
            campo_id = "id_circuito"
        ElseIf id_elemento_general = 3 Then 'Unión id_union
            tabla = "gstpr_wm_datos_estados_union"
            campo_id = "id_union"
        ElseIf id_elemento_general = 7 Then 'Orden de fabricación
            tabla = "gstpr_wm_datos_estados_orden_fabricacion"
            campo_id = "id_orden_fabricacion"
        ElseIf id_elemento_general = 9 Then 'Tramo
            tabla = "gstpr_wm_datos_estados_tramo"
            campo_id = "id_tramo"
        End If


        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If

        ' f_eliminar and the id column are written unqualified here, while the table is aliased as
        ' a.
        Dim queryString As String = "SELECT a.* FROM " & tabla & " as a WHERE f_eliminar IS NULL AND " & campo_id & " = " & id_
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        datoestado.Clear()
        conDataAdapter.Fill(datoestado)
        cnn.cerrarConexion()
        Return datoestado
    End Function
    ''' <summary>
    ''' Returns one row per tramo of the isometrics belonging to id_asunto, carrying the tramo and
    ''' isometric codes, the latest active, fabrication and test state codes, and the latest date of
    ''' each. Window w2 orders each tramo's state rows by id_estado_tramo descending, so FIRST_VALUE
    ''' takes the codes from the highest-id state row. Window w1 covers the whole tramo, so max
    ''' gives the newest date of each kind even when it comes from a different row. The outer query
    ''' drops rows whose tramo f_eliminar is set and groups by id_tramo, leaving one row each.
    ''' </summary>
    Function wm_tramo_por_asunto(id_asunto As Integer) As DataTable
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        Dim queryString As String = "SELECT
	a.id_tramo,
	a.cod_tramo,
	a.cod_isometrico,
	a.id_isometrico,
	a.ult_estado_activo,
	a.f_ult_estado_activo,
	a.ult_estado_fabricacion,
	a.f_ult_estado_fabricacion,
	a.ult_estado_ensayo, 
	a.f_ult_estado_ensayo 
FROM
	(WITH w3 as (SELECT u.id_union, u.id_tramo, cr.cod_caracteristica, car.id_valor, e1.cod_estado_activo as est_activo, e2.cod_estado_fabricacion as est_fabricacion, e3.cod_estado_ensayo as est_ensayo FROM gstpr_wm_uniones as u 
	LEFT JOIN gstpr_wm_datos_estados_union as est on est.id_union=u.id_union
	LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = est.id_estado_activo
	LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = est.id_estado_fabricacion
	LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = est.id_estado_ensayo 
	LEFT JOIN gstpr_wm_datos_caracteristicas_union as car on car.id_union=u.id_union
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica)
	SELECT
		s.*,
		i.cod_isometrico,
		c.id_datos_caracteristicas_tramo,
		c.id_caracteristica,
		c.id_valor,
		c.valor,
		c.f_eliminar as f_eliminar_caract,
		cr.cod_caracteristica,
		e.id_estado_tramo,
		e.id_estado_activo,
		e.f_estado_activo,
		e1.cod_estado_activo,
		e.id_estado_fabricacion,
		e.f_estado_fabricacion,
		e2.cod_estado_fabricacion,
		e.id_estado_ensayo,
		e.f_estado_ensayo,
		e3.cod_estado_ensayo,
		e.f_eliminar as f_eliminar_estado,
		w3.est_activo,
		w3.est_fabricacion,
		w3.est_ensayo,
		FIRST_VALUE(e1.cod_estado_activo) over w2 AS ult_estado_activo,
		FIRST_VALUE(e2.cod_estado_fabricacion) over w2 AS ult_estado_fabricacion,
		FIRST_VALUE(e3.cod_estado_ensayo) over w2 AS ult_estado_ensayo,
		max( e.f_estado_activo ) over w1 AS f_ult_estado_activo,
		max( e.f_estado_fabricacion ) over w1 AS f_ult_estado_fabricacion,
		max( e.f_estado_ensayo ) over w1 AS f_ult_estado_ensayo 
	FROM
		gstpr_wm_tramos AS s
		LEFT JOIN gstpr_wm_isometricos AS i ON i.id_isometrico = s.id_isometrico
		LEFT JOIN gstpr_wm_datos_caracteristicas_tramo AS c ON c.id_tramo = s.id_tramo
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = c.id_caracteristica
		LEFT JOIN gstpr_wm_datos_estados_tramo AS e ON e.id_tramo = s.id_tramo
		LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = e.id_estado_activo
		LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = e.id_estado_fabricacion
		LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = e.id_estado_ensayo 
	 	LEFT JOIN w3 as w3 on w3.id_tramo=s.id_tramo
		WHERE
		i.id_asunto = " & id_asunto & " 
	GROUP BY
		s.id_tramo,
		c.id_datos_caracteristicas_tramo,
		e.id_estado_tramo 
		window w1 as (PARTITION BY s.id_tramo),
		w2 as (PARTITION BY s.id_tramo ORDER BY e.id_estado_tramo DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW)
	) AS a 
WHERE
	a.f_eliminar IS NULL 
GROUP BY
	a.id_tramo;"
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        ' Fill adds to existing rows, so the shared wm_tramos table is emptied first; it is then
        ' returned as the same object.
        wm_tramos.Clear()
        conDataAdapter.Fill(wm_tramos)
        cnn.cerrarConexion()
        Return wm_tramos
    End Function
    ''' <summary>
    ''' Runs the SQL text produced by wm_caracteristicas_de_ordenes_fabricacion for the asunto and
    ''' returns it in the shared wm_orden_fabricacion table, which is cleared before filling.
    ''' </summary>
    Function wm_orden_fabricacion_por_asunto(id_asunto As Integer) As DataTable
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        Dim queryString As String = wm_caracteristicas_de_ordenes_fabricacion(id_asunto)
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        wm_orden_fabricacion.Clear()
        conDataAdapter.Fill(wm_orden_fabricacion)
        cnn.cerrarConexion()
        Return wm_orden_fabricacion
    End Function
    ''' <summary>
    ''' Returns, without running it, a pivot query that gives one row per union with one column per
    ''' union characteristic (general element 3, type other than 2, in the orden sequence) plus
    ''' codes, order code and current states. The Select Case picks the filter: 1 by isometric, 2 by
    ''' circuit, 3 by asunto through the isometric, and 9 by tramo. Every filter also excludes
    ''' active state 2.
    ''' </summary>
    Function wm_caracteristicas_de_uniones(id_elemento_general As Integer, id_ As Integer) As String 'aqui id_, puede ser tanto un id_isometrico como un id_tramo
        Dim sql_condicion As String
        Select Case id_elemento_general
            Case 1
                sql_condicion = " WHERE e1.id_estado_activo <> 2 AND u.id_isometrico = " & id_
            Case 2
                sql_condicion = " WHERE e1.id_estado_activo <> 2 AND u.id_circuito = " & id_
            Case 3
                sql_condicion = " WHERE e1.id_estado_activo <> 2 AND i.id_asunto = " & id_
            Case 9
                sql_condicion = " WHERE e1.id_estado_activo <> 2 AND u.id_tramo = " & id_
        End Select

        Dim caract_ As New DataTable
        ' CTE w links each union to the code of its live fabrication order, and w1 attaches a
        ' paint state to each union through its tramo. The outer select shows the paint state
        ' instead of the fabrication state when fabrication is 'pintad@' and the paint state is
        ' present and not 'liberado'. For example, 'pintad@' with paint state P gives P, while
        ' 'pintad@' with a NULL paint state stays 'pintad@'.
        Dim str_select As String = "WITH w as (SELECT p.id_union, o.cod_orden_fabricacion FROM gstpr_wm_ordenes_fabricacion as o 
    LEFT JOIN gstpr_wm_datos_produccion_union as p on p.id_orden_fabricacion=o.id_orden_fabricacion and p.f_eliminar IS NULL WHERE o.f_eliminar IS NULL ), w1 as (SELECT
	u.id_union, t.id_tramo, ep.id_dato_estado_pintura, e.cod_estado_pintura, MIN( ep.id_estado_pintura ) over w as id_est_pintura, FIRST_VALUE(e.cod_estado_pintura) over w AS est_pintura 
    FROM gstpr_wm_uniones AS u LEFT JOIN gstpr_wm_tramos AS t ON t.id_tramo = u.id_tramo LEFT JOIN gstpr_wm_datos_estados_pintura AS ep ON ep.id_tramo = t.id_tramo and ep.f_eliminar IS NULL
	LEFT JOIN gstpr_wm_estados_pintura AS e ON e.id_estado_pintura = ep.id_estado_pintura AND ep.f_eliminar IS NULL WHERE u.f_eliminar IS NULL GROUP BY u.id_union window w as 
    (PARTITION BY e.cod_estado_pintura ORDER BY u.id_union ASC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW ))
    SELECT z.id_union, z.cod_union, z.cod_isometrico, z.cod_circuito, z.cod_tramo, z.est_activo, if(z.est_fabricacion='pintad@' AND (z.est_pintura <> 'liberado' AND NOT ISNULL(z.est_pintura)) , z.est_pintura, z.est_fabricacion) as est_fabricacion, z.est_ensayo, z.cod_orden_fabricacion, "

        Dim select_ As String = Nothing

        Dim str_sele_2 As String = " FROM("
        ' Inner per-row select. Window w2 orders a union's state rows by id_estado_union
        ' descending, so each FIRST_VALUE takes the codes from the union's highest-id state row.
        Dim str_union As String = "SELECT u.id_union, u.cod_union, t.cod_tramo, i.cod_isometrico, c.cod_circuito, cr.cod_caracteristica, car.id_valor, w.cod_orden_fabricacion, 
FIRST_VALUE(e1.cod_estado_activo) over w2 AS est_activo,
FIRST_VALUE(e2.cod_estado_fabricacion) over w2 AS est_fabricacion,
FIRST_VALUE(e3.cod_estado_ensayo) over w2 AS est_ensayo, "

        Dim select_2 As String = Nothing
        ' Starts with a comma because the trailing ", " of the pivot columns is trimmed before
        ' this piece is appended.
        Dim sql_from_est As String = ", w1.est_pintura FROM gstpr_wm_uniones as u "
        Dim sql_union_ As String = " LEFT JOIN gstpr_wm_datos_estados_union as est on est.id_union=u.id_union AND est.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = est.id_estado_activo  
	LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = est.id_estado_fabricacion
	LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = est.id_estado_ensayo 
	LEFT JOIN gstpr_wm_datos_caracteristicas_union as car on car.id_union=u.id_union AND car.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica 
    LEFT JOIN gstpr_wm_isometricos As i on i.id_isometrico=u.id_isometrico 
    LEFT JOIN gstpr_wm_circuitos As c on c.id_circuito=u.id_circuito 
    LEFT JOIN gstpr_wm_tramos As t On t.id_tramo=u.id_tramo 
    LEFT JOIN w as w on w.id_union=u.id_union 
    LEFT JOIN w1 AS w1 ON w1.id_union=u.id_union "

        ' Defines windows d and w2, which the inner select refers to. This text is appended after
        ' the WHERE condition, the order MySQL requires for a window clause.
        Dim sql_cierre As String = " window d As (PARTITION BY car.id_caracteristica, u.id_union), w2 as (PARTITION BY u.id_union ORDER BY est.id_estado_union DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "
        Dim sql_cierre_2 As String = " ) as z "

        ' Collapses the inner rows, one per union and characteristic, into a single row per union
        ' for the GROUP_CONCAT columns.
        Dim group_by As String = " GROUP BY z.id_union "

        'Seleccionamos solo las caracteristicas que competen a ese elemento General (isometrica, circuitos o uniones) en la tabla de caracteristicas. Lo que queremos es que nuevas caracteristicas introducidas quede reflejada en los estados de producto y el la visual.
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If
        ' Reads only characteristics of general element 3 (unions), so a newly added union
        ' characteristic gets its own column without any code change.
        Dim queryString As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 3 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        caract_.Clear()
        conDataAdapter.Fill(caract_)
        cnn.cerrarConexion()

        Dim num As Integer = 1

        ' Each characteristic adds two pieces. In the inner select, FIRST_VALUE over window d (one
        ' partition per characteristic and union) puts that characteristic's valor under its own
        ' column and '' under the others. In the outer select, GROUP_CONCAT(DISTINCT) folds those
        ' rows into one row per union, and NULLIF leaves the '' out, so no stray comma is joined to
        ' the value. The code is used bare as z.code and also inside a quoted literal, so it has to
        ' be a plain identifier with no quotes.
        For Each row In caract_.Rows
            select_ = select_ & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "

            select_2 = select_2 & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "
            num += 1
        Next
        ' Removes the trailing ", " left by the loop. For example, "...NULLIF(z.A, '')), '') as
        ' `A`, " ends up as "...NULLIF(z.A, '')), '') as `A`".
        select_ = select_.Substring(0, select_.Length - 2)

        ' Both trims assume at least one characteristic row; with none, select_ and select_2 stay
        ' Nothing and reading their Length throws a NullReferenceException.
        select_2 = select_2.Substring(0, select_2.Length - 2)

        ' Assembled in this order: CTEs and outer columns, then " FROM(" with the inner select and
        ' its pivot columns, then the paint column, FROM and joins, then the WHERE filter, the
        ' window definitions, the closing ") as z", and finally the GROUP BY.
        Return str_select & select_ & str_sele_2 & str_union & select_2 & sql_from_est & sql_union_ & sql_condicion & sql_cierre & sql_cierre_2 & group_by
    End Function
    ''' <summary>
    ''' Builds, without running it, the same kind of pivot query for the isometrics of id_asunto:
    ''' one row per isometric with its code, current states and one column per isometric
    ''' characteristic (general element 1, type other than 2). Isometrics in active state 2 are
    ''' excluded.
    ''' </summary>
    Function wm_caracteristicas_de_isometricos(id_asunto As Integer) As String
        Dim caract_ As New DataTable
        ' CTE w supplies est_pintura for each isometric through the paint-state rows of its
        ' tramos. The outer select applies the same swap of 'pintad@' for a paint state that is
        ' present and not 'liberado' as in the union query.
        Dim str_select As String = "WITH w as (SELECT t.id_isometrico, MIN( ep.id_estado_pintura ) over w as id_est_pintura, FIRST_VALUE(e.cod_estado_pintura) over w AS est_pintura 
    FROM gstpr_wm_datos_estados_pintura AS ep LEFT JOIN gstpr_wm_tramos AS t ON t.id_tramo = ep.id_tramo LEFT JOIN gstpr_wm_estados_pintura AS e ON e.id_estado_pintura = ep.id_estado_pintura 
    AND ep.f_eliminar IS NULL WHERE t.f_eliminar IS NULL window w as (PARTITION BY e.cod_estado_pintura ORDER BY ep.id_estado_pintura ASC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW )) 
    SELECT z.id_isometrico, z.cod_isometrico, z.est_activo, if(z.est_fabricacion='pintad@' AND (z.est_pintura <> 'liberado' AND NOT ISNULL(z.est_pintura)) , z.est_pintura, z.est_fabricacion) as est_fabricacion, 
    z.est_ensayo, "
        Dim select_ As String = Nothing

        Dim str_sele_2 As String = " FROM("
        Dim str_union As String = "SELECT i.id_isometrico, i.cod_isometrico, cr.cod_caracteristica, car.id_valor, 
    FIRST_VALUE(e1.cod_estado_activo) over w2 AS est_activo,
    FIRST_VALUE(e2.cod_estado_fabricacion) over w2 AS est_fabricacion,
    FIRST_VALUE(e3.cod_estado_ensayo) over w2 AS est_ensayo, "

        Dim select_2 As String = Nothing
        ' Despite its name, this piece holds the WHERE filter; it is placed after the joins when
        ' the query is assembled.
        Dim sql_from_est As String = " WHERE e1.id_estado_activo <> 2 AND i.id_asunto = " & id_asunto
        Dim sql_from As String = " , w.est_pintura FROM gstpr_wm_isometricos as i "
        Dim sql_union_ As String = " LEFT JOIN gstpr_wm_datos_estados_isometrico as est on est.id_isometrico=i.id_isometrico AND est.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_estados_activos AS e1 ON e1.id_estado_activo = est.id_estado_activo 
	LEFT JOIN gstpr_wm_estados_fabricacion AS e2 ON e2.id_estado_fabricacion = est.id_estado_fabricacion
	LEFT JOIN gstpr_wm_estados_ensayos AS e3 ON e3.id_estado_ensayo = est.id_estado_ensayo 
	LEFT JOIN gstpr_wm_datos_caracteristicas_isometrico as car on car.id_isometrico=i.id_isometrico AND car.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica 
    LEFT JOIN w AS w ON w.id_isometrico=i.id_isometrico "

        ' Window d gives one partition per characteristic and isometric for the pivot values, and
        ' w2 orders each isometric's state rows by id_estado_isometrico descending, so FIRST_VALUE
        ' takes the highest-id state.
        Dim sql_cierre As String = " window d As (PARTITION BY car.id_caracteristica, i.id_isometrico), w2 as (PARTITION BY i.id_isometrico ORDER BY est.id_estado_isometrico DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "
        Dim sql_cierre_2 As String = " ) as z "

        Dim group_by As String = " GROUP BY z.id_isometrico "

        'Seleccionamos solo las caracteristicas que competen a ese elemento General (isometrica, circuitos o uniones) en la tabla de caracteristicas. Lo que queremos es que nuevas caracteristicas introducidas quede reflejada en los estados de producto y el la visual.
        Dim cnn As New Conexion
        If Not cnn.isOpen Then
            cnn.abrirConexion()
        End If

        ' Reads only characteristics of general element 1 (isometrics), in orden order, so a new
        ' isometric characteristic becomes a new column automatically.
        Dim queryString As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 1 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim conDataAdapter As New MySqlDataAdapter(queryString, cnn.conexion)
        caract_.Clear()
        conDataAdapter.Fill(caract_)
        cnn.cerrarConexion()

        Dim num As Integer = 1

        ' Each characteristic adds one GROUP_CONCAT column to the outer select and one FIRST_VALUE
        ' column over window d to the inner select, following the same scheme as in the union
        ' query.
        For Each row In caract_.Rows

            select_ = select_ & "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & row("cod_caracteristica") & ", '')), '') as `" & row("cod_caracteristica") & "`, "

            select_2 = select_2 & " FIRST_VALUE(IF(cr.cod_caracteristica ='" & row("cod_caracteristica") & "', car.valor, '')) over d as `" & row("cod_caracteristica") & "`, "
            num += 1
        Next
        ' Removes the trailing ", " from both lists; with no characteristic rows, select_ is
        ' Nothing and this line throws a NullReferenceException.
        select_ = select_.Substring(0, select_.Length - 2)

        select_2 = select_2.Substring(0, select_2.Length - 2)

        ' The order differs from the union builder: the paint column and FROM come first, then the
        ' joins, then the WHERE held in sql_from_est, then the windows, the closing ") as z" and
        ' the GROUP BY on z.id_isometrico.
        Return str_select & select_ & str_sele_2 & str_union & select_2 & sql_from & sql_union_ & sql_from_est & sql_cierre & sql_cierre_2 & group_by
    End Function

End Class
