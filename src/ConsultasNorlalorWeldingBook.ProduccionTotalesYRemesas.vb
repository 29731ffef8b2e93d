' Builds and runs the MySQL queries behind a welding production and test-batch view. It produces a
' per-joint production grid for one isometric, per-material-group and per-joint-type totals of
' required versus completed tests or fitted versus welded joints, and small lookups between batch
' codes, batch ids, test-data rows and production rows. Every method opens its own Conexion, runs
' one query and closes it before returning. The three grid queries also read filter flags, combo
' box values and the tie-in text box from the NorlalorWeldingBook form at call time. Grid results
' are written into DataTables held outside the methods, which are cleared and refilled on each
' call, so every call returns the same table object.
Imports MySqlConnector

Partial Public Class ConsultasNorlalorWeldingBook

    ''' <summary>
    ''' Returns one row per non-deleted joint of the given isometric, with fitter, welders, dates,
    ''' heat numbers and welding procedure taken from its original (non-repeat) production record. A
    ''' value of -1 for material, joint type or work zone means that filter is not applied. The rows
    ''' are ordered by a computed numeric key derived from the joint code.
    ''' </summary>
    Public Function consulta_dgv_produccion(ByVal id_isometrico As Integer, ByVal id_material As Integer,
                                ByVal id_tipo_union As Integer, ByVal id_zona_trabajo As Integer) As DataTable

        ' Each default " > 0 " turns into a condition such as "m.id_material_end  > 0 ", which
        ' keeps only rows with a positive id. A real id replaces it, so id_material = 7 gives
        ' "m.id_material_end  = 7".
        Dim filtro_id_material As String = " > 0 "
        Dim filtro_id_tipo_union As String = " > 0 "
        Dim filtro_id_zona_trabajo As String = " > 0 "

        Dim FiltroSpool As String = Nothing
        Dim FiltroSchedule As String = Nothing
        Dim FiltroRating As String = Nothing
        Dim FiltroHlink As String = Nothing
        Dim FiltroTieIn As String = Nothing
        Dim FiltroPieza1 As String = Nothing
        Dim FiltroPieza2 As String = Nothing

        ' The connection is opened here so that the adapter below runs on an already open
        ' connection, which is closed in the Finally block.
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()


        If id_material <> -1 Then filtro_id_material = " = " & id_material
        If id_tipo_union <> -1 Then filtro_id_tipo_union = " = " & id_tipo_union
        If id_zona_trabajo <> -1 Then filtro_id_zona_trabajo = " = " & id_zona_trabajo

        ' Each extra filter applies only when its configuration flag on NorlalorWeldingBook is 1. It
        ' reads the current combo box selection at call time. Every fragment begins with " and ",
        ' so their order does not matter, and a Nothing fragment concatenates as an empty string.
        If NorlalorWeldingBook.cofigurar_diametro = 1 Then FiltroSpool = " and u.id_diametro = " & NorlalorWeldingBook.ComboBox2.SelectedValue
        If NorlalorWeldingBook.cofigurar_schedule = 1 Then FiltroSchedule = " and u.id_schedule = " & NorlalorWeldingBook.ComboBox7.SelectedValue
        If NorlalorWeldingBook.cofigurar_rating = 1 Then FiltroRating = " and u.id_rating = " & NorlalorWeldingBook.ComboBox8.SelectedValue
        If NorlalorWeldingBook.cofigurar_spool = 1 Then FiltroHlink = " and u.spool = " & NorlalorWeldingBook.ComboBox6.SelectedValue
        If NorlalorWeldingBook.cofigurar_Tie_in = 1 Then FiltroTieIn = " and u.tie_in = @tie_in"
        If NorlalorWeldingBook.cofigurar_Pieza1 = 1 Then FiltroPieza1 = " and u.Pieza1 = " & NorlalorWeldingBook.ComboBox10.SelectedValue
        If NorlalorWeldingBook.cofigurar_Pieza2 = 1 Then FiltroPieza2 = " and u.Pieza2 = " & NorlalorWeldingBook.ComboBox11.SelectedValue

        ' GROUP BY u.id_union collapses the several production, employee and heat joins into one
        ' row per joint, and max() picks a value from those rows. The orden1 key works on the
        ' joint code joined with its repeat suffix: "3.1" contains a dot, so its part before the
        ' dot, "3", is used. "12" converts to the number 12. A code such as "A5" does not start
        ' with a digit, so it becomes "1000_A5". CAST in the ORDER BY then sorts on the numeric
        ' value of the key.
        Dim sqlQUery As String = "SELECT 
