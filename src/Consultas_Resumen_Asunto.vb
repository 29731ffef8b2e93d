' Builds the data behind the asunto summary screens from MySQL for the asunto fixed at
' construction in id_asunto_: selection lists, daily and accumulated hour reports, order (OT)
' counts, executed and certified amounts, and per-line contract reports. Each method that runs SQL
' creates its own Conexion, opens it, builds the text mostly by concatenating id_asunto_ and
' chosen fragments while binding most dates as parameters, and closes the connection before
' returning. Most query methods clear and refill one private DataTable field and return that same
' object, so the next call of the same method changes a table the caller still holds. The _JR
' methods read periodo_informeJR and F_fin, which callers set beforehand, and some methods read
' controls on the Resumen_Asunto form directly.
Imports MySqlConnector
Public Class Consultas_Resumen_Asunto
    Private todosEmpleados As New DataTable
    Private idsEmpleados As New Hashtable
    ''' <summary>
    ''' Shared by GetDifeciasContrato and GetResumenHorasMensual: both clear and refill this one
    ''' table, so a call to either replaces the rows the other returned. Clear keeps the columns and
    ''' Fill adds any missing ones, so after both have run the table carries the columns of both
    ''' queries.
    ''' </summary>
    Private todosDiferencias As New DataTable
    Private todossupervisores As New DataTable
    Private todossubasuntos As New DataTable
    Private todosAdministracion As New DataTable
    Private todosNot As New DataTable
    Private todosLineasContrato As New DataTable
    Private todosHorasNorlalorCybenor As New DataTable
    Private todosHorasNorlalorCybenor_totales As New DataTable
    ''' <summary>
    ''' Returned by GetInformeProduccion and cleared on each of its calls; InformeProduccionDiaDia
    ''' copies its rows out day by day before the next call clears them.
    ''' </summary>
    Private todosInfProduccion As New DataTable
    ''' <summary>
    ''' Built by InformeProduccionDiaDia as a Clone of the daily report layout and replaced by a new
    ''' table on each run.
    ''' </summary>
    Private todosInfProduccionDiaDia As New DataTable
    Private todosDiferenciaProdccEjecutado As New DataTable
    Private ParteHorasTodosEmpleadosMes As New DataTable
    Private ParteHorasTodosEmpleadosMesINCIDENCIAS As New DataTable
    Private ImproductivosDiaJR As New DataTable
    Private ImproductivosTotalJR As New DataTable
    Private HorasDiaJR As New DataTable
    Private OTsDiaJR As New DataTable
    Private OTsTotalJR As New DataTable
    Private ProlongacionesDiaJR As New DataTable
    Private ProlongacionesAcumuladoJR As New DataTable
    Private TodosImporductivos As New DataTable
    ''' <summary>
    ''' Shared by Getconsulta_lineas_contrato and Getconsulta_lineas_contrato2, so calling either
    ''' one replaces the rows the other returned.
    ''' </summary>
    Private EjecutadoCertificadoLineasContrato As New DataTable
    ''' <summary>
    ''' Period switch for the _JR methods: 0 reports the single day passed as fecha, and 1 reports
    ''' from fecha to F_fin. The accumulated variants end at fecha for 0 and at F_fin for 1.
    ''' </summary>
    Public periodo_informeJR As Integer = 0
    ''' <summary>
    ''' End date used when periodo_informeJR is 1. It is compared with date columns, so it has to be
    ''' text MySQL reads as a date, such as yyyy-MM-dd.
    ''' </summary>
    Public F_fin As String
    Public _auth_id As String
    ''' <summary>
    ''' Integer asunto id that is concatenated straight into most SQL text in this class. Because it
    ''' is an Integer, the inserted text holds only digits and possibly a minus sign.
    ''' </summary>
    Public id_asunto_ As Integer
    Public id_cliente As Integer
    ''' <summary>
    ''' asunto is converted with CInt, so text that is not numeric throws here. id_cliente arrives
    ''' as a String and is converted implicitly when stored in the Integer field, so it must be
    ''' numeric too.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String)
        id_asunto_ = CInt(asunto)
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub

    ''' <summary>
    ''' Returns employees whose most recent contract, the one with the latest f_alta, is still open
    ''' or ended less than 90 days ago. nombre is built as apellidos, nombre_cod_empleado and codigo
    ''' holds the employee code. For example, an employee whose last contract ended 100 days ago is
    ''' left out, while one with no f_baja is kept. The same call rebuilds idsEmpleados.
    ''' </summary>
    Public Function GetEmpleados() As DataTable
        ' Cleared before the query so that codes of employees no longer returned do not survive
        ' from an earlier call.
        idsEmpleados.Clear()
        ' Each call works on its own Conexion and closes it at the end of the normal path, so no
        ' connection state carries between the methods of this class.
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
INNER JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado and hc.f_alta = (SELECT max(x.f_alta) FROM historico_contratos as x WHERE x.cod_empleado= e.cod_empleado) 
And (hc.f_baja IS NULL or hc.f_baja > DATE_SUB(now(),INTERVAL 90 DAY))"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todosEmpleados.Clear()
        comand.Fill(todosEmpleados)
        For Each item In todosEmpleados.Rows
            ' Hashtable.Add throws on a duplicate key, so ContainsKey skips a code that was
            ' already added. Duplicates occur when two contracts of one employee share the latest
            ' f_alta, which gives two rows for the same code.
            If Not idsEmpleados.ContainsKey(item("codigo")) Then
                idsEmpleados.Add(item("codigo"), todosEmpleados)
            End If
        Next
        c.cerrarConexion()
        Return Me.todosEmpleados
    End Function

    ''' <summary>
    ''' Returns the live hashtable, not a copy. It is empty until GetEmpleados has run and changes
    ''' on each later GetEmpleados call.
    ''' </summary>
    Public Function getIdsEmpleados() As Hashtable
        Return Me.idsEmpleados
    End Function

    ''' <summary>
    ''' Orders (not_nueva) of the asunto as nombre/codigo pairs. GetFiltrocombobox_improductivos
    ''' filters on the nombre column, so lists built with these aliases can be searched by it.
    ''' </summary>
    Public Function GetNot() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT not_nueva AS nombre, id_not AS codigo FROM gstpr_prod_not WHERE id_asunto= " & id_asunto_

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todosNot.Clear()
        comand.Fill(todosNot)
        c.cerrarConexion()
        Return Me.todosNot
    End Function

    Public Function GetDifeciasContrato() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT capitulo AS nombre, id_capitulo_tnp_zalreto as codigo FROM gstpr_prod_capitulos_tnp_zalreto WHERE id_asunto = " & Me.id_asunto_ & " ORDER BY id_capitulo_tnp_zalreto"
        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todosDiferencias.Clear()

        comand.Fill(todosDiferencias)
        c.cerrarConexion()

        Return Me.todosDiferencias
    End Function

    ''' <summary>
    ''' Supervisors are filtered by id_cliente rather than by the asunto, so every asunto of the
    ''' same client gets the same list.
    ''' </summary>
    Public Function GetSupervisor() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT supervisor AS nombre, id_supervisor AS codigo FROM gstpr_prod_supervisores WHERE id_cliente= " & Me.id_cliente

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todossupervisores.Clear()
        comand.Fill(todossupervisores)
        c.cerrarConexion()
        Return Me.todossupervisores
    End Function

    ''' <summary>
    ''' Sub-asuntos of the asunto as nombre/codigo pairs, the same shape as the other selection
    ''' lists in this class.
    ''' </summary>
    Public Function GetSubasunto() As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT nombre_subasunto AS nombre, id_subasunto AS codigo FROM subasuntos WHERE id_asunto= " & id_asunto_

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todossubasuntos.Clear()
        comand.Fill(todossubasuntos)
        c.cerrarConexion()
        Return Me.todossubasuntos
    End Function

    ''' <summary>
    ''' Looks up the name for the asunto passed in, not for id_asunto_, through Conexion.consulta.
    ''' The loop keeps the value of the last row read, and when no row matches the function returns
    ''' Nothing.
    ''' </summary>
    Public Function GetNombreAsunto(asunto As Integer) As String
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        Dim reader As MySqlDataReader
        sql = "SELECT asunto AS nombre FROM asuntos WHERE id_asunto= " & asunto
        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        reader = c.consulta(sql)
        Dim nombre_asunto As String
        While reader.Read()
            nombre_asunto = reader.Item("nombre")
        End While
        reader.Close()
        c.cerrarConexion()
        Return nombre_asunto
    End Function

    ''' <summary>
    ''' Contract price lines of the asunto, with codigo set to id_preciario and nombre set to linea
    ''' - descripcion. id_preciario is the value that certificate and executed rows store in their
    ''' linea column, as the joins on pc.id_preciario elsewhere in this class show.
    ''' </summary>
    Public Function GetLineasContrato() As DataTable

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "Select p.id_preciario As codigo, CONCAT(p.linea, ' - ', p.descripcion) AS nombre FROM gstpr_prod_preciario AS p
WHERE p.id_asunto= " & id_asunto_

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todosLineasContrato.Clear()
        comand.Fill(Me.todosLineasContrato)
        c.cerrarConexion()
        Return Me.todosLineasContrato
    End Function

    ''' <summary>
    ''' Per-employee comparison for one day: clocked hours set against the production hours recorded
    ''' for the asunto, with fecha used as the single day for both sources.
    ''' </summary>
    Public Function GetHorasNorlalorCybenor(fecha As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' Two sources are stacked: clocked hours from historico_picajes (horas_Cybenor) and
        ' production rows from gstpr_prod_produccion (hr and hcl). Each branch puts '' in the
        ' columns it does not supply, and the outer SUM treats '' as 0. An employee found in both
        ' sources gets one row with both figures, for example 8 clocked hours with 7.5 hr and 7
        ' hcl. hcl_Norlalor_graban counts hcl only when grabar_cliente is 'S', and deleted production
        ' rows are skipped.
        sql = "SELECT
z.cod_empleado,
z.nombre_completo,
sum(z.horas_Cybenor) as horas_Cybenor,
sum(z.hr_Norlalor) as hr_Norlalor,
sum(z.hcl_Norlalor_graban) as hcl_Norlalor_graban,
sum(z.hcl_Norlalor_total) as hcl_Norlalor_total
FROM
(SELECT
c.cod_empleado,
e.nombre_completo,
hp.f_picaje as fecha,
sum(d.horas) as horas_Cybenor,
'' as hr_Norlalor,
'' as hcl_Norlalor_graban,
'' as hcl_Norlalor_total
FROM historico_picajes as hp
LEFT JOIN historico_contratos as c on c.id_historico_contrato=hp.id_historico_contrato
LEFT JOIN subasuntos as s on s.id_subasunto=hp.id_subasunto
LEFT JOIN empleados as e on e.cod_empleado=c.cod_empleado
LEFT JOIN desglose_picaje as d on d.id_historico_picaje=hp.id_hist_picaje 
WHERE s.id_asunto= " & Me.id_asunto_ & " AND hp.f_picaje= @fecha GROUP BY c.cod_empleado
UNION
SELECT
p.id_empleado as cod_empleado,
e.nombre_completo,
p.fecha as fecha,
'' as horas_Cybenor,
sum(p.hr) as hr_Norlalor,
IF(p.grabar_cliente='S', sum(p.hcl), 0) as hcl_Norlalor_graban,
sum(p.hcl) as hcl_Norlalor_total
FROM gstpr_prod_produccion as p 
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
WHERE p.fecha_elimina IS NULL AND p.id_asunto= " & Me.id_asunto_ & " AND p.fecha= @fecha GROUP BY cod_empleado) as z
GROUP BY z.cod_empleado"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        ' fecha is bound as a parameter and compared with the date columns, so it has to be text
        ' MySQL reads as a date, such as yyyy-MM-dd. The same parameter serves both branches of
        ' the union.
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        todosHorasNorlalorCybenor.Clear()
        comand.Fill(Me.todosHorasNorlalorCybenor)
        c.cerrarConexion()
        Return Me.todosHorasNorlalorCybenor
    End Function

    ''' <summary>
    ''' acumulado picks the window: 1 is the calendar month and year of fecha, 2 is the current
    ''' month and year from Now, and 3 means no date limit. Any other value leaves both strings
    ''' Nothing, which concatenate as empty, so it behaves like 3.
    ''' </summary>
    Public Function GetHorasNorlalorCybenor_totales(acumulado As Integer, fecha As String) As DataTable
        Dim periodo As Integer = acumulado
        Dim condicion1 As String
        Dim condicion2 As String
        Select Case periodo
            Case 1
                ' Month and Year come from CDate(fecha), which parses with the current culture.
                ' For a fecha in month 3 the text becomes month(hp.f_picaje) = '3', and MySQL
                ' compares the quoted number with the integer month.
                condicion1 = " AND month(hp.f_picaje) = '" & Month(CDate(fecha)) & "' AND year(hp.f_picaje) = '" & Year(CDate(fecha)) & "'"
                condicion2 = " AND month(p.fecha) = '" & Month(CDate(fecha)) & "' AND year(p.fecha) = '" & Year(CDate(fecha)) & "'"
            Case 2
                condicion1 = " AND month(hp.f_picaje) = '" & Month(Now) & "' AND year(hp.f_picaje) = '" & Year(Now) & "'"
                condicion2 = " AND month(p.fecha) = '" & Month(Now) & "' AND year(p.fecha) = '" & Year(Now) & "'"
            Case 3
                condicion1 = " "
                condicion2 = " "
        End Select

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' This is the same two-source union as GetHorasNorlalorCybenor, but the final GROUP BY ends in
        ' a SQL line comment. Only z.id_asunto is active, so the result is one total row for the
        ' asunto, not one row per employee.
        sql = "SELECT 
z.id_asunto,
z.cod_empleado,
z.nombre_completo,
sum(z.horas_Cybenor) as horas_Cybenor,
sum(z.hr_Norlalor) as hr_Norlalor,
sum(z.hcl_Norlalor_graban) as hcl_Norlalor_graban,
sum(z.hcl_Norlalor_total) as hcl_Norlalor_total
FROM
(SELECT
s.id_asunto,
c.cod_empleado,
e.nombre_completo,
hp.f_picaje as fecha,
sum(d.horas) as horas_Cybenor,
'' as hr_Norlalor,
'' as hcl_Norlalor_graban,
'' as hcl_Norlalor_total
FROM historico_picajes as hp
LEFT JOIN historico_contratos as c on c.id_historico_contrato=hp.id_historico_contrato
LEFT JOIN subasuntos as s on s.id_subasunto=hp.id_subasunto
LEFT JOIN empleados as e on e.cod_empleado=c.cod_empleado
LEFT JOIN desglose_picaje as d on d.id_historico_picaje=hp.id_hist_picaje 
WHERE s.id_asunto= " & Me.id_asunto_ & condicion1 & " GROUP BY c.cod_empleado
UNION
SELECT
p.id_asunto,
p.id_empleado as cod_empleado,
e.nombre_completo,
p.fecha as fecha,
'' as horas_Cybenor,
sum(p.hr) as hr_Norlalor,
IF(p.grabar_cliente='S', sum(p.hcl), 0) as hcl_Norlalor_graban,
sum(p.hcl) as hcl_Norlalor_total
FROM gstpr_prod_produccion as p 
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
WHERE p.fecha_elimina IS NULL AND p.id_asunto= " & Me.id_asunto_ & condicion2 & " GROUP BY cod_empleado) as z
GROUP BY z.id_asunto -- z.cod_empleado"

        ' No parameters are added because both date conditions were concatenated into the text
        ' above.
        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        todosHorasNorlalorCybenor_totales.Clear()
        comand.Fill(Me.todosHorasNorlalorCybenor_totales)
        c.cerrarConexion()
        Return Me.todosHorasNorlalorCybenor_totales
    End Function

    ''' <summary>
    ''' inicio and fin take the text x to mean no lower or upper bound. certificadas 0 keeps rows
    ''' without cert_administracion, 1 keeps rows with it and 2 keeps both. n_ot -1 means every
    ''' order, and any other value filters on that order id. Only rows with administracion = 1 for
    ''' this asunto are returned.
    ''' </summary>
    Public Function GetAdministracion(inicio As String, fin As String, certificadas As Integer, n_ot As Integer) As DataTable
        Dim c As New Conexion
        Dim periodo_inicio As String
        If inicio = "x" Then
            periodo_inicio = ""
        Else
            periodo_inicio = " And p.fecha >= @inicio"
        End If
        Dim periodo_fin As String
        If fin = "x" Then
            periodo_fin = ""
        Else
            periodo_fin = " AND p.fecha <= @fin"
        End If
        Dim condicion_certificacion As String
        If certificadas = 0 Then
            condicion_certificacion = " AND cert_administracion IS NULL"
        ElseIf certificadas = 1 Then
            condicion_certificacion = " AND cert_administracion IS NOT NULL"
        ElseIf certificadas = 2 Then
            condicion_certificacion = ""
        End If

        Dim condicion_not As String
        If n_ot = -1 Then
            condicion_not = ""
        Else
            condicion_not = " AND p.id_not = " & n_ot
        End If

        If Not c.isOpen Then
            c.abrirConexion()
        End If

        Dim sql As String
        ' e1 is a second join to empleados for the team lead named in id_jefeequipo. Certificado
        ' turns cert_administracion into OK or an empty string for display.
        sql = "SELECT p.id_produccion, p.id_not, p.id_asunto, p.cert_administracion, n.not_nueva, e.nombre_completo as nombre, p.fecha, t.tipo_hora, p.hcl, 
        p.grabar_cliente as grabar, IF(p.cert_administracion IS NULL, '', 'OK') as Certificado, p.observaciones_administracion as observaciones, e1.nombre_completo as Jefe_equipo
        FROM gstpr_prod_produccion as p 
        LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
        LEFT JOIN gstpr_prod_tipo_hora as t on t.id_tipo_hora=p.id_tipohora
        LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
        LEFT JOIN empleados as e1 on e1.cod_empleado=p.id_jefeequipo
        LEFT JOIN gstpr_prod_ejecutado as j on j.id_ejecutado=p.cert_administracion
        WHERE n.fecha_eliminacion IS NULL AND p.administracion= 1 AND p.id_asunto= " & Me.id_asunto_ & periodo_inicio & periodo_fin & condicion_certificacion & condicion_not

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        ' Both parameters are always added, even when a bound is x and the text does not reference
        ' it.
        comand.SelectCommand.Parameters.AddWithValue("@inicio", inicio)
        comand.SelectCommand.Parameters.AddWithValue("@fin", fin)
        todosAdministracion.Clear()
        comand.Fill(todosAdministracion)
        c.cerrarConexion()
        Return Me.todosAdministracion
    End Function

    ''' <summary>
    ''' Per-order production report for the asunto: which orders had activity between fecha and
    ''' fecha_fin, their hours split by team lead, and the executed, certified and contracted
    ''' amounts shared out by hours. Options come from controls on the Resumen_Asunto form. A radio
    ''' button has to be checked in each of TabPage2, Panel26 and Panel210; with none checked,
    ''' FirstOrDefault returns Nothing and reading .Text throws.
    ''' </summary>
    Public Function GetInformeProduccion(accion As Integer, fecha As String, fecha_fin As String) As DataTable
        Dim obra_gen As Integer = Form_Produccion.id_obra_generica
        ' Default window for certificates, executed amounts and hour sums, running from 1970-01-01
        ' to today to cover all history. It becomes @inicio_c and @fin_c in the query.
        Dim fecha_inicio = "1970-01-01"
        Dim fecha_fin_hcl = Now.ToString("yyyy-MM-dd")
        Dim columnas_jefe_equipo As String = ", jefe_equipo"
        Dim c As New Conexion

        ' accion = 1 makes the activity range a single day. InformeProduccionDiaDia calls with 1
        ' for each day it reports.
        If accion = 1 Then
            fecha_fin = fecha
            columnas_jefe_equipo = ", jefe_equipo"
        End If

        Dim periodo As RadioButton = Resumen_Asunto.TabPage2.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim tipo_datos As RadioButton = Resumen_Asunto.Panel26.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim ver_detallado As RadioButton = Resumen_Asunto.Panel210.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)

        Dim condicion_hcl As String = ""
        Dim condicion_desc As String = ""
        Dim condicion_sin_comienzo As String = ""
        Dim zona As String = ""
        Dim condicion_estado_ot As String = ""
        Dim condicion_sin_actividad As String = ""
        ' CheckBox4 adds the zona column, which is looked up from gstpr_prod_tag by the first
        ' three characters of the order's tag.
        If Resumen_Asunto.CheckBox4.Checked = True Then
            zona = ", z.zona "
        End If
        ' CheckBox5 appends a HAVING to the sel step, so only orders that start on or after
        ' @inicio and end on or before @fin remain.
        If Resumen_Asunto.CheckBox5.Checked = True Then
            condicion_estado_ot = " HAVING n.fecha >= @inicio AND n.fecha_fin <= @fin "
        End If
        ' Any caption other than Valores totales narrows the amounts window to fecha..fecha_fin.
        ' After accion = 1, that range is the single day.
        If periodo.Text <> "Valores totales" Then
            fecha_inicio = fecha
            fecha_fin_hcl = fecha_fin
        End If
        ' Any caption other than Todas Hcl puts p.grabar_cliente= 'S' AND in front of the tipo
        ' hora test inside the hcl SUM, so only hcl marked for the client is counted. The hr sum
        ' is not affected.
        If tipo_datos.Text <> "Todas Hcl" Then
            condicion_hcl = "p.grabar_cliente= 'S' AND "
        End If
        If ver_detallado.Text = "Ver Descripción" Then
            condicion_desc = ", z.descripcion "
        End If
        ' CheckBox2 uses a UNION ALL in sel to add orders of the asunto that lie inside the window
        ' but have no production in it. Their ultimo_dia is NULL, so the final HAVING needs the
        ' extra OR ultimo_dia IS NULL to keep them. Without CheckBox2, the test ultimo_dia <> ''
        ' removes rows that have no last activity day.
        If Resumen_Asunto.CheckBox2.Checked Then
            condicion_sin_actividad = " OR ultimo_dia IS NULL"
            condicion_sin_comienzo = " UNION ALL 
			SELECT DISTINCT n.id_not, n.fecha, n.fecha_fin FROM gstpr_prod_not AS n WHERE n.fecha_eliminacion IS NULL AND n.id_asunto = @asunto AND n.fecha >= @inicio AND n.fecha_fin <= @fin 
			AND n.id_not NOT IN (SELECT DISTINCT p.id_not FROM gstpr_prod_produccion AS p WHERE p.id_asunto = @asunto AND p.fecha_elimina IS NULL AND p.fecha>=@inicio AND p.fecha<=@fin) "

        End If

        ' The SET statements copy the bound parameters and id_asunto_ into session variables, so
        ' the nested CTEs can refer to them by name. Two windows are used: @inicio/@fin pick the
        ' active orders and feed ultimo_dia and je, while @inicio_c/@fin_c limit certificates,
        ' executed amounts and the hour sums in pr. pr groups by order and team lead, so an order
        ' worked under two team leads yields two rows. dias_sin_actividad counts the days from the
        ' last activity day to now, for example 10 when the last production was 10 days ago.
        Dim sql As String
        ' Order amounts are split across the order's team-lead rows by share of hours; hr_not is
        ' the sum of hr over all rows with the same id_not. With hr_not = 40, a row with hr = 10
        ' and ejecutado_ot = 2000 gets ejecutado = 10 / 40 * 2000 = 500. certificado,
        ' MOD_contr_ejec and MOI_contr_ejec follow the same rule. A row with hr = 0 and hcl = 0
        ' takes the whole order amount, and one with hr = 0 but hcl > 0 gets 0. The precio_*
        ' columns divide by hr, hcl or hr_directos_solvirel and come back NULL when that divisor
        ' is 0 or NULL, since MySQL returns NULL for division by zero in a SELECT.
        sql = "SET @inicio:=@p_inicio;
