' Stands in for Microsoft.Office.Interop.Excel.Application and Workbooks (Excel's automation
' object and its list of open workbooks). The workbooks live in memory (NPOI) and reach the disk
' through SaveAs/SaveCopyAs; what a visible Excel would show is written to My Documents\Excel.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application

        Private ReadOnly _workbooks As Workbooks

        Public Sub New()
            _workbooks = New Workbooks(Me)
        End Sub

        Private _visible As Boolean
        Private _showing As System.Windows.Forms.Timer

        ''' <summary>
        ''' What Excel shows the user, in its plainest form: once the program's handler is done (the first tick
        ''' when Windows Forms handles messages again; Mono raises Application.Idle in Application.Run only, not in
        ''' DoEvents), each open workbook that the program has not saved is written to My Documents\Excel, and
        ''' written again after a change.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                ShowLater()
            End Set
        End Property

        Friend Sub ShowLater()
            If Not _visible OrElse _showing IsNot Nothing Then Return
            _showing = New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler _showing.Tick, Sub()
                                          _showing.Dispose()
                                          _showing = Nothing
                                          _workbooks.Show()
                                      End Sub
            _showing.Start()
        End Sub

        ''' <summary>Accepted; no prompt is ever shown.</summary>
        Public Property DisplayAlerts As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>The workbook last added, opened or activated.</summary>
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return _workbooks.Active
            End Get
        End Property

        ''' <summary>The sheets of the active workbook (Worksheets("name") picks one).</summary>
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return ActiveBook().Sheets
            End Get
        End Property

        ''' <summary>The cells of the active sheet of the active workbook.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return ActiveBook().ActiveSheet.Cells
            End Get
        End Property

        ''' <summary>Closes every workbook without saving.</summary>
        Public Sub Quit()
            _workbooks.CloseAll()
        End Sub

        Private Function ActiveBook() As Workbook
            If _workbooks.Active Is Nothing Then Throw New COMException("No hay ningún libro abierto.")
            Return _workbooks.Active
        End Function

    End Class

    Public Class Workbooks

        Private ReadOnly _app As Application
        Private ReadOnly _open As New List(Of Workbook)
        Private Shared _added As Integer

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Friend Property Active As Workbook

        ''' <summary>
        ''' A new workbook, "Libro1", "Libro2"… (counted from the program's start). With no template its
        ''' one sheet is "Hoja1" (a Spanish Excel); the bytes of a workbook file give an unsaved copy of that workbook.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim book As IWorkbook
            If TypeOf Template Is Byte() Then
                book = WorkbookFactory.Create(New MemoryStream(DirectCast(Template, Byte())))
            Else
                book = New NPOI.XSSF.UserModel.XSSFWorkbook()
                book.CreateSheet("Hoja1")
            End If
            _added += 1
            Return Track(New Workbook(_app, book, Nothing) With {.Title = "Libro" & _added})
        End Function

        ''' <summary>
        ''' Reads the workbook at Filename (.xls or .xlsx, told apart by its content). A path that is
        ''' already open gives that same workbook.
        ''' </summary>
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing) As Workbook
            Dim full = Path.GetFullPath(Filename)
            For Each b In _open
                If b.FullPath IsNot Nothing AndAlso String.Equals(b.FullPath, full, StringComparison.OrdinalIgnoreCase) Then
                    Active = b
                    Return b
                End If
            Next
            Return Track(New Workbook(_app, Workbook.Read(Filename), full))
        End Function

        Private Function Track(book As Workbook) As Workbook
            _open.Add(book)
            Active = book
            Return book
        End Function

        Friend Sub Forget(book As Workbook)
            _open.Remove(book)
            If Active Is book Then Active = If(_open.Count > 0, _open(_open.Count - 1), Nothing)
        End Sub

        Friend Sub Show()
            For Each b In _open
                b.Show()
            Next
        End Sub

        Friend Sub CloseAll()
            For Each b In _open.ToArray()
                b.Close(False)
            Next
        End Sub

    End Class

End Namespace
