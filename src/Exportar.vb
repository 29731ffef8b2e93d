' Builds a welding-book Excel export from one MySQL query that returns a single row per union,
' carrying production data and, for each test type, requirement marks, dates, reports, plate sums
' and sectors. imprimir has two modes. In normal mode it opens a visible Excel instance from an
' embedded template, writes the rows into sheet WB and saves where the user chooses. In reduced
' mode it saves a copy of the workbook already held in xlsWB1 to My Documents and then calls
' imprimir_isometrico_resumido. The two modes share the tbl and xlsWB1 fields, so a reduced call
' on an instance needs an earlier normal call to have left xlsWB1 pointing at an open workbook.
Imports Microsoft.Office.Interop
Imports System.Threading

Partial Public Class Exportar

    ''' <summary>
    ''' Receives the query result; imprimir clears and refills it on every call, so after imprimir
    ''' returns it holds the rows of the last call.
    ''' </summary>
    Private tbl As New DataTable
    Private tbl1 As New DataTable
    Private tbl2 As New DataTable
    Private tbl3 As New DataTable
    Private tbl4 As New DataTable
    Private tbl4_1 As New DataTable
    Private tbl4_2 As New DataTable
    Private tbl4_3 As New DataTable
    Private tbl5 As New DataTable
    Private tbl6 As New DataTable
    Private tbl7 As New DataTable
    Private tbl8 As New DataTable
    Private tbl9 As New DataTable
    Private tbl10 As New DataTable
    Private tbl11 As New DataTable
    Private tabla01 As New DataTable
    Private tabla02 As New DataTable
    Private TodosNotSinCertificacion As New DataTable
    Private TodosN_CertificacionesAsunto As New DataTable
    Private ot_parte_presencia As New ArrayList
    Private empresa As String
    Private supervisor As String
    Private id_supervisor As Integer
    Private id_contrato As Integer
    Private parte_supervisor As Integer
    ''' <summary>
    ''' The Excel objects live at class level so that a reduced-mode call can reach the workbook
    ''' that an earlier normal-mode call opened.
    ''' </summary>
    Dim xlsApp1 As Excel.Application = Nothing
    Dim xlsWorkBooks1 As Excel.Workbooks = Nothing
    Dim xlsWB1 As Excel.Workbook = Nothing

    Public id_asunto_ As Integer
    Public id_cliente_ As Integer
    Public _auth_id As String
    Private nombre_parte_B As String = Nothing

    ''' <summary>
    ''' Parameters arrive as strings but the fields are Integer, so VB converts them implicitly; a
    ''' non-numeric asunto or id_cliente throws InvalidCastException here.
    ''' </summary>
    Public Sub New(ByVal asunto As String, ByVal _auth_id As String, ByVal id_cliente As String)
        Me.id_asunto_ = asunto
        Me._auth_id = _auth_id
        Me.id_cliente_ = id_cliente
    End Sub

    ''' <summary>
    ''' Normal_Reducido 0 selects normal mode and any other value selects reduced mode. The filter
    ''' is pasted verbatim after "AND" in the WHERE clause, so it must be a complete SQL condition
    ''' over the query's aliases (u, i, c, l, sp...). nombre_archivo names the output file.
    ''' cod_isometrico is used only in reduced mode.
    ''' </summary>
    Public Sub imprimir(ByVal Normal_Reducido As Integer, ByVal Filtro_Iso_Circuito_linea_Spool As String, ByVal nombre_archivo As String, ByVal cod_isometrico As String)

        Dim c As New Conexion
        Dim xlsApp2 As Excel.Application = Nothing
        Dim xlsWB2 As Excel.Workbook = Nothing
        Dim _destination As String

        If Normal_Reducido = 0 Then
            ' xlsApp2 is local, so only this normal-mode path can later Quit the instance; with
            ' DisplayAlerts off, SaveAs overwrites without prompting.
            xlsApp2 = New Excel.Application
            'Opcional, Hace visible el libro de trabajo 
            xlsApp2.Visible = True
            'habilitamos el libreo de trabajo para escribir sin que nos aparezca el mensaje por pantalla
            xlsApp2.DisplayAlerts = False
            'Opcional, asigna el libro de trabajo a una variable
            xlsWorkBooks1 = xlsApp2.Workbooks
            'añadimos una hoja
            xlsWB1 = xlsWorkBooks1.Add(My.Resources.Welding_Book__Bilingue1)
            ' Creates the folder holding the test.xlsx that is deleted after saving.
            If Not System.IO.Directory.Exists("C:\temporal") Then
                System.IO.Directory.CreateDirectory("C:\temporal")
            End If
            _destination = ""

        Else
            ' Slashes become underscores and double quotes are dropped so the name is a valid file
            ' name, e.g. ISO-1/"A" gives "Welding Book- Bilingue_reducido_ISO-1_A.xlsx" in My
            ' Documents.
            _destination = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Welding Book- Bilingue_reducido_" & nombre_archivo.Replace("/", "_").Replace("""", "") & ".xlsx"

            ' Goes through xlsWB1.Application, so xlsWB1 must still reference an open workbook; if
            ' it is Nothing this throws. SaveCopyAs writes a copy and leaves the open workbook and
            ' its name unchanged.
            xlsWB1.Application.ActiveWorkbook.SaveCopyAs(_destination)

            xlsWB1.Sheets("WB").Activate()

        End If

        ' Opens the connection only when it is not already open, so a connection that a caller has
        ' opened is reused.
        If c.isOpen = False Then c.abrirConexion()
        Dim columnas_rxdtt_rr As String = ""

        Dim Sql_tabla3 As String

        If Normal_Reducido = 0 Then
            columnas_rxdtt_rr = ""
        Else
            ' Only reduced mode adds these seven second-revision columns for test 15. They are
            ' spliced in right after SECTOR_RXDTT_R, so every later column in the result shifts
            ' right by seven compared with normal mode.
            columnas_rxdtt_rr = "GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 15 AND cr.id_revision_realizacion=2, IFNULL('X',''), '') SEPARATOR '') AS REQ_RXDTT_RR,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=2, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXDTT_RR,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=2, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXDTT_RR,
FORMAT(SUM(IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=2, IF ( cr.Resultado = 1, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_A_RXDTT_RR,
FORMAT(SUM(IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=2, IF ( cr.Resultado = 0, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_R_RXDTT_RR,
FORMAT(SUM(IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=2, IF ( cr.Resultado = 2, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_RF_RXDTT_RR,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=2, IF ( cr.Resultado <> 1, cr.Sector, ''), '') SEPARATOR '') AS SECTOR_RXDTT_RR,"

        End If

        ' The joins to results, batches, reports and remittance lines give several rows per union;
        ' GROUP BY u.id_union folds them into one. Each GROUP_CONCAT(DISTINCT IF(cond, value, '')
        ' SEPARATOR '') collapses the non-matching '' entries and joins the matching values with
        ' no separator, e.g. reports "A1" and "B2" give "A1B2". Each plate SUM adds placas only
        ' for rows whose Resultado is 1, 0 or 2 respectively, and MySQL reads the '' from
        ' non-matching rows as 0. The first, _R and _RR groups split rows by
        ' id_revision_realizacion NULL, 1 and 2. orden1 orders the unions: "12.3" gives 12, "15"
        ' gives 15, "W5" converts to 0 and starts with a letter, so it gives "1000_W5", which
        ' casts to 1000 and sorts after lower numbers.
        Sql_tabla3 = "SELECT
    a.asunto,
    '' as orden_trabajo,
	ud.unidad,
	c.numero_circuito,
	ct.categoria,
	c.presion,
	i.cod_isometrico,
	l.linea AS linea_iso,
	sy.system,
	CONCAT( d.diametro_pulgadas, '''') AS diametro,
	sv.servicio,
	l.linea,
	h.hoja,
	r.revision_texto,
	e.especificacion,
	mt.material,
    '' as material2,
	sp.spool,
	CONCAT(u.cod_union, if(crp.cod_repeticion IS NULL, '', crp.cod_repeticion)) AS cod_union,
	tu.tipo_union,
	CONCAT( du.diametro_pulgadas, '''') AS diametro_u,
	IFNULL(s.`schedule`, rt.rating_formato) AS `schedule`,
	z.zona_trabajo,
	u.tie_in As tie_in,
	wps.procedimiento,
	p.fecha_armado,
    p.armado1,
	p.fecha_soldado,
	sd.cod_soldador AS SOLDADOR_1,
	sd2.cod_soldador AS SOLDADOR_2,
    '' as soldador1_BP,
    '' as soldador2_BP,
    u.Pieza1,
	c1.colada AS colada1,
    u.Pieza2,
	c2.colada AS colada2,
    '' as descripcion_materialesaporte,
	c3.colada AS material_aporte,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 16, IFNULL(inf.informe,''),'') SEPARATOR '') AS VISUAL,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 16, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_VISUAL,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 17, IFNULL('X',''), '') SEPARATOR '') AS REQ_LP_BISEL,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 17, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_LP_BISEL,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 17, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_LP_BISEL,
'' as placas_req,
'' as placas_a_na,
GROUP_CONCAT(DISTINCT IF(dr.id_tipo_ensayo = 1 AND ISNULL(dr.fecha_eliminacion) and dr.requerida = 1, 'X', '') SEPARATOR '') AS REQ_RXATT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXATT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXATT,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IF (cr.Resultado = 1, cr.placas, 0), '')),'N','es-ES') AS PLACAS_A_RXATT,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IF (cr.Resultado = 0, cr.placas, 0), '')),'N','es-ES') AS PLACAS_R_RXATT,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IF (cr.Resultado = 2, cr.placas, 0), '')),'N','es-ES') AS PLACAS_RF_RXATT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1, IF ( cr.Resultado <> 1, cr.Sector, ''), '') SEPARATOR '') AS SECTOR_RXATT,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 1 AND cr.id_revision_realizacion=1, IFNULL('X',''), '') SEPARATOR '') AS REQ_RXATT_R,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXATT_R,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXATT_R,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IF ( cr.Resultado = 1, cr.placas, 0 ), '')),'N','es-ES') AS PLACAS_A_RXATT_R,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IF ( cr.Resultado = 0, cr.placas, 0 ), '')),'N','es-ES') AS PLACAS_R_RXATT_R,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IF ( cr.Resultado = 2, cr.placas, 0 ), '')),'N','es-ES') AS PLACAS_RF_RXATT_R,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IF ( cr.Resultado <> 1, cr.Sector, ''), '') SEPARATOR '') AS SECTOR_RXATT_R,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 1 AND cr.id_revision_realizacion=2, IFNULL('X',''), '') SEPARATOR '') AS REQ_RXATT_RR,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXATT_RR,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXATT_RR,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IF ( cr.Resultado = 1, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_A_RXATT_RR,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IF ( cr.Resultado = 0, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_R_RXATT_RR,
FORMAT(SUM(IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IF ( cr.Resultado = 2, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_RF_RXATT_RR,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IF ( cr.Resultado <> 1, cr.Sector, ''), '') SEPARATOR '') AS SECTOR_RXATT_RR,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 5, IFNULL('X',''), '') SEPARATOR '') AS REQ_TT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 5, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_TT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 5, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_TT,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 15, IFNULL('X',''), '') SEPARATOR '') AS REQ_RXDTT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXDTT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15, IFNULL(inf.informe,''), '')SEPARATOR '') AS INFORME_RXDTT,
FORMAT(SUM(IF( cr.id_ensayo = 15, IF ( cr.Resultado = 1, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_A_RXDTT,
FORMAT(SUM(IF( cr.id_ensayo = 15, IF ( cr.Resultado = 0, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_R_RXDTT,
FORMAT(SUM(IF( cr.id_ensayo = 15, IF ( cr.Resultado = 2, cr.placas, 0 ),'')),'N','es-ES') AS PLACAS_RF_RXDTT,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15, IF ( cr.Resultado <> 1, cr.Sector, ''), '') SEPARATOR '') AS SECTOR_RXDTT, 
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 15 AND cr.id_revision_realizacion=1, IFNULL('X',''), '') SEPARATOR '') AS REQ_RXDTT_R,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXDTT_R,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXDTT_R,
FORMAT(SUM(IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IF ( cr.Resultado = 1, cr.placas, 0 ), '')),'N','es-ES') AS PLACAS_A_RXDTT_R,
FORMAT(SUM(IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IF ( cr.Resultado = 0, cr.placas, 0 ), '')),'N','es-ES') AS PLACAS_R_RXDTT_R,
FORMAT(SUM(IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IF ( cr.Resultado = 2, cr.placas, 0 ), '')),'N','es-ES') AS PLACAS_RF_RXDTT_R,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IF ( cr.Resultado <> 1, cr.Sector, ''), '') SEPARATOR '') AS SECTOR_RXDTT_R, " & columnas_rxdtt_rr & "
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 6, IFNULL('X',''), '') SEPARATOR '') AS REQ_DUREZAS,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 6, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_DUREZAS,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 6, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_DUREZAS,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 18, IFNULL('X',''), '') SEPARATOR '') AS REQ_LP_RAIZ,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 18, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_LP_RAIZ,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 18, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_LP_RAIZ,
'' AS REQ_pruebagasoil,
'' AS fecha_pruebagasoil,
'' AS informe_pruebagasoil,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 2, IFNULL('X',''), '') SEPARATOR '') AS REQ_LP_FINAL,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 2, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_LP_FINAL,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 2, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_LP_FINAL,
'' AS REQ_cajavacio,
'' AS fecha_cajavacio,
'' AS informe_cajavacio,
'' AS REQ_ensayofugas,
'' AS fecha_ensayofugas,
'' AS informe_ensayofugas,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 3, IFNULL('X',''), '') SEPARATOR '') AS REQ_US,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 3, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_US,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 3, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_US,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 4, IFNULL('X',''), '') SEPARATOR '') AS REQ_PM,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 4, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_PM,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 4, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_PM,
GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 7, IFNULL('X',''), '') SEPARATOR '') AS REQ_IPM,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 7, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_IPM,
GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 7, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_IPM,
'' AS REQ_ferrita,
'' AS fecha_ferrita,
'' AS informe_ferrita,
'' AS REQ_espesoresUS,
'' AS fecha_espesoresUS,
'' AS informe_espesoresUS,
'' AS OCA_laboratorio,
IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1
FROM
	gstpr_iso_union AS u
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico and i.fecha_eliminar IS NULL 
	LEFT JOIN asuntos AS a ON a.id_asunto = i.id_asunto
    LEFT JOIN gstpr_iso_revision AS r ON r.id_isometrico = i.id_isometrico
	LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule = u.id_schedule
	LEFT JOIN gstpr_iso_rating AS rt ON rt.id_rating = u.id_rating
	LEFT JOIN gstpr_iso_spool AS sp ON sp.id_spool = u.spool
	LEFT JOIN gstpr_iso_system AS sy ON sy.id_system = i.id_system
	LEFT JOIN gstpr_iso_modulo AS m ON m.id_modulo = i.id_modulo
	LEFT JOIN gstpr_iso_servicio AS sv ON sv.id_servicio = i.id_servicio
	LEFT JOIN gstpr_iso_categoria AS ct ON ct.id_categoria = i.id_categoria
	LEFT JOIN gstpr_iso_unidad AS ud ON ud.id_unidad = i.id_unidad
	LEFT JOIN gstpr_calidad_circuitos AS c ON c.id_circuito = u.id_circuito
	LEFT JOIN gstpr_iso_linea AS l ON l.id_linea = i.id_linea
	LEFT JOIN gstpr_iso_especificacion AS e ON e.id_especificacion = i.id_especificacion
	LEFT JOIN gstpr_iso_hoja AS h ON h.id_hoja = i.id_hoja
	LEFT JOIN gstpr_iso_material AS mt ON mt.id_material = u.id_material
	LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro = i.id_diametro
	LEFT JOIN gstpr_iso_diametros AS du ON du.id_diametro = u.id_diametro
	LEFT JOIN gstpr_iso_tipo_union AS tu ON tu.id_tipo_union = u.id_tipo_union
	LEFT JOIN gstpr_iso_zonas_trabajo AS z ON z.id_zona_trabajo = u.id_zona_trabajo
	LEFT JOIN (SELECT * FROM gstpr_iso_produccion GROUP BY id_union) AS p ON p.id_union = u.id_union
	LEFT JOIN gstpr_calidad_wps AS wps ON wps.id_wps = p.id_wps
	LEFT JOIN empleados AS sd ON sd.cod_empleado = p.soldado1
	LEFT JOIN empleados AS sd2 ON sd2.cod_empleado = p.soldado2
	LEFT JOIN gstpr_calidad_coladas AS c1 ON c1.id_colada = p.id_colada1
	LEFT JOIN gstpr_calidad_coladas AS c2 ON c2.id_colada = p.id_colada2
	LEFT JOIN gstpr_calidad_coladas AS c3 ON c3.id_colada = p.material_aporte
	LEFT JOIN gstpr_calidad_resultados_ensayos AS cr ON cr.id_union = u.id_union
	LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.id_ensayo_union=cr.id_linea_remesa
	LEFT JOIN gstpr_iso_informe AS inf ON inf.id_informe = cr.id_informe 
	LEFT JOIN gstpr_calidad_remesas AS re ON re.id_remesa=dr.remesa 
	LEFT JOIN gstpr_iso_codigo_repeticion AS crp ON crp.id_cod_repeticion = u.id_cod_repeticion 
	WHERE u.fecha_eliminar IS NULL AND " & Filtro_Iso_Circuito_linea_Spool & " GROUP BY u.id_union ORDER BY CAST(orden1 as INT)ASC, c.id_circuito, i.cod_isometrico"

        ' The query runs on the connection that the Conexion object has open.
        Dim ADAPTER As New MySqlConnector.MySqlDataAdapter(Sql_tabla3, c.conexion)

        ' Clearing first keeps rows from an earlier call on the same instance out of this export.
        tbl.Clear()
        ' Fill opens no connection here, because it is already open, and the DataTable takes its
        ' columns and order from the SELECT list.
        ADAPTER.Fill(tbl)

        If Normal_Reducido = 0 Then

            Dim xCol As Integer
            Dim yRow As Integer
            ' VB array bounds are inclusive upper bounds, so this gives Rows.Count+1 rows and
            ' exactly Columns.Count columns. The extra last row stays Nothing and falls outside
            ' the target range.
            Dim dataArray(tbl.Rows.Count, tbl.Columns.Count - 1) As Object

            ' The traversal runs column by column, but each cell lands at the same (row, column)
            ' position, so the order does not change the array.
            For xCol = 0 To tbl.Columns.Count - 1
                For yRow = 0 To tbl.Rows.Count - 1
                    dataArray(yRow, xCol) = tbl.Rows(yRow).ItemArray(xCol)
                Next
            Next

            ' Blocks the calling thread, and with it any UI running on it, for seven seconds
            ' before the workbook is touched.
            System.Threading.Thread.Sleep(7000)

            ' deFINES LAST COLUMN
            Dim LastColumna As String = String.Empty
            ' Gives the end column of the write range from the number of result columns, so the
            ' range width always matches the array.
            LastColumna = ExcelColName(tbl.Columns.Count)

            Dim lastRowtbl As Long
            Dim rango As String

            ' The "000" format pads numbers to three digits, e.g. 7 shows as 007. Given the SELECT
            ' order, column 25 (Y) receives procedimiento.
            xlsWB1.Sheets("WB").columns(25).NumberFormatLocal = "000"

            ' The data starts at row 6 under the template's header rows, e.g. 10 rows give
            ' "A6:<last>15".
            rango = String.Format("A6:{0}{1}", LastColumna, tbl.Rows.Count + 5)

            ' Writing through Value2 in a single assignment fills the whole block at once instead
            ' of cell by cell.
            With CType(xlsWB1.Sheets("WB"), Excel.Worksheet)
                ' Insert DATA
                .Range(rango).Value2 = dataArray

                ' This equals the last data row (Rows.Count + 5), e.g. row 15 for 10 rows.
                lastRowtbl = tbl.Rows.Count + 1 + 4

                ' Set Borders
                .Range("A6:DR6").Copy()

                ' Copies only the formats of row 6 onto rows 7 to lastRowtbl+1, so the borders
                ' extend one row past the data, e.g. A7:DR16 for 10 rows.
                .Range("A7:DR" & lastRowtbl + 1).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)

            End With

            Dim myFolderBrowser As FolderBrowserDialog
            myFolderBrowser = New FolderBrowserDialog
            ' If the dialog is cancelled nothing is saved or closed, and the filled workbook stays
            ' open in the visible Excel instance.
            If myFolderBrowser.ShowDialog = DialogResult.OK Then

                ' The name follows the same cleanup as in reduced mode but without the "_reducido"
                ' part.
                _destination = myFolderBrowser.SelectedPath & "\Welding Book- Bilingue_" & nombre_archivo.Replace("/", "_").Replace("""", "") & ".xlsx"

                ' SaveAs renames the open workbook to the chosen path, and with DisplayAlerts off
                ' an existing file there is replaced without asking.
                xlsWB1.SaveAs(_destination)

                xlsWB1.Close()
                ' Quits the Excel instance that this call created, after the workbook is closed.
                xlsApp2.Quit()

                ' File.Delete raises no error when test.xlsx is absent.
                System.IO.File.Delete("c:\temporal\test.xlsx")

            End If

        Else
            ' tbl is already filled with the reduced-mode columns when this runs.
            imprimir_isometrico_resumido(cod_isometrico, nombre_archivo)
        End If

        ' Runs in both modes once the export or the hand-off has returned.
        c.cerrarConexion()

    End Sub

End Class
