' Fills a fixed Excel template with one day's maintenance control figures and saves the result as
' a separate workbook named after the subject and date. The single method starts a visible Excel
' instance and opens the template. It writes every argument into a fixed cell, parsing most of
' them as Decimal, makes sure the output folder exists, and saves under the new name. The Finally
' block always runs the same cleanup, whether or not the save succeeded: it closes the workbook
' without saving, quits Excel and closes the Conexion object.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports Microsoft.Office.Core
Imports System.Threading
Imports Renci.SshNet.Security.Cryptography
Partial Public Class Exportar
#Region "IMPRIMIR INFORME PARTE DE AVERÍAS"
    ''' <summary>
    ''' Every value arrives as a string. Decimal.Parse and Date.Parse use the current culture, so a
    ''' non-numeric, empty or Nothing argument throws. When that happens the Finally block still
    ''' shuts Excel down, and the exception reaches the caller.
    ''' </summary>
    Public Sub generar_InformeJR(ByVal asunto As String, ByVal fecha As String, ByVal mantenimiento As String, ByVal mod_diario As String, ByVal mod_acum As String, ByVal moi_diario As String, ByVal moi_acum As String, ByVal coste_diario As String, ByVal coste_acum As String, ByVal prol_extra As String, ByVal prol_noct As String, ByVal prol_fest As String, ByVal reten_extra As String, ByVal reten_noct As String, ByVal reten_fest As String, ByVal oferta_extra As String, ByVal oferta_noct As String, ByVal oferta_fest As String, ByVal total_prol_extra As String, ByVal total_prol_noct As String, ByVal total_prol_fest As String, ByVal total_reten_extra As String, ByVal total_reten_noct As String, ByVal total_reten_fest As String, ByVal total_oferta_extra As String, ByVal total_oferta_noct As String, ByVal total_oferta_fest As String, ByVal ot_dia As String, ByVal ot_curso As String, ByVal ot_sin As String, ByVal ot_terminadas As String, ByVal ot_total As String, ByVal ot_dia_acum As String, ByVal ot_curso_acum As String, ByVal ot_sin_acum As String, ByVal ot_terminadas_acum As String, ByVal ot_total_acum As String, ByVal gen_ot_realizadas As String, ByVal gen_prolongac As String, ByVal gen_improd As String, ByVal gen_total As String, ByVal acum_ot_realizadas As String, ByVal acum_prolongac As String, ByVal acum_improd As String, ByVal acum_total As String, ByVal impr41 As String, ByVal impr42 As String, ByVal impr43 As String, ByVal impr44 As String, ByVal impr45 As String, ByVal impr46 As String, ByVal impr47 As String, ByVal impr48 As String, ByVal impr49 As String, ByVal impr50 As String, ByVal impr51 As String, ByVal impr52 As String, ByVal impr53 As String, ByVal impr54 As String, ByVal imprmeisa As String, ByVal imprtotal As String, ByVal T_impr41 As String, ByVal T_impr42 As String, ByVal T_impr43 As String, ByVal T_impr44 As String, ByVal T_impr45 As String, ByVal T_impr46 As String, ByVal T_impr47 As String, ByVal T_impr48 As String, ByVal T_impr49 As String, ByVal T_impr50 As String, ByVal T_impr51 As String, ByVal T_impr52 As String, ByVal T_impr53 As String, ByVal T_impr54 As String, ByVal T_imprmeisa As String, ByVal T_imprtotal As String, ByVal hora_compl As String, ByVal porc_dia As String, ByVal porc_total As String, ByVal D_C_dia As String, ByVal D_C_acum As String)
        ' objCon is created before the Try so that the Finally block can always close it; nothing
        ' else in this method uses it.
        Dim objCon As New Conexion(),
            objWB As Microsoft.Office.Interop.Excel.Workbook = Nothing,
            objApp As Microsoft.Office.Interop.Excel.Application = Nothing

        ' The template is only read. Its filled copy is written elsewhere by SaveAs, and
        ' Close(False) discards any changes, so the template file on disk stays blank.
        Dim ruta As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\CONTROL DIARIO MTO.xlsx"

        ' Abrimos una instancia de Excel
        objApp = New Microsoft.Office.Interop.Excel.Application()
        Try
        objApp.Visible = True
        ' Turning alerts off lets SaveAs replace an existing report for the same subject and date
        ' without showing a prompt.
        objApp.DisplayAlerts = False

        ' If the template is missing, Open throws before objWB is assigned, and the Finally block
        ' skips the Close.
        objWB = objApp.Workbooks.Open(ruta)
        ' The calling thread is blocked for a fixed seven seconds, whether or not Excel has
        ' finished loading.
        Threading.Thread.Sleep(7000) 'TIEMPO DE ESPERA DE 7 SEGUNDOS MIENTRAS SE EJECUTA LO ANTERIOR

        Dim objHoja As Microsoft.Office.Interop.Excel.Worksheet
        ' The sheet is looked up by its name, so renaming it in the template breaks every write
        ' below.
        objHoja = objWB.Sheets("Hoja1")

        ' For example, asunto "L3" and mantenimiento "ELEC" give "L3 - ELEC" in E1.
        Dim proyecto As String = asunto & " - " & mantenimiento
        objHoja.Range("E1").Value = proyecto

        objHoja.Range("J1").Value = Date.Parse(fecha)

        ' B28 gets the date as text. Cells C28 to F29, on the same rows, receive the general
        ' totals further down.
        objHoja.Range("B28").Value = "GENERADO A FECHA " & Date.Parse(fecha)

        ' Column C holds the day's values and column D holds the accumulated ones. The completion
        ' hours value (C7) has no accumulated counterpart.
        objHoja.Range("C4").Value = Decimal.Parse(mod_diario)
        objHoja.Range("C5").Value = Decimal.Parse(moi_diario)
        objHoja.Range("C6").Value = Decimal.Parse(coste_diario)
        objHoja.Range("C7").Value = Decimal.Parse(hora_compl)

        objHoja.Range("D4").Value = Decimal.Parse(mod_acum)
        objHoja.Range("D5").Value = Decimal.Parse(moi_acum)
        objHoja.Range("D6").Value = Decimal.Parse(coste_acum)

        ' Rows 11 to 13 are prolongation, retention and offer, and columns C to E are extra, night
        ' and holiday. Rows 16 to 18 repeat this grid for the totals.
        objHoja.Range("C11").Value = Decimal.Parse(prol_extra)
        objHoja.Range("C12").Value = Decimal.Parse(reten_extra)
        objHoja.Range("C13").Value = Decimal.Parse(oferta_extra)
        objHoja.Range("D11").Value = Decimal.Parse(prol_noct)
        objHoja.Range("D12").Value = Decimal.Parse(reten_noct)
        objHoja.Range("D13").Value = Decimal.Parse(oferta_noct)
        objHoja.Range("E11").Value = Decimal.Parse(prol_fest)
        objHoja.Range("E12").Value = Decimal.Parse(reten_fest)
        objHoja.Range("E13").Value = Decimal.Parse(oferta_fest)

        objHoja.Range("C16").Value = Decimal.Parse(total_prol_extra)
        objHoja.Range("C17").Value = Decimal.Parse(total_reten_extra)
        objHoja.Range("C18").Value = Decimal.Parse(total_oferta_extra)
        objHoja.Range("D16").Value = Decimal.Parse(total_prol_noct)
        objHoja.Range("D17").Value = Decimal.Parse(total_reten_noct)
        objHoja.Range("D18").Value = Decimal.Parse(total_oferta_noct)
        objHoja.Range("E16").Value = Decimal.Parse(total_prol_fest)
        objHoja.Range("E17").Value = Decimal.Parse(total_reten_fest)
        objHoja.Range("E18").Value = Decimal.Parse(total_oferta_fest)

        ' Work-order counts use rows 21 to 25, with the day in C and the accumulated figures in D.
        objHoja.Range("C21").Value = Decimal.Parse(ot_dia)
        objHoja.Range("C22").Value = Decimal.Parse(ot_curso)
        objHoja.Range("C23").Value = Decimal.Parse(ot_sin)
        objHoja.Range("C24").Value = Decimal.Parse(ot_terminadas)
        objHoja.Range("C25").Value = Decimal.Parse(ot_total)

        objHoja.Range("D21").Value = Decimal.Parse(ot_dia_acum)
        objHoja.Range("D22").Value = Decimal.Parse(ot_curso_acum)
        objHoja.Range("D23").Value = Decimal.Parse(ot_sin_acum)
        objHoja.Range("D24").Value = Decimal.Parse(ot_terminadas_acum)
        objHoja.Range("D25").Value = Decimal.Parse(ot_total_acum)

        ' This block is transposed from the ones above. Row 28 is the day and row 29 is
        ' accumulated, with the four categories across columns C to F.
        objHoja.Range("C28").Value = Decimal.Parse(gen_ot_realizadas)
        objHoja.Range("C29").Value = Decimal.Parse(acum_ot_realizadas)
        objHoja.Range("D28").Value = Decimal.Parse(gen_prolongac)
        objHoja.Range("D29").Value = Decimal.Parse(acum_prolongac)
        objHoja.Range("E28").Value = Decimal.Parse(gen_improd)
        objHoja.Range("E29").Value = Decimal.Parse(acum_improd)
        objHoja.Range("F28").Value = Decimal.Parse(gen_total)
        objHoja.Range("F29").Value = Decimal.Parse(acum_total)

        ' Rows 5 to 18 take impr41 to impr54 in order, then row 19 takes the meisa value and row
        ' 20 the total. Column J repeats this order for the T_ arguments.
        objHoja.Range("I5").Value = Decimal.Parse(impr41)
        objHoja.Range("I6").Value = Decimal.Parse(impr42)
        objHoja.Range("I7").Value = Decimal.Parse(impr43)
        objHoja.Range("I8").Value = Decimal.Parse(impr44)
        objHoja.Range("I9").Value = Decimal.Parse(impr45)
        objHoja.Range("I10").Value = Decimal.Parse(impr46)
        objHoja.Range("I11").Value = Decimal.Parse(impr47)
        objHoja.Range("I12").Value = Decimal.Parse(impr48)
        objHoja.Range("I13").Value = Decimal.Parse(impr49)
        objHoja.Range("I14").Value = Decimal.Parse(impr50)
        objHoja.Range("I15").Value = Decimal.Parse(impr51)
        objHoja.Range("I16").Value = Decimal.Parse(impr52)
        objHoja.Range("I17").Value = Decimal.Parse(impr53)
        objHoja.Range("I18").Value = Decimal.Parse(impr54)
        objHoja.Range("I19").Value = Decimal.Parse(imprmeisa)
        objHoja.Range("I20").Value = Decimal.Parse(imprtotal)

        objHoja.Range("J5").Value = Decimal.Parse(T_impr41)
        objHoja.Range("J6").Value = Decimal.Parse(T_impr42)
        objHoja.Range("J7").Value = Decimal.Parse(T_impr43)
        objHoja.Range("J8").Value = Decimal.Parse(T_impr44)
        objHoja.Range("J9").Value = Decimal.Parse(T_impr45)
        objHoja.Range("J10").Value = Decimal.Parse(T_impr46)
        objHoja.Range("J11").Value = Decimal.Parse(T_impr47)
        objHoja.Range("J12").Value = Decimal.Parse(T_impr48)
        objHoja.Range("J13").Value = Decimal.Parse(T_impr49)
        objHoja.Range("J14").Value = Decimal.Parse(T_impr50)
        objHoja.Range("J15").Value = Decimal.Parse(T_impr51)
        objHoja.Range("J16").Value = Decimal.Parse(T_impr52)
        objHoja.Range("J17").Value = Decimal.Parse(T_impr53)
        objHoja.Range("J18").Value = Decimal.Parse(T_impr54)
        objHoja.Range("J19").Value = Decimal.Parse(T_imprmeisa)
        objHoja.Range("J20").Value = Decimal.Parse(T_imprtotal)

        ' The two percentages are written as raw strings, not parsed, so whatever text format the
        ' caller supplies reaches the cell unchanged.
        objHoja.Range("I21").Value = porc_dia
        objHoja.Range("J21").Value = porc_total
        objHoja.Range("I22").Value = Decimal.Parse(D_C_dia)
        objHoja.Range("J22").Value = Decimal.Parse(D_C_acum)
        ' The output folder is created only when it is missing, so SaveAs always has a target
        ' directory.
        If IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORME_MTO") Then
        Else
            IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORME_MTO")
        End If

        ' Slashes are replaced because they would be read as folder separators. For example,
        ' asunto "L3/E" produces "CONTROL DIARIO MTO_L3_E_" followed by the date with its slashes
        ' also changed to underscores.
        Dim informe_MTO As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORME_MTO\CONTROL DIARIO MTO_" & asunto.Replace("/", "_") & "_" & fecha.Replace("/", "_") & ".xlsx"
        objWB.SaveAs(informe_MTO)

        Finally
        ' The filled workbook has already been written by SaveAs, so closing with False only
        ' releases it. After a failure, this discards the partial edits instead of prompting.
        If objWB IsNot Nothing Then objWB.Close(False)
        ' Quitting ends the Excel instance that was started above, whether or not the export
        ' succeeded.
        objApp.Quit()
        objCon.cerrarConexion()
        End Try
    End Sub
#End Region

End Class
