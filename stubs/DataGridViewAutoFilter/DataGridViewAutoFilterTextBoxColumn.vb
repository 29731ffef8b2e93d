' Stands in for DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn (the DataGridView
' auto-filter library): a text box column whose header has a drop-down button listing the
' column's distinct values; choosing one filters the grid's bound view to the rows holding it.
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace Global.DataGridViewAutoFilter

    Public Class DataGridViewAutoFilterTextBoxColumn
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            HeaderCell = New AutoFilterHeaderCell()
            ' The header is clicked for the drop-down too, so sorting is done by the header cell.
            SortMode = DataGridViewColumnSortMode.Programmatic
        End Sub

    End Class

    ''' <summary>The header cell: draws the button, lists the values, sets the filter.</summary>
    Friend Class AutoFilterHeaderCell
        Inherits DataGridViewColumnHeaderCell

        ''' <summary>This column's part of the filter expression (Nothing: no filter).</summary>
        Friend Filter As String

        Private Const ButtonSize As Integer = 14
        ''' <summary>
        ''' The drop-down labels here are Spanish, and the list has no entry for non-blank rows. The
        ''' library's drop-down offers (All), (Blanks) and (NonBlanks).
        ''' </summary>
        Private Const AllRows As String = "(Todos)"
        Private Const Blanks As String = "(Vacías)"

        Private Shared Function ButtonBounds(cell As Rectangle) As Rectangle
            Return New Rectangle(cell.Right - ButtonSize - 3, cell.Top + (cell.Height - ButtonSize) \ 2, ButtonSize, ButtonSize)
        End Function

        Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
                                      dataGridViewElementState As DataGridViewElementStates, value As Object, formattedValue As Object,
                                      errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle,
                                      paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            Dim b = ButtonBounds(cellBounds)
            ControlPaint.DrawButton(graphics, b, ButtonState.Normal)
            Dim mid = b.Left + b.Width \ 2, top = b.Top + b.Height \ 2 - 2
            Dim arrow = {New Point(mid - 4, top), New Point(mid + 4, top), New Point(mid, top + 4)}
            graphics.FillPolygon(If(Filter Is Nothing, Brushes.Black, Brushes.Blue), arrow)
        End Sub

        Protected Overrides Sub OnMouseClick(e As DataGridViewCellMouseEventArgs)
            If DataGridView Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim bounds = DataGridView.GetCellDisplayRectangle(ColumnIndex, -1, False)
            If ButtonBounds(New Rectangle(0, 0, bounds.Width, bounds.Height)).Contains(e.Location) Then
                ShowValues(bounds)
            ElseIf DataGridView.DataSource IsNot Nothing Then
                Dim dir = If(SortGlyphDirection = SortOrder.Ascending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending)
                DataGridView.Sort(OwningColumn, dir)
            End If
        End Sub

        ' The DataView the grid shows (through a BindingSource, a DataView or a DataTable).
        Private Function View() As DataView
            Dim source = DataGridView.DataSource
            Dim bs = TryCast(source, BindingSource)
            If bs IsNot Nothing Then Return TryCast(bs.List, DataView)
            If TypeOf source Is DataView Then Return DirectCast(source, DataView)
            If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView
            Return Nothing
        End Function

        Private Sub ShowValues(bounds As Rectangle)
            Dim v = View()
            Dim name = OwningColumn.DataPropertyName
            If v Is Nothing OrElse Not v.Table.Columns.Contains(name) Then Return
            ' The values of every row of the table, so that another value can be chosen later.
            Dim values As New SortedDictionary(Of String, Object)(StringComparer.CurrentCultureIgnoreCase)
            For Each row As DataRow In v.Table.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim x = row(name)
                Dim shown = If(IsDBNull(x) OrElse x.ToString() = "", Blanks, x.ToString())
                If Not values.ContainsKey(shown) Then values(shown) = x
            Next
            Dim list As New ListBox With {.IntegralHeight = False, .BorderStyle = BorderStyle.None, .Font = DataGridView.Font}
            list.Items.Add(AllRows)
            For Each k In values.Keys
                list.Items.Add(k)
            Next
            list.Width = Math.Max(bounds.Width, 160)
            list.Height = Math.Min(list.ItemHeight * list.Items.Count + 6, 300)
            Dim host As New ToolStripControlHost(list) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = list.Size}
            Dim drop As New ToolStripDropDown With {.Padding = Padding.Empty}
            drop.Items.Add(host)
            Dim choose = Sub()
                             If list.SelectedItem Is Nothing Then Return
                             Dim picked = CStr(list.SelectedItem)
                             drop.Close()
                             Apply(If(picked = AllRows, Nothing, Condition(name, If(picked = Blanks, Nothing, values(picked)))))
                         End Sub
            AddHandler list.MouseClick, Sub() choose()
            AddHandler list.KeyDown, Sub(s, k)
                                         If k.KeyCode = Keys.Enter Then choose()
                                     End Sub
            drop.Show(DataGridView, New Point(bounds.Left, bounds.Bottom))
            list.Focus()
        End Sub

        ' The filter expression that keeps the rows whose column holds value (Nothing: empty).
        Private Shared Function Condition(column As String, value As Object) As String
            Dim col = "[" & column.Replace("\", "\\").Replace("]", "\]") & "]"
            If value Is Nothing Then Return "(" & col & " IS NULL OR Convert(" & col & ", 'System.String') = '')"
            Dim inv = CultureInfo.InvariantCulture
            Select Case True
                Case TypeOf value Is String
                    Return col & " = '" & CStr(value).Replace("'", "''") & "'"
                Case TypeOf value Is Date
                    Return col & " = #" & CDate(value).ToString("MM/dd/yyyy HH:mm:ss", inv) & "#"
                Case TypeOf value Is Boolean
                    Return col & " = " & If(CBool(value), "true", "false")
                Case TypeOf value Is Double OrElse TypeOf value Is Single
                    Return col & " = " & Convert.ToDouble(value).ToString("R", inv)
                Case IsNumeric(value)
                    Return col & " = " & Convert.ToDecimal(value).ToString(inv)
                Case Else
                    Return "Convert(" & col & ", 'System.String') = '" & value.ToString().Replace("'", "''") & "'"
            End Select
        End Function

        ' Sets this column's part and filters the view by the parts of every auto-filter column.
        Private Sub Apply(condition As String)
            Filter = condition
            Dim parts As New List(Of String)
            For Each c As DataGridViewColumn In DataGridView.Columns
                Dim h = TryCast(c.HeaderCell, AutoFilterHeaderCell)
                If h IsNot Nothing AndAlso h.Filter IsNot Nothing Then parts.Add(h.Filter)
            Next
            Dim expression = String.Join(" AND ", parts)
            Dim bs = TryCast(DataGridView.DataSource, BindingSource)
            If bs IsNot Nothing Then
                bs.Filter = expression
            Else
                View().RowFilter = expression
            End If
            DataGridView.InvalidateCell(Me)
        End Sub

        Public Overrides Function Clone() As Object
            Dim copy = DirectCast(MyBase.Clone(), AutoFilterHeaderCell)
            copy.Filter = Filter
            Return copy
        End Function

    End Class

End Namespace
