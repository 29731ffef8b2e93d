' Builds Excel certification workbooks for the work orders of one asunto, reading MySQL tables
' through Conexion and filling spreadsheet templates through Excel COM interop. The entry point is
' certificacion. It reads the contract and contractor code, picks the orders (by end date, by a
' single order id, or preventive orders in a date range), keeps them in TablaCertificaciones and
' passes control to the writer methods. The per-order writer opens the CERTIFICACIONES.xls
' template once for each order and saves a filled copy into a folder named after the contract. The
' preventive writer first inserts one certificate row per order and then saves a single workbook
' for the whole period. The listing methods clear and refill shared DataTable fields and return
' those same objects, so TablaCertificaciones points at a field that the next call to that listing
' method would clear.
Imports Excel = Microsoft.Office.Interop.Excel
Public Class CertificacionesNorravex
    Public _auth_id As String
    Public _permisos As ArrayList
    Public id_not As Integer
    Public asunto As Integer
    Public subcontratista As Integer
    Public id_cliente As Integer
    ''' <summary>
    ''' Each of these four tables is cleared and refilled by its listing method, which returns the
    ''' field itself rather than a new table.
    ''' </summary>
    Public ListadoCertifFechaFin As New DataTable
    Public ListadoCertifOt As New DataTable
    Public ListadoCertifPreventivo As New DataTable
    Public TablaOtIncluidasCertifPreventivo As New DataTable
    Dim tablaImputacionesOt As New DataTable
    Dim tablaImputacionesPreventivo As New DataTable
    Dim tablaListadoCertificaciones As New DataTable
    Dim resultado_tb As DataTable
    ''' <summary>
    ''' Set by certificacion and read by both guardar_ methods. A caller invoking those public
    ''' methods directly must fill it first: the per-order writer needs an id_not column, and the
    ''' preventive writer needs hcl, fecha_fin and id_not.
    ''' </summary>
    Public TablaCertificaciones As New DataTable

    Dim xlsApp1 As Excel.Application = Nothing
    Dim xlsWorkBooks1 As Excel.Workbooks = Nothing
    Dim xlsWB1 As Excel.Workbook = Nothing

    ''' <summary>
    ''' asunto and id_cliente arrive as strings and are converted to Integer on assignment, so
    ''' non-numeric text throws InvalidCastException here.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String, id_not As Integer)
        Me.id_not = id_not
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub


    ''' <summary>
    ''' Returns n_ot for the given order. If several rows were read, the last one wins; if there are
    ''' none, the result stays Nothing.
    ''' </summary>
    Private Function nombre_ot(id_not) As String
        Dim ot As String
        Dim mysqlcon As New Conexion
        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If

        Dim dr As MySqlConnector.MySqlDataReader
        Dim sql0 As String = "SELECT n.n_ot FROM gstpr_prod_not AS n 
