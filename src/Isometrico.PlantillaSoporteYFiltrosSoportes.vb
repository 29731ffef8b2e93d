' Runs a three-step wizard that builds a standard support template, and also sets the filters of
' the supports list. Step one (Panel36) saves the checked diameters for the support and variant
' chosen in ComboBox78 and ComboBox84. Step two (Panel37) lets the user add elements with unit
' counts and saves them. Step three (Panel42) builds one column of inputs per diameter from the
' saved template rows. Each step removes its dynamic controls and hides its panel before the next
' is shown, and the cancel buttons clear a panel in the same way without saving. The filter
' handlers rewrite one of five shared SQL fragments and rerun Consulta_Soportes with all five, so
' a filter stays in force while other filters change.
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts one row for each checked diameter checkbox, then clears Panel36 and loads the
    ''' element catalogue for step two.
    ''' </summary>
    Private Sub Button91_Click(sender As Object, e As EventArgs) Handles Button91.Click
        If cnx.isOpen() = False Then cnx.abrirConexion()
        Try
            For Each ctrl As Control In Panel36.Controls
                If TypeOf ctrl Is CheckBox Then
                    Dim chk As CheckBox = ctrl
                    If chk.Checked Then
                        ' The id is the text after the first underscore, so a name such as "x_7"
                        ' gives 7. A name with no underscore throws, the Catch shows the message,
                        ' and any rows already inserted stay.
                        Dim id_diametro As Integer = chk.Name.Split("_")(1)
                        Dim id_soporte_standart As Integer = ComboBox78.SelectedValue
                        Dim id_variante As Integer = ComboBox84.SelectedValue
                        ' The values are joined straight into the SQL text, and the database's
                        ' Now() sets the creation time.
                        Dim sql As String = "INSERT INTO gstpr_iso_ing_diametros_aplicacion (id_soporte, id_variante, id_diametro, empleado_crea, fecha_crea) VALUES
                (" & id_soporte_standart & ", " & id_variante & ", " & id_diametro & ", " & _auth_id & ", Now())"
                        cnx.manipuladorDatos(sql)
                    End If
                End If
            Next

            ' The loop runs backwards because removing a control shifts the indexes of the ones
            ' after it, and a forward loop would skip every other control. Buttons are kept so the
            ' panel can be used again.
            For i As Integer = Panel36.Controls.Count - 1 To 0 Step -1
                Dim ctrl As Control = Panel36.Controls(i)
                If Not TypeOf ctrl Is Button Then
                    Panel36.Controls.Remove(ctrl)
                    ctrl.Dispose()
                End If
            Next

            Panel36.Visible = False
            Panel37.BringToFront()
            Panel37.Visible = True

            Dim consultas As New Consultas_soportes(_asunto, _auth_id, id_cliente)

            ' The catalogue is kept in a form field and is also the data source of the element
            ' picker used by Button99.
            ElementosNuevoSoporte = consultas.GetElementos()

            ComboBox96.DataSource = ElementosNuevoSoporte
            ComboBox96.DisplayMember = "nombre"
            ComboBox96.ValueMember = "codigo"

            ' Sets the y position of the first element row added by Button99. Each added row moves
            ' it down 25 pixels, giving 125, 150, 175 and so on.
            posY_nuevo_elemento = 125
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a checkbox and a quantity textbox for the chosen element. Both names end in the element
    ''' id, which is how Button92 pairs them.
    ''' </summary>
    Private Sub Button99_Click(sender As Object, e As EventArgs) Handles Button99.Click
        Dim id_elemento As Integer = ComboBox96.SelectedValue
        ' This local Text hides the form's Text property inside this method.
        Dim Text As String = ComboBox96.Text
        Dim newCheckbox As New CheckBox
        newCheckbox.Name = "elemento_" & id_elemento
        newCheckbox.Text = Text
        newCheckbox.Location = New System.Drawing.Point(45, posY_nuevo_elemento)
        newCheckbox.TextAlign = ContentAlignment.TopRight
        Panel37.Controls.Add(newCheckbox)

        Dim NewTB As New TextBox
        NewTB.Name = "TB_" & id_elemento
        NewTB.Height = 24
        NewTB.Width = 60
        ' The default quantity is 1, so an element the user ticks without editing is saved with
        ' one unit.
        NewTB.Text = 1
        NewTB.Location = New System.Drawing.Point(200, posY_nuevo_elemento)
        NewTB.Font = New System.Drawing.Font(False, 9.75!, FontStyle.Regular, GraphicsUnit.Pixel)
        Panel37.Controls.Add(NewTB)

        posY_nuevo_elemento = posY_nuevo_elemento + 25
    End Sub

    ''' <summary>
    ''' Saves each checked element with its units, clears Panel37, then builds the step-three inputs
    ''' from the template rows.
    ''' </summary>
    Private Sub Button92_Click(sender As Object, e As EventArgs) Handles Button92.Click
        Try
            Dim consultas As New Consultas_soportes(_asunto, _auth_id, id_cliente)

            For Each ctrl As Control In Panel37.Controls
                If TypeOf ctrl Is CheckBox Then
                    Dim chk As CheckBox = ctrl
                    If chk.Checked Then
                        Dim id_tipo_elemento_sel As Integer = chk.Name.Split("_")(1)
                        Dim id_soporte_standart As Integer = ComboBox78.SelectedValue
                        Dim id_variante As Integer = ComboBox84.SelectedValue
                        ' Because it has no initializer, a VB local declared in a loop keeps its
                        ' value from the previous pass. If no textbox matches this checkbox, the
                        ' units of the last checked element are used.
                        Dim unidades As Decimal
                        For Each Ctr2 As Control In Panel37.Controls
                            If TypeOf Ctr2 Is TextBox Then
                                Dim tb As TextBox = Ctr2
                                If Ctr2.Name = "TB_" & chk.Name.Split("_")(1) Then
                                    ' Parsing and the "N" format both use the current culture. For
                                    ' example, "2,567" in a comma-decimal culture parses to 2.567,
                                    ' is formatted as "2,57", and converts back to 2.57. Text that
                                    ' is not a number throws, and rows saved before it remain.
                                    unidades = Format(Decimal.Parse(tb.Text), "N")
                                End If
                            End If
                        Next
                        ' Zero or negative quantities are skipped without a message.
                        If unidades > 0 Then
                            If cnx.isOpen = False Then cnx.abrirConexion()
                            ' Replace turns a culture decimal comma into the dot that SQL numeric
                            ' literals need, so 2,57 becomes 2.57.
                            Dim sql As String = "INSERT INTO gstpr_iso_ing_elementos_soporte (id_soporte_standart, id_variante, id_tipo_elemento, unidades, empleado_crea, fecha_crea) VALUES
                (" & id_soporte_standart & ", " & id_variante & ", " & id_tipo_elemento_sel & ", " & unidades.ToString.Replace(",", ".") & ", " & _auth_id & ", Now())"
                            cnx.manipuladorDatos(sql)
                            cnx.cerrarConexion()
                        End If
                    End If
                End If
            Next

            For i As Integer = Panel37.Controls.Count - 1 To 0 Step -1
                Dim ctrl As Control = Panel37.Controls(i)
                ' Only the dynamic checkboxes and textboxes are removed, so the element picker and
                ' the buttons survive for the next template.
                If TypeOf ctrl Is CheckBox Or TypeOf ctrl Is TextBox Then
                    Panel37.Controls.Remove(ctrl)
                    ctrl.Dispose()
                End If
            Next

            Panel37.Visible = False
            Panel42.BringToFront()
            Panel42.Visible = True

            ' The loop below compares each row only with the row before it. It therefore expects
            ' the rows grouped by diameter, then by element type, then by variable.
            todosExcelNuevaPlantilla = consultas.GetExcelNuevaPlantilla(ComboBox78.SelectedValue, ComboBox84.SelectedValue)

            ' Font size in pixels for the generated controls. The name hides the form's Text only
            ' inside the Try block.
            Dim Text As Double = 9.75
            Dim id_tipo_elemento As Integer = 0
            Dim id_variable As Integer = 0
            Dim id_diametro As Integer = 0
            ' The input column starts at x=175 and moves 95 pixels right for each new diameter, so
            ' the first diameter's inputs sit at 270 and the next at 365.
            Dim posX_paneles As Integer = 175
            Dim posY_paneles As Integer = 100
            ' Despite its name, this is the x of each diameter header: 290, then 385, and so on,
            ' all at y=75.
            Dim posY_pb As Integer = 290
            Dim posY_tbs As Integer = 75
            Dim contador_nombre_pb As Integer = 0
            ' Each item is a DataRow of the template table.
            For Each ctrl In todosExcelNuevaPlantilla.Rows
                Dim imagen As String = consultas.Get_imagen_elemento(ctrl("id_tipo_elemento"))
                'si id_variable=0 hay que leer y crear las tbs, si es distinto ya sabemos q hay tbs que son del mismo tipo de elemento

                If ctrl("id_diametro") <> id_diametro Then
                    Dim newlabel_diametro As New Label
                    newlabel_diametro.Name = ctrl("id_diametro") & "_" & ctrl("id_tipo_elemento") & "_" & ctrl("elemento") & "_diametro_" & 0
                    newlabel_diametro.Height = 24
                    newlabel_diametro.Width = 90
                    newlabel_diametro.Location = New System.Drawing.Point(posY_pb, posY_tbs)
                    newlabel_diametro.Visible = True
                    newlabel_diametro.Text = ctrl("diametro_pulgadas")
                    Panel42.Controls.Add(newlabel_diametro)
                    posY_pb = posY_pb + 95
                    posX_paneles = posX_paneles + 95
                    posY_paneles = 100
                End If
                ' A picture, type label and selector are added when the element type changes, or
                ' when the same type appears under a new diameter. The trackers still hold the
                ' previous row's values at this point.
                If ctrl("id_tipo_elemento") <> id_tipo_elemento Or (ctrl("id_tipo_elemento") = id_tipo_elemento And ctrl("id_diametro") <> id_diametro) Then
                    posY_paneles = posY_paneles + 15
                    Dim newpb As New PictureBox
                    newpb.Name = ctrl("id_diametro") & "_" & ctrl("id_tipo_elemento") & "_PB_" & 0
                    newpb.Height = 100
                    newpb.Width = 100
                    newpb.Location = New System.Drawing.Point(20, posY_paneles)
                    newpb.Visible = True
                    newpb.SizeMode = PictureBoxSizeMode.StretchImage
                    ' Image.FromFile keeps the file open until the image is disposed. The Disposed
                    ' handler releases it when the cleanup loops dispose the picture box.
                    newpb.Image = Image.FromFile(imagen)
                    AddHandler newpb.Disposed, Sub(s As Object, ev As EventArgs)
                                                   Dim pb As PictureBox = DirectCast(s, PictureBox)
                                                   If pb.Image IsNot Nothing Then pb.Image.Dispose()
                                               End Sub
                    Panel42.Controls.Add(newpb)
                    contador_nombre_pb = contador_nombre_pb + 1

                    Dim newlabel As New Label
                    newlabel.Name = ctrl("id_diametro") & "_" & ctrl("id_tipo_elemento") & "_tipoelemento_" & 0
                    newlabel.Height = 24
                    newlabel.Width = 90
                    newlabel.Location = New System.Drawing.Point(170, posY_paneles)
                    newlabel.Visible = True
                    newlabel.Font = New System.Drawing.Font(False, Text, FontStyle.Regular, GraphicsUnit.Pixel)
                    newlabel.Text = ctrl("tipo_elemento")
                    Panel42.Controls.Add(newlabel)

                    Dim newcombo As New ComboBox
                    newcombo.Name = ctrl("id_diametro") & "_" & ctrl("id_tipo_elemento") & "_" & ctrl("elemento") & "_prontuario_" & 0
                    newcombo.Height = 24
                    newcombo.Width = 90
                    newcombo.Location = New System.Drawing.Point(posX_paneles, posY_paneles)
                    newcombo.Visible = True

                    ' The selector options for this element type are read into a form field.
                    todosProntuario = consultas.GetProntuario(ctrl("id_tipo_elemento"))

                    Dim todosProntuario2 As New DataTable("prontuario" & ctrl("id_tipo_elemento"))
                    ' Each combo gets its own copy of the table. Combos bound to the same
                    ' DataTable under one BindingContext would share one current position and
                    ' change together.
                    todosProntuario2 = todosProntuario.Copy

                    newcombo.DataSource = todosProntuario2
                    newcombo.DisplayMember = "nombre"
                    newcombo.ValueMember = "codigo"
                    newcombo.Font = New System.Drawing.Font(False, Text, FontStyle.Regular, GraphicsUnit.Pixel)
                    Panel42.Controls.Add(newcombo)
                    posY_paneles = posY_paneles + 23
                End If
                ' The tracker id_variable is never reassigned in this loop and stays 0. Every row
                ' with a nonzero id_variable therefore gets its own label and value box.
                If ctrl("id_variable") <> id_variable Or (ctrl("id_variable") = id_variable And ctrl("id_tipo_elemento") <> id_tipo_elemento) Then
                    Dim newvariable As New Label
                    newvariable.Name = ctrl("id_diametro") & "_" & ctrl("id_tipo_elemento") & "_variable_" & ctrl("id_variable")
                    newvariable.Height = 24
                    newvariable.Width = 90
                    newvariable.Location = New System.Drawing.Point(170, posY_paneles)
                    newvariable.Visible = True
                    newvariable.Text = ctrl("nombre_variable")
                    newvariable.TextAlign = ContentAlignment.TopRight
                    newvariable.Font = New System.Drawing.Font(False, Text, FontStyle.Regular, GraphicsUnit.Pixel)
                    Panel42.Controls.Add(newvariable)

                    Dim newvalor_variable As New TextBox
                    ' The name joins diameter, element type, element, variable id and variable
                    ' name, so each value box can be traced back to its template row by name
                    ' alone.
                    newvalor_variable.Name = ctrl("id_diametro") & "_" & ctrl("id_tipo_elemento") & "_" & ctrl("elemento") & "_" & ctrl("id_variable") & "_" & ctrl("nombre_variable") & "_valorvariable_"
                    newvalor_variable.Height = 24
                    newvalor_variable.Width = 90
                    newvalor_variable.Location = New System.Drawing.Point(posX_paneles, posY_paneles)
                    newvalor_variable.Visible = True
                    newvalor_variable.Font = New System.Drawing.Font(False, Text, FontStyle.Regular, GraphicsUnit.Pixel)
                    Panel42.Controls.Add(newvalor_variable)
                    posY_paneles = posY_paneles + 23
                End If


                ' The trackers are updated last, so the checks above always compare against the
                ' previous row.
                id_diametro = ctrl("id_diametro")
                id_tipo_elemento = ctrl("id_tipo_elemento")
            Next
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Cancels step one. Nothing from this step has been saved yet, so clearing the panel is
    ''' enough.
    ''' </summary>
    Private Sub Button93_Click(sender As Object, e As EventArgs) Handles Button93.Click
        For i As Integer = Panel36.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = Panel36.Controls(i)
            If Not TypeOf ctrl Is Button Then
                Panel36.Controls.Remove(ctrl)
                ctrl.Dispose()
            End If
        Next
        Panel36.Visible = False
        MsgBox("se ha cancelado el proceso de creación de plantilla de soporte standart")
    End Sub

    ''' <summary>
    ''' Cancels step two. The diameter rows inserted by Button91 stay in the database.
    ''' </summary>
    Private Sub Button94_Click(sender As Object, e As EventArgs) Handles Button94.Click
        For i As Integer = Panel37.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = Panel37.Controls(i)
            If TypeOf ctrl Is CheckBox Or TypeOf ctrl Is TextBox Then
                Panel37.Controls.Remove(ctrl)
                ctrl.Dispose()
            End If
        Next
        Panel37.Visible = False
        MsgBox("se ha cancelado el proceso de creación de plantilla de soporte standart")
    End Sub

    ''' <summary>
    ''' Cancels step three. The diameter and element rows from the earlier steps stay in the
    ''' database.
    ''' </summary>
    Private Sub Button97_Click(sender As Object, e As EventArgs) Handles Button97.Click
        For i As Integer = Panel42.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = Panel42.Controls(i)
            If Not TypeOf ctrl Is Button Then
                Panel42.Controls.Remove(ctrl)
                ctrl.Dispose()
            End If
        Next
        Panel42.Visible = False
        MsgBox("se ha cancelado el proceso de creación de plantilla de soporte standart")
    End Sub

    ''' <summary>
    ''' Checked narrows the list to rows missing either of the two inspection values.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox9.CheckedChanged
        If sender.Checked Then
            end_pendientes = " AND (ISNULL(o.liquidos) or ISNULL(o.insp_visual)) "
        Else
            end_pendientes = ""
        End If
        ' All five fragments are passed on each change, so this filter combines with the current
        ' location filter and the other checkboxes.
        Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
    End Sub

    ''' <summary>
    ''' This checkbox works the other way from the others: checked removes the restriction, so
    ''' deleted supports are included, and unchecked shows only rows without a deletion date.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox8.CheckedChanged
        If sender.Checked Then
            orden_cancelada = ""
        Else
            orden_cancelada = " AND ISNULL(s.fecha_elimina) "
        End If
        Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
    End Sub

    ''' <summary>
    ''' Checked keeps only rows that have a scheduled fabrication date.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox10.CheckedChanged
        If sender.Checked Then
            orden_en_fabricacion = " AND NOT ISNULL(o.fecha_fabricacion_programada) "
        Else
            orden_en_fabricacion = ""
        End If
        Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
    End Sub

    ''' <summary>
    ''' Checked keeps only rows that have a real fabrication date.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox11.CheckedChanged
        If sender.Checked Then
            orden_fabricada = " AND NOT ISNULL(o.fecha_fabricacion_real) "
        Else
            orden_fabricada = ""
        End If
        Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
    End Sub

    ''' <summary>
    ''' One handler serves five radio buttons. CheckedChanged fires on both the radio being cleared
    ''' and the one being set, so the Checked test makes the query run once.
    ''' </summary>
    Private Sub RadioButton_1_CheckedChanged(sender As RadioButton, e As EventArgs) Handles RadioButton67.CheckedChanged,
        RadioButton66.CheckedChanged,
        RadioButton64.CheckedChanged,
        RadioButton63.CheckedChanged,
        RadioButton65.CheckedChanged
        If sender.Checked Then
            ' The branch is chosen by control name, so renaming one of these radios in the
            ' designer makes it do nothing.
            If sender.Name = "RadioButton63" Then 'todos
                filtro = " WHERE NOT ISNULL(s.nombre) "
                Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
            ElseIf sender.Name = "RadioButton64" Then 'por isometrico
                ' With nothing selected, the method returns without changing filtro. The list
                ' keeps the previous filter while the new radio shows as selected.
                If ComboBox1.Text = "" Then
                    MsgBox("No hay isometrico seleccionado")
                    Exit Sub
                End If
                Dim Value As Integer = ComboBox1.SelectedValue
                ' Each location fragment replaces the whole filtro, so only one location filter
                ' applies at a time.
                filtro = " WHERE i.id_isometrico = " & Value
                Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
            ElseIf sender.Name = "RadioButton65" Then 'por linea
                If ComboBox39.Text = "" Then
                    MsgBox("No hay línea seleccionada")
                    Exit Sub
                End If
                Dim Value As Integer = ComboBox39.SelectedValue
                ' This fragment carries its own join ahead of WHERE, so it has to sit where a join
                ' is allowed in the query.
                filtro = " Left Join gstpr_iso_linea as l on l.id_linea=i.id_linea WHERE l.id_linea = " & Value
                Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
            ElseIf sender.Name = "RadioButton66" Then 'por circuito
                If ComboBox26.Text = "" Then
                    MsgBox("No hay circuito seleccionado")
                    Exit Sub
                End If
                Dim Value As Integer = ComboBox26.SelectedValue
                ' Circuits are reached through the union table, which is joined on the isometric.
                filtro = " Left Join gstpr_iso_union as u on u.id_isometrico=i.id_isometrico
                                Left Join gstpr_calidad_circuitos as c on c.id_circuito=u.id_circuito WHERE c.id_circuito = " & Value
                Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
            ElseIf sender.Name = "RadioButton67" Then 'por spool
                If ComboBox49.Text = "" Then
                    MsgBox("No hay spool seleccionado")
                    Exit Sub
                End If
                Dim Value As Integer = ComboBox49.SelectedValue
                ' Spools are also reached through the union table, matched on its spool column.
                filtro = " Left Join gstpr_iso_union as u on u.id_isometrico=i.id_isometrico
                                Left Join gstpr_iso_spool as p on p.id_spool=u.spool WHERE p.id_spool = " & Value
                Consulta_Soportes(filtro, end_pendientes, orden_cancelada, orden_en_fabricacion, orden_fabricada)
            End If
        End If
    End Sub

End Class
