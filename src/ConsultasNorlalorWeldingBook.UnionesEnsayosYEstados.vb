' Reads welding-book data from MySQL: a joint breakdown per isometric with its production state,
' joint lists filtered by isometric, batch or report, the test-type list, the test and production
' state of one joint, and a pivot of test states per joint. Each method follows the same sequence.
' It creates a Conexion and opens it if needed, builds the SQL text with the integer arguments
' written into it, clears a shared table field, fills it through a MySqlDataAdapter, closes the
' connection and returns that field. Because the field itself is returned, a later call to the
' same method clears and refills the table a caller already holds. consulta_dgv_end also reads
' filter flags and control values from the NorlalorWeldingBook form while it builds its query.
Imports MySqlConnector

Partial Public Class ConsultasNorlalorWeldingBook


    ''' <summary>
    ''' Lists the non-deleted joints of one isometric with the names of their lookups and a state.
    ''' The inner query builds the joint rows and orden1. The outer query joins the production row
    ''' that has no repetition code and no deletion date, and joins the joint again to get
    ''' fecha_anular. The state is checked in order: annulled gives 'Anulada', then a weld date
    ''' gives 'Soldada', then an assembly date gives 'Fabricada', and anything else gives NULL. For
    ''' example, a joint with fecha_armado set and fecha_soldado NULL shows 'Fabricada'.
    ''' </summary>
    Function GetDesgloseIsometricosRevFiltros(ByVal isometrico As Integer, ByVal revision As Integer, ByVal circuito As Integer) As DataTable
        Dim conector As New Conexion
        ' Opens the connection only when it is not already open. It is closed again right after
        ' the fill.
        If conector.isOpen = False Then
            conector.abrirConexion()
        End If

        ' Stays empty when every circuit is wanted, so nothing is added to the WHERE clause.
        Dim condicion_circuito As String = ""

        ' -1 lists the joints of every circuit.
        If circuito <> -1 Then
            ' circuito is an Integer, so only its digits and sign reach the SQL. For circuit 4 the
            ' clause is " AND u.id_circuito = 4".
            condicion_circuito = " AND u.id_circuito = " & circuito
        End If

        ' The joint codes are sorted through orden1. "12.3" keeps "12", the part before the first
        ' dot. "15A" converts to 15. A code such as "A3", which does not start with a digit,
        ' becomes "1000_A3" and casts to 1000, so it sorts after the numbered joints below 1000.
        Dim sql As String =
            "SELECT
