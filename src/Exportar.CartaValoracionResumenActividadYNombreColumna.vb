' Builds two Office outputs from the production database: a read-only pass over a user-chosen Word
' document, and an Excel workbook of order summaries. The Excel routine loops over three order
' states, finished and certified, finished and uncertified, and unfinished, and for each state
' stacks a titled block on the sheet. Each block has a per-period count and amount table in
' columns A to C and a per-activity breakdown from column E. Both tables come from the shared
' class tables tbl1 and tbl2, filtered by the class value id_asunto_. Both tables use ExcelColName
' to turn column counts into letters for the target range.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ComponentModel
Imports MySqlConnector
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Exportar

    ''' <summary>
    ''' Starts Word and asks for a file before touching the database, so cancelling the dialog
    ''' closes Word without opening a connection.
    ''' </summary>
    Public Sub imprimir_carta_valoracion()
        Dim conex As New Conexion
        Dim appWord As Word.Application = CreateObject("Word.Application")
        Dim dts As Word.Documents
        Dim docWord As Word.Document
        Dim file As String
        Dim sel As MySqlDataReader
        Dim sql As String

        dts = appWord.Documents

        'Añadimos el documento con sus propiedades
        dts.Add()

        If Form_Produccion.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            appWord.Quit(SaveChanges:=Word.WdSaveOptions.wdDoNotSaveChanges)
            Exit Sub
        End If
        file = Form_Produccion.OpenFileDialog1.FileName

        ' The chosen file is opened read-only with format-conversion confirmation enabled, so Word
        ' may prompt the user about the file format.
        docWord = appWord.Documents.Open(file, ConfirmConversions:=True, ReadOnly:=True, PasswordDocument:="")

        ' Opens the connection only if it is closed; it is closed again before Word quits at the
        ' end.
        If Not conex.isOpen Then conex.abrirConexion()

        sql = "SELECT
n.fecha_fin,
n.n_ot,
n.descripcion,
n.carta_valoracion,
n.horas_previstas,
pf.cantidad
FROM gstpr_prod_not AS n
LEFT JOIN gstpr_prod_previsto_a_fin AS pf ON pf.id_not=n.id_not AND pf.fecha_eliminacion IS NULL"

        Dim dtadp As New MySqlDataAdapter(sql, conex.conexion)
        sel = conex.consulta(sql)

        Do While sel.Read

        Loop

        ' The reader must be closed before cerrarConexion, because an open reader keeps the
        ' connection busy.
        sel.Close()

        conex.cerrarConexion()
        ' Quits the Word instance started by CreateObject without saving, so the read-only
        ' document and the blank one added earlier are discarded.
        appWord.Quit(SaveChanges:=Word.WdSaveOptions.wdDoNotSaveChanges)

    End Sub
    ''' <summary>
    ''' Writes three stacked summary blocks into Hoja1 of a new visible workbook, and leaves the
    ''' workbook open for the user.
    ''' </summary>
    Public Sub excel_resumen_t_actividad()
        Dim nFil As Integer
        Dim nFil_aux As Integer
        Dim conex As New Conexion
        Dim miExcel As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing
        Dim miapp As New Excel.Application
        miapp.Visible = True
        ' Alerts are suppressed while the sheet is filled and are switched back on after the
        ' connection closes.
        miapp.DisplayAlerts = False
        miExcel = miapp.Workbooks.Add
        ' Blocks the calling thread for five seconds before it fetches the sheet by its name.
        System.Threading.Thread.Sleep(5000)
        hoja = miExcel.Sheets("Hoja1")

        Dim sql As String
        Dim where As String
        Dim consulta As String
        Dim i As Integer
        If Not conex.isOpen Then conex.abrirConexion()
        For i = 1 To 3
            ' The first section title goes on row 1 of the empty sheet; later ones go two rows
            ' below the last used row of column A, leaving one blank row.
            nFil = hoja.Range("A1000000").End(Excel.XlDirection.xlUp).Row
            ' A gap of 2 puts the title on the second row after the last used row, leaving one
            ' blank row between blocks.
            If i > 1 Then nFil = nFil + 2
            If i = 1 Then
                hoja.Cells(nFil, "A") = "RESUMEN ORDENES FACTURADAS"
            ElseIf i = 2 Then
                hoja.Cells(nFil, "A") = "RESUMEN ORDENES PENDIENTE DE FACTURAR"
            ElseIf i = 3 Then
                hoja.Cells(nFil, "A") = "RESUMEN ORDENES PENDIENTE DE TERMINAR"
            End If

            ' Row nFil+1 holds the headers, and data starts at nFil+2. Headers F to M follow the
            ' column order of the second query, with column D left empty between the two tables.
            hoja.Cells(nFil + 1, "A") = "PERIODO"
            hoja.Cells(nFil + 1, "B") = "TOTAL OT's"
            hoja.Cells(nFil + 1, "C") = "IMPORTE PERIODO"
            hoja.Cells(nFil + 1, "E") = "PERIODO"
            hoja.Cells(nFil + 1, "F") = "Ordinario (R-M)"
            hoja.Cells(nFil + 1, "G") = "Servicios (SV)"
            hoja.Cells(nFil + 1, "H") = "Auxilios (1O-1I)"
            hoja.Cells(nFil + 1, "I") = "Paradas (P-D)"
            hoja.Cells(nFil + 1, "J") = "Grandes Reparaciones (BB)"
            hoja.Cells(nFil + 1, "K") = "Siniestros (6S)"
            hoja.Cells(nFil + 1, "L") = "Inversiones (I)"
            hoja.Cells(nFil + 1, "M") = "Suma_parciales"
            ' The filters differ only in finish date, certification and how the subject is
            ' matched. Case 1 matches it through a certificate row, and cases 2 and 3 match it
            ' through the order's own field.
            Select Case i
                Case 1
                    where = " WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
