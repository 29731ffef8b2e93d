' Loads isometric summaries from the MySQL database into DataTables at three levels of detail:
' every isometric of a subject, every revision of one isometric, and every union of one isometric
' revision. Each Get method opens its own Conexion, runs one parameterized query through a
' MySqlDataAdapter, clears the DataTable field it owns, fills it and closes the connection in a
' Finally block. Because the fields persist, every call returns the same DataTable instance with
' its old rows replaced, so any holder of an earlier result sees the new rows. The methods share
' no data with each other and can be called in any order.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class Consultas_G_Isometricos
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' The Get methods take the subject id as a parameter and never read this field, so setting it
    ''' alone changes no query.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer

    ''' <summary>
    ''' Owned by GetListaIsometricos, which clears and refills it on every call.
    ''' </summary>
    Private todosIsometricos As New DataTable

    ''' <summary>
    ''' Each Desglose table belongs to one Get method, which clears and refills it; the same object
    ''' is returned on every call.
    ''' </summary>
    Private DesgloseIsometricos As New DataTable
    Private DesgloseIsometricosRev As New DataTable
    Private DesgloseIsometricosRevFiltros As New DataTable


    ''' <summary>
    ''' The arguments are Strings but asunto and id_cliente are Integer fields, so Visual Basic
    ''' converts them on assignment and a non-numeric value throws InvalidCastException here.
    ''' </summary>
    Sub New(asunto As String, _auth_id As String, id_cliente As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub

    ''' <summary>
    ''' Returns the id and code of each isometric of the given subject, sorted by code; an unknown
    ''' subject yields an empty table, not Nothing.
    ''' </summary>
    Public Function GetListaIsometricos(asunto As Integer) As DataTable

        Dim cn As Conexion = New Conexion()
        If cn.isOpen() = False Then
            cn.abrirConexion()
        End If

        Dim consulta = "SELECT id_isometrico, cod_isometrico FROM gstpr_iso_isometricos WHERE 
                        id_asunto= @asunto ORDER BY cod_isometrico"

        Try
            Dim dt As New MySqlConnector.MySqlDataAdapter(consulta, cn.conexion)
            dt.SelectCommand.Parameters.AddWithValue("@asunto", asunto)

            ' Clearing first keeps rows from an earlier subject out of the result, since Fill adds
            ' to the rows already present.
            todosIsometricos.Clear()

            dt.Fill(todosIsometricos)

        Finally
            ' The Finally closes the connection even when the query throws; the exception still
            ' reaches the caller and the shared table may be left cleared.
            cn.cerrarConexion()
        End Try

        Return todosIsometricos

    End Function

    ''' <summary>
    ''' One row per isometric of the subject, with its latest revision (the one with the greatest
    ''' fecha_revision) and counts of unions, cancelled, assembled and welded unions, unions whose
    ''' required tests are all released, and supports.
    ''' </summary>
    Public Function GetDesgloseIsometricos(asunto As Integer) As DataTable

        Dim cn As Conexion = New Conexion()
        If cn.isOpen() = False Then
            cn.abrirConexion()
        End If


        ' The END_LIBERADAS subquery first groups test lines by union and marks a union 1 when its
        ' count of required tests equals its count of released results, then counts marked unions
        ' per isometric; for example, 3 required and 3 released gives 1, while 3 required and 2
        ' released gives 0. A total of 0 is shown as NULL. SOPORTE_FABR counts non-deleted
        ' supports once per id_codigo_union. Unions with fecha_eliminar set are dropped in the
        ' join, so they appear in no count.
        Dim consulta = "SELECT 
i.id_isometrico, 
i.cod_isometrico as ISOMETRICOS, 
r.revision, 
COUNT(DISTINCT u.id_union) AS UNIONES, 
COUNT(IF(u.fecha_anula IS NULL, NULL, u.id_union)) as ANULADAS, 
COUNT(IF(p.fecha_armado IS NULL, NULL, p.id_union)) as FABRICADAS, 
COUNT(IF(p.fecha_soldado IS NULL, NULL, p.id_union)) as SOLDADAS,
if(z.END_LIBERADAS>0, z.END_LIBERADAS,NULL) as END_LIBERADAS,
x.SOPORTE_FABR
FROM gstpr_iso_isometricos  as i
LEFT JOIN gstpr_iso_revision as r on r.id_isometrico=i.id_isometrico 
and r.fecha_revision=(select max(r1.fecha_revision) from gstpr_iso_revision as r1 WHERE r1.id_isometrico=i.id_isometrico)
LEFT JOIN gstpr_iso_union as u on u.id_isometrico=i.id_isometrico and u.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN (SELECT
y.id_isometrico,
COUNT(if(y.end_liberados=1, y.id_union, NULL)) as END_LIBERADAS
FROM
(SELECT
dr.id_union,
dr.id_isometrico,
COUNT(IF(dr.requerida, dr.id_tipo_ensayo, NULL)) as requeridos,
COUNT(IF(dr.realizado=1, dr.id_tipo_ensayo, NULL)) as realizados,
COUNT(IF(re.liberado=1, re.id_linea_remesa, NULL)) as liberados,
IF(COUNT(IF(dr.requerida, dr.id_tipo_ensayo, NULL))=COUNT(IF(re.liberado=1, re.id_linea_remesa, NULL)),1,0) as end_liberados
FROM gstpr_calidad_datos_remesa as dr
LEFT JOIN gstpr_calidad_resultados_ensayos as re on re.id_linea_remesa=dr.id_ensayo_union
WHERE dr.fecha_eliminacion Is NULL GROUP BY dr.id_union) as y 
GROUP BY y.id_isometrico) as z on z.id_isometrico=i.id_isometrico 
LEFT JOIN (SELECT
w.id_isometrico,
COUNT(w.id_codigo_union) as SOPORTE_FABR
FROM
(SELECT
sp.id_codigo_union,
sp.id_isometrico
FROM gstpr_iso_sop_soportes_proyecto as sp
WHERE sp.fecha_elimina IS NULL GROUP BY sp.id_codigo_union) as w
GROUP BY w.id_isometrico) as x on x.id_isometrico=i.id_isometrico
WHERE i.id_asunto= @asunto  
GROUP BY i.id_isometrico ORDER BY cod_isometrico"

        Try
            Dim dt As New MySqlConnector.MySqlDataAdapter(consulta, cn.conexion)
            dt.SelectCommand.Parameters.AddWithValue("@asunto", asunto)

            DesgloseIsometricos.Clear()
            dt.Fill(DesgloseIsometricos)

        Finally
            cn.cerrarConexion()
        End Try

        Return DesgloseIsometricos

    End Function

    ''' <summary>
    ''' One row per revision of the given isometric, grouped by r.revision; an isometric with no
    ''' revisions still gives one row with NULL revision columns.
    ''' </summary>
    Public Function GetDesgloseIsometricosRev(id_isometrico As Integer) As DataTable

        Dim cn As Conexion = New Conexion()
        If cn.isOpen() = False Then
            cn.abrirConexion()
        End If


        ' UNIONES and ANULADAS for a revision only count unions whose id_revision_creacion is at
        ' least that row's revision; for example, one union each with 0, 1 and 2 gives 3 on
        ' revision 0 and 2 on revision 1. FABRICADAS, SOLDADAS, END_LIBERADAS and SOPORTE_FABR
        ' have no revision condition, so they repeat the same isometric-wide figures on every row.
        Dim consulta = "SELECT 
i.id_isometrico,
r.id_revision,
i.cod_isometrico as ISOMETRICOS, 
r.revision, 
COUNT(IF(u.id_revision_creacion>=r.revision, u.id_union, NULL)) AS UNIONES, 
COUNT(IF(u.id_revision_creacion>=r.revision and u.fecha_anula IS NOT NULL, u.id_union, NULL)) as ANULADAS, 
COUNT(IF(p.fecha_armado IS NULL, NULL, p.id_union)) as FABRICADAS, 
COUNT(IF(p.fecha_soldado IS NULL, NULL, p.id_union)) as SOLDADAS,
if(z.END_LIBERADAS>0, z.END_LIBERADAS,NULL) as END_LIBERADAS,
x.SOPORTE_FABR
FROM gstpr_iso_isometricos  as i
LEFT JOIN gstpr_iso_revision as r on r.id_isometrico=i.id_isometrico 
LEFT JOIN gstpr_iso_union as u on u.id_isometrico=i.id_isometrico and u.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN (SELECT
y.id_isometrico,
COUNT(if(y.end_liberados=1, y.id_union, NULL)) as END_LIBERADAS
FROM
(SELECT
dr.id_union,
dr.id_isometrico,
COUNT(IF(dr.requerida, dr.id_tipo_ensayo, NULL)) as requeridos,
COUNT(IF(dr.realizado=1, dr.id_tipo_ensayo, NULL)) as realizados,
COUNT(IF(re.liberado=1, re.id_linea_remesa, NULL)) as liberados,
IF(COUNT(IF(dr.requerida, dr.id_tipo_ensayo, NULL))=COUNT(IF(re.liberado=1, re.id_linea_remesa, NULL)),1,0) as end_liberados
FROM gstpr_calidad_datos_remesa as dr
LEFT JOIN gstpr_calidad_resultados_ensayos as re on re.id_linea_remesa=dr.id_ensayo_union
WHERE dr.fecha_eliminacion IS NULL GROUP BY dr.id_union) as y
GROUP BY y.id_isometrico) as z on z.id_isometrico=i.id_isometrico
LEFT JOIN (SELECT
w.id_isometrico,
COUNT(w.id_codigo_union) as SOPORTE_FABR
FROM
(SELECT
sp.id_codigo_union,
sp.id_isometrico
FROM gstpr_iso_sop_soportes_proyecto as sp
WHERE sp.fecha_elimina IS NULL GROUP BY sp.id_codigo_union) as w
GROUP BY w.id_isometrico) as x on x.id_isometrico=i.id_isometrico
WHERE i.id_isometrico= @id_isometrico   
GROUP BY r.revision ORDER BY cod_isometrico"

        Try
            Dim dt As New MySqlConnector.MySqlDataAdapter(consulta, cn.conexion)
            dt.SelectCommand.Parameters.AddWithValue("@id_isometrico", id_isometrico)

            DesgloseIsometricosRev.Clear()
            dt.Fill(DesgloseIsometricosRev)

        Finally
            cn.cerrarConexion()
        End Try

        Return DesgloseIsometricosRev

    End Function

    ''' <summary>
    ''' One row per union of the isometric within one revision; the revision argument is compared
    ''' with r.id_revision, not with the revision number, so it takes the id_revision value that
    ''' GetDesgloseIsometricosRev returns.
    ''' </summary>
    Public Function GetDesgloseIsometricosRevFiltros(isometrico As Integer, revision As Integer) As DataTable

        Dim cn As Conexion = New Conexion()
        If cn.isOpen() = False Then
            cn.abrirConexion()
        End If


        ' Here the END_LIBERADAS subquery groups by union, so each row shows 1 when that union's
        ' required and released counts match and NULL otherwise, and SOPORTE_FABR holds the name
        ' of the support whose id_codigo_union equals the union id instead of a count. Because the
        ' WHERE tests r.id_revision, an isometric without revisions returns no rows, and since
        ' every row shares one cod_isometrico the ORDER BY leaves union order to the database.
        Dim consulta = "SELECT 
u.id_union,
i.id_isometrico,
r.id_revision,
i.cod_isometrico as ISOMETRICOS, 
r.revision, 
u.cod_union,
COUNT(IF(u.id_revision_creacion>=r.revision, u.id_union, NULL)) AS UNIONES, 
COUNT(IF(u.id_revision_creacion>=r.revision and u.fecha_anula IS NOT NULL, u.id_union, NULL)) as ANULADAS, 
COUNT(IF(p.fecha_armado IS NULL, NULL, p.id_union)) as FABRICADAS, 
COUNT(IF(p.fecha_soldado IS NULL, NULL, p.id_union)) as SOLDADAS,
if(z.END_LIBERADAS>0, z.END_LIBERADAS,NULL) as END_LIBERADAS,
IF(x.id_codigo_union = u.id_union, x.SOPORTE_FABR, NULL) as SOPORTE_FABR
FROM gstpr_iso_isometricos  as i
LEFT JOIN gstpr_iso_revision as r on r.id_isometrico=i.id_isometrico 
LEFT JOIN gstpr_iso_union as u on u.id_isometrico=i.id_isometrico and u.fecha_eliminar IS NULL
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN (SELECT
y.id_union,
COUNT(if(y.end_liberados=1, y.id_union, NULL)) as END_LIBERADAS
FROM
(SELECT
dr.id_union,
dr.id_isometrico,
COUNT(IF(dr.requerida, dr.id_tipo_ensayo, NULL)) as requeridos,
COUNT(IF(dr.realizado=1, dr.id_tipo_ensayo, NULL)) as realizados,
COUNT(IF(re.liberado=1, re.id_linea_remesa, NULL)) as liberados,
IF(COUNT(IF(dr.requerida, dr.id_tipo_ensayo, NULL))=COUNT(IF(re.liberado=1, re.id_linea_remesa, NULL)),1,0) as end_liberados
FROM gstpr_calidad_datos_remesa as dr
LEFT JOIN gstpr_calidad_resultados_ensayos as re on re.id_linea_remesa=dr.id_ensayo_union
WHERE dr.fecha_eliminacion IS NULL GROUP BY dr.id_union) as y
GROUP BY y.id_union) as z on z.id_union=u.id_union
LEFT JOIN (SELECT
sp.id_codigo_union,
sp.nombre AS SOPORTE_FABR,
sp.id_isometrico
FROM gstpr_iso_sop_soportes_proyecto as sp
WHERE sp.fecha_elimina IS NULL GROUP BY sp.id_codigo_union) as x on x.id_codigo_union=u.id_union
WHERE i.id_isometrico= @isometrico AND r.id_revision = @revision GROUP BY u.id_union ORDER BY cod_isometrico"

        Try
            Dim dt As New MySqlConnector.MySqlDataAdapter(consulta, cn.conexion)
            dt.SelectCommand.Parameters.AddWithValue("@isometrico", isometrico)
            dt.SelectCommand.Parameters.AddWithValue("@revision", revision)

            DesgloseIsometricosRevFiltros.Clear()
            dt.Fill(DesgloseIsometricosRevFiltros)

        Finally
            cn.cerrarConexion()
        End Try

        Return DesgloseIsometricosRevFiltros

    End Function


    ''' <summary>
    ''' Returns a new table with the source's columns and copies of the rows that match a
    ''' DataTable.Select filter expression, leaving the source table untouched.
    ''' </summary>
    Private Function seleccionarDentroTabla(ByVal selectFilter As String, ByVal sourceDataTable As DataTable) As DataTable
        'Nos creamos un nuevo DataTabel des de cero de la siguiente manera.
        'No contiene filas pero si columnas (esquema del anterior DataTable).
        Dim destinationDataTable As DataTable = sourceDataTable.Clone()
        'Creamos un nuevo objeto DataRow. Se utiliza para recorrerlo en el for each
        Dim dr As DataRow
        ' ImportRow copies each row's values and state into the new table, so edits to the result
        ' do not reach the source; an invalid filter makes Select throw before any row is copied.
        Dim selectedRows() As DataRow

        'Escogemos las filas que cumplan el filtro y los guardams en el anterior objeto selectedRows
        selectedRows = sourceDataTable.Select(selectFilter)
        'recorremos las filas selecionadas en los filtros.
        For Each dr In selectedRows
            'A nuestro nuevo DataTable desde cero, le insertamos las filas selecionadas "importadas"
            'del anterior DataTable. La propiedad ImportRow importa la fila, esquema y datos.
            destinationDataTable.ImportRow(dr)
        Next
        'Retornamos el destinationDataTable(nuevo DataTable desde cero)
        'con las filas seleccionadas.
        Return destinationDataTable
    End Function


End Class