a.*,
u.fecha_anular,
if(u.fecha_anular IS NOT NULL, 'Anulada', if(p.fecha_soldado IS NOT NULL, 'Soldada', if(p.fecha_armado IS NOT NULL, 'Fabricada', NULL))) as Estado
FROM(
SELECT CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)) as cod_union, d.diametro_pulgadas, t.tipo_union, z.zona_trabajo, s.schedule, 
r.rating, m.material, c.numero_circuito, sp.spool, u.id_diametro, u.id_tipo_union, u.id_zona_trabajo, u.id_schedule, 
u.id_rating, u.id_material, u.id_circuito, u.spool AS id_spool, u.id_union,  
IF(d.diametro_centesimal > 0, d.diametro_centesimal, 0) as diametro_centesimal, 
IF(u.pulgadas_equivalentes > 0, u.pulgadas_equivalentes, 0) as pulgadas_equivalentes,
IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1), 
if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED), 
IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1, 
tp1.tipo_pieza as Pieza1,
tp2.tipo_pieza as Pieza2
FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_zonas_trabajo AS z ON z.id_zona_trabajo=u.id_zona_trabajo
LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule=u.id_schedule
LEFT JOIN gstpr_iso_rating AS r ON r.id_rating=u.id_rating
LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
LEFT JOIN gstpr_calidad_circuitos AS c ON c.id_circuito=u.id_circuito 
LEFT JOIN gstpr_iso_spool AS sp ON sp.id_spool=u.spool
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=u.id_cod_repeticion
LEFT JOIN gstpr_prod_list_tipos_piezas AS tp1 ON tp1.id_tipo_pieza=u.Pieza1
LEFT JOIN gstpr_prod_list_tipos_piezas AS tp2 ON tp2.id_tipo_pieza=u.Pieza2
WHERE u.fecha_eliminar IS NULL AND u.id_isometrico= " & isometrico & condicion_circuito & " ORDER BY CAST(orden1 as INT) ASC, u.id_union) as a
LEFT JOIN gstpr_iso_produccion AS p ON p.id_union=a.id_union AND p.id_cod_repeticion IS NULL AND p.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_union AS u ON u.id_union=a.id_union ORDER BY CAST(a.orden1 as INT) ASC"

        Dim adp As New MySqlDataAdapter(sql, conector.conexion)
        ' Fill adds rows to whatever the table already holds, so the table is cleared first to
        ' drop the rows of the previous call.
        DesgloseIsometricosRevFiltros.Clear()
        adp.Fill(DesgloseIsometricosRevFiltros)
        ' The filled table holds its own copy of the rows, so it stays readable after the
        ' connection closes.
        conector.cerrarConexion()

        ' Returns the shared field itself, and the next call to this method clears this same
        ' object.
        Return DesgloseIsometricosRevFiltros
    End Function

    ''' <summary>
    ''' Lists the joints of the subject's isometrics, one row per joint, ordered by isometric id and
    ''' then by the numeric part of the joint code. The subject comes from asunto rather than from a
    ''' parameter. filtro chooses whether the list is narrowed to one isometric, one batch or one
    ''' report.
    ''' </summary>
    Function consulta_uniones_TLP(ByVal filtro As Integer, ByVal id_isometrico As Integer, ByVal id_remesa As Integer, ByVal id_informe As Integer)
        Dim condicion_isometrico As String = Nothing
        Dim condicion_union As String = Nothing

        ' Any value other than 0, 1 or 2 leaves both conditions empty (Nothing concatenates as
        ' ""), which lists every joint of the subject. Filters 1 and 2 ignore id_isometrico.
        Select Case filtro
            Case 0 ' todas las producciones
                ' Case 0 uses only id_isometrico, so id_remesa and id_informe play no part.
                condicion_isometrico = " AND u.id_isometrico = " & id_isometrico
            Case 1 ' sondas a enviar
                ' Keeps joints that have a non-deleted data row in the batch. With id_remesa 7 the
                ' subquery ends in "dr.remesa = 7".
                condicion_union = " AND u.id_union IN (SELECT dr.id_union FROM gstpr_calidad_datos_remesa AS dr WHERE dr.fecha_eliminacion IS NULL AND dr.remesa = " & id_remesa & ") "
            Case 2 ' resultados con su unico informe
                ' Keeps joints that have at least one test result recorded under the report id.
                condicion_union = " AND u.id_union IN (SELECT re.id_union FROM gstpr_calidad_resultados_ensayos AS re WHERE re.id_informe = " & id_informe & ") "
        End Select

        Dim conector As New Conexion
        If conector.isOpen = False Then
            conector.abrirConexion()
        End If

        ' A joint filter in WHERE still lets an isometric with no joints through as one row with
        ' NULL joint columns, because u.fecha_eliminar IS NULL is true when the LEFT JOIN finds no
        ' joint.
        Dim sql As String =
            "SELECT i.id_isometrico, u.id_union, u.id_tipo_union, i.cod_isometrico, CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)) as cod_union, t.tipo_union, d.diametro_pulgadas, u.id_zona_trabajo, m.id_material_end, 
        IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1
        FROM gstpr_iso_isometricos AS i
        LEFT JOIN gstpr_iso_union AS u ON u.id_isometrico=i.id_isometrico
        LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
        LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
        LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
        LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=u.id_cod_repeticion
        WHERE u.fecha_eliminar IS NULL AND i.id_asunto = " & asunto & condicion_isometrico & condicion_union & " ORDER BY i.id_isometrico, CAST(orden1 as INT)ASC, u.id_union"

        Dim adp As New MySqlDataAdapter(sql, conector.conexion)
        TodosConsultaUnionesTLP.Clear()
        adp.Fill(TodosConsultaUnionesTLP)
        conector.cerrarConexion()
        Return TodosConsultaUnionesTLP
    End Function

    ''' <summary>
    ''' Returns each test type's name as nombre and its id as codigo, filtered on mostrar_siempre.
    ''' mostrar 1 keeps only the types whose flag is 1.
    ''' </summary>
    Function consulta_ensayos_TLP(ByVal mostrar As Integer)
        Dim filtro As String = Nothing

        ' Only 0 and 1 build a list for the IN clause.
        Select Case mostrar
            Case 0 ' todos los ensayos
                ' Both flag values are listed, so every type whose mostrar_siempre is 0 or 1
                ' appears.
                filtro = "0, 1"
            Case 1 ' solo los que se muestran el el TLP por defecto
                filtro = "1"
        End Select

        Dim conector As New Conexion
        If conector.isOpen = False Then
            conector.abrirConexion()
        End If

        Dim sql As String =
            "SELECT t.nombre_ensayo as nombre, t.id_ensayo as codigo FROM gstpr_calidad_tipos_ensayos AS t 
