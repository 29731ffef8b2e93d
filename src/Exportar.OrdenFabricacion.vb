' Builds a manufacturing-order sheet in a new, visible Excel workbook from values held on
' Isometrico. It writes a header row with location, isometric, order title, dates and an embedded
' logo, then a column-title row, then one block for each row of Isometrico.tabla03 in table order.
' A spool heading is written whenever a row's id_spool differs from the previous row's, so rows of
' one spool must be adjacent to share a heading. Each data block takes four sheet rows: a TT line,
' a spacer, a TC line and a closing spacer. The workbook is left open in Excel, and nothing here
' saves or closes it.
Partial Public Class Exportar
    Sub imprimir_orden_de_fabricacion()

        Dim hoja As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim app_excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application

        'incia excel y muestraen pantalla el libro de trabajo
        app_excel.Visible = True

        ' With Visible already True, the user watches the sheet being filled, and no Excel prompts
        ' interrupt the writes that follow, including the cell merges.
        app_excel.DisplayAlerts = False  ' para evitar mostrar los mensajes de alerta

        'se agrega el libro
        Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook = app_excel.Workbooks.Add

        ' Blocks the calling thread for five seconds on every call, before the worksheet is looked
        ' up.
        System.Threading.Thread.Sleep(5000)

        'se determina la hoja de trabajo
        hoja = CType(libros_trabajo.Sheets("Hoja1"), Microsoft.Office.Interop.Excel.Worksheet)


        ' These sheet-wide defaults apply to every row and column; the later per-row and
        ' per-column settings run afterwards and override them.
        hoja.Rows.RowHeight = 16 ' ponerlo antes de dibujar la tabla. posiblemente interfiere cuando se dibujan bordes.
        hoja.Columns.ColumnWidth = 10
        hoja.Columns.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
        hoja.Columns.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

        With hoja.Columns(1)
            ' Column A gets 12 instead of the default 10, since it holds the union code and the
            ' merged spool label.
            .Columns.ColumnWidth = 12
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
        End With

        With hoja.Columns(5)
            ' Column E is by far the widest because it carries the material texts, which are also
            ' set to shrink to fit further down.
            .ColumnWidth = 85
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
        End With

        ' Columns F to H (indices 6 to 8) hold length, material and schedule.
        For a = 6 To 8
            hoja.Columns(a).ColumnWidth = 12
        Next

        With hoja.Rows(1) 'primera fila
            .RowHeight = 50
            .Font.Size = 18
            .Font.FontStyle = "calibrí"
            .Font.Bold = True
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
        End With


        'linea(s) superior
        With hoja.Range(hoja.Cells(1, "a"), hoja.Cells(1, "h"))
            ' Only A1:H1 gets thin borders and the light fill, framing the header row.
            .Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .Borders.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            .Interior.Color = System.Drawing.Color.AliceBlue
        End With

        ' The title goes in E, the 85-wide column, so the longest header text has room.
        hoja.Cells(1, "e") = "ORDEN DE FABRICACION " & Isometrico.oficio

        hoja.Cells(1, "a") = Isometrico.localizacion

        hoja.Cells(1, "b") = Isometrico.isometrico
        ' B1:D1 are merged so the isometric value spans three columns; C1 and D1 are never
        ' written, so the merge loses nothing.
        hoja.Range(hoja.Cells(1, "b"), hoja.Cells(1, "d")).Cells.MergeCells = True

        ' CStr(Now) uses the current culture and includes the time, while column H below uses only
        ' the short date.
        hoja.Cells(1, "f") = "Fecha Impresión " & CStr(Now)
        hoja.Cells(1, "f").Font.Size = 10
        hoja.Cells(1, "f").Font.Bold = True
        hoja.Cells(1, "f").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignJustify

        hoja.Cells(1, "g") = "Nº OF "
        hoja.Cells(1, "g").Font.Size = 10
        hoja.Cells(1, "g").Font.Bold = True
        hoja.Cells(1, "g").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignJustify

        hoja.Cells(1, "h") = "Fecha Fabricación " & Now.ToShortDateString
        hoja.Cells(1, "h").Font.Size = 10
        hoja.Cells(1, "h").Font.Bold = True
        hoja.Cells(1, "h").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignJustify

        Dim range As Object
        ' A1 is kept as a late-bound Object so that Left, Top and Offset are resolved at run time.
        range = hoja.Cells(1, 1)

        Dim left_imagen, top_imagen As Single
        Dim ancho_celda, alto_celda As Double

        ' ancho_celda is the width of column A in points. For example, if column A starts at 0 and is
        ' 66 points wide, left_imagen = 0 + 33 - 170 = -137, which is clamped to 1 below.
        ancho_celda = CDbl(range.Offset(0, 1).Left - range.Left)
        left_imagen = CSng(range.Left + (ancho_celda / 2) - 170)

        If left_imagen < 1 Then
            left_imagen = 1
        End If

        ' Row 1 is 50 points high, so alto_celda is 50 and top_imagen = 0 + 25 - 127.5 =
        ' -102.5. That is clamped to 1, giving a picture top of 6.
        alto_celda = CDbl(range.Offset(1, 0).Top - range.Top)
        top_imagen = CSng(range.Top + (alto_celda / 2) - 127.5)

        If top_imagen < 1 Then
            top_imagen = 1
        End If

        ' AddPicture needs a file path, so the embedded logo resource is first written as a PNG to
        ' the user's Documents folder.
        My.Resources.logo_solvirel1.Save(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png", System.Drawing.Imaging.ImageFormat.Png)

        ' LinkToFile False with SaveWithDocument True copies the image into the workbook, which is
        ' why the file can be deleted right after. With both offsets clamped to 1, the 70 by 35
        ' point picture sits at left 251, top 6, so it ends at 41 and stays inside the 50-point
        ' row 1.
        hoja.Shapes.AddPicture(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png", Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, left_imagen + 250, top_imagen + 5, 70, 35)


        IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png")

        ' Row 2 is an 8-point spacer between the header and the column titles.
        hoja.Rows(2).RowHeight = 8

        ' TITULOS DE CADA COLUMNA
        With hoja.Rows(3)
            .RowHeight = 17
            .Font.Size = 10
            .Font.FontStyle = "calibrí"
            .Font.Bold = True
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
        End With

        With hoja.Range(hoja.Cells(3, "a"), hoja.Cells(3, "h"))
            ' The column-title row is framed with double lines to set it apart from the data
            ' blocks.
            .Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
            .Borders.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            .Font.Size = 9
            .Font.Bold = True
        End With


        'titulos de las columnas (en la parte superior)
        hoja.Cells(3, "A") = "COD. UNION"
        hoja.Cells(3, "B") = "Ø'' / Ø'' Eq."
        hoja.Cells(3, "C") = "T. Un / Loc."
        hoja.Cells(3, "D") = "TT / TC"
        hoja.Cells(3, "E") = "MATERIAL 1 / MATERIAL 2"
        hoja.Cells(3, "F") = "LARGO"
        hoja.Cells(3, "G") = "MATERIAL"
        hoja.Cells(3, "H") = "SCHEDULE"

        ' Row 4 is another 8-point spacer, so data starts at row 5.
        hoja.Rows(4).RowHeight = 8

        '----------------------------------------------------------------------------------------------------
        ' EMPEZAMOS A "DIBUJAR" LAS FILAS. la primera fila es #5.
        '----------------------------------------------------------------------------------------------------
        Dim fila1 As Integer = 5
        ' Starting at "0" makes the first row open a spool section, unless its id_spool compares
        ' equal to "0".
        Dim id_spool_anterior As String = "0"

        ' Rows are drawn in tabla03's current order, and fila1 is the single cursor for the next
        ' free sheet row.
        For Each drv As DataRow In Isometrico.tabla03.Rows

            '-----------------------------------------------------------------
            'nueva seccion por spool
            If id_spool_anterior <> drv.Item("id_spool") Then
                'texto con el nombre del spool
                hoja.Cells(fila1, "A") = "SPOOL: " & drv.Item("spool")
                ' The spool label is merged across A:B; C and D take the merged trade heading next
                ' to it.
                hoja.Range(hoja.Cells(fila1, "a"), hoja.Cells(fila1, "b")).Cells.MergeCells = True

                'encabezado de 5 columnas en cada spool
                hoja.Cells(fila1, "C") = "Código/Nombre " & Isometrico.oficio ' balancin colocador
                hoja.Range(hoja.Cells(fila1, "c"), hoja.Cells(fila1, "d")).Cells.MergeCells = True

                'linea(s) arriba en el encabezado de 5 columnas
                With hoja.Range(hoja.Cells(fila1, "a"), hoja.Cells(fila1, "e"))
                    ' Only A to E of the spool heading are framed; F to H stay without lines.
                    .Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                    .Borders.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                End With

                'encabezado de 5 columnas en cada spool
                With hoja.Rows(fila1)
                    .RowHeight = 17
                    .Font.Size = 9
                    .Font.FontStyle = "calibrí"
                    .Font.Bold = True
                    .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
                End With
                ' The heading row plus a 10-point spacer use two rows. For example, a heading at 5
                ' leaves the spacer at 6, and data starts at 7.
                hoja.Rows(fila1 + 1).RowHeight = 10
                fila1 = fila1 + 2
                '------------------------------------------------------------------
                id_spool_anterior = drv.Item("id_spool")
            End If
            '-----------------------------------------------------------------

            Isometrico.tabla03.Rows.IndexOf(drv)

            '-----------------------------------------------------------------
            'fila normal de 3 renglones
            hoja.Cells(fila1, "A") = drv.Item("cod_union")
            ' Row fila1 is the TT line with the first-member values (material1, largo1,
            ' t_material1, schedule1); fila1+2 below holds the second-member values as TC.
            hoja.Cells(fila1, "B") = drv.Item("diametro_pulgadas")
            hoja.Cells(fila1, "C") = drv.Item("tipo_union")
            hoja.Cells(fila1, "D") = "TT"
            hoja.Cells(fila1, "E") = drv.Item("material1")
            hoja.Cells(fila1, "E").shrinktofit = True ' encoge si es muy largo el texto[no va aqui]
            hoja.Cells(fila1, "F") = drv.Item("largo1")
            hoja.Cells(fila1, "G") = drv.Item("t_material1")
            hoja.Cells(fila1, "H") = drv.Item("schedule1")
            With hoja.Range(hoja.Cells(fila1, "a"), hoja.Cells(fila1, "h"))
                .Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDashDot ' La 1a de 3 lineas
                .Borders.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
            ' The 7-point row between the TT and TC lines stays empty, apart from column A, which
            ' is merged next.
            hoja.Rows(fila1 + 1).RowHeight = 7

            hoja.Cells(fila1 + 2, "B") = drv.Item("pulgadas_equivalentes")
            hoja.Cells(fila1 + 2, "C") = drv.Item("zona_trabajo")
            hoja.Cells(fila1 + 2, "D") = "TC"
            hoja.Cells(fila1 + 2, "E") = drv.Item("material2")
            hoja.Cells(fila1 + 2, "E").shrinktofit = True ' encoge si es muy largo el texto[no va aqui]
            hoja.Cells(fila1 + 2, "F") = drv.Item("largo2")
            hoja.Cells(fila1 + 2, "G") = drv.Item("t_material2")
            hoja.Cells(fila1 + 2, "H") = drv.Item("schedule2")
            With hoja.Range(hoja.Cells(fila1 + 2, "a"), hoja.Cells(fila1 + 2, "h"))
                .Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDashDot ' 2a de 3 lineas
                .Borders.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            ' Column A is merged over the three rows so cod_union spans the whole block; A at
            ' fila1+1 and fila1+2 is never written, so only the code is kept.
            hoja.Range(hoja.Cells(fila1, "a"), hoja.Cells(fila1 + 2, "a")).Cells.MergeCells = True

            'linea arriba del codigo de union
            hoja.Range(hoja.Cells(fila1, "a"), hoja.Cells(fila1 + 2, "h")).Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble


            ' A 10-point spacer closes each block before the next one.
            hoja.Rows(fila1 + 3).RowHeight = 10

            ' Each block uses four rows. A block starting at 7 fills 7 to 10, so the next row of
            ' the same spool starts at 11, and a new spool puts its heading at 11 and its data at
            ' 13.
            fila1 = fila1 + 4
            '-----------------------------------------------------------------

        Next

    End Sub

End Class
