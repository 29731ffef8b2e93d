' Stands in for Microsoft.Office.Interop.Excel._Worksheet / Worksheet and the sheet's Shapes
' (pictures). Cells are kept in the NPOI sheet; a format given to whole rows, whole columns or the
' whole sheet is also remembered so that cells written there later take it, as in Excel.
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Global.Microsoft.Office.Interop.Excel

    Public MustInherit Class _Worksheet

        Friend ReadOnly Owner As Workbook
        Friend ReadOnly Sheet As ISheet
        ''' <summary>The style given to the whole sheet (Columns/Rows/Cells of the sheet).</summary>
        Friend SheetStyle As ICellStyle
        ''' <summary>The cell chosen by the last Range.Select (where PasteSpecial pastes).</summary>
        Friend Selection As Range
        Private ReadOnly _shapes As Shapes

        Friend Sub New(owner As Workbook, sheet As ISheet)
            Me.Owner = owner
            Me.Sheet = sheet
            _shapes = New Shapes(Me)
        End Sub

        Friend ReadOnly Property MaxRow As Integer
            Get
                Return Owner.Book.SpreadsheetVersion.MaxRows
            End Get
        End Property

        Friend ReadOnly Property MaxColumn As Integer
            Get
                Return Owner.Book.SpreadsheetVersion.MaxColumns
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return Sheet.SheetName
            End Get
        End Property

        ''' <summary>
        ''' Range("A1"), Range("A6:DR6"), Range("Tabla912") (a defined name or table), or the block
        ''' between two cells/ranges: Range(Cells(2, 1), Cells(9, 14)).
        ''' </summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a = ToRange(Cell1)
                If Cell2 Is Nothing OrElse TypeOf Cell2 Is System.Reflection.Missing Then Return a
                Dim b = ToRange(Cell2)
                Return New Range(Me, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2))
            End Get
        End Property

        ''' <summary>sheet(address) is sheet.Range(address).</summary>
        Default Public ReadOnly Property Item(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return Range(Cell1, Cell2)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxColumn)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxColumn, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxColumn, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Shapes As Shapes
            Get
                Return _shapes
            End Get
        End Property

        Public Sub [Select]()
            Activate()
        End Sub

        Public Sub Activate()
            Dim i = Owner.Book.GetSheetIndex(Sheet)
            Owner.Book.SetActiveSheet(i)
            Owner.Book.SetSelectedTab(i)
        End Sub

        ''' <summary>Saves the whole workbook at Filename.</summary>
        Public Sub SaveAs(Filename As String)
            Owner.SaveAs(Filename)
        End Sub

        ''' <summary>Pastes the picture on the clipboard at the selected cell.</summary>
        Public Sub PasteSpecial()
            Dim img = Clipboard.GetImage()
            If img Is Nothing Then Return
            Dim at = If(Selection, New Range(Me, 1, 1, 1, 1))
            Using ms As New MemoryStream()
                img.Save(ms, Imaging.ImageFormat.Png)
                _shapes.Place(ms.ToArray(), PictureType.PNG, at.Left, at.Top, img.Width * 0.75, img.Height * 0.75)
            End Using
        End Sub

        Private Function ToRange(cell As Object) As Range
            If TypeOf cell Is Range Then Return DirectCast(cell, Range)
            Dim text = CStr(cell).Replace("$", "").Trim()
            Dim parts = text.Split(":"c)
            Dim a = ParseCell(parts(0))
            If a IsNot Nothing Then
                Dim b = If(parts.Length > 1, ParseCell(parts(1)), a)
                Return New Range(Me, Math.Min(a(0), b(0)), Math.Min(a(1), b(1)), Math.Max(a(0), b(0)), Math.Max(a(1), b(1)))
            End If
            Return NamedRange(text)
        End Function

        Private Shared Function ParseCell(text As String) As Integer()
            Dim m = Regex.Match(text, "^([A-Za-z]{1,3})([0-9]+)$")
            If Not m.Success Then Return Nothing
            Return {CInt(m.Groups(2).Value), ColumnNumber(m.Groups(1).Value)}
        End Function

        ''' <summary>"A" = 1, "AA" = 27; a number is taken as it is.</summary>
        Friend Shared Function ColumnNumber(col As Object) As Integer
            If Not TypeOf col Is String Then Return CInt(col)
            Dim n = 0
            For Each ch In CStr(col).ToUpperInvariant()
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n
        End Function

        ' A defined name, or the data rows of a table (as Excel's Range("Table") gives).
        Private Function NamedRange(name As String) As Range
            Dim defined = Owner.Book.GetName(name)
            If defined IsNot Nothing Then
                Dim area = New AreaReference(defined.RefersToFormula, Owner.Book.SpreadsheetVersion)
                Return New Range(Me, area.FirstCell.Row + 1, area.FirstCell.Col + 1, area.LastCell.Row + 1, area.LastCell.Col + 1)
            End If
            Dim xs = TryCast(Sheet, NPOI.XSSF.UserModel.XSSFSheet)
            If xs IsNot Nothing Then
                For Each t In xs.GetTables()
                    If String.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase) Then
                        Return New Range(Me, t.StartRowIndex + 2, t.StartColIndex + 1, t.EndRowIndex + 1, t.EndColIndex + 1)
                    End If
                Next
            End If
            Throw New System.Runtime.InteropServices.COMException("Error en el método Range: '" & name & "'")
        End Function

        ''' <summary>The cell at 1-based (r, c); a new one takes the format of its row, column or sheet.</summary>
        Friend Function GetCell(r As Integer, c As Integer, create As Boolean) As ICell
            Dim row = Sheet.GetRow(r - 1)
            If row Is Nothing Then
                If Not create Then Return Nothing
                row = Sheet.CreateRow(r - 1)
            End If
            Dim cell = row.GetCell(c - 1)
            If cell Is Nothing AndAlso create Then
                cell = row.CreateCell(c - 1)
                ' Style 0 is the workbook's plain style: no format was given there.
                Dim st As ICellStyle = Nothing
                If row.IsFormatted Then st = row.RowStyle
                If st Is Nothing OrElse st.Index = 0 Then st = Sheet.GetColumnStyle(c - 1)
                If st Is Nothing OrElse st.Index = 0 Then st = SheetStyle
                If st IsNot Nothing Then cell.CellStyle = st
            End If
            Return cell
        End Function

        ''' <summary>Width of column c in points.</summary>
        Friend Function ColumnPoints(c As Integer) As Double
            Return Sheet.GetColumnWidthInPixels(c - 1) * 0.75
        End Function

        ''' <summary>Height of row r in points.</summary>
        Friend Function RowPoints(r As Integer) As Double
            Dim row = Sheet.GetRow(r - 1)
            Return If(row Is Nothing, Sheet.DefaultRowHeightInPoints, row.HeightInPoints)
        End Function

    End Class

    Public Class Worksheet
        Inherits _Worksheet

        Friend Sub New(owner As Workbook, sheet As ISheet)
            MyBase.New(owner, sheet)
        End Sub

    End Class

    Public Class Shapes

        Private ReadOnly _ws As _Worksheet

        Friend Sub New(ws As _Worksheet)
            _ws = ws
        End Sub

        ''' <summary>
        ''' Embeds the picture file at Left/Top with the given Width/Height (points). The picture is
        ''' always kept in the workbook.
        ''' </summary>
        Public Sub AddPicture(Filename As String, LinkToFile As Microsoft.Office.Core.MsoTriState, SaveWithDocument As Microsoft.Office.Core.MsoTriState,
                              Left As Single, Top As Single, Width As Single, Height As Single)
            Dim kind = If(Path.GetExtension(Filename).ToLowerInvariant() Like ".jp*g", PictureType.JPEG, PictureType.PNG)
            Place(ReadPicture(Filename), kind, Left, Top, Width, Height)
        End Sub

        Friend Sub Place(data As Byte(), kind As PictureType, left As Double, top As Double, width As Double, height As Double)
            Dim book = _ws.Owner.Book
            Dim index = book.AddPicture(data, kind)
            Dim drawing = _ws.Sheet.CreateDrawingPatriarch()
            Dim a = book.GetCreationHelper().CreateClientAnchor()
            Dim xls = TypeOf book Is NPOI.HSSF.UserModel.HSSFWorkbook
            Dim col1, dx1, row1, dy1, col2, dx2, row2, dy2 As Integer
            ColumnAt(left, xls, col1, dx1)
            RowAt(top, xls, row1, dy1)
            ColumnAt(left + width, xls, col2, dx2)
            RowAt(top + height, xls, row2, dy2)
            a.Col1 = col1 : a.Dx1 = dx1 : a.Row1 = row1 : a.Dy1 = dy1
            a.Col2 = col2 : a.Dx2 = dx2 : a.Row2 = row2 : a.Dy2 = dy2
            a.AnchorType = AnchorType.MoveDontResize
            drawing.CreatePicture(a, index)
        End Sub

        ' Anchors count in EMU (12700 a point) in .xlsx, in 1/1024 of the column and 1/256 of the
        ' row in .xls.
        Private Sub ColumnAt(points As Double, xls As Boolean, ByRef col As Integer, ByRef offset As Integer)
            col = 0
            Dim w = _ws.ColumnPoints(1)
            Do While points >= w AndAlso col < _ws.MaxColumn - 1
                points -= w
                col += 1
                w = _ws.ColumnPoints(col + 1)
            Loop
            offset = CInt(If(xls, points / w * 1023, points * 12700))
        End Sub

        Private Sub RowAt(points As Double, xls As Boolean, ByRef row As Integer, ByRef offset As Integer)
            row = 0
            Dim h = _ws.RowPoints(1)
            Do While points >= h AndAlso row < _ws.MaxRow - 1
                points -= h
                row += 1
                h = _ws.RowPoints(row + 1)
            Loop
            offset = CInt(If(xls, points / h * 255, points * 12700))
        End Sub

    End Class

End Namespace
