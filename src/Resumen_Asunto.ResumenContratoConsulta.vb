' Builds a monthly summary of hours and amounts for the current matter (id_asunto_) and shows it
' in DataGridView4 with totals in three text boxes. consulta_general reads the checked radio
' button of several panels, turns each choice into SQL fragments, and splices them into one nested
' MySQL query. It then fills the shared table04 through a MySqlDataAdapter, binds the result to
' the grid and sums its hours and amount columns. Every panel is expected to have one checked
' button, since each selection's Text is read without a null check.
Imports NorlaLor.Funciones
Imports MySqlConnector
Imports System.Net.Mail
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System.Windows.Forms.ComponentModel.Com2Interop

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

#Region "CREAR TABLAS"

    ''' <summary>
    ''' Each radio choice sets strings that are empty when unused, so the query text is the same
    ''' skeleton in every mode and only the fragments change.
    ''' </summary>
    Private Sub consulta_general()

        Dim con As New Conexion
        ' FirstOrDefault returns the checked button; the branches compare its visible Text, so
        ' renaming a button's caption changes which branch runs.
        Dim resultados As IEnumerable(Of RadioButton) = Panel219.Controls.OfType(Of RadioButton)()
        Dim seleccionado As RadioButton = resultados.FirstOrDefault(Function(r) r.Checked)
        Dim order As String
        Dim order_sel As String
        ' "Con Nº OT" adds not_nueva to the select list and appends ", w.id_not" after the outer
        ' GROUP BY, splitting each month into one row per OT.
        If seleccionado.Text = "Con Nº OT" Then
            order = ", w.not_nueva"
            order_sel = ", w.id_not "
        Else
            order = ""
            order_sel = ""
        End If

        Dim resultados1 As IEnumerable(Of RadioButton) = Panel14.Controls.OfType(Of RadioButton)()
        Dim seleccionado1 As RadioButton = resultados1.FirstOrDefault(Function(r) r.Checked)

        Dim filtro_grabar_cliente As String
        Dim campo_fecha_periodo As String

        ' Dates become quoted, zero-padded year-month-day literals so they compare directly with
        ' MySQL DATE values in the filters below.
        Dim fecha_ini = "'" & DateTimePicker9.Value.Year & "-" & Format(DateTimePicker9.Value.Month, "00") & "-" & Format(DateTimePicker9.Value.Day, "00") & "'"
        Dim fecha_fin = "'" & DateTimePicker10.Value.Year & "-" & Format(DateTimePicker10.Value.Month, "00") & "-" & Format(DateTimePicker10.Value.Day, "00") & "'"

        Dim resultados2 As IEnumerable(Of RadioButton) = Panel18.Controls.OfType(Of RadioButton)()
        Dim fechaseleccionada As RadioButton = resultados2.FirstOrDefault(Function(r) r.Checked)

        Dim resultados3 As IEnumerable(Of RadioButton) = Panel215.Controls.OfType(Of RadioButton)()
        Dim rb_tipo_importe As RadioButton = resultados3.FirstOrDefault(Function(r) r.Checked)
        Dim tabla_importe, filtro_certificacion As String
        ' Ejecutado and Certificado read their amounts from different tables; Certificado also
        ' keeps only OTs that have both an end date and a certification.
        If rb_tipo_importe.Text = "Ejecutado" Then
            tabla_importe = "gstpr_prod_ejecutado"
            filtro_certificacion = ""
        ElseIf rb_tipo_importe.Text = "Certificado" Then
            tabla_importe = "gstpr_prod_certificado"
            filtro_certificacion = " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL "
        End If
        Dim fec_trabajo, fec_trabajo2, filtro_periodo As String
        ' For the whole contract, no date filter is applied anywhere, but campo_fecha_periodo is
        ' still set because it decides which date gives each OT its year and month.
        If seleccionado1.Text = "Contrato Completo" Then
            fec_trabajo = ""
            fec_trabajo2 = ""
            If fechaseleccionada.Text = "Datos por Fecha Inicio OT" Then
                campo_fecha_periodo = "n.fecha"
            ElseIf fechaseleccionada.Text = "Datos por Fecha Fin OT" Then
                campo_fecha_periodo = "n.fecha_fin"
            ElseIf fechaseleccionada.Text = "Datos por Fecha de Trabajo" Then
                campo_fecha_periodo = "p.fecha"
            End If
            filtro_periodo = ""
        Else
            ' These two filters limit amount lines (c1) and production lines (p1) to the chosen
            ' range, while filtro_periodo limits which OTs appear at all, based on the chosen date
            ' field.
            fec_trabajo = " AND c1.fecha >= " & fecha_ini & " and c1.fecha <= " & fecha_fin & " "
            fec_trabajo2 = " And p1.fecha >= " & fecha_ini & " And p1.fecha <= " & fecha_fin & " "
            If fechaseleccionada.Text = "Datos por Fecha Inicio OT" Then
                campo_fecha_periodo = "n.fecha"
                filtro_periodo = " AND n.fecha >= " & fecha_ini & " AND n.fecha <= " & fecha_fin
            ElseIf fechaseleccionada.Text = "Datos por Fecha Fin OT" Then
                campo_fecha_periodo = "n.fecha_fin"
                filtro_periodo = " AND n.fecha_fin >= " & fecha_ini & " AND n.fecha_fin <= " & fecha_fin
            ElseIf fechaseleccionada.Text = "Datos por Fecha de Trabajo" Then
                campo_fecha_periodo = "p.fecha"
                filtro_periodo = " AND p.fecha >= " & fecha_ini & " AND p.fecha <= " & fecha_fin
            End If
        End If

        Dim resultados4 As IEnumerable(Of RadioButton) = Panel16.Controls.OfType(Of RadioButton)()
        Dim horas As RadioButton = resultados4.FirstOrDefault(Function(r) r.Checked)
        Dim column_horas, column_horas2 As String
        ' The non-"Hr" option reads the hcl column and keeps only production rows with
        ' grabar_cliente = 'S', in both production joins, so the inner hour totals and the outer
        ' ones use the same rows.
        If horas.Text = "Hr" Then
            filtro_grabar_cliente = ""
            column_horas = "hr"
            column_horas2 = ""
        Else
            filtro_grabar_cliente = " AND p1.grabar_cliente = 'S'"
            column_horas = "hcl"
            column_horas2 = " AND p.grabar_cliente = 'S'"
        End If


        Dim resultados5 As IEnumerable(Of RadioButton) = TabPage4.Controls.OfType(Of RadioButton)()
        Dim rb_agrupacion As RadioButton = resultados5.FirstOrDefault(Function(r) r.Checked)
        Dim group_by, column_grup_march, column_from_select, column_grup_by, column_secundary As String

        ' Each grouping adds a name column, the joins needed to get it, and an extra inner GROUP
        ' BY key so hours are split per name within each OT. "General" adds none of these, leaving
        ' one row per year and month.
        If rb_agrupacion.Text = "General" Then

            group_by = "GROUP BY w._ANO, w._MES "
            column_secundary = ""
            column_grup_march = ""
            column_from_select = ""
            column_grup_by = ""

        ElseIf rb_agrupacion.Text = "Subasuntos" Then
            ' Subasuntos and Jefes Equipo take their key from the production row p1, so one OT can
            ' spread across several names.
            group_by = "GROUP BY w.nombre, w._ANO, w._MES "
            column_secundary = ", s.nombre_subasunto AS nombre "
            column_grup_march = ", w.nombre "
            column_from_select = "LEFT JOIN subasuntos as s on s.id_subasunto=p1.id_subasunto "
            column_grup_by = ", p1.id_subasunto"

        ElseIf rb_agrupacion.Text = "Supervisores" Then
            group_by = "GROUP BY w.nombre, w._ANO, w._MES "
            column_secundary = ", s.cod_supervisor AS nombre "
            column_grup_march = ", w.nombre "
            ' The supervisor belongs to the OT rather than to a production row, so the OT table is
            ' joined again through y.id_not.
            column_from_select = "LEFT JOIN gstpr_prod_not as n1 on n1.id_not=y.id_not 
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n1.id_supervisor "
            column_grup_by = ", n1.id_supervisor"

        ElseIf rb_agrupacion.Text = "Jefes Equipo" Then
            group_by = "GROUP BY w.nombre, w._ANO, w._MES "
            column_secundary = ", s.nombre_completo AS nombre "
            column_grup_march = ", w.nombre "
            column_from_select = "LEFT JOIN empleados as s on s.cod_empleado=p1.id_jefeequipo "
            column_grup_by = ", p1.id_jefeequipo"
        ElseIf rb_agrupacion.Text = "Improductivos" Then
            ' Improductivos and Carga Trabajo output an empty name and add no grouping key, so the
            ' results match General apart from the extra blank nombre column.
            group_by = "GROUP BY w.nombre, w._ANO, w._MES "
            column_secundary = ", '' AS nombre "
            column_grup_march = ", w.nombre "
            column_from_select = ""
            column_from_select = ""
            column_grup_by = ""

        ElseIf rb_agrupacion.Text = "Carga Trabajo" Then
            group_by = "GROUP BY w.nombre, w._ANO, w._MES "
            column_secundary = ", '' AS nombre "
            column_grup_march = ", w.nombre "
            column_from_select = ""
            column_grup_by = ""
        End If

        If Not con.isOpen Then
            con.abrirConexion()
        End If

        ' Innermost query x: hours per OT for the listed hour types, limited to OTs with lines in
        ' the amount table. y: adds the OT amount as quantity times unit price. w: splits that
        ' amount by hours share. For example, an amount of 1000 with 40 hours, of which subasunto
        ' A has 30 and B has 10, gives certif_je 750 and 250. The outer level sums by period and
        ' computes precio_medio as amount per hour.
        Dim query04 As String = "SELECT
