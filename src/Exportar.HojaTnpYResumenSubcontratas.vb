' Fills Excel workbooks through Office interop for two exports. The TNP method opens one of two
' templates, depending on a classification value. It fills the "TNP" sheet from two MySQL queries
' that share the tbl11 table, writes header cells and per-classification totals, saves a copy in a
' per-contract folder and quits Excel. The subcontract summary copies the visible columns of a
' maintenance grid into a new workbook and then normalises the cell values. Both keep Excel
' visible with alerts off, and both wait a fixed time with Sleep before they touch the sheets.
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySqlConnector
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Renci.SshNet

Partial Public Class Exportar

    ''' <summary>
    ''' TNP is the id_valoracion for both queries, and id_not picks the executed rows. The result is
    ''' the saved workbook; the function itself returns Nothing.
    ''' </summary>
    Public Function generar_TNP_norravex(n_tnp As String, fecha As String, contrato As String, n_ot As String, descripcion As String, revision As String, TNP As Integer, id_not As Integer)
        Dim conn As New Conexion


        Dim myApp As Excel.Application = Nothing
        Dim myBook As Excel.Workbook = Nothing
        Dim mySheet As Excel.Worksheet = Nothing

        Dim ruta As String
        ' Classification 16 selects the stoppages template; any other value uses the plain one.
        If (CInt(New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_).GetClasificacionSolvirel) = 16) Then
            ruta = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\TNP\TNP_paradas.xlsx"
        Else
            ruta = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\TNP\TNP.xlsx"
        End If

        ' Slashes become underscores so they don't create subfolders. Example: contrato "A/7",
        ' n_ot "OT/3", n_tnp "5", revision "2" gives TNP\A_7\OT_3_5_REV_2.xlsx.
        Dim ruta_guardar As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\TNP\" & contrato.Replace("/", "_") & "\" & n_ot.Replace("/", "_") & "_" & n_tnp & "_REV_" & revision & ".xlsx"

        If Not System.IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\TNP\" & contrato.Replace("/", "_")) Then
            System.IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\TNP\" & contrato.Replace("/", "_"))
        End If

        myApp = New Excel.Application
        myApp.Visible = True
        myApp.DisplayAlerts = False
        myBook = myApp.Workbooks.Open(ruta)

        If Not conn.isOpen() Then
            conn.abrirConexion()
        End If
        Dim query As String = "WITH e as (SELECT e.observaciones as texto, e.fecha, e.cantidad, e.id_ejecutado, e.linea FROM gstpr_prod_ejecutado AS e
