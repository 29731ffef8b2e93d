' Builds the project-status grid for the current _asunto, prepares material-list and
' fabrication-order rows in tabla03 and then calls an Exportar object to print them, and loads
' element details and still-available cut pieces for a selected material. Each query step opens
' the shared cnx wrapper if it is closed and closes it afterwards. Some steps read rows through
' the shared lect field. Button48 chooses between the two print paths, and the fabrication-order
' path also sets the localizacion, isometrico and oficio fields before printing. ComboBox44
' refreshes its view by calling RadioButton45_CheckedChanged directly.
Imports MySqlConnector
Imports System.Globalization
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DataGridView11 with one summary row per isometric, using a two-level query. The inner
    ''' query gives one row per union, and each category column holds either the union id or NULL.
    ''' The outer query counts the non-null values per isometric, because COUNT skips NULLs.
    ''' </summary>
    Private Sub dibujar_estado_proyecto()
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' Armados also counts welded unions that have no assembly date. With fecha_soldado set,
        ' the first IF compares id > 0 and returns the id. When both dates are null it compares 0
        ' > 0, falls to the second branch and returns NULL. The material state of each piece is
        ' the highest id_estado in its history. The three material columns are mutually exclusive
        ' and are counted only for unwelded unions: both 4 is complete, any 1 is pending, and any
        ' other mix of 2–4 is expected delivery. Unions with no assignment row fall into
        ' sin_asignar.
        Dim str As String = "SELECT
z.id_isometrico,
z.cod_isometrico,
COUNT(z.id_union) as total_uniones,
COUNT(z.armados) as armadas,
COUNT(z.soldados) as soldadas,
COUNT(z.id_union) - COUNT(z.armados) as pte_fabricar,
COUNT(z.id_union) - COUNT(z.soldados) as pte_soldar,
COUNT(if(z.soldados is null, z.mat_completos, null)) as mat_completos,
COUNT(if(z.soldados is null, z.prev_entrega, null)) as prev_entrega,
COUNT(if(z.soldados is null, z.pte_materiales, null)) as pte_materiales,
COUNT(z.id_union) - COUNT(z.soldados) - COUNT(if(z.soldados is null, z.mat_completos, null)) - COUNT(if(z.soldados is null, z.prev_entrega, null)) - COUNT(if(z.soldados is null, z.pte_materiales, null)) as sin_asignar
FROM
(SELECT
u.id_union,
i.id_isometrico,
i.cod_isometrico,
le1.id_estado as estado_mat1,
le2.id_estado as estado_mat2,
IF(IF(p.fecha_soldado IS NOT NULL,p.id_union, 0) > IF(p.fecha_armado is not null, p.id_union, 0), IF(p.fecha_soldado is not null, p.id_union, null), IF(p.fecha_armado is not null, p.id_union,null)) as armados,
IF(p.fecha_soldado is not null, p.id_union,null) as soldados,
if(le1.id_estado= 4 and le2.id_estado = 4, la.id_union, null) as mat_completos,
if((le1.id_estado = 2 and le2.id_estado = 2) or (le1.id_estado = 3 and le2.id_estado = 3) or (le1.id_estado = 2 and le2.id_estado = 3) or (le1.id_estado = 3 and le2.id_estado = 2) or (le1.id_estado = 2 and le2.id_estado = 4) or (le1.id_estado = 4 and le2.id_estado = 2) or (le1.id_estado = 3 and le2.id_estado = 4) or (le1.id_estado = 4 and le2.id_estado = 3), la.id_union, null) as prev_entrega,
if(le1.id_estado= 1 or le2.id_estado = 1, la.id_union, null) as pte_materiales
FROM
gstpr_iso_union as u
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN gstpr_prod_list_asignacionmateriales AS la ON la.id_union=u.id_union
LEFT JOIN gstpr_prod_list_despiece AS d1 ON d1.id_despiece=la.id_material1
LEFT JOIN gstpr_prod_list_despiece AS d2 ON d2.id_despiece=la.id_material2
LEFT JOIN gstpr_prod_list_estadoselementos as le1 on le1.id_elemento=d1.id_elementos_lista and le1.id_estado=(select max(le1.id_estado) from gstpr_prod_list_estadoselementos as le1 WHERE le1.id_elemento=d1.id_elementos_lista)
LEFT JOIN gstpr_prod_list_estadoselementos as le2 on le2.id_elemento=d2.id_elementos_lista and le2.id_estado=(select max(le2.id_estado) from gstpr_prod_list_estadoselementos as le2 WHERE le2.id_elemento=d2.id_elementos_lista)
WHERE i.id_asunto= " & _asunto & " AND u.fecha_eliminar IS NULL
GROUP BY u.id_union) as z
GROUP BY z.id_isometrico"

        ' Fill uses its own connection built from the connection string. Every Columns("...")
        ' lookup below depends on the SQL aliases, so renaming an alias makes that lookup return
        ' Nothing and the property set fail.
        Dim connectionString As String = cnx.conectionString
        Dim dataAdapter As New MySqlDataAdapter
        Dim sqlBindingSource As New BindingSource
        dataAdapter = New MySqlDataAdapter(str, connectionString)
        Dim commandBuilder As New MySqlCommandBuilder(dataAdapter)
        Dim tablaEjecucion As New DataTable
        tablaEjecucion.Reset()
        tablaEjecucion.Locale = CultureInfo.InvariantCulture
        dataAdapter.Fill(tablaEjecucion)
        sqlBindingSource.DataSource = tablaEjecucion
        DataGridView11.DataSource = sqlBindingSource
        'ocultar las columnas que no interesan
        DataGridView11.Columns("id_isometrico").Visible = False

        DataGridView11.Columns("cod_isometrico").ReadOnly = True
        DataGridView11.Columns("total_uniones").ReadOnly = True
        DataGridView11.Columns("armadas").ReadOnly = True
        DataGridView11.Columns("soldadas").ReadOnly = True
        DataGridView11.Columns("pte_fabricar").ReadOnly = True
        DataGridView11.Columns("pte_soldar").ReadOnly = True
        DataGridView11.Columns("mat_completos").ReadOnly = True
        DataGridView11.Columns("prev_entrega").ReadOnly = True
        DataGridView11.Columns("pte_materiales").ReadOnly = True
        DataGridView11.Columns("sin_asignar").ReadOnly = True

        DataGridView11.Columns("cod_isometrico").Width = 175
        DataGridView11.Columns("total_uniones").Width = 100
        DataGridView11.Columns("armadas").Width = 100
        DataGridView11.Columns("soldadas").Width = 100
        DataGridView11.Columns("pte_fabricar").Width = 100
        DataGridView11.Columns("pte_soldar").Width = 100
        DataGridView11.Columns("mat_completos").Width = 100
        DataGridView11.Columns("prev_entrega").Width = 100
        DataGridView11.Columns("pte_materiales").Width = 100
        DataGridView11.Columns("sin_asignar").Width = 100

        ' The summary is read-only, so the blank new-row placeholder is hidden.
        DataGridView11.AllowUserToAddRows = False

        cnx.cerrarConexion()

    End Sub

    ''' <summary>
    ''' When RadioButton44 is checked, this prints a fabrication order, which needs a trade chosen
    ''' (RadioButton49 or RadioButton50). Otherwise it builds and prints the material list from the
    ''' filters in Panel14, Panel15 and Panel17.
    ''' </summary>
    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        If RadioButton44.Checked = True Then
            If RadioButton49.Checked = False And RadioButton50.Checked = False Then
                MsgBox("seleccione Tubero o Soldador")
            Else
                imprimir_orden_de_fabricacion()
            End If

            ' Leaving here keeps the material-list path from running after the fabrication order.
            Exit Sub
        End If

        Dim s1 As String = ""
        ' Each filter panel needs one checked radio, because FirstOrDefault returns Nothing when
        ' none is checked. Choosing "Isométrico" limits the list to the isometric selected in
        ' ComboBox1.
        If CType(Panel14.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked), RadioButton).Text = "Isométrico" Then
            s1 = " AND lm.id_isometrico = @id_isometrico"
        End If

        Dim s2 As String = ""
        ' s2 is a HAVING clause on the max_estado alias, applied after grouping per list element.
        ' Case Else adds no clause, so elements in every state are listed.
        Select Case CType(Panel15.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked), RadioButton).Text
            Case "Solicitado"
                s2 = " HAVING max_estado IN (1) "
            Case "Previsión de Entrega"
                s2 = " HAVING max_estado IN (2, 3) "
            Case "Recepcionado"
                s2 = " HAVING max_estado IN (4) "
            Case Else
        End Select

        If CType(Panel17.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked), RadioButton).Text = "Con despiece" Then
        End If

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' The inner query groups the state history per list element. Each GROUP_CONCAT(DISTINCT
        ' ...) collects the date of the matching states and '' for the others, so the empty
        ' strings add nothing. Example: an element requested on date A and received on date B
        ' gives Solicitado = A, Completo = B and Prev_entrega = ''. The outer query links the
        ' element's cut pieces to any union that uses them as material1 or material2, and groups
        ' again per element.
        Dim str As String = "SELECT
