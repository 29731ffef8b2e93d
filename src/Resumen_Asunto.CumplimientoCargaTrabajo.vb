' Builds a monthly report from MySQL of how many work orders had their n1 and n2 dates on the same
' day as their first recorded production, and loads a per-order detail list. The Button20 handler
' runs the summary query into table10, shown in DataGridView13. The summary method then totals the
' grid rows into text boxes and enables Button19. Clicking a cell of DataGridView13 fills table11
' and DataGridView12 with one row per order and load date. Both queries build the same optional
' date filter from DateTimePicker14/13 and the radio buttons in TabPage11 and Panel28.
Imports MySqlConnector
Imports System.Linq
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Imports DataGridViewAutoFilter

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form


#Region "Consulta datos carga trabajo n1 y n2"

    ''' <summary>
    ''' Builds the summary in three stages: a WHERE clause from the radio buttons, a grouped SQL
    ''' query filled into table10, and then grid styling and totals read back from the bound grid
    ''' rows.
    ''' </summary>
    Private Sub consulta_carga_trabajo_n1_n2()
        Dim mybd As New Conexion
        ' Turns the picker date into a quoted SQL date literal, padding month and day, so 7 March
        ' 2023 becomes '2023-03-07'; both bounds are used inclusively with >= and <=.
        Dim fecha_inicio_oti = "'" & DateTimePicker14.Value.Year & "-" & Format(DateTimePicker14.Value.Month, "00") & "-" & Format(DateTimePicker14.Value.Day, "00") & "'"
        Dim fecha_fin_oti = "'" & DateTimePicker13.Value.Year & "-" & Format(DateTimePicker13.Value.Month, "00") & "-" & Format(DateTimePicker13.Value.Day, "00") & "'"
        Dim sentencia3 As String
        ' FirstOrDefault returns Nothing when no radio button in the container is checked, so the
        ' .Text reads below need one checked button in TabPage11 and one in Panel28.
        Dim RadioButtonSeleccionado = TabPage11.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim RadioButtonSeleccionado5 = Panel28.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        ' Any choice other than "Periodo Seleccionado" drops the filter entirely. If the inner
        ' radio text matches neither label, sentencia3 stays Nothing, which VB concatenates as an
        ' empty string, so the query runs unfiltered.
        If RadioButtonSeleccionado5.Text = "Periodo Seleccionado" Then
            If (RadioButtonSeleccionado.Text = "Datos por Fecha Inicio OT") Then
                ' Filtering on n.fecha, a column from the LEFT JOIN, also drops load rows with no
                ' matching gstpr_prod_not record, because a NULL date fails both comparisons.
                sentencia3 = " WHERE n.fecha >= " & fecha_inicio_oti & " AND n.fecha <= " & fecha_fin_oti
            ElseIf (RadioButtonSeleccionado.Text = "Datos por Fecha de Carga Trabajo") Then
                sentencia3 = " WHERE pn.fecha_carga >= " & fecha_inicio_oti & " AND pn.fecha_carga <= " & fecha_fin_oti
            End If
        Else
            sentencia3 = ""

        End If

        If Not mybd.isOpen Then
            mybd.abrirConexion()
        End If

        ' The inner query yields one row per order and load date, with primer_dia as the earliest
        ' production date. The outer query groups these by year-month. n1 counts rows whose
        ' fecha_n1 equals primer_dia, and Porc_n1 divides that by the rows that have a fecha_n1.
        ' For example, 8 orders with fecha_n1 and 6 matching gives n1 = 6 and Porc_n1 = 0.75.
        ' No_iniciadas counts orders without any production row.
        Dim mysql = "SELECT
x.PERIODO,
x._AÑO as ANO,
x._MES,
COUNT(x.id_not) as Total_OT,
SUM(IF(ISNULL(x.fecha_n1), 0, 1)) as Total_OT_n1,
SUM(IF(x.fecha_n1= x.primer_dia, 1, 0)) AS n1,
(SUM(IF(x.fecha_n1= x.primer_dia, 1, 0))/SUM(IF(ISNULL(x.fecha_n1), 0, 1))) as Porc_n1,
SUM(IF(ISNULL(x.fecha_n2), 0, 1)) as Total_OT_n2,
SUM(IF(x.fecha_n2= x.primer_dia, 1, 0)) AS n2,
(SUM(IF(x.fecha_n2= x.primer_dia, 1, 0))/SUM(IF(ISNULL(x.fecha_n2), 0, 1))) as Porc_n2,
SUM(IF(ISNULL(x.primer_dia), 1, 0)) as No_iniciadas
FROM(
SELECT
CONCAT( YEAR ( pn.fecha_carga ), '-', MONTH ( pn.fecha_carga ) ) AS PERIODO,
YEAR ( pn.fecha_carga ) AS _AÑO,
MONTH ( pn.fecha_carga ) AS _MES,
pn.id_not,
n.not_nueva,
pn.fecha_carga,
pn.fecha_n1,
pn.fecha_n2,
MIN(p.fecha) as primer_dia
FROM gstpr_prod_programacion_n1_n2 as pn
LEFT JOIN gstpr_prod_not as n on n.id_not=pn.id_not
LEFT JOIN gstpr_prod_produccion as p on p.id_not=n.id_not " & sentencia3 & " GROUP BY pn.id_not, pn.fecha_carga) as x GROUP BY x.PERIODO"
        Dim conx = mybd.conectionString
        Dim builder As MySqlCommandBuilder
        Dim adapter As New MySqlDataAdapter
        Dim bs2 As New BindingSource
        adapter = New MySqlDataAdapter(mysql, conx)
        builder = New MySqlCommandBuilder(adapter)
        ' Clearing removes the rows of any earlier run so that a refill does not append to them;
        ' table10 is a form-level table reused on every click.
        table10.Clear()
        table10.Locale = Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table10)
        bs2.DataSource = table10
        DataGridView13.DataSource = bs2

        'Cerrar la conexion
        mybd.cerrarConexion()


        ' With no rows the method returns before styling and totals, so the text boxes keep their
        ' previous values and Button19 is left as it was.
        If table10.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If

        DataGridView13.Columns("PERIODO").Width = 60
        DataGridView13.Columns("ANO").Width = 40
        DataGridView13.Columns("_MES").Width = 40
        DataGridView13.Columns("n1").Width = 40
        DataGridView13.Columns("Porc_n1").Width = 60
        DataGridView13.Columns("n2").Width = 40
        DataGridView13.Columns("Porc_n2").Width = 60
        DataGridView13.Columns("Total_OT").Width = 70
        DataGridView13.Columns("Total_OT_n1").Width = 70
        DataGridView13.Columns("Total_OT_n2").Width = 70
        DataGridView13.Columns("No_iniciadas").Width = 70

        DataGridView13.Columns("PERIODO").ReadOnly = True
        DataGridView13.Columns("ANO").ReadOnly = True
        DataGridView13.Columns("_MES").ReadOnly = True
        DataGridView13.Columns("n1").ReadOnly = True
        DataGridView13.Columns("Porc_n1").ReadOnly = True
        DataGridView13.Columns("n2").ReadOnly = True
        DataGridView13.Columns("Porc_n2").ReadOnly = True
        DataGridView13.Columns("Total_OT").ReadOnly = True
        DataGridView13.Columns("Total_OT_n1").ReadOnly = True
        DataGridView13.Columns("Total_OT_n2").ReadOnly = True
        DataGridView13.Columns("No_iniciadas").ReadOnly = True


        ' The count columns use N2, so they show two decimals even though they hold whole counts.
        DataGridView13.Columns("n1").DefaultCellStyle.Format = "N2"
        DataGridView13.Columns("Porc_n1").DefaultCellStyle.Format = "0.00%"
        DataGridView13.Columns("n2").DefaultCellStyle.Format = "N2"
        DataGridView13.Columns("Porc_n2").DefaultCellStyle.Format = "0.00%"
        DataGridView13.Columns("Total_OT").DefaultCellStyle.Format = "N2"
        DataGridView13.Columns("Total_OT_n1").DefaultCellStyle.Format = "N2"
        DataGridView13.Columns("Total_OT_n2").DefaultCellStyle.Format = "N2"
        DataGridView13.Columns("No_iniciadas").DefaultCellStyle.Format = "N2"

        DataGridView13.Columns("PERIODO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("ANO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("_MES").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("n1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("Porc_n1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("n2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("Porc_n2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("Total_OT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("Total_OT_n1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("Total_OT_n2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView13.Columns("No_iniciadas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Turning off the new-row placeholder keeps it out of the row loop that follows.
        DataGridView13.AllowUserToAddRows = False

        'pongo los resumenes
        Dim row As DataGridViewRow
        ' Doubles collect the column totals across all periods; they are passed through
        ' Decimal.Parse only for display.
        Dim suma_ot_n1, suma_ot_n2, suma_ot, suma_n1, suma_n2, suma_no_iniciadas As Double

        suma_ot_n1 = 0
        suma_ot_n2 = 0
        suma_ot = 0
        suma_n1 = 0
        suma_n2 = 0
        suma_no_iniciadas = 0

        ' The cells are read by position, so indexes 3, 4, 5, 7, 8 and 10 must match the order of
        ' Total_OT, Total_OT_n1, n1, Total_OT_n2, n2 and No_iniciadas in the SELECT. Reordering
        ' the query's columns would sum the wrong values.
        For Each row In DataGridView13.Rows
            suma_ot = suma_ot + IIf(IsDBNull(row.Cells(3).Value), 0, row.Cells(3).Value)
            suma_ot_n1 = suma_ot_n1 + IIf(IsDBNull(row.Cells(4).Value), 0, row.Cells(4).Value)
            suma_n1 = suma_n1 + IIf(IsDBNull(row.Cells(5).Value), 0, row.Cells(5).Value)
            suma_ot_n2 = suma_ot_n2 + IIf(IsDBNull(row.Cells(7).Value), 0, row.Cells(7).Value)
            suma_n2 = suma_n2 + IIf(IsDBNull(row.Cells(8).Value), 0, row.Cells(8).Value)
            suma_no_iniciadas = suma_no_iniciadas + IIf(IsDBNull(row.Cells(10).Value), 0, row.Cells(10).Value)
        Next

        ' The Double is implicitly converted to a string and parsed back as a Decimal under the
        ' current culture before being formatted with "N".
        TextBox69.Text = Format(Decimal.Parse(suma_ot_n1), "N")
        TextBox70.Text = Format(Decimal.Parse(suma_ot_n2), "N")
        TextBox71.Text = Format(Decimal.Parse(suma_ot), "N")
        TextBox74.Text = Format(Decimal.Parse(suma_ot), "N")
        TextBox68.Text = Format(Decimal.Parse(suma_n1), "N")
        TextBox66.Text = Format(Decimal.Parse(suma_n2), "N")
        TextBox72.Text = Format(Decimal.Parse(suma_n1 + suma_n2), "N")
        TextBox75.Text = Format(Decimal.Parse(suma_no_iniciadas), "N")

        ' The overall rates are recomputed from the summed counts, not averaged from the monthly
        ' Porc values. For example, 6 of 8 plus 9 of 12 gives 15/20 = 75.00%. A zero denominator
        ' shows 0 instead of dividing.
        TextBox65.Text = Format(Decimal.Parse(If(suma_ot_n1 = 0, 0, suma_n1 / suma_ot_n1)), "00.00%")
        TextBox67.Text = Format(Decimal.Parse(If(suma_ot_n2 = 0, 0, suma_n2 / suma_ot_n2)), "00.00%")
        ' The combined rate and the not-started rate both use the total order count as the
        ' denominator.
        TextBox73.Text = Format(Decimal.Parse((suma_n1 + suma_n2) / suma_ot), "00.00%")
        TextBox76.Text = Format(Decimal.Parse(suma_no_iniciadas / suma_ot), "00.00%")

        ' Button19 becomes usable only after a summary with at least one row has loaded.
        Button19.Enabled = True

    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        consulta_carga_trabajo_n1_n2()
    End Sub

    ''' <summary>
    ''' Loads the per-order detail into table11 using the same date-filter rules as the summary. The
    ''' clicked cell's row and column are not read, so any click runs the same query.
    ''' </summary>
    Private Sub DataGridView13_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView13.CellClick
        Dim mybd As New Conexion
        Dim fecha_inicio_oti = "'" & DateTimePicker14.Value.Year & "-" & Format(DateTimePicker14.Value.Month, "00") & "-" & Format(DateTimePicker14.Value.Day, "00") & "'"
        Dim fecha_fin_oti = "'" & DateTimePicker13.Value.Year & "-" & Format(DateTimePicker13.Value.Month, "00") & "-" & Format(DateTimePicker13.Value.Day, "00") & "'"
        Dim sentencia As String
        Dim RadioButtonSeleccionado = TabPage11.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim RadioButtonSeleccionado5 = Panel28.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If RadioButtonSeleccionado5.Text = "Periodo Seleccionado" Then
            If (RadioButtonSeleccionado.Text = "Datos por Fecha Inicio OT") Then
                sentencia = "WHERE n.fecha >= " & fecha_inicio_oti & " AND n.fecha <= " & fecha_fin_oti
            ElseIf (RadioButtonSeleccionado.Text = "Datos por Fecha de Carga Trabajo") Then
                sentencia = "WHERE pn.fecha_carga >= " & fecha_inicio_oti & " AND pn.fecha_carga <= " & fecha_fin_oti
            End If
        Else
            sentencia = ""

        End If
        If Not mybd.isOpen Then
            mybd.abrirConexion()
        End If
        ' Uses the same joins as the summary's inner query plus gstpr_prod_tag, matched on
        ' Ubicacion_TAG = pn.unidad to bring in zona. There is no outer aggregation, so each load
        ' date and order stays a separate row.
        Dim mysql = "SELECT
CONCAT( YEAR ( pn.fecha_carga ), '-', MONTH ( pn.fecha_carga ) ) AS PERIODO,
YEAR ( pn.fecha_carga ) AS ANO,
MONTH ( pn.fecha_carga ) AS _MES,
pn.id_not,
n.not_nueva,
pn.fecha_carga,
pn.fecha_n1,
pn.fecha_n2,
MIN(p.fecha) as primer_dia,
t.zona
FROM gstpr_prod_programacion_n1_n2 as pn
LEFT JOIN gstpr_prod_not as n on n.id_not=pn.id_not
LEFT JOIN gstpr_prod_tag as t on t.Ubicacion_TAG=pn.unidad
LEFT JOIN gstpr_prod_produccion as p on p.id_not=n.id_not " & sentencia & " GROUP BY pn.fecha_carga, pn.id_not"
        Dim conx = mybd.conectionString
        Dim builder As MySqlCommandBuilder
        Dim adapter As New MySqlDataAdapter
        Dim bs2 As New BindingSource
        adapter = New MySqlDataAdapter(mysql, conx)
        builder = New MySqlCommandBuilder(adapter)
        ' table11 is cleared before refilling so each click replaces the detail rows instead of
        ' adding to them.
        table11.Clear()
        table11.Locale = Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table11)
        bs2.DataSource = table11
        DataGridView12.DataSource = bs2

        'Cerrar la conexion
        mybd.cerrarConexion()

        'Estilo Columnas
        DataGridView12.Columns("id_not").Visible = False
        ' The period columns are hidden because the detail grid shows order-level data; they
        ' remain in table11.
        DataGridView12.Columns("PERIODO").Visible = False
        DataGridView12.Columns("ANO").Visible = False
        DataGridView12.Columns("_MES").Visible = False

        DataGridView12.Columns("id_not").Width = 90
        DataGridView12.Columns("not_nueva").Width = 90
        DataGridView12.Columns("fecha_carga").Width = 90
        DataGridView12.Columns("fecha_n1").Width = 90
        DataGridView12.Columns("fecha_n2").Width = 90
        DataGridView12.Columns("primer_dia").Width = 90
        DataGridView12.Columns("zona").Width = 90

        DataGridView12.Columns("not_nueva").ReadOnly = True
        DataGridView12.Columns("fecha_carga").ReadOnly = True
        DataGridView12.Columns("fecha_n1").ReadOnly = True
        DataGridView12.Columns("fecha_n2").ReadOnly = True
        DataGridView12.Columns("primer_dia").ReadOnly = True
        DataGridView12.Columns("zona").ReadOnly = True

        DataGridView12.Columns("not_nueva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView12.Columns("fecha_carga").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView12.Columns("fecha_n1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView12.Columns("fecha_n2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView12.Columns("primer_dia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView12.Columns("zona").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView12.AllowUserToAddRows = False
        ' Unlike the summary, the detail load has no empty-result check, so Button21 is enabled
        ' even when no rows come back.
        Button21.Enabled = True
    End Sub

#End Region
End Class
