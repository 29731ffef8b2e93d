' Handles the part of the production form that lists the employees of the current obra_generica
' who have no production on the chosen date, and files their hours. Choosing a responsible in
' ComboBox1 fills three lists: that responsible's pending employees, all pending
' responsible-employee pairs, and the codes kept in cuenta_empleados. Clicking a list entry shows
' the names in a tooltip, and double-clicking sends the employee to ComboBox16, which Button3 uses
' to stamp a leaving date. insertarBBDD and Norlalor_envia_Cybenor both call
' obtener_historico_contrato first, which leaves the active contract and any existing clock record
' in the shared fields id_contrato and id_hist_picaje. insertarBBDD also relies on
' crear_parte_novita setting id_parte_hora.
Imports MySqlConnector

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stamps the picked date as sale_listado_zalreto for the ComboBox16 employee in the current
    ''' obra_generica. consulta_ultimo_responsable lists an employee only while that value is on or
    ''' after the picked day, so the employee still shows on that day and drops out from the next
    ''' day on.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim cn As New Conexion
        Dim cod_empleado As Integer = ComboBox16.SelectedValue
        Dim year As String = DateTimePicker1.Value.Year
        ' Month and day are zero-padded so the string keeps a fixed year-month-day form. For
        ' example, month 3 and day 5 give "03" and "05".
        Dim mes = Format(DateTimePicker1.Value.Month, "00")
        Dim ndia = Format(DateTimePicker1.Value.Day, "00")
        Dim fecha As String = year & "-" & mes & "-" & ndia
        If Not cn.isOpen() Then cn.abrirConexion()
        Dim miQuery As String = "UPDATE gstpr_prod_empleadosmeisa SET sale_listado_zalreto='" & fecha & "' WHERE id_empleados = " & cod_empleado &
            " AND obra_generica = " & id_obra_generica
        cn.manipuladorDatos(miQuery)
        cn.cerrarConexion()
        ' Focus goes back to ComboBox16 so the next employee can be chosen straight away.
        ComboBox16.Select()

    End Sub

    ''' <summary>
    ''' Resets the count and empties cuenta_empleados before refreshing, so ListBox3 and TextBox6
    ''' start from zero for the newly chosen responsible.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        cuenta = 0
        If Not IsNothing(cuenta_empleados) Then
            cuenta_empleados.Clear()
        End If
        TextBox6.Text = cuenta
        consulta_ultimo_responsable(ListBox1)
    End Sub
    Private Sub consulta_ultimo_responsable(sender As ListBox)
        Dim cn As New Conexion()
        If Not cn.isOpen() Then cn.abrirConexion()
        Dim consulta, consulta2 As String

        ' Selects employees whose last responsible is the ComboBox1 value, who are listed in the
        ' obra on the picked date (entered on or before it, and either not left or leaving on or
        ' after it), and who have no undeleted gstpr_prod_produccion row on that date. The
        ' yyyy/MM/dd form is accepted by MySQL as a date literal.
        consulta = "SELECT 
ur.cod_empleado, 
ur.cod_ultimo_responsable
FROM gstpr_prod_ultimo_responsable AS ur
LEFT JOIN gstpr_prod_empleadosmeisa AS e ON e.id_empleados=ur.cod_empleado
WHERE ur.cod_ultimo_responsable= @responsable AND obra_generica = " &
            id_obra_generica & "
