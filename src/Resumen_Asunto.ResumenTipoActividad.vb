' Builds a per-period summary of one matter (id_asunto_) on the form: one row per year-month holds
' an OT count, a total in euros, seven activity-type partials, their sum and an HR hours figure.
' t_consulta picks which OTs are counted, and it feeds a shared WHERE clause (filtro_ots) that
' goes into two MySQL queries. The first query fills tabla01 and draws the period, count, total
' and HR boxes. The second fills tabla02 and draws the partial boxes on the same rows. Both sets
' of TextBoxes go into Panel2 one under another, and header labels are rebuilt on TabPage3 each
' time.
Imports MySqlConnector
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole summary from scratch on each call. It reads t_consulta, id_asunto_ and
    ''' the hourly client price typed in TextBox11. For t_consulta 1 every euro column shows
    ''' certified amounts (quantity × unit price). For any other value it shows client hours
    ''' multiplied by that price.
    ''' </summary>
    Private Sub resumen_periodo_t_actividad()
        Dim cone1 As New Conexion
        Dim filtro_ots As String
        ' This parse runs before any control is removed. A non-numeric value in TextBox11 throws
        ' here, and the previous summary stays on screen untouched.
        Dim precio_hora_cliente As Decimal = Decimal.Parse(TextBox11.Text)

        ' Mode 1 takes OTs that are finished, not deleted, have a certification value, and have at
        ' least one live certificate line booked to this matter.
        If t_consulta = 1 Then
            filtro_ots = " WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN " +
                "(SELECT
