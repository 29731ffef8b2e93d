' Rewrites production lines of an OT from the grid on this form, and provides two database helpers
' for the form. The button handler reads optional new values from combos whose toggle buttons
' carry Tag 1. For each selected row, it marks the original line as deleted and inserts a copy
' with those values substituted, using its own Conexion that is opened and closed around the
' command. An optional supervisor change is then written once to the OT record. consulta_datatable
' fills a DataTable from a query, and ejecutar_insert runs an insert followed by a LAST_INSERT_ID
' query; both close their connection when done.
Imports MySqlConnector
Imports DataGridViewAutoFilter

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    Private Sub bt_mot_modificar_Click(sender As Object, e As EventArgs) Handles bt_mot_modificar.Click
        Dim nota As Integer
        Dim supervisor As Integer
        Dim subasunto As Integer
        Dim jefe As Integer

        nota = cb_mot_not_nueva.SelectedValue
        ' -1 means no change: each value stays -1 unless its toggle button's Tag is 1, and the SQL
        ' below then keeps the stored column.
        supervisor = -1
        subasunto = -1
        jefe = -1

        If bt_mot_jefe_equipo.Tag = 1 Then jefe = cb_mot_jefe_equipo.SelectedValue
        If bt_mot_subasunto.Tag = 1 Then subasunto = cb_mot_subasunto.SelectedValue
        If bt_mot_supervisor.Tag = 1 Then supervisor = cb_mot_supervisor.SelectedValue

        Dim SQL_act As String
        For Each FilaSelec In dtg_lineas_modificar.SelectedRows
            ' The UPDATE stamps the old line with a deletion time and user. The INSERT...SELECT
            ' then copies that same row into a new line, sets the modifying user and time, and
            ' swaps in @subasunto or @jefe only where chosen. For example, subasunto 7 puts
            ' @subasunto in the select list and binds 7, while -1 keeps id_subasunto.
            SQL_act = "UPDATE gstpr_prod_produccion SET fecha_elimina = Now(), empleado_elimina = @auth_id WHERE id_produccion = @id_produccion ;" &
             vbNewLine &
             "INSERT INTO gstpr_prod_produccion (fecha,id_permiso, id_not, id_asunto, id_subasunto, id_empleado, id_tipohora, hr, hcl, id_codigo_improductivo, taller, Nocturno, Administracion, festiva, " & vbNewLine &
             "id_jefeequipo, id_tipo_hora_cliente, grabar_cliente, empleado_creacion, fecha_creacion, empleado_modifica, fecha_modifica, cert_administracion, " & vbNewLine &
             "observaciones_administracion, tnp, observaciones_improductivos, num_linea, subtipo_improd) " &
             "SELECT fecha,id_permiso, id_not, id_asunto, " & IIf(subasunto = -1, "id_subasunto", "@subasunto") & ", " & vbNewLine &
                 "id_empleado, id_tipohora, hr, hcl, id_codigo_improductivo, taller, Nocturno, Administracion, festiva, " & IIf(jefe = -1, "id_jefeequipo", "@jefe") & ", id_tipo_hora_cliente, " & vbNewLine &
                 "grabar_cliente, empleado_creacion, fecha_creacion, @auth_id, Now(), cert_administracion, observaciones_administracion, tnp, observaciones_improductivos, num_linea, subtipo_improd " &
                 "FROM gstpr_prod_produccion " & vbNewLine &
                 "WHERE id_produccion = @id_produccion;"

            Dim Conex As New Conexion
            If Conex.isOpen = False Then
                Conex.abrirConexion()
            End If
            Try
            Using cmd As New MySqlCommand(SQL_act, Conex.conexion)
                cmd.Parameters.AddWithValue("@auth_id", _auth_id)
                cmd.Parameters.AddWithValue("@id_produccion", dtg_lineas_modificar.Rows(FilaSelec.Index).Cells("id_produccion").Value)
                ' Parameters are bound only when their placeholder was written into the SQL above.
                If subasunto <> -1 Then cmd.Parameters.AddWithValue("@subasunto", subasunto)
                If jefe <> -1 Then cmd.Parameters.AddWithValue("@jefe", jefe)
                cmd.ExecuteNonQuery()
            End Using
            Finally
                Conex.cerrarConexion()
            End Try
        Next
        ' The supervisor belongs to the OT (gstpr_prod_not.id_supervisor), not to its lines.
        If supervisor <> -1 Then
            Dim Conex As New Conexion
            Using cmd As New MySqlCommand("UPDATE gstpr_prod_not SET id_supervisor = @supervisor WHERE id_not = @id_not", Conex.conexion)
                cmd.Parameters.AddWithValue("@supervisor", supervisor)
                cmd.Parameters.AddWithValue("@id_not", nota)
                cmd.ExecuteNonQuery()
            End Using
            Conex.cerrarConexion()
        End If

        cb_mot_not_nueva.SelectedValue = nota


    End Sub

    Public Function consulta_datatable(sql As String) As DataTable
        Dim _tabla As New DataTable
        Dim conexion_sql As New Conexion
        If conexion_sql.isOpen = False Then
            conexion_sql.abrirConexion()
        End If
        Try
            Using _mysqldata As New MySqlDataAdapter(sql, conexion_sql.conexion)
                _tabla.Clear()
                _mysqldata.Fill(_tabla)
            End Using
        Finally
            conexion_sql.cerrarConexion()
        End Try
        Return _tabla
    End Function

    Public Function ejecutar_insert(sql As String, tabla As String) As Integer
        Dim Conex As New Conexion
        Dim informacion As Integer
        If Conex.isOpen = False Then
            Conex.abrirConexion()
        End If

        ' Appends the identity query, adding a semicolon only when the statement lacks one, so
        ' "INSERT ...;" and "INSERT ..." both become two statements.
        If sql.Substring(sql.Length - 1, 1) = ";" Then
            sql = sql & " SELECT LAST_INSERT_ID()"
        Else
            sql = sql & "; SELECT LAST_INSERT_ID()"
        End If

        informacion = Conex.manipuladorDatos(sql)

        Conex.cerrarConexion()
        Return informacion
    End Function

End Class