AND e.id_empleados IN (SELECT id_empleados FROM gstpr_prod_empleadosmeisa 
WHERE obra_generica = " & id_obra_generica & "
AND entra_listado_zalreto <='" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "' AND (sale_listado_zalreto >= '" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "' OR sale_listado_zalreto IS NULL) )
AND ur.cod_empleado NOT IN (
SELECT DISTINCT ur.cod_empleado
FROM gstpr_prod_ultimo_responsable AS ur
INNER JOIN gstpr_prod_produccion AS p ON p.id_empleado=ur.cod_empleado 
WHERE ur.cod_ultimo_responsable= @responsable AND p.fecha = '" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "' AND p.fecha_elimina IS NULL)"


        Dim da As New MySqlDataAdapter(consulta, cn.conexion)
        ' Only the responsible is bound as a parameter, and it is used in both places where
        ' @responsable appears; the obra and the date are concatenated into the text.
        da.SelectCommand.Parameters.AddWithValue("@responsable", ComboBox1.SelectedValue.ToString)

        ' The table is cleared first because Fill appends rows, and entries left from the previous
        ' responsible would otherwise stay in ListBox1.
        tabla6.Clear()
        da.Fill(tabla6)

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()

        ' ListBox1 holds bare employee codes; its Click and DoubleClick handlers convert
        ' SelectedItem back to Integer.
        For Each row In tabla6.Rows
            Dim cod_empleado As Integer = row("cod_empleado")
            ListBox1.Items.Add(cod_empleado)
        Next

        ' Applies the same listing and date filters for every responsible, ordered by responsible
        ' and then employee. Unlike the first query, its exclusion drops any employee with
        ' production on the date, whichever responsible that employee is linked to.
        consulta2 = "SELECT 