WHERE n.id_not= " & id_not
        Dim adapter0 As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        dr = mysqlcon.consulta(sql0)

        While dr.Read
            ot = dr("n_ot")
        End While

        dr.Close()
        mysqlcon.cerrarConexion()
        Return ot
    End Function

    ''' <summary>
    ''' tipo_certificacion must match one of the three captions exactly. Any other text does nothing.
    ''' </summary>
    Public Sub certificacion(tipo_certificacion As String, f_parteNorravex As String, f_inicio As String, f_fin As String)

        Dim ot As String = nombre_ot(Me.id_not)

        Dim contrato As String
        Dim cod_contratista As String
        Dim mysqlcon As New Conexion
        Dim dr As MySqlConnector.MySqlDataReader
        Dim sql As String
        ' Reads contract and contractor code for the asunto. The While loop keeps the values of
        ' the last row read, and both variables stay Nothing when no row matches.
        sql = "SELECT cc.contrato, cc.cod_contratista FROM gstpr_prod_contrato_cliente AS cc 
WHERE cc.id_asunto= " & Me.asunto
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, mysqlcon.conexion)
        dr = mysqlcon.consulta(sql)

        While dr.Read
            contrato = dr("contrato")
            cod_contratista = dr("cod_contratista")
        End While
        dr.Close()
        mysqlcon.cerrarConexion()

        If tipo_certificacion = "Fecha Fin" Then

            'certificaciones por fecha fin
            Dim msg As String = "Se van a generar las certificaciones de las OT's con fecha de fin " & f_parteNorravex & " y con importe mayor que 0."
            ' The summary listing and the per-order workbooks both use f_parteNorravex as the
            ' filter date and as part of the file name.
            TablaCertificaciones = listado_certif_fecha_fin(f_parteNorravex)
            ' The summary listing receives the same date used to select the orders, so its file is
            ' named after that date.
            listado_certificaciones(contrato, f_parteNorravex)
            guardar_certificacion_norravex(contrato, f_parteNorravex, cod_contratista)

        ElseIf tipo_certificacion = "Nº OT" Then

            'certificaciones por nº ot
            Dim msg As String = "Se va a generar la certificación de la OT " & ot
            TablaCertificaciones = listado_certif_ot(Me.id_not)
            ' In this branch the summary listing is still filtered by f_parteNorravex, not by the
            ' chosen order, so it lists every order ending on that date.
            listado_certificaciones(contrato, f_parteNorravex)
            guardar_certificacion_norravex(contrato, f_parteNorravex, cod_contratista)

        ElseIf tipo_certificacion = "Preventivo" Then

            Dim msg As String = "Se va a generar la certificación de trabajos de Preventivo del periodo comprendido entre el " & Format(CDate(f_inicio), "dd-MM-yyyy") & " y el " & Format(CDate(f_fin), "dd-MM-yyyy")
            MsgBox(msg)
            ' The preventive branch needs both dates. f_inicio is also used as the file name and
            ' as the date cell of the workbook, and the branch writes no summary listing.
            TablaCertificaciones = listado_certif_preventivo(f_inicio, f_fin)
            guardar_certificacion_norravex_PREVENTIVO(f_inicio, f_fin, contrato)

        End If

    End Sub

    ''' <summary>
    ''' Selects the non-preventive orders (id_tipo_not other than 9) of the asunto that end on
    ''' f_fin. The inner query sums cantidad*precio_unitario over non-deleted certificate lines. An
    ''' order with no lines gets a NULL total, and NULL &gt; 0 is not true in SQL, so only orders
    ''' whose certified amount is positive reach the result.
    ''' </summary>
    Private Function listado_certif_fecha_fin(f_fin As String) As DataTable
        Dim mysqlcon As New Conexion
        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If

        Dim sql0 As String = "SELECT z.id_not, z.n_ot, z.orden, z.fecha, z.fecha_fin, z.cod_supervisor FROM(
SELECT n.id_not, n.n_ot, n.orden, n.fecha, n.fecha_fin, s.cod_supervisor, sum(c.cantidad*p.precio_unitario) as total FROM gstpr_prod_not AS n 
LEFT JOIN gstpr_prod_supervisores AS s ON s.id_supervisor=n.id_supervisor 
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not and c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto =" & asunto & " AND fecha_fin = @f_fin AND n.id_tipo_not <> 9  GROUP BY n.id_not)as z
WHERE z.total > 0"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        ListadoCertifFechaFin.Clear()
        adapter.Fill(ListadoCertifFechaFin)
        mysqlcon.cerrarConexion()

        Return ListadoCertifFechaFin
    End Function

    ''' <summary>
    ''' Returns at most the one order with this id, with the same columns as
    ''' listado_certif_fecha_fin. The id is compared as quoted text, and preventive orders (type 9)
    ''' are excluded.
    ''' </summary>
    Private Function listado_certif_ot(id_not As Integer) As DataTable
        Dim mysqlcon As New Conexion
        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If

        Dim sql0 As String = "Select n.id_not, n.n_ot, n.orden, n.fecha, n.fecha_fin, s.cod_supervisor FROM gstpr_prod_not As n LEFT JOIN gstpr_prod_supervisores As s On s.id_supervisor=n.id_supervisor 
WHERE n.fecha_eliminacion Is NULL And n.id_asunto = " & asunto & " And n.id_not = '" & id_not & "' AND n.id_tipo_not <> 9"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        ListadoCertifOt.Clear()
        adapter.Fill(ListadoCertifOt)
        mysqlcon.cerrarConexion()

        Return ListadoCertifOt
    End Function

    ''' <summary>
    ''' Preventive orders (type 9) whose fecha_fin lies between f_inicio and f_fin, both ends
    ''' included, each with its summed production hours in hcl. An order with no production rows
    ''' passes the p.fecha_elimina IS NULL test through the left join and comes back with a NULL
    ''' hcl.
    ''' </summary>
    Private Function listado_certif_preventivo(f_inicio As String, f_fin As String) As DataTable
        Dim mysqlcon As New Conexion
        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If

        Dim sql0 As String = "SELECT n.id_not, n.n_ot, n.orden, n.fecha_fin, sum(p.hcl) as hcl FROM gstpr_prod_not AS n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not 