SET @fin:=@p_fin;
SET @asunto:=" & Me.id_asunto_ & ";
SET @inicio_c:=@p_inicio_c;
SET @fin_c:=@p_fin_c;
SELECT 
   z.id_not, z.not_nueva, z.fecha, z.fecha_fin, z.Estado_ot, z.certificacion, z.cod_supervisor, z.nombre_subasunto, z.tag, z.tipo_actividad, z.jefe_equipo, z.ultimo_dia, z.dias_sin_actividad, z.hcl_improduct, z.hr,
    z.hcl, z.hr_directos_solvirel, if(z.hr=0 and z.hcl=0, z.ejecutado_ot, if(z.hr>0, (z.hr/z.hr_not) * z.ejecutado_ot, 0)) as ejecutado, 
		((z.hr/z.hr_not) * ((z.hr/z.hr_not) * z.ejecutado_ot))/z.hr as precio_hr_ejec, ((z.hcl/z.hcl_not) * ((z.hr/z.hr_not) * z.ejecutado_ot))/z.hcl as precio_hcl_ejec, 
		if(z.hr=0 and z.hcl=0, z.certificado, if(z.hr>0, (z.hr/z.hr_not) * z.certificado, 0)) as certificado, ((z.hr/z.hr_not) * z.certificado)/z.hr as precio_hr_certif, 
		((z.hcl/z.hcl_not) * z.certificado)/z.hcl as precio_hcl_certif, ((z.hr/z.hr_not) * z.certificado)/z.hr_directos_solvirel as precio_mod_certif, 
		((z.hr/z.hr_not) * z.ejec_mo_ot) as ejec_m_o, ((z.hr/z.hr_not) * z.ejec_subc_ot) as ejec_subc, z.f_certif, z.dias_sin_certificar, 
        round(if(z.hr=0 and z.hcl=0, z.MOD_contr_ejec, if(z.hr>0, (z.hr/z.hr_not) * z.MOD_contr_ejec, 0)), 2)  as MOD_contr_ejec, 
        round(if(z.hr=0 and z.hcl=0, z.MOI_contr_ejec, if(z.hr>0, (z.hr/z.hr_not) * z.MOI_contr_ejec, 0)), 2)  as MOI_contr_ejec " & condicion_desc & zona &
