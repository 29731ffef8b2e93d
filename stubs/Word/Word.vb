' Stands in for Microsoft.Office.Interop.Word (Word's automation objects): Application, Documents,
' Document, Sections, Headers, Shapes and PageSetup. A document is the file it was opened from,
' kept in memory; SaveAs2 and ExportAsFixedFormat hand it to LibreOffice (soffice, headless),
' which writes the real .doc or .pdf with the header picture and left margin set here.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Word

    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
    End Enum

    Public MustInherit Class _Application

        Private ReadOnly _documents As New Documents()

        Public ReadOnly Property Documents As Documents
            Get
                Return _documents
            End Get
        End Property

        ''' <summary>Closes every document without saving.</summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            _documents.CloseAll()
        End Sub

    End Class

    <ProgId("Word.Application")>
    Public Class Application
        Inherits _Application
    End Class

    Public Class Documents

        Private ReadOnly _open As New List(Of _Document)

        ''' <summary>A new empty document.</summary>
        Public Function Add() As Document
            Return Track(New Document(Me, Nothing, ".html"))
        End Function

        ''' <summary>
        ''' Opens FileName (HTML, .doc, .docx, .odt…). Its content is read at once, so the file may
        ''' be deleted while the document stays open.
        ''' </summary>
        Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional PasswordDocument As Object = Nothing) As Document
            Dim name = CStr(FileName)
            Return Track(New Document(Me, File.ReadAllBytes(name), Path.GetExtension(name).ToLowerInvariant()))
        End Function

        Private Function Track(doc As Document) As Document
            _open.Add(doc)
            Return doc
        End Function

        Friend Sub Forget(doc As _Document)
            _open.Remove(doc)
        End Sub

        Friend Sub CloseAll()
            For Each d In _open.ToArray()
                d.Close()
            Next
        End Sub

    End Class

    Public MustInherit Class _Document

        Private ReadOnly _owner As Documents
        Private ReadOnly _sections As Sections
        Friend ReadOnly Source As Byte()
        Friend ReadOnly Extension As String

        Friend Sub New(owner As Documents, source As Byte(), extension As String)
            _owner = owner
            Me.Source = source
            Me.Extension = extension
            _sections = New Sections()
        End Sub

        Friend ReadOnly Property IsHtml As Boolean
            Get
                Return Extension = ".html" OrElse Extension = ".htm"
            End Get
        End Property

        ''' <summary>The one section of the document (Sections(1)).</summary>
        Public ReadOnly Property Sections As Sections
            Get
                Return _sections
            End Get
        End Property

        ''' <summary>
        ''' Writes the document at FileName in the format its extension names (.doc unless .docx,
        ''' .odt, .rtf or .pdf). A document opened from HTML also gets the "&lt;name&gt;_archivos"
        ''' folder beside it, as a Spanish Word leaves when it saves such a document.
        ''' </summary>
        Public Sub SaveAs2(FileName As Object)
            Dim target = CStr(FileName)
            Dim ext = Path.GetExtension(target).ToLowerInvariant()
            Dim filter As String
            Select Case ext
                Case ".pdf" : filter = "pdf:writer_pdf_Export"
                Case ".docx" : filter = "docx:MS Word 2007 XML"
                Case ".odt" : filter = "odt:writer8"
                Case ".rtf" : filter = "rtf:Rich Text Format"
                Case Else : filter = "doc:MS Word 97"
            End Select
            Soffice.Render(Me, filter, target)
            If IsHtml Then
                Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(target)), Path.GetFileNameWithoutExtension(target) & "_archivos"))
            End If
        End Sub

        ''' <summary>ExportFormat 17 (wdExportFormatPDF) writes a PDF at OutputFileName.</summary>
        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As Integer, Optional OpenAfterExport As Boolean = False,
                                       Optional OptimizeFor As Integer = 0, Optional Range As Integer = 0, Optional From As Integer = 1,
                                       Optional [To] As Integer = 1, Optional Item As Integer = 0, Optional IncludeDocProps As Boolean = False,
                                       Optional KeepIRM As Boolean = True, Optional CreateBookmarks As Integer = 0, Optional DocStructureTags As Boolean = True,
                                       Optional BitmapMissingFonts As Boolean = True, Optional UseISO19005_1 As Boolean = False)
            If ExportFormat <> 17 Then Throw New COMException("Sólo se exporta a PDF (17).")
            Soffice.Render(Me, "pdf:writer_pdf_Export", OutputFileName)
        End Sub

        ''' <summary>Closes the document without saving.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            _owner.Forget(Me)
        End Sub

    End Class

    Public Class Document
        Inherits _Document

        Friend Sub New(owner As Documents, source As Byte(), extension As String)
            MyBase.New(owner, source, extension)
        End Sub

    End Class

    Public Class Sections

        Private ReadOnly _first As Section

        Friend Sub New()
            _first = New Section()
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Section
            Get
                If Index <> 1 Then Throw New COMException("El documento tiene una sola sección.")
                Return _first
            End Get
        End Property

    End Class

    Public Class Section

        Private ReadOnly _headers As New HeadersFooters()
        Private ReadOnly _pageSetup As New PageSetup()

        Public ReadOnly Property Headers As HeadersFooters
            Get
                Return _headers
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return _pageSetup
            End Get
        End Property

    End Class

    Public Class PageSetup

        ''' <summary>Left margin in points (Nothing keeps the document's own).</summary>
        Public Property LeftMargin As Single?

    End Class

    Public Class HeadersFooters

        Private ReadOnly _primary As New HeaderFooter()

        ''' <summary>The page header (every page uses the primary one).</summary>
        Default Public ReadOnly Property Item(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return _primary
            End Get
        End Property

    End Class

    Public Class HeaderFooter

        Private ReadOnly _shapes As New Shapes()

        Public ReadOnly Property Shapes As Shapes
            Get
                Return _shapes
            End Get
        End Property

    End Class

    Public Class Shapes

        Friend Picture As Byte()
        Friend PictureExtension As String
        Friend Width, Height As Single

        ''' <summary>Puts the picture (kept in the document), Width x Height points, at the start of the header.</summary>
        Public Sub AddPicture(FileName As String, LinkToFile As Object, SaveWithDocument As Object,
                              Left As Single, Top As Single, Width As Single, Height As Single)
            Picture = ReadPicture(FileName)
            PictureExtension = Path.GetExtension(FileName).ToLowerInvariant()
            Me.Width = Width : Me.Height = Height
        End Sub

    End Class

End Namespace
