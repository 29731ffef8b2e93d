' Builds MySQL SELECT text that pivots characteristic values into one column per characteristic
' code for several kinds of records, plus one query over required tests. Each pivot builder first
' reads the ordered characteristic codes for one id_elemento_general value from
' gstpr_wm_caracteristicas, opening a Conexion for that single read and closing it afterwards. It
' then splices each code into two column lists. The inner list is a windowed select that yields
' one row per item and characteristic row. The outer list is a grouped select that collapses those
' rows to one per item. The methods only return SQL text and never run the generated query.
Partial Public Class ConsultasNorlalorWeldingBook

    ''' <summary>
    ''' Returns pivot SQL for gstpr_wm_ddcc rows whose circuit has the given id_asunto. Each row
    ''' carries id, code, latest state code and circuit code, followed by one column for each
    ''' characteristic with id_elemento_general = 13 and id_tipo_caracteristica other than 2.
    ''' </summary>
    Public Function wm_caracteristicas_de_ddcc(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_ddcc,	z.cod_ddcc,	z.est_ddcc, z.cod_circuito, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        ' est_ddcc comes from window w2, defined further down, so every inner row of one ddcc
        ' carries the same state code. That is why the outer select can read z.est_ddcc directly
        ' while grouping by z.id_ddcc. The trailing comma relies on the per-characteristic list
        ' being appended right after.
        Dim sentencia_select_interior As String = "SELECT d.id_ddcc, d.cod_ddcc, c.cod_circuito, cr.cod_caracteristica, car.id_valor, 
FIRST_VALUE( e1.cod_estado_ddcc ) over w2 AS est_ddcc, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        ' c is LEFT JOINed, so a ddcc with no matching circuit gets a NULL c.id_asunto and is
        ' dropped by this filter. id_asunto is an Integer, so the concatenation inserts only
        ' digits.
        Dim sentencia_where As String = " WHERE c.id_asunto = " & id_asunto
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_ddcc as d "
        ' The deletion check on state rows sits in the ON clause rather than the WHERE. Deleted
        ' states therefore take no part in est_ddcc, but a ddcc whose states are all deleted still
        ' appears, with a NULL state.
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_estados_ddcc AS est ON est.id_ddcc = d.id_ddcc AND est.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_estados_ddcc AS e1 ON e1.id_estado_ddcc = est.id_estado_ddcc
		LEFT JOIN gstpr_wm_datos_caracteristicas_ddcc AS car ON car.id_ddcc = d.id_ddcc 
		LEFT JOIN gstpr_wm_listas_ddcc AS ld ON ld.id_lista_ddcc = d.id_lista_ddcc 
		LEFT JOIN gstpr_wm_circuitos AS c ON c.id_circuito = ld.id_lista_ddcc AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica  "
        ' d partitions by characteristic and ddcc, so FIRST_VALUE over d reads a value only from
        ' rows of its own characteristic. w2 orders a ddcc's states by id_estado_ddcc descending.
        ' Its first row is the state with the highest id, e.g. ids 2 and 5 give the code of state
        ' 5.
        Dim sentencia_window As String = " window d As (PARTITION BY car.id_caracteristica, d.id_ddcc), w2 as (PARTITION BY d.id_ddcc ORDER BY est.id_estado_ddcc DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "
        Dim sentencia_terminal As String = " ) as z "
        ' Grouping by id collapses the inner rows, one per characteristic row, into a single row
        ' per ddcc. The aggregates built in the loop then merge the per-characteristic values.
        Dim sentencia_group_by As String = " GROUP BY z.id_ddcc "

        Dim c As Conexion = New Conexion
        ' The connection is opened only when isOpen reports False. It serves just the
        ' characteristic-list read below.
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' ORDER BY orden fixes the left-to-right order of the pivot columns. Of the selected
        ' fields, only cod_caracteristica is used when building the SQL.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 13 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        ' Worked example with codes A and B, and a ddcc holding A='10' and B='X'. The inner query
        ' yields two rows: (A='10', B='') and (A='', B='X'). In the outer query, NULLIF turns ''
        ' into NULL and GROUP_CONCAT skips NULLs, so the result is A='10', B='X'. A code the ddcc
        ' lacks ends as '' through COALESCE.
        For Each dr_dt In dt.Rows
            ' Each code is used unquoted as z.<code>, inside backticks as an alias, and inside
            ' single quotes as a literal. A code containing a space, a backtick or a quote
            ' therefore changes how the generated SQL parses.
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        ' Every fragment ends with ", ", so cutting two characters removes only the final
        ' separator. At least one characteristic row is required: with none, both strings are
        ' still Nothing when Substring is reached.
        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        ' The parts must be joined in exactly this order: the outer select, then the derived
        ' table, then its inner select, joins, WHERE, WINDOW clause, the alias z, and finally the
        ' outer GROUP BY.
        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Same pivot pattern for gstpr_wm_end_remesas filtered by id_asunto, using characteristics
    ''' with id_elemento_general = 16. Only id and code precede the pivot columns.
    ''' </summary>
    Public Function wm_caracteristicas_de_end_remesa(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_end_remesa, z.cod_end_remesa, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        Dim sentencia_select_interior As String = "SELECT t.id_end_remesa, t.cod_end_remesa, cr.cod_caracteristica, car.id_valor, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        ' The filter applies to the remesa table itself, not to a joined table, so every remesa of
        ' the asunto appears even when it has no characteristic rows.
        Dim sentencia_where As String = " WHERE t.id_asunto = " & id_asunto
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_end_remesas AS t "
        ' Deleted characteristic rows are excluded in the ON clause. A remesa with no live rows
        ' keeps one inner row with a NULL cod_caracteristica. Every IF then yields '', and each
        ' pivot column comes out as '' after NULLIF, GROUP_CONCAT and COALESCE.
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_caracteristicas_end_remesa AS car ON car.id_end_remesa = t.id_end_remesa AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "
        ' d partitions by characteristic and remesa. No column in this query refers to w2.
        Dim sentencia_window As String = " window d AS ( PARTITION BY car.id_caracteristica, t.id_end_remesa ), w2 AS ( PARTITION BY t.id_end_remesa ) "
        Dim sentencia_terminal As String = " ) as z "
        Dim sentencia_group_by As String = " GROUP BY z.id_end_remesa "

        Dim c As Conexion = New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' The characteristic list is chosen by id_elemento_general = 16. Its order sets the order
        ' of the pivot columns.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 16 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        For Each dr_dt In dt.Rows
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Pivot SQL for gstpr_wm_end_informes of the given asunto, built like the remesa query and
    ''' reading characteristics with the same id_elemento_general = 16.
    ''' </summary>
    Public Function wm_caracteristicas_de_end_informe(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_end_informe, z.cod_end_informe, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        Dim sentencia_select_interior As String = "SELECT t.id_end_informe, t.cod_end_informe, cr.cod_caracteristica, car.id_valor, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        Dim sentencia_where As String = " WHERE t.id_asunto = " & id_asunto
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_end_informes AS t "
        ' Characteristic rows come from the informe-specific data table, with deleted rows
        ' filtered out in the join so informes without data still appear.
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_caracteristicas_end_informe AS car ON car.id_end_informe = t.id_end_informe AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "
        Dim sentencia_window As String = " window d AS ( PARTITION BY car.id_caracteristica, t.id_end_informe ), w2 AS ( PARTITION BY t.id_end_informe ) "
        Dim sentencia_terminal As String = " ) as z "
        Dim sentencia_group_by As String = " GROUP BY z.id_end_informe "

        Dim c As Conexion = New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' This uses the same characteristic filter as the remesa builder, so both queries produce
        ' the same pivot column names.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 16 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        For Each dr_dt In dt.Rows
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Produces the same SQL text as wm_caracteristicas_de_ddcc: the same tables, the same state
    ''' window and the same id_elemento_general = 13 list.
    ''' </summary>
    Public Function wm_caracteristicas_de_MTO(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_ddcc,	z.cod_ddcc,	z.est_ddcc, z.cod_circuito, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        Dim sentencia_select_interior As String = "SELECT d.id_ddcc, d.cod_ddcc, c.cod_circuito, cr.cod_caracteristica, car.id_valor, 
FIRST_VALUE( e1.cod_estado_ddcc ) over w2 AS est_ddcc, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        ' This matches the ddcc builder: the asunto is checked on the left-joined circuit, so ddcc
        ' rows without a circuit drop out.
        Dim sentencia_where As String = " WHERE c.id_asunto = " & id_asunto
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_ddcc as d "
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_estados_ddcc AS est ON est.id_ddcc = d.id_ddcc AND est.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_estados_ddcc AS e1 ON e1.id_estado_ddcc = est.id_estado_ddcc
		LEFT JOIN gstpr_wm_datos_caracteristicas_ddcc AS car ON car.id_ddcc = d.id_ddcc 
		LEFT JOIN gstpr_wm_listas_ddcc AS ld ON ld.id_lista_ddcc = d.id_lista_ddcc 
		LEFT JOIN gstpr_wm_circuitos AS c ON c.id_circuito = ld.id_lista_ddcc AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica  "
        Dim sentencia_window As String = " window d As (PARTITION BY car.id_caracteristica, d.id_ddcc), w2 as (PARTITION BY d.id_ddcc ORDER BY est.id_estado_ddcc DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "
        Dim sentencia_terminal As String = " ) as z "
        Dim sentencia_group_by As String = " GROUP BY z.id_ddcc "

        Dim c As Conexion = New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' The characteristic list is the same as in the ddcc builder, so the column set is
        ' identical.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 13 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        For Each dr_dt In dt.Rows
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Pivot SQL over gstpr_wm_materiales with material id, code and client code, followed by
    ''' characteristics with id_elemento_general = 4.
    ''' </summary>
    Public Function wm_caracteristicas_de_materiales(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_material,	z.cod_material, z.cod_material_cliente, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        Dim sentencia_select_interior As String = "SELECT m.id_material, m.cod_material, m.cod_material_cliente, cr.cod_caracteristica, car.id_valor, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        ' The only filter is on material deletion, so every non-deleted material is returned
        ' whatever id_asunto is passed.
        Dim sentencia_where As String = " WHERE m.f_eliminar IS NULL "
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_materiales AS m "
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_caracteristicas_material AS car ON car.id_material = m.id_material AND car.f_eliminar IS NULL 
	LEFT JOIN gstpr_wm_caracteristicas as cr on cr.id_caracteristica=car.id_caracteristica "
        ' d partitions by characteristic and material, which keeps each FIRST_VALUE inside its own
        ' characteristic. No selected column reads w2.
        Dim sentencia_window As String = " window d As (PARTITION BY car.id_caracteristica, m.id_material), w2 as (PARTITION BY m.id_material ORDER BY m.cod_material DESC ROWS BETWEEN UNBOUNDED PRECEDING AND CURRENT ROW) "
        Dim sentencia_terminal As String = " ) as z "
        Dim sentencia_group_by As String = " GROUP BY z.id_material "

        Dim c As Conexion = New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' id_elemento_general = 4 picks the material characteristics. orden sets the order of
        ' their columns.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 4 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        For Each dr_dt In dt.Rows
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Pivot SQL for gstpr_wm_listas_materiales of the given asunto, with id and code followed by
    ''' characteristics with id_elemento_general = 5.
    ''' </summary>
    Public Function wm_caracteristicas_de_Listas_materiales(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_lista_material, z.cod_lista_material, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        Dim sentencia_select_interior As String = "SELECT t.id_lista_material, t.cod_lista_material, cr.cod_caracteristica, car.id_valor, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        Dim sentencia_where As String = " WHERE t.id_asunto = " & id_asunto
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_listas_materiales AS t "
        ' Data rows come from the material-list characteristic table. Deleted rows are excluded in
        ' the join so lists without data still produce one row.
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_caracteristicas_lista_material AS car ON car.id_lista_material = t.id_lista_material AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "
        Dim sentencia_window As String = " window d AS ( PARTITION BY car.id_caracteristica, t.id_lista_material ), w2 AS ( PARTITION BY t.id_lista_material ) "
        Dim sentencia_terminal As String = " ) as z "
        Dim sentencia_group_by As String = " GROUP BY z.id_lista_material "

        Dim c As Conexion = New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' id_elemento_general = 5 selects the material-list characteristics.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 5 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        For Each dr_dt In dt.Rows
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Builds the same SQL text as wm_caracteristicas_de_Listas_materiales, over the same table and
    ''' with the same id_elemento_general = 5 list.
    ''' </summary>
    Public Function wm_caracteristicas_de_materiales_de_lista(id_asunto As Integer) As String
        Dim dt As DataTable = New DataTable
        Dim sentencia_select_princial As String = "SELECT z.id_lista_material, z.cod_lista_material, "
        Dim sentencia_select_primaria As String = Nothing
        Dim sentencia_from_principal As String = " FROM("
        Dim sentencia_select_interior As String = "SELECT t.id_lista_material, t.cod_lista_material, cr.cod_caracteristica, car.id_valor, "
        Dim sentencia_select_interior_secundaria As String = Nothing
        Dim sentencia_where As String = " WHERE t.id_asunto = " & id_asunto
        Dim sentencia_from_primaria As String = " FROM gstpr_wm_listas_materiales AS t "
        Dim sentencia_from_secundaria As String = " LEFT JOIN gstpr_wm_datos_caracteristicas_lista_material AS car ON car.id_lista_material = t.id_lista_material AND car.f_eliminar IS NULL 
		LEFT JOIN gstpr_wm_caracteristicas AS cr ON cr.id_caracteristica = car.id_caracteristica "
        Dim sentencia_window As String = " window d AS ( PARTITION BY car.id_caracteristica, t.id_lista_material ), w2 AS ( PARTITION BY t.id_lista_material ) "
        Dim sentencia_terminal As String = " ) as z "
        Dim sentencia_group_by As String = " GROUP BY z.id_lista_material "

        Dim c As Conexion = New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' Same characteristic filter as the list builder, so the pivot columns match.
        Dim sen As String = "SELECT id_caracteristica, cod_caracteristica, tabla_caracteristica, campoid FROM gstpr_wm_caracteristicas WHERE id_elemento_general = 5 AND id_tipo_caracteristica <> 2 ORDER BY orden;"
        Dim da = New MySqlConnector.MySqlDataAdapter(sen, c.conexion)
        dt.Clear()
        Try
            da.Fill(dt)
        Finally
            c.cerrarConexion()
            da.Dispose()
        End Try
        Dim i As Integer = 1
        For Each dr_dt In dt.Rows
            sentencia_select_primaria += "COALESCE(GROUP_CONCAT(DISTINCT NULLIF(z." & dr_dt("cod_caracteristica") & ", '')), '') as `" & dr_dt("cod_caracteristica") & "`, "
            sentencia_select_interior_secundaria += " FIRST_VALUE(IF(cr.cod_caracteristica ='" & dr_dt("cod_caracteristica") & "', car.valor, '')) over d as `" & dr_dt("cod_caracteristica") & "`, "
            i += 1
        Next

        sentencia_select_primaria = sentencia_select_primaria.Substring(0, sentencia_select_primaria.Length - 2)
        sentencia_select_interior_secundaria = sentencia_select_interior_secundaria.Substring(0, sentencia_select_interior_secundaria.Length - 2)

        Return sentencia_select_princial & sentencia_select_primaria & sentencia_from_principal & sentencia_select_interior & sentencia_select_interior_secundaria & sentencia_from_primaria & sentencia_from_secundaria & sentencia_where & sentencia_window & sentencia_terminal & sentencia_group_by
    End Function

    ''' <summary>
    ''' Returns SQL listing non-deleted required-test rows with their union code, test code, test
    ''' state and union characteristics.
    ''' </summary>
    Public Function wm_datos_requeridos(id_asunto As Integer) As String

        ' The SQL from wm_caracteristicas_de_uniones, called with 3 and the asunto, becomes the
        ' CTE w. The outer query reads id_union, cod_isometrico, cod_circuito, diametro, material
        ' and the other w.* columns, so that SQL must expose those names.
        Dim sentencia As String = wm_caracteristicas_de_uniones(3, id_asunto)
        ' Unions and tests join only when not deleted, but the LEFT JOINs keep a required row even
        ' if both are missing. w links through u.id_union, so a missing union also leaves every w
        ' column NULL. est_ensayo comes from matching etd.id_estado_ensayo to the requirement
        ' state's id_estado_end_requerido.
        sentencia = "WITH w as (" & sentencia _
                & ") SELECT r.id_end_requerido, u.cod_union, e.cod_end, w.cod_isometrico, w.cod_circuito, w.cod_tramo, w.est_activo, w.est_fabricacion, etd.cod_estado_ensayo as est_ensayo, 
w.cod_orden_fabricacion, w.diametro, w.tipo_union, w.zona_trabajo, w.schedule, w.rating, w.material FROM gstpr_wm_end_requeridos as r 
LEFT JOIN gstpr_wm_uniones as u on u.id_union=r.id_union AND u.f_eliminar IS NULL LEFT JOIN gstpr_wm_end as e on e.id_end=r.id_end AND e.f_eliminar IS NULL
LEFT JOIN w as w on w.id_union=u.id_union LEFT JOIN gstpr_wm_datos_estados_end_requerido as est on est.id_end_requerido=r.id_end_requerido AND est.f_eliminar IS NULL 
LEFT JOIN gstpr_wm_estados_ensayos as etd on etd.id_estado_ensayo=est.id_estado_end_requerido AND est.f_eliminar IS NULL WHERE r.f_eliminar IS NULL;"

        ' Unlike the pivot builders, this text ends with a semicolon, which matters if a caller
        ' appends more SQL after it.
        Return sentencia

    End Function


End Class
