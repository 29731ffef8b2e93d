' Reads lookup lists and record details from a MySQL database through MySqlConnector, most of them
' scoped to the asunto id given to the constructor. Each Get method creates its own Conexion,
' builds a SELECT, clears and fills a DataTable held in a field of the class, closes the
' connection and returns that same field. Calling a method again therefore overwrites the rows of
' the table it returned before, and any control bound to that table shows the new rows. Lookup
' queries alias their columns to nombre and codigo so their results can go straight into
' cargar_combobox. GetPulgadasEquivalentes combines several single-value lookups on a union (type,
' diameter, schedule, rating) with a coefficient table to compute a weighted diameter.
Partial Public Class ConsultasNorlalorWeldingBook
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' These are Integer although the constructor takes Strings, so each value is converted on
    ''' assignment. asunto is later concatenated into the WHERE clause of most queries.
    ''' </summary>
    Public asunto, id_cliente, id_ObraGenerica As Integer
    ''' <summary>
    ''' Each Get method returns its field itself, not a copy. Two ComboBoxes on one form bound to
    ''' the same table would share one current position, so queries that feed separate controls keep
    ''' separate tables even when the SQL is identical.
    ''' </summary>
    Dim todosEmpleados1 As New DataTable
    Dim todosEmpleados2 As New DataTable
    Dim todosEmpleados3 As New DataTable
    Dim datosIsometrico As New DataTable
    Dim datosUniones As New DataTable
    Dim TodosIsometrico As New DataTable
    Dim todosCategoria As New DataTable
    Dim todosServicio As New DataTable
    Dim todosEspecificacion As New DataTable
    Dim todosMaterial As New DataTable
    Dim todosDiametro As New DataTable
    Dim todosHoja As New DataTable
    Dim todosLinea As New DataTable
    Dim todosModulo As New DataTable
    Dim todosRating As New DataTable
    Dim todosSchedule As New DataTable
    Dim todosSystem As New DataTable
    Dim todosTipoUnion As New DataTable
    Dim todosUnidad As New DataTable
    Dim todoszona_trabajo As New DataTable
    Dim todosWPS As New DataTable
    Dim todosCircuito As New DataTable
    Dim todosSpool As New DataTable
    Dim todosColadas1 As New DataTable
    Dim todosColadas2 As New DataTable
    Dim todospiezas1 As New DataTable
    Dim todospiezas2 As New DataTable
    Dim todosColadasMaporte As New DataTable
    Dim DesgloseIsometricos As New DataTable
    Dim DesgloseIsometricosRevFiltros As New DataTable
    Dim TodosConsultaUnionesTLP As New DataTable
    Dim TodosConsultaEnsayosTLP As New DataTable
    Dim Todosensayosporunion As New DataTable
    Dim Todosproduccionporunion As New DataTable
    Dim TodosTiposUnion As New DataTable
    Dim TodosUnionesTotalesRequeridas As New DataTable
    Dim TodosUnionesTotalesFabricadas As New DataTable
    Dim TodosLaboratorios As New DataTable
    Dim TodosRemesas As New DataTable
    Dim TodosInformes As New DataTable
    Dim TodosFechasEnd As New DataTable
    Dim DatosTablaDocumentos As New DataTable
    Dim hashdocumento As New DataTable
    Dim existe_Rechazo As New DataTable
    Dim Dato_informe_por_union As New DataTable
    Dim asuntosvisibles As New DataTable
    Dim TodosUnionesEND As New DataTable
    Dim TodosUnionesProduccion As New DataTable
    Dim TodosPruebasCircuitos As New DataTable
    Dim datosCircuito As New DataTable
    Dim todosTipoAislamiento As New DataTable
    Dim todosEspesorAislamiento As New DataTable
    Dim todosSecEjecucion As New DataTable
    Dim todosTipoConexionUnion As New DataTable
    Dim todosUnionCritica As New DataTable
    Dim todosmenu As New DataTable
    Dim todossubmenu As New DataTable
    Dim todoscaracteristicas As New DataTable
    Dim todosdatoscaracteristicas As New DataTable
    Dim encaj_union As New DataTable
    Dim datocaracteristica As New DataTable
    Dim datoestado As New DataTable
    Dim wm_orden_fabricacion As New DataTable
    Dim wm_tramos As New DataTable
    Dim todosconsultadatosunion As New DataTable
    Dim todosconsultaproduccion As New DataTable
    Dim todosconsultaremesa As New DataTable
    Dim todosconsultainformes As New DataTable
    Dim textoconsultaproduccion As String
    Dim textoconsultaremesa As String
    Dim textoconsultainforme As String



    ''' <summary>
    ''' The parameters shadow the fields, so Me. is needed to reach the fields. A non-numeric string
    ''' for asunto, id_cliente or id_ObraGenerica fails the implicit Integer conversion here and
    ''' throws InvalidCastException, so the object is never built.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String, id_ObraGenerica As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
        Me.id_ObraGenerica = id_ObraGenerica
    End Sub

    ''' <summary>
    ''' Expects dt to have columns named nombre and codigo, which every lookup method below provides
    ''' through its aliases. The combo shows nombre and its SelectedValue is codigo. The function
    ''' returns no value.
    ''' </summary>
    Public Function cargar_combobox(ByVal cb As ComboBox, ByVal dt As DataTable)
        cb.DataSource = dt
        cb.DisplayMember = "nombre"
        cb.ValueMember = "codigo"
    End Function

    ''' <summary>
    ''' Uses LEFT JOINs so an isometric still appears when a lookup id is null or unmatched; the
    ''' missing columns then come back as DBNull. The revision join is one-to-many, so an isometric
    ''' with three revision rows appears three times. Rows with fecha_eliminar set are excluded as
    ''' deleted. The alias `P&amp;ID` needs backticks because of the ampersand.
    ''' </summary>
    Public Function GetTodosIsometricos() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT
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
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        ' Fill adds rows to an existing table, and with no primary key nothing is merged, so
        ' without Clear the rows from the previous call would pile up. Clear keeps the columns and
        ' drops only the rows.
        TodosIsometrico.Clear()
        ad.Fill(TodosIsometrico)
        cn.cerrarConexion()
        Return TodosIsometrico
    End Function

    ''' <summary>
    ''' Lists employees with a contract row that covers fecha: started on or before it, and either
    ''' not ended or ending on or after it. An employee with two such contract rows appears twice.
    ''' fecha is sent as a string parameter and compared by MySQL with the date columns, so it must
    ''' be in a form MySQL reads as a date, such as year-month-day. For estado_empleado, an open
    ''' contract that started before fecha gives 'Alta', one starting exactly on fecha gives 'Sin
    ''' Histórico', and a contract ending exactly on fecha gives 'Alta (con Baja planificada)'.
    ''' </summary>
    Public Function GetEmpleados1(fecha As String) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado 
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) ORDER BY nombre"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        ad.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        todosEmpleados1.Clear()
        ad.Fill(todosEmpleados1)
        cn.cerrarConexion()
        Return todosEmpleados1
    End Function

    Public Function GetEmpleados2(fecha As String) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        ' Same contract filter as GetEmpleados1, but the display text starts with the welder code.
        ' Rows are sorted numerically by that code. ordenar drops the first two characters of
        ' cod_soldador and casts the rest to a number. For example, codes AB9 and AB10 give 9 and
        ' 10, so AB9 sorts first, whereas a text sort would put AB10 first. HAVING without GROUP
        ' BY filters the result rows and drops employees without a welder code.
        Dim s As String = "SELECT concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) HAVING e.cod_soldador IS NOT NULL ORDER BY ordenar"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        ad.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        todosEmpleados2.Clear()
        ad.Fill(todosEmpleados2)
        cn.cerrarConexion()
        Return todosEmpleados2
    End Function

    ''' <summary>
    ''' Same SQL as GetEmpleados2, filled into its own table so a third control can bind to it
    ''' independently.
    ''' </summary>
    Public Function GetEmpleados3(fecha As String) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT concat(e.cod_soldador, '_', e.apellidos, ', ', e.nombre) AS nombre, e.cod_empleado as codigo, e.cod_soldador, 
