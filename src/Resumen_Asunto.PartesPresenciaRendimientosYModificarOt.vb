' Event handlers for a form that filters attendance records, prints daily OT reports, shows a
' day's hour summary and lists the production lines of an OT for editing. Three toggle buttons
' form one exclusive filter group: they share the flags fijar_filtro_ot,
' fijar_filtro_partes_presencia and fijar_filtro_partes_presencia_null, and after each click the
' list is reloaded through recuperar_partes_presencia with a mode number. Button77 switches
' imprimir_informes_tipo_tarragona, and Button78 reads that flag to print either one report for
' the chosen OT or one report for each OT returned for a date. generar_informediarioOT fills a
' resource HTML template, writes it into a folder tree under C:\, opens it in Word, saves a .doc
' with a header logo and exports a PDF. The other handlers bind query results to grids or pass
' this form's values to other forms.
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient
Imports Renci.SshNet
Imports Word = Microsoft.Office.Interop.Word
Imports System.Math
Imports OfficeOpenXml
Imports System.IO
Imports System.Drawing

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the OT filter on and resets Button64 and Button74 and their flags, so that at most one
    ''' of the three filters is lit; a second click turns it off. The list is reloaded in both
    ''' cases, with mode 0 and the OT chosen in ComboBox12.
    ''' </summary>
    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        If fijar_filtro_ot = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            fijar_filtro_ot = 1

            'APAGAR CONTID SI LO TENGO SELECCIONADO
            Dim control_id_boton As Button
            control_id_boton = Button64
            control_id_boton.BackColor = SystemColors.Control
            control_id_boton.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia = 0

            'APAGAR CONTID SI LO TENGO SELECCIONADO
            Dim control_id_boton_trabajador_destino As Button
            control_id_boton_trabajador_destino = Button74
            control_id_boton_trabajador_destino.BackColor = SystemColors.Control
            control_id_boton_trabajador_destino.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia_null = 0
        ElseIf fijar_filtro_ot = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_filtro_ot = 0
        End If
        ' The reload runs after the flags change, so recuperar_partes_presencia sees the new
        ' state. Every call in this form passes 1 as the first argument.
        recuperar_partes_presencia(1, 0, ComboBox12.SelectedValue)
    End Sub

    ''' <summary>
    ''' Follows the same exclusive toggle pattern as Button54, but this one is the attendance
    ''' filter. It clears the OT flag and the null flag.
    ''' </summary>
    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click
        If fijar_filtro_partes_presencia = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia = 1

            'APAGAR CONTID SI LO TENGO SELECCIONADO
            Dim control_id_boton As Button
            control_id_boton = Button54
            control_id_boton.BackColor = SystemColors.Control
            control_id_boton.ForeColor = SystemColors.ControlText
            fijar_filtro_ot = 0

            'APAGAR CONTID SI LO TENGO SELECCIONADO
            Dim control_id_boton_trabajador_destino As Button
            control_id_boton_trabajador_destino = Button74
            control_id_boton_trabajador_destino.BackColor = SystemColors.Control
            control_id_boton_trabajador_destino.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia_null = 0
        ElseIf fijar_filtro_partes_presencia = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia = 0
        End If
        ' Reloads with mode 1, taking the value from ComboBox19 instead of ComboBox12.
        recuperar_partes_presencia(1, 1, ComboBox19.SelectedValue)
    End Sub

    ''' <summary>
    ''' Third member of the exclusive group. It clears the other two flags and reloads with mode 2,
    ''' again using ComboBox19.
    ''' </summary>
    Private Sub Button74_Click(sender As Object, e As EventArgs) Handles Button74.Click
        If fijar_filtro_partes_presencia_null = 0 Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia_null = 1

            'APAGAR CONTID SI LO TENGO SELECCIONADO
            Dim control_id_boton As Button
            control_id_boton = Button64
            control_id_boton.BackColor = SystemColors.Control
            control_id_boton.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia = 0

            'APAGAR CONTID SI LO TENGO SELECCIONADO
            Dim control_id_boton_trabajador_destino As Button
            control_id_boton_trabajador_destino = Button54
            control_id_boton_trabajador_destino.BackColor = SystemColors.Control
            control_id_boton_trabajador_destino.ForeColor = SystemColors.ControlText
            fijar_filtro_ot = 0
        ElseIf fijar_filtro_partes_presencia_null = 1 Then
            sender.BackColor = SystemColors.Control
            sender.ForeColor = SystemColors.ControlText
            fijar_filtro_partes_presencia_null = 0
        End If
        recuperar_partes_presencia(1, 2, ComboBox19.SelectedValue)
    End Sub

    ''' <summary>
    ''' Reloads with mode 3 and changes no flag, so whichever filter button is lit stays lit.
    ''' </summary>
    Private Sub Button75_Click(sender As Object, e As EventArgs) Handles Button75.Click
        recuperar_partes_presencia(1, 3, ComboBox19.SelectedValue)
    End Sub

    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        ' Uses PerformClick, so Form_Produccion's own Button17 handler runs with that form's
        ' current state.
        Form_Produccion.Button17.PerformClick()
    End Sub

    Private Sub Button76_Click(sender As Object, e As EventArgs) Handles Button76.Click
        ' Runs Form_Produccion's Button11 handler in the same way.
        Form_Produccion.Button11.PerformClick()
    End Sub

    ''' <summary>
    ''' Toggles the print mode, and the label shows the mode now in effect. Example: with the flag
    ''' at 0, a click sets the text to "Imprimir Por OT" and the flag to 1, and Button78 then prints
    ''' only the OT chosen in ComboBox12. Any flag value other than 0 or 1 is left unchanged.
    ''' </summary>
    Private Sub imprimir_informes(sender As Button, e As EventArgs) Handles Button77.Click
        If imprimir_informes_tipo_tarragona = 0 Then
            sender.Text = "Imprimir Por OT"
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            imprimir_informes_tipo_tarragona = 1
        ElseIf imprimir_informes_tipo_tarragona = 1 Then
            sender.Text = "Imprimir Por Fecha Fin"
            sender.BackColor = Color.LightCoral
            sender.ForeColor = SystemColors.ControlText
            imprimir_informes_tipo_tarragona = 0
        End If
    End Sub

    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click
        ' The OT id is read before the branch but is only used in mode 1.
        Dim id_not As Integer = ComboBox12.SelectedValue
        ' The yyyy-MM-dd pattern fixes the date text whatever the machine's culture is.
        Dim fecha_fin_ As String = DateTimePicker24.Value.ToString("yyyy-MM-dd")

        'obtenemos los datos del albaran presencia
        Dim PartesPresenciaNorravex As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
        If imprimir_informes_tipo_tarragona = 0 Then
            ' In date mode, each row of the returned table must have an id_not column. Each row
            ' gets a full report of its own, so N rows start N separate Word sessions one after
            ' another.
            InformeDiarioNotfechafin = PartesPresenciaNorravex.GetDatosInformeOT_fechafin(fecha_fin_)
            'RECORREMOS LOS DATOS QUE VAMOS A IMPRIMIR 
            For Each Row In InformeDiarioNotfechafin.Rows
                generar_informediarioOT(Row("id_not"))
            Next
            'LO GENERAMOS EN WORD Y EN PDF
            CreateObject("WScript.Shell").Popup("Informes dia " + fecha_fin_ + " generados en word y en pdf", 1, "Informe Emitido")
        ElseIf imprimir_informes_tipo_tarragona = 1 Then
            ' Single mode: exactly one report, for the OT selected in ComboBox12.
            generar_informediarioOT(id_not)
            'LO GENERAMOS EN WORD Y EN PDF
            CreateObject("WScript.Shell").Popup("Informe generado en word y en pdf", 1, "Informe Emitido")
        End If
    End Sub

    ''' <summary>
    ''' Builds one report for a single OT. It reads the OT's rows, fills the template, creates the
    ''' dated folder path, writes the HTML, converts it to .doc through Word, adds the logo, saves
    ''' again and exports the PDF. No Return is reached, so the function's value is always Nothing.
    ''' </summary>
    Public Function generar_informediarioOT(id_not As Integer)
        'TRATAMOS DE IMPRIMIR EL INFORME DIARIO ENTERO DE LA ESTACION.
        Dim PartesPresenciaNorravex As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
        InformeDiarioNot = PartesPresenciaNorravex.GetDatosInformeOT(id_not)

        'LO IMPRIMIREMOS EN UN DOCUMENTO WORD Y UN PDF
        'generamos un informe por cada albaran de presencia_ que hemos seleccionado
        Dim mes_ As String
        Dim fecha_carpeta As String
        Dim fecha_estacion As String
        Dim contrato As String
        Dim numero_ot As String
        Dim fecha As String
        Dim tag_ot As String
        Dim descripcion As String
        Dim descripcion_trabajos As String
        Dim documentos_necesarios_informe As String

        'obtenemos los datos del albaran presencia
        For Each row As DataRow In InformeDiarioNot.Rows
            numero_ot = row("n_ot")
            contrato = row("contrato")
            tag_ot = row("tag")
            ' A missing end date falls back to today, so the report is then filed under the
            ' current date's folders.
            If IsDBNull(row("fecha_fin")) Then
                fecha = DateAndTime.Now.ToShortDateString
            Else
                ' The short date comes from the current culture, and the folder names below are
                ' derived from it.
                fecha = DateTime.Parse(row("fecha_fin")).ToShortDateString
            End If
            If IsDBNull(row("descripcion")) Then
                descripcion = ""
            Else
                descripcion = row("descripcion")
            End If
            If IsDBNull(row("descripcion_trabajos")) Then
                descripcion_trabajos = ""
            Else
                descripcion_trabajos = row("descripcion_trabajos")
            End If
            documentos_necesarios_informe = "No aplica."

            ' This relies on the short date having the form dd/MM/yyyy. A middle part of 03 gives
            ' MonthName(3), the month's name in the current culture, and fecha_carpeta becomes
            ' that name, a dash and the four-digit year.
            mes_ = DateAndTime.MonthName(Split(fecha, "/")(1))
            fecha_carpeta = mes_ + "-" + Split(fecha, "/")(2)

            fecha_carpeta = fecha_carpeta.Replace("/", "-")
            ' Slashes become dashes because "/" inside a folder name would be taken as a path
            ' separator.
            fecha_estacion = fecha.Replace("/", "-")
        Next

        ' The check runs after the loop. With no rows the variables were never assigned, so the
        ' method leaves before using them and writes no file.
        If InformeDiarioNot.Rows.Count = 0 Then
            Exit Function
        End If

        '-----si no existen las carpetas las creamos
        Dim informe_html As String = My.Resources.informe_tarragona.Trim

        ' Each {{...}} placeholder in the template is replaced with the row's raw text.
        informe_html = informe_html.Replace("{{not}}", numero_ot)
        informe_html = informe_html.Replace("{{contrato}}", contrato)
        informe_html = informe_html.Replace("{{fecha}}", fecha)
        informe_html = informe_html.Replace("{{tag}}", tag_ot)
        informe_html = informe_html.Replace("{{descripcion}}", descripcion)
        ' Line breaks in the work description become <br /> so they survive in the HTML, and
        ' therefore in Word.
        informe_html = informe_html.Replace("{{descripcion trabajos}}", descripcion_trabajos.Replace(vbCrLf, "<br />"))
        informe_html = informe_html.Replace("{{documentos}}", documentos_necesarios_informe)
        informe_html = informe_html.Replace("{{imagen2}}", "") ' the logo goes in the Word header below


        '---------BLOQUE GUARDAR EN CARPETAS PARA CENTRALIZAR-------------
        'comprobar si existe la fecha parara guardarlo en la carpeta de su fecha

        'comprobamos si existe la carpeta gestor proyectos
        If Not IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO") Then
            IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO")
        End If

        'comprobamos si existe la carpeta con el area o proyecto
        If Not IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_")) Then
            IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_"))
        End If

        'comprobamos si existe la carpeta fecha_mes y año
        If Not IO.Directory.Exists("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta) Then
            IO.Directory.CreateDirectory("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta)
        End If

        'comprobamos si existe la carpeta FECHA
        If Not IO.Directory.Exists(("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta + "\" + fecha_estacion).Replace("\"c, IO.Path.DirectorySeparatorChar)) Then
            IO.Directory.CreateDirectory(("C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta + "\" + fecha_estacion).Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If

        '-----crear word y pdf
        Dim ruta_docx As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta + "\" + fecha_estacion + "\SOLVIREL_INFORME_NOT_" & numero_ot.Replace("/", "_") + "_" & tag_ot.Replace("/", "_") + ".doc"
        Dim ruta_html As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta + "\" + fecha_estacion + "\SOLVIREL_INFORME_NOT_" & numero_ot.Replace("/", "_") + "_" & tag_ot.Replace("/", "_") + ".html"
        Dim ruta_pdf As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta + "\" + fecha_estacion + "\SOLVIREL_INFORME_NOT_" & numero_ot.Replace("/", "_") + "_" & tag_ot.Replace("/", "_") + ".pdf"
        ' This names the companion folder that can appear beside the HTML file; it is removed
        ' after the first save.
        Dim carpeta_archivos As String = "C:\GESTION_DE_PPRODUCCION_SOLVIREL\INFORMES_MANTENIMIENTO\" + contrato.Replace("/", "_") + "\" + fecha_carpeta + "\" + fecha_estacion + "\SOLVIREL_INFORME_NOT_" & numero_ot.Replace("/", "_") + "_" & tag_ot.Replace("/", "_") + "_archivos"

        ' The HTML must be on disk before Word starts, because Word opens it by path. WriteAllText
        ' replaces any earlier file.
        File.WriteAllText(ruta_html, informe_html)


        'translada todo el informe a word
        Dim app_word As Word._Application = New Word.Application
        Dim documento_word As Word._Document = Nothing
        Try
            Dim doc_word = app_word.Documents
            ' Opens the HTML read-write; the third argument is ReadOnly = False.
            documento_word = doc_word.Open(ruta_html, , False)

            'SAVEAs word
            documento_word.SaveAs2(ruta_docx)

            '----borramos el html y la carpeta de archivos (la carpeta solo la crea Word para Windows)
            If System.IO.Directory.Exists(carpeta_archivos) Then System.IO.Directory.Delete(carpeta_archivos, True)
            ' Deletes the HTML, so only the .doc and the PDF remain in the folder.
            System.IO.File.Delete(ruta_html)

            'insertamos el logo en la cabecera
            My.Resources.Solvirel_solo.Save(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Solvirel-solo.png", System.Drawing.Imaging.ImageFormat.Png)
            ' AddPicture needs a file path, so the resource logo is first written to the user's
            ' Documents folder and overwritten on each call. It is linked=False and embedded=True,
            ' placed at 0,0 and sized 100 by 50 points in the first section's primary header.
            documento_word.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Shapes.AddPicture(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\Solvirel-solo.png", False, True, 0, 0, 100, 50)
            ' The margin is in points and is set after the header shape is added.
            documento_word.Sections(1).PageSetup.LeftMargin = 60

            ' The second save stores the logo and the margin, which the first save did not have.
            documento_word.SaveAs2(ruta_docx)

            'SAVE as pdf
            documento_word.ExportAsFixedFormat(ruta_pdf, 17, , 1, 0, 0, 0, 0, True, True, 0, True, True, False)


        Finally
            'Cerramos la hoja de word
            If documento_word IsNot Nothing Then
                ' Closes without saving, since both saves have already happened. documento_word
                ' stays Nothing if Open failed, and the check avoids closing a document that was
                ' never opened.
                documento_word.Close(False)
            End If
            ' Each call starts its own Word instance. It is quit here even if the Word work fails.
            app_word.Quit()
        End Try
    End Function

    ''' <summary>
    ''' Shows the hour summary for the date in DataGridView22. The returned table must contain every
    ''' column named below, otherwise the Columns lookups fail.
    ''' </summary>
    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        Dim fecha_str As String = DateTimePicker24.Value.ToString("yyyy-MM-dd")

        Dim PartesPresenciaNorravex As New PartesPresenciaNorravex(id_asunto_, _auth_id, id_cliente)
        ResumenHorasDia = PartesPresenciaNorravex.GetResumenHorasDia(fecha_str)

        ' Clearing the columns before rebinding keeps no columns from a previous table.
        DataGridView22.Columns.Clear()
        Dim bs As New BindingSource
        bs.DataSource = ResumenHorasDia
        DataGridView22.DataSource = bs
        DataGridView22.Columns("fecha").Visible = True
        DataGridView22.Columns("n_ot").Visible = True
        DataGridView22.Columns("Tipo_actividad").Visible = True
        DataGridView22.Columns("supervisor").Visible = True
        DataGridView22.Columns("empleado").Visible = True
        DataGridView22.Columns("tipo_hora").Visible = True
        DataGridView22.Columns("horas").Visible = True
        DataGridView22.Columns("grabar").Visible = True
        DataGridView22.Columns("descripcion").Visible = True
        ' Widths are in pixels; where the same column is set twice, the last value applies.
        DataGridView22.Columns("supervisor").Width = 70
        DataGridView22.Columns("n_ot").Width = 70
        DataGridView22.Columns("Tipo_actividad").Width = 70
        DataGridView22.Columns("supervisor").Width = 70
        DataGridView22.Columns("empleado").Width = 200
        DataGridView22.Columns("tipo_hora").Width = 50
        DataGridView22.Columns("horas").Width = 50
        DataGridView22.Columns("horas").Width = 50
        DataGridView22.Columns("descripcion").Width = 300
        ' Hides the blank new-row line, so the grid shows only the summary rows.
        DataGridView22.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Double-clicking a line's cell sends that line's OT to Form_Produccion. Cells(0) must hold
    ''' the OT id, and setting SelectedValue selects the ComboBox5 item that has that value.
    ''' </summary>
    Private Sub DataGridView23_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView23.CellContentDoubleClick
        'recuperamos los datos de la fila seleccionada
        Dim id_not As Integer = DataGridView23.Rows(e.RowIndex).Cells(0).Value

        Form_Produccion.ComboBox5.SelectedValue = id_not
    End Sub

    ''' <summary>
    ''' Copies this form's session values into the Rendimientos form before Show, so they are
    ''' already in place when that form opens.
    ''' </summary>
    Private Sub Button51_Click_1(sender As Object, e As EventArgs) Handles Button51.Click
        Rendimientos._auth_id = _auth_id
        Rendimientos._permisos = _permisos
        Rendimientos.id_asunto_ = id_asunto_
        Rendimientos.id_cliente_ = id_cliente
        Rendimientos.id_ObraGenerica = Form_Produccion.id_obra_generica
        Rendimientos.Show()
    End Sub

    ''' <summary>
    ''' Lists the production lines of the OT picked in cb_mot_not_nueva. N_ot is an Integer, so only
    ''' digits are concatenated into the SQL.
    ''' </summary>
    Private Sub cb_mot_not_nueva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_mot_not_nueva.SelectedIndexChanged
        Dim dt_lineas_ot As New DataTable
        Dim N_ot As Integer = CType(sender, ComboBox).SelectedValue

        ' One command sets the @n_ot user variable and then selects with it. Lines that have a
        ' deletion date are excluded, and the LEFT JOINs keep a line even when a name lookup finds
        ' nothing, which leaves that column null.
        dt_lineas_ot = consulta_datatable("SET @n_ot:= " + N_ot.ToString + ";
        SELECT p.id_produccion, p.fecha, a.asunto, n.not_nueva, s.nombre_subasunto, e.nombre_completo, t.tipo_hora, p.hr, p.hcl, p.id_codigo_improductivo, j.nombre_completo as jefe_equipo, p.id_asunto, p.id_not, p.id_subasunto, p.id_empleado, p.id_tipohora, p.id_jefeequipo
        FROM gstpr_prod_produccion as p 
        LEFT JOIN gstpr_prod_not as n on n.id_not=n.id_not and n.id_not = @n_ot
        LEFT JOIN asuntos as a on a.id_asunto=p.id_asunto
        LEFT JOIN subasuntos as s on s.id_subasunto=p.id_subasunto
        LEFT JOIN empleados as j on j.cod_empleado=p.id_jefeequipo
        LEFT JOIN gstpr_prod_tipo_hora as t on t.id_tipo_hora=p.id_tipohora
        LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
        WHERE p.fecha_elimina IS NULL AND p.id_not = @n_ot
        ")

        Dim bs As New BindingSource
        bs.DataSource = dt_lineas_ot
        ' Mono's grid sizes the new columns against the old rows while rebinding when AllCells is on.
        dtg_lineas_modificar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dtg_lineas_modificar.DataSource = bs
        ' The id columns are hidden but stay in the bound rows, so each visible line still carries
        ' its keys next to the readable names.
        dtg_lineas_modificar.Columns.Item("id_asunto").Visible = False
        dtg_lineas_modificar.Columns.Item("id_not").Visible = False
        dtg_lineas_modificar.Columns.Item("id_subasunto").Visible = False
        dtg_lineas_modificar.Columns.Item("id_empleado").Visible = False
        dtg_lineas_modificar.Columns.Item("id_tipohora").Visible = False
        dtg_lineas_modificar.Columns.Item("id_jefeequipo").Visible = False
        ' AllCells is switched back on once the new columns exist, so they are sized to the newly
        ' loaded lines.
        dtg_lineas_modificar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
    End Sub

    ''' <summary>
    ''' Shared by three buttons. A left click toggles a button between selected (PaleGreen, Tag 1)
    ''' and unselected (default colour, Tag 0); any other mouse button only shows a message. The
    ''' current state is read from BackColor rather than from Tag, so both must always be changed
    ''' together.
    ''' </summary>
    Private Sub seleccionar_boton(sender As Button, e As MouseEventArgs) Handles bt_mot_jefe_equipo.MouseClick, bt_mot_subasunto.MouseClick, bt_mot_supervisor.MouseClick
        If e.Button = MouseButtons.Left Then
            If sender.BackColor = Color.PaleGreen Then
                sender.BackColor = SystemColors.Control
                sender.Tag = 0
            Else
                sender.BackColor = Color.PaleGreen
                sender.Tag = 1
            End If
        Else
            MsgBox("añadir caracteristica")
        End If
    End Sub

End Class
