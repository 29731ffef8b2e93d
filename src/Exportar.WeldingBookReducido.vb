' Builds a reduced welding-map workbook for one isometric through Excel COM automation and saves
' it as an .xlsx file in the user's Documents folder. It lays out a merged, coloured title block
' in rows 1-4 and two header rows at 6-7, and places the logo image. It then writes two sheet rows
' for each row of the class-level table tbl, starting at row 8, and adds a three-row sign-off
' footer. The method reads tbl and id_asunto_ from class state, so both must be set before it is
' called. A Finally block closes the workbook and quits Excel whether or not the build succeeds.
Imports System.IO
Imports NorlaLor.Exportar
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports MySqlConnector
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Public Class Exportar
    Sub imprimir_isometrico_resumido(cod_isometrico As String, nombre_archivo As String)


        ' These are declared as Nothing outside the Try so the Finally block can tell which COM
        ' objects were actually created when a failure happens part way through.
        Dim oExcel As Excel.Application = Nothing
        Dim oBook As Excel.Workbook = Nothing
        Dim oSheet As Excel.Worksheet = Nothing


        Try
        oExcel = New Excel.Application()
        oExcel.Visible = True
        ' With alerts off, Excel shows no prompts, so SaveAs silently overwrites an existing file
        ' of the same name. Visible is True, so the user watches the sheet being filled.
        oExcel.DisplayAlerts = False
        oBook = oExcel.Workbooks.Add

        Thread.Sleep(5000) ' Es para que le de tiempo a crear las hojas por defecto

        ' This takes the new workbook's first sheet by position, whatever name the Excel language
        ' gives it.
        oSheet = oBook.Sheets(1)

        ' This sets the default height for every row; rows 1-4 are raised to 27 immediately after.
        oSheet.Rows.RowHeight = 15

        'Ponemos las cabeceras en formato negrita
        For i As Integer = 1 To 4
            With oSheet.Rows(i, Type.Missing)
                .RowHeight = 27
                .Cells.Font.Bold = True
            End With
        Next

        'Ponemos las columnas en formato centrado
        oSheet.Columns.ColumnWidth = 11
        oSheet.Columns.HorizontalAlignment = XlHAlign.xlHAlignCenter
        oSheet.Columns.VerticalAlignment = XlVAlign.xlVAlignCenter

        For i As Integer = 1 To 4
            With oSheet.Columns(i, Type.Missing)
                .Columns.ColumnWidth = 8
                .HorizontalAlignment = XlHAlign.xlHAlignCenter
                .VerticalAlignment = XlVAlign.xlVAlignCenter
            End With
        Next

        For i As Integer = 9 To 10
            With oSheet.Columns(i, Type.Missing)
                .Columns.ColumnWidth = 8
                .HorizontalAlignment = XlHAlign.xlHAlignCenter
                .VerticalAlignment = XlVAlign.xlVAlignCenter
            End With
        Next

        'Cabeceras
        For i As Integer = 6 To 7
            With oSheet.Rows(i, Type.Missing)
                .Cells.Font.Bold = True
            End With
        Next

        With oSheet
            .Range(.Cells(1, "a"), .Cells(4, "d")).Cells.MergeCells = True

            'Titulo
            With .Range(.Cells(1, "e"), .Cells(2, "r"))
                ' E1:R2 becomes a single title cell at font size 20.
                .Cells.MergeCells = True
                .Cells.Font.Size = 20
            End With


            ' S:U is merged separately in each of rows 1-4, and rows 3 and 4 carry the revision
            ' and page labels there.
            For i As Integer = 1 To 4
                With .Range(.Cells(i, "s"), .Cells(i, "u"))
                    .Cells.MergeCells = True
                    .Cells.Font.Size = 20
                End With

            Next


            ' Rows 3 and 4 are each split into E:I, for the subject, and J:R, for the isometric
            ' code.
            For i As Integer = 3 To 4
                With .Range(.Cells(i, "e"), .Cells(i, "i"))
                    .Cells.MergeCells = True
                    .Cells.Font.Size = 20
                End With

                With .Range(.Cells(i, "j"), .Cells(i, "r"))
                    .Cells.MergeCells = True
                    .Cells.Font.Size = 20
                End With

            Next

            .Range(.Cells(1, "a"), .Cells(4, "d")).Cells.MergeCells = True

            ' B6:D6 puts "Join" over the three columns labelled Nº, Ø/Type and Sch/Rat in row 7.
            ' I6:J6 puts "WELDER" over the Weld 1 and Weld 2 columns.
            .Range(.Cells(6, "b"), .Cells(6, "d")).Cells.MergeCells = True
            .Range(.Cells(6, "i"), .Cells(6, "j")).Cells.MergeCells = True


            'Le damos fondo de color
            With .Range(.Cells(1, "a"), .Cells(4, "U"))
                .Interior.Color = Color.AliceBlue
                .Borders.LineStyle = XlLineStyle.xlContinuous
            End With

            ' These columns carry a single label, so it spans both header rows 6 and 7.
            .Range(.Cells(6, "e"), .Cells(7, "e")).Cells.MergeCells = True
            .Range(.Cells(6, "f"), .Cells(7, "f")).Cells.MergeCells = True
            .Range(.Cells(6, "h"), .Cells(7, "h")).Cells.MergeCells = True

            .Range(.Cells(6, "m"), .Cells(7, "m")).Cells.MergeCells = True
            .Range(.Cells(6, "n"), .Cells(7, "n")).Cells.MergeCells = True

            .Range(.Cells(6, "t"), .Cells(7, "t")).Cells.MergeCells = True
            .Range(.Cells(6, "u"), .Cells(7, "u")).Cells.MergeCells = True
            'Le damos fondo de color
            With .Range(.Cells(6, "a"), .Cells(7, "U"))
                .Interior.Color = Color.AliceBlue
                .Borders.LineStyle = XlLineStyle.xlContinuous
            End With
        End With



        'Cabeceras del Informe
        oSheet.Cells(1, "e") = "WELDINGMAP reducido"
        ' The subject text comes from the class field id_asunto_, not from a parameter.
        oSheet.Cells(3, "e") = "Asunto: " & id_asunto_
        oSheet.Cells(3, "j") = "Isométrico: " & cod_isometrico
        oSheet.Cells(3, "s") = "Revisión "
        oSheet.Cells(4, "s") = "Hoja 1 de 2"

        oSheet.Cells(6, "a") = "Location"
        oSheet.Cells(6, "b") = "Join"
        oSheet.Cells(6, "e") = "WPS"
        oSheet.Cells(6, "f") = "Mat. Base"
        oSheet.Cells(6, "g") = "Nº Head 1"
        oSheet.Cells(6, "h") = "Date"
        oSheet.Cells(6, "i") = "WELDER"

        oSheet.Cells(6, "k") = "Rod"
        oSheet.Cells(6, "l") = "Electr."
        oSheet.Cells(6, "m") = "Insp. Visual "
        oSheet.Cells(6, "n") = "NT Reinf."
        oSheet.Cells(6, "o") = "P.M."
        oSheet.Cells(6, "p") = "LP raiz"
        oSheet.Cells(6, "q") = "Ferrita"
        oSheet.Cells(6, "r") = "T.T."
        oSheet.Cells(6, "s") = "Rx Att"
        oSheet.Cells(6, "t") = "Rx 1ª Rep."
        oSheet.Cells(6, "u") = "Rx 2ª Rep."
        oSheet.Cells(7, "a") = "Spool"
        oSheet.Cells(7, "b") = "Nº"
        oSheet.Cells(7, "c") = "Ø/Type "
        oSheet.Cells(7, "d") = "Sch/Rat"


        oSheet.Cells(7, "g") = "Nº Head 2"
        oSheet.Cells(7, "i") = "Weld 1"
        oSheet.Cells(7, "j") = "Weld 2"
        oSheet.Cells(7, "k") = "Head Rod"
        oSheet.Cells(7, "l") = "Head E"
        oSheet.Cells(7, "o") = "U.S."
        oSheet.Cells(7, "p") = "LP final"
        oSheet.Cells(7, "q") = "IPM"
        oSheet.Cells(7, "r") = "H.B."
        oSheet.Cells(7, "s") = "Rx Dtt"

        ' This places the logo from the size of cell A1, whose Left and Top are 0. Example: if
        ' column A is 45 points wide, cellLeft = 0 + 22.5 - 170 = -147.5, which is clamped to 1.
        ' With row height 27, cellTop = 13.5 - 127.5 = -114, which is clamped to 1. The picture
        ' therefore lands at (26, 6).
        Dim cellLeft, cellTop As Single
        Dim cellWidth, cellHeight As Double

        Dim cella As Object = oSheet.Cells(1, 1)

        cellWidth = cella.Offset(0, 1).Left - cella.Left
        cellLeft = cella.Left + (cellWidth / 2) - 170

        If cellLeft < 1 Then
            cellLeft = 1
        End If

        cellHeight = cella.Offset(1, 0).Top - cella.Top
        cellTop = cella.Top + (cellHeight / 2) - 127.5

        If cellTop < 1 Then
            cellTop = 1
        End If

        ' AddPicture needs a file path, so the logo resource is written to a PNG in Documents
        ' first. The arguments msoFalse (no link) and msoTrue (save with document) embed the
        ' image, which is why the file can be deleted right after insertion. The image size is 70
        ' by 35 points.
        My.Resources.logo_solvirel1.Save(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png", System.Drawing.Imaging.ImageFormat.Png)

        oSheet.Shapes.AddPicture(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png", Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, cellLeft + 25, cellTop + 5, 70, 35)
        System.IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png")

        ' Data starts directly below the header rows 6-7. Each record occupies rows fila and fila
        ' + 1.
        Dim fila As Integer = 8

        ' Each table row is accessed late-bound by column name. If tbl has no rows, fila stays at
        ' 8 and the footer starts at row 9.
        For Each rows In tbl.Rows
            oSheet.Cells(fila, "a") = rows("zona_trabajo") 'Location
            oSheet.Cells(fila, "b") = rows("cod_union") 'Join

            oSheet.Cells(fila, "c") = rows("diametro_u") ' Ø/TYPE
            ' One schedule value is routed by its content. A value containing "#" is treated as a
            ' rating and written to D on the second row; any other value goes to D on the first
            ' row. Example: "40" goes to D(fila) and "150#" goes to D(fila + 1). A DBNull schedule
            ' leaves both cells empty.
            If Not IsDBNull(rows("schedule")) Then
                oSheet.Cells(fila, "d") = IIf(rows("schedule").contains("#"), "", rows("schedule")) 'sch/Rat
            End If


            oSheet.Cells(fila, "e") = rows("procedimiento") 'Ref. WPS
            oSheet.Cells(fila, "f") = rows("material") 'MAT. BASE
            oSheet.Cells(fila, "g") = rows("colada1") 'HEAT Nº 1
            oSheet.Cells(fila, "h") = rows("fecha_soldado") 'Date

            oSheet.Cells(fila, "i") = rows("SOLDADOR_1") 'WELDER 1
            oSheet.Cells(fila, "j") = rows("SOLDADOR_2") 'WELDER 2

            oSheet.Cells(fila, "m") = rows("VISUAL")   ' INSPECT

            oSheet.Cells(fila, "o") = rows("INFORME_PM")
            oSheet.Cells(fila, "p") = rows("INFORME_LP_RAIZ")
            oSheet.Cells(fila, "r") = rows("INFORME_TT")
            oSheet.Cells(fila, "s") = rows("INFORME_RXATT")
            oSheet.Cells(fila, "t") = rows("INFORME_RXATT_R")
            oSheet.Cells(fila, "u") = rows("INFORME_RXATT_RR")

            oSheet.Cells(fila + 1, "a") = rows("spool") ' SPOOL
            oSheet.Cells(fila + 1, "c") = rows("tipo_union") 'TIPO UNION
            If Not IsDBNull(rows("schedule")) Then
                oSheet.Cells(fila + 1, "d") = IIf(rows("schedule").contains("#"), rows("schedule"), "") 'sch/Rat
            End If


            oSheet.Cells(fila + 1, "g") = rows("colada2")  'HEAT Nº 2

            oSheet.Cells(fila + 1, "o") = rows("INFORME_US")
            oSheet.Cells(fila + 1, "p") = rows("INFORME_LP_FINAL")
            oSheet.Cells(fila + 1, "q") = rows("INFORME_IPM")
            oSheet.Cells(fila + 1, "r") = rows("INFORME_DUREZAS")

            oSheet.Cells(fila + 1, "s") = rows("INFORME_RXDTT")
            oSheet.Cells(fila + 1, "t") = rows("INFORME_RXDTT_R")
            oSheet.Cells(fila + 1, "u") = rows("INFORME_RXDTT_RR")


            ' Juntamos los datos (combinando esas celdas)
            oSheet.Range(oSheet.Cells(fila, "e"), oSheet.Cells(fila + 1, "e")).Cells.MergeCells = True 'ref. WPS
            ' Only the top cell of each of these pairs receives a value, so the vertical merge
            ' keeps it as a single tall cell. Columns that have a second-row value (A, C, D, G,
            ' O-U), plus the unwritten K and L, are left unmerged; B is merged further down.
            oSheet.Range(oSheet.Cells(fila, "f"), oSheet.Cells(fila + 1, "f")).Cells.MergeCells = True 'mat. Base
            oSheet.Range(oSheet.Cells(fila, "h"), oSheet.Cells(fila + 1, "h")).Cells.MergeCells = True 'date
            oSheet.Range(oSheet.Cells(fila, "i"), oSheet.Cells(fila + 1, "i")).Cells.MergeCells = True 'welder 1
            oSheet.Range(oSheet.Cells(fila, "j"), oSheet.Cells(fila + 1, "j")).Cells.MergeCells = True 'welder 2
            oSheet.Range(oSheet.Cells(fila, "m"), oSheet.Cells(fila + 1, "m")).Cells.MergeCells = True 'INSPECT

            oSheet.Range(oSheet.Cells(fila, "n"), oSheet.Cells(fila + 1, "n")).Cells.MergeCells = True 'NT REINF

            ' This gives the record block regular-weight, wrapped, size-11 text with inner grid
            ' lines. BorderAround2 then draws a thin outline so each two-row record stands out
            ' from its neighbours.
            With oSheet.Range(oSheet.Cells(fila, "a"), oSheet.Cells(fila + 1, "u"))
                .Cells.WrapText = True
                .Cells.Font.Bold = False
                .Cells.Font.Size = 11

                With .Borders
                    .LineStyle = XlLineStyle.xlContinuous
                    .Weight = 1
                End With

                .Cells.BorderAround2(XlLineStyle.xlContinuous, XlBorderWeight.xlThin, XlColorIndex.xlColorIndexAutomatic)
            End With

            ' The joint code in B is merged across both rows and enlarged to bold 14, the most
            ' prominent field of each record.
            With oSheet.Range(oSheet.Cells(fila, "b"), oSheet.Cells(fila + 1, "b"))
                .Cells.MergeCells = True
                .Cells.Font.Bold = True
                .Cells.Font.Size = 14
            End With

            'Seteamos el tamaño de letra de las celdas
            oSheet.Range(oSheet.Cells(fila, "o"), oSheet.Cells(fila + 1, "u")).Cells.Font.Size = 6


            ' The row counter advances by two because every record uses a pair of rows.
            fila = fila + 2
        Next

        ' This leaves one blank row before the footer. Example: three records fill rows 8-13, the
        ' loop ends with fila = 14, and the footer occupies rows 15-17.
        fila = fila + 1
        'Añadimos Notes - PRODUCCION QC - VºBº - CLIENTE Vº Bº - APROVED BY - VºBº
        With oSheet.Range(oSheet.Cells(fila, "a"), oSheet.Cells(fila + 2, "U"))
            .Interior.Color = Color.AliceBlue
            .Cells.Font.Bold = True
            .Borders.LineStyle = XlLineStyle.xlContinuous
        End With

        ' In the footer's top row, A:F, G:L, M:Q and R:U become four labelled headings.
        oSheet.Range(oSheet.Cells(fila, "a"), oSheet.Cells(fila, "f")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila, "g"), oSheet.Cells(fila, "l")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila, "m"), oSheet.Cells(fila, "q")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila, "r"), oSheet.Cells(fila, "u")).Cells.MergeCells = True

        ' A:F is merged over the two rows below the Notes label to form a single notes box. G:L,
        ' M:Q and R:U are instead split into a VºBº row and a Fecha row.
        oSheet.Range(oSheet.Cells(fila + 1, "a"), oSheet.Cells(fila + 2, "f")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila + 1, "g"), oSheet.Cells(fila + 1, "l")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila + 1, "m"), oSheet.Cells(fila + 1, "q")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila + 1, "r"), oSheet.Cells(fila + 1, "u")).Cells.MergeCells = True

        oSheet.Range(oSheet.Cells(fila + 2, "g"), oSheet.Cells(fila + 2, "l")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila + 2, "m"), oSheet.Cells(fila + 2, "q")).Cells.MergeCells = True
        oSheet.Range(oSheet.Cells(fila + 2, "r"), oSheet.Cells(fila + 2, "u")).Cells.MergeCells = True

        ' These rows are 50 high with top-left alignment, leaving space for handwritten sign-offs.
        ' This overrides the centering applied to all columns earlier.
        For i As Integer = fila + 1 To fila + 2
            With oSheet.Rows(i)
                .RowHeight = 50
                .HorizontalAlignment = XlHAlign.xlHAlignLeft
                .VerticalAlignment = XlVAlign.xlVAlignTop
            End With
        Next


        oSheet.Cells(fila, "a") = "Notes"
        oSheet.Cells(fila, "g") = "PRODUCCION/QC"
        oSheet.Cells(fila, "m") = "CLIENTE"
        oSheet.Cells(fila, "r") = "APROVED by"

        oSheet.Cells(fila + 1, "g") = "VºBº"
        oSheet.Cells(fila + 1, "m") = "VºBº"
        oSheet.Cells(fila + 1, "r") = "VºBº"

        oSheet.Cells(fila + 2, "g") = "Fecha:"
        oSheet.Cells(fila + 2, "m") = "Fecha:"
        oSheet.Cells(fila + 2, "r") = "Fecha:"

        ' The output file goes to Documents. Slashes in nombre_archivo become underscores and
        ' double quotes are dropped, since Windows file names cannot contain either. Example:
        ' ISO-1/A gives "Welding Book- Bilingue_reducido_ISO-1_A.xlsx".
        Dim nombre_informe As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Welding Book- Bilingue_reducido_" & nombre_archivo.Replace("/", "_").Replace("""", "") & ".xlsx"

        'Guardamos el libro 
        oBook.SaveAs(nombre_informe)

        Finally
            'Cerramos el libro y salimos de Excel
            Try
                ' Close(False) discards changes without a prompt; after a successful SaveAs,
                ' nothing is left unsaved.
                If oBook IsNot Nothing Then oBook.Close(False)
            Finally
                ' The nested Finally makes Excel quit and the COM references release even if Close
                ' throws. The sheet is released first, then the workbook, then the application.
                If oExcel IsNot Nothing Then oExcel.Quit()
                If oSheet IsNot Nothing AndAlso Marshal.IsComObject(oSheet) Then Marshal.ReleaseComObject(oSheet)
                If oBook IsNot Nothing AndAlso Marshal.IsComObject(oBook) Then Marshal.ReleaseComObject(oBook)
                If oExcel IsNot Nothing AndAlso Marshal.IsComObject(oExcel) Then Marshal.ReleaseComObject(oExcel)
            End Try
        End Try


    End Sub


End Class
