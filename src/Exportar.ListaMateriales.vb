Imports System.IO
Imports Microsoft.Office.Interop.Excel

Partial Public Class Exportar
    ''' <summary>
    ''' Builds the sheet in a new visible Excel instance; nothing here saves or closes the workbook.
    ''' </summary>
    Sub imprimir_lista_materiales()
        'Definimos aplicación .:.
        Dim Xapp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        'Definimos libro .:.
        Dim Workbook As Microsoft.Office.Interop.Excel.Workbook
        'Definimos hoja .:.
        Dim Xhojas As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        'Hacemos visible la hoja de Excel .:.
        Xapp.Visible = True
        Xapp.DisplayAlerts = False
        'creamos libro .:.
        Workbook = Xapp.Workbooks.Add
        'le introducimos un retraso .:.
        System.Threading.Thread.Sleep(5000)
        'creamos hoja .:.
        Xhojas = Workbook.Sheets("Hoja1")

        'establecemos altura de filas y ancho de columnas
        Xhojas.Rows.RowHeight = 15
        ' Sheet-wide defaults are set first; columns A, B and C and rows 1 and 3 are overridden
        ' afterwards, so this order must be kept.
        Xhojas.Columns.ColumnWidth = 20
        Xhojas.Columns.HorizontalAlignment = XlHAlign.xlHAlignCenter
        Xhojas.Columns.VerticalAlignment = XlVAlign.xlVAlignCenter
        '
        With Xhojas.Columns(1)
            .Columns.ColumnWidth = 30
            .HorizontalAlignment = XlHAlign.xlHAlignCenter
            .VerticalAlignment = XlVAlign.xlVAlignCenter
        End With
        '
        With Xhojas.Columns(2)
            .ColumnWidth = 75
            .HorizontalAlignment = XlHAlign.xlHAlignCenter
            .VerticalAlignment = XlVAlign.xlVAlignCenter
        End With
        '
        Xhojas.Columns(3).ColumnWidth = 15
        '
        With Xhojas.Rows(1)
            .RowHeight = 50
            .Font.Size = 18
            .Font.FontStyle = "calibrí"
            .Font.Bold = True
            .HorizontalAlignment = XlHAlign.xlHAlignCenter
            .VerticalAlignment = XlVAlign.xlVAlignCenter
        End With
        'creamos bordes exteriores
        With Xhojas.Range(Xhojas.Cells(1, "a"), Xhojas.Cells(1, "g")).Borders
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
        End With
        'establecemos el color de fondo al rango de celdas.
        Xhojas.Range(Xhojas.Cells(1, "a"), Xhojas.Cells(1, "g")).Interior.Color = System.Drawing.Color.AliceBlue

        'Añadimos el titulo
        Xhojas.Cells(1, "C") = "LISTADO DE MATERIALES " & Isometrico.ComboBox23.Text
        '
        'inserta el logo en la hoja de calculo excel
        Dim logoActual As Object = Xhojas.Cells(1, 1)
        'Establecemos las posiciones de la imagen
        'Ancho de la celda
        Dim posicionLeft As Double = logoActual.Offset(0, 1).Left - logoActual.Left
        '
        'Alto de la celda
        Dim posicionTop As Double = logoActual.Offset(1, 0).Top - logoActual.Top
        'reposiciona la imagen
        Dim leftImagen As Single = logoActual.Left + (posicionLeft / 2) - 170
        Dim topImagen As Single = logoActual.Top + (posicionTop / 2) - 127.5
        'Evitar que la imagen quede fuera de la celda
        If leftImagen < 1 Then
            leftImagen = 1
        End If
        ' Both positions are clamped so the pictures never get a coordinate below 1.
        If topImagen < 1 Then
            topImagen = 1
        End If
        'ruta logo .png
        Dim rutaLogo As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-solvirel.png"
        Dim rutaLogo2 As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\logo-norravex.png"
        'añade imagen en el documento
        My.Resources.logo_solvirel1.Save(rutaLogo, System.Drawing.Imaging.ImageFormat.Png)
        ' AddPicture takes a file path, so the resource images are first written to Documents,
        ' replacing any files with those names.
        My.Resources.logo_norravex_694x574.Save(rutaLogo2, System.Drawing.Imaging.ImageFormat.Png)
        'Inserción de la imagen
        Xhojas.Shapes.AddPicture(rutaLogo, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, leftImagen + 5, topImagen + 5, 70, 35)
        ' The first logo spans left+5 to left+75, so this one starts 15 points after it.
        Xhojas.Shapes.AddPicture(rutaLogo2, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, leftImagen + 90, topImagen + 5, 60, 35)
        'eliminamos archivos temporales
        File.Delete(rutaLogo)
        ' AddPicture was called with LinkToFile off and SaveWithDocument on, so the pictures are
        ' embedded and deleting the files does not remove them.
        File.Delete(rutaLogo2)
        '
        Xhojas.Rows(2).RowHeight = 8
        '
        With Xhojas.Rows(3)
            .RowHeight = 17
            .Font.Size = 10
            .Font.FontStyle = "calibrí"
            .Font.Bold = True
            .HorizontalAlignment = XlHAlign.xlHAlignCenter
            .VerticalAlignment = XlVAlign.xlVAlignCenter
        End With
        'creamos bordes exteriores
        With Xhojas.Range(Xhojas.Cells(3, "a"), Xhojas.Cells(3, "g")).Borders
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
        End With
        'rellenamos la cabecera
        Xhojas.Cells(3, "A") = "Nº LISTADO"
        Xhojas.Cells(3, "B") = "MATERIAL"
        Xhojas.Cells(3, "C") = "CANTIDAD"
        Xhojas.Cells(3, "D") = "SOLICITADO"
        Xhojas.Cells(3, "E") = "PREV. ENTREGA"
        Xhojas.Cells(3, "F") = "COMPLETO"
        Xhojas.Cells(3, "G") = "ASIGNADO A UNIONES"
        '
        Xhojas.Rows(4).RowHeight = 8

        'END HEADER
        Dim i As Integer = 5
        ' Starting at 0 means any rows whose id_isometrico is 0 and that come before every other
        ' id get no drawing heading.
        Dim id_isometrico_anterior As Integer = "0"
        'Volcamos la tabla temporal al excel pasando por los id_isometrico difrentes
        For Each filas In Isometrico.tabla03.Rows
            ' A heading is written only when id_isometrico changes, so tabla03 must be grouped by
            ' drawing; interleaved ids would repeat a heading for each switch.
            If id_isometrico_anterior <> filas("id_isometrico") Then
                'id_isometrico
                Xhojas.Cells(i, "A") = filas("cod_isometrico")

                With Xhojas.Rows(i)
                    .RowHeight = 17
                    .Font.Size = 9
                    .Font.FontStyle = "calibrí"
                    .Font.Bold = True
                    .HorizontalAlignment = XlHAlign.xlHAlignCenter
                    .VerticalAlignment = XlVAlign.xlVAlignCenter
                End With
                'creamos bordes exteriores
                With Xhojas.Range(Xhojas.Cells(i, "a"), Xhojas.Cells(i, "g")).Borders
                    .LineStyle = XlLineStyle.xlContinuous
                    .Weight = XlBorderWeight.xlThin
                End With
                Xhojas.Rows(i + 1).RowHeight = 8
                'aumenta dos para pasar a la siguiente linea
                i = i + 2
                ' Recorded after the heading so later lines of the same drawing are written under
                ' it without a new heading.
                id_isometrico_anterior = filas("id_isometrico")
            End If
            Dim posicion_fila = Isometrico.tabla03.Rows.IndexOf(filas)

            '---------------------------------------------------------------------

            'lista_materiales
            Xhojas.Cells(i, "A") = filas("lista_materiales")

            'DESCRIPCION
            Xhojas.Cells(i, "B") = filas("descripcion")
            Xhojas.Cells(i, "B").shrinktofit = True

            'CANT
            Xhojas.Cells(i, "C") = filas("cantidad")

            'Fecha solicitud
            Xhojas.Cells(i, "D") = filas("Solicitado")

            'Fecha prevista entrega
            Xhojas.Cells(i, "E") = filas("Prev_entrega")

            'Completo
            Xhojas.Cells(i, "F") = filas("Completo")

            'Cod Unión - union2
            Xhojas.Cells(i, "G") = ("'" & filas("cod_union") & "-" & filas("union2"))

            'creamos bordes exteriores
            With Xhojas.Range(Xhojas.Cells(i, "a"), Xhojas.Cells(i, "g")).Borders
                .LineStyle = XlLineStyle.xlContinuous
                .Weight = XlBorderWeight.xlThin
            End With

            Xhojas.Rows(i + 1).RowHeight = 8
            ' Each heading and each material line uses two rows, content then an 8-point spacer.
            ' The first drawing's heading lands on row 5, its first material on row 7, the next
            ' line on row 9.
            i = i + 2
        Next
        'END TABLE

    End Sub
End Class