c.id_not FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= @id_asunto)"
                Case 2
                    where = " WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NULL AND n.id_asunto= @id_asunto"
                Case 3
                    where = " WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NULL AND n.id_asunto= @id_asunto"
            End Select

            'excel de estado
            consulta = "SELECT
	x.PERIODO,
COUNT(DISTINCT x.id_not) AS Total_OT,
SUM(x.cantidad*x.precio_unitario) AS certificado
FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot,
n.id_not,
c1.cantidad,
p1.precio_unitario,
SUM(p.hcl) AS hcl
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto= @id_asunto" & where & " 
GROUP BY n.id_not, p1.id_preciario) AS x
GROUP BY x.PERIODO ORDER BY x._AÑO, x._MES"

            'rellenamos el dataSet con los datos
            Dim mydata As New MySqlDataAdapter(consulta, conex.conexion)
            ' The same @id_asunto value feeds both the preciario join and the WHERE clause,
            ' because the query text uses the same name in both places.
            mydata.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
            ' tbl1 is a shared class table, so it is cleared before each Fill to stop rows from
            ' earlier passes from piling up.
            tbl1.Clear()
            mydata.Fill(tbl1)
            Dim datos_resumen(,) As Object = Nothing

            ' The array's upper row bound is Rows.Count, which gives it one more row than there is
            ' data. That extra row stays Nothing and is written as an empty row. For example, with
            ' 3 rows it spans 4 sheet rows.
            ReDim datos_resumen(tbl1.Rows.Count, tbl1.Columns.Count - 1)
            For k As Integer = 0 To tbl1.Columns.Count - 1
                For x As Integer = 0 To tbl1.Rows.Count - 1
                    datos_resumen(x, k) = tbl1.Rows(x).ItemArray(k)
                Next
            Next

            ' Excel.Range, Excel-ben soronként adhatunk értéket az array-nek, de majd az nyilván lassabb, az alábbi pedig gyorsabb(nehezebb)
            hoja = miExcel.Sheets("Hoja1")
            Dim ultima_columna_resumen As String = String.Empty
            ' The first query returns 3 columns, which gives "C". With nFil=1 and 3 rows, ran
            ' becomes A3:C6.
            ultima_columna_resumen = ExcelColName(tbl1.Columns.Count)

            Dim ran As String = String.Format("A{0}:{1}{2}", nFil + 2, ultima_columna_resumen, tbl1.Rows.Count + (nFil + 2))
            hoja.Range(ran).Value2 = datos_resumen

            'excel resumen por partes

            consulta = "SELECT