WHERE n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.id_asunto = " & asunto & " AND n.fecha_fin >= @f_inicio AND n.fecha_fin <= @f_fin AND n.id_tipo_not = 9
GROUP BY n.id_not"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
        adapter.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        ListadoCertifPreventivo.Clear()
        adapter.Fill(ListadoCertifPreventivo)
        mysqlcon.cerrarConexion()

        Return ListadoCertifPreventivo
    End Function

    ''' <summary>
    ''' pr = 1 gives one row per preventive order in the period, with hcl appended as a sixteenth
    ''' column, and uses the two dates. pr = 0 gives every non-deleted certificate line of one order
    ''' in 15 columns, and the dates are ignored. The empty vacio columns space the values so they
    ''' land in the right template columns once pasted from column D.
    ''' </summary>
    Private Function tabla_ot_incluidas_certif_preventivo(pr As Integer, id_not As Integer, f_inicio As String, f_fin As String) As DataTable
        Dim mysqlcon As New Conexion
        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If
        Dim resto As String

        If pr = 1 Then
            resto = ", n.hcl FROM
(SELECT n.id_not, n.n_ot, n.orden, n.fecha_fin, sum(p.hcl) as hcl FROM gstpr_prod_not AS n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not 
WHERE n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.fecha_fin >= @f_inicio AND n.fecha_fin <= @f_fin AND n.id_tipo_not = 9 AND n.id_asunto= " & Me.asunto & " GROUP BY n.id_not) as n
LEFT JOIN gstpr_prod_certificado as c on c.id_not=n.id_not
LEFT JOIN gstpr_prod_preciario as p on p.id_preciario=c.linea
GROUP BY n.id_not"
        ElseIf pr = 0 Then
            resto = "FROM
	gstpr_prod_certificado AS c
	LEFT JOIN gstpr_prod_not AS n ON n.id_not = c.id_not
	LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario = c.linea 
WHERE c.fecha_eliminacion IS NULL AND c.id_not = " & id_not
        End If

        Dim sql0 As String = "SELECT
	p.linea,
	'' AS vacio,
	p.descripcion,
	'' AS vacio2,
	'' AS vacio3,
	'' AS vacio4,
	'' AS vacio5,
	'' AS vacio6,
	'' AS vacio7,
    p.unidad,
	n.n_ot,
	'' AS vacio8,
	c.cantidad,
	p.precio_unitario,
	( c.cantidad * p.precio_unitario ) AS importe " & resto

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        ' Only the pr = 1 text contains the @f_inicio and @f_fin placeholders, so the parameters
        ' are bound only in that case.
        If pr = 1 Then
            adapter.SelectCommand.Parameters.AddWithValue("@f_inicio", f_inicio)
            adapter.SelectCommand.Parameters.AddWithValue("@f_fin", f_fin)
        End If
        TablaOtIncluidasCertifPreventivo.Clear()

        adapter.Fill(TablaOtIncluidasCertifPreventivo)
        mysqlcon.cerrarConexion()

        Return TablaOtIncluidasCertifPreventivo
    End Function

    Public Sub guardar_certificacion_norravex(contrato As String, fecha As String, cod_contratista As String)
        ' Each order gets its own Excel instance, template copy and output file. If one order
        ' fails, the exception stops the loop, so the files already saved stay and later orders
        ' are not written.
        For Each row As Object In TablaCertificaciones.Rows
            Dim id_not As Integer = row("id_not")

            Dim ot As String = nombre_ot(id_not)

            Dim mysqlcon As New Conexion
            Dim dr As MySqlConnector.MySqlDataReader

            'excel
            Dim xlsApp1 As Excel.Application = Nothing
            Dim xlsWB1 As Excel.Workbook = Nothing
            Dim archivo1 As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\CERTIFICACIONES.xls"

            ' Slashes in the contract are turned into underscores because a slash would be read as
            ' a path separator in the folder name.
            If Not System.IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_")) Then
                System.IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_"))
            End If

            xlsApp1 = New Excel.Application()
            Try
            xlsApp1.Visible = True
            xlsApp1.DisplayAlerts = False
            xlsWB1 = xlsApp1.Workbooks.Open(archivo1)

            If Not mysqlcon.isOpen() Then
                mysqlcon.abrirConexion()
            End If

            Dim sql0 As String = "SELECT n.fecha, n.fecha_fin, n.tag, n.descripcion, s.cod_supervisor, t.tipo_Actividad_cliente as t_actividad FROM gstpr_prod_not AS n
