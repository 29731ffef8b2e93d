' Stands in for the formatting members of Microsoft.Office.Interop.Excel.Range and its Font,
' Borders and Interior objects: alignment, font, borders, fill colour, merges, widths, heights and
' number formats, written into the NPOI cell styles.
Imports System.Drawing
Imports System.Globalization
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Global.Microsoft.Office.Interop.Excel

    Partial Public Class Range

        Private ReadOnly Property WholeWidth As Boolean
            Get
                Return C1 = 1 AndAlso C2 >= Ws.MaxColumn
            End Get
        End Property

        Private ReadOnly Property WholeHeight As Boolean
            Get
                Return R1 = 1 AndAlso R2 >= Ws.MaxRow
            End Get
        End Property

        Private Shared Function Styled(st As ICellStyle) As ICellStyle
            Return If(st Is Nothing OrElse st.Index = 0, Nothing, st)
        End Function

        ''' <summary>
        ''' Gives every cell of the range the style that change makes of its own (key names the
        ''' change). Whole rows, whole columns and the whole sheet also keep it for later cells.
        ''' </summary>
        Friend Sub Restyle(key As String, change As Action(Of ICellStyle))
            Dim sh = Ws.Sheet
            Dim derive = Function(st As ICellStyle) Owner.Derive(st, key, change)
            If WholeWidth AndAlso WholeHeight Then
                Ws.SheetStyle = derive(Ws.SheetStyle)
                Dim lastCol = 0
                For Each row As IRow In sh
                    If row.IsFormatted Then row.RowStyle = derive(row.RowStyle)
                    For Each cell In row.Cells
                        cell.CellStyle = derive(cell.CellStyle)
                    Next
                    lastCol = Math.Max(lastCol, CInt(row.LastCellNum))
                Next
                For c = 0 To lastCol
                    Dim st = Styled(sh.GetColumnStyle(c))
                    If st IsNot Nothing Then sh.SetDefaultColumnStyle(c, derive(st))
                Next
            ElseIf WholeWidth Then
                For r = R1 To R2
                    Dim row = If(sh.GetRow(r - 1), sh.CreateRow(r - 1))
                    row.RowStyle = derive(If(row.IsFormatted, row.RowStyle, Ws.SheetStyle))
                    For Each cell In row.Cells
                        cell.CellStyle = derive(cell.CellStyle)
                    Next
                Next
            ElseIf WholeHeight Then
                For c = C1 To C2
                    sh.SetDefaultColumnStyle(c - 1, derive(If(Styled(sh.GetColumnStyle(c - 1)), Ws.SheetStyle)))
                    For Each row As IRow In sh
                        Dim cell = row.GetCell(c - 1)
                        If cell IsNot Nothing Then cell.CellStyle = derive(cell.CellStyle)
                    Next
                Next
            Else
                For r = R1 To R2
                    For c = C1 To C2
                        Dim cell = Ws.GetCell(r, c, True)
                        cell.CellStyle = derive(cell.CellStyle)
                    Next
                Next
            End If
        End Sub

        ''' <summary>
        ''' Write-only here, while Excel's HorizontalAlignment can also be read; any number not
        ''' listed below, Excel's right alignment among them, becomes General instead of Excel's
        ''' alignment.
        ''' </summary>
        Public WriteOnly Property HorizontalAlignment As Object
            Set(v As Object)
                Dim a As NPOI.SS.UserModel.HorizontalAlignment
                Select Case CInt(v)
                    Case XlHAlign.xlHAlignCenter : a = NPOI.SS.UserModel.HorizontalAlignment.Center
                    Case XlHAlign.xlHAlignJustify : a = NPOI.SS.UserModel.HorizontalAlignment.Justify
                    Case XlHAlign.xlHAlignLeft : a = NPOI.SS.UserModel.HorizontalAlignment.Left
                    Case XlHAlign.xlHAlignCenterAcrossSelection : a = NPOI.SS.UserModel.HorizontalAlignment.CenterSelection
                    Case Else : a = NPOI.SS.UserModel.HorizontalAlignment.General
                End Select
                Restyle("halign:" & a.ToString(), Sub(st) st.Alignment = a)
            End Set
        End Property

        ''' <summary>
        ''' Write-only here, unlike Excel; every value other than centre and top, including Excel's
        ''' justify and distributed settings, ends up as bottom alignment.
        ''' </summary>
        Public WriteOnly Property VerticalAlignment As Object
            Set(v As Object)
                Dim a As NPOI.SS.UserModel.VerticalAlignment
                Select Case CInt(v)
                    Case XlVAlign.xlVAlignCenter : a = NPOI.SS.UserModel.VerticalAlignment.Center
                    Case XlVAlign.xlVAlignTop : a = NPOI.SS.UserModel.VerticalAlignment.Top
                    Case Else : a = NPOI.SS.UserModel.VerticalAlignment.Bottom
                End Select
                Restyle("valign:" & a.ToString(), Sub(st) st.VerticalAlignment = a)
            End Set
        End Property

        Public WriteOnly Property WrapText As Object
            Set(v As Object)
                Dim yes = CBool(v)
                Restyle("wrap:" & yes, Sub(st) st.WrapText = yes)
            End Set
        End Property

        Public WriteOnly Property ShrinkToFit As Object
            Set(v As Object)
                Dim yes = CBool(v)
                Restyle("shrink:" & yes, Sub(st) st.ShrinkToFit = yes)
            End Set
        End Property

        ''' <summary>A number format as written in the Spanish Excel ("000", "#.##0,00").</summary>
        Public WriteOnly Property NumberFormatLocal As Object
            Set(v As Object)
                Dim local = CStr(v)
                Dim nf = CultureInfo.CurrentCulture.NumberFormat
                Dim fmt = local
                ' Only the decimal and thousands separators are swapped, so "#.##0,00" becomes
                ' "#,##0.00"; other locale-specific parts of a local format pass through
                ' unchanged, where Excel translates the whole format.
                If nf.NumberDecimalSeparator = "," Then fmt = local.Replace(".", vbNullChar).Replace(",", ".").Replace(vbNullChar, ",")
                Restyle("fmt:" & fmt, Sub(st) st.DataFormat = Owner.Book.CreateDataFormat().GetFormat(fmt))
            End Set
        End Property

        ''' <summary>True merges the block (keeping the first cell's value); False splits it.</summary>
        Public WriteOnly Property MergeCells As Object
            Set(v As Object)
                Dim sh = Ws.Sheet
                Dim area As New CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1)
                For i = sh.NumMergedRegions - 1 To 0 Step -1
                    If sh.GetMergedRegion(i).Intersects(area) Then sh.RemoveMergedRegion(i)
                Next
                If Not CBool(v) OrElse (R1 = R2 AndAlso C1 = C2) Then Return
                For r = R1 To R2
                    For c = C1 To C2
                        If r = R1 AndAlso c = C1 Then Continue For
                        Dim cell = Ws.GetCell(r, c, False)
                        ' The other cells are blanked silently, where Excel first asks before
                        ' dropping their values unless its alerts are turned off.
                        If cell IsNot Nothing Then cell.SetBlank()
                    Next
                Next
                sh.AddMergedRegionUnsafe(area)
            End Set
        End Property

        ''' <summary>Width of the range's columns, in characters.</summary>
        Public WriteOnly Property ColumnWidth As Object
            Set(v As Object)
                Dim w = CDbl(v)
                ' Widths above 255 are cut to 255 here, where Excel raises an error for them; 12.5
                ' characters becomes 3200 NPOI units.
                Dim units = CInt(Math.Min(255, w) * 256)
                If WholeWidth Then
                    Ws.Sheet.DefaultColumnWidth = w
                    For c = 0 To MaxUsedColumn()
                        Ws.Sheet.SetColumnWidth(c, units)
                    Next
                Else
                    For c = C1 To C2
                        Ws.Sheet.SetColumnWidth(c - 1, units)
                    Next
                End If
            End Set
        End Property

        ''' <summary>Height of the range's rows, in points.</summary>
        Public WriteOnly Property RowHeight As Object
            Set(v As Object)
                ' No upper limit is checked, where Excel rejects heights above 409 points; the
                ' value is also write-only here.
                Dim h = CSng(v)
                Dim sh = Ws.Sheet
                If WholeHeight Then
                    sh.DefaultRowHeightInPoints = h
                    For Each row As IRow In sh
                        row.HeightInPoints = h
                    Next
                Else
                    For r = R1 To R2
                        Dim row = If(sh.GetRow(r - 1), sh.CreateRow(r - 1))
                        row.HeightInPoints = h
                    Next
                End If
            End Set
        End Property

        Private Function MaxUsedColumn() As Integer
            Dim m = -1
            For Each row As IRow In Ws.Sheet
                m = Math.Max(m, row.LastCellNum - 1)
            Next
            Return m
        End Function

        ''' <summary>
        ''' Columns: each used column gets the width of its longest shown text. Rows: the rows go
        ''' back to automatic height.
        ''' </summary>
        Public Sub AutoFit()
            Dim sh = Ws.Sheet
            If Kind = RangeKind.Columns Then
                Dim fmt As New DataFormatter(CultureInfo.CurrentCulture)
                Dim widths As New Dictionary(Of Integer, Integer)
                For Each row As IRow In sh
                    If row.RowNum + 1 < R1 OrElse row.RowNum + 1 > R2 Then Continue For
                    For Each cell In row.Cells
                        Dim c = cell.ColumnIndex + 1
                        If c < C1 OrElse c > C2 Then Continue For
                        Dim size = 11.0
                        Try
                            size = cell.CellStyle.GetFont(Owner.Book).FontHeightInPoints
                        Catch ex As Exception
                        End Try
                        ' The width is estimated from the character count rather than measured as
                        ' Excel does: 10 characters in a 22-point font give 10 × 22 / 11 + 2 = 22.
                        Dim len = CInt(Math.Ceiling(fmt.FormatCellValue(cell, Owner.Evaluator()).Length * size / 11.0)) + 2
                        Dim old = 0
                        widths.TryGetValue(c, old)
                        widths(c) = Math.Max(old, len)
                    Next
                Next
                For Each kv In widths
                    sh.SetColumnWidth(kv.Key - 1, Math.Min(255, kv.Value) * 256)
                Next
            Else
                ' Any range that is not Columns, even a plain block of cells, is treated as rows
                ' here, where Excel's AutoFit fails on a range that is neither rows nor columns.
                For r = R1 To Math.Min(R2, sh.LastRowNum + 1)
                    Dim row = sh.GetRow(r - 1)
                    If row IsNot Nothing Then row.Height = -1
                Next
            End If
        End Sub

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        ''' <summary>A border round the outside of the block only.</summary>
        Public Sub BorderAround2(Optional LineStyle As Object = Nothing, Optional Weight As Object = Nothing, Optional ColorIndex As Object = Nothing)
            ' ColorIndex is accepted but ignored, so the border keeps its default colour, while
            ' Excel applies the colour passed.
            Dim b = Borders.StyleFor(If(LineStyle, XlLineStyle.xlContinuous), If(Weight, XlBorderWeight.xlThin))
            Call New Range(Ws, R1, C1, R1, C2).Restyle("btop:" & b.ToString(), Sub(st) st.BorderTop = b)
            Call New Range(Ws, R2, C1, R2, C2).Restyle("bbottom:" & b.ToString(), Sub(st) st.BorderBottom = b)
            Call New Range(Ws, R1, C1, R2, C1).Restyle("bleft:" & b.ToString(), Sub(st) st.BorderLeft = b)
            Call New Range(Ws, R1, C2, R2, C2).Restyle("bright:" & b.ToString(), Sub(st) st.BorderRight = b)
        End Sub

    End Class

    ''' <summary>
    ''' Only Size, Bold and FontStyle can be set here, and none of them can be read back, unlike
    ''' Excel's Font.
    ''' </summary>
    Public Class Font

        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Private Sub Change(key As String, act As Action(Of IFont))
            Dim owner = _range.Ws.Owner
            _range.Restyle("font:" & key, Sub(st) st.SetFont(owner.FontLike(st.GetFont(owner.Book), key, act)))
        End Sub

        Public WriteOnly Property Size As Object
            Set(v As Object)
                Dim pt = CDbl(v)
                Change("size:" & pt, Sub(f) f.FontHeightInPoints = pt)
            End Set
        End Property

        Public WriteOnly Property Bold As Object
            Set(v As Object)
                Dim yes = CBool(v)
                Change("bold:" & yes, Sub(f) f.IsBold = yes)
            End Set
        End Property

        ''' <summary>"Negrita"/"Bold", "Cursiva"/"Italic", "Normal"/"Regular"; other words change nothing.</summary>
        Public WriteOnly Property FontStyle As Object
            Set(v As Object)
                Dim s = CStr(v).ToLowerInvariant()
                Dim bold = s.Contains("negrita") OrElse s.Contains("bold")
                Dim italic = s.Contains("cursiva") OrElse s.Contains("italic")
                ' Excel takes the exact style name of the font, while this stub matches parts of
                ' the text and silently ignores names it does not know.
                If Not bold AndAlso Not italic AndAlso Not s.Contains("normal") AndAlso Not s.Contains("regular") Then Return
                Change("style:" & bold & italic, Sub(f)
                                                     f.IsBold = bold
                                                     f.IsItalic = italic
                                                 End Sub)
            End Set
        End Property

    End Class

    Public Class Borders

        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        ''' <summary>The NPOI border for an Excel line style and weight.</summary>
        Friend Shared Function StyleFor(lineStyle As Object, weight As Object) As BorderStyle
            Dim w = CInt(weight)
            Select Case CInt(lineStyle)
                Case XlLineStyle.xlDouble : Return BorderStyle.Double
                Case XlLineStyle.xlDashDot : Return If(w = -4138 OrElse w = 4, BorderStyle.MediumDashDot, BorderStyle.DashDot)
                Case -4142 : Return BorderStyle.None
                Case Else
                    Select Case w
                        Case 1 : Return BorderStyle.Hair
                        Case -4138 : Return BorderStyle.Medium
                        Case 4 : Return BorderStyle.Thick
                        Case Else : Return BorderStyle.Thin
                    End Select
            End Select
        End Function

        Private Shared Function LineOf(b As BorderStyle) As XlLineStyle
            Select Case b
                Case BorderStyle.Double : Return XlLineStyle.xlDouble
                Case BorderStyle.DashDot, BorderStyle.MediumDashDot : Return XlLineStyle.xlDashDot
                Case Else : Return XlLineStyle.xlContinuous
            End Select
        End Function

        ''' <summary>Every edge of every cell of the range (thin unless Weight says otherwise).</summary>
        Public WriteOnly Property LineStyle As Object
            Set(v As Object)
                Dim b = StyleFor(v, XlBorderWeight.xlThin)
                _range.Restyle("border:" & b.ToString(), Sub(st)
                                                             st.BorderTop = b : st.BorderBottom = b
                                                             st.BorderLeft = b : st.BorderRight = b
                                                         End Sub)
            End Set
        End Property

        ''' <summary>1 hairline, 2 thin, -4138 medium, 4 thick; the line style of each edge stays.</summary>
        Public WriteOnly Property Weight As Object
            Set(v As Object)
                Dim w = CInt(v)
                _range.Restyle("bweight:" & w, Sub(st)
                                                   st.BorderTop = StyleFor(LineOf(st.BorderTop), w)
                                                   st.BorderBottom = StyleFor(LineOf(st.BorderBottom), w)
                                                   st.BorderLeft = StyleFor(LineOf(st.BorderLeft), w)
                                                   st.BorderRight = StyleFor(LineOf(st.BorderRight), w)
                                               End Sub)
            End Set
        End Property

    End Class

    Public Class Interior

        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        ''' <summary>Solid fill; a System.Drawing.Color or an OLE colour number (&amp;HBBGGRR).</summary>
        Public WriteOnly Property Color As Object
            Set(v As Object)
                ' Write-only here, unlike Excel's readable Interior.Color; in a binary workbook
                ' the colour becomes the nearest palette entry, so the shade may differ.
                Dim c As System.Drawing.Color
                If TypeOf v Is System.Drawing.Color Then
                    c = DirectCast(v, System.Drawing.Color)
                Else
                    c = ColorTranslator.FromOle(CInt(v))
                End If
                Dim book = _range.Ws.Owner.Book
                _range.Restyle("fill:" & c.ToArgb(), Sub(st)
                                                         Dim xs = TryCast(st, NPOI.XSSF.UserModel.XSSFCellStyle)
                                                         If xs IsNot Nothing Then
                                                             xs.SetFillForegroundColor(New NPOI.XSSF.UserModel.XSSFColor(New Byte() {c.R, c.G, c.B}))
                                                         Else
                                                             Dim pal = DirectCast(book, NPOI.HSSF.UserModel.HSSFWorkbook).GetCustomPalette()
                                                             st.FillForegroundColor = pal.FindSimilarColor(c.R, c.G, c.B).Indexed
                                                         End If
                                                         st.FillPattern = FillPattern.SolidForeground
                                                     End Sub)
            End Set
        End Property

    End Class

End Namespace
