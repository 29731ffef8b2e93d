''' <summary>
''' Subcontractor delivery notes of maintenance (opened from Form_Produccion.Button25): position and subcontractor from the
''' Murano mirror, article aliases with their prices, note lines per OT (dates, hours, scaffold measures, client charge),
''' the filtered lines in DataGridView1 and their export (Exportar.imprimirFiltroResumenSubcontratas).
''' All the data goes through Consultas_Subcontratas_Mantenimiento.
''' </summary>
Public Class Subcontratas_Mantenimiento
    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto_ As Integer
    Public N_ot_ As Integer

    ''' <summary>
    ''' Builds a fresh query object on every call from asunto_, N_ot_ and _auth_id, so those fields
    ''' must be set before the form loads. Button1 and Button2 keep one instance in c for all their
    ''' steps.
    ''' </summary>
    Private Function consultas() As Consultas_Subcontratas_Mantenimiento
        Return New Consultas_Subcontratas_Mantenimiento(asunto_, N_ot_, _auth_id)
    End Function

    ''' <summary>
    ''' Binds a copy of the table, so each combo owns its own rows. The table needs "nombre" and
    ''' "codigo" columns. SelectedIndex -1 leaves nothing chosen, so posicion reads -1 and
    ''' subcontratista reads "x" until the user picks an item.
    ''' </summary>
    Private Shared Sub enlazar(cb As ComboBox, dt As DataTable)
        cb.DataSource = dt.Copy()
        cb.DisplayMember = "nombre"
        cb.ValueMember = "codigo"
        cb.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text gives 0 instead of an error, so a blank price field is saved as 0.
    ''' Parsing follows the current culture.
    ''' </summary>
    Private Shared Function numero(tb As TextBox) As Decimal
        Return If(IsNumeric(tb.Text), CDec(tb.Text), 0D)
    End Function

    Private ReadOnly Property posicion As Integer
        Get
            ' -1 means no position chosen. Button1, Button2 and filtrar all test for this value.
            Return If(ComboBox1.SelectedValue Is Nothing, -1, CInt(ComboBox1.SelectedValue))
        End Get
    End Property

    Private ReadOnly Property subcontratista As String
        Get
            ' "x" means no subcontractor chosen. It is also passed on as-is to GetSubcuntratista.
            Return If(ComboBox2.SelectedValue Is Nothing, "x", CStr(ComboBox2.SelectedValue))
        End Get
    End Property

    Private Sub Subcontratas_Mantenimiento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        enlazar(ComboBox1, consultas.Getposicion())
        Dim ot = consultas.GetDatosNot_nueva(N_ot_)
        TextBox3.Text = If(ot.Rows.Count > 0, ot.Rows(0)("nombre").ToString, "")
        ' With no row for N_ot_, CheckBox1 starts checked, and Button2 then saves lines with OT
        ' -1.
        CheckBox1.Checked = ot.Rows.Count = 0
        filtrar()
    End Sub

    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        Dim subc = consultas.GetSubcuntratista(posicion, "x")
        ' If the position has no subcontractors of its own, the combo falls back to the full list
        ' from GetSubcuntratista_bbdd.
        enlazar(ComboBox2, If(subc.Rows.Count > 0, subc, consultas.GetSubcuntratista_bbdd()))
        ' Orders depend on the subcontractor, so they are cleared until ComboBox2 is chosen again.
        ComboBox3.DataSource = Nothing
        consultas.limpiar_articulos()
        enlazar(ComboBox17, consultas.GetArticulos_bbdd(posicion))
    End Sub

    Private Sub ComboBox2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox2.SelectionChangeCommitted
        enlazar(ComboBox3, consultas.GetPedidos(posicion, subcontratista))
        enlazar(ComboBox16, consultas.GetAlias(posicion, subcontratista))
    End Sub

    ''' <summary>An alias chosen: its unit, prices, purchase article and client charge.</summary>
    Private Sub ComboBox16_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox16.SelectionChangeCommitted
        ' Text typed in the combo that matches no item leaves SelectedValue as Nothing, so nothing
        ' is filled in.
        If ComboBox16.SelectedValue Is Nothing Then Exit Sub
        ' If several rows come back, the fields keep the values of the last row.
        For Each r As DataRow In consultas.GetArticulos(CInt(ComboBox16.SelectedValue)).Rows
            ComboBox15.Text = r("ud").ToString
            TextBox38.Text = r("precio").ToString
            TextBox35.Text = r("descuento").ToString
            TextBox36.Text = r("precio_adicional").ToString
            TextBox5.Text = r("min_facturable").ToString
            If Not IsDBNull(r("articulo_compras")) Then ComboBox17.SelectedValue = r("articulo_compras")
            RadioButton4.Checked = r("cargo_cliente").ToString = "1"
            RadioButton3.Checked = Not RadioButton4.Checked
        Next
    End Sub

    ''' <summary>Guardar artículo: a new alias (typed in ComboBox16) or the chosen one updated.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ComboBox16.Text = "" OrElse posicion = -1 OrElse subcontratista = "x" Then
            MsgBox("Seleccione posición, subcontratista y alias")
            Exit Sub
        End If
        ' An alias counts as existing only when the box text still equals the selected item's
        ' text. Example: select "Andamio", then retype it as "Andamio 2", and it becomes an INSERT
        ' with id -1.
        Dim existente As Boolean = ComboBox16.SelectedValue IsNot Nothing AndAlso ComboBox16.Text = ComboBox16.GetItemText(ComboBox16.SelectedItem)
        Dim accion As String = If(existente, "UPDATE", "INSERT")
        ' With no purchase article chosen, an update sends "x" and an insert sends "#".
        Dim articulo As String = If(ComboBox17.SelectedValue Is Nothing, If(existente, "x", "#"), CStr(ComboBox17.SelectedValue))
        Dim alias_art As String = ComboBox16.Text
        Dim c = consultas()
        c.GetAliasArticulos(accion, If(existente, CInt(ComboBox16.SelectedValue), -1), alias_art, subcontratista, asunto_, posicion,
                            ComboBox15.Text, numero(TextBox38), numero(TextBox35), numero(TextBox36), numero(TextBox5), articulo,
                            If(RadioButton4.Checked, "1", "0"), If(existente, "", "#"))
        c.limpiar_articulos()
        ' Both combos are rebound so the new or changed alias shows up. This also clears the
        ' current selection.
        enlazar(ComboBox16, c.GetAlias(posicion, subcontratista))
        enlazar(ComboBox17, c.GetArticulos_bbdd(posicion))
    End Sub

    ''' <summary>Añadir línea: the note (created on its first line) and one line with the chosen alias.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox1.Text = "" OrElse ComboBox16.SelectedValue Is Nothing OrElse posicion = -1 OrElse subcontratista = "x" Then
            MsgBox("Seleccione posición, subcontratista, albarán y artículo")
            Exit Sub
        End If
        Dim c = consultas()
        Dim id_albaran As Integer = c.GetexisteAlbaran(TextBox1.Text, subcontratista, posicion)
        ' The order is taken from the list if one is chosen, otherwise from the text the user
        ' typed.
        Dim pedido As String = If(ComboBox3.SelectedValue Is Nothing, ComboBox3.Text, CStr(ComboBox3.SelectedValue))
        c.GetAliasDatosAlbaran("INSERT", id_albaran, TextBox1.Text, subcontratista, DateTimePicker1.Value.ToString("yyyy-MM-dd"), posicion, pedido,
                               If(CheckBox1.Checked, -1, N_ot_), CInt(ComboBox16.SelectedValue),
                               DateTimePicker2.Value.ToString("yyyy-MM-dd"), DateTimePicker3.Value.ToString("yyyy-MM-dd"), TextBox6.Text, TextBox7.Text,
                               If(CheckBox3.Checked, 1, 0), If(TextBox13.Text = "", "x", TextBox13.Text), numero(TextBox8), numero(TextBox9),
                               numero(TextBox10), numero(TextBox11), If(CheckBox2.Checked, 1, 0), -1, numero(TextBox12), New ArrayList)
        ' The note id is looked up again here because the note may have been created by the line
        ' insert just above.
        If TextBox2.Text <> "" Then
            c.GetAccionesAlbaran("UPDATE", c.GetexisteAlbaran(TextBox1.Text, subcontratista, posicion), "#", "#", -1, "#", TextBox2.Text)
        End If
        filtrar()
    End Sub

    Private Sub filtrar()
        Dim con_ot As Boolean = Not RadioButton2.Checked
        ' Each filter flag is 1 only when its checkbox is ticked and, for position and
        ' subcontractor, a real value is chosen. The OT flag is 1 only when RadioButton2 is
        ' checked.
        DataGridView1.DataSource = consultas.GetFiltroLineaAlbaran(If(CheckBox4.Checked AndAlso posicion <> -1, 1, 0), If(CheckBox5.Checked AndAlso subcontratista <> "x", 1, 0),
            0, 0, 0, If(CheckBox6.Checked, 1, 0), 0, 0, 0, 0, 0, 0, posicion, subcontratista, "", "", 0, If(con_ot, 0, 1), N_ot_, 0, "", "").Copy()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        filtrar()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The export is built from asunto_ and _auth_id alone. The grid's current rows are not
        ' passed to it.
        Dim exporta As New Exportar(asunto_, _auth_id, 0)
        exporta.imprimirFiltroResumenSubcontratas()
    End Sub

    ''' <summary>Cerrar andamio: the selected line closed today at the current time.</summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The grid's data must contain an "id_articulo_albaran" column. The close date is sent as
        ' yyyy-MM-dd and the time as HH:mm.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        consultas.GetCerrarAndamio("UPDATE", 1, DataGridView1.CurrentRow.Cells("id_articulo_albaran").Value.ToString, Now.ToString("yyyy-MM-dd"), Now.ToString("HH:mm"))
        filtrar()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
End Class