z.id_isometrico,
z.cod_isometrico,
z.lista_materiales,
z.descripcion,
z.cantidad,
z.Solicitado,
z.Prev_entrega,
z.Completo,
u.cod_union,
u2.cod_union AS union2
FROM
(SELECT
i.id_isometrico,
i.cod_isometrico,
lm.lista_materiales,
le.id_elementos_lista,
lc.descripcion,
le.cantidad,
ll.id_estado,
(SELECT MAX(x.id_estado) as max_estado FROM gstpr_prod_list_estadoselementos as x WHERE x.id_elemento=le.id_elementos_lista) as max_estado,
GROUP_CONCAT(DISTINCT IF(ll.id_estado=1, IFNULL(ll.fecha,NULL), '')SEPARATOR '') AS Solicitado,
GROUP_CONCAT(DISTINCT IF(ll.id_estado=2 or ll.id_estado=3, IFNULL(ll.fecha,NULL), '')SEPARATOR '') AS Prev_entrega,
GROUP_CONCAT(DISTINCT IF(ll.id_estado=4, IFNULL(ll.fecha,NULL), '')SEPARATOR '') AS Completo
FROM gstpr_prod_list_estadoselementos as ll 
LEFT JOIN gstpr_prod_list_elementosdelalista as le on ll.id_elemento=le.id_elementos_lista
LEFT JOIN gstpr_prod_list_listademateriales as lm on lm.id_lista_mat=le.id_lista
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=lm.id_isometrico
LEFT JOIN gstpr_prod_list_material_cliente as lc on lc.id_material=le.id_material
WHERE lm.id_asunto= @id_asunto" & s1 & " GROUP BY le.id_elementos_lista " & s2 & ") as z
LEFT JOIN gstpr_prod_list_despiece as d on d.id_elementos_lista=z.id_elementos_lista
LEFT JOIN gstpr_prod_list_asignacionmateriales as lg on lg.id_material1=d.id_despiece
LEFT JOIN gstpr_prod_list_asignacionmateriales as lg2 on lg2.id_material2=d.id_despiece
LEFT JOIN gstpr_iso_union as u on u.id_union=lg.id_union
LEFT JOIN gstpr_iso_union as u2 on u2.id_union=lg2.id_union
GROUP BY z.id_elementos_lista"

        ' This adapter uses the connection opened above, and both parameters are bound by name.
        ' @id_isometrico is bound even when s1 does not reference it.
        Dim da1 As New MySqlDataAdapter(str, cnx.conexion)
        da1.SelectCommand.Parameters.AddWithValue("@id_asunto", ComboBox23.SelectedValue)
        da1.SelectCommand.Parameters.AddWithValue("@id_isometrico", ComboBox1.SelectedValue)
        ' tabla03 is shared with the fabrication-order path, so it is cleared before each fill to
        ' drop rows from the previous print.
        tabla03.Clear()
        da1.Fill(tabla03)
        cnx.cerrarConexion()

        ' Printing happens only after tabla03 is filled and the connection is closed.
        Dim exportacion As New Exportar(CStr(_asunto), CStr(_auth_id), CStr(id_cliente))
        exportacion.imprimir_lista_materiales()
    End Sub

    ''' <summary>
    ''' Checks that a location radio in GroupBox10 is chosen and resolves that location to a zone
    ''' id. It then collects the checked and enabled isometric checkboxes, loads the matching
    ''' assignment rows for that zone into tabla03, records the selections in fields and prints the
    ''' order.
    ''' </summary>
    Private Sub imprimir_orden_de_fabricacion()
        ' contador acts as a flag, set to 1 when any location radio is checked.
        Dim contador As Integer = 0
        For Each c As Control In GroupBox10.Controls
            If TypeOf c Is RadioButton Then
                If CType(c, RadioButton).Checked = True Then
                    contador = 1
                End If
            End If
        Next

        If contador = 0 Then
            MsgBox("Seleccine entre FW, WS, GW para indicar la localizacion de las costuras a fabricar")
            Exit Sub
        End If
        '////////////////////////////////////
        '//////la interfase debe de comprobar:
        '////////////////////////////////////
        '
        'localizacion :ws, fw
        'oficio :tubo, soldador
        'estado :sin armar, armadas, armadas + soldadas
        'isometricos: seleccionados-- desde la interface, tambien la localizacion.
        rbutonUbicacion = CType(GroupBox10.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked), RadioButton)

        ' If no union uses the chosen zone name, no row is read and id_localizacion stays 0.
        Dim id_localizacion As Integer

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' The zone name is escaped before being concatenated into the query. Every union in that
        ' zone returns the same id, so the loop keeps the value from the last row.
        Dim str As String = "SELECT u.id_zona_trabajo FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_zonas_trabajo as z ON z.id_zona_trabajo=u.id_zona_trabajo