i.cod_isometrico,
CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)) as cod_union,
max(CASE WHEN u.id_union > 0 THEN IFNULL(e.nombre_completo, 'No Fabricado') END) AS tubero,
max(CASE WHEN u.id_union > 0 THEN IFNULL(p.fecha_armado, '') END) AS f_fabricado,
max(CASE WHEN u.id_union > 0 THEN IFNULL(CONCAT(e2.cod_soldador,  ' - ', e2.nombre_completo), 'No Soldado') END) AS soldador1,
max(CASE WHEN u.id_union > 0 THEN IFNULL(CONCAT(e3.cod_soldador,  ' - ', e3.nombre_completo), '') END) AS soldador2,
max(CASE WHEN u.id_union > 0 THEN IFNULL(p.fecha_soldado, '') END) AS f_soldado,
max(CASE WHEN u.id_union > 0 THEN IFNULL(c1.colada, '') END) AS colada1,
max(CASE WHEN u.id_union > 0 THEN IFNULL(c2.colada, '') END) AS colada2,
max(CASE WHEN u.id_union > 0 THEN IFNULL(c3.colada, '') END) AS coladamaporte,
max(CASE WHEN u.id_union > 0 THEN IFNULL(w.procedimiento, '') END) AS WPS,
u.id_union,
u.id_tipo_union,
m.id_material_end as id_material,
u.id_zona_trabajo,
cr.cod_repeticion,
IF(INSTR(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), '.')>0, SUBSTRING_INDEX(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), '.', 1), 
if(CONVERT(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), SIGNED)<> 0,CONVERT(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), SIGNED), 
IF(not LEFT(CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion)), 1) REGEXP('[0-9]'),CONCAT('1000_', CONCAT(u.cod_union, if(cr.cod_repeticion IS NULL, '', cr.cod_repeticion))), u.cod_union)))  as orden1,
IF(u.fecha_anular  IS NOT NULL,'Anulada','') as anulada
FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_produccion AS p ON p.id_union=u.id_union AND p.id_cod_repeticion IS NULL AND p.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico and i.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_material as m on m.id_material=u.id_material
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=u.id_cod_repeticion
LEFT JOIN empleados AS e ON e.cod_empleado=p.armado1
LEFT JOIN empleados AS e2 ON e2.cod_empleado=p.soldado1
LEFT JOIN empleados AS e3 ON e3.cod_empleado=p.soldado2
LEFT JOIN gstpr_calidad_wps AS w ON w.id_wps=p.id_wps
LEFT JOIN gstpr_calidad_coladas AS c1 ON c1.id_colada=p.id_colada1
LEFT JOIN gstpr_calidad_coladas AS c2 ON c2.id_colada=p.id_colada2
LEFT JOIN gstpr_calidad_coladas AS c3 ON c3.id_colada=p.material_aporte
WHERE u.id_isometrico= " & id_isometrico & " and u.fecha_eliminar IS NULL AND m.id_material_end " & filtro_id_material & " AND u.id_tipo_union " & filtro_id_tipo_union & " AND u.id_zona_trabajo 
" & filtro_id_zona_trabajo & FiltroSpool & FiltroSchedule & FiltroRating & FiltroHlink & FiltroTieIn & FiltroPieza1 & FiltroPieza2 & " GROUP BY u.id_union ORDER BY CAST(orden1 as INT) ASC"

        Dim Adaptador_datos_remesa As New MySqlDataAdapter(sqlQUery, NewConexion.conexion)
        ' The parameter is added on every call, but the @tie_in placeholder appears in the SQL
        ' only when the tie-in flag is set. The text box value goes in as a bound parameter and is
        ' not spliced into the SQL text.
        Adaptador_datos_remesa.SelectCommand.Parameters.AddWithValue("@tie_in", NorlalorWeldingBook.TextBox9.Text)
        ' Fill appends to whatever the table already holds, so clearing it first keeps rows from
        ' an earlier call out of the result.
        TodosUnionesProduccion.Clear()
        Try
            Adaptador_datos_remesa.Fill(TodosUnionesProduccion)
        Finally
            ' Each call opens its own Conexion and closes it once Fill has finished or failed.
            NewConexion.cerrarConexion()
        End Try
        ' This is the same shared table on every call, so a grid already bound to it sees the new
        ' rows.
        Return TodosUnionesProduccion

    End Function

    ''' <summary>
    ''' Returns, for each material group and joint type, the total number of joints and, for one
    ''' test type, how many were marked as required and how many were performed. The function has no
    ''' declared return type, so callers receive the DataTable as Object. A value of -1 for
    ''' material, joint type or location drops that filter.
    ''' </summary>
    Public Function calculo_uniones_totales_requeridas(ByVal filtro As Integer, ByVal id_ As Integer, ByVal id_tipo_ensayo As Integer,
                                            ByVal material As Integer, ByVal tipo_union As Integer,
                                            ByVal ubicacion As Integer)
        Dim seleccion As String
        Dim select_end As String
        ' filtro picks the scope that id_ refers to. Values 1 and 2 both mean isometric, 3 means
        ' spool, 4 means line and 5 means circuit. The same column is added to both GROUP BY
        ' clauses through select_end, so the totals are also split by that scope.
        Select Case filtro
            Case 1, 2
                seleccion = "i.id_isometrico = " & id_
                select_end = " i.id_isometrico"
            Case 3
                seleccion = "u.spool = " & id_
                select_end = " u.spool"
            Case 4
                seleccion = "i.id_linea = " & id_
                select_end = " i.id_linea"
            Case 5
                seleccion = "u.id_circuito = " & id_
                select_end = " u.id_circuito"
        End Select
        Dim filterMaterial As String
        ' This material filter compares against the material group (me), not the individual
        ' material, so it matches every material mapped to that group.
        If material = -1 Then
            filterMaterial = ""
        Else
            filterMaterial = " AND me.id_materiales_porcentaje_end = " & material
        End If
        Dim FiltrotipoUnion As String
        If tipo_union = -1 Then
            FiltrotipoUnion = ""
        Else
            FiltrotipoUnion = " AND t.id_tipo_union = " & tipo_union
        End If
        Dim FiltroUbicacion As String
        If ubicacion = -1 Then
            FiltroUbicacion = ""
        Else
            FiltroUbicacion = " AND u.id_zona_trabajo = " & ubicacion
        End If

        Dim FiltroSpool As String = Nothing
        Dim FiltroSchedule As String = Nothing
        Dim FiltroRating As String = Nothing
        Dim FiltroHlink As String = Nothing
        Dim FiltroTieIn As String = Nothing
        Dim FiltroPieza1 As String = Nothing
        Dim FiltroPieza2 As String = Nothing

        ' These are the same form-driven filters as in consulta_dgv_produccion. Here they are
        ' appended to both subqueries, so totals and test counts are restricted alike.
        If NorlalorWeldingBook.cofigurar_diametro = 1 Then FiltroSpool = " and u.id_diametro = " & NorlalorWeldingBook.ComboBox2.SelectedValue
        If NorlalorWeldingBook.cofigurar_schedule = 1 Then FiltroSchedule = " and u.id_schedule = " & NorlalorWeldingBook.ComboBox7.SelectedValue
        If NorlalorWeldingBook.cofigurar_rating = 1 Then FiltroRating = " and u.id_rating = " & NorlalorWeldingBook.ComboBox8.SelectedValue
        If NorlalorWeldingBook.cofigurar_spool = 1 Then FiltroHlink = " and u.spool = " & NorlalorWeldingBook.ComboBox6.SelectedValue
        If NorlalorWeldingBook.cofigurar_Tie_in = 1 Then FiltroTieIn = " and u.tie_in = @tie_in"
        If NorlalorWeldingBook.cofigurar_Pieza1 = 1 Then FiltroPieza1 = " and u.Pieza1 = " & NorlalorWeldingBook.ComboBox10.SelectedValue
        If NorlalorWeldingBook.cofigurar_Pieza2 = 1 Then FiltroPieza2 = " and u.Pieza2 = " & NorlalorWeldingBook.ComboBox11.SelectedValue

        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        ' Subquery x counts distinct non-deleted joints per material group, joint type and scope.
        ' Subquery z sums the requerida and realizado values of the chosen test type over active,
        ' non-repeat test-data rows. The two are matched on material group and joint type. For
        ' example, Total 20, marcadas 5 and realizadas 3 give '25 %', '60 %' and mostrar '20 - 5 -
        ' 3'. Groups with no test data show 0 and '0.00 %', and a marcadas of 0 also shows '0.00
        ' %' for realizadas, so no ratio is computed over zero.
        Dim sqlQuery As String = "SELECT
