' Holds the production form's actions on the order selected in ComboBox5. It marks that order's
' documents on Panel8's checkboxes, zooms PictureBox4 with the wheel, scales controls to the form
' size, lists an employee's orders with summed hours, changes the team leader, and shows remaining
' labour figures. Button87, Button39 and Button41 share one pattern for quantities. Each opens a
' Conexion, walks every row of DataGridView2, writes rows dated from DateTimePicker1 for the
' selected id_not, closes the connection and calls actualizar_not once. The remaining buttons copy
' the session values onto other forms before showing them, and list the reports returned by
' partes_a_conformar as panels.
Imports DataGridViewAutoFilter

Imports System.Data.OleDb
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    Private Sub documentacion_ot(id_not As Integer)

        'reseteamos las CheckBox
        For i As Integer = Panel8.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = Panel8.Controls(i)
            If TypeOf ctl Is CheckBox Then
                Dim chk As CheckBox = CType(ctl, CheckBox)

                ' Comprueba si el CheckBox contiene "_" en su nombre
                If chk.Name.Contains("_") Then
                    ' Establece el CheckBox como desmarcado
                    chk.Checked = False
                    chk.BackColor = Color.Salmon
                End If
            End If


        Next
        'para que se activen los chekbox necesitamos que esten entre : requerido sea 1 y que tenga el mismo id_not, si exixte el fichero de upload marcamos el color verde, sino el de minchetas.
        For Each ctl As Control In Panel8.Controls
            If TypeOf ctl Is CheckBox Then
                Dim chk As CheckBox = CType(ctl, CheckBox)

                ' Comprueba si el CheckBox contiene "_" en su nombre
                If chk.Name.Contains("_") Then
                    ' Obtiene el valor entero antes del "_" en el nombre del CheckBox
                    Dim doc As Integer = CInt(chk.Name.Split("_"c)(0))

                    Dim consultas = New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
                    todosDocumentosSubidosOt = consultas.GetDocumentosSubidosOt(id_not, doc)

                    For Each documento In todosDocumentosSubidosOt.Rows

                        ' Each returned row sets the state again, so the last row decides. For
                        ' checked and red, the checkbox name must equal documento plus "_ck",
                        ' requerido must be 1 and id_not must match. Any other row resets the box
                        ' to unchecked salmon.
                        If chk.Name = documento("documento") & "_ck" And documento("requerido") = 1 And documento("id_not") = id_not Then
                            chk.Checked = True
                            chk.BackColor = Color.Red
                        Else
                            chk.Checked = False
                            chk.BackColor = Color.Salmon

                        End If

                        ' A non-null id_upload paints the box green after the red or salmon choice
                        ' for that same row. A later row can still reset the colour to salmon.
                        If Not IsDBNull(documento("id_upload")) Then
                            chk.BackColor = Color.Green
                        End If
                    Next


                End If
            End If
        Next


    End Sub

    Private Sub PictureBox4_MouseWheel(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseWheel
        ' Delta is converted to Boolean here, so any non-zero wheel turn enters the block.
        If e.Delta Then     ' si se gira la rueda del mouse

            If e.Delta > 0 Then     ' si es hacia arriba
                ' The bounds are checked before resizing. A single step can therefore push the
                ' width past 1000 or below 385, and only the next step in that direction is
                ' refused.
                If PictureBox4.Width > 1000 Then

                    Exit Sub    ' si sobrepasa el ancho de pantalla, se sale
                End If
            Else
                If PictureBox4.Width < 385 Then

                    Exit Sub    ' si es menor que el original, se sale
                End If
            End If

            ' The size changes by Delta/1000 of itself. One notch of 120 grows a 500-pixel-wide
            ' picture by CInt(500 × 120 / 1000) = 60 pixels, and a notch down shrinks it by the
            ' same amount.
            PictureBox4.Width += CInt((PictureBox4.Width * e.Delta) / 1000)    ' divide entre 1000 para reducir el porcentaje
            PictureBox4.Height += CInt((PictureBox4.Height * e.Delta) / 1000)

        End If
    End Sub
    Sub escalar1()

        Dim factor = New SizeF()

        ' Each factor is proportional to the form's current height or width, so a form twice as
        ' tall gets twice the vertical factor.
        factor.Height = (0.11534025374855825 * Me.Height / 100)
        factor.Width = (0.05194805194805195 * Me.Width / 100)

        For Each ctl As Control In Me.Controls

            ' Scale works from the control's current size, so every call builds on any scaling
            ' already applied.
            ctl.Scale(factor)

            Try

                ' The font is resized by the height factor only. Any exception while building the
                ' font, such as a non-positive size, is swallowed so the remaining controls are
                ' still processed.
                ctl.Font = New Font(ctl.Font.OriginalFontName, ctl.Font.Size * factor.Height, ctl.Font.Style, GraphicsUnit.Point)
            Catch ex As Exception

            End Try

            ' Only direct children of a GroupBox get a new font here. Children of other containers
            ' keep their font size.
            If TypeOf ctl Is System.Windows.Forms.GroupBox Then
                For Each ctl1 As Control In ctl.Controls
                    ctl1.Scale(factor)

                    Try
                        ctl1.Font = New Font(ctl1.Font.OriginalFontName, ctl1.Font.Size * factor.Height, ctl1.Font.Style, GraphicsUnit.Point)
                    Catch ex As Exception

                    End Try

                Next

            End If

        Next
    End Sub

    Private Sub buscar_ot_empleados()

        Dim conexionBD As New Conexion()


        If Not conexionBD.isOpen() Then

            conexionBD.abrirConexion()

        End If

        Dim id_empleado As Integer
        ' With no employee selected, SelectedValue is Nothing, and this becomes 0.
        id_empleado = ComboBox16.SelectedValue

        'recogemos el nombre del id empleado
        Dim consulta = "SELECT DISTINCT p.id_not,
	n.n_ot,
	n.orden,
	n.fecha,
	n.fecha_fin,
	'' AS certificacion,
	'' AS estado_norravex,
	SUM(p.hr) AS hr,
	SUM(p.hcl) AS hcl,
	'' As Total_c
FROM gstpr_prod_produccion AS p 
	LEFT JOIN gstpr_prod_not AS n ON n.id_not = p.id_not AND n.fecha_eliminacion IS NULL
	WHERE n.id_asunto = @asunto AND p.id_empleado = @id_empleado AND p.fecha_elimina IS NULL GROUP BY p.id_not"


        Dim conectionString As String = conexionBD.conectionString 'cambiar ip,usuario y contraseña

        Dim dataAdapter As New MySqlConnector.MySqlDataAdapter()
        Dim bSource As New BindingSource()

        'datagridview

        dataAdapter = New MySqlConnector.MySqlDataAdapter(consulta, conectionString)
        ' The query sums hr and hcl per id_not over this employee's non-deleted production rows in
        ' the current subject. Because WHERE filters on n.id_asunto, rows whose order is deleted
        ' or missing from the joined table are dropped despite the LEFT JOIN. The three '' columns
        ' come back as empty text.
        dataAdapter.SelectCommand.Parameters.AddWithValue("@asunto", asunto)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@id_empleado", id_empleado)
        ' Creamos el objeto command builder que toma el adaptador como parametro  
        Dim builder As New MySqlConnector.MySqlCommandBuilder(dataAdapter)


        'Creamos nuestra tabla  para poder agregar los datos a nuestro datagrid view
        Dim tabla As New DataTable
        tabla.Reset()

        tabla.Locale = System.Globalization.CultureInfo.InvariantCulture()

        'Rellenamos la tabla con los datos
        dataAdapter.Fill(tabla)

        bSource.DataSource = tabla

        ' Agregar la fuente de datos a nuestro gridview y cerramos la conexion
        DataGridView4.DataSource = bSource

        conexionBD.cerrarConexion()

        ' The columns are found by the query's aliases, so renaming an alias in the SELECT makes
        ' these lookups fail.
        DataGridView4.Columns("id_not").Visible = False
        DataGridView4.Columns("n_ot").Visible = True
        DataGridView4.Columns("orden").Visible = True
        DataGridView4.Columns("fecha").Visible = True
        DataGridView4.Columns("fecha_fin").Visible = True
        DataGridView4.Columns("certificacion").Visible = True
        DataGridView4.Columns("estado_norravex").Visible = True
        DataGridView4.Columns("hr").Visible = True
        DataGridView4.Columns("hcl").Visible = True
        DataGridView4.Columns("Total_c").Visible = True

        DataGridView4.Columns("n_ot").Width = 100
        DataGridView4.Columns("orden").Width = 50
        DataGridView4.Columns("fecha").Width = 100
        DataGridView4.Columns("fecha_fin").Width = 100
        DataGridView4.Columns("certificacion").Width = 100
        DataGridView4.Columns("estado_norravex").Width = 100
        DataGridView4.Columns("hr").Width = 50
        DataGridView4.Columns("hcl").Width = 50
        DataGridView4.Columns("Total_c").Width = 100

        DataGridView4.Columns("id_not").ReadOnly = True
        DataGridView4.Columns("n_ot").ReadOnly = True
        DataGridView4.Columns("orden").ReadOnly = True
        DataGridView4.Columns("fecha").ReadOnly = True
        DataGridView4.Columns("fecha_fin").ReadOnly = True
        DataGridView4.Columns("certificacion").ReadOnly = True
        DataGridView4.Columns("estado_norravex").ReadOnly = True
        DataGridView4.Columns("hr").ReadOnly = True
        DataGridView4.Columns("hcl").ReadOnly = True
        DataGridView4.Columns("Total_c").ReadOnly = True

        DataGridView4.AllowUserToAddRows = False

    End Sub
    Private Sub Label61_DoubleClick(sender As Object, e As EventArgs) Handles Label61.DoubleClick

        Dim id_empleado As Integer
        id_empleado = ComboBox16.SelectedValue

        Dim nombre_empleado As String
        nombre_empleado = ComboBox16.Text


        ' Builds a one-row table with the chosen employee's name and id, which is the shape
        ' Tipo_mo_solvirel receives in tabla_empleado.
        Dim tabla_emple As New DataTable

        Dim columnNombre As New DataColumn("nombre", Type.GetType("System.String"))
        Dim columnIdNombre As New DataColumn("idnombre", Type.GetType("System.Int32"))

        tabla_emple.Columns.Add(columnNombre)
        tabla_emple.Columns.Add(columnIdNombre)

        Dim row = tabla_emple.NewRow()
        row(columnNombre) = nombre_empleado
        row(columnIdNombre) = id_empleado
        tabla_emple.Rows.Add(row)

        Tipo_mo_solvirel.tabla_empleado = tabla_emple
        Tipo_mo_solvirel.DateTimePicker9.Value = DateTimePicker1.Value
        Tipo_mo_solvirel.obra_generica = id_obra_generica
        Tipo_mo_solvirel.id_cliente_ = id_cliente
        ' ShowDialog blocks, so the order list below is reloaded only after the dialog closes and
        ' picks up what it changed.
        Tipo_mo_solvirel.ShowDialog()

        buscar_ot_empleados()

    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click


        Dim conexionBD As New Conexion
        Dim FechaSQL As String


        ' Without an order in ComboBox5, no row is updated.
        If ComboBox5.Text = "" Then


            MsgBox("No se ha indicado OT para modificar jefe equipo")
            Exit Sub

        End If


        ' ToShortDateString follows the current culture, and STR_TO_DATE here parses
        ' day/month/year. The culture's short date must use that order for the WHERE clause to
        ' match the intended day.
        FechaSQL = " STR_TO_DATE('" & DateTimePicker1.Value.ToShortDateString() & "', '%d/%m/%Y')"

        If Not conexionBD.isOpen() Then

            conexionBD.abrirConexion()

        End If

        ' Every production row of that day for the selected order gets the team leader chosen in
        ' ComboBox1. The current user is stamped as modifier.
        Dim mod_ As String = "UPDATE gstpr_prod_produccion SET id_jefeequipo = " & ComboBox1.SelectedValue & ", empleado_modifica=" & _auth_id & ", fecha_modifica= Now() WHERE fecha = " & FechaSQL & " AND id_not = " & ComboBox5.SelectedValue




        conexionBD.manipuladorDatos(mod_)

        conexionBD.cerrarConexion()

        MsgBox("Jefe equipo modificado")


        actualizar_not(ComboBox5.SelectedValue)

    End Sub
    Private Sub RadioButton13_CheckedChanged(sender As RadioButton, e As EventArgs) Handles RadioButton15.CheckedChanged, RadioButton14.CheckedChanged, RadioButton13.CheckedChanged


        Dim id_not As Integer = ComboBox5.SelectedValue
        Dim tipo_mo As String

        ' Nothing is computed while no order is selected, because a Nothing SelectedValue becomes
        ' 0.
        If Not id_not = 0 Then


            tipo_mo = sender.Text
            Dim consultas = New Consultas_Form_Produccion(Me.asunto, Me._auth_id, Me.id_cliente)
            ' The caption of the radio button that raised the event is passed as the labour type
            ' for the budgeted hours.
            TodosHoraspreciario = consultas.GetTotal_Horas_Preciario(id_not, tipo_mo)


            For Each row In TodosHoraspreciario.Rows

                ' Null budget amounts are shown as 0.00.
                TextBox87.Text = Format(Decimal.Parse(IIf(IsDBNull(row("m_od")), 0, row("m_od"))), "N")
                TextBox88.Text = Format(Decimal.Parse(IIf(IsDBNull(row("m_oi")), 0, row("m_oi"))), "N")

                ' Remaining equals budget minus the value already in TextBox92, and TextBox91 for
                ' m_oi. For example, 120.00 budgeted with 130.00 spent gives -10.00, which is
                ' painted red below.
                TextBox89.Text = Format(Decimal.Subtract(Decimal.Parse(TextBox87.Text), Decimal.Parse(TextBox92.Text)), "N")
                TextBox93.Text = Format(Decimal.Subtract(Decimal.Parse(TextBox88.Text), Decimal.Parse(TextBox91.Text)), "N")

                If Format(Decimal.Parse(TextBox89.Text), "") < 0 Then
                    TextBox89.ForeColor = Color.Red
                Else
                    TextBox89.ForeColor = Color.Blue
                End If
                If Format(Decimal.Parse(TextBox93.Text), "") < 0 Then
                    TextBox93.ForeColor = Color.Red
                Else
                    TextBox93.ForeColor = Color.Blue
                End If


            Next
        End If


    End Sub

    Private Sub Button88_Click(sender As Object, e As EventArgs) Handles Button88.Click

        Dim consultas = New Consultas_Form_Produccion(Me.asunto, Me._auth_id, Me.id_cliente)
        ' Column 3 is the column Button87 reads quantities from. Columns 5 and 7 serve Button39
        ' and Button41 the same way.
        consultas.Poner_a_Cero_Columna(DataGridView2, 3)

    End Sub

    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click

        Dim consultas = New Consultas_Form_Produccion(Me.asunto, Me._auth_id, Me.id_cliente)
        consultas.Poner_a_Cero_Columna(DataGridView2, 5)

    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click

        Dim consultas = New Consultas_Form_Produccion(Me.asunto, Me._auth_id, Me.id_cliente)
        consultas.Poner_a_Cero_Columna(DataGridView2, 7)

    End Sub
    Private Sub Button87_Click(sender As Object, e As EventArgs) Handles Button87.Click


        Dim conexionBD As New Conexion

        Dim selectedRadioButton = Panel1.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)


        ' Verificar si la conexión a la base de datos está abierta, de lo contrario, abrirla


        If Not conexionBD.isOpen() Then
            conexionBD.abrirConexion()
        End If

        Dim fechaSeleccionada As Date = DateTimePicker1.Value

        Dim id_not As Integer = ComboBox5.SelectedValue
        ' Recorrer las líneas de contrato seleccionadas y agregar una línea por cada cantidad
        For Each filaSeleccionada As DataGridViewRow In DataGridView2.Rows


            ' Cell 12 holds the contract line id and cell 3 the quantity to add. Rows with 0
            ' insert nothing.
            Dim Linea As Long = filaSeleccionada.Cells(12).Value
            Dim cantidad As Decimal = IIf(filaSeleccionada.Cells(3).Value = 0, 0, filaSeleccionada.Cells(3).Value)
            If cantidad <> 0 Then

                ' Ejecutar la consulta de inserción en la base de datos
                Dim consulta = "INSERT INTO gstpr_prod_ejecutado (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & asunto & ", " & Linea & ", " & cantidad.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fechaSeleccionada.ToShortDateString() & "', '%d/%m/%Y'), " & id_not & ")"

                ' The decimal comma is turned into a point so MySQL reads "2,5" as 2.5. The date
                ' is sent as text and parsed day/month/year.
                conexionBD.manipuladorDatos(consulta)


            End If
        Next

        conexionBD.cerrarConexion()

        ' The order is refreshed once, after all rows are written.
        actualizar_not(id_not)
        MsgBox("Se ha añadido una linea de contrato")
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click


        Dim conexionBD As New Conexion

        If Not conexionBD.isOpen() Then
            conexionBD.abrirConexion()
        End If


        Dim fechaSeleccionada As Date = DateTimePicker1.Value

        Dim id_not As Integer = ComboBox5.SelectedValue
        ' Recorrer las líneas de contrato seleccionadas y agregar una línea por cada cantidad
        For Each filaSeleccionada As DataGridViewRow In DataGridView2.Rows

            Dim Linea As Long = filaSeleccionada.Cells(12).Value
            Dim cantidad As Decimal = IIf(filaSeleccionada.Cells(5).Value = 0, 0, filaSeleccionada.Cells(5).Value)

            ' Cell 10 holds the id of the line's current forecast. A null becomes -1.
            Dim id_previsto_a_fin As Long = IIf(IsDBNull(filaSeleccionada.Cells(10).Value), -1, filaSeleccionada.Cells(10).Value)

            ' Every row's current forecast is soft-deleted, with date and user stamped, before any
            ' new quantity is inserted. A line left at 0 therefore ends with no active forecast.
            Dim elimi = "UPDATE gstpr_prod_previsto_a_fin SET fecha_eliminacion= Now(), empleado_eliminacion= " + _auth_id + " WHERE id_previsto_a_fin = " & id_previsto_a_fin
            conexionBD.manipuladorDatos(elimi)

            If cantidad <> 0 Then


                ' Ejecutar la consulta de inserción en la base de datos
                Dim consulta = "INSERT INTO gstpr_prod_previsto_a_fin (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & asunto & ", " & Linea & ", " & cantidad.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fechaSeleccionada.ToShortDateString() & "', '%d/%m/%Y'), " & id_not & ")"

                conexionBD.manipuladorDatos(consulta)

            End If
        Next

        conexionBD.cerrarConexion()
        actualizar_not(id_not)

        MsgBox("Se ha actualizado el previsto a fin")

    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click

        Dim conexionBD As New Conexion

        If Not conexionBD.isOpen() Then
            conexionBD.abrirConexion()
        End If


        ' Certification is refused when the selected order has no end date.
        Dim sql As String = "SELECT fecha_fin FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND id_not = " & ComboBox5.SelectedValue
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conexionBD.conexion)
        Dim reader As MySqlConnector.MySqlDataReader = conexionBD.consulta(sql)


        While reader.Read

            ' A null fecha_fin stops the action before any certificate is touched. If the order is
            ' not found, the loop does not run and certification goes ahead.
            If IsDBNull(reader("fecha_fin")) Then

                MsgBox("No se puede certificar, la OT no tiene fecha de fin")
                reader.Close()
                conexionBD.cerrarConexion()
                Exit Sub

            End If

        End While

        reader.Close()

        Dim fechaSeleccionada As Date = DateTimePicker1.Value

        Dim id_not As Integer = ComboBox5.SelectedValue
        ' Recorrer las líneas de contrato seleccionadas y agregar una línea por cada cantidad
        For Each filaSeleccionada As DataGridViewRow In DataGridView2.Rows

            Dim Linea As Long = filaSeleccionada.Cells(12).Value
            Dim cantidad As Decimal = IIf(filaSeleccionada.Cells(7).Value = 0, 0, filaSeleccionada.Cells(7).Value)

            ' Cell 11 holds the line's current certificate id, and a null becomes -1. The same
            ' soft-delete-then-insert pattern as the forecast follows.
            Dim id_certificado As Long = IIf(IsDBNull(filaSeleccionada.Cells(11).Value), -1, filaSeleccionada.Cells(11).Value)

            Dim elimi = "UPDATE gstpr_prod_certificado SET fecha_eliminacion= Now(), empleado_eliminacion= " + _auth_id + " WHERE id_certificado = " & id_certificado
            conexionBD.manipuladorDatos(elimi)

            If cantidad <> 0 Then


                ' Ejecutar la consulta de inserción en la base de datos
                Dim consulta = "INSERT INTO gstpr_prod_certificado (asunto, linea, cantidad, fecha, id_not)
        VALUES (" & asunto & ", " & Linea & ", " & cantidad.ToString.Replace(",", ".") & ", STR_TO_DATE('" & fechaSeleccionada.ToShortDateString() & "', '%d/%m/%Y'), " & id_not & ")"

                conexionBD.manipuladorDatos(consulta)

            End If
        Next

        conexionBD.cerrarConexion()

        actualizar_not(id_not)
        MsgBox("Se ha actualizado el certificado")

    End Sub


    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click

        ' The session and subject values are copied onto the default instance before ShowDialog,
        ' because that form's Load builds its queries from them.
        FormParteDiario._permisos = Me._permisos
        FormParteDiario._auth_id = Me._auth_id
        FormParteDiario.asunto = Me.asunto
        FormParteDiario.id_cliente = Me.id_cliente
        FormParteDiario.id_obra_generica = Me.id_obra_generica

        FormParteDiario.ShowDialog()

    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click

        Cybenor._permisos = Me._permisos
        Cybenor._auth_id = Me._auth_id
        Cybenor.asunto = Me.asunto
        Cybenor.id_cliente = Me.id_cliente
        Cybenor.id_obra_generica = Me.id_obra_generica

        Cybenor.ShowDialog()

    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click

        SplitContainer3.Visible = True
        SplitContainer3.BringToFront()
        SplitContainer3.Location = New Point(400, 700)

        Dim parte_diario = New Parte_Diario(Me.asunto, Me._auth_id, Me.id_cliente, Me.id_obra_generica)
        ' Each row from partes_a_conformar gets a panel in SplitContainer5.Panel1. The panel is
        ' placed by its row index and named responsable + "_" + codigo, for example "12_57".
        todosPartesHoras = parte_diario.partes_a_conformar()

        For Each parte In todosPartesHoras.Rows

            parte_diario.añadir_panel(parte("codigo"), todosPartesHoras.Rows.IndexOf(parte), parte("responsable") & "_" & parte("codigo"), SplitContainer5.Panel1)

        Next

    End Sub


    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click

        ' Undoes Button43. Clearing both panels removes the added report panels, so reopening does
        ' not stack a second set on top.
        SplitContainer5.Panel1.Controls.Clear()
        SplitContainer5.Panel2.Controls.Clear()

        TextBox96.ResetText()
        TextBox102.ResetText()
        TextBox103.ResetText()
        SplitContainer3.Visible = False

        DataGridView11.Rows.Clear()


    End Sub

End Class
