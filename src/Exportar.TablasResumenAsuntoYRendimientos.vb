' Exports tables held on Resumen_Asunto and Rendimientos to a new, visible Excel workbook, with
' one public method per table. Each method starts Excel, adds a workbook, waits a fixed time, and
' then takes the sheet named Hoja1. It copies the DataTable into a 2-D Object array, writes that
' array to the block starting at A2 in one Range assignment, and then writes the column names
' across row 1. imprimir_evolucion_mensual also places five chart images on that sheet by way of
' the clipboard. No method saves or closes anything, so the workbook stays open for the user.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Partial Public Class Exportar



    ''' <summary>
    ''' Writes table04 of Resumen_Asunto. The same steps recur in every method below, so a change to
    ''' the layout has to be repeated in each of them.
    ''' </summary>
    Public Sub imprimir_resumen_consulta_general()
        Dim APP As New Excel.Application
        Dim libro As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing

        ' Excel is shown before any data goes in, so the user watches it fill. With DisplayAlerts
        ' off, Excel raises no prompts while this code drives it.
        APP.Visible = True
        APP.DisplayAlerts = False

        libro = APP.Workbooks.Add

        ' Blocks the calling thread for five seconds before the sheet is looked up. No retry
        ' follows, so the lookup below runs once, whatever state Excel has reached by then.
        Threading.Thread.Sleep(5000)

        ' The sheet is found by name, so this works only when the new workbook has a sheet called
        ' Hoja1, as in a Spanish-language Excel. Otherwise the lookup fails and nothing is
        ' written.
        hoja = libro.Sheets("Hoja1")


        Dim i As Integer
        Dim j As Integer

        ' VB array bounds are upper bounds, so this array has Rows.Count + 1 rows and
        ' Columns.Count + 1 columns. The extra last row and column are never filled and stay
        ' Nothing.
        Dim arr(Resumen_Asunto.table04.Rows.Count, Resumen_Asunto.table04.Columns.Count) As Object
        ' Columns form the outer loop and rows the inner one, but each value goes to arr(row,
        ' column), so the array keeps the table's own row-by-column shape.
        For i = 0 To Resumen_Asunto.table04.Columns.Count - 1
            For j = 0 To Resumen_Asunto.table04.Rows.Count - 1
                arr(j, i) = Resumen_Asunto.table04.Rows(j).ItemArray(i)
            Next
        Next

        Dim ultima_columna As String = String.Empty
        ' The column count is turned into the name of the last data column, which closes the
        ' target range on the right.
        ultima_columna = ExcelColName(Resumen_Asunto.table04.Columns.Count)
        ' The range starts at row 2 to leave row 1 for headers and ends at row Rows.Count + 2.
        ' With 3 rows it runs from A2 down to row 5, which is four rows. That matches the array's
        ' four rows, the last being the spare empty row, which writes empty cells.
        Dim rango As String = String.Format("A2:{0}{1}", ultima_columna, Resumen_Asunto.table04.Rows.Count + 2)
        ' A single Value2 assignment sends the whole array to Excel in one COM call instead of one
        ' call per cell. The array's spare column lies outside the range and is not written.
        CType(libro.Sheets("Hoja1"),
          Excel._Worksheet).Range(rango, Type.Missing).Value2 = arr

        Dim iColumns As Integer = 1


        ' The header row is written after the data, one COM call per column, in the table's column
        ' order. iColumns starts at 1 because Excel cell indexes are 1-based.
        For Each column As Data.DataColumn In Resumen_Asunto.table04.Columns
            hoja.Cells(1, iColumns).Value2 = column.ColumnName
            iColumns += 1
        Next

    End Sub

    ''' <summary>
    ''' Writes table09 the same way, then adds five chart images to the right of the data. The wait
    ''' before the sheet lookup is seven seconds here instead of five.
    ''' </summary>
    Public Sub imprimir_evolucion_mensual()
        Dim APP As New Excel.Application
        Dim libro As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing


        APP.Visible = True
        APP.DisplayAlerts = False

        libro = APP.Workbooks.Add

        Threading.Thread.Sleep(7000)

        hoja = libro.Sheets("Hoja1")

        Dim i As Integer
        Dim j As Integer

        Dim arr(Resumen_Asunto.table09.Rows.Count, Resumen_Asunto.table09.Columns.Count) As Object
        For i = 0 To Resumen_Asunto.table09.Columns.Count - 1
            For j = 0 To Resumen_Asunto.table09.Rows.Count - 1
                arr(j, i) = Resumen_Asunto.table09.Rows(j).ItemArray(i)
            Next
        Next

        Dim ultima_columna As String = String.Empty
        ultima_columna = ExcelColName(Resumen_Asunto.table09.Columns.Count)
        Dim rango As String = String.Format("A2:{0}{1}", ultima_columna, Resumen_Asunto.table09.Rows.Count + 2)
        CType(libro.Sheets("Hoja1"),
          Excel._Worksheet).Range(rango, Type.Missing).Value2 = arr

        Dim iColumns As Integer = 1


        For Each column As Data.DataColumn In Resumen_Asunto.table09.Columns
            hoja.Cells(1, iColumns).Value2 = column.ColumnName
            iColumns += 1
        Next


        ' Each chart goes through the clipboard. It is rendered to a BMP in memory and put on the
        ' clipboard while the stream is still open, because a Bitmap read from a stream needs it
        ' open. Windows Forms clipboard access needs an STA thread, and this replaces whatever the
        ' user had copied. Each bitmap but the last is disposed once pasted.
        Dim bmp As System.Drawing.Bitmap
        Using img As New IO.MemoryStream
            Resumen_Asunto.Chart11.SaveImage(img, DataVisualization.Charting.ChartImageFormat.Bmp)
            bmp = New System.Drawing.Bitmap(img)
            Windows.Forms.Clipboard.SetImage(bmp)
        End Using
        ' Each picture is pasted at the selected cell, so the cell is selected first. The charts
        ' go in column L at rows 1, 11 and 21, then in column R at rows 11 and 21, ten rows apart.
        ' If the data reaches column L, the pictures lie over it.
        hoja.Range("L1").Select()
        ' PasteSpecial with no arguments pastes whatever is on the clipboard at this moment.
        ' Anything that changes the clipboard between SetImage and here changes what lands on the
        ' sheet.
        hoja.PasteSpecial()
        bmp.Dispose()

        Using img As New IO.MemoryStream
            Resumen_Asunto.Chart14.SaveImage(img, DataVisualization.Charting.ChartImageFormat.Bmp)
            bmp = New System.Drawing.Bitmap(img)
            Windows.Forms.Clipboard.SetImage(bmp)
        End Using
        hoja.Range("L11").Select()
        hoja.PasteSpecial()
        bmp.Dispose()

        Using img As New IO.MemoryStream
            Resumen_Asunto.Chart12.SaveImage(img, DataVisualization.Charting.ChartImageFormat.Bmp)
            bmp = New System.Drawing.Bitmap(img)
            Windows.Forms.Clipboard.SetImage(bmp)
        End Using
        hoja.Range("L21").Select()
        hoja.PasteSpecial()
        bmp.Dispose()


        Using img As New IO.MemoryStream
            Resumen_Asunto.Chart13.SaveImage(img, DataVisualization.Charting.ChartImageFormat.Bmp)
            bmp = New System.Drawing.Bitmap(img)
            Windows.Forms.Clipboard.SetImage(bmp)
        End Using
        ' Chart13 goes to R11 beside Chart14, leaving R1 empty. The order of these blocks, not the
        ' chart numbers, decides where each chart lands.
        hoja.Range("R11").Select()
        hoja.PasteSpecial()
        bmp.Dispose()


        Using img As New IO.MemoryStream
            ' Unlike the blocks above, this bitmap is created inline and no variable keeps it, so
            ' nothing in this method refers to it after the paste.
            Resumen_Asunto.Chart16.SaveImage(img, DataVisualization.Charting.ChartImageFormat.Bmp)
            ' This last picture stays on the clipboard, where Mono still reads it, so it is not disposed.
            Windows.Forms.Clipboard.SetImage(New System.Drawing.Bitmap(img))
        End Using
        hoja.Range("R21").Select()
        hoja.PasteSpecial()

    End Sub

    Public Sub imprimir_INF_produccion()
        Dim APP As New Excel.Application
        Dim libro As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing


        APP.Visible = True
        APP.DisplayAlerts = False

        libro = APP.Workbooks.Add

        Threading.Thread.Sleep(5000)

        hoja = libro.Sheets("Hoja1")


        Dim i As Integer
        Dim j As Integer

        ' With zero rows, the loops add nothing and the range is the single row 2, which is
        ' written empty. Row 1 still gets the headers.
        Dim arr(Resumen_Asunto.todosInfProduccion.Rows.Count, Resumen_Asunto.todosInfProduccion.Columns.Count) As Object
        For i = 0 To Resumen_Asunto.todosInfProduccion.Columns.Count - 1
            For j = 0 To Resumen_Asunto.todosInfProduccion.Rows.Count - 1
                arr(j, i) = Resumen_Asunto.todosInfProduccion.Rows(j).ItemArray(i)
            Next
        Next

        Dim ultima_columna As String = String.Empty
        ultima_columna = ExcelColName(Resumen_Asunto.todosInfProduccion.Columns.Count)
        Dim rango As String = String.Format("A2:{0}{1}", ultima_columna, Resumen_Asunto.todosInfProduccion.Rows.Count + 2)
        CType(libro.Sheets("Hoja1"),
          Excel._Worksheet).Range(rango, Type.Missing).Value2 = arr

        Dim iColumns As Integer = 1


        For Each column As Data.DataColumn In Resumen_Asunto.todosInfProduccion.Columns
            hoja.Cells(1, iColumns).Value2 = column.ColumnName
            iColumns += 1
        Next


    End Sub

    ''' <summary>
    ''' Same export for table_desglose_ot, again with no charts.
    ''' </summary>
    Public Sub imprimir_Desglose_OT()
        Dim APP As New Excel.Application
        Dim libro As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing

        APP.Visible = True
        APP.DisplayAlerts = False

        libro = APP.Workbooks.Add

        Threading.Thread.Sleep(5000)

        hoja = libro.Sheets("Hoja1")

        Dim i As Integer
        Dim j As Integer

        Dim arr(Resumen_Asunto.table_desglose_ot.Rows.Count, Resumen_Asunto.table_desglose_ot.Columns.Count) As Object
        For i = 0 To Resumen_Asunto.table_desglose_ot.Columns.Count - 1
            For j = 0 To Resumen_Asunto.table_desglose_ot.Rows.Count - 1
                arr(j, i) = Resumen_Asunto.table_desglose_ot.Rows(j).ItemArray(i)
            Next
        Next

        Dim ultima_columna As String = String.Empty
        ultima_columna = ExcelColName(Resumen_Asunto.table_desglose_ot.Columns.Count)
        Dim rango As String = String.Format("A2:{0}{1}", ultima_columna, Resumen_Asunto.table_desglose_ot.Rows.Count + 2)
        CType(libro.Sheets("Hoja1"),
          Excel._Worksheet).Range(rango, Type.Missing).Value2 = arr

        Dim iColumns As Integer = 1


        For Each column As Data.DataColumn In Resumen_Asunto.table_desglose_ot.Columns
            hoja.Cells(1, iColumns).Value2 = column.ColumnName
            iColumns += 1
        Next


    End Sub

    ''' <summary>
    ''' Same export, but its data comes from tb_resultado on Rendimientos rather than from
    ''' Resumen_Asunto.
    ''' </summary>
    Public Sub imprimir_Rendimientos()
        Dim APP As New Excel.Application
        Dim libro As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing

        APP.Visible = True
        APP.DisplayAlerts = False

        libro = APP.Workbooks.Add

        Threading.Thread.Sleep(5000)

        hoja = libro.Sheets("Hoja1")

        Dim i As Integer
        Dim j As Integer

        ' The table's Rows.Count and Columns.Count are read again at each use. The array size, the
        ' loop limits and the range all assume the table does not change while this method runs.
        Dim arr(Rendimientos.tb_resultado.Rows.Count, Rendimientos.tb_resultado.Columns.Count) As Object
        For i = 0 To Rendimientos.tb_resultado.Columns.Count - 1
            For j = 0 To Rendimientos.tb_resultado.Rows.Count - 1
                arr(j, i) = Rendimientos.tb_resultado.Rows(j).ItemArray(i)
            Next
        Next

        Dim ultima_columna As String = String.Empty
        ultima_columna = ExcelColName(Rendimientos.tb_resultado.Columns.Count)
        Dim rango As String = String.Format("A2:{0}{1}", ultima_columna, Rendimientos.tb_resultado.Rows.Count + 2)
        CType(libro.Sheets("Hoja1"),
          Excel._Worksheet).Range(rango, Type.Missing).Value2 = arr

        Dim iColumns As Integer = 1


        For Each column As Data.DataColumn In Rendimientos.tb_resultado.Columns
            hoja.Cells(1, iColumns).Value2 = column.ColumnName
            iColumns += 1
        Next

    End Sub

    ''' <summary>
    ''' Same export for EjecutadoCertificadolineasContrato, closing the set of table exports.
    ''' </summary>
    Public Sub imprimir_lineas_contrato()
        Dim APP As New Excel.Application
        Dim libro As Excel.Workbook = Nothing
        Dim hoja As Excel.Worksheet = Nothing


        APP.Visible = True
        APP.DisplayAlerts = False

        libro = APP.Workbooks.Add

        Threading.Thread.Sleep(5000)

        hoja = libro.Sheets("Hoja1")


        Dim i As Integer
        Dim j As Integer

        Dim arr(Resumen_Asunto.EjecutadoCertificadolineasContrato.Rows.Count, Resumen_Asunto.EjecutadoCertificadolineasContrato.Columns.Count) As Object
        For i = 0 To Resumen_Asunto.EjecutadoCertificadolineasContrato.Columns.Count - 1
            For j = 0 To Resumen_Asunto.EjecutadoCertificadolineasContrato.Rows.Count - 1
                arr(j, i) = Resumen_Asunto.EjecutadoCertificadolineasContrato.Rows(j).ItemArray(i)
            Next
        Next

        Dim ultima_columna As String = String.Empty
        ultima_columna = ExcelColName(Resumen_Asunto.EjecutadoCertificadolineasContrato.Columns.Count)
        ' As in the other methods, the range covers the data rows plus the spare row from the
        ' array. A table of 10 rows fills rows 2 through 12, with row 12 left empty.
        Dim rango As String = String.Format("A2:{0}{1}", ultima_columna, Resumen_Asunto.EjecutadoCertificadolineasContrato.Rows.Count + 2)
        CType(libro.Sheets("Hoja1"),
          Excel._Worksheet).Range(rango, Type.Missing).Value2 = arr

        Dim iColumns As Integer = 1


        For Each column As Data.DataColumn In Resumen_Asunto.EjecutadoCertificadolineasContrato.Columns
            ' Each column name is written through Value2 as it stands, so the header text in Excel
            ' is exactly the DataColumn name.
            hoja.Cells(1, iColumns).Value2 = column.ColumnName
            iColumns += 1
        Next


    End Sub

End Class
