' Fills a spreadsheet template with one day's production hours for a contract, writing a set of
' workbooks for each company and supervisor pair. A grouping query picks the pairs. For each pair,
' one query lists the OT lines and another lists the workers, whose block goes into the Personal
' sheet. Each OT line then gets its own per-worker hours query, and its results are matched by DNI
' and GRABAR into one OT sheet. The current pair is held in class fields (empresa, supervisor,
' id_supervisor, xlsWB1 and the tbl4 tables) while guardar_parte_norravex_nuevo is called. Every
' 20 OT sheets the workbook is saved and a fresh copy of the template is opened in a new Excel
' instance.
Imports System.Net.Mail
Imports System.Security.Permissions
Imports MySqlConnector
Imports System.Data.OleDb
Imports System.Threading
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class Exportar

    ''' <summary>
    ''' cod_contratista is the company code treated as own staff: a grouped row whose EMPRESA equals
    ''' it gets the sc.cod_norravex IS NULL filter, and its workbooks leave D3 empty.
    ''' </summary>
    Public Sub generar_parte_norravex_NUEVO(cod_contratista As Integer)


        Dim c As Conexion = New Conexion

        Dim xlsWb_hoja_OT As Excel.Worksheet = Nothing
        Dim xlsw_hoja1 As Excel.Worksheet = Nothing
        Dim condicion As String = ""

        Dim ubi_parte_norravex As String
        Dim celdas As String
        ubi_parte_norravex = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\Plantilla_Carga_Horas.xls"

        xlsApp1 = New Microsoft.Office.Interop.Excel.Application

        xlsApp1.Visible = True
        xlsApp1.DisplayAlerts = False

        xlsWorkBooks1 = xlsApp1.Workbooks

        Dim condicion_elegir_supervisor As String

        ' A tipo_parterepsol other than F, FS or FTS leaves condicion_elegir_supervisor as
        ' Nothing, which VB concatenates as an empty string, so the grouping query then has no
        ' date filter.
        If Form_Produccion.tipo_parterepsol = "F" Then
            condicion_elegir_supervisor = " AND p.fecha= @fecha"
        ElseIf Form_Produccion.tipo_parterepsol = "FS" Then
            condicion_elegir_supervisor = " AND p.fecha= @fecha AND ps.id_supervisor=@supervisor_parte"
        ElseIf Form_Produccion.tipo_parterepsol = "FTS" Then
            condicion_elegir_supervisor = " AND p.fecha= @fecha AND pn.id_not= @id_n_ot"
        End If


        If c.isOpen = False Then
            c.abrirConexion()
        End If
        Try

        ' The five parameters are added every time the helper runs, and @supervisor and @empresa
        ' are read from the class fields at that moment. This is why it is called again after each
        ' row sets empresa and supervisor. Queries that don't reference a parameter simply ignore
        ' it.
        Dim agregar_parametros As Action(Of MySqlCommand) =
            Sub(cmd As MySqlCommand)
                cmd.Parameters.AddWithValue("@fecha", Form_Produccion.fecha_parterepsol)
                cmd.Parameters.AddWithValue("@supervisor_parte", Form_Produccion.supervisor_parterepsol)
                cmd.Parameters.AddWithValue("@id_n_ot", Form_Produccion.id_n_ot_parterepsol)
                cmd.Parameters.AddWithValue("@supervisor", supervisor)
                cmd.Parameters.AddWithValue("@empresa", empresa)
            End Sub

        Dim consulta_empresa_empleado As String
        ' EMPRESA is the subcontractor's cod_norravex for outside workers. For own staff it is the
        ' contract's cod_contratista, or 1002 with no contract. Grouping by EMPRESA and supervisor
        ' yields one set of workbooks per pair.
        consulta_empresa_empleado = "SELECT
