' Two exporters that fill Excel workbooks through Office interop with rows read from MySQL.
' imprimirHuelva copies an embedded template to a temporary file and runs a per-weld query whose
' WHERE clause ends with a caller-supplied filter. It writes the result from A11 of sheet "WMAP
' BASE", copies row 11's formats down, and saves wherever the user picks. imprimir_remesa opens a
' template kept in the user's Documents folder and writes one remesa's lines from A7 of sheet
' "Remesa". It also puts the remesa title in B1 and saves beside the template. The two methods
' share the class tables tbl and tbl3, and each clears its table before filling it.
Imports System.Diagnostics.Eventing.Reader
Imports System.IO
Imports System.Threading
Imports Microsoft.Office.Interop
Imports MySqlConnector
Imports Renci.SshNet

Partial Public Class Exportar

    ''' <summary>
    ''' Filtro_Iso_Circuito_linea_Spool is pasted into the SQL text right after "u.fecha_eliminar IS
    ''' NULL AND", so it must be a complete boolean expression over the query's aliases (u, i, c,
    ''' sp, l...). nombre_archivo only shapes the output file name.
    ''' </summary>
    Public Sub imprimirHuelva(ByVal Filtro_Iso_Circuito_linea_Spool As String, ByVal nombre_archivo As String, ByVal cod_isometrico As String)

        Dim conn As New Conexion
        Dim xlsApp As Excel.Application = Nothing
        Dim xlsWb As Excel.Workbook = Nothing

        ' Holds the query result as rows by columns, so a single Value2 assignment writes the
        ' whole block instead of one COM call per cell.
        Dim Array As Object(,)
        Dim cont As Integer
        Dim C As Integer

        'GENERAR DOCUMENTO

        xlsApp = New Excel.Application

        'muestra excel
        xlsApp.Visible = True
        ' With alerts off, SaveAs overwrites an existing file of the same name without asking.
        xlsApp.DisplayAlerts = False

        'abre documento
        Dim WorkBooks As Microsoft.Office.Interop.Excel.Workbooks = xlsApp.Workbooks
        'abrirmos la plantilla 1
        Dim ByteArray = My.Resources.WMappPlantilla_Rev2Huelva1
        ' The template always goes to the same fixed path, and any copy left there by an earlier
        ' run is overwritten. The folder is created on first use.
        If Not Directory.Exists("C:\temporal") Then

            Directory.CreateDirectory("C:\temporal")

        End If
        File.WriteAllBytes("c:\temporal\test1.xlsx", ByteArray)
        ' Opening the written copy leaves the embedded resource untouched, and the copy is deleted
        ' only after a successful save.
        xlsWb = WorkBooks.Open("c:\temporal\test1.xlsx")

        If Not conn.isOpen Then
            conn.abrirConexion()
        End If

        Dim SQLCONSULTA As String = ""

        ' GROUP BY u.id_union gives one row per weld. Each GROUP_CONCAT(DISTINCT IF(...)) keeps
        ' only the values for one test id and joins them with no separator, so two TT reports "A"
        ' and "B" give INFORME_TT "AB". REQ_* columns become "X" when a remesa line of that test
        ' type exists. orden1 is a sort key: "12.1" gives "12", "12A" converts to 12, and "W1"
        ' gives "1000_W1", which casts to 1000 so letter-coded welds sort after lower numbers. The
        ' column order must match the template's columns, because cells are written by position.
        SQLCONSULTA = "SELECT
    a.asunto as proyecto,
    '' as ejecutante,
	ud.unidad,
    m.modulo as area,
    CONCAT( d.diametro_pulgadas, '''') AS diametro,
    sv.servicio,
	l.linea,
	i.cod_isometrico,
	h.hoja,
	r.revision_texto,
	'' as especif_tub,
    sp.spool,
    '' as sec_ejec,
    CONCAT(u.cod_union, if(crp.cod_repeticion IS NULL, '', crp.cod_repeticion)) AS cod_union,
    CONCAT( du.diametro_pulgadas, '''') AS diametro_union,
	IFNULL(s.`schedule`, '') AS `schedule`,
	IFNULL(rt.rating_formato, '') AS rating,
	mt.material,
    '' as tipo_conexion_union,
    tu.tipo_union,
	wps.procedimiento,
    sd.cod_soldador AS SOLDADOR_1,
	z.zona_trabajo,
	p.fecha_soldado,
	c.numero_circuito,
	ct.categoria,
	c.presion,
	'' as tipo_aisl,
    '' as esp_aisl,
    '' as observaciones,
    '' as campo_res,
    '' AS REQ_espesoresUS,
    '' AS informe_espesoresUS,
    u.Pieza1,
	c1.colada AS colada1,
    u.Pieza2,
	c2.colada AS colada2,
    '' as descripcion_materialesaporte,
    c3.colada AS colada_m_aporte,
    '' as descripcion_materialesaporte2,
    '' AS colada_m_aporte2,
    IF(ISNULL(u.id_union_critica), 'N','S') as union_critica,
    '' as N_union_ing,
    u.id_union_critica as proced_apriete,
    '' as informe_uc,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 16, IFNULL(inf.informe,''),'') SEPARATOR '') AS VISUAL_antes,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 16, IFNULL(inf.informe,''),'') SEPARATOR '') AS VISUAL_despues,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 16, IFNULL(inf.informe,''),'') SEPARATOR '') AS VISUAL_informe,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 5, IFNULL('X',''), '') SEPARATOR '') AS REQ_TT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 5, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_TT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 5, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_TT,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 18, IFNULL('X',''), '') SEPARATOR '') AS _REQ_LP_RAIZ,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 18, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_LP_RAIZ,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 18, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_LP_RAIZ,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 2, IFNULL('X',''), '') SEPARATOR '') AS _REQ_LP_FINAL,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 2, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_LP_FINAL,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 2, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_LP_FINAL,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IFNULL('X',''), '') SEPARATOR '') AS REQ_RXATT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXATT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND ISNULL(cr.id_revision_realizacion), IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXATT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXATT_R,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=1, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXATT_R,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXATT_RR,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 1 AND cr.id_revision_realizacion=2, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXATT_RR,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 15, IFNULL('X',''), '') SEPARATOR '') AS REQ_RXDTT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXDTT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15, IFNULL(inf.informe,''), '')SEPARATOR '') AS INFORME_RXDTT,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_RXDTT_R,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 15 AND cr.id_revision_realizacion=1, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_RXDTT_R,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 3, IFNULL('X',''), '') SEPARATOR '') AS REQ_US,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 3, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_US,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 3, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_US,
    '' AS REQ_US_DTT,
    '' AS FECHA_US_DTT,
    '' AS INFORME_US_DTT,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 6, IFNULL('X',''), '') SEPARATOR '') AS REQ_DUREZAS,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 6, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_DUREZAS,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 6, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_DUREZAS,
    GROUP_CONCAT(DISTINCT IF( dr.id_tipo_ensayo = 7, IFNULL('X',''), '') SEPARATOR '') AS REQ_IPM,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 7, IFNULL(re.fecha_ensayo,''), '') SEPARATOR '') AS FECHA_IPM,
    GROUP_CONCAT(DISTINCT IF( cr.id_ensayo = 7, IFNULL(inf.informe,''), '') SEPARATOR '') AS INFORME_IPM,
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

        Dim da As New MySqlDataAdapter(SQLCONSULTA, conn.conexion)
        ' Clearing first keeps rows from an earlier export out of this one.
        tbl.Clear()
        da.Fill(tbl)

        ' VB upper bounds are inclusive, so this gives Rows.Count + 1 rows and exactly
        ' Columns.Count columns. With 3 rows and 5 columns the array is 4 by 5. The spare last row
        ' is never written, because the target range is only Rows.Count tall.
        ReDim Array(tbl.Rows.Count, tbl.Columns.Count - 1)

        ' Columns form the outer loop and rows the inner one. Row index C and column index cont
        ' keep the array in row-major order, as Value2 expects.
        For cont = 0 To tbl.Columns.Count - 1
            For C = 0 To tbl.Rows.Count - 1
                Array(C, cont) = tbl.Rows(C).ItemArray(cont)

            Next
        Next

        ' Blocks the calling thread for a fixed seven seconds with no condition checked.
        Thread.Sleep(7000)


        Dim ColumnName As String = String.Empty
        ' The range width comes from the column count, so the written block is exactly as wide as
        ' the query result.
        ColumnName = ExcelColName(tbl.Columns.Count)

        ' Column 25 (Y) receives numero_circuito, the 25th selected column, so a circuit 7 shows
        ' as "007". It is formatted before the values are written.
        xlsWb.Sheets("WMAP BASE").columns(25).NumberFormatLocal = "000"

        ' Data starts below the template header at row 11. With 5 result rows the range ends on
        ' row 15.
        Dim ColRange As String = String.Format("A11:{0}{1}", ColumnName, tbl.Rows.Count + 10)

        Dim NroFilas As Long

        With DirectCast(xlsWb.Sheets("WMAP BASE"), Microsoft.Office.Interop.Excel.Worksheet)
            .Range(ColRange).Value2 = Array

            ' NroFilas is the last data row (Rows.Count + 10). With 5 rows it is 15, and the
            ' format paste below runs to row 16.
            NroFilas = tbl.Rows.Count + 1 + 9

            'pegar formato a filas insertadas
            .Range("A11:CC11").Copy()
            ' Row 11's formatting is pasted to every written row plus one, always across A to CC
            ' whatever the column count. Only formats are pasted, so the values written above stay
            ' as they are.
            .Range("A11:CC" & NroFilas + 1).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
        End With

        Dim FolderBrowserDialog1 As New FolderBrowserDialog

        ' If the dialog is cancelled, nothing is saved, the temporary file stays, and the workbook
        ' remains open in the visible Excel.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Slashes become underscores and double quotes are removed, so "ISO-12/3" gives
            ' "WMappPlantilla Rev2Huelva_ISO-12_3.xlsx".
            Dim ruta_destino As String = FolderBrowserDialog1.SelectedPath & "\WMappPlantilla Rev2Huelva_" & nombre_archivo.Replace("/", "_").Replace("""", "") & ".xlsx"
            xlsWb.SaveAs(ruta_destino)
            xlsWb.Close()
            xlsApp.Quit()
            File.Delete("c:\temporal\test1.xlsx")

        End If

        ' The connection is closed only here, so it stays open while the folder dialog waits for
        ' the user.
        conn.cerrarConexion()

    End Sub

    ''' <summary>
    ''' The template must already exist as remesa_calidad.xlsx in the Documents folder. The output
    ''' goes to the same folder, named with nombre_archivo and id_asunto_ after slashes are turned
    ''' into underscores.
    ''' </summary>
    Public Sub imprimir_remesa(ByVal nombre_archivo As String, ByVal id_remesa As Integer)

        Dim conn As New Conexion
        Dim xlsApp As Excel.Application = Nothing
        Dim xlsWb As Excel.Workbook = Nothing
        Dim Array As Object(,)
        Dim cont As Integer
        Dim C As Integer

        ' Establecemos la ruta de excel
        Dim Url = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\remesa_calidad.xlsx"
        '--+++++++++++++++++++++++++++---
        ' cargamos hoja calculo
        '--+++++++++++++++++++++++++++---
        Dim CrearNombre = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\remesa_calidad_" & Replace(nombre_archivo & "_" & id_asunto_, "/", "_") & ".xlsx"

        'GENERAR DOCUMENTO
        xlsApp = New Excel.Application

        'muestra excel
        xlsApp.Visible = True
        xlsApp.DisplayAlerts = False

        'abre documento
        xlsWb = xlsApp.Workbooks.Open(Url)

        If Not conn.isOpen Then
            conn.abrirConexion()
        End If

        Dim SQLCONSULTA As String = ""

        ' Gives one row per remesa line that is not deleted. The produccion join is not grouped
        ' here, so a weld with several production rows is listed once per row. id_remesa is an
        ' Integer, so only a number is concatenated into the SQL. REMESA comes first and is used
        ' only as the sheet title.
        SQLCONSULTA = "SELECT
CONCAT(a.asunto, ' - ', r. remesa) AS REMESA,
t.nombre_ensayo AS ENSAYO,
l.laboratorio AS EMPRESA,
c.numero_circuito AS CIRCUITO,
ud.unidad AS UNIDAD,
CONCAT(' ') AS `SDT`,
d.diametro_pulgadas AS DIAMENTRO,
i.cod_isometrico AS ISOMETRICO,
CONCAT(u.cod_union, if(crp.cod_repeticion IS NULL, '', crp.cod_repeticion)) AS `UNION`,
e.cod_soldador AS `SOLDADOR`,
s.`schedule` AS `SCHEDULE`,
tu.tipo_union AS `TIPO DE UNION`,
m.material AS `MATERIAL`,
CONCAT(' ') AS `observaciones`,
CONCAT(' ') AS `inicio fin ventana`,
r.fecha_ensayo AS `FECHA DE ENSAYO`
FROM gstpr_calidad_remesas AS r
LEFT JOIN asuntos AS a ON a.id_asunto=r.id_asunto
LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.remesa=r.id_remesa
LEFT JOIN gstpr_iso_union AS u ON u.id_union=dr.id_union
LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico=dr.id_isometrico
LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule=u.id_schedule
LEFT JOIN gstpr_iso_tipo_union AS tu ON tu.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_unidad AS ud ON ud.id_unidad=i.id_unidad
LEFT JOIN gstpr_calidad_laboratorios AS l ON l.id_laboratorio=r.id_laboratorio
LEFT JOIN gstpr_calidad_tipos_ensayos AS t ON t.id_ensayo=dr.id_tipo_ensayo
LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
LEFT JOIN gstpr_iso_produccion AS p ON p.id_union=u.id_union
LEFT JOIN empleados AS e ON e.cod_empleado=p.soldado1
LEFT JOIN gstpr_calidad_circuitos as c ON c.id_circuito=u.id_circuito
LEFT JOIN gstpr_iso_codigo_repeticion AS crp ON crp.id_cod_repeticion = u.id_cod_repeticion 
WHERE dr.fecha_eliminacion IS NULL AND r.id_remesa = " & id_remesa & " 
ORDER BY i.cod_isometrico, t.nombre_ensayo, u.cod_union"

        Dim da As New MySqlDataAdapter(SQLCONSULTA, conn.conexion)
        tbl3.Clear()
        da.Fill(tbl3)

        ' The connection is released as soon as the rows are loaded, before any Excel work.
        conn.cerrarConexion()

        ' Same sizing as in imprimirHuelva, with one spare row and, because column 0 is skipped
        ' below, one spare column as well.
        ReDim Array(tbl3.Rows.Count, tbl3.Columns.Count - 1)

        ' Starting at 1 skips REMESA and shifts each column one place left, so ENSAYO lands in
        ' column A. With 16 query columns, array columns 0 to 14 are filled and column 15 stays
        ' Nothing.
        For cont = 1 To tbl3.Columns.Count - 1
            For C = 0 To tbl3.Rows.Count - 1
                Array(C, cont - 1) = tbl3.Rows(C).ItemArray(cont)

            Next
        Next

        Dim ColumnName As String = String.Empty
        ' The width uses the full column count, REMESA included, so the range's last column
        ' receives the empty array column.
        ColumnName = ExcelColName(tbl3.Columns.Count)
        ' This needs at least one result row. For a remesa with no lines, Rows(0) throws after
        ' Excel is already open.
        Dim titulo_remesa As String = tbl3.Rows(0).Item("REMESA")
        ' Data starts at row 7. With 4 rows and 16 query columns the range is A7:P10.
        Dim ColRange As String = String.Format("A7:{0}{1}", ColumnName, tbl3.Rows.Count + 6)

        With DirectCast(xlsWb.Sheets("Remesa"), Microsoft.Office.Interop.Excel.Worksheet)
            .Range(ColRange).Value2 = Array
            .Range("B1").Value2 = titulo_remesa
        End With

        ' With alerts off, SaveAs silently replaces an earlier export of the same remesa and
        ' asunto.
        xlsWb.SaveAs(CrearNombre)
        xlsWb.Close()

        xlsApp.Quit()

    End Sub

End Class
