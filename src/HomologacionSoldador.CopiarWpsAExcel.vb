' Extracts labelled values from column A of every sheet except "Datos_wps" in an Excel workbook
' the user picks, and writes them as one row per sheet into that workbook's "Datos_wps" sheet,
' then saves a copy under My Documents. Excel is driven through late-bound COM. Each sheet's text
' is pulled into an array and every line is run through a chain of label tests. The matched branch
' cuts its value out with splits and substrings, sometimes from the next or previous line. The
' values are locals shared across the sheet loop: each set is written after its sheet and cleared
' before the next. Any exception leaves the method after Excel is quit.
Imports MySqlConnector
Imports DataGridViewAutoFilter

Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole import in one pass: open the chosen workbook, parse each sheet, fill columns
    ''' AA to BP of Datos_wps row by row, save under My Documents and quit Excel. It takes no
    ''' arguments and returns nothing; its only output is the saved workbook.
    ''' </summary>
    Private Sub copiar_a_excel()
        Dim conecta As New Conexion
        Dim wps_numer As String
        Dim revision, pqr As String
        Dim diseno As String
        Dim espec_t_g, espec_tipo_gradoo As String
        Dim especificacion, metal_base As String
        Dim espesor_met_bas, espesor_met_bas_max As String
        Dim proceso_gtaw, proceso_smaw As String
        Dim aws_gtaw, aws_smaw As String
        Dim tamaño_elec_gtaw, tamaño_hilo_gtaw As String
        Dim esp_met_dep_gtaw, esp_met_dep_smaw As String
        Dim temp_precalentam As String
        Dim temp_interpasada As String
        Dim temp_postcalen_pasadas, tiempo_calenta_libre, gradiente_calentamo, probador_calentomo As String
        Dim tiempo_post_cale_min_max_m, tiempo_post_cale_min_max_v As String
        Dim temp_mantenimiento As String
        Dim tiempo_post_cale_min_max_te As String
        Dim tiempo_post_cale_min_max_ma As String
        Dim grad_enfriam As String
        Dim probador_grad_enfriam As String
        Dim tiempo_post_cale_libre_desde As String
        Dim tiempo_enfriam_libre, tiempo_post_cale_libre As String
        Dim gas_proteccion As String
        Dim gas_protec_com_mezcla As String
        Dim caudal_gtaw As String
        Dim caudal_gtaw_val As String
        Dim amperiosgtaw, amperiosgtaw_val As String
        Dim amperiossmaw, amperiossmaw_val As String
        Dim vel_avance_gtaw As String
        Dim vel_avance_smaw As String

        ' The Excel objects are declared As Object, so calls on them are resolved at run time, and
        ' a misspelled member fails only when that line is reached.
        Dim xlApp As Object, xlWb As Object, xlWs As Object
        xlApp = CreateObject("Excel.Application")
        ' Excel is quit in Finally, so a cancelled dialog or a sheet that fails to parse does not
        ' leave it running.
        Try
        xlWb = xlApp.Workbooks.Add
        Dim destino As String

        ' On Cancel nothing is opened or saved, and Finally still quits Excel.
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            destino = OpenFileDialog1.FileName
            xlWb = xlApp.Workbooks.Open(destino)
            ' Worksheets on the application resolves against the active workbook, which is the one
            ' just opened; a workbook with no Datos_wps sheet throws here.
            xlWs = xlApp.Worksheets("Datos_wps")   ' se usa para nombrar la hoja del libro
            ' contador2 is the output row. It starts at 2 and grows by one for each sheet visited,
            ' Datos_wps included.
            Dim contador2 As Int32 = 2
            Dim maximo As Integer
            For Each ws As Microsoft.Office.Interop.Excel.Worksheet In xlWb.Worksheets
                If ws.Name <> "Datos_wps" Then ' Comente esta linea para que lea todas las hojas
                    ws.Select()
                    ' xlUp jumps up from row 1000000 to the last filled cell of
                    ' column A. Text beyond column A is never read.
                    maximo = ws.Range("A1000000").End(Microsoft.Office.Interop.Excel.XlDirection.xlUp).Row ' se usa para contar cuantas filas hay
                    Dim arreglo As Array
                    ' A multi-cell Value comes back as a 1-based two-dimensional array, so rows
                    ' are indexed from 1 and the column index is always 1. Its elements are
                    ' Object, so the string calls below are late-bound. At least two rows are read, so an
                    ' empty sheet or one of a single row also gives an array and not a lone value.
                    arreglo = ws.Range(ws.Cells(1, 1), ws.Cells(Math.Max(maximo, 2), 1)).Value ' Inicia en la columna A desde la fila uno hasta la ultima
                    ' A blank cell comes back as Nothing and a numeric one as a Double, which have no string
                    ' calls; as text ("" for a blank) they match no label.
                    For filas As Int32 = 1 To maximo Step 1
                        arreglo(filas, 1) = arreglo(filas, 1) & ""
                    Next
                    For filas As Int32 = 1 To maximo Step 1
                        ' Each line goes through the ElseIf chain once and only the first label it
                        ' contains is used, so order matters: a line holding both "WPS Nº" and
                        ' "REVISION" sets only wps_numer. Contains is case-sensitive, so "Metal
                        ' base" would not match "METAL BASE".
                        If arreglo(filas, 1).Contains("WPS Nº") Then
                            ' The value is the last space-separated word, so "WPS Nº 12" gives
                            ' "12". A line with no space gives LastIndexOf -1, so Substring(0)
                            ' returns the whole line; pqr and diseno below work the same way.
                            wps_numer = CStr(arreglo(filas, 1).substring(arreglo(filas, 1).lastindexof(" ") + 1))
                        ElseIf arreglo(filas, 1).Contains("REVISION") Then
                            revision = CStr(arreglo(filas, 1).Split("REVISION")(1).split(" ")(0).Trim)
                        ElseIf arreglo(filas, 1).Contains("PQR") Then
                            pqr = CStr(arreglo(filas, 1).substring(arreglo(filas, 1).lastindexof(" ") + 1))
                        ElseIf arreglo(filas, 1).Contains("Diseño") Then
                            diseno = CStr(arreglo(filas, 1).substring(arreglo(filas, 1).lastindexof(" ") + 1))
                        ElseIf arreglo(filas, 1).Contains("METAL BASE") Then
                            ' The values are on the row below the label, split at each lowercase
                            ' "a", so "X a Y" gives "X" and "Y". A label on the last row read
                            ' makes filas + 1 point past the rows converted above, and the call
                            ' fails at run time.
                            espec_t_g = CStr(arreglo(filas + 1, 1).Split("a")(0).Trim)
                            espec_tipo_gradoo = CStr(arreglo(filas + 1, 1).Split("a")(1).Trim)
                        ElseIf arreglo(filas, 1).Contains("Especificación, tipo y grado") Then
                            ' The next row is split at the en dash "–", not a hyphen; a row
                            ' without one has no element 1 and throws.
                            especificacion = CStr(arreglo(filas + 1, 1).split("–")(0).trim)
                            metal_base = CStr(arreglo(filas + 1, 1).split("–")(1).trim)
                        ElseIf arreglo(filas, 1).Contains("Espesores") Then
                            ' Example: for "Espesores 3 ÷ 20 mm" the part before ÷ is "Espesores
                            ' 3", whose last word "3" is the minimum; after ÷ the trimmed "20 mm"
                            ' gives its first word "20" as the maximum.
                            espesor_met_bas = CStr(arreglo(filas, 1).Split("÷")(0).Trim)
                            espesor_met_bas = espesor_met_bas.Substring(espesor_met_bas.LastIndexOf(" ") + 1)
                            espesor_met_bas_max = CStr(arreglo(filas, 1).Split("÷")(1).Trim.split(" ")(0))
                        ElseIf arreglo(filas, 1).Contains("F nº") Then
                            ' GTAW and SMAW are tested separately, so a line naming both fills
                            ' both values.
                            If arreglo(filas, 1).Contains("GTAW") Then
                                proceso_gtaw = CStr(arreglo(filas, 1).Split("(GTAW)")(0).split(" ")(2).Trim)
                            End If
                            If arreglo(filas, 1).Contains("(SMAW)") Then
                                If arreglo(filas, 1).contains("/") Then
                                    ' With "/" the SMAW value is the second space-separated token
                                    ' after the first slash; the leading space makes token 0
                                    ' empty, so " 1 (SMAW)" gives "1".
                                    proceso_smaw = CStr(arreglo(filas, 1).Split("/")(1).Split(" ")(1).Trim)
                                Else
                                    proceso_smaw = CStr(arreglo(filas, 1).Split("(SMAW)")(0).split(" ")(2).Trim)
                                End If
                            End If
                        ElseIf arreglo(filas, 1).Contains("A.W.S.") Then
                            ' A line with "/" carries both processes: GTAW is the text after the
                            ' first ")" in the part before the slash and SMAW is the whole part
                            ' after it, so "(x) A / B" gives "A" and "B". Without a slash the
                            ' previous line decides the process; on row 1, filas - 1 is 0, below
                            ' the array's lower bound, and throws.
                            If arreglo(filas, 1).Contains("/") Then
                                aws_gtaw = CStr(arreglo(filas, 1).Split("/")(0).split(")")(1).Trim)
                                aws_smaw = CStr(arreglo(filas, 1).Split("/")(1).Trim)
                            ElseIf arreglo(filas - 1, 1).contains("GTAW") Then
                                aws_gtaw = CStr(arreglo(filas, 1).Split(")")(1).Trim)
                            ElseIf arreglo(filas - 1, 1).contains("SMAW") Then
                                aws_smaw = CStr(arreglo(filas, 1).Split(")")(1).Trim)
                            End If
                        ElseIf arreglo(filas, 1).Contains("Tamaño electrodo") Then

                                ' A line containing "-" leaves tamaño_elec_gtaw empty.
                                If arreglo(filas, 1).contains("-") Then
                                Else
                                    ' Example: "Tamaño electrodo 2,4 mm" has one "d", so element 1
                                    ' is "o 2,4 mm". Splitting that at "o" gives " 2,4 mm", and
                                    ' the text before the first "m" trims to "2,4".
                                    tamaño_elec_gtaw = CStr(arreglo(filas, 1).Split("d")(1).Split("o")(1).Split("m")(0).Trim)


                                End If
                        ElseIf arreglo(filas, 1).Contains("Tamaño del hilo") Then

                                ' As with the electrode size, a line with "-" leaves the wire size
                                ' empty.
                                If arreglo(filas, 1).contains("-") Then

                                Else
                                    tamaño_hilo_gtaw = CStr(arreglo(filas, 1).Split("o ")(2).Split("m")(0).Trim)


                                End If


                        ElseIf arreglo(filas, 1).Contains("Espesor metal depositado") Then

                            If arreglo(filas, 1).contains("(GTAW)") Then
                                ' Element 3 of the split at "o" is the text after the third "o"
                                ' and before the "(". In "Espesor metal depositado 6 mm (GTAW)"
                                ' the "o"s are one in "Espesor" and two in "depositado", which
                                ' leaves " 6 mm " and so "6 mm".
                                esp_met_dep_gtaw = CStr(arreglo(filas, 1).Split("(")(0).Split("o")(3).Trim)

                                ' The SMAW thickness may sit alone on the next line, taken as all
                                ' of that line's text before "(".
                                If arreglo(filas + 1, 1).contains("(SMAW)") Then
                                    esp_met_dep_smaw = CStr(arreglo(filas + 1, 1).Split("(")(0).Trim)
                                End If
                            End If

                            ' This test runs after the next-line case, so a line that itself names
                            ' SMAW overwrites what the next line gave.
                            If arreglo(filas, 1).contains("(SMAW)") Then
                                esp_met_dep_smaw = CStr(arreglo(filas, 1).Split("(")(0).split("o")(3).Trim)


                            End If


                        ElseIf arreglo(filas, 1).Contains("Temperatura") And arreglo(filas, 1).Contains("precalentamiento") Then
                            temp_precalentam = CStr(arreglo(filas, 1).Split("o ")(1).Trim)

                        ElseIf arreglo(filas, 1).Contains("Temperatura") And arreglo(filas, 1).Contains("pasadas") Then
                            ' Element 2 is the text after the second "s". In "Temperatura entre
                            ' pasadas 250 ºC" both "s" are in "pasadas", which leaves "250 ºC";
                            ' any extra "s" earlier in the line shifts the result.
                            temp_interpasada = CStr(arreglo(filas, 1).Split("s")(2).Trim)

                        ElseIf arreglo(filas, 1).Contains("Calentamiento libre") Then
                            ' Element 3 is the text after the third "e". The label itself has
                            ' three, two in "Calentamiento" and one in "libre", so "Calentamiento
                            ' libre 2 h" gives "2 h".
                            tiempo_calenta_libre = CStr(arreglo(filas, 1).Split("e")(3).Trim)
                        ElseIf arreglo(filas, 1).Contains("Gradiente de calentamiento") Then
                            ' The first "o" is the last letter of "calentamiento", so element 1 is
                            ' the value after the label up to any further "o": "Gradiente de
                            ' calentamiento 100 ºC/h" gives "100 ºC/h".
                            gradiente_calentamo = CStr(arreglo(filas, 1).Split("o")(1).Trim)
                            ' Three values come from the next line: the text before its first "h"
                            ' between the second and third "e", then a cut from after that "h",
                            ' and finally its last word.
                            probador_calentomo = CStr(arreglo(filas + 1, 1).Split("h")(0).Split("e")(2).Trim)

                            tiempo_post_cale_min_max_m = CStr(arreglo(filas + 1, 1).Split("h")(1).Split("a ")(2).Split("V")(0).Trim)


                            tiempo_post_cale_min_max_v = arreglo(filas + 1, 1).Substring(arreglo(filas + 1, 1).LastIndexOf(" ") + 1)

                        ElseIf arreglo(filas, 1).Contains("Temperatura de mantenimiento") Then
                            temp_mantenimiento = arreglo(filas, 1).Split("o ")(1).Trim
                        ElseIf arreglo(filas, 1).Contains("Mínimo Máximo Tiempo") Then
                            tiempo_post_cale_min_max_te = arreglo(filas, 1).Split("Mínimo")(1).Split("o ")(1).Split(" ")(0).Trim
                            If arreglo(filas, 1).Contains("Máximo") Then
                                tiempo_post_cale_min_max_ma = arreglo(filas, 1).Split("Máximo")(1).Split("o ")(1).Split(" ")(0).Trim
                            End If

                        ElseIf arreglo(filas, 1).Contains("Gradiente de enfriamiento") Then
                            grad_enfriam = arreglo(filas, 1).Split("o ")(1).Trim
                            ' As in the heating case, the row below gives one value cut from its
                            ' text before the first "h" and another from its last word.
                            probador_grad_enfriam = arreglo(filas + 1, 1).Split("h")(0).Split("e ")(1).Trim
                            tiempo_post_cale_libre_desde = arreglo(filas + 1, 1).Substring(arreglo(filas + 1, 1).LastIndexOf(" ") + 1)

                        ElseIf arreglo(filas, 1).Contains("Enfriamiento libre desde") Then
                            tiempo_post_cale_libre = arreglo(filas, 1).Substring(arreglo(filas, 1).LastIndexOf(" ") + 1)
                        ElseIf arreglo(filas, 1).Contains("Gas de protección") Then
                            ' Only the last word is kept, so a value containing spaces keeps just
                            ' its final word.
                            gas_proteccion = arreglo(filas, 1).Substring(arreglo(filas, 1).LastIndexOf(" ") + 1)
                        ElseIf arreglo(filas, 1).Contains("Composición mezcla") Then
                            gas_protec_com_mezcla = arreglo(filas, 1).Substring(arreglo(filas, 1).LastIndexOf(" ") + 1)
                        ElseIf arreglo(filas, 1).Contains("Caudal") And arreglo(filas, 1).Contains("÷") Then
                            caudal_gtaw_val = arreglo(filas, 1).Split("÷")(0).Split(" ")(1).Trim
                            caudal_gtaw = arreglo(filas, 1).Split("÷")(1).Split(" ")(0).Trim
                        ElseIf arreglo(filas, 1).Contains("Amperios (GTAW)") Then
                            ' Both sides of ÷ must contain a ")": the value is what follows it on
                            ' each side, and a side without one throws. Without ÷ the amperages
                            ' stay empty.
                            If arreglo(filas, 1).Contains("÷") Then
                                amperiosgtaw = arreglo(filas, 1).Split("÷")(0).Split(")")(1).Trim
                                amperiosgtaw_val = arreglo(filas, 1).Split("÷")(1).Split(")")(1).Trim
                            End If
                        ElseIf arreglo(filas, 1).Contains("Amperios (SMAW)") Then
                            If arreglo(filas, 1).Contains("÷") Then
                                amperiossmaw = arreglo(filas, 1).Split("÷")(0).Split(")")(1).Trim
                                amperiossmaw_val = arreglo(filas, 1).Split("÷")(1).Split(")")(1).Trim
                            End If
                        ElseIf arreglo(filas, 1).Contains("Velocidad de avance GTAW") Then
                            ' The value is the text after the first ")" up to the first lowercase
                            ' "c", so "(x) 8 cm/min" gives "8".
                            vel_avance_gtaw = arreglo(filas, 1).Split(")")(1).Split("c")(0).Trim
                        ElseIf arreglo(filas, 1).Contains("Velocidad de avance SMAW ") Then
                            vel_avance_smaw = arreglo(filas, 1).Split(")")(1).Split("c")(0).Trim
                        End If
                    Next
                End If
                ' Each sheet writes one row, with its fields in fixed columns AA to BP. The write
                ' sits outside the name test, so Datos_wps also gets a row, empty because every
                ' field was cleared after the previous sheet or never set.
                xlWs.cells(contador2, "AA") = wps_numer
                xlWs.cells(contador2, "AB") = diseno
                xlWs.cells(contador2, "AC") = espec_t_g
                xlWs.cells(contador2, "AD") = espec_tipo_gradoo
                xlWs.cells(contador2, "AE") = especificacion
                xlWs.cells(contador2, "AF") = metal_base
                xlWs.cells(contador2, "AG") = espesor_met_bas
                xlWs.cells(contador2, "AH") = espesor_met_bas_max
                xlWs.cells(contador2, "AI") = proceso_gtaw
                xlWs.cells(contador2, "AJ") = proceso_smaw
                xlWs.cells(contador2, "AK") = aws_gtaw
                xlWs.cells(contador2, "AL") = aws_smaw
                xlWs.cells(contador2, "AM") = tamaño_elec_gtaw
                xlWs.cells(contador2, "AN") = tamaño_hilo_gtaw
                xlWs.cells(contador2, "AO") = esp_met_dep_gtaw
                xlWs.cells(contador2, "AP") = esp_met_dep_smaw
                xlWs.cells(contador2, "AQ") = temp_precalentam
                xlWs.cells(contador2, "AR") = temp_interpasada
                xlWs.cells(contador2, "AS") = temp_postcalen_pasadas
                xlWs.cells(contador2, "AT") = tiempo_calenta_libre
                xlWs.cells(contador2, "AU") = gradiente_calentamo
                xlWs.cells(contador2, "AV") = probador_calentomo
                xlWs.cells(contador2, "AW") = tiempo_post_cale_min_max_m
                xlWs.cells(contador2, "AX") = tiempo_post_cale_min_max_v
                xlWs.cells(contador2, "AY") = temp_mantenimiento
                xlWs.cells(contador2, "AZ") = tiempo_post_cale_min_max_te
                xlWs.cells(contador2, "BA") = tiempo_post_cale_min_max_ma
                xlWs.cells(contador2, "BB") = grad_enfriam
                xlWs.cells(contador2, "BC") = probador_grad_enfriam
                xlWs.cells(contador2, "BD") = tiempo_post_cale_libre_desde
                xlWs.cells(contador2, "BE") = tiempo_enfriam_libre
                xlWs.cells(contador2, "BF") = tiempo_post_cale_libre
                xlWs.cells(contador2, "BG") = gas_proteccion
                xlWs.cells(contador2, "BH") = gas_protec_com_mezcla
                xlWs.cells(contador2, "BI") = caudal_gtaw_val
                xlWs.cells(contador2, "BJ") = caudal_gtaw
                xlWs.cells(contador2, "BK") = amperiosgtaw
                xlWs.cells(contador2, "BL") = amperiosgtaw_val
                xlWs.cells(contador2, "BM") = amperiossmaw
                xlWs.cells(contador2, "BN") = amperiossmaw_val
                xlWs.cells(contador2, "BO") = vel_avance_gtaw
                xlWs.cells(contador2, "BP") = vel_avance_smaw
                contador2 += 1
                ' Clearing every written field stops a label that is missing from the next sheet
                ' from repeating this sheet's value.
                wps_numer = Nothing
                diseno = Nothing
                espec_t_g = Nothing
                espec_tipo_gradoo = Nothing
                especificacion = Nothing
                metal_base = Nothing
                espesor_met_bas = Nothing
                espesor_met_bas_max = Nothing
                proceso_gtaw = Nothing
                proceso_smaw = Nothing
                aws_gtaw = Nothing
                aws_smaw = Nothing
                tamaño_elec_gtaw = Nothing
                tamaño_hilo_gtaw = Nothing
                esp_met_dep_gtaw = Nothing
                esp_met_dep_smaw = Nothing
                temp_precalentam = Nothing
                temp_interpasada = Nothing
                temp_postcalen_pasadas = Nothing
                tiempo_calenta_libre = Nothing
                gradiente_calentamo = Nothing
                probador_calentomo = Nothing
                tiempo_post_cale_min_max_m = Nothing
                tiempo_post_cale_min_max_v = Nothing
                temp_mantenimiento = Nothing
                tiempo_post_cale_min_max_te = Nothing
                tiempo_post_cale_min_max_ma = Nothing
                grad_enfriam = Nothing
                probador_grad_enfriam = Nothing
                tiempo_post_cale_libre_desde = Nothing
                tiempo_enfriam_libre = Nothing
                tiempo_post_cale_libre = Nothing
                gas_proteccion = Nothing
                gas_protec_com_mezcla = Nothing
                caudal_gtaw_val = Nothing
                caudal_gtaw = Nothing
                amperiosgtaw = Nothing
                amperiosgtaw_val = Nothing
                amperiossmaw = Nothing
                amperiossmaw_val = Nothing
                vel_avance_gtaw = Nothing
                vel_avance_smaw = Nothing

            Next
            Dim destinof As String
            ' The name is fixed in My Documents, so each run writes to the same path.
            destinof = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\resultados_wps.xlsx"
            ' Saving through the sheet saves the whole workbook under the new name in My
            ' Documents. The chosen file is left as it was on disk. A result of an earlier run is
            ' replaced without the overwrite prompt, which the hidden application could not show.
            xlApp.DisplayAlerts = False
            xlWs.SaveAs(destinof)  'libro con la informacion que se va a modificar que esta en la carpeta destino
            ' Closes the workbook just saved under the new name.
            xlWb.Close()
        End If
        Finally
        ' No save prompt: after an error the opened workbook is left with unsaved changes.
        xlApp.DisplayAlerts = False
        ' Quit ends the Excel instance started by CreateObject, whether or not an error occurred.
        xlApp.Quit()
        End Try

    End Sub


End Class
