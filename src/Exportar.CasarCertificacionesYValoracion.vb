' Reconciles a certification spreadsheet with production records in MySQL, and builds a valuation
' workbook from a template. The first routine reads a user-chosen workbook's "Certificaciones"
' sheet and writes direct matches to gstpr_prod_not. It then fills Panel7 on Form_Produccion with
' a label for each sheet row whose column-1 value is not yet recorded, plus checkboxes for
' candidate records; EventoClick, which must come after those checkboxes exist, stores the pairing
' that is clicked. The valuation routine pastes the lines for NOT_Cliente.id_not_valoracion into
' the "Imputaciones" sheet of a template and saves a copy per contract. Each routine opens its own
' Conexion and closes it when done.
Imports Renci.SshNet
Imports DataGridViewAutoFilter
Imports MySqlConnector
Imports Microsoft.Office.Interop
Imports System.Threading
Imports System.IO
Partial Public Class Exportar

    Public Sub leer_Archivo_certificacion_norravex_para_casar_unicos()
        Dim c As New Conexion

        Dim excel As Object = CreateObject("Excel.Application") ' abre el excel
        excel.Workbooks.Add() ' añade un libro al excel

        ' If the dialog is cancelled, Excel is quit without prompts and nothing is read or
        ' written.
        If Form_Produccion.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            excel.DisplayAlerts = False
            excel.Quit()
            excel = Nothing
            Exit Sub
        End If

        Dim ruta_archivo = Form_Produccion.OpenFileDialog1.FileName()
        ' The third argument opens the chosen file read-only.
        excel.Workbooks.Open(ruta_archivo, True, True, , "")
        Dim hoja_trabajo As Object = excel.Worksheets("Certificaciones") ' abre la hoja del libro llamada "Certificaciones"
        ' The last row is found by scanning column A upward, and the last column by scanning the
        ' header row rightward from A1, so a blank header cell cuts the column range short.
        Dim lastRow As Integer = hoja_trabajo.Range("A1000000").End(Microsoft.Office.Interop.Excel.XlDirection.xlUp).Row() ' averigua la ultima fila
        Dim lastColum As Integer = hoja_trabajo.Range("A1").End(Microsoft.Office.Interop.Excel.XlDirection.xlToRight).Column() ' averigua la ultima columna
        ' The Value of a multi-cell range is a 1-based two-dimensional array starting at sheet row
        ' 2, so datos(y + 1, k) holds sheet row y + 2.
        Dim datos As Array = CType(hoja_trabajo.Range(hoja_trabajo.Cells(2, 1), hoja_trabajo.Cells(lastRow, lastColum)), Microsoft.Office.Interop.Excel.Range).Value
        ' Both arrays get lastRow slots but only lastRow - 1 are filled, so the last slot stays
        ' Nothing; slot y matches datos row y + 1.
        Dim MatrizCertificaciones(lastRow - 1) As String
        Dim MatrizN_OT(lastRow - 1) As String

        For y = 0 To lastRow - 2
            ' Certification numbers come from the second-to-last header column, and sheet N_OT
            ' values from column 1.
            MatrizCertificaciones(y) = Convert.ToString(datos(y + 1, lastColum - 1))
            MatrizN_OT(y) = Convert.ToString(datos(y + 1, 1))
        Next

        If c.isOpen = False Then c.abrirConexion()


        Dim q As String = "SELECT
