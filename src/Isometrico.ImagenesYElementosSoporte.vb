Imports System.DirectoryServices.ActiveDirectory
Imports System.IO
Imports Renci.SshNet

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are handled in order: a row whose id_elemento_soporte differs from the previous row's
    ''' starts a new block, and a row with the same value only appends one more variable row. Rows
    ''' of one element therefore need to be adjacent, or the element is drawn again as a separate
    ''' block.
    ''' </summary>
    Private Sub pintar_elemento_en_formulario_()
        ' Removing the existing controls means every call rebuilds the panel from scratch instead
        ' of adding to it.
        Panel28.Controls.Clear()
        ' altura_px is the top of the current block, and altura_pixel_dentro_elemento is the next
        ' free row inside it, stepping by 23 px.
        Dim altura_px = 10
        Dim pos_ancho_elemento = 15
        Dim tamano_letra As Single = 9.75F
        Dim altura_pixel_dentro_elemento As Integer
        Dim obj_consulta_soporte = New Consultas_soportes(_asunto, _auth_id, id_cliente)
        Dim id_elemento_soporte_anterior = 0
        For Each r In todosdatosfabricacion.Rows

            Dim id_elemento_soporte As Integer = r("id_soporte")
            Dim id_tipo As Integer = r("id_tipo")
            Dim referencia_elemento As String = r("id_elemento_soporte")
            Dim imagen_elemento As String = obj_consulta_soporte.Get_imagen_elemento(id_tipo)
            ' Example layout for the first block, starting at 10: type row at 10, units at 33,
            ' weight at 56 and first variable at 79. The inner cursor then moves to 102 and
            ' altura_px is raised to 102.
            If r("id_elemento_soporte") <> id_elemento_soporte_anterior Then

                ' Keys are de-duplicated, so each element/type pair is weighed once even if it
                ' appears in several blocks.
                If elemento_a_pesar.Contains(referencia_elemento & "_" & id_tipo) = False Then
                    elemento_a_pesar.Add(referencia_elemento & "_" & id_tipo)
                End If


                ' A 23 px gap is added before each block except the first, because only the first
                ' block finds the panel empty.
                If Panel28.Controls.Count > 0 Then
                    altura_px = altura_px + 23
                End If
                Dim Picture_elemento = New PictureBox ' crea la imagen detalla del elemento
                ' The type id sits in segment 2 of this name, which PictureBox_DoubleClick reads
                ' back.
                Picture_elemento.Name = referencia_elemento & "_PB_" & r("id_tipo") & "_imagen"
                Picture_elemento.Height = 120
                Picture_elemento.Width = 140
                Picture_elemento.Location = New Point(pos_ancho_elemento, altura_px)
                Picture_elemento.Visible = True
                Picture_elemento.SizeMode = PictureBoxSizeMode.StretchImage
                ' Get_imagen_elemento must return a local file path. GDI+ keeps the file open
                ' while the image is in use.
                Picture_elemento.Image = System.Drawing.Image.FromFile(imagen_elemento)
                AddHandler Picture_elemento.DoubleClick, AddressOf PictureBox_DoubleClick
                Panel28.Controls.Add(Picture_elemento)


                'Crea los label de tipo de elemento
                Dim Label_tipo_elemento = New Label
                Label_tipo_elemento.Name = referencia_elemento & "_LB_" & r("id_tipo") & "_etiqueta"
                Label_tipo_elemento.Height = 24
                Label_tipo_elemento.Width = 90
                Label_tipo_elemento.Location = New Point(pos_ancho_elemento + 150, altura_px)
                Label_tipo_elemento.Visible = True
                Label_tipo_elemento.Text = r("tipo_elemento")

                Panel28.Controls.Add(Label_tipo_elemento)

                'En el text box se agrega la referencia del elemento
                Dim Text_Elemento = New TextBox
                Text_Elemento.Name = referencia_elemento & "_TB_" & r("id_prontuario") & "_elemento"
                Text_Elemento.Height = 24
                Text_Elemento.Width = 60
                Text_Elemento.Location = New Point(pos_ancho_elemento + 240, altura_px)
                Text_Elemento.Visible = True
                ' The text boxes start disabled, and TextBox_enabled turns one on when its label
                ' is double-clicked.
                Text_Elemento.Enabled = False
                Text_Elemento.Text = r("definicion")
                Text_Elemento.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(Text_Elemento)

                altura_pixel_dentro_elemento = altura_px + 23
                'Label unidades
                Dim Label_unidades = New Label
                Label_unidades.Name = referencia_elemento & "_LB_0_unidades"
                Label_unidades.Height = 24
                Label_unidades.Width = 50
                Label_unidades.Location = New Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                Label_unidades.Visible = True
                Label_unidades.Text = "unidades"
                Label_unidades.TextAlign = System.Drawing.ContentAlignment.TopRight
                Label_unidades.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                AddHandler Label_unidades.DoubleClick, AddressOf TextBox_enabled
                Panel28.Controls.Add(Label_unidades)
                'Text unidades
                Dim Text_unidades = New TextBox
                Text_unidades.Name = referencia_elemento & "_TB_0_unidades"
                Text_unidades.Height = 24
                Text_unidades.Width = 60
                Text_unidades.Location = New Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                Text_unidades.Visible = True
                ' "N2" formats with two decimals and group separators in the current culture.
                Text_unidades.Text = Format(r("unidades"), "N2")
                Text_unidades.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Text_unidades.Enabled = False
                Panel28.Controls.Add(Text_unidades)

                altura_pixel_dentro_elemento = altura_pixel_dentro_elemento + 23
                'Label peso_
                Dim Label_peso_ = New Label
                Label_peso_.Name = referencia_elemento & "_LB_0_peso_"
                Label_peso_.Height = 24
                Label_peso_.Width = 50
                Label_peso_.Location = New Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                Label_peso_.Visible = True
                Label_peso_.TextAlign = System.Drawing.ContentAlignment.TopRight
                Label_peso_.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                AddHandler Label_peso_.DoubleClick, AddressOf TextBox_enabled
                Label_peso_.Text = "Peso"
                Panel28.Controls.Add(Label_peso_)
                'Text peso_
                Dim Text_peso_ = New TextBox
                ' Splitting this name on "_" gives "peso" in segment 3, and the weight pass uses
                ' that to find the box. The raw peso value is appended after an empty segment,
                ' while the box shows peso_pz.
                Text_peso_.Name = referencia_elemento & "_TB_0_peso_" & r("peso")
                Text_peso_.Height = 24
                Text_peso_.Width = 60
                Text_peso_.Location = New Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                Text_peso_.Visible = True
                Text_peso_.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Text_peso_.Enabled = False
                Text_peso_.Text = Format(r("peso_pz"), "N2")
                Panel28.Controls.Add(Text_peso_)
                altura_pixel_dentro_elemento = altura_pixel_dentro_elemento + 23
                'Label variable
                Dim label_id_tipo_variable = New Label
                label_id_tipo_variable.Name = referencia_elemento & "_LB_" & r("id_variable") & "_" & r("nombre_variable")
                label_id_tipo_variable.Height = 24
                label_id_tipo_variable.Width = 50
                label_id_tipo_variable.Location = New Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                label_id_tipo_variable.Visible = True
                label_id_tipo_variable.Text = r("nombre_variable")
                label_id_tipo_variable.TextAlign = System.Drawing.ContentAlignment.TopRight
                AddHandler label_id_tipo_variable.DoubleClick, AddressOf TextBox_enabled
                label_id_tipo_variable.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(label_id_tipo_variable)

                Dim Text_variable = New TextBox
                Text_variable.Name = referencia_elemento & "_TB_" & r("id_variable") & "_" & r("nombre_variable")
                Text_variable.Height = 24
                Text_variable.Width = 60
                Text_variable.Location = New Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                Text_variable.Visible = True
                Text_variable.Enabled = False
                ' "180" is only a default for alfa. The column scan below overwrites it when the
                ' table has an alfa column, and a DBNull there leaves the box empty.
                If r("nombre_variable") = "alfa" Then
                    Text_variable.Text = "180"
                End If
                ' The variable's value is read from the column whose name equals nombre_variable,
                ' so variables with no matching column show no value.
                For Each columna As DataColumn In todosdatosfabricacion.Columns

                    If columna.ColumnName = r("nombre_variable") Then
                        Dim ordinal As Integer = columna.Ordinal
                        Text_variable.Text = IIf(IsDBNull(r(ordinal)) = True, "", r(ordinal))
                    End If

                Next

                AddHandler Text_variable.LostFocus, AddressOf TextBox_Valor_Variable_Change
                Text_variable.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(Text_variable)
                altura_pixel_dentro_elemento = altura_pixel_dentro_elemento + 23
                ' altura_px only grows, so the next block starts below the last variable row drawn
                ' for this element.
                If altura_px < altura_pixel_dentro_elemento Then altura_px = altura_pixel_dentro_elemento
                id_elemento_soporte_anterior = r("id_elemento_soporte")
            Else
                'agregar variable
                Dim label_id_tipo_variable = New Label
                label_id_tipo_variable.Name = referencia_elemento & "_LB_" & r("id_variable") & "_" & r("nombre_variable")
                label_id_tipo_variable.Height = 24
                label_id_tipo_variable.Width = 50
                label_id_tipo_variable.Location = New Point(pos_ancho_elemento + 150, altura_pixel_dentro_elemento)
                label_id_tipo_variable.Visible = True
                label_id_tipo_variable.Text = r("nombre_variable")
                label_id_tipo_variable.TextAlign = System.Drawing.ContentAlignment.TopRight
                AddHandler label_id_tipo_variable.DoubleClick, AddressOf TextBox_enabled

                label_id_tipo_variable.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(label_id_tipo_variable)

                Dim Text_variable = New TextBox
                Text_variable.Name = referencia_elemento & "_TB_" & r("id_variable") & "_" & r("nombre_variable")
                Text_variable.Height = 24
                Text_variable.Width = 60
                Text_variable.Location = New Point(pos_ancho_elemento + 240, altura_pixel_dentro_elemento)
                Text_variable.Visible = True
                Text_variable.Enabled = False

                If r("nombre_variable") = "alfa" Then
                    Text_variable.Text = "180"
                End If
                For Each columna As DataColumn In todosdatosfabricacion.Columns
                    If columna.ColumnName = r("nombre_variable") Then
                        Dim ordinal As Integer = columna.Ordinal
                        Text_variable.Text = IIf(IsDBNull(r(ordinal)) = True, "", r(ordinal))
                    End If

                Next

                AddHandler Text_variable.LostFocus, AddressOf TextBox_Valor_Variable_Change
                Text_variable.Font = New Font(False, tamano_letra, FontStyle.Regular, GraphicsUnit.Pixel)
                Panel28.Controls.Add(Text_variable)
                altura_pixel_dentro_elemento = altura_pixel_dentro_elemento + 23
                ' Each extra variable pushes altura_px down. For example, a second variable at 102
                ' leaves both altura_px and the cursor at 125.
                If altura_px < altura_pixel_dentro_elemento Then altura_px = altura_pixel_dentro_elemento
                id_elemento_soporte_anterior = r("id_elemento_soporte")
            End If
        Next

        ' The weight pass runs after all controls exist. For key "57_3" it finds text boxes whose
        ' name starts with 57 and has "peso" in segment 3, then asks GetCalculoPeso(57, 3) for a
        ' value if the shown text isn't a decimal.
        For Each calcular_peso In elemento_a_pesar

            Dim id_elemento_a_apesar As Integer = calcular_peso.ToString.Split("_"c)(0),
                id_tipo_a_apesar As Integer = calcular_peso.ToString.Split("_"c)(1)
            For Each mycontrol As Control In Panel28.Controls
                If TypeOf (mycontrol) Is TextBox Then


                    Dim mycontrol_textbox As TextBox = CType(mycontrol, TextBox)

                    If mycontrol_textbox.Name.Split("_"c)(0) = id_elemento_a_apesar And mycontrol_textbox.Name.Split("_"c)(3) = "peso" Then
                        Dim valor_peso_file As String = mycontrol_textbox.Text
                        Dim valor_peso_check As Decimal = 0
                        ' TryParse's Boolean is stored in an Integer, where False becomes 0, so
                        ' the comparison below still picks out failed parses such as an empty box.
                        Dim esnumerico As Integer = Decimal.TryParse(valor_peso_file, valor_peso_check)

                        If esnumerico = False Then
                            mycontrol_textbox.Text = GetCalculoPeso(id_elemento_a_apesar, id_tipo_a_apesar)
                        End If
                    End If
                End If


            Next


        Next
        ' Emptying the shared list keeps keys from this paint out of the next call.
        elemento_a_pesar.Clear()


    End Sub

    Private Sub PictureBox4_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox4.DoubleClick
        Dim obj_consulta_soporte = New Consultas_soportes(_asunto, _auth_id, id_cliente)
        ' The combo box's selected value is passed as the type id for the support image lookup.
        Dim id_tipo = ComboBox78.SelectedValue
        Dim imagen_url = obj_consulta_soporte.Get_imagen_soporte(id_tipo)
        ' The system's viewer, as for a PDF (it finds where Mono puts a C:\temporal\ file)
        VisorPdf.AbrirPdfExterno(imagen_url)
    End Sub
    ''' <summary>
    ''' Each wheel step resizes the picture by Delta/1000 of its current size. A standard notch of
    ''' 120 at width 500 gives 500 + 60 = 560, or 500 − 60 = 440 when scrolling the other way.
    ''' </summary>
    Private Sub PictureBox4_MouseWheel(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseWheel
        If Not e.Delta = 0 Then
            Select Case e.Delta > 0
                Case True
                    ' The limit is checked before resizing, so one more step can still take the
                    ' width past 1000, for example 990 to 1109.
                    If PictureBox4.Width > 1000 Then Exit Sub

                Case Else 'False, "zoom hacia fura"
                    ' Shrinking stops once the width is under 385, and as with growing, one last
                    ' step may land below it.
                    If PictureBox4.Width < 385 Then Exit Sub
            End Select

            PictureBox4.Width = PictureBox4.Width + CInt(PictureBox4.Width * e.Delta / 1000)
            PictureBox4.Height = PictureBox4.Height + CInt(PictureBox4.Height * e.Delta / 1000)

        End If
    End Sub

    Private Sub PictureBox_DoubleClick(ByVal sender As PictureBox, ByVal e As EventArgs)
        Dim obj_consulta_soporte = New Consultas_soportes(_asunto, _auth_id, id_cliente)
        ' The element type comes from segment 2 of the picture's name (<element>_PB_<type>_imagen).
        Dim id_elemento = CInt(sender.Name.Split("_"c)(2))
        ' Uses the same type-based image lookup as the painting routine and hands the result to
        ' the external viewer.
        Dim imagen_url = obj_consulta_soporte.Get_imagen_elemento(id_elemento)
        VisorPdf.AbrirPdfExterno(imagen_url)
    End Sub

    ''' <summary>
    ''' Pairs a label with its text box by swapping "_LB_" for "_TB_" in the label's name, so the
    ''' unlock works only when both names otherwise match exactly.
    ''' </summary>
    Private Sub TextBox_enabled(ByVal sender As Label, ByVal e As EventArgs)

        ' For example, "57_LB_0_unidades" becomes "57_TB_0_unidades", which is the name given to
        ' the units box.
        Dim name_tb As String = sender.Name.Replace("_LB_", "_TB_")
        For Each c As Control In Panel28.Controls
            If TypeOf (c) Is TextBox And c.Name = name_tb Then

                c.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies every file from the remote uploads folder into C:\temporal, the same local folder the
    ''' external viewer works with.
    ''' </summary>
    Private Sub Button83_Click(sender As Object, e As EventArgs) Handles Button83.Click

        If System.IO.Directory.Exists("C:\temporal") = False Then
            System.IO.Directory.CreateDirectory("C:\temporal")
        End If
        ' The host and port come from application settings, and the connection is opened before
        ' listing and closed after the loop.
        Dim objSftp As New Renci.SshNet.SftpClient(My.Settings.ServidorSftp, My.Settings.PuertoSftp, "usuario_sftp", "<SFTP_PASSWORD>")
        objSftp.Connect()
        Dim list = objSftp.ListDirectory("/var/www/html/portalSolvirel/uploads/darwing/")
        Dim fileStrem As FileStream
        For Each archivo In list

            ' Directory entries are skipped, and files already present locally are never
            ' downloaded again, so a changed remote file keeps its old local copy.
            If archivo.IsDirectory = False And Not File.Exists(Path.Combine("C:\temporal\", archivo.Name)) Then
                ' OpenWrite creates the local file, and the stream is closed after each download
                ' so the file is written out before the next one.
                fileStrem = File.OpenWrite(Path.Combine("C:\temporal\", archivo.Name))
                objSftp.DownloadFile(archivo.FullName, fileStrem)
                fileStrem.Close()
            End If
        Next
        objSftp.Disconnect()
    End Sub

End Class
