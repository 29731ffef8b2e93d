' Stands in for Microsoft.Office.Interop.Excel.Range: a block of cells of one sheet (1-based
' rows/columns R1..R2, C1..C2). Values go to and come from the NPOI cells with Excel's types
' (numbers as Double, dates as Date, a multi-cell Value as a 1-based 2-D array).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>What Item(i) steps through: cells, whole rows (Rows) or whole columns (Columns).</summary>
    Friend Enum RangeKind
        Cells
        Rows
        Columns
    End Enum

    Partial Public Class Range
        Implements IEnumerable

        Friend ReadOnly Ws As _Worksheet
        Friend ReadOnly R1, C1, R2, C2 As Integer
        Friend ReadOnly Kind As RangeKind

        ' Range.Copy keeps the copied block here (Excel's clipboard is shared by every instance).
        Private Shared _copied As Range

        Friend Sub New(ws As _Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional kind As RangeKind = RangeKind.Cells)
            Me.Ws = ws
            Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
            Me.Kind = kind
        End Sub

        Private ReadOnly Property Owner As Workbook
            Get
                Return Ws.Owner
            End Get
        End Property

        ''' <summary>
        ''' Cells(row, col) relative to the range (col may be a letter: Cells(1, "AA")); on Rows or
        ''' Columns, Item(i) is the i-th row or column. Setting it sets that cell's Value.
        ''' </summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return Part(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                Part(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private Function Part(rowIndex As Object, columnIndex As Object) As Range
            If Missing(columnIndex) Then
                Dim i = CInt(rowIndex)
                Select Case Kind
                    Case RangeKind.Rows
                        Return New Range(Ws, R1 + i - 1, C1, R1 + i - 1, C2, RangeKind.Rows)
                    Case RangeKind.Columns
                        Dim c = C1 + _Worksheet.ColumnNumber(rowIndex) - 1
                        Return New Range(Ws, R1, c, R2, c, RangeKind.Columns)
                    Case Else
                        Dim width = C2 - C1 + 1
                        Dim r = R1 + (i - 1) \ width
                        Dim cc = C1 + (i - 1) Mod width
                        Return New Range(Ws, r, cc, r, cc)
                End Select
            End If
            Dim row = R1 + CInt(rowIndex) - 1
            Dim col = C1 + _Worksheet.ColumnNumber(columnIndex) - 1
            Return New Range(Ws, row, col, row, col)
        End Function

        Private Shared Function Missing(o As Object) As Boolean
            Return o Is Nothing OrElse TypeOf o Is System.Reflection.Missing
        End Function

        Public ReadOnly Property Row As Integer
            Get
                Return R1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return C1
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Ws, R1, C1, R2, C2)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Ws, R1, C1, R2, C2, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Ws, R1, C1, R2, C2, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Ws, R1, 1, R2, Ws.MaxColumn, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Offset(RowOffset As Integer, ColumnOffset As Integer) As Range
            Get
                Return New Range(Ws, R1 + RowOffset, C1 + ColumnOffset, R2 + RowOffset, C2 + ColumnOffset, Kind)
            End Get
        End Property

        ''' <summary>Distance in points from the left edge of the sheet.</summary>
        Public ReadOnly Property Left As Double
            Get
                Dim p = 0.0
                For c = 1 To C1 - 1
                    p += Ws.ColumnPoints(c)
                Next
                Return p
            End Get
        End Property

        ''' <summary>Distance in points from the top edge of the sheet.</summary>
        Public ReadOnly Property Top As Double
            Get
                Dim p = 0.0
                For r = 1 To R1 - 1
                    p += Ws.RowPoints(r)
                Next
                Return p
            End Get
        End Property

        ' ---- values ---------------------------------------------------------------------------

        ''' <summary>One cell: its value (Nothing when empty). Several: a 1-based 2-D array.</summary>
        Public Property Value As Object
            Get
                Return Read(False)
            End Get
            Set(v As Object)
                Write(v)
            End Set
        End Property

        ''' <summary>As Value, but dates come back as Double.</summary>
        Public Property Value2 As Object
            Get
                Return Read(True)
            End Get
            Set(v As Object)
                Write(v)
            End Set
        End Property

        Private Function Read(datesAsNumbers As Boolean) As Object
            If R1 = R2 AndAlso C1 = C2 Then Return ReadCell(Ws.GetCell(R1, C1, False), datesAsNumbers)
            Dim a = Array.CreateInstance(GetType(Object), {R2 - R1 + 1, C2 - C1 + 1}, {1, 1})
            For r = R1 To LastUsedRow(R2)
                For c = C1 To C2
                    a.SetValue(ReadCell(Ws.GetCell(r, c, False), datesAsNumbers), r - R1 + 1, c - C1 + 1)
                Next
            Next
            Return a
        End Function

        ' No row past the sheet's last one holds anything.
        Private Function LastUsedRow(limit As Integer) As Integer
            Return Math.Min(limit, Ws.Sheet.LastRowNum + 1)
        End Function

        Private Function ReadCell(cell As ICell, datesAsNumbers As Boolean) As Object
            If cell Is Nothing Then Return Nothing
            Dim type = cell.CellType
            If type = CellType.Formula Then
                Dim cv As CellValue = Nothing
                Try
                    cv = Owner.Evaluator().Evaluate(cell)
                Catch ex As Exception
                    ' NPOI cannot work this formula out: the result stored in the file stands.
                End Try
                If cv IsNot Nothing Then
                    Return Typed(cell, cv.CellType, cv.NumberValue, cv.StringValue, cv.BooleanValue, cv.ErrorValue, datesAsNumbers)
                End If
                type = cell.CachedFormulaResultType
            End If
            Select Case type
                Case CellType.Numeric : Return Typed(cell, type, cell.NumericCellValue, Nothing, False, 0, datesAsNumbers)
                Case CellType.String : Return cell.StringCellValue
                Case CellType.Boolean : Return cell.BooleanCellValue
                Case CellType.Error : Return Typed(cell, type, 0, Nothing, False, cell.ErrorCellValue, datesAsNumbers)
                Case Else : Return Nothing
            End Select
        End Function

        ' A number is a Date where the cell's format shows a date; an error is its text ("#DIV/0!").
        Private Shared Function Typed(cell As ICell, type As CellType, number As Double, text As String, flag As Boolean, errorCode As Integer, datesAsNumbers As Boolean) As Object
            Select Case type
                Case CellType.Numeric
                    If Not datesAsNumbers AndAlso IsDateStyle(cell.CellStyle) AndAlso DateUtil.IsValidExcelDate(number) Then
                        Return DateUtil.GetJavaDate(number)
                    End If
                    Return number
                Case CellType.String : Return text
                Case CellType.Boolean : Return flag
                Case CellType.Error : Return FormulaError.ForInt(errorCode And &HFF).String
                Case Else : Return Nothing
            End Select
        End Function

        Private Shared Function IsDateStyle(st As ICellStyle) As Boolean
            Return st IsNot Nothing AndAlso DateUtil.IsADateFormat(st.DataFormat, st.GetDataFormatString())
        End Function

        ' A 2-D array fills the block from its first element (what does not fit is left out);
        ' anything else goes into every cell of the block.
        Private Sub Write(v As Object)
            Owner.Dirty = True
            Dim a = TryCast(v, Array)
            If a IsNot Nothing AndAlso a.Rank = 2 Then
                Dim lr = a.GetLowerBound(0), lc = a.GetLowerBound(1)
                For r = R1 To Math.Min(R2, R1 + a.GetLength(0) - 1)
                    For c = C1 To Math.Min(C2, C1 + a.GetLength(1) - 1)
                        WriteCell(r, c, a.GetValue(lr + r - R1, lc + c - C1))
                    Next
                Next
                Return
            End If
            For r = R1 To R2
                For c = C1 To C2
                    WriteCell(r, c, v)
                Next
            Next
        End Sub

        Private Shared ReadOnly DatePatterns As String() = {
            "d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss", "yyyy-M-d", "yyyy-M-d H:mm", "yyyy-M-d H:mm:ss"}

        ' Text is taken as Excel takes typed input: "=..." is a formula, a number or a date in the
        ' current culture becomes one, and a leading apostrophe keeps the rest as text.
        Private Sub WriteCell(r As Integer, c As Integer, v As Object)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                Dim old = Ws.GetCell(r, c, False)
                If old IsNot Nothing Then old.SetBlank()
                Return
            End If
            Dim cell = Ws.GetCell(r, c, True)
            If TypeOf v Is String Then
                Dim s = CStr(v)
                Dim d As Double, dt As Date
                If s.StartsWith("'") Then
                    cell.SetCellValue(s.Substring(1))
                ElseIf s.Length > 1 AndAlso s.StartsWith("=") Then
                    Try
                        cell.SetCellFormula(s.Substring(1))
                    Catch ex As Exception
                        cell.SetCellValue(s)
                    End Try
                ElseIf IsNumber(s, d) Then
                    cell.SetCellValue(d)
                ElseIf Date.TryParseExact(s.Trim(), DatePatterns, CultureInfo.InvariantCulture, DateTimeStyles.None, dt) Then
                    WriteDate(cell, dt)
                Else
                    cell.SetCellValue(s)
                End If
            ElseIf TypeOf v Is Date Then
                WriteDate(cell, CDate(v))
            ElseIf TypeOf v Is Boolean Then
                cell.SetCellValue(CBool(v))
            ElseIf TypeOf v Is TimeSpan Then
                cell.SetCellValue(DirectCast(v, TimeSpan).TotalDays)
                If Not IsDateStyle(cell.CellStyle) Then cell.CellStyle = Owner.Derive(cell.CellStyle, "fmt:[h]:mm:ss", Sub(st) st.DataFormat = Owner.Book.CreateDataFormat().GetFormat("[h]:mm:ss"))
            ElseIf TypeOf v Is IConvertible AndAlso IsNumeric(v) AndAlso Not TypeOf v Is Char Then
                cell.SetCellValue(Convert.ToDouble(v, CultureInfo.InvariantCulture))
            Else
                cell.SetCellValue(v.ToString())
            End If
        End Sub

        Private Sub WriteDate(cell As ICell, d As Date)
            cell.SetCellValue(d)
            If IsDateStyle(cell.CellStyle) Then Return
            Dim fmt = If(d.TimeOfDay = TimeSpan.Zero, "dd/mm/yyyy", "dd/mm/yyyy h:mm")
            cell.CellStyle = Owner.Derive(cell.CellStyle, "fmt:" & fmt, Sub(st) st.DataFormat = Owner.Book.CreateDataFormat().GetFormat(fmt))
        End Sub

        ' A plain number in the current culture: sign, digits, decimal separator, and thousands
        ' separators only in groups of three ("1.234,5" in Spanish).
        Private Shared Function IsNumber(s As String, ByRef d As Double) As Boolean
            Dim nf = CultureInfo.CurrentCulture.NumberFormat
            Dim pattern = "^\s*-?\d{1,3}(" & Regex.Escape(nf.NumberGroupSeparator) & "\d{3})*(" & Regex.Escape(nf.NumberDecimalSeparator) & "\d+)?\s*$|^\s*-?\d+(" & Regex.Escape(nf.NumberDecimalSeparator) & "\d+)?\s*$"
            If Not Regex.IsMatch(s, pattern) Then Return False
            Return Double.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, d)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim all As New List(Of Range)
            For r = R1 To R2
                For c = C1 To C2
                    all.Add(New Range(Ws, r, c, r, c))
                Next
            Next
            Return all.GetEnumerator()
        End Function

        ' ---- moving and searching --------------------------------------------------------------

        Private Function IsEmpty(r As Integer, c As Integer) As Boolean
            Dim cell = Ws.GetCell(r, c, False)
            If cell Is Nothing OrElse cell.CellType = CellType.Blank Then Return True
            Return cell.CellType = CellType.String AndAlso cell.StringCellValue.Length = 0
        End Function

        ''' <summary>Where Ctrl+arrow goes from the first cell (Direction is an XlDirection or its number).</summary>
        Public Function [End](Direction As Object) As Range
            Dim dr = 0, dc = 0
            Select Case CInt(Direction)
                Case XlDirection.xlUp : dr = -1
                Case XlDirection.xlToLeft : dc = -1
                Case XlDirection.xlToRight : dc = 1
                Case Else : dr = 1
            End Select
            Dim r = R1, c = C1
            ' Past the last used row/column every cell is empty: start the walk from there.
            If dr < 0 Then r = Math.Min(r, Ws.Sheet.LastRowNum + 2)
            If dc < 0 Then
                Dim row = Ws.Sheet.GetRow(r - 1)
                c = Math.Min(c, If(row Is Nothing, 1, row.LastCellNum + 1))
            End If
            Dim lastRow = Ws.MaxRow, lastCol = Ws.MaxColumn
            Dim inside = Function(rr As Integer, cc As Integer) rr >= 1 AndAlso cc >= 1 AndAlso rr <= lastRow AndAlso cc <= lastCol
            If Not inside(r + dr, c + dc) Then Return New Range(Ws, r, c, r, c)
            If Not IsEmpty(r, c) AndAlso Not IsEmpty(r + dr, c + dc) Then
                ' Inside a block: go to its last filled cell.
                Do While inside(r + dr, c + dc) AndAlso Not IsEmpty(r + dr, c + dc)
                    r += dr : c += dc
                Loop
            Else
                ' Jump over the gap to the next filled cell, or to the edge of the sheet.
                Dim farRow = Ws.Sheet.LastRowNum + 1
                Do While inside(r + dr, c + dc)
                    r += dr : c += dc
                    If Not IsEmpty(r, c) Then Exit Do
                    If dr > 0 AndAlso r > farRow Then r = lastRow : Exit Do
                    If dc > 0 AndAlso c > LastUsedColumn(r) Then c = lastCol : Exit Do
                Loop
            End If
            Return New Range(Ws, r, c, r, c)
        End Function

        Private Function LastUsedColumn(r As Integer) As Integer
            Dim row = Ws.Sheet.GetRow(r - 1)
            Return If(row Is Nothing, 0, row.LastCellNum)
        End Function

        ''' <summary>
        ''' The first cell (by rows, starting after the first cell of the range) whose shown text
        ''' contains What, ignoring case; Nothing when there is none.
        ''' </summary>
        Public Function Find(What As Object, Optional SearchDirection As Object = Nothing) As Range
            Dim wanted = CStr(What)
            Dim fmt As New DataFormatter(CultureInfo.CurrentCulture)
            Dim last = LastUsedRow(R2)
            Dim hits As New List(Of Range)
            For r = R1 To last
                For c = C1 To C2
                    Dim cell = Ws.GetCell(r, c, False)
                    If cell Is Nothing Then Continue For
                    Dim shown As String
                    Try
                        shown = fmt.FormatCellValue(cell, Owner.Evaluator())
                    Catch ex As Exception
                        shown = cell.ToString()
                    End Try
                    If shown.IndexOf(wanted, StringComparison.CurrentCultureIgnoreCase) >= 0 Then hits.Add(New Range(Ws, r, c, r, c))
                Next
            Next
            If hits.Count = 0 Then Return Nothing
            ' The first cell itself is looked at last.
            If hits(0).R1 = R1 AndAlso hits(0).C1 = C1 AndAlso hits.Count > 1 Then Return hits(1)
            Return hits(0)
        End Function

        Public Sub [Select]()
            Ws.Selection = Me
        End Sub

        Public Sub Copy()
            _copied = Me
        End Sub

        ''' <summary>Pastes the formats of the copied block over this one, repeating it to fill.</summary>
        Public Sub PasteSpecial(Optional Paste As XlPasteType = XlPasteType.xlPasteFormats,
                                Optional Operation As XlPasteSpecialOperation = XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            Dim src = _copied
            If src Is Nothing Then Return
            Dim h = src.R2 - src.R1 + 1, w = src.C2 - src.C1 + 1
            Dim sameBook = src.Owner Is Owner
            For r = R1 To R2
                For c = C1 To C2
                    Dim from = src.Ws.GetCell(src.R1 + (r - R1) Mod h, src.C1 + (c - C1) Mod w, False)
                    If from Is Nothing Then Continue For
                    Dim st = from.CellStyle
                    If Not sameBook Then st = Owner.Derive(Nothing, "copy:" & System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(st), Sub(n) n.CloneStyleFrom(from.CellStyle))
                    Ws.GetCell(r, c, True).CellStyle = st
                Next
            Next
        End Sub

        ''' <summary>Removes the rows of the range; the rows below move up.</summary>
        Public Sub Delete()
            Dim sh = Ws.Sheet
            Dim count = R2 - R1 + 1
            For r = R1 To Math.Min(R2, sh.LastRowNum + 1)
                Dim row = sh.GetRow(r - 1)
                If row IsNot Nothing Then sh.RemoveRow(row)
            Next
            If R2 < sh.LastRowNum + 1 Then sh.ShiftRows(R2, sh.LastRowNum, -count)
            Owner.Dirty = True
        End Sub

    End Class

End Namespace