ur.cod_empleado, 
ur.cod_ultimo_responsable
FROM gstpr_prod_ultimo_responsable AS ur
LEFT JOIN gstpr_prod_empleadosmeisa AS e ON e.id_empleados=ur.cod_empleado
WHERE obra_generica = " & id_obra_generica & "
AND e.id_empleados IN (SELECT id_empleados FROM gstpr_prod_empleadosmeisa 
WHERE obra_generica = " & id_obra_generica & "
AND entra_listado_zalreto <='" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "' AND (sale_listado_zalreto >= '" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "' OR sale_listado_zalreto IS NULL) )
AND ur.cod_empleado NOT IN (
SELECT DISTINCT ur.cod_empleado
FROM gstpr_prod_ultimo_responsable AS ur
INNER JOIN gstpr_prod_produccion AS p ON p.id_empleado=ur.cod_empleado
WHERE p.fecha = '" & DateTimePicker1.Value.ToString("yyyy/MM/dd") & "' AND p.fecha_elimina IS NULL) ORDER BY ur.cod_ultimo_responsable, ur.cod_empleado"

        Dim da2 As New MySqlDataAdapter(consulta2, cn.conexion)

        tabla7.Clear()
        da2.Fill(tabla7)
        For Each row In tabla7.Rows
            ' Each entry reads "responsible-employee", for example "12-345". The ListBox2 handlers
            ' split on "-" and take index 0 as the responsible and index 1 as the employee.
            Dim concatene As String = row("cod_ultimo_responsable") & "-" & row("cod_empleado")
            ListBox2.Items.Add(concatene)
        Next
        ' ListBox3 mirrors cuenta_empleados; when this runs from the ComboBox1 handler, that list
        ' has just been emptied.
        If cuenta_empleados IsNot Nothing Then
            For Each item As String In cuenta_empleados
                ListBox3.Items.Add(item)
            Next
        End If

        cn.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Shows the clicked employee's full name as a tooltip. If the query returns several rows the
    ''' last one wins; with no row, nombre stays unset.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        Dim cn As New Conexion()
        If Not cn.isOpen() Then cn.abrirConexion()
        Dim rSql As MySqlDataReader
        Dim cod_empleado As Integer = ListBox1.SelectedItem
        Dim nombre As String
        Dim consulta = "SELECT nombre_completo FROM empleados
            WHERE cod_empleado= " & cod_empleado
        rSql = cn.consulta(consulta)
        While rSql.Read
            nombre = rSql.Item("nombre_completo")
        End While
        rSql.Close()
        cn.cerrarConexion()
        ToolTip1.SetToolTip(ListBox1, nombre)
    End Sub

    ''' <summary>
    ''' Copying the code into ComboBox16 makes it the employee that Button3 acts on.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Dim cod_empleado As Integer = ListBox1.SelectedItem
        ComboBox16.SelectedValue = cod_empleado
    End Sub

    ''' <summary>
    ''' Does the same name lookup for ListBox3, whose entries come from cuenta_empleados as strings
    ''' and are converted to Integer here.
    ''' </summary>
    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        Dim cn As New Conexion
        Dim rSql As MySqlDataReader
        Dim cod_empleado As Integer = ListBox3.SelectedItem
        If Not cn.isOpen() Then cn.abrirConexion()
        Dim nombre As String
        Dim consulta = "SELECT nombre_completo FROM empleados
            WHERE cod_empleado= " & cod_empleado
        rSql = cn.consulta(consulta)
        While rSql.Read
            nombre = rSql.Item("nombre_completo")
        End While
        rSql.Close()
        cn.cerrarConexion()
        ToolTip1.SetToolTip(ListBox3, nombre)
    End Sub

    Private Sub ListBox3_DoubleClick(sender As Object, e As EventArgs) Handles ListBox3.DoubleClick
        Dim cod_empleado As Integer = ListBox3.SelectedItem
        ComboBox16.SelectedValue = cod_empleado
    End Sub

    ''' <summary>
    ''' Builds a tooltip of the form "responsible name-employee name" from the selected pair. The
    ''' guard stops a click on an empty area from splitting Nothing.
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        If ListBox2.SelectedItem Is Nothing Then Exit Sub
        Dim cn As New Conexion
        Dim rSql As MySqlDataReader
        ' For "12-345", cod_empleado1 becomes 345 (the employee) and cod_empleado2 becomes 12 (the
        ' responsible).
        Dim cod_empleado1 As Integer = Split(ListBox2.SelectedItem, "-")(1)
        Dim cod_empleado2 As Integer = Split(ListBox2.SelectedItem, "-")(0)
        If Not cn.isOpen() Then cn.abrirConexion()
        Dim nombre As String
        Dim consulta = "SELECT nombre_completo FROM empleados
            WHERE cod_empleado= " & cod_empleado2
        rSql = cn.consulta(consulta)
        While rSql.Read
            nombre = rSql.Item("nombre_completo")
        End While
        rSql.Close()
        ' The employee's name is appended after a dash. If the employee has no row, the tooltip
        ' holds only the responsible's name.
        Dim consulta2 = "SELECT nombre_completo FROM empleados
            WHERE cod_empleado= " & cod_empleado1
        rSql = cn.consulta(consulta2)
        While rSql.Read
            nombre = nombre & "-" & rSql.Item("nombre_completo")
        End While
        rSql.Close()
        cn.cerrarConexion()
        ToolTip1.SetToolTip(ListBox2, nombre)
    End Sub

    ''' <summary>
    ''' Only the employee half of the pair is sent to ComboBox16.
    ''' </summary>
    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        If ListBox2.SelectedItem Is Nothing Then Exit Sub
        Dim cod_empleado As Integer = Split(ListBox2.SelectedItem, "-")(1)
        ComboBox16.SelectedValue = cod_empleado
    End Sub
    ''' <summary>
    ''' Sets the shared fields id_contrato and id_hist_picaje, which insertarBBDD and
    ''' Norlalor_envia_Cybenor read straight after calling this. Both fields are reset first, so
    ''' values from a previous employee cannot carry over.
    ''' </summary>
    Private Sub obtener_historico_contrato(cod_empleado As Long, fecha As String, subasunto As String)
        Dim cn As New Conexion
        Dim lector As MySqlDataReader
        Dim consulta As String
        id_hist_picaje = Nothing
        id_contrato = Nothing
        If Not cn.isOpen() Then cn.abrirConexion()

        ' Matches the contract whose f_alta to f_baja range contains fecha; a null f_baja leaves
        ' the range open. Only id_historico_contrato is read here. GROUP BY e.cod_empleado keeps
        ' the result to at most one row.
        consulta = "SELECT 
                                               e.cod_empleado,
                                               e.cod_RRHH,
                                               CONCAT(e.apellidos, ', ', e.nombre) AS nombre_completo,
                                               GROUP_CONCAT(IF(l.num_corto IS NOT NULL AND l.num_largo IS NOT NULL, CONCAT(IFNULL(l.num_corto, ''), IF(l.num_corto IS NULL OR l.num_largo IS NULL, '', ' - ') , IFNULL(l.num_largo, '')), 'N/A')) AS tlf_empleado,
                                               cc.id_centro_cotizacion,
                                               IF(cc.centro_cotizacion IS NOT NULL, CONCAT(cc.centro_cotizacion, ' (', emp.empresa, ')'),NULL) AS centro_cotizacion,
                                               CONCAT(IFNULL(IF(hc.h <> 'H','S',hc.h), ''),IFNULL(hc.id_contrato, '')) AS retribucion,
                                               IF(hc.d_i <> 'I','D',hc.d_i) AS d_i,
                                               hc.id_historico_contrato,
                                         z.email,
                                               If(hc.f_baja IS NULL, if(hc.f_alta > NOW(), 'Prevision de entrada', if(hc.f_alta < NOW(),'Alta', 'Sin Histórico')),if(hc.f_baja < NOW(),'En Cartera', 'Alta (con Baja planificada)')) as estado_empleado,
                                               hc.f_alta,
                                               hc.f_baja
                                FROM empleados AS e 
                                INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND ('" & fecha & "' >= hc.f_alta AND ('" & fecha & "' <= hc.f_baja OR hc.f_baja IS NULL))
                                LEFT JOIN centros_cotizacion AS cc ON cc.id_centro_cotizacion = hc.id_centro_cotizacion
                                LEFT JOIN empresas AS emp ON emp.cod_empresa = cc.cod_empresa
                                LEFT JOIN emails_zimbra AS z ON z.id_email = e.id_email
                                LEFT JOIN historico_lineas_empleados AS hl On hl.id_empleado = e.cod_empleado AND hl.f_fin IS NULL
                                LEFT JOIN lineas_telefonicas AS l On l.id_linea = hl.id_linea
                                WHERE e.cod_empleado = " & cod_empleado & " GROUP BY e.cod_empleado
                                ORDER BY e.apellidos ASC, e.nombre ASC"
        lector = cn.consulta(consulta)
        While lector.Read
            id_contrato = lector.Item("id_historico_contrato")
        End While
        lector.Close()
        ' Without a contract, the clock record is looked up by employee; with one, it is looked up
        ' by contract id. An empty subasunto is matched with IS NULL because = NULL never matches.
        ' For example, "" gives "id_subasunto IS NULL" and "7" gives "id_subasunto = 7".
        If id_contrato = "" Or id_contrato = Nothing Then
            consulta = "SELECT 
                                id_hist_picaje
                                FROM historico_picajes 
                                WHERE id_empleado = " & cod_empleado & " AND id_subasunto " & IIf(subasunto = "", "IS NULL", "= " & subasunto) & " AND f_picaje = '" & fecha & "'"
            lector = cn.consulta(consulta)
            ' When no record matches, id_hist_picaje stays Nothing, and insertarBBDD takes that as
            ' the signal to insert a new record.
            While lector.Read
                id_hist_picaje = IIf(IsNothing(lector.Item("id_hist_picaje")), 0, lector.Item("id_hist_picaje"))
            End While
            lector.Close()
        Else
            consulta = "SELECT 
                                id_hist_picaje
                                FROM historico_picajes 
                                WHERE id_historico_contrato = " & id_contrato & " AND id_subasunto " & IIf(subasunto = "", "IS NULL", "= " & subasunto) & " AND f_picaje = '" & fecha & "'"
            lector = cn.consulta(consulta)
            While lector.Read
                id_hist_picaje = IIf(IsNothing(lector.Item("id_hist_picaje")), 0, lector.Item("id_hist_picaje"))
            End While
            lector.Close()
        End If
        cn.cerrarConexion()
    End Sub
    Private Sub crear_parte_novita()
        Dim cn As New Conexion
        Dim lector As MySqlDataReader
        Dim consulta As String
        If Not cn.isOpen() Then cn.abrirConexion()
        Dim cod_admin As Integer = ComboBox1.SelectedValue
        Dim fh = DateTimePicker1.Value
        ' There is one hours sheet per date and responsible. An existing one is reused and a new
        ' one is inserted only when none is found, where id_parte_existente stays 0.
        consulta = "SELECT id_parte_hora FROM partes_horas WHERE fh_parte_hora = '" & fh.ToString("yyyy-MM-dd") & "' AND id_empleado_parte= " & cod_admin
        lector = cn.consulta(consulta)
        Dim id_parte_existente As Integer
        While lector.Read
            id_parte_existente = IIf(IsNothing(lector.Item("id_parte_hora")), 0, lector.Item("id_parte_hora"))
        End While
        lector.Close()
        ' id_parte_hora is a shared field; insertarBBDD writes it into the new clock record.
        id_parte_hora = id_parte_existente
        If id_parte_existente = 0 Then
            consulta = "INSERT INTO partes_horas (fh_parte_hora, id_empleado_parte) VALUES ('" & fh.ToString("yyyy-MM-dd") & "', " & cod_admin & ")"
            cn.manipuladorDatos(consulta)
            id_parte_hora = cn.ultimo_id("partes_horas")
        End If
        cn.cerrarConexion()
    End Sub
    ''' <summary>
    ''' Queues the hours of one type for employee e on date f in gsepr_prod_envio_cybenor, linked to
    ''' production row id_produccion and to the user in _auth_id.
    ''' </summary>
    Private Sub Norlalor_envia_Cybenor(e As String, id_subasunto As String, f As String, id_tipo_hora As String, hr As Double, id_produccion As Integer)
        obtener_historico_contrato(e, f, id_subasunto)
        Dim cn As New Conexion
        Dim pendiente As Integer = 0
        Dim id_hist_contrato As String = ""
        ' When no contract is active on f, the row is stored with a null contract and pendiente
        ' set to 1.
        If id_contrato = Nothing Then
            id_hist_contrato = "null"
            pendiente = 1
        Else
            id_hist_contrato = id_contrato
        End If
        If Not cn.isOpen() Then cn.abrirConexion()
        Try
            cn.mytrans = cn.conexion.BeginTransaction()
            ' Replacing the comma turns a comma decimal separator into a point, so 7,5 is written
            ' as 7.5. id_subasunto and id_tipo_hora are inserted unquoted, so they must hold
            ' numeric text.
            Dim sql As String = "INSERT INTO gsepr_prod_envio_cybenor (id_responsable_parte_norlalor, id_produccion_norlalor, id_historico_contrato, pendiente, id_empleado, id_subasunto, fecha, id_tipo_hora, horas, 
