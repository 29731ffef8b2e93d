Imports NorlaLor

''' <summary>The shortcuts panel (Form_Accesos_Directos) that the login opens: asunto picker, module shortcuts, exit.</summary>
Public Class PanelTests
    Implements IDisposable

    Private ReadOnly empleado As Integer = LoginTests.Unico()
    Private ReadOnly asunto As Integer = empleado

    Public Sub New()
        Preparar()
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, @p1)", asunto, "Prueba panel " & asunto)
        Ejecutar("INSERT INTO gstpr_permisos_asunto (usuario, asunto, delegacion) VALUES (@p0, @p1, 0)", empleado, asunto)
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, id_cliente, obra_generica) VALUES (@p0, 77, @p0)", asunto)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        Ejecutar("DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0", asunto)
        Ejecutar("DELETE FROM gstpr_permisos_asunto WHERE usuario = @p0", empleado)
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", asunto)
        Ejecutar("DELETE FROM gstpr_acceso WHERE usuario = @p0", empleado)
    End Sub

    ''' <summary>The panel as the login opens it, with every module permitted.</summary>
    Private Function AbrirPanel(id_acceso As Integer) As Form_Accesos_Directos
        Dim panel As New Form_Accesos_Directos
        panel._auth_id = empleado
        panel._permisos = New ArrayList(Filas("SELECT slug FROM permissions WHERE slug LIKE 'acceso\_%'").Rows.Cast(Of DataRow)().Select(Function(r) r(0)).ToList())
        panel.id_acceso = id_acceso
        panel.Show()
        Esperar()
        Return panel
    End Function

    ''' <summary>Each shortcut (in the panel's order): the module's default instance and its asunto field.</summary>
    Private ReadOnly modulos As String(,) = {{"Form_Produccion", "asunto"}, {"Isometrico", "_asunto"},
        {"NorlalorWeldingBook", "id_asunto_"}, {"ControlMateriales", "id_asunto"}, {"HomologacionSoldador", "id_asunto_"},
        {"Check_List", "asunto"}, {"norlalor_evolution", "id_asunto_"}, {"OrdenFabricacionIsometrico", "asunto"}}

    <Fact>
    Public Sub P2_elegir_asunto_y_abrir_cada_modulo()
        Dim fallos As New List(Of String)
        For i = 0 To modulos.GetLength(0) - 1
            ' A fresh panel each time: a module whose window closes ends the whole session (Application.ExitThread).
            Dim panel = AbrirPanel(0)
            panel.ComboBox23.SelectedValue = asunto
            Assert.Equal("Prueba panel " & asunto, panel.ComboBox23.Text)
            Try
                Dim modulo = CType(CallByName(Formularios, modulos(i, 0), CallType.Get), Form)
                Dim mostrado = False
                AddHandler modulo.HandleCreated, Sub() mostrado = True
                Try
                    CType(panel.FlowLayoutPanel1.Controls(i), Button).PerformClick()
                Catch ex As Exception
                    ' What the module's own Load needs beyond the panel's fields belongs to that module's tests.
                End Try
                If Not mostrado OrElse CInt(CampoPrivado(modulo, modulos(i, 1))) <> asunto OrElse
                        CampoPrivado(modulo, "_permisos") IsNot panel._permisos Then fallos.Add(modulos(i, 0))
            Catch ex As Exception
                fallos.Add(modulos(i, 0) & ": " & If(ex.InnerException, ex).Message) ' the form cannot be made
            End Try
            CerrarTodo()
        Next
        Assert.Equal(New String() {}, fallos.ToArray())
    End Sub

    <Fact>
    Public Sub P3_cerrar_el_panel_cierra_la_sesion()
        Ejecutar("INSERT INTO gstpr_acceso (usuario, fecha_acceso) VALUES (@p0, Now())", empleado)
        Dim id = CInt(Valor("SELECT MAX(id_acceso) FROM gstpr_acceso WHERE usuario = @p0", empleado))
        Dim panel = AbrirPanel(id)
        panel.Close()
        Esperar()
        Assert.False(IsDBNull(Valor("SELECT fecha_salida FROM gstpr_acceso WHERE id_acceso = @p0", id)))
        Assert.Empty(Application.OpenForms.OfType(Of Form_Accesos_Directos)())
    End Sub

    <Fact>
    Public Sub P4_isometricos_abre_con_los_catalogos_que_trae_la_base()
        ' No diameters of the test's own: Isometrico's Load needs one of those db/intranet.sql ships.
        Dim panel = AbrirPanel(0)
        panel.ComboBox23.SelectedValue = asunto
        panel.Button2.PerformClick()
        Esperar()
        Assert.True(Formularios.Isometrico.Visible)
        Dim diametros = CType(Formularios.Isometrico.ComboBox2.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("nombre")))
        Assert.Contains("1/2""", diametros)
        Assert.Contains("12""", diametros)
    End Sub
End Class
