' Part of the Microsoft.Office.Interop.Word and Microsoft.Office.Interop.Excel stand-ins (compiled into both):
' reads the picture file that Shapes.AddPicture is given.
Imports System.IO

Friend Module PictureFile

    ''' <summary>
    ''' The bytes of the picture at fileName. Under Mono, GDI+ (Image.Save) writes a name holding "\" literally, while
    ''' File (MONO_IOMAP) turns "\" into "/": a picture not found that way is read back through GDI+, as it was written.
    ''' </summary>
    Friend Function ReadPicture(fileName As String) As Byte()
        If File.Exists(fileName) Then Return File.ReadAllBytes(fileName)
        Using img As New System.Drawing.Bitmap(fileName), ms As New MemoryStream()
            img.Save(ms, img.RawFormat)
            Return ms.ToArray()
        End Using
    End Function

End Module
