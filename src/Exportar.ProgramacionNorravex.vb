' Reads a programming spreadsheet picked by the user through Excel automation, finds its columns
' by header text, and records N+1 and N+2 programming for its work orders in the production
' database. The sheet is read once into an array, and Excel is closed before any database work
' starts. After that, the array, the list of filtered order numbers and the shared tabla01 carry
' the data. Orders already in gstpr_prod_not get programming rows directly. Filtered orders
' missing there are first created in gstpr_prod_not and then programmed, with every insert placed
' between BeginTransaction and Commit.
Imports DataGridViewAutoFilter
Imports MySqlConnector

Partial Public Class Exportar


#Region "Metodos"

    ''' <summary>
    ''' Headers must sit in rows 1 or 2 and data starts at row 3. The load date the user enters
    ''' decides both which rows pass the filter and which days count as N+1 and N+2.
    ''' </summary>
    Sub leer_fecha_programcion_Norravex()
        Dim c As Conexion = New Conexion
        Dim reader01 As MySqlDataReader
        Dim sql As String

        '***********parte excel
        Dim ExcelObj As Object = CreateObject("Excel.Application")
        Try
        Dim libro = ExcelObj.Workbooks.Add

        ' Cancelling the dialog closes the blank workbook and quits Excel before the database is
        ' touched.
        If Form_Produccion.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            libro.Close(SaveChanges:=False)
            ExcelObj.Quit()
            Exit Sub
        End If
        Dim Ruta_archivo As String = Form_Produccion.OpenFileDialog1.FileName

        ' The file is opened read-only and later closed with SaveChanges False, so the sheet is
        ' only read.
        libro = ExcelObj.Workbooks.Open(Ruta_archivo, True, True, , "")
        Dim hojaActiva = libro.ActiveSheet
        ' The last row is the last non-empty cell in column A, searched upward from row 1000000.
        ' rng then spans sheet rows 3 to that row over columns 1 to 27, so data down to row 10
        ' gives 8 data rows.
        Dim ultimaFila As Integer = hojaActiva.Range("A1000000").End(Microsoft.Office.Interop.Excel.XlDirection.xlUp).Row
        Dim rng As Microsoft.Office.Interop.Excel.Range = hojaActiva.Range(hojaActiva.Cells(3, 1), hojaActiva.Cells(ultimaFila, 27))
        Dim Fecha_carga As String = InputBox("introduzca fecha de carga en formato yyyy-mm-dd", "N+1 y N+2", Format(Now(), "yyyy-MM-dd"))
        ' The parsed date is stored as yyyy-MM-dd in fecha_carga. Text that cannot be parsed throws here,
        ' before any connection is opened.
        Dim d_carga As Date = Date.Parse(Fecha_carga)
        Fecha_carga = d_carga.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)

        ' The header search area is rows 1 and 2, up to the last filled column of row 2, found by
        ' searching leftward from the sheet's last column XFD.
        Dim ult_columna As Integer = hojaActiva.Range("XFD2").End(Microsoft.Office.Interop.Excel.XlDirection.xlToLeft).column
        Dim rng2 As Microsoft.Office.Interop.Excel.Range = hojaActiva.range(hojaActiva.Cells(1, 1), hojaActiva.Cells(2, ult_columna))


        With rng2

            ' Find returns Nothing when a header is absent, so .Column throws and the outer Catch
            ' quits Excel and rethrows. Both rng2 and rng start at column 1, so these sheet column
            ' numbers index arr directly.
            Dim celda_coordinador As Integer = .Find("COORDINADOR").Column
            Dim celda_n_st As Integer = .Find("NUM. ST").Column
            Dim celda_des As Integer = .Find("DESCRIPCION").Column
            Dim celda_tag As Integer = .Find("TAG").Column
            Dim celda_fecha_inicio As Integer = .Find("FECHA INICIO PROGR.").Column
            Dim celda_tipo_actividad As Integer = .Find("T. ACT.").Column
            Dim celda_unidad As Integer = .Find("UNIDAD").Column

            ' The Value of a multi-cell range is a 1-based two-dimensional array, so arr(i + 1, c)
            ' is sheet row i + 3.
            Dim arr As Array = rng.Value

            ' An upper bound of ultimaFila - 3 gives one slot per data row: ultimaFila 10 gives
            ' indices 0 to 7 for sheet rows 3 to 10. Empty NUM. ST cells stay Nothing and are
            ' skipped in the second loop.
            Dim vector_n_st(ultimaFila - 3) As String
            Dim list_nst As New ArrayList
            For i = 0 To (ultimaFila - 3)
                vector_n_st(i) = If(arr(i + 1, celda_n_st) Is Nothing, Nothing, arr(i + 1, celda_n_st).ToString)
                ' Only rows whose start date is strictly after the load date and whose description
                ' contains "SOLVIREL" enter list_nst. Other rows are never looked up in production
                ' or created.
                If arr(i + 1, celda_fecha_inicio) > d_carga And Convert.ToString(arr(i + 1, celda_des)).Contains("SOLVIREL") Then
                    ' Each value is escaped and wrapped in single quotes so the list can be joined
                    ' straight into the SQL IN clause. The check before creating an order rebuilds
                    ' the same quoted form to test membership.
                    list_nst.Add("'" + MySqlHelper.EscapeString(Convert.ToString(arr(i + 1, celda_n_st))) + "'")
                End If
            Next
            ' Excel is closed once arr holds every value, and nothing later reads the sheet.
            libro.Close(SaveChanges:=False)
            ExcelObj.Quit()
            ' With ExcelObj set to Nothing, the outer Catch filter is false from here on, so later
            ' errors outside the inner Try propagate without touching Excel.
            ExcelObj = Nothing
            If c.isOpen = False Then
                c.abrirConexion()
            End If
            '*********Busco en produccion  ots que se necesita actualizar en tabla programacion n+1 n+2
            sql = "SELECT