If(e.nombre_completo IS NULL, sc.cod_norravex, if(cc.cod_contratista IS NULL, 1002, cc.cod_contratista)) AS EMPRESA,
ps.cod_supervisor AS SUPERVISOR,
ps.id_supervisor,
cc.id_contrato
FROM gstpr_prod_produccion AS p
LEFT JOIN gstpr_prod_not AS pn ON pn.id_not=p.id_not
LEFT JOIN gstpr_prod_supervisores AS ps ON ps.id_supervisor=pn.id_supervisor
LEFT JOIN empleados AS e ON e.cod_empleado=p.id_empleado
LEFT JOIN gstpr_prod_empleados_no_solvirel AS en ON en.id_empleado_no_solvirel=p.id_empleado
LEFT JOIN gstpr_prod_subcontratistas AS sc ON sc.id_empresa_subcontratista=en.id_empresa_subcontratista
LEFT JOIN gstpr_prod_contrato_cliente AS cc ON cc.id_asunto=p.id_asunto
WHERE p.id_asunto= " & Form_Produccion.id_asunto_parterepsol & " AND p.fecha_elimina IS NULL " & condicion_elegir_supervisor & " GROUP BY EMPRESA, id_supervisor"

        ' Every query here shares the one connection held by c. The grouping result in tbl4_1
        ' drives the outer loop.
        Dim da_contratista_norravex As New MySqlDataAdapter(consulta_empresa_empleado, c.conexion)
        agregar_parametros(da_contratista_norravex.SelectCommand)
        tbl4_1.Clear()
        da_contratista_norravex.Fill(tbl4_1)

        For Each row In tbl4_1.Rows
            ' row("supervisor") finds the SUPERVISOR alias because a DataRow column lookup falls
            ' back to a case-insensitive match.
            empresa = row("EMPRESA")
            supervisor = row("supervisor")
            id_supervisor = row("id_supervisor")
            id_contrato = row("id_contrato")
            ' Own staff are the rows with no subcontractor code. Outside workers are matched on
            ' their subcontractor's code through @empresa. F and FS build the same filter here;
            ' FTS also restricts the rows to the chosen OT.
            If empresa = cod_contratista Then
                If Form_Produccion.tipo_parterepsol = "F" Then
                    condicion = " AND ps.cod_supervisor=@supervisor AND sc.cod_norravex IS NULL"
                ElseIf Form_Produccion.tipo_parterepsol = "FS" Then
                    condicion = " AND ps.cod_supervisor=@supervisor AND sc.cod_norravex IS NULL"
                ElseIf Form_Produccion.tipo_parterepsol = "FTS" Then
                    condicion = " AND ps.cod_supervisor=@supervisor AND sc.cod_norravex IS NULL AND pn.id_not= @id_n_ot"
                End If
            Else
                If Form_Produccion.tipo_parterepsol = "F" Then
                    condicion = " AND ps.cod_supervisor=@supervisor AND sc.cod_norravex = @empresa"
                ElseIf Form_Produccion.tipo_parterepsol = "FS" Then
                    condicion = " AND ps.cod_supervisor=@supervisor AND sc.cod_norravex = @empresa"
                ElseIf Form_Produccion.tipo_parterepsol = "FTS" Then
                    condicion = " AND ps.cod_supervisor=@supervisor AND sc.cod_norravex = @empresa AND pn.id_not = @id_n_ot"
                End If

            End If

            Dim consulta_lineas As String
            ' One row per OT and line number. terminado is 'S' only when the OT's fecha_fin equals
            ' the report date. An OT recorded on two num_linea values yields two rows, and
            ' therefore two OT sheets.
            consulta_lineas = "SELECT 