"
FROM(
    WITH n as (WITH t as (SELECT t.tipo_Actividad_cliente, t.id_tipo_Actividad_cliente FROM gstpr_prod_tipo_actividad_cliente as t ), p as (SELECT DISTINCT p.id_not, max(p.fecha) as ultimo_dia 
            FROM gstpr_prod_produccion as p WHERE p.id_asunto = @asunto AND p.fecha_elimina IS NULL AND p.fecha>=@inicio AND p.fecha<=@fin GROUP BY p.id_not), s as (SELECT s.* FROM gstpr_prod_supervisores as s), 
            tag as (SELECT t.Ubicacion_TAG, t.zona FROM gstpr_prod_tag as t)
            SELECT n.id_not, n.not_nueva, n.descripcion, s.cod_supervisor, n.fecha, n.fecha_fin, n.certificacion, IF(n.fecha_fin is null or n.fecha_fin > @fin, 'TC','TT') AS Estado_ot, n.tag, p.ultimo_dia, 
            t.tipo_Actividad_cliente as tipo_actividad, n.id_asunto, n.id_subasunto, tag.zona FROM gstpr_prod_not as n LEFT JOIN gstpr_prod_tipo_actividad_cliente as t ON t.id_tipo_actividad_cliente=n.tipo_actividad 
            LEFT JOIN s ON s.id_supervisor=n.id_supervisor LEFT JOIN p ON p.id_not=n.id_not LEFT JOIN tag ON tag.Ubicacion_TAG=LEFT(n.tag, 3) WHERE n.id_asunto = @asunto AND n.fecha_eliminacion IS NULL),
		c as (WITH pc as (SELECT DISTINCT pc.id_preciario, pc.linea, pc.descripcion, pc.precio_unitario, pc.cantidad FROM gstpr_prod_preciario AS pc WHERE pc.id_asunto=@asunto) 
            SELECT c.asunto, c.id_not, c.linea, c.Cantidad, (c.Cantidad * pc.precio_unitario) as certificado, c.fecha as f_certif FROM gstpr_prod_certificado AS c LEFT JOIN pc on pc.id_preciario=c.linea 
            WHERE c.fecha_eliminacion IS NULL AND c.asunto = @asunto AND c.fecha >= @inicio_c AND c.fecha <= @fin_c GROUP BY c.id_not, c.linea),
		e as (WITH pc as (SELECT DISTINCT pc.id_preciario, pc.linea, pc.descripcion, pc.precio_unitario, pc.cantidad, pc.clas_linea FROM gstpr_prod_preciario AS pc WHERE pc.id_asunto=@asunto) 
            SELECT e.asunto, e.id_not, e.fecha, e.linea, sum(e.Cantidad), (sum(e.Cantidad) * pc.precio_unitario) as ejecutado, sum(sum(e.Cantidad) * pc.precio_unitario) over w as ejecutado_ot, 
            IF(pc.clas_linea=0, (sum(e.Cantidad) * pc.precio_unitario), 0) as ejec_m_o, IF(pc.clas_linea=1, (sum(e.Cantidad) * pc.precio_unitario), 0) as ejec_subc, sum(IF(pc.clas_linea=0, 
            (sum(e.Cantidad) * pc.precio_unitario), 0)) over w AS ejec_mo_ot, sum(IF(pc.clas_linea=1, (sum(e.Cantidad) * pc.precio_unitario), 0)) over w AS ejec_subc_ot FROM gstpr_prod_ejecutado AS e 
            LEFT JOIN pc on pc.id_preciario=e.linea WHERE e.fecha_eliminacion IS NULL AND e.asunto = @asunto AND e.fecha >= @inicio_c AND e.fecha <= @fin_c GROUP BY e.id_not, e.linea window w as (PARTITION BY e.id_not)),
		s as (SELECT s.id_asunto, s.id_subasunto, s.subasunto, s.nombre_subasunto FROM subasuntos AS s WHERE s.id_asunto = @asunto),
		pr as (WITH tm as (SELECT em.id_empleados, tm.mod_moi FROM gstpr_prod_empleadosmeisa as em LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel as tm on tm.id_tipo_mo_solvirel=em.tipo_mo_solvirel 
            WHERE em.obra_generica = (SELECT obra_generica FROM gstpr_prod_contrato_cliente WHERE id_asunto= @asunto)), je as (SELECT DISTINCT e.nombre_completo as jefe_equipo, e.cod_empleado FROM empleados as e 
            INNER JOIN gstpr_prod_produccion as p on p.id_jefeequipo=e.cod_empleado WHERE p.id_asunto= @asunto AND p.fecha>=@inicio AND p.fecha<=@fin) SELECT p.id_not, 
            sum(IF(p.id_codigo_improductivo > 0 AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) as hcl_improduct, sum(IF(p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, 0)) as hr, 
            sum(IF(" & condicion_hcl & " p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hcl, 0)) as hcl, sum(IF(tm.mod_moi= 'MOD' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, NULL)) as hr_directos_solvirel, 
            je.jefe_equipo, p.id_subasunto, p.id_asunto, p.id_empleado FROM gstpr_prod_produccion AS p LEFT JOIN tm ON tm.id_empleados=p.id_empleado LEFT JOIN je ON je.cod_empleado=p.id_jefeequipo 
            WHERE p.id_asunto = @asunto AND p.fecha_elimina IS NULL AND p.fecha>=@inicio_c AND p.fecha<=@fin_c GROUP BY p.id_not, p.id_jefeequipo ),
        h_ct as (SELECT DISTINCT c.id_not, pc.id_preciario, (pc.tiempo_estimado_dorranix * sum(c.cantidad)) as MOD_contr_ejec, (pc.cuenta_equipos_dorranix * sum(c.cantidad)) as MOI_contr_ejec FROM gstpr_prod_ejecutado as c 
            LEFT JOIN gstpr_prod_preciario AS pc ON pc.id_preciario=c.linea WHERE pc.id_asunto = @asunto AND c.fecha_eliminacion IS NULL GROUP BY c.id_not),
        sel as (SELECT DISTINCT p.id_not, n.fecha, n.fecha_fin FROM gstpr_prod_produccion AS p LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not WHERE p.id_asunto = @asunto 
            AND p.fecha_elimina IS NULL AND p.fecha>=@inicio AND p.fecha<=@fin " & condicion_sin_comienzo & condicion_estado_ot & ")
SELECT sel.id_not, n.not_nueva, n.fecha, n.fecha_fin, n.Estado_ot, n.certificacion, n.cod_supervisor, n.descripcion, s.nombre_subasunto, n.tag, n.tipo_actividad, pr.jefe_equipo, n.ultimo_dia, DATEDIFF(NOW() , 
    MAX(n.ultimo_dia)) as dias_sin_actividad, pr.hcl_improduct, pr.hr, pr.hcl, pr.hr_directos_solvirel, sum(pr.hr) over w as hr_not, sum(pr.hcl) over w as hcl_not, e.ejecutado_ot, e.ejec_mo_ot, e.ejec_subc_ot, 
    h_ct.MOD_contr_ejec, h_ct.MOI_contr_ejec, c.certificado, n.zona, MAX(c.f_certif) as f_certif, DATEDIFF(MAX(c.f_certif), n.ultimo_dia) as dias_sin_certificar
FROM sel
LEFT JOIN pr on pr.id_not=sel.id_not 
LEFT JOIN n on n.id_not=sel.id_not 
LEFT JOIN c ON c.id_not=sel.id_not 
LEFT JOIN e ON e.id_not=sel.id_not 
LEFT JOIN h_ct ON h_ct.id_not=sel.id_not 
LEFT JOIN s on s.id_subasunto=if(ISNULL(pr.id_subasunto), n.id_subasunto, pr.id_subasunto)  
GROUP BY id_not " & columnas_jefe_equipo & " 
window w as (PARTITION BY pr.id_not)) as z HAVING ultimo_dia <> ''" & condicion_sin_actividad

        Dim reader As MySqlDataReader
        ' The connection is opened only now, after the SQL text is built; the Conexion was created
        ' earlier but left unopened.
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        ' A MySqlCommand is used here instead of an adapter. The text holds several statements
        ' separated by semicolons, the SET lines followed by the SELECT, and the rows are read
        ' with DataTable.Load.
        Dim comand As New MySqlCommand(sql, c.conexion)
        ' @p_inicio and @p_fin carry the activity window, and fecha_fin already equals fecha when
        ' accion = 1. @p_inicio_c and @p_fin_c carry the amounts window chosen above.
        comand.Parameters.AddWithValue("@p_inicio", fecha)
        comand.Parameters.AddWithValue("@p_fin", fecha_fin)
        comand.Parameters.AddWithValue("@p_inicio_c", fecha_inicio)
        comand.Parameters.AddWithValue("@p_fin_c", fecha_fin_hcl)
        reader = comand.ExecuteReader()
        ' Clear runs before Load so the returned table, which is the same object on every call,
        ' holds only this call's rows.
        Me.todosInfProduccion.Clear()
        todosInfProduccion.Load(reader)
        c.cerrarConexion()
        Return Me.todosInfProduccion
    End Function

    Public Function InformeProduccionDiaDia(fecha As String, fecha_fin As String)
        Dim dt_aux As New DataTable
        Dim fecha_ini = DateSerial(Integer.Parse(fecha.Split("-")(0)), Integer.Parse(fecha.Split("-")(1)), Integer.Parse(fecha.Split("-")(2)))
        Dim fecha_fin_aux = DateSerial(Integer.Parse(fecha_fin.Split("-")(0)), Integer.Parse(fecha_fin.Split("-")(1)), Integer.Parse(fecha_fin.Split("-")(2)))
        ' DateDiff converts the two strings to dates and counts the days between them, and the
        ' loop runs num_dias + 1 times. For example, fecha on day 1 and fecha_fin on day 3 give
        ' num_dias = 2 and three daily reports. If fecha_fin is earlier, num_dias is negative and
        ' the loop body never runs.
        Dim num_dias As Integer = DateDiff("d", fecha, fecha_fin)

        ' This first call only supplies the column layout for the Clone below. Its rows are not
        ' kept, because the loop queries the first day again.
        dt_aux = Me.GetInformeProduccion(1, fecha, fecha)
        ' Clone copies the columns without rows into a new table that is assigned to the field.
        ' Each run therefore starts empty, and a table returned by an earlier run keeps its rows.
        Me.todosInfProduccionDiaDia = dt_aux.Clone
        For i = 0 To num_dias
            dt_aux = Me.GetInformeProduccion(1, fecha, fecha)
            'aun no avanza dia
            fecha = Format(fecha_ini.AddDays(i + 1), "yyyy-MM-dd")

            For j = 0 To dt_aux.Rows.Count - 1
                Me.todosInfProduccionDiaDia.ImportRow(dt_aux.Rows(j))
            Next
        Next

        Return Me.todosInfProduccionDiaDia
    End Function

    Public Function GetResumenHorasMensual(fecha As String, fecha_fin As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT z.* FROM (SELECT
p.id_empleado as cod_empleado,
e.nombre_completo,
p.fecha as fecha,
'' as horas_Cybenor,
sum(p.hr) as hr_Norlalor,
IF(p.grabar_cliente='S', sum(p.hcl), 0) as hcl_Norlalor_graban,
sum(p.hcl) as hcl_Norlalor_total
FROM gstpr_prod_produccion as p 
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
WHERE p.fecha_elimina IS NULL AND p.id_asunto= " & Me.id_asunto_ & " AND p.fecha>= @fecha AND p.fecha<= @fecha_fin GROUP BY cod_empleado) as z
GROUP BY z.cod_empleado"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        todosDiferencias.Clear()
        comand.Fill(Me.todosDiferencias)
        c.cerrarConexion()
        Return Me.todosDiferencias
    End Function

    ''' <summary>
    ''' DateSerial with day 1 gives the first day of the month of dtmFecha, with the time part
    ''' dropped.
    ''' </summary>
    Public Function PrimerDiaDelMes(dtmFecha As DateTime) As Date
        Return DateSerial(Year(dtmFecha), Month(dtmFecha), 1)
    End Function

    ''' <summary>
    ''' Day 0 of the following month is the last day of this month. For February of a leap year,
    ''' DateSerial(year, 3, 0) returns February 29. For December, month 13 rolls into January of the
    ''' next year before stepping back to December 31.
    ''' </summary>
    Public Function UltimoDiaDelMes(dtmFecha As DateTime) As Date
        Return DateSerial(Year(dtmFecha), Month(dtmFecha) + 1, 0)
    End Function

    ''' <summary>
    ''' Monthly hours grid with one column per day of the month. Each of empleado, subasunto and
    ''' n_ot is -1 to group by that dimension, a positive id to filter on it, or 0 when not
    ''' involved. The three values become a key such as -1_0_0, which picks the WHERE filter and the
    ''' GROUP BY. filtro is appended to n_ot only when n_ot is not positive.
    ''' </summary>
    Public Function GetParteHorasTodosEmpleadosMes(fecha As String, fecha_fin As String, empleado As Integer, subasunto As Integer, n_ot As Integer, filtro As String) As DataTable
        Dim emple As String = IIf(empleado > 0, "x", empleado) 'se puede poner todos o uno determinado
        Dim sub_asunto As String = IIf(subasunto > 0, "x", subasunto) 'solo se puede elegir un determinado, no se permite poner todos
        Dim ot As String = IIf(n_ot > 0, "x", n_ot & filtro)
        ' Trace: empleado 25, subasunto -1 and n_ot 0 with an empty filtro give x_-1_0, which
        ' filters p.id_empleado = 25 and groups by subasunto. A combination that matches no branch
        ' leaves both fragments Nothing, so there is no extra filter and no GROUP BY, and the sums
        ' collapse into one row.
        Dim condicion As String = emple & "_" & sub_asunto & "_" & ot
        Dim condicion_filtro1 As String
        Dim condicion_filtro2 As String

        If condicion = "-1_0_0" Then
            condicion_filtro1 = " "
            condicion_filtro2 = " GROUP BY p.id_empleado "
        ElseIf condicion = "0_-1_0" Then
            condicion_filtro1 = " "
            condicion_filtro2 = " GROUP BY p.id_subasunto "
        ElseIf condicion = "0_0_-1" Then
            condicion_filtro1 = " "
            condicion_filtro2 = " GROUP BY p.id_not "
        ElseIf condicion = "x_-1_0" Then
            condicion_filtro1 = " AND p.id_empleado = " & empleado
            condicion_filtro2 = " GROUP BY p.id_subasunto "
        ElseIf condicion = "0_x_-1" Then
            condicion_filtro1 = " AND p.id_subasunto = " & subasunto
            condicion_filtro2 = " GROUP BY p.id_not "
        ElseIf condicion = "0_-1_x" Then
            condicion_filtro1 = " AND p.id_not = " & n_ot
            condicion_filtro2 = " GROUP BY p.id_subasunto "

        ElseIf condicion = "x_x_0" Then
            condicion_filtro1 = " AND p.id_empleado = " & empleado & " AND p.id_subasunto = " & subasunto
            condicion_filtro2 = " GROUP BY p.id_subasunto, p.id_not "

        ElseIf condicion = "0_x_x" Then
            condicion_filtro1 = " AND p.id_subasunto = " & subasunto & " AND p.id_not = " & n_ot
            condicion_filtro2 = " GROUP BY p.id_not, p.id_empleado "
        ElseIf condicion = "0_x_x_1" Then
            condicion_filtro1 = " AND p.id_not = " & n_ot & " AND p.id_subasunto = " & subasunto
            condicion_filtro2 = " GROUP BY p.id_subasunto, p.id_empleado "
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' Each backquoted column sums hr for rows whose day of the month equals its name, so a
        ' range covering two months adds day 5 of both months into column 5. A day with no rows
        ' gives NULL rather than 0, and the HAVING keeps only groups with a positive value on some
        ' day.
        sql = "SELECT
p.id_empleado,
s.id_subasunto,
n.id_not,
e.nombre_completo,
CONCAT(s.subasunto, ' ', s.nombre_subasunto) as subasunto,
n.n_ot as N_OT,
sum(if(day(p.fecha)='1', p.hr, Null)) as `1`,
sum(if(day(p.fecha)='2', p.hr, Null)) as `2`,
sum(if(day(p.fecha)='3', p.hr, Null)) as `3`,
sum(if(day(p.fecha)='4', p.hr, Null)) as `4`,
sum(if(day(p.fecha)='5', p.hr, Null)) as `5`,
sum(if(day(p.fecha)='6', p.hr, Null)) as `6`,
sum(if(day(p.fecha)='7', p.hr, Null)) as `7`,
sum(if(day(p.fecha)='8', p.hr, Null)) as `8`,
sum(if(day(p.fecha)='9', p.hr, Null)) as `9`,
sum(if(day(p.fecha)='10', p.hr, Null)) as `10`,
sum(if(day(p.fecha)='11', p.hr, Null)) as `11`,
sum(if(day(p.fecha)='12', p.hr, Null)) as `12`,
sum(if(day(p.fecha)='13', p.hr, Null)) as `13`,
sum(if(day(p.fecha)='14', p.hr, Null)) as `14`,
sum(if(day(p.fecha)='15', p.hr, Null)) as `15`,
sum(if(day(p.fecha)='16', p.hr, Null)) as `16`,
sum(if(day(p.fecha)='17', p.hr, Null)) as `17`,
sum(if(day(p.fecha)='18', p.hr, Null)) as `18`,
sum(if(day(p.fecha)='19', p.hr, Null)) as `19`,
sum(if(day(p.fecha)='20', p.hr, Null)) as `20`,
sum(if(day(p.fecha)='21', p.hr, Null)) as `21`,
sum(if(day(p.fecha)='22', p.hr, Null)) as `22`,
sum(if(day(p.fecha)='23', p.hr, Null)) as `23`,
sum(if(day(p.fecha)='24', p.hr, Null)) as `24`,
sum(if(day(p.fecha)='25', p.hr, Null)) as `25`,
sum(if(day(p.fecha)='26', p.hr, Null)) as `26`,
sum(if(day(p.fecha)='27', p.hr, Null)) as `27`,
sum(if(day(p.fecha)='28', p.hr, Null)) as `28`,
sum(if(day(p.fecha)='29', p.hr, Null)) as `29`,
sum(if(day(p.fecha)='30', p.hr, Null)) as `30`,
sum(if(day(p.fecha)='31', p.hr, Null)) as `31`
FROM gstpr_prod_produccion as p 
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
LEFT JOIN subasuntos as s on s.id_subasunto=p.id_subasunto
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not 
WHERE p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND p.id_asunto= " & Me.id_asunto_ & " AND p.fecha>= @fecha AND 
p.fecha<= @fecha_fin " & condicion_filtro1 & condicion_filtro2 &
" HAVING `1`>0 OR `2`>0 OR `3`>0 OR `4`>0 OR `5`>0 OR `6`>0 OR 
`7`>0 OR `8`>0 OR `9`>0 OR `10`>0 OR `11`>0 OR `12`>0 OR `13`>0 OR `14`>0 OR `15`>0 OR `16`>0 OR `17`>0 OR `18`>0 OR `19`>0 
OR `20`>0 OR `21`>0 OR `22`>0 OR `23`>0 OR `24`>0 OR `25`>0 OR `26`>0 OR `27`>0 OR `28`>0 OR `29`>0 OR `30`>0 OR `31`>0"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        ParteHorasTodosEmpleadosMes.Clear()
        comand.Fill(ParteHorasTodosEmpleadosMes)
        c.cerrarConexion()
        Return Me.ParteHorasTodosEmpleadosMes
    End Function

    ''' <summary>
    ''' Monthly grid of hours and tipo-hora marks per employee. In the inner union, one branch sums
    ''' hr over the first list of tipo hora ids per employee and date. The other branch writes +
    ''' followed by the type's iniciales for the second list. The outer query then merges both per
    ''' employee and day.
    ''' </summary>
    Public Function GetParteHorasTodosEmpleadosMesINCIDENCIAS(fecha As String, fecha_fin As String, filtro_asunto As Integer) As DataTable
        ' filtro_asunto only limits the rows being summed, with -1 taking every asunto. Which
        ' employees appear is decided by the final HAVING, which keeps employee codes below 100000
        ' that have production in id_asunto_ within the range. With -1, the grid therefore lists
        ' this asunto's employees with their hours from every asunto.
        Dim asunto As String
        If filtro_asunto = -1 Then
            asunto = ""
        Else
            asunto = " AND p.id_asunto= " & filtro_asunto
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' For each day, GROUP_CONCAT joins the values from all of the employee's rows with commas,
        ' IFNULL turns missing values into empty strings, and REPLACE strips the commas. For
        ' example, a sum of 8 from the first branch and +AB from the second on day 3 give 8,,+AB,,
        ' and then 8+AB, while a day with nothing becomes an empty cell.
        sql = "SELECT
'' as id_not,
'' as n_ot,
'' as id_subasunto,
'' as subasunto,
s.id_empleado,
s.nombre_completo,
REPLACE(GROUP_CONCAT(IFNULL(s.`1`, '')), ',', '') as `1`,
REPLACE(GROUP_CONCAT(IFNULL(s.`2`, '')), ',', '') as `2`,
REPLACE(GROUP_CONCAT(IFNULL(s.`3`, '')), ',', '') as `3`,
REPLACE(GROUP_CONCAT(IFNULL(s.`4`, '')), ',', '') as `4`,
REPLACE(GROUP_CONCAT(IFNULL(s.`5`, '')), ',', '') as `5`,
REPLACE(GROUP_CONCAT(IFNULL(s.`6`, '')), ',', '') as `6`,
REPLACE(GROUP_CONCAT(IFNULL(s.`7`, '')), ',', '') as `7`,
REPLACE(GROUP_CONCAT(IFNULL(s.`8`, '')), ',', '') as `8`,
REPLACE(GROUP_CONCAT(IFNULL(s.`9`, '')), ',', '') as `9`,
REPLACE(GROUP_CONCAT(IFNULL(s.`10`, '')), ',', '') as `10`,
REPLACE(GROUP_CONCAT(IFNULL(s.`11`, '')), ',', '') as `11`,
REPLACE(GROUP_CONCAT(IFNULL(s.`12`, '')), ',', '') as `12`,
REPLACE(GROUP_CONCAT(IFNULL(s.`13`, '')), ',', '') as `13`,
REPLACE(GROUP_CONCAT(IFNULL(s.`14`, '')), ',', '') as `14`,
REPLACE(GROUP_CONCAT(IFNULL(s.`15`, '')), ',', '') as `15`,
REPLACE(GROUP_CONCAT(IFNULL(s.`16`, '')), ',', '') as `16`,
REPLACE(GROUP_CONCAT(IFNULL(s.`17`, '')), ',', '') as `17`,
REPLACE(GROUP_CONCAT(IFNULL(s.`18`, '')), ',', '') as `18`,
REPLACE(GROUP_CONCAT(IFNULL(s.`19`, '')), ',', '') as `19`,
REPLACE(GROUP_CONCAT(IFNULL(s.`20`, '')), ',', '') as `20`,
REPLACE(GROUP_CONCAT(IFNULL(s.`21`, '')), ',', '') as `21`,
REPLACE(GROUP_CONCAT(IFNULL(s.`22`, '')), ',', '') as `22`,
REPLACE(GROUP_CONCAT(IFNULL(s.`23`, '')), ',', '') as `23`,
REPLACE(GROUP_CONCAT(IFNULL(s.`24`, '')), ',', '') as `24`,
REPLACE(GROUP_CONCAT(IFNULL(s.`25`, '')), ',', '') as `25`,
REPLACE(GROUP_CONCAT(IFNULL(s.`26`, '')), ',', '') as `26`,
REPLACE(GROUP_CONCAT(IFNULL(s.`27`, '')), ',', '') as `27`,
REPLACE(GROUP_CONCAT(IFNULL(s.`28`, '')), ',', '') as `28`,
REPLACE(GROUP_CONCAT(IFNULL(s.`29`, '')), ',', '') as `29`,
REPLACE(GROUP_CONCAT(IFNULL(s.`30`, '')), ',', '') as `30`,
REPLACE(GROUP_CONCAT(IFNULL(s.`31`, '')), ',', '') as `31`
FROM (
SELECT
n.id_not,
n.n_ot,
p.fecha,
p.id_empleado,
e.nombre_completo,
p.id_subasunto,
sa.subasunto,
sum(if(day(p.fecha)=1 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `1`,
sum(if(day(p.fecha)=2 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `2`,
sum(if(day(p.fecha)=3 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `3`,
sum(if(day(p.fecha)=4 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `4`,
sum(if(day(p.fecha)=5 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `5`,
sum(if(day(p.fecha)=6 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `6`,
sum(if(day(p.fecha)=7 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `7`,
sum(if(day(p.fecha)=8 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `8`,
sum(if(day(p.fecha)=9 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `9`,
sum(if(day(p.fecha)=10 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `10`,
sum(if(day(p.fecha)=11 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `11`,
sum(if(day(p.fecha)=12 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `12`,
sum(if(day(p.fecha)=13 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `13`,
sum(if(day(p.fecha)=14 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `14`,
sum(if(day(p.fecha)=15 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `15`,
sum(if(day(p.fecha)=16 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `16`,
sum(if(day(p.fecha)=17 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `17`,
sum(if(day(p.fecha)=18 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `18`,
sum(if(day(p.fecha)=19 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `19`,
sum(if(day(p.fecha)=20 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `20`,
sum(if(day(p.fecha)=21 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `21`,
sum(if(day(p.fecha)=22 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `22`,
sum(if(day(p.fecha)=23 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `23`,
sum(if(day(p.fecha)=24 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `24`,
sum(if(day(p.fecha)=25 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `25`,
sum(if(day(p.fecha)=26 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `26`,
sum(if(day(p.fecha)=27 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `27`,
sum(if(day(p.fecha)=28 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `28`,
sum(if(day(p.fecha)=29 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `29`,
sum(if(day(p.fecha)=30 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `30`,
sum(if(day(p.fecha)=31 and p.id_tipohora in (1,2,3,4,5,6,16,17), p.hr, null)) as `31`
FROM gstpr_prod_produccion as p 
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
LEFT JOIN subasuntos as sa on sa.id_subasunto=p.id_subasunto
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not 
WHERE p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL " & asunto & " AND p.fecha>= @fecha AND 
p.fecha<= @fecha_fin GROUP BY p.id_empleado, p.fecha 
HAVING `1`> 0 OR `2`> 0 OR `3`> 0 OR `4`> 0 OR `5`> 0 OR `6`> 0 OR `7`> 0 OR `8`> 0 OR `9`> 0 OR `10`> 0 OR `11`> 0 OR `12`> 0 OR `13`> 0 OR `14`> 0 OR `15`> 0 OR 
`16`> 0 OR `17`> 0 OR `18`> 0 OR `19`> 0 OR `20`> 0 OR `21`> 0 OR `22`> 0 OR `23`> 0 OR `24`> 0 OR `25`> 0 OR `26`> 0 OR `27`> 0 OR `28`> 0 OR `29`> 0 OR `30`> 0 OR `31`>0
UNION
SELECT
'' as id_not,
'' as n_ot,
p.fecha,
p.id_empleado,
e.nombre_completo,
'' as id_subasunto,
'' as subasunto,
if(day(p.fecha)=1 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `1`,
if(day(p.fecha)=2 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `2`,
if(day(p.fecha)=3 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `3`,
if(day(p.fecha)=4 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `4`,
if(day(p.fecha)=5 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `5`,
if(day(p.fecha)=6 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `6`,
if(day(p.fecha)=7 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `7`,
if(day(p.fecha)=8 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `8`,
if(day(p.fecha)=9 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `9`,
if(day(p.fecha)=10 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `10`,
if(day(p.fecha)=11 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `11`,
if(day(p.fecha)=12 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `12`,
if(day(p.fecha)=13 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `13`,
if(day(p.fecha)=14 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `14`,
if(day(p.fecha)=15 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `15`,
if(day(p.fecha)=16 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `16`,
if(day(p.fecha)=17 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `17`,
if(day(p.fecha)=18 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `18`,
if(day(p.fecha)=19 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `19`,
if(day(p.fecha)=20 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `20`,
if(day(p.fecha)=21 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `21`,
if(day(p.fecha)=22 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `22`,
if(day(p.fecha)=23 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `23`,
if(day(p.fecha)=24 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `24`,
if(day(p.fecha)=25 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `25`,
if(day(p.fecha)=26 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `26`,
if(day(p.fecha)=27 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `27`,
if(day(p.fecha)=28 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `28`,
if(day(p.fecha)=29 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `29`,
if(day(p.fecha)=30 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `30`,
if(day(p.fecha)=31 and p.id_tipohora in (7,8,9,10,11,12,13,14,15), concat('+', t.iniciales), null) as `31`
FROM gstpr_prod_produccion as p 
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado 
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_hora as t on t.id_tipo_hora=p.id_tipohora
WHERE p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL " & asunto & " AND p.fecha>= @fecha AND 
p.fecha<= @fecha_fin GROUP BY p.id_empleado, p.fecha) AS s
GROUP BY s.id_empleado HAVING id_empleado < 100000 AND id_empleado IN (SELECT DISTINCT p1.id_empleado FROM gstpr_prod_produccion as p1 WHERE p1.fecha_elimina IS NULL AND p1.id_asunto= " & Me.id_asunto_ & " AND p1.fecha>= 
@fecha AND p1.fecha<= @fecha_fin)"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        ParteHorasTodosEmpleadosMesINCIDENCIAS.Clear()
        comand.Fill(ParteHorasTodosEmpleadosMesINCIDENCIAS)
        c.cerrarConexion()
        Return Me.ParteHorasTodosEmpleadosMesINCIDENCIAS
    End Function

    ''' <summary>
    ''' Hours per improductive code for the day or range given by periodo_informeJR. The WHERE tests
    ''' columns of the production side, so codes with no matching production rows drop out and only
    ''' codes with hours in the period appear.
    ''' </summary>
    Public Function GetResumenImproductivos_JR(fecha As String) As DataTable
        'sql en diaria
        Dim periodo As String
        If periodo_informeJR = 0 Then
            periodo = " And p.fecha = @fecha"
        ElseIf periodo_informeJR = 1 Then
            periodo = " AND p.fecha>= @fecha AND p.fecha<= @F_fin"
        End If
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
i.id_cod_improductivo,
sum(p.hr) as hr_Improd_dia
FROM gstpr_prod_codigo_improductivo as i 
LEFT JOIN gstpr_prod_produccion as p on p.id_codigo_improductivo=i.id_cod_improductivo
WHERE p.fecha_elimina IS NULL AND p.id_asunto= " & Me.id_asunto_ & periodo & " GROUP BY p.id_codigo_improductivo"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        ' @F_fin is bound even in single-day mode, where the text does not use it.
        comand.SelectCommand.Parameters.AddWithValue("@F_fin", Me.F_fin)
        Me.ImproductivosDiaJR.Clear()
        comand.Fill(Me.ImproductivosDiaJR)
        c.cerrarConexion()
        Return Me.ImproductivosDiaJR
    End Function

    ''' <summary>
    ''' Accumulated hours per improductive code from the start of the asunto up to the report end:
    ''' fecha in single-day mode, F_fin in range mode. There is no lower bound.
    ''' </summary>
    Public Function GetTotalImproductivos_JR(fecha As String) As DataTable
        Dim fecha_f As String
        If periodo_informeJR = 0 Then
            fecha_f = fecha
        ElseIf periodo_informeJR = 1 Then
            fecha_f = F_fin
        End If
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
i.id_cod_improductivo,
sum(p.hr) as hr_Improd_dia
FROM gstpr_prod_codigo_improductivo as i 
LEFT JOIN gstpr_prod_produccion as p on p.id_codigo_improductivo=i.id_cod_improductivo
WHERE p.fecha_elimina IS NULL and p.id_asunto= " & Me.id_asunto_ & " AND p.fecha<= @fecha_f GROUP BY p.id_codigo_improductivo"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_f", fecha_f)
        Me.ImproductivosTotalJR.Clear()
        comand.Fill(Me.ImproductivosTotalJR)
        c.cerrarConexion()
        Return Me.ImproductivosTotalJR
    End Function

    ''' <summary>
    ''' Returns one row with direct and indirect hour totals for the period, together with
    ''' accumulated totals up to periodo_2. It first reads obra_generica for the id_asunto argument;
    ''' the loop keeps the last row, and with no row obra_gen stays 0. The production rows
    ''' themselves are filtered by id_asunto_.
    ''' </summary>
    Public Function GetResumenHoras_JR(fecha As String, id_asunto As Integer) As DataTable
        Dim periodo As String
        Dim periodo_2 As String
        Dim obra_gen As Integer
        If periodo_informeJR = 0 Then
            periodo = "p.fecha= @fecha"
            periodo_2 = fecha
        ElseIf periodo_informeJR = 1 Then
            periodo = "p.fecha>= @fecha AND p.fecha<= @F_fin"
            periodo_2 = F_fin
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT obra_generica FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & id_asunto
        Dim reader As MySqlDataReader
        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        reader = c.consulta(sql)

        While reader.Read()
            obra_gen = reader.Item("obra_generica")
        End While
        ' The reader is closed before the second query because a MySQL connection carries only one
        ' open data reader at a time, and the adapter below reuses the same connection.
        reader.Close()

        Dim sql_2 As String
        ' The period test sits inside each IF rather than in the WHERE, so one pass over the
        ' asunto's history fills both the period columns and the accumulated columns. In
        ' single-day mode, a row dated fecha counts in M_OD and M_OD_acum, while an earlier row
        ' counts only in M_OD_acum. Employees count only when gstpr_prod_empleadosmeisa lists them
        ' under obra_gen, because the WHERE on em.obra_generica discards rows where that LEFT JOIN
        ' found nothing.
        sql_2 = "SELECT
sum(if(" & periodo & " AND t.mod_moi='MOD' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, 0)) as M_OD,
sum(if(" & periodo & " AND (t.mod_moi='MOI' OR t.mod_moi='Indirecto') AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, 0)) as M_OI,
sum(if(p.fecha<= @periodo_2 AND t.mod_moi='MOD' AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, 0)) as M_OD_acum,
sum(if(p.fecha<= @periodo_2 AND (t.mod_moi='MOI' OR t.mod_moi='Indirecto') AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17), p.hr, 0)) as M_OI_acum,
sum(if(" & periodo & " AND p.id_tipohora = 9, p.hr, 0)) as Desc_Comp_dia,
sum(if(p.fecha<= @periodo_2 AND p.id_tipohora = 9, p.hr, 0)) as Desc_Comp_acum
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_empleadosmeisa as em on em.id_empleados=p.id_empleado
LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel as t on t.id_tipo_mo_solvirel=em.tipo_mo_solvirel
WHERE p.fecha_elimina IS NULL AND p.id_asunto = " & Me.id_asunto_ & " AND em.obra_generica = " & obra_gen

        Dim comand_2 As New MySqlDataAdapter(sql_2, c.conexion)
        comand_2.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand_2.SelectCommand.Parameters.AddWithValue("@F_fin", Me.F_fin)
        comand_2.SelectCommand.Parameters.AddWithValue("@periodo_2", periodo_2)
        Me.HorasDiaJR.Clear()
        comand_2.Fill(Me.HorasDiaJR)
        c.cerrarConexion()
        Return Me.HorasDiaJR
    End Function

    ''' <summary>
    ''' Hours by tipo hora group for the day or range, with hours from gstpr_prod_reten subtracted
    ''' from the matching production figures. Both branches reach the asunto through a LEFT JOIN to
    ''' non-deleted orders. Rows of deleted orders therefore get NULL for n.id_asunto and fail the
    ''' WHERE.
    ''' </summary>
    Public Function GetProlongaciones_JR(fecha As String, id_asunto As Integer) As DataTable
        Dim periodo As String
        Dim periodo_2 As String
        If periodo_informeJR = 0 Then
            periodo = " AND p.fecha= @fecha"
            periodo_2 = " AND r.fecha_reten = @fecha"
        ElseIf periodo_informeJR = 1 Then
            periodo = " AND p.fecha>= @fecha AND p.fecha<= @F_fin"
            periodo_2 = " AND r.fecha_reten>= @fecha AND r.fecha_reten<= @F_fin"
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' The empty strings count as zero in the outer SUMs. Example: production of 10 h with tipo
        ' 2 or 4, plus reten rows of 2 h with tipo 1 and 3 h with tipo 2, give reten HE = 2 and
        ' HERT = 5, so HE = 10 + 2 - 5 = 7 and HERT = 5.
        sql = "SELECT