id_not,
n_ot,
not_nueva,
MAX(orden) AS orden,
fecha,
fecha_fin,
certificacion
FROM gstpr_prod_not
WHERE fecha_eliminacion IS NULL AND n_ot IN (" + If(list_nst.Count = 0, "NULL", String.Join(", ", list_nst.ToArray)) + ") AND id_asunto= " & id_asunto_ & " GROUP BY id_not"


            ' An empty list becomes IN (NULL), which matches no row, so the query stays valid and
            ' no order is found. Only rows without fecha_eliminacion for the current id_asunto_
            ' count, grouped by id_not.
            Dim da As MySqlDataAdapter = New MySqlDataAdapter(sql, c.conexion)
            ' tabla01 is shared state of the class. Clearing it first keeps rows from an earlier
            ' run from matching.
            tabla01.Clear()
            da.Fill(tabla01)

            Dim lista_n_ot As New ArrayList


            ' From here, Commit is reached only after the whole loop finishes, and Rollback is
            ' called on any exception inside it.
            c.mytrans = c.conexion.BeginTransaction()

            Try
                '*******si la orden n_ot está en produccion la meto en una lista
                For Each fila As DataRow In tabla01.Rows
                    ' lista_n_ot holds the n_ot of every production row found, and it grows as new
                    ' orders are created below.
                    lista_n_ot.Add(fila("n_ot"))
                Next


                '****** cojo l ot y su fecha de programacion
                ' posicion is the sheet row of ot, so a NUM. ST on several rows reads each row's own data.
                Dim posicion As Integer = -1
                For Each ot As String In vector_n_st
                    posicion += 1
                    If Not IsNothing(ot) Then
                        Dim n_ot As String = ot
                        Dim codigo_no_st As String = arr(posicion + 1, celda_n_st)
                        ' The start date is rebuilt as yyyy-MM-dd from the cell's Year, Month and
                        ' Day so it can be compared as text with fecha_n1 and fecha_n2. This
                        ' requires the cell to hold a date.
                        Dim fecha_st As String = Format(arr(posicion + 1, celda_fecha_inicio).Year, "0000") & "-" & Format(arr(posicion + 1, celda_fecha_inicio).Month, "00") & "-" & Format(arr(posicion + 1, celda_fecha_inicio).Day, "00")
                        Dim tag_st As String = arr(posicion + 1, celda_tag)
                        Dim unidad As String = arr(posicion + 1, celda_unidad)
                        Dim cod_superv As String = arr(posicion + 1, celda_coordinador)
                        Dim nombre_not As String = tag_st & " " & arr(posicion + 1, celda_des)

                        Dim tipo_act As String = arr(posicion + 1, celda_tipo_actividad)

                        '****día N+1: el siguiente día laborable tras la fecha de carga

                        Dim dia_n1 As Date = IIf(d_carga.AddDays(1).DayOfWeek = DayOfWeek.Saturday, d_carga.AddDays(3), d_carga.AddDays(1))


                        '***día N+2: el día siguiente al N+1
                        Dim dia_n2 As Date = dia_n1.AddDays(1)
                        ' N+1 skips ahead only when the day after the load date is a Saturday. A
                        ' Friday load date gives Monday as N+1 and Tuesday as N+2, while a
                        ' Thursday load date gives Friday and Saturday.
                        Dim fecha_n1 = Format(dia_n1.Year, "0000") & "-" & Format(dia_n1.Month, "00") & "-" & Format(dia_n1.Day, "00")

                        Dim fecha_n2 = Format(dia_n2.Year, "0000") & "-" & Format(dia_n2.Month, "00") & "-" & Format(dia_n2.Day, "00")

                        ' Membership is checked by order number alone. A row whose NUM. ST is
                        ' already in lista_n_ot is therefore programmed even if its own start date
                        ' or description did not pass the SOLVIREL filter.
                        If lista_n_ot.Contains(n_ot) Then
                            ' When several grouped rows share this n_ot, only the first row
                            ' returned by Select receives the programming.
                            Dim filas As DataRow() = tabla01.Select("n_ot='" + n_ot + "'")

                            '******************busco el indice de la fila
                            Dim posicionIndice As Integer = tabla01.Rows.IndexOf(filas(0))
                            Dim id_not As Integer = tabla01.Rows(posicionIndice).Item("id_not")

                            ' Only start dates equal to N+1 or N+2 produce a programming row, with
                            ' the date placed in the matching column. Any other date inserts
                            ' nothing for an existing order.
                            If fecha_st = fecha_n1 Then
                                sql = "INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n1, unidad, empleado_crea, fecha_crea) VALUES (" & id_not & ", '" & Fecha_carga & "', '" & fecha_n1 & "', '" & MySqlHelper.EscapeString(If(unidad, "")) & "', " & _auth_id & ", now())"
                                c.manipuladorDatos(sql)
                            ElseIf fecha_st = fecha_n2 Then
                                sql = "INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n2, unidad, empleado_crea, fecha_crea) VALUES (" & id_not & ", '" & Fecha_carga & "', '" & fecha_n2 & "', '" & MySqlHelper.EscapeString(If(unidad, "")) & "', " & _auth_id & ", now())"
                                c.manipuladorDatos(sql)
                            End If

                            ''''cojo los datos que me hacen falta para crear la nueva not en produccion

                        ElseIf list_nst.Contains("'" & MySqlHelper.EscapeString(n_ot) & "'") Then
                            Dim id_supervisor As Integer
                            Dim id_contrato_cliente As String
                            Dim id_subasunto As Integer
                            Dim id_tipo_actividad_cliente As Integer

                            ' Each lookup keeps the value from the last row read. When nothing
                            ' matches, the integer ids stay at 0 and are inserted as 0.
                            sql = "SELECT id_supervisor FROM gstpr_prod_supervisores WHERE cod_supervisor = '" & MySqlHelper.EscapeString(If(cod_superv, "")) & "'"
                            reader01 = c.consulta(sql)
                            While reader01.Read
                                id_supervisor = CInt(reader01("id_supervisor"))
                            End While
                            reader01.Close()

                            sql = "SELECT id_tipo_actividad_cliente FROM gstpr_prod_tipo_actividad_cliente WHERE tipo_actividad_cliente = '" & MySqlHelper.EscapeString(If(tipo_act, "")) & "' AND id_cliente = 103"
                            reader01 = c.consulta(sql)
                            While reader01.Read
                                id_tipo_actividad_cliente = CInt(reader01("id_tipo_actividad_cliente"))
                            End While
                            reader01.Close()

                            sql = "SELECT contrato FROM gstpr_prod_contrato_cliente WHERE id_asunto = " & id_asunto_
                            reader01 = c.consulta(sql)
                            While reader01.Read
                                id_contrato_cliente = reader01("contrato")
                            End While
                            reader01.Close()

                            sql = "SELECT id_subasunto FROM subasuntos WHERE subasunto= 0 AND siglas_prev = '' AND siglas_post = '' AND id_asunto = " & id_asunto_
                            reader01 = c.consulta(sql)
                            While reader01.Read
                                id_subasunto = reader01("id_subasunto")
                            End While
                            reader01.Close()

                            sql = "INSERT INTO gstpr_prod_not (n_ot, orden, not_nueva, fecha, tag, id_asunto, contrato, id_supervisor, clasificacion_solvirel, id_subasunto, descripcion, tipo_actividad, id_tipo_not, fecha_creacion, id_empleado_creacion)
        VALUES ('" & MySqlHelper.EscapeString(codigo_no_st) & "', 1, '" & MySqlHelper.EscapeString(codigo_no_st) & "-1', '" & fecha_st & "', '" & MySqlHelper.EscapeString(If(tag_st, "")) & "', " & id_asunto_ & ", '" & MySqlHelper.EscapeString(If(id_contrato_cliente, "")) & "', " & id_supervisor & ", 15, " & id_subasunto & ", '" & MySqlHelper.EscapeString(nombre_not) & "', " & id_tipo_actividad_cliente & ", 8, Now(), " & _auth_id & ")"
                            ' The new order gets orden 1 and a not_nueva made of the sheet code
                            ' followed by -1. It also takes the row's start date and tag, with the
                            ' tag plus the description as its text.
                            c.manipuladorDatos(sql)

                            ' ultimo_id supplies the id of the order just inserted, which both the
                            ' programming row and the tabla01 entry need.
                            Dim id_not As Integer = c.ultimo_id("gstpr_prod_not")
                            ' Later rows of the same NUM. ST add their programming to this order.
                            lista_n_ot.Add(n_ot)
                            ' The values fill tabla01's first two columns, id_not and n_ot, in the
                            ' query's column order, so the Select above finds this order for later
                            ' rows.
                            tabla01.Rows.Add(id_not, n_ot)
                            '**añado la programcion n+1 o n+2
                            If fecha_st = fecha_n1 Then
                                sql = "INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n1, unidad, empleado_crea, fecha_crea) VALUES (" & id_not & ", '" & Fecha_carga & "', '" & fecha_n1 & "', '" & MySqlHelper.EscapeString(If(unidad, "")) & "', " & _auth_id & ", now())"
                                c.manipuladorDatos(sql)
                            ElseIf fecha_st = fecha_n2 Then
                                sql = "INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n2, unidad, empleado_crea, fecha_crea) VALUES (" & id_not & ", '" & Fecha_carga & "', '" & fecha_n2 & "', '" & MySqlHelper.EscapeString(If(unidad, "")) & "', " & _auth_id & ", now())"
                                c.manipuladorDatos(sql)
                            End If
                        End If
                    End If
                Next
                ' Only the references are dropped here, because Excel was already closed after
                ' reading.
                hojaActiva = Nothing
                libro = Nothing
                ExcelObj = Nothing

                c.mytrans.Commit()
                c.cerrarConexion()
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation)
                ' Errors inside the loop are shown to the user and not rethrown. The method
                ' returns normally after Rollback and closing the connection.
                c.mytrans.Rollback()
                c.cerrarConexion()
            End Try


        End With
        Catch ex As Exception When ExcelObj IsNot Nothing
            ' Alerts are turned off so Quit does not stop on a prompt, and then the original
            ' exception is rethrown unchanged.
            ExcelObj.DisplayAlerts = False
            ExcelObj.Quit()
            Throw
        End Try
    End Sub

#End Region

End Class
