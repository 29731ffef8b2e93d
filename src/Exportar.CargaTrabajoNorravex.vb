' Fills in work orders in gstpr_prod_not from a user-chosen Excel workbook. The method opens Excel
' through COM and copies sheet "Hoja1" into an array, then closes Excel before touching the
' database. It then loads the orders for id_asunto_ that lack a description or activity type, or
' whose estado_ot is not 'TT'. Each order whose n_ot appears in sheet column 28 gets its
' description, activity type id and status from columns 9, 30 and 19 of that row.
Imports MySqlConnector
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Exportar

#Region "DECLARACIONES"

#End Region


    Public Sub leer_carga_trabajo_Norravex()
        Dim conex As New Conexion
        Dim dr As MySqlDataReader

        Dim app As Object = CreateObject("Excel.Application")
        Dim libro As Object = app.Workbooks.Add




        ' On cancel, the blank workbook and the Excel instance are closed before leaving, so no
        ' Excel process is left running.
        If Form_Produccion.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            libro.Close(SaveChanges:=False)
            app.Quit()
            Exit Sub
        End If

        Dim hoja As Object

        Dim ruta As String = Form_Produccion.OpenFileDialog1.FileName()
        libro = app.Workbooks.Open(ruta, True, True, , "")
        hoja = app.Worksheets("Hoja1")

        ' Finds the last filled row of column A by jumping up from row 1,000,000; row 1 is treated
        ' as a header.
        Dim filas As Integer = hoja.Range("A1000000").End(Excel.XlDirection.xlUp).Row

        Dim rangoCeldas = hoja.Range(hoja.Cells(2, 1), hoja.Cells(filas, 35))
        Dim vArray As Array
        Dim lista_busqueda_origen() As String
        ' Value is 1-based, so sheet row 2 becomes vArray(1, …); with filas = 5 it holds rows 1..4
        ' and columns 1..35.
        vArray = CType(rangoCeldas, Excel.Range).Value
        ReDim lista_busqueda_origen(filas - 1)
        ' Search index i matches array row i+1, which the lookups below rely on.
        For i = 0 To filas - 2
            lista_busqueda_origen(i) = Convert.ToString(vArray(i + 1, 28))
        Next

        libro.Close(SaveChanges:=False)
        app.Quit()

        If conex.isOpen = False Then conex.abrirConexion()

        Dim query = "SELECT
id_not,
n_ot,
MAX(orden) AS orden,
certificacion,
descripcion,
tipo_actividad
FROM gstpr_prod_not
WHERE (descripcion IS NULL OR tipo_actividad IS NULL OR estado_ot <> 'TT') AND id_asunto= " & id_asunto_ & " GROUP BY id_not"

        Dim cmd2 As New MySqlDataAdapter(query, conex.conexion)

        tabla01.Clear()
        cmd2.Fill(tabla01)

        For Each filaX In tabla01.Rows

            Dim n_ot As String = filaX("n_ot")
            Dim id_not As Integer = filaX("id_not")
            ' IndexOf returns the first match, so when an order number repeats in the sheet, only
            ' its first row is used.
            Dim indice = Array.IndexOf(lista_busqueda_origen, n_ot)

            Dim OT_buscado As String

            If indice <> -1 Then ' Se ha encontrado la OT buscada

                OT_buscado = vArray(indice + 1, 28)
                Dim Descripcion_equivalente As String = vArray(indice + 1, 9)
                Dim tipo_actividad As String = vArray(indice + 1, 30)
                Dim estado_parte As String = vArray(indice + 1, 19)

                query = "SELECT id_tipo_actividad_cliente FROM gstpr_prod_tipo_actividad_cliente WHERE tipo_Actividad_cliente = @tipo_actividad"
                Dim cmd3 As New MySqlDataAdapter(query, conex.conexion)
                cmd3.SelectCommand.Parameters.AddWithValue("@tipo_actividad", If(tipo_actividad, ""))
                dr = cmd3.SelectCommand.ExecuteReader()
                Dim id_tipo_actividad As Integer = 0
                ' If several rows match, the last id read wins; no match leaves 0.
                While dr.Read = True
                    id_tipo_actividad = dr("id_tipo_actividad_cliente")
                End While
                dr.Close()

                query = "UPDATE gstpr_prod_not SET descripcion= @descripcion, tipo_actividad= @tipo_actividad, estado_ot= @estado_ot WHERE id_not= " & id_not

                Dim cmd4 As New MySqlCommand(query, conex.conexion)
                cmd4.Parameters.AddWithValue("@descripcion", If(IsNothing(Descripcion_equivalente), CObj(DBNull.Value), CObj(Descripcion_equivalente.Replace("'", ""))))
                ' An id of 0 (no client activity type found) is stored as NULL.
                cmd4.Parameters.AddWithValue("@tipo_actividad", IIf(id_tipo_actividad = "0", DBNull.Value, CStr(id_tipo_actividad)))
                ' A status of "0" becomes NULL, and an empty cell becomes an empty string.
                cmd4.Parameters.AddWithValue("@estado_ot", IIf(estado_parte = "0", DBNull.Value, If(estado_parte, "")))
                cmd4.ExecuteNonQuery()
            End If

        Next


        conex.cerrarConexion()

        hoja = Nothing
        libro = Nothing
        app = Nothing

    End Sub

End Class
