' Handles tab switching on the form, per-joint detail lookups, closing of the form, and attaching
' files to reports. Selecting a tab loads that tab's combo boxes. Tabs 1, 2, 4, 5 and 11 load only
' on their first visit, while tabs 8, 9 and 12 reload on every visit. Two background workers take
' a checkbox name and query the shared connection cnx on a worker thread into the shared tables ht
' and ht2. Their completion handlers then copy those tables into rich text boxes on the UI thread.
' The upload handlers insert an uploads row, send the file over SFTP under that row's id, and
' point the chosen report at it, all inside one transaction on cnx.
Imports System
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports Renci.SshNet
Imports System.IO
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices


Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form


#Region "Botones"
    ''' <summary>
    ''' Runs each time a tab page becomes selected. The flags s1, s2, s4, s5 and s11 are 0 until a
    ''' tab's first visit and are set to 1 once it has loaded, so later visits skip the loading.
    ''' tab_select records the current tab only for tabs 0, 1, 2, 4, 5 and 8. Every listed case
    ''' stops Timer1 except case 13, which starts it.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        Select Case e.TabPageIndex
            Case 0
                tab_select = 0
                Timer1.Stop()
            Case 1 'calidad
                If s1 = 0 Then
                    ' Each loader receives the combo box and a DataTable field of the form that
                    ' holds the loaded rows.
                    cargar_empleados_varias_tablas(ComboBox61, tabla001)
                    cargar_soldadores_varias_tablas(ComboBox62, tabla002)
                    cargar_empleados_varias_tablas(ComboBox27, tabla003)
                    cargar_soldadores_varias_tablas(ComboBox28, tabla004)
                    cargar_coladas(ComboBox31, tabla47_1)
                    cargar_coladas(ComboBox32, tabla47_2)
                    cargar_coladas(ComboBox33, tabla47_3)
                    cargar_wps(ComboBox34, tabla47)

                    ' ResetText clears the text the combos show after binding, so the quality tab
                    ' opens with blank selections.
                    ComboBox61.ResetText()
                    ComboBox62.ResetText()
                    ComboBox28.ResetText()
                    ComboBox27.ResetText()
                    ComboBox31.ResetText()
                    ComboBox32.ResetText()
                    ComboBox33.ResetText()
                    ComboBox34.ResetText()
                    marcar_uniones_produccion()
                    ' The flag is set only after every loader has run, so a visit that fails
                    ' partway will load again on the next visit.
                    s1 = 1
                    Timer1.Stop()
                End If
                tab_select = 1
                Timer1.Stop()
            Case 2 'laboratorio
                If s2 = 0 Then
                    ' The change handlers are detached while the combos are bound, because binding
                    ' moves the selected index and would otherwise fire them against half-loaded
                    ' data. They are attached again once loading is done.
                    RemoveHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged
                    RemoveHandler ComboBox54.SelectedIndexChanged, AddressOf ComboBox54_SelectedIndexChanged
                    cargar_remesas(ComboBox22, tabla)
                    cargar_remesas(ComboBox64, tabla_b)
                    cargar_laboratorios(ComboBox21, tabla1)
                    cargar_laboratorios(ComboBox29, tabla1_b)
                    cargar_informe(ComboBox54, tabla15)
                    cargar_informe(ComboBox65, tabla15_1)
                    cargar_carpeta_ubicacion(ComboBox14)
                    marcar_uniones_remesa()
                    Me.RadioButton1.Checked = True
                    ' Formatting the date as "yyyy/MM/dd" and converting it back drops the time of
                    ' day. For example, a clock time of 14:30 becomes 00:00 of the same day, and
                    ' the second picker gets 00:00 of the next day.
                    Me.DateTimePicker9.Value = CDate(DateTime.Now.ToString("yyyy/MM/dd"))
                    Me.DateTimePicker7.Value = CDate(DateTime.Now.AddDays(1).ToString("yyyy/MM/dd"))
                    AddHandler ComboBox22.SelectedIndexChanged, AddressOf ComboBox22_SelectedIndexChanged
                    AddHandler ComboBox54.SelectedIndexChanged, AddressOf ComboBox54_SelectedIndexChanged
                    ComboBox21.ResetText()
                    ComboBox22.ResetText()
                    ComboBox64.ResetText()
                    s2 = 1
                End If
                tab_select = 2
                Timer1.Stop()
            Case 3 'materiales
                Timer1.Stop()
            Case 4 'Operaciones - Archivos
                If s4 = 0 Then
                    ' Same pattern as the laboratory tab: the handlers are detached during
                    ' binding, so loading circuits and lines fires no selection logic.
                    RemoveHandler ComboBox35.SelectedIndexChanged, AddressOf ComboBox35_SelectedIndexChanged
                    RemoveHandler ComboBox37.SelectedIndexChanged, AddressOf ComboBox37_SelectedIndexChanged
                    cargar_circuito(ComboBox35, tabla36)
                    cargar_linea(ComboBox37, tabla4_3)
                    cargar_circuito(ComboBox38, tabla29_2)

                    ComboBox35.ResetText()
                    ComboBox37.ResetText()
                    ComboBox38.ResetText()
                    AddHandler ComboBox35.SelectedIndexChanged, AddressOf ComboBox35_SelectedIndexChanged
                    AddHandler ComboBox37.SelectedIndexChanged, AddressOf ComboBox37_SelectedIndexChanged
                    s4 = 1
                End If
                tab_select = 4
                Timer1.Stop()
            Case 5 'material
                If s5 = 0 Then
                    RemoveHandler ComboBox39.SelectedIndexChanged, AddressOf ComboBox39_SelectedIndexChanged

                    cargar_linea(ComboBox39, tabla4_2)

                    ComboBox39.ResetText()
                    AddHandler ComboBox39.SelectedIndexChanged, AddressOf ComboBox39_SelectedIndexChanged
                    s5 = 1
                End If
                tab_select = 5
                Timer1.Stop()
            Case 6 'soportes
                Timer1.Stop()
            Case 7
                Timer1.Stop()
            Case 8 'materiales
                ' Tab 8 has no first-visit flag, so all of its lists, tables and drawings are
                ' rebuilt on every visit.
                cargar_rating(ComboBox53, tabla6_1)
                cargar_schedule(ComboBox60, tabla7_1)
                cargar_tipo_union(ComboBox66, tabla9_1)
                cargar_diametro(ComboBox67, tabla2_2)
                cargar_material(ComboBox52, tabla28_2)
                RemoveHandler ComboBox44.SelectedIndexChanged, AddressOf ComboBox44_SelectedIndexChanged
                cargar_listas_material(ComboBox44, tabla51)
                AddHandler ComboBox44.SelectedIndexChanged, AddressOf ComboBox44_SelectedIndexChanged

                RemoveHandler ComboBox45.SelectedIndexChanged, AddressOf ComboBox45_SelectedIndexChanged
                cargar_materiales_lista(ComboBox45, tabla53)
                AddHandler ComboBox45.SelectedIndexChanged, AddressOf ComboBox45_SelectedIndexChanged

                RemoveHandler ComboBox46.SelectedIndexChanged, AddressOf ComboBox46_SelectedIndexChanged
                cargar_materiales_lista_sin_descripcion(ComboBox46, tabla52)
                AddHandler ComboBox46.SelectedIndexChanged, AddressOf ComboBox46_SelectedIndexChanged
                ' Binding to new empty tables leaves these two combos with no items when the tab
                ' opens.
                cargar_coladas(ComboBox50, New DataTable)
                cargar_material(ComboBox51, New DataTable)
                ' Both the display and the value use the "tipo" column, so the selected value of
                ' the units combo equals its shown text.
                ComboBox48.DataSource = New Materiales_Produccion(_asunto, _auth_id, id_cliente).GetUnidadesMedida()
                ComboBox48.DisplayMember = "tipo"
                ComboBox48.ValueMember = "tipo"

                ComboBox52.ResetText()
                ComboBox53.ResetText()
                ComboBox60.ResetText()
                ComboBox66.ResetText()
                ComboBox67.ResetText()
                ComboBox51.ResetText()
                ComboBox52.ResetText()
                ComboBox53.ResetText()

                Me.RadioButton11.Checked = True
                Me.RadioButton47.Checked = True
                rellenar_tabla_lista_materiales()
                dibujar_materiales()
                tab_select = 8
                Timer1.Stop()
            Case 9 'configuracion
                ' Only ComboBox69 is detached during loading, so its handler does not fire while
                ' employees are rebound.
                RemoveHandler ComboBox69.SelectedIndexChanged, AddressOf ComboBox69_SelectedIndexChanged
                cargar_empleados_varias_tablas(ComboBox69, tabla005)
                cargar_empleados_varias_tablas(ComboBox70, tabla006)
                rellenar_configuracion()
                dibujar_organigrama_produccion()
                dibujar_organigrama_calidad()
                dibujar_isometrico_asignar()
                dibujar_circuito_asignar()

                AddHandler ComboBox69.SelectedIndexChanged, AddressOf ComboBox69_SelectedIndexChanged
                Timer1.Stop()
            Case 10 'AutoDesk

                Timer1.Stop()
            Case 11 'Soportes
                If s11 = 0 Then
                    RemoveHandler ComboBox83.SelectedIndexChanged, AddressOf ComboBox83_SelectedIndexChanged
                    cargar_diametro(ComboBox83, tabla77)
                    AddHandler ComboBox83.SelectedIndexChanged, AddressOf ComboBox83_SelectedIndexChanged
                    cargar_uniones(ComboBox88)
                    cargar_informe(ComboBox93, New DataTable)
                    cargar_informe(ComboBox95, New DataTable)
                    ' The s11 guard starts both workers once only. RunWorkerAsync raises an error
                    ' if it is called while a worker is still busy.
                    BackgroundWorker_soportes.RunWorkerAsync()
                    BackgroundWorker_soportes2.RunWorkerAsync()
                    s11 = 1
                End If
                Timer1.Stop()
            Case 12 'Informes
                ' The panel is built from the session values converted to strings, and
                ' rellenar_isometricos is called on it each time the tab is shown.
                Dim Nuevo_Isometrico As Panel_Nuevo_Isometrico = New Panel_Nuevo_Isometrico(CStr(_asunto), CStr(_auth_id), CStr(id_cliente))
                Nuevo_Isometrico.rellenar_isometricos()


                Timer1.Stop()
            Case 13 'Quebrantahuesos
                ' Tab 13 is the only tab that runs Timer1, ticking every 4000 ms (4 seconds).
                Timer1.Interval = 4000
                Timer1.Start()
        End Select
    End Sub

    ''' <summary>
    ''' The checkbox's Name carries the joint id after an underscore. A name such as x_125 makes the
    ''' worker query joint 125.
    ''' </summary>
    Private Sub datos_union(sender As CheckBox, e As EventArgs)
        Dim id = sender.Name

        BackgroundWorker1.RunWorkerAsync(id)

    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The id is the second piece after splitting on "_". A name with no underscore fails on
        ' valores(1), and a non-numeric piece fails in CInt.
        Dim valores() As String = Split(CStr(e.Argument), "_")
        Dim id_union As Integer = CInt(valores(1))
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        ' Returns one row per test type that has remesa data for this joint. Filtering on dr in
        ' the WHERE clause drops test types with no remesa data, and GROUP BY t.id_ensayo
        ' collapses the rows produced by the joins.
        Dim query As String = "SELECT 
t.orden AS ensayo,
 r.remesa AS remesa,
 i.informe AS informe,
u.observaciones
FROM gstpr_calidad_tipos_ensayos AS t
LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.id_tipo_ensayo=t.id_ensayo
LEFT JOIN gstpr_calidad_resultados_ensayos AS re ON re.id_ensayo=dr.id_tipo_ensayo AND re.id_union=dr.id_union
LEFT JOIN gstpr_iso_informe AS i ON i.id_informe=re.id_informe
LEFT JOIN gstpr_calidad_remesas AS r ON r.id_remesa=dr.remesa
LEFT JOIN gstpr_iso_union AS u ON u.id_union=dr.id_union
WHERE dr.id_union = " & id_union & " GROUP BY t.id_ensayo"
        lect = cnx.consulta(query)
        ' ht is a form field shared with the completion handler. Clearing it stops results from a
        ' previously checked joint from showing.
        ht.Clear()
        While lect.Read
            ' The key is the test's order number, and the value is the remesa and the report on
            ' two lines.
            ht.Add(lect.Item("ensayo"), lect.Item("remesa") & vbLf & lect.Item("informe"))
        End While
        lect.Close()
        cnx.cerrarConexion()

    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Order numbers 1 to 11 map to RichTextBox1 to RichTextBox11, and a missing key blanks its
        ' box. For example, if ht holds only key 2, box 2 shows its remesa and report and the
        ' other ten boxes are emptied.
        RichTextBox1.Text = IIf(ht.ContainsKey(1) = True, ht.Item(1), "")
        RichTextBox2.Text = IIf(ht.ContainsKey(2) = True, ht.Item(2), "")
        RichTextBox3.Text = IIf(ht.ContainsKey(3) = True, ht.Item(3), "")
        RichTextBox4.Text = IIf(ht.ContainsKey(4) = True, ht.Item(4), "")
        RichTextBox5.Text = IIf(ht.ContainsKey(5) = True, ht.Item(5), "")
        RichTextBox6.Text = IIf(ht.ContainsKey(6) = True, ht.Item(6), "")
        RichTextBox7.Text = IIf(ht.ContainsKey(7) = True, ht.Item(7), "")
        RichTextBox8.Text = IIf(ht.ContainsKey(8) = True, ht.Item(8), "")
        RichTextBox9.Text = IIf(ht.ContainsKey(9) = True, ht.Item(9), "")
        RichTextBox10.Text = IIf(ht.ContainsKey(10) = True, ht.Item(10), "")
        RichTextBox11.Text = IIf(ht.ContainsKey(11) = True, ht.Item(11), "")


    End Sub

    ''' <summary>
    ''' Same flow as datos_union, but for production data: the joint id comes from the checkbox name
    ''' and the query runs on BackgroundWorker2.
    ''' </summary>
    Private Sub datos_union_produccion(sender As CheckBox, e As EventArgs)
        Dim id = sender.Name

        BackgroundWorker2.RunWorkerAsync(id)

    End Sub
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim valores() As String = Split(CStr(e.Argument), "_")
        Dim id_union As Integer = CInt(valores(1))
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        ' The LEFT JOINs keep the joint row even with no production record or no assigned staff.
        ' Welders come back as code, " - ", then full name.
        Dim query As String = "SELECT 
    u.id_union,
    u.colada1,
    u.colada2,
    e.nombre_completo AS armado1,
    e1.nombre_completo AS armado2,
    p.fecha_armado,
    CONCAT(e2.cod_soldador,  ' - ', e2.nombre_completo) AS soldado1,
    CONCAT(e3.cod_soldador,  ' - ', e3.nombre_completo) AS soldado2,
    p.fecha_soldado,
    p.material_aporte,
    w.procedimiento
    FROM gstpr_iso_union AS u
    LEFT JOIN gstpr_iso_produccion AS p ON p.id_union=u.id_union
    LEFT JOIN empleados AS e ON e.cod_empleado=p.armado1
    LEFT JOIN empleados AS e1 ON e1.cod_empleado=p.armado2
    LEFT JOIN empleados AS e2 ON e2.cod_empleado=p.soldado1
    LEFT JOIN empleados AS e3 ON e3.cod_empleado=p.soldado2
    LEFT JOIN gstpr_calidad_wps AS w ON w.id_wps=p.id_wps
    WHERE u.id_union = " & id_union
        lect = cnx.consulta(query)
        ' Hashtable.Add raises an error on a repeated key, so this loop relies on the query
        ' returning at most one row for the joint.
        ht2.Clear()
        While lect.Read
            ht2.Add("armado", lect.Item("armado1") & vbLf & lect.Item("armado2"))
            ht2.Add("f_armado", lect.Item("fecha_armado"))
            ht2.Add("soldado", lect.Item("soldado1") & vbLf & lect.Item("soldado2"))
            ht2.Add("f_soldado", lect.Item("fecha_soldado"))
            ht2.Add("colada1", lect.Item("colada1"))
            ht2.Add("colada2", lect.Item("colada2"))
            ht2.Add("mat_aporte", lect.Item("material_aporte"))
            ht2.Add("wps", lect.Item("procedimiento"))
        End While
        lect.Close()
        cnx.cerrarConexion()

    End Sub
    ''' <summary>
    ''' The boxes are blanked first. IIf evaluates both branches, and DBNull fields become empty
    ''' text. If no row was read, Item returns Nothing for every key, which also leaves the boxes
    ''' empty.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        RichTextBox24.Text = ""
        RichTextBox23.Text = ""
        RichTextBox14.Text = ""
        RichTextBox13.Text = ""

        RichTextBox18.Text = ""
        RichTextBox17.Text = ""
        RichTextBox16.Text = ""
        RichTextBox15.Text = ""

        RichTextBox24.Text = IIf(IsDBNull(ht2.Item("armado")) = True, "", ht2.Item("armado"))
        RichTextBox23.Text = IIf(IsDBNull(ht2.Item("f_armado")) = True, "", ht2.Item("f_armado"))
        RichTextBox14.Text = IIf(IsDBNull(ht2.Item("soldado")) = True, "", ht2.Item("soldado"))
        RichTextBox13.Text = IIf(IsDBNull(ht2.Item("f_soldado")) = True, "", ht2.Item("f_soldado"))

        RichTextBox18.Text = IIf(IsDBNull(ht2.Item("colada1")) = True, "", ht2.Item("colada1"))
        RichTextBox17.Text = IIf(IsDBNull(ht2.Item("colada2")) = True, "", ht2.Item("colada2"))
        RichTextBox16.Text = IIf(IsDBNull(ht2.Item("mat_aporte")) = True, "", ht2.Item("mat_aporte"))
        RichTextBox15.Text = IIf(IsDBNull(ht2.Item("wps")) = True, "", ht2.Item("wps"))
    End Sub

    ''' <summary>
    ''' Stamps the exit time, taken from the database's Now(), on the access record id_acceso.
    ''' ExitThread then ends the message loop of the UI thread.
    ''' </summary>
    Private Sub Isometrico_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Dim query As String = "UPDATE gstpr_acceso SET fecha_salida= Now() WHERE id_acceso = " & id_acceso
        cnx.manipuladorDatos(query)
        cnx.cerrarConexion()
        Application.ExitThread()
    End Sub

    ''' <summary>
    ''' Every path chosen in the dialog is queued in ListBox1 for ButtonSubir_Click to upload.
    ''' </summary>
    Private Sub ButtonAñadir_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim elemento As String
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        For Each elemento In Me.OpenFileDialog1.FileNames
            Me.ListBox1.Items.Add(elemento)
        Next
    End Sub

    ''' <summary>
    ''' Each pass that finds a selection removes the item at SelectedIndex, which is the first
    ''' selected item. It then jumps to Out before the enumeration over SelectedItems continues,
    ''' since that collection has just changed. The loop bound is fixed at the starting count, so
    ''' there are enough passes to remove every selected item.
    ''' </summary>
    Private Sub ButtonQuitar_Click(sender As Object, e As EventArgs) Handles Button29.Click
        For i = 0 To Me.ListBox1.Items.Count
            If Me.ListBox1.SelectedIndex <> -1 Then
                Dim Elemento As Object
                For Each Elemento In Me.ListBox1.SelectedItems()
                    Me.ListBox1.Items.RemoveAt(Me.ListBox1.SelectedIndex)
                    GoTo Out
                Next