LEFT JOIN gstpr_prod_supervisores AS s ON s.id_supervisor=n.id_supervisor
LEFT JOIN gstpr_prod_tipo_actividad_cliente AS t ON t.id_tipo_actividad_cliente=n.tipo_actividad
WHERE n.fecha_eliminacion IS NULL AND n.id_not= " & id_not
            Dim adapter0 As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
            dr = mysqlcon.consulta(sql0)

            Dim supervisor As String
            Dim f_ini_ot As String
            Dim f_fin_ot As String
            Dim desc_ot As String
            Dim ot_tag As String
            Dim tipo_act As String

            ' If several rows come back, the last row's values are kept. Null supervisor,
            ' description and activity become empty strings, so the later Replace and cell writes
            ' get text.
            While dr.Read
                supervisor = IIf(IsDBNull(dr("cod_supervisor")), "", dr("cod_supervisor"))
                f_ini_ot = dr("fecha")
                f_fin_ot = dr("fecha_fin")
                desc_ot = IIf(IsDBNull(dr("descripcion")), "", dr("descripcion"))
                ot_tag = dr("tag")
                tipo_act = IIf(IsDBNull(dr("t_actividad")), "", dr("t_actividad"))
            End While
            dr.Close()

            'hr cliente
            sql0 = "SELECT SUM( p.hcl ) AS hcl
    FROM gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	WHERE p.grabar_cliente='S' AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND n.id_not= " & id_not & " ORDER BY p.fecha"
            Dim adapter1 As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
            dr = mysqlcon.consulta(sql0)
            Dim hr As Decimal
            If Not dr.HasRows Then
                hr = Decimal.Parse(0)
            End If
            While dr.Read
                If IsDBNull(dr("hcl")) Then
                    hr = Decimal.Parse(0)
                Else
                    hr = Format(Decimal.Parse(dr("hcl")), "N")
                End If

            End While
            dr.Close()
            mysqlcon.cerrarConexion()

            ' If any certificate line of the order points at a price line whose sumar_horas_certif
            ' is 0, the client hours written to the workbook are forced to 0.
            If sumar_hr_en_ot(id_not) = 0 Then
                hr = 0
            End If

            'carga de la hoja de imputaciones
            tablaImputacionesOt.Clear()
            tablaImputacionesOt.Locale = Globalization.CultureInfo.InvariantCulture
            ' pr = 0 ignores the dates, so "#" only fills the parameters.
            tablaImputacionesOt = tabla_ot_incluidas_certif_preventivo(0, id_not, "#", "#")

            ' The first bound is Rows.Count, not Rows.Count - 1, so the array has one empty row
            ' more than the data. The target range below covers only the data rows.
            Dim imputaciones(tablaImputacionesOt.Rows.Count(), tablaImputacionesOt.Columns.Count() - 1) As Object

            For col As Integer = 0 To tablaImputacionesOt.Columns.Count - 1
                For fila As Integer = 0 To tablaImputacionesOt.Rows.Count - 1
                    imputaciones(fila, col) = tablaImputacionesOt.Rows(fila).ItemArray(col)
                Next
            Next

            ' Blocks the calling thread for seven seconds before touching the open workbook.
            Threading.Thread.Sleep(7000)

            Dim columna As String = String.Empty
            ' Data starts in column D, which is column 4, so the last column is Columns.Count + 3.
            ' For the 15 columns of a pr = 0 result this is ExcelColName(18) = "R", giving
            ' D15:R(rows+14), so importe lands in R and the hours written to S15 sit just right of
            ' it.
            columna = ExcelColName(tablaImputacionesOt.Columns.Count + 3)
            Dim rango As String = String.Format("D15:{0}{1}", columna, tablaImputacionesOt.Rows.Count + 14)

            Dim excelSheet As Excel.Worksheet = xlsWB1.Sheets("Imputaciones")
            excelSheet(rango).Value2 = imputaciones
            excelSheet.Range("S7").Value = fecha
            excelSheet.Range("L7").Value = cod_contratista
            excelSheet.Range("O9").Value = ot
            excelSheet.Range("D10").Value = contrato
            excelSheet.Range("O8").Value = tipo_act
            excelSheet.Range("F9").Value = desc_ot
            excelSheet.Range("S15").Value = hr


            Dim archivos(0) As String
            ' Output name is contract_ot_supervisor.xls inside the contract folder, with slashes
            ' replaced in each part. Two orders with the same n_ot and supervisor would overwrite
            ' each other's file.
            archivos(0) = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_") & "\" & contrato.Replace("/", "_") & "_" & ot.Replace("/", "_") & "_" & supervisor.Replace("/", "_") & ".xls"

            xlsWB1.SaveAs(archivos(0))
            xlsWB1.Close()
            xlsApp1.DisplayAlerts = True
            xlsApp1.Quit()
            Catch
                xlsApp1.Quit()
                Throw
            End Try

        Next
    End Sub

    Public Sub guardar_certificacion_norravex_PREVENTIVO(f_inicio As String, f_fin As String, contrato As String)
        Dim mysqlcon As New Conexion
        Dim dr As MySqlConnector.MySqlDataReader

        'excel
        Dim xlsApp1 As Excel.Application = Nothing
        Dim xlsWB1 As Excel.Workbook = Nothing
        Dim archivo1 As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\CERTIFICACIONES.xls"
        If Not System.IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_")) Then
            System.IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_"))
        End If
        xlsApp1 = New Excel.Application()
        Try
        xlsApp1.Visible = True
        xlsApp1.DisplayAlerts = False
        xlsWB1 = xlsApp1.Workbooks.Open(archivo1)

        ' Locks the two date pickers and the two text boxes on the production form's default
        ' instance while the preventive certification runs. This method never turns them back on.
        Form_Produccion.DateTimePicker3.Enabled = False
        Form_Produccion.DateTimePicker4.Enabled = False
        Form_Produccion.TextBox79.Enabled = False
        Form_Produccion.TextBox80.Enabled = False

        ' Dots in the typed hours are turned into commas before parsing, so the text is read as if
        ' the comma were the decimal separator of the current culture.
        Dim hcrepsol As Decimal = Format(Decimal.Parse(Form_Produccion.TextBox79.Text.Replace(".", ",")), "N")
        Dim hr_cliente As Decimal
        Dim sum_hr_cliente As Decimal = 0

        ' This total is the denominator of the weighted split below. A row whose hcl is null
        ' counts as 0.
        For Each row As Object In TablaCertificaciones.Rows 'sumo las hr para utilizar con media ponderada
            sum_hr_cliente += IIf(IsDBNull(row("hcl")), 0, row("hcl"))
        Next

        ' The typed hours are divided by 8758.1 and rounded to 8 decimals. This total is then
        ' split among the orders.
        Dim hr_cliente_nueva As Decimal = Math.Round(Decimal.Parse(Convert.ToDouble(hcrepsol) / 8758.1), 8)

        Dim filas As Integer = TablaCertificaciones.Rows.Count()
        Dim hr_certificadas As Decimal = 0

        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If

        For Each row As Object In TablaCertificaciones.Rows
            ' Every row except the last gets its share hcl / sum_hr_cliente * total, rounded to 3
            ' decimals. The last row gets the remainder, so the shares add up exactly to the
            ' total. Example: hcl 2, 3 and 5 with a total of 1 give 0.2 and 0.3, then 1 - 0.5 =
            ' 0.5. With a single row, that row takes the whole total.
            If filas <> TablaCertificaciones.Rows.IndexOf(row) + 1 Then
                hr_cliente = Math.Round(Decimal.Parse(((IIf(IsDBNull(row("hcl")), 0, row("hcl")) / sum_hr_cliente) * hr_cliente_nueva)), 3)

                hr_certificadas = hr_certificadas + hr_cliente
            Else
                hr_cliente = Math.Round(hr_cliente_nueva - hr_certificadas, 3)

            End If

            ' Looks up the price line whose linea equals the text in TextBox80 within this asunto.
            ' The last match wins, and with no match id_linea stays 0. The lookup gives the same
            ' result on every pass.
            Dim sql0 As String = "SELECT p.id_preciario FROM gstpr_prod_preciario AS p 
