' Builds a daily and cumulative summary for the current asunto when Button35 is clicked. It runs a
' set of queries through Consultas_Resumen_Asunto for the date chosen in DateTimePicker19 and
' writes each figure into a fixed text box. From those figures it works out costs, executed
' amounts per hour and improductive percentages. The text boxes also serve as working storage:
' later steps parse back the formatted text of earlier boxes, so each intermediate value is
' rounded by the current culture's "N" format before it is reused. When CheckBox6 is ticked, the
' filled boxes are passed to Exportar.generar_InformeJR and the box is then cleared.
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DataGridViewAutoFilter
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Net.Mail

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query runs before any check, and the improductive boxes are cleared only after the
    ''' production check passes. TextBox193 must hold a number that Decimal.Parse accepts, because
    ''' it is parsed for the hour costs and for factor_JR. The OT and prolongation boxes are never
    ''' reset here, so when their tables come back empty they keep whatever they already held.
    ''' </summary>
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        ' Dates reach the queries as yyyy-MM-dd text. Only the start date is passed as an
        ' argument; the end date travels on the query object.
        Dim S_inicio As String = DateTimePicker19.Value.ToString("yyyy-MM-dd")

        Dim consultas As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)
        ' F_fin is set before any Get call, so every query below sees the same end date.
        consultas.F_fin = DateTimePicker20.Value.ToString("yyyy-MM-dd")

        ' The period flag is stored on the query object as 1 or 0 before any query runs, and the
        ' two branches cover every state of the box.
        If CheckBox7.Checked Then
            consultas.periodo_informeJR = 1
        ElseIf Not CheckBox7.Checked Then
            consultas.periodo_informeJR = 0
        End If

        Dim DTanalisisImproductivos_JR As New DataTable
        Dim DTanalisisTotalImproductivos_JR As New DataTable
        Dim DTanalisisHoras_JR As New DataTable
        Dim DT_OTAcum_Tot_JR As New DataTable
        Dim DT_OTAcum_JR As New DataTable
        Dim DT_Prolongaciones_JR As New DataTable
        Dim DT_ProlonAcum_JR As New DataTable
        Dim decEjecutadoDia_JR As Decimal
        Dim decEjecutadoTotal_JR As Decimal
        Dim sTitulo As String
        Dim fila As DataRow

        'RESUMEN ASUNTO DIA ANTERIOR
        DTanalisisImproductivos_JR = consultas.GetResumenImproductivos_JR(S_inicio)
        DTanalisisTotalImproductivos_JR = consultas.GetTotalImproductivos_JR(S_inicio)
        DTanalisisHoras_JR = consultas.GetResumenHoras_JR(S_inicio, id_asunto_)
        DT_OTAcum_Tot_JR = consultas.GetResumenOTs_JR(S_inicio)
        DT_OTAcum_JR = consultas.GetResumenTotalOTs_JR(S_inicio)
        DT_Prolongaciones_JR = consultas.GetProlongaciones_JR(S_inicio, id_asunto_)
        DT_ProlonAcum_JR = consultas.GetProlongacionesAcumulado_JR(S_inicio, id_asunto_)
        decEjecutadoDia_JR = consultas.GetEjecutadoDia_JR(S_inicio)
        decEjecutadoTotal_JR = consultas.GetEjecutadoTotal_JR(S_inicio)
        ' The title is used only by the export at the end.
        sTitulo = consultas.GettituloInformeJR
        ' Accumulates the improductive hours of every row, including codes that have no box of
        ' their own.
        Dim hor_tot_JR As Decimal
        hor_tot_JR = 0

        ' Only the first row is checked, and the table must have at least one row. Exiting here
        ' skips the resets below, so the boxes keep the previous run's figures. This also keeps
        ' the day divisor used for ejecutado_hora_JR from being zero.
        If Decimal.Parse(DTanalisisHoras_JR.Rows(0)("M_OD")) + Decimal.Parse(DTanalisisHoras_JR.Rows(0)("M_OI")) = 0 Then
            MsgBox("No hay producción introducida para el día indicado")
            Exit Sub
        End If

        ' Cleared after the check so that a code missing from today's rows shows blank rather than
        ' an old value. Blanks are turned into "0" when exporting.
        TextBox118.ResetText()
        TextBox119.ResetText()
        TextBox120.ResetText()
        TextBox124.ResetText()
        TextBox125.ResetText()
        TextBox126.ResetText()
        TextBox127.ResetText()
        TextBox128.ResetText()
        TextBox129.ResetText()
        TextBox133.ResetText()
        TextBox134.ResetText()
        TextBox135.ResetText()
        TextBox136.ResetText()
        TextBox137.ResetText()
        TextBox185.ResetText()
        TextBox186.ResetText()

        ' Codes 1 to 12, 14 and 46 each own one box, and a repeated code leaves only its last row.
        ' Codes 13 and 15 share TextBox136 and are added together, with an empty box read as 0;
        ' for example, rows 13 → 1.5 and 15 → 2 give 3.50. Any other code still counts toward
        ' hor_tot_JR, so TextBox186 can exceed the sum of the boxes shown.
        For Each fila In DTanalisisImproductivos_JR.Rows
            If fila("id_cod_improductivo") = 1 Then
                TextBox118.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 2 Then
                TextBox119.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 3 Then
                TextBox120.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 4 Then
                TextBox124.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 5 Then
                TextBox125.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 6 Then
                TextBox126.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 7 Then
                TextBox127.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 8 Then
                TextBox128.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 9 Then
                TextBox129.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 10 Then
                TextBox133.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 11 Then
                TextBox134.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 12 Then
                TextBox135.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 13 Or fila("id_cod_improductivo") = 15 Then
                TextBox136.Text = Format(Decimal.Parse(IIf(TextBox136.Text = "", 0, TextBox136.Text)) + Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 14 Then
                TextBox137.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 46 Then
                TextBox185.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            End If
            ' Adds the raw column value rather than the rounded box text, so the total is rounded
            ' only once, when it is shown.
            hor_tot_JR = hor_tot_JR + fila("hr_Improd_dia")
        Next
        TextBox186.Text = Format(hor_tot_JR, "N")
        Dim hor_tot_JR_Acum As Decimal
        hor_tot_JR_Acum = 0
        TextBox232.ResetText()
        TextBox230.ResetText()
        TextBox228.ResetText()
        TextBox231.ResetText()
        TextBox229.ResetText()
        TextBox227.ResetText()
        TextBox226.ResetText()
        TextBox225.ResetText()
        TextBox224.ResetText()
        TextBox223.ResetText()
        TextBox222.ResetText()
        TextBox221.ResetText()
        TextBox220.ResetText()
        TextBox219.ResetText()
        TextBox218.ResetText()
        TextBox216.ResetText()

        ' Mirrors the daily loop for the cumulative table: codes 13 and 15 are summed into
        ' TextBox220, and unmapped codes count only in hor_tot_JR_Acum, which ends in TextBox216.
        For Each fila In DTanalisisTotalImproductivos_JR.Rows
            If fila("id_cod_improductivo") = 1 Then
                TextBox232.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 2 Then
                TextBox230.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 3 Then
                TextBox228.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 4 Then
                TextBox231.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 5 Then
                TextBox229.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 6 Then
                TextBox227.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 7 Then
                TextBox226.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 8 Then
                TextBox225.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 9 Then
                TextBox224.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 10 Then
                TextBox223.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 11 Then
                TextBox222.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 12 Then
                TextBox221.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 13 Or fila("id_cod_improductivo") = 15 Then
                TextBox220.Text = Format(Decimal.Parse(IIf(TextBox220.Text = "", 0, TextBox220.Text)) + Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 14 Then
                TextBox219.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            ElseIf fila("id_cod_improductivo") = 46 Then
                TextBox218.Text = Format(Decimal.Parse(fila("hr_Improd_dia")), "N")
            End If
            hor_tot_JR_Acum = hor_tot_JR_Acum + fila("hr_Improd_dia")
        Next
        TextBox216.Text = Format(hor_tot_JR_Acum, "N")

        ' Each row overwrites the same boxes, so only the last row's daily and accumulated direct,
        ' indirect and Desc_Comp figures remain.
        For Each fila In DTanalisisHoras_JR.Rows
            TextBox187.Text = Format(Decimal.Parse(fila("M_OD")), "N")
            TextBox188.Text = Format(Decimal.Parse(fila("M_OI")), "N")
            TextBox189.Text = Format(Decimal.Parse(fila("M_OD_acum")), "N")
            TextBox190.Text = Format(Decimal.Parse(fila("M_OI_acum")), "N")

            TextBox265.Text = Format(Decimal.Parse(fila("Desc_Comp_dia")), "N")
            TextBox264.Text = Format(Decimal.Parse(fila("Desc_Comp_acum")), "N")

        Next
        ' Hour cost is direct plus indirect hours times the TextBox193 multiplier; for example, 8
        ' + 2 hours with a multiplier of 25 gives 250.00. TextBox192 does the same with the
        ' accumulated hours.
        TextBox191.Text = Format(Decimal.Parse((Decimal.Parse(TextBox187.Text) + Decimal.Parse(TextBox188.Text)) * Decimal.Parse(TextBox193.Text)), "N")
        TextBox192.Text = Format(Decimal.Parse((Decimal.Parse(TextBox189.Text) + Decimal.Parse(TextBox190.Text)) * Decimal.Parse(TextBox193.Text)), "N")

        ' Only the last row survives. TextBox198 is the sum of the four OT counts from
        ' GetResumenOTs_JR, and the next loop does the same for GetResumenTotalOTs_JR into
        ' TextBox234.
        For Each fila In DT_OTAcum_Tot_JR.Rows
            TextBox194.Text = Format(Decimal.Parse(fila("Ejec_Term")), "N")
            TextBox195.Text = Format(Decimal.Parse(fila("En_Curso")), "N")
            TextBox196.Text = Format(Decimal.Parse(fila("Sin_Com")), "N")
            TextBox197.Text = Format(Decimal.Parse(fila("Term")), "N")
        Next
        TextBox198.Text = Format(Decimal.Parse(Decimal.Parse(TextBox194.Text) + Decimal.Parse(TextBox195.Text) + Decimal.Parse(TextBox196.Text) + Decimal.Parse(TextBox197.Text)), "N")

        For Each fila In DT_OTAcum_JR.Rows
            TextBox238.Text = Format(Decimal.Parse(fila("Ejec_Term")), "N")
            TextBox237.Text = Format(Decimal.Parse(fila("En_Curso")), "N")
            TextBox236.Text = Format(Decimal.Parse(fila("Sin_Com")), "N")
            TextBox235.Text = Format(Decimal.Parse(fila("Term")), "N")
        Next
        TextBox234.Text = Format(Decimal.Parse(Decimal.Parse(TextBox238.Text) + Decimal.Parse(TextBox237.Text) + Decimal.Parse(TextBox236.Text) + Decimal.Parse(TextBox235.Text)), "N")
        Dim suma_prolongaciones_dia_JR As Decimal
        suma_prolongaciones_dia_JR = 0

        ' Null hour columns count as zero, and TextBox209, TextBox212 and TextBox215 are fixed at
        ' 0 so the sum and the export still get a number. suma_prolongaciones_dia_JR is
        ' reassigned, not added to, so it holds the nine-box sum of the last row, or 0 when there
        ' are no rows.
        For Each fila In DT_Prolongaciones_JR.Rows
            TextBox207.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HE")), 0, fila("HE"))), "N")
            TextBox210.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HN_nocturnas")), 0, fila("HN_nocturnas"))), "N")
            TextBox208.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HERT")), 0, fila("HERT"))), "N")
            TextBox211.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HRT_nocturnas")), 0, fila("HRT_nocturnas"))), "N")
            TextBox209.Text = Format(Decimal.Parse("0"), "N")
            TextBox212.Text = Format(Decimal.Parse("0"), "N")
            TextBox213.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HE_festivas")), 0, fila("HE_festivas"))), "N")
            TextBox214.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HERT_festivas")), 0, fila("HERT_festivas"))), "N")
            TextBox215.Text = Format(Decimal.Parse("0"), "N")
            ' The formatted text is converted back to Decimal on assignment, so the sum carries
            ' the "N" rounding.
            suma_prolongaciones_dia_JR = Format(Decimal.Parse(Decimal.Parse(TextBox207.Text) + Decimal.Parse(TextBox210.Text) + Decimal.Parse(TextBox208.Text) + Decimal.Parse(TextBox211.Text) + Decimal.Parse(TextBox209.Text) + Decimal.Parse(TextBox212.Text) + Decimal.Parse(TextBox213.Text) + Decimal.Parse(TextBox214.Text) + Decimal.Parse(TextBox215.Text)), "N")
        Next
        Dim factor_JR As Decimal
        Dim ejecutado_hora_JR As Decimal

        factor_JR = Decimal.Parse(TextBox193.Text)

        ' Gives the executed amount per worked hour for the day. The divisor, direct plus indirect
        ' hours, is rounded before dividing, and the result is rounded again; for example, 1,000
        ' executed over 8 + 2 hours gives 100.00.
        ejecutado_hora_JR = Format(Decimal.Parse(Decimal.Parse(decEjecutadoDia_JR) / (Format(Decimal.Parse(Decimal.Parse(TextBox187.Text) + Decimal.Parse(TextBox188.Text)), "N"))), "N")
        ' Splits the day's executed amount into the part attributed to prolongation hours
        ' (TextBox200) and the rest (TextBox199). With 100.00 per hour and 3 prolongation hours,
        ' TextBox200 is 300.00 and TextBox199 is 700.00, so TextBox202 adds back up to 1,000.00.
        TextBox199.Text = Format(Decimal.Parse(Decimal.Parse(decEjecutadoDia_JR) - (Decimal.Parse(Decimal.Parse(ejecutado_hora_JR) * Decimal.Parse(suma_prolongaciones_dia_JR)))), "N")

        TextBox200.Text = Format(Decimal.Parse(ejecutado_hora_JR * suma_prolongaciones_dia_JR), "N")

        ' Cost of improductive hours is the daily total in TextBox186 times the multiplier; for
        ' example, 2 hours × 25 gives 50.00.
        TextBox201.Text = Format(Decimal.Parse(Decimal.Parse(TextBox186.Text) * factor_JR), "N")

        TextBox202.Text = Format(Decimal.Parse(Decimal.Parse(TextBox199.Text) + Decimal.Parse(TextBox200.Text)), "N")
        Dim sumatotal_desc_comp_acum_JR As Decimal
        sumatotal_desc_comp_acum_JR = 0

        ' Fills the accumulated prolongation boxes the same way as the daily ones. The value
        ' carried forward is the sum of the six hour columns read straight from the row, with
        ' nulls as zero, so after the loop it holds the last row's sum, or 0 when the table is
        ' empty.
        For Each fila In DT_ProlonAcum_JR.Rows

            TextBox250.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HE")), 0, fila("HE"))), "N")
            TextBox252.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HN_nocturnas")), 0, fila("HN_nocturnas"))), "N")
            TextBox247.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HERT")), 0, fila("HERT"))), "N")
            TextBox249.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HRT_nocturnas")), 0, fila("HRT_nocturnas"))), "N")
            TextBox243.Text = Format(Decimal.Parse("0"), "N")
            TextBox244.Text = Format(Decimal.Parse("0"), "N")
            TextBox253.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HE_festivas")), 0, fila("HE_festivas"))), "N")
            TextBox251.Text = Format(Decimal.Parse(IIf(IsDBNull(fila("HERT_festivas")), 0, fila("HERT_festivas"))), "N")
            TextBox245.Text = Format(Decimal.Parse("0"), "N")

            sumatotal_desc_comp_acum_JR = Format(Decimal.Parse(Decimal.Parse(TextBox250.Text) + Decimal.Parse(TextBox252.Text) + Decimal.Parse(TextBox247.Text) + Decimal.Parse(TextBox249.Text) + Decimal.Parse(TextBox243.Text) + Decimal.Parse(TextBox244.Text) + Decimal.Parse(TextBox253.Text) + Decimal.Parse(TextBox251.Text) + Decimal.Parse(TextBox245.Text)), "N")
            sumatotal_desc_comp_acum_JR = Format(Decimal.Parse(IIf(IsDBNull(fila("HE")), 0, fila("HE")) + IIf(IsDBNull(fila("HN_nocturnas")), 0, fila("HN_nocturnas")) + IIf(IsDBNull(fila("HE_festivas")), 0, fila("HE_festivas")) + IIf(IsDBNull(fila("HERT")), 0, fila("HERT")) + IIf(IsDBNull(fila("HRT_nocturnas")), 0, fila("HRT_nocturnas")) + IIf(IsDBNull(fila("HERT_festivas")), 0, fila("HERT_festivas"))), "N")
        Next
        Dim ejecutado_hora_acum_JR As Decimal

        ' This is the cumulative counterpart of ejecutado_hora_JR: the total executed amount divided
        ' by the accumulated direct plus indirect hours.
        ejecutado_hora_acum_JR = Format(Decimal.Parse(Decimal.Parse(decEjecutadoTotal_JR) / (Format(Decimal.Parse(Decimal.Parse(TextBox189.Text) + Decimal.Parse(TextBox190.Text)), "N"))), "N")
        ' Makes the same split as for the day, using the total executed amount and the accumulated
        ' prolongation hours, so TextBox203 plus TextBox204 gives back decEjecutadoTotal_JR apart
        ' from display rounding.
        TextBox203.Text = Format(Decimal.Parse(Decimal.Parse(decEjecutadoTotal_JR) - (Decimal.Parse(Decimal.Parse(ejecutado_hora_acum_JR) * Decimal.Parse(sumatotal_desc_comp_acum_JR)))), "N")

        TextBox204.Text = Format(Decimal.Parse(ejecutado_hora_acum_JR * sumatotal_desc_comp_acum_JR), "N")

        ' Uses the unrounded running total, whereas the daily cost in TextBox201 was taken from
        ' the rounded box text.
        TextBox205.Text = Format(Decimal.Parse(Decimal.Parse(hor_tot_JR_Acum) * factor_JR), "N")

        TextBox206.Text = Format(Decimal.Parse(Decimal.Parse(TextBox203.Text) + Decimal.Parse(TextBox204.Text)), "N")
        ' Gives improductive hours as a percentage of direct hours (M_OD) only, not of direct plus
        ' indirect hours. A zero divisor gives 0.00 % instead of failing, and 2 improductive hours
        ' against 8 direct hours give 25.00 %. TextBox256 repeats this with the accumulated
        ' figures.
        TextBox257.Text = Format(If(Decimal.Parse(TextBox187.Text) = 0, 0D, Decimal.Parse(Decimal.Parse(TextBox186.Text) * 100 / Decimal.Parse(TextBox187.Text))), "N") + " %"
        TextBox256.Text = Format(If(Decimal.Parse(TextBox189.Text) = 0, 0D, Decimal.Parse(Decimal.Parse(TextBox216.Text) * 100 / Decimal.Parse(TextBox189.Text))), "N") + " %"

        If CheckBox6.Checked = True Then
            'genera informe en Excel
            Dim informe As New Exportar(id_asunto_, _auth_id, id_cliente)
            ' The arguments are positional, so their order has to match what generar_InformeJR
            ' takes. Improductive boxes left blank because their code had no row are sent as "0",
            ' and the percentage boxes are sent with their " %" suffix.
            informe.generar_InformeJR(asunto_, S_inicio, sTitulo, TextBox187.Text, TextBox189.Text, TextBox188.Text, TextBox190.Text, TextBox191.Text, TextBox192.Text, TextBox207.Text, TextBox210.Text, TextBox213.Text, TextBox208.Text, TextBox211.Text, TextBox214.Text, TextBox209.Text, TextBox212.Text, TextBox215.Text, TextBox250.Text, TextBox252.Text, TextBox253.Text, TextBox247.Text, TextBox249.Text, TextBox251.Text, TextBox243.Text, TextBox244.Text, TextBox245.Text, TextBox194.Text, TextBox195.Text, TextBox196.Text, TextBox197.Text, TextBox198.Text, TextBox238.Text, TextBox237.Text, TextBox236.Text, TextBox235.Text, TextBox234.Text, TextBox199.Text, TextBox200.Text, TextBox201.Text, TextBox202.Text, TextBox203.Text, TextBox204.Text, TextBox205.Text, TextBox206.Text, IIf(TextBox118.Text = "", "0", TextBox118.Text), IIf(TextBox119.Text = "", "0", TextBox119.Text), IIf(TextBox120.Text = "", "0", TextBox120.Text),
IIf(TextBox124.Text = "", "0", TextBox124.Text), IIf(TextBox125.Text = "", "0", TextBox125.Text), IIf(TextBox126.Text = "", "0", TextBox126.Text), IIf(TextBox127.Text = "", "0", TextBox127.Text), IIf(TextBox128.Text = "", "0", TextBox128.Text), IIf(TextBox129.Text = "", "0", TextBox129.Text), IIf(TextBox133.Text = "", "0", TextBox133.Text),
IIf(TextBox134.Text = "", "0", TextBox134.Text), IIf(TextBox135.Text = "", "0", TextBox135.Text), IIf(TextBox136.Text = "", "0", TextBox136.Text), IIf(TextBox137.Text = "", "0", TextBox137.Text), IIf(TextBox185.Text = "", "0", TextBox185.Text), IIf(TextBox186.Text = "", "0", TextBox186.Text), IIf(TextBox232.Text = "", "0", TextBox232.Text),
 IIf(TextBox230.Text = "", "0", TextBox230.Text), IIf(TextBox228.Text = "", "0", TextBox228.Text), IIf(TextBox231.Text = "", "0", TextBox231.Text), IIf(TextBox229.Text = "", "0", TextBox229.Text), IIf(TextBox227.Text = "", "0", TextBox227.Text),
IIf(TextBox226.Text = "", "0", TextBox226.Text), IIf(TextBox225.Text = "", "0", TextBox225.Text), IIf(TextBox224.Text = "", "0", TextBox224.Text), IIf(TextBox223.Text = "", "0", TextBox223.Text), IIf(TextBox222.Text = "", "0", TextBox222.Text), IIf(TextBox221.Text = "", "0", TextBox221.Text), IIf(TextBox220.Text = "", "0", TextBox220.Text), IIf(TextBox219.Text = "", "0", TextBox219.Text), IIf(TextBox218.Text = "", "0", TextBox218.Text),
IIf(TextBox216.Text = "", "0", TextBox216.Text), TextBox193.Text, TextBox257.Text, TextBox256.Text, TextBox265.Text, TextBox264.Text)

            ' Unticking the box means the next click only refreshes the screen unless the export
            ' is requested again.
            CheckBox6.Checked = False
        End If

    End Sub
End Class