sum(z.HN) as HN,
sum(z.HN_nocturnas) - SUM(HRT_nocturnas) as HN_nocturnas,
sum(z.HE) - SUM(HERT) as HE,
sum(z.HE_festivas) - SUM(HERT_festivas) as HE_festivas,
SUM(HRT_nocturnas) AS HRT_nocturnas,
SUM(HERT) AS HERT,
SUM(HERT_festivas) AS HERT_festivas
FROM(
SELECT
SUM(IF(p.id_tipohora IN (1, 9), p.hr,0)) AS HN,
SUM(IF(p.id_tipohora IN (5, 6, 17), p.hr,0)) AS HN_nocturnas,
SUM(IF(p.id_tipohora IN (2, 4), p.hr,0)) AS HE,
SUM(IF(p.id_tipohora IN (3, 16), p.hr,0)) AS HE_festivas,
'' AS HRT_nocturnas,
'' AS HERT,
'' AS HERT_festivas
FROM gstpr_prod_produccion AS p
LEFT JOIN gstpr_prod_not as n ON p.id_not=n.id_not AND n.fecha_eliminacion IS NULL
WHERE n.id_asunto= " & id_asunto & periodo & " AND p.fecha_elimina IS NULL
UNION
SELECT
'' AS HN,
'' AS HN_nocturnas,
SUM(IF(r.id_tipohora IN (1, 9), r.hr,0)) AS HE,
'' AS HE_festivas,
SUM(IF(r.id_tipohora IN (5, 6, 17), r.hr,0)) AS HRT_nocturnas,
SUM(IF(r.id_tipohora IN (1, 2, 4, 9), r.hr,0)) AS HERT,
SUM(IF(r.id_tipohora IN (3, 16), r.hr,0)) AS HERT_festivas
FROM gstpr_prod_reten as r
LEFT JOIN gstpr_prod_not as n ON r.id_not=n.id_not AND n.fecha_eliminacion IS NULL
WHERE n.id_asunto= " & id_asunto & " AND r.fecha_eliminacion IS NULL " & periodo_2 & ") as z"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand.SelectCommand.Parameters.AddWithValue("@F_fin", Me.F_fin)
        Me.ProlongacionesDiaJR.Clear()
        comand.Fill(Me.ProlongacionesDiaJR)
        c.cerrarConexion()
        Return Me.ProlongacionesDiaJR
    End Function

    ''' <summary>
    ''' Same computation as GetProlongaciones_JR, but accumulated from the start up to fecha_f,
    ''' which is fecha in single-day mode and F_fin in range mode.
    ''' </summary>
    Public Function GetProlongacionesAcumulado_JR(fecha As String, id_asunto As Integer) As DataTable
        Dim fecha_f As String
        If periodo_informeJR = 0 Then
            fecha_f = fecha
        ElseIf periodo_informeJR = 1 Then
            fecha_f = F_fin
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
sum(z.HN) as HN,
sum(z.HN_nocturnas) - SUM(HRT_nocturnas) as HN_nocturnas,
sum(z.HE) - SUM(HERT) as HE,
sum(z.HE_festivas) - SUM(HERT_festivas) as HE_festivas,
SUM(HRT_nocturnas) AS HRT_nocturnas,
SUM(HERT) AS HERT,
SUM(HERT_festivas) AS HERT_festivas
FROM(
SELECT
SUM(IF(p.id_tipohora IN (1, 9), p.hr,0)) AS HN,
SUM(IF(p.id_tipohora IN (5, 6, 17), p.hr,0)) AS HN_nocturnas,
SUM(IF(p.id_tipohora IN (2, 4), p.hr,0)) AS HE,
SUM(IF(p.id_tipohora IN (3, 16), p.hr,0)) AS HE_festivas,
'' AS HRT_nocturnas,
'' AS HERT,
'' AS HERT_festivas
FROM gstpr_prod_produccion AS p
LEFT JOIN gstpr_prod_not as n ON p.id_not=n.id_not AND n.fecha_eliminacion IS NULL
WHERE n.id_asunto= " & id_asunto & " AND p.fecha <= @fecha_f AND p.fecha_elimina IS NULL
UNION
SELECT
'' AS HN,
'' AS HN_nocturnas,
SUM(IF(r.id_tipohora IN (1, 9), r.hr,0)) AS HE,
'' AS HE_festivas,
SUM(IF(r.id_tipohora IN (5, 6, 17), r.hr,0)) AS HRT_nocturnas,
SUM(IF(r.id_tipohora IN (1, 2, 4, 9), r.hr,0)) AS HERT,
SUM(IF(r.id_tipohora IN (3, 16), r.hr,0)) AS HERT_festivas
FROM gstpr_prod_reten as r
LEFT JOIN gstpr_prod_not as n ON r.id_not=n.id_not AND n.fecha_eliminacion IS NULL
WHERE n.id_asunto= " & id_asunto & " AND r.fecha_eliminacion IS NULL AND r.fecha_reten <= @fecha_f) as z"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_f", fecha_f)
        Me.ProlongacionesAcumuladoJR.Clear()
        comand.Fill(Me.ProlongacionesAcumuladoJR)
        c.cerrarConexion()
        Return Me.ProlongacionesAcumuladoJR
    End Function

    Public Function GetResumenOTs_JR(fecha As String) As DataTable
        Dim periodo As String
        Dim periodo_2 As String
        If periodo_informeJR = 0 Then
            periodo = " AND p.fecha= '" & fecha
            periodo_2 = " AND r.fecha_reten = '" & fecha
        ElseIf periodo_informeJR = 1 Then
            periodo = " AND p.fecha>= '" & fecha & "' AND p.fecha<= '" & Me.F_fin
            periodo_2 = " AND r.fecha_reten>= '" & fecha & "' AND r.fecha_reten<= '" & Me.F_fin
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' Each branch fills one of the four columns and leaves empty strings in the rest. The
        ' outer SUMs read those strings as zero and merge the four counts into one row.
        sql = "SELECT