id_not,
n_ot,
MAX(orden) AS orden,
certificacion
FROM gstpr_prod_not
WHERE orden= 1 AND fecha_eliminacion IS NULL AND certificacion IS NULL AND id_asunto= " & id_asunto_ & " GROUP BY id_not"

        Dim adaptador As New MySqlDataAdapter(q, c.conexion)
        tabla01.Clear()
        adaptador.Fill(tabla01)

        For Each fila In tabla01.Rows


            Dim n_ot As String = fila("n_ot")

            ' IndexOf returns the first match only, so when the value repeats, later rows are
            ' ignored.
            Dim index As Integer = Array.IndexOf(MatrizCertificaciones, n_ot)
            If index <> -1 Then

                Dim N_OT_hoja As String = datos(index + 1, 1)
                Dim Certificacion As String = datos(index + 1, 13)
                ' The update also needs column 13 of that row to equal n_ot, and it stores the
                ' column-1 value. Example: a row with "X9" in column 1 and "OT5" in column 13 and
                ' the matched column gives the "OT5" record certificacion "X9".
                If fila("n_ot") = Certificacion Then
                    q = "UPDATE gstpr_prod_not SET certificacion= @certificacion WHERE id_not= @id_not"
                    Dim cmd As New MySqlCommand(q, c.conexion)
                    ' A missing sheet value is written as SQL NULL.
                    cmd.Parameters.AddWithValue("@certificacion", IIf(IsNothing(N_OT_hoja), DBNull.Value, N_OT_hoja))
                    cmd.Parameters.AddWithValue("@id_not", fila("id_not"))
                    cmd.ExecuteNonQuery()
                End If
            End If

        Next

        Form_Produccion.Panel7.Visible = True
        Form_Produccion.Panel7.Location = New Point(715, 90)
        Dim con_da As New Consultas_Form_Produccion(id_asunto_, _auth_id, id_cliente_)
        ' Both lists are reloaded after the automatic updates, so records matched above no longer
        ' appear as candidates.
        TodosNotSinCertificacion = con_da.GetNot_sin_Certifcacion(id_asunto_)
        TodosN_CertificacionesAsunto = con_da.GetN_CertifcacionesAsunto(id_asunto_)
        Dim certificaciones_asunto As New ArrayList
        For Each row In TodosN_CertificacionesAsunto.Rows

            certificaciones_asunto.Add(row("Certificacion"))

        Next

        Dim ListaN_OT_sin_certificacion As New ArrayList
        For i As Integer = 0 To lastRow - 2
            ' Values are compared as strings, so a column-1 value already stored as a
            ' certification for this asunto is skipped.
            If certificaciones_asunto.Contains(Convert.ToString(datos(i + 1, 1))) = False Then
                ListaN_OT_sin_certificacion.Add(datos(i + 1, 1))
            End If
        Next


        Dim fuente As Double = 9.75
        Dim pos_vertical As Integer = 15

        Dim a = ListaN_OT_sin_certificacion.Count
        For Each N_OT In ListaN_OT_sin_certificacion
            ' The label row uses the first sheet row holding this value and shows its column-1 and
            ' column-13 values.
            Dim index As Integer = Array.IndexOf(MatrizN_OT, Convert.ToString(N_OT))
            Dim N_OT_ As String = datos(index + 1, 1)
            Dim Cert_ As String = datos(index + 1, 13)

            Dim _label As New Label
            _label.Name = N_OT_
            _label.Height = 24
            _label.Width = 200
            _label.Location = New Point(10, pos_vertical)
            _label.Visible = True
            _label.Text = N_OT_ & " " & Cert_
            _label.TextAlign = ContentAlignment.TopRight
            _label.Font = New Font(False, fuente, FontStyle.Regular, GraphicsUnit.Pixel)

            Form_Produccion.Panel7.Controls.Add(_label)

            Dim pos_horizontal As Integer = 230


            ' One checkbox is added for each uncertified record whose n_ot equals the row's
            ' column-13 value. Checkboxes sit at x = 230, 360, 490 and so on, and label rows at y
            ' = 15, 45, 75.
            For Each rowtbl In TodosNotSinCertificacion.Rows
                If rowtbl("n_ot") = Cert_ Then
                    Dim chk As New CheckBox
                    ' The name packs id_not and the sheet value around "_"; EventoClick splits on
                    ' the first "_" only, so part 1 keeps the whole of N_OT_.
                    chk.Name = rowtbl("id_not") & "_" & N_OT_
                    chk.Text = rowtbl("not_nueva")
                    chk.Location = New Point(pos_horizontal, pos_vertical)
                    AddHandler chk.Click, AddressOf EventoClick
                    Form_Produccion.Panel7.Controls.Add(chk)
                    pos_horizontal += 130

                End If
            Next


            pos_vertical += 30
        Next


        ' The opened workbook is discarded unsaved when Excel quits with alerts off.
        c.cerrarConexion()

        hoja_trabajo = Nothing
        excel.DisplayAlerts = False
        excel.Quit()
        excel = Nothing
    End Sub
    Public Sub generar_valoracion_norravex()
        Dim c As New Conexion

        Dim excel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim Plantilla As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\VALORACIONES\VALORACIONES.xls"
        ' A contract "A/7" gives the folder VALORACIONES\A_7 and the file A_7.xls, since "/"
        ' cannot appear in a path.
        Dim Path = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\VALORACIONES\" & NOT_Cliente.contrato_valoracion.Replace("/", "_") & "\" & NOT_Cliente.contrato_valoracion.Replace("/", "_") & ".xls"

        If Not Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\VALORACIONES\" & NOT_Cliente.contrato_valoracion.Replace("/", "_")) Then
            Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\VALORACIONES\" & NOT_Cliente.contrato_valoracion.Replace("/", "_"))
        End If

        excel = New Microsoft.Office.Interop.Excel.Application() ' abre el excel
        excel.Visible = True
        ' With alerts off, SaveAs replaces an existing file for the same contract without asking.
        excel.DisplayAlerts = False

        workbook = excel.Workbooks.Open(Plantilla)

        If c.isOpen = False Then c.abrirConexion()

        ' The empty columns are spacers that line the 15 selected values up with the template's
        ' columns; importe is cantidad times precio_unitario.
        Dim q As String = "SELECT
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
	v.cantidad,
	p.precio_unitario,
	( v.cantidad * p.precio_unitario ) AS importe 