z.*,
(z.`Ordinario (R-M)` + z.`Servicios (SV)` + z.`Auxilios (1O-1I)` + z.`Paradas (P-D)` + z.`Grandes Reparaciones (BB)` + z.`Siniestros (6S)` + z.`Inversiones (I)`) as Suma_parciales
FROM
(SELECT
x.PERIODO,
SUM(IF(x.t_act=2 or x.t_act=7 or x.t_act=4 or x.t_act=14 or x.t_act=12 or x.t_act=20, x.cantidad*x.precio_unitario, 0)) AS `Ordinario (R-M)`,
SUM(IF(x.t_act=8, x.cantidad*x.precio_unitario, 0)) AS `Servicios (SV)`,
SUM(IF(x.t_act=3 or x.t_act=11, x.cantidad*x.precio_unitario, 0)) AS `Auxilios (1O-1I)`,
SUM(IF(x.t_act=5 or x.t_act=6 or x.t_act=9 or x.t_act=15 or x.t_act=16 or x.t_act=19 or x.t_act=21 or x.t_act=22 or x.t_act=23 or x.t_act=24 or x.t_act=25, x.cantidad*x.precio_unitario, 0)) AS `Paradas (P-D)`,
SUM(IF(x.t_act=1, x.cantidad*x.precio_unitario, 0)) AS `Grandes Reparaciones (BB)`,
SUM(IF(x.t_act=17, x.cantidad*x.precio_unitario, 0)) AS `Siniestros (6S)`,
SUM(IF(x.t_act=13, x.cantidad*x.precio_unitario, 0)) AS `Inversiones (I)`
FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot,
n.id_not,
c1.cantidad,
p1.precio_unitario,
ta.id_tipo_actividad_cliente AS t_act,
SUM(p.hcl) AS hcl
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto= @id_asunto
LEFT JOIN gstpr_prod_tipo_actividad_cliente as ta ON ta.id_tipo_actividad_cliente=n.tipo_actividad
" & where & "
GROUP BY n.id_not, p1.id_preciario) AS x
GROUP BY x.PERIODO ORDER BY x._AÑO, x._MES) AS z"
            ' The second query groups by PERIODO, year and then month. It maps each t_act code
            ' into one of seven amount columns, and Suma_parciales adds those seven columns.
            Dim mydata1 As New MySqlDataAdapter(consulta, conex.conexion)
            mydata1.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
            tbl2.Clear()
            mydata1.Fill(tbl2)
            Dim datos_por_tipo(,) As Object = Nothing
            ReDim datos_por_tipo(tbl2.Rows.Count, tbl2.Columns.Count - 1)
            For k As Integer = 0 To tbl2.Columns.Count - 1
                For x As Integer = 0 To tbl2.Rows.Count - 1
                    datos_por_tipo(x, k) = tbl2.Rows(x).ItemArray(k)
                Next
            Next

            ' Excel.Range, Excel-ben soronként adhatunk értéket az array-nek, de majd az nyilván lassabb, az alábbi pedig gyorsabb(nehezebb)
            hoja = miExcel.Sheets("Hoja1")
            Dim ultima_columna_por_tipo As String = String.Empty
            ' Adds tbl1's count plus 1 because this table starts at column E, not at A. With 3 and
            ' 9 columns, 9+3+1=13 gives "M", matching the headers E to M.
            ultima_columna_por_tipo = ExcelColName(tbl2.Columns.Count + tbl1.Columns.Count + 1)

            ' Starts on the same row as the first table so that the two tables line up period by
            ' period.
            Dim ran1 As String = String.Format("E{0}:{1}{2}", nFil + 2, ultima_columna_por_tipo, tbl2.Rows.Count + (nFil + 2))
            hoja.Range(ran1).Value2 = datos_por_tipo
        Next
        ' Restores alerts after the connection is closed, but leaves the workbook open and
        ' unsaved.
        conex.cerrarConexion()
        miapp.DisplayAlerts = True
    End Sub
    ''' <summary>
    ''' Turns a 1-based column number into letters of at most two characters.
    ''' </summary>
    Public Function ExcelColName(ByVal Col As Integer) As String
        'Col is the number of the column
        If Col < 0 And Col > 256 Then 'Max number of columns allowed by Excel
            MsgBox("Invalid Argument", vbCritical)
            Return Nothing
        End If

        Dim Tmp As Short, Count As Short, Name As String

        ' For 1 to 26, the number is offset from "A", so 3 gives "C".
        If Col <= 26 Then
            Name = Chr(Col + Asc("A") - 1)
        Else
            ' The remainder gives the second letter and the quotient gives the first. For 28,
            ' Tmp=2 and Count=1, which gives "AB".
            Tmp = Col Mod 26
            Count = Math.Floor(Col / 26)
            ' A remainder of 0 means the column ends in Z. For 52, Tmp becomes 26 and Count drops
            ' from 2 to 1, which gives "AZ".
            If Tmp = 0 Then
                Tmp = 26
                Count = Count - 1
            End If
            Name = Chr(Count + Asc("A") - 1) & Chr(Tmp + Asc("A") - 1)
        End If

        Return Name
    End Function

End Class