WHERE z.zona_trabajo= '" & MySqlHelper.EscapeString(rbutonUbicacion.Text) & "'"
        lect = cnx.consulta(str)

        While lect.Read
            id_localizacion = lect("id_zona_trabajo")
        End While
        lect.Close()

        cnx.cerrarConexion()

        ' The location radios are cleared after reading, but rbutonUbicacion still holds the
        ' chosen button, so its Text is still available further down.
        For Each c As Control In GroupBox10.Controls
            If TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = False
            End If
        Next
        '
        'llenar datagrid "isometricosSeleccionados" para visualizar en la interface.
        '
        Dim isometricos As New ArrayList
        ' Builds the IN list from the numeric prefix of each checkbox name. Example: checked boxes
        ' "12_a" and "15_b" give ", 12, 15", and prefixing "-1" turns that into "-1, 12, 15".
        Dim id_unions As String = ""
        For Each ch As Control In Panel13.Controls
            If TypeOf ch Is CheckBox Then
                Dim ch1 As CheckBox = CType(ch, CheckBox)
                ' The part of the name before the first underscore must convert to Integer,
                ' otherwise this conversion throws.
                Dim cod_ch As Integer = ch1.Name.Split("_")(0) ' el codigo del isometrico

                If ch1.Checked = True And ch1.Enabled = True Then
                    isometricos.Add(cod_ch) ' agrega los codigos de isometricos especificos para extraer los datos para generar las uniones
                End If
            End If
        Next

        For Each dato In isometricos
            id_unions = id_unions & ", " & dato
        Next

        ' The leading -1 keeps the IN list valid when no checkbox is checked.
        id_unions = "-1" & id_unions

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' For each assignment row this gathers both assigned pieces with their description,
        ' length, material and schedule. It also gathers the union's spool, isometric, type,
        ' diameter, material, schedule and zone, filtered by the IN list and the resolved zone id.
        str = "SELECT
