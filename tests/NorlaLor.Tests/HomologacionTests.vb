' Drives the welder qualification form against the database through its controls and a few private
' handlers invoked by name. The constructor adds an asunto named with a random `marca`. Each row a
' test adds is either named with that prefix or uses an employee code in the ten-code block
' starting at `base`, which lets `Dispose` find and delete them. `Soldador` and `Wps` seed rows,
' `Abrir` sets the form's context before showing it, and `Rejilla`, `Fila` and `Codigos` read the
' welder grid. Later steps depend on earlier ones: `ProcesoListo` must create a process before
' `Convocar` can add welders, and welders must be convoked before a result can be recorded.
Imports NorlaLor

''' <summary>
''' Welder qualification (HomologacionSoldador), opened as the shortcuts panel opens it: its default instance with the
''' fields of HomologacionSoldador.vb:56-65 set. Each test makes its own welders, procedures and processes.
''' </summary>
Public Class HomologacionTests
    Implements IDisposable

    ''' <summary>
    ''' "HS" plus six hex digits of a fresh GUID, so each test instance has its own prefix. Every
    ''' `LIKE marca%` delete in `Dispose` relies on all named rows starting with it.
    ''' </summary>
    Private ReadOnly marca As String = "HS" & Guid.NewGuid().ToString("N").Substring(0, 6)
    ''' <summary>
    ''' A multiple of 10 from 880000 to 969990, so `base`..`base+9` is a free block of ten codes.
    ''' For example, `Next` returning 42 gives 880420, and `Soldador(3)` then makes employee 880423.
    ''' </summary>
    Private ReadOnly base As Integer = 880000 + New Random().Next(0, 9000) * 10
    Private ReadOnly idAsunto As Integer

    Public Sub New()
        Preparar()
        Ejecutar("INSERT INTO asuntos (asunto) VALUES (@p0)", marca)
        ' The insert gives no id back, so it is read back by the unique `marca` name. `Dispose`
        ' removes this row last.
        idAsunto = CInt(Valor("SELECT id_asunto FROM asuntos WHERE asunto = @p0", marca))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CerrarTodo()
        ' The delete order goes from referencing rows to referenced ones. Homologations go first,
        ' since they point at employees and WPS, then processes, WPS, PQR, labs and delegations,
        ' then contracts before employees, and the asunto last.
        Ejecutar("DELETE FROM gstpr_calidad_homol_homologacionesSoldadores WHERE cod_empleado BETWEEN @p0 AND @p0 + 9", base)
        Ejecutar("DELETE FROM gstpr_calidad_homol_procesos WHERE nombre_proceso LIKE @p0", marca & "%")
        Ejecutar("DELETE FROM gstpr_calidad_wps WHERE procedimiento LIKE @p0", marca & "%")
        Ejecutar("DELETE FROM gstpr_calidad_homol_pqr WHERE pqr LIKE @p0", marca & "%")
        Ejecutar("DELETE FROM gstpr_calidad_laboratorios WHERE laboratorio LIKE @p0", marca & "%")
        Ejecutar("DELETE FROM delegaciones WHERE delegacion LIKE @p0", marca & "%")
        Ejecutar("DELETE FROM historico_contratos WHERE cod_empleado BETWEEN @p0 AND @p0 + 9", base)
        Ejecutar("DELETE FROM empleados WHERE cod_empleado BETWEEN @p0 AND @p0 + 9", base)
        Ejecutar("DELETE FROM asuntos WHERE id_asunto = @p0", idAsunto)
    End Sub

    ''' <summary>A welder with a contract from 2020; baja ends it (Nothing = still active).</summary>
    Private Function Soldador(n As Integer, Optional baja As String = Nothing) As Integer
        ' Welder code and DNI are derived from `cod` as "ZZ"+cod and "DNI"+cod, and both surname
        ' fields are `marca`-n. HS3 and HS7 assert these exact formats.
        Dim cod = base + n
        Ejecutar("INSERT INTO empleados (cod_empleado, nombre, apellidos, nombre_completo, dni, cod_soldador) VALUES (@p0, 'Juan', @p1, @p1, @p2, @p3)",
                 cod, marca & "-" & n, "DNI" & cod, "ZZ" & cod)
        ' `If(baja, DBNull)` writes NULL when no end date is given, so the contract stays open and
        ' the welder counts as active. Any date ends it.
        Ejecutar("INSERT INTO historico_contratos (cod_empleado, f_alta, f_baja) VALUES (@p0, '2020-01-01', @p1)", cod, If(baja, CObj(DBNull.Value)))
        Return cod
    End Function

    ''' <summary>
    ''' The material id goes into both P-number group columns, and the thickness range defaults to
    ''' 2–20. HS4's compatibility check depends on these ranges.
    ''' </summary>
    Private Function Wps(sufijo As String, material As Integer, Optional espesor1 As Decimal = 2, Optional espesor2 As Decimal = 20) As Integer
        Ejecutar("INSERT INTO gstpr_calidad_wps (procedimiento, n_P_y_grupo, n_P_y_grupo_2, varilla, electrodo, tipounion, disenounion, espesor1, espesor2, e_todos) VALUES (@p0, @p1, @p1, 'SI', 'NO', 1, 1, @p2, @p3, 0)",
                 marca & sufijo, material, espesor1, espesor2)
        ' `MAX` picks the newest row with this procedure name in case an earlier one exists.
        Return CInt(Valor("SELECT MAX(id_wps) FROM gstpr_calidad_wps WHERE procedimiento = @p0", marca & sufijo))
    End Function

    Private Function Abrir() As HomologacionSoldador
        ' Uses the form's default instance, the one the shortcuts panel opens, so its context
        ' fields must be set before `Show` triggers the load.
        Dim f = Formularios.HomologacionSoldador
        f._auth_id = "4711"
        f._permisos = New ArrayList
        f.asunto_ = marca
        f.id_asunto_ = idAsunto
        f.id_acceso = 0
        f.cliente_ = "Cliente"
        f.id_cliente_ = 1
        f.contrato_ = "C-1"
        f.N_ot_ = 0
        f.id_ObraGenerica = 1
        f.Show()
        ' Leaves a second for the form's initial loading before tests read its lists.
        Esperar(1000)
        Return f
    End Function

    Private Shared Function Rejilla(panel As Control) As DataGridView
        ' Takes the last grid in the panel. When the form puts another grid there, such as the one
        ' HS8 checks, the most recently added grid is the one read.
        Return panel.Controls.OfType(Of DataGridView)().Last()
    End Function

    Private Shared Function Fila(dgv As DataGridView, codigo As Integer) As DataGridViewRow
        ' Skips rows with no code, such as the empty new-row placeholder. `First` throws if the
        ' code is missing, which fails the calling test.
        Return dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("codigo").Value IsNot Nothing AndAlso CInt(r.Cells("codigo").Value) = codigo)
    End Function

    Private Shared Function Codigos(dgv As DataGridView) As Integer()
        Return dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("codigo").Value IsNot Nothing).Select(Function(r) CInt(r.Cells("codigo").Value)).ToArray()
    End Function

    <Fact>
    Public Sub HS1_abrir_carga_las_listas()
        Dim w = Wps("-W1", 1)
        Ejecutar("INSERT INTO gstpr_calidad_homol_pqr (pqr) VALUES (@p0)", marca & "-PQR")
        Dim f = Abrir()
        ' ComboBox4 is bound to a `DataTable` of WPS keyed by "codigo", and ComboBox2 to PQRs by
        ' "nombre". Both must contain the rows added just before opening.
        Assert.Contains(w, CType(f.ComboBox4.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("codigo"))))
        Assert.Contains(marca & "-PQR", CType(f.ComboBox2.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("nombre").ToString))
        Assert.Equal(Color.PaleGreen, f.btpqrinf_5.BackColor)
    End Sub

    <Fact>
    Public Sub HS2_soldadores_de_alta_y_todos()
        Dim activo = Soldador(1)
        Dim baja = Soldador(2, "2021-01-01")
        Dim f = Abrir()
        ' By default the grid lists only welders with an open contract, so the one whose contract
        ' ended is left out.
        Dim alta = Codigos(Rejilla(f.SplitContainer8.Panel1))
        Assert.Contains(activo, alta)
        Assert.DoesNotContain(baja, alta)
        ' Button39 switches the grid to all welders, including those whose contract has ended.
        f.Button39.PerformClick()
        Esperar()
        Dim todos = Codigos(Rejilla(f.SplitContainer8.Panel1))
        Assert.Contains(activo, todos)
        Assert.Contains(baja, todos)
        Assert.Equal("Ver todos", f.Button39.Text)
    End Sub

    <Fact>
    Public Sub HS3_doble_clic_muestra_el_soldador_y_sus_homologaciones()
        Dim cod = Soldador(3)
        Dim w = Wps("-W3", 1)
        ' A favourable homologation (`resultado` 1) for welder and WPS, renewing 100 days from
        ' today.
        Ejecutar("INSERT INTO gstpr_calidad_homol_homologacionesSoldadores (cod_empleado, id_wps, nombre, resultado, fecha_renovacion) VALUES (@p0, @p1, 'x', 1, DATE_ADD(CURDATE(), INTERVAL 100 DAY))", cod, w)
        Dim f = Abrir()
        Dim dgv = Rejilla(f.SplitContainer8.Panel1)
        ' Calls the grid's double-click handler directly, with a left-button, two-click event on
        ' column 0 of the welder's row.
        Invocar(f, "Consulta_Homologaciones_Soldador", dgv, New DataGridViewCellMouseEventArgs(0, Fila(dgv, cod).Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
        Esperar()
        Assert.Equal("ZZ" & cod, f.TextBox1.Text)
        Assert.Equal("DNI" & cod, f.TextBox3.Text)
        Assert.Equal(cod.ToString, f.TextBox5.Text)
        ' The homologations panel holds exactly one `TableLayoutPanel`. The first control of its
        ' first strip carries the WPS procedure name.
        Dim tiras = f.SplitContainer6.Panel1.Controls.OfType(Of TableLayoutPanel)().Single()
        Assert.Equal(marca & "-W3", tiras.Controls(0).Controls(0).Text)
    End Sub

    <Fact>
    Public Sub HS4_parametros_de_la_wps_y_compatibles()
        ' A test material row named `marca`, whose id is used as the WPS material.
        Ejecutar("INSERT INTO gstpr_calidad_homol_probetas (material, probeta_material) VALUES (@p0, 'P-1')", marca)
        Dim probeta = CInt(Valor("SELECT MAX(id_probetas) FROM gstpr_calidad_homol_probetas WHERE material = @p0", marca))
        ' -A spans 2–20, -B 3–10 and -C 1–10, all of the same material. Only -B is expected as
        ' compatible with -A: 3–10 lies inside 2–20, while -C starts at 1, below 2.
        Dim w1 = Wps("-A", probeta)
        Dim w2 = Wps("-B", probeta, 3, 10)
        Wps("-C", probeta, 1, 10)
        Dim f = Abrir()
        ' Clearing the selection first makes the next `SelectedValue` a real change, so the
        ' selection handler runs even if `w1` was already shown.
        f.ComboBox4.SelectedIndex = -1
        f.ComboBox4.SelectedValue = w1
        Esperar()
        ' Deleted as soon as the form has read it, because `Dispose` does not clean this table.
        Ejecutar("DELETE FROM gstpr_calidad_homol_probetas WHERE id_probetas = @p0", probeta)
        Assert.Equal(marca, f.btmaterial1.Text)
        Assert.Equal("SI", f.btgtaw.Text)
        ' `Replace` strips a ",00" decimal part in case the thickness is shown with two decimals,
        ' leaving "2".
        Assert.Equal("2", f.TextBox27.Text.Replace(",00", ""))
        Dim compatibles = f.SplitContainer6.Panel2.Controls.OfType(Of TableLayoutPanel)().Single().Controls.Cast(Of Control).Select(Function(b) b.Text).ToArray()
        Assert.Equal({marca & "-B"}, compatibles)
        ' Clicking a compatible WPS's button selects that WPS in ComboBox4.
        CType(f.SplitContainer6.Panel2.Controls.OfType(Of TableLayoutPanel)().Single().Controls(0), Button).PerformClick()
        Esperar()
        Assert.Equal(w2, CInt(f.ComboBox4.SelectedValue))
    End Sub

    <Fact>
    Public Sub HS5_cambiar_los_parametros_de_busqueda()
        Dim w = Wps("-P", 1)
        Dim f = Abrir()
        f.ComboBox4.SelectedIndex = -1
        f.ComboBox4.SelectedValue = w
        Esperar()
        ' btgtaw toggles between SI and NO, and the private field `wps_gtaw` follows its text.
        f.btgtaw.PerformClick()
        Assert.Equal("NO", f.btgtaw.Text)
        Assert.Equal("NO", CampoPrivado(f, "wps_gtaw"))
        ' Unchecking then checking forces a `CheckedChanged` with `True`, after which
        ' `wps_espesort` is 1.
        f.CheckBox1.Checked = False
        f.CheckBox1.Checked = True
        Assert.Equal(1, CInt(CampoPrivado(f, "wps_espesort")))
        ' material, tipo de unión and diseño step to the next seeded reference row
        f.btmaterial1.PerformClick()
        f.bttipoun.PerformClick()
        f.btdiseno.PerformClick()
        Assert.Equal({"Acero de baja aleación", "P-4", "En ángulo", "Con respaldo"}, {f.btmaterial1.Text, f.btp1.Text, f.bttipoun.Text, f.btdiseno.Text})
    End Sub

    Private Function ProcesoListo(f As HomologacionSoldador, w As Integer) As Integer
        Ejecutar("INSERT INTO gstpr_calidad_laboratorios (laboratorio) VALUES (@p0)", marca & "-LAB")
        Ejecutar("INSERT INTO delegaciones (delegacion, id_empresa) VALUES (@p0, 1)", marca & "-DEL")
        Ejecutar("INSERT INTO gstpr_calidad_homol_pqr (pqr) VALUES (@p0)", marca & "-PQR")
        ' The lab, delegation and PQR were added after the form loaded. Running the worker's two
        ' handlers synchronously reloads the combos so the new ids can be selected.
        Invocar(f, "BackgroundWorker1_DoWork", Nothing, Nothing)
        Invocar(f, "BackgroundWorker1_RunWorkerCompleted", Nothing, Nothing)
        f.ComboBox4.SelectedValue = w
        f.ComboBox3.SelectedValue = CInt(Valor("SELECT id_laboratorio FROM gstpr_calidad_laboratorios WHERE laboratorio = @p0", marca & "-LAB"))
        f.ComboBox1.SelectedValue = CInt(Valor("SELECT id_delegacion FROM delegaciones WHERE delegacion = @p0", marca & "-DEL"))
        f.ComboBox2.SelectedValue = CInt(Valor("SELECT id_pqr FROM gstpr_calidad_homol_pqr WHERE pqr = @p0", marca & "-PQR"))
        f.DateTimePicker2.Value = New Date(2026, 3, 2)
        ' Answers Yes to the confirmation that Button4 asks before creating the process.
        Respuesta = DialogResult.Yes
        f.Button4.PerformClick()
        Esperar()
        ' The only process of this test is found by its `marca`-prefixed name, which starts with
        ' the WPS procedure.
        Return CInt(Valor("SELECT id_proceso_homologacion FROM gstpr_calidad_homol_procesos WHERE nombre_proceso LIKE @p0", marca & "%"))
    End Function

    <Fact>
    Public Sub HS6_crear_un_proceso_de_homologacion()
        Dim w = Wps("-PR", 1)
        Dim f = Abrir()
        Dim proceso = ProcesoListo(f, w)
        Dim p = Filas("SELECT nombre_proceso, fecha_realizacion, id_wps, id_pqr FROM gstpr_calidad_homol_procesos WHERE id_proceso_homologacion = @p0", proceso).Rows(0)
        ' The name is procedure, then the process date as yyyyMMdd, then the delegation, each
        ' joined by "_", followed by more text.
        Assert.StartsWith(marca & "-PR_20260302_" & marca & "-DEL_", p("nombre_proceso").ToString)
        Assert.Equal(New Date(2026, 3, 2), CDate(p("fecha_realizacion")))
        Assert.Equal(w, CInt(p("id_wps")))
        Assert.Equal(CInt(Valor("SELECT id_pqr FROM gstpr_calidad_homol_pqr WHERE pqr = @p0", marca & "-PQR")), CInt(p("id_pqr")))
        Assert.Equal(proceso, CInt(f.ComboBox5.SelectedValue))
        ' A second click with the same choices finds the existing process and adds no row.
        f.Button4.PerformClick()
        Esperar()
        Assert.Equal("El proceso ya existe", Mensajes.Last())
    End Sub

    Private Function Convocar(f As HomologacionSoldador, ParamArray codigos() As Integer) As DataGridView
        Dim dgv = Rejilla(f.SplitContainer8.Panel1)
        ' Clears the selection so that only the given welders are convoked.
        dgv.ClearSelection()
        For Each c In codigos
            Fila(dgv, c).Selected = True
        Next
        ' Button41 adds each selected welder to the process chosen in ComboBox5 with its WPS.
        f.Button41.PerformClick()
        Esperar()
        Return dgv
    End Function

    <Fact>
    Public Sub HS7_convocar_soldadores_al_proceso()
        Dim s1 = Soldador(4), s2 = Soldador(5)
        Dim w = Wps("-CV", 1)
        Dim f = Abrir()
        Dim proceso = ProcesoListo(f, w)
        Convocar(f, s1, s2)
        ' One homologation row per convoked welder, so 2.
        Assert.Equal(2L, CLng(Valor("SELECT COUNT(*) FROM gstpr_calidad_homol_homologacionesSoldadores WHERE id_proceso_homologacion = @p0 AND id_wps = @p1", proceso, w)))
        Mensajes.Clear()
        Convocar(f, s1)
        ' Convoking s1 again adds nothing and yields exactly one message: welder code, "_",
        ' surname, ", " and first name.
        Assert.Equal({"La homologacion del soldador ZZ" & s1 & "_" & marca & "-4, Juan ya existe"}, Mensajes.ToArray())
    End Sub

    <Fact>
    Public Sub HS8_9_convocados_y_resultado_favorable()
        Dim s1 = Soldador(6)
        Dim w = Wps("-RS", 1)
        Dim f = Abrir()
        Dim proceso = ProcesoListo(f, w)
        Convocar(f, s1)
        ' Button15 replaces the list with the welders convoked to the current process.
        f.Button15.PerformClick()
        Esperar()
        Dim dgv = Rejilla(f.SplitContainer8.Panel1)
        Assert.Equal("dtg_SoldadoresEnProceso", dgv.Name)
        Assert.Equal({s1}, Codigos(dgv))
        dgv.ClearSelection()
        Fila(dgv, s1).Selected = True
        f.TextBox6.Text = "Buena raíz"
        Respuesta = DialogResult.Yes
        ' With a Yes answer, Button5 records a favourable result with the observations typed in
        ' TextBox6.
        f.Button5.PerformClick()
        Esperar()
        Assert.Equal("Proceso terminado", Mensajes.Last())
        Dim h = Filas("SELECT resultado, fecha_renovacion, observaciones FROM gstpr_calidad_homol_homologacionesSoldadores WHERE cod_empleado = @p0 AND fecha_eliminar IS NULL", s1).Rows(0)
        Assert.Equal(1, CInt(h("resultado")))
        ' The renewal date is the process date from `ProcesoListo` plus 182 days.
        Assert.Equal(New Date(2026, 3, 2).AddDays(182), CDate(h("fecha_renovacion")))
        Assert.Equal("Buena raíz", h("observaciones").ToString)
    End Sub

    <Fact>
    Public Sub HS10_documento_de_la_wps_subir_ver_y_descargar()
        Dim w = Wps("-DOC", 1)
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), marca & ".pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4 " & marca)
        IO.Directory.CreateDirectory("C:/temporal")
        ' The local copy is named `marca`_procedure.pdf, the name the download message also
        ' reports.
        Dim local = "C:/temporal/" & marca & "_" & marca & "-DOC.pdf"
        Dim f = Abrir()
        f.ComboBox4.SelectedIndex = -1
        f.ComboBox4.SelectedValue = w
        Esperar()
        ' The file chosen through `ElegirFichero` is the one btndoc_3 uploads for this WPS.
        WeldingBookTests.ElegirFichero(pdf)
        f.btndoc_3.PerformClick()
        Esperar()
        ' Read before the asserts so the `Finally` block can remove the upload even when one
        ' fails. Element 3 matches the buttons ending in _3.
        Dim upload = Valor("SELECT id_upload FROM gstpr_gestor_documental WHERE tabla = 'gstpr_calidad_wps' AND id_tabla = @p0 AND id_elemento_general = 3 AND fecha_eliminar IS NULL", w)
        Try
            Assert.Equal({"Documento subido"}, Mensajes.ToArray())
            ' `abiertos()` later returns the paths handed to the system viewer since this call.
            Dim abiertos = VisorDelSistema()
            f.btnvisor_3.PerformClick()
            Esperar()
            Assert.Contains(marca & "-DOC.pdf", f.PanelVisorPdf.Controls.OfType(Of Label)().Single().Text)
            Assert.Equal({IO.Path.GetFullPath(local)}, abiertos())
            ' a download after the view keeps the copy it finds; without it, it downloads again
            f.btndown_3.PerformClick()
            Assert.Equal("%PDF-1.4 " & marca, IO.File.ReadAllText(local))
            IO.File.Delete(local)
            ' With the local copy deleted, the second download fetches the file again and reports
            ' it.
            f.btndown_3.PerformClick()
            Esperar()
            Assert.Equal("Documento descargado: " & marca & "_" & marca & "-DOC.pdf", Mensajes.Last())
            Assert.Equal("%PDF-1.4 " & marca, IO.File.ReadAllText(local))
        Finally
            Ejecutar("DELETE FROM uploads WHERE id = @p0", upload)
            Ejecutar("DELETE FROM gstpr_gestor_documental WHERE id_tabla = @p0 AND id_elemento_general = 3", w)
            ' Removes the server copy, which is named after the upload id.
            IO.File.Delete("/var/www/html/portalSolvirel/uploads/darwing/" & upload.ToString & ".pdf")
            IO.File.Delete(pdf)
            IO.File.Delete(local)
        End Try
    End Sub

    <Fact>
    Public Sub HS11_copiar_las_hojas_wps_al_resumen()
        ' A workbook with a WPS sheet ("WPS Nº 15" in A1) before the sheet Datos_wps.
        Const libroWps As String =
            "UEsDBBQAAAAIAJkyj13xqbA++QAAAKQCAAATAAAAW0NvbnRlbnRfVHlwZXNdLnhtbLWSzU7DMBCEX8XytYo37QEhlKSHAkfgUB5gcTaJFf/Jdk" &
            "t4e5y04oAKCAlOK3tm9htZrraT0exIISpna74WJWdkpWuV7Wv+vL8vrvm2qfZvniLLVhtrPqTkbwCiHMhgFM6TzUrngsGUj6EHj3LEnmBTllcg" &
            "nU1kU5HmHbypbqnDg07sbsrXJ2wgHTnbnYwzq+bovVYSU9bhaNtPlOJMEDm5eOKgfFxlA4eLhFn5GnDOPeZ3CKol9oQhPaDJLpg0vLowvjg3iu" &
            "+XXGjpuk5Jap08mBwR0QfCNg5EyWixTGFQ2dXP/MUcYRnrPy7ysf+XPTb/3QOWb9e8A1BLAwQUAAAACACZMo9dHEn3vqQAAAAWAQAACwAAAF9y" &
            "ZWxzLy5yZWxzjc/BDsIgDAbgVyG9O6YHY8zYLsZkVzMfAFnHyAYlgDrfXo7OePDY9P+/plWz2Jk9MERDTsC2KIGhU9QbpwVcu/PmAE1dXXCWKS" &
            "fiaHxkueKigDElf+Q8qhGtjAV5dHkzULAy5TFo7qWapEa+K8s9D58GrE3W9gJC22+BdS+P/9g0DEbhidTdoks/TnwlsiyDxiRgmfmTwnQjmoqM" &
            "Aq8rvnqwfgNQSwMEFAAAAAgAmTKPXfR+VvLDAAAAOgEAAA8AAAB4bC93b3JrYm9vay54bWyNUEtrwzAM/itG99VJYKOEPC5l0FuhHTsWN1ES09" &
            "gKktfu59drGrrddtLre0gq6m83qguyWPIlpKsEFPqGWuv7Ej4O7y9rqKviSnw+EZ1VRHspYQhhyrWWZkBnZEUT+jjpiJ0JseRey8RoWhkQgxt1" &
            "liRv2hnrYVbI+T8a1HW2wQ01Xw59mEUYRxPirjLYSaAq7g7yiMobhyV87vbpK6h7a9vGq0BxbmPC2zYF/Re8MYHkeI1iT0L2i5D9EPRio5dPVD" &
            "dQSwMEFAAAAAgAmTKPXYprOxqvAAAApAEAABoAAAB4bC9fcmVscy93b3JrYm9vay54bWwucmVsc72QyQrCMBBAfyXM3U7bg4g07UWEXqV+QEin" &
            "C20Wkrj9vUFQLPTgydMw25vHFNVdzexKzo9Gc8iSFBhpadpR9xzOzXGzg6osTjSLECf8MFrP4or2HIYQ7B7Ry4GU8ImxpGOnM06JEFPXoxVyEj" &
            "1hnqZbdN8MWDJZ3XJwdZsBax6WfmGbrhslHYy8KNJh5QTejJv8QBQiVLieAodPyeMrZEmkAq7L5H+Wyd8yuHh3+QRQSwMEFAAAAAgAmTKPXcYf" &
            "KTe5AAAAGwEAABgAAAB4bC93b3Jrc2hlZXRzL3NoZWV0MS54bWx1j8EKwjAMhl+l9O6yDRSRtkMQjyJM0WvZ6lZc29EG57N59Mnsdhge9BBI/u" &
            "T/krDiaTryUD5oZznNkpQSZStXa9twej7tF2taCDY4fw+tUkjiuA2ctoj9BiBUrTIyJK5XNnZuzhuJsfQNhN4rWU8m00GepiswUlsq2KTtJErB" &
            "vBuIj2ujWo3JNqMEOdW201aV6KOug2AoLseSHN4vki0ZoGAwqlDFiIQZk8+Y/A/m+ssNXwfB/Kn4AFBLAwQUAAAACACZMo9dgGVD1qIAAADWAA" &
            "AAGAAAAHhsL3dvcmtzaGVldHMvc2hlZXQyLnhtbE2OwQrCMAyGX6X07rJ5EJG2IohnYYrn0tWtuLYjDc7HN9tBPCTk/5I/iTp+4ijeHkvIScum" &
            "qqXwyeUupF7L++2y2cujUXPGVxm8J8HjqWg5EE0HgOIGH22p8uQTd54ZoyWW2EOZ0NtuNcURtnW9g2hDkkat7GzJGoV5FshnmbqlODVSkJYhjS" &
            "H5lpB5KEaReVxbBWQULBIcB1s5/+2C35PmC1BLAQIUAxQAAAAIAJkyj13xqbA++QAAAKQCAAATAAAAAAAAAAAAAACAAQAAAABbQ29udGVudF9U" &
            "eXBlc10ueG1sUEsBAhQDFAAAAAgAmTKPXRxJ976kAAAAFgEAAAsAAAAAAAAAAAAAAIABKgEAAF9yZWxzLy5yZWxzUEsBAhQDFAAAAAgAmTKPXf" &
            "R+VvLDAAAAOgEAAA8AAAAAAAAAAAAAAIAB9wEAAHhsL3dvcmtib29rLnhtbFBLAQIUAxQAAAAIAJkyj12KazsarwAAAKQBAAAaAAAAAAAAAAAA" &
            "AACAAecCAAB4bC9fcmVscy93b3JrYm9vay54bWwucmVsc1BLAQIUAxQAAAAIAJkyj13GHyk3uQAAABsBAAAYAAAAAAAAAAAAAACAAc4DAAB4bC" &
            "93b3Jrc2hlZXRzL3NoZWV0MS54bWxQSwECFAMUAAAACACZMo9dgGVD1qIAAADWAAAAGAAAAAAAAAAAAAAAgAG9BAAAeGwvd29ya3NoZWV0cy9z" &
            "aGVldDIueG1sUEsFBgAAAAAGAAYAiwEAAJUFAAAAAA=="
        Dim origen = IO.Path.Combine(IO.Path.GetTempPath(), marca & "_wps.xlsx")
        ' Button18 writes the summary workbook here, under the user's Documents folder, and the
        ' `Finally` block deletes it.
        Dim resumen = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "resultados_wps.xlsx")
        IO.File.WriteAllBytes(origen, Convert.FromBase64String(libroWps))
        Try
            Dim f = Abrir()
            WeldingBookTests.ElegirFichero(origen)
            f.Button18.PerformClick()
            Esperar()
            ' Excel is driven through late-bound COM to read the workbook as Excel sees it.
            Dim app = CreateObject("Excel.Application")
            Dim libro = app.Workbooks.Open(resumen)
            ' Row 2, column AA of Datos_wps gets the number taken from the WPS sheet's A1.
            Assert.Equal("15", CStr(libro.Worksheets("Datos_wps").Cells(2, "AA").Value))
            libro.Close()
            app.Quit()
        Finally
            IO.File.Delete(origen)
            IO.File.Delete(resumen)
        End Try
    End Sub

    <Fact>
    Public Sub HS11_2_una_celda_vacia_o_numerica_en_la_columna_A_no_para_la_copia()
        ' A WPS sheet with a blank row 2 and a number in row 3, and an empty sheet, before the sheet Datos_wps.
        Dim origen = IO.Path.Combine(IO.Path.GetTempPath(), marca & "_wps2.xlsx")
        Dim resumen = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "resultados_wps.xlsx")
        Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim hoja = wb.CreateSheet("WPS15")
        hoja.CreateRow(0).CreateCell(0).SetCellValue("WPS Nº 15")
        ' Row index 1 is never created, so row 2 is blank. Row 3 holds a number and row 4 holds
        ' "Diseño D1".
        hoja.CreateRow(2).CreateCell(0).SetCellValue(2024)
        hoja.CreateRow(3).CreateCell(0).SetCellValue("Diseño D1")
        wb.CreateSheet("Hoja vacía")
        wb.CreateSheet("Datos_wps")
        Using fs As New IO.FileStream(origen, IO.FileMode.Create)
            wb.Write(fs)
        End Using
        Try
            Dim f = Abrir()
            WeldingBookTests.ElegirFichero(origen)
            f.Button18.PerformClick()
            Esperar()
            Dim app = CreateObject("Excel.Application")
            Dim datos = app.Workbooks.Open(resumen).Worksheets("Datos_wps")
            Assert.Equal("15", CStr(datos.Cells(2, "AA").Value))
            ' The copy reaches row 4 despite the blank and numeric cells, and puts "D1" in column
            ' AB.
            Assert.Equal("D1", CStr(datos.Cells(2, "AB").Value))
            app.Quit()
        Finally
            IO.File.Delete(origen)
            IO.File.Delete(resumen)
        End Try
    End Sub

End Class
