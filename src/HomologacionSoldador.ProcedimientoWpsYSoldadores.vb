' Loads the welding procedure (WPS) picked in ComboBox4, shows its values on cycling buttons,
' SI/NO buttons and thickness fields, and rebuilds a grid of buttons for the compatible procedures
' that compatibilidad_procedimientos returns. The values live in form-level wps_* fields, which
' the button, text box and checkbox handlers below also write. Clicking a compatible-procedure
' button sets ComboBox4's value, and that reruns the whole load. Every lookup goes through a new
' ConsultasHomologacionSoldador built from id_asunto_, _auth_id and id_cliente_. DtgSoldadores
' separately rebuilds a welders grid for the date in DateTimePicker1 and colours each row by the
' days left until the date in its column 6.
Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' The id and text are kept in form fields so that other members can use the current
        ' selection without reading the combo again.
        idwps = ComboBox4.SelectedValue
        txtwps = ComboBox4.Text
        Dim c As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        TodosDatosWPS = c.GetConsultaWPS(idwps)
        ' If several rows come back, the last row's values stay in the fields and controls. If
        ' none come back, the fields keep whatever the previous selection left in them.
        For Each row In TodosDatosWPS.Rows
            ' material 1
            wps_material1 = row("n_P_y_grupo")
            ' The Text shows looked-up names for the stored id, while the Tag keeps the raw id so
            ' boton_material_p can step on from it.
            btmaterial1.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "material", "id_probetas", wps_material1)
            btp1.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "probeta_material", "id_probetas", wps_material1)
            btmaterial1.Tag = wps_material1
            ' proceso soldadura
            wps_gtaw = row("varilla")
            btgtaw.Text = wps_gtaw
            wps_smaw = row("electrodo")
            btsmaw.Text = wps_smaw
            ' tipo de union
            wps_tipounion = row("tipounion")
            bttipoun.Text = c.Getconsultatabla("gstpr_calidad_homol_tipounion", "nombre_tipo_union", "id_tipo_union_homologacion", wps_tipounion)
            bttipoun.Tag = wps_tipounion
            ' diseño
            wps_diseno = row("disenounion")
            btdiseno.Text = c.Getconsultatabla("gstpr_calidad_homol_diseño", "diseno", "id_diseno_homologacion", wps_diseno)
            btdiseno.Tag = wps_diseno
            ' espesor
            If Not IsDBNull(row("espesor1")) Then
                wps_espesor1 = row("espesor1")
                TextBox27.Text = wps_espesor1
                CheckBox1.Checked = 0 : wps_espesort = 0
            Else
                wps_espesort = row("e_todos")
                CheckBox1.Checked = 1
            End If
            ' This block runs after the first one and decides the final checkbox state. If
            ' espesor1 is set and espesor2 is null, the box ends up checked, and its handler then
            ' blanks TextBox27 and zeroes wps_espesor1 again.
            If Not IsDBNull(row("espesor2")) Then
                wps_espesor2 = row("espesor2")
                TextBox28.Text = wps_espesor2
                CheckBox1.Checked = 0 : wps_espesort = 0
            Else
                wps_espesort = row("e_todos")
                CheckBox1.Checked = 1
            End If
            ' material 2
            wps_material2 = row("n_P_y_grupo_2")
            btmaterial2.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "material", "id_probetas", wps_material2)
            btp2.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "probeta_material", "id_probetas", wps_material2)
            btmaterial2.Tag = wps_material2
        Next

        ' BORRAR Y CREAR EL TABLE LAYOUT PANEL
        Dim i As Integer
        ' The loop walks backwards so that removing a control does not shift the indexes still to
        ' be visited.
        For i = SplitContainer6.Panel2.Controls.Count - 1 To 0 Step -1
            Dim ctl As System.Windows.Forms.Control = SplitContainer6.Panel2.Controls.Item(i)
            If TypeOf ctl Is TableLayoutPanel Then
                SplitContainer6.Panel2.Controls.Remove(ctl)
            End If
        Next i
        Dim datosuniones As New TableLayoutPanel With {
            .Name = "tlp_crear_uniones",
            .Dock = DockStyle.Fill,
            .AutoScroll = True
        }
        SplitContainer6.Panel2.Controls.Add(datosuniones)
        Dim altura_ As Integer = Integer.Parse(SplitContainer6.Panel2.Height)
        Dim ancho_ As Integer = Integer.Parse(SplitContainer6.Panel2.Width)

        ' Only the values just loaded from the WPS row reach the compatibility query, because the
        ' loop above overwrote every field it passes.
        Todoswpscompatibles = c.compatibilidad_procedimientos(idwps, wps_material1, wps_gtaw, wps_smaw, wps_tipounion, wps_diseno, wps_material2, wps_espesort, wps_espesor1, wps_espesor2)

        ' filas_c is the number of grid rows for five buttons per row. For example, 12 results
        ' give Floor(2.4) + 1 = 3 rows, and 10 results give 3 as well.
        Dim filas_c As Integer = Math.Floor(Todoswpscompatibles.Rows.Count / 5) + 1
        ' The width minus 10 is split evenly across five columns, so a 510-pixel panel gives
        ' columns 100 pixels wide.
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        ' ii is the grid row and jj is the grid column of the next button.
        Dim ii = 0, jj = 0
        For Each row In Todoswpscompatibles.Rows
            ' One RowStyle is added per button, not per grid row. Each one takes its share of the
            ' height after 2 pixels per row are set aside, so a height of 306 with 3 rows gives
            ' 100.
            datosuniones.RowStyles.Add(New RowStyle(SizeType.Absolute, (altura_ - (2 * filas_c)) / filas_c))
            ' Name holds codigo because ver_wps_compatible turns it back into an integer for
            ' ComboBox4.SelectedValue, so codigo must be numeric.
            Dim butn As New Button With {
                .Name = row("codigo"),
                .Text = row("nombre"),
                .Dock = DockStyle.Fill,
                .Margin = New Padding(1)
            }
            AddHandler butn.Click, AddressOf ver_wps_compatible
            datosuniones.Controls.Add(butn, jj, ii)
            ' The column wraps after index 4. With 12 results the buttons fill (0,0) to (4,0),
            ' then (0,1) to (4,1), then (0,2) and (1,2).
            If jj < 4 Then
                jj = jj + 1
            Else
                jj = 0
                ' ii only reaches Floor((n - 1) / 5), which is always below filas_c, so the reset
                ' to row 0 is never taken.
                If ii < filas_c Then
                    ii = ii + 1
                Else
                    ii = 0
                End If
            End If
        Next
        ' Only this path clears the PDF viewer. cargar_datos_wps repeats the load without clearing
        ' it.
        LimpiarVisor(PanelVisorPdf) ' SE LIMPIA EL VISOR
    End Sub

    ''' <summary>
    ''' The id and text are stored for use elsewhere in the form.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        idprocesoshomolog = ComboBox5.SelectedValue
        txtprocesoshomolog = ComboBox5.Text
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        idsolicitadopor = ComboBox6.SelectedValue
    End Sub

    ''' <summary>
    ''' The button steps its table id by one on each call and wraps to 1 after the highest id that
    ''' maximoidtabla reports. The sender's Name picks the table, and "material1" is tested first.
    ''' </summary>
    Private Sub boton_material_p(sender As Button, e As EventArgs)
        ' 1. SE CREA UNA NUEVA INSTANCIA DE LA CLASE
        Dim c As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        ' The Tag is assumed to hold the current id as text or a number, and it is converted
        ' implicitly to Integer.
        Dim num As Integer = sender.Tag.ToString
        Dim maximo As Integer
        If sender.Name.Contains("material1") Then
            maximo = c.maximoidtabla("gstpr_calidad_homol_probetas", "id_probetas")
        ElseIf sender.Name.Contains("tipoun") Then
            maximo = c.maximoidtabla("gstpr_calidad_homol_tipounion", "id_tipo_union_homologacion")
        ElseIf sender.Name.Contains("diseno") Then
            maximo = c.maximoidtabla("gstpr_calidad_homol_diseño", "id_diseno_homologacion")
        ElseIf sender.Name.Contains("material2") Then
            maximo = c.maximoidtabla("gstpr_calidad_homol_probetas", "id_probetas")
        End If

        ' For example, with Tag 7 and a maximum of 7 the next id is 1, and with Tag 3 it is 4.
        If num = maximo Then
            num = 1
        Else
            num = num + 1
        End If

        ' The new id goes into the matching wps_* field. The material buttons also copy it into
        ' wps_p1 or wps_p2 and refresh the linked btp1 or btp2 label.
        If sender.Name.Contains("material1") Then
            wps_material1 = num : wps_p1 = num
            sender.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "material", "id_probetas", num)
            btp1.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "probeta_material", "id_probetas", num)
        ElseIf sender.Name.Contains("tipoun") Then
            wps_tipounion = num
            sender.Text = c.Getconsultatabla("gstpr_calidad_homol_tipounion", "nombre_tipo_union", "id_tipo_union_homologacion", num)
        ElseIf sender.Name.Contains("diseno") Then
            wps_diseno = num
            sender.Text = c.Getconsultatabla("gstpr_calidad_homol_diseño", "diseno", "id_diseno_homologacion", num)
        ElseIf sender.Name.Contains("material2") Then
            wps_material2 = num : wps_p2 = num
            sender.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "material", "id_probetas", num)
            btp2.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "probeta_material", "id_probetas", num)
        End If
        ' Storing num back in the Tag makes the next click continue from this id.
        sender.Tag = num
    End Sub

    Private Sub boton_si_no(sender As Button, e As EventArgs)
        ' Only SI and NO swap. Any other text stays as it is, but it is still copied into the
        ' field below.
        If sender.Text = "SI" Then
            sender.Text = "NO"
        ElseIf sender.Text = "NO" Then
            sender.Text = "SI"
        End If
        ' "smaw" is tested before "gtaw", so a name containing both updates only wps_smaw.
        If sender.Name.Contains("smaw") Then
            wps_smaw = sender.Text
        ElseIf sender.Name.Contains("gtaw") Then
            wps_gtaw = sender.Text
        End If
    End Sub

    Private Sub TextBox27_TextChanged(sender As Object, e As EventArgs) Handles TextBox27.TextChanged
        ' Empty text leaves the field alone, so ResetText from CheckBox1_CheckedChanged does not
        ' overwrite the 0 that the handler sets.
        If TextBox27.Text <> "" Then wps_espesor1 = TextBox27.Text
    End Sub

    Private Sub TextBox28_TextChanged(sender As Object, e As EventArgs) Handles TextBox28.TextChanged
        If TextBox28.Text <> "" Then wps_espesor2 = TextBox28.Text
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecking does nothing here, so wps_espesort stays 1 until a WPS load sets it to 0.
        If CheckBox1.Checked = True Then
            TextBox27.ResetText() : TextBox28.ResetText()
            wps_espesor1 = 0 : wps_espesor2 = 0 : wps_espesort = 1
        End If
    End Sub

    Private Sub ver_wps_compatible(sender As Button, e As EventArgs)
        ' Changing the selected value raises ComboBox4_SelectedIndexChanged, which loads that
        ' procedure and rebuilds this button grid, disposing of nothing but removing the panel
        ' that holds the clicked button.
        ComboBox4.SelectedValue = CInt(sender.Name)
    End Sub


    ''' <summary>
    ''' Runs the same load and grid rebuild as ComboBox4_SelectedIndexChanged, but can be called
    ''' directly and does not clear PanelVisorPdf.
    ''' </summary>
    Public Function cargar_datos_wps()
        idwps = ComboBox4.SelectedValue
        txtwps = ComboBox4.Text
        Dim c As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)
        TodosDatosWPS = c.GetConsultaWPS(idwps)
        For Each row In TodosDatosWPS.Rows
            ' material 1
            wps_material1 = row("n_P_y_grupo")
            btmaterial1.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "material", "id_probetas", wps_material1)
            btp1.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "probeta_material", "id_probetas", wps_material1)
            btmaterial1.Tag = wps_material1
            ' proceso soldadura
            wps_gtaw = row("varilla")
            btgtaw.Text = wps_gtaw
            wps_smaw = row("electrodo")
            btsmaw.Text = wps_smaw
            ' tipo de union
            wps_tipounion = row("tipounion")
            bttipoun.Text = c.Getconsultatabla("gstpr_calidad_homol_tipounion", "nombre_tipo_union", "id_tipo_union_homologacion", wps_tipounion)
            bttipoun.Tag = wps_tipounion
            ' diseño
            wps_diseno = row("disenounion")
            btdiseno.Text = c.Getconsultatabla("gstpr_calidad_homol_diseño", "diseno", "id_diseno_homologacion", wps_diseno)
            btdiseno.Tag = wps_diseno
            ' espesor
            If Not IsDBNull(row("espesor1")) Then
                wps_espesor1 = row("espesor1")
                TextBox27.Text = wps_espesor1
                CheckBox1.Checked = 0 : wps_espesort = 0
            Else
                wps_espesort = row("e_todos")
                CheckBox1.Checked = 1
            End If
            If Not IsDBNull(row("espesor2")) Then
                wps_espesor2 = row("espesor2")
                TextBox28.Text = wps_espesor2
                CheckBox1.Checked = 0 : wps_espesort = 0
            Else
                wps_espesort = row("e_todos")
                CheckBox1.Checked = 1
            End If
            ' material 2
            wps_material2 = row("n_P_y_grupo_2")
            btmaterial2.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "material", "id_probetas", wps_material2)
            btp2.Text = c.Getconsultatabla("gstpr_calidad_homol_probetas", "probeta_material", "id_probetas", wps_material2)
            btmaterial2.Tag = wps_material2
        Next

        ' BORRAR Y CREAR EL TABLE LAYOUT PANEL
        Dim i As Integer
        For i = SplitContainer6.Panel2.Controls.Count - 1 To 0 Step -1
            Dim ctl As System.Windows.Forms.Control = SplitContainer6.Panel2.Controls.Item(i)
            If TypeOf ctl Is TableLayoutPanel Then
                SplitContainer6.Panel2.Controls.Remove(ctl)
            End If
        Next i

        Dim datosuniones As New TableLayoutPanel With {
            .Name = "tlp_crear_uniones",
            .Dock = DockStyle.Fill,
            .AutoScroll = True
        }
        SplitContainer6.Panel2.Controls.Add(datosuniones)
        Dim altura_ As Integer = Integer.Parse(SplitContainer6.Panel2.Height)
        Dim ancho_ As Integer = Integer.Parse(SplitContainer6.Panel2.Width)

        Todoswpscompatibles = c.compatibilidad_procedimientos(idwps, wps_material1, wps_gtaw, wps_smaw, wps_tipounion, wps_diseno, wps_material2, wps_espesort, wps_espesor1, wps_espesor2)

        ' This uses the same five-column sizing as above, for example 12 results giving 3 rows.
        Dim filas_c As Integer = Math.Floor(Todoswpscompatibles.Rows.Count / 5) + 1
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        datosuniones.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, (ancho_ - 10) / 5))
        Dim ii = 0, jj = 0
        For Each row In Todoswpscompatibles.Rows
            datosuniones.RowStyles.Add(New RowStyle(SizeType.Absolute, (altura_ - (2 * filas_c)) / filas_c))
            Dim butn As New Button With {
                .Name = row("codigo"),
                .Text = row("nombre"),
                .Dock = DockStyle.Fill,
                .Margin = New Padding(1)
            }
            AddHandler butn.Click, AddressOf ver_wps_compatible
            datosuniones.Controls.Add(butn, jj, ii)
            If jj < 4 Then
                jj = jj + 1
            Else
                jj = 0
                If ii < filas_c Then
                    ii = ii + 1
                Else
                    ii = 0
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Replaces any welder grid in SplitContainer8.Panel1 with a new one bound to GetEmpleados2,
    ''' then colours its rows by the date in column 6.
    ''' </summary>
    Private Sub DtgSoldadores()
        Dim r As Integer
        For r = SplitContainer8.Panel1.Controls.Count - 1 To 0 Step -1
            Dim s As System.Windows.Forms.Control = SplitContainer8.Panel1.Controls.Item(r)
            If TypeOf s Is DataGridView Then
                Dim v As DataGridView = CType(s, DataGridView)
                ' The DataBindingComplete handler is detached before disposal, so the old grid no
                ' longer calls configurar_dtg.
                RemoveHandler v.DataBindingComplete, AddressOf configurar_dtg
                SplitContainer8.Panel1.Controls.Remove(v)
                v.Dispose()
            End If
        Next r

        Dim c As New ConsultasHomologacionSoldador(id_asunto_, _auth_id, id_cliente_)

        ' The date is passed as a yyyy-MM-dd string, so the cutoff does not depend on the
        ' culture's date format.
        Dim fecha_hasta = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        TodosEmpleados3 = c.GetEmpleados2(-1, fecha_hasta)

        Dim dtg As New DataGridView
        AddHandler dtg.DataBindingComplete, AddressOf configurar_dtg
        Dim bSource As New BindingSource With {
            .DataSource = TodosEmpleados3
        }
        dtg.Name = "dtg_Soldadores"
        dtg.DataSource = bSource
        SplitContainer8.Panel1.Controls.Add(dtg)
        AddHandler dtg.CellMouseDoubleClick, AddressOf Consulta_Homologaciones_Soldador
        dtg.Dock = DockStyle.Fill
        ' AllowUserToAddRows adds an empty new row whose column 6 is Nothing. The IsNothing check
        ' below keeps that row PaleGreen.
        dtg.AllowUserToResizeColumns = True : dtg.AllowUserToAddRows = True : dtg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Every row starts PaleGreen. A row with a date in column 6 becomes Red at fewer than 1
        ' day left, OrangeRed at 1 to 10 days, and PaleGoldenrod at 11 to 20 days, while 21 or
        ' more keeps PaleGreen.
        For Each row As DataGridViewRow In dtg.Rows
            row.DefaultCellStyle.BackColor = Color.PaleGreen
            If Not (IsDBNull(row.Cells(6).Value) Or IsNothing(row.Cells(6).Value)) Then
                ' DateDiff counts whole days from today to the parsed date. A date 15 days ahead
                ' gives 15, which turns the row PaleGoldenrod, and yesterday gives -1, which turns
                ' it Red.
                Dim dias_restantes As Integer = DateDiff("d", Now.Date, Date.Parse(row.Cells(6).Value))
                If dias_restantes < 1 Then
                    row.DefaultCellStyle.BackColor = Color.Red
                ElseIf dias_restantes = 1 Or dias_restantes = 2 Or dias_restantes = 3 Or dias_restantes = 4 Or dias_restantes = 5 Or dias_restantes = 6 Or dias_restantes = 7 Or dias_restantes = 8 Or dias_restantes = 9 Or dias_restantes = 10 Then
                    row.DefaultCellStyle.BackColor = Color.OrangeRed
                ElseIf dias_restantes = 11 Or dias_restantes = 12 Or dias_restantes = 13 Or dias_restantes = 14 Or dias_restantes = 15 Or dias_restantes = 16 Or dias_restantes = 17 Or dias_restantes = 18 Or dias_restantes = 19 Or dias_restantes = 20 Then
                    row.DefaultCellStyle.BackColor = Color.PaleGoldenrod
                End If
            End If
        Next
    End Sub

End Class
