' Handles the production form's combo-box searches and asunto/subasunto selection, and records the
' time a work order's permit was signed. Pressing Ctrl+B in several combo boxes splits the typed
' text on spaces and keeps only the rows of an in-memory DataTable whose nombre contains every
' word, then rebinds the combo to that result. ComboBox20 also refilters on every keystroke
' through Consultas_Form_Produccion. Choosing an asunto radio button looks up its id into the
' shared asunto field and reloads the order and contract-line tables that other combos bind to.
' The subasunto handler acts only once asunto is non-zero. hora_firma_permisos inserts or updates
' the permit row for an order, date and asunto, then calls comprobar_hora_firma_permisos, which
' reads that row back and sets GroupBox13's colours and time controls.
Imports MySqlConnector
Imports DataGridViewAutoFilter
Imports System.Runtime.InteropServices
Imports Renci.SshNet
Imports System.Data.DataTableExtensions
Imports System.Security.Permissions


Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox1_KeyDown(sender As Object,
  e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        ' Equality on KeyData matches only exactly Ctrl+B; Ctrl+Shift+B or B alone fall through
        ' and leave the list unchanged.
        If e.KeyData = (Keys.B Or Keys.Control) Then

            ' Worked example: "juan perez" gives two words and the filter "nombre like '%juan%'
            ' and nombre like '%perez%'". With a double space, the empty middle word adds "nombre
            ' like '%%'", which matches any non-null nombre. Single quotes are doubled so a name
            ' like O'Neil stays inside the expression literal.
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todosEmpleados)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Same employee search as ComboBox1, but without detaching any selection handler while
    ''' rebinding.
    ''' </summary>
    Private Sub ComboBox6_KeyDown(sender As Object,
  e As System.Windows.Forms.KeyEventArgs) Handles ComboBox6.KeyDown
        If e.KeyData = (Keys.B Or Keys.Control) Then

            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todosEmpleados)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
    End Sub

    Private Sub ComboBox5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox5.KeyDown
        RemoveHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
        If e.KeyData = (Keys.B Or Keys.Control) Then
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todosnot)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
        AddHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
    End Sub

    Private Sub ComboBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown
        If e.KeyData = (Keys.B Or Keys.Control) Then
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todosnotNueva)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
    End Sub
    Private Sub ComboBox19_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox19.KeyDown
        If e.KeyData = (Keys.B Or Keys.Control) Then
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todostipoHoraNorravex)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If

    End Sub

    Private Sub ComboBox20_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox20.KeyDown
        If e.KeyData = (Keys.B Or Keys.Control) Then
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todostipoImproductivos)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
    End Sub

    ''' <summary>
    ''' Refilters on every text change and opens the drop-down. A new Consultas_Form_Produccion is
    ''' built from the current asunto, _auth_id and id_cliente each time, so the filter follows
    ''' those fields' values at that moment.
    ''' </summary>
    Private Sub ComboBox20_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox20.TextChanged

        If TypeOf sender Is ComboBox Then
            Dim combo As ComboBox = DirectCast(sender, ComboBox)
            combo.DroppedDown = True

            Dim txt As String = combo.Text
            Dim consultas As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            ' Assigning DataSource replaces the typed text, so it is put back and the caret moved
            ' to its end so typing can continue. The handler is detached meanwhile, as both raise
            ' TextChanged again and would recurse without end.
            RemoveHandler ComboBox20.TextChanged, AddressOf ComboBox20_TextChanged
            combo.DataSource = consultas.GetFiltrocombobox_(todostipoImproductivos, txt)
            combo.Text = txt
            combo.Select(combo.Text.Length, 0)
            AddHandler ComboBox20.TextChanged, AddressOf ComboBox20_TextChanged
        End If
    End Sub


    Private Sub ComboBox12_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox12.KeyDown
        RemoveHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged
        If e.KeyData = (Keys.B Or Keys.Control) Then
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todoslineaContrato)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
        AddHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged
    End Sub

    Private Sub ComboBox2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyData = (Keys.B Or Keys.Control) Then
            Dim numStrings As Integer = sender.Text.ToString().Split(" ").Count()
            Dim Filter As String = ""
            For i = 0 To numStrings - 1
                Dim miString As String = sender.Text.ToString().Split(" ")(i).Replace("'", "''")
                If i = 0 Then
                    Filter = "nombre like '%" & miString & "%'"
                Else
                    Filter = Filter & " and nombre like '%" & miString & "%'"
                End If
            Next i
            sender.DataSource = seleccionarDentroTabla(Filter, todossupervisores)
            sender.DisplayMember = ("nombre")
            sender.ValueMember = ("codigo")
        End If
    End Sub

    ''' <summary>
    ''' Clone copies only the schema, so the result has the same columns and no rows. Select
    ''' evaluates selectFilter as a DataColumn expression, and ImportRow copies each matching row
    ''' with its values. An empty filter string selects every row.
    ''' </summary>
    Private Function seleccionarDentroTabla(selectFilter As String, sourceDataTable As DataTable) As DataTable
        Dim destDatatable As DataTable
        destDatatable = sourceDataTable.Clone
        For Each sourceRow In sourceDataTable.Select(selectFilter)
            destDatatable.ImportRow(sourceRow)
        Next
        Return destDatatable
    End Function

    ''' <summary>
    ''' Handler for the asunto radio buttons in Panel1. It fires for both the button being unchecked
    ''' and the one being checked, and only the checked one does work. Any subasunto choice in
    ''' Panel2 is cleared first, because it belonged to the previous asunto.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged_Asunto(sender As Object, e As System.EventArgs)
        Dim conexion2 As New Conexion
        If sender.checked = True Then
            Dim CB As Control
            For Each CB In Panel2.Controls
                If TypeOf CB Is RadioButton Then
                    DirectCast(CB, RadioButton).Checked = False
                End If
            Next

            Dim rb As RadioButton
            ' The name comes from whichever Panel1 button is checked rather than from sender. If
            ' none is checked, texto_asunto stays Nothing and the query searches for an empty
            ' name.
            rb = Panel1.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            Dim texto_asunto As String
            If Not IsNothing(rb) Then
                texto_asunto = rb.Text
            End If


            If Not conexion2.isOpen Then conexion2.abrirConexion()

            Dim sql3 As String = "SELECT id_asunto FROM asuntos WHERE asunto= '" & MySqlHelper.EscapeString(If(texto_asunto, "")) & "'"
            Dim adapter3 = New MySqlDataAdapter(sql3, conexion2.conexion)

            Dim reader3 As MySqlDataReader = conexion2.consulta(sql3)

            ' If no row matches, asunto keeps its previous value. If several rows share the name,
            ' the last one read wins.
            While reader3.Read
                asunto = reader3("id_asunto")
            End While
            reader3.Close()
            conexion2.cerrarConexion()

            ' Runs only after asunto holds the newly resolved id.
            añadir_subasuntos_por_obra()
            ' Both selection handlers stay detached while ComboBox5, ComboBox4 and ComboBox12 are
            ' rebound below, so binding does not trigger selection logic against tables that are
            ' only partly reloaded.
            RemoveHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged

            RemoveHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged
            Dim consultas As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
            todosnot = consultas.GetNot()
            todosnotNueva = consultas.GetNot_nueva()

            ' The picker date is formatted as yyyy-MM-dd before it is passed to the price-date and
            ' contract-line queries.
            Dim fecha As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
            ' The first order's code sets the price date and the contract lines (ComboBox5 still
            ' holds the previous asunto's orders); an asunto with no orders uses -1 (no order).
            Dim id_not = If(todosnot.Rows.Count > 0, todosnot.Rows(0)("codigo"), -1)
            Dim fecha_valor As String = fecha_valor_preciario(id_not, fecha)
            todoslineaContrato = consultas.GetLineasContrato(id_not, fecha, fecha_valor)

            ComboBox5.DataSource = todosnot
            ComboBox5.DisplayMember = ("nombre")
            ComboBox5.ValueMember = ("codigo")
            ' Binding selects the first row and shows its nombre; ResetText clears that text so no
            ' order appears chosen until the user picks one.
            ComboBox5.ResetText()

            ComboBox4.DataSource = todosnotNueva
            ComboBox4.DisplayMember = ("nombre")
            ComboBox4.ValueMember = ("codigo")
            ComboBox4.ResetText()

            ComboBox12.DataSource = todoslineaContrato
            ComboBox12.DisplayMember = "nombre"
            ComboBox12.ValueMember = "codigo"
            ComboBox12.ResetText()

            AddHandler ComboBox12.SelectedIndexChanged, AddressOf ComboBox12_SelectedIndexChanged
            AddHandler ComboBox5.SelectedIndexChanged, AddressOf ComboBox5_SelectedIndexChanged


        End If

        ' Closing again here covers the path where the sender was being unchecked and no query
        ' ran.
        conexion2.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Handler for the subasunto radio buttons in Panel2. subasunto is reset to 0 first, so a
    ''' selection that matches no row leaves 0 instead of the previous subasunto.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged_Subasunto(sender As Object, e As System.EventArgs)

        Dim conexion2 As New Conexion
        If asunto <> 0 Then
            subasunto = 0
            Dim rb3 As RadioButton
            rb3 = Panel2.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            Dim subasunto_sel As String = ""
            Dim nombre_subasunto_sel As String = ""
            If Not IsNothing(rb3) Then
                Dim subasunto_subasunto As String = rb3.Text
                Dim subasunto_nombre_subasunto As String() = subasunto_subasunto.Split(".")
                ' The button text is expected as code_name and must contain an underscore. For
                ' example, "03_Pintura" gives subasunto_sel "03" and nombre_subasunto_sel
                ' "Pintura".
                subasunto_sel = subasunto_subasunto.Split("_")(0)
                nombre_subasunto_sel = subasunto_subasunto.Split("_")(1)

            End If

            If Not conexion2.isOpen Then conexion2.abrirConexion()

            ' The lookup is scoped to the current asunto, so the same code and name under another
            ' asunto does not match.
            Dim sql3 As String = "SELECT id_subasunto FROM subasuntos WHERE subasunto= '" & MySqlHelper.EscapeString(subasunto_sel) & "' AND nombre_subasunto= '" & MySqlHelper.EscapeString(nombre_subasunto_sel) & "' AND id_asunto= " & asunto
            Dim adapter3 = New MySqlDataAdapter(sql3, conexion2.conexion)

            Dim reader3 As MySqlDataReader = conexion2.consulta(sql3)

            While reader3.Read
                subasunto = reader3("id_subasunto")
                ' subasunto_inicial is set to the same id whenever a row is found, and is left
                ' unchanged when none is.
                subasunto_inicial = subasunto
            End While

            reader3.Close()
            conexion2.cerrarConexion()

            ' nombre_subasunto receives the part before the underscore, and is set even when no
            ' row was found or no button was checked (then "").
            nombre_subasunto = subasunto_sel

        End If
    End Sub


    ''' <summary>
    ''' Chooses the signing time: DateTimePicker5's time if it is checked. Otherwise it uses
    ''' GroupBox13's radios: none checked or "Antes 08:00" gives 07:59:00, "Antes 09:00" gives
    ''' 08:59:00, and any other button gives 10:00:00. The return value is es_permiso, 1 only when
    ''' the user confirmed an insert or an update during this call.
    ''' </summary>
    Private Function hora_firma_permisos(firma_not As Integer, fecha As String)
        Dim conexion1 As New Conexion
        Dim conexion2 As New Conexion
        Dim reader As MySqlDataReader
        Dim hora As String
        Dim id_hora_firma_permiso As Integer
        Dim es_permiso As Integer = 0

        If DateTimePicker5.Checked Then
            hora = DateTimePicker5.Value.ToString("HH:mm:ss")

        Else
            Dim rb As RadioButton
            rb = GroupBox13.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            If rb Is Nothing Then
                hora = "07:59:00"
            ElseIf rb.Text = "Antes 08:00" Then
                hora = "07:59:00"
            ElseIf rb.Text Like "Antes 09:00" Then
                hora = "08:59:00"
            Else
                hora = "10:00:00"
            End If
        End If
        ' conexion1 keeps its reader open while rows are read, and a MySqlConnector connection
        ' cannot run another command with a reader open, so the writes below go through conexion2.
        If Not conexion1.isOpen Then conexion1.abrirConexion()

        Dim sql3 As String = "SELECT id_hora_firma_permiso FROM gstpr_prod_hora_firma_permisos WHERE fecha= '" & MySqlHelper.EscapeString(If(fecha, "")) & "' AND id_not= " & firma_not & " AND id_asunto= " & asunto
        Dim adapter3 = New MySqlDataAdapter(sql3, conexion1.conexion)
        reader = conexion1.consulta(sql3)

        If Not reader.HasRows Then
            If Not conexion2.isOpen Then conexion2.abrirConexion()

            ' With no existing row, a row is always inserted with the chosen hora. Answering Yes
            ' stores no_registrar '1' and returns 1; answering No stores '0' and returns 0.
            If MsgBox("La OT no tiene hora de firma de permiso para la fecha introducida, desea introducir la hora de firma según su selección",
                                      MsgBoxStyle.YesNo) = vbYes Then

                es_permiso = 1
                'sabemos que la firma esta a nombre del que ha creado la linea de trabajo
                Dim sql2 As String = "INSERT INTO gstpr_prod_hora_firma_permisos (fecha, hora, id_not, id_asunto, empleado_creacion, f_creacion, no_registrar) VALUES ('" & MySqlHelper.EscapeString(If(fecha, "")) & "', '" & hora & "', " & firma_not & ", " & asunto & ", " & _auth_id & ", Now(), '1')"
                conexion2.manipuladorDatos(sql2)

            Else
                Dim sql2 As String = "INSERT INTO gstpr_prod_hora_firma_permisos (fecha, hora, id_not, id_asunto, empleado_creacion, f_creacion, no_registrar) VALUES ('" & MySqlHelper.EscapeString(If(fecha, "")) & "', '" & hora & "', " & firma_not & ", " & asunto & ", " & _auth_id & ", Now(), '0')"
                es_permiso = 0
                conexion2.manipuladorDatos(sql2)
            End If
            reader.Close()

            conexion2.cerrarConexion()
            conexion1.cerrarConexion()
        Else
            If Not conexion2.isOpen Then conexion2.abrirConexion()
            ' Existing rows are changed only when CheckBox12 is checked and the user confirms.
            ' Unchecking CheckBox12 after the first row means that later rows for the same key are
            ' not prompted.
            Do While reader.Read
                id_hora_firma_permiso = reader("id_hora_firma_permiso")

                If CheckBox12.Checked = True Then

                    If MsgBox("Quiere modificar la hora de firma del permiso correspondiente a la OT y día seleccionados.",
                          MsgBoxStyle.YesNo) = vbYes Then
                        es_permiso = 1
                        Dim sql4 As String = "UPDATE gstpr_prod_hora_firma_permisos SET hora= '" & hora & "',  empleado_modifica = " & _auth_id & ", f_modifica= Now(), no_registrar = '1' WHERE id_hora_firma_permiso= " & id_hora_firma_permiso
                        conexion2.manipuladorDatos(sql4)
                    End If
                    CheckBox12.Checked = False

                End If
            Loop

            reader.Close()

            conexion2.cerrarConexion()
            conexion1.cerrarConexion()
        End If


        ' These colours are provisional: comprobar_hora_firma_permisos below recolours GroupBox13
        ' from the stored no_registrar.
        If es_permiso = 0 Then

            GroupBox13.BackColor = Color.Red
            GroupBox13.ForeColor = SystemColors.Window
        Else

            GroupBox13.BackColor = SystemColors.ActiveBorder
            GroupBox13.ForeColor = SystemColors.ControlText
        End If

        ' The re-read result is discarded. The function returns its own es_permiso, which is 0 for
        ' an existing row left unmodified even if that row stores no_registrar '1'.
        comprobar_hora_firma_permisos(firma_not, fecha)

        Return es_permiso

    End Function

    ''' <summary>
    ''' Reads the stored permit row for the order, date and asunto and reflects it in the UI. The
    ''' flag is the no_registrar of the last matching row, or 0 when none exists. A flag of 0 turns
    ''' GroupBox13 red; otherwise it gets neutral colours and DateTimePicker5 shows the stored time.
    ''' Both branches uncheck the picker and select RadioButton12, so the next call to
    ''' hora_firma_permisos uses the radio choice unless the user checks the picker again.
    ''' </summary>
    Private Function comprobar_hora_firma_permisos(firma_not As Integer, fecha As String)
        Dim conexion3 As New Conexion
        Dim reader3 As MySqlDataReader
        Dim hora_es_permiso As String
        Dim es_permiso As Integer = 0
        If Not conexion3.isOpen Then conexion3.abrirConexion()
        Dim sql3 As String = "SELECT id_hora_firma_permiso, hora, no_registrar FROM gstpr_prod_hora_firma_permisos WHERE fecha= '" & MySqlHelper.EscapeString(If(fecha, "")) & "' AND id_not= " & firma_not & " AND id_asunto= " & asunto
        Dim adapter3 = New MySqlDataAdapter(sql3, conexion3.conexion)
        reader3 = conexion3.consulta(sql3)
        If reader3.HasRows Then

            Do While reader3.Read
                ' no_registrar is stored as '0' or '1' and is converted to Integer on assignment.
                es_permiso = reader3("no_registrar")
                hora_es_permiso = reader3("hora").ToString
            Loop
        Else
            es_permiso = 0
        End If

        reader3.Close()
        conexion3.cerrarConexion()

        If es_permiso = 0 Then
            GroupBox13.BackColor = Color.Red
            GroupBox13.ForeColor = SystemColors.Window
            DateTimePicker5.Checked = False
            RadioButton12.Checked = True
            RadioButton11.Checked = False
            RadioButton8.Checked = False

        Else
            GroupBox13.BackColor = SystemColors.ActiveBorder
            GroupBox13.ForeColor = SystemColors.ControlText
            ' fecha and the stored time are joined with a space and converted to a Date by Visual
            ' Basic's implicit string conversion, so fecha must be in a format that conversion
            ' accepts.
            DateTimePicker5.Value = fecha & " " & hora_es_permiso
            DateTimePicker5.Checked = False
            RadioButton12.Checked = True
            RadioButton11.Checked = False
            RadioButton8.Checked = False
        End If
        Return es_permiso
    End Function

End Class