WHERE e.fecha_eliminacion IS NULL AND e.linea = 5275 AND e.id_not= " & id_not & " ORDER BY e.fecha)
SELECT e.texto, DATE_FORMAT(e.fecha,'%d-%m-%Y') as fecha, p.linea, ROUND(p.precio_unitario, 2) AS P_U, ROUND(e.cantidad,2) as cantidad, ROUND((p.precio_unitario * e.cantidad),2) as Importe
                    FROM e 
                    LEFT JOIN gstpr_prod_preciario AS p ON e.linea=p.id_preciario
                    LEFT JOIN gstpr_lineas_valoracion AS lv ON p.id_preciario=lv.id_linea_preciario AND lv.fecha_eliminacion IS NULL AND lv.id_revision_valoracion IN (SELECT id_revision_valoracion FROM gstpr_prod_revision_valoraciones 
                    WHERE id_valoracion = " & TNP & ")"
        Dim myAdapter11 As New MySqlDataAdapter(query, conn.conexion)
        tbl11.Clear()
        myAdapter11.Fill(tbl11)

        ' Holds only column 0 (texto) as a one-column block for column B. The Do loop makes a
        ' single pass, because j becomes 1 and the condition j <= 0 then fails.
        Dim data_body(tbl11.Rows.Count - 1, 0) As Object
        Dim j As Integer = 0
        Do
            For i As Integer = 0 To tbl11.Rows.Count - 1
                data_body(i, j) = tbl11.Rows(i).ItemArray(j)
            Next
            j = j + 1

        Loop While j <= 0

        ' Holds query columns 1 to 5 (fecha to Importe), matching headers D14 to H14. The array
        ' has one more row than the data, and that row stays empty.
        Dim data(tbl11.Rows.Count, tbl11.Columns.Count - 2) As Object
        For j = 0 To tbl11.Columns.Count - 2
            For i As Integer = 0 To tbl11.Rows.Count - 1
                data(i, j) = tbl11.Rows(i).ItemArray(j + 1)
            Next
        Next

        Threading.Thread.Sleep(7000)

        Dim ultima_columna = String.Empty
        ' With the six query columns the argument is 8, so the data block starts at D and spans
        ' that many columns' worth of range.
        ultima_columna = ExcelColName(tbl11.Columns.Count + 2)
        ' With 3 rows this gives B15:B17, and the data range ends on row 17 as well.
        Dim rango_texto = String.Format("B15:{0}{1}", "B", tbl11.Rows.Count + 14)
        Dim rango_datos = String.Format("D15:{0}{1}", ultima_columna, tbl11.Rows.Count + 14)
        mySheet = DirectCast(myBook.Sheets("TNP"), Excel.Worksheet)
        CType(mySheet, Excel._Worksheet).Range(rango_texto).Value2 = data_body
        CType(mySheet, Excel._Worksheet).Range(rango_datos).Value2 = data


        CType(mySheet, Excel._Worksheet).Range("C5").Value = n_tnp
        ' The leading apostrophe makes Excel keep fecha as typed text instead of converting it to
        ' a date.
        CType(mySheet, Excel._Worksheet).Range("C6").Value = "'" & fecha
        CType(mySheet, Excel._Worksheet).Range("H5").Value = contrato
        CType(mySheet, Excel._Worksheet).Range("H7").Value = n_ot
        CType(mySheet, Excel._Worksheet).Range("B11").Value = descripcion
        CType(mySheet, Excel._Worksheet).Range("B14").Value = "Descripción"
        CType(mySheet, Excel._Worksheet).Range("D14").Value = "Fecha"
        CType(mySheet, Excel._Worksheet).Range("E14").Value = "Línea"
        CType(mySheet, Excel._Worksheet).Range("F14").Value = "P. U."
        CType(mySheet, Excel._Worksheet).Range("G14").Value = "Cantidad"
        CType(mySheet, Excel._Worksheet).Range("H14").Value = "Importe"


        CType(mySheet, Excel._Worksheet).Range(rango_texto).Font.Size = 9
        ' Formats rows 15 to 23 whatever the row count: it centres B:C across the selection and
        ' autofits the row heights.
        For i As Integer = 15 To 15 + 8
            Dim rango_fila As String = String.Format("B{0}{1}{2}{3}", i, ":", "C", i)
            Dim celdas_fila As Excel.Range = CType(mySheet, Excel._Worksheet).Range(rango_fila)
            celdas_fila.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
            celdas_fila.EntireRow.AutoFit()
        Next

        Dim totalHoras As Double = 0
        Dim totalMaterial As Double = 0
        Dim totalMediosElevacion As Double = 0
        Dim totalPNU As Double = 0

        ' Second query over every valuation line of this TNP. Filling tbl11 again discards the
        ' rows already written to the sheet.
        query = "SELECT IF(lv.texto is null, p.descripcion, lv.texto) AS texto, p.linea, p.precio_unitario AS P_U, lv.cantidad, (p.precio_unitario * lv.cantidad) as Importe, 
                    lv.horas, lv.clasificacion_trabajos as Clasif
                    FROM gstpr_lineas_valoracion AS lv
                    LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=lv.id_linea_preciario
                    WHERE lv.fecha_eliminacion IS NULL AND lv.id_revision_valoracion IN (SELECT id_revision_valoracion FROM gstpr_prod_revision_valoraciones 
                    WHERE id_valoracion = " & TNP & ")"
        Dim myAdapter As New MySqlDataAdapter(query, conn.conexion)
        tbl11.Clear()
        myAdapter.Fill(tbl11)
        ' The connection is closed only here, after both queries.
        conn.conexion.Close()

        ' Every row adds its hours. Importe is summed only for the three named classifications, so
        ' any other value adds only hours. A null horas or Importe in a summed row makes
        ' Double.Parse fail, and the parse uses the current culture.
        For Each row In tbl11.Rows
            totalHoras += Double.Parse(row("horas"))
            If row("Clasif") = "Materiales" Then
                totalMaterial += Double.Parse(row("Importe"))
            ElseIf row("Clasif") = "Medios Elevación" Then
                totalMediosElevacion += Double.Parse(row("Importe"))
            ElseIf row("Clasif") = "Precios Unitarios" Then
                totalPNU += Double.Parse(row("Importe"))
            End If
        Next

        CType(mySheet, Excel._Worksheet).Range("C27").Value = totalHoras
        CType(mySheet, Excel._Worksheet).Range("H27").Value = totalMaterial
        CType(mySheet, Excel._Worksheet).Range("H28").Value = totalMediosElevacion
        CType(mySheet, Excel._Worksheet).Range("H29").Value = totalPNU

        ' With alerts off, an existing file at this path is overwritten without a prompt.
        myBook.SaveAs(ruta_guardar)
        myBook.Close()

        myApp.DisplayAlerts = True
        myApp.Quit()
        Return Nothing
    End Function
