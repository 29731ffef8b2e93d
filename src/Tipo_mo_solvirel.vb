' A form for assigning employees to the obra_generica work site: the user picks an employee, a
' client category and a Solvirel labour type, then saves. Load fills the three combos: the
' categories for id_cliente_, the labour types, and the employees from tabla_empleado.
' Button1_Click derives grabar_norravex from the category, then inserts or updates the employee's
' row in gstpr_prod_empleadosmeisa. If CheckBox1 is ticked it also records the entry date. It then
' writes the labour type, the indirect flag and the optional exit date. Each saved employee is
' removed from tabla_empleado, and the form closes when none remain.
Imports MySqlConnector

Public Class Tipo_mo_solvirel
    Dim cnx As Conexion = New Conexion
    Dim lect As MySqlDataReader
    Public _auth_id As String
    Public _permisos As ArrayList

    Public tabla_empleado As DataTable
    Public id_cliente_ As Integer
    Public obra_generica As Integer

    ''' <summary>
    ''' The caller must set tabla_empleado, id_cliente_, DateTimePicker9 (entry date) and obra_generica before the form
    ''' loads. tabla_empleado must have "nombre" and "idnombre" columns.
    ''' </summary>
    Private Sub Tipo_mo_solvirel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar_categorias_cliente(ComboBox1)
        cargar_tipo_indirecto(ComboBox3)

        ComboBox2.DataSource = tabla_empleado
        ComboBox2.DisplayMember = "nombre"
        ComboBox2.ValueMember = "idnombre"
        ComboBox2.ResetText()
    End Sub

    ''' <summary>
    ''' Binds the client's categories to the combo. Button1_Click reads the selected
    ''' id_categoria_cliente from it as cat_cliente.
    ''' </summary>
    Private Sub cargar_categorias_cliente(sender As ComboBox)
        Dim dt As New DataTable
        Dim datas As MySqlDataAdapter
        Dim sSQL As String
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        sSQL = "SELECT id_categoria_cliente, categoria_cliente FROM gstpr_prod_categorias_clientes WHERE id_cliente= " & id_cliente_
        datas = New MySqlDataAdapter(sSQL, cnx.conexion)
        dt.Clear()
        datas.Fill(dt)
        sender.DataSource = dt
        sender.DisplayMember = "categoria_cliente"
        sender.ValueMember = "id_categoria_cliente"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Binds every labour type, unfiltered. guardar_tipo_mo_indirecto_salida writes the selected id
    ''' into tipo_mo_solvirel.
    ''' </summary>
    Private Sub cargar_tipo_indirecto(sender As ComboBox)
        Dim dt As New DataTable
        Dim datas As MySqlDataAdapter
        Dim sSQL As String
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        sSQL = "SELECT id_tipo_mo_solvirel, tipo_mo_solvirel FROM gstpr_prod_tipo_mano_obra_solvirel"
        datas = New MySqlDataAdapter(sSQL, cnx.conexion)
        dt.Clear()
        datas.Fill(dt)
        sender.DataSource = dt
        sender.DisplayMember = "tipo_mo_solvirel"
        sender.ValueMember = "id_tipo_mo_solvirel"
        sender.ResetText()
        cnx.cerrarConexion()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cat_cliente As Integer = ComboBox1.SelectedValue
        Dim grabar_norravex As String
        Dim sSQL As String
        Dim aux_sql As String
        Dim filtro As String
        ' A second connection carries the inserts and updates, because lect keeps a reader open on
        ' cnx while they run.
        Dim temp As New Conexion


        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        If temp.isOpen = False Then
            temp.abrirConexion()
        End If

        sSQL = "SELECT tipo_m_obra FROM gstpr_prod_categorias_clientes WHERE id_categoria_cliente= " & cat_cliente
        lect = cnx.consulta(sSQL)
        ' A category whose tipo_m_obra is "Indirecto" gives "N", and any other value gives "S". If
        ' several rows come back, the last one decides.
        While lect.Read
            If lect("tipo_m_obra") = "Indirecto" Then
                grabar_norravex = "N"
            Else
                grabar_norravex = "S"
            End If
        End While
        lect.Close()

        ' tipo is 1 when id_empleados is null, meaning the row is keyed by
        ' id_empleado_no_solvirel; this picks the WHERE column for the update below.
        aux_sql = "SELECT id_empleados_produccion, if(id_empleados IS NULL,1,0) AS tipo FROM gstpr_prod_empleadosmeisa 
            WHERE (id_empleados= " & ComboBox2.SelectedValue & " Or id_empleado_no_solvirel= " &
                    ComboBox2.SelectedValue & ")
AND obra_generica = " & obra_generica
        lect = cnx.consulta(aux_sql)

        ' No existing row for this employee and obra means a new one is inserted. Otherwise each
        ' row found is updated in place.
        If lect.HasRows = False Then

            ' Ids above 1000000 go in id_empleado_no_solvirel, all others in id_empleados;
            ' entra_en_obra splits them the same way.
            If ComboBox2.SelectedValue > 1000000 Then
                filtro =
                    "INSERT INTO gstpr_prod_empleadosmeisa (id_empleado_no_solvirel, Categoria_zalreto, obra_generica,
origen, grabar_norravex) VALUES (" & ComboBox2.SelectedValue &
                    ", " & cat_cliente & ", " & obra_generica & ", 'SOLVIREL',
'" & grabar_norravex & "')"
            Else
                filtro =
                    "INSERT INTO gstpr_prod_empleadosmeisa (id_empleados, Categoria_zalreto, obra_generica, origen,
