' Runs the MySQL reads and writes behind fabrication orders. It covers lookup lists, cut pieces
' (despiece) and their split into derived pieces, unions and spools with a computed fabrication
' state, order creation and deletion, marking unions as assembled or welded, provisional material
' holds and paint records, plus a parallel set of wm_ queries over gstpr_wm tables. Each method
' creates, opens and closes its own Conexion, so no connection is carried from one call to the
' next. The shared state is the asunto and _auth_id given to the constructor, which filter queries
' and fill user columns, and the DataTable fields that getters clear, refill and return by
' reference. Most write methods catch errors, close the connection and report through MsgBox
' rather than rethrowing.
Imports MySqlConnector

Public Class Consultas_OrdenFabricacion
    ''' <summary>
    ''' Concatenated directly into SQL as the acting user: usuario, u_crear, u_eliminar,
    ''' empleado_eliminar, empleado_crear and id_usuario all take this value. It must therefore be
    ''' numeric text for those statements to parse.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' The current asunto. GetTodosIsometricos, GetSpool with -1, GetColadasMaporte,
    ''' wm_GetColadasMaporte, GetOrdenFabricacion and the INSERT in Crear_OrdenFabricacion filter or
    ''' stamp rows with it.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer
    Public _obra_generica As Integer
    ''' <summary>
    ''' Each getter clears its table, fills it and returns the field itself, not a copy. A second
    ''' call to the same getter therefore empties and refills a table a caller may still be holding
    ''' or showing.
    ''' </summary>
    Private todosAsuntos As DataTable = New DataTable()
    Private todosListasdeMateriales As DataTable = New DataTable()
    Private todosDespiece As DataTable = New DataTable()
    Private todosTuberos As DataTable = New DataTable()
    Private todosSoldadores As DataTable = New DataTable()
    Private TodosIsometrico As DataTable = New DataTable()
    Private todosSpool As DataTable = New DataTable()
    ''' <summary>
    ''' Filled by GetUnion for grupo 0 or 1 and then read by it to build the id list. For any other
    ''' grupo the rows left by the previous call are reused.
    ''' </summary>
    Public todosUnion_id As DataTable = New DataTable()
    ''' <summary>
    ''' Filled only by GetSpool when it is given a real isometric id. With -1 it keeps whatever the
    ''' last call loaded.
    ''' </summary>
    Public todosSpool_id As DataTable = New DataTable()
    Private todosUnion As DataTable = New DataTable()
    Private todosWPS As DataTable = New DataTable()
    Private todosColadasMaporte As DataTable = New DataTable()
    Private todosDatosUnion As DataTable = New DataTable()
    ''' <summary>
    ''' GetDatosReservaDespiece and GetOrdenFabricacion both fill this table. Calling either
    ''' discards the rows the other loaded, and despiece reads it right after its own refill.
    ''' </summary>
    Private DatosReservaDespiece As DataTable = New DataTable()
    Private todosOrdenFabricacion As DataTable = New DataTable()
    ''' <summary>
    ''' GetDatosOrdenFabricacion, wm_GetDatosOrdenFabricacion, wm_GetDatosListaddcc and
    ''' wm_GetOrdenFabricacion all clear and refill this one table, so their results overwrite each
    ''' other.
    ''' </summary>
    Private todosDatosOrdenFabricacion As DataTable = New DataTable()
    Private todosDatosFabricacionPorUnion As DataTable = New DataTable()
    Private todosDatosSeleccionadosPorUnion As DataTable = New DataTable()
    Private todosRalPintura As DataTable = New DataTable()

    ''' <summary>
    ''' The string arguments are converted implicitly to the Integer fields. Non-numeric text for
    ''' asunto, id_cliente or obra_generica throws an InvalidCastException here.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String, obra_generica As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
        Me._obra_generica = obra_generica
    End Sub

    ''' <summary>
    ''' Returns every asunto as nombre/codigo pairs, the same column shape as the other lookup
    ''' getters in this class.
    ''' </summary>
    Public Function GetAsunto() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosAsuntos.Clear()
        comando.Fill(todosAsuntos)
        c.cerrarConexion()
        Return todosAsuntos
    End Function

    ''' <summary>
    ''' Looks up the name of one asunto by id. It returns "" when no row matches, because dev keeps
    ''' its initial value.
    ''' </summary>
    Public Function Nombre_Asunto(ByVal id_asunto As Integer) As String
        Dim dev As String = ""
        Dim c As Conexion = New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String = "SELECT asunto FROM asuntos WHERE id_asunto = " & id_asunto
        Dim comando As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        ' If several rows came back, the last one read wins. A NULL asunto would fail the
        ' conversion to String.
        While (dr.Read())
            dev = dr("asunto")
        End While
        dr.Close()

        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Material lists not marked deleted (f_eliminar IS NULL), sorted by name. Pass -1 to list them
    ''' across all asuntos.
    ''' </summary>
    Public Function GetMateriales(ByVal asunto As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim _asunto = ""
        ' -1 means no asunto filter. Any other value appends a clause; for example, 7 gives " AND
        ' id_asunto = 7".
        If asunto = -1 Then
        Else
            _asunto = " AND id_asunto = " & asunto
        End If
        Dim sql As String = "SELECT id_lista_mat AS codigo, lista_materiales AS nombre FROM gstpr_prod_list_listademateriales WHERE f_eliminar IS NULL " & _asunto & " ORDER BY nombre"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosListasdeMateriales.Clear()
        comando.Fill(todosListasdeMateriales)
        c.cerrarConexion()
        Return todosListasdeMateriales
    End Function

    ''' <summary>
    ''' Paint RAL lookup with no filter, returned as codigo/nombre.
    ''' </summary>
    Public Function GetRalPintura() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT id_ral_pintura AS codigo, ral_pintura AS nombre FROM gstpr_prod_pint_ral"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosRalPintura.Clear()
        comando.Fill(todosRalPintura)
        c.cerrarConexion()
        Return todosRalPintura
    End Function

    ''' <summary>
    ''' Lists list elements and their cut pieces with assigned and pending quantities and a computed
    ''' estado. A value of -1 for id_asunto or id_lista drops that filter.
    ''' </summary>
    Public Function GetDespiece(ByVal id_asunto As Integer, ByVal id_lista As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim _id_asunto = ""
        ' The two optional clauses are placed between the fixed WHERE conditions and the GROUP BY.
        ' With both at -1, pieces from every list are returned.
        If id_asunto = -1 Then
        Else
            _id_asunto = " AND lm.id_asunto = " & id_asunto
        End If
        Dim _id_lista = ""
        If id_lista = -1 Then
        Else
            _id_lista = " AND l.id_lista = " & id_lista
        End If
        ' cod_despiece joins the element id and piece id, for example 15 and 42 give "15_D42"; an
        ' element with no piece shows just 15. UD_asignadas adds the assignment rows that use the
        ' piece as material1 to those that use it as material2. That sum is halved and rounded
        ' unless the joined assignment has the same piece on both sides. For example, 3 + 1 = 4
        ' becomes 2. With no assignment, the condition is NULL, so the halved branch runs and 0/2
        ' gives 0. UD_pte_asignar is cantidad minus that figure.
        Dim sql As String = "SELECT 
        d.id_despiece,
        l.id_elementos_lista,
        IF(d.id_despiece is not null, CONCAT(l.id_elementos_lista, '_D', d.id_despiece), l.id_elementos_lista) as cod_despiece,
        CONCAT(mc.cod_material_cliente, ' - ', mc.descripcion) as Material,
        d.cantidad AS UD_DESPIECE,
		IF(a.id_material1=a.id_material2,ROUND(((
			SELECT
				COUNT( a1.id_material1 ) 
			FROM
				gstpr_prod_list_asignacionmateriales AS a1 
			WHERE
				a1.id_material1 = d.id_despiece 
				) + ( SELECT COUNT( a1.id_material2 ) FROM gstpr_prod_list_asignacionmateriales AS a1 WHERE a1.id_material2 = d.id_despiece )),
		0 
	),ROUND(((
			SELECT
				COUNT( a1.id_material1 ) 
			FROM
				gstpr_prod_list_asignacionmateriales AS a1 
			WHERE
				a1.id_material1 = d.id_despiece 
				) + ( SELECT COUNT( a1.id_material2 ) FROM gstpr_prod_list_asignacionmateriales AS a1 WHERE a1.id_material2 = d.id_despiece ))/ 2,
		0 
	)) AS UD_asignadas,
	IF(a.id_material1=a.id_material2,d.cantidad - ROUND(((
			SELECT
				COUNT( a1.id_material1 ) 
			FROM
				gstpr_prod_list_asignacionmateriales AS a1 
			WHERE
				a1.id_material1 = d.id_despiece 
				) + ( SELECT COUNT( a1.id_material2 ) FROM gstpr_prod_list_asignacionmateriales AS a1 WHERE a1.id_material2 = d.id_despiece )),
		0 
	),d.cantidad - ROUND(((
			SELECT
				COUNT( a1.id_material1 ) 
			FROM
				gstpr_prod_list_asignacionmateriales AS a1 
			WHERE
				a1.id_material1 = d.id_despiece 
				) + ( SELECT COUNT( a1.id_material2 ) FROM gstpr_prod_list_asignacionmateriales AS a1 WHERE a1.id_material2 = d.id_despiece ))/ 2,
		0 
	)) AS UD_pte_asignar,
        d.largo AS Dimensiones,
        l.fecha_limite,
        d.fecha_alta as Recepcionado,
        l.id_material,
        format(d.pz_resto,'#.###') as pz_resto,
        format(d.pz_enteras,'#.###') as pz_enteras,
        d.origen,
        mc.Estandar,
        IF((SELECT COUNT(p.id_produccion_iso) FROM gstpr_iso_produccion as p WHERE p.fecha_eliminar IS NULL AND p.fabricado IS NOT NULL AND p.id_union IN(SELECT a.id_union FROM gstpr_prod_list_asignacionmateriales 
        as a WHERE a.id_union IN(SELECT id_union FROM gstpr_iso_produccion where orden_fabricacion is not null) AND a.fecha_quitar_asignacion IS NULL AND (a.id_material1 = d.id_despiece OR a.id_material2 = d.id_despiece))) = d.cantidad and (SELECT COUNT(p.id_produccion_iso) 
        FROM gstpr_iso_produccion as p WHERE p.fecha_eliminar IS NULL AND p.fabricado IS NOT NULL AND p.id_union IN(SELECT a.id_union FROM gstpr_prod_list_asignacionmateriales as a WHERE a.id_union IN(SELECT id_union FROM gstpr_iso_produccion where orden_fabricacion is not null) 
        AND a.fecha_quitar_asignacion IS NULL AND (a.id_material1 = d.id_despiece OR a.id_material2 = d.id_despiece))) <> 0,'FABRICADO', 
        IF(ROUND(((SELECT COUNT(a1.id_material1) from gstpr_prod_list_asignacionmateriales as a1 where a1.id_material1=d.id_despiece) + (SELECT COUNT(a1.id_material2) from gstpr_prod_list_asignacionmateriales as a1 
        where a1.id_material2=d.id_despiece))/2, 0) = d.cantidad AND ROUND(((SELECT COUNT(a1.id_material1) from gstpr_prod_list_asignacionmateriales as a1 where a1.id_material1=d.id_despiece) + 
        (SELECT COUNT(a1.id_material2) from gstpr_prod_list_asignacionmateriales as a1 where a1.id_material2=d.id_despiece))/2, 0) <> 0 , 'ASIGNADO', 
        IF((SELECT COUNT(d1.id_despiece) FROM gstpr_prod_list_despiece as d1 WHERE d1.reservado IS NOT NULL AND d1.id_despiece = d.id_despiece)  > 0,'RESERVADO','DISPONIBLE'))) AS estado
        FROM gstpr_prod_list_elementosdelalista as l
        LEFT JOIN gstpr_prod_list_despiece as d on d.id_elementos_lista=l.id_elementos_lista
        LEFT JOIN gstpr_prod_list_estadoselementos as e on e.id_elemento=l.id_elementos_lista
        LEFT JOIN gstpr_prod_list_material_cliente as mc on mc.id_material=l.id_material
        LEFT JOIN gstpr_prod_list_listademateriales as lm on lm.id_lista_mat=l.id_lista
        LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_material1=d.id_despiece or a.id_material2=d.id_despiece 
        WHERE d.pasa_a_despiece IS NULL AND d.id_resto IS NULL " & _id_asunto & _id_lista & " GROUP BY l.id_elementos_lista, d.id_despiece"
        ' In the SQL above, estado is chosen in order. It is FABRICADO when the count of
        ' fabricated, undeleted production rows tied through active assignments equals cantidad
        ' and is non-zero. Otherwise it is ASIGNADO when the halved assignment count equals
        ' cantidad and is non-zero, then RESERVADO when reservado is set, and DISPONIBLE in every
        ' other case. The WHERE hides pieces already split (pasa_a_despiece) and rows with
        ' id_resto, but keeps elements with no piece because their NULL columns pass. GROUP BY
        ' collapses the assignment join to one row per piece.
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDespiece.Clear()
        comando.Fill(todosDespiece)
        c.cerrarConexion()
        Return todosDespiece
    End Function
    ''' <summary>
    ''' Employees whose contract covers fecha, named "surname, name_code" and sorted by that name.
    ''' An employee with several contracts covering fecha appears once per contract.
    ''' </summary>
    Public Function GetTuberos(ByVal fecha As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado 
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) ORDER BY nombre"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        ' Nothing becomes an empty string, so the query still runs but compares the contract dates
        ' against ''. estado_empleado gives 'Sin Histórico' when f_alta equals fecha and 'Alta'
        ' when it is earlier; with an f_baja set it gives 'Alta (con Baja planificada)' unless
        ' f_baja is earlier.
        comando.SelectCommand.Parameters.AddWithValue("@fecha", If(fecha, ""))
        todosTuberos.Clear()
        comando.Fill(todosTuberos)
        c.cerrarConexion()
        Return todosTuberos
    End Function
    ''' <summary>
    ''' Same contract filter and estado_empleado as GetTuberos. The name starts with cod_soldador,
    ''' and only employees with a welder code are kept.
    ''' </summary>
    Public Function GetSoldadores(ByVal fecha As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        ' ordenar drops the first two characters of cod_soldador and casts the rest to a number,
        ' so 'AB7' gives 7 and 'AB12' gives 12. This sorts 7 before 12, unlike text order. HAVING
        ' with no GROUP BY filters rows the way a WHERE on cod_soldador would.
        Dim sql As String = "SELECT concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) HAVING e.cod_soldador IS NOT NULL ORDER BY ordenar"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        comando.SelectCommand.Parameters.AddWithValue("@fecha", If(fecha, ""))
        todosSoldadores.Clear()
        comando.Fill(todosSoldadores)
        c.cerrarConexion()
        Return todosSoldadores
    End Function

    ''' <summary>
    ''' Undeleted isometrics of the instance asunto with their catalogue descriptions joined in. An
    ''' isometric with several revision rows appears once per revision.
    ''' </summary>
    Public Function GetTodosIsometricos() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT
i.id_isometrico,
i.cod_isometrico,
i.plano,
d.diametro_pulgadas as diametro,
s.system as `P&ID`,
u.unidad,
m.modulo,
l.linea,
h.hoja,
c.categoria,
sv.servicio,
e.especificacion,
mt.material,
r.revision,
i.Observaciones
FROM gstpr_iso_isometricos as i
LEFT JOIN gstpr_iso_diametros as d on d.id_diametro=i.id_diametro
LEFT JOIN gstpr_iso_system as s on s.id_system=i.id_system
LEFT JOIN gstpr_iso_unidad as u on u.id_unidad=i.id_unidad
LEFT JOIN gstpr_iso_modulo as m on m.id_modulo=i.id_modulo
LEFT JOIN gstpr_iso_linea as l on l.id_linea=i.id_linea
LEFT JOIN gstpr_iso_hoja as h on h.id_hoja=i.id_hoja
LEFT JOIN gstpr_iso_categoria as c on c.id_categoria=i.id_categoria
LEFT JOIN gstpr_iso_servicio as sv on sv.id_servicio=i.id_servicio
LEFT JOIN gstpr_iso_especificacion as e on e.id_especificacion=i.id_especificacion
LEFT JOIN gstpr_iso_material as mt on mt.id_material=i.id_material
LEFT JOIN gstpr_iso_revision as r on r.id_isometrico=i.id_isometrico
WHERE i.fecha_eliminar IS NULL AND i.id_asunto = " & asunto & " ORDER BY i.cod_isometrico"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        TodosIsometrico.Clear()
        comando.Fill(TodosIsometrico)
        c.cerrarConexion()
        Return TodosIsometrico
    End Function

    Public Function GetSpool(ByVal id_isometrico As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String
        ' This side list is loaded only for a real id. Its result is separate from the returned
        ' summary.
        If id_isometrico <> -1 Then
            sql = "SELECT spool AS nombre, id_spool AS codigo FROM gstpr_iso_spool WHERE fecha_eliminar IS NULL AND id_isometrico = " & id_isometrico
            Dim comando = New MySqlDataAdapter(sql, c.conexion)
            todosSpool_id.Clear()
            comando.Fill(todosSpool_id)
        End If
        Dim _id_isometrico As String
        ' -1 widens the summary to every isometric of the instance asunto; otherwise only that
        ' isometric's unions are counted.
        If id_isometrico = -1 Then
            _id_isometrico = " AND i.id_asunto = " & asunto
        Else
            _id_isometrico = " AND u.id_isometrico = " & id_isometrico
        End If
        ' Unions are grouped by spool, and unions without a spool fall into one 'No asignado' row.
        ' x supplies the highest paint estado per spool, and x2 counts the distinct fabricated
        ' union codes per spool. Total_uniones 5 with x2.uniones 3 gives 'NO FABRIC (2)'. With no
        ' x2 row the difference is NULL, the IF fails and IFNULL shows the total, 'NO FABRIC (5)'.
        ' pintar_en_campo and estado '1'/'0' are mapped to text, and any other value becomes ''.
        sql = "SELECT
	i.cod_isometrico AS Isometrico,
	i.id_isometrico,
	s.id_spool,
	IFNULL( s.spool, 'No asignado' ) AS spool,
	COUNT( u.id_union ) AS Total_uniones,
IF(	COUNT( u.id_union )- x2.uniones = 0, 'FABRICADO',	CONCAT( 'NO FABRIC (', IFNULL( COUNT( u.id_union )- x2.uniones, COUNT( u.id_union )), ')' )) AS estado_fabricacion,
IF(	x.pintar_en_campo = '1', 'pintar_en_campo',	IF( x.pintar_en_campo = '0', 'pintar_en_taller', '' )) AS pintar_en_campo,
IF(	x.estado = '1',	'recibido de pintura',	IF( x.estado = '0', 'enviado a pintura', '' )) AS estado_pintura,
	x.fecha,
	x.destino, 
    x.estado
FROM gstpr_iso_union AS u
	LEFT JOIN gstpr_iso_spool AS s ON s.id_spool = u.spool
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico
	LEFT JOIN gstpr_prod_pint_pintura AS pt ON pt.id_spool = s.id_spool
	LEFT JOIN (	SELECT
		pt1.id_spool,
		pt1.destino,
		pt1.pintar_en_campo,
		MAX( pt1.estado ) AS estado,
		pt1.fecha 
	FROM gstpr_prod_pint_pintura AS pt1 
	WHERE	pt1.fecha_eliminar IS NULL AND pt1.estado = ( SELECT MAX( estado ) FROM gstpr_prod_pint_pintura WHERE fecha_eliminar IS NULL AND id_spool = pt1.id_spool ) 
	GROUP BY	pt1.id_spool) AS x ON x.id_spool = s.id_spool
	LEFT JOIN (	SELECT
		COUNT( DISTINCT u.cod_union ) AS uniones,
		p.fabricado AS estado,
		i.cod_isometrico,
		s.id_spool,
		IFNULL( s.spool, 'No asignado' ) AS spool 
	FROM	gstpr_iso_produccion AS p
		LEFT JOIN gstpr_prod_list_asignacionmateriales AS a ON a.id_union = p.id_union
		LEFT JOIN gstpr_iso_union AS u ON u.id_union = p.id_union AND u.fecha_eliminar IS NULL 
		LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico AND i.fecha_eliminar IS NULL 
		LEFT JOIN gstpr_iso_spool AS s ON s.id_spool = u.spool AND s.fecha_eliminar IS NULL 
	WHERE	p.fabricado = 1 AND p.fecha_eliminar IS NULL 
	GROUP BY	estado,	spool) AS x2 ON x2.id_spool = s.id_spool 
WHERE	u.fecha_eliminar IS NULL " & _id_isometrico & " 
GROUP BY u.spool"

        Dim comando2 As New MySqlDataAdapter(sql, c.conexion)
        todosSpool.Clear()
        comando2.Fill(todosSpool)
        c.cerrarConexion()
        Return todosSpool
    End Function

    ''' <summary>
    ''' Returns production rows with staff names, material descriptions and a computed estado. grupo
    ''' 0 selects the unions of isometric id, and grupo 1 selects those of spool id.
    ''' </summary>
    Public Function GetUnion(ByVal grupo As Integer, ByVal id As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String
        If grupo = 0 Then
            sql = "SELECT cod_union AS nombre, id_union AS codigo FROM gstpr_iso_union WHERE fecha_eliminar IS NULL AND id_isometrico = " & id
            Dim comando = New MySqlDataAdapter(sql, c.conexion)
            todosUnion_id.Clear()
            comando.Fill(todosUnion_id)
        ElseIf grupo = 1 Then
            sql = "SELECT cod_union AS nombre, id_union AS codigo FROM gstpr_iso_union WHERE fecha_eliminar IS NULL AND spool = " & id
            Dim comando = New MySqlDataAdapter(sql, c.conexion)
            todosUnion_id.Clear()
            comando.Fill(todosUnion_id)
        End If
        Dim _union As String = ""
        ' Joins the codigo values into a comma list, so rows 3, 8 and 9 give "3, 8, 9", which is
        ' used in the IN clause below.
        For Each row As Object In todosUnion_id.Rows
            _union = _union & IIf(Len(_union) = 0, "", ", ") & row("codigo")
        Next
        Dim _id_union As String
        ' With no unions to filter by, the query falls back to every production row that already
        ' has an orden_fabricacion.
        If _union = "" Then
            _id_union = " p.orden_fabricacion IS NOT NULL AND "
        Else
            _id_union = " p.id_union In (" + _union + ") AND "
        End If
        ' estado is decided in order: FABRICADO needs an order and fabricado=1; EN FABRICACION
        ' needs an order and fabricado NULL; PTE. O FABRIC needs soldado1, both materials and no
        ' order. A row with an order and fabricado 2 reaches ASIGNADO if soldado1 and both
        ' materials are set, and SIN ASIGNAR otherwise. id_wps and material_aporte are returned as
        ' empty strings, and a union with several assignment rows yields several rows.
        sql = "SELECT
u.cod_union,
CONCAT(em1.apellidos, ', ', em1.nombre, '_', em1.cod_empleado) as tubero1,
CONCAT(em2.apellidos, ', ', em2.nombre, '_', em2.cod_empleado) as tubero2,
CONCAT(em3.cod_soldador, '_', em3.apellidos, ', ', em3.nombre)  as soldador1,
CONCAT(em4.cod_soldador, '_', em4.apellidos, ', ', em4.nombre) as soldador2,
'' as id_wps, -- p.id_wps,
'' as material_aporte,  -- p.material_aporte,
m1.descripcion as material1,
m2.descripcion as material2,
IF(p.orden_fabricacion IS NOT NULL AND p.fabricado=1, 'FABRICADO', IF(p.orden_fabricacion IS NOT NULL AND p.fabricado IS NULL, 'EN FABRICACION', 
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL and p.orden_fabricacion IS NULL, 'PTE. O FABRIC',
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL, 'ASIGNADO','SIN ASIGNAR')))) as estado,
a.id_material1,
a.id_material2,
p.id_union, 
i.id_isometrico,
u.spool,
p.armado1 as id_tubero1,
p.armado2 as id_tubero2,
p.soldado1 as id_soldador1,
p.soldado2 as id_soldador2,
p.id_produccion_iso,
p.orden_fabricacion
FROM gstpr_iso_produccion as p
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_union=p.id_union
LEFT JOIN gstpr_prod_list_despiece as d1 on d1.id_despiece=a.id_material1
LEFT JOIN gstpr_prod_list_despiece as d2 on d2.id_despiece=a.id_material2
LEFT JOIN gstpr_prod_list_elementosdelalista as e1 on e1.id_elementos_lista=d1.id_elementos_lista
LEFT JOIN gstpr_prod_list_elementosdelalista as e2 on e2.id_elementos_lista=d2.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as m1 on m1.id_material=e1.id_material
LEFT JOIN gstpr_prod_list_material_cliente as m2 on m2.id_material=e2.id_material
LEFT JOIN gstpr_iso_union as u on u.id_union=p.id_union and u.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico AND i.fecha_eliminar IS NULL
LEFT JOIN empleados as em1 on em1.cod_empleado=p.armado1
LEFT JOIN empleados as em2 on em2.cod_empleado=p.armado2
LEFT JOIN empleados as em3 on em3.cod_empleado=p.soldado1
LEFT JOIN empleados as em4 on em4.cod_empleado=p.soldado2
WHERE " & _id_union & " p.fecha_eliminar IS NULL"
        Dim comando3 As New MySqlDataAdapter(sql, c.conexion)
        todosUnion.Clear()
        comando3.Fill(todosUnion)
        c.cerrarConexion()
        Return todosUnion
    End Function

    ''' <summary>
    ''' Every welding procedure as nombre/codigo.
    ''' </summary>
    Public Function GetWPS() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT procedimiento AS nombre, id_wps AS codigo FROM gstpr_calidad_wps"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosWPS.Clear()
        comando.Fill(todosWPS)
        c.cerrarConexion()
        Return todosWPS
    End Function

    ''' <summary>
    ''' Castings with tipo_colada 1 for the instance asunto.
    ''' </summary>
    Public Function GetColadasMaporte() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT colada AS nombre, id_colada AS codigo FROM gstpr_calidad_coladas WHERE tipo_colada = 1 AND asunto = " & asunto
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosColadasMaporte.Clear()
        comando.Fill(todosColadasMaporte)
        c.cerrarConexion()
        Return todosColadasMaporte
    End Function

    ''' <summary>
    ''' Every column of one union by id, including a union whose fecha_eliminar is set.
    ''' </summary>
    Public Function GetDatosUnion(ByVal id_union As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT * FROM gstpr_iso_union WHERE id_union = " & id_union
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosUnion.Clear()
        comando.Fill(todosDatosUnion)
        c.cerrarConexion()
        Return todosDatosUnion
    End Function

    ''' <summary>
    ''' Fills the shared DatosReservaDespiece table with the reservation columns of one piece.
    ''' despiece reads it immediately after this call.
    ''' </summary>
    Public Function GetDatosReservaDespiece(ByVal id_despiece As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT reservado, id_reserva FROM gstpr_prod_list_despiece WHERE id_despiece = " & id_despiece
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        DatosReservaDespiece.Clear()
        comando.Fill(DatosReservaDespiece)
        c.cerrarConexion()
        Return DatosReservaDespiece
    End Function

    ''' <summary>
    ''' Creates a derived piece from piece id_despiece and then flags the source with
    ''' pasa_a_despiece = 1, which removes it from GetDespiece. accion selects which arguments
    ''' become the new row's cantidad and largo. The new row's origen is the source id, or Null when
    ''' id_despiece is -1, and any other accion runs no statement.
    ''' </summary>
    Public Function despiece(ByVal accion As Integer, ByVal id_elementolista As Integer, ByVal nueva_pz As Decimal, ByVal largo As Decimal, ByVal id_despiece As Integer, ByVal estandar As Decimal, ByVal pz_enteras As Integer, ByVal pz_resto As Integer, ByVal resto As Decimal, ByVal ult_resto As Decimal) As String
        Dim dev As String
        Dim id_reserva = -1
        Dim id_reserva_str = "#"
        ' Copies the source piece's reservation onto the new row. "#" and -1 mean no reservation
        ' and are written as Null. If several rows came back, the last one with reservado set
        ' wins.
        GetDatosReservaDespiece(id_despiece)
        For Each row As Object In DatosReservaDespiece.Rows
            If Not IsDBNull(row("reservado")) Then
                id_reserva = row("reservado")
                id_reserva_str = row("id_reserva")
            End If
        Next
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()

        ' Each case runs an INSERT followed by the flagging UPDATE as two separate calls. A
        ' failure after the INSERT leaves the new row in place with the source still visible.
        Select Case accion
            Case 1 'pedir ficha de pieza entera
                Try
                    Dim sql As String
                    ' Case 1: cantidad is nueva_pz and largo is largo. Decimal.ToString follows
                    ' the current culture, so the comma separator is swapped for a dot; 12,5
                    ' becomes 12.5 in the SQL.
                    sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, origen, id_resto, usuario, fecha_alta, reservado, id_reserva) VALUES
(" & id_elementolista & ", " & nueva_pz.ToString().Replace(",", ".") & ", " & largo.ToString().Replace(",", ".") & ", Null, " & IIf(id_despiece = -1, "Null", id_despiece) & ", Null,  
" & _auth_id & ", Now(), " & IIf(id_reserva = -1, "Null", id_reserva) & ", " & IIf(id_reserva_str = "#", "Null", "'" & id_reserva_str & "'") & ")"
                    c.manipuladorDatos(sql)
                    ' Flags the source piece so the split is not counted twice. Eliminar_Despiece
                    ' undoes this flag for a given origen.
                    sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece = " & id_despiece
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                Catch ex As Exception
                    c.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number, , Err.Description)
                End Try
            Case 2 'meter a despiece pieza entera sobrante
                Try
                    Dim sql As String
                    ' Case 2: cantidad is pz_enteras and largo is estandar. The pz_enteras column
                    ' itself is written as Null.
                    sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_enteras, origen, id_resto, usuario, fecha_alta, reservado, id_reserva) VALUES
(" & id_elementolista & ", " & pz_enteras.ToString().Replace(",", ".") & ", " & estandar.ToString().Replace(",", ".") & ", Null," & IIf(id_despiece = -1, "Null", id_despiece) & ", Null, 
" & _auth_id & ",Now()," & IIf(id_reserva = -1, "Null", id_reserva) & ", " & IIf(id_reserva_str = "#", "Null", "'" & id_reserva_str & "'") & ")"
                    c.manipuladorDatos(sql)
                    sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece = " & id_despiece
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                Catch ex As Exception
                    c.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number, , Err.Description)
                End Try
            Case 3 'meter a despiece resto
                Try
                    Dim sql As String
                    ' Case 3: cantidad is pz_resto and largo is resto. Both pz_resto and
                    ' pz_enteras columns are Null.
                    sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta, reservado, id_reserva) VALUES
(" & id_elementolista & ", " & pz_resto.ToString().Replace(",", ".") & ", " & resto.ToString().Replace(",", ".") & ", Null, Null, " & IIf(id_despiece = -1, "Null", id_despiece) & ", Null, 
" & _auth_id & ", Now()," & IIf(id_reserva = -1, "Null", id_reserva) & ", " & IIf(id_reserva_str = "#", "Null", "'" & id_reserva_str & "'") & ")"
                    c.manipuladorDatos(sql)
                    sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece = " & id_despiece
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                Catch ex As Exception
                    c.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number, , Err.Description)
                End Try
            Case 4 'meter resto en resto
                Try
                    Dim sql As String
                    ' Case 4: a single piece, cantidad 1, whose length is ult_resto.
                    sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, origen, id_resto, usuario, pz_enteras, fecha_alta, reservado, id_reserva) VALUES
(" & id_elementolista & ", 1, " & ult_resto.ToString().Replace(",", ".") & ", Null, " & IIf(id_despiece = -1, "Null", id_despiece) & ", Null, " & _auth_id & ", Null, 
Now()," & IIf(id_reserva = -1, "Null", id_reserva) & ", " & IIf(id_reserva_str = "#", "Null", "'" & id_reserva_str & "'") & ")"
                    c.manipuladorDatos(sql)
                    sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece = " & id_despiece
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                Catch ex As Exception
                    c.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number, , Err.Description)
                End Try
            Case 5 'meter pieza comercial (desde stock) en despiece
                Try
                    Dim sql As String
                    ' Case 5: same values as case 1, with pz_enteras also written as Null.
                    sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta, reservado, id_reserva) VALUES
(" & id_elementolista & ", " & nueva_pz.ToString().Replace(",", ".") & ", " & largo.ToString().Replace(",", ".") & ", Null, Null, " & IIf(id_despiece = -1, "Null", id_despiece) & ", Null, " & _auth_id & ", 
Now()," & IIf(id_reserva = -1, "Null", id_reserva) & ", " & IIf(id_reserva_str = "#", "Null", "'" & id_reserva_str & "'") & ")"
                    c.manipuladorDatos(sql)
                    sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece = " & id_despiece
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                Catch ex As Exception
                    c.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number, , Err.Description)
                End Try
            Case 6 'meter pieza comercial (desde stock) en despiece resto
                Try
                    Dim sql As String
                    ' Case 6: same values as case 3, taking pz_resto as quantity and resto as
                    ' length.
                    sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta, reservado, id_reserva) VALUES
(" & id_elementolista & ", " & pz_resto.ToString().Replace(",", ".") & ", " & resto.ToString().Replace(",", ".") & ", Null, Null, " & IIf(id_despiece = -1, "Null", id_despiece) & ", Null, " & _auth_id & ", 
Now()," & IIf(id_reserva = -1, "Null", id_reserva) & ", " & IIf(id_reserva_str = "#", "Null", "'" & id_reserva_str & "'") & ")"
                    c.manipuladorDatos(sql)
                    sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece= 1 WHERE id_despiece = " & id_despiece
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                Catch ex As Exception
                    c.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number, , Err.Description)
                End Try
        End Select

        Return dev
    End Function

    ''' <summary>
    ''' Returns 1 if any piece derived from origen has cantidad_asignada set, otherwise 0.
    ''' </summary>
    Public Function CuentaAsignacionDespiece(ByVal origen As Integer) As Integer
        Dim dev As Integer = 0
        Dim c As Conexion = New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String = "SELECT id_despiece FROM gstpr_prod_list_despiece WHERE cantidad_asignada IS NOT NULL AND origen = " & origen
        Dim comando As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        If dr.HasRows = False Then
            dev = 0
            dr.Close()
        Else
            While (dr.Read())
                If Not IsDBNull(dr("id_despiece")) Then
                    dev = 1
                End If
            End While
            dr.Close()
        End If

        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Returns the id of the undeleted production row for id_union, or -1 when there is none. If
    ''' several rows match, the last one read is returned.
    ''' </summary>
    Public Function Get_id_iso_produccion(ByVal id_union As Integer) As Integer
        Dim dev As Integer = 0
        Dim c As Conexion = New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String = "SELECT p.id_produccion_iso FROM gstpr_iso_produccion as p WHERE p.id_union = " & id_union & " AND p.fecha_eliminar IS NULL"
        Dim comando As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        If dr.HasRows = False Then
            dev = -1
            dr.Close()
        Else
            While (dr.Read())
                If Not IsDBNull(dr("id_produccion_iso")) Then
                    dev = CInt(dr("id_produccion_iso"))
                End If
            End While
            dr.Close()
        End If

        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Undoes a split. It hides every piece whose origen is the given id and clears pasa_a_despiece
    ''' on that id, so the source piece shows again in GetDespiece.
    ''' </summary>
    Public Function Eliminar_Despiece(ByVal origen As Integer)
        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            Dim sql As String
            ' The children are hidden before the parent is restored. If the second statement
            ' fails, both the children and the parent stay hidden.
            sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece = 1 WHERE origen = " & origen
            c.manipuladorDatos(sql)
            sql = "UPDATE gstpr_prod_list_despiece SET pasa_a_despiece = Null WHERE id_despiece = " & origen
            c.manipuladorDatos(sql)
            c.cerrarConexion()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Orders of the instance asunto, with the order id used as both codigo and nombre. Rows with
    ''' f_eliminar set are not filtered out. The result lands in DatosReservaDespiece, which
    ''' GetDatosReservaDespiece also uses.
    ''' </summary>
    Public Function GetOrdenFabricacion() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT id_orden_fabricacion AS codigo, id_orden_fabricacion AS nombre FROM gstpr_prod_list_ordenfabricacion WHERE id_asunto = " & asunto
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        DatosReservaDespiece.Clear()
        comando.Fill(DatosReservaDespiece)
        c.cerrarConexion()
        Return DatosReservaDespiece
    End Function

    ''' <summary>
    ''' accion 0 inserts a new order for the instance asunto and returns its id. Any other accion
    ''' updates f_fabricar and the responsable of id_orden and returns id_orden. On an error the
    ''' result is 0, the Integer default.
    ''' </summary>
    Public Function Crear_OrdenFabricacion(ByVal responsable As Integer, ByVal accion As Integer, ByVal id_orden As Integer, ByVal f_fabricar As String) As Integer
        Dim dev As Integer
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = ""
        Try
            If accion = 0 Then
                sql = "INSERT INTO gstpr_prod_list_ordenfabricacion (id_asunto, responsable, u_crear, f_crear, f_fabricar) VALUES (" & asunto & ", " & responsable & ", " & _auth_id & ", Now(), '" & MySqlHelper.EscapeString(If(f_fabricar, "")) & "');"
                c.manipuladorDatos(sql)
                ' The new id is taken right after the INSERT on the same Conexion through
                ' c.ultimo_id.
                dev = c.ultimo_id("gstpr_prod_list_ordenfabricacion")
            Else
                sql = "UPDATE gstpr_prod_list_ordenfabricacion SET f_fabricar = '" & MySqlHelper.EscapeString(If(f_fabricar, "")) & "', responsable = " & responsable & " WHERE id_orden_fabricacion = " & id_orden
                c.manipuladorDatos(sql)
                dev = id_orden
            End If
            c.cerrarConexion()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Soft-deletes an order and its production rows, unless any of its production rows has
    ''' fabricado set.
    ''' </summary>
    Public Function Eliminar_OrdenFabricacion(ByVal id_ordenfabricacion As Integer)
        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            ' OrdenConUnionFabricada opens its own connection, so the check runs before any write
            ' here.
            If OrdenConUnionFabricada(id_ordenfabricacion) = 0 Then
                Dim sql As String
                sql = "UPDATE gstpr_prod_list_ordenfabricacion SET f_eliminar = Now(), u_eliminar = " & _auth_id & " WHERE id_orden_fabricacion = " & id_ordenfabricacion
                c.manipuladorDatos(sql)
                ' Production rows stamped with the order are soft-deleted too, so the unions leave
                ' GetUnion's order-based listings.
                sql = "UPDATE gstpr_iso_produccion SET empleado_eliminar = " & _auth_id & " , fecha_eliminar = Now() WHERE fecha_eliminar IS NULL AND orden_fabricacion = " & id_ordenfabricacion
                c.manipuladorDatos(sql)
                c.cerrarConexion()
            Else
                c.cerrarConexion()
                MsgBox("La union se encuentra fabricada, no se puede eliminar")
            End If

        Catch ex As Exception
            ' Unlike most writers here, this catch shows no message, so a failure is silent to the
            ' caller.
            c.cerrarConexion()
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Returns 1 if the order has any undeleted production row with fabricado set, which counts
    ''' both 1 and 2, otherwise 0.
    ''' </summary>
    Private Function OrdenConUnionFabricada(ByVal id_ordenfabricacion As Integer) As Integer
        Dim dev As Integer = 0
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim dr As MySqlDataReader = c.consulta("SELECT id_produccion_iso FROM gstpr_iso_produccion WHERE fecha_eliminar IS NULL AND fabricado IS NOT NULL AND orden_fabricacion = " & id_ordenfabricacion)
        If dr.HasRows Then dev = 1
        dr.Close()
        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Returns 1 when a fabricated, undeleted production row belongs to an order whose assignment
    ''' uses the piece as either material, otherwise 0. The link is made by order id, not by union.
    ''' </summary>
    Public Function OrdenFabricada(ByVal id_despiece As Integer) As Integer
        Dim dev As Integer = 0
        Dim c As Conexion = New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String = "SELECT p.id_produccion_iso FROM gstpr_iso_produccion as p
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_orden_fabricacion=p.orden_fabricacion
WHERE p.fecha_eliminar IS NULL AND p.fabricado IS NOT NULL AND (a.id_material1 = " & id_despiece & " OR a.id_material2 = " & id_despiece & ")"
        Dim comando As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        If dr.HasRows = False Then
            dev = 0
            dr.Close()
        Else
            While (dr.Read())
                If Not IsDBNull(dr("id_produccion_iso")) Then
                    dev = 1
                End If
            End While
            dr.Close()
        End If

        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Returns 1 if an active assignment (fecha_quitar_asignacion NULL) references the piece on
    ''' either side, otherwise 0.
    ''' </summary>
    Public Function DespieceAsignado(ByVal id_despiece As Integer) As Integer
        Dim dev As Integer = 0
        Dim c As Conexion = New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String = "SELECT id_asign_materiales FROM gstpr_prod_list_asignacionmateriales WHERE fecha_quitar_asignacion IS NULL AND (id_material1 = " & id_despiece & " OR id_material2 = " & id_despiece & ")"
        Dim comando As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        If dr.HasRows = False Then
            dev = 0
            dr.Close()
        Else
            While (dr.Read())
                If Not IsDBNull(dr("id_asign_materiales")) Then
                    dev = 1
                End If
            End While
            dr.Close()
        End If

        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Returns 1 when the piece exists with reservado NULL. It returns 0 when the piece is reserved
    ''' or the id is not found.
    ''' </summary>
    Public Function DespieceReservado(ByVal id_despiece As Integer) As Integer
        Dim dev As Integer = 0
        Dim c As Conexion = New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String = "SELECT id_despiece FROM gstpr_prod_list_despiece WHERE reservado IS NULL AND id_despiece = " & id_despiece
        Dim comando As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        If dr.HasRows = False Then
            dev = 0
            dr.Close()
        Else
            While (dr.Read())
                If Not IsDBNull(dr("id_despiece")) Then
                    dev = 1
                End If
            End While
            dr.Close()
        End If

        c.cerrarConexion()
        Return dev
    End Function

    ''' <summary>
    ''' Marks every undeleted production row of an order, and tt selects the stage.
    ''' </summary>
    Public Function Marcar_Fabricado_Orden_Completa(ByVal id_ordenfabricacion As Integer, ByVal fecha As String, ByVal tt As Integer)
        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            Dim sql As String
            ' tt 0 sets fabricado 2 and fecha_armado. Any other tt sets fabricado 1,
            ' fecha_fabricado to now and fecha_soldado. fecha is escaped and quoted, and Nothing
            ' becomes ''.
            If tt = 0 Then
                sql = "UPDATE gstpr_iso_produccion Set fabricado = 2, fecha_armado = '" & MySqlHelper.EscapeString(If(fecha, "")) & "' WHERE fecha_eliminar IS NULL AND orden_fabricacion = " & id_ordenfabricacion
            Else
                sql = "UPDATE gstpr_iso_produccion Set fabricado = 1, fecha_fabricado = Now(), fecha_soldado = '" & MySqlHelper.EscapeString(If(fecha, "")) & "' WHERE fecha_eliminar IS NULL AND orden_fabricacion = " & id_ordenfabricacion
            End If

            c.manipuladorDatos(sql)
            c.manipuladorDatos(sql)
            c.cerrarConexion()

        Catch ex As Exception
            c.cerrarConexion()
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Same stages as Marcar_Fabricado_Orden_Completa, but for the undeleted production rows of one
    ''' union.
    ''' </summary>
    Public Function Marcar_Fabricado_Union(ByVal id_ordenfabricacion As Integer, ByVal fecha As String, ByVal id_union As Integer, ByVal tt As Integer)
        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            Dim sql As String
            If tt = 0 Then
                sql = "UPDATE gstpr_iso_produccion SET fabricado = 2, fecha_armado = '" & MySqlHelper.EscapeString(If(fecha, "")) & "' 
WHERE fecha_eliminar IS NULL AND id_union = " & id_union
            Else
                ' When welding, fecha_armado is filled with fecha only if it was still NULL, so a
                ' union never marked as assembled gets both dates.
                sql = "UPDATE gstpr_iso_produccion SET fabricado = 1, fecha_fabricado = Now(), fecha_armado = IFNULL(fecha_armado, '" & MySqlHelper.EscapeString(If(fecha, "")) & "'), fecha_soldado = '" & MySqlHelper.EscapeString(If(fecha, "")) & "' 
WHERE fecha_eliminar IS NULL AND id_union = " & id_union
            End If
            c.manipuladorDatos(sql)
            c.cerrarConexion()

        Catch ex As Exception
            c.cerrarConexion()
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Staff ids, procedure, filler base material, union code and material descriptions for one
    ''' order. An order with f_eliminar set returns no rows. The filler material is joined only
    ''' where materialbase_aporte is 'material_aporte'.
    ''' </summary>
    Public Function GetDatosOrdenFabricacion(ByVal id_ordenfabricacion As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT p.armado1 as Tubero1, p.armado2 as Tubero2, p.soldado1 as Soldador1, p.soldado2 as Soldador2, w.procedimiento, m.material_base, u.cod_union, l1.descripcion as material1, 
l2.descripcion as material2 FROM gstpr_prod_list_ordenfabricacion as o 
LEFT JOIN gstpr_iso_produccion as p on p.orden_fabricacion=o.id_orden_fabricacion
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_union IN(SELECT id_union FROM gstpr_iso_produccion where orden_fabricacion is not null)
LEFT JOIN gstpr_prod_list_despiece as d1 on d1.id_despiece=a.id_material1
LEFT JOIN gstpr_prod_list_despiece as d2 on d2.id_despiece=a.id_material2
LEFT JOIN gstpr_prod_list_elementosdelalista as e1 on e1.id_elementos_lista=d1.id_elementos_lista
LEFT JOIN gstpr_prod_list_elementosdelalista as e2 on e2.id_elementos_lista=d2.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as l1 on l1.id_material=e1.id_material
LEFT JOIN gstpr_prod_list_material_cliente as l2 on l2.id_material=e2.id_material
LEFT JOIN gstpr_calidad_wps as w on w.id_wps=p.id_wps
LEFT JOIN gstpr_calidad_material_base as m on m.id_material_base=p.material_aporte and m.materialbase_aporte='material_aporte'
LEFT JOIN gstpr_iso_union as u on u.id_union=a.id_union
WHERE o.f_eliminar IS NULL AND o.id_orden_fabricacion = " & id_ordenfabricacion
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosOrdenFabricacion.Clear()
        comando.Fill(todosDatosOrdenFabricacion)
        c.cerrarConexion()
        Return todosDatosOrdenFabricacion
    End Function

    ''' <summary>
    ''' Moves a union onto an order by soft-deleting its current production row and inserting a copy
    ''' stamped with id_ordenfabricacion. The old row remains as deleted history.
    ''' </summary>
    Public Function Añadir_Datos_a_Orden_Fabricacion(ByVal id_ordenfabricacion As Integer, ByVal id_union As Integer, ByVal revision_modificar As Integer, ByVal fecha As String)
        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            ' LAST_INSERT_ID(expr) returns expr and stores it, so the WHERE keeps rows with a
            ' non-zero id while remembering the updated row's id. LIMIT 1 restricts the update to
            ' a single row.
            Dim sql As String = "UPDATE gstpr_iso_produccion SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() 
WHERE fecha_eliminar IS NULL AND id_union = " & id_union & " AND last_insert_id(id_produccion_iso) limit 1"
            c.manipuladorDatos(sql)
            Dim modif As Integer = c.id_update("gstpr_iso_produccion", "id_produccion_iso", id_union)
            ' The copy does not carry fecha_eliminar, empleado_eliminar or fabricado, so the new
            ' row is active with fabricado NULL. GetUnion then reports it as EN FABRICACION.
            sql = "INSERT INTO gstpr_iso_produccion (id_union, armado1, armado2, fecha_armado, soldado1, soldado2, fecha_soldado, id_cod_repeticion, material_aporte, id_wps, empleado_crear, fecha_crear,
empleado_modificar, fecha_modificar, orden_fabricacion) SELECT id_union, armado1, armado2, fecha_armado, soldado1, soldado2, fecha_soldado, id_cod_repeticion, material_aporte, 
id_wps, empleado_crear, fecha_crear, empleado_modificar, fecha_modificar, " & id_ordenfabricacion & " FROM gstpr_iso_produccion WHERE id_produccion_iso = " & modif
            c.manipuladorDatos(sql)
            c.cerrarConexion()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Keeps a provisional material hold per user in an assignment row with id_union = 1.
    ''' </summary>
    Public Function Reserva_material_antes_asignar(ByVal material1 As Integer, ByVal material2 As Integer)
        Dim dev
        Dim existe_reserva As Integer = 0
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            Dim dr As MySqlDataReader
            ' Counts as an existing hold only an active row with id_union 1 that belongs to the
            ' current _auth_id.
            Dim sql As String = "SELECT id_asign_materiales FROM gstpr_prod_list_asignacionmateriales WHERE id_union = 1 AND fecha_quitar_asignacion IS NULL AND id_usuario = " & _auth_id
            dr = c.consulta(sql)
            If dr.HasRows = False Then
                existe_reserva = 0
                dr.Close()
            Else
                While (dr.Read())
                    If Not IsDBNull(dr("id_asign_materiales")) Then
                        existe_reserva = 1
                    End If
                End While
                dr.Close()
            End If
            ' With no hold, a row is inserted only when material1 is given. With a hold, material1
            ' is updated if given, otherwise material2 is. A first call with only material2
            ' therefore does nothing.
            If existe_reserva = 0 Then
                If material1 <> -1 Then
                    sql = "INSERT INTO gstpr_prod_list_asignacionmateriales (id_union, id_material1, id_usuario, fecha) VALUES (1, " & material1 & ", " & _auth_id & ", Now())"
                    c.manipuladorDatos(sql)
                End If
            ElseIf existe_reserva = 1 Then
                If material1 <> -1 Then
                    sql = "UPDATE gstpr_prod_list_asignacionmateriales SET id_material1 = " & material1 & " WHERE id_union = 1 AND fecha_quitar_asignacion IS NULL AND id_usuario = " & _auth_id
                    c.manipuladorDatos(sql)
                ElseIf material2 <> -1 Then
                    sql = "UPDATE gstpr_prod_list_asignacionmateriales SET id_material2 = " & material2 & " WHERE id_union = 1 AND fecha_quitar_asignacion IS NULL AND id_usuario = " & _auth_id
                    c.manipuladorDatos(sql)
                End If
            End If
            c.cerrarConexion()

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Overwrites both sides of the user's hold, and -1 becomes Null. Passing (5, -1) keeps
    ''' material1 as 5 and clears material2, so a caller clearing one side must pass the other's
    ''' current id.
    ''' </summary>
    Public Function Quitar_Reserva_material_antes_asignar(ByVal material1 As Integer, ByVal material2 As Integer)
        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            Dim sql As String = "UPDATE gstpr_prod_list_asignacionmateriales SET id_material1 = " & IIf(material1 = -1, "Null", material1) _
                & ", id_material2 = " & IIf(material2 = -1, "Null", material2) & " 
WHERE id_union = 1 AND fecha_quitar_asignacion IS NULL AND id_usuario = " & _auth_id
            c.manipuladorDatos(sql)
            c.cerrarConexion()
        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Same columns and estado rules as GetUnion, for the undeleted production rows of one union.
    ''' </summary>
    Public Function GetDatosFabricacionPorUnion(ByVal id_union As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT
u.cod_union,
CONCAT(em1.apellidos, ', ', em1.nombre, '_', em1.cod_empleado) as tubero1,
CONCAT(em2.apellidos, ', ', em2.nombre, '_', em2.cod_empleado) as tubero2,
CONCAT(em3.cod_soldador, '_', em3.apellidos, ', ', em3.nombre)  as soldador1,
CONCAT(em4.cod_soldador, '_', em4.apellidos, ', ', em4.nombre) as soldador2,
'' as id_wps, -- p.id_wps,
'' as material_aporte,  -- p.material_aporte,
m1.descripcion as material1,
m2.descripcion as material2,
IF(p.orden_fabricacion IS NOT NULL AND p.fabricado=1, 'FABRICADO', IF(p.orden_fabricacion IS NOT NULL AND p.fabricado IS NULL, 'EN FABRICACION', 
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL and p.orden_fabricacion IS NULL, 'PTE. O FABRIC',
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL, 'ASIGNADO','SIN ASIGNAR')))) as estado,
a.id_material1,
a.id_material2,
p.id_union, 
i.id_isometrico,
u.spool,
p.armado1 as id_tubero1,
p.armado2 as id_tubero2,
p.soldado1 as id_soldador1,
p.soldado2 as id_soldador2,
p.id_produccion_iso,
p.orden_fabricacion
FROM gstpr_iso_produccion as p
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_union=p.id_union
LEFT JOIN gstpr_prod_list_despiece as d1 on d1.id_despiece=a.id_material1
LEFT JOIN gstpr_prod_list_despiece as d2 on d2.id_despiece=a.id_material2
LEFT JOIN gstpr_prod_list_elementosdelalista as e1 on e1.id_elementos_lista=d1.id_elementos_lista
LEFT JOIN gstpr_prod_list_elementosdelalista as e2 on e2.id_elementos_lista=d2.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as m1 on m1.id_material=e1.id_material
LEFT JOIN gstpr_prod_list_material_cliente as m2 on m2.id_material=e2.id_material
LEFT JOIN gstpr_iso_union as u on u.id_union=p.id_union and u.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico AND i.fecha_eliminar IS NULL
LEFT JOIN empleados as em1 on em1.cod_empleado=p.armado1
LEFT JOIN empleados as em2 on em2.cod_empleado=p.armado2
LEFT JOIN empleados as em3 on em3.cod_empleado=p.soldado1
LEFT JOIN empleados as em4 on em4.cod_empleado=p.soldado2
WHERE p.id_union = " & id_union & " AND p.fecha_eliminar IS NULL"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosFabricacionPorUnion.Clear()
        comando.Fill(todosDatosFabricacionPorUnion)
        c.cerrarConexion()
        Return todosDatosFabricacionPorUnion
    End Function

    ''' <summary>
    ''' Same shape as GetDatosFabricacionPorUnion, but the material, tubero and soldador ids and
    ''' names come from the passed selections instead of the stored row. estado still uses the
    ''' stored columns. The selected ids come back as quoted text, so sel_tubero1 12 gives
    ''' id_tubero1 '12' and the name of employee 12.
    ''' </summary>
    Public Function GetDatosSeleccionadosPorUnion(ByVal id_union As Integer, ByVal sel_tubero1 As Integer, ByVal sel_tubero2 As Integer,
        ByVal sel_soldador1 As Integer, ByVal sel_soldador2 As Integer, ByVal sel_material1 As Integer, ByVal sel_material2 As Integer, ByVal id_wps As Integer, ByVal material_aporte As Integer, ByVal orden_Fabricacion As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT
u.cod_union,
CONCAT(em1.apellidos, ', ', em1.nombre, '_', em1.cod_empleado) as tubero1,
CONCAT(em2.apellidos, ', ', em2.nombre, '_', em2.cod_empleado) as tubero2,
CONCAT(em3.cod_soldador, '_', em3.apellidos, ', ', em3.nombre)  as soldador1,
CONCAT(em4.cod_soldador, '_', em4.apellidos, ', ', em4.nombre) as soldador2,
'' as id_wps, -- p.id_wps,
'' as material_aporte,  -- p.material_aporte,
m1.descripcion as material1,
m2.descripcion as material2,
IF(p.orden_fabricacion IS NOT NULL AND p.fabricado=1, 'FABRICADO', IF(p.orden_fabricacion IS NOT NULL AND p.fabricado IS NULL, 'EN FABRICACION', 
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL and p.orden_fabricacion IS NULL, 'PTE. O FABRIC',
IF(p.soldado1 IS NOT NULL and a.id_material1 IS NOT NULL AND a.id_material2 IS NOT NULL, 'ASIGNADO','SIN ASIGNAR')))) as estado,
'" & sel_material1 & "' as id_material1,
'" & sel_material2 & "' as id_material2,
p.id_union, 
i.id_isometrico,
u.spool,
'" & sel_tubero1 & "' as id_tubero1,
'" & sel_tubero2 & "' as id_tubero2,
'" & sel_soldador1 & "' as id_soldador1,
'" & sel_soldador2 & "' as id_soldador2,
p.id_produccion_iso,
p.orden_fabricacion
FROM gstpr_iso_produccion as p
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_union=p.id_union
LEFT JOIN gstpr_prod_list_despiece as d1 on d1.id_despiece= " & sel_material1 & "
LEFT JOIN gstpr_prod_list_despiece as d2 on d2.id_despiece= " & sel_material2 & "
LEFT JOIN gstpr_prod_list_elementosdelalista as e1 on e1.id_elementos_lista=d1.id_elementos_lista
LEFT JOIN gstpr_prod_list_elementosdelalista as e2 on e2.id_elementos_lista=d2.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as m1 on m1.id_material=e1.id_material
LEFT JOIN gstpr_prod_list_material_cliente as m2 on m2.id_material=e2.id_material
LEFT JOIN gstpr_iso_union as u on u.id_union=p.id_union and u.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico AND i.fecha_eliminar IS NULL
LEFT JOIN empleados as em1 on em1.cod_empleado= " & sel_tubero1 & "
LEFT JOIN empleados as em2 on em2.cod_empleado= " & sel_tubero2 & "
LEFT JOIN empleados as em3 on em3.cod_empleado= " & sel_soldador1 & "
LEFT JOIN empleados as em4 on em4.cod_empleado= " & sel_soldador2 & "
WHERE p.id_union = " & id_union & " AND p.fecha_eliminar IS NULL"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosSeleccionadosPorUnion.Clear()
        comando.Fill(todosDatosSeleccionadosPorUnion)
        c.cerrarConexion()
        Return todosDatosSeleccionadosPorUnion
    End Function

    ''' <summary>
    ''' Records or soft-deletes paint entries. accion 1 inserts, accion 2 soft-deletes matching rows
    ''' by spool and estado, and any other accion writes nothing. fecha and observaciones are
    ''' escaped, and Nothing becomes ''.
    ''' </summary>
    Public Function GuardarPintura(ByVal accion As Integer, ByVal id_spool As Integer, ByVal id_union As Integer, ByVal pintar_en_campo As String, ByVal fecha As String, ByVal estado As Integer, ByVal id_ral_pintura As Integer,
        ByVal observaciones As String, ByVal origen As Integer, ByVal destino As Integer, ByVal repintado As Integer)

        Dim dev
        Dim c As New Conexion()
        If Not c.isOpen Then c.abrirConexion()
        Try
            Dim sql As String
            Dim id_unionActual As DataTable = New DataTable
            ' id_union -1 applies the action to the whole spool. Insert adds one row per undeleted
            ' union of the spool, so a spool with no unions gets none. Delete removes all of the
            ' spool's rows with that estado.
            If id_union = -1 Then
                sql = "SELECT cod_union AS nombre, id_union AS codigo FROM gstpr_iso_union WHERE fecha_eliminar IS NULL AND spool = " & id_spool
                Dim comando = New MySqlDataAdapter(sql, c.conexion)
                comando.Fill(id_unionActual)
                If accion = 1 Then
                    For Each row As Object In id_unionActual.Rows
                        id_union = row("codigo")
                        sql = "INSERT INTO gstpr_prod_pint_pintura (id_union, id_spool, pintar_en_campo, fecha, estado, id_ral_pintura, observaciones, destino, origen, repintado, empleado_crear, 
fecha_crear) VALUES (" & id_union & ", " & id_spool & ", " & ValorSql(pintar_en_campo) & ", '" & MySqlHelper.EscapeString(If(fecha, "")) & "', " & estado & ", " & id_ral_pintura & ", '" & MySqlHelper.EscapeString(If(observaciones, "")) & "', " & destino & ", " & origen & ", 
" & repintado & ", " & _auth_id & ", Now())"
                        c.manipuladorDatos(sql)
                    Next
                    c.cerrarConexion()
                ElseIf accion = 2 Then
                    sql = "UPDATE gstpr_prod_pint_pintura SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_spool = " & id_spool & " AND estado = " & estado
                    c.manipuladorDatos(sql)
                    c.cerrarConexion()
                End If
            Else
                ' A single union inserts one row, or soft-deletes only the rows matching that
                ' union, spool and estado.
                If accion = 1 Then
                    sql = "INSERT INTO gstpr_prod_pint_pintura (id_union, id_spool, pintar_en_campo, fecha, estado, id_ral_pintura, observaciones, destino, origen, repintado, empleado_crear, 
fecha_crear) VALUES (" & id_union & ", " & id_spool & ", " & ValorSql(pintar_en_campo) & ", '" & MySqlHelper.EscapeString(If(fecha, "")) & "', " & estado & ", " & id_ral_pintura & ", '" & MySqlHelper.EscapeString(If(observaciones, "")) & "', " & destino & ", " & origen & ", 
" & repintado & ", " & _auth_id & ", Now())"
                    c.manipuladorDatos(sql)
                ElseIf accion = 2 Then
                    sql = "UPDATE gstpr_prod_pint_pintura SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_union = " & id_union & " AND id_spool = " & id_spool & " AND estado = " & estado
                    c.manipuladorDatos(sql)
                End If
                c.cerrarConexion()
            End If

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number, , Err.Description)
        End Try
        Return dev
    End Function

    ''' <summary>
    ''' Turns pintar_en_campo into a SQL literal. Nothing and any-case "null" become Null, integer
    ''' text is normalised (" +5 " gives 5, "-3" gives -3), and "true"/"False" give 1/0.
    ''' </summary>
    Private Shared Function ValorSql(ByVal valor As String) As String
        If valor Is Nothing Then Return "Null"
        Dim v As String = valor.Trim()
        Dim n As Long
        If Long.TryParse(v, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Dim b As Boolean
        If Boolean.TryParse(v, b) Then Return If(b, "1", "0")
        If String.Equals(v, "Null", StringComparison.OrdinalIgnoreCase) Then Return "Null"
        ' Any other text is quoted and escaped from the original, untrimmed value, so "abc " stays
        ' 'abc ' with its trailing space.
        Return "'" & MySqlHelper.EscapeString(valor) & "'"
    End Function

    ''' <summary>
    ''' Undeleted wm production rows of one order, with current state codes, isometric, circuit,
    ''' section, staff names, procedure and filler casting. A union with several active state rows
    ''' appears once per state row.
    ''' </summary>
    Public Function wm_GetDatosOrdenFabricacion(ByVal id_ordenfabricacion As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT p.id_datos_produccion_union, p.id_union, u.cod_union, ea.cod_estado_activo as est_activo, ef.cod_estado_fabricacion as est_fabricacion, ee.cod_estado_ensayo as est_ensayo, i.cod_isometrico, c.cod_circuito,t.cod_tramo, CONCAT(s1.nombre_completo,'-',s1.cod_soldador) as soldador1, 
CONCAT(s2.nombre_completo,'-',s2.cod_soldador) as soldador2, t1.nombre_completo as tubero1, t2.nombre_completo as tubero2, wps.procedimiento, col.colada FROM gstpr_wm_datos_produccion_union as p
LEFT JOIN gstpr_wm_datos_estados_union as eu on eu.id_union=p.id_union and eu.f_eliminar IS NULL
LEFT JOIN gstpr_wm_estados_activos as ea on ea.id_estado_activo=eu.id_estado_activo
LEFT JOIN gstpr_wm_estados_fabricacion as ef on ef.id_estado_fabricacion=eu.id_estado_fabricacion
LEFT JOIN gstpr_wm_estados_ensayos as ee on ee.id_estado_ensayo=eu.id_estado_ensayo
LEFT JOIN gstpr_wm_uniones as u on u.id_union=p.id_union
LEFT JOIN gstpr_wm_isometricos as i on i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_wm_circuitos as c on c.id_circuito=u.id_circuito
LEFT JOIN gstpr_wm_tramos as t on t.id_tramo=u.id_tramo
LEFT JOIN empleados as s1 on s1.cod_empleado=p.soldador1
LEFT JOIN empleados as s2 on s2.cod_empleado=p.soldador2
LEFT JOIN empleados as t1 on t1.cod_empleado=p.tubero1
LEFT JOIN empleados as t2 on t2.cod_empleado=p.tubero2
LEFT JOIN gstpr_calidad_wps as wps on wps.id_wps=p.wps
LEFT JOIN gstpr_calidad_coladas as col on col.id_colada=p.material_aporte
WHERE p.f_eliminar IS NULL AND p.id_orden_fabricacion = " & id_ordenfabricacion
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosOrdenFabricacion.Clear()
        comando.Fill(todosDatosOrdenFabricacion)
        c.cerrarConexion()
        Return todosDatosOrdenFabricacion
    End Function

    ''' <summary>
    ''' Same query as wm_GetDatosOrdenFabricacion, filtered by the same order column, but without
    ''' the p.f_eliminar check, so soft-deleted rows are included.
    ''' </summary>
    Public Function wm_GetDatosListaddcc(ByVal id_lista_ddcc As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT p.id_datos_produccion_union, p.id_union, u.cod_union, ea.cod_estado_activo as est_activo, ef.cod_estado_fabricacion as est_fabricacion, ee.cod_estado_ensayo as est_ensayo, i.cod_isometrico, c.cod_circuito,t.cod_tramo, CONCAT(s1.nombre_completo,'-',s1.cod_soldador) as soldador1, 
CONCAT(s2.nombre_completo,'-',s2.cod_soldador) as soldador2, t1.nombre_completo as tubero1, t2.nombre_completo as tubero2, wps.procedimiento, col.colada FROM gstpr_wm_datos_produccion_union as p
LEFT JOIN gstpr_wm_datos_estados_union as eu on eu.id_union=p.id_union and eu.f_eliminar IS NULL
LEFT JOIN gstpr_wm_estados_activos as ea on ea.id_estado_activo=eu.id_estado_activo
LEFT JOIN gstpr_wm_estados_fabricacion as ef on ef.id_estado_fabricacion=eu.id_estado_fabricacion
LEFT JOIN gstpr_wm_estados_ensayos as ee on ee.id_estado_ensayo=eu.id_estado_ensayo
LEFT JOIN gstpr_wm_uniones as u on u.id_union=p.id_union
LEFT JOIN gstpr_wm_isometricos as i on i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_wm_circuitos as c on c.id_circuito=u.id_circuito
LEFT JOIN gstpr_wm_tramos as t on t.id_tramo=u.id_tramo
LEFT JOIN empleados as s1 on s1.cod_empleado=p.soldador1
LEFT JOIN empleados as s2 on s2.cod_empleado=p.soldador2
LEFT JOIN empleados as t1 on t1.cod_empleado=p.tubero1
LEFT JOIN empleados as t2 on t2.cod_empleado=p.tubero2
LEFT JOIN gstpr_calidad_wps as wps on wps.id_wps=p.wps
LEFT JOIN gstpr_calidad_coladas as col on col.id_colada=p.material_aporte
WHERE p.id_orden_fabricacion = " & id_lista_ddcc
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosOrdenFabricacion.Clear()
        comando.Fill(todosDatosOrdenFabricacion)
        c.cerrarConexion()
        Return todosDatosOrdenFabricacion
    End Function

    Public Function wm_GetSoldadores(ByVal fecha As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) HAVING e.cod_soldador IS NOT NULL ORDER BY ordenar"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        comando.SelectCommand.Parameters.AddWithValue("@fecha", If(fecha, ""))
        todosSoldadores.Clear()
        comando.Fill(todosSoldadores)
        c.cerrarConexion()
        Return todosSoldadores
    End Function

    ''' <summary>
    ''' Orders of the given id_asunto, not the instance one, that have an undeleted state row with
    ''' id_estado_activo 1 and fabrication state 1, 2, 3, 4 or 7. The WHERE on e makes the LEFT JOIN
    ''' behave as an inner join, and an order with several matching state rows repeats.
    ''' </summary>
    Public Function wm_GetOrdenFabricacion(ByVal id_asunto As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT o.id_orden_fabricacion as codigo, o.cod_orden_fabricacion as nombre FROM gstpr_wm_ordenes_fabricacion as o 
LEFT JOIN gstpr_wm_datos_estados_orden_fabricacion as e on e.id_orden_fabricacion=o.id_orden_fabricacion WHERE e.id_estado_activo=1 AND e.id_estado_fabricacion IN (1,2,3,4,7) AND o.f_eliminar IS NULL AND e.f_eliminar IS NULL AND o.id_asunto = " & id_asunto
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosDatosOrdenFabricacion.Clear()
        comando.Fill(todosDatosOrdenFabricacion)
        c.cerrarConexion()
        Return todosDatosOrdenFabricacion
    End Function

    Public Function wm_GetTuberos(ByVal fecha As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado 
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) ORDER BY nombre"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        comando.SelectCommand.Parameters.AddWithValue("@fecha", If(fecha, ""))
        todosTuberos.Clear()
        comando.Fill(todosTuberos)
        c.cerrarConexion()
        Return todosTuberos
    End Function

    ''' <summary>
    ''' Returns the valor of characteristic 43 for the order, or Nothing when no row qualifies. A
    ''' characteristic with no state row is excluded, because NULL &lt;&gt; 2 is not true.
    ''' </summary>
    Public Function wm_FechaOrdenFabricacion(ByVal id_ordenfabricacion As Integer) As String
        Dim dev As String
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()

        Dim sql As String = "SELECT c.valor FROM gstpr_wm_datos_caracteristicas_orden_fabricacion as c 
LEFT JOIN gstpr_wm_datos_estados_orden_fabricacion as e on e.id_orden_fabricacion=c.id_orden_fabricacion 
WHERE c.f_eliminar IS NULL AND e.f_eliminar IS NULL AND e.id_estado_activo <> 2 AND c.id_caracteristica = 43 AND c.id_orden_fabricacion = " & id_ordenfabricacion
        Dim dr As MySqlDataReader
        dr = c.consulta(sql)

        ' Only the first row is taken; Exit While stops after one read.
        While (dr.Read())
            dev = dr("valor")
            Exit While
        End While
        dr.Close()
        c.cerrarConexion()
        Return dev
    End Function

    Public Function wm_GetWPS() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT procedimiento AS nombre, id_wps AS codigo FROM gstpr_calidad_wps"
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosWPS.Clear()
        comando.Fill(todosWPS)
        c.cerrarConexion()
        Return todosWPS
    End Function

    Public Function wm_GetColadasMaporte() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then c.abrirConexion()
        Dim sql As String = "SELECT colada AS nombre, id_colada AS codigo FROM gstpr_calidad_coladas WHERE tipo_colada = 1 AND asunto = " & asunto
        Dim comando As New MySqlDataAdapter(sql, c.conexion)
        todosColadasMaporte.Clear()
        comando.Fill(todosColadasMaporte)
        c.cerrarConexion()
        Return todosColadasMaporte
    End Function
End Class
