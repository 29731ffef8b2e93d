' Exercises the foreman's daily-hours report form and its confirmation in Form_Produccion against
' the database. Each test builds its rows through a ProduccionDatos in a Using block and opens the
' form's default instance with AbrirParte. It usually fills one employee row with RellenarParte,
' then clicks buttons and checks the hours grid, the captured messages or the stored report rows.
' Prompts the form raises with an InputBox are answered by a timer from ResponderInputBox. That
' timer is armed before the click that opens the prompt, because the click does not return until
' the modal box closes.
Imports NorlaLor

''' <summary>The foreman's daily report (FormParteDiario, opened from Form_Produccion.Button42) and its confirmation (A23).</summary>
Public Class ParteDiarioTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Preparar runs before every test and Dispose
    ''' after it, even when the test fails.
    ''' </summary>
    Public Sub New()
        Preparar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    ''' <summary>The fields Form_Produccion.Button42 sets, then the default instance shown.</summary>
    Private Shared Function AbrirParte(d As ProduccionDatos) As NorlaLor.FormParteDiario
        ' The fields are set on the default instance before Show so that Load sees them;
        ' id_cliente is fixed at 1, and the user, asunto and obra come from ProduccionDatos.
        Dim f = Formularios.FormParteDiario
        f._permisos = New ArrayList
        f._auth_id = CStr(ProduccionDatos.Usuario)
        f.asunto = d.Asunto
        f.id_cliente = 1
        f.id_obra_generica = d.Obra
        f.Show()
        Esperar(300)
        Return f
    End Function

    ''' <summary>Responsible = the test's employee, one row for him, a subasunto+OT block and 8 normal hours typed in it.</summary>
    Private Shared Sub RellenarParte(d As ProduccionDatos, f As NorlaLor.FormParteDiario)
        ' The employee becomes the responsible, the value later tests use to search
        ' gstpr_prod_partes_horas.
        f.TextBox94.Text = d.Empleado
        ProduccionTests.Elegir(f.ComboBox1, d.Asunto)
        ProduccionTests.Elegir(f.ComboBox8, d.Subasunto)
        ProduccionTests.Elegir(f.ComboBox9, d.Ot)
        ' Button79 adds the subasunto+OT block, which grows the grid from 4 to 16 columns as B4
        ' checks; the block's first hours cell is at index 4.
        f.Button90.PerformClick()
        f.Button79.PerformClick()
        ' The four values fill the base columns, with the employee code in column 0.
        f.DataGridView10.Rows.Add(d.Empleado, Nothing, Nothing, Nothing)
        f.DataGridView10.Rows(0).Cells(4).Value = "8"
        ' Setting Value in code never enters edit mode, so CellEndEdit is raised by hand; it turns
        ' the typed 8 into the row total in column 1 that later tests check.
        Invocar(f, "DataGridView10_CellEndEdit", f.DataGridView10, New DataGridViewCellEventArgs(4, 0))
    End Sub

    ''' <summary>Answers the next InputBox (a plain Form with a TextBox, as the Visual Basic run time here makes it) with the given text.</summary>
    Friend Shared Function ResponderInputBox(texto As String) As Timer
        ' The Windows Forms Timer ticks on the UI thread, and the modal InputBox keeps pumping
        ' messages, so Tick runs while the click that opened the box is still blocked.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' A form counts only if its type is exactly Form and it
                                       ' holds a TextBox, which skips the program's own form
                                       ' classes.
                                       If f.GetType() IsNot GetType(Form) OrElse Not f.Controls.OfType(Of TextBox)().Any() Then Continue For
                                       Dim controles = f.Controls.Cast(Of Control)().ToList()
                                       controles.OfType(Of TextBox)().First().Text = texto
                                       Dim ok = controles.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK)
                                       ' Clicking the OK button closes the box with the typed
                                       ' text; without such a button, setting DialogResult closes
                                       ' the modal form as OK.
                                       If ok IsNot Nothing Then ok.PerformClick() Else f.DialogResult = DialogResult.OK
                                       ' The timer stops once it has answered, so each later
                                       ' prompt needs a fresh call.
                                       reloj.Stop()
                                   Next
                               End Sub
        reloj.Start()
        Return reloj
    End Function

    <Fact>
    Public Sub B2_cambia_el_responsable()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            ' Armed before the click, which blocks until the box closes; the answer is the
            ' employee code, which makes him the responsible and puts his name in TextBox95.
            ResponderInputBox(CStr(d.Empleado))
            f.Button66.PerformClick()
            Assert.Equal(CStr(d.Empleado), f.TextBox94.Text)
            Assert.Equal("Prueba, Operario", f.TextBox95.Text)
        End Using
    End Sub

    <Fact>
    Public Sub B1_abre_con_el_usuario_como_responsable()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            Assert.Equal(CStr(ProduccionDatos.Usuario), f.TextBox94.Text)
            ' A fresh report has only the four base columns and has the asunto from AbrirParte
            ' selected.
            Assert.Equal(4, f.DataGridView10.Columns.Count)
            Assert.Equal(d.Asunto, CInt(f.ComboBox1.SelectedValue))
        End Using
    End Sub

    <Fact>
    Public Sub B3_al_cambiar_la_fecha_carga_el_parte_de_ese_dia()
        Using d As New ProduccionDatos
            ' A stored, unconfirmed report for a fixed day with one 8-hour line; the dato_parte
            ' text is stored as given.
            Ejecutar("INSERT INTO gstpr_prod_partes_horas (responsable, fecha, empleado_conforma, conformado) VALUES (@p0, '2026-03-02', @p1, 0)", d.Empleado, ProduccionDatos.Usuario)
            Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
            Ejecutar("INSERT INTO gstpr_prod_datos_partes_horas (id_prod_parte, cod_empleado, id_subasunto, id_not, id_tipo_hora, normales, dato_parte) VALUES (@p0, @p1, @p1, @p1, 1, 8, '8_1_0_0_0_0_0_0_0_-1_0_-1_0_-1')", id, d.Id)
            Dim f = AbrirParte(d)
            f.TextBox94.Text = d.Empleado
            ' Assigning Value raises ValueChanged, so no handler is invoked by hand; the form must
            ' load that day's report for the responsible in TextBox94 and show its id in
            ' TextBox101.
            f.DateTimePicker6.Value = New Date(2026, 3, 2)
            Assert.Equal(CStr(id), f.TextBox101.Text)
            Assert.Equal(d.Empleado, CInt(f.DataGridView10.Rows(0).Cells(0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub B4_anade_un_subasunto_y_despues_su_OT()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            ProduccionTests.Elegir(f.ComboBox1, d.Asunto)
            ProduccionTests.Elegir(f.ComboBox8, d.Subasunto)
            ProduccionTests.Elegir(f.ComboBox9, d.Ot)
            f.Button79.PerformClick()
            ' The 4 base columns plus 12 for the block; column 6 keeps a provisional '_ot' name
            ' until Button82 adds the OT and renames it to the OT id.
            Assert.Equal(16, f.DataGridView10.Columns.Count)
            Assert.Contains("_ot", f.DataGridView10.Columns(6).Name)
            f.Button82.PerformClick()
            Assert.Equal(CStr(d.Ot), f.DataGridView10.Columns(6).Name)
            ' The block header at column 4 combines the asunto name with the subasunto and OT ids
            ' that ProduccionDatos provides.
            Assert.Equal(d.NombreAsunto & "-SUB" & d.Id & " " & d.Id & "-0", f.DataGridView10.Columns(4).HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub B5_horas_de_varios_tipos_en_una_celda()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            ' With Button57 clicked first, the hour-type panel SplitContainer2 is expected open
            ' once the row is filled.
            f.Button57.PerformClick()
            RellenarParte(d, f)
            Assert.True(f.SplitContainer2.Visible)
            f.TextBox97.Text = "6"
            ' Setting Text does not move focus, so LostFocus is invoked to make the panel take
            ' each value: 6 in TextBox97 and 2 in TextBox99.
            Invocar(f, "TextBoxParteHoras_LostFocus", f.TextBox97, EventArgs.Empty)
            f.CheckBox23.Checked = True
            f.TextBox99.Text = "2"
            Invocar(f, "TextBoxParteHoras_LostFocus", f.TextBox99, EventArgs.Empty)
            f.CheckBox15.Checked = True
            f.CheckBox16.Checked = True
            ' Button49 closes the panel and writes the result back: 6 into column 1, 2 into column
            ' 2, and into cell 8 the exact string the form composes from the panel.
            f.Button49.PerformClick()
            Assert.False(f.SplitContainer2.Visible)
            Assert.Equal(6.0, CDbl(f.DataGridView10.Rows(0).Cells(1).Value))
            Assert.Equal(2.0, CDbl(f.DataGridView10.Rows(0).Cells(2).Value))
            Assert.Equal("2_0_1_1_0_0_0_0_0_-1_0_-1_0_-1", f.DataGridView10.Rows(0).Cells(8).Value)
        End Using
    End Sub

    <Fact>
    Public Sub B6_varios_empleados_a_la_vez()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            ' A second row for the same employee; both rows are then selected in full-row mode so
            ' that Button65 acts on them together.
            f.DataGridView10.Rows.Add(d.Empleado, Nothing, Nothing, Nothing)
            f.Button89.PerformClick()
            f.DataGridView10.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            f.DataGridView10.Rows(0).Selected = True
            f.DataGridView10.Rows(1).Selected = True
            ' The InputBox opened by Button65 receives 5; after the panel gets 5 with CheckBox23
            ' checked, row 1 must hold '5' in cell 4 and 5 as its total.
            ResponderInputBox("5")
            f.Button65.PerformClick()
            f.TextBox97.Text = "5"
            Invocar(f, "TextBoxParteHoras_LostFocus", f.TextBox97, EventArgs.Empty)
            f.CheckBox23.Checked = True
            f.Button49.PerformClick()
            Assert.Equal("5", f.DataGridView10.Rows(1).Cells(4).Value)
            Assert.Equal(5.0, CDbl(f.DataGridView10.Rows(1).Cells(1).Value))
        End Using
    End Sub

    <Fact>
    Public Sub B7_borra_un_bloque_de_horas()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            ' Row index -1 marks a header click, here on column 4, the block's first hours column;
            ' this selects the block for Button81, which clears its hours to a total of 0, and for
            ' Button80, which removes it and leaves 4 columns.
            Invocar(f, "DataGridView10_ColumnHeaderMouseClick", f.DataGridView10, New DataGridViewCellMouseEventArgs(4, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            f.Button81.PerformClick()
            Assert.Equal(0.0, CDbl(f.DataGridView10.Rows(0).Cells(1).Value))
            f.Button80.PerformClick()
            Assert.Equal(4, f.DataGridView10.Columns.Count)
        End Using
    End Sub

    <Fact>
    Public Sub B7_2_borrar_con_la_cabecera_de_un_total_no_toca_el_bloque()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            ' Column 1 is total_n, not a block, so neither button may change the block or its 8
            ' hours.
            Invocar(f, "DataGridView10_ColumnHeaderMouseClick", f.DataGridView10, New DataGridViewCellMouseEventArgs(1, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            f.Button81.PerformClick()
            f.Button80.PerformClick()
            Assert.Equal(16, f.DataGridView10.Columns.Count)
            Assert.Equal("total_n", f.DataGridView10.Columns(1).Name)
            Assert.Equal("8", f.DataGridView10.Rows(0).Cells(4).Value)
            Assert.Equal(8.0, CDbl(f.DataGridView10.Rows(0).Cells(1).Value))
        End Using
    End Sub

    <Fact>
    Public Sub B8_envia_el_parte_para_conformar()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            Assert.Equal(8.0, CDbl(f.DataGridView10.Rows(0).Cells(1).Value))
            ' Button77 saves the report for confirmation, which should leave exactly one message
            ' naming the new id, one detail line with the OT and 8 normal hours, and one
            ' unconfirmed asunto row.
            f.Button77.PerformClick()
            Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
            Assert.Equal({"Se ha guardado el parte con número " & id}, Mensajes.ToArray())
            Dim t = Filas("SELECT cod_empleado, id_not, normales, dato_parte FROM gstpr_prod_datos_partes_horas WHERE id_prod_parte = @p0", id)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(d.Ot, CInt(t.Rows(0)("id_not")))
            Assert.Equal(8D, CDec(t.Rows(0)("normales")))
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_partes_horas_asuntos WHERE id_prod_parte = @p0 AND id_asunto = @p1 AND conformado = 0", id, d.Asunto)))
        End Using
    End Sub

    <Fact>
    Public Sub B9_guarda_conformado_y_graba_las_horas_de_cada_linea()
        Using d As New ProduccionDatos
            d.AbrirProduccion()
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            ' Button78 saves the report already confirmed, which should leave one live production
            ' row (no fecha_elimina) with the line's OT and 8 hours, conformado 1 on the report,
            ' and a last-responsible row for the employee.
            f.Button78.PerformClick()
            Dim t = Filas("SELECT hr, id_not, fecha FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(d.Ot, CInt(t.Rows(0)("id_not")))
            Assert.Equal(8D, CDec(t.Rows(0)("hr")))
            Assert.Equal(1L, CLng(Valor("SELECT conformado FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado)))
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_ultimo_responsable WHERE cod_empleado = @p0", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub B10_duplica_el_parte_a_otra_fecha()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            ' A report number is set so the test can see that duplicating clears it.
            f.TextBox101.Text = "123"
            ResponderInputBox("03/03/2026")
            ' The InputBox answer is the target date; the form must move DateTimePicker6 to it and
            ' keep the 8 hours.
            f.Button76.PerformClick()
            Assert.Equal(New Date(2026, 3, 3), f.DateTimePicker6.Value.Date)
            Assert.Equal("", f.TextBox101.Text)
            Assert.Equal(8.0, CDbl(f.DataGridView10.Rows(0).Cells(1).Value))
        End Using
    End Sub

    <Fact>
    Public Sub B11_vista_preliminar_en_un_libro()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            ' Button84 builds the preview workbook; success means no message was shown.
            f.Button84.PerformClick()
            Assert.Empty(Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub B12_marca_el_parte_para_Cybenor()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Dim f = AbrirParte(d)
            ' Button67 toggles guardar_Cybenor on the open Form_Produccion instance: the first
            ' click sets 1 and the second sets 0.
            f.Button67.PerformClick()
            Assert.Equal(1, fp.guardar_Cybenor)
            f.Button67.PerformClick()
            Assert.Equal(0, fp.guardar_Cybenor)
        End Using
    End Sub

    <Fact>
    Public Sub B13_sale()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            ' Button50 closes the form, and IsDisposed is checked only after Esperar.
            f.Button50.PerformClick()
            Esperar()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub A23_conforma_en_produccion_el_parte_de_un_encargado()
        Using d As New ProduccionDatos
            ' An unconfirmed report dated today, with one 6-hour line and its unconfirmed asunto
            ' row, the same rows B8 expects Button77 to leave.
            Ejecutar("INSERT INTO gstpr_prod_partes_horas (responsable, fecha, empleado_conforma, conformado) VALUES (@p0, CURDATE(), @p1, 0)", d.Empleado, ProduccionDatos.Usuario)
            Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
            Ejecutar("INSERT INTO gstpr_prod_datos_partes_horas (id_prod_parte, cod_empleado, id_subasunto, id_not, id_tipo_hora, normales, dato_parte, conformado) VALUES (@p0, @p1, @p1, @p1, 1, 6, '6_1_0_0_0_0_0_0_0_-1_0_-1_0_-1', 0)", id, d.Id)
            Ejecutar("INSERT INTO gstpr_prod_partes_horas_asuntos (id_prod_parte, id_asunto, conformado) VALUES (@p0, @p1, 0)", id, d.Asunto)
            Dim fp = d.AbrirProduccion()
            ' Button43_Click is invoked by name; SplitContainer5.Panel1 must then hold one panel
            ' named by this report's id, with a single button.
            Invocar(fp, "Button43_Click", fp.Button43, EventArgs.Empty)
            Dim boton = fp.SplitContainer5.Panel1.Controls.Cast(Of Control)().Single(Function(p) p.Name = CStr(id)).Controls.OfType(Of Button)().Single()
            ' That button loads the report's single line into DataGridView11; Button47 then
            ' confirms it, which should write 6 hours to gstpr_prod_produccion and set conformado
            ' to 1.
            boton.PerformClick()
            Assert.Equal(1, fp.DataGridView11.Rows.Count)
            fp.Button47.PerformClick()
            Dim t = Filas("SELECT hr, id_not FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(6D, CDec(t.Rows(0)("hr")))
            Assert.Equal(1L, CLng(Valor("SELECT conformado FROM gstpr_prod_partes_horas WHERE id_prod_parte = @p0", id)))
        End Using
    End Sub
End Class