c.id_not FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= @id_asunto)"
        ElseIf t_consulta = 2 Then
            ' Mode 2 takes finished, non-deleted OTs of this matter that have no certification
            ' value. Here the matter comes from the OT itself, not from its certificate lines.
            filtro_ots = " WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.certificacion IS NULL AND n.id_asunto= @id_asunto"
        ElseIf t_consulta = 3 Then
            ' Mode 3 takes OTs of this matter that are not deleted and have no end date, whatever
            ' their certification.
            filtro_ots = " WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NULL AND n.id_asunto= @id_asunto"
        End If

        ' The panel's children are copied out and the collection is cleared before any of them is
        ' disposed. Disposing a child detaches it from its parent, which would change
        ' Panel2.Controls while a loop was still walking it.
        Dim filas_previas(Panel2.Controls.Count - 1) As Control
        Panel2.Controls.CopyTo(filas_previas, 0)
        Panel2.Controls.Clear()
        For Each c1 As Control In filas_previas
            c1.Dispose()
        Next

        'Eliminamos los label de la pestana facturado para que no se superpongan
        For i As Integer = TabPage3.Controls.Count - 1 To 0 Step -1
            Dim c2 As Control = TabPage3.Controls(i)
            ' Label4 is the only label kept. All other labels on the tab are earlier headers from
            ' this method, and they are replaced below.
            If TypeOf c2 Is Label AndAlso c2 IsNot Label4 Then
                ' Removing index i only shifts items that the backward loop has already passed, so
                ' no label is skipped.
                TabPage3.Controls.Remove(c2)
                c2.Dispose()
            End If
        Next

        ' Twelve header labels are created on each call, all on y = 54. From the first partial
        ' onward they sit 85 px apart (210, 295 … 890), matching the spacing of the data boxes in
        ' Panel2.
        Dim etiqueta_periodo As New Label
        Dim etiqueta_cuentas As New Label
        Dim etiqueta_importe As New Label
        Dim etiqueta_parcial1 As New Label
        Dim etiqueta_parcial2 As New Label
        Dim etiqueta_parcial3 As New Label
        Dim etiqueta_parcial4 As New Label
        Dim etiqueta_parcial5 As New Label
        Dim etiqueta_parcial6 As New Label
        Dim etiqueta_parcial7 As New Label
        Dim etiqueta_total_parcial As New Label
        Dim etiqueta_HR As New Label

        etiqueta_periodo.Name = "periodo"
        etiqueta_periodo.Text = "PERIODO"
        etiqueta_periodo.Location = New Point(6, 54)
        etiqueta_periodo.Visible = True
        etiqueta_periodo.AutoSize = True
        TabPage3.Controls.Add(etiqueta_periodo)

        etiqueta_cuentas.Name = "total_not"
        etiqueta_cuentas.Text = "OT's"
        etiqueta_cuentas.Location = New Point(90, 54)
        etiqueta_cuentas.Visible = True
        etiqueta_cuentas.AutoSize = True
        TabPage3.Controls.Add(etiqueta_cuentas)

        etiqueta_importe.Name = "importe"
        etiqueta_importe.Text = "Total €"
        etiqueta_importe.Location = New Point(150, 54)
        etiqueta_importe.Visible = True
        etiqueta_importe.AutoSize = True
        TabPage3.Controls.Add(etiqueta_importe)

        ' The seven partial headers are in the same order as the seven activity groups that
        ' mostrar3 adds up into Suma_parciales.
        etiqueta_parcial1.Name = "Ordinario_(R-M)"
        etiqueta_parcial1.Text = "Ordinario (R-M)"
        etiqueta_parcial1.Location = New Point(210, 54)
        etiqueta_parcial1.Visible = True
        etiqueta_parcial1.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial1)

        etiqueta_parcial2.Name = "Servicios_(SV)"
        etiqueta_parcial2.Text = "Servicios (SV)"
        etiqueta_parcial2.Location = New Point(295, 54)
        etiqueta_parcial2.Visible = True
        etiqueta_parcial2.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial2)

        etiqueta_parcial3.Name = "Auxilios_(1O-1I)"
        etiqueta_parcial3.Text = "Auxilios (1O-1I)"
        etiqueta_parcial3.Location = New Point(380, 54)
        etiqueta_parcial3.Visible = True
        etiqueta_parcial3.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial3)

        etiqueta_parcial4.Name = "Paradas_(P-D)"
        etiqueta_parcial4.Text = "Paradas (P-D)"
        etiqueta_parcial4.Location = New Point(465, 54)
        etiqueta_parcial4.Visible = True
        etiqueta_parcial4.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial4)

        etiqueta_parcial5.Name = "Grandes Rep_(BB)"
        etiqueta_parcial5.Text = "Grandes Rep. (BB)"
        etiqueta_parcial5.Location = New Point(550, 54)
        etiqueta_parcial5.Visible = True
        etiqueta_parcial5.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial5)

        etiqueta_parcial6.Name = "Siniestros_(6S)"
        etiqueta_parcial6.Text = "Siniestros (6S)"
        etiqueta_parcial6.Location = New Point(635, 54)
        etiqueta_parcial6.Visible = True
        etiqueta_parcial6.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial6)

        etiqueta_parcial7.Name = "Inversiones_(I)"
        etiqueta_parcial7.Text = "Inversiones (I)"
        etiqueta_parcial7.Location = New Point(720, 54)
        etiqueta_parcial7.Visible = True
        etiqueta_parcial7.AutoSize = True
        TabPage3.Controls.Add(etiqueta_parcial7)

        etiqueta_total_parcial.Name = "Total_parciales"
        etiqueta_total_parcial.Text = "Total Parciales"
        etiqueta_total_parcial.Location = New Point(805, 54)
        etiqueta_total_parcial.Visible = True
        etiqueta_total_parcial.AutoSize = True
        TabPage3.Controls.Add(etiqueta_total_parcial)

        ' The HR header at x = 890 sits over the HR boxes, which are placed at x = 885 in the
        ' first loop.
        etiqueta_HR.Name = "HR"
        etiqueta_HR.Text = "HR"
        etiqueta_HR.Location = New Point(890, 54)
        etiqueta_HR.Visible = True
        etiqueta_HR.AutoSize = True
        TabPage3.Controls.Add(etiqueta_HR)


        ' Conexion is opened only when it reports closed, so an already open link is reused.
        If cone1.isOpen = False Then
            cone1.abrirConexion()
        End If
        ' The query works in four nested levels. Level x gives one row per OT and price line,
        ' summing the certificate quantities. Level z multiplies quantity by price and adds these
        ' up per OT. It does this before joining production, so an OT with two price lines still
        ' counts its production hours once. Level y sums hours per OT: hcl only for rows with
        ' grabar_cliente = 'S', and both hcl and hr only for the listed hour types. The outer
        ' level groups by period.
        Dim mostrar1 = "SELECT
