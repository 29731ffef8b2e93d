' Loads three levels of isometric breakdown data into grids reached through Isometrico: all
' isometrics for the stored asunto, the revisions of one isometric, and the unions of one
' revision. The constructor stores asunto, user id and client id, and each fill method builds a
' fresh Consultas_G_Isometricos from those three values. Each method stores the returned DataTable
' in its own field, binds it through a new BindingSource, and only then hides id columns, sets
' widths and locks columns read-only. Column setup must follow binding, because the columns it
' names only exist once the grid has generated them from the table.
Imports MySqlConnector.MySqlException
Imports Renci.SshNet
Public Class Panel_Nuevo_Isometrico
    Public _auth_id As String
    Public _permisos As ArrayList

    ''' <summary>
    ''' Filled from the String constructor argument by implicit conversion, so the text must be
    ''' numeric, for example "42" becomes 42.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer


    ''' <summary>
    ''' Each table below holds the latest result of its fill method and is replaced, not merged, on
    ''' every call.
    ''' </summary>
    Private todosIsometricos As New DataTable
    Private DesgloseIsometricos As New DataTable
    Private DesgloseIsometricosRev As New DataTable
    Private DesgloseIsometricosRevFiltros As New DataTable

    ''' <summary>
    ''' All three arguments arrive as strings and are converted to the Integer fields on assignment.
    ''' Non-numeric text makes construction throw before any query runs.
    ''' </summary>
    Public Sub New(ByVal asunto As String, ByVal _auth_id As String, ByVal id_cliente As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub



    ''' <summary>
    ''' Top-level fill for the first grid, one row per isometric of the current asunto.
    ''' </summary>
    Public Sub rellenar_isometricos()
        ' A new query object per call picks up the current asunto, user id and client id. Changing
        ' those fields before a later call changes what the next fill loads.
        Dim c As New Consultas_G_Isometricos(asunto, _auth_id, id_cliente)

        DesgloseIsometricos = c.GetDesgloseIsometricos(asunto)
        ' A fresh BindingSource drops the previous binding, so the grid shows only this call's
        ' table.
        Dim bs As New BindingSource
        bs.DataSource = DesgloseIsometricos
        Isometrico.DataGridView18.DataSource = bs

        ' The column indexer looks columns up by name. Any name missing from the returned table
        ' gives Nothing, and setting a property on it throws, so the query's column names must
        ' match these strings exactly.
        Isometrico.DataGridView18.Columns("id_isometrico").Visible = False


        Isometrico.DataGridView18.Columns("ISOMETRICOS").Visible = True
        Isometrico.DataGridView18.Columns("revision").Visible = True
        Isometrico.DataGridView18.Columns("UNIONES").Visible = True
        Isometrico.DataGridView18.Columns("ANULADAS").Visible = True
        Isometrico.DataGridView18.Columns("FABRICADAS").Visible = True
        Isometrico.DataGridView18.Columns("SOLDADAS").Visible = True
        Isometrico.DataGridView18.Columns("END_LIBERADAS").Visible = True
        Isometrico.DataGridView18.Columns("SOPORTE_FABR").Visible = True

        ' Hidden id columns also get a width, so the same width is kept if they are made visible
        ' later.
        Isometrico.DataGridView18.Columns("id_isometrico").Width = 100
        Isometrico.DataGridView18.Columns("ISOMETRICOS").Width = 100
        Isometrico.DataGridView18.Columns("revision").Width = 100
        Isometrico.DataGridView18.Columns("UNIONES").Width = 100
        Isometrico.DataGridView18.Columns("ANULADAS").Width = 100
        Isometrico.DataGridView18.Columns("FABRICADAS").Width = 100
        Isometrico.DataGridView18.Columns("SOLDADAS").Width = 100
        Isometrico.DataGridView18.Columns("END_LIBERADAS").Width = 100
        Isometrico.DataGridView18.Columns("SOPORTE_FABR").Width = 100

        Isometrico.DataGridView18.Columns("id_isometrico").Visible = False

        ' Only the shown data columns are locked. The hidden id column keeps its default
        ' editability.
        Isometrico.DataGridView18.Columns("ISOMETRICOS").ReadOnly = True
        Isometrico.DataGridView18.Columns("revision").ReadOnly = True
        Isometrico.DataGridView18.Columns("UNIONES").ReadOnly = True
        Isometrico.DataGridView18.Columns("ANULADAS").ReadOnly = True
        Isometrico.DataGridView18.Columns("FABRICADAS").ReadOnly = True
        Isometrico.DataGridView18.Columns("SOLDADAS").ReadOnly = True
        Isometrico.DataGridView18.Columns("END_LIBERADAS").ReadOnly = True
        Isometrico.DataGridView18.Columns("SOPORTE_FABR").ReadOnly = True

        ' Removes the blank new-row line, so the grid holds only rows that came from the query.
        Isometrico.DataGridView18.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Second level: the revisions of one isometric. id_isometrico goes to the query as given, and
    ''' nothing here checks that it matches a row of the first grid.
    ''' </summary>
    Public Sub rellenar_isometricosRev(ByVal id_isometrico As Integer)
        Dim c As New Consultas_G_Isometricos(asunto, _auth_id, id_cliente)

        DesgloseIsometricosRev = c.GetDesgloseIsometricosRev(id_isometrico)
        Dim bs As New BindingSource
        bs.DataSource = DesgloseIsometricosRev
        ' The grid is made visible on each call, and nothing in these methods hides it again.
        Isometrico.DataGridView19.Visible = True
        Isometrico.DataGridView19.DataSource = bs

        ' Both keys are hidden but stay in the bound table, so code reading the selected row can
        ' still get id_isometrico and id_revision to pass to rellenar_isometricosRevFiltros.
        Isometrico.DataGridView19.Columns("id_isometrico").Visible = False
        Isometrico.DataGridView19.Columns("id_revision").Visible = False

        Isometrico.DataGridView19.Columns("ISOMETRICOS").Visible = True
        Isometrico.DataGridView19.Columns("revision").Visible = True
        Isometrico.DataGridView19.Columns("UNIONES").Visible = True
        Isometrico.DataGridView19.Columns("ANULADAS").Visible = True
        Isometrico.DataGridView19.Columns("FABRICADAS").Visible = True
        Isometrico.DataGridView19.Columns("SOLDADAS").Visible = True
        Isometrico.DataGridView19.Columns("END_LIBERADAS").Visible = True
        Isometrico.DataGridView19.Columns("SOPORTE_FABR").Visible = True

        Isometrico.DataGridView19.Columns("id_isometrico").Width = 100
        Isometrico.DataGridView19.Columns("id_revision").Width = 100
        Isometrico.DataGridView19.Columns("ISOMETRICOS").Width = 100
        Isometrico.DataGridView19.Columns("revision").Width = 100
        Isometrico.DataGridView19.Columns("UNIONES").Width = 100
        Isometrico.DataGridView19.Columns("ANULADAS").Width = 100
        Isometrico.DataGridView19.Columns("FABRICADAS").Width = 100
        Isometrico.DataGridView19.Columns("SOLDADAS").Width = 100
        Isometrico.DataGridView19.Columns("END_LIBERADAS").Width = 100
        Isometrico.DataGridView19.Columns("SOPORTE_FABR").Width = 100

        Isometrico.DataGridView19.Columns("id_isometrico").Visible = False
        Isometrico.DataGridView19.Columns("id_revision").Visible = False

        Isometrico.DataGridView19.Columns("ISOMETRICOS").ReadOnly = True
        Isometrico.DataGridView19.Columns("revision").ReadOnly = True
        Isometrico.DataGridView19.Columns("UNIONES").ReadOnly = True
        Isometrico.DataGridView19.Columns("ANULADAS").ReadOnly = True
        Isometrico.DataGridView19.Columns("FABRICADAS").ReadOnly = True
        Isometrico.DataGridView19.Columns("SOLDADAS").ReadOnly = True
        Isometrico.DataGridView19.Columns("END_LIBERADAS").ReadOnly = True
        Isometrico.DataGridView19.Columns("SOPORTE_FABR").ReadOnly = True

        Isometrico.DataGridView19.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Third level: the unions of one revision, selected by both the isometric id and the revision
    ''' id.
    ''' </summary>
    Public Sub rellenar_isometricosRevFiltros(ByVal id_isometrico As Integer, ByVal id_revision As Integer)
        Dim c As New Consultas_G_Isometricos(asunto, _auth_id, id_cliente)

        DesgloseIsometricosRevFiltros = c.GetDesgloseIsometricosRevFiltros(id_isometrico, id_revision)
        Dim bs As New BindingSource
        bs.DataSource = DesgloseIsometricosRevFiltros
        Isometrico.DataGridView21.Visible = True
        ' Puts this grid above overlapping controls in the same container, so it is drawn on top
        ' when shown.
        Isometrico.DataGridView21.BringToFront()
        Isometrico.DataGridView21.DataSource = bs

        ' Here id_union is a third hidden key besides the two ids used at the revision level.
        Isometrico.DataGridView21.Columns("id_union").Visible = False
        Isometrico.DataGridView21.Columns("id_isometrico").Visible = False
        Isometrico.DataGridView21.Columns("id_revision").Visible = False

        Isometrico.DataGridView21.Columns("ISOMETRICOS").Visible = True
        Isometrico.DataGridView21.Columns("revision").Visible = True
        ' This level shows cod_union and hides UNIONES, so each row is identified by its union
        ' code rather than a count.
        Isometrico.DataGridView21.Columns("cod_union").Visible = True
        Isometrico.DataGridView21.Columns("UNIONES").Visible = False
        Isometrico.DataGridView21.Columns("ANULADAS").Visible = True
        Isometrico.DataGridView21.Columns("FABRICADAS").Visible = True
        Isometrico.DataGridView21.Columns("SOLDADAS").Visible = True
        Isometrico.DataGridView21.Columns("END_LIBERADAS").Visible = True
        Isometrico.DataGridView21.Columns("SOPORTE_FABR").Visible = True

        Isometrico.DataGridView21.Columns("id_union").Width = 100
        Isometrico.DataGridView21.Columns("id_isometrico").Width = 100
        Isometrico.DataGridView21.Columns("id_revision").Width = 100

        Isometrico.DataGridView21.Columns("ISOMETRICOS").Width = 100
        Isometrico.DataGridView21.Columns("revision").Width = 100
        ' UNIONES is hidden above, but it still gets a width and a read-only flag, so the table
        ' must still contain a column with that name.
        Isometrico.DataGridView21.Columns("UNIONES").Width = 100
        Isometrico.DataGridView21.Columns("cod_union").Width = 100
        Isometrico.DataGridView21.Columns("ANULADAS").Width = 100
        Isometrico.DataGridView21.Columns("FABRICADAS").Width = 100
        Isometrico.DataGridView21.Columns("SOLDADAS").Width = 100
        Isometrico.DataGridView21.Columns("END_LIBERADAS").Width = 100
        Isometrico.DataGridView21.Columns("SOPORTE_FABR").Width = 100

        Isometrico.DataGridView21.Columns("id_union").Visible = False
        Isometrico.DataGridView21.Columns("id_isometrico").Visible = False
        Isometrico.DataGridView21.Columns("id_revision").Visible = False

        Isometrico.DataGridView21.Columns("ISOMETRICOS").ReadOnly = True
        Isometrico.DataGridView21.Columns("revision").ReadOnly = True
        Isometrico.DataGridView21.Columns("UNIONES").ReadOnly = True
        Isometrico.DataGridView21.Columns("cod_union").ReadOnly = True
        Isometrico.DataGridView21.Columns("ANULADAS").ReadOnly = True
        Isometrico.DataGridView21.Columns("FABRICADAS").ReadOnly = True
        Isometrico.DataGridView21.Columns("SOLDADAS").ReadOnly = True
        Isometrico.DataGridView21.Columns("END_LIBERADAS").ReadOnly = True
        Isometrico.DataGridView21.Columns("SOPORTE_FABR").ReadOnly = True

        ' The user cannot add union rows here. The grid only displays the breakdown returned by
        ' the query.
        Isometrico.DataGridView21.AllowUserToAddRows = False
    End Sub



End Class
