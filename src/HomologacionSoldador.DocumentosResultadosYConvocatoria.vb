' Lets the user attach, view and download a document for a record, and record favourable or
' unfavourable qualification results for the welders selected in a grid. Uploading reads a process
' number from the button name, looks up the target table and file type, takes the record id from a
' combo box or the button name, and hashes the chosen file to spot duplicates. Inside one database
' transaction it marks older documents as historic, inserts an uploads row, sends the file by SFTP
' under the new upload id and links it in gstpr_gestor_documental. Viewing and downloading find
' the current document of the same record and fetch the remote file with that id into C:\temporal.
' The result buttons act only while convocadosProcHomolog is 1, which Button15 toggles along with
' the grid shown.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Security.Cryptography
Imports Renci.SshNet
Imports System.IO.Path


Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button name is split on "_": its second part is the process number and, for process 4,
    ''' its third part is the record id. For example, "btsubir_4_27" gives proceso 4 and
    ''' ruta_fichero 27.
    ''' </summary>
    Private Sub Button_SubirDocumentacion(sender As Button, e As EventArgs)

        Dim tabla_documento, campo_id_documento, campo_nombre_documento, nombre_archivo, extension As String
        Dim id_fichero As Integer
        ' The connection must be open before the transaction below is started on it.
        Dim conex As New Conexion
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If

        Dim ultimo_id As Long
        Dim tamFile As String
        Dim proceso As Integer = sender.Name.Split("_")(1)
        Dim consultas As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        DatosTablaDocumentos = consultas.DatosDocumentacion(proceso)

        ' With several rows the last one wins. With none, the values stay Nothing, so the inserts
        ' write empty text and file type 0.
        For Each Row As DataRow In DatosTablaDocumentos.Rows
            tabla_documento = Row("tabla")
            campo_id_documento = Row("campo_id")
            campo_nombre_documento = Row("campo_nombre")
            id_fichero = Row("id_tipo_fichero")
        Next

        Dim ruta_fichero As Integer
        ' Process 3 takes the record from the WPS combo, and 5 and 6 take it from ComboBox2. Any
        ' other process leaves ruta_fichero at 0.
        Select Case proceso
            Case 3
                ruta_fichero = ComboBox4.SelectedValue
            Case 4
                ruta_fichero = sender.Name.Split("_")(2)
            Case 5, 6
                ruta_fichero = ComboBox2.SelectedValue
        End Select
        If OpenFileDialog1.ShowDialog <> DialogResult.Cancel Then
            Dim sFileName As String = OpenFileDialog1.FileName
            ' The name is the text after the last backslash, cut at its first dot, and the
            ' extension is the text after the last dot. For example, "C:\docs\informe.v2.pdf"
            ' gives "informe" and "pdf".
            Dim numPalabras As Integer = sFileName.Split("\").Count - 1
            Dim numPalabrasExt As Integer = sFileName.Split(".").Count - 1
            nombre_archivo = sFileName.Split("\")(numPalabras).Split(".")(0)
            extension = sFileName.Split(".")(numPalabrasExt)
            Dim fecha_upload As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            ' The hash is taken from the file contents, so the same file is recognised under any
            ' name.
            Dim hash_doc As String = CreateMD5Sum(sFileName)
            Dim insert_uploads As String
            Dim act_id_nuevo As Integer = 0

            ' A result of -1 means no match. Any other value is a gestor row id: it is described
            ' to the user and soft-deleted below.
            Dim id_doc As Integer = consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, hash_doc, 0)
            If id_doc <> -1 Then
                Dim DescripcionRegistro As String = consultas.IdentificarRegistroporHash(id_doc)
                ' Only Yes goes on; No and Cancel both leave without changes. The soft delete runs
                ' before the transaction begins, so it stays even if the upload later fails.
                If MsgBox("El documento ya está subido, como adjunto de " & DescripcionRegistro & ", ¿desea eliminarlo y asignarlo al registro actual?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    ' Si existe en gstpr_gestor_documental, pero es una version antigua, se elimina
                    insert_uploads = "UPDATE gstpr_gestor_documental SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_gestor_documentacion = " & id_doc
                    conex.manipuladorDatos(insert_uploads)
                    act_id_nuevo = 1
                Else
                    Exit Sub
                End If
            Else
                act_id_nuevo = 1
            End If
            ' Every path that reaches here has set the flag to 1; the other path has already
            ' exited.
            If act_id_nuevo = 1 Then
                ' The historic mark and both inserts share this transaction, and the SFTP upload
                ' sits inside the same Try, so an upload error rolls back the rows.
                conex.mytrans = conex.conexion.BeginTransaction
                Try

                    'copiar documentacion a uploads
                    If consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 0) <> -1 Then
                        ' All existing documents of this record and process are marked historic,
                        ' so the one inserted below becomes the current one.
                        Dim ins_upds = "UPDATE gstpr_gestor_documental SET fecha_historico = Now() WHERE id_tabla = " & ruta_fichero & " AND id_elemento_general = " & proceso
                        conex.manipuladorDatos(ins_upds)
                    End If

                    ' The size is byte-count text with any comma turned into a dot. It is empty if
                    ' the file no longer exists.
                    tamFile = getTamFile(sFileName).Replace(",", ".")
                    insert_uploads = "INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, id_tipo_fichero, fh_upload, tam_bytes, hash) VALUES " & vbCrLf & "('" & nombre_archivo.Replace("\", "\\").Replace("'", "''") & "', '" & extension.Replace("\", "\\").Replace("'", "''") & "', 3, " & _auth_id & ", " & id_fichero & ", '" & fecha_upload & "', '" & tamFile & "', '" & hash_doc & "')"
                    conex.manipuladorDatos(insert_uploads)

                    ' The new upload id names the remote file, for example "1532.pdf". The viewer
                    ' finds the file by the part before the dot.
                    ultimo_id = conex.ultimo_id("uploads")
                    Dim client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
                    client.Connect()
                    client.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
                    Dim fs As New System.IO.FileStream(sFileName, System.IO.FileMode.Open)

                    ' Data is sent in 4 KB blocks.
                    client.BufferSize = 4 * 1024

                    client.UploadFile(fs, ultimo_id & "." & extension)
                    fs.Close()

                    ' insertamos el fichero en el gestor doc
                    insert_uploads = "INSERT gstpr_gestor_documental (tabla, id_tabla, id_elemento_general, id_upload, hash_doc, empleado_crear, fecha_crear) VALUES ('" & tabla_documento & "', " & ruta_fichero & ", " & proceso & ", " & vbCrLf & "                    " & ultimo_id & ", '" & hash_doc & "', " & _auth_id & ", Now())"
                    conex.manipuladorDatos(insert_uploads)

                    ' The commit comes only after the file is on the server and both rows are
                    ' written.
                    conex.mytrans.Commit()
                    conex.cerrarConexion()
                    MsgBox("Documento subido")

                Catch ex As Exception
                    ' On any error the message is shown first, then the rows are rolled back and
                    ' the connection is closed.
                    MsgBox(ex.Message, vbExclamation, Me.Text)
                    conex.mytrans.Rollback()
                    conex.cerrarConexion()

                End Try
            End If


        End If

    End Sub

    ''' <summary>
    ''' BitConverter gives dash-separated uppercase hex, and removing the dashes leaves 32
    ''' characters. For example, bytes 0A and 1B give "0A1B".
    ''' </summary>
    Private Function CreateMD5Sum(ByVal MiArchivo As String) As String
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Using stream As System.IO.FileStream = System.IO.File.OpenRead(MiArchivo)
                Return System.BitConverter.ToString(md5.ComputeHash(stream)).Replace("-", String.Empty)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the file length in bytes as text, or an empty string when the file does not exist.
    ''' </summary>
    Public Function getTamFile(ByVal path As String) As String
        Dim info As New FileInfo(path)
        Dim tam As Decimal
        If info.Exists Then
            tam = info.Length
            Return Math.Round(tam, 0).ToString
        Else
            Return String.Empty
        End If
    End Function

    Private Sub visor_de_documentos(sender As Button, e As EventArgs)
        Dim tabla_documento, campo_id_documento, campo_nombre_documento As String
        Dim conex As New Conexion
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If

        Dim proceso As Integer = sender.Name.Split("_")(1)
        Dim ruta_fichero As Integer
        Dim consultas As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        DatosTablaDocumentos = consultas.DatosDocumentacion(proceso)

        For Each Row As DataRow In DatosTablaDocumentos.Rows
            tabla_documento = Row("tabla")
            campo_id_documento = Row("campo_id")
            campo_nombre_documento = Row("campo_nombre")
        Next
        Select Case proceso
            Case 3
                ruta_fichero = ComboBox4.SelectedValue
            Case 4
                ruta_fichero = sender.Name.Split("_")(2)
            Case 5, 6
                ruta_fichero = ComboBox2.SelectedValue
        End Select


        ' With the final argument 1, the result is compared with the remote file names, which are
        ' upload ids. The call with 0 gives the id that IdentificarRegistroporHash describes.
        Dim existe_nuevo_doc As Integer = consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 1)
        If existe_nuevo_doc <> -1 Then

            Dim descripcionregistro As String = consultas.IdentificarRegistroporHash(consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 0))
            Dim client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
            client.Connect()
            Dim files As IEnumerable(Of Renci.SshNet.Sftp.ISftpFile) = client.ListDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
            For Each fileName As Renci.SshNet.Sftp.ISftpFile In files
                ' The part before the first dot is used, so entries such as "." and ".." give an
                ' empty prefix and are skipped.
                If fileName.Name.Split(".")(0) <> "" Then
                    If fileName.Name.Split(".")(0) = existe_nuevo_doc Then
                        ' The local name joins asunto_, with slashes replaced, and the record
                        ' description, always with a .pdf ending. For example, "23/045" and "WPS
                        ' 12" give "23_045_WPS 12.pdf".
                        Dim nombre_archivo As String = asunto_.Replace("/", "_") & "_" & descripcionregistro & ".pdf"

                        ' A local file with that name is reused and nothing is downloaded, so an
                        ' earlier copy is what gets shown.
                        If fileName.IsDirectory = False And File.Exists(Combine("C:\temporal\", nombre_archivo).Replace("\"c, DirectorySeparatorChar)) = False Then
                            Dim fs As Stream = File.OpenWrite(Combine("C:\temporal\", fileName.Name))
                            client.DownloadFile(fileName.FullName, fs)
                            fs.Close()
                            ' The file is downloaded under its remote name and then renamed to the
                            ' readable name.
                            Rename("C:\temporal\" & fileName.Name, "C:\temporal\" & nombre_archivo)
                        End If
                        ' The viewer opens the local file whether or not it was downloaded just
                        ' now.
                        VisorPdf.MostrarEnPanel(PanelVisorPdf, "C:\temporal\" & nombre_archivo)
                    End If
                End If
            Next
        Else
            MsgBox("No hay documento para mostrar")
        End If
    End Sub

    ''' <summary>
    ''' Does the same lookup as the viewer but opens nothing. When the local copy already exists, no
    ''' message is shown.
    ''' </summary>
    Private Sub Button_DescargarDocumentacion(sender As Button, e As EventArgs)
        Dim tabla_documento, campo_id_documento, campo_nombre_documento As String
        Dim conex As New Conexion
        If conex.isOpen = False Then
            conex.abrirConexion()
        End If
        Dim proceso As Integer = sender.Name.Split("_")(1)
        Dim consultas As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        DatosTablaDocumentos = consultas.DatosDocumentacion(proceso)

        For Each Row As DataRow In DatosTablaDocumentos.Rows
            tabla_documento = Row("tabla")
            campo_id_documento = Row("campo_id")
            campo_nombre_documento = Row("campo_nombre")
        Next
        Dim ruta_fichero As Integer
        Select Case proceso
            Case 3
                ruta_fichero = ComboBox4.SelectedValue
            Case 4
                ruta_fichero = sender.Name.Split("_")(2)
            Case 5, 6
                ruta_fichero = ComboBox2.SelectedValue
        End Select

        Dim existe_nuevo_doc As Integer = consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 1)
        If existe_nuevo_doc <> -1 Then

            Dim descripcionregistro As String = consultas.IdentificarRegistroporHash(consultas.ExisteDocumentoEnGestor(ruta_fichero, proceso, "#", 0))
            Dim client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
            client.Connect()
            Dim files As IEnumerable(Of Renci.SshNet.Sftp.ISftpFile) = client.ListDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
            For Each fileName As Renci.SshNet.Sftp.ISftpFile In files
                If fileName.Name.Split(".")(0) <> "" Then
                    If fileName.Name.Split(".")(0) = existe_nuevo_doc Then
                        Dim nombre_archivo As String = asunto_.Replace("/", "_") & "_" & descripcionregistro & ".pdf"

                        If fileName.IsDirectory = False And File.Exists(Combine("C:\temporal\", nombre_archivo).Replace("\"c, DirectorySeparatorChar)) = False Then
                            Dim fs As Stream = File.OpenWrite(Combine("C:\temporal\", fileName.Name))
                            client.DownloadFile(fileName.FullName, fs)
                            fs.Close()
                            Rename("C:\temporal\" & fileName.Name, "C:\temporal\" & nombre_archivo)
                            MsgBox("Documento descargado: " & nombre_archivo)

                        End If
                    End If

                End If

            Next

        Else
            MsgBox("No hay documento para descargar")
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the candidates grid is shown. The grid used is the last DataGridView found
    ''' in the panel.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        If convocadosProcHomolog = 1 Then
            Dim DTG As DataGridView
            For Each elemento As Control In SplitContainer8.Panel1.Controls
                If TypeOf elemento Is DataGridView Then
                    DTG = elemento
                End If
            Next

            Dim consultas As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)

            ' Any answer other than No continues.
            If MsgBox("Va a introducir la homologación favorable de los Soldadores seleccionados, continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
                For Each Row_Fila In DTG.SelectedRows
                    ' Column 4 holds the relation id and column 0 the welder id.
                    Dim id_relacion_soldador_ps_coord_sol As Integer = DTG.Item(4, Row_Fila.Index).Value
                    Dim id_soldador As Integer = DTG.Item(0, Row_Fila.Index).Value
                    Dim existeHomolog As String = consultas.GetExisteHomologacionSoldadores(id_soldador, ComboBox5.SelectedValue)
                    Dim fecha_renov As String
                    ' The result is "_"-separated text, and a first field of 0 means no
                    ' qualification exists yet. Mode 0 inserts with the current WPS and process.
                    ' Mode 2 changes the existing record, reusing its fields 3 and 4 as those ids.
                    ' The fifth argument 1 marks the result favourable, with the renewal date of
                    ' the process.
                    If existeHomolog.Split("_")(0) = 0 Then
                        fecha_renov = consultas.GetFechaRenovacionProcesoHomologacion(ComboBox5.SelectedValue)
                        Dim result As String = consultas.InsertHomologacionSoldador(0, id_soldador, idwps, idprocesoshomolog, 1, TextBox6.Text, fecha_renov, 0, id_relacion_soldador_ps_coord_sol, 0)
                    Else
                        If MsgBox("La homologacion ya existe, desea modificar los datos", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then


                            fecha_renov = consultas.GetFechaRenovacionProcesoHomologacion(ComboBox5.SelectedValue)
                            Dim result As String = consultas.InsertHomologacionSoldador(2, id_soldador, existeHomolog.Split("_")(3), existeHomolog.Split("_")(4), 1, TextBox6.Text, fecha_renov, 0, id_relacion_soldador_ps_coord_sol, 0)
                        End If
                    End If
                Next
                MsgBox("Proceso terminado")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like the favourable button, but the fifth argument is 0 and "#" takes the place of a
    ''' renewal date.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If convocadosProcHomolog = 1 Then
            Dim DTG As DataGridView
            For Each elemento As Control In SplitContainer8.Panel1.Controls
                If TypeOf elemento Is DataGridView Then
                    DTG = elemento
                End If
            Next

            Dim consultas As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)

            If MsgBox("Va a introducir la homologación NO favorable de los Soldadores seleccionados, SOLDADOR NO HOMOLOGADO, continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
                For Each Row_Fila In DTG.SelectedRows
                    Dim id_relacion_soldador_ps_coord_sol As Integer = DTG.Item(4, Row_Fila.Index).Value
                    Dim id_soldador As Integer = DTG.Item(0, Row_Fila.Index).Value
                    Dim existeHomolog As String = consultas.GetExisteHomologacionSoldadores(id_soldador, ComboBox5.SelectedValue)
                    Dim fecha_renov As String
                    If existeHomolog.Split("_")(0) = 0 Then
                        fecha_renov = consultas.GetFechaRenovacionProcesoHomologacion(ComboBox5.SelectedValue)
                        Dim result As String = consultas.InsertHomologacionSoldador(0, id_soldador, idwps, idprocesoshomolog, 0, TextBox6.Text, "#", 0, id_relacion_soldador_ps_coord_sol, 0)
                    Else
                        If MsgBox("La homologacion ya existe, desea modificar los datos", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then


                            fecha_renov = consultas.GetFechaRenovacionProcesoHomologacion(ComboBox5.SelectedValue)
                            Dim result As String = consultas.InsertHomologacionSoldador(2, id_soldador, existeHomolog.Split("_")(3), existeHomolog.Split("_")(4), 0, TextBox6.Text, "#", 0, id_relacion_soldador_ps_coord_sol, 0)
                        End If
                    End If
                Next
                MsgBox("Proceso terminado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chosen button turns green and the other goes back to the default colour.
    ''' </summary>
    Private Sub Seleccionar_informe_end_pqr(sender As Button, e As EventArgs) Handles btpqrinf_5.Click, btpqrend_6.Click
        btpqrinf_5.BackColor = SystemColors.Control
        btpqrend_6.BackColor = SystemColors.Control
        sender.BackColor = Color.PaleGreen
        ' Every button in TableLayoutPanel2 is renamed so that the other digit becomes this one,
        ' anywhere in the name. This switches the process number that the upload, view and
        ' download handlers read. For example, "btsubir_6" becomes "btsubir_5".
        If sender.Name.Contains("5") Then
            For Each elemento As Control In TableLayoutPanel2.Controls
                If TypeOf (elemento) Is Button Then
                    Dim btn As Button = elemento
                    btn.Name = btn.Name.Replace("6", "5")
                End If
            Next
        ElseIf sender.Name.Contains("6") Then
            For Each elemento As Control In TableLayoutPanel2.Controls
                If TypeOf (elemento) Is Button Then
                    Dim btn As Button = elemento
                    btn.Name = btn.Name.Replace("5", "6")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works in either grid mode. For each selected welder it inserts in mode 1 with the WPS from
    ''' ComboBox4, the process from ComboBox5, result 0 and relation -1.
    ''' </summary>
    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click

        Dim DTG As DataGridView
        For Each elemento As Control In SplitContainer8.Panel1.Controls
            If TypeOf elemento Is DataGridView Then
                DTG = elemento
            End If
        Next

        Dim consultas As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)

        For Each Row_Fila In DTG.SelectedRows
            Dim id_soldador As Integer = DTG.Item(0, Row_Fila.Index).Value

            ' Only a result of exactly "0" inserts. Otherwise the welder named in column 1 is
            ' reported.
            If consultas.GetExisteHomologacionSoldadores(id_soldador, ComboBox5.SelectedValue) = "0" Then
                Dim result As String = consultas.InsertHomologacionSoldador(1, id_soldador, ComboBox4.SelectedValue, ComboBox5.SelectedValue, 0, TextBox6.Text, "#", 0, -1, 0)
            Else
                MsgBox("La homologacion del soldador " & DTG.Item(1, Row_Fila.Index).Value & " ya existe")
            End If
        Next
    End Sub

    ''' <summary>
    ''' State 0 shows the candidates grid and turns the button green. State 1 goes back to the
    ''' welders grid. Any other value changes nothing.
    ''' </summary>
    Private Sub Convocados_Proceso_Homologacion_Click(sender As Button, e As EventArgs) Handles Button15.Click
        Dim consultas As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        If convocadosProcHomolog = Nothing Or convocadosProcHomolog = 0 Then
            convocadosProcHomolog = 1
            sender.BackColor = Color.PaleGreen
            DtgCandidatosProcesoHomologacion()
        Else
            If convocadosProcHomolog = 1 Then
                convocadosProcHomolog = 0
                sender.BackColor = SystemColors.Control
                DtgSoldadores()
            End If
        End If
    End Sub

End Class
