' Drives the production and hours-booking form through its controls and handlers, then checks the
' rows it writes to the database, the grids it fills and the workbooks it produces. Each test
' builds its own rows with a ProduccionDatos, whose random Id is used as the asunto, subasunto,
' OT, employee and obra id, opens the form through AbrirProduccion, and disposes the data at the
' end of the Using block. Elegir, Grabar8Horas, AbrirConHorasDeHoy, LibroDeCertificaciones and
' ImportarProgramacion are shared steps that several tests call. Rows that a test adds beyond
' ProduccionDatos are removed in its own Finally block. Under xUnit each test gets a new instance,
' so the constructor and Dispose run once around every test.
Imports NorlaLor

''' <summary>Form_Produccion (the production and hours-booking screen) opened as the shortcuts panel opens it.</summary>
Public Class ProduccionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs Preparar before every test.
    ''' </summary>
    Public Sub New()
        Preparar()
    End Sub

    ''' <summary>
    ''' Runs CerrarTodo after every test, so the next test starts from a new form instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    <Fact>
    Public Sub A1_abre_con_los_asuntos_de_la_obra()
        ' The asunto radio is matched on its full name, "PT" plus Id. Subasunto radios are matched
        ' by prefix, because the subasunto is named "SUB<id>_montaje".
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Dim rb = fp.Panel1.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = d.NombreAsunto)
            Assert.True(rb.Checked)
            Assert.Contains(fp.Panel2.Controls.OfType(Of RadioButton)(), Function(r) r.Text.StartsWith("SUB" & d.Id))
            ' The first row of the OT combo's bound table must be the test's OT, the only OT of
            ' the new asunto.
            Assert.Equal(d.Ot, CInt(CType(fp.ComboBox5.DataSource, DataTable).Rows(0)("codigo")))
            Assert.Empty(Mensajes)
        End Using
    End Sub

    ''' <summary>Selects an item as a user does (a combo left blank by ResetText still has index 0 selected under Mono).</summary>
    Friend Shared Sub Elegir(cb As ComboBox, valor As Object)
        ' Finds the form's handler by naming convention, for example
        ' "ComboBox5_SelectedIndexChanged", public or not. If no such method exists, the combo is
        ' set without detaching anything.
        Dim form = cb.FindForm()
        Dim metodo = form.GetType().GetMethod(cb.Name & "_SelectedIndexChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        ' throwOnBindFailure is False, so a method whose signature does not fit EventHandler
        ' yields Nothing instead of an exception. A delegate with the same target and method
        ' equals the one already attached, so RemoveHandler can detach it.
        Dim h As EventHandler = If(metodo Is Nothing, Nothing, CType([Delegate].CreateDelegate(GetType(EventHandler), form, metodo, False), EventHandler))
        If h IsNot Nothing Then RemoveHandler cb.SelectedIndexChanged, h
        ' Clearing the index with the handler detached keeps the form from reacting to the blank
        ' selection. It also makes the next assignment a real change, even when Mono already
        ' reports index 0 selected.
        cb.SelectedIndex = -1
        If h IsNot Nothing Then AddHandler cb.SelectedIndexChanged, h
        ' With the handler attached again, this assignment raises SelectedIndexChanged once, as a
        ' user's pick would.
        cb.SelectedValue = valor
    End Sub

    ''' <summary>Choose subasunto, OT, employee and team leader, enter 8 normal hours (with reten, as standby hours too) and save (Button2).</summary>
    Friend Shared Sub Grabar8Horas(d As ProduccionDatos, fp As NorlaLor.Form_Produccion, Optional reten As Boolean = False)
        ' The subasunto radio must be checked before the OT is picked, because the OT and employee
        ' combos are set after it, in the order a user fills them in.
        fp.Panel2.Controls.OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith("SUB" & d.Id)).Checked = True
        Elegir(fp.ComboBox5, d.Ot)
        ' The same Id is chosen as both employee (ComboBox16) and team leader (ComboBox1), since
        ' ProduccionDatos creates only one employee.
        Elegir(fp.ComboBox16, d.Empleado)
        Elegir(fp.ComboBox1, d.Empleado)
        fp.NumericUpDown1.Value = 8
        ' The short pause lets the form process the hours change before the standby box is ticked
        ' and before Button2 reads the values.
        Esperar(100)
        If reten Then fp.CheckBox7.Checked = True
        fp.Button2.PerformClick()
        ' Waits for the save to finish before the caller queries the database.
        Esperar(300)
    End Sub

    <Fact>
    Public Sub A4_graba_horas_de_un_empleado()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Grabar8Horas(d, fp)
            ' Only rows without fecha_elimina count, so this also checks that the save did not
            ' create and then soft-delete a row.
            Dim t = Filas("SELECT hr, hcl, id_not, id_subasunto, id_jefeequipo FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(8D, CDec(t.Rows(0)("hr")))
            Assert.Equal(d.Ot, CInt(t.Rows(0)("id_not")))
            Assert.Equal(d.Subasunto, CInt(t.Rows(0)("id_subasunto")))
            ' Saving hours also writes exactly one permit-signature row for the OT, which
            ' ProduccionDatos.Dispose removes later.
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_hora_firma_permisos WHERE id_not = @p0", d.Ot)))
        End Using
    End Sub
    <Fact>
    Public Sub A4_las_horas_de_reten_quedan_ligadas_a_su_linea_de_produccion()
        Using d As New ProduccionDatos
            Grabar8Horas(d, d.AbrirProduccion(), reten:=True)
            ' The standby row must carry the id_produccion of the production line that was just
            ' saved. A mismatch or a missing standby row fails the comparison.
            Assert.Equal(CInt(Valor("SELECT id_produccion FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)),
                         CInt(Valor("SELECT id_produccion FROM gstpr_prod_reten WHERE id_not = @p0", d.Ot)))
        End Using
    End Sub
    <Fact>
    Public Sub A4_1_teclear_en_el_codigo_improductivo_deja_el_texto_tecleado()
        Using d As New ProduccionDatos
            ' One improductive code exists, so typing a fragment could match something. The test
            ' checks that the typed "llu" stays in the box and is not replaced by an autocompleted
            ' entry.
            Ejecutar("INSERT INTO gstpr_prod_codigo_improductivo (id_cod_improductivo, definicion, id_cliente) VALUES (@p0, 'Espera de material', 1)", d.Id)
            Try
                Dim fp = d.AbrirProduccion()
                fp.ComboBox20.Text = "llu"
                Assert.Equal("llu", fp.ComboBox20.Text)
            Finally
                Ejecutar("DELETE FROM gstpr_prod_codigo_improductivo WHERE id_cod_improductivo = @p0", d.Id)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub A6_un_empleado_sin_categoria_la_recibe_en_Tipo_mo_solvirel()
        ' categoria:=False leaves the employee with no category row in the obra, which is what
        ' makes the form open the category dialog.
        Using d As New ProduccionDatos(categoria:=False)
            Dim fp = d.AbrirProduccion()
            fp.DateTimePicker1.Value = New Date(2026, 3, 2)
            Dim veces As Integer = 0
            ' The dialog is modal and opens from inside the selection handler. A forms Timer still
            ' ticks on the UI thread during that modal loop, so the test can fill in the dialog
            ' while Elegir waits.
            Dim reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       Dim dlg = Formularios.Tipo_mo_solvirel
                                       ' Ticks before the dialog is shown, or after it has closed,
                                       ' do nothing. That keeps veces equal to the number of times
                                       ' the dialog was actually answered.
                                       If Not dlg.Visible Then Exit Sub
                                       veces += 1
                                       Elegir(dlg.ComboBox1, d.Id)
                                       dlg.ComboBox3.SelectedValue = d.Id
                                       dlg.CheckBox1.Checked = True
                                       dlg.CheckBox2.Checked = True
                                       ' Accepting the dialog closes it, which ends the modal loop
                                       ' and returns control to Elegir.
                                       dlg.Button1.PerformClick()
                                   End Sub
            reloj.Start()
            Elegir(fp.ComboBox16, d.Empleado)
            reloj.Stop()
            ' The row is looked up by employee and obra, both equal to Id, so it must be the one
            ' the dialog created.
            Dim t = Filas("SELECT Categoria_zalreto, tipo_mo_solvirel, indirecto, entra_listado_zalreto FROM gstpr_prod_empleadosmeisa WHERE id_empleados = @p0 AND obra_generica = @p0", d.Id)
            ' The dialog must open exactly once. Zero means the form never asked for the category;
            ' two means it asked again after it was answered.
            Assert.Equal(1, veces)
            Assert.Equal(d.Id, CInt(t.Rows(0)("Categoria_zalreto")))
            Assert.Equal(d.Id, CInt(t.Rows(0)("tipo_mo_solvirel")))
            Assert.Equal(1, CInt(t.Rows(0)("indirecto")))
            Assert.Equal(New Date(2026, 3, 2), CDate(t.Rows(0)("entra_listado_zalreto")))
            ' TextBox35 shows the labour type created by ProduccionDatos, whose text is "MOD".
            Assert.Equal("MOD", fp.TextBox35.Text)
            ' The dialog is only hidden after ShowDialog, so it is disposed here to give later
            ' tests a new instance.
            Formularios.Tipo_mo_solvirel.Dispose()
        End Using
    End Sub
    <Fact>
    Public Sub C1_albaran_de_subcontrata_con_su_linea()
        Using d As New ProduccionDatos
            ' The supplier code is "P" plus Id. Elsewhere it is paired with company 1001 as the
            ' key "1001_P<id>", which is the subcontractor value of the alias article and of
            ' ComboBox2.
            Dim prov As String = "P" & d.Id
            Ejecutar("INSERT INTO murano.murano_agrupaciones (id_agrupacion, nombre) VALUES (@p0, 'Andamios')", d.Id)
            Ejecutar("INSERT INTO murano.murano_Proveedores (CodigoEmpresa, CodigoProveedor, RazonSocial) VALUES (1001, @p0, 'Andamios SA')", prov)
            ' The alias article has price 10 and no discount or surcharge, so a quantity of 3 is
            ' expected to total 30 later on.
            Ejecutar("INSERT INTO gstpr_prod_subc_alias_art (alias_articulo, id_subcontrata, id_asunto, posicion, ud, precio, descuento, precio_adicional, min_facturable, cargo_cliente) VALUES ('Montaje', @p0, @p1, @p1, 'm3', 10, 0, 0, 0, '0')", "1001_" & prov, d.Id)
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                ' Button25 opens the subcontract maintenance form for the selected OT. The pause
                ' lets it load before its controls are used.
                Invocar(fp, "Button25_Click", fp.Button25, EventArgs.Empty)
                Esperar(300)
                Dim sm = Formularios.Subcontratas_Mantenimiento
                Elegir(sm.ComboBox1, d.Id)
                ' SelectionChangeCommitted fires only for user picks, not when a value is set in
                ' code, so the handlers are invoked by hand after each value is set.
                Invocar(sm, "ComboBox1_SelectionChangeCommitted", sm.ComboBox1, EventArgs.Empty)
                sm.ComboBox2.SelectedValue = "1001_" & prov
                Invocar(sm, "ComboBox2_SelectionChangeCommitted", sm.ComboBox2, EventArgs.Empty)
                sm.ComboBox16.SelectedIndex = 0
                sm.TextBox1.Text = "ALB" & d.Id
                sm.TextBox12.Text = "3"
                ' Button2 saves the delivery note "ALB<id>" with one line of quantity 3.
                sm.Button2.PerformClick()
                Dim t = Filas("SELECT m.id_not, m.cantidad, a.albaran FROM gstpr_prod_subc_mant AS m INNER JOIN gstpr_prod_subc_albaranes AS a ON a.id_albaran = m.id_albaran WHERE a.id_asunto = @p0", d.Id)
                Assert.Equal(1, t.Rows.Count)
                Assert.Equal(d.Ot, CInt(t.Rows(0)("id_not")))
                Assert.Equal(3D, CDec(t.Rows(0)("cantidad")))
                ' The grid must show the saved note as its only row.
                Assert.Equal(1, sm.DataGridView1.Rows.Count)
                Assert.Equal("ALB" & d.Id, sm.DataGridView1.Rows(0).Cells("albaran").Value)
                ' Button4 must complete without showing any message.
                sm.Button4.PerformClick()
                Assert.Empty(Mensajes)
                ' a line with two increments is still counted once
                Ejecutar("INSERT INTO gstpr_prod_subc_incrementos (nombre, valor) VALUES (@p0, 2), (@p0, 3)", "INC" & d.Id)
                ' Joins every increment named "INC<id>" with every line of the OT. With two
                ' increments and one line this applies two rows, with values 2 and 3, to the same
                ' article.
                Ejecutar("INSERT INTO gstpr_prod_subc_incr_aplicados (id_incremento, id_articulo, cantidad) SELECT i.id_incr, m.id_articulo_albaran, 1 FROM gstpr_prod_subc_incrementos AS i, gstpr_prod_subc_mant AS m WHERE i.nombre = @p0 AND m.id_not = @p1", "INC" & d.Id, d.Ot)
                sm.Button3.PerformClick()
                ' After the refresh the grid must still show one row: the join with two increments
                ' must not duplicate the line.
                Assert.Equal(1, sm.DataGridView1.Rows.Count)
                Assert.Equal(3D, CDec(sm.DataGridView1.Rows(0).Cells("cantidad").Value))
                ' The total is quantity 3 times price 10, which gives 30.
                Assert.Equal(30D, CDec(sm.DataGridView1.Rows(0).Cells("total").Value))
                ' total_incr is the sum of the two increment values, 2 + 3 = 5.
                Assert.Equal(5D, CDec(sm.DataGridView1.Rows(0).Cells("total_incr").Value))
            Finally
                ' Applied increments are deleted before the increments they point to. The note,
                ' its lines and the alias article are removed by ProduccionDatos.Dispose.
                Ejecutar("DELETE a FROM gstpr_prod_subc_incr_aplicados AS a INNER JOIN gstpr_prod_subc_incrementos AS i ON i.id_incr = a.id_incremento WHERE i.nombre = @p0", "INC" & d.Id)
                Ejecutar("DELETE FROM gstpr_prod_subc_incrementos WHERE nombre = @p0", "INC" & d.Id)
                Ejecutar("DELETE FROM murano.murano_agrupaciones WHERE id_agrupacion = @p0", d.Id)
                Ejecutar("DELETE FROM murano.murano_Proveedores WHERE CodigoProveedor = @p0", prov)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub A2_elige_el_subasunto()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            fp.Panel2.Controls.OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith("SUB" & d.Id)).Checked = True
            ' Checking the subasunto radio must store its id in the form's private field
            ' "subasunto", read here through CampoPrivado.
            Assert.Equal(d.Subasunto, CInt(CampoPrivado(fp, "subasunto")))
        End Using
    End Sub

    <Fact>
    Public Sub A3_elige_una_OT_y_ve_sus_reaperturas()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Elegir(fp.ComboBox5, d.Ot)
            ' Picking the OT fills DataGridView4 with its reopenings, and the first row must
            ' belong to that OT.
            Assert.Equal(d.Ot, CInt(fp.DataGridView4.Rows(0).Cells("id_not").Value))
        End Using
    End Sub

    <Fact>
    Public Sub A3_ve_las_horas_de_un_empleado_sin_categoria_de_cliente()
        Using d As New ProduccionDatos
            ' Removing the client category checks that the hours grid still lists employees who
            ' have none.
            Ejecutar("UPDATE gstpr_prod_empleadosmeisa SET Categoria_zalreto = NULL WHERE obra_generica = @p0", d.Obra)
            ' A 4-hour entry for today, with every id equal to Id, tipo de hora 1 and hr equal to
            ' hcl.
            Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente) VALUES (CURDATE(), @p0, @p0, @p0, @p0, 1, 4, 4, 'S')", d.Id)
            Dim fp = d.AbrirProduccion()
            Elegir(fp.ComboBox5, d.Ot)
            Assert.Equal(1, fp.DataGridView1.Rows.Count)
            ' TextBox9 shows the hours as "hr / hcl", so the 4 and 4 inserted above read "4 / 4".
            Assert.Equal("4 / 4", fp.TextBox9.Text)
        End Using
    End Sub

    ''' <summary>Today's 4 hours of the employee on the order, with the form showing them.</summary>
    Private Shared Function AbrirConHorasDeHoy(d As ProduccionDatos) As NorlaLor.Form_Produccion
        ' Inserts one 4-hour entry for today with administracion 0, then opens the form and
        ' selects the OT and employee, so the day grid lists that entry.
        Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente, administracion) VALUES (CURDATE(), @p0, @p0, @p0, @p0, 1, 4, 4, 'S', 0)", d.Id)
        Dim fp = d.AbrirProduccion()
        Elegir(fp.ComboBox5, d.Ot)
        Elegir(fp.ComboBox16, d.Empleado)
        Return fp
    End Function

    <Fact>
    Public Sub A8_elimina_las_horas_de_un_empleado_y_dia()
        Using d As New ProduccionDatos
            Dim fp = AbrirConHorasDeHoy(d)
            ' Row 0 is the only entry of this employee and day, so Button13 deletes it.
            fp.DataGridView3.Rows(0).Selected = True
            fp.Button13.PerformClick()
            ' The delete is soft: it must set fecha_elimina, so no row without fecha_elimina may
            ' remain.
            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub A8_1_con_las_horas_del_dia_a_la_vista_modificar_eliminar_y_doble_clic_no_fallan()
        Using d As New ProduccionDatos
            Dim fp = AbrirConHorasDeHoy(d)
            fp.Button14.PerformClick() ' "Horas Día": one summary row per employee and hour type
            ' In the summary view, row 0 is an aggregate and not an individual entry.
            fp.DataGridView3.Rows(0).Selected = True
            fp.Button12.PerformClick()
            fp.Button13.PerformClick()
            Invocar(fp, "DataGridView3_CellContentDoubleClick", fp.DataGridView3, New DataGridViewCellEventArgs(0, 0))
            ' Editing, deleting or double-clicking a summary row must neither throw nor touch the
            ' underlying entry, so exactly one live row must remain.
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub A10_cambia_la_descripcion_de_la_OT()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Elegir(fp.ComboBox5, d.Ot)
            fp.TextBox12.Text = "Cambio de válvula"
            fp.Button37.PerformClick()
            ' Button37 writes the text of TextBox12 to the OT's description.
            Assert.Equal("Cambio de válvula", Valor("SELECT descripcion FROM gstpr_prod_not WHERE id_not = @p0", d.Ot))
        End Using
    End Sub

    <Fact>
    Public Sub A11_anade_una_linea_de_contrato_ejecutada()
        Using d As New ProduccionDatos
            ' A price-list line "L1" with unit price 10, so the contract line can be picked in
            ' ComboBox12 with Id as its value.
            Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, unidad) VALUES (@p0, @p0, 'L1', 'Soldadura', 10, 'ud')", d.Id)
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                Elegir(fp.ComboBox12, d.Id)
                fp.NumericUpDown7.Value = 3
                ' Windows shows the short date for the picker's empty custom format, Mono shows nothing.
                fp.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
                fp.Button6.PerformClick()
                ' The executed line is stored with linea equal to the price-list id, which is Id,
                ' the same as the OT. That is why one parameter matches both columns.
                Assert.Equal(3D, CDec(Valor("SELECT cantidad FROM gstpr_prod_ejecutado WHERE id_not = @p0 AND linea = @p0", d.Ot)))
            Finally
                Ejecutar("DELETE FROM gstpr_prod_ejecutado WHERE id_not = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_preciario WHERE id_preciario = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A12_busca_OTs_por_tag()
        Using d As New ProduccionDatos
            ' The tag is unique to this test, so the search must return this OT and nothing else.
            Ejecutar("UPDATE gstpr_prod_not SET tag = @p1 WHERE id_not = @p0", d.Ot, "TAG" & d.Id)
            Dim fp = d.AbrirProduccion()
            fp.TextBox74.Text = "TAG" & d.Id
            ' A double-click on Label54 runs the tag search with the text of TextBox74.
            Invocar(fp, "Label54_DoubleClick", fp.Label54, EventArgs.Empty)
            Assert.Equal(1, fp.DataGridView4.Rows.Count)
            Assert.Equal(d.Ot, CInt(fp.DataGridView4.Rows(0).Cells("id_not").Value))
        End Using
    End Sub

    <Fact>
    Public Sub A12_busca_por_tag_una_OT_con_dos_lineas_certificadas()
        Using d As New ProduccionDatos
            Ejecutar("UPDATE gstpr_prod_not SET tag = @p1 WHERE id_not = @p0", d.Ot, "TAG" & d.Id)
            Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, unidad) VALUES (@p0, @p0, 'L1', 'Soldadura', 10, 'ud')", d.Id)
            ' Two certified rows of the same line, quantities 1 and 2, so the line totals 3 × 10 =
            ' 30.
            Ejecutar("INSERT INTO gstpr_prod_certificado (asunto, linea, cantidad, fecha, id_not) VALUES (@p0, @p0, 1, CURDATE(), @p0), (@p0, @p0, 2, CURDATE(), @p0)", d.Id)
            Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente) VALUES (CURDATE(), @p0, @p0, @p0, @p0, 1, 4, 4, 'S')", d.Id)
            Try
                Dim fp = d.AbrirProduccion()
                fp.TextBox74.Text = "TAG" & d.Id
                Invocar(fp, "Label54_DoubleClick", fp.Label54, EventArgs.Empty)
                ' The single 4-hour production row must still show 4 after the join with two
                ' certified rows. Counting it once per certified row would give 8.
                Assert.Equal(4D, CDec(fp.DataGridView4.Rows(0).Cells("hr").Value))
                ' Total_c is the certified quantity, 1 + 2 = 3, times the unit price 10, which
                ' gives 30.
                Assert.Equal(30D, CDec(fp.DataGridView4.Rows(0).Cells("Total_c").Value))
            Finally
                Ejecutar("DELETE FROM gstpr_prod_certificado WHERE id_not = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_preciario WHERE id_preciario = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A14_anade_una_descripcion_predefinida()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            ' CheckBox16 turns on the entry of a new predefined description. Button49 saves the
            ' text of ComboBox7 for the asunto.
            fp.CheckBox16.Checked = True
            fp.ComboBox7.Text = "Revisión de bomba"
            fp.Button49.PerformClick()
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_descripciones_tipo WHERE asunto = @p0 AND concepto = 'Revisión de bomba'", d.Asunto)))
            ' Removed inline, since ProduccionDatos.Dispose does not clear this table.
            Ejecutar("DELETE FROM gstpr_prod_descripciones_tipo WHERE asunto = @p0", d.Asunto)
        End Using
    End Sub

    <Fact>
    Public Sub A16_guarda_el_numero_de_certificacion()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Elegir(fp.ComboBox5, d.Ot)
            fp.TextBox77.Text = "CERT-" & d.Id
            fp.Button29.PerformClick()
            ' Button29 saves the text of TextBox77 as the OT's certification number.
            Assert.Equal("CERT-" & d.Id, Valor("SELECT certificacion FROM gstpr_prod_not WHERE id_not = @p0", d.Ot))
        End Using
    End Sub
    <Fact>
    Public Sub A13_lista_las_OTs_sin_actividad()
        Using d As New ProduccionDatos
            ' The test's own OT gets only one entry, from 20 days ago, so it counts as idle.
            Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente) VALUES (DATE_SUB(CURDATE(), INTERVAL 20 DAY), @p0, @p0, @p0, @p0, 1, 4, 4, 'S')", d.Id)
            ' a second OT with an old entry and one from yesterday is active, not idle
            Ejecutar("INSERT INTO gstpr_prod_not (id_asunto, id_subasunto, n_ot, orden, not_nueva, fecha, descripcion, id_supervisor) VALUES (@p0, @p0, @p1, 0, @p1, CURDATE(), 'Activa', 0)", d.Id, d.Id & "A")
            Dim activa = CInt(Valor("SELECT id_not FROM gstpr_prod_not WHERE id_asunto = @p0 AND n_ot = @p1", d.Id, d.Id & "A"))
            ' The second OT has entries from 20 days ago and from yesterday. The recent one makes
            ' it active, so it must not be listed even though it also has an old entry.
            Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente) VALUES (DATE_SUB(CURDATE(), INTERVAL 20 DAY), @p0, @p1, @p1, @p1, 1, 4, 4, 'S'), (DATE_SUB(CURDATE(), INTERVAL 1 DAY), @p0, @p1, @p1, @p1, 1, 4, 4, 'S')", activa, d.Id)
            Dim fp = d.AbrirProduccion()
            ' A double-click on Label17 shows Panel5 with the idle OTs in DataGridView7.
            Invocar(fp, "Label17_DoubleClick", fp.Label17, EventArgs.Empty)
            Assert.True(fp.Panel5.Visible)
            Assert.Contains(fp.DataGridView7.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells("id_not").Value) = d.Ot)
            Assert.DoesNotContain(fp.DataGridView7.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells("id_not").Value) = activa)
        End Using
    End Sub

    <Fact>
    Public Sub A15_registra_la_hora_de_firma_del_permiso()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Elegir(fp.ComboBox5, d.Ot)
            ' RadioButton11 selects the "do not record" option, which must be stored as
            ' no_registrar "1" in today's row.
            fp.RadioButton11.Checked = True
            Invocar(fp, "Button26_Click", fp.Button26, EventArgs.Empty)
            Dim t = Filas("SELECT hora, no_registrar FROM gstpr_prod_hora_firma_permisos WHERE id_not = @p0 AND fecha = CURDATE()", d.Ot)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal("1", t.Rows(0)("no_registrar").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub A22_abre_el_parte_diario_y_Cybenor()
        Using d As New ProduccionDatos
            Dim fp = d.AbrirProduccion()
            Dim abiertos As New List(Of String)
            Dim reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       ' Each dialog is closed as soon as it is seen visible,
                                       ' which ends its ShowDialog and lets the next Invocar run.
                                       ' The names are recorded in the order they appeared.
                                       For Each f In {CType(Formularios.FormParteDiario, Form), Formularios.Cybenor}
                                           If f.Visible Then abiertos.Add(f.Name) : f.Close()
                                       Next
                                   End Sub
            reloj.Start()
            Invocar(fp, "Button42_Click", fp.Button42, EventArgs.Empty)
            Invocar(fp, "Button48_Click", fp.Button48, EventArgs.Empty)
            reloj.Stop()
            ' Both dialogs must open once each, in button order.
            Assert.Equal({"FormParteDiario", "Cybenor"}, abiertos.ToArray())
            ' Each dialog must receive the obra and the asunto of the form that opened it.
            Assert.Equal(d.Obra, Formularios.FormParteDiario.id_obra_generica)
            Assert.Equal(d.Asunto, Formularios.Cybenor.asunto)
            ' Hidden after ShowDialog, the two dialogs are no open forms for CerrarTodo: dropped here.
            Formularios.FormParteDiario.Dispose()
            Formularios.Cybenor.Dispose()
        End Using
    End Sub
    <Fact>
    Public Sub A7_lista_los_empleados_del_jefe_aun_sin_horas_y_su_ultimo_dia()
        Using d As New ProduccionDatos
            ' A past start date in the listing, so the employee belongs to the list before any
            ' hours are booked.
            Ejecutar("UPDATE gstpr_prod_empleadosmeisa SET entra_listado_zalreto = '2020-01-01' WHERE obra_generica = @p0", d.Obra)
            ' The employee is recorded as his own last manager for today, which lets choosing him
            ' as team leader list him.
            Ejecutar("INSERT INTO gstpr_prod_ultimo_responsable (cod_empleado, cod_ultimo_responsable, fecha) VALUES (@p0, @p0, CURDATE())", d.Empleado)
            Dim fp = d.AbrirProduccion()
            Elegir(fp.ComboBox1, d.Empleado)
            ' Items are compared as Object, since ListBox1 holds the employee id and not display
            ' text.
            Assert.Contains(CObj(d.Empleado), fp.ListBox1.Items.Cast(Of Object)().ToList())
            Elegir(fp.ComboBox16, d.Empleado)
            Invocar(fp, "Button3_Click", fp.Button3, EventArgs.Empty)
            ' Button3 closes the employee's listing with today's date as sale_listado_zalreto.
            Assert.Equal(Date.Today, CDate(Valor("SELECT sale_listado_zalreto FROM gstpr_prod_empleadosmeisa WHERE id_empleados = @p0", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub A9_mueve_las_horas_de_un_dia_a_otro()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente) VALUES (CURDATE(), @p0, @p0, @p0, @p0, 1, 4, 4, 'S')", d.Id)
            ' The restricted-data permission is passed, since moving hours between days depends on
            ' it.
            Dim fp = d.AbrirProduccion(New ArrayList From {"accesos_datos_restringidos_produccion"})
            Elegir(fp.ComboBox5, d.Ot)
            Elegir(fp.ComboBox16, d.Empleado)
            fp.CheckBox9.Checked = True
            fp.CheckBox10.Checked = True
            ' With both CheckBox9 and CheckBox10 checked, Button16 moves the day's hours to the
            ' date in DateTimePicker2, here yesterday.
            fp.DateTimePicker2.Value = Date.Today.AddDays(-1)
            fp.Button16.PerformClick()
            ' The query has no fecha_elimina filter. The single row must now carry yesterday's
            ' date, with no soft-deleted copy left on today.
            Assert.Equal(Date.Today.AddDays(-1), CDate(Valor("SELECT fecha FROM gstpr_prod_produccion WHERE id_empleado = @p0", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub A9_pasar_la_valoracion_a_la_misma_OT_no_la_borra()
        Using d As New ProduccionDatos
            ' An executed line of quantity 3 on the test's OT, with asunto, line and OT all equal
            ' to Id.
            Ejecutar("INSERT INTO gstpr_prod_ejecutado (asunto, linea, cantidad, fecha, id_not) VALUES (@p0, @p0, 3, CURDATE(), @p0)", d.Id)
            Try
                Dim fp = d.AbrirProduccion(New ArrayList From {"accesos_datos_restringidos_produccion"})
                Elegir(fp.ComboBox5, d.Ot)
                ' Source and target are the same OT. Moving the valuation there must not
                ' soft-delete it, so one live row must remain.
                Elegir(fp.ComboBox4, d.Ot)
                fp.CheckBox19.Checked = True
                Invocar(fp, "Button52_Click", fp.Button52, EventArgs.Empty)
                Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_ejecutado WHERE id_not = @p0 AND fecha_eliminacion IS NULL", d.Ot)))
            Finally
                Ejecutar("DELETE FROM gstpr_prod_ejecutado WHERE id_not = @p0", d.Id)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub A20_pide_y_retira_un_documento_de_la_OT()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_documento_ot (id_documento, nombre_documento, asunto, requerido) VALUES (@p0, 'Permiso de trabajo', @p0, '0')", d.Id)
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                ' The documents panel builds one checkbox per required document, named
                ' "<id_documento>_ck". Single fails if there is none or more than one.
                Dim ck = fp.Panel8.Controls.OfType(Of CheckBox)().Single(Function(c) c.Name = d.Id & "_ck")
                ' first while the database refuses the row: the box goes back and the error is shown
                Ejecutar("CREATE TRIGGER prueba_" & d.Id & " BEFORE INSERT ON gstpr_prod_documentacion_gestion FOR EACH ROW BEGIN IF NEW.id_not = " & d.Id & " THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Tabla bloqueada'; END IF; END")
                ck.Checked = True
                ' The documentation handler is called by hand with the box as sender, as its Click
                ' would do.
                Invocar(fp, "CheckBox_documentacion", ck, EventArgs.Empty)
                Ejecutar("DROP TRIGGER prueba_" & d.Id)
                Assert.False(ck.Checked)
                ' On failure the box goes back to unchecked, is coloured salmon and shows the
                ' database's message.
                Assert.Equal(Color.Salmon, ck.BackColor)
                Assert.Contains("Tabla bloqueada", Mensajes)
                ck.Checked = True
                Invocar(fp, "CheckBox_documentacion", ck, EventArgs.Empty)
                ' With the trigger gone, ticking inserts the document row with requerido "1", and
                ' unticking sets it back to "0".
                Assert.Equal("1", Valor("SELECT requerido FROM gstpr_prod_documentacion_gestion WHERE id_not = @p0 AND id_documento = @p0", d.Id).ToString)
                ck.Checked = False
                Invocar(fp, "CheckBox_documentacion", ck, EventArgs.Empty)
                Assert.Equal("0", Valor("SELECT requerido FROM gstpr_prod_documentacion_gestion WHERE id_not = @p0 AND id_documento = @p0", d.Id).ToString)
            Finally
                ' IF EXISTS covers the case where the test failed before the trigger was dropped.
                Ejecutar("DROP TRIGGER IF EXISTS prueba_" & d.Id)
                Ejecutar("DELETE FROM gstpr_prod_documentacion_gestion WHERE id_not = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_documento_ot WHERE id_documento = @p0", d.Id)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub A20_1_subir_y_descargar_cierran_su_conexion_y_cancelar_no_vuelve_a_subir()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_documento_ot (id_documento, nombre_documento, asunto, requerido) VALUES (@p0, 'Permiso de trabajo', @p0, '1')", d.Id)
            ' The document is already requested for the OT, so its upload and download buttons
            ' exist in the panel.
            Ejecutar("INSERT INTO gstpr_prod_documentacion_gestion (id_not, id_documento, requerido) VALUES (@p0, @p0, '1')", d.Id)
            Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "permiso_" & d.Id & ".pdf")
            IO.File.WriteAllText(pdf, "%PDF-1.4 permiso")
            ' The highest upload id before the test; anything above it was created here and is
            ' removed in Finally. IFNULL gives 0 when the table is empty.
            Dim ultima = CInt(Valor("SELECT IFNULL(MAX(id), 0) FROM uploads"))
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                Dim subir = fp.Panel8.Controls.OfType(Of Button)().Single(Function(b) b.Name = d.Id & "_bt1")
                ' Counts the open file-transfer connections before the upload. The same count
                ' afterwards shows that upload and download closed what they opened.
                Dim conexiones = IsometricoTests.ConexionesSftp()
                WeldingBookTests.ElegirFichero(pdf)
                subir.PerformClick()
                Assert.Equal(conexiones, IsometricoTests.ConexionesSftp())
                ' The upload must store an id_upload on the document row, so the value must not be
                ' DBNull.
                Dim subido = Valor("SELECT id_upload FROM gstpr_prod_documentacion_gestion WHERE id_not = @p0", d.Id)
                Assert.False(IsDBNull(subido))
                WeldingBookTests.CancelarFichero()
                ' With the file chooser cancelled, clicking upload again must leave id_upload as
                ' it was, so nothing new is uploaded.
                subir.PerformClick()
                Assert.Equal(subido, Valor("SELECT id_upload FROM gstpr_prod_documentacion_gestion WHERE id_not = @p0", d.Id))
                ' The "_bt2" button downloads the document, and it too must leave no connection
                ' open.
                fp.Panel8.Controls.OfType(Of Button)().Single(Function(b) b.Name = d.Id & "_bt2").PerformClick()
                Assert.Equal(conexiones, IsometricoTests.ConexionesSftp())
            Finally
                ' Deletes the stored file of each upload created during the test, then its rows.
                For Each fila As DataRow In Filas("SELECT id FROM uploads WHERE id > @p0", ultima).Rows
                    IO.File.Delete("/var/www/html/portalSolvirel/uploads/darwing/" & fila("id").ToString & ".pdf")
                Next
                Ejecutar("DELETE FROM uploads WHERE id > @p0", ultima)
                Ejecutar("DELETE FROM gstpr_prod_documentacion_gestion WHERE id_not = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_documento_ot WHERE id_documento = @p0", d.Id)
                IO.File.Delete(pdf)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub A5_graba_a_la_vez_a_los_indirectos_de_la_obra()
        Using d As New ProduccionDatos
            ' All of the obra's employees are marked indirect, so Button28 books hours for them
            ' together.
            Ejecutar("UPDATE gstpr_prod_empleadosmeisa SET indirecto = 1 WHERE obra_generica = @p0", d.Obra)
            Dim fp = d.AbrirProduccion()
            fp.Panel2.Controls.OfType(Of RadioButton)().First(Function(r) r.Text.StartsWith("SUB" & d.Id)).Checked = True
            Elegir(fp.ComboBox5, d.Ot)
            Elegir(fp.ComboBox1, d.Empleado)
            ' The prompt is answered with "0,25", which uses a comma as decimal separator, and the
            ' stored hours must be 0.25.
            ParteDiarioTests.ResponderInputBox("0,25")
            fp.Button28.PerformClick()
            Assert.Equal(0.25D, CDec(Valor("SELECT hr FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub A21_resumen_del_asunto()
        Using d As New ProduccionDatos
            ' The summary view depends on the restricted-data permission.
            Dim fp = d.AbrirProduccion(New ArrayList From {"accesos_datos_restringidos_produccion"})
            ' TextBox26 must show 1 for the asunto, which has exactly one OT.
            Assert.Equal("1", fp.TextBox26.Text)
            Dim antes = fp.GroupBox12.Visible
            Invocar(fp, "Button20_Click", fp.Button20, EventArgs.Empty)
            ' Button20 toggles GroupBox12. The test compares with the state before the click
            ' instead of assuming a start value.
            Assert.NotEqual(antes, fp.GroupBox12.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub A24_al_cerrar_anota_la_salida()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_acceso (usuario, fecha_acceso) VALUES (@p0, Now())", d.Id)
            Try
                Dim acceso = CInt(Valor("SELECT MAX(id_acceso) FROM gstpr_acceso WHERE usuario = @p0", d.Id))
                Dim fp = d.AbrirProduccion()
                ' The form is given the id of the access row just inserted, and closing it must
                ' set that row's fecha_salida.
                fp.id_acceso = acceso
                fp.Close()
                ' As for the panel (PanelTests P3): the quit message that Application.ExitThread posts is taken here.
                Esperar()
                Assert.False(IsDBNull(Valor("SELECT fecha_salida FROM gstpr_acceso WHERE id_acceso = @p0", acceso)))
            Finally
                Ejecutar("DELETE FROM gstpr_acceso WHERE usuario = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A19_importa_la_carga_de_trabajo_del_cliente()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_tipo_actividad_cliente (id_tipo_actividad_cliente, tipo_Actividad_cliente, id_cliente) VALUES (@p0, @p1, 1)", d.Id, "ACT" & d.Id)
            Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "carga_" & d.Id & ".xlsx")
            Try
                ' The workbook is written through Excel automation, so this test needs Excel on
                ' the machine.
                Dim app = CreateObject("Excel.Application")
                Dim hoja = app.Workbooks.Add().Sheets("Hoja1")
                ' Row 1 is a header. The data row puts the OT number in column A, the description
                ' in column I (9), the state in S (19), the OT in AB (28) and the activity type in
                ' AD (30).
                hoja.Cells(1, 1).Value = "Cabecera"
                hoja.Cells(2, 1).Value = "1"
                hoja.Cells(2, 9).Value = "Cambio de junta"
                hoja.Cells(2, 19).Value = "TT"
                hoja.Cells(2, 28).Value = CStr(d.Ot)
                ' The activity type is matched by its name "ACT<id>", and its id, equal to Id,
                ' must end up in tipo_actividad.
                hoja.Cells(2, 30).Value = "ACT" & d.Id
                app.ActiveWorkbook.SaveAs(ruta)
                app.Quit()
                Dim fp = d.AbrirProduccion()
                WeldingBookTests.ElegirFichero(ruta)
                ' The file chooser is answered beforehand with the workbook's path, so Button18
                ' imports it without a dialog.
                Invocar(fp, "Button18_Click", fp.Button18, EventArgs.Empty)
                Dim t = Filas("SELECT descripcion, tipo_actividad, estado_ot FROM gstpr_prod_not WHERE id_not = @p0", d.Ot)
                Assert.Equal("Cambio de junta", t.Rows(0)("descripcion"))
                Assert.Equal(d.Id, CInt(t.Rows(0)("tipo_actividad")))
                Assert.Equal("TT", t.Rows(0)("estado_ot"))
                ' The import ends with its completion message.
                Assert.Contains("El proceso ha terminado", Mensajes)
            Finally
                IO.File.Delete(ruta)
                Ejecutar("DELETE FROM gstpr_prod_tipo_actividad_cliente WHERE id_tipo_actividad_cliente = @p0", d.Id)
            End Try
        End Using
    End Sub

    ''' <summary>A "Certificaciones" sheet as the client's platform gives it: a header row, then one row per certification
    ''' (column A the certification, H its state, L the acta number, M the OT).</summary>
    Private Shared Function LibroDeCertificaciones(nombre As String, fila As Object()) As String
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), nombre & ".xlsx")
        Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim hoja = wb.CreateSheet("Certificaciones")
        ' Row 0 holds the headers "Col1" to "Col14" and row 1 the data. The loop covers the 14
        ' columns, indexes 0 to 13, so fila must have 14 entries.
        Dim cabecera = hoja.CreateRow(0), datos = hoja.CreateRow(1)
        For c = 0 To 13
            cabecera.CreateCell(c).SetCellValue("Col" & (c + 1))
            ' A Nothing entry leaves its cell absent. Strings are written as text and Integers as
            ' numbers, so a numeric value reaches the importer as a numeric cell.
            If TypeOf fila(c) Is String Then datos.CreateCell(c).SetCellValue(CStr(fila(c)))
            If TypeOf fila(c) Is Integer Then datos.CreateCell(c).SetCellValue(CDbl(fila(c)))
        Next
        Using fs As New IO.FileStream(ruta, IO.FileMode.Create)
            wb.Write(fs)
        End Using
        Return ruta
    End Function

    <Fact>
    Public Sub A19_importa_estado_y_acta_de_las_certificaciones()
        Using d As New ProduccionDatos
            Ejecutar("UPDATE gstpr_prod_not SET certificacion = @p1 WHERE id_not = @p0", d.Ot, "CE" & d.Id)
            ' The acta number is a number in the sheet
            Dim ruta = LibroDeCertificaciones("actas_" & d.Id, {"CE" & d.Id, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "Aceptado", Nothing, Nothing, Nothing, 4711, CStr(d.Ot), Nothing})
            Try
                Dim fp = d.AbrirProduccion()
                WeldingBookTests.ElegirFichero(ruta)
                Invocar(fp, "Button11_Click", fp.Button11, EventArgs.Empty)
                Dim t = Filas("SELECT estado_norravex, acta FROM gstpr_prod_not WHERE id_not = @p0", d.Ot)
                Assert.Equal("Aceptado", t.Rows(0)("estado_norravex"))
                ' The numeric acta cell must be stored as the text "4711".
                Assert.Equal("4711", t.Rows(0)("acta"))
                ' Last is used, because the import can show other messages before the completion
                ' message.
                Assert.Equal("El proceso ha terminado", Mensajes.Last())
            Finally
                IO.File.Delete(ruta)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A19_casa_una_certificacion_unica()
        Using d As New ProduccionDatos
            ' A certification with an underscore, for the OT in column M
            Dim cert = "CE_" & d.Id
            ' Only column A (the certification) and column M (the OT) matter. The "x" in column N
            ' only makes the row fourteen cells long.
            Dim ruta = LibroDeCertificaciones("unicas_" & d.Id, {cert, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, CStr(d.Ot), "x"})
            Try
                Dim fp = d.AbrirProduccion()
                WeldingBookTests.ElegirFichero(ruta)
                Invocar(fp, "Button17_Click", fp.Button17, EventArgs.Empty)
                ' Button17 lists the sheet's certifications as checkboxes named "<OT>_...". Single
                ' requires exactly one for this OT.
                Dim casilla = fp.Panel7.Controls.OfType(Of CheckBox)().Single(Function(x) x.Name.StartsWith(d.Ot & "_"))
                ' OnClick is called directly because the checkbox is not on screen to be clicked.
                ' Confirming it must write the certification, underscore included, to the OT.
                Invocar(casilla, "OnClick", EventArgs.Empty)
                Assert.Equal(cert, Valor("SELECT certificacion FROM gstpr_prod_not WHERE id_not = @p0", d.Ot))
            Finally
                IO.File.Delete(ruta)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A19_2_la_carga_de_trabajo_salta_la_fila_sin_OT_y_no_arrastra_el_tipo_de_actividad()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_tipo_actividad_cliente (id_tipo_actividad_cliente, tipo_Actividad_cliente, id_cliente) VALUES (@p0, @p1, 1)", d.Id, "ACT" & d.Id)
            ' a second OT of the asunto (a later id_not), whose activity type is in no row of the table
            Ejecutar("INSERT INTO gstpr_prod_not (id_asunto, id_subasunto, n_ot, orden, not_nueva, fecha, id_supervisor) VALUES (@p0, @p0, @p1, 0, @p2, CURDATE(), 0)", d.Id, "B" & d.Id, "B" & d.Id & "-0")
            Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "carga_" & d.Id & ".xlsx")
            Try
                Dim app = CreateObject("Excel.Application")
                Dim hoja = app.Workbooks.Add().Sheets("Hoja1")
                hoja.Cells(1, 1).Value = "Cabecera"
                ' Three rows: one for the test's OT, one with no OT that must be skipped, and one
                ' for the second OT with an activity type that is in no table row.
                Dim datos = {New Object() {"1", "Cambio de junta", "TT", CStr(d.Ot), "ACT" & d.Id}, New Object() {"2", "Sin OT", "TT", Nothing, "ACT" & d.Id},
                             New Object() {"3", "Revisión", "TT", "B" & d.Id, "OTRA" & d.Id}}
                For r = 0 To 2
                    hoja.Cells(r + 2, 1).Value = datos(r)(0)
                    hoja.Cells(r + 2, 9).Value = datos(r)(1)
                    hoja.Cells(r + 2, 19).Value = datos(r)(2)
                    ' Column AB (28) is left empty for the row without an OT.
                    If datos(r)(3) IsNot Nothing Then hoja.Cells(r + 2, 28).Value = datos(r)(3)
                    hoja.Cells(r + 2, 30).Value = datos(r)(4)
                Next
                app.ActiveWorkbook.SaveAs(ruta)
                app.Quit()
                Dim fp = d.AbrirProduccion()
                WeldingBookTests.ElegirFichero(ruta)
                Invocar(fp, "Button18_Click", fp.Button18, EventArgs.Empty)
                ' The first row's activity type must be saved for the test's OT.
                Assert.Equal(d.Id, CInt(Valor("SELECT tipo_actividad FROM gstpr_prod_not WHERE id_not = @p0", d.Ot)))
                Dim t = Filas("SELECT descripcion, tipo_actividad FROM gstpr_prod_not WHERE n_ot = @p0", "B" & d.Id)
                Assert.Equal("Revisión", t.Rows(0)("descripcion"))
                ' The third row's unknown type must leave tipo_actividad NULL and not carry over
                ' the type found on the first row.
                Assert.True(IsDBNull(t.Rows(0)("tipo_actividad")))
            Finally
                IO.File.Delete(ruta)
                Ejecutar("DELETE FROM gstpr_prod_tipo_actividad_cliente WHERE id_tipo_actividad_cliente = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A17_genera_la_certificacion_de_una_OT()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_supervisores (id_supervisor, supervisor, cod_supervisor, id_cliente) VALUES (@p0, 'Supervisor', @p1, 1)", d.Id, "SUP" & d.Id)
            Ejecutar("INSERT INTO gstpr_prod_tipo_actividad_cliente (id_tipo_actividad_cliente, tipo_Actividad_cliente, id_cliente) VALUES (@p0, 'Correctivo', 1)", d.Id)
            Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, unidad) VALUES (@p0, @p0, 'L1', 'Soldadura', 10, 'ud')", d.Id)
            Ejecutar("INSERT INTO gstpr_prod_certificado (id_certificado, asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p0, @p0, @p0, 3, CURDATE())", d.Id)
            Ejecutar("UPDATE gstpr_prod_not SET id_supervisor = @p0, tipo_actividad = @p0, id_tipo_not = 1, tag = 'TAG', fecha_fin = CURDATE() WHERE id_not = @p0", d.Id)
            ' The certification folder and file name are built from the contract "C1" that
            ' ProduccionDatos sets, the OT and the supervisor code.
            Dim carpeta = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/CERTIFICACIONES/C1/"
            Dim libro = carpeta & "C1_" & d.Ot & "_SUP" & d.Id & ".xls"
            ' The listing of the day is named after today's date in yyyy-MM-dd form.
            Dim listado = carpeta & Format(Date.Today, "yyyy-MM-dd") & ".xls"
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                fp.DateTimePicker1.Value = Date.Today
                ' The "Nº OT" radio selects certification of one OT instead of a date range.
                fp.GroupBox4.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = "Nº OT").Checked = True
                fp.Button10.PerformClick()
                Dim app = CreateObject("Excel.Application")
                Dim hoja = app.Workbooks.Open(IO.Path.GetFullPath(libro)).Sheets("Imputaciones")
                Assert.Equal(CStr(d.Ot), CStr(hoja.Range("O9").Value))
                Assert.Equal("Soldadura", CStr(hoja.Range("F15").Value))
                ' R15 is the line's amount: the certified quantity 3 times the unit price 10,
                ' which gives 30.
                Assert.Equal(30D, CDec(hoja.Range("R15").Value))
                ' Cell A2 of the day's listing, below its header, must hold the OT number. Excel
                ' stores it as a double, so both sides are compared as Double.
                Assert.Equal(CDbl(d.Ot), CDbl(app.Workbooks.Open(IO.Path.GetFullPath(listado)).Sheets("Hoja1").Range("A2").Value))
                app.Quit()
            Finally
                IO.File.Delete(libro)
                IO.File.Delete(listado)
                ' Each entry completes "DELETE FROM <table> WHERE <column> = @p0", with Id as the
                ' parameter.
                For Each t In {"gstpr_prod_supervisores WHERE id_supervisor", "gstpr_prod_tipo_actividad_cliente WHERE id_tipo_actividad_cliente",
                               "gstpr_prod_preciario WHERE id_preciario", "gstpr_prod_certificado WHERE id_certificado"}
                    Ejecutar("DELETE FROM " & t & " = @p0", d.Id)
                Next
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A17_certifica_una_OT_sin_supervisor_ni_tipo_de_actividad()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, unidad) VALUES (@p0, @p0, 'L1', 'Soldadura', 10, 'ud')", d.Id)
            Ejecutar("INSERT INTO gstpr_prod_certificado (id_certificado, asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p0, @p0, @p0, 3, CURDATE())", d.Id)
            ' Supervisor and activity type are cleared, so the certification must still be
            ' produced without them.
            Ejecutar("UPDATE gstpr_prod_not SET id_supervisor = NULL, tipo_actividad = NULL, id_tipo_not = 1, tag = 'TAG', fecha_fin = CURDATE() WHERE id_not = @p0", d.Id)
            Dim carpeta = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/CERTIFICACIONES/C1/"
            ' With no supervisor the name ends in "_" right after the OT, where the supervisor
            ' code would go.
            Dim libro = carpeta & "C1_" & d.Ot & "_.xls"
            Dim listado = carpeta & Format(Date.Today, "yyyy-MM-dd") & ".xls"
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                fp.DateTimePicker1.Value = Date.Today
                fp.GroupBox4.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = "Nº OT").Checked = True
                fp.Button10.PerformClick()
                Dim app = CreateObject("Excel.Application")
                Dim hoja = app.Workbooks.Open(IO.Path.GetFullPath(libro)).Sheets("Imputaciones")
                Assert.Equal(CStr(d.Ot), CStr(hoja.Range("O9").Value))
                ' O8 would hold the supervisor, so it must be empty here.
                Assert.Equal("", CStr(hoja.Range("O8").Value))
                app.Quit()
            Finally
                IO.File.Delete(libro)
                IO.File.Delete(listado)
                Ejecutar("DELETE FROM gstpr_prod_preciario WHERE id_preciario = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_certificado WHERE id_certificado = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A18_genera_el_parte_diario_del_cliente()
        Using d As New ProduccionDatos
            ' The contract code "1001" appears in the file name, and the contract id equal to Id
            ' is stored with the report.
            Ejecutar("UPDATE gstpr_prod_contrato_cliente SET cod_contratista = '1001', id_contrato = @p0 WHERE id_asunto = @p0", d.Id)
            Ejecutar("INSERT INTO gstpr_prod_supervisores (id_supervisor, supervisor, cod_supervisor, id_cliente) VALUES (@p0, 'Supervisor', @p1, 1)", d.Id, "SUP" & d.Id)
            Ejecutar("UPDATE gstpr_prod_not SET id_supervisor = @p0, fecha_fin = CURDATE() WHERE id_not = @p0", d.Id)
            ' The employee's identity number "D<id>" is what the report prints in column B.
            Ejecutar("UPDATE empleados SET dni_sf = @p1 WHERE cod_empleado = @p0", d.Id, "D" & d.Id)
            Ejecutar("INSERT INTO gstpr_prod_produccion (fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente) VALUES (CURDATE(), @p0, @p0, @p0, @p0, 1, 8, 8, 'S')", d.Id)
            Dim fecha = Format(Date.Today, "yyyy-MM-dd")
            ' The folder nests the month name and year, then the day, so the path changes from
            ' month to month.
            Dim carpeta = "C:/GESTION_DE_PPRODUCCION_SOLVIREL/PARTES NORRAVEX/C1/" & MonthName(Date.Today.Month) & "-" & Date.Today.Year & "/" & fecha & "/"
            Dim libro = carpeta & "C1-SUP" & d.Id & "-1001-" & fecha & "-1.xls"
            Try
                Dim fp = d.AbrirProduccion()
                Elegir(fp.ComboBox5, d.Ot)
                fp.DateTimePicker1.Value = Date.Today
                ' The "Fecha" radio selects the daily report by date.
                fp.GroupBox3.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = "Fecha").Checked = True
                fp.Button7.PerformClick()
                Dim t = Filas("SELECT nombre_excel, hcl_N, id_supervisor, id_contrato_cliente FROM gstpr_prod_partes_presencia_norravex WHERE id_not = @p0 AND fecha_eliminar IS NULL", d.Ot)
                Assert.Equal(1, t.Rows.Count)
                ' The stored name must end with the file name the report builds: contract,
                ' supervisor, contractor, date and sequence 1.
                Assert.EndsWith("C1-SUP" & d.Id & "-1001-" & fecha & "-1.xls", CStr(t.Rows(0)("nombre_excel")))
                Dim app = CreateObject("Excel.Application")
                Dim hoja = app.Workbooks.Open(IO.Path.GetFullPath(libro)).Sheets("OT1")
                Assert.Equal(CStr(d.Ot), CStr(hoja.Range("H2").Value))
                Assert.Equal("D" & d.Id, CStr(hoja.Range("B8").Value))
                ' G8 holds the employee's 8 client hours, the same value stored as hcl_N.
                Assert.Equal(8D, CDec(hoja.Range("G8").Value))
                app.Quit()
                Assert.Equal(8D, CDec(t.Rows(0)("hcl_N")))
                Assert.Equal(d.Id, CInt(t.Rows(0)("id_contrato_cliente")))
            Finally
                IO.File.Delete(libro)
                Ejecutar("DELETE FROM gstpr_prod_partes_presencia_norravex WHERE id_not = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_supervisores WHERE id_supervisor = @p0", d.Id)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes the client's programming workbook of one OT (ST&lt;id&gt;, supervisor SUP&lt;id&gt;, start n1) to ruta and
    ''' imports it with Button27, answering the load-date prompt with fechaTecleada. Given n2, a second row of the same
    ''' ST starts on n2.
    ''' </summary>
    Private Shared Sub ImportarProgramacion(d As ProduccionDatos, ruta As String, n1 As Date, fechaTecleada As String, Optional n2 As Date = Nothing)
        ' Row 1 gets a title, row 2 the seven headers and row 3 the data. The title is written
        ' after the loop, so the import must find its headers in row 2.
        Dim app = CreateObject("Excel.Application")
        Dim hoja = app.Workbooks.Add().Sheets("Hoja1")
        Dim cabeceras = {"COORDINADOR", "NUM. ST", "DESCRIPCION", "TAG", "FECHA INICIO PROGR.", "T. ACT.", "UNIDAD"}
        Dim fila As Object() = {"SUP" & d.Id, "ST" & d.Id, "Cambio de bomba SOLVIREL", "P-101", n1, "Correctivo", "U1"}
        For c = 0 To 6
            hoja.Cells(2, c + 1).Value = cabeceras(c)
            hoja.Cells(3, c + 1).Value = fila(c)
            ' Nothing for a Date is its default value, so row 4 is written only when n2 is given.
            ' It copies row 3 except column E (index 4), which gets n2.
            If n2 <> Nothing Then hoja.Cells(4, c + 1).Value = If(c = 4, n2, fila(c))
        Next
        hoja.Cells(1, 1).Value = "Programación"
        app.ActiveWorkbook.SaveAs(ruta)
        app.Quit()
        Dim fp = d.AbrirProduccion()
        WeldingBookTests.ElegirFichero(ruta)
        ' The load-date prompt is answered before the click, and Button27 uses the typed text as
        ' the load date.
        ParteDiarioTests.ResponderInputBox(fechaTecleada)
        Invocar(fp, "Button27_Click", fp.Button27, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub A19_importa_la_programacion_y_crea_la_OT_que_falta()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_supervisores (id_supervisor, supervisor, cod_supervisor, id_cliente) VALUES (@p0, 'Supervisor', @p1, 1)", d.Id, "SUP" & d.Id)
            Dim carga = Date.Today.AddDays(-7)
            ' n1 is normally the day after the load date. If that day is a Saturday, it moves to
            ' the Monday, three days after the load date.
            Dim n1 = If(carga.AddDays(1).DayOfWeek = DayOfWeek.Saturday, carga.AddDays(3), carga.AddDays(1))
            Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "programacion_" & d.Id & ".xlsx")
            Try
                ImportarProgramacion(d, ruta, n1, Format(carga, "yyyy-MM-dd"))
                Dim t = Filas("SELECT n.not_nueva, n.id_supervisor, n.tag, p.fecha_n1, p.unidad FROM gstpr_prod_not AS n INNER JOIN gstpr_prod_programacion_n1_n2 AS p ON p.id_not = n.id_not WHERE n.id_asunto = @p0 AND n.n_ot = @p1", d.Id, "ST" & d.Id)
                Assert.Equal(1, t.Rows.Count)
                ' The new OT's number is the ST with "-1" appended.
                Assert.Equal("ST" & d.Id & "-1", t.Rows(0)("not_nueva"))
                Assert.Equal(d.Id, CInt(t.Rows(0)("id_supervisor")))
                ' The start date in the sheet becomes fecha_n1 of the OT's programming row.
                Assert.Equal(n1, CDate(t.Rows(0)("fecha_n1")))
                Assert.Equal("El proceso ha terminado", Mensajes.Last())
            Finally
                IO.File.Delete(ruta)
                ' Programming rows are deleted here. The OT itself belongs to the asunto and is
                ' removed by ProduccionDatos.Dispose.
                Ejecutar("DELETE p FROM gstpr_prod_programacion_n1_n2 AS p INNER JOIN gstpr_prod_not AS n ON n.id_not = p.id_not WHERE n.id_asunto = @p0", d.Id)
                Ejecutar("DELETE FROM gstpr_prod_supervisores WHERE id_supervisor = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A19_4_una_ST_en_dos_filas_crea_una_OT_con_la_N1_y_la_N2_de_cada_fila()
        Using d As New ProduccionDatos
            Dim carga = Date.Today.AddDays(-7)
            Dim n1 = If(carga.AddDays(1).DayOfWeek = DayOfWeek.Saturday, carga.AddDays(3), carga.AddDays(1))
            Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "programacion_" & d.Id & ".xlsx")
            Try
                ' n2 is the day after n1 and goes on a second row of the same ST.
                ImportarProgramacion(d, ruta, n1, Format(carga, "yyyy-MM-dd"), n1.AddDays(1))
                ' Both rows must share one OT.
                Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM gstpr_prod_not WHERE id_asunto = @p0 AND n_ot = @p1", d.Id, "ST" & d.Id)))
                ' ORDER BY fecha_n1 IS NULL sorts false before true, so the row with a fecha_n1
                ' comes first and the row with only a fecha_n2 comes second.
                Dim t = Filas("SELECT p.fecha_n1, p.fecha_n2 FROM gstpr_prod_not AS n INNER JOIN gstpr_prod_programacion_n1_n2 AS p ON p.id_not = n.id_not WHERE n.id_asunto = @p0 ORDER BY p.fecha_n1 IS NULL", d.Id)
                Assert.Equal(2, t.Rows.Count)
                Assert.Equal(n1, CDate(t.Rows(0)("fecha_n1")))
                Assert.Equal(n1.AddDays(1), CDate(t.Rows(1)("fecha_n2")))
            Finally
                IO.File.Delete(ruta)
                Ejecutar("DELETE p FROM gstpr_prod_programacion_n1_n2 AS p INNER JOIN gstpr_prod_not AS n ON n.id_not = p.id_not WHERE n.id_asunto = @p0", d.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A19_3_la_fecha_de_carga_tecleada_dia_mes_anno_se_guarda_como_fecha()
        Using d As New ProduccionDatos
            Dim carga = Date.Today.AddDays(-7)
            Dim n1 = If(carga.AddDays(1).DayOfWeek = DayOfWeek.Saturday, carga.AddDays(3), carga.AddDays(1))
            Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "programacion_" & d.Id & ".xlsx")
            Try
                ' The load date is typed as day/month/year, for example 25/03 style, and must
                ' still be stored as a date.
                ImportarProgramacion(d, ruta, n1, Format(carga, "dd/MM/yyyy"))
                ' The cast reads the stored value as text, so the comparison checks the yyyy-MM-dd
                ' form that a date column gives.
                Dim t = Filas("SELECT CAST(p.fecha_carga AS CHAR) AS fecha_carga, p.fecha_n1 FROM gstpr_prod_not AS n INNER JOIN gstpr_prod_programacion_n1_n2 AS p ON p.id_not = n.id_not WHERE n.id_asunto = @p0 AND n.n_ot = @p1", d.Id, "ST" & d.Id)
                Assert.Equal(1, t.Rows.Count)
                Assert.Equal(Format(carga, "yyyy-MM-dd"), t.Rows(0)("fecha_carga"))
                Assert.Equal(n1, CDate(t.Rows(0)("fecha_n1")))
            Finally
                IO.File.Delete(ruta)
                Ejecutar("DELETE p FROM gstpr_prod_programacion_n1_n2 AS p INNER JOIN gstpr_prod_not AS n ON n.id_not = p.id_not WHERE n.id_asunto = @p0", d.Id)
            End Try
        End Using
    End Sub
End Class

''' <summary>
''' The rows one production test needs, with ids of its own: an asunto of an obra with its contract, a subasunto, an OT,
''' an employee with a contract and his category in the obra, and the user 5647's permission on the asunto.
''' </summary>
Public Class ProduccionDatos
    Implements IDisposable
    ''' <summary>
    ''' One Random is shared by all instances, since separate instances created close together could
    ''' repeat the same ids.
    ''' </summary>
    Private Shared ReadOnly azar As New Random
    ''' <summary>
    ''' Next(0, 99999) excludes its upper bound, so Id ranges from 800000 to 899998. Each
    ''' ProduccionDatos uses its own value for every row it creates.
    ''' </summary>
    Public ReadOnly Id As Integer = 800000 + azar.Next(0, 99999)
    ''' <summary>
    ''' The user whose permission on the asunto is inserted and who the form runs as.
    ''' </summary>
    Public Const Usuario As Integer = 5647
    ''' <summary>The asunto, subasunto, OT, employee, obra and category all use Id.</summary>
    Public ReadOnly Property Asunto As Integer
        Get
            Return Id
        End Get
    End Property
    Public ReadOnly Property Subasunto As Integer
        Get
            Return Id
        End Get
    End Property
    Public ReadOnly Property Ot As Integer
        Get
            Return Id
        End Get
    End Property
    Public ReadOnly Property Empleado As Integer
        Get
            Return Id
        End Get
    End Property
    Public ReadOnly Property Obra As Integer
        Get
            Return Id
        End Get
    End Property
    Public ReadOnly Property NombreAsunto As String
        Get
            Return "PT" & Id
        End Get
    End Property

    Public Sub New(Optional categoria As Boolean = True)
        ' The asunto is open and named "PT<id>", which is the text of its radio button on the
        ' form.
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto, estado_asunto_libro, mtto_cybenor) VALUES (@p0, @p1, 'Abierto', 0)", Id, NombreAsunto)
        Ejecutar("INSERT INTO subasuntos (id_subasunto, id_asunto, subasunto, nombre_subasunto) VALUES (@p0, @p0, @p1, @p1)", Id, "SUB" & Id & "_montaje")
        ' The client contract "C1", with client 1 and the obra equal to Id. The certification and
        ' report paths depend on this contract code.
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, id_cliente, obra_generica, contrato, cod_contratista) VALUES (@p0, 1, @p0, 'C1', 'K1')", Id)
        Ejecutar("INSERT INTO gstpr_permisos_asunto (usuario, asunto, delegacion) VALUES (@p0, @p1, 0)", Usuario, Id)
        ' The OT takes the explicit id Id, with n_ot as Id in text form and not_nueva "<id>-0".
        Ejecutar("INSERT INTO gstpr_prod_not (id_not, id_asunto, id_subasunto, n_ot, orden, not_nueva, fecha, descripcion, id_supervisor) VALUES (@p0, @p0, @p0, @p1, 0, @p2, CURDATE(), 'Prueba', 0)", Id, CStr(Id), Id & "-0")
        Ejecutar("INSERT INTO empleados (cod_empleado, apellidos, nombre, nombre_completo) VALUES (@p0, 'Prueba', 'Operario', 'Operario Prueba')", Id)
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta) VALUES (@p0, '2020-01-01')", Id)
        ' The client category and the labour type both use Id, so the dialog in A6 can pick Id in
        ' both combos.
        Ejecutar("INSERT INTO gstpr_prod_categorias_clientes (id_categoria_cliente, categoria_cliente, tipo_m_obra, id_cliente) VALUES (@p0, 'Oficial', 'Directo', 1)", Id)
        Ejecutar("INSERT INTO gstpr_prod_tipo_mano_obra_solvirel (id_tipo_mo_solvirel, tipo_mo_solvirel, mod_moi) VALUES (@p0, 'MOD', 'MOD')", Id)
        ' Without this row the employee has no category in the obra, which is the case A6 sets up.
        If categoria Then
            Ejecutar("INSERT INTO gstpr_prod_empleadosmeisa (id_empleados, obra_generica, Categoria_zalreto, tipo_mo_solvirel, grabar_norravex) VALUES (@p0, @p0, @p0, @p0, 'S')", Id)
        End If
    End Sub

    ''' <summary>Form_Produccion's default instance with the fields the shortcuts panel sets, shown.</summary>
    Public Function AbrirProduccion(Optional permisos As ArrayList = Nothing) As NorlaLor.Form_Produccion
        ' The form's default instance is used, because other code of the program reaches it in the
        ' same way.
        Dim fp = Formularios.Form_Produccion
        fp._auth_id = CStr(Usuario)
        ' Without permissions an empty list is passed, so the form never receives Nothing.
        fp._permisos = If(permisos, New ArrayList)
        ' An access id of 0 points to no access row; A24 sets a real one after opening.
        fp.id_acceso = 0
        fp.asunto = Asunto
        fp.asunto_ = NombreAsunto
        fp.id_cliente = 1
        fp.id_obra_generica = Obra
        fp.Show()
        ' The pause lets the form's load run and fill its panels and combos before the test reads
        ' them.
        Esperar(800)
        Return fp
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every statement deletes by Id. Dependent rows such as production, standby, permits and
        ' employee data come before the OTs, contract, subasuntos and asunto they refer to.
        For Each sentencia In {"DELETE FROM gstpr_prod_produccion WHERE id_asunto = @p0", "DELETE FROM gstpr_prod_reten WHERE id_not = @p0",
                         "DELETE FROM gstpr_prod_hora_firma_permisos WHERE id_not = @p0", "DELETE FROM gstpr_prod_ultimo_responsable WHERE cod_empleado = @p0",
                         "DELETE FROM gstpr_prod_empleadosmeisa WHERE obra_generica = @p0", "DELETE FROM gstpr_prod_categorias_clientes WHERE id_categoria_cliente = @p0",
                         "DELETE FROM gstpr_prod_tipo_mano_obra_solvirel WHERE id_tipo_mo_solvirel = @p0", "DELETE FROM historico_contratos WHERE cod_empleado = @p0",
                         "DELETE FROM empleados WHERE cod_empleado = @p0", "DELETE FROM gstpr_prod_not WHERE id_asunto = @p0",
                         "DELETE FROM gstpr_permisos_asunto WHERE asunto = @p0", "DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0",
                         "DELETE FROM subasuntos WHERE id_asunto = @p0", "DELETE FROM asuntos WHERE id_asunto = @p0",
                         "DELETE FROM gstpr_prod_datos_partes_horas WHERE id_subasunto = @p0",
                         "DELETE FROM gstpr_prod_partes_horas_asuntos WHERE id_asunto = @p0",
                         "DELETE FROM gstpr_prod_partes_horas WHERE responsable = @p0",
                         "DELETE FROM gstpr_prod_subc_mant WHERE id_not = @p0", "DELETE FROM gstpr_prod_subc_albaranes WHERE id_asunto = @p0",
                         "DELETE FROM gstpr_prod_subc_alias_art WHERE id_asunto = @p0"}
            ' Runs each statement with Id as @p0. Statements that match nothing are not errors, so
            ' the list also clears tables only some tests write to.
            Ejecutar(sentencia, Id)
        Next
    End Sub
End Class