SUM(z.Ejec_Term) as Ejec_Term,
SUM(z.En_Curso) as En_Curso,
SUM(z.Term) as Term,
SUM(z.Sin_Com) as Sin_Com
FROM(

SELECT
COUNT(DISTINCT p.id_not) as Ejec_Term,
'' as En_Curso,
'' as Term,
'' as Sin_Com
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE n.fecha=@fecha AND n.fecha_fin=@fecha and p.fecha=@fecha and p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL and n.fecha_eliminacion IS NULL

UNION
SELECT
'' as Ejec_Term,
COUNT(DISTINCT p.id_not) as En_Curso,
'' as Term,
'' as Sin_Com
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE (n.fecha_fin IS NULL OR n.fecha_fin>@fecha) and p.fecha=@fecha and p.id_asunto= " & Me.id_asunto_ & "  and p.fecha_elimina IS NULL and n.fecha_eliminacion IS NULL

UNION
SELECT
'' as Ejec_Term,
'' as En_Curso,
COUNT(DISTINCT p.id_not) as Term,
'' as Sin_Com
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE n.fecha<@fecha AND n.fecha_fin=@fecha and p.fecha=@fecha and p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL and n.fecha_eliminacion IS NULL

UNION
SELECT
'' as Ejec_Term,
'' as En_Curso,
'' as Term,
COUNT(DISTINCT n.id_not) as Sin_Com
FROM gstpr_prod_not as n
WHERE n.id_asunto=  " & Me.id_asunto_ & " and n.fecha IS NOT NULL AND n.fecha = @fecha and n.fecha_eliminacion IS NULL and n.id_not not in (SELECT
p.id_not
FROM gstpr_prod_produccion as p
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL GROUP BY p.id_not)) as z"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        Me.OTsDiaJR.Clear()
        comand.Fill(Me.OTsDiaJR)
        c.cerrarConexion()
        Return Me.OTsDiaJR
    End Function

    Public Function GetResumenTotalOTs_JR(fecha As String) As DataTable
        Dim fecha_f As String
        If periodo_informeJR = 0 Then
            fecha_f = fecha
        ElseIf periodo_informeJR = 1 Then
            fecha_f = F_fin
        End If
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
SUM(z.Ejec_Term) as Ejec_Term,
SUM(z.En_Curso) as En_Curso,
SUM(z.Term) as Term,
SUM(z.Sin_Com) as Sin_Com
FROM(
SELECT
COUNT(DISTINCT p.id_not) as Ejec_Term,
'' as En_Curso,
'' as Term,
'' as Sin_Com
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion IS NULL
WHERE n.fecha<= @fecha_f and n.fecha=n.fecha_fin and p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL 
UNION
SELECT
'' as Ejec_Term,
COUNT(DISTINCT p.id_not) as En_Curso,
'' as Term,
'' as Sin_Com
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion IS NULL
WHERE n.fecha<= @fecha_f and n.fecha_fin IS NULL and p.id_asunto= " & Me.id_asunto_ & "  and p.fecha_elimina IS NULL 
UNION
SELECT
'' as Ejec_Term,
'' as En_Curso,
COUNT(DISTINCT p.id_not) as Term,
'' as Sin_Com
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion IS NULL
WHERE n.fecha<= @fecha_f and n.fecha_fin IS NOT NULL and n.fecha<>n.fecha_fin and  p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL 
UNION
SELECT
'' as Ejec_Term,
'' as En_Curso,
'' as Term,
COUNT(DISTINCT n.id_not) as Sin_Com
FROM gstpr_prod_not as n
WHERE n.fecha<= @fecha_f and n.id_asunto=  " & Me.id_asunto_ & " and n.fecha IS NOT NULL and n.fecha_eliminacion IS NULL and n.id_not not in (SELECT
p.id_not
FROM gstpr_prod_produccion as p
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL GROUP BY p.id_not)) as z"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_f", fecha_f)
        Me.OTsTotalJR.Clear()
        comand.Fill(Me.OTsTotalJR)
        c.cerrarConexion()
        Return Me.OTsTotalJR
    End Function

    ''' <summary>
    ''' Value of executed quantities (precio_unitario times cantidad) dated in the day or range,
    ''' limited to orders that also have production in the asunto in that same period. SUM over no
    ''' rows gives NULL, which the reader loop turns into 0.
    ''' </summary>
    Public Function GetEjecutadoDia_JR(fecha As String) As Decimal
        Dim periodo As String
        Dim periodo_2 As String
        If periodo_informeJR = 0 Then
            periodo = " AND e.fecha= @fecha"
            periodo_2 = " AND p.fecha= @fecha"
        ElseIf periodo_informeJR = 1 Then
            periodo = " AND e.fecha>= @fecha AND e.fecha<= @F_fin"
            periodo_2 = " AND p.fecha>= @fecha AND p.fecha<= @F_fin"
        End If
        Dim reader As MySqlDataReader
        Dim c As New Conexion
        Dim total As Decimal
        total = 0
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
sum(pc.precio_unitario * e.cantidad) as ejecutado
FROM gstpr_prod_ejecutado as e 
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=e.linea
WHERE e.fecha_eliminacion IS NULL " & periodo & " AND e.id_not in (SELECT
DISTINCT p.id_not
FROM
gstpr_prod_produccion AS p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not AND n.fecha_eliminacion IS NULL
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina IS NULL " & periodo_2 & " 
GROUP BY n.id_not) "

        Dim comand As New MySqlCommand(sql, c.conexion)
        comand.Parameters.AddWithValue("@fecha", fecha)
        comand.Parameters.AddWithValue("@F_fin", Me.F_fin)
        reader = comand.ExecuteReader()
        While reader.Read()
            ' Format with N rounds to the current culture's number of decimals and adds group
            ' separators, and the text is converted back to Decimal on assignment. With two
            ' decimals, 1234.567 becomes 1234.57.
            total = Format(Decimal.Parse(IIf(IsDBNull(reader.Item("ejecutado")), 0, reader.Item("ejecutado"))), "N")
        End While
        reader.Close()
        c.cerrarConexion()
        Return total
    End Function

    ''' <summary>
    ''' Accumulated amount up to fecha_f in two parts: the certified value of orders with fecha_fin
    ''' set, plus the executed value of orders that have no certificate up to fecha_f. For example,
    ''' an order certified at 1000 and executed at 1200 adds 1000, and an uncertified order executed
    ''' at 500 adds 500, so the total is 1500.
    ''' </summary>
    Public Function GetEjecutadoTotal_JR(fecha As String) As Decimal
        Dim fecha_f As String
        If periodo_informeJR = 0 Then
            fecha_f = fecha
        ElseIf periodo_informeJR = 1 Then
            fecha_f = F_fin
        End If
        Dim reader As MySqlDataReader
        Dim c As New Conexion
        Dim total As Decimal
        total = 0
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
sum(pc.precio_unitario * c.cantidad) as certificado
FROM gstpr_prod_certificado as c 
LEFT JOIN gstpr_prod_not as n on n.id_not=c.id_not  
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea
WHERE c.fecha<= @fecha_f AND c.fecha_eliminacion IS NULL AND c.asunto= " & Me.id_asunto_ & " AND n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL"

        Dim comand As New MySqlCommand(sql, c.conexion)
        comand.Parameters.AddWithValue("@fecha_f", fecha_f)
        reader = comand.ExecuteReader()
        While reader.Read()
            total = Format(Decimal.Parse(IIf(IsDBNull(reader.Item("certificado")), 0, reader.Item("certificado"))), "N")
        End While
        reader.Close()

        sql = "SELECT
sum(pc.precio_unitario * e.cantidad) as ejecutado
FROM gstpr_prod_ejecutado as e 
LEFT JOIN gstpr_prod_not as n ON n.id_not=e.id_not 
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=e.linea
WHERE e.fecha<= @fecha_f AND e.asunto= " & Me.id_asunto_ & " AND e.fecha_eliminacion IS NULL AND n.fecha_eliminacion IS NULL AND e.id_not NOT in (SELECT
DISTINCT c.id_not
FROM
gstpr_prod_certificado AS c
WHERE c.fecha<= @fecha_f AND c.asunto= " & Me.id_asunto_ & " and c.fecha_eliminacion IS NULL 
GROUP BY c.id_not)"

        ' A new command runs on the same connection. This works because the first reader was
        ' closed above, and MySQL requires that before another query on that connection.
        comand = New MySqlCommand(sql, c.conexion)
        comand.Parameters.AddWithValue("@fecha_f", fecha_f)
        reader = comand.ExecuteReader()
        While reader.Read()
            ' The executed part is rounded by Format N on its own and added to the already rounded
            ' certified total.
            total = total + Format(Decimal.Parse(IIf(IsDBNull(reader.Item("ejecutado")), 0, reader.Item("ejecutado"))), "N")
        End While
        reader.Close()
        c.cerrarConexion()
        Return total
    End Function

    ''' <summary>
    ''' Returns the titulo_informe of the asunto's client contract: x when that column is NULL, and
    ''' an empty string when no contract row exists. If there are several rows, the last one wins.
    ''' </summary>
    Public Function GettituloInformeJR() As String
        Dim reader As MySqlDataReader
        Dim titulo As String = ""
        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT c.titulo_informe FROM gstpr_prod_contrato_cliente AS c
WHERE c.id_asunto = " & Me.id_asunto_
        reader = c.consulta(sql)
        While reader.Read()
            titulo = IIf(IsDBNull(reader.Item("titulo_informe")), "x", reader.Item("titulo_informe"))
        End While
        reader.Close()
        c.cerrarConexion()
        Return titulo
    End Function

    ''' <summary>
    ''' Maps 0 to the text False and 1 to True; any other value returns Nothing.
    ''' </summary>
    Public Function GetVisible(variable As Integer) As String
        Dim visible As String
        If variable = 0 Then
            visible = "False"
        ElseIf variable = 1 Then
            visible = "True"
        End If
        Return visible
    End Function

    ''' <summary>
    ''' Improductive-hour rows of the asunto, filtered and grouped by flags. Each F_ flag arrives as
    ''' the text 0 or 1 and is compared as a number. The same variable is then reused to hold the
    ''' SQL fragment it selects. F_periodo 1 uses the inicio..fin range, and 0 uses the single day
    ''' inicio.
    ''' </summary>
    Public Function getImporductivos(F_empl As String, F_periodo As String, F_improductivo As String, F_not As String, F_top As String, F_empl_agrupar As String, F_periodo_agrupar As String, F_improductivo_agrupar As String,
                                     F_not_agrupar As String, id_empleado As Integer, inicio As String, fin As String, cod_improd As Integer, id_not As Integer, top As String) As DataTable

        If F_empl = 1 Then
            F_empl = " AND p.id_empleado = " & id_empleado
        ElseIf F_empl = 0 Then
            F_empl = ""
        End If

        If F_periodo = 1 Then
            F_periodo = " AND p.fecha >= @inicio AND p.fecha <= @fin"
        ElseIf F_periodo = 0 Then
            F_periodo = " AND p.fecha = @inicio"
        End If

        If F_improductivo = 1 Then
            F_improductivo = " AND p.id_codigo_improductivo = " & cod_improd
        ElseIf F_improductivo = 0 Then
            F_improductivo = ""
        End If

        If F_not = 1 Then
            F_not = " AND p.id_not = " & id_not
        ElseIf F_not = 0 Then
            F_not = ""
        End If

        ' Each filter fragment starts with AND, so the fragments can be concatenated in any mix
        ' after the asunto test in the WHERE.
        Dim condicion As String = F_empl & F_periodo & F_improductivo & F_not

        If F_empl_agrupar = 1 Then
            F_empl_agrupar = " e.nombre_completo"
        ElseIf F_empl_agrupar = 0 Then
            F_empl_agrupar = ""
        End If

        If F_periodo_agrupar = 1 Then
            F_periodo_agrupar = " p.fecha"
        ElseIf F_periodo_agrupar = 0 Then
            F_periodo_agrupar = ""
        End If

        If F_improductivo_agrupar = 1 Then
            F_improductivo_agrupar = " i.definicion"
        ElseIf F_improductivo_agrupar = 0 Then
            F_improductivo_agrupar = ""
        End If

        If F_not_agrupar = 1 Then
            F_not_agrupar = " n.not_nueva"
        ElseIf F_not_agrupar = 0 Then
            F_not_agrupar = ""
        End If

        Dim condicion_agrupar = F_empl_agrupar & F_periodo_agrupar & F_improductivo_agrupar & F_not_agrupar

        Dim contador As Integer
        ' Each chosen grouping column starts with a space, so splitting on spaces yields an empty
        ' first item and then one item per column. With employee and date chosen, the text is '
        ' e.nombre_completo p.fecha' and Split gives three items; the loop adds
        ' 'e.nombre_completo, ' and the last item completes GROUP BY e.nombre_completo, p.fecha.
        ' With nothing chosen, condicion_group stays Nothing and sum(p.hr) folds every row into
        ' one.
        contador = condicion_agrupar.Split(" ").Count

        Dim condicion_group As String
        If contador > 1 Then
            Dim pro = ""
            For i = 1 To contador - 2
                pro = pro & condicion_agrupar.Split(" ")(i) & ", "
            Next
            condicion_group = " GROUP BY " & pro & condicion_agrupar.Split(" ")(contador - 1)
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' HAVING i.definicion is not null drops groups without a code definition. LOTO shows the
        ' text LOTO when subtipo_improd is 1 and 0 otherwise.
        sql = "SELECT
