''' <summary>
''' Acts as the data-access layer behind a production form, with every method opening its own
''' Conexion, running one MySQL query and closing it again. Queries are built by concatenating the
''' asunto and id_cliente fields set in the constructor, plus each method's own arguments; text
''' values are escaped or passed as parameters. List methods fill a DataTable field and return it,
''' and most of them name their columns codigo and nombre so combo boxes can bind to them and
''' GetFiltrocombobox_ can filter them by typed words. Scalar lookups read with a data reader and
''' signal "not found" with -1, "x", "A" or 1, depending on the method. A few scalar lookups keep
''' their result in a field, so a call that finds no row returns the earlier value. Apart from the
''' constructor, no call order is needed, except that getIdsEmpleados holds data only after
''' GetEmpleados has run.
''' </summary>
Public Class Consultas_Form_Produccion
    Public _auth_id As String
    Public _permisos As ArrayList

    ''' <summary>
    ''' asunto and id_cliente are concatenated straight into most SQL strings below, and being
    ''' Integers keeps those strings numeric. A few methods take their own asunto argument, which
    ''' hides this field inside that method.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer

    'Tablas donde almacenamos informacion sobre los asuntos
    Private Resumen_not As New DataTable
    Private Resumen_horas As New DataTable
    Private Resumen_importe As New DataTable

    ''' <summary>
    ''' Each DataTable field is owned by one Get method, which clears it, refills it and returns the
    ''' same object. A caller that keeps a returned table sees it emptied and reloaded by the next
    ''' call of that method.
    ''' </summary>
    Private todosEmpleados As New DataTable
    Private todosEmpleados1 As New DataTable
    Private todosEmpleados2 As New DataTable

    ''' <summary>
    ''' Filled only by GetEmpleados, keyed by codigo, so getIdsEmpleados returns an empty Hashtable
    ''' until GetEmpleados has run.
    ''' </summary>
    Private idsEmpleados As New Hashtable

    Private todosnot As New DataTable
    Private todosnotNueva As New DataTable
    Private todostipoHoraNorravex As New DataTable
    Private todostipoImproductivos As New DataTable
    Private todoslineaContrato As New DataTable
    Private todossupervisores As New DataTable
    Private todossubasuntos As New DataTable
    ''' <summary>
    ''' Holds the last mtto_cybenor read by GetasuntosMtto. It is not reset between calls, so a
    ''' later call that finds no row returns this earlier value, or 0 if no call has read one yet.
    ''' </summary>
    Private todosasuntosMtto As Integer
    Private todosclasificacion As New DataTable
    Private todostipo_actividad As New DataTable
    Private todostipo_not As New DataTable
    ''' <summary>
    ''' NumeroCertificacion, Reapertura and MaximaReapertura are overwritten on every call of their
    ''' Get method: -1 or "-1" when no row comes back, otherwise the last row read.
    ''' </summary>
    Private NumeroCertificacion As Integer
    Private Reapertura As Integer
    Private MaximaReapertura As String
    ''' <summary>
    ''' Unlike the three fields above, NombreEmpleado is only assigned when a row is read, so a code
    ''' with no employee returns the previous name, or Nothing on the first call.
    ''' </summary>
    Private NombreEmpleado As String

    Private ZonaRefineria As New DataTable

    Private TodosUltimoDiaTrabajado As New DataTable
    Private TodosEmpleadosJefeEquipoDia As New DataTable
    Private TodosEmpleadosObra As New DataTable
    Private TodosHorasEmpleadosDia As New DataTable
    Private TodosHoraspreciario As New DataTable
    Private TodosNotSinCertificacion As New DataTable
    Private TodosN_CertificacionesAsunto As New DataTable

    Private todosDocumentosOt As New DataTable
    ''' <summary>
    ''' Set on every GetDocumentosOtCalidad call, to the last correo read or to "x" when there is no
    ''' row or the column is null.
    ''' </summary>
    Private calidad As String
    Private todosDocumentosSubidosOt As New DataTable

    Private todosIncidencias As New DataTable
    Private todosTNP As New DataTable

    Private todosConceptosTipo As New DataTable

#Region "Consultas para obtener informacion de las diferentes tablas"

    ''' <summary>
    ''' CInt throws on text that is not a number, so both the asunto and id_cliente strings must
    ''' hold numbers before the form can build any query.
    ''' </summary>
    Public Sub New(ByVal asunto As String, ByVal _auth_id As String, ByVal id_cliente As String)
        Me.asunto = CInt(asunto)
        Me._auth_id = _auth_id
        Me.id_cliente = CInt(id_cliente)
    End Sub

    ''' <summary>
    ''' Escapes text for use inside a single-quoted MySQL literal, and callers must add the quotes
    ''' themselves. Nothing becomes an empty string, so a null search matches rows whose column is
    ''' the empty text.
    ''' </summary>
    Private Function EscaparCadena(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlConnector.MySqlHelper.EscapeString(valor)
    End Function

    Public Function GetEmpleados() As DataTable
        ' Rebuilding the set from scratch drops codes of employees the query no longer returns,
        ' such as those whose last contract ended more than 90 days ago.
        idsEmpleados.Clear()
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Only each employee's latest contract counts, and it must be open or have ended less than
        ' 90 days ago. Internal names end with "_" and cod_empleado; external ones from
        ' gstpr_prod_empleados_no_solvirel do not. ORDER BY sorts the whole UNION.
        Dim sql As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
INNER JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado and hc.f_alta = (SELECT max(x.f_alta) FROM historico_contratos as x WHERE x.cod_empleado= e.cod_empleado) 
And (hc.f_baja IS NULL or hc.f_baja > DATE_SUB(now(),INTERVAL 90 DAY))
UNION
SELECT CONCAT(apellidos, ', ', nombre) AS nombre, id_empleado_no_solvirel as codigo FROM gstpr_prod_empleados_no_solvirel
ORDER BY nombre"
        Dim adater As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosEmpleados.Clear()
        adater.Fill(todosEmpleados)

        For Each row In todosEmpleados.Rows
            If Not idsEmpleados.ContainsKey(row("codigo")) Then
                idsEmpleados.Add(row("codigo"), todosEmpleados)
            End If
        Next

        conn.cerrarConexion()
        Return todosEmpleados
    End Function

    Public Function getIdsEmpleados() As Hashtable
        Return Me.idsEmpleados
    End Function

    Public Function GetEmpleados1() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Same internal-employee query as GetEmpleados, without the external UNION and without
        ' ORDER BY, so the row order is whatever the server returns. Names keep the
        ' "_cod_empleado" suffix.
        Dim sql As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
INNER JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado and hc.f_alta = (SELECT max(x.f_alta) FROM historico_contratos as x WHERE x.cod_empleado= e.cod_empleado) 
And (hc.f_baja IS NULL or hc.f_baja > DATE_SUB(now(),INTERVAL 90 DAY))"

        Dim adater As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosEmpleados1.Clear()
        adater.Fill(todosEmpleados1)

        conn.cerrarConexion()
        Return todosEmpleados1
    End Function

    Public Function GetEmpleados2() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Identical query to GetEmpleados1, but it fills a separate table, so refilling one of
        ' them never clears rows a control bound to the other is showing.
        Dim sql As String = "SELECT concat(e.apellidos, ', ', e.nombre, '_', e.cod_empleado) AS nombre, e.cod_empleado as codigo FROM empleados as e
INNER JOIN historico_contratos as hc on hc.cod_empleado=e.cod_empleado and hc.f_alta = (SELECT max(x.f_alta) FROM historico_contratos as x WHERE x.cod_empleado= e.cod_empleado) 
And (hc.f_baja IS NULL or hc.f_baja > DATE_SUB(now(),INTERVAL 90 DAY))"

        Dim adater As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosEmpleados2.Clear()
        adater.Fill(todosEmpleados2)

        conn.cerrarConexion()
        Return todosEmpleados2
    End Function

    Public Function GetNot() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Lists non-deleted OTs of this asunto, with id_not as codigo and n_ot as nombre, newest
        ' id first.
        Dim sql As String = "SELECT n.id_not as codigo, n.n_ot as nombre FROM gstpr_prod_not AS n 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto = " & asunto & " ORDER BY n.id_not desc"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosnot.Clear()
        adapter.Fill(todosnot)
        conn.cerrarConexion()
        Return todosnot
    End Function

    Public Function GetNot_nueva() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns the same rows in the same order as GetNot, with not_nueva as nombre, so a codigo
        ' picked in one list identifies the same OT in the other.
        Dim sql As String = "SELECT n.id_not as codigo, n.not_nueva AS nombre FROM gstpr_prod_not AS n WHERE n.fecha_eliminacion IS NULL AND n.id_asunto = " & asunto & " ORDER BY n.id_not desc"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosnotNueva.Clear()
        adapter.Fill(todosnotNueva)
        conn.cerrarConexion()
        Return todosnotNueva
    End Function

    Public Function GetConceptosTipo() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Lists the predefined concepts of this asunto, without deleted ones, in reverse
        ' alphabetical order of the concept text.
        Dim sql As String = "SELECT c.id_concepto_predefinido as codigo, c.concepto as nombre FROM gstpr_prod_descripciones_tipo AS c 
WHERE c.fecha_eliminar IS NULL AND c.asunto = " & asunto & " ORDER BY c.concepto desc"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosConceptosTipo.Clear()
        adapter.Fill(todosConceptosTipo)
        conn.cerrarConexion()
        Return todosConceptosTipo
    End Function

    Public Function Gettipo_hora_cl() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Client hour types are filtered by the client id, not by asunto, so every asunto of the
        ' same client gets the same list.
        Dim sql As String = "SELECT id_tipo_hora_cliente as codigo, tipo_hora_cliente AS nombre FROM gstpr_prod_tipo_hora_cliente WHERE id_cliente= " & id_cliente
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todostipoHoraNorravex.Clear()
        adapter.Fill(todostipoHoraNorravex)
        conn.cerrarConexion()
        Return todostipoHoraNorravex
    End Function

    Public Function GetTipo_hora_cliente_por_defecto() As Integer
        Dim tipoHoraClientePorDefecto As Integer
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Reads the default client hour type from the contract row of this asunto. With several
        ' rows the last one read wins, a null column gives -1, and no row at all leaves the
        ' Integer at 0.
        Dim sql As String = "SELECT cc.id_tipo_hora_cliente_por_defecto FROM gstpr_prod_contrato_cliente AS cc WHERE cc.id_asunto = " & asunto
        Dim datareader As MySqlConnector.MySqlDataReader = conn.consulta(sql)
        While datareader.Read
            tipoHoraClientePorDefecto = IIf(IsDBNull(datareader.Item("id_tipo_hora_cliente_por_defecto")), -1, datareader.Item("id_tipo_hora_cliente_por_defecto"))
        End While

        datareader.Close()
        conn.cerrarConexion()
        Return tipoHoraClientePorDefecto
    End Function

    Public Function GetImproductivo() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Besides codigo and nombre, codigo_improd comes back as a third column of each
        ' unproductive code for this client.
        Dim sql As String = "SELECT id_cod_improductivo as codigo, definicion as nombre, codigo_improd FROM gstpr_prod_codigo_improductivo WHERE id_cliente= " & id_cliente
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todostipoImproductivos.Clear()
        adapter.Fill(todostipoImproductivos)
        conn.cerrarConexion()
        Return todostipoImproductivos
    End Function

    ''' <summary>
    ''' Zones come from gstpr_prod_tag rows whose Ubicacion_TAG equals the first three characters of
    ''' the OT's tag; for example, a tag "ABC-17" looks up "ABC". A missing OT or a null tag yields
    ''' "x", so no zone query runs and the cleared table comes back empty.
    ''' </summary>
    Public Function GetZonaRefineria(ByVal id_not As Integer) As DataTable
        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim Ubicacion_TAG As String = Nothing

        If Not conn.isOpen() Then conn.abrirConexion()

        Dim sql_ As String = "SELECT n.tag FROM gstpr_prod_not AS n WHERE id_not = " & id_not
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        If Not datareader.HasRows Then
            Ubicacion_TAG = "x"
            datareader.Close()
        Else
            While datareader.Read()
                Ubicacion_TAG = IIf(IsDBNull(datareader.Item("tag")), "x", datareader.Item("tag"))
            End While
            datareader.Close()
        End If


        ' Left keeps a tag shorter than three characters whole, and "x" stays "x". A stored tag of
        ' exactly "x" therefore also skips the zone lookup.
        Ubicacion_TAG = Left(Ubicacion_TAG, 3)

        ZonaRefineria.Clear()
        If Ubicacion_TAG <> "x" Then
            ' The prefix goes in as a parameter, not concatenated, since it comes from stored
            ' text.
            Dim sql As String = "SELECT t.id_tag as codigo, t.zona as nombre FROM gstpr_prod_tag AS t WHERE t.Ubicacion_TAG = @ubicacion_tag"
            adapter = New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
            adapter.SelectCommand.Parameters.AddWithValue("@ubicacion_tag", Ubicacion_TAG)

            ZonaRefineria.Clear()
            adapter.Fill(ZonaRefineria)
        End If

        conn.cerrarConexion()
        Return ZonaRefineria
    End Function
    ''' <summary>
    ''' Returns the OT's end date, or the current time while fecha_fin is null, so an open OT counts
    ''' as ending now. A deleted or missing OT leaves the default DateTime value, which is earlier
    ''' than any real date.
    ''' </summary>
    Private Function fecha_fin_ot(ByVal n_ot As Integer) As DateTime
        Dim conn As New Conexion
        If Not conn.isOpen() Then
            conn.abrirConexion()
        End If

        Dim sql_ As String = "SELECT n.fecha_fin FROM gstpr_prod_not AS n WHERE n.fecha_eliminacion IS NULL AND n.id_not = " & n_ot
        Dim datareader As MySqlConnector.MySqlDataReader = conn.consulta(sql_)
        Dim fecha As DateTime
        While datareader.Read
            If IsDBNull(datareader.Item("fecha_fin")) Then
                fecha = Now
            Else
                fecha = datareader.Item("fecha_fin")
            End If

        End While


        datareader.Close()
        conn.cerrarConexion()


        Return fecha
    End Function


    ''' <summary>
    ''' Returns the price lines of this asunto as codigo = id_preciario and nombre = "linea -
    ''' descripcion", picking which price period through fecha_valor_preciario_.
    ''' </summary>
    Public Function GetLineasContrato(ByVal id_not As Integer, ByVal fecha_buscar As String, ByVal fecha_valor_preciario_ As String) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        Dim fecha_valor_preciario = " AND p.fecha_fin_preciario IS NULL"

        If asunto = 10504 Then
            If fecha_fin_ot(id_not) < CDate("2020-07-09") Then
                fecha_valor_preciario = " AND p.fecha_fin_preciario = '2020-07-08'"
            End If
        ElseIf asunto = 46435 Then
            If fecha_fin_ot(id_not) < CDate("2022-12-01") Then
                fecha_valor_preciario = " AND p.fecha_fin_preciario = '2022-11-30'"
            End If
        End If

        ' When the caller passes today's date as yyyy-MM-dd, the query keeps the lines with no
        ' fecha_fin_preciario, meaning the current price list. Any other text is bound to
        ' @fecha_valor_preciario and must equal fecha_fin_preciario, selecting lines of a closed
        ' period.
        If fecha_valor_preciario_ = Now.ToString("yyyy-MM-dd") Then
            fecha_valor_preciario = " AND p.fecha_fin_preciario IS NULL"
        Else
            fecha_valor_preciario = " AND p.fecha_fin_preciario = @fecha_valor_preciario"
        End If

        If Not conn.isOpen() Then conn.abrirConexion()

        Dim sql As String = "SELECT p.id_preciario AS codigo, CONCAT(p.linea, ' - ', p.descripcion) AS nombre FROM gstpr_prod_preciario AS p
WHERE p.id_asunto= " & asunto & fecha_valor_preciario

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@fecha_valor_preciario", fecha_valor_preciario_)
        todoslineaContrato.Clear()
        adapter.Fill(todoslineaContrato)
        conn.cerrarConexion()
        Return todoslineaContrato
    End Function

    Public Function GetDocumentosOt() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Lists the document types set up for this asunto, with their requerido column carried
        ' along unchanged.
        Dim sql As String = "SELECT d.id_documento AS codigo, d.nombre_documento AS nombre, d.requerido FROM gstpr_prod_documento_ot AS d
WHERE d.asunto= " & asunto
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosDocumentosOt.Clear()
        adapter.Fill(todosDocumentosOt)
        conn.cerrarConexion()
        Return todosDocumentosOt
    End Function

    Public Function GetDocumentosOtCalidad(ByVal id_documento As Integer) As String
        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader

        If Not conn.isOpen() Then conn.abrirConexion()

        ' Only document types with calidad = '1' return a correo; any other document, or a missing
        ' one, ends as "x".
        Dim sql As String = "SELECT d.correo FROM gstpr_prod_documento_ot AS d
WHERE d.calidad = '1' AND d.id_documento= " & id_documento

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        datareader = conn.consulta(sql)

        If Not datareader.HasRows Then
            calidad = "x"
            datareader.Close()
        Else
            While datareader.Read()
                calidad = IIf(IsDBNull(datareader.Item("correo")), "x", datareader.Item("correo"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()
        Return calidad
    End Function

    Public Function GetDocumentosSubidosOt(ByVal id_not As Integer, ByVal id_documento As Integer) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns the upload rows of one document type for one OT. The table is empty when nothing
        ' has been uploaded.
        Dim sql As String = "SELECT d.id_documentacion AS codigo, d.id_not, d.id_documento as documento, d.requerido, d.id_upload FROM gstpr_prod_documentacion_gestion AS d
WHERE id_not= " & id_not & " AND id_documento= " & id_documento
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosDocumentosSubidosOt.Clear()
        adapter.Fill(todosDocumentosSubidosOt)
        conn.cerrarConexion()
        Return todosDocumentosSubidosOt
    End Function

    Public Function GetSupervisor() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' The supervisor code is aliased as nombre and id_supervisor as codigo, filtered by
        ' client.
        Dim sql As String = "SELECT cod_supervisor AS nombre, id_supervisor AS codigo FROM gstpr_prod_supervisores WHERE id_cliente= " & id_cliente
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todossupervisores.Clear()
        adapter.Fill(todossupervisores)
        conn.cerrarConexion()
        Return todossupervisores
    End Function

    Public Function GetasuntosMtto(ByVal asunto As Integer) As Integer
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Uses the asunto argument, not the field, so any asunto can be asked for.
        Dim sql As String = "SELECT mtto_cybenor FROM asuntos WHERE id_asunto= " & asunto
        Dim datareader As MySqlConnector.MySqlDataReader = conn.consulta(sql)
        While datareader.Read
            todosasuntosMtto = datareader.Item("mtto_cybenor")
        End While

        datareader.Close()
        conn.cerrarConexion()
        Return todosasuntosMtto
    End Function

    Public Function GetSubasuntos(ByVal asunto As Integer) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' For the asunto passed in, nombre joins the subasunto number and its name with a space,
        ' e.g. "3 Mantenimiento".
        Dim sql As String = "SELECT id_subasunto as codigo, CONCAT(subasunto, ' ', nombre_subasunto) AS nombre 
FROM subasuntos WHERE id_asunto= " & asunto
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todossubasuntos.Clear()
        adapter.Fill(todossubasuntos)
        conn.cerrarConexion()
        Return todossubasuntos
    End Function

    Public Function GetAsuntoSubasuntos(ByVal subasunto As Integer) As Integer
        Dim codigo_asunto As Integer
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' The Integer stays 0 when no subasunto has that id.
        Dim sql As String = "SELECT id_asunto as codigo FROM subasuntos WHERE id_subasunto= " & subasunto
        Dim datareader As MySqlConnector.MySqlDataReader = conn.consulta(sql)

        While datareader.Read
            codigo_asunto = datareader.Item("codigo")
        End While

        datareader.Close()
        conn.cerrarConexion()

        Return codigo_asunto
    End Function

    Public Function GetSubasuntoOT(ByVal id_not As Integer) As Integer
        Dim codigo_subasunto As Integer
        Dim datareader As MySqlConnector.MySqlDataReader

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns the OT's subasunto, or -1 when the OT does not exist or id_subasunto is null.
        ' Deleted OTs are not filtered out here.
        Dim sql_ As String = "SELECT id_subasunto FROM gstpr_prod_not WHERE id_not= " & id_not
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        If Not datareader.HasRows Then
            codigo_subasunto = -1
            datareader.Close()
        Else
            While datareader.Read()
                codigo_subasunto = IIf(IsDBNull(datareader.Item("id_subasunto")), -1, datareader.Item("id_subasunto"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()

        Return codigo_subasunto
    End Function

    Public Function Getclasificacion() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns the client's own elements plus those with a null id_cliente, which every client
        ' sees, sorted by their orden column.
        Dim sql As String = "SELECT elemento AS nombre, id_clasificacion AS codigo, orden 
FROM gstpr_prod_clasificaciones_basicas WHERE id_cliente= " & id_cliente & " OR id_cliente IS NULL ORDER BY orden"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosclasificacion.Clear()
        adapter.Fill(todosclasificacion)
        conn.cerrarConexion()
        Return todosclasificacion
    End Function

    ''' <summary>
    ''' No As clause, so the result is an Object. -1 assigned to the String gives "-1", and a
    ''' missing contract row returns "-1" too.
    ''' </summary>
    Public Function GetClasificacionSolvirel()

        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim clasificacion_solvirel As String = "-1"

        If Not conn.isOpen() Then conn.abrirConexion()

        Dim sql_ As String = "SELECT id_clasificacion_solvirel FROM gstpr_prod_contrato_cliente WHERE id_asunto = " & asunto
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        While datareader.Read
            If IsDBNull(datareader.Item("id_clasificacion_solvirel")) Then
                clasificacion_solvirel = -1
            Else
                clasificacion_solvirel = datareader.Item("id_clasificacion_solvirel")
            End If

        End While

        datareader.Close()
        conn.cerrarConexion()

        Return clasificacion_solvirel
    End Function

    Public Function Gettipo_actividad() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Activity types are filtered per client. Their num_linea column is read separately by
        ' GetNum_linea_tarragona and the Separar queries.
        Dim sql As String = "SELECT t.id_tipo_actividad_cliente as codigo, t.tipo_Actividad_cliente as nombre 
FROM gstpr_prod_tipo_actividad_cliente AS t WHERE t.id_cliente = " & id_cliente
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todostipo_actividad.Clear()
        adapter.Fill(todostipo_actividad)
        conn.cerrarConexion()
        Return todostipo_actividad
    End Function

    Public Function Gettipo_not() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Follows the same pattern as Getclasificacion: the client's tipo_not rows plus those with
        ' a null client, sorted alphabetically.
        Dim sql As String = "SELECT tipo_not AS nombre, id_tipo_not AS codigo 
FROM gstpr_prod_tipo_not WHERE id_cliente= " & id_cliente & " OR id_cliente IS NULL ORDER BY tipo_not"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todostipo_not.Clear()
        adapter.Fill(todostipo_not)
        conn.cerrarConexion()
        Return todostipo_not
    End Function

    ''' <summary>
    ''' Returns the id_not of a non-deleted OT whose certificacion equals the given text, or -1 when
    ''' none matches. Several matches return the last row read. With no As clause, the Integer field
    ''' comes back as an Object.
    ''' </summary>
    Public Function GetBuscarCertificacion(ByVal certificacion As String)

        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader

        If Not conn.isOpen() Then conn.abrirConexion()

        Dim sql_ As String = "SELECT id_not FROM gstpr_prod_not WHERE fecha_eliminacion IS NULL AND certificacion = '" & EscaparCadena(certificacion) & "'"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        If Not datareader.HasRows Then
            NumeroCertificacion = -1
            datareader.Close()
        Else
            While datareader.Read()
                NumeroCertificacion = IIf(IsDBNull(datareader.Item("id_not")), -1, datareader.Item("id_not"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()

        Return NumeroCertificacion
    End Function

    Public Function GetReapertura(ByVal id_not As Integer)

        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader

        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns the OT's orden, or -1 for a missing OT or a null orden. Deleted OTs are
        ' included.
        Dim sql_ As String = "SELECT orden FROM gstpr_prod_not WHERE id_not = " & id_not
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        If Not datareader.HasRows Then
            Reapertura = -1
            datareader.Close()
        Else
            While datareader.Read()
                Reapertura = IIf(IsDBNull(datareader.Item("orden")), -1, datareader.Item("orden"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()

        Return Reapertura
    End Function

    ''' <summary>
    ''' Returns "id_not_orden" for that OT number in this asunto, e.g. "812_2", taken from the row
    ''' with the highest orden. When nothing matches there is no row and "-1" is returned.
    ''' </summary>
    Public Function GetMaximaReapertura(ByVal n_ot As String) As String

        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader

        If Not conn.isOpen() Then conn.abrirConexion()

        ' Among rows with equal orden the higher id_not wins. Deleted OTs are not filtered out.
        Dim sql_ As String = "SELECT id_not, orden FROM gstpr_prod_not WHERE n_ot = '" & EscaparCadena(n_ot) & "' AND id_asunto= " & asunto & " ORDER BY orden DESC, id_not DESC LIMIT 1"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        If Not datareader.HasRows Then
            MaximaReapertura = "-1"
            datareader.Close()
        Else
            While datareader.Read()
                ' A null id_not gives the number -1, which the String field stores as "-1", the
                ' same as the no-row result.
                MaximaReapertura = IIf(IsDBNull(datareader.Item("id_not")), -1, datareader.Item("id_not") & "_" & datareader.Item("orden"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()

        Return MaximaReapertura
    End Function

    ''' <summary>
    ''' Filters a codigo/nombre table so that every space-separated word of tb must appear somewhere
    ''' in nombre, in any order and case-insensitively under the table's default settings.
    ''' </summary>
    Public Function GetFiltrocombobox_(ByVal dt As DataTable, ByVal tb As String) As DataTable
        Dim dv As New BindingSource
        Dim filtro As String

        ' Example: tb "garcia lo" builds "nombre like '%garcia%' and nombre like '%lo%'". An empty
        ' tb, or a double space, yields an empty word whose '%%' pattern matches every non-null
        ' name.
        For u = 0 To tb.Split(" ").Count - 1
            ' Doubling single quotes keeps a word such as O'Neil inside the DataView filter
            ' literal.
            Dim cadena_dividida As String = tb.Split(" ")(u).Replace("'", "''")
            If u = 0 Then
                filtro = "nombre like '%" & cadena_dividida & "%'"
            Else
                filtro = filtro & " and nombre like '%" & cadena_dividida & "%'"
            End If
        Next

        ' For a DataTable source, the BindingSource filter is set on the table's DefaultView, so
        ' the returned object is dt itself, now seen through that filtered view by any control
        ' bound to it.
        dv.DataSource = dt
        dv.Filter = filtro

        Return dv.DataSource

    End Function
#End Region '------------------ Consultas SELECT -------------------

    '------------------ FUNCIONES DE CONSULTAS -------------------

    Public Function GetUltimoDiaTrabajado(ByVal dias As Integer)

        ' Returns open OTs of this asunto that have no live certificado line and whose last
        ' production day is more than dias days ago. The longest idle OTs come first, each with
        ' its hours and executed, forecast and certified amounts.
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Each amount is summed at its own GROUP BY level before the next table is joined. Joining
        ' all three line tables at once would repeat rows: an OT with 2 ejecutado and 3 previsto
        ' lines would count each ejecutado amount 3 times. The HAVING on MAX(p.fecha) drops OTs
        ' with no production at all, because MAX is null for them. For example, dias = 15 keeps
        ' OTs last worked more than 15 days before now. hcl only adds rows marked grabar_cliente =
        ' 'S'.
        Dim sql As String = "SELECT
r.*,
SUM(c1.cantidad*p1.precio_unitario) AS certificado
FROM
(SELECT
q.*,
SUM(c2.cantidad*p2.precio_unitario) AS previsto
FROM (SELECT
	p.*,
	SUM(c3.cantidad*p3.precio_unitario) AS ejecutado
FROM(
SELECT 
n.id_not,
n.not_nueva,
n.fecha as fecha_inicio,
n.fecha_fin,
MAX( p.fecha ) AS ultimo_dia,
DATEDIFF(NOW() , MAX( p.fecha )) AS dias_sin_actividad,
SUM(p.hr) AS hr,
SUM(IF(p.grabar_cliente= 'S',p.hcl, NULL)) AS hcl
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL
WHERE (n.id_asunto=  " & asunto & "  AND n.fecha_fin IS NULL And n.id_not Not IN (SELECT 
            c.id_not
        From gstpr_prod_certificado As c
            Where c.fecha_eliminacion IS NULL AND c.asunto =  " & asunto & " )) 
GROUP BY n.id_not
HAVING MAX(p.fecha) < DATE_SUB(now(),interval " & dias & " DAY)) AS p
LEFT JOIN gstpr_prod_ejecutado AS c3 ON c3.id_not=p.id_not AND c3.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p3 ON p3.id_preciario=c3.linea
GROUP BY p.id_not) as q
LEFT JOIN gstpr_prod_previsto_a_fin AS c2 ON c2.id_not=q.id_not AND c2.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p2 ON p2.id_preciario=c2.linea
GROUP BY q.id_not) AS r
LEFT JOIN gstpr_prod_certificado AS c1 ON c1.id_not=r.id_not AND c1.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p1 ON p1.id_preciario=c1.linea
GROUP BY r.id_not
ORDER BY dias_sin_actividad DESC"

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        TodosUltimoDiaTrabajado.Clear()
        adapter.Fill(TodosUltimoDiaTrabajado)

        conn.cerrarConexion()
        Return TodosUltimoDiaTrabajado
    End Function


    ''' <summary>
    ''' Returns a single row of OT counts for this asunto. The inner SELECT over the whole OT table
    ''' has an aggregate and no GROUP BY, so it always yields exactly one row, and each column is a
    ''' scalar subquery filtered by asunto.
    ''' </summary>
    Public Function GetCalcular_resumen_asunto_not()

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        ' TC counts open OTs and TT closed ones, and Total_OT is recomputed as their sum.
        ' No_Certificadas is TT minus the closed OTs that have a certificacion number and live
        ' certificado lines; for example, TT = 10 with 7 certified gives 3. Sin_acta and acta
        ' split those certified OTs by whether acta is null. Each estado column counts certified
        ' OTs with that exact estado_norravex text, and the outer SUMs over one row return the
        ' same values.
        Dim sql As String = "SELECT 
(x.TC+x.TT) AS Total_OT,
x.TC,
x.TT,
x.No_Certificadas,
x.Certificadas,
x.Sin_acta,
x.acta,
SUM(x.Aceptado) AS Aceptado,
SUM(x.Cancelado) AS Cancelado,
SUM(x.En_preparacion) AS En_preparacion,
SUM(x.Pendiente_Aceptacion) AS Pendiente_Aceptacion,
SUM(x.Rechazado) AS Rechazado,
SUM(x.Terminado) AS Terminado
FROM(
SELECT
COUNT(DISTINCT n.id_not) AS Total_OT,
(SELECT
COUNT(n.id_not)
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NULL AND n.id_asunto= " & asunto & ") AS TC,
(SELECT
COUNT(n.id_not)
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.id_asunto= " & asunto & " ) AS TT,
((SELECT
COUNT(n.id_not)
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.id_asunto= " & asunto & " )-(SELECT 
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
c.id_not FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & "))) AS No_Certificadas,
(SELECT 
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
DISTINCT c.id_not FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS Certificadas,
(SELECT
COUNT(DISTINCT id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NULL AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS Sin_acta,
(SELECT
COUNT(DISTINCT id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NOT NULL AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS acta,
(SELECT
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Aceptado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS Aceptado,
(SELECT
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not AS n
WHERE n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Cancelado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & "))  AS Cancelado,
(SELECT
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'En preparacion' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS En_preparacion,
(SELECT
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Pendiente de Aceptación' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS Pendiente_Aceptacion,
(SELECT
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Rechazado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS Rechazado,
(SELECT
COUNT(DISTINCT n.id_not)
FROM gstpr_prod_not AS n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Terminado' AND n.id_not IN(SELECT 
DISTINCT c.id_not
FROM gstpr_prod_certificado AS c
WHERE c.fecha_eliminacion IS NULL AND c.asunto= " & asunto & ")) AS Terminado
FROM gstpr_prod_not as n) AS x"

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        Resumen_not.Clear()
        adapter.Fill(Resumen_not)

        conn.cerrarConexion()
        Return Resumen_not
    End Function

    ''' <summary>
    ''' Returns a single row with the same breakdown as GetCalcular_resumen_asunto_not, but summing
    ''' production hours (hr) instead of counting OTs.
    ''' </summary>
    Public Function GetCalcular_resumen_asunto_horas()

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        ' Only non-deleted production rows whose id_tipohora is in the listed set are summed. The
        ' LEFT JOIN makes OTs without such rows add null, which SUM ignores, so a column is null
        ' when no hours match at all. The subtracted term uses IF to turn a null sum into 0, so
        ' h_No_Certificadas equals h_TT when nothing is certified; for example, 120 closed hours
        ' minus 80 certified hours gives 40. The estado texts are matched as written in each
        ' subquery.
        Dim sql As String = "SELECT 
(x.h_TC+x.h_TT) AS h_Total_OT,
x.h_TC,
x.h_TT,
x.h_No_Certificadas,
x.h_Certificadas,
x.h_Sin_acta,
x.h_acta,
x.h_Aceptado,
x.h_Cancelado,
x.h_En_preparacion,
x.h_Pendiente_Aceptacion,
x.h_Rechazado,
x.h_Terminado
FROM(
SELECT
COUNT(DISTINCT n.id_not) AS Total_OT,
(SELECT
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NULL AND n.id_asunto= " & asunto & ") AS h_TC,
(SELECT
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL  AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.id_asunto= " & asunto & " ) AS h_TT,
((SELECT
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL  AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.fecha_fin IS NOT NULL AND n.id_asunto= " & asunto & " )-(SELECT 
IF(SUM(p.hr) IS NULL, 0, SUM(p.hr))
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & "))) AS h_No_Certificadas,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Certificadas,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL  AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NULL AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Sin_acta,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.acta IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_acta,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Aceptado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Aceptado,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL  AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Cancelado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Cancelado,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL  AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'En preparación' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_En_preparacion,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Pendiente de aceptación' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Pendiente_Aceptacion,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL  AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17) 
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Rechazado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Rechazado,
(SELECT 
SUM(p.hr)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_produccion AS p ON p.id_not=n.id_not AND p.fecha_elimina IS NULL AND p.id_tipohora IN (1,2,3,4,5,6,9,16,17)
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Terminado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS h_Terminado
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & "
) AS x"

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        Resumen_horas.Clear()
        adapter.Fill(Resumen_horas)


        conn.cerrarConexion()
        Return Resumen_horas
    End Function


    ''' <summary>
    ''' Returns a single row of amounts for this asunto, each computed as the sum of cantidad ×
    ''' precio_unitario of the linked price line; for example, 3 units at 12.50 give 37.50.
    ''' </summary>
    Public Function GetCalcular_resumen_asunto_importe()

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        ' i_Continua values the ejecutado lines of open OTs. The certified, acta and estado
        ' columns value the certificado lines of closed OTs that have a certificacion number.
        ' i_no_certificadas values the ejecutado lines of closed OTs with a null certificacion,
        ' so, unlike the counts and hours summaries, it is not a difference between two totals.
        Dim sql As String = "SELECT 
x.i_Continua,
x.i_Certificadas,
x.i_no_certificadas,
x.i_Sin_acta,
x.i_acta,
x.i_Aceptado,
x.i_Cancelado,
x.i_En_preparacion,
x.i_Pendiente_Aceptacion,
x.i_Rechazado,
x.i_Terminado
FROM(
SELECT
COUNT(DISTINCT n.id_not) AS Total_OT,
(SELECT 
SUM(e.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_ejecutado AS e ON e.id_not=n.id_not AND e.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=e.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NULL ) AS i_Continua,
(SELECT 
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.id_not IN(SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Certificadas,
(SELECT 
SUM(e.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_ejecutado AS e ON e.id_not=n.id_not AND e.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=e.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NULL) AS i_no_certificadas,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NULL AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Sin_acta,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.acta IS NOT NULL AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_acta,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Aceptado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Aceptado,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Cancelado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Cancelado,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL 
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'En preparación' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_En_preparacion,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Pendiente de Aceptación' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Pendiente_Aceptacion,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Rechazado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Rechazado,
(SELECT
SUM(c.cantidad*p.precio_unitario)
FROM gstpr_prod_not as n
LEFT JOIN gstpr_prod_certificado AS c ON c.id_not=n.id_not AND c.fecha_eliminacion IS NULL
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=c.linea
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & " AND n.fecha_fin IS NOT NULL AND n.certificacion IS NOT NULL AND n.estado_norravex= 'Terminado' AND n.id_not IN (SELECT
id_not FROM gstpr_prod_certificado
WHERE fecha_eliminacion IS NULL AND asunto= " & asunto & ")) AS i_Terminado
FROM gstpr_prod_not as n
WHERE n.fecha_eliminacion IS NULL AND n.id_asunto= " & asunto & "
) AS x"


        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        Resumen_importe.Clear()
        adapter.Fill(Resumen_importe)


        conn.cerrarConexion()
        Return Resumen_importe
    End Function


    'FUNCIONS PER OBTDATAGRID0ER EL VALOR DELS CHeCKBOX DEL COMBOGRID
    Public Function Getcheckbox(ByVal ck As CheckBox) As Integer
        ' The result passes through a String, so 1 and 0 become "1" and "0" and are converted back
        ' to Integer on return.
        Dim check_result As String
        If ck.Checked = True Then
            check_result = 1
        Else
            check_result = 0
        End If
        Return check_result
    End Function


    Public Function Getincidencias() As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        ' Keeps only hour types with an id above 6.
        Dim sql As String = "SELECT id_tipo_hora as codigo, tipo_hora as nombre FROM gstpr_prod_tipo_hora WHERE id_tipo_hora > 6 "
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosIncidencias.Clear()
        adapter.Fill(todosIncidencias)
        conn.cerrarConexion()
        Return todosIncidencias
    End Function

    ''' <summary>
    ''' clave 0 takes "S" or "N" from the checkbox. clave 1 reads grabar_norravex for the employee
    ''' in obra_generica, only among rows with a tipo_mo_solvirel, and treats null as "S". Any other
    ''' clave, or no matching row, returns Nothing.
    ''' </summary>
    Public Function Getgrabar(ByVal ck As CheckBox, ByVal clave As Integer, ByVal cod_empleado As Integer, ByVal obra_generica As Integer)

        Dim check_result As String = Nothing
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim conn As New Conexion

        If clave = 0 Then

            If ck.Checked = True Then
                check_result = "S"
            Else
                check_result = "N"
            End If

        ElseIf clave = 1 Then

            If Not conn.isOpen() Then conn.abrirConexion()

            ' cod_empleado is compared with both the internal and the external id columns, so one
            ' number can match two rows, and the last row read decides the result.
            Dim sql As String = "SELECT em.id_empleados_produccion, grabar_norravex FROM gstpr_prod_empleadosmeisa As em
            WHERE em.tipo_mo_solvirel Is Not NULL And obra_generica = " & obra_generica & " And 
            (em.id_empleados = " & cod_empleado & " Or em.id_empleado_no_solvirel = " & cod_empleado & ")"
            Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
            datareader = conn.consulta(sql)

            While datareader.Read
                check_result = IIf(IsDBNull(datareader.Item("grabar_norravex")), "S", datareader.Item("grabar_norravex"))
            End While

            datareader.Close()
        End If
        conn.cerrarConexion()

        Return check_result

    End Function

    Public Function GetNombreEmpleado(ByVal cod_empleado As Integer) As String
        Dim conn As New Conexion
        If Not conn.isOpen() Then
            conn.abrirConexion()
        End If

        ' The name has no "_cod_empleado" suffix, unlike GetEmpleados. A null name gives "x".
        Dim sql_ As String = "SELECT concat(e.apellidos, ', ', e.nombre) AS nombre, e.cod_empleado as codigo 
            From empleados as e WHERE e.cod_empleado = " & cod_empleado

        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        Dim datareader As MySqlConnector.MySqlDataReader = conn.consulta(sql_)

        While datareader.Read()
            NombreEmpleado = IIf(IsDBNull(datareader.Item("nombre")), "x", datareader.Item("nombre"))
        End While
        datareader.Close()
        conn.cerrarConexion()
        Return NombreEmpleado
    End Function

    ''' <summary>
    ''' Resolves the subasunto for a clocking of an employee in a generic works. For each matching
    ''' employee row, MOD and MOI set the result to subasunto_inicial. Indirecto takes the
    ''' employee's tipo_mo_solvirel, and any other value sets it to 1. Then the subasunto of this
    ''' asunto whose number equals tipo_mo_solvirel, if there is one, replaces the result. With no
    ''' matching employee row the result is 0.
    ''' </summary>
    Public Function GetSubasunto_picaje(ByVal id_empleado As Integer, ByVal id_obra_generica As Integer, ByVal subasunto_inicial As Integer) As Integer
        ' The subasunto lookup runs while datareader_e is still open, so it uses a second Conexion
        ' that is opened and closed once per employee row.
        Dim conn_e As New Conexion
        Dim conn_s As New Conexion
        If Not conn_e.isOpen() Then
            conn_e.abrirConexion()
        End If
        Dim datareader_e As MySqlConnector.MySqlDataReader
        Dim tipo_mo_solvirel As Integer = 0
        Dim id_subasunto As Integer
        Dim sql_e As String = "SELECT e.id_empleados_produccion, t.mod_moi, e.tipo_mo_solvirel FROM gstpr_prod_empleadosmeisa as e
            LEFT JOIN gstpr_prod_tipo_mano_obra_solvirel as t on t.id_tipo_mo_solvirel=e.tipo_mo_solvirel
            WHERE (e.id_empleados= " & id_empleado & " Or e.id_empleado_no_solvirel= " & id_empleado & ") And e.obra_generica= " & id_obra_generica
        datareader_e = conn_e.consulta(sql_e)

        While datareader_e.Read

            ' A null mod_moi gives an empty string through ToString, so it falls to the Else
            ' branch and tipo_mo_solvirel becomes 1. The lookup then searches for subasunto number
            ' 1 in this asunto.
            If datareader_e.Item("mod_moi").ToString() = "MOD" Then
                id_subasunto = subasunto_inicial
            ElseIf datareader_e.Item("mod_moi").ToString() = "MOI" Then
                id_subasunto = subasunto_inicial
            ElseIf datareader_e.Item("mod_moi").ToString() = "Indirecto" Then
                tipo_mo_solvirel = datareader_e.Item("tipo_mo_solvirel")
            Else
                tipo_mo_solvirel = 1
            End If

            ' The lookup also runs for MOD and MOI, with tipo_mo_solvirel at 0 or at the value
            ' left by an earlier row. So subasunto_inicial only survives when no subasunto carries
            ' that number.
            If Not conn_s.isOpen() Then
                conn_s.abrirConexion()
            End If
            Dim datareader_s As MySqlConnector.MySqlDataReader
            Dim sql_s As String = "SELECT id_subasunto FROM subasuntos 
                    WHERE id_asunto= " & asunto & " AND subasunto= " & tipo_mo_solvirel
            datareader_s = conn_s.consulta(sql_s)

            If datareader_s.Read Then
                id_subasunto = datareader_s.Item("id_subasunto")
            End If
            datareader_s.Close()
            conn_s.cerrarConexion()
        End While
        datareader_e.Close()
        conn_e.cerrarConexion()
        Return id_subasunto
    End Function


    Public Function GetEmpleados_JefeEquipo_dia_not(ByVal n_ot As Integer, ByVal jefe_equipo As Integer, ByVal fecha As String) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns one row per production row for that OT, team leader and date, with no DISTINCT,
        ' so an employee with two entries that day appears twice. fecha is bound as a parameter.
        Dim sql As String = "Select concat(e.apellidos, ', ', e.nombre) AS nombre, e.cod_empleado as codigo 
FROM gstpr_prod_produccion as p
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
WHERE p.fecha = @fecha AND p.id_not = " & n_ot & " AND p.id_jefeequipo = " & jefe_equipo & " ORDER BY nombre"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        TodosEmpleadosJefeEquipoDia.Clear()
        adapter.Fill(TodosEmpleadosJefeEquipoDia)
        conn.cerrarConexion()
        Return TodosEmpleadosJefeEquipoDia
    End Function

    ''' <summary>
    ''' codigo is id_empleados for internal employees and id_empleado_no_solvirel otherwise, with
    ''' the name from the matching table. Names here have no comma.
    ''' </summary>
    Public Function GetEmpleados_ObraGenerica(ByVal obra_generica As Integer) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' When both id columns are filled, id_empleados wins for both codigo and nombre.
        Dim sql As String = "SELECT 
IF(isnull(em.id_empleados), em.id_empleado_no_solvirel, em.id_empleados) as codigo, 
IF(isnull(em.id_empleados), CONCAT(en.apellidos, ' ', en.nombre), CONCAT(e.apellidos, ' ', e.nombre)) as nombre
FROM gstpr_prod_empleadosmeisa As em
LEFT JOIN empleados as e on e.cod_empleado=em.id_empleados
LEFT JOIN gstpr_prod_empleados_no_solvirel as en on en.id_empleado_no_solvirel=em.id_empleado_no_solvirel
WHERE em.obra_generica= " & obra_generica & " ORDER BY nombre"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        TodosEmpleadosObra.Clear()
        adapter.Fill(TodosEmpleadosObra)
        conn.cerrarConexion()
        Return TodosEmpleadosObra
    End Function

    Public Function GetTotal_Horas_Empleados(ByVal empleado As Integer, ByVal fecha As String) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Always returns one row, because COALESCE turns an empty sum into 0. For example, a tipo
        ' 1 row of 8 hr and a tipo 3 row of 2 hr give hr_N = 8 and hr_E = 2. Deleted rows are
        ' excluded.
        Dim sql As String = "SELECT 
COALESCE(SUM(IF(id_tipohora=1 or id_tipohora=6, hr, 0)), 0) AS hr_N,
COALESCE(SUM(IF(id_tipohora=1 or id_tipohora=6, hcl, 0)), 0) AS hcl_N,
COALESCE(SUM(IF(id_tipohora=2 or id_tipohora=3 or id_tipohora=4 or id_tipohora=5, hr, 0)), 0) AS hr_E,
COALESCE(SUM(IF(id_tipohora=2 or id_tipohora=3 or id_tipohora=4 or id_tipohora=5, hcl, 0)), 0) AS hcl_E
FROM gstpr_prod_produccion 
WHERE fecha= @fecha AND id_empleado= " & empleado & " AND fecha_elimina IS NULL"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        adapter.SelectCommand.Parameters.AddWithValue("@fecha", fecha)

        TodosHorasEmpleadosDia.Clear()
        adapter.Fill(TodosHorasEmpleadosDia)

        conn.cerrarConexion()
        Return TodosHorasEmpleadosDia
    End Function

    Public Function GetTotal_Horas_Preciario(ByVal id_not As Integer, ByVal valor As String) As DataTable
        Dim conn As New Conexion

        Dim tabla As String = Nothing

        ' valor must be "e", "p" or "c", naming the ejecutado, previsto_a_fin or certificado
        ' table; tabla is concatenated into FROM.
        If valor = "e" Then
            tabla = " gstpr_prod_ejecutado "
        ElseIf valor = "p" Then
            tabla = " gstpr_prod_previsto_a_fin"
        ElseIf valor = "c" Then
            tabla = " gstpr_prod_certificado"
        End If

        If Not conn.isOpen() Then conn.abrirConexion()

        ' Each line's cantidad multiplies the price line's tiempo_estimado_dorranix and
        ' cuenta_equipos_dorranix, e.g. 4 × 2.5 = 10 for M_OD.
        Dim sql As String = "SELECT
SUM(z.cantidad * z.M_OD) AS M_OD,
SUM(z.cantidad * z.M_OI) AS M_OI
FROM(
SELECT
t.id_not,
t.linea,
t.cantidad,
p.tiempo_estimado_dorranix AS M_OD,
p.cuenta_equipos_dorranix AS M_OI
FROM " & tabla & " AS t
LEFT JOIN gstpr_prod_preciario AS p ON p.id_preciario=t.linea
WHERE id_not= " & id_not & " AND fecha_eliminacion IS NULL) AS z"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)

        TodosHoraspreciario.Clear()
        adapter.Fill(TodosHoraspreciario)

        conn.cerrarConexion()
        Return TodosHoraspreciario
    End Function

    Public Function GetNot_sin_Certifcacion(ByVal asunto As Integer) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Lists open, non-deleted OTs of the given asunto that have no certificacion number. GROUP
        ' BY id_not yields one row per OT.
        Dim sql As String = "SELECT
id_not,
n_ot,
not_nueva
FROM gstpr_prod_not
WHERE fecha_eliminacion IS NULL AND fecha_fin IS NULL AND certificacion IS NULL AND id_asunto= " & asunto & " GROUP BY id_not"
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        TodosNotSinCertificacion.Clear()
        adapter.Fill(TodosNotSinCertificacion)

        conn.cerrarConexion()
        Return TodosNotSinCertificacion
    End Function

    Public Function GetN_CertifcacionesAsunto(ByVal asunto As Integer) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Uses the asunto argument rather than the field, and returns every non-deleted OT with
        ' its Certificacion, null ones included.
        Dim sql As String = "SELECT
id_not,
n_ot,
Certificacion
FROM gstpr_prod_not
WHERE fecha_eliminacion IS NULL AND id_asunto= " & asunto
        'Declaramoos un nuevo DataAdapter.
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        'Vaciamos la tabla para asegurarnos que no contenga información antes de llenarla.
        TodosN_CertificacionesAsunto.Clear()
        adapter.Fill(TodosN_CertificacionesAsunto)
        conn.cerrarConexion()
        Return TodosN_CertificacionesAsunto
    End Function

    ''' <summary>
    ''' Sends an HTML mail as the logged-in user, using the login name and password from
    ''' Formulario_Acceso as SMTP credentials.
    ''' </summary>
    Public Sub EnvioMail(ByVal destinatarios_correo As String, ByVal asunto_correo As String, ByVal cuerpo_correo As String)

        Dim mail As New System.Net.Mail.MailMessage
        Dim SmtpServer As New System.Net.Mail.SmtpClient
        Dim userMail As String = Formulario_Acceso.usuario

        ' A login name without "@" gets the company domain appended to form the sender address;
        ' the display name stays the bare login.
        If userMail.Contains("@") Then
            userMail = Formulario_Acceso.usuario
        Else
            userMail = Formulario_Acceso.usuario & "@empresa.example"
        End If

        Dim displayUsuario As String = Formulario_Acceso.usuario
        Dim userPassword As String = Formulario_Acceso.contraseña

        mail.From = New System.Net.Mail.MailAddress(userMail, displayUsuario, System.Text.Encoding.UTF8)
        ' Recipients are separated by ";". Each part is added as given, so the list must not end
        ' in ";" or contain empty entries, which MailAddressCollection.Add rejects.
        Dim Destinatarios As Array = destinatarios_correo.Split(";")

        For Each correo As String In Destinatarios
            mail.To.Add(correo)
        Next

        mail.SubjectEncoding = System.Text.Encoding.UTF8
        mail.Subject = asunto_correo
        mail.Body = cuerpo_correo
        mail.BodyEncoding = System.Text.Encoding.UTF8
        mail.IsBodyHtml = True
        mail.Priority = System.Net.Mail.MailPriority.Normal

        SmtpServer.Credentials = New System.Net.NetworkCredential(userMail, userPassword)
        ' Port 587 with EnableSsl uses STARTTLS against the host from My.Settings.ServidorSmtp.
        ' Send blocks until the server answers and throws on failure.
        SmtpServer.Port = 587
        SmtpServer.Host = My.Settings.ServidorSmtp
        SmtpServer.EnableSsl = True

        SmtpServer.Send(mail)
    End Sub

    ''' <summary>
    ''' Builds a local file path for a document of an OT. It points to a default image when there is
    ''' no upload row or id_upload is null, and otherwise to
    ''' "&lt;not_nueva&gt;_&lt;nombre_documento&gt;.pdf" in the same folder.
    ''' </summary>
    Public Function Get_imagen_documento(ByVal id_not As Integer, ByVal id_documento As Integer)
        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim imagen As String = Nothing

        If Not conn.isOpen() Then conn.abrirConexion()

        Dim sql_ As String = "SELECT d.id_upload, do.nombre_documento, n.not_nueva FROM gstpr_prod_documentacion_gestion as d 
LEFT JOIN gstpr_prod_documento_ot as do on do.id_documento=d.id_documento
LEFT JOIN gstpr_prod_not as n on n.id_not=d.id_not
WHERE d.id_not = " & id_not & " AND d.id_documento = " & id_documento
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql_, conn.conexion)
        datareader = conn.consulta(sql_)

        If Not datareader.HasRows Then
            imagen = "C:\temporal\solvirel.png"
            datareader.Close()
        Else
            While datareader.Read()
                imagen = "C:\temporal\" & IIf(IsDBNull(datareader.Item("id_upload")), "solvirel.png", datareader.Item("not_nueva") & "_" & datareader.Item("nombre_documento") & ".pdf")
            End While
            datareader.Close()
        End If
        conn.cerrarConexion()

        Return imagen
    End Function

    ''' <summary>
    ''' Sets the cell at index columna to 0 in every row of the grid.
    ''' </summary>
    Public Function Poner_a_Cero_Columna(ByVal grid As DataGridView, ByVal columna As Integer)
        For Each row In grid.Rows
            row.cells(columna).value = 0
        Next
    End Function

    Public Function GetTNP(ByVal id_not As Integer) As DataTable
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        ' Lists the non-deleted valoraciones of one OT as nombre/codigo pairs.
        Dim sql As String = "SELECT nombre AS nombre, id_valoracion AS codigo 
FROM gstpr_prod_valoraciones WHERE fecha_eliminacion IS NULL AND id_not= " & id_not
        Dim adapter As New MySqlConnector.MySqlDataAdapter(sql, conn.conexion)
        todosTNP.Clear()
        adapter.Fill(todosTNP)
        conn.cerrarConexion()
        Return todosTNP
    End Function

    Public Function GetsubcontratacionesVinculadas(ByVal id_not As Integer) As Integer
        Dim tenessubcontratas As Integer
        Dim conn As New Conexion
        Dim datareader As MySqlConnector.MySqlDataReader

        If Not conn.isOpen() Then conn.abrirConexion()

        ' Returns the OT's own id when it has any row in gstpr_prod_subc_mant, or -1 otherwise, so
        ' callers only need to test for -1.
        Dim sql As String = "SELECT DISTINCT s.id_not FROM gstpr_prod_subc_mant AS s WHERE s.id_not= " & id_not

        datareader = conn.consulta(sql)
        If Not datareader.HasRows Then
            tenessubcontratas = -1
            datareader.Close()
        Else
            While datareader.Read()
                tenessubcontratas = IIf(IsDBNull(datareader.Item("id_not")), -1, datareader.Item("id_not"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()
        Return tenessubcontratas
    End Function

    ''' <summary>
    ''' Returns -1 for asuntos that AsuntosTarragona does not flag. For flagged ones it returns 0
    ''' for the listed hour types when hcl_e is positive. Otherwise it returns the num_linea of the
    ''' OT's activity type, or 1 when the OT has none or it is null. For example, tipo_hora 3 with
    ''' hcl_e 2.5 gives 0.
    ''' </summary>
    Public Function GetNum_linea_tarragona(ByVal id_not As Integer, ByVal tipo_hora As Integer, ByVal hcl_e As Decimal) As Integer
        Dim tenessubcontratas As Integer = -1
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()

        If AsuntosTarragona.EsAsuntoTarragona(asunto) Then
            If (tipo_hora = 2 Or tipo_hora = 3 Or tipo_hora = 4 Or tipo_hora = 5 Or tipo_hora = 6 Or tipo_hora = 16 Or tipo_hora = 17) And hcl_e > 0 Then
                'Si és el tipo_hora= 2, 3, 4, 5, 6, 16, 17 i hay hcl_e, sempre és línea numero 0.
                tenessubcontratas = 0
            Else

                Dim datareader As MySqlConnector.MySqlDataReader

                Dim sql As String = "SELECT t.num_linea FROM gstpr_prod_tipo_actividad_cliente AS t
LEFT JOIN gstpr_prod_not as n on n.tipo_actividad = t.id_tipo_actividad_cliente WHERE n.id_not = " & id_not

                datareader = conn.consulta(sql)
                If Not datareader.HasRows Then
                    tenessubcontratas = 1
                    datareader.Close()
                Else
                    While datareader.Read()
                        tenessubcontratas = IIf(IsDBNull(datareader.Item("num_linea")), 1, datareader.Item("num_linea"))
                    End While
                    datareader.Close()
                End If
            End If
        End If
        conn.cerrarConexion()
        Return tenessubcontratas
    End Function

    Public Function GetCod_contratista() As Integer
        Dim cod_contratista As Integer = -1
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        Dim datareader As MySqlConnector.MySqlDataReader
        ' Returns the contract's cod_contratista for this asunto, or -1 when there is no contract
        ' row or the column is null.
        Dim sql As String = "SELECT cc.cod_contratista FROM gstpr_prod_contrato_cliente AS cc WHERE cc.id_asunto = " & asunto
        datareader = conn.consulta(sql)

        While datareader.Read
            cod_contratista = IIf(IsDBNull(datareader.Item("cod_contratista")), -1, datareader.Item("cod_contratista"))
        End While

        datareader.Close()
        conn.cerrarConexion()

        Return cod_contratista
    End Function


    ''' <summary>
    ''' Returns "B" when any OT of this supervisor on that date has num_linea 1 with both hcl_N and
    ''' hcl_E above 0, and "A" otherwise, including when no row matches.
    ''' </summary>
    Public Function GetSeparar_supervisor_Tarragona(ByVal id_supervisor As Integer, ByVal fecha As String) As String
        Dim separar As String = "A"

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        Dim datareader As MySqlConnector.MySqlDataReader
        ' The inner query sums client hours per OT for the date: hcl_N for tipohora 1 and 9, hcl_E
        ' for the other listed types. HAVING drops OTs with neither sum. For example, an OT with
        ' num_linea 1, hcl_N 6 and hcl_E 2 gives 'B'. fecha is compared as escaped text, so it
        ' must match the stored date format.
        Dim sql As String = "SELECT
z.id_supervisor,
z.id_not,
if(z.num_linea=1 and z.hcl_N>0 AND z.hcl_E>0,'B', 'A') as separar
FROM(
SELECT
s.cod_supervisor,
n.id_not,
SUM(IF(p.id_tipohora IN (1, 9), p.hcl, NULL)) AS hcl_N,
SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 6, 16, 17), p.hcl, NULL)) AS hcl_E,
t.num_linea,
n.id_supervisor
FROM gstpr_prod_not as n 
LEFT JOIN gstpr_prod_produccion AS p on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as t on t.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE p.id_asunto= " & asunto & " AND p.fecha_elimina IS NULL AND p.fecha= '" & EscaparCadena(fecha) & "' GROUP BY n.id_not, t.num_linea
HAVING hcl_N>0 OR hcl_E>0) as z
WHERE z.id_supervisor= " & id_supervisor

        datareader = conn.consulta(sql)

        If Not datareader.HasRows Then
            separar = "A"
            datareader.Close()
        Else
            While datareader.Read
                If datareader.Item("separar") = "B" Then
                    separar = "B"
                End If
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()

        ' This check runs after the query, so an asunto not flagged by AsuntosTarragona always
        ' gets "A" whatever the data shows.
        If Not AsuntosTarragona.EsAsuntoTarragona(asunto) Then
            separar = "A"
        End If


        Return separar
    End Function

    ''' <summary>
    ''' Applies the same test as GetSeparar_supervisor_Tarragona, limited to one OT and without the
    ''' AsuntosTarragona check.
    ''' </summary>
    Public Function GetSeparar_OT_Tarragona(ByVal id_supervisor As Integer, ByVal fecha As String, ByVal ot As Integer) As String
        Dim separar As String = "A"

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim sql As String = "SELECT
z.id_supervisor,
z.id_not,
if(z.num_linea=1 and z.hcl_N>0 AND z.hcl_E>0,'B', 'A') as separar
FROM(
SELECT
s.cod_supervisor,
n.id_not,
SUM(IF(p.id_tipohora IN (1, 9), p.hcl, NULL)) AS hcl_N,
SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 6, 16, 17), p.hcl, NULL)) AS hcl_E,
t.num_linea,
n.id_supervisor
FROM gstpr_prod_not as n 
LEFT JOIN gstpr_prod_produccion AS p on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as t on t.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE p.id_asunto= " & asunto & " AND p.fecha_elimina IS NULL AND p.fecha= '" & EscaparCadena(fecha) & "' GROUP BY n.id_not, t.num_linea 
HAVING hcl_N>0 OR hcl_E>0) as z
WHERE z.id_supervisor= " & id_supervisor & " AND z.id_not = " & ot

        datareader = conn.consulta(sql)

        If Not datareader.HasRows Then
            separar = "A"
            datareader.Close()
        Else
            While datareader.Read
                If datareader.Item("separar") = "B" Then
                    separar = "B"
                End If
            End While
            datareader.Close()
        End If
        conn.cerrarConexion()


        Return separar
    End Function

    ''' <summary>
    ''' Returns "#" when the OT has client hours for that date and supervisor but no hcl_E hours,
    ''' meaning its summed hcl_E is null. It returns "A" when hcl_E exists or no row matches.
    ''' </summary>
    Public Function GetSeparar_OT_Tarragona_HCL_E(ByVal id_supervisor As Integer, ByVal fecha As String, ByVal ot As Integer) As String
        Dim separar As String = "A"

        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim sql As String = "SELECT
z.id_supervisor,
z.id_not,
sum(z.hcl_E) as hcl_E
FROM(
SELECT
s.cod_supervisor,
n.id_not,
SUM(IF(p.id_tipohora IN (1, 9), p.hcl, NULL)) AS hcl_N,
SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 6, 16, 17), p.hcl, NULL)) AS hcl_E,
t.num_linea,
n.id_supervisor
FROM gstpr_prod_not as n 
LEFT JOIN gstpr_prod_produccion AS p on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as t on t.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE p.id_asunto= " & asunto & " AND p.fecha_elimina IS NULL AND p.fecha= '" & EscaparCadena(fecha) & "' GROUP BY n.id_not, t.num_linea 
HAVING hcl_N>0 OR hcl_E>0) as z
WHERE z.id_supervisor= " & id_supervisor & " AND z.id_not = " & ot & " GROUP BY z.id_not"

        datareader = conn.consulta(sql)

        While datareader.Read
            If IsDBNull(datareader.Item("Hcl_E")) Then
                separar = "#"
            End If
        End While

        datareader.Close()

        conn.cerrarConexion()


        Return separar
    End Function

    ''' <summary>
    ''' Returns the OT's hcl_E for that date and supervisor, or 1 when there is no row or the sum is
    ''' null. With several rows, the last one read wins.
    ''' </summary>
    Public Function GetSeparar_OT_Tarragona_Total_HCL(ByVal id_supervisor As Integer, ByVal fecha As String, ByVal ot As Integer) As Decimal
        Dim Total_HCL As Decimal = 1
        Dim conn As New Conexion
        If Not conn.isOpen() Then conn.abrirConexion()
        Dim datareader As MySqlConnector.MySqlDataReader
        Dim sql As String = "SELECT
z.id_supervisor,
z.id_not,
z.hcl_E
FROM(
SELECT
s.cod_supervisor,
n.id_not,
SUM(IF(p.id_tipohora IN (1, 9), p.hcl, NULL)) AS hcl_N,
SUM(IF(p.id_tipohora IN (2, 3, 4, 5, 6, 16, 17), p.hcl, NULL)) AS hcl_E,
t.num_linea,
n.id_supervisor
FROM gstpr_prod_not as n 
LEFT JOIN gstpr_prod_produccion AS p on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as t on t.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=n.id_supervisor
WHERE p.id_asunto= " & asunto & " AND p.fecha_elimina IS NULL AND p.fecha= '" & EscaparCadena(fecha) & "' GROUP BY n.id_not, t.num_linea 
HAVING hcl_N>0 OR hcl_E>0) as z
WHERE z.id_supervisor= " & id_supervisor & " AND z.id_not = " & ot

        datareader = conn.consulta(sql)

        If Not datareader.HasRows Then
            Total_HCL = 1
            datareader.Close()
        Else
            While datareader.Read
                Total_HCL = IIf(IsDBNull(datareader.Item("hcl_E")), 1, datareader.Item("hcl_E"))
            End While
            datareader.Close()
        End If

        conn.cerrarConexion()


        Return Total_HCL
    End Function

End Class