x.*,
if(z.marcadas IS NULL, 0, z.marcadas) as marcadas,
if(z.realizadas IS NULL, 0, z.realizadas) as realizadas,
if(z.marcadas IS NULL, '0.00 %', CONCAT(ROUND((z.marcadas/x.total)*100, 0), ' %')) as `% Marcadas`,
if(z.realizadas IS NULL OR z.marcadas = 0, '0.00 %', CONCAT(ROUND((z.realizadas/z.marcadas)*100, 0), ' %')) as `% Realizadas`,
CONCAT(x.Total, ' - ', if(z.marcadas IS NULL, 0, z.marcadas), ' - ', if(z.realizadas IS NULL, 0, z.realizadas)) as mostrar
FROM(
SELECT me.id_materiales_porcentaje_end AS material,
t.tipo_union AS nombre_union,
u.id_tipo_union,
u.id_material,
COUNT( DISTINCT u.id_union ) AS Total
FROM
	gstpr_iso_materiales_end AS me
	LEFT JOIN gstpr_iso_material AS m ON me.id_materiales_porcentaje_end=m.id_material_end
  LEFT JOIN gstpr_iso_union AS u ON m.id_material = u.id_material and u.fecha_eliminar IS NULL
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico AND i.fecha_eliminar IS NULL 
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
		WHERE " & seleccion & " AND i.id_asunto = " & asunto & filterMaterial & FiltrotipoUnion & FiltroUbicacion & FiltroSpool & FiltroSchedule & FiltroRating & FiltroHlink & FiltroTieIn & FiltroPieza1 & FiltroPieza2 & " GROUP BY
	me.id_materiales_porcentaje_end, u.id_tipo_union, " & select_end & ") as x
	LEFT JOIN (SELECT COUNT( u.id_union ) AS Total,
	sum(if(d.id_tipo_ensayo= " & id_tipo_ensayo & ", d.requerida, 0 )) AS marcadas,
	sum(if(d.id_tipo_ensayo= " & id_tipo_ensayo & ", d.realizado, 0 )) AS realizadas,
	t.tipo_union AS nombre_union,
	u.id_tipo_union,
	u.id_material,
    me.id_materiales_porcentaje_end AS material,
	l.id_linea 
FROM
	gstpr_calidad_datos_remesa AS d
	LEFT JOIN gstpr_iso_union AS u ON u.id_union = d.id_union
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico
	LEFT JOIN gstpr_iso_linea AS l ON l.id_linea = i.id_linea
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
	LEFT JOIN gstpr_iso_material AS m ON m.id_material = u.id_material
    LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
	WHERE " & seleccion & " AND i.id_asunto = " & asunto & " and d.fecha_eliminacion IS NULL and d.id_cod_repeticion IS NULL AND d.id_tipo_ensayo = 
    " & id_tipo_ensayo & filterMaterial & FiltrotipoUnion & FiltroUbicacion & FiltroSpool & FiltroSchedule & FiltroRating & FiltroHlink & FiltroTieIn & FiltroPieza1 & FiltroPieza2 & " GROUP BY 
	u.id_tipo_union, 
	me.id_materiales_porcentaje_end, " & select_end & ") as z on z.material=x.material and z.id_tipo_union=x.id_tipo_union"
        Dim Adaptador_dgvRemesas As New MySqlDataAdapter(sqlQuery, NewConexion.conexion)
        Adaptador_dgvRemesas.SelectCommand.Parameters.AddWithValue("@tie_in", NorlalorWeldingBook.TextBox9.Text)
        ' The shared result table is cleared first so that Fill does not append to rows from the
        ' previous call.
        TodosUnionesTotalesRequeridas.Clear()
        Try
            Adaptador_dgvRemesas.Fill(TodosUnionesTotalesRequeridas)
        Finally
            NewConexion.cerrarConexion()
        End Try
        Return TodosUnionesTotalesRequeridas
    End Function


    ''' <summary>
    ''' Returns the same per-material-group and per-joint-type totals as
    ''' calculo_uniones_totales_requeridas. The counts here come from production records: a record
    ''' with a fitting date counts as fabricated, and one with a welding date counts as welded. Only
    ''' active production records that are not repeats are included.
    ''' </summary>
    Public Function calculo_uniones_totales_fabricadas(ByVal filtro As Integer, ByVal id_ As Integer,
                                            ByVal material As Integer, ByVal tipo_union As Integer,
                                            ByVal ubicacion As Integer)
        Dim seleccion As String
        Dim select_end As String
        Select Case filtro
            Case 1, 2
                seleccion = "i.id_isometrico = " & id_
                select_end = " i.id_isometrico"
            Case 3
                seleccion = "u.spool = " & id_
                select_end = " u.spool"
            Case 4
                seleccion = "i.id_linea = " & id_
                select_end = " i.id_linea"
            Case 5
                seleccion = "u.id_circuito = " & id_
                select_end = " u.id_circuito"
        End Select
        Dim filterMaterial As String
        If material = -1 Then
            filterMaterial = ""
        Else
            filterMaterial = " AND me.id_materiales_porcentaje_end = " & material
        End If
        Dim FiltrotipoUnion As String
        If tipo_union = -1 Then
            FiltrotipoUnion = ""
        Else
            FiltrotipoUnion = " AND t.id_tipo_union = " & tipo_union
        End If
        Dim FiltroUbicacion As String
        If ubicacion = -1 Then
            FiltroUbicacion = ""
        Else
            FiltroUbicacion = " AND u.id_zona_trabajo = " & ubicacion
        End If

        Dim FiltroSpool As String = Nothing
        Dim FiltroSchedule As String = Nothing
        Dim FiltroRating As String = Nothing
        Dim FiltroHlink As String = Nothing
        Dim FiltroTieIn As String = Nothing
        Dim FiltroPieza1 As String = Nothing
        Dim FiltroPieza2 As String = Nothing

        If NorlalorWeldingBook.cofigurar_diametro = 1 Then FiltroSpool = " and u.id_diametro = " & NorlalorWeldingBook.ComboBox2.SelectedValue
        If NorlalorWeldingBook.cofigurar_schedule = 1 Then FiltroSchedule = " and u.id_schedule = " & NorlalorWeldingBook.ComboBox7.SelectedValue
        If NorlalorWeldingBook.cofigurar_rating = 1 Then FiltroRating = " and u.id_rating = " & NorlalorWeldingBook.ComboBox8.SelectedValue
        If NorlalorWeldingBook.cofigurar_spool = 1 Then FiltroHlink = " and u.spool = " & NorlalorWeldingBook.ComboBox6.SelectedValue
        If NorlalorWeldingBook.cofigurar_Tie_in = 1 Then FiltroTieIn = " and u.tie_in = @tie_in"
        If NorlalorWeldingBook.cofigurar_Pieza1 = 1 Then FiltroPieza1 = " and u.Pieza1 = " & NorlalorWeldingBook.ComboBox10.SelectedValue
        If NorlalorWeldingBook.cofigurar_Pieza2 = 1 Then FiltroPieza2 = " and u.Pieza2 = " & NorlalorWeldingBook.ComboBox11.SelectedValue

        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        ' For example, Total 10, fabricadas 8 and soldadas 6 give '80 %' fabricated against the
        ' total, '75 %' welded against the fabricated count, and mostrar '10 - 8 - 6'. Groups with
        ' no matching production rows show zeros and '0.00 %'.
        Dim sqlQuery As String = "SELECT