n.not_nueva AS Numero_OT,
p.fecha,
e.nombre_completo as Empleado,
sum(p.hr) as Hr,
CONCAT(i.codigo_improd, ' ', i.definicion) as Motivo_Impr,
p.observaciones_improductivos AS observaciones,
IF(p.subtipo_improd=1, 'LOTO', 0) as LOTO
FROM gstpr_prod_codigo_improductivo as i 
LEFT JOIN gstpr_prod_produccion as p on i.id_cod_improductivo=p.id_codigo_improductivo
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion IS NULL
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina is null " & condicion & condicion_group & " HAVING i.definicion is not null"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@inicio", inicio)
        comand.SelectCommand.Parameters.AddWithValue("@fin", fin)
        Me.TodosImporductivos.Clear()
        comand.Fill(Me.TodosImporductivos)
        c.cerrarConexion()
        Return Me.TodosImporductivos
    End Function

    ''' <summary>
    ''' Filters dt on its nombre column, requiring every space-separated word of tb to appear
    ''' somewhere in nombre. Typing abc def gives nombre like '%abc%' and nombre like '%def%'.
    ''' Doubling single quotes keeps a word containing an apostrophe inside the filter literal. The
    ''' returned object is dt itself: a BindingSource over a DataTable applies the filter to its
    ''' DefaultView, so rows are hidden in that view, not removed.
    ''' </summary>
    Public Function GetFiltrocombobox_improductivos(dt As DataTable, tb As String) As DataTable
        Dim count As Integer
        Dim condicion As String
        count = tb.ToString.Split(" ").Count - 1
        For i = 0 To count
            Dim dato As String
            dato = tb.ToString.Split(" ")(i).Replace("'", "''")
            If i = 0 Then
                condicion = "nombre like '%" & dato & "%'"
            Else
                condicion = condicion & " and nombre like '%" & dato & "%'"
            End If
        Next
        Dim bs As New BindingSource
        bs.DataSource = dt
        bs.Filter = condicion
        Return bs.DataSource
    End Function

    ''' <summary>
    ''' base_fecha, periodo, por_ot, tipo_horas and tipo_datos carry the captions of the selected
    ''' radio buttons and are compared as literal text, so renaming a caption on the form changes
    ''' the query. tipo_horas = "Hr" sums hr for the labour columns, and anything else sums hcl.
    ''' rendimiento = 1 takes the period from periodo_r: 1 limits certificates and production to
    ''' fecha to fecha_fin, and 0 leaves them open.
    ''' </summary>
    Public Function Getconsulta_lineas_contrato2(rendimiento As Integer, periodo_r As Integer, fecha As String, fecha_fin As String, base_fecha As String, periodo As String, por_ot As String, tipo_horas As String, tipo_datos As String, lineascero As Integer) As DataTable
        ' Builds the report in layers. condicion4 picks the certificate and/or executed lines per
        ' order. The joins around it add the team lead, sub-asunto, direct and indirect hours and
        ' the order total. linea and agrupar decide whether rows stay per order or are added up
        ' per line. Date fragments that no branch below sets stay Nothing and concatenate as
        ' empty.
        Dim c As New Conexion
        Dim condicion As String = Nothing
        Dim condicion2 As String = Nothing
        Dim condicion3 As String = Nothing
        Dim nhcl As String
        Dim linea As String
        Dim agrupar As String
        ' nhcl names the column summed for M_OD and M_OI: hr for the caption Hr, hcl for any other
        ' caption.
        If tipo_horas = "Hr" Then
            nhcl = "hr"

        Else
            nhcl = "hcl"
        End If
        ' With rendimiento 0 and Periodo Seleccionado, base_fecha decides where the dates apply.
        ' The order's start or end date is filtered through condicion2, and the date of the
        ' certificate or executed row through condicion. Datos por Fecha Trabajo also filters the
        ' production date through condicion3. Any other periodo leaves every date open.
        If rendimiento = 0 Then

            If periodo = "Periodo Seleccionado" Then
                If base_fecha = "Datos por Fecha Inicio OT" Then

                    condicion = ""
                    condicion2 = " AND n.fecha >= @fecha AND n.fecha <= @fecha_fin"

                ElseIf base_fecha = "Datos por Fecha Fin OT" Then

                    condicion = ""
                    condicion2 = " AND n.fecha_fin >= @fecha AND n.fecha_fin <= @fecha_fin"

                ElseIf base_fecha = "Datos por Fecha Certificación OT" Then

                    condicion = " AND c.fecha >= @fecha AND c.fecha <= @fecha_fin"
                    condicion2 = ""

                ElseIf base_fecha = "Datos por Fecha Trabajo" Then

                    condicion = " AND c.fecha >= @fecha AND c.fecha <= @fecha_fin"
                    condicion2 = ""
                    condicion3 = " AND p.fecha >= @fecha AND p.fecha <= @fecha_fin"

                End If
            Else
                condicion = ""

            End If
        ElseIf rendimiento = 1 Then

            If periodo_r = 0 Then

                condicion3 = ""

            ElseIf periodo_r = 1 Then
                condicion = " AND c.fecha >= @fecha AND c.fecha <= @fecha_fin"
                condicion3 = " AND p.fecha >= @fecha AND p.fecha <= @fecha_fin"

            End If

        End If
        ' With por_ot Sí, each row is one order and line, and the order's hours are shared out by
        ' the line's part of the order total. For example, M_OD 40 h, a line total of 500 and a
        ' total_ot of 2000 give 40 * 500 / 2000 = 10 h. Otherwise the rows are added up per
        ' contract line across orders.
        If por_ot = "Sí" Then
            linea = "y.id_not,
