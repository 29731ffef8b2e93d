' Saves the Excel workbook that the class holds open into a folder tree by contract, month and
' date, and reads a chosen certification workbook to update matching database rows.
' guardar_parte_norravex_nuevo needs xlsWB1 and xlsApp1 to be open before it runs. It saves and
' closes them, then passes the saved path and ot_parte_presencia to PartesPresenciaNorravex.
' leer_Archivo_certificacion_norravex loads the "Certificaciones" sheet into an array, queries
' rows for id_asunto_ that have a certification but no acta, and writes state and acta back for
' each match.
Imports System.IO
Imports MySqlConnector
Imports Renci.SshNet
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel

Imports System.Data.OleDb

Partial Public Class Exportar

    Private Sub guardar_parte_norravex_nuevo()

        If Not Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX") Then
            Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX")
        End If

        ' Slashes in the contract are replaced with underscores so that the contract stays one
        ' folder name and is not split into nested folders.
        If Not Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_")) Then
            Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_"))
        End If

        Dim mesCarpeta As String
        ' The date is split on "-", with the second field read as the month number and the first
        ' as the year. A month field of "03" gives the culture's name for month 3, then "-" and
        ' the year.
        mesCarpeta = MonthName(CInt(Split(Form_Produccion.fecha_parterepsol, "-")(1))) & "-" & Split(Form_Produccion.fecha_parterepsol, "-")(0)

        If Not Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_") & "\" & mesCarpeta) Then
            Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_") & "\" & mesCarpeta)
        End If

        If Not Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_") & "\" & mesCarpeta & "\" & Form_Produccion.fecha_parterepsol) Then
            Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_") & "\" & mesCarpeta & "\" & Form_Produccion.fecha_parterepsol)
        End If

        Dim nombreArchivo As String
        ' The parts are joined with hyphens, except that nombre_parte_B is appended directly to
        ' parte_supervisor.
        nombreArchivo = Form_Produccion.contrato_parterepsol.Replace("/", "_") & "-" & supervisor & "-" & empresa & "-" & Form_Produccion.fecha_parterepsol & "-" & parte_supervisor & nombre_parte_B

        Dim ruta As String
        ruta = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\PARTES NORRAVEX\" & Form_Produccion.contrato_parterepsol.Replace("/", "_") & "\" & mesCarpeta & "\" & Form_Produccion.fecha_parterepsol & "\" & nombreArchivo & ".xls"
        ' The save must come before Close and Quit, because the workbook cannot be used after
        ' Excel quits.
        xlsWB1.SaveAs(ruta)
        xlsWB1.Close()
        xlsApp1.Quit()

        Dim partes_presencia As PartesPresenciaNorravex = New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente_)
        partes_presencia.añadir_datos_parte(ruta, Form_Produccion.fecha_parterepsol, id_supervisor, id_contrato, empresa, ot_parte_presencia)
        ' The OT list is cleared only after it has been handed over, so the next report starts
        ' empty.
        ot_parte_presencia.Clear()

    End Sub

    Public Sub leer_Archivo_certificacion_norravex()

        Dim _conexion As Conexion = New Conexion
        Dim xlsApp = CreateObject("Excel.Application")
        Dim xlsWB As Object = Nothing
        Dim xlsWS1 As Object = Nothing
        Dim datos As Array = Nothing
        Dim arr_cert() As String = Nothing
        Try

        xlsWB = xlsApp.Workbooks.Add

        ' If the dialog is cancelled, the method exits here. The Finally block still closes the
        ' workbook and quits Excel.
        If Form_Produccion.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Dim ruta As String = Form_Produccion.OpenFileDialog1.FileName()

        ' Open the Workbook:
        xlsWB = xlsApp.Workbooks.Open(ruta, True, True, , "") 'True en readOnly
        xlsWS1 = xlsApp.Worksheets("Certificaciones")

        ' Moving up from row 1,000,000 in column A finds the last filled row.
        Dim lastRow As Integer = xlsWS1.Range("A1000000").End(Excel.XlDirection.xlUp).Row

        'leemos en un array lo que hay en la hojas excel desde la fila 2
        Dim rgoCert As Excel.Range = xlsWS1.Range(xlsWS1.Cells(2, 1), xlsWS1.Cells(lastRow, 14))
        ' Range.Value gives a 1-based two-dimensional array, so datos(k+1, 1) holds sheet row k+2.
        ' With lastRow = 5, sheet rows 2 to 5 fill arr_cert(0) to arr_cert(3).
        datos = CType(rgoCert.Value, Array)
        ReDim arr_cert(lastRow - 1)
        For k = 0 To lastRow - 2
            arr_cert(k) = Convert.ToString(datos(k + 1, 1))
        Next

        Finally
        ' Close the Workbook and quit Excel:
        If xlsWB IsNot Nothing Then xlsWB.Close(SaveChanges:=False)
        xlsApp.Quit()
        End Try

        Dim consulta As String
        If _conexion.isOpen = False Then
            _conexion.abrirConexion()
        End If

        consulta = "SELECT
id_not,
n_ot,
DATE_FORMAT(fecha,'%d/%m/%Y') AS fecha,
DATE_FORMAT(fecha_fin,'%d/%m/%Y') AS fecha_fin,
certificacion,
estado_norravex,
acta
FROM gstpr_prod_not
WHERE id_asunto= " & id_asunto_ & " AND acta IS NULL AND certificacion IS NOT NULL"

        Try
        Dim MySqlDataAdapter1 = New MySqlDataAdapter(consulta, _conexion.conexion)
        tabla01.Clear()
        MySqlDataAdapter1.Fill(tabla01)

        For Each fila In tabla01.Rows
            Dim cert As String = fila("certificacion")
            ' Only the text before the first "-" of the stored certification is compared, and it
            ' must equal a column A value exactly. Index ind points back to datos row ind+1.
            Dim ind As Integer = Array.IndexOf(arr_cert, Split(cert, "-")(0))
            If ind <> -1 Then

                ' Column 13 holds the OT, columns 2 and 3 the dates, column 1 the reference,
                ' column 8 the state and column 12 the acta. Only the state and the acta reach the
                ' update.
                Dim ot As String = datos(ind + 1, 13)
                Dim fecha_inicio As String = datos(ind + 1, 2)
                Dim fecha_fin As String = datos(ind + 1, 3)
                Dim referenciado As String = datos(ind + 1, 1)
                Dim estado_norravex As String = datos(ind + 1, 8)
                Dim acta As String = IIf(Convert.ToString(datos(ind + 1, 12)) = "", "0", datos(ind + 1, 12))

                ' The row is matched on the full certification value, so every row sharing that
                ' value is updated.
                consulta = "UPDATE gstpr_prod_not SET estado_norravex= @estado_norravex, acta= @acta WHERE certificacion = @certificacion"

                Using comando As New MySqlCommand(consulta, _conexion.conexion)
                    comando.Parameters.AddWithValue("@estado_norravex", IIf(IsNothing(estado_norravex), DBNull.Value, estado_norravex))
                    comando.Parameters.AddWithValue("@acta", IIf(acta = "0", DBNull.Value, acta))
                    comando.Parameters.AddWithValue("@certificacion", cert)
                    comando.ExecuteNonQuery()
                End Using

            End If

        Next

        Finally
        ' The connection is closed even when the query or an update fails.
        _conexion.cerrarConexion()
        End Try

        ' Release object references.
        xlsWS1 = Nothing
        xlsWB = Nothing
        xlsApp = Nothing


    End Sub

End Class