w._ANO, w._MES, w.PERIODO,
SUM(w.horas_f) as horas,
sum(w.certif_je) as certificado,
sum(w.certif_je)/SUM(w.horas_f) as precio_medio
" & column_grup_march & order & " 
FROM(
SELECT
y.*,
SUM(IF(p1.id_tipohora IN (1,2,3,4,5,6,9,16,17), p1." & column_horas & ", NULL)) as horas_f,
y.certificado*(SUM(IF(p1.id_tipohora IN (1,2,3,4,5,6,9,16,17), p1." & column_horas & ", NULL))/y.horas) as certif_je
" & column_secundary & "
FROM(
SELECT
x.*,
SUM(c1.cantidad*pc.precio_unitario) AS certificado
FROM
(SELECT
YEAR(" & campo_fecha_periodo & ") AS _ANO,
MONTH(" & campo_fecha_periodo & ") AS _MES,
CONCAT(YEAR(" & campo_fecha_periodo & "), '-', MONTH(" & campo_fecha_periodo & ")) as PERIODO,
n.id_not,
SUM(IF(p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p." & column_horas & ", NULL)) AS horas,
n.not_nueva
FROM
gstpr_prod_not AS n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL " & column_horas2 & "
 WHERE n.id_asunto= " & id_asunto_ & " AND n.fecha_eliminacion IS NULL " & filtro_certificacion & filtro_periodo & "
AND n.id_not IN (SELECT c.id_not FROM " & tabla_importe & " AS c WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & id_asunto_ & ")
GROUP BY n.id_not) AS x
LEFT JOIN " & tabla_importe & " AS c1 ON c1.id_not=x.id_not AND c1.fecha_eliminacion IS NULL " & fec_trabajo & "
LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_preciario=c1.linea
GROUP BY x.id_not) as y
LEFT JOIN gstpr_prod_produccion AS p1 ON p1.id_not=y.id_not and p1.fecha_elimina IS NULL " & filtro_grabar_cliente & fec_trabajo2 & column_from_select & " 
GROUP BY y.id_not " & column_grup_by & ") as w " & group_by & order_sel
        Dim conString As String = con.conectionString
        Dim MyAdapter As New MySqlDataAdapter()
        Dim bSource As New BindingSource()

        ' The adapter gets the connection string and manages its own connection during Fill.
        MyAdapter = New MySqlDataAdapter(query04, conString)
        Dim commandBuilder04 As New MySqlCommandBuilder(MyAdapter)

        table04.Locale = System.Globalization.CultureInfo.InvariantCulture
        ' Clearing table04 first stops a repeated search from adding rows on top of the previous
        ' result.
        table04.Clear()
        Try
            MyAdapter.Fill(table04)
        Finally
            con.cerrarConexion()
        End Try
        bSource.DataSource = table04

        DataGridView4.DataSource = bSource
        ' The column settings below use names from the query, so they only run when rows exist.
        If table04.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
        Else
            DataGridView4.Columns("_ANO").Width = 60
            DataGridView4.Columns("_MES").Width = 60
            DataGridView4.Columns("PERIODO").Width = 60
            DataGridView4.Columns("certificado").Width = 75
            DataGridView4.Columns("horas").Width = 70
            DataGridView4.Columns("precio_medio").Width = 70
            DataGridView4.Columns("PERIODO").ReadOnly = True
            DataGridView4.Columns("certificado").ReadOnly = True
            DataGridView4.Columns("horas").ReadOnly = True
            DataGridView4.Columns("precio_medio").ReadOnly = True
            DataGridView4.Columns("certificado").DefaultCellStyle.Format = "C2"
            DataGridView4.Columns("precio_medio").DefaultCellStyle.Format = "C2"
            ' Turning off the new-row placeholder before the loop keeps the empty editing row out
            ' of the totals.
            DataGridView4.AllowUserToAddRows = False
            Dim total_certificado, total_horas As Double
            ' Cells(3) and Cells(4) are horas and certificado, based on the select-list order. Any
            ' grouping or OT column comes after them, so the indexes stay valid in every mode.
            ' DBNull counts as zero.
            For Each row As DataGridViewRow In DataGridView4.Rows
                total_certificado += IIf(IsDBNull(row.Cells(4).Value), 0, row.Cells(4).Value)
                total_horas += IIf(IsDBNull(row.Cells(3).Value), 0, row.Cells(3).Value)
            Next

            TextBox51.Text = Format(Decimal.Parse(total_certificado), "N") & " €"
            TextBox52.Text = Format(Decimal.Parse(total_horas), "N")
            ' The average is the total amount divided by the total hours, not the mean of the row
            ' averages. For example, 1500 over 60 hours shows 25,00 €. It is left blank when there
            ' are no hours, to avoid dividing by zero.
            TextBox56.Text = If(total_horas <> 0, Format(Decimal.Parse(total_certificado / total_horas), "N") & " €", "")
        End If


    End Sub

#End Region

End Class