Out:
                i = i
            Else
                i = i + 1
            End If
        Next
    End Sub


    ''' <summary>
    ''' Uploads every queued path in one transaction and links each one in turn to the report chosen
    ''' in ComboBox54. The report keeps only the last id written, so after the loop it refers to the
    ''' last file in the list. A message box appears after each file.
    ''' </summary>
    Private Sub ButtonSubir_Click(sender As Object, e As EventArgs) Handles Button32.Click
        If ComboBox54.Text = "" Then
            MsgBox("Indica un informe para asignar el pdf")
            Exit Sub
        End If
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            cnx.mytrans = cnx.conexion.BeginTransaction()
            Dim id_informe As Integer = CInt(ComboBox54.SelectedValue)


            For Each nombre In Me.ListBox1.Items
                Dim nombre_completo As String = nombre.ToString
                ' Worked example: for C:\docs\inf.v2.pdf the last backslash segment is inf.v2.pdf.
                ' nombre_fichero takes the text before its first dot, "inf", and the extension
                ' takes the text after the last dot of the whole path, "pdf".
                Dim guion As Integer = nombre_completo.Split("\"c).Count() - 1
                Dim punto As Integer = nombre_completo.Split("."c).Count() - 1
                Dim nombre_fichero As String = nombre_completo.Split("\"c)(guion).Split("."c)(0)
                Dim extension_fichero As String = nombre_completo.Split("."c)(punto)

                Dim estado_fichero As Integer = 1
                Dim id_empleado As Long = _auth_id
                Dim fecha_upload As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")

                ' Single quotes and backslashes in the name and extension are escaped before being
                ' placed in the SQL text.
                Dim query_up As String = "INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, id_tipo_fichero, fh_upload) VALUES ('" & nombre_fichero.Replace("\", "\\").Replace("'", "''") & "', '" & extension_fichero.Replace("\", "\\").Replace("'", "''") & "', " & estado_fichero & ", " & id_empleado & ", 45 , '" & fecha_upload & "')"
                cnx.manipuladorDatos(query_up)

                ' The new row's id becomes the remote file name, for example 812.pdf, which ties
                ' the stored file to its uploads row.
                Dim id_fichero As Long = cnx.ultimo_id("uploads")

                Dim REMOTE_USER As String = "usuario_sftp1"
                Dim REMOTE_PASSWORD As String = "<SFTP_PASSWORD>"
                Dim REMOTE_HOST As String = My.Settings.ServidorSftp
                Dim REMOTE_PORT As Integer = My.Settings.PuertoSftp
                Dim REMOTE_File As String = "/var/www/html/portal/uploads/ficheros/"

                ' The host and port come from the application settings. A new SFTP session is
                ' opened and closed for each file.
                Dim SftpClient As SftpClient = New SftpClient(REMOTE_HOST, REMOTE_PORT, REMOTE_USER, REMOTE_PASSWORD)
                SftpClient.Connect()
                SftpClient.ChangeDirectory(REMOTE_File)

                ' If opening or sending a file fails, the Catch block rolls back the database rows
                ' of the whole batch. Files already sent in earlier passes stay on the server.
                Dim fileStream As FileStream = New FileStream(nombre_completo, System.IO.FileMode.Open)
                SftpClient.BufferSize = 4096
                SftpClient.UploadFile(fileStream, id_fichero & "." & extension_fichero)
                fileStream.Close()
                SftpClient.Disconnect()

                Dim query_up_actu As String = "UPDATE gstpr_iso_informe SET id_upload = " & id_fichero & " WHERE id_informe = " & id_informe
                cnx.manipuladorDatos(query_up_actu)

                MsgBox("Los archivos seleccionados han sido subidos")
            Next
            ' The commit happens only after every file has been sent and linked. A failure on any
            ' file therefore discards all of the batch's database changes.
            cnx.mytrans.Commit()
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            ' A transaction already committed or rolled back has no connection.
            If cnx.mytrans IsNot Nothing AndAlso cnx.mytrans.Connection IsNot Nothing Then cnx.mytrans.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Single-file version of ButtonSubir_Click: the file comes from the dialog instead of
    ''' ListBox1, with the same parsing, insert, SFTP transfer and report link. The report check and
    ''' the dialog both come before the transaction, so cancelling opens no transaction.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        If ComboBox54.Text = "" Then
            MsgBox("Indica un informe para asignar el pdf")
            Exit Sub
        End If
        Try
            If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            Dim nombre As String = Me.OpenFileDialog1.FileName
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            cnx.mytrans = cnx.conexion.BeginTransaction()
            Dim id_informe As Integer = CInt(ComboBox54.SelectedValue)
            Dim nombre_completo As String = nombre
            ' Same name parsing as the batch upload: the base name is the text before the first
            ' dot of the last segment, and the extension is the text after the last dot.
            Dim guion As Integer = nombre_completo.Split("\"c).Count() - 1
            Dim punto As Integer = nombre_completo.Split("."c).Count() - 1
            Dim nombre_fichero As String = nombre_completo.Split("\"c)(guion).Split("."c)(0)
            Dim extension_fichero As String = nombre_completo.Split("."c)(punto)
            Dim estado_fichero As Integer = 1
            Dim id_empleado As Long = _auth_id
            Dim fecha_upload As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")

            Dim query_up As String = "INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, id_tipo_fichero, fh_upload) VALUES ('" & nombre_fichero.Replace("\", "\\").Replace("'", "''") & "', '" & extension_fichero.Replace("\", "\\").Replace("'", "''") & "', " & estado_fichero & ", " & id_empleado & ", 45 , '" & fecha_upload & "')"
            cnx.manipuladorDatos(query_up)
            ' The id of the row just inserted becomes the remote file name and the report's
            ' id_upload.
            Dim id_fichero As Long = cnx.ultimo_id("uploads")

            Dim REMOTE_USER As String = "usuario_sftp2"
            Dim REMOTE_PASSWORD As String = "<SFTP_PASSWORD>"
            Dim REMOTE_HOST As String = My.Settings.ServidorSftp
            Dim REMOTE_PORT As Integer = My.Settings.PuertoSftp
            Dim REMOTE_File As String = "/var/www/html/portal/uploads/ficheros/"

            Dim SftpClient As SftpClient = New SftpClient(REMOTE_HOST, REMOTE_PORT, REMOTE_USER, REMOTE_PASSWORD)
            SftpClient.Connect()
            SftpClient.ChangeDirectory(REMOTE_File)

            Dim fileStream As FileStream = New FileStream(nombre_completo, System.IO.FileMode.Open)
            SftpClient.BufferSize = 4096
            SftpClient.UploadFile(fileStream, id_fichero & "." & extension_fichero)
            fileStream.Close()
            SftpClient.Disconnect()

            Dim query_up_actu As String = "UPDATE gstpr_iso_informe SET id_upload = " & id_fichero & " WHERE id_informe = " & id_informe
            cnx.manipuladorDatos(query_up_actu)

            MsgBox("Los archivos seleccionados han sido subidos")
            ' The commit comes after the success message, so an error raised by the commit itself
            ' still reaches the Catch block's rollback.
            cnx.mytrans.Commit()
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            ' A transaction already committed or rolled back has no connection.
            If cnx.mytrans IsNot Nothing AndAlso cnx.mytrans.Connection IsNot Nothing Then cnx.mytrans.Rollback()
        End Try
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    End Sub
#End Region

End Class
