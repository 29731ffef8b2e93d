Imports NorlaLor

''' <summary>The foreman's daily report (FormParteDiario, opened from Form_Produccion.Button42) and its confirmation (A23).</summary>
Public Class ParteDiarioTests
    Implements IDisposable

    Public Sub New()
        Preparar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
    End Sub

    ''' <summary>The fields Form_Produccion.Button42 sets, then the default instance shown.</summary>
    Private Shared Function AbrirParte(d As ProduccionDatos) As NorlaLor.FormParteDiario
        Dim f = Formularios.FormParteDiario
        f._permisos = New ArrayList
        f._auth_id = CStr(ProduccionDatos.Usuario)
        f.asunto = d.Asunto
        f.id_cliente = 1
        f.id_obra_generica = d.Obra
        f.Show()
        Esperar(300)
        Return f
    End Function

    ''' <summary>Responsible = the test's employee, one row for him, a subasunto+OT block and 8 normal hours typed in it.</summary>
    Private Shared Sub RellenarParte(d As ProduccionDatos, f As NorlaLor.FormParteDiario)
        f.TextBox94.Text = d.Empleado
        f.ComboBox1.SelectedValue = d.Asunto
        f.ComboBox8.SelectedValue = d.Subasunto
        f.ComboBox9.SelectedValue = d.Ot
        f.Button90.PerformClick()
        f.Button79.PerformClick()
        f.DataGridView10.Rows.Add(d.Empleado, Nothing, Nothing, Nothing)
        f.DataGridView10.Rows(0).Cells(4).Value = "8"
        Invocar(f, "DataGridView10_CellEndEdit", f.DataGridView10, New DataGridViewCellEventArgs(4, 0))
    End Sub

    <Fact>
    Public Sub B1_abre_con_el_usuario_como_responsable()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            Assert.Equal(CStr(ProduccionDatos.Usuario), f.TextBox94.Text)
            Assert.Equal(4, f.DataGridView10.Columns.Count)
            Assert.Equal(d.Asunto, CInt(f.ComboBox1.SelectedValue))
        End Using
    End Sub

    <Fact>
    Public Sub B8_envia_el_parte_para_conformar()
        Using d As New ProduccionDatos
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            Assert.Equal(8.0, CDbl(f.DataGridView10.Rows(0).Cells(1).Value))
            f.Button77.PerformClick()
            Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
            Assert.Equal({"Se ha guardado el parte con número " & id}, Mensajes.ToArray())
            Dim t = Filas("SELECT cod_empleado, id_not, normales, dato_parte FROM gstpr_prod_datos_partes_horas WHERE id_prod_parte = @p0", id)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(d.Ot, CInt(t.Rows(0)("id_not")))
            Assert.Equal(8D, CDec(t.Rows(0)("normales")))
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gstpr_prod_partes_horas_asuntos WHERE id_prod_parte = @p0 AND id_asunto = @p1 AND conformado = 0", id, d.Asunto)))
        End Using
    End Sub

    <Fact>
    Public Sub B9_guarda_conformado_y_graba_las_horas_de_cada_linea()
        Using d As New ProduccionDatos
            d.AbrirProduccion()
            Dim f = AbrirParte(d)
            RellenarParte(d, f)
            f.Button78.PerformClick()
            Dim t = Filas("SELECT hr, id_not, fecha FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(d.Ot, CInt(t.Rows(0)("id_not")))
            Assert.Equal(8D, CDec(t.Rows(0)("hr")))
            Assert.Equal(1L, CLng(Valor("SELECT conformado FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado)))
        End Using
    End Sub

    <Fact>
    Public Sub A23_conforma_en_produccion_el_parte_de_un_encargado()
        Using d As New ProduccionDatos
            Ejecutar("INSERT INTO gstpr_prod_partes_horas (responsable, fecha, empleado_conforma, conformado) VALUES (@p0, CURDATE(), @p1, 0)", d.Empleado, ProduccionDatos.Usuario)
            Dim id = CInt(Valor("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0", d.Empleado))
            Ejecutar("INSERT INTO gstpr_prod_datos_partes_horas (id_prod_parte, cod_empleado, id_subasunto, id_not, id_tipo_hora, normales, dato_parte, conformado) VALUES (@p0, @p1, @p1, @p1, 1, 6, '6_1_0_0_0_0_0_0_0_-1_0_-1_0_-1', 0)", id, d.Id)
            Ejecutar("INSERT INTO gstpr_prod_partes_horas_asuntos (id_prod_parte, id_asunto, conformado) VALUES (@p0, @p1, 0)", id, d.Asunto)
            Dim fp = d.AbrirProduccion()
            Invocar(fp, "Button43_Click", fp.Button43, EventArgs.Empty)
            Dim boton = fp.SplitContainer5.Panel1.Controls.Cast(Of Control)().Single(Function(p) p.Name = CStr(id)).Controls.OfType(Of Button)().Single()
            boton.PerformClick()
            Assert.Equal(1, fp.DataGridView11.Rows.Count)
            fp.Button47.PerformClick()
            Dim t = Filas("SELECT hr, id_not FROM gstpr_prod_produccion WHERE id_empleado = @p0 AND fecha_elimina IS NULL", d.Empleado)
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(6D, CDec(t.Rows(0)("hr")))
            Assert.Equal(1L, CLng(Valor("SELECT conformado FROM gstpr_prod_partes_horas WHERE id_prod_parte = @p0", id)))
        End Using
    End Sub
End Class
