' Handles the filter side of a performance form, using form fields shared across the class. On
' load it saves both date pickers as yyyy-MM-dd strings and gives all three grids one formatting
' handler. The employee and team-lead buttons clear the grids and the other filters, mark
' themselves active, and set three query fragments. They then list the people linked to the
' current matter in the first grid. Helpers read a matter's generic work code, fetch distinct
' id/name pairs, check that both selections are made, and fill the first grid from three combined
' SQL texts.
Imports MySqlConnector
Partial Public Class Rendimientos
    Inherits System.Windows.Forms.Form


    Private Sub Rendimientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        f_inicio = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        f_fin = DateTimePicker2.Value.ToString("yyyy-MM-dd")
        ' One shared handler formats cells for DataGridView1, DataGridView2 and DataGridView3.
        AddHandler Me.DataGridView1.CellFormatting, AddressOf dgv_CellFormatting_selecciona
        AddHandler Me.DataGridView2.CellFormatting, AddressOf dgv_CellFormatting_selecciona
        AddHandler Me.DataGridView3.CellFormatting, AddressOf dgv_CellFormatting_selecciona
    End Sub

    ''' <summary>
    ''' Keeps the last row's code when several rows match. With no row, it returns 0. A NULL
    ''' obra_generica makes CInt throw.
    ''' </summary>
    Private Function GetObraGenerica(ByVal id_asunto As Integer) As Integer
        Dim conBBDD As New Conexion
        If Not conBBDD.isOpen Then
            conBBDD.abrirConexion()
        End If
        Dim sql As String = "SELECT obra_generica as codigo FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & id_asunto
        Dim da As New MySqlDataAdapter(sql, conBBDD.conexion)
        Dim Rs As MySqlDataReader
        Rs = conBBDD.consulta(sql)

        ' obragenerica is a form field, so the result also stays there after return. Resetting it
        ' first stops a matter with no row from keeping the previous matter's code.
        obragenerica = 0
        Try
            While Rs.Read()
                obragenerica = CInt(Rs.Item("codigo"))
            End While
        Finally
            ' The Finally block closes the reader and the connection even when CInt throws part
            ' way through the rows.
            Rs.Close()
            conBBDD.cerrarConexion()
        End Try
        Return obragenerica
    End Function

    Private Sub ejecutar_consultas()
        ' These three calls fill the form fields texto_sql_consulta_seleccionada,
        ' texto_sql_datos_ot_intervenida and texto_sql_cuenta_ot, so they must run before those
        ' fields are read below.
        GetConsultaSeleccionada(0, 0)
        datos_ot_intervenidas(0, 0)
        cuenta_ot(0, 0)
        Dim sql1 As String = texto_sql_consulta_seleccionada
        Dim sql2 As String = texto_sql_datos_ot_intervenida
        Dim sql3 As String = texto_sql_cuenta_ot
        Dim datatable As New DataTable
        datatable.Columns.Clear()
        datatable = formar_sql(sql1, sql2, sql3)
        GetLlenarDataGridView(DataGridView1, datatable)
    End Sub

    Private Function registros_unicos_tablas(ByVal tabla As String, ByVal campo As String, ByVal id As String, ByVal condicion As String) As DataTable
        Dim conBBDD As New Conexion
        If Not conBBDD.isOpen Then
            conBBDD.abrirConexion()
        End If
        Dim sql As String
        ' Both columns are aliased as id and nombre, so callers get fixed column names whatever
        ' the table. The condicion value is appended verbatim, so it must start with WHERE or be
        ' empty.
        sql = "SELECT DISTINCT t." & id & " AS id, t." & campo & " AS nombre FROM " & tabla & " AS t " & condicion
        Dim da As New MySqlDataAdapter(sql, conBBDD.conexion)
        Dim dt As New DataTable
        dt.Clear()
        da.Fill(dt)
        conBBDD.cerrarConexion()
        Return dt
    End Function

    Private Function comprobar_selecciona_compararcon() As Boolean
        Dim seleccion As Boolean
        ' A value of -1 means nothing is chosen. Both the performance choice and the compare-with
        ' choice must be set for True.
        If rdto_btn_seleccionado = -1 Or comp_btn_seleccionado = -1 Then
            seleccion = False
        Else
            seleccion = True
        End If
        Return seleccion
    End Function

    Private Sub resetear_rdto_filtros()
        Button2.BackColor = SystemColors.Control
        Button2.ForeColor = SystemColors.ControlText
        rdto_btn_empleado = 0
        Button3.BackColor = SystemColors.Control
        Button3.ForeColor = SystemColors.ControlText
        rdto_btn_jefeequipo = 0
        Button4.BackColor = SystemColors.Control
        Button4.ForeColor = SystemColors.ControlText
        rdto_btn_supervisor = 0
        Button5.BackColor = SystemColors.Control
        Button5.ForeColor = SystemColors.ControlText
        rdto_btn_subasunto = 0
        rdto_btn_seleccionado = 0
        cnslt_filtro = ""
        cnslt_filtro2 = ""
        cnslt_filtro3 = ""
    End Sub

    Private Sub rdto_empleado(ByVal sender As Button, ByVal e As EventArgs) Handles Button2.Click
        ' The reset and setup run only when the button is not already active. A repeat click skips
        ' them and just reloads the list.
        If rdto_btn_empleado = 0 Then
            GetVaciarDataGridView(Me.DataGridView1)
            GetVaciarDataGridView(Me.DataGridView3)
            resetear_rdto_filtros()
            resetear_rdto_cert_ejec()
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_empleado = 1
            ' rdto_btn_seleccionado records which filter is active: 1 for employee, 2 for team
            ' lead.
            rdto_btn_seleccionado = 1
            ' The fragments give the production column to group on, the name column, and a join to
            ' empleados keyed on cod_empleado.
            cnslt_filtro = "p.id_empleado"
            cnslt_filtro2 = "nombre_completo"
            cnslt_filtro3 = " empleados as e on e.cod_empleado "
        End If
        Dim datatable As New DataTable
        datatable.Columns.Clear()
        datatable.Reset()
        ' Lists employees who appear as id_empleado on production rows of matter id_asunto_ whose
        ' fecha_elimina is NULL.
        datatable = registros_unicos_tablas("empleados", "nombre_completo", "cod_empleado", " WHERE t.cod_empleado IN (SELECT id_empleado FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")
        GetLlenarDataGridView(Me.DataGridView1, datatable)
    End Sub

    Private Sub rdto_jefeequipo(ByVal sender As Button, ByVal e As EventArgs) Handles Button3.Click
        If rdto_btn_jefeequipo = 0 Then
            GetVaciarDataGridView(Me.DataGridView1)
            GetVaciarDataGridView(Me.DataGridView3)
            resetear_rdto_filtros()
            resetear_rdto_cert_ejec()
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            rdto_btn_jefeequipo = 1
            rdto_btn_seleccionado = 2
            cnslt_filtro = "p.id_jefeequipo"
            cnslt_filtro2 = "nombre_completo"
            cnslt_filtro3 = " empleados as e on e.cod_empleado "
        End If
        Dim datatable As New DataTable
        datatable.Columns.Clear()
        datatable.Reset()
        ' Same as the employee list, but it matches on id_jefeequipo, so only people who led a
        ' team on this matter appear.
        datatable = registros_unicos_tablas("empleados", "nombre_completo", "cod_empleado", " WHERE t.cod_empleado IN (SELECT id_jefeequipo FROM gstpr_prod_produccion WHERE fecha_elimina IS NULL AND id_asunto = " & id_asunto_ & ")")
        GetLlenarDataGridView(Me.DataGridView1, datatable)
    End Sub

End Class