WHERE p.linea= @linea AND p.id_asunto= " & Me.asunto
            Dim adapter0 As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
            adapter0.SelectCommand.Parameters.AddWithValue("@linea", Form_Produccion.TextBox80.Text)
            Dim lineas As New DataTable
            adapter0.Fill(lineas)
            Dim id_linea As Integer

            For Each linea As DataRow In lineas.Rows
                id_linea = linea("id_preciario")
            Next

            Dim fecha As Date = row("fecha_fin")
            Dim id_not As String = row("id_not")
            ' Commas in the quantity become dots for the SQL literal. The date goes through
            ' ToShortDateString and STR_TO_DATE with '%d/%m/%Y', which assumes the current
            ' culture's short date is day/month/year.
            sql0 = "INSERT INTO gstpr_prod_certificado (asunto, linea, cantidad, fecha, id_not)
            VALUES (" & Me.asunto & ", " & id_linea & ", '" & hr_cliente.ToString.Replace(",", ".") & "', STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & id_not & ")"

            mysqlcon.manipuladorDatos(sql0)
        Next

        mysqlcon.cerrarConexion()

        'carga de la hoja de imputaciones
        tablaImputacionesPreventivo.Clear()
        tablaImputacionesPreventivo.Locale = Globalization.CultureInfo.InvariantCulture
        ' Runs after the inserts above, so the sheet includes the certificate lines just written
        ' for each order. Its 16 columns map to ExcelColName(19) = "S", giving the range D15:S.
        tablaImputacionesPreventivo = tabla_ot_incluidas_certif_preventivo(1, -1, f_inicio, f_fin)

        Dim imputaciones(tablaImputacionesPreventivo.Rows.Count(), tablaImputacionesPreventivo.Columns.Count() - 1) As Object

        For col As Integer = 0 To tablaImputacionesPreventivo.Columns.Count - 1
            For fila As Integer = 0 To tablaImputacionesPreventivo.Rows.Count - 1
                imputaciones(fila, col) = tablaImputacionesPreventivo.Rows(fila).ItemArray(col)
            Next
        Next

        Threading.Thread.Sleep(7000)

        Dim columna As String = String.Empty
        columna = ExcelColName(tablaImputacionesPreventivo.Columns.Count + 3)
        Dim rango As String = String.Format("D15:{0}{1}", columna, tablaImputacionesPreventivo.Rows.Count + 14)

        Dim excelSheet As Excel.Worksheet = xlsWB1.Sheets("Imputaciones")
        excelSheet(rango).Value2 = imputaciones
        excelSheet.Range("S7").Value = f_inicio
        excelSheet.Range("D10").Value = contrato
        excelSheet.Range("F9").Value = "PREVENTIVO"

        ' One preventive workbook per period, named after f_inicio with slashes replaced. A second
        ' run with the same start date overwrites the file, although the certificate rows inserted
        ' above are added again.
        Dim archivo As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_") & "\" & f_inicio.ToString.Replace("/", "_") & "_PREVENTIVO.xls"

        xlsWB1.SaveAs(archivo)
        xlsWB1.Close()
        xlsApp1.Quit()
        Catch
            xlsApp1.Quit()
            Throw
        End Try

    End Sub

    Public Sub listado_certificaciones(contrato As String, fecha As String)

        Dim mysqlcon As New Conexion
        Dim dr As MySqlConnector.MySqlDataReader

        'excel
        Dim xlsApp1 As Excel.Application = Nothing
        Dim xlsWB1 As Excel.Workbook = Nothing
        Dim archivo1 = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\LISTADO_CERTIFICACIONES.xls"
        Dim archivo As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_") & "\" & fecha.Replace("/", "_") & ".xls"
        If Not System.IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_")) Then
            System.IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\CERTIFICACIONES\" & contrato.Replace("/", "_"))
        End If
        xlsApp1 = New Excel.Application()
        Try
        xlsApp1.Visible = True
        xlsApp1.DisplayAlerts = False
        xlsWB1 = xlsApp1.Workbooks.Open(archivo1)

        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If

        ' Unlike listado_certif_fecha_fin, this lists every non-deleted order of the asunto ending
        ' on the date, with no type filter and no amount filter. hcl counts only grabar_cliente =
        ' 'S' rows, and certificado is the certified amount rounded to two decimals.
        Dim sql0 As String = "SELECT
z.*,
ROUND(sum(pc.precio_unitario*c.cantidad),2) AS certificado
FROM
(SELECT n.id_not, n.n_ot, n.orden, n.fecha, n.fecha_fin, s.cod_supervisor, SUM(p.hcl) AS hcl FROM gstpr_prod_not AS n 
LEFT JOIN gstpr_prod_supervisores AS s ON s.id_supervisor=n.id_supervisor 
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.grabar_cliente='S' 
WHERE n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.id_asunto = " & asunto & " 
AND n.fecha_fin = @fecha GROUP BY n.id_not) as z
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=z.id_not  AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_preciario=c.linea 
GROUP BY z.id_not"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        tablaListadoCertificaciones.Clear()
        adapter.Fill(tablaListadoCertificaciones)
        mysqlcon.cerrarConexion()

        Dim imputaciones(tablaListadoCertificaciones.Rows.Count(), tablaListadoCertificaciones.Columns.Count() - 1) As Object

        For col As Integer = 0 To tablaListadoCertificaciones.Columns.Count - 1
            For fila As Integer = 0 To tablaListadoCertificaciones.Rows.Count - 1
                imputaciones(fila, col) = tablaListadoCertificaciones.Rows(fila).ItemArray(col)
            Next
        Next

        Threading.Thread.Sleep(7000)

        Dim columna As String = String.Empty
        ' The 8 columns (id_not, n_ot, orden, fecha, fecha_fin, cod_supervisor, hcl, certificado)
        ' give ExcelColName(8) = "H". The range A2:H(rows+2) spans rows + 1 lines, matching the
        ' array with its extra empty row.
        columna = ExcelColName(tablaListadoCertificaciones.Columns.Count)
        Dim rango As String = String.Format("A2:{0}{1}", columna, tablaListadoCertificaciones.Rows.Count + 2)

        Dim excelSheet As Excel.Worksheet = xlsWB1.Sheets("Hoja1")
        excelSheet(rango).Value2 = imputaciones

        xlsWB1.SaveAs(archivo)
        xlsWB1.Close()
        xlsApp1.Quit()
        Catch
            xlsApp1.Quit()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 unless some non-deleted certificate line of the order uses a price line whose
    ''' sumar_horas_certif is a non-null 0. A null flag is ignored, and an order with no lines
    ''' returns 1.
    ''' </summary>
    Private Function sumar_hr_en_ot(id_not As Integer) As Integer
        Dim sumarhorasCerti As Integer = 1
        Dim mysqlcon As New Conexion
        If Not mysqlcon.isOpen() Then
            mysqlcon.abrirConexion()
        End If
        Dim dr As MySqlConnector.MySqlDataReader

        Dim sql0 As String = "SELECT c.linea, p.sumar_horas_certif FROM gstpr_prod_preciario AS p
LEFT JOIN gstpr_prod_certificado as c on c.linea=p.id_preciario
WHERE c.fecha_eliminacion IS NULL AND c.id_not= " & id_not & " GROUP BY c.linea"
        Dim adapter0 As New MySqlConnector.MySqlDataAdapter(sql0, mysqlcon.conexion)
        dr = mysqlcon.consulta(sql0)

        While dr.Read
            If Not IsDBNull(dr("sumar_horas_certif")) AndAlso CInt(dr("sumar_horas_certif")) = 0 Then
                sumarhorasCerti = 0
            End If
        End While
        dr.Close()
        mysqlcon.cerrarConexion()
        Return sumarhorasCerti

    End Function

    ''' <summary>
    ''' Turns a 1-based column number into its letters with at most two characters. 1 gives "A" and
    ''' 26 gives "Z"; 27 has remainder 1 and quotient 1, giving "AA".
    ''' </summary>
    Public Function ExcelColName(ByVal Col As Integer) As String

        If Col < 0 And Col > 256 Then

            MsgBox("Invalid Argument", MsgBoxStyle.Critical)

            ExcelColName = Nothing

        Else

            Dim strTemp As String

            Dim intRem As Short

            Dim intModul As Short

            If Col <= 26 Then

                strTemp = Chr(Col + 64)

            Else

                intRem = Col Mod 26

                intModul = Int(Col / 26)

                ' A remainder of 0 means the last letter is Z, so it becomes 26 and one is taken
                ' from the first letter. Example: 52 gives remainder 0 and quotient 2, so 26 and
                ' 1, which is "AZ".
                If intRem = 0 Then

                    intRem = 26

                    intModul = intModul - 1

                End If

                strTemp = Chr(intModul + 64) & Chr(intRem + 64)

            End If

            ExcelColName = strTemp

        End If

    End Function
End Class
