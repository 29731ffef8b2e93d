Imports MySqlConnector
Imports Excel = Microsoft.Office.Interop.Excel
''' <summary>
''' The foreman's daily report ("parte diario"): FormParteDiario builds it in DataGridView10 and saves it in
''' gstpr_prod_partes_horas (one row per report) and gstpr_prod_datos_partes_horas (one row per hour entry), with
''' the asuntos it touches in gstpr_prod_partes_horas_asuntos; Form_Produccion confirms it per asunto (Button43/47)
''' and Consultas_Cybenor reads the same tables. It acts on the default instances FormParteDiario and Form_Produccion.
''' Each hour entry is kept as a "dato_parte" string of 14 "_"-separated fields, the order FormParteDiario.GuardarCybenorYConformado reads:
''' 0 hours, 1 normal, 2 extra, 3 night, 4 administration, 5 holiday, 6 (unused, 0), 7 workshop, 8 unproductive,
''' 9 unproductive code, 10 incidence, 11 incidence type, 12 standby (retén), 13 TNP valuation (-1 = none).
''' </summary>
Public Class Parte_Diario
    Public _auth_id As String
    Public asunto As Integer
    Public id_cliente As Integer
    Public id_obra_generica As Integer

    Public Sub New(ByVal asunto As String, ByVal _auth_id As String, ByVal id_cliente As String, ByVal obra_generica As String)
        Me.asunto = CType(asunto, Integer)
        Me._auth_id = _auth_id
        Me.id_cliente = CType(id_cliente, Integer)
        Me.id_obra_generica = CType(obra_generica, Integer)
    End Sub

    Private Function Tabla(sql As String, ParamArray valores() As Object) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then c.abrirConexion()
        Dim da As New MySqlDataAdapter(sql, c.conexion)
        For i = 0 To valores.Length - 1
            da.SelectCommand.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        c.cerrarConexion()
        Return dt
    End Function

    Private Function Ejecutar(sql As String, ParamArray valores() As Object) As Long
        Dim c As New Conexion
        If Not c.isOpen() Then c.abrirConexion()
        Dim cmd As New MySqlCommand(sql, c.conexion)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        cmd.ExecuteNonQuery()
        c.cerrarConexion()
        Return cmd.LastInsertedId
    End Function

    ''' <summary>The employee as responsible of the report: fills FormParteDiario.TextBox94 (code) and TextBox95 (name).</summary>
    Public Function GetResponsable_Parte_Diario(ByVal cod_empleado As Integer) As DataTable
        Dim dt = Tabla("SELECT cod_empleado AS codigo, CONCAT(IFNULL(apellidos, ''), ', ', IFNULL(nombre, '')) AS nombre FROM empleados WHERE cod_empleado = @p0", cod_empleado)
        FormParteDiario.TextBox94.Text = cod_empleado
        FormParteDiario.TextBox95.Text = If(dt.Rows.Count > 0, dt.Rows(0)("nombre").ToString, "")
        Return dt
    End Function

    Public Function GetAsuntos() As DataTable
        Return Tabla("SELECT asunto AS nombre, id_asunto AS codigo FROM asuntos ORDER BY asunto")
    End Function

    Public Function GetSubasuntos(ByVal id_asunto As Integer) As DataTable
        Return Tabla("SELECT nombre_subasunto AS nombre, id_subasunto AS codigo FROM subasuntos WHERE id_asunto = @p0", id_asunto)
    End Function

    Public Function GetNot(ByVal id_asunto As Integer) As DataTable
        Return Tabla("SELECT n.not_nueva AS nombre, n.id_not AS codigo FROM gstpr_prod_not AS n WHERE n.fecha_eliminacion IS NULL AND n.id_asunto = @p0 ORDER BY n.id_not DESC", id_asunto)
    End Function

    ''' <summary>The first four columns of DataGridView10: employee (combo of the obra's employees), normal and extra totals (sumar_hr), observations.</summary>
    Public Sub añadir_grid_empleados_obra()
        Dim dgv = FormParteDiario.DataGridView10
        Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        Dim col_empleado As New DataGridViewComboBoxColumn With {.Name = "empleado", .HeaderText = "Empleado", .Width = 220,
            .DataSource = consulta.GetEmpleados_ObraGenerica(id_obra_generica).Copy(), .DisplayMember = "nombre", .ValueMember = "codigo"}
        dgv.Columns.Add(col_empleado)
        dgv.Columns.Add("total_n", "Normales")
        dgv.Columns.Add("total_e", "Extras")
        dgv.Columns.Add("observaciones", "Observaciones")
        dgv.Columns(1).ReadOnly = True
        dgv.Columns(2).ReadOnly = True
    End Sub

    ''' <summary>The report of a responsible on a date (yyyy-MM-dd), or -1.</summary>
    Public Function parte_horas_fecha(ByVal cod_empleado As Integer, ByVal fecha As String) As Integer
        Dim dt = Tabla("SELECT id_prod_parte FROM gstpr_prod_partes_horas WHERE responsable = @p0 AND fecha = @p1 ORDER BY id_prod_parte DESC LIMIT 1", cod_empleado, fecha)
        Return If(dt.Rows.Count = 0, -1, CInt(dt.Rows(0)(0)))
    End Function

    Public Function extraer_datos_parte_solo_nombres(ByVal id_parte As Integer) As DataTable
        Return Tabla("SELECT DISTINCT cod_empleado FROM gstpr_prod_datos_partes_horas WHERE id_prod_parte = @p0 ORDER BY cod_empleado", id_parte)
    End Function

    ''' <summary>
    ''' Appends a 12-column block: the hours (header "asunto-subasunto ot"), the subasunto id, the OT id (named "n_ot"
    ''' while the block has no OT) and the tag columns uno_ … nueve_ that sumar_hr reads.
    ''' </summary>
    Public Sub añadir_columnas_grid_empleados_obra(ByVal fijar_ot As Integer, ByVal cod_subasunto As Integer, ByVal cod_not As Integer, ByVal nombre_asunto As String, ByVal nombre_subasunto As String, ByVal nombre_ot As String)
        Dim dgv = FormParteDiario.DataGridView10
        Dim bloque As Integer = (dgv.Columns.Count - 4) \ 12
        Dim con_ot As Boolean = fijar_ot = 1 AndAlso cod_not <> 0
        Dim horas As New DataGridViewTextBoxColumn With {.Name = "horas_" & bloque, .Width = 110, .SortMode = DataGridViewColumnSortMode.NotSortable,
            .HeaderText = nombre_asunto & "-" & Split(nombre_subasunto, "_")(0).Split(" ")(0) & " " & If(con_ot, nombre_ot, "")}
        dgv.Columns.Add(horas)
        dgv.Columns.Add(cod_subasunto.ToString, "subasunto")
        dgv.Columns.Add(If(con_ot, cod_not.ToString, bloque & "_ot"), "ot")
        For Each nombre In {"uno", "dos", "tres", "cuatro", "cinco", "seis", "siete", "ocho", "nueve"}
            dgv.Columns.Add(nombre & "_" & bloque, nombre)
        Next
        For i = 1 To 11
            dgv.Columns(horas.Index + i).Visible = False
        Next
    End Sub

    ''' <summary>Puts the OT into the first block of the subasunto that has none yet; with no such block, adds one with the OT.</summary>
    Public Sub añadir_n_ot_a_subasunto(ByVal fijar_subasunto As Integer, ByVal cod_subasunto As Integer, ByVal cod_not As Integer, ByVal nombre_asunto As String, ByVal nombre_subasunto As String, ByVal nombre_ot As String)
        Dim dgv = FormParteDiario.DataGridView10
        For c = 4 To dgv.Columns.Count - 12 Step 12
            If dgv.Columns(c + 1).Name = cod_subasunto.ToString AndAlso dgv.Columns(c + 2).Name.Contains("_ot") Then
                dgv.Columns(c + 2).Name = cod_not.ToString
                dgv.Columns(c).HeaderText = dgv.Columns(c).HeaderText & nombre_ot
                Exit Sub
            End If
        Next
        añadir_columnas_grid_empleados_obra(1, cod_subasunto, cod_not, nombre_asunto, nombre_subasunto, nombre_ot)
    End Sub

    Private Shared Function etiqueta(horas As Double, normal As Integer, extra As Integer, nocturna As Integer, adm As Integer, festiva As Integer,
                                     taller As Integer, improd As Integer, cod_impro As Integer, incidencia As Integer, motivo As Integer, reten As Integer, tnp As Integer) As String
        Return String.Join("_", {horas.ToString, normal, extra, nocturna, adm, festiva, 0, taller, improd, cod_impro, incidencia, motivo, reten, tnp})
    End Function

    ''' <summary>The tag of a cell in single-type mode, from the pinned N/E/T/Nc/A/F/R buttons (normal unless E is pinned).</summary>
    Public Function crear_nombre_Tipo_Hora_Unico(ByVal horas As String) As String
        Dim f = FormParteDiario
        Dim normal As Integer = If(f.fijar_E = 1, 0, 1)
        Return etiqueta(Val(horas), normal, f.fijar_E, f.fijar_Nc, f.fijar_A, f.fijar_F, f.fijar_T, 0, -1, 0, -1, f.fijar_R, -1)
    End Function

    Public Function valor_varible2(ByVal chk As CheckBox) As Integer
        Return If(chk.Checked, 1, 0)
    End Function

    ''' <summary>
    ''' The tag of one hour box of the multiple-type panel (TextBox97/99/100/108/109/98/112/111 = uno … ocho) from the
    ''' ticked types, kept in FormParteDiario.uno … ocho and shown as a label in Panel11.
    ''' </summary>
    Public Sub crear_label_horas(ByVal tb_select As String, ByVal tb_value As String)
        If String.IsNullOrEmpty(tb_select) Then Exit Sub
        Dim f = FormParteDiario
        Dim texto As String = Nothing
        If Not String.IsNullOrEmpty(tb_value) AndAlso IsNumeric(tb_value) Then
            texto = etiqueta(CDbl(tb_value), f.h_normales, f.h_extras, f.h_nocturnas, f.h_adm, f.h_festivas, f.h_taller, f.h_improd,
                             If(f.h_improd = 1, f.cod_impro, -1), f.h_incidencia, If(f.h_incidencia = 1, f.motivo_inc, -1), f.h_reten, If(f.h_tnp = 1, f.tnp_ot, -1))
        End If
        Select Case tb_select
            Case "TextBox97" : f.uno = texto
            Case "TextBox99" : f.dos = texto
            Case "TextBox100" : f.tres = texto
            Case "TextBox108" : f.cuatro = texto
            Case "TextBox109" : f.cinco = texto
            Case "TextBox98" : f.seis = texto
            Case "TextBox112" : f.siete = texto
            Case "TextBox111" : f.ocho = texto
        End Select
        Dim nombre As String = "lbl_" & tb_select
        If f.Panel11.Controls.ContainsKey(nombre) Then f.Panel11.Controls.RemoveByKey(nombre)
        Dim lbl As New Label With {.Name = nombre, .Text = texto, .AutoSize = True, .Dock = DockStyle.Top}
        f.Panel11.Controls.Add(lbl)
    End Sub

    ''' <summary>Creates the report header of a responsible and date (yyyy-MM-dd) and returns its number.</summary>
    Public Function generar_parte_produccion(ByVal fecha As String, ByVal cod_responsable As Integer) As Integer
        Return CInt(Ejecutar("INSERT INTO gstpr_prod_partes_horas (responsable, fecha, empleado_conforma, conformado, empleado_crear, fecha_crear) VALUES (@p0, @p1, @p2, 0, @p2, Now())",
                             cod_responsable, fecha, CInt(_auth_id)))
    End Function

    ''' <summary>Saves every filled tag cell of DataGridView10 as one line of the report.</summary>
    Public Sub guardar_parte_de_produccion2(ByVal id_parte As Integer)
        Dim dgv = FormParteDiario.DataGridView10
        For Each fila As DataGridViewRow In dgv.Rows
            If fila.IsNewRow OrElse CStr(fila.Cells(0).Value) = "" Then Continue For
            For c = 4 To dgv.Columns.Count - 12 Step 12
                Dim id_subasunto = If(CStr(fila.Cells(c + 1).Value) = "", dgv.Columns(c + 1).Name, fila.Cells(c + 1).Value)
                Dim id_not = If(dgv.Columns(c + 2).Name.Contains("_ot"), -1, dgv.Columns(c + 2).Name)
                For t = 3 To 10
                    Dim dato As String = CStr(fila.Cells(c + t).Value)
                    If dato = "" Then Continue For
                    Dim campos = dato.Split("_")
                    Ejecutar("INSERT INTO gstpr_prod_datos_partes_horas (id_prod_parte, cod_empleado, id_subasunto, id_not, id_tipo_hora, normales, dato_parte, conformado) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, 0)",
                             id_parte, CInt(fila.Cells(0).Value), CInt(id_subasunto), CInt(id_not), If(campos(2) = "1", 2, 1), CDec(campos(0)), dato)
                Next
            Next
        Next
    End Sub

    ''' <summary>The asuntos of the report's lines, each to be confirmed on its own (observations per asunto).</summary>
    Public Sub cargar_asuntos_parte(ByVal id_parte As Integer)
        Ejecutar("INSERT INTO gstpr_prod_partes_horas_asuntos (id_prod_parte, id_asunto, conformado) SELECT DISTINCT d.id_prod_parte, s.id_asunto, 0
FROM gstpr_prod_datos_partes_horas AS d INNER JOIN subasuntos AS s ON s.id_subasunto = d.id_subasunto
WHERE d.id_prod_parte = @p0 AND NOT EXISTS (SELECT 1 FROM gstpr_prod_partes_horas_asuntos AS x WHERE x.id_prod_parte = d.id_prod_parte AND x.id_asunto = s.id_asunto)", id_parte)
    End Sub

    ''' <summary>The report's lines (id_linea = -1: all of them) with their OT, subasunto and dato_parte.</summary>
    Public Function datos_ot_partes_a_conformar(ByVal id_linea As Integer, ByVal id_parte As Integer) As DataTable
        Return Tabla("SELECT d.id_not, IFNULL(n.n_ot, '') AS n_ot, d.id_subasunto, IFNULL(s.nombre_subasunto, '') AS subasunto, d.cod_empleado, d.id_linea, d.dato_parte
FROM gstpr_prod_datos_partes_horas AS d
LEFT JOIN gstpr_prod_not AS n ON n.id_not = d.id_not
LEFT JOIN subasuntos AS s ON s.id_subasunto = d.id_subasunto
WHERE d.id_prod_parte = @p0 AND (@p1 = -1 OR d.id_linea = @p1) ORDER BY d.id_linea", id_parte, id_linea)
    End Function

    Public Function extraer_asunto(ByVal id_subasunto As Integer) As Integer
        Dim dt = Tabla("SELECT id_asunto FROM subasuntos WHERE id_subasunto = @p0", id_subasunto)
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function

    Public Sub marcar_linea_conformada(ByVal id_linea As Integer)
        Ejecutar("UPDATE gstpr_prod_datos_partes_horas SET conformado = 1 WHERE id_linea = @p0", id_linea)
    End Sub

    ''' <summary>Marks the report's asunto confirmed, and the report once none of its asuntos is left.</summary>
    Public Sub marcar_parte_conformado(ByVal id_parte As Integer, ByVal id_asunto As Integer)
        Ejecutar("UPDATE gstpr_prod_partes_horas_asuntos SET conformado = 1, empleado_conforma = @p2, fecha_conforma = Now() WHERE id_prod_parte = @p0 AND id_asunto = @p1", id_parte, id_asunto, CInt(_auth_id))
        Ejecutar("UPDATE gstpr_prod_partes_horas SET conformado = 1 WHERE id_prod_parte = @p0 AND NOT EXISTS (SELECT 1 FROM gstpr_prod_partes_horas_asuntos AS x WHERE x.id_prod_parte = @p0 AND x.conformado = 0)", id_parte)
    End Sub

    ''' <summary>Reports with lines of this asunto still to be confirmed.</summary>
    Public Function partes_a_conformar() As DataTable
        Return Tabla("SELECT p.id_prod_parte AS codigo, p.responsable FROM gstpr_prod_partes_horas AS p
INNER JOIN gstpr_prod_partes_horas_asuntos AS pa ON pa.id_prod_parte = p.id_prod_parte
WHERE pa.id_asunto = @p0 AND pa.conformado = 0 ORDER BY p.fecha, p.id_prod_parte", asunto)
    End Function

    ''' <summary>One button per pending report, stacked 34 px apart; its click loads the report into Form_Produccion.DataGridView11.</summary>
    Public Sub añadir_panel(ByVal codigo As Integer, ByVal indice As Integer, ByVal texto As String, ByVal contenedor As SplitterPanel)
        Dim pnl As New Panel With {.Name = codigo.ToString, .Height = 34, .Width = 240, .Location = New Point(4, 4 + indice * 34)}
        Dim btn As New Button With {.Name = texto, .Text = texto, .Dock = DockStyle.Fill}
        btn.Font = New Font(btn.Font, FontStyle.Bold)
        AddHandler btn.Click, AddressOf btt_click
        pnl.Controls.Add(btn)
        contenedor.Controls.Add(pnl)
    End Sub

    Private Sub btt_click(sender As Object, e As EventArgs)
        cargar_parte_a_conformar(CInt(sender.Parent.Name))
    End Sub

    ''' <summary>The report's unconfirmed lines of this asunto, in the column order Form_Produccion.Button47 reads.</summary>
    Public Sub cargar_parte_a_conformar(ByVal id_parte As Integer)
        Dim fp = Form_Produccion
        Dim cabecera = Tabla("SELECT responsable, fecha FROM gstpr_prod_partes_horas WHERE id_prod_parte = @p0", id_parte)
        If cabecera.Rows.Count = 0 Then Exit Sub
        Dim responsable As Integer = cabecera.Rows(0)("responsable")
        Dim fecha As Date = cabecera.Rows(0)("fecha")
        Dim lineas = Tabla("SELECT d.id_linea, d.id_not, d.cod_empleado, d.id_subasunto, d.dato_parte, s.id_asunto,
IFNULL(CONCAT(e.apellidos, ', ', e.nombre), d.cod_empleado) AS nombre
FROM gstpr_prod_datos_partes_horas AS d
INNER JOIN subasuntos AS s ON s.id_subasunto = d.id_subasunto
LEFT JOIN empleados AS e ON e.cod_empleado = d.cod_empleado
WHERE d.id_prod_parte = @p0 AND s.id_asunto = @p1 AND d.conformado = 0 ORDER BY d.id_linea", id_parte, asunto)

        Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        fp.Cod_Impr.DataSource = consulta.GetImproductivo().Copy()
        fp.Cod_Impr.DisplayMember = "nombre"
        fp.Cod_Impr.ValueMember = "codigo"
        fp.Incidencia.DataSource = consulta.Getincidencias().Copy()
        fp.Incidencia.DisplayMember = "nombre"
        fp.Incidencia.ValueMember = "codigo"

        fp.DataGridView11.AllowUserToAddRows = False
        fp.DataGridView11.Rows.Clear()
        For Each l As DataRow In lineas.Rows
            Dim d = l("dato_parte").ToString.Split("_")
            Dim horas As Double = CDbl(d(0))
            Dim normal = d(1) = "1", extra = d(2) = "1", improd = d(8) = "1"
            Dim hn As Double = If(normal, horas, 0), he As Double = If(extra, horas, 0)
            Dim grabar As String = consulta.Getgrabar(New CheckBox With {.Checked = True}, 1, l("cod_empleado"), id_obra_generica)
            Dim totales = consulta.GetTotal_Horas_Empleados(l("cod_empleado"), fecha.ToString("yyyy-MM-dd"))
            Dim t(3) As Double
            For Each r As DataRow In totales.Rows
                For i = 0 To 3
                    t(i) = If(IsDBNull(r(i)), 0, CDbl(r(i)))
                Next
            Next
            fp.DataGridView11.Rows.Add(l("id_asunto"), l("id_not"), l("cod_empleado"), l("id_subasunto"), l("id_linea"), CInt(d(10)), l("nombre"),
                hn, he, hn, he, If(improd And normal, horas, 0), If(improd And extra, horas, 0), grabar <> "N",
                d(3) = "1", d(5) = "1", d(7) = "1", d(4) = "1", d(12) = "1", If(d(9) = "-1", 0, CInt(d(9))), If(d(11) = "-1", Nothing, CInt(d(11))), True,
                t(0), t(2), t(1), t(3), If(d(13) = "-1", 0, CInt(d(13))))
        Next
        fp.TextBox96.Text = id_parte & "_" & responsable
        fp.TextBox102.Text = id_parte
        fp.TextBox103.Text = lineas.Rows.Count
        fp.DateTimePicker7.Value = fecha
    End Sub

    ''' <summary>The grid as shown (visible columns, header row first) into a new workbook.</summary>
    Public Sub GridAExcel(ByVal dgv As DataGridView)
        Dim oExcel As New Excel.Application
        oExcel.DisplayAlerts = False
        oExcel.Workbooks.Add()
        Dim col As Integer = 0
        For Each c As DataGridViewColumn In dgv.Columns
            If Not c.Visible Then Continue For
            col += 1
            oExcel.Cells(1, col) = c.HeaderText
            Dim fila As Integer = 1
            For Each r As DataGridViewRow In dgv.Rows
                If r.IsNewRow Then Continue For
                fila += 1
                oExcel.Cells(fila, col) = r.Cells(c.Index).FormattedValue
            Next
        Next
        oExcel.Visible = True
    End Sub
End Class
