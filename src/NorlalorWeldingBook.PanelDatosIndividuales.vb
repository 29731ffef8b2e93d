Imports NorlaLor.ConstCajasHerramientas
Imports NorlaLor.MetodosExternos
Imports MySql.Data.MySqlClient
Imports NorlaLor.Varios_Modulos
Imports System.Threading.Thread
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the entry panel for the section in btn_seleccionado: 1 for isometrics, 2 for weld
    ''' joints and 5 for circuit pressure tests. It first hides and clears everything, then shows
    ''' only the fields that section uses.
    ''' </summary>
    Private Sub etiquetas_datos_individuales()

        ' Hides every field and empties each SplitContainer's Panel2, so buttons from the previous
        ' call are dropped before new ones are added. Without the Clear, each call would stack
        ' another Fill-docked button in the same panel.
        For Each Ctrl As Control In TableLayoutPanel2.Controls
            ' Only direct children of TableLayoutPanel2 are hidden here. Each case turns a field
            ' back on by setting both its SplitContainer and its input control visible.
            Ctrl.Visible = False
            ' Only the SplitContainers carry the per-field label buttons, so Panel2 is emptied
            ' only for them.
            If TypeOf Ctrl Is SplitContainer Then
                ' If Panel2 is already empty, Count - 1 is -1 and the array has no elements, so
                ' the copy and the dispose loop do nothing.
                Dim quitados(CType(Ctrl, SplitContainer).Panel2.Controls.Count - 1) As Control
                ' The controls are copied out first because Clear empties the collection. The
                ' array keeps the references so they can still be disposed after the Clear.
                CType(Ctrl, SplitContainer).Panel2.Controls.CopyTo(quitados, 0)
                ' Clear only detaches the controls from Panel2 and does not dispose them, which is
                ' why the copied array is walked next.
                CType(Ctrl, SplitContainer).Panel2.Controls.Clear()
                For Each quitado As Control In quitados
                    ' Disposing frees each old button's window handle. New buttons are made on
                    ' every call, so each new button carries only the one handler added to it
                    ' below.
                    quitado.Dispose()
                Next
            End If
            ' Only the text of TextBox and ComboBox controls is reset. Item lists stay until
            ' cargar_combobox reloads them, and DateTimePicker3 keeps its earlier value.
            If TypeOf Ctrl Is TextBox Or TypeOf Ctrl Is ComboBox Then
                ' ResetText returns Text to its default. The code, ID and observation boxes and
                ' the typed text of each ComboBox therefore start empty for the new section.
                Ctrl.ResetText()
            End If
        Next

        ' Removes from the last index down, because each Remove shifts the later controls one
        ' place lower. A For Each over Controls would throw once the collection changed.
        For num_control = TableLayoutPanel11.Controls.Count - 1 To 0 Step -1
            ' These are the count boxes and action buttons that cases 2 and 5 place in this panel.
            ' None of them is reused, because both cases create fresh ones.
            Dim ctrol = TableLayoutPanel11.Controls(num_control)
            TableLayoutPanel11.Controls.Remove(ctrol)
            ' Dispose is called after Remove because Remove alone leaves the control alive with
            ' its Click or LostFocus handler still attached.
            ctrol.Dispose()
        Next

        ' One query object per rebuild, built from the current subject, user, client and site ids.
        ' The option lists reflect those ids as they are at the moment of the call.
        Dim c As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' A value outside 1 to 6 matches no case. As with the empty cases, the panel then ends
        ' with every field hidden and no label buttons.
        Select Case btn_seleccionado
            Case 1
                ' Each field below follows the same order: show the SplitContainer, add a
                ' Fill-docked label button to its Panel2, load the option list if there is one,
                ' then show the input control.
                SplitContainer14.Visible = True
                ' The buttons in this case get no click handler and serve only as field labels.
                ' The input for each field is a separate designer control that is made visible
                ' alongside it.
                Dim Cod_Isometrico = New Button With {
                    .Name = "Cod_Isometrico",
                    .Text = "Cód Isométrico",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' Panel2 was emptied above, so this button is its only control and Dock Fill makes
                ' it cover the whole panel.
                SplitContainer14.Panel2.Controls.Add(Cod_Isometrico)
                ' TextBox5 holds the isometric code here, the joint code in case 2 and the circuit
                ' code in case 5. Its text was reset in the first loop.
                TextBox5.Visible = True

                SplitContainer15.Visible = True
                Dim btn_diametro = New Button With {
                    .Name = "btn_diametro",
                    .Text = "Cód diámetro",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer15.Panel2.Controls.Add(btn_diametro)
                ' The loaded list is kept in a form field as well as bound to the ComboBox. Every
                ' rebuild overwrites it with fresh data.
                todosDiametro = c.GetDiametro()
                c.cargar_combobox(ComboBox2, todosDiametro)
                ' ComboBox2 holds diameters in cases 1 and 2 and test types in case 5.
                ComboBox2.Visible = True

                SplitContainer16.Visible = True
                Dim btn_p_d_system = New Button With {
                    .Name = "btn_p_d_system",
                    .Text = "P & Id System",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer16.Panel2.Controls.Add(btn_p_d_system)
                todosSystem = c.GetSystem()
                ' In this case ComboBox3 holds systems. Cases 2 and 5 each reload it with their
                ' own list, so its options follow the current section.
                c.cargar_combobox(ComboBox3, todosSystem)
                ComboBox3.Visible = True

                SplitContainer17.Visible = True
                Dim btn_unidad = New Button With {
                    .Name = "btn_unidad",
                    .Text = "Unidad",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer17.Panel2.Controls.Add(btn_unidad)
                todosUnidad = c.GetUnidad()
                c.cargar_combobox(ComboBox4, todosUnidad)
                ' ComboBox4 holds units here and joint types in case 2. Case 5 leaves
                ' SplitContainer17 hidden.
                ComboBox4.Visible = True

                SplitContainer18.Visible = True
                ' The control Name is "Mdulo" without the accented letter, so a lookup by Name
                ' must use that spelling, not the variable name Módulo.
                Dim Módulo = New Button With {
                    .Name = "Mdulo",
                    .Text = "Módulo",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer18.Panel2.Controls.Add(Módulo)
                todosModulo = c.GetModulo()
                c.cargar_combobox(ComboBox5, todosModulo)
                ' ComboBox5 holds modules here and circuits in case 2. Case 5 leaves
                ' SplitContainer18 hidden.
                ComboBox5.Visible = True

                SplitContainer19.Visible = True
                Dim btn_linea = New Button With {
                    .Name = "btn_linea",
                    .Text = "Línea",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer19.Panel2.Controls.Add(btn_linea)
                todosLinea = c.GetLinea()
                c.cargar_combobox(ComboBox6, todosLinea)
                ComboBox6.Visible = True

                SplitContainer20.Visible = True
                Dim btn_Hoja = New Button With {
                    .Name = "btn_Hoja",
                    .Text = "Hoja",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer20.Panel2.Controls.Add(btn_Hoja)
                todosHoja = c.GetHoja()
                c.cargar_combobox(ComboBox7, todosHoja)
                ComboBox7.Visible = True

                SplitContainer21.Visible = True
                Dim btn_Categoria = New Button With {
                    .Name = "btn_Categoria",
                    .Text = "Categoría",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer21.Panel2.Controls.Add(btn_Categoria)
                todosCategoria = c.GetCategoria()
                c.cargar_combobox(ComboBox8, todosCategoria)
                ComboBox8.Visible = True

                ' SplitContainer22 is skipped in this case. Of the sections built here, only case
                ' 5 shows it, for the test date.
                SplitContainer23.Visible = True
                Dim btn_Especificacion = New Button With {
                    .Name = "btn_Especificacion",
                    .Text = "Especificación",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer23.Panel2.Controls.Add(btn_Especificacion)
                todosEspecificacion = c.GetEspecificacion()
                ' Button36_Click follows the same split by mode: in mode 1 it adds a specification
                ' to this list, and in mode 2 it adds a piece type and reloads ComboBox10 and
                ' ComboBox11 from the piece lists.
                c.cargar_combobox(ComboBox10, todosEspecificacion)
                ComboBox10.Visible = True

                SplitContainer24.Visible = True
                Dim btn_Material = New Button With {
                    .Name = "btn_Material",
                    .Text = "Material",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer24.Panel2.Controls.Add(btn_Material)
                todosMaterial = c.GetMaterial()
                ' Button39_Click adds a material to ComboBox11 only in mode 1. In case 2 materials
                ' move to ComboBox12, and ComboBox11 holds the second piece list.
                c.cargar_combobox(ComboBox11, todosMaterial)
                ComboBox11.Visible = True

                SplitContainer25.Visible = True
                Dim btn_Servicio = New Button With {
                    .Name = "btn_Servicio",
                    .Text = "Servicio",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer25.Panel2.Controls.Add(btn_Servicio)
                todosServicio = c.GetServicio()
                c.cargar_combobox(ComboBox12, todosServicio)
                ComboBox12.Visible = True

                SplitContainer26.Visible = True
                Dim btn_Observaciones = New Button With {
                    .Name = "btn_Observaciones",
                    .Text = "Observaciones",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer26.Panel2.Controls.Add(btn_Observaciones)
                ' TextBox7 is the observations input in cases 1, 2 and 5 alike.
                TextBox7.Visible = True

                SplitContainer27.Visible = True
                Dim btn_Plano = New Button With {
                    .Name = "btn_Plano",
                    .Text = "Plano",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer27.Panel2.Controls.Add(btn_Plano)
                ' TextBox9 holds the plan here, the Tie_in value in case 2 and the pressure in
                ' case 5.
                TextBox9.Visible = True

                SplitContainer28.Visible = True
                Dim btn_UltRevision = New Button With {
                    .Name = "btn_UltRevision",
                    .Text = "Última Revisión",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer28.Panel2.Controls.Add(btn_UltRevision)
                ' TextBox8 holds the last revision here and the equivalent inches in case 2. Case
                ' 5 leaves it hidden.
                TextBox8.Visible = True

                SplitContainer29.Visible = True
                Dim btn_ID = New Button With {
                    .Name = "btn_ID",
                    .Text = "ID",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer29.Panel2.Controls.Add(btn_ID)
                ' TextBox6 is the ID field in every section this method builds. Only case 2 gives
                ' its label button a handler.
                TextBox6.Visible = True

                SplitContainer31.Visible = True
                Dim Tipo_Aislamiento = New Button With {
                    .Name = "Tipo_Aislamiento",
                    .Text = "Tipo Aislamiento",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer31.Panel2.Controls.Add(Tipo_Aislamiento)
                todosTipoAislamiento = c.GetTipoAislamiento()
                ' Button4_Click adds an insulation type to ComboBox1 only in mode 1. In case 2,
                ' ComboBox1 holds joint connection types instead.
                c.cargar_combobox(ComboBox1, todosTipoAislamiento)
                ComboBox1.Visible = True

                SplitContainer32.Visible = True
                Dim Espesor_Aislamiento = New Button With {
                    .Name = "Espesor_Aislamiento",
                    .Text = "Espesor Aislam.",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer32.Panel2.Controls.Add(Espesor_Aislamiento)
                todosEspesorAislamiento = c.GetEspesorAislamiento()
                ' Button6_Click adds an insulation thickness to ComboBox9 in mode 1. Case 2 reuses
                ' ComboBox9 for critical-joint values.
                c.cargar_combobox(ComboBox9, todosEspesorAislamiento)
                ComboBox9.Visible = True

                SplitContainer33.Visible = True
                Dim Espec_Tuberia = New Button With {
                    .Name = "Espec_Tuberia",
                    .Text = "Espec Tubería",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer33.Panel2.Controls.Add(Espec_Tuberia)
                ' ComboBox13 is shown but is not filled here, so it offers whatever items it
                ' already held.
                ComboBox13.Visible = True

                SplitContainer34.Visible = True
                Dim Sec_Ejecucion = New Button With {
                    .Name = "Sec_Ejecucion",
                    .Text = "Sec Ejecución",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' The Espec Tubería and Sec Ejecución fields appear only in this case.
                ' SplitContainer33 and SplitContainer34 stay hidden in cases 2 and 5.
                SplitContainer34.Panel2.Controls.Add(Sec_Ejecucion)
                todosSecEjecucion = c.GetSecEjecucion()
                c.cargar_combobox(ComboBox14, todosSecEjecucion)
                ComboBox14.Visible = True

            ' Case 2 reuses the SplitContainers and inputs of case 1, but most of its label
            ' buttons get click handlers and act as commands as well as labels.
            Case 2

                SplitContainer14.Visible = True
                Dim btn_cod_union = New Button With {
                    .Name = "btn_cod_union",
                    .Text = "Cód Unión / Guardar",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' This is the only field button wired to Botones_Configurar_Guardar_Click. The
                ' others in this case go to Botones_crear_uniones_Click.
                AddHandler btn_cod_union.Click, AddressOf Me.Botones_Configurar_Guardar_Click
                ' TextBox5 beside this button holds the joint code. The button's text marks it as
                ' the save action for the joint.
                SplitContainer14.Panel2.Controls.Add(btn_cod_union)
                TextBox5.Visible = True

                SplitContainer15.Visible = True
                ' Every field button in this case shares Botones_crear_uniones_Click, so only
                ' sender, through its Name, tells them apart. Keep each Name unique and unchanged.
                Dim Configurar_Uniones_diametro_0 = New Button With {
                    .Name = "Configurar_Uniones_diametro_0",
                    .Text = "Diámetro",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' Each handler is added once, to a button created in this call, so a click raises
                ' it once. The earlier button with the same Name was disposed at the start of the
                ' method.
                AddHandler Configurar_Uniones_diametro_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer15.Panel2.Controls.Add(Configurar_Uniones_diametro_0)
                ' The same designer controls mean different things per case. ComboBox3 holds
                ' systems in case 1, Taller/Campo zones in case 2 and circuits in case 5. Any code
                ' reading these controls has to check btn_seleccionado first.
                todosDiametro = c.GetDiametro()
                c.cargar_combobox(ComboBox2, todosDiametro)
                ComboBox2.Visible = True

                SplitContainer16.Visible = True
                Dim Configurar_Uniones_ubicacion_0 = New Button With {
                    .Name = "Configurar_Uniones_ubicacion_0",
                    .Text = "Taller/Campo",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_ubicacion_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer16.Panel2.Controls.Add(Configurar_Uniones_ubicacion_0)
                todoszona_trabajo = c.GetZona_trabajo()
                c.cargar_combobox(ComboBox3, todoszona_trabajo)
                ComboBox3.Visible = True

                SplitContainer17.Visible = True
                Dim Configurar_Uniones_tipounion_0 = New Button With {
                    .Name = "Configurar_Uniones_tipounion_0",
                    .Text = "Tipo Unión",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_tipounion_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer17.Panel2.Controls.Add(Configurar_Uniones_tipounion_0)
                ' Joint types replace the units that ComboBox4 showed in case 1.
                todosTipoUnion = c.GetTipoUnion()
                c.cargar_combobox(ComboBox4, todosTipoUnion)
                ComboBox4.Visible = True

                SplitContainer18.Visible = True
                Dim Configurar_Uniones_circuito_0 = New Button With {
                    .Name = "Configurar_Uniones_circuito_0",
                    .Text = "Circuito",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_circuito_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer18.Panel2.Controls.Add(Configurar_Uniones_circuito_0)
                ' The circuits loaded here are the same kind of list that case 5 offers in both of
                ' its grouping fields.
                todosCircuito = c.GetCircuito()
                c.cargar_combobox(ComboBox5, todosCircuito)
                ComboBox5.Visible = True

                SplitContainer19.Visible = True
                Dim Configurar_Uniones_spool_0 = New Button With {
                    .Name = "Configurar_Uniones_spool_0",
                    .Text = "Spool",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_spool_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer19.Panel2.Controls.Add(Configurar_Uniones_spool_0)
                ' The spool list is loaded only when TextBox4 holds a number. Otherwise ComboBox6
                ' is left empty and the fields after Spool are still built.
                If IsNumeric(TextBox4.Text) Then
                    ' IsNumeric and CInt both accept decimal text. For example, "12" loads the
                    ' spools for 12, while "3.5" passes the test and CInt rounds it to 4, and
                    ' "2.5" rounds to 2, because halves go to the even number.
                    todosSpool = c.GetSpool(CInt(TextBox4.Text))
                    c.cargar_combobox(ComboBox6, todosSpool)
                Else
                    ' DataSource is cleared first because Items cannot be changed while a
                    ' DataSource is set, so Items.Clear would throw.
                    ComboBox6.DataSource = Nothing
                    ComboBox6.Items.Clear()
                End If
                ' Within this method, the spool list is filled only on a rebuild made while
                ' TextBox4 holds a number, so the field can appear with no options.
                ComboBox6.Visible = True

                SplitContainer20.Visible = True
                Dim Configurar_Uniones_schedule_0 = New Button With {
                    .Name = "Configurar_Uniones_schedule_0",
                    .Text = "Schedule",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_schedule_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer20.Panel2.Controls.Add(Configurar_Uniones_schedule_0)
                todosSchedule = c.GetSchedule()
                c.cargar_combobox(ComboBox7, todosSchedule)
                ' ComboBox7 holds schedules here, sheets in case 1 and the second circuit grouping
                ' in case 5.
                ComboBox7.Visible = True

                SplitContainer21.Visible = True
                Dim Configurar_Uniones_rating_0 = New Button With {
                    .Name = "Configurar_Uniones_rating_0",
                    .Text = "Rating",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_rating_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer21.Panel2.Controls.Add(Configurar_Uniones_rating_0)
                todosRating = c.GetRating()
                c.cargar_combobox(ComboBox8, todosRating)
                ' Ratings take over ComboBox8, which holds categories in case 1. Case 5 leaves
                ' SplitContainer21 hidden.
                ComboBox8.Visible = True

                SplitContainer23.Visible = True
                ' The Name has a _0 suffix like the other joint buttons, but the variable does
                ' not. A handler that gets this button as sender sees only the Name.
                Dim btn_pieza1 = New Button With {
                    .Name = "btn_pieza1_0",
                    .Text = "Pieza 1",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler btn_pieza1.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer23.Panel2.Controls.Add(btn_pieza1)
                todosPiezas1 = c.GetPiezasMateriales1()
                c.cargar_combobox(ComboBox10, todosPiezas1)
                ' Button36_Click in mode 2 reloads ComboBox10 and ComboBox11 from
                ' GetPiezasMateriales1 and GetPiezasMateriales2, the same two lists loaded here
                ' and below.
                ComboBox10.Visible = True

                SplitContainer24.Visible = True
                Dim btn_pieza2 = New Button With {
                    .Name = "btn_pieza2_0",
                    .Text = "Pieza 2",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler btn_pieza2.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer24.Panel2.Controls.Add(btn_pieza2)
                todosPiezas2 = c.GetPiezasMateriales2()
                c.cargar_combobox(ComboBox11, todosPiezas2)
                ComboBox11.Visible = True

                SplitContainer25.Visible = True
                Dim Configurar_Uniones_material_0 = New Button With {
                    .Name = "Configurar_Uniones_material_0",
                    .Text = "Material",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_material_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer25.Panel2.Controls.Add(Configurar_Uniones_material_0)
                todosMaterial = c.GetMaterial()
                ' Material sits in ComboBox12 in this case but in ComboBox11 in case 1. Any code
                ' that reads the material has to pick the ComboBox by section.
                c.cargar_combobox(ComboBox12, todosMaterial)
                ComboBox12.Visible = True

                SplitContainer26.Visible = True
                Dim btn_Observaciones_0 = New Button With {
                    .Name = "btn_Observaciones_0",
                    .Text = "Observaciones",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler btn_Observaciones_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer26.Panel2.Controls.Add(btn_Observaciones_0)
                TextBox7.Visible = True

                SplitContainer27.Visible = True
                ' The variable name and the Name disagree: the control is found by
                ' "Configurar_Uniones_Tie_in_0", and its text shows Tie_in.
                Dim Configurar_Uniones_bt1_0 = New Button With {
                    .Name = "Configurar_Uniones_Tie_in_0",
                    .Text = "Tie_in",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Configurar_Uniones_bt1_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer27.Panel2.Controls.Add(Configurar_Uniones_bt1_0)
                ' In this case TextBox9 is the Tie_in input, not the plan as in case 1.
                TextBox9.Visible = True

                SplitContainer28.Visible = True
                ' Unlike its neighbours, this button gets no click handler and serves only as a
                ' label.
                Dim btn_pulg_equiv = New Button With {
                    .Name = "btn_pulg_equiv",
                    .Text = "Pulgadas Equivalentes",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer28.Panel2.Controls.Add(btn_pulg_equiv)
                ' TextBox8 holds the equivalent inches beside a label button that has no handler.
                TextBox8.Visible = True

                SplitContainer29.Visible = True
                Dim btn_ID = New Button With {
                    .Name = "btn_ID",
                    .Text = "ID",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' In this case the ID button opens the joint data through Datos_union. The ID
                ' buttons built in cases 1 and 5 have no handler.
                AddHandler btn_ID.Click, AddressOf Datos_union
                SplitContainer29.Panel2.Controls.Add(btn_ID)
                TextBox6.Visible = True

                ' The panel is shown only after its old controls were disposed, so it holds just
                ' the four controls added below.
                TableLayoutPanel11.Visible = True

                ' The number of joints to create sits at cell (0, 0) and the starting number below
                ' it at (0, 1). The action buttons take column 1.
                Dim uniones_a_crear = New TextBox With {
                    .Name = "uniones_a_crear",
                    .TextAlign = HorizontalAlignment.Center,
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1),
                    .Multiline = True
                }
                ' Both count boxes raise the same handler on LostFocus. It runs when either box
                ' loses focus, not on each keystroke as the handler name suggests.
                AddHandler uniones_a_crear.LostFocus, AddressOf tb_cantidad_uniones_a_crear_TextChanged
                ' Multiline lets the box stretch to the full cell height under Dock Fill. A
                ' single-line TextBox keeps a height set by its font.
                TableLayoutPanel11.Controls.Add(uniones_a_crear, 0, 0)

                ' The starting number defaults to "1" each time this case is rebuilt, since the
                ' box is created fresh.
                Dim num_inicial = New TextBox With {
                    .Name = "num_inicial",
                    .Text = "1",
                    .TextAlign = HorizontalAlignment.Center,
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1),
                    .Multiline = True
                }
                AddHandler num_inicial.LostFocus, AddressOf tb_cantidad_uniones_a_crear_TextChanged
                TableLayoutPanel11.Controls.Add(num_inicial, 0, 1)

                Dim Crear_Uniones = New Button With {
                    .Name = "Crear_Uniones",
                    .Text = "Crear Uniones",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' Crear Uniones runs Boton_crear_union_Click, a different handler from
                ' Botones_crear_uniones_Click, which the field buttons share.
                AddHandler Crear_Uniones.Click, AddressOf Boton_crear_union_Click
                TableLayoutPanel11.Controls.Add(Crear_Uniones, 1, 0)

                Dim Configurar_Uniones = New Button With {
                    .Name = "Configurar_Uniones",
                    .Text = "Reset Etiquetas",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' The Name is Configurar_Uniones while the text reads Reset Etiquetas. A click
                ' runs Boton_configurar_union_Click.
                AddHandler Configurar_Uniones.Click, AddressOf Boton_configurar_union_Click
                TableLayoutPanel11.Controls.Add(Configurar_Uniones, 1, 1)

                SplitContainer31.Visible = True
                Dim Tipo_ConexionUnion_0 = New Button With {
                    .Name = "Tipo_ConexionUnion_0",
                    .Text = "Tipo Conexion Union",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler Tipo_ConexionUnion_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer31.Panel2.Controls.Add(Tipo_ConexionUnion_0)
                todosTipoConexionUnion = c.GetTipoConexionUnion()
                c.cargar_combobox(ComboBox1, todosTipoConexionUnion)
                ComboBox1.Visible = True

                SplitContainer32.Visible = True
                Dim UnionCritica_0 = New Button With {
                    .Name = "UnionCritica_0",
                    .Text = "Unión Critica",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                AddHandler UnionCritica_0.Click, AddressOf Me.Botones_crear_uniones_Click
                SplitContainer32.Panel2.Controls.Add(UnionCritica_0)
                todosUnionCritica = c.GetUnionCritica()
                ' Critical-joint values take ComboBox9, which holds insulation thickness in case 1
                ' and is hidden in case 5.
                c.cargar_combobox(ComboBox9, todosUnionCritica)
                ComboBox9.Visible = True

            ' Cases 3, 4 and 6 build nothing, so after the first two loops the panel is left with
            ' every field hidden.
            Case 3 '"Configurar_Pieza"

            ' Like case 3, this case adds no fields, so the panel stays empty.
            Case 4 '"Configurar_Materiales"

            Case 5 '"Pruebas_Circuito"
                ' Case 5 shows only SplitContainers 14, 15, 16, 20, 22, 26, 27 and 29. Every other
                ' field stays hidden from the first loop.
                SplitContainer14.Visible = True
                Dim btn_codcircuito = New Button With {
                    .Name = "btn_codcircuito",
                    .Text = "Cód Circuito",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer14.Panel2.Controls.Add(btn_codcircuito)
                TextBox5.Visible = True

                SplitContainer15.Visible = True
                Dim btn_tipoPrueba = New Button With {
                    .Name = "btn_tipoPrueba",
                    .Text = "Tipo de Prueba",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer15.Panel2.Controls.Add(btn_tipoPrueba)
                TodosPruebaCircuitos = c.GetTiposPruebas()
                c.cargar_combobox(ComboBox2, TodosPruebaCircuitos)
                ComboBox2.Visible = True

                SplitContainer16.Visible = True
                Dim btn_agrupacion1 = New Button With {
                    .Name = "btn_agrupacion1",
                    .Text = "Agrupación 1",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer16.Panel2.Controls.Add(btn_agrupacion1)

                todosCircuito = c.GetCircuito()
                c.cargar_combobox(ComboBox3, todosCircuito)
                ComboBox3.Visible = True

                SplitContainer20.Visible = True
                Dim btn_agrupacion2 = New Button With {
                    .Name = "btn_agrupacion2",
                    .Text = "Agrupación 2",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' The jump from SplitContainer16 to SplitContainer20 leaves fields 17 to 19
                ' hidden, so the second grouping appears further down the panel.
                SplitContainer20.Panel2.Controls.Add(btn_agrupacion2)

                todosCircuito = c.GetCircuito()
                ' ComboBox7 gets the circuit list here, in place of the schedules of case 2 and
                ' the sheets of case 1.
                c.cargar_combobox(ComboBox7, todosCircuito)
                ComboBox7.Visible = True

                SplitContainer22.Visible = True
                Dim btn_fechaprueba = New Button With {
                    .Name = "btn_fechaprueba",
                    .Text = "Fecha Prueba",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' The date input is DateTimePicker3 rather than a TextBox or ComboBox, so the
                ' reset in the first loop does not touch it.
                SplitContainer22.Panel2.Controls.Add(btn_fechaprueba)
                ' The first loop does not reset DateTimePicker3, so the test date shows whatever
                ' was chosen before.
                DateTimePicker3.Visible = True

                SplitContainer26.Visible = True
                Dim btn_Observaciones = New Button With {
                    .Name = "btn_Observaciones",
                    .Text = "Observaciones",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer26.Panel2.Controls.Add(btn_Observaciones)
                TextBox7.Visible = True

                SplitContainer27.Visible = True
                Dim btn_presion = New Button With {
                    .Name = "btn_Presion",
                    .Text = "Presión",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                SplitContainer27.Panel2.Controls.Add(btn_presion)
                ' In this case TextBox9 is the pressure input. Its text was reset in the first
                ' loop, so it starts empty.
                TextBox9.Visible = True

                SplitContainer29.Visible = True
                Dim btn_ID = New Button With {
                    .Name = "btn_ID",
                    .Text = "ID",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                }
                ' This ID button gets no handler. Only the case 2 ID button opens Datos_union.
                SplitContainer29.Panel2.Controls.Add(btn_ID)
                TextBox6.Visible = True

                ' The action area is shown only for joints and pressure tests, the two sections
                ' that add buttons to it.
                TableLayoutPanel11.Visible = True
                ' Accepted goes in row 0 and not accepted in row 1, the same rows that case 2 uses
                ' for its count and start number.
                Dim Botonpruebapasada = New Button With {
                    .Name = "btn_prueba_pasada",
                    .Text = "Aceptada",
                    .Dock = DockStyle.Fill,
                    .Margin = New Padding(1)
                                  }
                ' Accepted and rejected share one handler, which can only tell them apart by
                ' sender. Their Names differ by the "No" in "btn_prueba_Nopasada", so even a
                ' case-insensitive compare keeps them distinct.
                AddHandler Botonpruebapasada.Click, AddressOf Me.Boton_crear_aceptar_prueba_circuito

                ' Row 0 of column 0 is the anchor cell. The span set next widens the button across
                ' column 1.
                TableLayoutPanel11.Controls.Add(Botonpruebapasada, 0, 0)
                ' Each button spans both columns, so it fills the whole row where case 2 puts two
                ' controls side by side.
                TableLayoutPanel11.SetColumnSpan(Botonpruebapasada, 2)

                ' The Name must stay distinct from btn_prueba_pasada, since both buttons raise one
                ' handler.
                Dim BotonpruebaNoPasada = New Button With {
                        .Name = "btn_prueba_Nopasada",
                        .Text = "No Aceptada",
                        .Dock = DockStyle.Fill,
                        .Margin = New Padding(1)
                    }
                ' The same handler is added to both buttons, so one click on either raises it
                ' once.
                AddHandler BotonpruebaNoPasada.Click, AddressOf Me.Boton_crear_aceptar_prueba_circuito

                ' Row 1 sits directly below the accepted button.
                TableLayoutPanel11.Controls.Add(BotonpruebaNoPasada, 0, 1)
                TableLayoutPanel11.SetColumnSpan(BotonpruebaNoPasada, 2)

            ' Case 6 adds no fields either, so the panel stays empty for it.
            Case 6 '"Configurar_Instrumento_aplicador"

        End Select

    End Sub

End Class
