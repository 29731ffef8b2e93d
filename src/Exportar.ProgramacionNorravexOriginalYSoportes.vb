' Reads a production schedule workbook that the user picks, through Excel automation, and writes
' scheduling rows for its orders into MySQL. The sheet date comes from cell A1 and the order rows
' start at row 3. Orders already stored in gstpr_prod_not get only a new
' gstpr_prod_programacion_n1_n2 row. Qualifying orders not yet stored are first inserted into
' gstpr_prod_not, using a supervisor, activity type, contract and subasunto looked up by query,
' and then scheduled. The database work runs inside one transaction on the Conexion object, and
' texto_sql escapes the free text quoted into the SQL.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Renci.SshNet
Imports MySqlConnector
Partial Public Class Exportar

    Public Sub excel_carga_soportes_standart()

    End Sub
    ''' <summary>
    ''' If the file dialog is cancelled, the empty workbook is closed and the Sub exits; the outer
    ''' Finally still quits Excel because excel_abierto is True.
    ''' </summary>
    Public Sub leer_fecha_programcion_Norravex_original()
        Dim conec As New Conexion
        Dim dr As MySqlDataReader

        ' excel_abierto records whether Quit is still owed, so that Excel is shut down exactly
        ' once, either after reading or in Finally.
        Dim objetoExcel = CreateObject("Excel.Application")
        Dim excel_abierto As Boolean = True
        Try

        ' A blank workbook is created first so the cancel branch has something to close; the
        ' opened file then replaces it.
        Dim objetoLibro = objetoExcel.Workbooks.Add

        If Form_Produccion.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            objetoLibro.Close(SaveChanges:=False)
            Exit Sub
        End If
        Dim filename As String = Form_Produccion.OpenFileDialog1.FileName

        ' The file is opened read-only and closed without saving, so the source workbook is never
        ' modified.
        objetoLibro = objetoExcel.Workbooks.Open(filename, True, True, , "")

        Dim objetoHojaActiva = objetoLibro.ActiveSheet

        ' Moving up from A1000000 finds the last non-empty cell in column A, and the data range
        ' spans columns A to AA from row 3 to that row.
        Dim ultima_fila As Integer = objetoHojaActiva.Range("A1000000").End(Excel.XlDirection.xlUp).Row
        Dim rango As Excel.Range = objetoHojaActiva.Range(objetoHojaActiva.Cells(3, 1), objetoHojaActiva.Cells(ultima_fila, 27))

        ' A1 must hold a label, a colon, then day/month/year followed by a space or the end; for
        ' example "X:05/03/2024 10:00" gives day 05, month 03 and year 2024, so fecha_carga is
        ' "2024-03-05".
        Dim dia As String = objetoHojaActiva.cells(1, 1).value.ToString.Split(":")(1).Split("/")(0)
        Dim mes As String = objetoHojaActiva.cells(1, 1).value.ToString.Split(":")(1).Split("/")(1)
        Dim anno As String = objetoHojaActiva.cells(1, 1).value.ToString.Split(":")(1).Split("/")(2).Split(" ")(0)
        Dim _Fecha As Date = anno & "-" & mes & "-" & dia
        Dim fecha_carga As String = Format(_Fecha.Year, "0000") & "-" & Format(_Fecha.Month, "00") & "-" & Format(_Fecha.Day, "00")

        ' Row 2 holds the headers, and the supervisor code column is the first header cell in it
        ' that matches COORDINADOR, so the sheet needs that header.
        Dim ultima_columna As Integer = objetoHojaActiva.Range("XFD2").End(Excel.XlDirection.xlToLeft).column
        Dim columna_supervisor As Integer = CType(objetoHojaActiva.range(objetoHojaActiva.Cells(2, 1), objetoHojaActiva.Cells(2, ultima_columna)), Excel.Range).Find(What:="COORDINADOR", SearchDirection:=Excel.XlSearchDirection.xlNext).Column

        ' Value returns a 1-based two-dimensional array, so arr2(i + 1, c) is sheet row i + 3,
        ' column c.
        Dim arr2 As Array = rango.Value

        ' With ultima_fila = 10, nots has indices 0 to 7, matching sheet rows 3 to 10.
        Dim nots(ultima_fila - 3) As String
        Dim ots_solvirel As New ArrayList

        For i As Integer = 0 To ultima_fila - 3
            nots(i) = If(arr2(i + 1, 1) Is Nothing, Nothing, arr2(i + 1, 1).ToString)

            ' Only orders dated after the sheet date whose column 5 contains SOLVIREL are kept.
            ' They are stored quoted and escaped, the same form that is checked later.
            If (arr2(i + 1, 9) > _Fecha And Convert.ToString(arr2(i + 1, 5)).Contains("SOLVIREL")) Then
                ots_solvirel.Add("'" & texto_sql(nots(i)) & "'")
            End If
        Next

        objetoLibro.Close(SaveChanges:=False)
        objetoExcel.Quit()
        excel_abierto = False

        If Not conec.isOpen Then
            conec.abrirConexion()
        End If


        ' An empty list becomes IN (NULL), which matches no row, so tabla01 ends empty and no
        ' invalid "IN ()" is sent.
        Dim sintaxis As String = "SELECT