grabar_norravex) VALUES (" & ComboBox2.SelectedValue & ", " & cat_cliente &
                    ", " & obra_generica & ", 'SOLVIREL',
'" & grabar_norravex & "')"
            End If
            temp.manipuladorDatos(filtro)

        Else
            ' Each returned row is updated through its own key column. For example, a row with
            ' tipo 1 is matched on id_empleado_no_solvirel, so a value equal to an id_empleados
            ' elsewhere is not touched.
            While lect.Read
                If lect("tipo") = 1 Then
                    filtro = "UPDATE gstpr_prod_empleadosmeisa SET Categoria_zalreto= " & cat_cliente & ",
grabar_norravex= '" & grabar_norravex & "' WHERE id_empleado_no_solvirel= " & ComboBox2.SelectedValue & " AND
obra_generica = " & obra_generica
                Else
                    filtro = "UPDATE gstpr_prod_empleadosmeisa SET Categoria_zalreto= " & cat_cliente & ",
grabar_norravex= '" & grabar_norravex & "' WHERE id_empleados= " & ComboBox2.SelectedValue & " AND obra_generica = " &
                             obra_generica
                End If
                temp.manipuladorDatos(filtro)

            End While
        End If

        lect.Close()
        temp.cerrarConexion()

        ' Finds the row whose second column holds the selected id. If more than one matches, the
        ' last one is kept.
        Dim elemento_borrar As DataRow = tabla_empleado.NewRow
        For Each elemento As DataRow In tabla_empleado.Rows
            If elemento(1) = ComboBox2.SelectedValue Then
                elemento_borrar = elemento
            End If
        Next

        ' Entry and exit data are written before the row is removed. Both steps read
        ' ComboBox2.SelectedValue, and removing a row from the bound table can move the selection
        ' to another employee.
        If CheckBox1.Checked = True Then
            entra_en_obra()
            CheckBox1.Checked = False
        End If
        guardar_tipo_mo_indirecto_salida()

        tabla_empleado.Rows.Remove(elemento_borrar)

        ' The form stays open while employees remain, so several can be assigned in one session.
        If tabla_empleado.Rows.Count = 0 Then
            Me.Close()
        End If

        cnx.cerrarConexion()

    End Sub

    ''' <summary>
    ''' Marks the selected employee as in the listado and stores DateTimePicker9's day as the entry
    ''' date. It splits on the 1000000 threshold to choose the key column, as the insert does.
    ''' </summary>
    Private Sub entra_en_obra()
        Dim id_empleado As Integer = ComboBox2.SelectedValue
        Dim fecha_obra As Date = DateTimePicker9.Value
        Dim sSQL As String

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        If id_empleado > 1000000 Then
            sSQL = "UPDATE gstpr_prod_empleadosmeisa SET listado_zalreto = 1," &
                   " entra_listado_zalreto= (STR_TO_DATE('" & fecha_obra.ToShortDateString & "', '%d/%m/%Y'))" &
                   " WHERE id_empleado_no_solvirel = " & id_empleado & " AND obra_generica = " & obra_generica

            cnx.manipuladorDatos(sSQL)
        Else
            sSQL = "UPDATE gstpr_prod_empleadosmeisa SET listado_zalreto = 1, entra_listado_zalreto= (STR_TO_DATE('" & fecha_obra.ToShortDateString & "', '%d/%m/%Y'))" &
                   " WHERE id_empleados = " & id_empleado & " AND obra_generica = " & obra_generica

            cnx.manipuladorDatos(sSQL)
        End If

        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' The Solvirel labour type (ComboBox3), the automatic clocking of indirect staff (CheckBox2) and, with CheckBox3,
    ''' the last day in the obra (DateTimePicker10), which Form_Produccion reads back for the employee.
    ''' </summary>
    Private Sub guardar_tipo_mo_indirecto_salida()
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        ' COALESCE keeps the stored labour type when ComboBox3 has no selection, because @tipo
        ' then becomes DBNull. The IF leaves sale_listado_zalreto unchanged unless CheckBox3 is
        ' ticked. The indirecto column is always overwritten. The WHERE matches either id column,
        ' so no 1000000 split is needed here.
        Dim cmd As New MySqlCommand("UPDATE gstpr_prod_empleadosmeisa SET tipo_mo_solvirel = COALESCE(@tipo, tipo_mo_solvirel), indirecto = @indirecto,
sale_listado_zalreto = IF(@sale, @fecha_salida, sale_listado_zalreto) WHERE (id_empleados = @id OR id_empleado_no_solvirel = @id) AND obra_generica = @obra", cnx.conexion)
        cmd.Parameters.AddWithValue("@tipo", If(ComboBox3.SelectedValue, DBNull.Value))
        cmd.Parameters.AddWithValue("@indirecto", If(CheckBox2.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@sale", CheckBox3.Checked)
        ' Only the date part is sent, so the time of day on the picker does not reach the column.
        cmd.Parameters.AddWithValue("@fecha_salida", DateTimePicker10.Value.Date)
        cmd.Parameters.AddWithValue("@id", ComboBox2.SelectedValue)
        cmd.Parameters.AddWithValue("@obra", obra_generica)
        cmd.ExecuteNonQuery()
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Closes without saving anything for the current selection. Employees already saved keep their
    ''' changes.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
