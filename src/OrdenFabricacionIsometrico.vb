''' <summary>
''' Fabrication orders of the isometric area (gstpr_iso_* / gstpr_prod_list_*): orders of the asunto and their joints,
''' the cutting plan (despiece), and a joint's stored against selected fabrication data, compared and saved in
''' CompararDatosUnion, shown in SplitContainer9.Panel2. Opened as the default instance.
''' </summary>
Public Class OrdenFabricacionIsometrico

    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto As Integer
    Public id_cliente As Integer
    Public _obra_generica As Integer
    Public id_acceso As Integer

    ''' <summary>Stored and selected fabrication data of the chosen joint, handed to CompararDatosUnion.</summary>
    Public todosDatosFabricacionPorUnion As New DataTable
    Public todosDatosSeleccionadosPorUnion As New DataTable
    Private compara As CompararDatosUnion

    Private Function consultas() As Consultas_OrdenFabricacion
        Return New Consultas_OrdenFabricacion(asunto, _auth_id, id_cliente, _obra_generica)
    End Function

    Private Sub enlazar(cb As ComboBox, dt As Object, nombre As String, codigo As String, Optional ninguno As Boolean = False)
        cb.DisplayMember = nombre
        cb.ValueMember = codigo
        cb.DataSource = dt
        If ninguno Then cb.SelectedIndex = -1
    End Sub

    Private Function valor(cb As ComboBox) As Integer
        Return IIf(cb.SelectedIndex >= 0 AndAlso cb.SelectedValue IsNot Nothing, cb.SelectedValue, -1)
    End Function

    Private Sub OrdenFabricacionIsometrico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Dim c = consultas()
        enlazar(ComboBox1, c.GetOrdenFabricacion().Copy(), "nombre", "codigo")
        enlazar(ComboBox2, c.GetTodosIsometricos().Copy(), "cod_isometrico", "id_isometrico", True)
        enlazar(ComboBox11, c.GetMateriales(asunto).Copy(), "nombre", "codigo", True)
        enlazar(ComboBox9, c.GetWPS().Copy(), "nombre", "codigo", True)
        enlazar(ComboBox10, c.GetColadasMaporte().Copy(), "nombre", "codigo", True)
        cargar_empleados()
        llenar_despiece()
        obtener_todosUnion()
    End Sub

    ''' <summary>Fitters and welders with a contract on the fabrication date.</summary>
    Private Sub cargar_empleados() Handles DateTimePicker1.ValueChanged
        Dim fecha As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim c = consultas()
        Dim tuberos = c.GetTuberos(fecha).Copy()
        Dim soldadores = c.GetSoldadores(fecha).Copy()
        enlazar(ComboBox3, tuberos, "nombre", "codigo", True)
        enlazar(ComboBox4, tuberos.Copy(), "nombre", "codigo", True)
        enlazar(ComboBox5, soldadores, "nombre", "codigo", True)
        enlazar(ComboBox6, soldadores.Copy(), "nombre", "codigo", True)
    End Sub

    ''' <summary>Cutting plan of the asunto (of the chosen material list, if any); its pieces feed the material pickers.</summary>
    Public Sub llenar_despiece()
        Dim despiece = consultas().GetDespiece(asunto, valor(ComboBox11)).Copy()
        DataGridView2.DataSource = despiece
        Dim piezas As New DataView(despiece, "id_despiece IS NOT NULL", "", DataViewRowState.CurrentRows)
        enlazar(ComboBox7, piezas, "cod_despiece", "id_despiece", True)
        enlazar(ComboBox8, piezas.ToTable().DefaultView, "cod_despiece", "id_despiece", True)
    End Sub

    Private Sub ComboBox11_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox11.SelectionChangeCommitted
        llenar_despiece()
    End Sub

    ''' <summary>Production rows of the joints of the chosen isometric (none without one, or when it has no joints).</summary>
    Public Sub obtener_todosUnion()
        Dim c = consultas(), uniones = c.GetUnion(0, valor(ComboBox2)).Copy()
        DataGridView1.DataSource = If(c.todosUnion_id.Rows.Count = 0, uniones.Clone(), uniones)
    End Sub

    Private Sub ComboBox2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox2.SelectionChangeCommitted
        obtener_todosUnion()
    End Sub

    ''' <summary>The chosen order's joints and materials.</summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If valor(ComboBox1) = -1 Then Exit Sub
        DataGridView3.DataSource = consultas().GetDatosOrdenFabricacion(valor(ComboBox1)).Copy()
    End Sub

    ''' <summary>"Crear Orden": a new order of the asunto for the fabrication date, then selected.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim c = consultas()
        Dim id_orden As Integer = c.Crear_OrdenFabricacion(CInt(_auth_id), 0, -1, DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        enlazar(ComboBox1, c.GetOrdenFabricacion().Copy(), "nombre", "codigo")
        ComboBox1.SelectedValue = id_orden
    End Sub

    ''' <summary>A chosen piece is reserved for this user until the joint's data are saved.</summary>
    Private Sub material_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox7.SelectionChangeCommitted, ComboBox8.SelectionChangeCommitted
        If sender Is ComboBox7 Then
            consultas().Reserva_material_antes_asignar(valor(ComboBox7), -1)
        Else
            consultas().Reserva_material_antes_asignar(-1, valor(ComboBox8))
        End If
        llenar_despiece_sin_perder()
    End Sub

    Private Sub llenar_despiece_sin_perder()
        Dim m7 = valor(ComboBox7), m8 = valor(ComboBox8)
        DataGridView2.DataSource = consultas().GetDespiece(asunto, valor(ComboBox11)).Copy()
        If m7 <> -1 Then ComboBox7.SelectedValue = m7
        If m8 <> -1 Then ComboBox8.SelectedValue = m8
    End Sub

    ''' <summary>Stored fabrication data of the joint selected in the joints grid, and the same joint with the selected values.</summary>
    Public Sub obtener_datos_fabricacion_por_union()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim id_union As Integer = DataGridView1.CurrentRow.Cells("id_union").Value
        Dim c = consultas()
        todosDatosFabricacionPorUnion = c.GetDatosFabricacionPorUnion(id_union).Copy()
        todosDatosSeleccionadosPorUnion = c.GetDatosSeleccionadosPorUnion(id_union, valor(ComboBox3), valor(ComboBox4), valor(ComboBox5), valor(ComboBox6),
            valor(ComboBox7), valor(ComboBox8), valor(ComboBox9), valor(ComboBox10), valor(ComboBox1)).Copy()
    End Sub

    ''' <summary>Hands the joint's data and state to the open CompararDatosUnion.</summary>
    Public Sub pasar_datos_fabricacion_por_union()
        If compara Is Nothing OrElse compara.IsDisposed Then Exit Sub
        compara.todosDatosFabricacionPorUnion = todosDatosFabricacionPorUnion
        compara.todosDatosSeleccionadosPorUnion = todosDatosSeleccionadosPorUnion
        compara.estado = If(todosDatosFabricacionPorUnion.Rows.Count = 0, "", todosDatosFabricacionPorUnion.Rows(0)("estado").ToString())
    End Sub

    ''' <summary>"Comparar" (or double-click on a joint): CompararDatosUnion for the joint, inside SplitContainer9.Panel2.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click, DataGridView1.CellDoubleClick
        If DataGridView1.CurrentRow Is Nothing Then
            MsgBox("Seleccione una unión")
            Exit Sub
        End If
        If compara IsNot Nothing AndAlso Not compara.IsDisposed Then compara.Close()
        compara = New CompararDatosUnion With {._auth_id = _auth_id, ._permisos = _permisos, .asunto = asunto, .id_cliente = id_cliente,
            ._obra_generica = _obra_generica, .TopLevel = False, .FormBorderStyle = FormBorderStyle.None}
        obtener_datos_fabricacion_por_union()
        pasar_datos_fabricacion_por_union()
        SplitContainer9.Panel2.Controls.Add(compara)
        SplitContainer9.Panel2Collapsed = False
        SplitContainer9.SplitterDistance = Math.Max(SplitContainer9.Panel1MinSize, SplitContainer9.Width - 640)
        compara.Show()
    End Sub

End Class
