' Stands in for Microsoft.Office.Interop.Excel.Workbook and its Sheets collection. The workbook
' is an NPOI workbook (HSSF for .xls, XSSF for .xlsx) held in memory; formulas are worked out by
' NPOI's evaluator when a cell is read and before the file is written.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Workbook

        Private ReadOnly _app As Application
        Private ReadOnly _sheets As Sheets
        Private _evaluator As IFormulaEvaluator
        Private ReadOnly _styles As New Dictionary(Of String, ICellStyle)
        Private ReadOnly _fonts As New Dictionary(Of String, IFont)
        Private _closed, _dirty, _shown, _saved As Boolean

        Friend ReadOnly Book As IWorkbook
        Friend Property FullPath As String
        ''' <summary>The name Excel gives a new workbook ("Libro1"…).</summary>
        Friend Title As String

        ''' <summary>Set by every write, so that the next read recalculates the formulas and a visible Excel shows the change.</summary>
        Friend Property Dirty As Boolean
            Get
                Return _dirty
            End Get
            Set(value As Boolean)
                _dirty = value
                If value Then _shown = False : _app.ShowLater()
            End Set
        End Property

        Friend Sub New(app As Application, book As IWorkbook, fullPath As String)
            _app = app
            Me.Book = book
            Me.FullPath = fullPath
            _sheets = New Sheets(Me)
        End Sub

        Friend Shared Function Read(path As String) As IWorkbook
            ' Read into memory so the file stays free (it may be saved over while open).
            Return WorkbookFactory.Create(New MemoryStream(File.ReadAllBytes(path)))
        End Function

        Public ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return _sheets.Wrap(Book.ActiveSheetIndex)
            End Get
        End Property

        ''' <summary>Writes the workbook at Filename and keeps working on that file.</summary>
        Public Sub SaveAs(Filename As String)
            Write(Filename)
            _saved = True
            FullPath = Path.GetFullPath(Filename)
        End Sub

        ''' <summary>Writes a copy at Filename; the workbook stays as it was.</summary>
        Public Sub SaveCopyAs(Filename As String)
            Write(Filename)
            _saved = True
        End Sub

        ''' <summary>
        ''' What a visible Excel shows: a workbook the program has not saved is written to My Documents\Excel, a new one
        ''' under its title, one opened from a file under that file's name.
        ''' </summary>
        Friend Sub Show()
            If _saved OrElse _shown Then Return
            _shown = True
            Dim name = If(FullPath Is Nothing, Title & If(TypeOf Book Is NPOI.HSSF.UserModel.HSSFWorkbook, ".xls", ".xlsx"), Path.GetFileName(FullPath.Replace("\"c, Path.DirectorySeparatorChar)))
            Write(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Excel", name))
        End Sub

        ''' <summary>Closes the workbook; it is saved only when SaveChanges is True.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If _closed Then Return
            If SaveChanges IsNot Nothing AndAlso Not TypeOf SaveChanges Is System.Reflection.Missing AndAlso CBool(SaveChanges) AndAlso FullPath IsNot Nothing Then
                Write(FullPath)
            End If
            _closed = True
            _app.Workbooks.Forget(Me)
        End Sub

        ' The file keeps the workbook's own format (as Excel does when no FileFormat is given):
        ' an .xls template is written as .xls, a new workbook as .xlsx.
        Private Sub Write(filename As String)
            RefreshFormulas()
            ' The folder it goes in, where Mono (MONO_IOMAP) puts a Windows path's file; Excel needs it to exist
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(filename.Replace("\"c, Path.DirectorySeparatorChar))))
            Using fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
                Book.Write(fs, True)
            End Using
        End Sub

        ' Stores fresh results in the formula cells so that a reader that does not recalculate
        ' still sees the right totals.
        Private Sub RefreshFormulas()
            Dim ev = Evaluator()
            For i = 0 To Book.NumberOfSheets - 1
                Book.GetSheetAt(i).ForceFormulaRecalculation = True
                For Each row As IRow In Book.GetSheetAt(i)
                    For Each cell In row.Cells
                        If cell.CellType = CellType.Formula Then
                            Try
                                ev.EvaluateFormulaCell(cell)
                            Catch ex As Exception
                                ' A function NPOI lacks keeps the result stored in the template.
                            End Try
                        End If
                    Next
                Next
            Next
        End Sub

        Friend Function Evaluator() As IFormulaEvaluator
            If _evaluator Is Nothing Then _evaluator = Book.GetCreationHelper().CreateFormulaEvaluator()
            If Dirty Then
                _evaluator.ClearAllCachedResultValues()
                Dirty = False
            End If
            Return _evaluator
        End Function

        ''' <summary>
        ''' The style that results from changing baseStyle by change (named by key); each pair is
        ''' made once, so restyling many cells adds few styles to the file.
        ''' </summary>
        Friend Function Derive(baseStyle As ICellStyle, key As String, change As Action(Of ICellStyle)) As ICellStyle
            If baseStyle Is Nothing Then baseStyle = Book.GetCellStyleAt(0)
            Dim k = baseStyle.Index & "|" & key
            Dim st As ICellStyle = Nothing
            If Not _styles.TryGetValue(k, st) Then
                st = Book.CreateCellStyle()
                st.CloneStyleFrom(baseStyle)
                change(st)
                _styles(k) = st
            End If
            Return st
        End Function

        ''' <summary>A font like old changed by change (named by key), made once per pair.</summary>
        Friend Function FontLike(old As IFont, key As String, change As Action(Of IFont)) As IFont
            Dim k = old.Index & "|" & key
            Dim f As IFont = Nothing
            If Not _fonts.TryGetValue(k, f) Then
                f = Book.CreateFont()
                f.FontName = old.FontName
                f.FontHeight = old.FontHeight
                f.IsBold = old.IsBold
                f.IsItalic = old.IsItalic
                f.Color = old.Color
                f.Underline = old.Underline
                f.IsStrikeout = old.IsStrikeout
                f.TypeOffset = old.TypeOffset
                f.Charset = old.Charset
                change(f)
                _fonts(k) = f
            End If
            Return f
        End Function

    End Class

    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly _book As Workbook
        Private ReadOnly _wrappers As New Dictionary(Of ISheet, Worksheet)

        Friend Sub New(book As Workbook)
            _book = book
        End Sub

        ''' <summary>A sheet by name or by 1-based position.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = _book.Book.GetSheetIndex(CStr(Index))
                Else
                    i = CInt(Index) - 1
                End If
                If i < 0 OrElse i >= _book.Book.NumberOfSheets Then
                    Throw New COMException("Subíndice fuera del intervalo: " & CStr(Index), &H8002000B)
                End If
                Return Wrap(i)
            End Get
        End Property

        Friend Function Wrap(index As Integer) As Worksheet
            Dim s = _book.Book.GetSheetAt(index)
            Dim w As Worksheet = Nothing
            If Not _wrappers.TryGetValue(s, w) Then
                w = New Worksheet(_book, s)
                _wrappers(s) = w
            End If
            Return w
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim all As New List(Of Worksheet)
            For i = 0 To _book.Book.NumberOfSheets - 1
                all.Add(Wrap(i))
            Next
            Return all.GetEnumerator()
        End Function

    End Class

End Namespace