pn.n_ot AS ST,
IF(pn.fecha_fin= @fecha, 'S', 'N') AS terminado,
pn.descripcion,
pn.id_not,
p.num_linea
FROM gstpr_prod_produccion AS p
LEFT JOIN empleados AS e ON e.cod_empleado=p.id_empleado
LEFT JOIN gstpr_prod_empleados_no_solvirel AS en ON en.id_empleado_no_solvirel=p.id_empleado
LEFT JOIN gstpr_prod_subcontratistas AS sc ON sc.id_empresa_subcontratista=en.id_empresa_subcontratista
LEFT JOIN gstpr_prod_not AS pn ON pn.id_not=p.id_not
LEFT JOIN gstpr_prod_supervisores AS ps ON ps.id_supervisor=pn.id_supervisor
WHERE p.id_asunto= " & Form_Produccion.id_asunto_parterepsol & " AND pn.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL
AND p.fecha= @fecha " &
            condicion & " GROUP BY id_not, num_linea"

            Dim da_n_ot As New MySqlDataAdapter(consulta_lineas, c.conexion)
            agregar_parametros(da_n_ot.SelectCommand)
            tbl4_2.Clear()
            da_n_ot.Fill(tbl4_2)

            xlsWB1 = xlsWorkBooks1.Open(ubi_parte_norravex)

            System.Threading.Thread.Sleep(7000)
            Dim num_ot As Integer = 1

            Dim consulta_nombre_presencia As String
            ' Six columns per worker: name, DNI, GRABAR, client category, and the shift start and
            ' end. Nocturno=1 gives 19:00–7:00; anything else gives 7:00–15:00. Grouping by NOMBRE
            ' and GRABAR means a worker with two GRABAR values takes two rows.
            consulta_nombre_presencia = "SELECT 