WHERE t.mostrar_siempre IN (" & filtro & ")"

        Dim adp As New MySqlDataAdapter(sql, conector.conexion)
        TodosConsultaEnsayosTLP.Clear()
        adp.Fill(TodosConsultaEnsayosTLP)
        conector.cerrarConexion()
        Return TodosConsultaEnsayosTLP
    End Function

    ''' <summary>
    ''' Returns one joint's state for each test type, together with the batch id, the batch name and
    ''' the data row id. For each test type only the newest non-deleted data row of the joint is
    ''' used, found as the highest id_ensayo_union in its group. For example, if a type has rows 40
    ''' and 52 for the joint, row 52 decides the state and the batch.
    ''' </summary>
    Function estado_ensayos_por_union(id_union As Integer)
        Dim conector As New Conexion
        If conector.isOpen = False Then
            conector.abrirConexion()
        End If

        ' Gives one row for each test type with orden below 13. Types with no batch data for the
        ' joint get 'No Req'. The state is Requerido when requerida = '1' and realizado is NULL or
        ' 0, and Realizado only when both are '1'.
        Dim sql As String =
            "SELECT t.id_ensayo,
		if(s.requerida = '1' and (s.realizado IS NULL or s.realizado=0), 'Requerido', if(s.requerida = '1' and s.realizado ='1', 'Realizado', 'No Req')) as estado,
        s.remesa,
        s.nombre,
        s.id_ensayo_union
		FROM gstpr_calidad_tipos_ensayos AS t
	LEFT JOIN (SELECT d.id_ensayo_union, d.id_tipo_ensayo, d.remesa, r.remesa as nombre, d.requerida, d.realizado
	FROM gstpr_calidad_datos_remesa AS d 
    INNER JOIN (SELECT MAX( d2.id_ensayo_union ) AS id_ultimo FROM gstpr_calidad_datos_remesa AS d2
	WHERE d2.fecha_eliminacion IS NULL AND d2.id_union = " & id_union & " GROUP BY d2.id_union, d2.id_tipo_ensayo) AS ult ON ult.id_ultimo = d.id_ensayo_union
    LEFT JOIN gstpr_calidad_remesas as r on r.id_remesa=d.remesa) AS s ON s.id_tipo_ensayo = t.id_ensayo
    WHERE t.orden < 13 ORDER BY t.id_ensayo ASC"

        Dim adp As New MySqlDataAdapter(sql, conector.conexion)
        Todosensayosporunion.Clear()
        adp.Fill(Todosensayosporunion)
        conector.cerrarConexion()
        Return Todosensayosporunion
    End Function

    ''' <summary>
    ''' Returns the production record of one joint: the pipefitter's name, the assembly date, both
    ''' welders as "code - name", the weld date, the two heats, the filler heat and the WPS
    ''' procedure. Only the production row with no repetition code and no deletion date is joined. A
    ''' joint id that does not exist gives no row.
    ''' </summary>
    Function estado_produccion_por_union(id_union As Integer) As DataTable
        Dim conector As New Conexion
        If conector.isOpen = False Then
            conector.abrirConexion()
        End If

        ' Always returns the joint row, even with no production, in which case the production
        ' columns are NULL. A welder column is NULL when its employee is not found, because CONCAT
        ' with NULL gives NULL.
        Dim sql As String =
            "SELECT 
    u.id_union,
    e.nombre_completo AS tubero,
    p.fecha_armado as f_fabricado,
    CONCAT(e2.cod_soldador,  ' - ', e2.nombre_completo) AS soldador1,
    CONCAT(e3.cod_soldador,  ' - ', e3.nombre_completo) AS soldador2,
    p.fecha_soldado as f_soldado,
    c1.colada as colada1,
    c2.colada as colada2,
    c3.colada as coladamaporte,
    w.procedimiento as WPS
    FROM gstpr_iso_union AS u
    LEFT JOIN gstpr_iso_produccion AS p ON p.id_union=u.id_union AND p.id_cod_repeticion IS NULL AND p.fecha_eliminar IS NULL
    LEFT JOIN empleados AS e ON e.cod_empleado=p.armado1
    LEFT JOIN empleados AS e2 ON e2.cod_empleado=p.soldado1
    LEFT JOIN empleados AS e3 ON e3.cod_empleado=p.soldado2
    LEFT JOIN gstpr_calidad_wps AS w ON w.id_wps=p.id_wps
    LEFT JOIN gstpr_calidad_coladas AS c1 ON c1.id_colada=p.id_colada1
    LEFT JOIN gstpr_calidad_coladas AS c2 ON c2.id_colada=p.id_colada2
    LEFT JOIN gstpr_calidad_coladas AS c3 ON c3.id_colada=p.material_aporte
    WHERE u.id_union = " & id_union

        Dim adp As New MySqlDataAdapter(sql, conector.conexion)
        Todosproduccionporunion.Clear()
        adp.Fill(Todosproduccionporunion)
        conector.cerrarConexion()
        Return Todosproduccionporunion
    End Function

    ''' <summary>
    ''' Returns one row per joint, with a column for each test id and a matching "datos" column, for
    ''' the joints of an isometric or of a batch. The inner query makes one row per joint and test
    ''' type, and its state comes from the newest non-deleted data row of that pair. The outer query
    ''' filters these rows and pivots them. A test column shows the batch name when the state is not
    ''' 'Realizado' and the name does not start with 'req', and shows the state otherwise. For
    ''' example, a Requerido test in batch "R-05" shows "R-05".
    ''' </summary>
    Function consulta_dgv_end(ByVal id_isometrico As Integer, id_material As Integer, id_tipo_union As Integer, id_zona_trabajo As Integer, remesa As Integer) As DataTable
        ' -1 means no filter, but the default "> 0" still drops rows whose material, joint type or
        ' work zone is NULL or 0.
        Dim condicion_material = " > 0 "
        ' Each of these is the right side of a comparison on a column of the outer query: " > 0 "
        ' when unfiltered and " = id" when filtered.
        Dim condicion_tipo_union = " > 0 "
        Dim condicion_zona_trabajo = " > 0 "
        ' Assigned in both branches below, so it always holds either the isometric condition or
        ' the batch condition.
        Dim condicion_principal As String

        Dim selector_condicion_principal As String = Nothing
        ' Each optional clause stays Nothing, which adds no text to the query, unless its form
        ' flag is 1.
        Dim condicion_diametro As String = Nothing
        Dim condicion_schedule As String = Nothing
        Dim condicion_rating As String = Nothing
        Dim condicion_spool As String = Nothing
        Dim condicion_tie_in As String = Nothing
        Dim condicion_pieza1 As String = Nothing
        Dim condicion_pieza2 As String = Nothing


        Dim conector As New Conexion
        If conector.isOpen = False Then
            conector.abrirConexion()
        End If

        ' When a batch is given, the isometric is ignored and the WHERE keeps only test rows whose
        ' latest data belongs to that batch. Tests outside the batch then have no row left, so
        ' their pivot columns come back NULL rather than 'No Req'.
        If remesa = -1 Then
            ' For isometric 12 this gives " u.id_isometrico = 12", placed right after "where".
            condicion_principal = " u.id_isometrico = " & id_isometrico
        Else
            ' s.remesa is the batch of each pair's newest data row. A joint whose newest row for
            ' every test lies in another batch therefore drops out entirely. Batch 7 gives "
            ' s.remesa = 7".
            condicion_principal = " s.remesa = " & remesa
        End If

        If id_material <> -1 Then
            ' The outer column y.id_material comes from the material's id_material_end, not from
            ' the joint's id_material. With id_material 3 the filter reads "y.id_material = 3".
            condicion_material = " = " & id_material
        End If

        If id_tipo_union <> -1 Then
            ' Works the same way: joint type 5 gives "y.id_tipo_union = 5", and -1 keeps " > 0 ".
            condicion_tipo_union = " = " & id_tipo_union
        End If

        If id_zona_trabajo <> -1 Then
            condicion_zona_trabajo = " = " & id_zona_trabajo
        End If

        ' Each flag that adds a clause here must also add its parameter below, and the other way
        ' round; a placeholder without a value, or a value without its placeholder, breaks the
        ' query. The values are read from the form controls at call time.
        If NorlalorWeldingBook.cofigurar_diametro = 1 Then
            ' The value is not written into the text. It arrives through the @diametro parameter,
            ' which is added once the adapter exists.
            condicion_diametro = " and u.id_diametro = @diametro"
        End If
        If NorlalorWeldingBook.cofigurar_schedule = 1 Then
            condicion_schedule = " and u.id_schedule = @schedule"
        End If
        If NorlalorWeldingBook.cofigurar_rating = 1 Then
            condicion_rating = " and u.id_rating = @rating"
        End If
        If NorlalorWeldingBook.cofigurar_spool = 1 Then
            condicion_spool = " and u.spool = @spool"
        End If
        If NorlalorWeldingBook.cofigurar_Tie_in = 1 Then
            condicion_tie_in = " and u.tie_in = @tie_in"
        End If
        If NorlalorWeldingBook.cofigurar_Pieza1 = 1 Then
            condicion_pieza1 = " and u.Pieza1 = @pieza1"
        End If
        If NorlalorWeldingBook.cofigurar_Pieza2 = 1 Then
            condicion_pieza2 = " and u.Pieza2 = @pieza2"
        End If


        ' One row per joint is built by pivoting. The join to every test type on 1=1 gives one row
        ' per joint and test type, and GROUP BY y.id_union folds them so that each CASE column
        ' takes the value of its own test id. Columns exist only for test ids 1 to 18; a test type
        ' with any other id gets no column.
        Dim sql As String =
                "SELECT
