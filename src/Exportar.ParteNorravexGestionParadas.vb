' Builds a daily production report by querying MySQL for one matter and date and pasting the rows
' into a macro-enabled Excel template. The query result lands in the shared table tbl4. It is then
' copied into a two-dimensional array and written in one assignment to the "NUEVO PARTE NORRAVEX"
' sheet, starting at DC3, with header cells filled from Form_Produccion fields. The connection
' closes right after the fill. The outer Finally closes the workbook, quits Excel and releases the
' COM objects whether or not an earlier step failed.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class Exportar
    Public Sub generar_parte_norravex()
        Dim conec As New Conexion()

        Dim appExcel As Excel.Application = Nothing
        Dim libro As Excel.Workbook = Nothing
        ' The template path is fixed. If Open fails, libro stays Nothing, so the Finally skips the
        ' close and only quits Excel.
        Dim plantilla As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\GESTION_PARADAS.xlsm"

        appExcel = New Excel.Application()

        Try
        appExcel.Visible = True

        ' With alerts off, Excel confirmation prompts cannot stall the automation.
        appExcel.DisplayAlerts = False

        libro = appExcel.Workbooks.Open(plantilla)

        'Sacamos los datos desde MySQL para introducirlos en su excel 

        If conec.isOpen = False Then
            conec.abrirConexion()
        End If

        ' NOMBRE and DNI fall back to the non-employee table when no empleados row matches, and
        ' NOMBRE2 then takes the subcontractor code. Ordering by ST keeps rows of the same work
        ' order together.
        Dim sql As String = "SELECT 
p.id_jefeequipo AS `J.E.`,
i.codigo_improd AS COD_PERDIDAS,
p.fecha AS FECHA,
If(e.nombre_completo IS NULL, en.nombre_completo, e.nombre_completo) AS NOMBRE,
p.hcl AS HCL,
IF(p.id_tipohora=1, 'N', 'E') AS `TIPO HORA`,
IF(p.Nocturno=1, 'S', 'N') AS NOCTURNO,
pn.descripcion AS DESCRIPCION,
pn.n_ot AS ST,
If(e.nombre_completo IS NULL, sc.cod_norravex, 'SOLVIREL') AS NOMBRE2,
IF(e.dni_sf IS NULL, en.dni, e.dni_sf) AS DNI,
p.grabar_cliente AS GRABAR,
pc.categoria_cliente AS `CATEG.`,
ps.cod_supervisor AS SUPERVISOR,
cc.contrato AS N_CONTRATO,
IF(p.Nocturno=1, 'S', 'S') AS ESTADO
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
WHERE p.id_asunto= @id_asunto AND pn.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND p.fecha= @fecha ORDER BY ST"

        Dim adaptador As New MySqlConnector.MySqlDataAdapter(sql, conec.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@id_asunto", Form_Produccion.id_asunto_parterepsol)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha", Form_Produccion.fecha_parterepsol)

        ' Fill appends rows, so clearing the shared table first keeps rows from an earlier run out
        ' of this report.
        tbl4.Clear()

        ' The inner Finally closes the connection even when Fill throws, and the exception still
        ' reaches the outer Finally.
        Try
            adaptador.Fill(tbl4)
        Finally
            conec.cerrarConexion()
        End Try

        Dim i, j As Integer

        ' The array is indexed row then column, matching the layout Value2 expects for a block
        ' write.
        Dim Datos(tbl4.Rows.Count, tbl4.Columns.Count - 1) As Object

        For i = 0 To tbl4.Columns.Count - 1

            For j = 0 To tbl4.Rows.Count - 1

                Datos(j, i) = tbl4.Rows(j).ItemArray(i)

            Next

        Next

        Threading.Thread.Sleep(7000)


        Dim cellName = String.Empty
        ' DC is column 107, so adding 106 to the column count gives the last target column: the
        ' query's 16 columns end at column 122.
        cellName = ExcelColName(tbl4.Columns.Count + 106)
        ' Data starts on row 3, so 5 result rows give a range ending on row 7.
        Dim range As String = String.Format("DC3:{0}{1}", cellName, tbl4.Rows.Count + 2)

        Dim hojaDatos As Worksheet = libro.Sheets("NUEVO PARTE NORRAVEX")

        ' Emptying the table's existing rows removes the previous report before the new block is
        ' written.
        hojaDatos.Range("Tabla912").Rows.Delete()


        hojaDatos.Range(range).Value2 = Datos
        hojaDatos.Range("EH2").Value = Form_Produccion.fecha_parterepsol
        hojaDatos.Range("EG2").Value = Form_Produccion.n_ot_parterepsol
        hojaDatos.Range("EI2").Value = Form_Produccion.contrato_parterepsol
        hojaDatos.Range("N1").Value = Form_Produccion.tipo_parterepsol
        hojaDatos.Range("DZ1").Value = "1"

        Finally
            If libro IsNot Nothing Then
                libro.Close()
                If System.Runtime.InteropServices.Marshal.IsComObject(libro) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(libro)
            End If

            appExcel.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(appExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(appExcel)
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Sub
End Class