If(hc.f_baja IS NULL, if(hc.f_alta > @fecha, 'Prevision de entrada', If(hc.f_alta < @fecha,'Alta', 'Sin Histórico')),if(hc.f_baja < @fecha,'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado, 
cast(RIGHT(e.cod_soldador, LENGTH(e.cod_soldador)-2) AS UNSIGNED) as ordenar
FROM empleados as e INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (@fecha >= hc.f_alta AND (@fecha <= hc.f_baja OR hc.f_baja IS NULL)) HAVING e.cod_soldador IS NOT NULL ORDER BY ordenar"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        ad.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        todosEmpleados3.Clear()
        ad.Fill(todosEmpleados3)
        cn.cerrarConexion()
        Return todosEmpleados3
    End Function

    ''' <summary>
    ''' MAX without GROUP BY collapses the result to one row. Even when no isometric matches, the
    ''' query still returns one row, with DBNull columns. Callers should test the values rather than
    ''' Rows.Count.
    ''' </summary>
    Public Function GetDatosIsometrico(ByVal id_isometrico As Integer) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT i.*, MAX(r.revision) as revision, a.asunto FROM gstpr_iso_isometricos as i 
LEFT JOIN gstpr_iso_revision as r on r.id_isometrico=i.id_isometrico 
LEFT JOIN asuntos as a on a.id_asunto=i.id_asunto WHERE i.id_isometrico = " & id_isometrico
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        datosIsometrico.Clear()
        ad.Fill(datosIsometrico)
        cn.cerrarConexion()
        Return datosIsometrico
    End Function

    ''' <summary>
    ''' Takes the newest revision by fecha_revision, with the highest id_revision breaking ties. The
    ''' result joins id_revision and revision with an underscore: id 42 with revision B gives
    ''' "42_B". With no revision row, both variables stay Nothing, which concatenates as empty, so
    ''' the result is "_".
    ''' </summary>
    Function GetUltimaRevision(id_isometrico As Integer) As String
        Dim Revision As String
        Dim revis As String
        Dim dr As MySqlConnector.MySqlDataReader
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT fecha_revision AS revis, id_revision, revision FROM gstpr_iso_revision WHERE id_isometrico= " & id_isometrico & " ORDER BY fecha_revision DESC, id_revision DESC LIMIT 1"
        dr = cn.consulta(s)
        ' Finally closes the reader and the connection even if reading a column throws.
        Try
            While dr.Read
                Revision = dr("id_revision")
                revis = dr("revision")
            End While
        Finally
            dr.Close()
            cn.cerrarConexion()
        End Try
        Return Revision & "_" & revis
    End Function

    ''' <summary>
    ''' Returns the diameter of the union multiplied by a coefficient looked up for its union type
    ''' and diameter. A -1 argument means the value is read from the union itself. The coefficient
    ''' row is narrowed by schedule when one is known, otherwise by rating. Worked example:
    ''' diametro_centesimal 2.000 and coeficiente 1.5 give 3.000.
    ''' </summary>
    Public Function GetPulgadasEquivalentes(id_union As Integer, id_tipo_union As Integer, id_diametro As Integer, id_schedule As Integer, id_rating As Integer) As Decimal


        Dim PulgEquival As Decimal
        Dim diamcentesimal As Decimal
        Dim generico As String
        Dim dr As MySqlConnector.MySqlDataReader

        ' These lookups run before the connection below is opened, and each uses its own
        ' connection, so no two readers are ever open on one connection.
        If id_tipo_union = -1 Then
            id_tipo_union = consulta_tipos_uniones(id_union)
        End If

        If id_diametro = -1 Then
            id_diametro = consulta_diametro(id_union)
        End If

        ' Chooses the extra filter in priority order: the schedule passed in, then the union's
        ' stored schedule, then the rating passed in, then the stored rating. If all are -1, it
        ' falls back to id_sch = 9999. A -1 from a lookup is treated as "none".
        If Not id_schedule = -1 Then
            generico = " AND id_sch  = " & id_schedule
        ElseIf id_schedule = -1 Then
            id_schedule = consulta_schedule(id_union)

            If id_schedule = -1 Then
                If Not id_rating = -1 Then
                    generico = " AND id_rating = " & id_rating
                Else
                    id_rating = consulta_rating(id_union)
                    If id_rating = -1 Then
                        generico = " AND id_sch  = 9999"
                    Else
                        generico = " AND id_rating = " & id_rating
                    End If
                End If
            Else
                generico = " AND id_sch  = " & id_schedule
            End If
        End If
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If

        ' id_diametro is concatenated as a number. If it stayed -1 it matches no row, and the
        ' no-rows branch below sets the diameter to 0.
        Dim s As String = "SELECT diametro_centesimal FROM gstpr_iso_diametros WHERE id_diametro = " & id_diametro

        dr = cn.consulta(s)

        ' With no diameter row, diamcentesimal becomes 0, so the final result is 0 whichever
        ' coefficient is found.
        If Not dr.HasRows Then
            diamcentesimal = Format(Decimal.Parse(0), "N")
            dr.Close()
            GoTo salir
        End If

        While dr.Read()
            ' Format returns a string that is converted back to Decimal under the current culture,
            ' so the value is rounded to three decimals: 2.3456 becomes 2.346.
            diamcentesimal = Format(Decimal.Parse(dr("diametro_centesimal")), "N3")
        End While
        ' The reader must be closed before the next query, because a MySQL connection allows only
        ' one open reader at a time.
        dr.Close()
salir:

        ' If id_tipo_union is still -1, it is concatenated as -1 and no coefficient row matches,
        ' so the multiplier-of-1 branch applies.
        s = "SELECT coeficiente FROM gstpr_calidad_coeficientes_equivalentes WHERE id_tipo_union = " & id_tipo_union & " AND id_diametro = " & id_diametro & generico
        dr = cn.consulta(s)
        If Not dr.HasRows Then
            ' With no coefficient row, the multiplier is 1 and the result equals the rounded
            ' diameter, for example 2.346.
            PulgEquival = Format(Decimal.Parse(1) * diamcentesimal, "N3")
            dr.Close()
            GoTo salir2
        End If
        ' If several coefficient rows match, the last one read wins.
        While dr.Read
            PulgEquival = Format(Decimal.Parse(dr("coeficiente")) * diamcentesimal, "N3")
        End While
        dr.Close()
salir2:

        cn.cerrarConexion()
        Return PulgEquival
    End Function

    ''' <summary>
    ''' Not filtered by asunto: lists every test type.
    ''' </summary>
    Public Function GetTiposPruebas() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT p.id_prueba as codigo, p.nombre_prueba as nombre FROM gstpr_calidad_circuitos_pruebas as p"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        TodosPruebasCircuitos.Clear()
        ad.Fill(TodosPruebasCircuitos)
        cn.cerrarConexion()
        Return TodosPruebasCircuitos
    End Function

    ''' <summary>
    ''' Returns the matching union row, or an empty table when the id does not exist.
    ''' </summary>
    Public Function GetDatosUniones(id_union As Integer) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT u.* FROM gstpr_iso_union as u WHERE u.id_union = " & id_union
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        datosUniones.Clear()
        ad.Fill(datosUniones)
        cn.cerrarConexion()
        Return datosUniones
    End Function

    Public Function GetLaboratorios() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT laboratorio AS nombre, id_laboratorio AS codigo FROM gstpr_calidad_laboratorios"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        TodosLaboratorios.Clear()
        ad.Fill(TodosLaboratorios)
        cn.cerrarConexion()
        Return TodosLaboratorios
    End Function

    ''' <summary>
    ''' Remesas are filtered on the id_asunto column, while GetInformes below filters on a column
    ''' named asunto. Both receive the same asunto value.
    ''' </summary>
    Public Function GetRemesas() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT remesa AS nombre, id_remesa AS codigo FROM gstpr_calidad_remesas WHERE id_asunto= " & asunto
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        TodosRemesas.Clear()
        ad.Fill(TodosRemesas)
        cn.cerrarConexion()
        Return TodosRemesas
    End Function

    Public Function GetInformes() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT informe AS nombre, id_informe AS codigo FROM gstpr_iso_informe WHERE asunto= " & asunto
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        TodosInformes.Clear()
        ad.Fill(TodosInformes)
        cn.cerrarConexion()
        Return TodosInformes
    End Function


    ''' <summary>
    ''' Same SQL as GetPiezasMateriales2; each fills its own table so two controls can bind
    ''' independently.
    ''' </summary>
    Public Function GetPiezasMateriales1() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT tipo_pieza AS nombre, id_tipo_pieza AS codigo FROM gstpr_prod_list_tipos_piezas"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todospiezas1.Clear()
        ad.Fill(todospiezas1)
        cn.cerrarConexion()
        Return todospiezas1
    End Function
    Public Function GetPiezasMateriales2() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT tipo_pieza AS nombre, id_tipo_pieza AS codigo FROM gstpr_prod_list_tipos_piezas"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todospiezas2.Clear()
        ad.Fill(todospiezas2)
        cn.cerrarConexion()
        Return todospiezas2
    End Function
    ''' <summary>
    ''' Returns coladas with tipo_colada = 0 for the current asunto. GetColadas2 repeats this into a
    ''' separate table, and GetColadasMaporte selects tipo_colada = 1.
    ''' </summary>
    Public Function GetColadas1() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT colada AS nombre, id_colada AS codigo FROM gstpr_calidad_coladas WHERE tipo_colada = 0 AND asunto = " & asunto
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosColadas1.Clear()
        ad.Fill(todosColadas1)
        cn.cerrarConexion()
        Return todosColadas1
    End Function

    Public Function GetColadas2() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT colada AS nombre, id_colada AS codigo FROM gstpr_calidad_coladas WHERE tipo_colada = 0 AND asunto = " & asunto
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosColadas2.Clear()
        ad.Fill(todosColadas2)
        cn.cerrarConexion()
        Return todosColadas2
    End Function

    Public Function GetColadasMaporte() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT colada AS nombre, id_colada AS codigo FROM gstpr_calidad_coladas WHERE tipo_colada = 1 AND asunto = " & asunto
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosColadasMaporte.Clear()
        ad.Fill(todosColadasMaporte)
        cn.cerrarConexion()
        Return todosColadasMaporte
    End Function

    ''' <summary>
    ''' Lists the spools of one isometric, excluding rows marked deleted by fecha_eliminar.
    ''' </summary>
    Public Function GetSpool(ByVal id_isometrico As Integer) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT spool AS nombre, id_spool AS codigo FROM gstpr_iso_spool WHERE fecha_eliminar IS NULL AND id_isometrico= " & id_isometrico
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosSpool.Clear()
        ad.Fill(todosSpool)
        cn.cerrarConexion()
        Return todosSpool
    End Function

    ''' <summary>
    ''' Lists circuits of the current asunto that are not marked deleted, sorted by numero_circuito.
    ''' </summary>
    Public Function GetCircuito() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT numero_circuito AS nombre, id_circuito AS codigo FROM gstpr_calidad_circuitos WHERE fecha_eliminar IS NULL AND id_asunto= " & asunto & " ORDER BY numero_circuito"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosCircuito.Clear()
        ad.Fill(todosCircuito)
        cn.cerrarConexion()
        Return todosCircuito
    End Function


    ''' <summary>
    ''' The LEFT JOIN adds the asunto column to the circuit row and still returns the circuit when
    ''' no asunto row matches.
    ''' </summary>
    Public Function GetDatos_Circuito(ByVal id_circuito As Integer) As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT c.*, a.asunto FROM gstpr_calidad_circuitos as c 
LEFT JOIN asuntos as a on a.id_asunto=c.id_asunto WHERE id_circuito= " & id_circuito
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        datosCircuito.Clear()
        ad.Fill(datosCircuito)
        cn.cerrarConexion()
        Return datosCircuito
    End Function

    Public Function GetWPS() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT procedimiento AS nombre, id_wps AS codigo FROM gstpr_calidad_wps"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosWPS.Clear()
        ad.Fill(todosWPS)
        cn.cerrarConexion()
        Return todosWPS
    End Function

    Public Function GetZona_trabajo() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT zona_trabajo AS nombre, id_zona_trabajo AS codigo FROM gstpr_iso_zonas_trabajo"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todoszona_trabajo.Clear()
        ad.Fill(todoszona_trabajo)
        cn.cerrarConexion()
        Return todoszona_trabajo
    End Function

    Public Function GetUnidad() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT unidad AS nombre, id_unidad AS codigo FROM gstpr_iso_unidad WHERE id_asunto= " & asunto
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosUnidad.Clear()
        ad.Fill(todosUnidad)
        cn.cerrarConexion()
        Return todosUnidad
    End Function

    Public Function GetTipoUnion() As DataTable
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Dim s As String = "SELECT tipo_union AS nombre, id_tipo_union AS codigo FROM gstpr_iso_tipo_union"
        Dim ad As New MySqlConnector.MySqlDataAdapter(s, cn.conexion)
        todosTipoUnion.Clear()
        ad.Fill(todosTipoUnion)
        cn.cerrarConexion()
        Return todosTipoUnion
    End Function

    ''' <summary>
    ''' Returns the union's id_tipo_union, or -1 when the union does not exist or its type is NULL.
    ''' GetPulgadasEquivalentes relies on this method to fill a -1 argument. It opens its own
    ''' connection and closes it before returning, so it can be called before the caller opens one.
    ''' </summary>
    Function consulta_tipos_uniones(ByVal id_union As Integer) As Integer
        Dim nombre As Integer
        Dim cn2 As New Conexion
        If cn2.isOpen = False Then
            cn2.abrirConexion()
        End If

        Dim dr As MySqlConnector.MySqlDataReader
        Dim s As String = "SELECT u.id_tipo_union FROM gstpr_iso_union AS u WHERE u.id_union = " & id_union

        dr = cn2.consulta(s)

        ' With no row, nombre is set to -1 and the read loop is skipped. The connection is still
        ' closed at salir2.
        If Not dr.HasRows Then
            nombre = -1
            dr.Close()
            GoTo salir2
        End If

        While dr.Read
            If IsDBNull(dr("id_tipo_union")) Then
                nombre = -1
            Else
                nombre = dr("id_tipo_union")
            End If
        End While
        dr.Close()
salir2:
        cn2.cerrarConexion()
        Return nombre
    End Function

End Class