y.not_nueva,
CONVERT(y.linea, UNSIGNED INTEGER) as linea,
y.descripcion,
y.precio_unitario,
y.cantidad,
y.total,
y.h_dir_contr,
y.h_ind_contr,
(y.M_OD*y.total/y.total_ot) as M_OD,
(y.M_OI*y.total/y.total_ot) as M_OI,
y.descripcion_ot,
y.supervisor,
y.jefe_equipo,
y.subcapitulo,
y.cantidad_contrato, 
y.nombre_subasunto "

            agrupar = " GROUP BY y.id_not, y.linea HAVING y.linea is not null"
        Else
            linea = "y.id_not,
y.not_nueva,
CONVERT(y.linea, UNSIGNED INTEGER) as linea,
y.descripcion,
y.precio_unitario,
sum(y.cantidad) as cantidad,
sum(y.total) as total,
sum(y.h_dir_contr) as h_dir_contr,
sum(y.h_ind_contr) as h_ind_contr,
sum(y.M_OD*y.total/y.total_ot) as M_OD,
sum(y.M_OI*y.total/y.total_ot) as M_OI,
y.descripcion_ot,
y.supervisor,
y.jefe_equipo,
y.subcapitulo,
y.cantidad_contrato, 
y.nombre_subasunto  "
            agrupar = " GROUP BY y.linea HAVING y.linea is not null"

        End If
        Dim condicion4 As String
        ' Solo Certificado takes certificate lines of orders with certificacion set, and Solo
        ' Ejecutado takes executed lines of every order. The combined mode takes certificate lines
        ' of certified orders plus executed lines of orders whose certificacion is NULL. total_ot
        ' comes from all of the order's non-deleted certificates, or from executed rows when it
        ' has none, without the date filters.
        If tipo_datos = "Solo Certificado" Then
            condicion4 = " SELECT
z.id_not,
z.not_nueva,
z.linea,
z.descripcion,
z.precio_unitario,
z.h_dir_contr,
z.h_ind_contr,
zz.M_OD,
z0.M_OI,
z.cantidad,
z.total as total,
if(z1.total_ot is null, z2.total_ot, z1.total_ot) as total_ot,
z.descripcion_ot,
z.supervisor,
p0.jefe_equipo, 
z.subcapitulo,
z.cantidad_contrato, 
sb.nombre_subasunto  
FROM 
(SELECT
n.id_not,
n.not_nueva,
pc.linea,
pc.descripcion,
pc.precio_unitario,
sum(pc.tiempo_estimado_dorranix*c.cantidad) as h_dir_contr,
sum(pc.cuenta_equipos_dorranix*c.cantidad) as h_ind_contr,
c.cantidad,
sum(pc.precio_unitario*c.cantidad) as total,
n.descripcion_ot,
n.supervisor,
pc.subcapitulo,
pc.cantidad as cantidad_contrato
FROM 
(SELECT
n.id_not,
n.not_nueva,
n.descripcion as descripcion_ot,
s.supervisor
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE n.id_asunto= " & Me.id_asunto_ & " and n.fecha_eliminacion is null and n.certificacion is not null " & condicion2 & ") as n
LEFT JOIN gstpr_prod_certificado as c on c.id_not=n.id_not and c.fecha_eliminacion is null " & condicion & "
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea
GROUP BY n.id_not, pc.linea"
        ElseIf tipo_datos = "Solo Ejecutado" Then
            condicion4 = " SELECT
z.id_not,
z.not_nueva,
z.linea,
z.descripcion,
z.precio_unitario,
z.h_dir_contr,
z.h_ind_contr,
zz.M_OD,
z0.M_OI,
z.cantidad,
z.total as total,
if(z1.total_ot is null, z2.total_ot, z1.total_ot) as total_ot,
z.descripcion_ot,
z.supervisor,
p0.jefe_equipo, 
z.subcapitulo,
z.cantidad_contrato, 
sb.nombre_subasunto
FROM 
(SELECT
n.id_not,
n.not_nueva,
pc.linea,
pc.descripcion,
pc.precio_unitario,
sum(pc.tiempo_estimado_dorranix*c.cantidad) as h_dir_contr,
sum(pc.cuenta_equipos_dorranix*c.cantidad) as h_ind_contr,
c.cantidad,
sum(pc.precio_unitario*c.cantidad) as total,
n.descripcion_ot,
n.supervisor,
pc.subcapitulo,
pc.cantidad as cantidad_contrato 
FROM
(SELECT
n.id_not,
n.not_nueva,
n.descripcion as descripcion_ot,
s.supervisor
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE n.id_asunto= " & Me.id_asunto_ & " and n.fecha_eliminacion is null " & condicion2 & ") as n
LEFT JOIN gstpr_prod_ejecutado as c on c.id_not=n.id_not and c.fecha_eliminacion is null " & condicion & "
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea 
GROUP BY n.id_not, pc.linea"

        ElseIf tipo_datos = "Combinar Certificado y Ejecutado" Then
            condicion4 = " SELECT
z.id_not,
z.not_nueva,
z.linea,
z.descripcion,
z.precio_unitario,
z.h_dir_contr,
z.h_ind_contr,
zz.M_OD,
z0.M_OI,
z.cantidad,
z.total as total,
if(z1.total_ot is null, z2.total_ot, z1.total_ot) as total_ot,
z.descripcion_ot,
z.supervisor,
p0.jefe_equipo,
z.subcapitulo,
z.cantidad_contrato, 
sb.nombre_subasunto
FROM 
(SELECT
n.id_not,
n.not_nueva,
pc.linea,
pc.descripcion,
pc.precio_unitario,
sum(pc.tiempo_estimado_dorranix*c.cantidad) as h_dir_contr,
sum(pc.cuenta_equipos_dorranix*c.cantidad) as h_ind_contr,
c.cantidad,
sum(pc.precio_unitario*c.cantidad) as total,
n.descripcion_ot,
n.supervisor,
pc.subcapitulo,
pc.cantidad as cantidad_contrato
FROM 
(SELECT
n.id_not,
n.not_nueva,
n.descripcion as descripcion_ot,
s.supervisor
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE n.id_asunto= " & Me.id_asunto_ & " and n.fecha_eliminacion is null and n.certificacion is not null " & condicion2 & ") as n
LEFT JOIN gstpr_prod_certificado as c on c.id_not=n.id_not and c.fecha_eliminacion is null " & condicion & "
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea
GROUP BY n.id_not, pc.linea
UNION DISTINCT 
SELECT
n.id_not,
n.not_nueva,
pc.linea,
pc.descripcion,
pc.precio_unitario,
sum(pc.tiempo_estimado_dorranix*c.cantidad) as h_dir_contr,
sum(pc.cuenta_equipos_dorranix*c.cantidad) as h_ind_contr,
c.cantidad,
sum(pc.precio_unitario*c.cantidad) as total,
n.descripcion_ot,
n.supervisor,
pc.subcapitulo,
pc.cantidad as cantidad_contrato 
FROM
(SELECT
n.id_not,
n.not_nueva,
n.descripcion as descripcion_ot,
s.supervisor
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE n.id_asunto= " & Me.id_asunto_ & " and n.fecha_eliminacion is null and n.certificacion is null " & condicion2 & ") as n
LEFT JOIN gstpr_prod_ejecutado as c on c.id_not=n.id_not and c.fecha_eliminacion is null " & condicion & "
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea
WHERE c.id_not not in(SELECT DISTINCT
n.id_not
FROM gstpr_prod_not as n
WHERE n.id_asunto= " & Me.id_asunto_ & " and n.fecha_eliminacion is null and n.certificacion is not null
GROUP BY n.id_not, pc.linea) GROUP BY n.id_not, pc.linea "
        End If

        Dim condicion5 As String
        Dim condicion6 As String
        ' lineascero 1 wraps the whole query as a derived table yy and starts from every contract
        ' line of the asunto. Lines with no quantities therefore appear too, with NULL in the
        ' figures.
        If lineascero = 0 Then
            condicion5 = ""
            condicion6 = ""
        ElseIf lineascero = 1 Then
            condicion5 = " SELECT
yy.id_not,
yy.not_nueva,
CONVERT(p.linea, UNSIGNED INTEGER) as linea,
p.descripcion,
p.precio_unitario,
yy.cantidad,
yy.total,
yy.h_dir_contr,
yy.h_ind_contr,
yy.M_OD,
yy.M_OI,
yy.descripcion_ot,
yy.supervisor,
yy.jefe_equipo,
p.subcapitulo,
p.cantidad as cantidad_contrato
FROM gstpr_prod_preciario as p
LEFT JOIN ( "
            condicion6 = ") as yy on yy.linea=p.linea
WHERE p.id_asunto = " & Me.id_asunto_
        End If
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        ' zz and z0 sum the chosen hours column for production rows whose employee is listed in
        ' gstpr_prod_empleadosmeisa for the contract's obra_generica, split by whether mod_moi is
        ' MOD. p0 gives one team lead and sub-asunto per order. condicion3 limits these production
        ' sums to the selected dates.
        sql = condicion5 & "SELECT
" & linea & " FROM ( 
" & condicion4 & ") as z
LEFT JOIN (SELECT
p.id_not,
e.nombre_completo as jefe_equipo,
p.id_subasunto
FROM gstpr_prod_produccion as p
LEFT JOIN empleados as e on e.cod_empleado=p.id_jefeequipo  
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina is null " & condicion3 & " GROUP BY p.id_not) as p0 on p0.id_not=z.id_not
LEFT JOIN (SELECT
p.id_not,
sum(p." & nhcl & ") as M_OD
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_empleadosmeisa as em on em.id_empleados=p.id_empleado and em.obra_generica = (SELECT obra_generica FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & Me.id_asunto_ & ")
LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel as tm on tm.id_tipo_mo_solvirel=em.tipo_mo_solvirel 
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina is null and tm.mod_moi='MOD' " & condicion3 & " GROUP BY p.id_not) as zz on zz.id_not=z.id_not
LEFT JOIN (SELECT
p.id_not,
sum(p." & nhcl & ") as M_OI
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_empleadosmeisa as em on em.id_empleados=p.id_empleado and em.obra_generica = (SELECT obra_generica FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & Me.id_asunto_ & ")
LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel as tm on tm.id_tipo_mo_solvirel=em.tipo_mo_solvirel 
WHERE p.id_asunto= " & Me.id_asunto_ & " and p.fecha_elimina is null and tm.mod_moi<>'MOD' " & condicion3 & " GROUP BY p.id_not) as z0 on z0.id_not=z.id_not
LEFT JOIN (SELECT 
c.id_not,
sum(pc.precio_unitario*c.cantidad) as total_ot
FROM gstpr_prod_certificado as c
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea
WHERE c.asunto= " & Me.id_asunto_ & " AND c.fecha_eliminacion is null GROUP BY c.id_not) as z1 on z1.id_not=z.id_not
LEFT JOIN (SELECT 
c.id_not,
sum(pc.precio_unitario*c.cantidad) as total_ot
FROM gstpr_prod_ejecutado as c
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=c.linea
WHERE c.asunto= " & Me.id_asunto_ & " AND c.fecha_eliminacion is null GROUP BY c.id_not) as z2 on z2.id_not=z.id_not
LEFT JOIN subasuntos as sb on sb.id_subasunto=p0.id_subasunto 
GROUP BY z.id_not, z.linea) as y " & agrupar & condicion6
        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        ' Both dates are bound on every call. They only take effect where the fragments above put
        ' @fecha and @fecha_fin into the text.
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        Me.EjecutadoCertificadoLineasContrato.Clear()
        comand.Fill(Me.EjecutadoCertificadoLineasContrato)
        c.cerrarConexion()
        Return Me.EjecutadoCertificadoLineasContrato


    End Function

    ''' <summary>
    ''' Shows, per order and date, the production hours next to the executed value from
    ''' gstpr_prod_ejecutado. A UNION ALL merges the two sources, with each branch leaving the
    ''' other's figure as an empty string. It reads the checked radio button in
    ''' Resumen_Asunto.TabPage2, so one has to be checked.
    ''' </summary>
    Public Function GetDiferenciaProduccEjecutado(fecha As String, fecha_fin As String) As DataTable
        Dim condicion_p As RadioButton = Resumen_Asunto.TabPage2.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim condicion_p_seleccionado As String
        Dim condicion_p_seleccionado_2 As String

        ' The bounds use > and <, so the end dates themselves are left out: with fecha on day 1
        ' and fecha_fin on day 10, only rows from days 2 to 9 count. Any other caption covers all
        ' dates.
        If condicion_p.Text = "Valores del periodo seleccionado" Then
            condicion_p_seleccionado = " AND p.fecha > @fecha AND p.fecha < @fecha_fin"
            condicion_p_seleccionado_2 = " AND e.fecha > @fecha AND e.fecha < @fecha_fin"
        Else
            condicion_p_seleccionado = ""
            condicion_p_seleccionado_2 = ""
        End If

        Dim c As New Conexion
        If Not c.isOpen Then
            c.abrirConexion()
        End If
        Dim sql As String
        sql = "SELECT
x.not_nueva,
x.fecha,
SUM(x.hr) as hr,
SUM(x.total) as total
FROM(
SELECT
n.not_nueva,
p.fecha as fecha,
SUM(p.hr) as hr,
'' as linea,
'' as cant,
'' as precio,
'' as total
FROM gstpr_prod_produccion as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not and n.fecha_eliminacion IS NULL
WHERE n.not_nueva IS NOT NULL AND p.fecha_elimina IS NULL AND p.id_asunto = " & Me.id_asunto_ & condicion_p_seleccionado & " 
GROUP BY not_nueva, fecha
UNION ALL
SELECT
n.not_nueva,
e.fecha as fecha,
'' as hr,
pr.linea,
sum(e.cantidad) as cant,
pr.precio_unitario as precio,
sum(e.cantidad) * pr.precio_unitario as total
FROM gstpr_prod_ejecutado as e
LEFT JOIN gstpr_prod_not as n on n.id_not=e.id_not and n.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario as pr on pr.id_preciario =e.linea
WHERE n.not_nueva IS NOT NULL AND e.fecha_eliminacion IS NULL AND e.asunto = " & Me.id_asunto_ & condicion_p_seleccionado_2 & " 
GROUP BY not_nueva, fecha, precio) as x
WHERE x.not_nueva IS NOT NULL
GROUP BY x.not_nueva, x.fecha
ORDER BY x.not_nueva"

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        comand.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        comand.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        Me.todosDiferenciaProdccEjecutado.Clear()
        comand.Fill(Me.todosDiferenciaProdccEjecutado)
        c.cerrarConexion()
        Return Me.todosDiferenciaProdccEjecutado
    End Function

    Public Function Getconsulta_lineas_contrato(rendimiento As Integer, periodo_r As Integer, inicio As String, fin As String, base_fecha As String, periodo As String, por_ot As String, tipo_horas As String, tipo_datos As String, lineascero As Integer) As DataTable
        Dim c As New Conexion
        ' Default amounts window from 1970-01-01 to today. Only Datos por Fecha Certificación OT
        ' and Datos por Fecha Trabajo narrow it to inicio..fin; the order-date modes keep it and
        ' filter orders by @inicio and @fin instead.
        Dim fecha_inicio As String = "1970-01-01"
        Dim fecha_fin As String = Now.ToString("yyyy-MM-dd")

        Dim condicion As String = Nothing
        Dim linea As String = "linea"
        Dim sumas As String = "sum(pr1.Cantidad) as Cantidad , sum(pr1.total_linea) as total, sum(pr1.h_dir_contr) as h_dir_contr, sum(pr1.h_ind_contr) as h_ind_contr, sum(pr1.MO_D) as MO_D, sum(pr1.MO_I) as MO_I"
        Dim condicion_certif_ejec As String = ""
        Dim condicion_certif_ejec_2 As String = ""
        Dim condicion_certif_ejec_3 As String = ""
        Dim condicion_hr_hcl As String

        ' condicion_hr_hcl selects the hours column summed into MO_D and MO_I: p.hr for the
        ' caption Hr, p.hcl for any other caption.
        If tipo_horas = "Hr" Then
            condicion_hr_hcl = "p.hr"
        Else
            condicion_hr_hcl = "p.hcl"
        End If

        ' Every mode except Solo Certificado adds executed lines of orders that have no
        ' certificate in the window, and also puts their lines in the exclusion list used by
        ' lineascero. An order with a certificate in the window contributes only certificate
        ' lines.
        If tipo_datos <> "Solo Certificado" Then
            condicion_certif_ejec = " UNION ALL 
SELECT e.asunto, e.id_not, e.fecha, e.linea, sum(e.Cantidad) FROM gstpr_prod_ejecutado AS e WHERE e.fecha_eliminacion IS NULL AND e.asunto = @asunto AND e.fecha >= @inicio_c AND e.fecha <= @fin_c AND e.id_not NOT IN ( 
SELECT c.id_not FROM gstpr_prod_certificado AS c WHERE c.fecha_eliminacion IS NULL AND c.asunto = @asunto AND c.fecha >= @inicio_c AND c.fecha <= @fin_c GROUP BY c.id_not) GROUP BY e.id_not, e.linea"
            condicion_certif_ejec_2 = " UNION ALL 
SELECT e.linea as id_preciario FROM gstpr_prod_ejecutado AS e WHERE e.fecha_eliminacion IS NULL AND e.asunto = @asunto AND e.fecha >= @inicio_c AND e.fecha <= @fin_c AND e.id_not NOT IN ( 
SELECT c.id_not FROM gstpr_prod_certificado AS c WHERE c.fecha_eliminacion IS NULL AND c.asunto = @asunto AND c.fecha >= @inicio_c AND c.fecha <= @fin_c GROUP BY c.id_not
) GROUP BY e.id_not, e.linea "
        End If

        If periodo = "Periodo Seleccionado" Then
            If base_fecha = "Datos por Fecha Inicio OT" Then
                fecha_inicio = fecha_inicio
                fecha_fin = fecha_fin
                condicion = "(SELECT DISTINCT n.id_not, n.not_nueva FROM gstpr_prod_not as n 
WHERE n.id_asunto = @asunto AND n.fecha_eliminacion IS NULL AND n.fecha>=@inicio AND n.fecha<=@fin)"
            ElseIf base_fecha = "Datos por Fecha Fin OT" Then
                fecha_inicio = fecha_inicio
                fecha_fin = fecha_fin
                condicion = "(SELECT DISTINCT n.id_not, n.not_nueva FROM gstpr_prod_not as n 
WHERE n.id_asunto = @asunto AND n.fecha_eliminacion IS NULL AND n.fecha_fin>=@inicio AND n.fecha_fin<=@fin)"
            ElseIf base_fecha = "Datos por Fecha Certificación OT" Then
                fecha_inicio = inicio
                fecha_fin = fin
                condicion = "(SELECT DISTINCT n.id_not, n.not_nueva FROM gstpr_prod_not as n 
WHERE n.id_asunto = @asunto AND n.fecha_eliminacion IS NULL)"
            ElseIf base_fecha = "Datos por Fecha Trabajo" Then
                fecha_inicio = inicio
                fecha_fin = fin
                ' This selection returns only id_not. That is enough, because the final SELECT
                ' takes sel.id_not and reads not_nueva from n.
                condicion = "(SELECT DISTINCT p.id_not FROM gstpr_prod_produccion AS p
WHERE p.fecha>=@inicio AND p.fecha<=@fin AND p.id_asunto=@asunto AND p.fecha_elimina IS NULL)"
            End If
        Else
            fecha_inicio = fecha_inicio
            fecha_fin = fecha_fin
            condicion = "(SELECT DISTINCT n.id_not, n.not_nueva FROM gstpr_prod_not as n 
WHERE n.id_asunto = @asunto AND n.fecha_eliminacion IS NULL)"
        End If

        ' Sí keeps one row per order number and line with the values unsummed; otherwise GROUP BY
        ' linea adds the lines up across orders.
        If por_ot = "Sí" Then
            linea = "not_nueva, linea"
            sumas = "(pr1.Cantidad) as Cantidad , (pr1.total_linea) as total, (pr1.h_dir_contr) as h_dir_contr, (pr1.h_ind_contr) as h_ind_contr, pr1.MO_D, pr1.MO_I"
        End If

        ' lineascero 1 appends by UNION the asunto's contract lines that are absent from the
        ' window's certificates, and from its executed rows when those are included, with zeros in
        ' the figures. The 18 columns of this branch must stay in the same order as the main
        ' SELECT.
        If lineascero = 1 Then
            condicion_certif_ejec_3 = " UNION SELECT '' as id_not, '' as not_nueva, linea, descripcion, precio_unitario, 0 as Cantidad, 0 as total, 0 as h_dir_contr, 0 as h_ind_contr, 0 as MO_D, 0 as MO_I, '' as descripcion_ot, 