hora_envio_documento) VALUES (" & _auth_id & ", " & id_produccion & ", " & id_hist_contrato & ", " & pendiente & ", " & e & ", " & id_subasunto & ", '" & f & "', " & id_tipo_hora & ", " & hr.ToString().Replace(",", ".") & ", Now())"
            cn.manipuladorDatos(sql)
            cn.mytrans.Commit()
            cn.cerrarConexion()
        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller carries on after a failed insert.
            cn.mytrans.Rollback()
            MsgBox("No se ha podido insertar el picaje: " + ex.Message)
            cn.cerrarConexion()
        End Try
    End Sub
    ''' <summary>
    ''' Records the hours of one type for employee e on date f. It reuses the clock record found by
    ''' obtener_historico_contrato or creates one, then adds a desglose_picaje row on every call.
    ''' </summary>
    Private Sub insertarBBDD(e As String, id_subasunto As String, f As String, id_tipo_hora As String, hr As Double)

        obtener_historico_contrato(e, f, id_subasunto)
        Dim cn As New Conexion
        Dim lector As MySqlDataReader
        Dim pendiente As Integer = 0
        Dim id_hist_contrato As String = ""
        Dim cod_empl As String = ""
        ' The record is keyed by contract when one exists; otherwise it is keyed by employee and
        ' flagged is_pdte_revisar = 1. Exactly one of the two columns gets a value and the other
        ' is written as null.
        If id_contrato = Nothing Then
            id_hist_contrato = "null"
            cod_empl = e
            pendiente = 1
        Else
            id_hist_contrato = id_contrato
            cod_empl = "null"
        End If
        If Not cn.isOpen() Then cn.abrirConexion()
        Try
            ' This must run before the insert below, because that insert writes the id_parte_hora
            ' it sets.
            crear_parte_novita()
            cn.mytrans = cn.conexion.BeginTransaction()
            Dim sql = ""
            ' A value of "0" or Nothing means no clock record exists yet for that contract or
            ' employee, subasunto and date.
            If id_hist_picaje = "0" Or id_hist_picaje = Nothing Then
                sql = "INSERT INTO historico_picajes (id_historico_contrato, id_empleado, revision, id_subasunto, f_picaje, observaciones, id_empleado_creacion, fh_creacion_picaje, is_pdte_revisar, origen_picaje, id_parte_hora) VALUES (" & id_hist_contrato & ", " & cod_empl & ", 1, " & IIf(id_subasunto = "", "NULL", id_subasunto) & ", '" & f & "', Null, " & _auth_id & ", NOW(), " & pendiente & ", 'Darwing', " & id_parte_hora & ");"
                cn.manipuladorDatos(sql)
                ' The last id generated on this connection is taken as the id of the record just inserted.
                lector = cn.consulta("SELECT LAST_INSERT_ID() AS ult")
                While lector.Read
                    ' Appending "" turns the id into a string so it can be concatenated into the
                    ' breakdown insert.
                    id_hist_picaje = lector.Item("ult") & ""
                End While
                lector.Close()
            End If
            sql = ""
            ' A breakdown row is inserted even when the clock record already existed, so two calls
            ' with the same hour type add two rows.
            sql = sql & " INSERT INTO desglose_picaje (id_historico_picaje, id_tipo_hora, horas) VALUES (" + id_hist_picaje + ", " + id_tipo_hora + ", " + hr.ToString().Replace(",", ".") + "); "
            cn.manipuladorDatos(sql)
            cn.mytrans.Commit()
            cn.cerrarConexion()
        Catch ex As Exception
            cn.mytrans.Rollback()
            MsgBox("No se ha podido insertar el picaje: " + ex.Message)
            cn.cerrarConexion()
        End Try

    End Sub

    ''' <summary>
    ''' Opens NOT_Cliente preloaded with the current asunto, subasunto, user, permissions, client
    ''' and contract, plus the OT and reopening values from the form.
    ''' </summary>
    Private Sub Label7_DoubleClick(sender As Object, e As EventArgs) Handles Label7.DoubleClick
        Dim cn As New Conexion

        If Not cn.isOpen() Then cn.abrirConexion()
        ' id_not_nuevo_alta_ is set to -1 before the form opens.
        id_not_nuevo_alta_ = -1

        Dim lector As MySqlDataReader
        Dim cliente As String = ""
        Dim contrato As String = ""

        ' A RadioButton in Panel1 must be checked; otherwise FirstOrDefault returns Nothing and
        ' reading Text throws. The caption is passed on as asunto_.
        Dim radio = Panel1.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked).Text


        ' Looks up the client name and contract for the current asunto. If several rows match the
        ' last one wins, and appending "" turns a null client into an empty string.
        Dim consultaC As String = "SELECT cl.cliente, cc.contrato FROM gstpr_prod_contrato_cliente as cc