x.*,
if(z.fabricadas IS NULL, 0, z.fabricadas) as fabricadas,
if(z.soldadas IS NULL, 0, z.soldadas) as soldadas,
if(z.fabricadas IS NULL, '0.00 %', CONCAT(ROUND((z.fabricadas/x.total)*100, 0), ' %')) as `% fabricadas`,
if(z.soldadas IS NULL, '0.00 %', CONCAT(ROUND((z.soldadas/z.fabricadas)*100, 0), ' %')) as `% soldadas`,
CONCAT(x.Total, ' - ', if(z.fabricadas IS NULL, 0, z.fabricadas), ' - ', if(z.soldadas IS NULL, 0, z.soldadas)) as mostrar
FROM(
SELECT me.id_materiales_porcentaje_end AS material,
t.tipo_union AS nombre_union,
u.id_tipo_union,
u.id_material,
COUNT( DISTINCT u.id_union ) AS Total
FROM
	gstpr_iso_materiales_end AS me
	LEFT JOIN gstpr_iso_material AS m ON me.id_materiales_porcentaje_end=m.id_material_end
  LEFT JOIN gstpr_iso_union AS u ON m.id_material = u.id_material and u.fecha_eliminar IS NULL
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico AND i.fecha_eliminar IS NULL 
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
		WHERE " & seleccion & " AND i.id_asunto = " & asunto & FiltroUbicacion & filterMaterial & FiltrotipoUnion & FiltroUbicacion & FiltroSpool & FiltroSchedule & FiltroRating & FiltroHlink & FiltroTieIn & FiltroPieza1 & FiltroPieza2 & " GROUP BY
	me.id_materiales_porcentaje_end, u.id_tipo_union, " & select_end & ") as x
	LEFT JOIN (SELECT COUNT( u.id_union ) AS Total,
	sum(if(p.fecha_armado IS NOT NULL, 1, 0 )) AS fabricadas,
	sum(if(p.fecha_soldado IS NOT NULL, 1, 0 )) AS soldadas,
	t.tipo_union AS nombre_union,
	u.id_tipo_union,
	u.id_material,
    me.id_materiales_porcentaje_end AS material,
	l.id_linea 
FROM
	gstpr_iso_produccion AS p
	LEFT JOIN gstpr_iso_union AS u ON u.id_union = p.id_union
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico
	LEFT JOIN gstpr_iso_linea AS l ON l.id_linea = i.id_linea
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
	LEFT JOIN gstpr_iso_material AS m ON m.id_material = u.id_material
    LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
	WHERE " & seleccion & " AND i.id_asunto = " & asunto & " AND p.id_cod_repeticion IS NULL AND p.fecha_eliminar IS NULL 
    " & FiltroUbicacion & FiltroSpool & FiltroSchedule & FiltroRating & FiltroHlink & FiltroTieIn & FiltroPieza1 & FiltroPieza2 & " GROUP BY 
	u.id_tipo_union, me.id_materiales_porcentaje_end, " & select_end & ") as z on z.material=x.material and z.id_tipo_union=x.id_tipo_union"
        Dim Adaptador_dgvRemesas As New MySqlDataAdapter(sqlQuery, NewConexion.conexion)
        Adaptador_dgvRemesas.SelectCommand.Parameters.AddWithValue("@tie_in", NorlalorWeldingBook.TextBox9.Text)
        ' The shared result table is cleared first so that Fill does not append to rows from the
        ' previous call.
        TodosUnionesTotalesFabricadas.Clear()
        Try
            Adaptador_dgvRemesas.Fill(TodosUnionesTotalesFabricadas)
        Finally
            NewConexion.cerrarConexion()
        End Try
        Return TodosUnionesTotalesFabricadas
    End Function

    ''' <summary>
    ''' Looks up a batch by its code and returns its id, or -1 when no batch has that code. The code
    ''' is passed as a bound parameter.
    ''' </summary>
    Function GetConsultaRemesa(ByVal remesa As String) As Integer
        Dim Reader As MySqlDataReader
        Dim Id As Integer
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        Dim sqlQuery As String = "SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa = @remesa"
        Dim Comando As New MySqlCommand(sqlQuery, NewConexion.conexion)
        Comando.Parameters.AddWithValue("@remesa", remesa)
        Reader = Comando.ExecuteReader()
        If Reader.HasRows = False Then
            Id = -1
            Reader.Close()
        Else
            ' If several batches share the code, each Read overwrites Id, so the id from the last
            ' row returned wins.
            While Reader.Read
                Id = Reader("id_remesa")
            End While
            Reader.Close()
        End If
        NewConexion.cerrarConexion()
        Return Id
    End Function

    ''' <summary>
    ''' Does the reverse of GetConsultaRemesa: it maps a batch id to its batch code. When several
    ''' rows match, the last one read wins.
    ''' </summary>
    Function GetConsultaRemesa_id(ByVal id_remesa As Integer) As String
        Dim Reader As MySqlDataReader
        Dim Id As String
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        Dim sqlQuery As String = "SELECT remesa FROM gstpr_calidad_remesas WHERE id_remesa = " & id_remesa
        Reader = NewConexion.consulta(sqlQuery)
        While Reader.Read
            Id = Reader("remesa")
        End While
        Reader.Close()
        NewConexion.cerrarConexion()
        Return Id
    End Function

    ''' <summary>
    ''' Returns the id of a non-deleted test-data row for the joint, or -1 when none exists. A
    ''' tipo_ensayo of -1 accepts any test type. When more than one row matches, the id from the
    ''' last row read is returned.
    ''' </summary>
    Function GetConsultaDatosRemesa(ByVal id_union As Integer, ByVal id_tipo_ensayo As Integer) As Integer
        Dim filtro_id_tipo_ensayo As String
        If id_tipo_ensayo = -1 Then
            filtro_id_tipo_ensayo = ""
        Else
            filtro_id_tipo_ensayo = " AND id_tipo_ensayo= " & id_tipo_ensayo
        End If
        Dim Reader As MySqlDataReader
        Dim Id As Integer
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        Dim sqlQuery As String = "SELECT id_ensayo_union, id_union FROM gstpr_calidad_datos_remesa WHERE fecha_eliminacion IS NULL AND id_union= " & id_union & filtro_id_tipo_ensayo
        Reader = NewConexion.consulta(sqlQuery)
        If Reader.HasRows = False Then
            Id = -1
            Reader.Close()
        Else
            While Reader.Read
                Id = Reader("id_ensayo_union")
            End While
            Reader.Close()
        End If
        NewConexion.cerrarConexion()
        Return Id
    End Function

    ''' <summary>
    ''' Returns the remesa column of one test-data row, or -1 if that row id does not exist.
    ''' calculo_de_fechas_end joins this column to gstpr_calidad_remesas.id_remesa, so the result is
    ''' a batch id that GetConsultaRemesa_id can turn into its code.
    ''' </summary>
    Function GetConsultaRemesaDesdeDatosRemesa(ByVal id_datosremesa As Integer) As Integer
        Dim Reader As MySqlDataReader
        Dim Id As Integer
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        Dim sqlQuery As String = "SELECT remesa FROM gstpr_calidad_datos_remesa WHERE id_ensayo_union= " & id_datosremesa
        Reader = NewConexion.consulta(sqlQuery)
        If Reader.HasRows = False Then
            Id = -1
            Reader.Close()
        Else
            While Reader.Read
                Id = Reader("remesa")
            End While
            Reader.Close()
        End If
        NewConexion.cerrarConexion()
        Return Id
    End Function

    ''' <summary>
    ''' Copies the rows of sourceDataTable that match a DataTable filter expression into a new table
    ''' with the same columns. The source table is left unchanged.
    ''' </summary>
    Public Function seleccionarDentroTabla(ByVal selectFilter As String, ByVal sourceDataTable As DataTable) As DataTable

        ' Clone copies only the schema, so the new table starts empty but accepts the imported
        ' rows column for column.
        Dim targetDataTable As DataTable = sourceDataTable.Clone

        'Filtering found rows
        Dim foundRows() As DataRow = sourceDataTable.Select(selectFilter)

        'Importing filtered rows into targetDataTable
        For Each row As DataRow In foundRows
            ' ImportRow copies the values into the target table, which a row that belongs to
            ' another table could not be added to directly.
            targetDataTable.ImportRow(row)
        Next

        'Returning rows
        Return targetDataTable

    End Function

    ''' <summary>
    ''' Returns the id of the joint's active, non-repeat production record, or -1 when the joint has
    ''' no such record. The result is declared as Object but always holds an Integer.
    ''' </summary>
    Function Comprobar_union_fabricada(ByVal id_union As Integer) As Object
        Dim Reader As MySqlDataReader
        Dim Id As Integer = -1
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()
        Dim sqlQuery As String = "SELECT p.id_produccion_iso, p.id_union, u.cod_union, p.fecha_armado, p.fecha_soldado 