If(e.nombre_completo IS NULL, en.nombre_completo, e.nombre_completo) AS NOMBRE,
IF(e.dni_sf IS NULL, en.dni, e.dni_sf) AS DNI,
p.grabar_cliente AS GRABAR,
pc.categoria_cliente AS `CATEG.`,
IF(p.Nocturno=1,'19:00','7:00') AS inicio,
IF(p.Nocturno=1,'7:00','15:00') AS fin
FROM gstpr_prod_produccion AS p
LEFT JOIN empleados AS e ON e.cod_empleado=p.id_empleado
LEFT JOIN gstpr_prod_empleados_no_solvirel AS en ON en.id_empleado_no_solvirel=p.id_empleado
LEFT JOIN gstpr_prod_subcontratistas AS sc ON sc.id_empresa_subcontratista=en.id_empresa_subcontratista
LEFT JOIN gstpr_prod_contrato_cliente AS cc ON cc.id_asunto=p.id_asunto
LEFT JOIN gstpr_prod_empleadosmeisa AS em ON em.obra_generica=cc.obra_generica AND (em.id_empleados=p.id_empleado OR em.id_empleado_no_solvirel=p.id_empleado)
LEFT JOIN gstpr_prod_not AS pn ON pn.id_not=p.id_not
LEFT JOIN gstpr_prod_supervisores AS ps ON ps.id_supervisor=pn.id_supervisor
LEFT JOIN gstpr_prod_categorias_clientes AS pc ON pc.id_categoria_cliente=em.Categoria_zalreto
LEFT JOIN gstpr_prod_codigo_improductivo AS i ON i.id_cod_improductivo =p.id_codigo_improductivo
WHERE p.id_asunto= " & Form_Produccion.id_asunto_parterepsol & " AND pn.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL
AND p.fecha= @fecha " &
condicion & " GROUP BY NOMBRE, GRABAR"

            Dim da_presencia As New MySqlDataAdapter(consulta_nombre_presencia, c.conexion)
            agregar_parametros(da_presencia.SelectCommand)
            tbl4_3.Clear()
            da_presencia.Fill(tbl4_3)

            ' The message tells the user to extend the formulas in the generated report when more
            ' than 100 workers are listed. The data is still written in full.
            If tbl4_3.Rows.Count > 100 Then
                MsgBox("Al ser mas de 100 trabajadores relacionados, amplie la formulacion en el parte generado")
            End If

            ' VB array bounds are upper indexes, so this gives Rows.Count+1 rows by Columns.Count
            ' columns. The last row stays Nothing, and only the first Rows.Count rows fit the
            ' target range.
            Dim dataArrayp(tbl4_3.Rows.Count, tbl4_3.Columns.Count - 1) As Object

            For j As Integer = 0 To tbl4_3.Columns.Count - 1
                For i As Integer = 0 To tbl4_3.Rows.Count - 1
                    dataArrayp(i, j) = tbl4_3.Rows(i).ItemArray(j)
                Next
            Next
            Dim ultima_columna As String = String.Empty
            ultima_columna = ExcelColName(tbl4_3.Columns.Count)
            ' The range starts at row 8 and spans one row per worker. For example, 3 workers fill
            ' rows 8 to 10, ending at the column letter ExcelColName returns for the column count.
            celdas = $"A8:{ultima_columna}{tbl4_3.Rows.Count + 7}"

            xlsw_hoja1 = xlsWB1.Sheets("Personal")
            xlsw_hoja1.Range(celdas).Value2 = dataArrayp

            xlsw_hoja1.Range("G3").Value = Form_Produccion.fecha_parterepsol
            xlsw_hoja1.Range("H3").Value = supervisor
            xlsw_hoja1.Range("A3").Value = Form_Produccion.contrato_parterepsol
            xlsw_hoja1.Range("B3").Value = cod_contratista

            ' D3 gets the subcontractor code only for outside companies.
            If empresa <> cod_contratista Then
                xlsw_hoja1.Range("D3").Value = empresa
            End If

            Dim clase_consultas_form_produccion As Consultas_Form_Produccion
            ' Created once per pair and reused below by GetSeparar_OT_Tarragona for every OT line.
            clase_consultas_form_produccion = New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)
            clase_consultas_form_produccion.GetSeparar_supervisor_Tarragona(id_supervisor, Form_Produccion.fecha_parterepsol)

            num_ot = 1

            ' A second copy of the template is opened and filled the same way. xlsWB1 now refers
            ' to this copy, so the OT sheets below and the save both use it.
            xlsWB1 = xlsWorkBooks1.Open(ubi_parte_norravex)

            System.Threading.Thread.Sleep(7000)

            If tbl4_3.Rows.Count > 100 Then
                MsgBox("Al ser mas de 100 trabajadores relacionados, amplie la formulacion en el parte generado")
            End If

            For j As Integer = 0 To tbl4_3.Columns.Count - 1
                For i As Integer = 0 To tbl4_3.Rows.Count - 1
                    dataArrayp(i, j) = tbl4_3.Rows(i).ItemArray(j)
                Next
            Next


            ultima_columna = String.Empty
            ultima_columna = ExcelColName(tbl4_3.Columns.Count)
            celdas = $"A8:{ultima_columna}{tbl4_3.Rows.Count + 7}"

            xlsw_hoja1 = xlsWB1.Sheets("Personal")
            xlsw_hoja1.Range(celdas).Value2 = dataArrayp

            xlsw_hoja1.Range("G3").Value = Form_Produccion.fecha_parterepsol
            xlsw_hoja1.Range("H3").Value = supervisor
            xlsw_hoja1.Range("A3").Value = Form_Produccion.contrato_parterepsol
            xlsw_hoja1.Range("B3").Value = cod_contratista
            If empresa <> cod_contratista Then
                xlsw_hoja1.Range("D3").Value = empresa
            End If

            ' Counts the workbooks for the current pair: it starts at 1 and goes up by one each
            ' time 20 OT sheets are saved.
            parte_supervisor = 1

            For Each row_not As DataRow In tbl4_2.Rows

                Dim id_not As Integer = row_not("id_not")
                Dim terminado_linea As String = row_not("terminado")
                Dim condicion_num_linea As String

                Dim consulta_nombre_presencia_linea, tipo_he, condicion_tipo_ot As String
                Dim hcl_Normal, hcl_Extra As Decimal
                ' Type ids 1, 6 and 9 count as normal hours. Ids 2, 3, 4, 5, 16 and 17 count as
                ' extra hours. Tipo_HE carries the client hour type only when some extra hours
                ' exist, and the HAVING clause drops workers with neither kind.
                consulta_nombre_presencia_linea = "SUM(IF(p.id_tipohora IN (1, 6, 9), p.hcl, NULL)) AS hcl_N,
SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 16, 17), p.hcl, NULL)) AS hcl_E,
IF(SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 16, 17), p.hcl, NULL)) IS NULL, NULL, tc.tipo_hora_cliente) AS Tipo_HE,"
                condicion_tipo_ot = "HAVING hcl_N>0 OR hcl_E>0"

                condicion_num_linea = ""

                If Not IsDBNull(row_not("num_linea")) Then
                    condicion_num_linea = " AND p.num_linea = " & row_not("num_linea")
                    If clase_consultas_form_produccion.GetSeparar_OT_Tarragona(id_supervisor, Form_Produccion.fecha_parterepsol, id_not) = "B" Then
                        If row_not("num_linea") = 1 Then
                            consulta_nombre_presencia_linea = "SUM(IF(p.id_tipohora IN (1, 6, 9), p.hcl, NULL)) AS hcl_N,
'0' as hcl_E,
NULL AS Tipo_HE,"
                            condicion_tipo_ot = "HAVING hcl_N>0"
                        Else
                            consulta_nombre_presencia_linea = "'0' as hcl_N, 
SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 16, 17), p.hcl, NULL)) AS hcl_E,
IF(SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 16, 17), p.hcl, NULL)) IS NULL, NULL, tc.tipo_hora_cliente) AS Tipo_HE,"
                            condicion_tipo_ot = "HAVING hcl_E>0"
                        End If
                    End If
                End If

                Dim descripcion_linea As String = IIf(IsDBNull(row_not("descripcion")), "", row_not("descripcion"))
                Dim hoja_actual As String = "OT" & CStr(num_ot)

                ' The SELECT column order matters: the loop below reads the columns by position,
                ' with 0 DNI, 1 GRABAR, 2 normal, 3 extra, 4 extra type, 5 hcl_fuera (taller=1), 6
                ' improductive hours and 7 loss code. Rows are grouped per employee and GRABAR
                ' within this OT.
                Dim consulta_parte_presencia_linea As String

                '--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##- CONSULTA PARA EL NUEVO EXCEL 2024
                consulta_parte_presencia_linea = "SELECT 
