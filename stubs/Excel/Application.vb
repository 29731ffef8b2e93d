' Stands in for Microsoft.Office.Interop.Excel.Application and Workbooks (Excel's automation
' object and its list of open workbooks). Nothing is shown: the workbooks live in memory
' (NPOI) and reach the disk only through SaveAs/SaveCopyAs.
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

        ''' <summary>Accepted; there is no window to show.</summary>
        Public Property Visible As Boolean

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

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Friend Property Active As Workbook

        ''' <summary>
        ''' A new workbook. With no template its one sheet is "Hoja1" (a Spanish Excel); the
        ''' bytes of a workbook file give an unsaved copy of that workbook.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim book As IWorkbook
            If TypeOf Template Is Byte() Then
                book = WorkbookFactory.Create(New MemoryStream(DirectCast(Template, Byte())))
            Else
                book = New NPOI.XSSF.UserModel.XSSFWorkbook()
                book.CreateSheet("Hoja1")
            End If
            Return Track(New Workbook(_app, book, Nothing))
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

        Friend Sub CloseAll()
            For Each b In _open.ToArray()
                b.Close(False)
            Next
        End Sub

    End Class

End Namespace
