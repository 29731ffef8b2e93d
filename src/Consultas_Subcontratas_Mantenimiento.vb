' Reads and writes the subcontractor maintenance records of one project in MySQL. Query methods
' fill DataTable fields with reference lists: work orders, suppliers, purchase orders, groupings,
' article aliases, increments and delivery notes. Write methods store alias articles,
' delivery-note headers, their lines and the increments applied to each line. Each database method
' opens its own Conexion, builds SQL by concatenation with text values passed through Escapar, and
' closes the connection before returning. The asunto field set in the constructor scopes most
' queries and new headers, and codes pass between methods as underscore-joined strings that are
' later split again.
Imports NorlaLor.Funciones_Produccion
Imports NorlaLor.Funciones_Mantenimiento
Imports MySqlConnector
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Math
Imports NorlaLor.Form1
''' <summary>
''' Each instance is bound to one user (_auth_id) and one project (asunto), and both values are
''' written into every SQL statement it builds.
''' </summary>
Public Class Consultas_Subcontratas_Mantenimiento
    ''' <summary>
    ''' Concatenated unquoted into every INSERT/UPDATE and into the log rows, so it must hold
    ''' numeric text for the SQL to parse.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    Public N_ot_ As Integer
    ''' <summary>
    ''' Project id used as a filter by GetSubcuntratista, GetPedidos, GetAlias and
    ''' GetFiltroLineaAlbaran, and stamped on new headers by GetAliasDatosAlbaran.
    ''' </summary>
    Public asunto As Integer
    Public subcontratista As Integer
    ''' <summary>
    ''' Result slot shared by GetexisteAlbaran and GetexisteIdentificador; each call overwrites it
    ''' with -1 or a found id and then returns it.
    ''' </summary>
    Private Existe_albaran As Integer

    ''' <summary>
    ''' Result tables shared across calls: each getter clears its own table and refills it,
    ''' returning the same instance, so a caller holding an earlier result sees it replaced by the
    ''' next call. GetVerLineaAlbaran and GetFiltroLineaAlbaran both write to VerlineaAlbaran.
    ''' </summary>
    Private todosIncrementos, todosDatosnotNueva, todossubcontratistas, todossubcontratistas_bbdd, todosPedidos, todosposicion, todosalbaranes, todosidentificador, todosarticulos, VerlineaAlbaran, todosarticulos_bbdd, todosalias As New DataTable
    ''' <summary>
    ''' asunto and N_ot_ arrive as strings and are converted implicitly to the Integer fields, so
    ''' non-numeric text raises an InvalidCastException here rather than later in a query.
    ''' </summary>
    Public Sub New(asunto As String, N_ot_ As String, _auth_id As String)
        Me.N_ot_ = N_ot_
        Me.asunto = asunto
        Me._auth_id = _auth_id
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value placed between single quotes in SQL keeps
    ''' the literal closed, e.g. a'b becomes a''b and C:\x becomes C:\\x. Nothing is returned
    ''' unchanged, and when concatenated it adds no characters.
    ''' </summary>
    Private Function Escapar(valor As String) As String
        If valor Is Nothing Then
            Return Nothing
        End If
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Public Function GetDatosNot_nueva(id_not As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT n.id_not as codigo, n.not_nueva AS nombre, n.fecha, n.fecha_fin, n.descripcion, n.tag, n.observaciones, MAX( p.fecha ) AS ultimo_dia FROM gstpr_prod_not AS n
                            LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not WHERE n.fecha_eliminacion IS NULL AND n.id_not = " & id_not & " ORDER BY n.id_not desc"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosDatosnotNueva.Clear()
        da.Fill(todosDatosnotNueva)
        c.cerrarConexion()
        Return todosDatosnotNueva
    End Function
    ''' <summary>
    ''' Lists the suppliers whose purchase-order lines belong to the current project and to the
    ''' given article grouping. codigo is CodigoEmpresa_CodigoProveedor, the format GetPedidos later
    ''' splits. DISTINCT keeps one row per supplier.
    ''' </summary>
    Public Function GetSubcuntratista(id_agrupacion As Integer, id_pedido As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim filtro As String
        ' "x" means no order filter. Any other value must be Ejercicio_Serie_Numero, the codigo
        ' produced by GetPedidos; each part is matched against the order header, and a value with
        ' fewer than two underscores throws IndexOutOfRangeException.
        If id_pedido = "x" Then
            filtro = ""
        Else
            filtro = " And cp.EjercicioPedido = '" & Escapar(id_pedido.Split("_")(0)) & "' And cp.SeriePedido = '" & Escapar(id_pedido.Split("_")(1)) & "' And cp.NumeroPedido = '" & Escapar(id_pedido.Split("_")(2)) & "'"
        End If
        ' The derived table ar maps each article to a grouping through its family and subfamily,
        ' and falls back to id_agrupacion 16 when no grouping row matches. It is grouped per
        ' article to give one row each. Because the WHERE tests ar.id_agrupacion, lines whose
        ' article has no match in ar are dropped despite the LEFT JOIN.
        Dim consulta As String = "SELECT DISTINCT
    CONCAT(cp.CodigoEmpresa, '_', cp.CodigoProveedor) as codigo, 
    cp.RazonSocial AS nombre
    FROM
    murano.murano_LineasPedidoProveedor AS lp
	INNER JOIN murano.murano_CabeceraPedidoProveedor AS cp ON cp.CodigoEmpresa = lp.CodigoEmpresa 
	And cp.EjercicioPedido = lp.EjercicioPedido 
	And cp.SeriePedido = lp.SeriePedido 
	And cp.NumeroPedido = lp.NumeroPedido
	Left Join(
    SELECT
		a.CodigoEmpresa,
        a.CodigoArticulo,
        a.CodigoFamilia,
        a.CodigoSubfamilia,
        fam.Descripcion As Familia,
        sub.Descripcion AS Subfamilia,
		a.DescripcionArticulo AS Articulo,
        ma.id_agrupacion,
        ma.nombre AS agrupacion 
    FROM
        murano.murano_Articulos AS a
		Left Join murano.murano_Familias AS sub ON sub.CodigoEmpresa = a.CodigoEmpresa 
		And sub.CodigoFamilia = a.CodigoFamilia 
		And sub.CodigoSubfamilia = a.CodigoSubfamilia
		Left Join murano.murano_Familias AS fam ON fam.CodigoEmpresa = sub.CodigoEmpresa 
		And fam.Codigofamilia = sub.Codigofamilia 
		And fam.CodigoSubfamilia = '**********'
		Left Join murano.murano_productos_agrupados AS mpa ON mpa.idfamilia = fam.idFamilia 
		Or mpa.idSubfamilia = sub.idFamilia
		Left Join murano.murano_agrupaciones As ma On ma.id_agrupacion = IFNULL( mpa.id_agrupacion, 16 ) 
      	WHERE
        a.CodigoEmpresa = 1001 
	GROUP BY
        a.CodigoEmpresa,
        a.CodigoArticulo 
	) AS ar ON ar.CodigoEmpresa = lp.CodigoEmpresa And ar.CodigoArticulo = lp.CodigoArticulo
	Left Join delegaciones AS d_sn ON d_sn.cod_delegacion_compras = lp.SeriePedido
    Left Join asuntos AS a ON a.asunto = lp.CodigoProyecto 
WHERE
        lp.CodigoEmpresa = 1001
	And a.id_asunto = " & asunto & "
	And ar.id_agrupacion= " & id_agrupacion & filtro
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todossubcontratistas.Clear()
        da.Fill(todossubcontratistas)
        c.cerrarConexion()
        Return todossubcontratistas
    End Function
    ''' <summary>
    ''' Lists every supplier without project or grouping filters, using the same
    ''' CodigoEmpresa_CodigoProveedor codigo as GetSubcuntratista, so both can feed the same
    ''' selector.
    ''' </summary>
    Public Function GetSubcuntratista_bbdd() As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT CONCAT(s.CodigoEmpresa, '_', s.CodigoProveedor) as codigo, s.RazonSocial AS nombre FROM murano.murano_Proveedores AS s"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todossubcontratistas_bbdd.Clear()
        da.Fill(todossubcontratistas_bbdd)
        c.cerrarConexion()
        Return todossubcontratistas_bbdd
    End Function
    ''' <summary>
    ''' Lists all article groupings. codigo is the id_agrupacion that the other methods receive as
    ''' id_agrupacion, posicion or id_posicion.
    ''' </summary>
    Public Function Getposicion() As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT m.id_agrupacion as codigo, m.nombre AS nombre FROM murano.murano_agrupaciones AS m"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosposicion.Clear()
        da.Fill(todosposicion)
        c.cerrarConexion()
        Return todosposicion
    End Function
    ''' <summary>
    ''' Returns the increments defined for one supplier code, with tipo distinguishing how
    ''' CalculoIncremento applies the value. The function has no declared return type, so callers
    ''' receive Object.
    ''' </summary>
    Public Function GetIncrementos(id_subcontratista As String)
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT i.id_incr as codigo, i.nombre, i.tipo FROM gstpr_prod_subc_incrementos AS i WHERE i.id_empresa_subcontratista = '" & Escapar(id_subcontratista) & "'"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosIncrementos.Clear()
        da.Fill(todosIncrementos)
        c.cerrarConexion()
        Return todosIncrementos
    End Function
    ''' <summary>
    ''' Lists the non-deleted delivery notes of one supplier code as codigo/nombre pairs.
    ''' </summary>
    Public Function GetAlbaranes(id_subcontratista As String)
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT a.id_albaran as codigo, a.albaran as nombre FROM gstpr_prod_subc_albaranes AS a WHERE a.fecha_eliminar IS NULL AND a.id_subcontratista = '" & Escapar(id_subcontratista) & "'"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosalbaranes.Clear()
        da.Fill(todosalbaranes)
        c.cerrarConexion()
        Return todosalbaranes
    End Function
    ''' <summary>
    ''' Lists every row of gstpr_mnto_posicion_gastos as codigo/nombre, the rows that
    ''' GetVincularIdentificador inserts.
    ''' </summary>
    Public Function GetIdentificador()
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT i.id_identificador as codigo, i.identificador as nombre FROM gstpr_mnto_posicion_gastos AS i"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosidentificador.Clear()
        da.Fill(todosidentificador)
        c.cerrarConexion()
        Return todosidentificador
    End Function
    ''' <summary>
    ''' Computes the amount of one increment. The tipo of the increment picks the base: tipo 2
    ''' multiplies valor by cantidad, and tipo 1 multiplies valor by base_imponible. An unknown id
    ''' or any other tipo leaves calculo at 0.
    ''' </summary>
    Public Function CalculoIncremento(id_incr As Integer, cantidad As Decimal, base_imponible As Decimal) As Decimal
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If

        Dim consulta As String = "SELECT i.tipo, i.valor FROM gstpr_prod_subc_incrementos AS i WHERE i.id_incr = " & id_incr
        Dim dr As MySqlDataReader = c.consulta(consulta)

        Dim calculo As Decimal
        Dim tipo As Integer
        Dim valor As Decimal

        ' Only the last row read is kept. With no row at all, tipo stays 0 and the result is 0.
        While dr.Read()
            tipo = dr("tipo")
            valor = dr("valor")
        End While
        dr.Close()
        c.cerrarConexion()

        ' Examples: tipo 2 with valor 3 and cantidad 4 gives 12; tipo 1 with valor 0.05 and
        ' base_imponible 200 gives 10. The Decimal values go through an implicit string conversion
        ' before Decimal.Parse, using the current culture both ways.
        If tipo = 2 Then
            calculo = Decimal.Multiply(Decimal.Parse(valor), Decimal.Parse(cantidad))
        ElseIf tipo = 1 Then
            calculo = Decimal.Multiply(Decimal.Parse(valor), Decimal.Parse(base_imponible))
        End If

        Return calculo
    End Function
    ''' <summary>
    ''' Returns every column of one alias article plus nombre, the description of its linked
    ''' purchase article. nombre is null when articulo_compras has no match, because of the LEFT
    ''' JOIN.
    ''' </summary>
    Public Function GetArticulos(id_articulo As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT
    al.*,
    a.DescripcionArticulo AS nombre
    FROM gstpr_prod_subc_alias_art AS al
    LEFT JOIN murano.murano_Articulos AS a on a.CodigoEmpresa = 1001 AND a.CodigoArticulo=al.articulo_compras
	WHERE al.id_articulo = " & id_articulo
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosarticulos.Clear()
        da.Fill(todosarticulos)
        c.cerrarConexion()
        Return todosarticulos
    End Function
    ''' <summary>
    ''' Resets the article inputs on Subcontratas_Mantenimiento: it unbinds the two combo boxes,
    ''' clears the text fields and selects RadioButton3 as the default choice.
    ''' </summary>
    Public Sub limpiar_articulos()
        Subcontratas_Mantenimiento.ComboBox17.DataSource = Nothing
        Subcontratas_Mantenimiento.ComboBox16.DataSource = Nothing
        Subcontratas_Mantenimiento.ComboBox15.ResetText()
        Subcontratas_Mantenimiento.TextBox38.ResetText()
        Subcontratas_Mantenimiento.TextBox35.ResetText()
        Subcontratas_Mantenimiento.TextBox36.ResetText()
        Subcontratas_Mantenimiento.TextBox5.ResetText()
        Subcontratas_Mantenimiento.RadioButton3.Checked = True
    End Sub
    ''' <summary>
    ''' Lists the purchase articles that fall in one grouping, using the same family/subfamily
    ''' mapping and fallback to 16 as the derived table in GetSubcuntratista. It is grouped per
    ''' article so each code appears once.
    ''' </summary>
    Public Function GetArticulos_bbdd(id_agrupacion As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim consulta As String = "SELECT
	a.CodigoArticulo as codigo,
	a.DescripcionArticulo AS nombre
FROM
	murano.murano_Articulos AS a
	LEFT JOIN murano.murano_Familias AS sub ON sub.CodigoEmpresa = a.CodigoEmpresa AND sub.CodigoFamilia = a.CodigoFamilia AND sub.CodigoSubfamilia = a.CodigoSubfamilia
	LEFT JOIN murano.murano_Familias AS fam ON fam.CodigoEmpresa = sub.CodigoEmpresa AND fam.Codigofamilia = sub.Codigofamilia AND fam.CodigoSubfamilia = '**********' 
	LEFT JOIN murano.murano_productos_agrupados AS mpa ON mpa.idfamilia = fam.idFamilia OR mpa.idSubfamilia = sub.idFamilia
	LEFT JOIN murano.murano_agrupaciones AS ma ON ma.id_agrupacion = IFNULL( mpa.id_agrupacion, 16 ) 
WHERE a.CodigoEmpresa = 1001 AND ma.id_agrupacion = " & id_agrupacion & " GROUP BY a.CodigoEmpresa,	a.CodigoArticulo"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosarticulos_bbdd.Clear()
        da.Fill(todosarticulos_bbdd)
        c.cerrarConexion()
        Return todosarticulos_bbdd
    End Function

    ''' <summary>
    ''' Lists alias articles of the current project in one grouping (posicion). "x" as the supplier
    ''' means all suppliers; any other value must equal the stored id_subcontrata text.
    ''' </summary>
    Public Function GetAlias(posicion As Integer, id_subcontratista As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim filtro_subc As String
        If id_subcontratista = "x" Then
            filtro_subc = " AND a.posicion = " & posicion
        Else
            filtro_subc = " AND a.posicion = " & posicion & " AND a.id_subcontrata = '" & Escapar(id_subcontratista) & "'"
        End If
        Dim consulta As String = "SELECT a.id_articulo as codigo, a.alias_articulo AS nombre FROM gstpr_prod_subc_alias_art AS a WHERE a.id_asunto = " & asunto & filtro_subc
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosalias.Clear()
        da.Fill(todosalias)
        c.cerrarConexion()
        Return todosalias
    End Function
    ''' <summary>
    ''' Lists the purchase orders of the current project that contain articles of the given
    ''' grouping. Optionally limited to one supplier, using the same joins as GetSubcuntratista.
    ''' </summary>
    Public Function GetPedidos(id_agrupacion As Integer, id_subcontratista As String) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim filtro As String = Nothing
        If id_subcontratista = "x" Then
            filtro = ""
        Else
            ' id_subcontratista is expected as CodigoEmpresa_CodigoProveedor; part 1 is the
            ' supplier code, e.g. "A_B" filters on 'B'. A value without an underscore throws
            ' IndexOutOfRangeException.
            filtro = " AND cp.CodigoProveedor= '" & Escapar(id_subcontratista.Split("_")(1)) & "'"
        End If
        ' codigo and nombre are both Ejercicio_Serie_Numero, the string GetSubcuntratista splits
        ' back into its three header columns.
        Dim consulta As String = "SELECT DISTINCT
	CONCAT(lp.EjercicioPedido, '_', lp.SeriePedido, '_', lp.NumeroPedido) as codigo,
	CONCAT(lp.EjercicioPedido, '_', lp.SeriePedido, '_', lp.NumeroPedido) as nombre
	FROM
	murano.murano_LineasPedidoProveedor AS lp
	INNER JOIN murano.murano_CabeceraPedidoProveedor AS cp ON cp.CodigoEmpresa = lp.CodigoEmpresa 
	AND cp.EjercicioPedido = lp.EjercicioPedido 
	AND cp.SeriePedido = lp.SeriePedido 
	AND cp.NumeroPedido = lp.NumeroPedido
	LEFT JOIN (
	SELECT
		a.CodigoEmpresa,
		a.CodigoArticulo,
		a.CodigoFamilia,
		a.CodigoSubfamilia,
		fam.Descripcion AS Familia,
		sub.Descripcion AS Subfamilia,
		a.DescripcionArticulo AS Articulo,
		ma.id_agrupacion,
		ma.nombre AS agrupacion 
	FROM
		murano.murano_Articulos AS a
		LEFT JOIN murano.murano_Familias AS sub ON sub.CodigoEmpresa = a.CodigoEmpresa 
		AND sub.CodigoFamilia = a.CodigoFamilia 
		AND sub.CodigoSubfamilia = a.CodigoSubfamilia
		LEFT JOIN murano.murano_Familias AS fam ON fam.CodigoEmpresa = sub.CodigoEmpresa 
		AND fam.Codigofamilia = sub.Codigofamilia 
		AND fam.CodigoSubfamilia = '**********'
		LEFT JOIN murano.murano_productos_agrupados AS mpa ON mpa.idfamilia = fam.idFamilia 
		OR mpa.idSubfamilia = sub.idFamilia
		LEFT JOIN murano.murano_agrupaciones AS ma ON ma.id_agrupacion = IFNULL( mpa.id_agrupacion, 16 ) 
    WHERE
		a.CodigoEmpresa = 1001 
	GROUP BY
		a.CodigoEmpresa,
		a.CodigoArticulo 
	) AS ar ON ar.CodigoEmpresa = lp.CodigoEmpresa AND ar.CodigoArticulo = lp.CodigoArticulo
	LEFT JOIN delegaciones AS d_sn ON d_sn.cod_delegacion_compras = lp.SeriePedido
	LEFT JOIN asuntos AS a ON a.asunto = lp.CodigoProyecto 
WHERE
	lp.CodigoEmpresa = 1001 
	AND a.id_asunto = " & asunto & "
	AND ar.id_agrupacion= " & id_agrupacion & filtro
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        todosPedidos.Clear()
        da.Fill(todosPedidos)
        c.cerrarConexion()
        Return todosPedidos
    End Function
    ''' <summary>
    ''' Creates, updates or soft-deletes one alias article, according to accion, inside a
    ''' transaction, then logs the action. Returns the new id for INSERT, the given id for
    ''' UPDATE/DELETE, and 0 when anything fails. For any other accion value only the log row is
    ''' written.
    ''' </summary>
    Public Function GetAliasArticulos(accion As String, ByVal id_articulo As Integer, ByVal alias_art As String, ByVal id_subcontratista As String, ByVal id_asunto As Integer, ByVal id_posicion As Integer,
                                      ByVal unidad As String, ByVal precio As Decimal, ByVal descuento As Decimal, ByVal precio_adicional As Decimal, ByVal min_facturable As Decimal, ByVal articulo_compras As String, ByVal cargo_cliente As String, ByVal observaciones As String) As Integer
        Dim c As New Conexion
        Dim consulta As String

        If Not c.isOpen() Then
            c.abrirConexion()
        End If

        Try
            ' Every statement below runs on mytrans, so the alias row and its log row are
            ' committed together or not at all.
            c.mytrans = c.conexion.BeginTransaction

            If accion = "INSERT" Then
                ' "#" in articulo_compras or observaciones stores SQL Null. Decimals are written
                ' with a dot because ToString uses the current culture: 12,5 becomes 12.5. Without
                ' the Replace, a comma would split the value into two columns.
                consulta = "INSERT INTO gstpr_prod_subc_alias_art (alias_articulo, id_subcontrata, id_asunto, posicion, ud, precio, descuento, precio_adicional, min_facturable, articulo_compras, cargo_cliente, 
                        observaciones, fecha_crear, empleado_crear) VALUES ('" & Escapar(alias_art) & "', '" & Escapar(id_subcontratista) & "', " & id_asunto & ", " & id_posicion & ", '" & Escapar(unidad) & "', 
                        " & precio.ToString.Replace(",", ".") & ", " & descuento.ToString.Replace(",", ".") & ", " & precio_adicional.ToString.Replace(",", ".") & ", " & min_facturable.ToString.Replace(",", ".") & ", 
                        " & IIf(articulo_compras = "#", "Null", "'" & Escapar(articulo_compras) & "'") &
                        ", '" & Escapar(cargo_cliente) & "', " & IIf(observaciones = "#", "Null", "'" & Escapar(observaciones) & "'") & ", Now(), " & _auth_id & ")"

                c.manipuladorDatos(consulta)
                ' Reads the id generated for the row just inserted; it becomes the method's return
                ' value and part of the log key.
                id_articulo = c.ultimo_id("gstpr_prod_subc_alias_art")

            ElseIf accion = "UPDATE" Then
                ' In this branch the Null sentinel for articulo_compras is "x", not "#", and
                ' observaciones is always stored as quoted text.
                consulta = "UPDATE gstpr_prod_subc_alias_art SET alias_articulo = '" & Escapar(alias_art) & "', id_subcontrata = '" & Escapar(id_subcontratista) & "', id_asunto = " & id_asunto & ", posicion = " & id_posicion & ", 
                        ud = '" & Escapar(unidad) & "', precio = " & precio.ToString.Replace(",", ".") & ", descuento = " & descuento.ToString.Replace(",", ".") & ", 
                        precio_adicional = " & precio_adicional.ToString.Replace(",", ".") & ", min_facturable = " & min_facturable.ToString.Replace(",", ".") & ", articulo_compras = 
                        " & IIf(articulo_compras = "x", "Null", "'" & Escapar(articulo_compras) & "'") & ", cargo_cliente = '" & Escapar(cargo_cliente) & "', observaciones = '" & Escapar(observaciones) & "', 
                        fecha_modificar = Now(), empleado_modificar = " & _auth_id & " WHERE id_articulo = " & id_articulo

                c.manipuladorDatos(consulta)

            ElseIf accion = "DELETE" Then
                ' Deletion is logical: the row keeps its data and is stamped with fecha_eliminar
                ' and the employee.
                consulta = "UPDATE gstpr_prod_subc_alias_art SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_articulo = " & id_articulo
                c.manipuladorDatos(consulta)
            End If

            Dim tabla As String = "gstpr_prod_subc_alias_art"
            ' Logs accion with id_registro formed as id_alias, e.g. 42_Panel. For INSERT this uses
            ' the id just read.
            consulta = "INSERT INTO gstpr_procesos_guardados (usuario, fecha, tabla, accion, id_registro) VALUES
                (" & _auth_id & ", Now(), '" & tabla & "', '" & accion & "', '" & id_articulo & "_" & Escapar(alias_art) & "')"

            c.manipuladorDatos(consulta)

            c.mytrans.Commit()
        Catch ex As Exception
            ' After rolling back, the error row is written outside the transaction, so it
            ' persists. The message box shows the VB Err number and description of the caught
            ' exception.
            c.mytrans.Rollback()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
            Dim tabla As String = "gstpr_prod_subc_alias_art"
            consulta = "INSERT INTO gstpr_errores (usuario, fecha, tabla, accion, id_registro, error_num, error_descr) VALUES
                (" & _auth_id & ", Now(), '" & tabla & "', '" & accion & "', '" & id_articulo & "_" & Escapar(alias_art) & "', '" & Err.Number & "', '" & Escapar(Err.Description) & "')"
            c.manipuladorDatos(consulta)
            id_articulo = 0
        End Try

        c.cerrarConexion()
        accion = Nothing
        alias_art = Nothing
        id_subcontratista = Nothing
        id_asunto = Nothing
        id_posicion = Nothing
        unidad = Nothing
        precio = Nothing
        descuento = Nothing
        min_facturable = Nothing
        articulo_compras = Nothing
        cargo_cliente = Nothing
        observaciones = Nothing
        ' INSERT returns the generated id, UPDATE/DELETE return the caller's id, and 0 means the
        ' transaction was rolled back.
        Return id_articulo
    End Function
    ''' <summary>
    ''' Looks up a non-deleted delivery note by number, supplier and grouping. Returns its id, or -1
    ''' if none exists; the -1 can be passed straight to GetAliasDatosAlbaran as id_albaran to
    ''' create the header. When several rows match, the id of the last one read wins.
    ''' </summary>
    Public Function GetexisteAlbaran(albaran As String, ByVal id_subcontratista As String, id_posicion As Integer)
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If

        Dim consulta As String = "SELECT a.id_albaran, a.fecha, a.albaran FROM gstpr_prod_subc_albaranes AS a WHERE a.fecha_eliminar IS NULL AND a.albaran = '" & Escapar(albaran) & "' AND a.id_subcontratista = '" & Escapar(id_subcontratista) & "' 
                            AND a.id_posicion = " & id_posicion
        Dim dr As MySqlDataReader = c.consulta(consulta)

        ' HasRows separates "no such note" (-1) from a found id, so callers can test for -1
        ' without reading a table.
        If Not dr.HasRows Then
            Existe_albaran = -1
            dr.Close()
        Else
            While dr.Read()
                Existe_albaran = dr("id_albaran")
            End While
            dr.Close()
        End If
        c.cerrarConexion()
        Return Existe_albaran
    End Function
    ''' <summary>
    ''' Same lookup and -1 convention as GetexisteAlbaran, run against gstpr_mnto_posicion_gastos,
    ''' and writing to the same Existe_albaran field.
    ''' </summary>
    Public Function GetexisteIdentificador(albaran As String, ByVal id_subcontratista As String, id_posicion As Integer)
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If

        Dim consulta As String = "SELECT a.id_albaran, a.fecha, a.albaran FROM gstpr_mnto_posicion_gastos AS a WHERE a.fecha_eliminar IS NULL AND a.albaran = '" & Escapar(albaran) & "' AND a.id_subcontratista = '" & Escapar(id_subcontratista) & "' 
                            AND a.id_posicion = " & id_posicion
        Dim dr As MySqlDataReader = c.consulta(consulta)

        If Not dr.HasRows Then
            Existe_albaran = -1
            dr.Close()
        Else
            While dr.Read()
                Existe_albaran = dr("id_albaran")
            End While
            dr.Close()
        End If
        c.cerrarConexion()
        Return Existe_albaran
    End Function
    ''' <summary>
    ''' Adds one line to a delivery note, first creating the header when id_albaran is -1, then
    ''' stores its increments. Everything runs in one transaction. Returns the header id (new or
    ''' given), or 0 on failure. Only accion "INSERT" writes data; any other value only logs.
    ''' </summary>
    Public Function GetAliasDatosAlbaran(accion As String, ByVal id_albaran As Integer, ByVal albaran As String, ByVal id_subcontratista As String, ByVal fecha As String, ByVal id_posicion As String, ByVal id_pedido As String, ByVal id_not As Integer, ByVal id_articulo As Integer, ByVal f_inicio As String, ByVal f_fin As String, ByVal h_inicio As String, ByVal h_fin As String, ByVal cargo_cliente As Integer, ByVal observaciones As String, ByVal cota As Decimal, ByVal alto As Decimal, ByVal largo As Decimal, ByVal ancho As Decimal, ByVal cerrado As Integer, ByVal identificador As Integer, ByVal cantidad As Decimal, ByVal incrementos As ArrayList) As Integer
        Dim c As New Conexion
        Dim consulta As String


        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim tabla_proceso As String
        Try
            c.mytrans = c.conexion.BeginTransaction

            If accion = "INSERT" Then
                ' -1 is the "not found" result of GetexisteAlbaran. The header is created with the
                ' current asunto, and its new id replaces -1 so the line below points at it.
                If id_albaran = -1 Then
                    consulta = "INSERT INTO gstpr_prod_subc_albaranes (albaran, id_subcontratista, id_posicion, id_pedido, fecha, fecha_crear, empleado_crear, id_asunto) VALUES ('" & Escapar(albaran) & "', '" & Escapar(id_subcontratista) & "', 
                        '" & Escapar(id_posicion) & "', '" & Escapar(id_pedido) & "', '" & Escapar(fecha) & "', Now(), " & _auth_id & ", " & asunto & ")"
                    c.manipuladorDatos(consulta)
                    id_albaran = c.ultimo_id("gstpr_prod_subc_albaranes")
                End If

                ' Sentinels map to SQL Null: id_not -1, observaciones "x" and identificador -1.
                ' f_fin is stored only when cerrado is not 0, so an open line has no end date and
                ' GetFiltroLineaAlbaran treats it as running until now. Decimals are written with
                ' a dot as in GetAliasArticulos.
                consulta = "INSERT INTO gstpr_prod_subc_mant (id_not, id_albaran, id_articulo, f_inicio, f_fin, h_inicio, h_fin, cargo_cliente, observaciones, cota, alto, largo, ancho, cerrado, identificador, 
                        cantidad, fecha_crear, empleado_crear) VALUES (" & IIf(id_not = -1, "Null", id_not) & ", " & id_albaran & ", " & id_articulo & ", '" & Escapar(f_inicio) &
                        "'," & IIf(cerrado = 0, "Null", "'" & Escapar(f_fin) & "'") & ", '" & Escapar(h_inicio) & "', '" & Escapar(h_fin) & "', 
                        " & cargo_cliente & "," & IIf(observaciones = "x", "Null", "'" & Escapar(observaciones) & "'") & ", " & cota.ToString.Replace(",", ".") & ", " & alto.ToString.Replace(",", ".") & ", " & largo.ToString.Replace(",", ".") & ", 
                        " & ancho.ToString.Replace(",", ".") & ", " & cerrado & ", " & IIf(identificador = -1, "Null", identificador) & ", " & cantidad.ToString.Replace(",", ".") & ", Now(), " & _auth_id & ")"

                c.manipuladorDatos(consulta)
                ' The new line id links each applied increment to this line in
                ' gstpr_prod_subc_incr_aplicados.
                Dim ultimo_articulo As Integer = c.ultimo_id("gstpr_prod_subc_mant")

                If incrementos.Count > 0 Then
                    For Each inc As Object In incrementos
                        ' Each entry must be "id#cantidad". For example "3#1,5" gives increment 3
                        ' and quantity 1.5: the comma is turned into a dot and parsed with the
                        ' invariant culture, then written back with the invariant culture. An
                        ' entry without "#" or with a non-numeric part throws, which rolls back
                        ' the header and the line as well.
                        Dim partes_inc As String() = inc.ToString.Split("#")
                        Dim id_incremento As Integer = Integer.Parse(partes_inc(0))
                        Dim cantidad_incr As Decimal = Decimal.Parse(partes_inc(1).Replace(",", "."), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture)
                        consulta = "INSERT INTO gstpr_prod_subc_incr_aplicados (id_incremento, id_articulo, cantidad, fecha_crear, empleado_crear) VALUES (" & id_incremento & ", " & ultimo_articulo & ", 
                            " & cantidad_incr.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", Now(), " & _auth_id & ")"
                        c.manipuladorDatos(consulta)
                    Next
                End If

            End If

            tabla_proceso = "gstpr_prod_subc_albaranes"
            ' The log key is id_articulo_id_albaran, using the header id after any creation above.
            consulta = "INSERT INTO gstpr_procesos_guardados (usuario, fecha, tabla, accion, id_registro) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', '" & id_articulo & "_" & id_albaran & "')"

            c.manipuladorDatos(consulta)

            c.mytrans.Commit()
        Catch ex As Exception
            ' A rollback also undoes a header created in this call, so a retry with -1 creates it
            ' again. The error row is written after the rollback and stays.
            c.mytrans.Rollback()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
            tabla_proceso = "gstpr_prod_subc_albaranes"
            consulta = "INSERT INTO gstpr_errores (usuario, fecha, tabla, accion, id_registro, error_num, error_descr) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', '" & id_articulo & "_" & id_albaran & "', '" & Err.Number & "', '" & Escapar(Err.Description) & "')"
            c.manipuladorDatos(consulta)
            id_albaran = 0
        End Try

        c.cerrarConexion()
        accion = Nothing
        albaran = Nothing
        id_subcontratista = Nothing
        fecha = Nothing
        id_not = Nothing
        id_articulo = Nothing
        f_inicio = Nothing
        f_fin = Nothing
        h_inicio = Nothing
        h_fin = Nothing
        cargo_cliente = Nothing
        observaciones = Nothing
        cargo_cliente = Nothing
        cota = Nothing
        alto = Nothing
        largo = Nothing
        ancho = Nothing
        cerrado = Nothing
        identificador = Nothing
        cantidad = Nothing
        ' Returns the header id, so later lines can be added with it instead of -1.
        Return id_albaran
    End Function
    ''' <summary>
    ''' Updates or soft-deletes a delivery-note header. For UPDATE, only the columns whose argument
    ''' differs from its sentinel ("#" for text, -1 for id_posicion) are changed, and the
    ''' modification stamp is always set.
    ''' </summary>
    Public Function GetAccionesAlbaran(accion As String, ByVal id_albaran As Integer, ByVal albaran As String, ByVal id_subcontratista As String, ByVal id_posicion As Integer, ByVal fecha As String, ByVal factura As String) As Integer
        Dim filtro_albaran As String = ""
        Dim filtro_subcontratista As String = ""
        Dim filtro_posicion As String = ""
        Dim filtro_fecha As String = ""
        Dim filtro_factura As String = ""
        ' Each fragment ends with a comma so the fragments chain directly before fecha_modificar.
        ' If only factura is given, the SET becomes " factura = 'F1', fecha_modificar = Now(),
        ' ...", and with every sentinel only the stamp changes.
        If albaran <> "#" Then
            filtro_albaran = " albaran = '" & Escapar(albaran) & "',"
        End If
        If id_subcontratista <> "#" Then
            filtro_subcontratista = " id_subcontratista = '" & Escapar(id_subcontratista) & "',"
        End If
        If id_posicion <> -1 Then
            filtro_posicion = " id_posicion = " & id_posicion & ","
        End If
        If fecha <> "#" Then
            filtro_fecha = " fecha = '" & Escapar(fecha) & "',"
        End If
        If factura <> "#" Then
            filtro_factura = " factura = '" & Escapar(factura) & "',"
        End If

        Dim c As New Conexion
        Dim consulta As String

        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim tabla_proceso As String
        Try
            c.mytrans = c.conexion.BeginTransaction

            If accion = "UPDATE" Then
                consulta = "UPDATE gstpr_prod_subc_albaranes SET " & filtro_albaran & filtro_subcontratista & filtro_posicion & filtro_fecha & filtro_factura & " fecha_modificar = Now(), empleado_modificar = " & _auth_id & " WHERE id_albaran = " & id_albaran
                c.manipuladorDatos(consulta)

            ElseIf accion = "DELETE" Then
                ' Soft delete of the header only; its lines in gstpr_prod_subc_mant are not
                ' touched here.
                consulta = "UPDATE gstpr_prod_subc_albaranes SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_albaran = " & id_albaran
                c.manipuladorDatos(consulta)
            End If

            tabla_proceso = "gstpr_prod_subc_albaranes"
            ' id_albaran is logged unquoted here, unlike the text keys of the other write methods.
            consulta = "INSERT INTO gstpr_procesos_guardados (usuario, fecha, tabla, accion, id_registro) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', " & id_albaran & ")"

            c.manipuladorDatos(consulta)

            c.mytrans.Commit()
        Catch ex As Exception
            c.mytrans.Rollback()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
            tabla_proceso = "gstpr_prod_subc_albaranes"
            consulta = "INSERT INTO gstpr_errores (usuario, fecha, tabla, accion, id_registro, error_num, error_descr) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', " & id_albaran & ", '" & Err.Number & "', '" & Escapar(Err.Description) & "')"
            c.manipuladorDatos(consulta)
        End Try

        c.cerrarConexion()
        accion = Nothing
        id_albaran = 0
        factura = Nothing
        albaran = Nothing
        id_subcontratista = Nothing
        id_posicion = Nothing
        fecha = Nothing
        filtro_albaran = Nothing
        filtro_subcontratista = Nothing
        filtro_posicion = Nothing
        filtro_fecha = Nothing
        filtro_factura = Nothing
        Return id_albaran
    End Function
    ''' <summary>
    ''' Replaces or soft-deletes one delivery-note line together with its applied increments, in one
    ''' transaction. Returns the id of the line now in force: a new id after UPDATE, the given id
    ''' after DELETE, and 0 on failure.
    ''' </summary>
    Public Function GetAccionesLineaAlbaran(accion As String, ByVal id_articulo_albaran As Integer, ByVal id_not As Integer, ByVal id_albaran As Integer, ByVal id_articulo As Integer, ByVal f_inicio As String, ByVal f_fin As String, ByVal h_inicio As String, ByVal h_fin As String, ByVal cargo_cliente As Integer, ByVal observaciones As String, ByVal cota As Decimal, ByVal alto As Decimal, ByVal largo As Decimal, ByVal ancho As Decimal, ByVal cerrado As String, ByVal identificador As Integer, ByVal cantidad As Decimal, ByVal incrementos As ArrayList) As Integer
        Dim c As New Conexion
        Dim consulta As String

        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim tabla_proceso As String
        Try
            c.mytrans = c.conexion.BeginTransaction

            If accion = "UPDATE" Then
                ' An update does not modify the row in place: the old line and its increments are
                ' soft-deleted and a fresh line is inserted, so the line id changes and callers
                ' must use the returned value.
                consulta = "UPDATE gstpr_prod_subc_mant SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_articulo_albaran = " & id_articulo_albaran
                c.manipuladorDatos(consulta)
                consulta = "UPDATE gstpr_prod_subc_incr_aplicados SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_articulo = " & id_articulo_albaran
                c.manipuladorDatos(consulta)
                ' Built with the same rules as in GetAliasDatosAlbaran, including f_fin stored
                ' only when cerrado is not 0 and observaciones "x" stored as Null.
                consulta = "INSERT INTO gstpr_prod_subc_mant (id_not, id_albaran, id_articulo, f_inicio, f_fin, h_inicio, h_fin, cargo_cliente, observaciones, cota, alto, largo, ancho, cerrado, identificador, 
                        cantidad, fecha_crear, empleado_crear) VALUES (" & id_not & ", " & id_albaran & ", " & id_articulo & ", '" & Escapar(f_inicio) &
                            "'," & IIf(cerrado = 0, "Null", "'" & Escapar(f_fin) & "'") & ", '" & Escapar(h_inicio) & "', '" & Escapar(h_fin) & "', 
                        " & cargo_cliente & "," & IIf(observaciones = "x", "Null", "'" & Escapar(observaciones) & "'") & ", " & cota.ToString.Replace(",", ".") & ", " & alto.ToString.Replace(",", ".") & ", " & largo.ToString.Replace(",", ".") & ", 
                        " & ancho.ToString.Replace(",", ".") & ", " & cerrado & ", " & IIf(identificador = -1, "Null", identificador) & ", " & cantidad.ToString.Replace(",", ".") & ", Now(), " & _auth_id & ")"

                c.manipuladorDatos(consulta)
                ' The new id replaces the old one, so the increments below attach to the new line
                ' and the return value carries it to the caller.
                id_articulo_albaran = c.ultimo_id("gstpr_prod_subc_mant")

                If incrementos.Count > 0 Then
                    For Each inc As Object In incrementos
                        Dim partes_inc As String() = inc.ToString.Split("#")
                        Dim id_incremento As Integer = Integer.Parse(partes_inc(0))
                        Dim cantidad_incr As Decimal = Decimal.Parse(partes_inc(1).Replace(",", "."), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture)
                        consulta = "INSERT INTO gstpr_prod_subc_incr_aplicados (id_incremento, id_articulo, cantidad, fecha_crear, empleado_crear) VALUES (" & id_incremento & ", " & id_articulo_albaran & ", 
                            " & cantidad_incr.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", Now(), " & _auth_id & ")"
                        c.manipuladorDatos(consulta)
                    Next
                End If
            ElseIf accion = "DELETE" Then
                ' Deleting a line also soft-deletes its increments, so GetFiltroLineaAlbaran's
                ' increment subquery no longer counts them.
                consulta = "UPDATE gstpr_prod_subc_mant SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_articulo_albaran = " & id_articulo_albaran
                c.manipuladorDatos(consulta)
                consulta = "UPDATE gstpr_prod_subc_incr_aplicados SET fecha_eliminar = Now(), empleado_eliminar = " & _auth_id & " WHERE id_articulo = " & id_articulo_albaran
                c.manipuladorDatos(consulta)
            End If
            tabla_proceso = "gstpr_prod_subc_mant"
            ' The log records the header id, not the line id.
            consulta = "INSERT INTO gstpr_procesos_guardados (usuario, fecha, tabla, accion, id_registro) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', " & id_albaran & ")"
            c.manipuladorDatos(consulta)

            c.mytrans.Commit()
        Catch ex As Exception
            c.mytrans.Rollback()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
            ' The error row names gstpr_prod_subc_albaranes as its table, while the success log
            ' names gstpr_prod_subc_mant.
            tabla_proceso = "gstpr_prod_subc_albaranes"
            consulta = "INSERT INTO gstpr_errores (usuario, fecha, tabla, accion, id_registro, error_num, error_descr) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', " & id_albaran & ", '" & Err.Number & "', '" & Escapar(Err.Description) & "')"
            c.manipuladorDatos(consulta)
            id_articulo_albaran = 0
        End Try

        c.cerrarConexion()
        accion = Nothing
        id_albaran = 0
        id_not = Nothing
        id_albaran = Nothing
        id_articulo = Nothing
        f_inicio = Nothing
        f_fin = Nothing
        h_inicio = Nothing
        h_fin = Nothing
        cargo_cliente = Nothing
        observaciones = Nothing
        cota = Nothing
        alto = Nothing
        largo = Nothing
        ancho = Nothing
        cerrado = Nothing
        identificador = Nothing
        cantidad = Nothing
        incrementos = Nothing
        Return id_articulo_albaran
    End Function
    ''' <summary>
    ''' Inserts a row in gstpr_mnto_posicion_gastos that links an identifier text to an article id,
    ''' then logs it. Returns the new row id; returns 0 for other accion values and on failure.
    ''' </summary>
    Public Function GetVincularIdentificador(accion As String, ByVal id_articulo As Integer, ByVal identificador As String) As Integer
        Dim c As New Conexion
        Dim consulta As String
        Dim id_registro As Integer

        If Not c.isOpen() Then
            c.abrirConexion()
        End If

        Dim tabla_proceso As String
        Try
            c.mytrans = c.conexion.BeginTransaction

            If accion = "INSERT" Then
                consulta = "INSERT INTO gstpr_mnto_posicion_gastos (identificador, id_articulo, fecha_crear, empleado_crear) VALUES ('" & Escapar(identificador) & "', " & id_articulo & ", Now(), " & _auth_id & ")"
                c.manipuladorDatos(consulta)
                id_registro = c.ultimo_id("gstpr_mnto_posicion_gastos")
            ElseIf accion = "UPDATE" Then
            ElseIf accion = "DELETE" Then
            End If
            tabla_proceso = "gstpr_mnto_posicion_gastos"
            ' The log key is newid_identificador, e.g. 7_AB1, or 0_text when nothing was inserted.
            consulta = "INSERT INTO gstpr_procesos_guardados (usuario, fecha, tabla, accion, id_registro) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', '" & id_registro & "_" & Escapar(identificador) & "')"
            c.manipuladorDatos(consulta)

            c.mytrans.Commit()
        Catch ex As Exception
            c.mytrans.Rollback()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
            tabla_proceso = "gstpr_mnto_posicion_gastos"
            consulta = "INSERT INTO gstpr_errores (usuario, fecha, tabla, accion, id_registro, error_num, error_descr) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', '" & id_registro & "_" & Escapar(identificador) & "', '" & Err.Number & "', '" & Escapar(Err.Description) & "')"
            c.manipuladorDatos(consulta)
            id_registro = 0
        End Try

        c.cerrarConexion()
        accion = Nothing
        id_articulo = Nothing
        identificador = Nothing
        Return id_registro
    End Function

    ''' <summary>
    ''' Marks one delivery-note line as closed or reopened and sets its end date and time, when
    ''' accion is "UPDATE". The line id arrives as text and is matched as a quoted literal.
    ''' </summary>
    Public Function GetCerrarAndamio(accion As String, ByVal cerrado As Integer, ByVal id_articulo_albaran As String, ByVal f_fin As String, ByVal h_fin As String) As Integer
        Dim c As New Conexion
        Dim consulta As String

        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim tabla_proceso As String
        Try
            c.mytrans = c.conexion.BeginTransaction

            If accion = "INSERT" Then


            ElseIf accion = "UPDATE" Then
                ' Unlike the insert paths, f_fin is written here whatever the value of cerrado.
                consulta = "UPDATE gstpr_prod_subc_mant SET cerrado = " & cerrado & ", f_fin = '" & Escapar(f_fin) & "', h_fin = '" & Escapar(h_fin) & "', fecha_modificar = Now(), empleado_modificar = " & _auth_id & " WHERE 