y.cod_isometrico,
y.cod_union,
max(CASE WHEN y.id_ensayo=1 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `RxATT`,
max(CASE WHEN y.id_ensayo=2 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `L.P. Final`,
max(CASE WHEN y.id_ensayo=3 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `US`,
max(CASE WHEN y.id_ensayo=4 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `P.M.`,
max(CASE WHEN y.id_ensayo=5 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Trat. Term.`,
max(CASE WHEN y.id_ensayo=6 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Durezas`,
max(CASE WHEN y.id_ensayo=7 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `I.P.M.`,
max(CASE WHEN y.id_ensayo=8 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Ferrita`,
max(CASE WHEN y.id_ensayo=9 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Ens. de Fugas`,
max(CASE WHEN y.id_ensayo=10 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Prueba Hidraulica`,
max(CASE WHEN y.id_ensayo=11 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Par de apriete`,
max(CASE WHEN y.id_ensayo=12 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Prueba Neumatica`,
max(CASE WHEN y.id_ensayo=13 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Espesores`,
max(CASE WHEN y.id_ensayo=14 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Rech.`,
max(CASE WHEN y.id_ensayo=15 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `RxDTT`,
max(CASE WHEN y.id_ensayo=16 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `Visual`,
max(CASE WHEN y.id_ensayo=17 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `L.P. Bisel`,
max(CASE WHEN y.id_ensayo=18 THEN IFNULL(if(y.estado <> 'Realizado' and y.nombre not like 'req%', y.nombre, y.estado), 'No Req_') END) as `L.P. Raiz`,
max(CASE WHEN y.id_ensayo=1 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosRxATT`,
max(CASE WHEN y.id_ensayo=2 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosL.P. Final`,
max(CASE WHEN y.id_ensayo=3 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosUS`,
max(CASE WHEN y.id_ensayo=4 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosP.M.`,
max(CASE WHEN y.id_ensayo=5 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosTrat. Term.`,
max(CASE WHEN y.id_ensayo=6 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosDurezas`,
max(CASE WHEN y.id_ensayo=7 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosI.P.M.`,
max(CASE WHEN y.id_ensayo=8 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosFerrita`,
max(CASE WHEN y.id_ensayo=9 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosEns. de Fugas`,
max(CASE WHEN y.id_ensayo=10 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosPrueba Hidraulica`,
max(CASE WHEN y.id_ensayo=11 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosPar de apriete`,
max(CASE WHEN y.id_ensayo=12 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosPrueba Neumatica`,
max(CASE WHEN y.id_ensayo=13 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosEspesores`,
max(CASE WHEN y.id_ensayo=14 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosRech.`,
max(CASE WHEN y.id_ensayo=15 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosRxDTT`,
max(CASE WHEN y.id_ensayo=16 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosVisual`,
max(CASE WHEN y.id_ensayo=17 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosL.P. Bisel`,
max(CASE WHEN y.id_ensayo=18 THEN IFNULL(concat(y.remesa, '#', y.nombre, '#', y.id_ensayo_union), 'No Req_') END) as `datosL.P. Raiz`,
y.id_union,
y.remesa,
y.nombre,
y.id_ensayo,
y.id_ensayo_union,
y.id_tipo_union,
y.id_material,
y.id_zona_trabajo,
y.orden1,
y.anulada
FROM
(SELECT
i.cod_isometrico,
u.id_union, 
CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)) as cod_union,
e.id_ensayo,
if(s.requerida = '1' and (s.realizado IS NULL or s.realizado=0), 'Requerido', if(s.requerida = '1' and s.realizado ='1', 'Realizado', 'No Req')) as estado,
s.remesa,
s.nombre,
s.id_ensayo_union,
u.id_tipo_union,
m.id_material_end as id_material,
u.id_zona_trabajo,
cr.cod_repeticion,
IF(INSTR(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), '.')>0, SUBSTRING_INDEX(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), '.', 1), 
if(CONVERT(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), SIGNED)<> 0,CONVERT(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), SIGNED), 
IF(not LEFT(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), 1) REGEXP('[0-9]'),CONCAT('1000_', CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion))), u.cod_union)))  as orden1,
IF(u.fecha_anular  IS NOT NULL,'Anulada','') as anulada
FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico and i.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_material as m on m.id_material=u.id_material
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=u.id_cod_repeticion
LEFT JOIN gstpr_calidad_tipos_ensayos AS e ON 1=1
LEFT JOIN (SELECT d.id_ensayo_union, d.id_union, d.id_tipo_ensayo, d.remesa, r.remesa as nombre, d.requerida, d.realizado
FROM gstpr_calidad_datos_remesa AS d 
INNER JOIN (SELECT MAX( d2.id_ensayo_union ) AS id_ultimo FROM gstpr_calidad_datos_remesa AS d2
WHERE d2.fecha_eliminacion IS NULL GROUP BY d2.id_union, d2.id_tipo_ensayo) AS ult ON ult.id_ultimo = d.id_ensayo_union
LEFT JOIN gstpr_calidad_remesas as r on r.id_remesa=d.remesa) AS s ON s.id_tipo_ensayo = e.id_ensayo and s.id_union=u.id_union
where " & condicion_principal & " and u.fecha_eliminar IS NULL " & selector_condicion_principal & condicion_diametro & condicion_schedule & condicion_rating & condicion_spool & condicion_tie_in & condicion_pieza1 & condicion_pieza2 & "
ORDER BY e.id_ensayo) as y WHERE y.id_material " & condicion_material & " AND y.id_tipo_union " & condicion_tipo_union & " AND y.id_zona_trabajo " & condicion_zona_trabajo & " GROUP BY y.id_union ORDER BY y.cod_isometrico, 
CAST(y.orden1 as INT) ASC"

        ' The adapter's SelectCommand carries this SQL, and its parameters must be added before
        ' Fill runs the command.
        Dim adp As New MySqlDataAdapter(sql, conector.conexion)
        If NorlalorWeldingBook.cofigurar_diametro = 1 Then
            ' SelectedValue is passed as it is, so its runtime type sets the parameter type.
            adp.SelectCommand.Parameters.AddWithValue("@diametro", NorlalorWeldingBook.ComboBox2.SelectedValue)
        End If
        If NorlalorWeldingBook.cofigurar_schedule = 1 Then
            adp.SelectCommand.Parameters.AddWithValue("@schedule", NorlalorWeldingBook.ComboBox7.SelectedValue)
        End If
        If NorlalorWeldingBook.cofigurar_rating = 1 Then
            adp.SelectCommand.Parameters.AddWithValue("@rating", NorlalorWeldingBook.ComboBox8.SelectedValue)
        End If
        If NorlalorWeldingBook.cofigurar_spool = 1 Then
            adp.SelectCommand.Parameters.AddWithValue("@spool", NorlalorWeldingBook.ComboBox6.SelectedValue)
        End If
        If NorlalorWeldingBook.cofigurar_Tie_in = 1 Then
            ' Unlike the combo filters, tie-in is matched against the raw text box text, as a
            ' string.
            adp.SelectCommand.Parameters.AddWithValue("@tie_in", NorlalorWeldingBook.TextBox9.Text)
        End If
        If NorlalorWeldingBook.cofigurar_Pieza1 = 1 Then
            adp.SelectCommand.Parameters.AddWithValue("@pieza1", NorlalorWeldingBook.ComboBox10.SelectedValue)
        End If
        If NorlalorWeldingBook.cofigurar_Pieza2 = 1 Then
            adp.SelectCommand.Parameters.AddWithValue("@pieza2", NorlalorWeldingBook.ComboBox11.SelectedValue)
        End If
        TodosUnionesEND.Clear()
        ' Runs the pivot with the parameters above. GROUP BY then leaves one row for each joint
        ' that passes every filter. Each test column is the MAX over that joint's rows, and only
        ' the row of its own test id gives a non-NULL value.
        adp.Fill(TodosUnionesEND)
        conector.cerrarConexion()
        ' Like the other methods, returns the shared field, which the next call clears.
        Return TodosUnionesEND
    End Function

End Class
