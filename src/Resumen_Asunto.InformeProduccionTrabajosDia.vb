Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Private Sub consulta_Trabajos_Dia()

        ' A new query object is built on every run from the form's current matter, user and client
        ' values, so changing those fields affects the next query.
        Dim c As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)


        ' Builds a year-month-day string with zero-padded month and day. For example, month 3 and
        ' day 7 become "03" and "07". Only the date part of the picker is used; its time is
        ' dropped.
        Dim fecha_ini As String = DateTimePicker1.Value.Year & "-" & Format(DateTimePicker1.Value.Month, "00") & "-" & Format(DateTimePicker1.Value.Day, "00")

        Dim fecha_fin As String = DateTimePicker2.Value.Year & "-" & Format(DateTimePicker2.Value.Month, "00") & "-" & Format(DateTimePicker2.Value.Day, "00")

        todosInfProduccion = c.GetInformeProduccion(0, fecha_ini, fecha_fin)

        ' Binding through a BindingSource rather than the table directly; the grid's columns are
        ' generated from the table's columns, which the named lookups below rely on.
        Dim bs As New BindingSource
        bs.DataSource = todosInfProduccion
        DataGridView2.DataSource = bs

        ' When there are no rows, the total boxes and TextBox5 are emptied, Button11 is disabled
        ' and the message appears.
        If todosInfProduccion.Rows.Count = 0 Then
            vaciar_totales_informe()
            MsgBox("No hay datos que mostrar")
        Else
            ' Every column name used from here on must exist in the returned table, because
            ' Columns(name) yields Nothing for an unknown name and the property access then
            ' throws.
            DataGridView2.Columns("id_not").Visible = False
            DataGridView2.Columns("tag").Visible = False
            DataGridView2.Columns("hr_directos_solvirel").Visible = True
            DataGridView2.Columns("hcl_improduct").Visible = True


            DataGridView2.Columns("id_not").Width = 60
            DataGridView2.Columns("not_nueva").Width = 70
            DataGridView2.Columns("hr").Width = 45
            DataGridView2.Columns("hcl").Width = 45
            DataGridView2.Columns("fecha").Width = 75
            DataGridView2.Columns("fecha_fin").Width = 75
            DataGridView2.Columns("ultimo_dia").Width = 75
            DataGridView2.Columns("Estado_ot").Width = 70
            DataGridView2.Columns("certificacion").Width = 85
            DataGridView2.Columns("cod_supervisor").Width = 70
            DataGridView2.Columns("nombre_subasunto").Width = 85
            DataGridView2.Columns("dias_sin_actividad").Width = 50
            DataGridView2.Columns("ejecutado").Width = 80
            DataGridView2.Columns("precio_hr_ejec").Width = 80
            DataGridView2.Columns("precio_hcl_ejec").Width = 80
            DataGridView2.Columns("certificado").Width = 80
            DataGridView2.Columns("precio_hr_certif").Width = 80
            DataGridView2.Columns("precio_hcl_certif").Width = 80
            DataGridView2.Columns("tipo_actividad").Width = 50
            DataGridView2.Columns("ejec_m_o").Width = 80
            DataGridView2.Columns("ejec_subc").Width = 80


            ' Columns not listed here, such as hr_directos_solvirel and precio_mod_certif, stay
            ' editable; those two are also the ones painted OrangeRed further down.
            DataGridView2.Columns("id_not").ReadOnly = True
            DataGridView2.Columns("not_nueva").ReadOnly = True
            DataGridView2.Columns("hr").ReadOnly = True
            DataGridView2.Columns("hcl").ReadOnly = True
            DataGridView2.Columns("hcl_improduct").ReadOnly = True
            DataGridView2.Columns("MOD_contr_ejec").ReadOnly = True
            DataGridView2.Columns("MOI_contr_ejec").ReadOnly = True
            DataGridView2.Columns("fecha").ReadOnly = True
            DataGridView2.Columns("fecha_fin").ReadOnly = True
            DataGridView2.Columns("ultimo_dia").ReadOnly = True
            DataGridView2.Columns("dias_sin_actividad").ReadOnly = True
            DataGridView2.Columns("ejecutado").ReadOnly = True
            DataGridView2.Columns("precio_hr_ejec").ReadOnly = True
            DataGridView2.Columns("precio_hcl_ejec").ReadOnly = True
            DataGridView2.Columns("certificado").ReadOnly = True
            DataGridView2.Columns("precio_hr_certif").ReadOnly = True
            DataGridView2.Columns("precio_hcl_certif").ReadOnly = True
            DataGridView2.Columns("tipo_actividad").ReadOnly = True
            DataGridView2.Columns("ejec_m_o").ReadOnly = True
            DataGridView2.Columns("ejec_subc").ReadOnly = True


            ' "C2" shows a currency value with two decimals in the current culture's currency
            ' format.
            DataGridView2.Columns("ejecutado").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("precio_hr_ejec").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("precio_hcl_ejec").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("ejec_m_o").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("ejec_subc").DefaultCellStyle.Format = "C2"

            DataGridView2.Columns("ejecutado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView2.Columns("precio_hr_ejec").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView2.Columns("precio_hcl_ejec").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView2.Columns("ejec_m_o").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView2.Columns("ejec_subc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            DataGridView2.Columns("certificado").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("precio_hr_certif").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("precio_hcl_certif").DefaultCellStyle.Format = "C2"
            DataGridView2.Columns("precio_mod_certif").DefaultCellStyle.Format = "C2"

            DataGridView2.Columns("certificado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView2.Columns("precio_hr_certif").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView2.Columns("precio_hcl_certif").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            DataGridView2.Columns("hr_directos_solvirel").DefaultCellStyle.BackColor = Color.OrangeRed
            DataGridView2.Columns("precio_mod_certif").DefaultCellStyle.BackColor = Color.OrangeRed

            DataGridView2.Columns("f_certif").Width = 75
            DataGridView2.Columns("f_certif").ReadOnly = True
            DataGridView2.Columns("dias_sin_certificar").Width = 50
            DataGridView2.Columns("dias_sin_certificar").ReadOnly = True

            ' Setting this before counting matters: otherwise the grid shows a placeholder new
            ' row, which would be counted in TextBox5 and visited by the summing loop.
            DataGridView2.AllowUserToAddRows = False
            TextBox5.Text = DataGridView2.Rows.Count


            ' Each total starts at zero and ends as the plain sum of one grid column. Only some of
            ' them are written to text boxes below.
            Dim suma_horas_MSA As Double = 0
            Dim suma_horas_HR As Double = 0
            Dim suma_horas_HCL As Double = 0
            Dim suma_horas_MO_IP As Double = 0 ' Todas las horas mo            
            Dim suma_importe_H_HR As Double = 0 ' Importe de todas las horas rms            
            Dim suma_precio_HR As Double = 0
            Dim suma_precio_HCL As Double = 0
            Dim suma_horas_HR_certif As Double = 0
            Dim suma_precio_HR_certif As Double = 0
            Dim suma_precio_HCL_certif As Double = 0
            Dim suma_precio_mod_ejec As Double = 0
            Dim suma_precio_sub_contr_ejec As Double = 0

            ' The sums are read from the grid rows rather than the table. A DBNull cell counts as
            ' 0, so a column with no values at all yields a total of 0 instead of an error.
            For Each fila As DataGridViewRow In DataGridView2.Rows
                suma_horas_MSA = suma_horas_MSA + IIf(IsDBNull(fila.Cells("hcl_improduct").Value), 0, fila.Cells("hcl_improduct").Value)
                suma_horas_HR = suma_horas_HR + IIf(IsDBNull(fila.Cells("hr").Value), 0, fila.Cells("hr").Value)
                suma_horas_HCL = suma_horas_HCL + IIf(IsDBNull(fila.Cells("hcl").Value), 0, fila.Cells("hcl").Value)
                suma_horas_MO_IP = suma_horas_MO_IP + IIf(IsDBNull(fila.Cells("hr_directos_solvirel").Value), 0, fila.Cells("hr_directos_solvirel").Value)
                suma_importe_H_HR = suma_importe_H_HR + IIf(IsDBNull(fila.Cells("ejecutado").Value), 0, fila.Cells("ejecutado").Value)
                suma_precio_HR = suma_precio_HR + IIf(IsDBNull(fila.Cells("precio_hr_ejec").Value), 0, fila.Cells("precio_hr_ejec").Value)
                suma_precio_HCL = suma_precio_HCL + IIf(IsDBNull(fila.Cells("precio_hcl_ejec").Value), 0, fila.Cells("precio_hcl_ejec").Value)
                suma_horas_HR_certif = suma_horas_HR_certif + IIf(IsDBNull(fila.Cells("certificado").Value), 0, fila.Cells("certificado").Value)
                suma_precio_HR_certif = suma_precio_HR_certif + IIf(IsDBNull(fila.Cells("precio_hr_certif").Value), 0, fila.Cells("precio_hr_certif").Value)
                suma_precio_HCL_certif = suma_precio_HCL_certif + IIf(IsDBNull(fila.Cells("precio_hcl_certif").Value), 0, fila.Cells("precio_hcl_certif").Value)
                suma_precio_mod_ejec = suma_precio_mod_ejec + IIf(IsDBNull(fila.Cells("ejec_m_o").Value), 0, fila.Cells("ejec_m_o").Value)
                suma_precio_sub_contr_ejec = suma_precio_sub_contr_ejec + IIf(IsDBNull(fila.Cells("ejec_subc").Value), 0, fila.Cells("ejec_subc").Value)

            Next
            ' "N" formats with group separators and the culture's default number of decimals.
            ' These hour totals carry no currency sign, while the amount totals below append " €".
            TextBox105.Text = Format(Decimal.Parse(suma_horas_MSA), "N")
            TextBox6.Text = Format(Decimal.Parse(suma_horas_HR), "N")
            TextBox7.Text = Format(Decimal.Parse(suma_horas_HCL), "N")
            TextBox92.Text = Format(Decimal.Parse(suma_horas_MO_IP), "N")
            TextBox8.Text = Format(Decimal.Parse(suma_importe_H_HR), "N") + " €"
            ' Average executed price per hr hour. For example, 1200 executed over 40 hours gives
            ' 30.00 €. When the hour total is zero the box is left empty.
            TextBox9.Text = If(suma_horas_HR = 0, "", Format(Decimal.Parse(suma_importe_H_HR) / Decimal.Parse(suma_horas_HR), "N") + " €")
            ' Executed amount per hcl hour, the same calculation as TextBox9 but over the hcl
            ' total. It is left empty when that total is zero.
            TextBox10.Text = If(suma_horas_HCL = 0, "", Format(Decimal.Parse(suma_importe_H_HR) / Decimal.Parse(suma_horas_HCL), "N") + " €")

            ' Despite the variable name, this sum comes from the certificado column, which holds
            ' an amount, so it is shown with a euro sign.
            TextBox17.Text = Format(Decimal.Parse(suma_horas_HR_certif), "N") + " €"
            ' Certified amount per hr hour. For example, 900 certified over 30 hours gives 30.00
            ' €. The zero-hour check prevents a division by zero and leaves the box empty instead.
            TextBox18.Text = If(suma_horas_HR = 0, "", Format(Decimal.Parse(suma_horas_HR_certif) / Decimal.Parse(suma_horas_HR), "N") + " €")
            TextBox19.Text = If(suma_horas_HCL = 0, "", Format(Decimal.Parse(suma_horas_HR_certif) / Decimal.Parse(suma_horas_HCL), "N") + " €")

            ' Certified amount divided by the hr_directos_solvirel hours. It is left empty when
            ' those hours total zero.
            TextBox77.Text = If(suma_horas_MO_IP = 0, "", Format(Decimal.Parse(suma_horas_HR_certif) / Decimal.Parse(suma_horas_MO_IP), "N") + " €")

            ' Totals of the executed labour (ejec_m_o) and subcontract (ejec_subc) columns, shown
            ' as plain amounts without any per-hour division.
            TextBox280.Text = Format(Decimal.Parse(suma_precio_mod_ejec), "N") + " €"
            TextBox281.Text = Format(Decimal.Parse(suma_precio_sub_contr_ejec), "N") + " €"

            ' Enabled only on this branch; the empty-result path disables it through
            ' vaciar_totales_informe.
            Button11.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Empties the total boxes and TextBox5 and disables Button11, for a range with no rows.
    ''' </summary>
    Private Sub vaciar_totales_informe()
        ' The array holds exactly the fourteen boxes that the filled branch writes, so no total
        ' from an earlier report survives an empty result.
        For Each tb As Control In New Control() {TextBox5, TextBox105, TextBox6, TextBox7, TextBox92, TextBox8, TextBox9, TextBox10, TextBox17, TextBox18, TextBox19, TextBox77, TextBox280, TextBox281}
            tb.Text = ""
        Next
        Button11.Enabled = False
    End Sub


    ''' <summary>
    ''' Both radio buttons are cleared before the report is run again over the range currently set
    ''' in DateTimePicker1 and DateTimePicker2.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RadioButton66.Checked = False
        RadioButton67.Checked = False

        consulta_Trabajos_Dia()

    End Sub


End Class
