' Part of the Microsoft.Office.Interop.Word stand-in: writes a document through LibreOffice
' (Debian package libreoffice-writer-nogui, program soffice, run headless). The document goes to
' ODF first, gets the header picture and left margin, then is converted to the wanted format.
Imports System.IO
Imports System.IO.Compression
Imports System.Xml.Linq

Namespace Global.Microsoft.Office.Interop.Word

    Friend Module Soffice

        Private ReadOnly NsStyle As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:style:1.0"
        Private ReadOnly NsFo As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:xsl-fo-compatible:1.0"
        Private ReadOnly NsText As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:text:1.0"
        Private ReadOnly NsDraw As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:drawing:1.0"
        Private ReadOnly NsSvg As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:svg-compatible:1.0"
        Private ReadOnly NsXlink As XNamespace = "http://www.w3.org/1999/xlink"
        Private ReadOnly NsManifest As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:manifest:1.0"
        Private ReadOnly ProfileLock As New Object()

        ''' <summary>Writes doc at target through the soffice export filter (e.g. "pdf:writer_pdf_Export").</summary>
        Friend Sub Render(doc As _Document, filter As String, target As String)
            Dim work = Path.Combine(Path.GetTempPath(), "word-standin-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(work)
            Try
                Dim source = Path.Combine(work, "documento" & doc.Extension)
                ' A document made by Documents.Add has no source and is rendered from an empty
                ' HTML body. This differs from Word, where Add starts from the Normal template
                ' with that template's styles and page setup.
                File.WriteAllBytes(source, If(doc.Source, Text.Encoding.UTF8.GetBytes("<html><body></body></html>")))
                Dim odt = Convert(source, "odt:writer8", If(doc.IsHtml, "HTML (StarWriter)", Nothing), Path.Combine(work, "odt"))
                Dim setup = doc.Sections(1)
                Patch(odt, setup.PageSetup.LeftMargin, setup.Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Shapes)
                Dim result = Convert(odt, filter, Nothing, Path.Combine(work, "out"))
                ' The folder it goes in, where Mono (MONO_IOMAP) puts a Windows path's file; Word needs it to exist
                Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(target.Replace("\"c, Path.DirectorySeparatorChar))))
                File.Copy(result, target, True)
            Finally
                Try
                    Directory.Delete(work, True)
                Catch ex As IOException
                End Try
            End Try
        End Sub

        ' Runs soffice once; returns the file it wrote in outDir.
        Private Function Convert(input As String, filter As String, inFilter As String, outDir As String) As String
            Directory.CreateDirectory(outDir)
            ' A profile of its own, so that a LibreOffice the user has open does not get in the way.
            Dim profile = New Uri(Path.Combine(Path.GetTempPath(), "word-standin-profile")).AbsoluteUri
            Dim args = "-env:UserInstallation=" & profile & " --headless --norestore"
            If inFilter IsNot Nothing Then args &= " ""--infilter=" & inFilter & """"
            args &= " --convert-to """ & filter & """ --outdir """ & outDir & """ """ & input & """"
            Dim psi As New ProcessStartInfo("soffice", args) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Dim said As String
            ' One soffice at a time on the shared profile.
            SyncLock ProfileLock
                Using p = Process.Start(psi)
                    Dim err = p.StandardError.ReadToEndAsync()
                    said = p.StandardOutput.ReadToEnd()
                    If Not p.WaitForExit(180000) Then
                        p.Kill()
                        ' If soffice runs longer than three minutes, it is killed and the failure
                        ' surfaces as an IOException. In Word, a failed save reaches the caller as
                        ' a COMException instead.
                        Throw New IOException("soffice no terminó: " & input)
                    End If
                    said &= err.Result
                End Using
            End SyncLock
            Dim produced = Path.Combine(outDir, Path.GetFileNameWithoutExtension(input) & "." & filter.Split(":"c)(0))
            If Not File.Exists(produced) Then Throw New IOException("soffice no escribió " & produced & ": " & said)
            Return produced
        End Function

        ' Sets the left margin of every page style and puts the picture at the start of the header
        ' of every page style (the callers place it at 0, 0).
        Private Sub Patch(odt As String, leftMargin As Single?, header As Shapes)
            If leftMargin Is Nothing AndAlso header.Picture Is Nothing Then Return
            Dim entries As New List(Of KeyValuePair(Of String, Byte()))
            Using zip = ZipFile.OpenRead(odt)
                For Each e In zip.Entries
                    Using s = e.Open(), ms As New MemoryStream()
                        s.CopyTo(ms)
                        entries.Add(New KeyValuePair(Of String, Byte())(e.FullName, ms.ToArray()))
                    End Using
                Next
            End Using
            Dim picture = "Pictures/cabecera" & header.PictureExtension
            For i = 0 To entries.Count - 1
                Dim name = entries(i).Key
                If name = "styles.xml" Then
                    Dim x = XDocument.Load(New MemoryStream(entries(i).Value))
                    If leftMargin IsNot Nothing Then
                        For Each props In x.Descendants(NsStyle + "page-layout-properties")
                            props.SetAttributeValue(NsFo + "margin-left", Pt(leftMargin.Value))
                        Next
                    End If
                    If header.Picture IsNot Nothing Then
                        For Each layout In x.Descendants(NsStyle + "page-layout")
                            layout.Elements(NsStyle + "header-style").Remove()
                            layout.Add(New XElement(NsStyle + "header-style",
                                New XElement(NsStyle + "header-footer-properties", New XAttribute(NsFo + "min-height", "0pt"), New XAttribute(NsFo + "margin-bottom", "6pt"))))
                        Next
                        For Each master In x.Descendants(NsStyle + "master-page")
                            master.Elements(NsStyle + "header").Remove()
                            ' Any header the page style already had is removed, and the picture
                            ' goes in as an inline character at the start of the new header.
                            ' Word's Shapes.AddPicture does something else: it adds a floating
                            ' shape at Left, Top and keeps what the header already holds.
                            master.AddFirst(New XElement(NsStyle + "header",
                                New XElement(NsText + "p",
                                    New XElement(NsDraw + "frame",
                                        New XAttribute(NsDraw + "name", "Cabecera"),
                                        New XAttribute(NsText + "anchor-type", "as-char"),
                                        New XAttribute(NsSvg + "width", Pt(header.Width)), New XAttribute(NsSvg + "height", Pt(header.Height)),
                                        New XElement(NsDraw + "image",
                                            New XAttribute(NsXlink + "href", picture), New XAttribute(NsXlink + "type", "simple"),
                                            New XAttribute(NsXlink + "show", "embed"), New XAttribute(NsXlink + "actuate", "onLoad"))))))
                        Next
                    End If
                    entries(i) = New KeyValuePair(Of String, Byte())(name, Bytes(x))
                ElseIf name = "META-INF/manifest.xml" AndAlso header.Picture IsNot Nothing Then
                    Dim x = XDocument.Load(New MemoryStream(entries(i).Value))
                    x.Root.Add(New XElement(NsManifest + "file-entry",
                        New XAttribute(NsManifest + "full-path", picture),
                        New XAttribute(NsManifest + "media-type", If(header.PictureExtension = ".png", "image/png", "image/jpeg"))))
                    entries(i) = New KeyValuePair(Of String, Byte())(name, Bytes(x))
                End If
            Next
            If header.Picture IsNot Nothing Then entries.Add(New KeyValuePair(Of String, Byte())(picture, header.Picture))
            ' ODF wants "mimetype" first and stored as it is.
            File.Delete(odt)
            Using zip = ZipFile.Open(odt, ZipArchiveMode.Create)
                For Each kv In entries.OrderBy(Function(e) If(e.Key = "mimetype", 0, 1))
                    Dim e = zip.CreateEntry(kv.Key, If(kv.Key = "mimetype", CompressionLevel.NoCompression, CompressionLevel.Optimal))
                    Using s = e.Open()
                        s.Write(kv.Value, 0, kv.Value.Length)
                    End Using
                Next
            End Using
        End Sub

        Private Function Pt(points As Single) As String
            Return points.ToString(Globalization.CultureInfo.InvariantCulture) & "pt"
        End Function

        Private Function Bytes(x As XDocument) As Byte()
            Using ms As New MemoryStream()
                x.Save(ms, SaveOptions.DisableFormatting)
                Return ms.ToArray()
            End Using
        End Function

    End Module

End Namespace