id_articulo_albaran = '" & Escapar(id_articulo_albaran) & "'"
                c.manipuladorDatos(consulta)

            ElseIf accion = "DELETE" Then

            End If
            tabla_proceso = "gstpr_prod_subc_mant"
            ' The log key is the line id followed by _cerrado, so these entries can be told apart
            ' from the full line edits logged by GetAccionesLineaAlbaran.
            consulta = "INSERT INTO gstpr_procesos_guardados (usuario, fecha, tabla, accion, id_registro) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', '" & Escapar(id_articulo_albaran) & "_cerrado')"
            c.manipuladorDatos(consulta)

            c.mytrans.Commit()
        Catch ex As Exception
            c.mytrans.Rollback()
            MsgBox("Error numero: " & Err.Number & " - " & Err.Description)
            tabla_proceso = "gstpr_prod_subc_mant"
            consulta = "INSERT INTO gstpr_errores (usuario, fecha, tabla, accion, id_registro, error_num, error_descr) VALUES
                (" & _auth_id & ", Now(), '" & tabla_proceso & "', '" & accion & "', '" & Escapar(id_articulo_albaran) & "_cerrado', '" & Err.Number & "', '" & Escapar(Err.Description) & "')"
            c.manipuladorDatos(consulta)
        End Try

        c.cerrarConexion()
        accion = Nothing
        cerrado = Nothing
        id_articulo_albaran = Nothing
        Return id_articulo_albaran
    End Function
    ''' <summary>
    ''' Loads one line with its header columns and its applied increments, one row per increment
    ''' (GROUP BY i.id_incremento), into the shared VerlineaAlbaran table.
    ''' </summary>
    Public Function GetVerLineaAlbaran(ByVal id_articulo_albaran As Integer) As DataTable
        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If

        ' A line with no increments still gives one row, because i.fecha_eliminar is then null
        ' from the LEFT JOIN. A line whose header is deleted or missing gives no rows, because of
        ' the a.fecha_eliminar test.
        Dim consulta As String = "SELECT l.*, a.id_subcontratista, a.id_posicion, a.id_pedido, a.factura, a.fecha, i.id_incremento, i.cantidad as cantidad_incremento, ic.tipo FROM gstpr_prod_subc_mant AS l 
