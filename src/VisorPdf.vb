Public Module VisorPdf

    Public Sub AbrirPdfExterno(rutaPdf As String)
        ' "none" is treated as no document, the same as an empty path.
        If String.IsNullOrWhiteSpace(rutaPdf) OrElse rutaPdf = "none" Then Return
        ' The full path of the file; a Windows path (C:\temporal\...) is the folder where Mono's MONO_IOMAP puts its file.
        rutaPdf = IO.Path.GetFullPath(rutaPdf.Replace("\"c, IO.Path.DirectorySeparatorChar))
        If Not System.IO.File.Exists(rutaPdf) Then
            MessageBox.Show($"No se encuentra el PDF: {rutaPdf}", "NorlaLor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Shell execution lets Windows open the file with whatever program is associated with PDF
        ' files. Mono's shell execution never reaches the desktop's opener (mono/mono#17204), so there xdg-open gets it.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & rutaPdf & """") Else Process.Start(New ProcessStartInfo(rutaPdf) With {.UseShellExecute = True})
    End Sub

    Public Sub MostrarEnPanel(contenedor As Control, rutaPdf As String)
        ' Cleared before the path check, so an empty or "none" path still leaves the panel blank.
        For i As Integer = contenedor.Controls.Count - 1 To 0 Step -1
            contenedor.Controls(i).Dispose()
        Next
        contenedor.Controls.Clear()
        If String.IsNullOrWhiteSpace(rutaPdf) OrElse rutaPdf = "none" Then Return
        Dim lbl As New Label With {
            .Dock = DockStyle.Fill,
            .TextAlign = ContentAlignment.MiddleCenter,
            .Text = $"PDF: {IO.Path.GetFileName(rutaPdf)}" & vbCrLf & vbCrLf &
                    "Se abrira en el visor predeterminado del sistema." & vbCrLf &
                    "Doble clic aqui para volver a abrirlo."
        }
        AddHandler lbl.DoubleClick, Sub() AbrirPdfExterno(rutaPdf)
        contenedor.Controls.Add(lbl)
        AbrirPdfExterno(rutaPdf)
    End Sub

    Public Sub LimpiarVisor(contenedor As Control)
        contenedor.Controls.Clear()
    End Sub

End Module