id_not,
n_ot,
not_nueva,
MAX(orden) AS orden,
fecha,
fecha_fin,
certificacion
FROM gstpr_prod_not
WHERE fecha_eliminacion IS NULL AND n_ot IN (" & If(ots_solvirel.Count = 0, "NULL", String.Join(", ", ots_solvirel.ToArray)) & ") AND id_asunto= " & id_asunto_ & " GROUP BY id_not"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(sintaxis, conec.conexion)
        tabla01.Clear()
        da.Fill(tabla01)

        Dim ots_guardadas As New ArrayList

        ' The transaction is committed after the loop, or rolled back in the Catch after the error
        ' message is shown.
        conec.mytrans = conec.conexion.BeginTransaction()
        Try
            For Each row In tabla01.Rows
                ots_guardadas.Add(row("n_ot"))
            Next

            ' Rows whose order number is in neither ots_guardadas nor ots_solvirel are skipped,
            ' because ots_guardadas was itself filtered by the SOLVIREL list.
            For Each elemento_not In nots
                If IsNothing(elemento_not) Then
                Else
                    Dim id_supervisor As Integer = 0, id_tipo_actividad As Integer = 0, id_subasunto As Integer = 0
                    Dim contrato As String = Nothing
                    Dim nr_not As String = elemento_not
                    ' IndexOf returns the first match, so when an order number repeats in the
                    ' sheet, every copy reads the data of its first row.
                    Dim i As Integer = Array.IndexOf(nots, nr_not)
                    Dim nr_nueva As String = arr2(i + 1, 1)
                    ' Column 9 must hold a real date, because its Year, Month and Day are read
                    ' late-bound.
                    Dim fecha As String = Format(arr2(i + 1, 9).Year, "0000") & "-" & Format(arr2(i + 1, 9).Month, "00") & "-" & Format(arr2(i + 1, 9).Day, "00")
                    Dim tag_st As String = arr2(i + 1, 3)
                    Dim supervisor_x_cod As String = arr2(i + 1, columna_supervisor)
                    Dim nombre_not As String = tag_st & " " & arr2(i + 1, 5)
                    Dim tipo_act_cliente As String = arr2(i + 1, 2)

                    ' N1 is the day after the sheet date, moved to Monday when that day is a
                    ' Saturday, and N2 follows N1; a Friday sheet date of 2024-03-08 gives N1
                    ' 2024-03-11 and N2 2024-03-12.
                    Dim dia_n1 As Date = IIf(_Fecha.AddDays(1).DayOfWeek = DayOfWeek.Saturday, _Fecha.AddDays(3), _Fecha.AddDays(1))
                    Dim fecha_n1 As String = Format(dia_n1.Year, "0000") & "-" & Format(dia_n1.Month, "00") & "-" & Format(dia_n1.Day, "00")
                    Dim dia_n2 As Date = dia_n1.AddDays(1)
                    Dim fecha_n2 As String = Format(dia_n2.Year, "0000") & "-" & Format(dia_n2.Month, "00") & "-" & Format(dia_n2.Day, "00")

                    If Not conec.isOpen Then
                        conec.abrirConexion()
                    End If

                    If ots_guardadas.Contains(nr_not) Then
                        ' Quotes are doubled for the DataTable filter syntax, and the first
                        ' matching row supplies id_not.
                        Dim foundRows() = tabla01.Select("n_ot='" & nr_not.Replace("'", "''") & "'")
                        Dim pos_fila As Integer = tabla01.Rows.IndexOf(foundRows(0))
                        Dim id_not_found As Integer = CInt(tabla01.Rows(pos_fila).Item("id_not"))
                        If Not conec.isOpen Then
                            conec.abrirConexion()
                        End If
                        sintaxis = "INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n1, fecha_n2, empleado_crea, fecha_crea) VALUES (" & id_not_found & ", '" & fecha_carga & "', '" & fecha_n1 & "', '" & fecha_n2 & "', " & _auth_id & ", now())"
                        conec.manipuladorDatos(sintaxis)
                    Else
                        ' Each lookup below keeps the last row read; if no row matches, the id
                        ' stays 0.
                        If ots_solvirel.Contains("'" & texto_sql(nr_not) & "'") Then
                            '4: obtener el id_Supervisor
                            sintaxis = "SELECT id_supervisor FROM gstpr_prod_supervisores WHERE cod_supervisor = '" & texto_sql(supervisor_x_cod) & "'"
                            dr = conec.consulta(sintaxis)
                            While (dr.Read())
                                id_supervisor = dr("id_supervisor")
                            End While
                            dr.Close()
                            '5: obtener el tipo de actividad
                            sintaxis = "SELECT id_tipo_actividad_cliente FROM gstpr_prod_tipo_actividad_cliente WHERE tipo_actividad_cliente = '" & texto_sql(tipo_act_cliente) & "' AND id_cliente = 103"
                            dr = conec.consulta(sintaxis)
                            While (dr.Read())
                                id_tipo_actividad = dr("id_tipo_actividad_cliente")
                            End While
                            dr.Close()
                            '6: obtener el contrato
                            sintaxis = "SELECT contrato FROM gstpr_prod_contrato_cliente WHERE id_asunto = " & id_asunto_
                            dr = conec.consulta(sintaxis)
                            While (dr.Read())
                                contrato = dr("contrato")
                            End While
                            dr.Close()
                            '7: obtener el id_subasunto
                            sintaxis = "SELECT id_subasunto FROM subasuntos WHERE subasunto= 0 AND siglas_prev = '' AND siglas_post = '' AND id_asunto = " & id_asunto_
                            dr = conec.consulta(sintaxis)
                            While (dr.Read())
                                id_subasunto = dr("id_subasunto")
                            End While
                            dr.Close()

                            ' A new order is stored with orden 1, and its not_nueva is the order
                            ' number with "-1" appended.
                            sintaxis = "INSERT INTO gstpr_prod_not (n_ot, orden, not_nueva, fecha, tag, id_asunto, contrato, id_supervisor, clasificacion_solvirel, id_subasunto, descripcion, tipo_actividad, id_tipo_not, fecha_creacion, id_empleado_creacion)
        VALUES ('" & texto_sql(nr_nueva) & "', 1, '" & texto_sql(nr_nueva) & "-1', '" & fecha & "', '" & texto_sql(tag_st) & "', " & id_asunto_ & ", '" & texto_sql(contrato) & "', " & id_supervisor & ", 15, " & id_subasunto & ", '" & texto_sql(nombre_not) & "', " & id_tipo_actividad & ", 8, Now(), " & _auth_id & ")"
                            conec.manipuladorDatos(sintaxis)

                            ' The id of the row just inserted becomes id_not of the schedule row.
                            Dim nuevo_not As Integer = conec.ultimo_id("gstpr_prod_not")

                            If Not conec.isOpen Then
                                conec.abrirConexion()
                            End If

                            sintaxis = "INSERT INTO gstpr_prod_programacion_n1_n2 (id_not, fecha_carga, fecha_n1, fecha_n2, empleado_crea, fecha_crea) VALUES (" & nuevo_not & ", '" & fecha_carga & "', '" & fecha_n1 & "', '" & fecha_n2 & "', " & _auth_id & ", now())"
                            conec.manipuladorDatos(sintaxis)
                            ' Removing the number means later sheet rows with the same number find
                            ' it in neither list, so they create no second order or schedule row.
                            While ots_solvirel.Contains("'" & texto_sql(nr_not) & "'")
                                ots_solvirel.Remove("'" & texto_sql(nr_not) & "'")
                            End While
                        End If
                    End If
                End If
            Next

            ' The COM references are released once the workbook has been read.
            objetoHojaActiva = Nothing
            objetoLibro = Nothing
            objetoExcel = Nothing

            conec.mytrans.Commit()
            conec.cerrarConexion()
        Catch exi As Exception
            MsgBox(exi.Message, MsgBoxStyle.Exclamation)
            conec.mytrans.Rollback()
            conec.cerrarConexion()
        End Try
        Finally
            ' This runs when an error or the cancel path leaves Excel open before the Quit after
            ' reading.
            If excel_abierto Then objetoExcel.Quit()
        End Try
    End Sub

    ''' <summary>
    ''' Backslashes and single quotes are doubled for a MySQL string literal, so O'Neil\x becomes
    ''' O''Neil\\x; Nothing is returned as an empty string.
    ''' </summary>
    Private Function texto_sql(valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
