' Drives the Cybenor form through its own buttons against a live database, and checks both the
' controls it builds and the values it keeps. Each test opens a ProduccionDatos scope for its
' data, and Abrir inserts one pending report with a single line before showing the form. The tests
' then click buttons with PerformClick and assert on panels, table layouts and counters.
' BotonParte finds the report's button by the id that Abrir's insert produced, so it only works
' after Abrir. Every test starts with Preparar and ends with CerrarTodo.
Imports NorlaLor

''' <summary>Cybenor (approval of the foremen's daily reports), opened from Form_Produccion.Button48.</summary>
Public Class CybenorTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so Preparar runs once before each test.
    ''' </summary>
    Public Sub New()
        Preparar()
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test whether it passed or failed, so CerrarTodo also runs
    ''' after a failed assertion.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    ''' <summary>A pending report of the test's employee for user 5647 with one line, and Cybenor shown with Button48's fields.</summary>
    Private Shared Function Abrir(d As ProduccionDatos) As NorlaLor.Cybenor
        ' The id lookups below and in BotonParte filter only on responsable = d.Empleado, so they
        ' rely on this being that employee's only report.
        Ejecutar("INSERT INTO gstpr_prod_partes_horas (responsable, fecha, empleado_conforma, conformado) VALUES (@p0, CURDATE(), @p1, 0)", d.Empleado, ProduccionDatos.Usuario)
        Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
        ' @p1 (d.Id) fills cod_empleado, id_subasunto and id_not alike, so a single id gives the
        ' line its employee, its subasunto and its order.
        Ejecutar("INSERT INTO gstpr_prod_datos_partes_horas (id_prod_parte, cod_empleado, id_subasunto, id_not, id_tipo_hora, normales, dato_parte, conformado) VALUES (@p0, @p1, @p1, @p1, 1, 8, '8_1_0_0_0_0_0_0_0_-1_0_-1_0_-1', 0)", id, d.Id)
        Dim c = Formularios.Cybenor
        ' These fields are assigned before Show, so they are already set when the form's Load
        ' event fires on first showing.
        c._permisos = New ArrayList
        c._auth_id = CStr(ProduccionDatos.Usuario)
        c.asunto = d.Asunto
        c.id_cliente = 1
        c.id_obra_generica = d.Obra
        c.Show()
        Esperar(300)
        Return c
    End Function

    Private Shared Function BotonParte(c As NorlaLor.Cybenor, d As ProduccionDatos) As Button
        Dim id = CStr(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
        ' Each pending report is a container in SplitContainer14.Panel1 named with its
        ' id_prod_parte and holding one button. The first Single throws if no container or several
        ' containers have that name. The second throws unless the container holds exactly one
        ' button.
        Return c.SplitContainer14.Panel1.Controls.Cast(Of Control)().Single(Function(p) p.Name = id).Controls.OfType(Of Button)().Single()
    End Function

    <Fact>
    Public Sub Y1_lista_los_partes_pendientes_del_usuario()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            ' The report button's text ends with "_" followed by the full name of the employee.
            Assert.EndsWith("_Operario Prueba", BotonParte(c, d).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Y2_abre_un_parte_con_sus_empleados_y_subasuntos()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            BotonParte(c, d).PerformClick()
            Assert.Contains(c.TLP_nombres.Controls.OfType(Of Button)(), Function(b) b.Text = "Operario Prueba")
            ' The expected subasunto button text joins the asunto name, "-SUB", the id and
            ' "_montaje". For example, with NombreAsunto "A" and Id 7 it is "A-SUB7_montaje".
            Assert.Contains(c.TLP_subasuntos.Controls.OfType(Of Button)(), Function(b) b.Text = d.NombreAsunto & "-SUB" & d.Id & "_montaje")
        End Using
    End Sub

    <Fact>
    Public Sub Y2_1_un_parte_de_13_empleados_da_a_cada_uno_su_fila_de_observaciones()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
            Try
                ' Twelve extra employees, plus the line inserted by Abrir, make 13 lines on the
                ' same report.
                For k = 1 To 12
                    ' The codes run from d.Id*100+1 to d.Id*100+12. For d.Id = 7 that is 701 to
                    ' 712.
                    Ejecutar("INSERT INTO empleados (cod_empleado, apellidos, nombre, nombre_completo) VALUES (@p0, 'Prueba', 'Otro', 'Otro Prueba')", d.Id * 100 + k)
                    Ejecutar("INSERT INTO gstpr_prod_datos_partes_horas (id_prod_parte, cod_empleado, id_subasunto, id_not, id_tipo_hora, normales, conformado) VALUES (@p0, @p1, @p2, @p2, 1, 8, 0)", id, d.Id * 100 + k, d.Id)
                Next
                BotonParte(c, d).PerformClick()
                ' The last "_" segment of each observation control's name is used as its row key.
                ' 13 distinct keys means each of the 13 employees got its own row.
                Assert.Equal(13, c.TLP_observaciones.Controls.Cast(Of Control)().Select(Function(x) x.Name.Split("_"c).Last()).Distinct().Count())
            Finally
                ' This runs in Finally, so the extra employees are deleted even if the assertion
                ' fails. The BETWEEN range is the same one the loop used.
                Ejecutar("DELETE FROM empleados WHERE cod_empleado BETWEEN @p0 AND @p1", d.Id * 100 + 1, d.Id * 100 + 12)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Y5_anade_una_columna_de_subasunto_y_OT()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            c.Button13.PerformClick()
            Assert.True(c.Panel1.Visible)
            c.ComboBox4.SelectedValue = d.Subasunto
            c.ComboBox5.SelectedValue = d.Ot
            ' Button4 takes both combo choices and closes Panel1. The assertions expect d.Id as
            ' the OT button's text, and twice inside the subasunto button's name.
            c.Button4.PerformClick()
            Assert.False(c.Panel1.Visible)
            Assert.Equal(CStr(d.Id), c.btn_nuevo_not.Text)
            Assert.Contains("_" & d.Id & "_" & d.Id & "_TLP_subasuntos_BTT_", c.btn_nuevo_subasunto.Name)
        End Using
    End Sub

    <Fact>
    Public Sub Y5_1_la_columna_nueva_de_subasunto_recibe_sus_botones()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            BotonParte(c, d).PerformClick()
            c.Button13.PerformClick()
            ' Button13 puts both new buttons in the last column of TLP_subasuntos.
            Assert.Equal(c.TLP_subasuntos.ColumnCount - 1, c.TLP_subasuntos.GetColumn(c.btn_nuevo_subasunto))
            Assert.Equal(c.TLP_subasuntos.ColumnCount - 1, c.TLP_subasuntos.GetColumn(c.btn_nuevo_not))
            BotonParte(c, d).PerformClick()
            ' Clicking the report again rebuilds the layout, which is then expected to have 10
            ' columns.
            Assert.Equal(10, c.TLP_subasuntos.ColumnCount)
        End Using
    End Sub
    <Fact>
    Public Sub Y3_anade_un_empleado_al_parte()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            ' An earlier contract, ended 30 days ago, starts on the date of another employee's latest contract.
            Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta, f_baja) VALUES (@p0, '2019-01-01', DATE_SUB(CURDATE(), INTERVAL 30 DAY)), (@p1, '2019-01-01', NULL)", d.Empleado, d.Id * 100 + 1)
            BotonParte(c, d).PerformClick()
            Try
                ' The click is inside Try so the other employee's contract row is deleted even if
                ' Button12 throws.
                c.Button12.PerformClick()
            Finally
                Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado = @p0", d.Id * 100 + 1)
            End Try
            Assert.True(c.Panel3.Visible)
            ' The combo must list the test employee exactly once, despite the ended contract and
            ' the other employee's open contract.
            Assert.Equal(1, c.ComboBox8.Items.Cast(Of DataRowView)().Count(Function(r) CInt(r("codigo")) = d.Empleado))
            ProduccionTests.Elegir(c.ComboBox8, d.Empleado)
            c.Button11.PerformClick()
            Assert.False(c.Panel3.Visible)
            Assert.Equal("Prueba, Operario", c.btn_nuevo_empleado.Text)
            Assert.StartsWith(d.Empleado & "_Prueba, Operario_", c.btn_nuevo_empleado.Name)
            BotonParte(c, d).PerformClick()
            ' After the employee is added, reopening the report gives TLP_nombres 11 rows.
            Assert.Equal(11, c.TLP_nombres.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub Y4_elige_responsable_y_autorizante()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            ' Button9 and Button10 share the ComboBox8 and Button11 picker. The first choice is
            ' expected in TextBox3 and TextBox4 (code and "surname, name"), the second in
            ' TextBox5.
            c.Button9.PerformClick()
            ProduccionTests.Elegir(c.ComboBox8, d.Empleado)
            c.Button11.PerformClick()
            c.Button10.PerformClick()
            ProduccionTests.Elegir(c.ComboBox8, d.Empleado)
            c.Button11.PerformClick()
            Assert.Equal(CStr(d.Empleado), c.TextBox3.Text)
            Assert.Equal("Prueba, Operario", c.TextBox4.Text)
            Assert.Equal(CStr(d.Empleado), c.TextBox5.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Y6_marca_nocturnas_festivas_reten_e_incidencia()
        Using d As New ProduccionDatos
            Dim c = Abrir(d)
            c.Button14.PerformClick()
            c.Button22.PerformClick()
            c.Button18.PerformClick()
            c.Button19.PerformClick()
            ' Each of the four buttons sets its own counter to 1.
            Assert.Equal({1, 1, 1, 1}, {c.h_nocturnas, c.h_festivas, c.h_reten, c.h_incidencia})
            ' Button20 clears the night-hours counter back to 0.
            c.Button20.PerformClick()
            Assert.Equal(0, c.h_nocturnas)
        End Using
    End Sub
End Class