'' as cod_supervisor, '' as jefe_equipo, '' as subcapitulo, 0 as cantidad_contrato, '' as nombre_subasunto, '' as fecha FROM gstpr_prod_preciario AS pc WHERE pc.id_asunto=@asunto AND id_preciario NOT IN 
(SELECT c.linea as id_preciario FROM gstpr_prod_certificado AS c WHERE c.fecha_eliminacion IS NULL AND c.asunto = @asunto AND c.fecha >= @inicio_c 
AND c.fecha <= @fin_c GROUP BY c.id_not, c.linea " & condicion_certif_ejec_2 & ");"
        End If

        Dim sql As String

        ' pr1 shares an order's hours over its lines by value. With MO_D 40 h and two lines worth
        ' 500 and 1500 out of a total_ot of 2000, the lines get 10 h and 30 h. total_ot is a
        ' window sum over the order's lines in x. h_dir_contr and h_ind_contr multiply the line
        ' quantity by the per-unit figures of the price list.
        sql = "SET @inicio:=@p_inicio;
SET @fin:=@p_fin;
SET @inicio_c:=@p_inicio_c;
SET @fin_c:=@p_fin_c;
SET @asunto:=" & Me.id_asunto_ & ";
WITH
-- datos not
n as (WITH t as (SELECT t.tipo_Actividad_cliente, t.id_tipo_Actividad_cliente FROM gstpr_prod_tipo_actividad_cliente as t ), 
						s as (SELECT s.* FROM gstpr_prod_supervisores as s) 
            SELECT n.id_not, n.not_nueva, n.descripcion as descripcion_ot, s.cod_supervisor, n.fecha, n.fecha_fin, n.id_subasunto, n.id_asunto FROM gstpr_prod_not as n 
						LEFT JOIN t ON t.id_tipo_actividad_cliente=n.tipo_actividad 
            LEFT JOIN s ON s.id_supervisor=n.id_supervisor  WHERE n.id_asunto = @asunto AND n.fecha_eliminacion IS NULL),
/*-- preciario
pc1 as (SELECT DISTINCT pc.id_preciario, pc.linea, pc.descripcion, pc.precio_unitario, pc.subcapitulo, pc.tiempo_estimado_dorranix as h_dir_contr, pc.cuenta_equipos_dorranix as h_ind_contr, pc.cantidad as cantidad_contrato 
						FROM gstpr_prod_preciario AS pc WHERE pc.id_asunto=@asunto),
-- certificado y ejecutado
c as (SELECT c.asunto, c.id_not, c.fecha, c.linea, sum(c.Cantidad) as cantidad FROM gstpr_prod_certificado AS c 
						WHERE c.fecha_eliminacion IS NULL AND c.asunto = @asunto AND c.fecha >= @inicio_c AND c.fecha <= @fin_c GROUP BY c.id_not, c.linea
						" & condicion_certif_ejec & "),*/
-- subasuntos
s as (SELECT s.id_asunto, s.id_subasunto, s.subasunto, s.nombre_subasunto FROM subasuntos AS s WHERE s.id_asunto = @asunto),
-- produccion
pr1 as (SELECT zz.asunto, zz.id_not, zz.fecha, zz.linea, zz.cantidad, zz.precio_unitario, zz.total_linea, sum(zz.h_dir_contr) as h_dir_contr, sum(zz.h_ind_contr) as h_ind_contr, sum( zz.total_linea / zz.total_ot * zz.MO_D ) AS MO_D, 
                        sum( zz.total_linea / zz.total_ot * zz.MO_I ) AS MO_I, zz.jefe_equipo, zz.subcapitulo, zz.descripcion, '' as cantidad_contrato
FROM ( WITH 
					pr AS (
									WITH tm AS ( 
																SELECT em.id_empleados, tm.mod_moi 
																FROM gstpr_prod_empleadosmeisa AS em 
																LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel AS tm ON tm.id_tipo_mo_solvirel = em.tipo_mo_solvirel 
																WHERE em.obra_generica = ( SELECT obra_generica FROM gstpr_prod_contrato_cliente WHERE id_asunto = @asunto )
															), 
											je AS ( 
																SELECT DISTINCT e.nombre_completo AS jefe_equipo, e.cod_empleado 
																FROM empleados AS e 
																INNER JOIN gstpr_prod_produccion AS p ON p.id_jefeequipo = e.cod_empleado 
																WHERE p.id_asunto = @asunto AND p.fecha >= @inicio AND p.fecha <= @fin 
														) 
										SELECT p.id_not, sum( IF ( tm.mod_moi = 'MOD' AND p.id_tipohora IN ( 1, 2, 3, 4, 5, 6, 9, 16, 17 ), " & condicion_hr_hcl & ", NULL )) AS MO_D, sum( IF (( tm.mod_moi = 'MOI' OR tm.mod_moi = 'Indirectos' ) AND p.id_tipohora IN ( 1, 2, 3, 4, 5, 6, 9, 16, 17 ), " & condicion_hr_hcl & ",	NULL)) AS MO_I,	je.jefe_equipo,	p.id_subasunto,	p.id_asunto 
										FROM gstpr_prod_produccion AS p
										LEFT JOIN tm ON tm.id_empleados = p.id_empleado
										LEFT JOIN je ON je.cod_empleado = p.id_jefeequipo 
										WHERE	p.id_asunto = @asunto AND p.fecha_elimina IS NULL AND p.fecha >= @inicio_c AND p.fecha <= @fin_c GROUP BY p.id_not 
						), 
						pc AS ( 
										SELECT DISTINCT pc.id_preciario, pc.linea, pc.descripcion, pc.precio_unitario, pc.subcapitulo, pc.tiempo_estimado_dorranix AS h_dir_contr, pc.cuenta_equipos_dorranix AS h_ind_contr, pc.cantidad AS cantidad_contrato 
										FROM gstpr_prod_preciario AS pc 
										WHERE pc.id_asunto = @asunto 
									) 
				SELECT x.*, pc.precio_unitario, pc.descripcion, pc.cantidad_contrato, (x.cantidad * pc.h_dir_contr) as h_dir_contr, (x.cantidad * pc.h_ind_contr) as h_ind_contr, pr.MO_D, pr.MO_I, (pc.precio_unitario * x.cantidad) AS total_linea, sum( pc.precio_unitario * x.cantidad ) over w AS total_ot, pr.jefe_equipo, pc.subcapitulo 
				FROM (
							SELECT c.asunto, c.id_not, c.fecha, c.linea, sum( c.Cantidad ) AS cantidad 
							FROM gstpr_prod_certificado AS c 
							WHERE c.fecha_eliminacion IS NULL AND c.asunto = @asunto AND c.fecha >= @inicio_c AND c.fecha <= @fin_c GROUP BY c.id_not, c.linea 
							" & condicion_certif_ejec & "
							) AS x
			LEFT JOIN pr ON pr.id_not = x.id_not
			LEFT JOIN pc ON pc.id_preciario = x.linea 
			window w AS ( PARTITION BY id_not )
		) AS zz GROUP BY zz.id_not, zz.linea),
-- seleccion 
sel as " & condicion & "
-- consulta 
SELECT sel.id_not, n.not_nueva, pc.linea, pr1.descripcion, pr1.precio_unitario,  " & sumas & ", n.descripcion_ot, n.cod_supervisor, pr1.jefe_equipo, pr1.subcapitulo, pr1.cantidad_contrato, s.nombre_subasunto, n.fecha
FROM sel
-- LEFT JOIN c on c.id_not=sel.id_not
LEFT JOIN n on n.id_not=sel.id_not
-- LEFT JOIN pc1 on pc1.id_preciario=c.linea
LEFT JOIN pr1 on pr1.id_not=sel.id_not
LEFT JOIN s on s.id_subasunto=n.id_subasunto
LEFT JOIN gstpr_prod_preciario as pc on pc.id_preciario=pr1.linea
GROUP BY " & linea & condicion_certif_ejec_3

        Dim comand As New MySqlDataAdapter(sql, c.conexion)
        ' @p_inicio and @p_fin carry the order or work-date range, and @p_inicio_c and @p_fin_c
        ' carry the amounts window settled above. The SET lines copy them into session variables.
        comand.SelectCommand.Parameters.AddWithValue("@p_inicio", inicio)
        comand.SelectCommand.Parameters.AddWithValue("@p_fin", fin)
        comand.SelectCommand.Parameters.AddWithValue("@p_inicio_c", fecha_inicio)
        comand.SelectCommand.Parameters.AddWithValue("@p_fin_c", fecha_fin)
        Me.EjecutadoCertificadoLineasContrato.Clear()
        comand.Fill(Me.EjecutadoCertificadoLineasContrato)
        c.cerrarConexion()
        Return Me.EjecutadoCertificadoLineasContrato


    End Function
End Class