#Region "ResumenSubcontratas"
    Public Sub imprimirFiltroResumenSubcontratas()
        Dim oExcel As Excel.Application = Nothing
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        oExcel = New Excel.Application
        oExcel.Visible = True
        oExcel.DisplayAlerts = False

        oBook = oExcel.Workbooks.Add
        ' Waits before the sheet is looked up by the name "Hoja1".
        Threading.Thread.Sleep(5000)
        oSheet = DirectCast(oBook.Sheets("Hoja1"), Excel.Worksheet)

        ' An empty grid returns here and leaves the new Excel instance open with its blank
        ' workbook.
        If (Subcontratas_Mantenimiento.DataGridView1.Columns.Count = 0) Or (Subcontratas_Mantenimiento.DataGridView1.Rows.Count = 0) Then Return
        Dim ds As New DataSet
        ds.Tables.Add()

        ' Only visible columns are copied, in grid order, named by header text. Two visible
        ' columns with the same header make Columns.Add throw.
        For i As Integer = 0 To Subcontratas_Mantenimiento.DataGridView1.ColumnCount - 1
            If Subcontratas_Mantenimiento.DataGridView1.Columns(i).Visible Then
                ds.Tables(0).Columns.Add(Subcontratas_Mantenimiento.DataGridView1.Columns(i).HeaderText)
            End If
        Next

        For iRowCount As Integer = 0 To Subcontratas_Mantenimiento.DataGridView1.RowCount - 1
            Dim dRow As DataRow = ds.Tables(0).NewRow()
            ' Counts visible columns only, so grid columns 0 and 2 with column 1 hidden fill
            ' dataset columns 0 and 1.
            Dim iColumnCount As Integer = 0
            For iColCount As Integer = 0 To Subcontratas_Mantenimiento.DataGridView1.Columns.Count - 1
                If Subcontratas_Mantenimiento.DataGridView1.Columns(iColCount).Visible Then
                    dRow(iColumnCount) = Subcontratas_Mantenimiento.DataGridView1.Rows(iRowCount).Cells(iColCount).Value
                    iColumnCount += 1
                End If
            Next
            ds.Tables(0).Rows.Add(dRow)
        Next

        Dim dTable As DataTable = ds.Tables(0)
        Dim iColCount1 As Integer = 0
        Dim iRowCount1 As Integer = 0
        For Each col As DataColumn In dTable.Columns
            iColCount1 += 1
            ' oExcel.Cells writes to the active sheet, which is the new workbook's sheet. Headers
            ' go in row 1.
            oExcel.Cells(1, iColCount1) = col.ColumnName
        Next

        For Each row As DataRow In dTable.Rows
            iRowCount1 += 1

            iColCount1 = 0 ' Reset column count before processing each row.

            For Each col As DataColumn In dTable.Columns
                iColCount1 += 1
                ' Data starts on row 2, under the headers.
                oExcel.Cells(iRowCount1 + 1, iColCount1) = row(col.ColumnName)
            Next

        Next

        oSheet.Columns.AutoFit()

        ' Covers the data block, for example A2 through row 11 of the last column for 10 rows.
        Dim celdas As Excel.Range = DirectCast(oSheet.Range("A2", (ExcelColName(dTable.Columns.Count) & (dTable.Rows.Count + 1))), Excel.Range)
        For Each element In celdas
            ' Non-numeric values are trimmed. Numeric strings are turned into numbers by the +1-1
            ' arithmetic, so Excel stores them as numbers rather than text.
            If Not IsNumeric(element.Value) Then
                element.Value = Trim(element.Value)
            ElseIf TypeName(element.Value) = "String" Then
                element.Value = element.Value + 1 - 1
            End If
        Next

        oExcel.Visible = True
    End Sub
#End Region
End Class