FROM gstpr_iso_produccion AS p
LEFT JOIN gstpr_iso_union AS u ON u.id_union=p.id_union
WHERE p.id_union= " & id_union & " AND p.id_cod_repeticion IS NULL AND p.fecha_eliminar IS NULL"
        Reader = NewConexion.consulta(sqlQuery)
        If Reader.HasRows = False Then
            Id = -1
            Reader.Close()
        Else
            While Reader.Read
                Id = Reader("id_produccion_iso")
            End While
            Reader.Close()
        End If

        NewConexion.cerrarConexion()

        Return Id
    End Function

    ''' <summary>
    ''' Returns the test date per test type for a joint, taken from the batch each active test-data
    ''' row belongs to. A tipo_ensayo of -1 returns every test type.
    ''' </summary>
    Function calculo_de_fechas_end(ByVal union As Integer, ByVal tipo_ensayo As Integer) As DataTable
        Dim NewConexion As New Conexion
        If NewConexion.isOpen = False Then NewConexion.abrirConexion()

        Dim filtro_id_tipo_ensayo As String
        If tipo_ensayo = -1 Then
            filtro_id_tipo_ensayo = ""
        Else
            filtro_id_tipo_ensayo = " AND dr.id_tipo_ensayo= " & tipo_ensayo
        End If
        ' GROUP BY dr.id_tipo_ensayo reduces the result to one row per test type, even when the
        ' joint has several test-data rows of that type.
        Dim sqlQuery As String = "SELECT
dr.id_tipo_ensayo,
dr.id_cod_repeticion,
r.fecha_ensayo
FROM gstpr_calidad_datos_remesa as dr
LEFT JOIN gstpr_calidad_remesas AS r ON r.id_remesa=dr.remesa
WHERE dr.fecha_eliminacion IS NULL AND dr.id_union= " & union & filtro_id_tipo_ensayo & " GROUP BY dr.id_tipo_ensayo"
        Dim Adaptador_datos_remesa As New MySqlDataAdapter(sqlQuery, NewConexion.conexion)
        TodosFechasEnd.Clear()
        Try
            Adaptador_datos_remesa.Fill(TodosFechasEnd)
        Finally
            NewConexion.cerrarConexion()
        End Try
        Return TodosFechasEnd

    End Function

End Class
