' Builds and shows a per-month summary of normal hours (HN_Dir) and extra hours (HE) for the
' current id_asunto, plus the excess of extra hours over an allowance and its price. Four
' radio-button panels choose the hour column (hr or hcl), whether each sum is limited to rows with
' grabar_cliente = 'S', and whether the allowance is a percentage or a fixed amount. These choices
' become SQL fragments inside a grouped subquery, and the outer query derives diferencia and total
' from them. The rows fill DataGridView9, and their column sums go into TextBox40 to TextBox43.
' ComboBox2 presets the inputs, and Button13 runs the query.
Imports MySqlConnector
Imports System.Globalization
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the checked radio button in each of Panel8 to Panel11, so each panel needs one checked
    ''' option. TextBox39 gives the allowance and TextBox44 gives the price, and the query runs only
    ''' when both are filled in.
    ''' </summary>
    Private Sub consulta_hn_he_11188()
        Dim c As New Conexion
        Dim rb_tipo As RadioButton = Panel8.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipohora As RadioButton = Panel9.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipo_HE As RadioButton = Panel10.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipo_HN As RadioButton = Panel11.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim columna_he As String
        Dim columna_hn_dir, _valor, _precio, calc_total As String
        _valor = TextBox39.Text
        _precio = TextBox44.Text
        If _valor = "" Or _precio = "" Then
            MsgBox("Introduce un valor y un precio")
            Exit Sub
        End If

        ' The Hr option sums p.hr and any other option sums p.hcl. Within each branch, the "Todas"
        ' options count every row, and the other options keep only rows where grabar_cliente =
        ' 'S'.
        If rb_tipohora.Text = "Hr" Then
            If rb_tipo_HE.Text = "Todas HE" Then
                ' Type ids 2, 3, 4, 5, 16 and 17 count toward HE. Every other id adds 0, so a
                ' month with none of them gives HE = 0 and not NULL.
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) ,p.hr,0)) AS HE "
            Else
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) AND grabar_cliente= 'S', p.hr,0)) AS HE "
            End If
            If rb_tipo_HN.Text = "Todas HN" Then
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11), p.hr, 0)) AS HN_Dir, "
            Else
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11) AND grabar_cliente= 'S', p.hr, 0)) AS HN_Dir, "
            End If
        Else
            If rb_tipo_HE.Text = "Todas HE" Then
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) ,p.hcl,0)) AS HE "
            Else
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) AND grabar_cliente= 'S', p.hcl,0)) AS HE "
            End If
            If rb_tipo_HN.Text = "Todas HN" Then
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11), p.hcl, 0)) AS HN_Dir, "
            Else
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11) AND grabar_cliente= 'S', p.hcl, 0)) AS HN_Dir, "
            End If
        End If

        ' In % mode the allowance is a share of all hours. For example, valor 8 becomes 0.08, so
        ' with HN_Dir 100 and HE 20 the result is diferencia = 20 - 120 * 0.08 = 10.4, and with
        ' precio 8.16 the total is about 84.86. A negative result is clamped to 0.
        If rb_tipo.Text = "%" Then
            ' Val(_valor) / 100 may format with a comma decimal separator in the current culture.
            ' The comma is replaced with a dot so that MySQL reads it as a numeric literal.
            calc_total = "IF(z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & ") <= 0, 0, z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & ")) AS diferencia,
                        IF((z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & "))* @precio <= 0, 0, (z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & "))* @precio) AS total "
        Else
            ' In fixed mode the allowance is subtracted straight from HE. For example, valor 10
            ' with HE 25 gives diferencia 15, and with precio 20.40 the total is 306. An HE at or
            ' below the allowance gives 0 for both.
            calc_total = "IF(z.HE- " & Val(_valor).ToString.Replace(",", ".") & "<= 0, 0, z.HE- " & Val(_valor).ToString.Replace(",", ".") & ") AS diferencia,
                        IF((z.HE- " & Val(_valor).ToString.Replace(",", ".") & ") * @precio <= 0, 0, (z.HE- " & Val(_valor).ToString.Replace(",", ".") & ") * @precio) AS total "
        End If

        If Not c.isOpen Then c.abrirConexion()

        ' The inner query groups by PERIODO, which joins year and month without zero padding. The
        ' numeric _ANO and _MES columns are what keep the months in calendar order. The outer
        ' SELECT z.* keeps the inner column order: _ANO, _MES, PERIODO, HN_Dir, HE, then
        ' diferencia and total.
        Dim sql As String = "SELECT
z.*, " & calc_total & "FROM (
SELECT
YEAR(p.fecha) AS _ANO,
MONTH(p.fecha) AS _MES,
CONCAT(YEAR(p.fecha), '-', MONTH(p.fecha)) as PERIODO, " & columna_hn_dir & columna_he & "
FROM gstpr_prod_produccion AS p
WHERE p.id_asunto= " & id_asunto_ & " AND p.fecha_elimina IS NULL GROUP BY PERIODO ORDER BY _ANO, _MES) AS z"
        Dim connexioString = c.conectionString
        Dim adaptador As MySqlDataAdapter = New MySqlDataAdapter()
        Dim source As BindingSource = New BindingSource()
        ' The adapter is built from the connection string, so Fill opens and closes its own
        ' connection. The Conexion object is closed in the Finally block even when Fill throws.
        adaptador = New MySqlDataAdapter(sql, connexioString)
        ' The price is bound as a string with a dot decimal, and MySQL converts it to a number in
        ' the @precio arithmetic.
        adaptador.SelectCommand.Parameters.AddWithValue("@precio", _precio.Replace(",", "."))
        Dim commandBuilder As MySqlCommandBuilder = New MySqlCommandBuilder(adaptador)
        Dim table As DataTable = New DataTable()
        table.Locale = CultureInfo.InvariantCulture
        Try
            adaptador.Fill(table)
        Finally
            c.cerrarConexion()
        End Try
        ' The grid is rebound before the empty check, so an empty result clears the old rows. It
        ' then exits before styling, and the earlier totals stay in the text boxes.
        source.DataSource = table
        DataGridView9.DataSource = source
        If table.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If

        DataGridView9.Columns("_ANO").Visible = False
        DataGridView9.Columns("_MES").Visible = False
        DataGridView9.Columns("PERIODO").Width = 70
        DataGridView9.Columns("HN_Dir").Width = 70
        DataGridView9.Columns("HE").Width = 70
        DataGridView9.Columns("diferencia").Width = 70
        DataGridView9.Columns("total").Width = 85
        DataGridView9.Columns("PERIODO").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("HN_Dir").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("HE").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("diferencia").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("total").DefaultCellStyle.Format = "C2"

        ' Turning off the new-row placeholder before counting keeps it out of TextBox38 and out of
        ' the sums.
        DataGridView9.AllowUserToAddRows = False
        TextBox38.Text = DataGridView9.Rows.Count
        Dim Valor1, Valor2, Valor3, Valor4 As Double
        ' Cells 3 to 6 follow the query's column order: HN_Dir, HE, diferencia and total. A NULL
        ' cell counts as 0.
        For Each r As DataGridViewRow In DataGridView9.Rows
            Valor1 = Valor1 + (IIf(IsDBNull(r.Cells(3).Value), 0, r.Cells(3).Value))
            Valor2 = Valor2 + (IIf(IsDBNull(r.Cells(4).Value), 0, r.Cells(4).Value))
            Valor3 = Valor3 + (IIf(IsDBNull(r.Cells(5).Value), 0, r.Cells(5).Value))
            Valor4 = Valor4 + (IIf(IsDBNull(r.Cells(6).Value), 0, r.Cells(6).Value))
        Next
        ' Each Double is turned into text and parsed back as a Decimal, then shown with the
        ' current culture's number format.
        TextBox40.Text = Format(Decimal.Parse(Valor1), "N")
        TextBox41.Text = Format(Decimal.Parse(Valor2), "N")
        TextBox42.Text = Format(Decimal.Parse(Valor3), "N")
        TextBox43.Text = Format(Decimal.Parse(Valor4), "N")
    End Sub
    ''' <summary>
    ''' Uses the same inputs, query, grid and totals as consulta_hn_he_11188 and gives the same
    ''' result for the same control state.
    ''' </summary>
    Private Sub consulta_gruas_11188()
        Dim c As New Conexion
        Dim rb_tipo As RadioButton = Panel8.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipohora As RadioButton = Panel9.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipo_HE As RadioButton = Panel10.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim rb_tipo_HN As RadioButton = Panel11.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim columna_he As String
        Dim columna_hn_dir, _valor, _precio, calc_total As String
        _valor = TextBox39.Text
        _precio = TextBox44.Text
        If _valor = "" Or _precio = "" Then
            MsgBox("Introduce un valor y un precio")
            Exit Sub
        End If

        If rb_tipohora.Text = "Hr" Then
            If rb_tipo_HE.Text = "Todas HE" Then
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) ,p.hr,0)) AS HE "
            Else
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) AND grabar_cliente= 'S', p.hr,0)) AS HE "
            End If
            If rb_tipo_HN.Text = "Todas HN" Then
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11), p.hr, 0)) AS HN_Dir, "
            Else
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11) AND grabar_cliente= 'S', p.hr, 0)) AS HN_Dir, "
            End If
        Else
            If rb_tipo_HE.Text = "Todas HE" Then
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) ,p.hcl,0)) AS HE "
            Else
                columna_he = " SUM(If(p.id_tipohora In (2, 3, 4, 5, 16, 17) AND grabar_cliente= 'S', p.hcl,0)) AS HE "
            End If
            If rb_tipo_HN.Text = "Todas HN" Then
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11), p.hcl, 0)) AS HN_Dir, "
            Else
                columna_hn_dir = " SUM(IF(p.id_tipohora IN (1, 6, 9, 11) AND grabar_cliente= 'S', p.hcl, 0)) AS HN_Dir, "
            End If
        End If

        If rb_tipo.Text = "%" Then
            calc_total = "IF(z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & ") <= 0, 0, z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & ")) AS diferencia,
                        IF((z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & "))* @precio <= 0, 0, (z.HE-((z.HN_Dir+z.HE) * " & (Val(_valor) / 100).ToString.Replace(",", ".") & "))* @precio) AS total "
        Else
            calc_total = "IF(z.HE- " & Val(_valor).ToString.Replace(",", ".") & "<= 0, 0, z.HE- " & Val(_valor).ToString.Replace(",", ".") & ") AS diferencia,
                        IF((z.HE- " & Val(_valor).ToString.Replace(",", ".") & ") * @precio <= 0, 0, (z.HE- " & Val(_valor).ToString.Replace(",", ".") & ") * @precio) AS total "
        End If

        If Not c.isOpen Then c.abrirConexion()

        Dim sql As String = "SELECT
z.*, " & calc_total & "FROM (
SELECT
YEAR(p.fecha) AS _ANO,
MONTH(p.fecha) AS _MES,
CONCAT(YEAR(p.fecha), '-', MONTH(p.fecha)) as PERIODO, " & columna_hn_dir & columna_he & "
FROM gstpr_prod_produccion AS p
WHERE p.id_asunto= " & id_asunto_ & " AND p.fecha_elimina IS NULL GROUP BY PERIODO ORDER BY _ANO, _MES) AS z"
        Dim connexioString = c.conectionString
        Dim adaptador As MySqlDataAdapter = New MySqlDataAdapter()
        Dim source As BindingSource = New BindingSource()
        adaptador = New MySqlDataAdapter(sql, connexioString)
        adaptador.SelectCommand.Parameters.AddWithValue("@precio", _precio.Replace(",", "."))
        Dim commandBuilder As MySqlCommandBuilder = New MySqlCommandBuilder(adaptador)
        Dim table As DataTable = New DataTable()
        table.Locale = CultureInfo.InvariantCulture
        Try
            adaptador.Fill(table)
        Finally
            c.cerrarConexion()
        End Try
        source.DataSource = table
        DataGridView9.DataSource = source
        If table.Rows.Count = 0 Then
            MsgBox("No hay datos que mostrar")
            Exit Sub
        End If

        DataGridView9.Columns("_ANO").Visible = False
        DataGridView9.Columns("_MES").Visible = False
        DataGridView9.Columns("PERIODO").Width = 70
        DataGridView9.Columns("HN_Dir").Width = 70
        DataGridView9.Columns("HE").Width = 70
        DataGridView9.Columns("diferencia").Width = 70
        DataGridView9.Columns("total").Width = 85
        DataGridView9.Columns("PERIODO").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("HN_Dir").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("HE").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("diferencia").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("total").DefaultCellStyle.Format = "C2"

        DataGridView9.AllowUserToAddRows = False
        TextBox38.Text = DataGridView9.Rows.Count
        Dim Valor1, Valor2, Valor3, Valor4 As Double
        For Each r As DataGridViewRow In DataGridView9.Rows
            Valor1 = Valor1 + (IIf(IsDBNull(r.Cells(3).Value), 0, r.Cells(3).Value))
            Valor2 = Valor2 + (IIf(IsDBNull(r.Cells(4).Value), 0, r.Cells(4).Value))
            Valor3 = Valor3 + (IIf(IsDBNull(r.Cells(5).Value), 0, r.Cells(5).Value))
            Valor4 = Valor4 + (IIf(IsDBNull(r.Cells(6).Value), 0, r.Cells(6).Value))
        Next
        TextBox40.Text = Format(Decimal.Parse(Valor1), "N")
        TextBox41.Text = Format(Decimal.Parse(Valor2), "N")
        TextBox42.Text = Format(Decimal.Parse(Valor3), "N")
        TextBox43.Text = Format(Decimal.Parse(Valor4), "N")
    End Sub

    ''' <summary>
    ''' A ComboBox2 value of 5, 6 or 7 does nothing. A value of 4, or any value outside 5 to 7, runs
    ''' consulta_hn_he_11188.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If ComboBox2.SelectedValue = 4 Then
            consulta_hn_he_11188()
        ElseIf ComboBox2.SelectedValue = 5 Then
        ElseIf ComboBox2.SelectedValue = 6 Then
        ElseIf ComboBox2.SelectedValue = 7 Then
        Else
            consulta_hn_he_11188()
        End If
    End Sub

    ''' <summary>
    ''' Selecting 4 checks RadioButton18 and presets the allowance to 8 and the price to 8.16.
    ''' Selecting 5 checks RadioButton17 and presets 10 and 20.40. Values 6 and 7 leave the inputs
    ''' unchanged, and the user must press Button13 to run the query.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.SelectedValue = 4 Then
            RadioButton18.Checked = True
            TextBox39.Text = "8"
            TextBox44.Text = "8.16"
        ElseIf ComboBox2.SelectedValue = 5 Then
            RadioButton17.Checked = True
            TextBox39.Text = "10"
            TextBox44.Text = "20.40"
        ElseIf ComboBox2.SelectedValue = 6 Then
        ElseIf ComboBox2.SelectedValue = 7 Then
        End If
    End Sub
End Class