y.PERIODO,
COUNT(DISTINCT y.id_not) AS Total_OT,
sum(y.certificado) AS certificado,
sum(y.hcl) as hcl,
sum(y.hr) as hr
FROM
(SELECT
z.PERIODO,
z._AÑO,
z._MES,
z.certificado,
z.id_not,
sum(IF(p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, Null)) as hcl,
sum(IF(p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, NULL)) as hr
FROM
(SELECT
	x.PERIODO,
	x._AÑO,
	x._MES,
	x.id_not,
	SUM(x.cantidad*x.precio_unitario) AS certificado
FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot,
n.id_not,
SUM(c1.cantidad) AS cantidad,
p1.precio_unitario
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto= @id_asunto" & filtro_ots & " 
GROUP BY n.id_not, p1.id_preciario) AS x
GROUP BY x.PERIODO, x.id_not ORDER BY x._AÑO, x._MES) as z
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=z.id_not AND p.fecha_elimina IS NULL
GROUP BY z.PERIODO, z.id_not ORDER BY z._AÑO, z._MES) as y
GROUP BY y.PERIODO ORDER BY y._AÑO, y._MES"
        Dim adaptador1 As New MySqlDataAdapter(mostrar1, cone1.conexion)
        ' This one @id_asunto value fills every occurrence in the query, both in filtro_ots and in the
        ' price-list join.
        adaptador1.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
        ' Fill adds rows to whatever the table already holds. Clearing first keeps earlier calls
        ' from adding rows twice.
        tabla01.Clear()
        adaptador1.Fill(tabla01)
        ' The connection is closed as soon as the data is in tabla01. Everything below works only
        ' on the in-memory table.
        cone1.cerrarConexion()
        ' Rows start at y = 3 and move down 26 px each, so the third period sits at 3 + 2 × 26 =
        ' 55.
        Dim contador_pos1 = 3
        ' Starting the counter at 2 makes the first row Aquamarine. Rows then alternate with
        ' White, because every box in a row tests the same parity.
        Dim contador_color = 2

        For Each row In tabla01.Rows

            Dim fila_periodo As New TextBox
            ' PERIODO is built in SQL as year, a dash, then the month with no leading zero. Row
            ' order therefore comes from the numeric year and month columns the query sorts by,
            ' not from this text.
            fila_periodo.Name = "periodo_" & row("PERIODO")
            fila_periodo.Text = row("PERIODO")
            fila_periodo.Height = 20
            fila_periodo.Width = 65
            fila_periodo.Location = New Point(3, contador_pos1)
            fila_periodo.Visible = True
            fila_periodo.ReadOnly = True
            fila_periodo.TextAlign = HorizontalAlignment.Left
            If contador_color Mod 2 = 0 Then
                fila_periodo.BackColor = Color.Aquamarine
            Else
                fila_periodo.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_periodo)

            Dim fila_cuenta As New TextBox
            fila_cuenta.Name = "cuenta_" & row("Total_OT")
            fila_cuenta.Text = row("Total_OT")
            fila_cuenta.Height = 20
            fila_cuenta.Width = 40
            fila_cuenta.Location = New Point(75, contador_pos1)
            fila_cuenta.Visible = True
            fila_cuenta.ReadOnly = True
            fila_cuenta.TextAlign = HorizontalAlignment.Center
            If contador_color Mod 2 = 0 Then
                fila_cuenta.BackColor = Color.Aquamarine
            Else
                fila_cuenta.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_cuenta)

            Dim fila_importe As New TextBox
            fila_importe.Name = "importe_" & row("certificado")
            ' For t_consulta 1 this shows the certified amount; otherwise it shows client hours
            ' times precio_hora_cliente, with NULL hours taken as 0: 12.5 h × 40 = 500.00 €. IIf is a function, so
            ' both arms are evaluated whatever t_consulta is. "N" uses the current culture's
            ' separators and two decimals.
            fila_importe.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl")), 0, row("hcl")) * precio_hora_cliente), row("certificado"))), "N") & " €"
            fila_importe.Height = 20
            fila_importe.Width = 75
            fila_importe.Location = New Point(125, contador_pos1)
            fila_importe.Visible = True
            fila_importe.ReadOnly = True
            fila_importe.TextAlign = HorizontalAlignment.Right
            If contador_color Mod 2 = 0 Then
                fila_importe.BackColor = Color.Aquamarine
            Else
                fila_importe.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_importe)

            ' Unlike the other columns, HR is always hours, never euros, and does not depend on
            ' t_consulta or the hourly price.
            Dim fila_HR As New TextBox
            fila_HR.Name = "HR"
            ' hr comes back NULL for a period whose OTs have no production rows of the listed hour
            ' types, because the inner IF yields NULL instead of 0. Such a period shows 0.00.
            fila_HR.Text = Format(Decimal.Parse(If(IsDBNull(row("hr")), 0, row("hr"))), "N")
            fila_HR.Height = 20
            fila_HR.Width = 50
            fila_HR.Location = New Point(885, contador_pos1)
            fila_HR.Visible = True
            fila_HR.ReadOnly = True
            fila_HR.TextAlign = HorizontalAlignment.Right
            If contador_color Mod 2 = 0 Then
                fila_HR.BackColor = Color.Aquamarine
            Else
                fila_HR.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_HR)

            ' Color and position move forward only once per period, after all four boxes of the
            ' row have been placed.
            contador_color += 1
            contador_pos1 += 26
        Next

        ' The connection was closed after the first fill, so it is reopened here before the second
        ' query.
        If cone1.isOpen = False Then
            cone1.abrirConexion()
        End If
        ' Same four levels and filters as the first query, plus the OT's client activity type
        ' (t_act). Each SUM(IF…) sends an OT's amount and hours to one of seven groups by t_act,
        ' so codes 3 and 11 both land in Auxilios. A t_act listed in none of the groups, or a NULL
        ' from the activity LEFT JOIN, adds to no partial. Its OT still counts in the first
        ' query's total, so Suma_parciales can be lower than Total €.
        Dim mostrar3 = "SELECT
