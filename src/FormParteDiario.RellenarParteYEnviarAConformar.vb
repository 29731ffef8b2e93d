' Code-behind for a daily work-report form that picks a report owner, binds subject and sub-item
' combo boxes, and records and totals hours per employee in DataGridView10. Each handler creates
' its own Parte_Diario from the form fields asunto, _auth_id, id_cliente and id_obra_generica, and
' the handlers share state only through form fields (the h_* flags, fila_parte_horas,
' columna_parte_horas, valor_horas, cod_impro) and the controls themselves. ComboBox1 drives what
' ComboBox8 and ComboBox9 offer, and those two selections feed the column-adding buttons. Editing
' an hour cell then either fills the cells to its right and recomputes the row totals, or opens
' the SplitContainer2 panel, depending on Tipo_Hora_Unico.
Imports MySqlConnector
Imports System.Security.Cryptography
Imports Renci.SshNet
Imports DataGridViewAutoFilter
Imports System.Data
Partial Public Class FormParteDiario

    Inherits System.Windows.Forms.Form

    Private Sub FormParteDiario_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The return value of GetResponsable_Parte_Diario is not assigned here, so only the call
        ' itself takes effect.
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        db.GetResponsable_Parte_Diario(_auth_id)
        Dim dt_asuntos As DataTable
        dt_asuntos = db.GetAsuntos

        ComboBox1.DataSource = dt_asuntos
        ComboBox1.DisplayMember = "nombre"
        ComboBox1.ValueMember = "codigo"
        ' Selection is set after ValueMember so it matches on "codigo"; the change raises
        ' ComboBox1_SelectedIndexChanged, which loads ComboBox8 and ComboBox9 for this subject.
        ComboBox1.SelectedValue = asunto

        db.añadir_grid_empleados_obra()

    End Sub
    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        Dim dt As New System.Data.DataTable
        Dim codigo_empleado As Integer
        ' Cancelling the prompt returns an empty string, which fails TryParse, so both cancel and
        ' non-numeric input leave the current owner unchanged.
        If Not Integer.TryParse(InputBox("Introduce tu codigo de empleado", "CAMBIAR RESPONSABLE DE PARTE DIARIO", TextBox94.Text), codigo_empleado) Then Exit Sub
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        dt = db.GetResponsable_Parte_Diario(codigo_empleado)

        For Each row In dt.Rows
            TextBox94.Text = row("codigo")
            TextBox95.Text = row("nombre")
            Dim fecha_s As String = DateTimePicker6.Value.ToString("yyyy-MM-dd")
            ' The date is passed as yyyy-MM-dd text, and the result is the report number for that
            ' employee and day, or -1 when there is none.
            Dim num_parte_asig As Integer = db.parte_horas_fecha(row("codigo"), fecha_s)


            If num_parte_asig <> -1 Then
                TextBox101.Text = num_parte_asig


                rellenar_nombresempleados_parte(num_parte_asig)

            Else

                ' An empty TextBox101 is what later lets Button77_Click create a new report for
                ' this owner and date.
                TextBox101.ResetText()

            End If
        Next

    End Sub
    Sub rellenar_nombresempleados_parte(ByVal numero_parte As Integer)
        Dim dt_nombre_empleado_partehoras As New System.Data.DataTable
        Dim parte_horas_db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        dt_nombre_empleado_partehoras = parte_horas_db.extraer_datos_parte_solo_nombres(numero_parte)

        ' Rows can't be added to a DataGridView with no columns, so the columns are rebuilt after
        ' the clear and before the loop.
        DataGridView10.Rows.Clear()
        DataGridView10.Columns.Clear()
        parte_horas_db.añadir_grid_empleados_obra()

        For Each row In dt_nombre_empleado_partehoras.Rows
            ' Only column 0 (employee code) is filled; columns 1 and 2 receive the totals written
            ' by sumar_hr.
            DataGridView10.Rows.Add(row("cod_empleado"), Nothing, Nothing, Nothing)
        Next

    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim valor As String
        Dim valorObject As Object = ComboBox1.SelectedValue
        ' While the data source is being bound, SelectedValue can be the DataRowView itself rather
        ' than a "codigo" value.
        If TypeOf valorObject Is DataRowView Then
            valor = Convert.ToString(valorObject)
        Else
            valor = ComboBox1.SelectedValue
        End If


        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        Dim dt_not As New DataTable
        Dim dt_si As New DataTable
        ' Val takes only leading digits, so text that is not numeric gives 0, while the exact
        ' string "DataRowView" is mapped to -1 before parsing.
        dt_si = db.GetSubasuntos(Val(IIf(valor = "DataRowView", -1, valor)))
        dt_not = db.GetNot(Val(IIf(valor = "DataRowView", -1, valor)))

        ComboBox8.DataSource = dt_si
        ComboBox8.DisplayMember = "nombre"
        ComboBox8.ValueMember = "codigo"
        ComboBox9.DataSource = dt_not
        ComboBox9.DisplayMember = "nombre"
        ComboBox9.ValueMember = "codigo"
    End Sub
    Private Sub Button79_Click(sender As Object, e As EventArgs) Handles Button79.Click

        ' SelectedValue is converted to Integer implicitly, so each combo must have a selection
        ' whose "codigo" is numeric.
        Dim codigo_despl As Integer = ComboBox8.SelectedValue
        Dim codigo_not As Integer = ComboBox9.SelectedValue
        Dim nombre_seccion As String = ComboBox1.Text
        Dim nombre_d As String = ComboBox8.Text
        Dim nombre_ot As String = ComboBox9.Text

        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        ' fijar_ot is a form field passed through unchanged; the codes and the display texts of
        ' all three combos describe the new columns.
        db.añadir_columnas_grid_empleados_obra(fijar_ot, codigo_despl, codigo_not, nombre_seccion, nombre_d, nombre_ot)

    End Sub

    Private Sub Button82_Click(sender As Object, e As EventArgs) Handles Button82.Click
        Dim codigo_despl As Integer = ComboBox8.SelectedValue
        Dim codigo_not As Integer = ComboBox9.SelectedValue
        Dim nombre_seccion As String = ComboBox1.Text
        Dim nombre_d As String = ComboBox8.Text
        Dim nombre_ot As String = ComboBox9.Text
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        db.añadir_n_ot_a_subasunto(fijar_subasunto, codigo_despl, codigo_not, nombre_seccion, nombre_d, nombre_ot)


        ' Afterwards the chosen sub-item code is also selected in ComboBox5 of the Form_Produccion
        ' form.
        Form_Produccion.ComboBox5.SelectedValue = codigo_not
    End Sub

    Private Sub DataGridView10_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView10.CellEndEdit

        ' Column 0 must hold the employee code before any other cell in the row may be edited;
        ' otherwise the edited cell is blanked.
        If CStr(DataGridView10.Rows(e.RowIndex).Cells(0).Value) = "" Then
            MsgBox("Introduzca un empleado, por favor")
            DataGridView10.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
            Exit Sub
        Else
            fila_parte_horas = 0
            columna_parte_horas = 0
            ' Columns 0 to 3 hold the employee and fixed values, so only edits in column 4 or
            ' later are treated as hour entries.
            If Int32.Parse(e.ColumnIndex.ToString) > 3 Then


                fila_parte_horas = Int32.Parse(e.RowIndex.ToString)
                columna_parte_horas = Int32.Parse(e.ColumnIndex.ToString)

                If Tipo_Hora_Unico = 0 Then

                    Dim nombre_completo As String

                    ' Clears the eleven cells to the right of the edited one, so at least eleven
                    ' columns must follow it.
                    For i = 1 To 11
                        DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + i).Value = ""
                    Next


                    Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)

                    ' Decimal commas are turned into points before the entered hours are composed
                    ' into the stored text.
                    nombre_completo = db.crear_nombre_Tipo_Hora_Unico(DataGridView10.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "."))

                    DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 1).Value = DataGridView10.Columns(columna_parte_horas + 1).Name
                    ' A column+2 name containing "_ot" means no sub-item code and gives -1;
                    ' otherwise the column name itself is used as the code.
                    DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 2).Value = IIf(DataGridView10.Columns(columna_parte_horas + 2).Name.Contains("_ot"), -1, DataGridView10.Columns(columna_parte_horas + 2).Name)
                    DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 3).Value = ""
                    DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas + 3).Value = nombre_completo
                    sumar_hr()



                ElseIf Tipo_Hora_Unico = 1 Then
                    Dim cod_not As Integer = IIf(DataGridView10.Columns(columna_parte_horas + 2).Name.Contains("_ot"), -1, DataGridView10.Columns(columna_parte_horas + 2).Name)
                    Dim db As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
                    Dim dt_improd As New DataTable
                    Dim dt_incidencia As New DataTable
                    Dim dt_tnp As New DataTable

                    dt_improd = db.GetImproductivo
                    dt_incidencia = db.Getincidencias
                    dt_tnp = db.GetTNP(cod_not)
                    Dim bs_impro_t As New BindingSource
                    Dim bs_incidencia As New BindingSource
                    Dim bs_tnp_hr As New BindingSource
                    bs_impro_t.DataSource = dt_improd
                    bs_incidencia.DataSource = dt_incidencia
                    bs_tnp_hr.DataSource = dt_tnp


                    ' Handlers are detached while the data sources change so that the rebinding
                    ' does not run ComboBox10, ComboBox11 or ComboBox15 selection logic.
                    RemoveHandler ComboBox10.SelectedIndexChanged, AddressOf ComboBox10_SelectedIndexChanged

                    RemoveHandler ComboBox11.SelectedIndexChanged, AddressOf ComboBox11_SelectedIndexChanged
                    RemoveHandler ComboBox15.SelectedIndexChanged, AddressOf ComboBox15_SelectedIndexChanged
                    ComboBox10.DataSource = bs_impro_t
                    ComboBox10.DisplayMember = "codigo_improd"
                    ComboBox10.ValueMember = "codigo"
                    ComboBox11.DataSource = bs_incidencia
                    ComboBox11.DisplayMember = "nombre"
                    ComboBox11.ValueMember = "codigo"
                    ComboBox15.DataSource = bs_tnp_hr
                    ComboBox15.DisplayMember = "nombre"
                    ComboBox15.ValueMember = "codigo"
                    AddHandler ComboBox10.SelectedIndexChanged, AddressOf ComboBox10_SelectedIndexChanged

                    AddHandler ComboBox11.SelectedIndexChanged, AddressOf ComboBox11_SelectedIndexChanged
                    AddHandler ComboBox15.SelectedIndexChanged, AddressOf ComboBox15_SelectedIndexChanged

                    ' The entered hours and the cell position stay in form fields for the panel
                    ' shown next.
                    valor_horas = DataGridView10.Rows(fila_parte_horas).Cells(columna_parte_horas).Value.ToString
                    SplitContainer2.Visible = True
                    SplitContainer2.BringToFront()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' For each row, sums the cells of columns whose name, before the first underscore, is one of
    ''' the nine listed words.
    ''' </summary>
    Sub sumar_hr()

        Dim horas_optener As New ArrayList From {"uno", "dos", "tres", "cuatro", "cinco", "seis", "siete", "ocho", "nueve"}
        For Each row As DataGridViewRow In DataGridView10.Rows
            Dim suma_hr As Double = 0
            Dim suma_all_hr As Double = 0

            For Each col As DataGridViewColumn In DataGridView10.Columns
                Dim nombre_columna As String = col.Name.Split("_")(0)


                If horas_optener.Contains(nombre_columna) Then

                    ' Each non-empty cell is read as "hours_flag1_flag2"; for example "2.5_1_0"
                    ' adds 2.5 to the column-1 total and nothing to the column-2 total, and
                    ' "3_1_1" adds 3 to both.
                    If DataGridView10.Rows(row.Index).Cells(col.Index).Value <> "" Then


                        ' The text part is compared with the number 1 through a numeric
                        ' conversion, so "1" matches but "01.5" does not.
                        If DataGridView10.Rows(row.Index).Cells(col.Index).Value.split("_")(1) = 1 Then

                            suma_hr += Double.Parse(DataGridView10.Rows(row.Index).Cells(col.Index).Value.split("_")(0))
                        End If
                        If DataGridView10.Rows(row.Index).Cells(col.Index).Value.split("_")(2) = 1 Then
                            suma_all_hr += Double.Parse(DataGridView10.Rows(row.Index).Cells(col.Index).Value.split("_")(0))

                        End If
                    End If
                End If


            Next
            ' Totals are rewritten for every row, not only the edited one.
            DataGridView10.Rows(row.Index).Cells(1).Value = suma_hr
            DataGridView10.Rows(row.Index).Cells(2).Value = suma_all_hr

        Next


    End Sub


    Private Sub Button77_Click(sender As Button, e As EventArgs) Handles Button77.Click
        ' Builds the date as yyyy-MM-dd with zero-padded month and day, the same form
        ' Button66_Click uses.
        Dim fecha As String = DateTimePicker6.Value.Year & "-" & Format(DateTimePicker6.Value.Month, "00") & "-" & Format(DateTimePicker6.Value.Day, "00")
        ' Integer.Parse throws unless TextBox94 holds a numeric owner code, so an owner must be
        ' chosen first.
        Dim codigo_empleado As Integer = Integer.Parse(TextBox94.Text)
        Dim num_parte As Integer
        ' A report is created only when no number is shown in TextBox101; an existing report shown
        ' there is not saved again by this button.
        If TextBox101.Text = "" Then

            Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)

            num_parte = db.generar_parte_produccion(fecha, codigo_empleado)

            ' The new number is generated first, then the report and its subjects are stored under
            ' it, in that order.
            db.guardar_parte_de_produccion2(num_parte)
            db.cargar_asuntos_parte(num_parte)
            MsgBox("Se ha guardado el parte con número " & num_parte)
        End If

    End Sub


    Private Sub CheckBox23_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox23.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_normales = db.valor_varible2(sender)
        ' Normal and overtime hours exclude each other: unchecking CheckBox15 raises its own
        ' handler, which sets h_extras again, and the flag is then zeroed here.
        If h_normales = 1 Then
            CheckBox15.Checked = False
            h_extras = 0
        End If
        ' Each hour-type handler refreshes the hours label after updating its flag.
        db.crear_label_horas(tb_select, tb_value)


    End Sub
    Private Sub CheckBox15_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox15.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_extras = db.valor_varible2(sender)
        ' Mirror of CheckBox23_CheckedChanged: overtime clears the normal-hours box and flag.
        If h_extras = 1 Then
            CheckBox23.Checked = False
            h_normales = 0
        End If
        db.crear_label_horas(tb_select, tb_value)

    End Sub
    Private Sub CheckBox16_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox16.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        ' The remaining hour types are independent flags; none of them clears another.
        h_nocturnas = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)
    End Sub

    Private Sub CheckBox17_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox17.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_adm = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)

    End Sub

    Private Sub CheckBox18_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox18.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_festivas = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)

    End Sub

    Private Sub CheckBox19_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox19.CheckedChanged

        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_reten = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)
    End Sub

    Private Sub CheckBox21_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox21.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_improd = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)
    End Sub

    Private Sub CheckBox22_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox22.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_incidencia = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)
    End Sub

    Private Sub CheckBox20_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox20.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_taller = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)
    End Sub

    Private Sub CheckBox25_CheckedChanged(sender As CheckBox, e As EventArgs) Handles CheckBox25.CheckedChanged
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        h_tnp = db.valor_varible2(sender)
        db.crear_label_horas(tb_select, tb_value)
    End Sub
    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        ' The selected unproductive-hours code is kept in cod_impro for later use, then the label
        ' is rebuilt.
        cod_impro = ComboBox10.SelectedValue
        Dim db As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        db.crear_label_horas(tb_select, tb_value)

    End Sub
End Class