FROM
	gstpr_lineas_valoracion AS v
	LEFT JOIN gstpr_prod_not AS n ON n.id_not = v.id_not
	LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario = v.id_linea_preciario 
WHERE v.fecha_eliminacion IS NULL AND v.id_not = " & NOT_Cliente.id_not_valoracion
        Dim adaptador As New MySqlDataAdapter(q, c.conexion)
        tbl10.Clear()
        adaptador.Fill(tbl10)
        If c.isOpen = False Then c.abrirConexion()
        ' The first bound of Rows.Count gives one spare empty row, which falls outside the target
        ' range.
        Dim recordArray(tbl10.Rows.Count, tbl10.Columns.Count - 1) As Object
        For I As Integer = 0 To tbl10.Columns.Count - 1
            For J As Integer = 0 To tbl10.Rows.Count - 1
                recordArray(J, I) = tbl10.Rows(J).ItemArray(I)
            Next
        Next

        System.Threading.Thread.Sleep(7000)
        Dim col As String = String.Empty
        ' With 15 columns this asks for column 18, so the block starting at D (column 4) spans 15
        ' columns. With 3 lines the range ends at row 17.
        col = ExcelColName(tbl10.Columns.Count + 3)
        Dim rango_celdas As String = String.Format("D15:{0}{1}", col, tbl10.Rows.Count + 14)
        Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = workbook.Sheets("Imputaciones")
        worksheet.Range(rango_celdas).Value2 = recordArray

        ' Header fields go to fixed template cells outside the pasted block, apart from S15.
        worksheet.Range("S10").Value = NOT_Cliente.fecha_valoracion
        worksheet.Range("O9").Value = NOT_Cliente.id_not_valoracion
        worksheet.Range("D10").Value = NOT_Cliente.contrato_valoracion
        worksheet.Range("O8").Value = NOT_Cliente.tag_valor_norravex
        worksheet.Range("F9").Value = NOT_Cliente.descripcion_valor_norravex
        worksheet.Range("S15").Value = NOT_Cliente.total_horas

        workbook.SaveAs(Path)
        workbook.Close()
        excel.DisplayAlerts = True
        excel.Quit()
        c.cerrarConexion()
    End Sub
    ''' <summary>
    ''' The handler runs on every click, whether the box ends checked or unchecked, and always
    ''' writes the same value.
    ''' </summary>
    Public Sub EventoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) ' evento de boton click
        Dim c As New Conexion

        Dim x = CType(sender, CheckBox)

        Dim Cert_ As String = x.Name.Split(New Char() {"_"c}, 2)(1)
        ' The text before the first "_" is the record id, converted to Integer implicitly.
        Dim id_not As Integer = x.Name.Split("_")(0)
        If c.isOpen = False Then c.abrirConexion()

        Dim q As String = "UPDATE gstpr_prod_not SET certificacion= @certificacion WHERE id_not= @id_not"
        Dim cmd As New MySqlCommand(q, c.conexion)
        cmd.Parameters.AddWithValue("@certificacion", Cert_)
        cmd.Parameters.AddWithValue("@id_not", id_not)
        cmd.ExecuteNonQuery()

        c.cerrarConexion()

    End Sub

End Class