u.*,
(u.`Ordinario (R-M)` + u.`Servicios (SV)` + u.`Auxilios (1O-1I)` + u.`Paradas (P-D)` + u.`Grandes Reparaciones (BB)` + u.`Siniestros (6S)` + u.`Inversiones (I)`) as Suma_parciales,
(u.`hcl Ordinario (R-M)` + u.`hcl Servicios (SV)` + u.`hcl Auxilios (1O-1I)` + u.`hcl Paradas (P-D)` + u.`hcl Grandes Reparaciones (BB)` + u.`hcl Siniestros (6S)` + u.`hcl Inversiones (I)`) as hcl_Suma_parciales
FROM
(SELECT
y.PERIODO,
COUNT(DISTINCT y.id_not) AS Total_ot,
sum(y.`Ordinario (R-M)`) AS `Ordinario (R-M)`,
sum(y.`Servicios (SV)`) AS `Servicios (SV)`,
sum(y.`Auxilios (1O-1I)`) AS `Auxilios (1O-1I)`,
sum(y.`Paradas (P-D)`) AS `Paradas (P-D)`,
sum(y.`Grandes Reparaciones (BB)`) AS `Grandes Reparaciones (BB)`,
sum(y.`Siniestros (6S)`) AS `Siniestros (6S)`,
sum(y.`Inversiones (I)`) AS `Inversiones (I)`,
SUM(y.`hcl Ordinario (R-M)`) AS `hcl Ordinario (R-M)`,
SUM(y.`hcl Servicios (SV)`) AS `hcl Servicios (SV)`,
SUM(y.`hcl Auxilios (1O-1I)`) AS `hcl Auxilios (1O-1I)`,
SUM(y.`hcl Paradas (P-D)`) AS `hcl Paradas (P-D)`,
SUM(y.`hcl Grandes Reparaciones (BB)`) AS `hcl Grandes Reparaciones (BB)`,
SUM(y.`hcl Siniestros (6S)`) AS `hcl Siniestros (6S)`,
SUM(y.`hcl Inversiones (I)`) AS `hcl Inversiones (I)`
FROM
(SELECT
z.PERIODO,
z._AÑO,
z._MES,
z.id_not,
z.`Ordinario (R-M)`,
z.`Servicios (SV)`,
z.`Auxilios (1O-1I)`,
z.`Paradas (P-D)`,
z.`Grandes Reparaciones (BB)`,
z.`Siniestros (6S)`,
z.`Inversiones (I)`,
SUM(IF((z.t_act=2 or z.t_act=7 or z.t_act=4 or z.t_act=14 or z.t_act=12 or z.t_act=20) AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Ordinario (R-M)`,
SUM(IF(z.t_act=8 AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Servicios (SV)`,
SUM(IF((z.t_act=3 or z.t_act=11) AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Auxilios (1O-1I)`,
SUM(IF((z.t_act=5 or z.t_act=6 or z.t_act=9 or z.t_act=15 or z.t_act=16 or z.t_act=19 or z.t_act=21 or z.t_act=22 or z.t_act=23 or z.t_act=24 or z.t_act=25) AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Paradas (P-D)`,
SUM(IF(z.t_act=1 AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Grandes Reparaciones (BB)`,
SUM(IF(z.t_act=17 AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Siniestros (6S)`,
SUM(IF(z.t_act=13 AND p.grabar_cliente='S' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) AS `hcl Inversiones (I)`
FROM
(SELECT
x.PERIODO,
x._AÑO,
x._MES,
x.id_not,
x.t_act,
SUM(IF(x.t_act=2 or x.t_act=7 or x.t_act=4 or x.t_act=14 or x.t_act=12 or x.t_act=20, x.cantidad*x.precio_unitario, 0)) AS `Ordinario (R-M)`,
SUM(IF(x.t_act=8, x.cantidad*x.precio_unitario, 0)) AS `Servicios (SV)`,
SUM(IF(x.t_act=3 or x.t_act=11, x.cantidad*x.precio_unitario, 0)) AS `Auxilios (1O-1I)`,
SUM(IF(x.t_act=5 or x.t_act=6 or x.t_act=9 or x.t_act=15 or x.t_act=16 or x.t_act=19 or x.t_act=21 or x.t_act=22 or x.t_act=23 or x.t_act=24 or x.t_act=25, x.cantidad*x.precio_unitario, 0)) AS `Paradas (P-D)`,
SUM(IF(x.t_act=1, x.cantidad*x.precio_unitario, 0)) AS `Grandes Reparaciones (BB)`,
SUM(IF(x.t_act=17, x.cantidad*x.precio_unitario, 0)) AS `Siniestros (6S)`,
SUM(IF(x.t_act=13, x.cantidad*x.precio_unitario, 0)) AS `Inversiones (I)`
FROM
(SELECT
YEAR(n.fecha) AS _AÑO,
MONTH(n.fecha) AS _MES,
CONCAT(YEAR(n.fecha), '-', MONTH(n.fecha)) as PERIODO,
COUNT(n.id_not) AS total_ot,
n.id_not,
SUM(c1.cantidad) AS cantidad,
p1.precio_unitario,
ta.id_tipo_actividad_cliente AS t_act
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=n.id_not AND c1.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea AND c1.asunto= @id_asunto
LEFT JOIN gstpr_prod_tipo_actividad_cliente as ta ON ta.id_tipo_actividad_cliente=n.tipo_actividad
" & filtro_ots & "
GROUP BY n.id_not, p1.id_preciario) AS x
GROUP BY x.PERIODO, x.id_not ORDER BY x._AÑO, x._MES) AS z
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=z.id_not AND p.fecha_elimina IS NULL
GROUP BY z.PERIODO, z.id_not ORDER BY z._AÑO, z._MES) as y
GROUP BY y.PERIODO ORDER BY y._AÑO, y._MES) as u
"
        Dim adaptador3 As New MySqlDataAdapter(mostrar3, cone1.conexion)
        ' A new adapter needs its own @id_asunto parameter; the one added to adaptador1 does not
        ' carry over.
        adaptador3.SelectCommand.Parameters.AddWithValue("@id_asunto", id_asunto_)
        ' Cleared for the same reason as tabla01: Fill would otherwise add this call's rows to
        ' those of the previous call.
        tabla02.Clear()
        adaptador3.Fill(tabla02)
        cone1.cerrarConexion()
        Dim contador_pos3 = 3
        Dim contador_color3 = 2

        ' This loop must yield the same periods in the same order as the first one, since both
        ' place row k at y = 3 + 26·k in the same panel. Both queries share filtro_ots, the period
        ' grouping and the year-month order to keep that true.
        For Each row In tabla02.Rows
            ' The partial boxes run from x = 205 to 800 in 85 px steps, just left of their
            ' headers. They sit between the total box and the HR box added by the first loop.
            Dim fila_ordinario_R_M As New TextBox
            fila_ordinario_R_M.Name = "Ordinario_(R-M)"
            ' Each partial follows the same rule as the total column: the certified amount for
            ' t_consulta 1, otherwise its own client hours times precio_hora_cliente.
            fila_ordinario_R_M.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Ordinario (R-M)")), 0, row("hcl Ordinario (R-M)")) * precio_hora_cliente), row("Ordinario (R-M)"))), "N") & " €"
            fila_ordinario_R_M.Height = 20
            fila_ordinario_R_M.Width = 75
            fila_ordinario_R_M.Location = New Point(205, contador_pos3)
            fila_ordinario_R_M.Visible = True
            fila_ordinario_R_M.ReadOnly = True
            fila_ordinario_R_M.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_ordinario_R_M.BackColor = Color.Aquamarine
            Else
                fila_ordinario_R_M.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_ordinario_R_M)

            Dim fila_servicios_SV As New TextBox
            fila_servicios_SV.Name = "Servicios_(SV)"
            ' In the hours modes the hcl partials are never NULL when the period has rows, because
            ' the SQL uses 0 as the IF default. The IsDBNull guard only matters for absent values.
            ' For example, 8 h × 40 gives 320.00 €.
            fila_servicios_SV.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Servicios (SV)")), 0, row("hcl Servicios (SV)")) * precio_hora_cliente), row("Servicios (SV)"))), "N") & " €"
            fila_servicios_SV.Height = 20
            fila_servicios_SV.Width = 75
            fila_servicios_SV.Location = New Point(290, contador_pos3)
            fila_servicios_SV.Visible = True
            fila_servicios_SV.ReadOnly = True
            fila_servicios_SV.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_servicios_SV.BackColor = Color.Aquamarine
            Else
                fila_servicios_SV.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_servicios_SV)

            Dim fila_auxilios_1O_1I As New TextBox
            fila_auxilios_1O_1I.Name = "Auxilios_(1O-1I)"
            ' Here the multiplication sits inside the If's second arm. Since a NULL gives 0 in
            ' both layouts, the result equals that of the Ordinario and Servicios columns.
            fila_auxilios_1O_1I.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Auxilios (1O-1I)")), 0, row("hcl Auxilios (1O-1I)") * precio_hora_cliente)), row("Auxilios (1O-1I)"))), "N") & " €"
            fila_auxilios_1O_1I.Height = 20
            fila_auxilios_1O_1I.Width = 75
            fila_auxilios_1O_1I.Location = New Point(375, contador_pos3)
            fila_auxilios_1O_1I.Visible = True
            fila_auxilios_1O_1I.ReadOnly = True
            fila_auxilios_1O_1I.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_auxilios_1O_1I.BackColor = Color.Aquamarine
            Else
                fila_auxilios_1O_1I.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_auxilios_1O_1I)

            Dim fila_paradas_P_D As New TextBox
            fila_paradas_P_D.Name = "Paradas_(P-D)"
            fila_paradas_P_D.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Paradas (P-D)")), 0, row("hcl Paradas (P-D)") * precio_hora_cliente)), row("Paradas (P-D)"))), "N") & " €"
            fila_paradas_P_D.Height = 20
            fila_paradas_P_D.Width = 75
            fila_paradas_P_D.Location = New Point(460, contador_pos3)
            fila_paradas_P_D.Visible = True
            fila_paradas_P_D.ReadOnly = True
            fila_paradas_P_D.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_paradas_P_D.BackColor = Color.Aquamarine
            Else
                fila_paradas_P_D.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_paradas_P_D)

            Dim fila_grandes_reparaciones_BB As New TextBox
            fila_grandes_reparaciones_BB.Name = "Grandes_Reparaciones_(BB)"
            fila_grandes_reparaciones_BB.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Grandes Reparaciones (BB)")), 0, row("hcl Grandes Reparaciones (BB)") * precio_hora_cliente)), row("Grandes Reparaciones (BB)"))), "N") & " €"
            fila_grandes_reparaciones_BB.Height = 20
            fila_grandes_reparaciones_BB.Width = 75
            fila_grandes_reparaciones_BB.Location = New Point(545, contador_pos3)
            fila_grandes_reparaciones_BB.Visible = True
            fila_grandes_reparaciones_BB.ReadOnly = True
            fila_grandes_reparaciones_BB.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_grandes_reparaciones_BB.BackColor = Color.Aquamarine
            Else
                fila_grandes_reparaciones_BB.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_grandes_reparaciones_BB)

            Dim fila_siniestros_6S As New TextBox
            fila_siniestros_6S.Name = "Siniestros_(6S)"
            fila_siniestros_6S.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Siniestros (6S)")), 0, row("hcl Siniestros (6S)") * precio_hora_cliente)), row("Siniestros (6S)"))), "N") & " €"
            fila_siniestros_6S.Height = 20
            fila_siniestros_6S.Width = 75
            fila_siniestros_6S.Location = New Point(630, contador_pos3)
            fila_siniestros_6S.Visible = True
            fila_siniestros_6S.ReadOnly = True
            fila_siniestros_6S.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_siniestros_6S.BackColor = Color.Aquamarine
            Else
                fila_siniestros_6S.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_siniestros_6S)

            Dim fila_inversiones_I As New TextBox
            fila_inversiones_I.Name = "Inversiones_(I)"
            fila_inversiones_I.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl Inversiones (I)")), 0, row("hcl Inversiones (I)")) * precio_hora_cliente), row("Inversiones (I)"))), "N") & " €"
            fila_inversiones_I.Height = 20
            fila_inversiones_I.Width = 75
            fila_inversiones_I.Location = New Point(715, contador_pos3)
            fila_inversiones_I.Visible = True
            fila_inversiones_I.ReadOnly = True
            fila_inversiones_I.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_inversiones_I.BackColor = Color.Aquamarine
            Else
                fila_inversiones_I.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_inversiones_I)

            Dim fila_suma_parciales As New TextBox
            fila_suma_parciales.Name = "suma_parciales"
            ' Suma_parciales and hcl_Suma_parciales are added in SQL from the seven group columns,
            ' so this box equals the sum of the seven boxes to its left, not the total column.
            fila_suma_parciales.Text = Format(Decimal.Parse(IIf(t_consulta <> 1, (If(IsDBNull(row("hcl_Suma_parciales")), 0, row("hcl_Suma_parciales")) * precio_hora_cliente), row("Suma_parciales"))), "N") & " €"
            fila_suma_parciales.Height = 20
            fila_suma_parciales.Width = 75
            fila_suma_parciales.Location = New Point(800, contador_pos3)
            fila_suma_parciales.Visible = True
            fila_suma_parciales.ReadOnly = True
            fila_suma_parciales.TextAlign = HorizontalAlignment.Right
            If contador_color3 Mod 2 = 0 Then
                fila_suma_parciales.BackColor = Color.Aquamarine
            Else
                fila_suma_parciales.BackColor = Color.White
            End If
            Panel2.Controls.Add(fila_suma_parciales)

            ' contador_color3 and contador_pos3 restart at 2 and 3, the same as the first loop, so
            ' the color and height of each partial match its period's row.
            contador_color3 += 1
            contador_pos3 += 26
        Next
    End Sub
End Class
