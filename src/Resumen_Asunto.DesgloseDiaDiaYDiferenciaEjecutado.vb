' Two button handlers each turn the DateTimePicker1 and DateTimePicker2 values into yyyy-MM-dd
' strings, pass them to a new Consultas_Resumen_Asunto built from the form's id_asunto_, _auth_id
' and id_cliente, keep the returned table in a form-level field and bind it to DataGridView2
' through a fresh BindingSource. Button52 loads the day-by-day production report, lays out its
' columns, then sums numeric columns by position into the total boxes and per-unit ratios, and
' enables Button11. Button53 loads the production-versus-executed difference with a smaller layout
' and no totals. Both handlers bind DataGridView2, so the grid shows whichever ran last.
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Dim clasedatos As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

        Dim partes_fecha_desde(4) As String
        partes_fecha_desde(0) = DateTimePicker1.Value.Year
        partes_fecha_desde(1) = "-"
        partes_fecha_desde(2) = Format(DateTimePicker1.Value.Month, "00")
        partes_fecha_desde(3) = "-"
        partes_fecha_desde(4) = Format(DateTimePicker1.Value.Day, "00")

        Dim fecha_desde As String = String.Concat(partes_fecha_desde)

        ' The end date is built the same way from DateTimePicker2.
        Dim partes_fecha_hasta(4) As String
        partes_fecha_hasta(0) = DateTimePicker2.Value.Year
        partes_fecha_hasta(1) = "-"
        partes_fecha_hasta(2) = Format(DateTimePicker2.Value.Month, "00")
        partes_fecha_hasta(3) = "-"
        partes_fecha_hasta(4) = Format(DateTimePicker2.Value.Day, "00")

        Dim fecha_hasta As String = String.Concat(partes_fecha_hasta)
        ' The result is kept in a form-level field rather than a local; the code below only needs
        ' its Rows.Count.
        todosInfProduccionDiaDia = clasedatos.InformeProduccionDiaDia(fecha_desde, fecha_hasta)


        Dim bs As New BindingSource
        bs.DataSource = todosInfProduccionDiaDia
        DataGridView2.DataSource = bs

        ' The grid is bound before this check, so an empty result still clears what was shown
        ' before. The total boxes and TextBox5 are emptied too, and Button11 is disabled.
        If todosInfProduccionDiaDia.Rows.Count = 0 Then
            vaciar_totales_informe()
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If

        ' Columns are looked up by name, so each name used here must exist in the query result. An
        ' absent name gives Nothing, and setting a property on it throws.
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

        DataGridView2.Columns("id_not").ReadOnly = True
        DataGridView2.Columns("not_nueva").ReadOnly = True
        DataGridView2.Columns("hr").ReadOnly = True
        DataGridView2.Columns("hcl").ReadOnly = True
        DataGridView2.Columns("hcl_improduct").ReadOnly = True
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

        ' "C2" shows currency with two decimals in the current culture's format.
        DataGridView2.Columns("ejecutado").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("precio_hr_ejec").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("precio_hcl_ejec").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("ejecutado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("precio_hr_ejec").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("precio_hcl_ejec").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView2.Columns("certificado").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("precio_hr_certif").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("precio_hcl_certif").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("precio_mod_certif").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("ejec_m_o").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("ejec_subc").DefaultCellStyle.Format = "C2"
        DataGridView2.Columns("certificado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("precio_hr_certif").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("precio_hcl_certif").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView2.Columns("hr_directos_solvirel").DefaultCellStyle.BackColor = Color.OrangeRed
        DataGridView2.Columns("precio_mod_certif").DefaultCellStyle.BackColor = Color.OrangeRed

        DataGridView2.AllowUserToAddRows = False
        TextBox5.Text = DataGridView2.Rows.Count
        'calculos
        Dim ejec As Double
        Dim hr As Double
        Dim certif As Double
        Dim precio As Double
        Dim ejecucion_hr As Double
        Dim ejecucion_hcl As Double
        Dim certif_hr As Double
        Dim certif_hcl As Double
        Dim total_ejec As Double
        Dim total_comercial As Double
        'recorro datagrid
        For Each fila As DataGridViewRow In DataGridView2.Rows
            ejec = ejec + IIf(IsDBNull(fila.Cells(13).Value), 0, fila.Cells(13).Value)
            hr = hr + IIf(IsDBNull(fila.Cells(14).Value), 0, fila.Cells(14).Value)
            certif = certif + IIf(IsDBNull(fila.Cells(15).Value), 0, fila.Cells(15).Value)
            precio = precio + IIf(IsDBNull(fila.Cells(16).Value), 0, fila.Cells(16).Value)
            ejecucion_hr = ejecucion_hr + IIf(IsDBNull(fila.Cells(17).Value), 0, fila.Cells(17).Value)
            total_comercial = total_comercial + IIf(IsDBNull(fila.Cells(18).Value), 0, fila.Cells(18).Value)
            ejecucion_hcl = ejecucion_hcl + IIf(IsDBNull(fila.Cells(19).Value), 0, fila.Cells(19).Value)
            certif_hr = certif_hr + IIf(IsDBNull(fila.Cells(20).Value), 0, fila.Cells(20).Value)
            certif_hcl = certif_hcl + IIf(IsDBNull(fila.Cells(21).Value), 0, fila.Cells(21).Value)
            total_ejec = total_ejec + IIf(IsDBNull(fila.Cells(22).Value), 0, fila.Cells(22).Value)
        Next
        ' Each Double is implicitly turned into a string and parsed as a Decimal before
        ' formatting. "N" adds group separators and two decimals, so 1234.5 shows as 1,234.50 in
        ' an en-US culture.
        TextBox105.Text = Format(Decimal.Parse(ejec), "N")
        TextBox6.Text = Format(Decimal.Parse(hr), "N")
        TextBox7.Text = Format(Decimal.Parse(certif), "N")
        TextBox92.Text = Format(Decimal.Parse(precio), "N")
        TextBox8.Text = Format(Decimal.Parse(ejecucion_hr), "N") + " €"
        ' This ratio is executed amount per hour, e.g. 1200 over 40 gives 30.00 €. When the summed
        ' hours are 0, the box is left empty. The same applies to certif
        ' and precio below.
        TextBox9.Text = If(hr = 0, "", Format(Decimal.Parse(ejecucion_hr) / Decimal.Parse(hr), "N") + " €")
        ' This is the summed column 17 over the summed column 15. It is skipped when that certif
        ' total is 0, because Decimal division by zero throws.
        TextBox10.Text = If(certif = 0, "", Format(Decimal.Parse(ejecucion_hr) / Decimal.Parse(certif), "N") + " €")
        'certificacion

        TextBox17.Text = Format(Decimal.Parse(certif_hr), "N") + " €"
        TextBox18.Text = If(hr = 0, "", Format(Decimal.Parse(certif_hr) / Decimal.Parse(hr), "N") + " €")
        TextBox19.Text = If(certif = 0, "", Format(Decimal.Parse(certif_hr) / Decimal.Parse(certif), "N") + " €")
        TextBox77.Text = If(precio = 0, "", Format(Decimal.Parse(certif_hr) / Decimal.Parse(precio), "N") + " €")
        ' Button11 is only reached after a non-empty result has been laid out and totalled.
        Button11.Enabled = True
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Dim clasedatos As New Consultas_Resumen_Asunto(id_asunto_, _auth_id, id_cliente)

        ' This builds the same yyyy-MM-dd strings as Button52, using & instead of an array.
        Dim fecha_desde As String = DateTimePicker1.Value.Year & "-" & Format(DateTimePicker1.Value.Month, "00") & "-" & Format(DateTimePicker1.Value.Day, "00")
        Dim fecha_hasta As String = DateTimePicker2.Value.Year & "-" & Format(DateTimePicker2.Value.Month, "00") & "-" & Format(DateTimePicker2.Value.Day, "00")

        ' The table is kept in its own form-level field, separate from the one Button52 fills.
        todosDiferenciaProdccEjecutado = clasedatos.GetDiferenciaProduccEjecutado(fecha_desde, fecha_hasta)

        Dim bs As New BindingSource
        bs.DataSource = todosDiferenciaProdccEjecutado
        DataGridView2.DataSource = bs

        ' Unlike Button52, an empty result here does not call vaciar_totales_informe. The total
        ' boxes, TextBox5 and Button11 keep whatever an earlier Button52 run left.
        If todosDiferenciaProdccEjecutado.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If

        ' These four names must be present in the difference query's result, or the column lookups
        ' throw.
        DataGridView2.Columns("not_nueva").Visible = True
        DataGridView2.Columns("fecha").Visible = True
        DataGridView2.Columns("hr").Visible = True
        DataGridView2.Columns("total").Visible = True

        DataGridView2.Columns("not_nueva").Width = 85
        DataGridView2.Columns("fecha").Width = 85
        DataGridView2.Columns("hr").Width = 85
        DataGridView2.Columns("total").Width = 85

        ' Hours use plain two-decimal numbers, while total uses the culture's currency format.
        DataGridView2.Columns("hr").DefaultCellStyle.Format = "N2"
        DataGridView2.Columns("total").DefaultCellStyle.Format = "C2"

        DataGridView2.Columns("not_nueva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("hr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns("total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The new-row placeholder is turned off after layout here. No row count or totals are
        ' computed from this table.
        DataGridView2.AllowUserToAddRows = False
    End Sub
End Class