IF(e.dni_sf IS NULL, en.dni, e.dni_sf) AS DNI,
p.grabar_cliente AS GRABAR,
" & consulta_nombre_presencia_linea & "
SUM(IF(p.taller=1, p.hcl, NULL)) AS hcl_fuera,
SUM(IF(i.codigo_improd IS NOT NULL, p.hcl, NULL)) AS hcl_improd,
CONCAT(i.codigo_improd, ' ', i.definicion) AS COD_PERDIDAS,
pn.n_ot AS ST,
If(e.nombre_completo IS NULL, sc.cod_norravex, 'SOLVIREL') AS EMPRESA
FROM gstpr_prod_produccion AS p
LEFT JOIN empleados AS e ON e.cod_empleado=p.id_empleado
LEFT JOIN gstpr_prod_empleados_no_solvirel AS en ON en.id_empleado_no_solvirel=p.id_empleado
LEFT JOIN gstpr_prod_subcontratistas AS sc ON sc.id_empresa_subcontratista=en.id_empresa_subcontratista
LEFT JOIN gstpr_prod_not AS pn ON pn.id_not=p.id_not
LEFT JOIN gstpr_prod_supervisores AS ps ON ps.id_supervisor=pn.id_supervisor
LEFT JOIN gstpr_prod_codigo_improductivo AS i ON i.id_cod_improductivo =p.id_codigo_improductivo 
LEFT JOIN gstpr_prod_tipo_hora_cliente AS tc ON tc.id_tipo_hora_cliente =p.id_tipo_hora_cliente 
WHERE p.id_asunto=  " & Form_Produccion.id_asunto_parterepsol & " AND pn.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL
AND p.fecha= @fecha AND p.id_not=" & id_not & condicion_num_linea & " GROUP BY p.id_not, p.id_empleado, GRABAR " & condicion_tipo_ot

                Dim da_presencia_OT As New MySqlDataAdapter(consulta_parte_presencia_linea, c.conexion)
                agregar_parametros(da_presencia_OT.SelectCommand)
                tbl4.Clear()
                da_presencia_OT.Fill(tbl4)

                ' The connection is closed after each OT query. The next Fill still works because
                ' DbDataAdapter.Fill opens a closed connection itself and closes it afterwards.
                c.cerrarConexion()

                ' Sheets OT1 to OT20 are used in turn; num_ot picks the sheet for this line.
                xlsWb_hoja_OT = xlsWB1.Sheets(hoja_actual)

                xlsWb_hoja_OT.Range("H2").Value = row_not("ST")

                ' L2 is written only for Tarragona asuntos. Otherwise it keeps whatever the
                ' template holds, which decides the indexOT value below.
                If AsuntosTarragona.EsAsuntoTarragona(id_asunto_) Then
                    xlsWb_hoja_OT.Range("L2").Value = row_not("num_linea")
                End If

                ' M2 holds the S/N finished flag computed by the lines query.
                xlsWb_hoja_OT.Range("M2").Value = terminado_linea


                xlsWb_hoja_OT.Range("H3").Value = descripcion_linea

                Dim hcl_fuera As Decimal

                Dim hcl_improd As Decimal
                Dim cod_perdidas As String


                ' Each hours row is matched to the sheet row whose DNI (column B) and GRABAR
                ' (column C) equal its own. A row with no match on the sheet writes nothing.
                For x As Integer = 0 To (tbl4.Rows.Count - 1)

                    hcl_Normal = IIf(IsDBNull(tbl4.Rows(x)(2)), 0, tbl4.Rows(x)(2))
                    hcl_Extra = IIf(IsDBNull(tbl4.Rows(x)(3)), 0, tbl4.Rows(x)(3))
                    tipo_he = IIf(IsDBNull(tbl4.Rows(x)(4)), "", tbl4.Rows(x)(4))
                    hcl_fuera = IIf(IsDBNull(tbl4.Rows(x)(5)), 0, tbl4.Rows(x)(5))
                    hcl_improd = IIf(IsDBNull(tbl4.Rows(x)(6)), 0, tbl4.Rows(x)(6))
                    cod_perdidas = IIf(IsDBNull(tbl4.Rows(x)(7)), "", tbl4.Rows(x)(7))
                    ' The scan runs from row 8 down to the last non-empty cell in column A, found
                    ' by going up from A60000.
                    For j_ = 8 To xlsWb_hoja_OT.Range("A60000").End(Excel.XlDirection.xlUp).Row
                        Dim col_dni As String = "B" & j_
                        Dim col_grab As String = "C" & j_
                        Dim dni_oper As String = tbl4.Rows(x)(0).ToString()
                        Dim grab_oper As String = tbl4.Rows(x)(1).ToString()
                        ' Sheet rows whose DNI cell shows "0" are skipped.
                        If xlsWb_hoja_OT.Range(col_dni).Value.ToString <> "0" Then
                            If xlsWb_hoja_OT.Range(col_dni).Value = dni_oper And xlsWb_hoja_OT.Range(col_grab).Value = grab_oper Then
                                ' Only nonzero or non-empty values are written, so cells for zero
                                ' amounts keep their template contents.
                                If hcl_Normal <> 0 Then
                                    xlsWb_hoja_OT.Cells(j_, "G") = hcl_Normal
                                End If

                                If hcl_Extra <> 0 Then
                                    xlsWb_hoja_OT.Cells(j_, "H") = hcl_Extra
                                End If

                                If tipo_he <> "" Then
                                    xlsWb_hoja_OT.Cells(j_, "I") = tipo_he
                                End If

                                If hcl_fuera <> 0 Then
                                    xlsWb_hoja_OT.Cells(j_, "J") = hcl_fuera
                                End If

                                ' For id_asunto_ 46435 the improductive hours (K) and the loss
                                ' code (M) are never written.
                                If hcl_improd <> 0 AndAlso id_asunto_ <> 46435 Then
                                    xlsWb_hoja_OT.Cells(j_, "K") = hcl_improd
                                End If

                                If cod_perdidas <> "" AndAlso id_asunto_ <> 46435 Then
                                    xlsWb_hoja_OT.Cells(j_, "M") = cod_perdidas
                                End If
                            End If
                        End If
                    Next



                Next

                Dim indexOT As String

                ' indexOT is the L2 line number, or "#" when L2 is empty or blank.
                If IsNothing(xlsWb_hoja_OT.Cells(2, "L").value) Then
                    indexOT = "#"
                Else
                    If xlsWb_hoja_OT.Cells(2, "L").value.ToString() = "" Then
                        indexOT = "#"
                    Else
                        indexOT = xlsWb_hoja_OT.Cells(2, "L").value.ToString()
                    End If
                End If

                ' Records one key per filled OT sheet: id_not, indexOT, then the G5 and H5 values
                ' as text. For example, id_not 812 with an empty L2 and G5/H5 showing 8 and 2
                ' gives "812_#_8_2".
                ot_parte_presencia.Add(id_not & "_" & indexOT & "_" & xlsWb_hoja_OT.Cells(5, "G").value.ToString() & "_" & xlsWb_hoja_OT.Cells(5, "H").value.ToString())

                num_ot = num_ot + 1

                ' Once the sheet for OT20 has been filled, num_ot reaches 21. The workbook is then
                ' saved, and a new template copy is started at OT1. For example, 45 lines give
                ' workbooks of 20, 20 and 5 OT sheets, with parte_supervisor at 1, 2 and 3.
                If num_ot = 21 Then
                    num_ot = 1
                    guardar_parte_norravex_nuevo()
                    parte_supervisor = parte_supervisor + 1


                    '--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-

                    xlsApp1 = New Microsoft.Office.Interop.Excel.Application

                    xlsApp1.Visible = True
                    xlsApp1.DisplayAlerts = False

                    xlsWorkBooks1 = xlsApp1.Workbooks

                    ' The fresh copy gets the same Personal block and header as this pair's first
                    ' workbook. It reuses dataArrayp and celdas, so the worker query is not run
                    ' again.
                    xlsWB1 = xlsWorkBooks1.Open(ubi_parte_norravex)

                    System.Threading.Thread.Sleep(7000)

                    xlsw_hoja1 = xlsWB1.Sheets("Personal")

                    '--##- CONSULTA PARA LA VISUALIZACION DEL NOMBRE DE LOS TRABAJADORES Y SU PRESENCIA -##--

                    xlsw_hoja1.Range(celdas).Value2 = dataArrayp

                    xlsw_hoja1.Range("G3").Value = Form_Produccion.fecha_parterepsol
                    xlsw_hoja1.Range("H3").Value = supervisor
                    xlsw_hoja1.Range("A3").Value = Form_Produccion.contrato_parterepsol
                    xlsw_hoja1.Range("B3").Value = cod_contratista
                    If empresa <> cod_contratista Then
                        xlsw_hoja1.Range("D3").Value = empresa
                    End If

                    '--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-'--##-

                End If

            Next

            ' Saves the workbook holding the remaining OT sheets for this pair. With no OT lines,
            ' the workbook with only the Personal sheet filled is saved.
            guardar_parte_norravex_nuevo()

        Next
        Finally
            ' Closes the connection even if a query or an Excel call throws. The Excel instances
            ' opened here stay open.
            c.cerrarConexion()
        End Try

    End Sub

End Class
