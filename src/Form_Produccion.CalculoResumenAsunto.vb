' Fills the production summary boxes on this form from the first row of three tables: one of order
' counts, one of hours and one of amounts, each split by the same states. A null column is shown
' as zero; counts have no decimals, while hours and amounts use the current culture's "N" number
' format. Some boxes are derived from boxes filled earlier, so the order of the assignments
' matters, and the final amount totals read back the text of the amount and hours boxes set above.
' The radio button checked in GroupBox12 decides whether those totals use the stored amounts or
' hours times a rate the user types.
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form
#Region "Resumen"
#Region "Calculadora_Resumen"

    ''' <summary>
    ''' Only row 0 of Resumen_not, Resumen_horas and Resumen_importe is read, so each table must
    ''' hold at least one row when this runs.
    ''' </summary>
    Private Sub calcular_resumen_asunto()
        'muestra resumen de OT
        TextBox26.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Total_OT")), "0", (Resumen_not.Rows(0).Item("Total_OT")))), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox27.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("TC")), "0", (Resumen_not.Rows(0).Item("TC")))), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox29.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("TT")), "0", (Resumen_not.Rows(0).Item("TT")))), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        ' Here the digit count is passed as the string "0" rather than 0, which VB converts to the
        ' same zero decimal places.
        TextBox38.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("No_Certificadas")), "0", (Resumen_not.Rows(0).Item("No_Certificadas")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox33.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Certificadas")), "0", (Resumen_not.Rows(0).Item("Certificadas")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox47.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("acta")), "0", (Resumen_not.Rows(0).Item("acta")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox43.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Sin_acta")), "0", (Resumen_not.Rows(0).Item("Sin_acta")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        ' The Certificadas count appears a second time beside the state breakdown that follows, so
        ' TextBox33 and TextBox68 always show the same figure.
        TextBox68.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Certificadas")), "0", (Resumen_not.Rows(0).Item("Certificadas")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox66.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("En_preparacion")), "0", (Resumen_not.Rows(0).Item("En_preparacion")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox64.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Rechazado")), "0", (Resumen_not.Rows(0).Item("Rechazado")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox62.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Pendiente_Aceptacion")), "0", (Resumen_not.Rows(0).Item("Pendiente_Aceptacion")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox60.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Aceptado")), "0", (Resumen_not.Rows(0).Item("Aceptado")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox53.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Terminado")), "0", (Resumen_not.Rows(0).Item("Terminado")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        ' Finished orders without acta are derived, not read: Terminado minus acta, with either
        ' null taken as zero. For example, 40 finished and 25 with acta gives 15.
        TextBox51.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Terminado")), "0", (Resumen_not.Rows(0).Item("Terminado")))) - Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("acta")), "0", (Resumen_not.Rows(0).Item("acta")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        TextBox71.Text = FormatNumber(Integer.Parse(IIf(IsDBNull(Resumen_not.Rows(0).Item("Cancelado")), "0", (Resumen_not.Rows(0).Item("Cancelado")))), "0", TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)


        'MUESTRA RESUMEN DE HORAS
        TextBox40.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Total_OT")), "0", (Resumen_horas.Rows(0).Item("h_Total_OT")))), "N")
        ' Hours use Decimal and the "N" format, which rounds the shown value to the culture's
        ' default number of decimal places.
        TextBox41.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_TC")), "0", (Resumen_horas.Rows(0).Item("h_TC")))), "N")
        TextBox42.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_TT")), "0", (Resumen_horas.Rows(0).Item("h_TT")))), "N")
        TextBox45.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_No_Certificadas")), "0", (Resumen_horas.Rows(0).Item("h_No_Certificadas")))), "N")
        TextBox44.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Certificadas")), "0", (Resumen_horas.Rows(0).Item("h_Certificadas")))), "N")
        TextBox31.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_acta")), "0", (Resumen_horas.Rows(0).Item("h_acta")))), "N")
        TextBox32.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Sin_acta")), "0", (Resumen_horas.Rows(0).Item("h_Sin_acta")))), "N")

        ' TextBox59 repeats the h_Certificadas value already shown in TextBox44.
        TextBox59.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Certificadas")), "0", (Resumen_horas.Rows(0).Item("h_Certificadas")))), "N")
        TextBox58.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_En_preparacion")), "0", (Resumen_horas.Rows(0).Item("h_En_preparacion")))), "N")
        TextBox57.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Rechazado")), "0", (Resumen_horas.Rows(0).Item("h_Rechazado")))), "N")
        TextBox55.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Pendiente_Aceptacion")), "0", (Resumen_horas.Rows(0).Item("h_Pendiente_Aceptacion")))), "N")
        TextBox56.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Aceptado")), "0", (Resumen_horas.Rows(0).Item("h_Aceptado")))), "N")
        TextBox49.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Terminado")), "0", (Resumen_horas.Rows(0).Item("h_Terminado")))), "N")
        ' The same derivation as for the counts: h_Terminado minus h_acta. For example, 300.50
        ' minus 120.25 gives 180.25.
        TextBox50.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Terminado")), "0", (Resumen_horas.Rows(0).Item("h_Terminado")))) - Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_acta")), "0", (Resumen_horas.Rows(0).Item("h_acta")))), "N")
        TextBox70.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_horas.Rows(0).Item("h_Cancelado")), "0", (Resumen_horas.Rows(0).Item("h_Cancelado")))), "N")

        'muestra importe
        Dim importe_continua As Decimal = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Continua")), "0", (Resumen_importe.Rows(0).Item("i_Continua")))), "N")
        ' The continuous and not-certified amounts are kept in variables rather than written to
        ' boxes, because they are shown below only when the Ejecutado criterion is chosen.
        Dim importe_no_certificadas As Decimal = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_no_certificadas")), "0", (Resumen_importe.Rows(0).Item("i_no_certificadas")))), "N")

        ' TextBox37 must be filled before the criterion block, because both branches below parse
        ' its text into the certified total.
        TextBox37.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Certificadas")), "0", (Resumen_importe.Rows(0).Item("i_Certificadas")))), "N")
        TextBox48.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_acta")), "0", (Resumen_importe.Rows(0).Item("i_acta")))), "N")
        TextBox46.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Sin_acta")), "0", (Resumen_importe.Rows(0).Item("i_Sin_acta")))), "N")
        TextBox69.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Certificadas")), "0", (Resumen_importe.Rows(0).Item("i_Certificadas")))), "N")
        TextBox67.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_En_preparacion")), "0", (Resumen_importe.Rows(0).Item("i_En_preparacion")))), "N")
        TextBox65.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Rechazado")), "0", (Resumen_importe.Rows(0).Item("i_Rechazado")))), "N")
        TextBox63.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Pendiente_Aceptacion")), "0", (Resumen_importe.Rows(0).Item("i_Pendiente_Aceptacion")))), "N")
        TextBox61.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Aceptado")), "0", (Resumen_importe.Rows(0).Item("i_Aceptado")))), "N")
        TextBox54.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Terminado")), "0", (Resumen_importe.Rows(0).Item("i_Terminado")))), "N")
        ' The same difference for amounts: i_Terminado minus i_acta, with nulls taken as zero.
        TextBox52.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Terminado")), "0", (Resumen_importe.Rows(0).Item("i_Terminado")))) - Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_acta")), "0", (Resumen_importe.Rows(0).Item("i_acta")))), "N")
        TextBox72.Text = Format(Decimal.Parse(IIf(IsDBNull(Resumen_importe.Rows(0).Item("i_Cancelado")), "0", (Resumen_importe.Rows(0).Item("i_Cancelado")))), "N")

        'calcula importe segun criterio seleccionado
        Dim checkedButton = GroupBox12.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

        ' The branches compare the caption text of the checked button, so changing a radio
        ' button's Text changes which branch runs. Ejecutado uses the stored amounts as they are.
        If checkedButton.Text = "Ejecutado" Then
            TextBox28.Text = Format(importe_continua, "N") 'continua
            TextBox39.Text = Format(importe_no_certificadas, "N") 'no certificadas
            ' The certified total adds the certified amount to the not-certified amount, and the
            ' grand total in TextBox25 adds the continuous amount to it. For example, 3,000.00 +
            ' 500.00 gives 3,500.00, and 1,000.00 more gives 4,500.00. These sums reparse the
            ' boxes' formatted text, so they add the rounded values on display. Decimal.Parse
            ' accepts the group separators that "N" inserted under the same culture.
            TextBox30.Text = Format(Decimal.Parse(TextBox37.Text) + Decimal.Parse(TextBox39.Text), "N")
            TextBox25.Text = Format(Decimal.Parse(TextBox28.Text) + Decimal.Parse(TextBox30.Text), "N")
        ElseIf checkedButton.Text = "Definir" Then

            ' With no numeric rate entered, the four amount boxes keep whatever they showed before.
            Dim tasa As Decimal
            If Not Decimal.TryParse(TextBox8.Text, tasa) Then

            Else
                ' Hours times the user's rate, read from the hours boxes filled above. For
                ' example, 120.00 hours at a rate of 35 gives 4,200.00.
                TextBox28.Text = Format(Decimal.Parse(TextBox41.Text) * tasa, "N")
                ' The not-certified amount is priced from the not-certified hours in TextBox45 at
                ' the same rate. The certified amount in TextBox37 keeps the stored figure from
                ' Resumen_importe.
                TextBox39.Text = Format(Decimal.Parse(TextBox45.Text) * tasa, "N")
                ' Both totals are built the same way as under Ejecutado, now from the rate-based
                ' amounts. TextBox28 is reparsed after being rewritten just above.
                TextBox30.Text = Format(Decimal.Parse(TextBox37.Text) + Decimal.Parse(TextBox39.Text), "N")
                TextBox25.Text = Format(Decimal.Parse(TextBox28.Text) + Decimal.Parse(TextBox30.Text), "N")
            End If
        ElseIf checkedButton.Text = "Media Mensual" Then

        End If
    End Sub
#End Region
#End Region
End Class
