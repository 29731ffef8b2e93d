Imports MySqlConnector
Partial Public Class ConsultasNorlalorWeldingBook

    ''' <summary>
    ''' Every lookup list returns the same two aliases, nombre and codigo, so callers can handle all
    ''' lists alike.
    ''' </summary>
    Public Function GetSystem() As DataTable
        ' A new Conexion is built on every call, so the isOpen guard normally leads to
        ' abrirConexion, and this same object is closed before the method returns.
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        ' asunto is an Integer, so only digits are concatenated into the SQL.
        Dim donde As String = "SELECT system AS nombre, id_system AS codigo FROM gstpr_iso_system WHERE id_asunto= " & asunto
        ' The adapter gets a connection that is already open. DbDataAdapter.Fill leaves a
        ' connection in the state it found it, so the connection stays open until cerrarConexion
        ' below.
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        ' Fill appends rows, so without this Clear a second call would list every entry twice.
        todosSystem.Clear()
        ' If no gstpr_iso_system rows match the current asunto, the table ends with zero rows
        ' rather than Nothing, so callers can bind it without a null check.
        comando.Fill(todosSystem)

        ' A DataTable keeps its rows after the connection closes, so closing before the return
        ' does not empty the result.
        conex.cerrarConexion()

        ' The field itself is returned, not a copy. DataTable is a reference type, so a later
        ' GetSystem call clears and refills the very object that an earlier caller may still be
        ' holding.
        Return todosSystem
    End Function

    ''' <summary>
    ''' Unlike GetSystem, this list is not scoped by asunto and returns the whole schedule
    ''' catalogue.
    ''' </summary>
    Public Function GetSchedule() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT schedule AS nombre, id_schedule AS codigo FROM gstpr_iso_schedule"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosSchedule.Clear()
        comando.Fill(todosSchedule)

        conex.cerrarConexion()

        Return todosSchedule
    End Function
    ''' <summary>
    ''' Returns -1 when the joint does not exist or its id_schedule is NULL. If several rows match,
    ''' the last one read wins.
    ''' </summary>
    Public Function consulta_schedule(id_union As Integer) As Integer
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If
        ' id_union is an Integer parameter, so only its digits are appended; for example, id_union
        ' 15 gives WHERE u.id_union = 15.
        Dim donde = "SELECT u.id_schedule FROM gstpr_iso_union AS u WHERE u.id_union = " & id_union
        Dim lector As MySqlDataReader
        ' conex.consulta hands back an open reader on the Conexion's connection. Both branches
        ' below close it before cerrarConexion runs.
        lector = conex.consulta(donde)

        If Not lector.HasRows Then
            consulta_schedule = -1
            lector.Close()
        Else
            Do While lector.Read = True
                ' The DBNull check comes before the assignment because converting DBNull to
                ' Integer throws.
                If IsDBNull(lector("id_schedule")) Then
                    consulta_schedule = -1
                Else
                    ' The boxed column value is converted to Integer implicitly, so a stored
                    ' id_schedule of 4 is returned as 4.
                    consulta_schedule = lector("id_schedule")
                End If
            Loop
            lector.Close()
        End If

        conex.cerrarConexion()
        ' The result is always set before this point: an empty result gives -1, and HasRows being
        ' true means the loop reads at least one row.
        Return consulta_schedule
    End Function
    ''' <summary>
    ''' The rating catalogue is read whole, with no asunto filter, the same way as GetSchedule.
    ''' </summary>
    Public Function GetRating() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT rating AS nombre, id_rating AS codigo FROM gstpr_iso_rating"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosRating.Clear()
        comando.Fill(todosRating)

        conex.cerrarConexion()

        Return todosRating
    End Function

    ''' <summary>
    ''' Same contract as consulta_schedule: -1 for a missing joint or a NULL id_rating, and the last
    ''' row wins.
    ''' </summary>
    Public Function consulta_rating(id_union As Integer) As Integer
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If
        ' This uses the same digits-only WHERE as consulta_schedule, but reads id_rating from the
        ' gstpr_iso_union row.
        Dim donde = "SELECT u.id_rating FROM gstpr_iso_union AS u WHERE u.id_union = " & id_union
        Dim lector As MySqlDataReader
        lector = conex.consulta(donde)

        If Not lector.HasRows Then
            consulta_rating = -1
            lector.Close()
        Else
            Do While lector.Read = True
                ' A joint whose id_rating is NULL and a joint that does not exist both yield -1,
                ' so callers cannot tell the two cases apart from the result.
                If IsDBNull(lector("id_rating")) Then
                    consulta_rating = -1
                Else
                    consulta_rating = lector("id_rating")
                End If
            Loop
            lector.Close()
        End If

        conex.cerrarConexion()
        Return consulta_rating
    End Function

    ''' <summary>
    ''' Like GetSystem, this list depends on the class field asunto; with asunto 7, only modules
    ''' whose id_asunto is 7 are returned.
    ''' </summary>
    Public Function GetModulo() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT modulo AS nombre, id_modulo AS codigo FROM gstpr_iso_modulo WHERE id_asunto= " & asunto
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosModulo.Clear()
        comando.Fill(todosModulo)

        conex.cerrarConexion()

        Return todosModulo
    End Function

    ''' <summary>
    ''' Lines are filtered by the class field asunto, in the same way as GetModulo.
    ''' </summary>
    Public Function GetLinea() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT linea AS nombre, id_linea AS codigo FROM gstpr_iso_linea WHERE id_asunto= " & asunto
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosLinea.Clear()
        comando.Fill(todosLinea)

        conex.cerrarConexion()

        Return todosLinea
    End Function

    ''' <summary>
    ''' Sheets are also scoped by asunto, and an asunto with no sheets gives an empty table.
    ''' </summary>
    Public Function GetHoja() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT hoja AS nombre, id_hoja AS codigo FROM gstpr_iso_hoja WHERE id_asunto= " & asunto
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosHoja.Clear()
        comando.Fill(todosHoja)

        conex.cerrarConexion()

        Return todosHoja
    End Function

    ''' <summary>
    ''' Here nombre is taken from diametro_pulgadas, so the displayed text comes straight from that
    ''' column. The list is not scoped by asunto.
    ''' </summary>
    Public Function GetDiametro() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT diametro_pulgadas AS nombre, id_diametro AS codigo FROM gstpr_iso_diametros"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosDiametro.Clear()
        comando.Fill(todosDiametro)

        conex.cerrarConexion()

        Return todosDiametro
    End Function
    ''' <summary>
    ''' Same contract as consulta_schedule: -1 for a missing joint or a NULL id_diametro, and the
    ''' last row wins.
    ''' </summary>
    Public Function consulta_diametro(id_union As Integer) As Integer
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If
        ' This reads the joint's own id_diametro, while GetDesgloseIsometricos shows the drawing's
        ' diameter through iso.id_diametro and s.id_diametro.
        Dim donde = "SELECT u.id_diametro FROM gstpr_iso_union AS u WHERE u.id_union = " & id_union
        Dim lector As MySqlDataReader
        lector = conex.consulta(donde)

        ' HasRows is tested first, so an unknown id_union returns -1 without entering the read
        ' loop.
        If Not lector.HasRows Then
            consulta_diametro = -1
            lector.Close()
        Else
            Do While lector.Read = True
                If IsDBNull(lector("id_diametro")) Then
                    consulta_diametro = -1
                Else
                    consulta_diametro = lector("id_diametro")
                End If
            Loop
            lector.Close()
        End If

        conex.cerrarConexion()
        Return consulta_diametro
    End Function
    ''' <summary>
    ''' The whole material catalogue is returned, with no asunto filter.
    ''' </summary>
    Public Function GetMaterial() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT material AS nombre, id_material AS codigo FROM gstpr_iso_material"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosMaterial.Clear()
        comando.Fill(todosMaterial)

        conex.cerrarConexion()

        Return todosMaterial
    End Function

    ''' <summary>
    ''' The whole service catalogue is returned, with no asunto filter.
    ''' </summary>
    Public Function GetServicio() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT servicio AS nombre, id_servicio AS codigo FROM gstpr_iso_servicio"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosServicio.Clear()
        comando.Fill(todosServicio)

        conex.cerrarConexion()

        Return todosServicio
    End Function

    ''' <summary>
    ''' The whole specification catalogue is returned. GetDesgloseIsometricos shows the same
    ''' especificacion text through s.id_especificacion.
    ''' </summary>
    Public Function GetEspecificacion() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT especificacion AS nombre, id_especificacion AS codigo FROM gstpr_iso_especificacion"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosEspecificacion.Clear()
        comando.Fill(todosEspecificacion)

        conex.cerrarConexion()

        Return todosEspecificacion
    End Function
    ''' <summary>
    ''' This is the one list whose nombre is computed in SQL rather than read from a single column.
    ''' </summary>
    Public Function GetTipoAislamiento() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        ' The display name joins type and code with '_', so 'X' and 'Y' give 'X_Y'. MySQL CONCAT
        ' returns NULL if either part is NULL.
        Dim donde As String = "SELECT CONCAT(tipo_aislamiento, '_', codigo_aislamiento) AS nombre, id_tipo_aislamiento_isometrico AS codigo FROM gstpr_iso_tipo_aislamiento"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosTipoAislamiento.Clear()
        ' A row whose type or code is NULL still appears with its codigo, but its nombre cell
        ' holds DBNull.
        comando.Fill(todosTipoAislamiento)

        conex.cerrarConexion()

        Return todosTipoAislamiento
    End Function
    ''' <summary>
    ''' The whole insulation thickness catalogue is returned, with no asunto filter.
    ''' </summary>
    Public Function GetEspesorAislamiento() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT espesor_aislamiento AS nombre, id_espesor_aislamiento AS codigo FROM gstpr_iso_espesor_aislamiento"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosEspesorAislamiento.Clear()
        comando.Fill(todosEspesorAislamiento)

        conex.cerrarConexion()

        Return todosEspesorAislamiento
    End Function
    Public Function GetSecEjecucion() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        ' The key here comes from id_sec_ejecucion_isometrico and is still exposed under the
        ' codigo alias.
        Dim donde As String = "SELECT sec_ejecucion AS nombre, id_sec_ejecucion_isometrico AS codigo FROM gstpr_iso_sec_ejecucion"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosSecEjecucion.Clear()
        comando.Fill(todosSecEjecucion)

        conex.cerrarConexion()

        Return todosSecEjecucion
    End Function
    ''' <summary>
    ''' The catalogue of joint connection types is returned whole, not scoped by asunto.
    ''' </summary>
    Public Function GetTipoConexionUnion() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT tipo_conexion_union AS nombre, id_tipo_conexion_union AS codigo FROM gstpr_iso_tipo_conexion_union"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosTipoConexionUnion.Clear()
        comando.Fill(todosTipoConexionUnion)

        conex.cerrarConexion()

        Return todosTipoConexionUnion
    End Function

    ''' <summary>
    ''' The critical-joint catalogue is returned whole; joints reference it through
    ''' u.id_union_critica in the per-joint list of GetDesgloseIsometricos.
    ''' </summary>
    Public Function GetUnionCritica() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT union_critica AS nombre, id_union_critica AS codigo FROM gstpr_iso_union_critica"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosUnionCritica.Clear()
        comando.Fill(todosUnionCritica)

        conex.cerrarConexion()

        Return todosUnionCritica
    End Function

    ''' <summary>
    ''' The whole category catalogue is returned. The summary in GetDesgloseIsometricos shows the
    ''' same categoria text through s.id_categoria.
    ''' </summary>
    Public Function GetCategoria() As DataTable
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If

        Dim donde As String = "SELECT categoria AS nombre, id_categoria AS codigo FROM gstpr_iso_categoria"
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        todosCategoria.Clear()
        comando.Fill(todosCategoria)

        conex.cerrarConexion()

        Return todosCategoria
    End Function
    ''' <summary>
    ''' Builds one summary row per drawing or per circuit of the given asunto, with joint, fit-up,
    ''' welding, plate and test counts. The asunto parameter hides the class field of the same name,
    ''' so the field is not read here.
    ''' </summary>
    Public Function GetDesgloseIsometricos(asunto As Integer, btn_seleccionado As Integer) As DataTable
        ' The connection is opened before the long query is built and stays open through Fill, and
        ' the Finally block below closes it.
        Dim conex As New Conexion
        If Not conex.isOpen() Then
            conex.abrirConexion()
        End If
        ' The SQL works in layers. informes aggregates test results per joint, test and report.
        ' remesa counts marked and performed tests per joint from the batch data. produccion
        ' gathers fit-up and welding data per joint. A per-joint list joins those three.
        ' datos_union collapses that list per drawing or circuit. The last SELECT joins the main
        ' table to datos_union.
        Dim unionSelect As String
        ' Inside informes, rows are grouped by joint, test and report. The window w2, partitioned
        ' by joint and test, gives lib_end and estado plus the last report and date as
        ' inf_liberacion and fecha_liberacion. w1 numbers the reports in id_resultado_ensayo order
        ' as orden_informes.
        Dim unionGroup As String
        ' filtroUniones is placed in the WHERE of informes, remesa, produccion and the per-joint
        ' list, so every layer only sees joints belonging to the chosen asunto.
        Dim filtroUniones As String
        ' selection is an output column, the GROUP BY key and the right side of the join to
        ' datos_union. selection2 is an output column and the ORDER BY key, so in modes 1 and 2
        ' rows come out sorted by cod_isometrico.
        Dim selection As String
        ' Within the per-joint list, orden1 is a sort key built from cod_union. '12.3' gives '12'
        ' (the text before the first dot), '7' gives 7, and a code such as 'A5', whose value is 0
        ' and whose first character is not a digit, gives '1000_A5'.
        Dim selection2 As String
        ' A drawing or circuit with no joints gets only NULLs from the LEFT JOIN to datos_union.
        ' The final IF wrappers turn the counts into 0, while ultimo_armado and ultimo_soldado
        ' stay NULL.
        Dim tablaPrincipal As String
        ' Only 1, 2 and 5 assign the query fragments; any other value leaves them unset, so
        ' callers must pass one of these.
        If btn_seleccionado = 1 Or btn_seleccionado = 2 Then
            'Consulta para vista después de confirmar desglose de isómetricos
            unionSelect = "a.id_isometrico, a.cod_isometrico"
            ' unionGroup is both the GROUP BY of datos_union and the left side of the final join
            ' against selection, so the two must name the same key: the isometric in one mode, the
            ' circuit in the other.
            unionGroup = "a.id_isometrico"
            ' filtroUniones restricts every CTE and the joint list to drawings or circuits of @asunto
            ' that have no fecha_eliminar.
            filtroUniones = "u.id_isometrico IN (" &
                    "SELECT s.id_isometrico FROM gstpr_iso_isometricos as s WHERE s.fecha_eliminar IS NULL AND s.id_asunto=@asunto" &
                    " GROUP BY s.id_isometrico" &
                    ")"
            ' COUNT(a.fecha_armado) counts only non-NULL dates. So a drawing with 10 joints, 7 of
            ' them with a fit-up date, gives total_uniones 10 and uniones_armadas 7, and
            ' ultimo_armado is the latest of those 7 dates.
            selection = "s.id_isometrico"
            ' estado_lib_end compares the summed marked, performed and released tests. 4 marked
            ' and 4 released gives '1'. 4 marked and 2 released gives '2'. 2 marked, 0 performed
            ' and 3 released gives '3'. Any other combination gives '0'. The per-joint list
            ' applies the same IF to each joint's values.
            selection2 = "s.cod_isometrico"
            ' tablaPrincipal is the FROM table of the final list, filtered by its own fecha_eliminar and
            ' id_asunto columns.
            tablaPrincipal = "gstpr_iso_isometricos"
        ElseIf btn_seleccionado = 5 Then
            'Consulta para vista después de confirmar desglose de circuitos
            unionSelect = "a.id_circuito, a.numero_circuito"
            ' In circuit mode, datos_union groups by the u.id_circuito carried through the
            ' per-joint list. Joints without a circuit form a NULL group, which the equality join
            ' to s.id_circuito never matches.
            unionGroup = "a.id_circuito"
            filtroUniones = "u.id_circuito IN (" &
                    "SELECT s.id_circuito FROM gstpr_calidad_circuitos as s WHERE s.fecha_eliminar IS NULL AND s.id_asunto=@asunto" &
                    " GROUP BY s.id_circuito" &
                    ")"
            ' Per joint, total_placas is the windowed sum of placas over the result groups whose
            ' id_ensayo is 1 or 15, and 0 for other tests. datos_union then adds up the value
            ' carried on each joint row.
            selection = "s.id_circuito"
            ' A test type counts as released for a joint when its estado is 'OK', meaning the
            ' summed liberado over that joint and test equals the largest result count in the same
            ' partition. end_liberados then counts those released test types for the joint.
            selection2 = "s.numero_circuito"
            ' In remesa, end_marcados and end_realizados are window counts per joint over rows
            ' grouped by joint and test type. For example, 3 marked tests of which 2 have a
            ' non-NULL realizado give 3 and 2.
            tablaPrincipal = "gstpr_calidad_circuitos"
        End If
        ' @asunto is a session variable, so the SET has to run on this same connection before the
        ' query reads it in each filtroUniones subquery and in the final WHERE. The SET returns no rows,
        ' so Fill takes its rows only from the SELECT.
        Dim donde As String = "SET @asunto := " & asunto & "; " & vbCrLf &
"with datos_union as (SELECT " & vbCrLf &
unionSelect & "," & vbCrLf &
"COUNT(a.id_union) as total_uniones," & vbCrLf &
"COUNT(a.fecha_armado) as uniones_armadas," & vbCrLf &
"MAX(a.fecha_armado) as ultimo_armado," & vbCrLf &
"COUNT(a.fecha_soldado) as uniones_soldadas," & vbCrLf &
"MAX(a.fecha_soldado) as ultimo_soldado," & vbCrLf &
"SUM(a.total_placas) as total_placas," & vbCrLf &
"SUM(a.end_marcados) as end_marcados," & vbCrLf &
"SUM(a.end_realizados) as end_realizados," & vbCrLf &
"SUM(a.end_liberados) as end_liberados," & vbCrLf &
"IF(SUM(a.end_marcados)=SUM(a.end_liberados), '1', IF(SUM(a.end_marcados)>SUM(a.end_liberados), '2', IF(SUM(a.end_realizados)=0 AND SUM(a.end_liberados)>0,'3','0'))) as estado_lib_end" & vbCrLf &
"FROM ( " & vbCrLf &
"WITH informes as (WITH informes as (SELECT i.id_union as id_union_nfr, i.id_resultado_ensayo, i.id_ensayo, i.id_informe, COUNT(i.Resultado) as resultado, i.Sector, SUM(i.liberado) as liberados, i.id_linea_remesa, sum(i.placas) as placas, i.id_revision_realizacion, i.inicio, i.fin, u.id_isometrico as id_isometrico_nfr, f.fecha, f.informe," & vbCrLf &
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
"WHERE " & filtroUniones & " AND i.fecha_eliminar IS NULL " & vbCrLf &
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
"ORDER BY id_isometrico_nfr), remesa AS (SELECT d.id_ensayo_union , d.id_union as id_union_rms, d.id_tipo_ensayo, d.empleado_crear, d.fecha_crear, d.realizado, " & vbCrLf &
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
"WHERE " & filtroUniones & " AND d.fecha_eliminacion IS NULL AND u.fecha_eliminar IS NULL" & vbCrLf &
"GROUP BY d.id_union, d.id_tipo_ensayo" & vbCrLf &
"window w as (PARTITION BY d.id_union) ORDER BY u.id_isometrico), produccion as (SELECT" & vbCrLf &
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
"WHERE p.fecha_eliminar IS NULL AND " & filtroUniones & " AND u.fecha_eliminar IS NULL" & vbCrLf &
"window w as (PARTITION BY p.id_union) ORDER BY u.id_isometrico)  SELECT" & vbCrLf &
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
"u.fecha_anular," & vbCrLf &
"IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1," & vbCrLf &
"r.*," & vbCrLf &
"i.*," & vbCrLf &
"p.*," & vbCrLf &
"IF(r.end_marcados=i.end_liberados, '1', IF(r.end_marcados>i.end_liberados, '2', IF(r.end_realizados=0 AND i.end_liberados>0,'3','0'))) as estado_lib_end" & vbCrLf &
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
"WHERE " & filtroUniones & " AND u.fecha_eliminar IS NULL" & vbCrLf &
"GROUP BY u.id_isometrico, u.id_union" & vbCrLf &
"ORDER BY u.id_isometrico, CAST(orden1 as INT)ASC, u.id_union DESC) as a GROUP BY " & unionGroup & ") " & vbCrLf &
"SELECT " & vbCrLf &
"s.id_isometrico, " & vbCrLf &
"s.cod_isometrico, " & vbCrLf &
"d.diametro_pulgadas as diametro," & vbCrLf &
"sy.system as `P&ID`," & vbCrLf &
"u.unidad," & vbCrLf &
"m.modulo," & vbCrLf &
"l.linea," & vbCrLf &
"h.hoja," & vbCrLf &
"c.categoria," & vbCrLf &
"sv.servicio," & vbCrLf &
"e.especificacion," & vbCrLf &
"mt.material," & vbCrLf &
"r.revision," & vbCrLf &
"s.Observaciones," & vbCrLf &
"s.plano," & vbCrLf &
selection & ", " & vbCrLf &
selection2 & ", " & vbCrLf &
"IF(a.total_uniones IS NULL, 0, a.total_uniones) as total_uniones," & vbCrLf &
"IF(a.uniones_armadas IS NULL, 0, a.uniones_armadas) as uniones_armadas," & vbCrLf &
"a.ultimo_armado," & vbCrLf &
"IF(a.uniones_soldadas IS NULL, 0, a.uniones_soldadas) as uniones_soldadas," & vbCrLf &
"a.ultimo_soldado," & vbCrLf &
"IF(a.total_placas IS NULL, 0, a.total_placas) as total_placas," & vbCrLf &
"IF(a.end_marcados IS NULL, 0, a.end_marcados) as end_marcados," & vbCrLf &
"IF(a.end_realizados IS NULL, 0, a.end_realizados) as end_realizados," & vbCrLf &
"IF(a.end_liberados IS NULL, 0, a.end_liberados) as end_liberados," & vbCrLf &
"IF(a.estado_lib_end IS NULL, 0, a.estado_lib_end) as estado_lib_end" & vbCrLf &
"FROM " & tablaPrincipal & " as s " & vbCrLf &
"LEFT JOIN gstpr_iso_diametros as d on d.id_diametro=s.id_diametro" & vbCrLf &
"LEFT JOIN gstpr_iso_system as sy on sy.id_system=s.id_system" & vbCrLf &
"LEFT JOIN gstpr_iso_unidad as u on u.id_unidad=s.id_unidad" & vbCrLf &
"LEFT JOIN gstpr_iso_modulo as m on m.id_modulo=s.id_modulo" & vbCrLf &
"LEFT JOIN gstpr_iso_linea as l on l.id_linea=s.id_linea" & vbCrLf &
"LEFT JOIN gstpr_iso_hoja as h on h.id_hoja=s.id_hoja" & vbCrLf &
"LEFT JOIN gstpr_iso_categoria as c on c.id_categoria=s.id_categoria" & vbCrLf &
"LEFT JOIN gstpr_iso_servicio as sv on sv.id_servicio=s.id_servicio" & vbCrLf &
"LEFT JOIN gstpr_iso_especificacion as e on e.id_especificacion=s.id_especificacion" & vbCrLf &
"LEFT JOIN gstpr_iso_material as mt on mt.id_material=s.id_material" & vbCrLf &
"LEFT JOIN gstpr_iso_revision as r on r.id_isometrico=s.id_isometrico" & vbCrLf &
"LEFT JOIN datos_union as a on " & unionGroup & " = " & selection & " WHERE s.fecha_eliminar IS NULL AND s.id_asunto = @asunto GROUP BY " & selection & " ORDER BY " & selection2

        ' @asunto is not an added command parameter. MySqlConnector treats @names as parameters
        ' unless the connection string allows user variables, so the Conexion connection has to
        ' allow them for this text to run.
        Dim comando As MySqlDataAdapter
        comando = New MySqlDataAdapter(donde, conex.conexion)
        ' Cleared for the same reason as the lookup tables; the returned instance is shared
        ' between calls.
        DesgloseIsometricos.Clear()
        ' The Finally block closes the connection whether or not Fill throws, and any exception
        ' from the SQL still reaches the caller.
        Try
            comando.Fill(DesgloseIsometricos)
        Finally
            conex.cerrarConexion()
        End Try

        ' The shared DesgloseIsometricos field is returned, so the next call clears and refills
        ' the same object a caller may still be displaying.
        Return (DesgloseIsometricos)
    End Function
End Class
