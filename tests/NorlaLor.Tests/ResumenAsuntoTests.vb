Imports NorlaLor

''' <summary>Resumen_Asunto (the matter summary), opened as Form_Produccion's status labels open it.</summary>
Public Class ResumenAsuntoTests
    Implements IDisposable

    Friend Const A As Integer = 913001
    Friend Const OT1 As Integer = 913001
    Friend Const OT2 As Integer = 913002

    Public Sub New()
        Preparar()
        Borrar()
        Sembrar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        Borrar()
    End Sub

    ''' <summary>One asunto with two employees, two subasuntos, a supervisor, a contract line and two OTs: OT1 open
    ''' (TC) with executed work, OT2 finished (TT, "Terminado") and certified.</summary>
    Friend Shared Sub Sembrar()
        Ejecutar("INSERT INTO asuntos (id_asunto, asunto) VALUES (@p0, 'Asunto Resumen Test')", A)
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo) VALUES (913001, 'Ana', 'Resumen', 'Ana Resumen'), (913002, 'Luis', 'Resumen', 'Luis Resumen')")
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta, f_baja) VALUES (913001, '2020-01-01', NULL), (913002, '2020-01-01', NULL)")
        Ejecutar("INSERT INTO subasuntos (id_subasunto, id_asunto, subasunto, nombre_subasunto) VALUES (913001, @p0, 'SA', 'Sub A'), (913002, @p0, 'SB', 'Sub B')", A)
        Ejecutar("INSERT INTO gstpr_prod_supervisores (id_supervisor, supervisor, cod_supervisor, id_cliente) VALUES (913001, 'Sup Uno', 'SUP1', 913001), (913002, 'Sup Dos', 'SUP2', 913001)")
        Ejecutar("INSERT INTO gstpr_prod_contrato_cliente (id_asunto, inicio_contrato, fin_contrato, obra_generica, titulo_informe) VALUES (@p0, '2026-01-01', '2026-12-31', 913001, 'Informe')", A)
        Ejecutar("INSERT INTO gstpr_prod_preciario (id_preciario, id_asunto, linea, descripcion, precio_unitario, cantidad, clas_linea, tiempo_estimado_dorranix, cuenta_equipos_dorranix) VALUES (913001, @p0, 'L1', 'Linea uno', 50, 100, 0, 1, 1)", A)
        Ejecutar("INSERT INTO gstpr_prod_not (id_not, id_asunto, n_ot, not_nueva, id_subasunto, id_supervisor, contrato, fecha, fecha_fin, certificacion, estado_norravex, estado_ot, descripcion, tag, tipo_actividad) VALUES " &
                 "(@p1, @p0, '913001', '913001-1', 913001, 913001, 'CTR-1', '2026-11-01', NULL, NULL, NULL, 'TC', 'Primera', 'T01-A', 1), " &
                 "(@p2, @p0, '913002', '913002-1', 913002, 913001, 'CTR-1', '2026-11-02', '2026-11-20', 'C1', 'Terminado', 'TT', 'Segunda', 'T02-B', 2)", A, OT1, OT2)
        Ejecutar("INSERT INTO gstpr_prod_ejecutado (asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p1, 913001, 2, '2026-11-10')", A, OT1)
        Ejecutar("INSERT INTO gstpr_prod_certificado (asunto, id_not, linea, cantidad, fecha) VALUES (@p0, @p1, 913001, 4, '2026-11-25')", A, OT2)
        Ejecutar("INSERT INTO gstpr_prod_produccion (id_produccion, fecha, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, grabar_cliente, id_jefeequipo, administracion, Nocturno, festiva) VALUES " &
                 "(913001, '2026-11-10', @p1, @p0, 913001, 913001, 1, 8, 8, 'S', 913002, 0, 0, 0), " &
                 "(913002, '2026-11-11', @p1, @p0, 913001, 913002, 1, 6, 6, 'S', 913002, 1, 0, 0), " &
                 "(913003, '2026-11-15', @p2, @p0, 913002, 913002, 2, 4, 4, 'S', 913001, 1, 0, 0)", A, OT1, OT2)
    End Sub

    Friend Shared Sub Borrar()
        Ejecutar("DELETE FROM gstpr_prod_produccion WHERE id_asunto = @p0 OR id_produccion BETWEEN 913000 AND 913999", A)
        Ejecutar("DELETE FROM gstpr_prod_ejecutado WHERE asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_certificado WHERE asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_not WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_preciario WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_contrato_cliente WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM gstpr_prod_supervisores WHERE id_supervisor BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM subasuntos WHERE id_asunto = @p0", A)
        Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM empleados WHERE cod_empleado BETWEEN 913000 AND 913999")
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", A)
    End Sub

    ''' <summary>Opens the summary as Form_Produccion.Abrir_Formulario_Resumen_Asuntos does, for the given status label.</summary>
    Friend Shared Function Abrir(Optional estado As String = "TC") As Resumen_Asunto
        Formularios.Form_Produccion.id_cliente = 913001
        Formularios.Form_Produccion.asunto = A
        Formularios.Form_Produccion.id_obra_generica = 913001
        Dim r = Formularios.Resumen_Asunto
        r.resumen_ = estado
        r.id_asunto_ = A
        r.asunto_ = "Asunto Resumen Test"
        r._auth_id = "913001"
        r.Show()
        Esperar(800)
        Return r
    End Function

    <Fact>
    Public Sub F1_abre_con_el_asunto_y_lista_las_OT_del_estado()
        Dim r = Abrir("TC")
        Assert.Equal("Asunto Resumen Test", r.Label1.Text)
        Assert.Equal("TC", r.Label2.Text)
        Dim empleados = CType(r.ComboBox1.DataSource, DataTable)
        Assert.Contains(empleados.Rows.Cast(Of DataRow), Function(f) f("codigo") = 913001)
        ' B1: the OT list of the status shows on open
        Assert.Equal(1, r.DataGridView1.Rows.Count)
        Assert.Equal("913001-1", r.DataGridView1.Rows(0).Cells("not_nueva").Value)
        Assert.Equal(100D, CDec(r.DataGridView1.Rows(0).Cells("ejecutado").Value))
        Assert.Empty(Mensajes)
    End Sub
End Class