i.id_isometrico,
i.cod_isometrico,
s.id_spool,
s.spool,
u.cod_union,
u.pulgadas_equivalentes,
t.tipo_union,
z.zona_trabajo,
d.diametro_pulgadas,
sc.`schedule`,
m.material,
lc1.descripcion AS material1,
lc2.descripcion AS material2,
dp1.largo AS largo1,
dp2.largo AS largo2,
m1.material AS t_material1,
m2.material  as t_material2,
sc1.`schedule` as schedule1,
sc2.`schedule` as schedule2,
dp1.id_despiece AS cod_1,
dp2.id_despiece AS cod_2
FROM gstpr_prod_list_asignacionmateriales as la
LEFT JOIN gstpr_prod_list_despiece as dp1 on dp1.id_despiece=la.id_material1
LEFT JOIN gstpr_prod_list_despiece as dp2 on dp2.id_despiece=la.id_material2
LEFT JOIN gstpr_prod_list_elementosdelalista as le1 on le1.id_elementos_lista=dp1.id_elementos_lista
LEFT JOIN gstpr_prod_list_elementosdelalista as le2 on le2.id_elementos_lista=dp2.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as lc1 on lc1.id_material=le1.id_material
LEFT JOIN gstpr_prod_list_material_cliente as lc2 on lc2.id_material=le2.id_material
LEFT JOIN gstpr_iso_union as u on u.id_union=la.id_union
LEFT JOIN gstpr_iso_spool as s on s.id_spool=u.spool
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_iso_tipo_union as t on t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros as d on d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_material as m on m.id_material=u.id_material
LEFT JOIN gstpr_iso_material as m1 on m1.id_material=lc1.id_tipo_material
LEFT JOIN gstpr_iso_material as m2 on m2.id_material=lc2.id_tipo_material
LEFT JOIN gstpr_iso_schedule as sc on sc.id_schedule=u.id_schedule
LEFT JOIN gstpr_iso_schedule as sc1 on sc1.id_schedule=lc1.id_schedule
LEFT JOIN gstpr_iso_schedule as sc2 on sc2.id_schedule=lc2.id_schedule
LEFT JOIN gstpr_iso_zonas_trabajo as z on z.id_zona_trabajo=u.id_zona_trabajo
WHERE la.id_union IN (" & id_unions & ") AND u.id_zona_trabajo = " & id_localizacion

        ' Filled through the open cnx connection, which is why it is opened just before.
        Dim da1 As New MySqlDataAdapter(str, cnx.conexion)

        tabla03.Clear()

        da1.Fill(tabla03)

        ' Panel16 must have a checked radio, and its text becomes oficio.
        Dim rbt As RadioButton = CType(Panel16.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked), RadioButton)

        ' These fields are set before the Exportar call below.
        localizacion = rbutonUbicacion.Text
        isometrico = ComboBox1.Text
        oficio = rbt.Text

        cnx.cerrarConexion()
        activar_ubicacion = 0
        Dim exportacion As New Exportar(CStr(_asunto), CStr(_auth_id), CStr(id_cliente))
        exportacion.imprimir_orden_de_fabricacion()
    End Sub

    ''' <summary>
    ''' Reloads the view by calling RadioButton45_CheckedChanged with RadioButton47 as sender when
    ''' the GroupBox42 choice is "Despiece", and with RadioButton46 otherwise. GroupBox42 must have
    ''' a checked radio.
    ''' </summary>
    Private Sub ComboBox44_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox44.SelectedIndexChanged
        Dim rb_grupo As RadioButton = CType(GroupBox42.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked), RadioButton)
        If rb_grupo.Text = "Despiece" Then
            RadioButton45_CheckedChanged(RadioButton47, New System.EventArgs())
        Else
            RadioButton45_CheckedChanged(RadioButton46, New System.EventArgs())
        End If
    End Sub

    Private Sub Label198_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Enables the cut-piece buttons and loads the selected element's standard, unit, quantity and
    ''' colada. In Despiece mode it also lists the pieces that still have units free.
    ''' </summary>
    Private Sub ComboBox45_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox45.SelectedIndexChanged
        GroupBox41.Text = "Despiece"
        Button57.Enabled = True
        Button61.Enabled = True
        Button62.Enabled = True

        ' With RadioButton46 or RadioButton47 the filter is the list element id, and with
        ' RadioButton45 it is the material id. A stored non-zero codigo_* value overrides the
        ' combo selection. If none of these radios is checked, parametro1 stays Nothing and the
        ' query runs without a WHERE clause.
        Dim parametro1 As String
        If RadioButton47.Checked = True Or RadioButton46.Checked = True Then
            parametro1 = "WHERE el.id_elementos_lista = " & IIf(codigo_elemento_listado_materiales = 0, ComboBox45.SelectedValue, codigo_elemento_listado_materiales)
        ElseIf RadioButton45.Checked = True Then
            parametro1 = "WHERE l.id_material = " & IIf(codigo_material = 0, ComboBox45.SelectedValue, codigo_material)
        End If

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        Dim str As String = "SELECT 
el.*,
l.estandar,
l.id_unidad_medida
FROM gstpr_prod_list_material_cliente AS l
LEFT JOIN gstpr_prod_list_elementosdelalista as el ON el.id_material=l.id_material " & parametro1
        lect = cnx.consulta(str)

        ' When several rows come back, the controls keep the values of the last row. Quantity is
        ' updated only when it is not NULL.
        While lect.Read
            Label203.Text = lect("estandar") & " " & lect("id_unidad_medida")
            Label193.Text = lect("id_unidad_medida")
            If Not IsDBNull(lect("cantidad")) Then NumericUpDown7.Value = lect("cantidad")
            ComboBox50.SelectedValue = lect("colada")
        End While
        lect.Close()

        cnx.cerrarConexion()

        ' Only Despiece mode (RadioButton47) shows the available cut pieces.
        If RadioButton47.Checked = True Then

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            Dim consulta As String

            ' Pz_Disp is the piece quantity minus the number of assignment rows that use it as
            ' material1. Example: quantity 5 with 2 assignments shows 3, while quantity 2 with 2
            ' assignments gives 0 and is dropped by HAVING. Pieces already passed to despiece and
            ' remnants are excluded. Nueva_pieza and largo come back blank so the user can fill
            ' them in.
            consulta = "SELECT
format(d.cantidad-(SELECT COUNT(a1.id_material1) from gstpr_prod_list_asignacionmateriales as a1 where a1.id_material1=d.id_despiece),'#.###') AS Pz_Disp,
d.largo AS Estandar,
'' AS Nueva_pieza,
'' AS largo,
d.id_despiece AS id_despiece
FROM gstpr_prod_list_despiece as d 
WHERE d.pasa_a_despiece IS NULL AND d.id_resto IS NULL AND d.id_elementos_lista= @id_elementos_lista HAVING Pz_Disp>0"

            Dim connectionString As String = cnx.conectionString
            Dim dataAdapter As New MySqlDataAdapter
            Dim sqlBindingSource As New BindingSource
            dataAdapter = New MySqlDataAdapter(consulta, connectionString)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@id_elementos_lista", IIf(codigo_elemento_listado_materiales = 0, ComboBox45.SelectedValue, codigo_elemento_listado_materiales))
            Dim commandBuilder As New MySqlCommandBuilder(dataAdapter)
            Dim tablaEjecucion As New DataTable
            tablaEjecucion.Reset()
            tablaEjecucion.Locale = CultureInfo.InvariantCulture
            dataAdapter.Fill(tablaEjecucion)
            sqlBindingSource.DataSource = tablaEjecucion
            DataGridView12.DataSource = sqlBindingSource
            'ocultar las columnas que no interesan
            DataGridView12.Columns("id_despiece").Visible = False

            DataGridView12.Columns("Pz_Disp").ReadOnly = True
            DataGridView12.Columns("Estandar").ReadOnly = True
            ' Only the two blank input columns are editable, while the computed stock and standard
            ' length stay fixed.
            DataGridView12.Columns("Nueva_pieza").ReadOnly = False
            DataGridView12.Columns("largo").ReadOnly = False

            DataGridView12.Columns("Pz_Disp").Width = 60
            DataGridView12.Columns("Estandar").Width = 70
            DataGridView12.Columns("Nueva_pieza").Width = 60
            DataGridView12.Columns("largo").Width = 70

            DataGridView12.Columns("id_despiece").DefaultCellStyle.Format = "N"
            ' Quantities and lengths are shown with three decimals.
            DataGridView12.Columns("Pz_Disp").DefaultCellStyle.Format = "N3"
            DataGridView12.Columns("Estandar").DefaultCellStyle.Format = "N3"
            DataGridView12.Columns("Nueva_pieza").DefaultCellStyle.Format = "N3"
            DataGridView12.Columns("largo").DefaultCellStyle.Format = "N3"

            DataGridView12.AllowUserToAddRows = False

            cnx.cerrarConexion()
        End If

    End Sub

End Class
