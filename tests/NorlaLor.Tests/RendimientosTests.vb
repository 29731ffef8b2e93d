' Drives the Rendimientos form through its buttons and grids, using the asunto seeded by
' ResumenAsuntoTests, and checks how hours and amounts group and break down per row. Each test
' opens Resumen_Asunto through that class's Abrir and reaches Rendimientos with its Button51, so
' this class shares both the seed and the opener. Rows are found by the code in cell 0 rather than
' by position, because no grid order is asserted.
Imports NorlaLor

''' <summary>Rendimientos (productivity of an asunto), opened from Resumen_Asunto's "Rendimientos" button.</summary>
Public Class RendimientosTests
    Implements IDisposable

    ''' <summary>
    ''' Borrar runs before Sembrar so that rows left by an interrupted run cannot clash with the
    ''' fixed ids the seed inserts. xUnit builds a new instance for every test, so each test starts
    ''' from the same seed.
    ''' </summary>
    Public Sub New()
        Preparar()
        ResumenAsuntoTests.Borrar()
        ResumenAsuntoTests.Sembrar()
    End Sub

    ''' <summary>
    ''' The forms are closed first, and then the seeded rows are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        ResumenAsuntoTests.Borrar()
    End Sub

    Private Shared Function Abrir() As Rendimientos
        Dim r = ResumenAsuntoTests.Abrir()
        r.Button51.PerformClick()
        Esperar()
        Return Formularios.Rendimientos
    End Function

    ''' <summary>
    ''' First throws when no row carries the code, so a missing employee fails the test at this
    ''' lookup.
    ''' </summary>
    Private Shared Function Fila(dgv As DataGridView, codigo As Integer) As DataGridViewRow
        Return dgv.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(x.Cells(0).Value) = codigo)
    End Function

    <Fact>
    Public Sub R1_agrupa_por_empleado_jefe_supervisor_y_subasunto()
        Dim rd = Abrir()
        rd.Button2.PerformClick()
        Assert.Equal({913001, 913002}, rd.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CInt(x.Cells(0).Value)).OrderBy(Function(x) x).ToArray())
        ' The grouping button in use is painted PaleGreen.
        Assert.Equal(Color.PaleGreen, rd.Button2.BackColor)
        ' In the seed, 913001 and 913002 are both employees and team leaders, so Button3 returns
        ' the same two codes as Button2.
        rd.Button3.PerformClick()
        Assert.Equal({913001, 913002}, rd.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CInt(x.Cells(0).Value)).OrderBy(Function(x) x).ToArray())
        rd.Button5.PerformClick()
        Assert.Equal(2, rd.DataGridView1.Rows.Count)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub R2_el_periodo_limita_las_horas()
        Dim rd = Abrir()
        rd.DateTimePicker1.Value = New Date(2026, 11, 11)
        rd.DateTimePicker2.Value = New Date(2026, 11, 30)
        ' Setting the pickers updates the private f_inicio and f_fin as yyyy-MM-dd text.
        Assert.Equal("2026-11-11", CampoPrivado(rd, "f_inicio"))
        Assert.Equal("2026-11-30", CampoPrivado(rd, "f_fin"))
        rd.Button6.PerformClick()
        rd.Button2.PerformClick()
        Invocar(rd, "DataGridView1_CellDoubleClick", rd.DataGridView1, New DataGridViewCellEventArgs(0, Fila(rd.DataGridView1, 913001).Index))
        ' With 11–30 November applied, Ana's only row (10 November) falls outside the period, so
        ' her hours read "0".
        Assert.Equal("0", rd.TextBox9.Text)
        ' A second press of Button6 brings back her 8 hours, so the period no longer limits the
        ' breakdown.
        rd.Button6.PerformClick()
        Invocar(rd, "DataGridView1_CellDoubleClick", rd.DataGridView1, New DataGridViewCellEventArgs(0, Fila(rd.DataGridView1, 913001).Index))
        Assert.Equal("8,00", rd.TextBox9.Text)
    End Sub

    <Fact>
    Public Sub R3_compara_con_otra_agrupacion()
        Dim rd = Abrir()
        rd.Button17.PerformClick()
        Assert.Equal({913001, 913002}, rd.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(x) CInt(x.Cells(0).Value)).OrderBy(Function(x) x).ToArray())
        rd.Button15.PerformClick()
        Assert.Equal("Ana Resumen", Fila(rd.DataGridView2, 913001).Cells(1).Value)
        Assert.Equal(Color.PaleGreen, rd.Button15.BackColor)
        ' Selecting Button15 returns Button17 to the default Control colour.
        Assert.Equal(Color.FromKnownColor(KnownColor.Control), rd.Button17.BackColor)
    End Sub

    <Fact>
    Public Sub R4_valora_las_horas_de_cada_grupo()
        Dim rd = Abrir()
        rd.Button2.PerformClick()
        rd.Button17.PerformClick()
        ' Certificado: OT2 is certified for 200 €, and only Luis (913002) worked on it.
        rd.Button26.PerformClick()
        ' OT2 certifies 4 units of the 50 € line, 4 × 50 = 200, and all of it goes to Luis because
        ' Ana has no hours on OT2.
        Assert.Equal(200D, CDec(Fila(rd.DataGridView1, 913002).Cells("importe").Value))
        Assert.Equal(0D, CDec(Fila(rd.DataGridView1, 913001).Cells("importe").Value))
        ' Ejecutado: OT1 has no certificate and counts its 100 € executed, split 8 h (Ana) / 6 h (Luis).
        rd.Button27.PerformClick()
        ' OT1's 100 € (2 units × 50) is split by hours: Ana gets 100 × 8 / 14 = 57.14 and Luis 100
        ' × 6 / 14 = 42.86. Adding OT2's certified 200 gives Luis 242.86.
        Assert.Equal(57.14D, CDec(Fila(rd.DataGridView1, 913001).Cells("importe").Value))
        Assert.Equal(242.86D, CDec(Fila(rd.DataGridView1, 913002).Cells("importe").Value))
        ' The grid is bound through a BindingSource to the form's own tb_resultado table.
        Assert.Same(rd.tb_resultado, CType(CType(rd.DataGridView1.DataSource, BindingSource).DataSource, DataTable))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub R5_desglose_de_la_fila_elegida()
        Dim rd = Abrir()
        rd.Button2.PerformClick()
        Invocar(rd, "DataGridView1_CellDoubleClick", rd.DataGridView1, New DataGridViewCellEventArgs(0, Fila(rd.DataGridView1, 913002).Index))
        Assert.Equal("Luis Resumen", rd.TextBox24.Text)
        Assert.Equal("2", rd.TextBox1.Text)
        ' Luis has two rows: 10,00 is 6 + 4 hours, and 6,00 is his type-1 row alone.
        Assert.Equal("10,00", rd.TextBox9.Text)
        Assert.Equal("6,00", rd.TextBox10.Text)
        ' DataGridView3 lists the OTs of the chosen row, and Luis worked on both.
        Assert.Equal({ResumenAsuntoTests.OT1, ResumenAsuntoTests.OT2}, rd.DataGridView3.Rows.Cast(Of DataGridViewRow).Select(Function(x) CInt(x.Cells("id_not").Value)).OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub R5_2_cuenta_los_dias_cuando_todas_las_filas_cumplen()
        Dim rd = Abrir()
        rd.Button2.PerformClick()
        ' Ana (913001) has a single row, a normal hour on a weekday: one normal day
        Invocar(rd, "DataGridView1_CellDoubleClick", rd.DataGridView1, New DataGridViewCellEventArgs(0, Fila(rd.DataGridView1, 913001).Index))
        Assert.Equal({"1", "1", "0"}, {rd.TextBox1.Text, rd.TextBox2.Text, rd.TextBox3.Text})
    End Sub

    <Fact>
    Public Sub R6_exporta_SELECCIONA_a_un_libro()
        Dim rd = Abrir()
        rd.Button5.PerformClick()
        rd.Button44.PerformClick()
        Assert.Empty(Mensajes)
        ' Button5 picks the grouping before Button44 exports. The table keeps its two rows, with
        ' "nombre" as the second column.
        Assert.Equal(2, rd.tb_resultado.Rows.Count)
        Assert.Equal("nombre", rd.tb_resultado.Columns(1).ColumnName)
    End Sub
End Class