LEFT JOIN clientes AS cl on cl.id_cliente=cc.id_cliente 
WHERE cc.id_asunto= " & asunto
        Dim da As New MySqlDataAdapter(consultaC, cn.conexion)

        lector = cn.consulta(consultaC)
        While lector.Read
            cliente = lector.Item("cliente") & ""
            contrato = lector.Item("contrato")
        End While

        lector.Close()
        cn.cerrarConexion()

        NOT_Cliente.id_asunto_ = asunto
        NOT_Cliente._auth_id = _auth_id
        NOT_Cliente.id_cliente_ = id_cliente
        NOT_Cliente._permisos = _permisos
        NOT_Cliente.id_subasunto = subasunto
        NOT_Cliente.cliente_ = cliente
        NOT_Cliente.contrato_ = contrato
        ' -1 is passed when no OT is selected in ComboBox5.
        NOT_Cliente.N_ot_ = IIf(IsNothing(ComboBox5.SelectedValue), -1, ComboBox5.SelectedValue)
        NOT_Cliente.N_ot_texto = ComboBox5.Text
        ' The reopening value defaults to "1" when TextBox1 is empty.
        NOT_Cliente.reapertura_ = IIf(TextBox1.Text = "", "1", TextBox1.Text)
        NOT_Cliente.asunto_ = radio
        NOT_Cliente.Show()

    End Sub
End Class