LEFT JOIN gstpr_prod_subc_albaranes as a on a.id_albaran= l.id_albaran 
LEFT JOIN gstpr_prod_subc_incr_aplicados as i on i.id_articulo= l.id_articulo_albaran
LEFT JOIN gstpr_prod_subc_incrementos as ic on ic.id_incr= i.id_incremento
WHERE a.fecha_eliminar IS NULL AND l.fecha_eliminar IS NULL AND i.fecha_eliminar IS NULL AND l.id_articulo_albaran = " & id_articulo_albaran & " GROUP BY i.id_incremento"

        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        ' VerlineaAlbaran is also filled by GetFiltroLineaAlbaran, so calling either method
        ' replaces the table the other returned.
        VerlineaAlbaran.Clear()
        da.Fill(VerlineaAlbaran)
        c.cerrarConexion()

        Return VerlineaAlbaran
    End Function
    ''' <summary>
    ''' Builds the filtered and grouped summary of delivery-note lines for the current project. Each
    ''' fijar_* flag switches on its filter (0 = any, 1 = use the matching value), and agrupaciones
    ''' picks the GROUP BY column. Returns the shared VerlineaAlbaran table.
    ''' </summary>
    Public Function GetFiltroLineaAlbaran(ByVal fijar_posicion As Integer, ByVal fijar_subcontratista As Integer, ByVal fijar_pedido As Integer, ByVal fijar_factura As Integer, ByVal fijar_albaran As Integer, ByVal fijar_not As Integer, ByVal fijar_articulo As Integer, ByVal fijar_periodo As Integer, ByVal fijar_cargo_cliente As Integer, ByVal fijar_abierto_cerrado As Integer, ByVal fijar_facturado_nofact As Integer, ByVal agrupaciones As Integer, ByVal id_posicion As Integer, ByVal id_subcontratista As String, ByVal id_pedido As String, ByVal factura As String, ByVal id_albaran As Integer, ByVal cargo_ot As Integer, ByVal id_not As Integer, ByVal id_articulo_albaran As Integer, ByVal inicio As String, ByVal fin As String) As DataTable

        Dim c As New Conexion
        If Not c.isOpen() Then
            c.abrirConexion()
        End If
        Dim filtro_posicion As String
        ' A flag value other than those tested leaves the fragment as Nothing, which adds nothing
        ' to the SQL, so it behaves like 0.
        If fijar_posicion = 0 Then
            filtro_posicion = ""
        ElseIf fijar_posicion = 1 Then
            filtro_posicion = " AND a.id_posicion = " & id_posicion
        End If
        Dim filtro_subcontratista As String
        If fijar_subcontratista = 0 Then
            filtro_subcontratista = ""
        ElseIf fijar_subcontratista = 1 Then
            filtro_subcontratista = " AND a.id_subcontratista = '" & Escapar(id_subcontratista) & "'"
        End If
        Dim filtro_pedido As String
        If fijar_pedido = 0 Then
            filtro_pedido = ""
        ElseIf fijar_pedido = 1 Then
            filtro_pedido = " AND a.id_pedido = '" & Escapar(id_pedido) & "'"
        End If
        Dim filtro_factura As String
        Dim filtro_albaran As String
        If fijar_albaran = 0 Then
            filtro_albaran = ""
        ElseIf fijar_albaran = 1 Then
            filtro_albaran = " AND a.id_albaran = " & id_albaran
        End If
        Dim filtro_not As String
        ' cargo_ot takes priority: 1 keeps only lines without a work order. With 0, fijar_not 0
        ' keeps only lines that have one, and fijar_not 1 keeps only the given order.
        If cargo_ot = 1 Then
            filtro_not = " AND l.id_not IS NULL "
        ElseIf cargo_ot = 0 Then
            If fijar_not = 0 Then
                filtro_not = " AND l.id_not IS NOT NULL "
            ElseIf fijar_not = 1 Then
                filtro_not = " AND l.id_not = " & id_not
            End If

        End If

        Dim filtro_articulo As String
        If fijar_articulo = 0 Then
            filtro_articulo = ""
        ElseIf fijar_articulo = 1 Then
            filtro_articulo = " AND l.id_articulo_albaran = " & id_articulo_albaran
        End If
        Dim filtro_periodo As String
        If fijar_periodo = 0 Then
            filtro_periodo = ""
        ElseIf fijar_periodo = 1 Then
            filtro_periodo = " AND a.fecha >= '" & Escapar(inicio) & "' AND a.fecha <= '" & Escapar(fin) & "'"
        End If

        Dim filtro_cargo_cliente As String
        ' 1 keeps lines not charged to the client (cargo_cliente 0), and 2 keeps lines charged to
        ' the client (cargo_cliente 1).
        If fijar_cargo_cliente = 0 Then
            filtro_cargo_cliente = ""
        ElseIf fijar_cargo_cliente = 1 Then
            filtro_cargo_cliente = " AND l.cargo_cliente = 0 "
        ElseIf fijar_cargo_cliente = 2 Then
            filtro_cargo_cliente = " AND l.cargo_cliente = 1 "
        End If
        Dim filtro_abierto_cerrado As String
        ' 1 keeps closed lines and 2 keeps open lines.
        If fijar_abierto_cerrado = 0 Then
            filtro_abierto_cerrado = ""
        ElseIf fijar_abierto_cerrado = 1 Then
            filtro_abierto_cerrado = " AND l.cerrado = 1 "
        ElseIf fijar_abierto_cerrado = 2 Then
            filtro_abierto_cerrado = " AND l.cerrado = 0 "
        End If

        ' The invoice state wins over the invoice number: fijar_factura is consulted only when
        ' fijar_facturado_nofact is 0. With 1 only invoiced headers are kept, and with 2 only
        ' uninvoiced ones.
        If fijar_facturado_nofact = 0 Then
            If fijar_factura = 0 Then
                filtro_factura = ""
            ElseIf fijar_factura = 1 Then
                filtro_factura = " AND a.factura = '" & Escapar(factura) & "'"
            End If
        ElseIf fijar_facturado_nofact = 1 Then
            filtro_factura = " AND a.factura IS NOT NULL"
        ElseIf fijar_facturado_nofact = 2 Then
            filtro_factura = " AND a.factura IS NULL"
        End If


        Dim filtro_agrupar As String
        ' agrupaciones must be 0 to 6. 0 gives one row per line; the other values sum the lines
        ' per grouping, supplier, order, invoice, delivery note or article. The non-summed columns
        ' then show a value taken from one line of each group.
        If agrupaciones = 0 Then
            filtro_agrupar = " z.id_articulo_albaran"
        ElseIf agrupaciones = 1 Then
            filtro_agrupar = " z.id_posicion"
        ElseIf agrupaciones = 2 Then
            filtro_agrupar = " z.id_subcontratista"
        ElseIf agrupaciones = 3 Then
            filtro_agrupar = " z.pedido"
        ElseIf agrupaciones = 4 Then
            filtro_agrupar = " z.factura"
        ElseIf agrupaciones = 5 Then
            filtro_agrupar = " z.id_albaran"
        ElseIf agrupaciones = 6 Then
            filtro_agrupar = " z.articulo"
        End If

        ' Inner query: cantidad is l.cantidad, or alto*largo*ancho when that is 0 (2×3×1.5 gives
        ' 9). cantidad_ad is 0 when the alias has no precio_adicional; otherwise it is the
        ' inclusive day count from f_inicio to f_fin, or to now when open, times cantidad. Days 1
        ' to 10 with cantidad 9 give 90. Increments are pre-summed per line, with MAX(valor) shown
        ' as their price. Outer query: sums per group, e.g. two lines of 9 and 5 at precio 2 give
        ' total 28. The provider join takes the text after the last underscore of
        ' id_subcontratista.
        Dim consulta As String = "SELECT 
z.id_articulo_albaran,
z.id_not,
z.not_nueva,
z.id_albaran,
z.albaran,
z.id_articulo,
z.articulo,
z.id_subcontratista, 
z.RazonSocial,
z.id_posicion,
z.pedido,
z.factura,
z.posicion,
z.fecha,
z.f_inicio,
z.f_fin,
z.h_inicio,
z.h_fin,
z.cargo_cliente,
z.observaciones,
z.cota,
z.alto,
z.largo,
z.ancho,
z.cerrado,
ROUND(sum(z.cantidad), 2) as cantidad,
z.precio,
ROUND(sum(z.cantidad_ad), 2) as cantidad_ad,
z.precio_ad,
ROUND(sum(z.cantidad_incr), 2) as cantidad_incr, 
z.precio_incr, 
ROUND(sum(z.cantidad*z.precio), 2) as total,
ROUND(sum(z.cantidad_ad*z.precio_ad), 2) as total_ad,
ROUND(sum(z.total_incr), 2) as total_incr 
FROM 
(SELECT
l.id_articulo_albaran,
l.id_not,
n.not_nueva,
l.id_albaran,
a.albaran,
l.id_articulo,
aa.alias_articulo as articulo,
a.id_subcontratista, 
p.RazonSocial,
a.id_posicion,
a.id_pedido as pedido,
a.factura,
po.nombre as posicion,
a.fecha,
l.f_inicio,
IF(ISNULL(l.f_fin), Now(), l.f_fin) as f_fin,
l.h_inicio,
l.h_fin,
IF(l.cargo_cliente=0, 'NO', 'SI') as cargo_cliente,
l.observaciones,
l.cota,
l.alto,
l.largo,
l.ancho,
IF(l.cerrado=0, 'NO', 'SI') as cerrado,
ROUND(If(l.cantidad=0, l.alto*l.largo*l.ancho, l.cantidad), 2) as cantidad,
aa.precio,
ROUND(If(ISNULL(aa.precio_adicional), 0, DATEDIFF(ADDDATE(IF(ISNULL(l.f_fin), Now(), l.f_fin), 1), l.f_inicio)*If(l.cantidad=0, l.alto*l.largo*l.ancho, l.cantidad)), 2) as cantidad_ad,
aa.precio_adicional as precio_ad,
ROUND(i.cantidad, 2) as cantidad_incr, 
i.precio_incr, 
i.total_incr 
FROM gstpr_prod_subc_mant AS l 
LEFT JOIN gstpr_prod_subc_albaranes as a on a.id_albaran= l.id_albaran AND a.fecha_eliminar IS NULL 
LEFT JOIN (SELECT ia.id_articulo, SUM(ia.cantidad) as cantidad, MAX(ic.valor) as precio_incr, SUM(ia.cantidad*ic.valor) as total_incr FROM gstpr_prod_subc_incr_aplicados as ia 
LEFT JOIN gstpr_prod_subc_incrementos as ic on ic.id_incr= ia.id_incremento WHERE ia.fecha_eliminar IS NULL GROUP BY ia.id_articulo) as i on i.id_articulo= l.id_articulo_albaran
LEFT JOIN gstpr_prod_subc_alias_art as aa on aa.id_articulo= l.id_articulo
LEFT JOIN gstpr_prod_not as n on n.id_not= l.id_not
LEFT JOIN murano.murano_Proveedores as p on p.CodigoProveedor = SUBSTRING_INDEX (a.id_subcontratista, '_', -1) AND p.CodigoEmpresa=1001
LEFT JOIN murano.murano_agrupaciones as po on po.id_agrupacion= a.id_posicion
WHERE a.id_asunto = " & asunto & " AND l.fecha_eliminar IS NULL " & filtro_posicion & filtro_subcontratista & filtro_pedido & filtro_albaran & filtro_not & filtro_articulo & filtro_periodo & filtro_cargo_cliente & filtro_abierto_cerrado & filtro_factura & ") AS z GROUP BY " & filtro_agrupar

        Dim da As MySqlDataAdapter = New MySqlDataAdapter(consulta, c.conexion)
        ' Shares VerlineaAlbaran with GetVerLineaAlbaran; the previous contents are discarded
        ' before the fill.
        VerlineaAlbaran.Clear()
        da.Fill(VerlineaAlbaran)
        c.cerrarConexion()

        Return VerlineaAlbaran
    End Function

End Class
