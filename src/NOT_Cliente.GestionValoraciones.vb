' Handles the valoraciones attached to an asunto and OT. It creates a valoración with its first
' revision, records a new revision when one is edited, soft-deletes it, and adds, replaces or
' soft-deletes its lines. Each handler opens its own Conexion and builds SQL text from form
' controls. Handlers finish by reloading combos or by calling actualizar_valoracion, which refills
' the header fields, the DataGridView3 line grid and the two totals. Deletes never remove rows:
' they stamp fecha_eliminacion and id_empleado_elimina, and most reads filter on fecha_eliminacion
' IS NULL. Revisions are numbered from the highest live revision, and the grid lists lines from
' every revision of a valoración.
Imports MySqlConnector
Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim c As New Conexion()

        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' The transaction is kept in c.mytrans. Commit runs only after both inserts and both id
        ' lookups succeed, and any exception calls Rollback before the connection is closed.
        c.mytrans = c.conexion.BeginTransaction()

        Try

            Dim id_asunto As Integer = id_asunto_
            Dim id_not As Integer = ComboBox5_1.SelectedValue
            Dim id_supervisor As Integer = ComboBox3.SelectedValue
            Dim texto As String = "'" + MySqlHelper.EscapeString(TextBox17.Text) + "'"
            ' The date is a quoted yyyy-MM-dd literal with zero-padded month and day. It is reused
            ' for the valoración date, the revision date and, when the checkboxes are ticked, both
            ' acceptance dates.
            Dim fecha As String = "'" & DateTimePicker4.Value.Year & "-" & Format(DateTimePicker4.Value.Month, "00") & "-" & Format(DateTimePicker4.Value.Day, "00") + "'"
            Dim aceptada_supervisor As String = IIf(CheckBox2.Checked, fecha, "Null")
            Dim aceptada_cliente As String = IIf(CheckBox3.Checked, fecha, "Null")

            ' The next number is MAX(nombre) + 1 over all rows of the asunto, with no
            ' fecha_eliminacion filter; an asunto with no rows gives 1. Example: a stored maximum
            ' of 4 gives 5, which the insert writes as the quoted text '5'.
            Dim consulta_numero_valoracion As String = "SELECT MAX(nombre) as num_ot FROM gstpr_prod_valoraciones WHERE id_asunto = " & id_asunto
            Dim adaptador As New MySqlDataAdapter(consulta_numero_valoracion, c.conexion)
            Dim myreader As MySqlDataReader
            myreader = c.consulta(consulta_numero_valoracion)
            Dim numero_valoracion As Integer
            While myreader.Read
                If IsDBNull(myreader("num_ot")) = True Then
                    numero_valoracion = 1
                Else
                    numero_valoracion = Integer.Parse(myreader("num_ot")) + 1
                End If
            End While
            myreader.Close()

            Dim consulta As String = "INSERT INTO gstpr_prod_valoraciones (id_asunto, id_not, id_supervisor, fecha, texto, aceptada_supervisor, aceptada_cliente, nombre)
        VALUES (" & id_asunto & ", " & id_not & ", " & id_supervisor & ", " & fecha & ", " & texto & ", " & aceptada_supervisor & ", " & aceptada_cliente & ", '" & numero_valoracion & "')"

            c.manipuladorDatos(consulta)

            Dim id_valoracion As Integer = c.ultimo_id("gstpr_prod_valoraciones")

            ' A new valoración starts at revision 0. This is also the number Button14 produces
            ' when no live revision exists.
            Dim revision As Integer = 0
            consulta = "INSERT INTO gstpr_prod_revision_valoraciones (id_valoracion, revision, fecha, id_empleado_creacion, fecha_creacion, texto, id_supervisor)
        VALUES (" & id_valoracion & ", " & revision & ", " & fecha & ", " & _auth_id & ", Now(), " & texto & ", " & id_supervisor & ")"

            c.manipuladorDatos(consulta)

            Dim id_revision_valoracion As Integer = c.ultimo_id("gstpr_prod_revision_valoraciones")

            c.mytrans.Commit()
            c.cerrarConexion()
            ' Both combos are reloaded after the commit, so the new valoración and its revision 0
            ' are among the items before they are selected.
            cargar_valoracion(ComboBox9, tabla9)
            ComboBox9.SelectedValue = id_valoracion
            cargar_revision_valoracion(ComboBox18, tabla10)
            ComboBox18.SelectedValue = id_revision_valoracion

        Catch ex As Exception
            c.mytrans.Rollback()
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Edits the selected valoración. It overwrites the header row with the current supervisor,
    ''' date and text, then appends a revision row carrying the same values plus the reason from
    ''' TextBox25.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim c As New Conexion()

        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Dim motivo_revision As String = TextBox25.Text
        ' A reason is required before anything is written.
        If TextBox25.Text = "" Then
            MsgBox("Por favor indique el motivo de la revisión o modificación y vuelva a pulsar modificar")
            Exit Sub
        End If

        Try

            Dim id_valoracion As Integer = ComboBox9.SelectedValue
            Dim id_supervisor As Integer = ComboBox3.SelectedValue
            Dim texto As String = "'" + MySqlHelper.EscapeString(TextBox17.Text) + "'"
            Dim fecha As String = "'" & DateTimePicker4.Value.Year & "-" & Format(DateTimePicker4.Value.Month, "00") & "-" & Format(DateTimePicker4.Value.Day, "00") + "'"

            ' The next revision is the highest live revision + 1, or 0 when none remains; for
            ' example, live revisions 0 and 1 give 2. The update and insert that follow run
            ' without a transaction.
            Dim consulta As String = "SELECT MAX(revision) as revision FROM gstpr_prod_revision_valoraciones WHERE fecha_eliminacion IS NULL AND id_valoracion = " & id_valoracion
            Dim adaptador As New MySqlDataAdapter(consulta, c.conexion)
            Dim myreader As MySqlDataReader
            myreader = c.consulta(consulta)
            Dim revision As Integer
            While myreader.Read
                If IsDBNull(myreader("revision")) = True Then
                    revision = 0
                Else
                    revision = Integer.Parse(myreader("revision")) + 1
                End If
            End While
            myreader.Close()

            consulta = "UPDATE gstpr_prod_valoraciones SET id_supervisor = " & id_supervisor & ", fecha = " & fecha & ", texto = " & texto & " WHERE id_valoracion = " & id_valoracion

            c.manipuladorDatos(consulta)

            ' fecha_creacion is built from the client clock as a date without time, while Button13
            ' stores the server's Now() in the same column.
            Dim fecha_creacion As String = "'" & Now.Year & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00") + "'"

            consulta = "INSERT INTO gstpr_prod_revision_valoraciones (id_valoracion, revision, fecha, id_empleado_creacion, fecha_creacion, texto, id_supervisor, motivo_revision)
        VALUES (" & id_valoracion & ", " & revision & ", " & fecha & ", " & _auth_id & ", " & fecha_creacion & ", " & texto & ", " & id_supervisor & ", '" & MySqlHelper.EscapeString(motivo_revision) & "')"

            c.manipuladorDatos(consulta)

            MsgBox("Se ha modificado la valoracion, se ha creado la revision " & revision)

            cargar_revision_valoracion(ComboBox18, tabla10)
            ' ComboBox18 is reloaded and pointed at the id returned by ultimo_id. Button11 relies
            ' on this selection to know which revision its replacement lines belong to.
            ComboBox18.SelectedValue = CInt(c.ultimo_id("gstpr_prod_revision_valoraciones"))

            c.cerrarConexion()
            ' Clearing the reason means the next edit needs a new one.
            TextBox25.ResetText()

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Soft-deletes the selected valoración. Its revisions and lines are left as they are, and the
    ''' form is not refreshed here.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim c As New Conexion()

        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Try

            Dim id_valoracion As Integer = ComboBox9.SelectedValue

            ' The fecha_eliminacion IS NULL condition stops an already-deleted row from having its
            ' deletion time and employee overwritten.
            Dim consulta As String = "UPDATE gstpr_prod_valoraciones SET fecha_eliminacion = Now(), id_empleado_elimina = " & _auth_id & " WHERE fecha_eliminacion IS NULL AND id_valoracion = " & id_valoracion

            c.manipuladorDatos(consulta)

            c.cerrarConexion()

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Adds one line to the revision selected in ComboBox18. The line uses the preciario line from
    ''' ComboBox8, the typed quantity and hours, an optional text, and the caption of the checked
    ''' radio button in Panel3.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim c As New Conexion()

        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Try

            Dim id_not As Integer = ComboBox5_1.SelectedValue
            Dim id_revision_valoracion As Integer = IIf(ComboBox18.Text = "", "Null", ComboBox18.SelectedValue)
            Dim id_linea_preciario As Integer = ComboBox8.SelectedValue
            ' Dots are turned into commas before parsing, and commas back into dots for the SQL.
            ' With a culture whose decimal separator is a comma, "2.5" becomes "2,5", parses to
            ' 2.5 and is written as 2.5.
            Dim cantidad As Double = Double.Parse(TextBox19.Text.Replace(".", ","))
            Dim horas As Double = Double.Parse(TextBox20.Text.Replace(".", ","))
            ' Empty text is stored as Null, so the grid later shows the preciario description for
            ' this line.
            Dim texto As String = IIf(TextBox24.Text = "", "Null", "'" + MySqlHelper.EscapeString(TextBox24.Text) + "'")
            Dim clasificacion_trabajos As String = Panel3.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text

            Dim consulta = "INSERT INTO gstpr_lineas_valoracion (id_revision_valoracion, id_not, id_linea_preciario, cantidad, horas, texto, clasificacion_trabajos)
            VALUES (" & id_revision_valoracion & ", " & id_not & ", " & id_linea_preciario & ", " & cantidad.ToString.Replace(",", ".") & ", " & horas.ToString.Replace(",", ".") & ", " & texto & ", '" & clasificacion_trabajos & "')"

            c.manipuladorDatos(consulta)

            c.cerrarConexion()

            ' An empty ComboBox9 maps to -1, which makes actualizar_valoracion return without
            ' refreshing.
            Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)

            actualizar_valoracion(id_valoracion)

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces each selected grid line. First Button14.PerformClick records a new revision, which
    ''' also needs the TextBox25 reason. Then the old line is soft-deleted and a new one is
    ''' inserted, using the entry fields, under the revision now selected in ComboBox18.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Dim motivo_revision As String = TextBox25.Text
        If TextBox25.Text = "" Then
            MsgBox("Por favor indique el motivo de la revisión o modificación y vuelva a pulsar modificar")
            Exit Sub
        End If

        Try
            For Each fila As DataGridViewRow In DataGridView3.Rows
                If fila.Selected = True Then
                    Button14.PerformClick()
                    Dim id_not As Integer = ComboBox5_1.SelectedValue
                    Dim id_revision_valoracion As Integer = ComboBox18.SelectedValue
                    Dim id_linea_preciario As Integer = ComboBox8.SelectedValue
                    Dim cantidad As Double = Double.Parse(TextBox19.Text.Replace(".", ","))
                    Dim horas As Double = Double.Parse(TextBox20.Text.Replace(".", ","))
                    Dim texto As String = IIf(TextBox24.Text = "", "Null", "'" + MySqlHelper.EscapeString(TextBox24.Text) + "'")
                    Dim clasificacion_trabajos As String = Panel3.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text

                    ' Cell 0 is the hidden id_linea_valoracion column, as laid out by the query in
                    ' actualizar_valoracion.
                    Dim id_linea_valoracion As Long = fila.Cells(0).Value

                    Dim consulta As String = "UPDATE gstpr_lineas_valoracion SET fecha_eliminacion = Now(), id_empleado_elimina = " & _auth_id & " WHERE 
            fecha_eliminacion IS NULL AND id_linea_valoracion = " & id_linea_valoracion

                    c.manipuladorDatos(consulta)

                    consulta = "INSERT INTO gstpr_lineas_valoracion (id_revision_valoracion, id_not, id_linea_preciario, cantidad, horas, texto, clasificacion_trabajos)
            VALUES (" & id_revision_valoracion & ", " & id_not & ", " & id_linea_preciario & ", " & cantidad.ToString.Replace(",", ".") & ", " & horas.ToString.Replace(",", ".") & ", " & texto & ", '" & clasificacion_trabajos & "')"

                    c.manipuladorDatos(consulta)
                    c.cerrarConexion()

                End If
            Next

            TextBox25.ResetText()

            Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)

            actualizar_valoracion(id_valoracion)

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub


    ''' <summary>
    ''' Soft-deletes every selected grid line, then refreshes the grid and totals for the valoración
    ''' in ComboBox9.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Try
            For Each fila As DataGridViewRow In DataGridView3.Rows
                If fila.Selected = True Then

                    Dim id_linea_valoracion As Long = fila.Cells(0).Value

                    Dim consulta As String = "UPDATE gstpr_lineas_valoracion SET fecha_eliminacion = Now(), id_empleado_elimina = " & _auth_id & " 
