' Adds a support-catalog screen's image and record handling: a bulk routine reads support ids and
' image file data from an Excel sheet, records each image in uploads, sends it by SFTP and links
' it to its support; a button creates a standard support and variant if missing, then uploads and
' links one chosen image; another builds diameter checkboxes and ticks those already tied to the
' selected support type and template. Both writing routines share the cnx connection and its
' mytrans transaction: they open it if needed, commit on success, and roll back and close on any
' exception.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports DataGridViewAutoFilter
Imports System.Runtime.InteropServices
Imports Renci.SshNet

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles backslashes, then doubles single quotes, so a'b\c becomes a''b\\c and can sit inside
    ''' a quoted SQL literal.
    ''' </summary>
    Private Function EscaparSql(texto As String) As String
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    Private Sub subir_masivo_imagenes()
        Dim XLAPP = CreateObject("Excel.Application")
        XLAPP.Workbooks.Add()
        Form_Produccion.OpenFileDialog1.ShowDialog()
        Dim path As String = Form_Produccion.OpenFileDialog1.FileName
        Dim xActiveSheet = XLAPP.Workbooks.Open(path, True, True, , "")
        Dim xSheet = xActiveSheet.ActiveSheet
        ' The last filled row in column A bounds the range read below, so the data must have no
        ' gaps in column A.
        Dim _lastRow As Integer = xSheet.Range("A1000000").End(-4162).Row
        ' Range.Value returns a 1-based two-dimensional array, so sheet row 2 is arraydatos(1,
        ' ...) and column 2 (the support id) is arraydatos(r, 2).
        Dim arraydatos As Array = xSheet.Range(xSheet.Cells(2, 1), xSheet.Cells(_lastRow, 8)).Value
        ' VB array bounds are inclusive: with _lastRow = 5 this gives indices 0..3, one per sheet
        ' row 2..5.
        Dim ids_soporte(_lastRow - 2) As String
        For i As Integer = 0 To _lastRow - 2
            ids_soporte(i) = arraydatos(i + 1, 2).ToString

        Next
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        ' Every insert and update in the loop joins this transaction, while the SFTP uploads do
        ' not, so a rollback leaves files already sent on the server.
        cnx.mytrans = cnx.conexion.BeginTransaction()
        Try
            For i As Integer = 0 To ids_soporte.Length - 1
                ' CInt throws on a non-numeric id, which ends in the Catch and rolls back every
                ' row processed so far.
                Dim id_soporte_ingenieria As Integer = CInt(ids_soporte(i))
                ' Formatted as a MySQL datetime literal for fh_upload.
                Dim hora As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim insertarIma As String
                Dim path_Imagen As String = "C:\Users\usuario\Documents\NorlaLor\soportes2\"
                ' Columns used per row: 1 is the local image file name, 6 the stored name, 7 the
                ' extension.
                Dim ImagenActualizada As String = arraydatos(i + 1, 1)
                Dim nombre_imagen As String = arraydatos(i + 1, 6)
                Dim extension_imagen As String = arraydatos(i + 1, 7)
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If
                insertarIma = "INSERT INTO uploads (nombre_fichero, extension, id_estado, " &
                              "id_empleado_upload, id_tipo_fichero, fh_upload) VALUES ('" &
                              EscaparSql(nombre_imagen) & "', '" & EscaparSql(extension_imagen) & "', 3, " & _auth_id & ", 1 ," & " '" & hora & "')"
                cnx.manipuladorDatos(insertarIma)
                ' The new uploads id names the remote file and is stored as the support's imagen,
                ' e.g. id 57 with extension png is uploaded as 57.png.
                Dim id_upload_imagen As Long = cnx.ultimo_id("uploads")
                Dim client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "sftp_usuario", "SFTP_PASSWORD")
                client.Connect()
                client.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
                Dim ImageFileSourcePath As String = path_Imagen & ImagenActualizada
                'Pick file from local folder(images or what you want) path here 
                Dim ImageSource As New FileStream(ImageFileSourcePath, FileMode.Open)
                ' Upload buffer of 4 KB; the file is sent whole to the directory selected above.
                client.BufferSize = 4 * 1024
                client.UploadFile(ImageSource, id_upload_imagen & "." & extension_imagen)
                Dim InsertandoImagen As String = "UPDATE gstpr_iso_ing_soportes_standar SET imagen = " & (id_upload_imagen) & " WHERE id_soporte_ingenieria = " & (id_soporte_ingenieria)
                cnx.manipuladorDatos(InsertandoImagen)
            Next
            cnx.mytrans.Commit()
            cnx.cerrarConexion()
        Catch ex As System.Exception
            MsgBox(ex.Message, 48, Me.Text)
            cnx.mytrans.Rollback()
            cnx.cerrarConexion()
        End Try
    End Sub
    Private Sub Button77_Click(sender As Object, e As EventArgs) Handles Button77.Click
        Dim nombre_tipo_soporte As String = ComboBox78.Text
        Dim codigo_tipo_soporte As Integer = CInt(ComboBox80.Text)
        Dim id_clase As Integer = CInt(ComboBox81.SelectedValue)
        Dim id_material_iso As Integer = CInt(ComboBox81.SelectedValue)
        Dim plantilla As String = ComboBox84.Text
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        cnx.mytrans = cnx.conexion.BeginTransaction()
        Dim comandstr As String
        Try
            ' The revision comes from ComboBox82 and NumericUpDown2; the two Get calls return -1
            ' when no matching support or variant exists for that revision.
            Dim consultas_new As New Consultas_soportes(_asunto, _auth_id, id_cliente)
            revision_standart_ingenieria = consultas_new.GetRevisionStandart((CType(ComboBox82.SelectedValue, Integer)), Convert.ToInt32(NumericUpDown2.Value))
            id_soporte_ingenieria = consultas_new.GetExisteSoporteIngenieria(nombre_tipo_soporte, id_clase, revision_standart_ingenieria)
            id_variante_soporte_ingenieria = consultas_new.GetExisteVarianteSoporteIngenieria(id_soporte_ingenieria, plantilla, revision_standart_ingenieria)

            ' Three cases: no support means insert the support and then its variant under the new
            ' id; support but no variant means insert only the variant; both exist means no insert
            ' and go straight to the image.
            If id_soporte_ingenieria = -1 Then
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If
                comandstr = "INSERT INTO gstpr_iso_ing_soportes_standar (id_clase, indice_soporte, nombre_soporte, ejemplo_lectura, id_revision, 
             usuario_creacion, fecha_creacion) VALUES (" & id_clase & ", '" & codigo_tipo_soporte & "', '" & EscaparSql(nombre_tipo_soporte) & "', '" & id_material_iso & "', " & revision_standart_ingenieria & ",
              " & _auth_id & ", Now())"

                cnx.manipuladorDatos(comandstr)
                ' The freshly inserted support id replaces -1 so the variant insert and the later
                ' image UPDATE point at the new row.
                id_soporte_ingenieria = cnx.ultimo_id("gstpr_iso_ing_soportes_standar")
                comandstr = "INSERT INTO gstpr_iso_ing_variante_soportes (id_soporte, nombre, id_revision, usuario_creacion, fecha_creacion) VALUES
                (" & id_soporte_ingenieria & ", '" & EscaparSql(plantilla) & "', " & revision_standart_ingenieria & ", " & _auth_id & ", Now())"
                cnx.manipuladorDatos(comandstr)


            ElseIf id_soporte_ingenieria <> -1 And id_variante_soporte_ingenieria = -1 Then
                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If
                comandstr = "INSERT INTO gstpr_iso_ing_variante_soportes (id_soporte, nombre, id_revision, usuario_creacion, fecha_creacion) VALUES
                (" & id_soporte_ingenieria & ", '" & EscaparSql(plantilla) & "', " & revision_standart_ingenieria & ", " & _auth_id & ", Now())"
                cnx.manipuladorDatos(comandstr)
            End If

            MsgBox("Añada una imagen de la plantilla correspondiente al soporte que está creando")
            OpenFileDialog1.ShowDialog()
            Dim txtruta As String = OpenFileDialog1.FileName
            ' For C:\dir\plano.v2.png the last backslash segment is plano.v2.png; namePDF keeps
            ' text before its first dot (plano) and extensionPDF text after the last dot (png).
            Dim indexDireccion As Integer = txtruta.Split("\").Count - 1
            Dim indexExtension As Integer = txtruta.Split(".").Count - 1
            Dim namePDF As String = txtruta.Split("\")(indexDireccion).Split(".")(0)
            Dim extensionPDF As String = txtruta.Split(".")(indexExtension)
            Dim hora As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
            ' Same uploads insert as the bulk routine but with id_estado 1 and id_tipo_fichero 45.
            comandstr = "INSERT INTO uploads (nombre_fichero, extension, id_estado, " &
                          "id_empleado_upload, id_tipo_fichero, fh_upload) VALUES ('" &
                          EscaparSql(namePDF) & "', '" & EscaparSql(extensionPDF) & "', 1, " & _auth_id & ", 45 ," & " '" & hora & "')"
            cnx.manipuladorDatos(comandstr)
            Dim id_upload_imagen As Long = cnx.ultimo_id("uploads")
            Dim client As New SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "sftp_usuario", "SFTP_PASSWORD")
            client.Connect()
            client.ChangeDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
            Dim ImageFileSourcePath As String = txtruta
            'Pick file from local folder(images or what you want) path here 
            Dim ImageSource As New FileStream(ImageFileSourcePath, FileMode.Open)
            client.BufferSize = 4 * 1024
            client.UploadFile(ImageSource, (id_upload_imagen) & "." & extensionPDF)
            Dim InsertandoImagen As String = "UPDATE gstpr_iso_ing_soportes_standar SET imagen = " & (id_upload_imagen) & " WHERE id_soporte_ingenieria = " & (id_soporte_ingenieria)
            cnx.manipuladorDatos(InsertandoImagen)
            ' The commit happens only after the upload and the imagen UPDATE succeed, so a failed
            ' transfer also undoes the support and variant inserts.
            cnx.mytrans.Commit()
            cnx.cerrarConexion()
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)

            cnx.mytrans.Rollback()
            cnx.cerrarConexion()
        End Try
    End Sub
    Private Sub Button81_Click(sender As Object, e As EventArgs) Handles Button81.Click
        Dim consultas_new2 As New Consultas_soportes(_asunto, _auth_id, id_cliente)
        ' Fetches the diameters already linked to the selected type (ComboBox78) and template
        ' (ComboBox84).
        todosDiametrosPlanillas = consultas_new2.GetDiametrosPlanillas(CType(ComboBox78.SelectedValue, Integer), CType(ComboBox84.SelectedValue, Integer))
        Panel36.Visible = True
        Dim aumenta_altura As Integer = 50
        ' One checkbox per tabla77 row, named diametro_ plus its codigo and stacked 25 pixels
        ' apart from y = 50.
        For Each _rows As Object In tabla77.Rows
            Dim diametroCheck As CheckBox = New CheckBox()

            diametroCheck.Name = "diametro_" & _rows("codigo")
            diametroCheck.Text = _rows("nombre")
            diametroCheck.Location = New Point(45, aumenta_altura)
            diametroCheck.TextAlign = ContentAlignment.TopRight
            Panel36.Controls.Add(diametroCheck)
            aumenta_altura = aumenta_altura + 25
        Next
        ' A checkbox is ticked when its name matches a linked id_diametro, e.g. codigo 3 gives
        ' diametro_3, checked if any fetched row has id_diametro 3; every CheckBox in Panel36 is
        ' scanned, including ones added before.
        For Each Buscadiametro As Control In Panel36.Controls
            If TypeOf Buscadiametro Is CheckBox Then
                Dim DiamCheck As CheckBox = CType(Buscadiametro, CheckBox)
                For Each DiamPub As Object In todosDiametrosPlanillas.Rows
                    If DiamCheck.Name = "diametro_" & DiamPub("id_diametro") Then
                        DiamCheck.Checked = True
                    End If
                Next
            End If
        Next
    End Sub
End Class