WHERE fecha_eliminacion IS NULL AND id_linea_valoracion = " & id_linea_valoracion

                    c.manipuladorDatos(consulta)

                    c.cerrarConexion()

                End If
            Next

            Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)

            actualizar_valoracion(id_valoracion)

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the form for one valoración: header fields from its latest live revision, the line
    ''' grid, and the amount and hours totals. Callers pass -1 when no valoración is selected, and
    ''' the method then returns at once.
    ''' </summary>
    Sub actualizar_valoracion(id_valoracion As Integer)

        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Try

            If id_valoracion = -1 Then
                c.cerrarConexion()
                Exit Sub
            End If

            cargar_revision_valoracion(ComboBox18, tabla10)


            ' The LEFT JOIN keeps the valoración row even when no revision matches. The subquery
            ' picks the highest live revision number, so fecha and texto come from that revision.
            ' A deleted valoración returns no row, and the fields keep their previous values.
            Dim consulta_1 = "SELECT r.fecha, r.texto, v.aceptada_supervisor, v.aceptada_cliente FROM gstpr_prod_valoraciones AS v
        LEFT JOIN gstpr_prod_revision_valoraciones as r on r.id_valoracion=v.id_valoracion and r.revision=(SELECT MAX(revision) FROM gstpr_prod_revision_valoraciones 
        WHERE fecha_eliminacion IS NULL AND id_valoracion= " & id_valoracion & ") WHERE v.fecha_eliminacion IS NULL AND v.id_valoracion = " & id_valoracion

            Dim reader As MySqlDataReader

            reader = c.consulta(consulta_1)

            While reader.Read

                DateTimePicker4.Value = reader("fecha")

                If IsDBNull(reader("texto")) = True Then
                    TextBox17.Text = ""
                Else
                    TextBox17.Text = reader("texto")
                End If

                ' The acceptance columns hold dates; the checkboxes only show whether each one is
                ' set.
                If IsDBNull(reader("aceptada_supervisor")) = True Then
                    CheckBox2.Checked = False
                Else
                    CheckBox2.Checked = True
                End If

                If IsDBNull(reader("aceptada_cliente")) = True Then
                    CheckBox3.Checked = False
                Else
                    CheckBox3.Checked = True
                End If

            End While
            reader.Close()

            ' Lines are gathered from every revision of the valoración, not only the latest, and
            ' deleted lines are skipped. A line without its own text shows the preciario
            ' description. The column order fixes the cell indexes used by the totals: 3 is P_U, 4
            ' is cantidad and 5 is horas.
            Dim consulta_2 As String = "SELECT lv.id_linea_valoracion, p.linea, IF(lv.texto is null, p.descripcion, lv.texto) AS texto, p.precio_unitario AS P_U, lv.cantidad, lv.horas, lv.clasificacion_trabajos as Clasif, lv.id_linea_preciario
                    FROM gstpr_lineas_valoracion AS lv
                    LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=lv.id_linea_preciario
                    WHERE lv.fecha_eliminacion IS NULL AND lv.id_revision_valoracion IN (SELECT id_revision_valoracion FROM gstpr_prod_revision_valoraciones 
                    WHERE id_valoracion = " & id_valoracion & ")"

            Dim str1 As String = c.conectionString
            Dim sda1 As New MySqlDataAdapter
            Dim bsource As New BindingSource
            sda1 = New MySqlDataAdapter(consulta_2, str1)
            Dim builder1 As New MySqlCommandBuilder(sda1)
            Dim tabla As New DataTable
            tabla.Locale = System.Globalization.CultureInfo.InvariantCulture
            sda1.Fill(tabla)

            bsource.DataSource = tabla
            DataGridView3.DataSource = bsource

            c.cerrarConexion()

            DataGridView3.Columns("id_linea_valoracion").Visible = False
            DataGridView3.Columns("id_linea_preciario").Visible = False

            DataGridView3.Columns("linea").Width = 50
            DataGridView3.Columns("texto").Width = 345
            DataGridView3.Columns("P_U").Width = 70
            DataGridView3.Columns("cantidad").Width = 75
            DataGridView3.Columns("horas").Width = 75
            DataGridView3.Columns("Clasif").Width = 75

            DataGridView3.Columns("linea").ReadOnly = True
            DataGridView3.Columns("texto").ReadOnly = True
            DataGridView3.Columns("P_U").ReadOnly = True
            DataGridView3.Columns("cantidad").ReadOnly = True
            DataGridView3.Columns("horas").ReadOnly = True
            DataGridView3.Columns("Clasif").ReadOnly = True

            ' Turning off the new-row placeholder before summing means the loops below only visit
            ' real data rows.
            DataGridView3.AllowUserToAddRows = False

            Dim total1 As Decimal = 0

            For Each r As DataGridViewRow In DataGridView3.Rows
                ' Each row adds P_U × cantidad. The product is formatted with "N" and converted
                ' back, so it is rounded to the culture's default number of decimals. Rows with no
                ' preciario price add 0. Example: 12.50 × 3 adds 37.50.
                total1 += IIf(IsDBNull(r.Cells(3).Value) = True, 0, Format(Decimal.Parse(r.Cells(3).Value * r.Cells(4).Value), "N"))
            Next
            TextBox18.Text = Format(Decimal.Parse(total1), "N") & " €"

            Dim total2 As Decimal = 0

            For Each r As DataGridViewRow In DataGridView3.Rows
                ' Hours are summed the same way from cell 5, and the total is shown without a
                ' currency sign.
                total2 += IIf(IsDBNull(r.Cells(5).Value) = True, 0, Format(Decimal.Parse(r.Cells(5).Value), "N"))
            Next

            TextBox23.Text = total2

            c.cerrarConexion()

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Selects in ComboBox18 the newest live revision of the valoración in ComboBox9: the highest
    ''' revision number, with ties broken by the highest id.
    ''' </summary>
    Private Sub orden_revision_valoraciones()
        Dim c As New Conexion()
        If c.isOpen = False Then
            c.abrirConexion()
        End If

        Try

            Dim id_valoracion As Integer = IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)

            ' The outer MAX makes the query return exactly one row even when no live revision
            ' exists. In that case the subquery is NULL and the combo is set to -1.
            Dim consulta_1 As String = "SELECT max(revision) AS orden, (SELECT id_revision_valoracion FROM gstpr_prod_revision_valoraciones WHERE fecha_eliminacion IS NULL AND id_valoracion = " & id_valoracion & " ORDER BY revision DESC, id_revision_valoracion DESC LIMIT 1) AS id_revision_valoracion FROM gstpr_prod_revision_valoraciones WHERE fecha_eliminacion IS NULL AND id_valoracion = " & id_valoracion

            Dim reader As MySqlDataReader

            reader = c.consulta(consulta_1)

            While reader.Read
                If IsDBNull(reader("id_revision_valoracion")) = True Then
                    ComboBox18.SelectedValue = -1
                Else
                    ComboBox18.SelectedValue = reader("id_revision_valoracion")
                End If
            End While
            reader.Close()

            c.cerrarConexion()

        Catch ex As Exception
            c.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
    End Sub


End Class
