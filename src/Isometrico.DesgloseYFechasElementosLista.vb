' Records order-tracking dates for list elements and shows an element-by-breakdown view of a
' material list. The breakdown view is filled by one grouped MySQL query into the shared DataTable
' tabla60 and then copied cell by cell into DataGridView13. It hides DataGridView9 while doing so.
' The button handler reads the elements selected in DataGridView9 and either changes their
' deadline or inserts a dated state row (requested, expected delivery, claimed or received) after
' checking it against the element's existing state dates. Both methods open the shared cnx
' connection only when it is closed and close it when they finish.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the breakdown view: one grid row per element and breakdown pair of the list chosen in
    ''' ComboBox44.
    ''' </summary>
    Private Sub rellenar_tabla_lista_materiales_por_desglose()
        DataGridView13.Visible = True
        DataGridView9.Visible = False
        ' The connection is closed again as soon as the adapter has filled the table.
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        ' cod_despiece joins the element id and breakdown id, for example element 57 with
        ' breakdown 12 gives "57_D12", and an element with no breakdown gives "57". The WHERE
        ' tests breakdown columns after a LEFT JOIN, but an element with no breakdown has NULL
        ' there, so it still passes. Each of the four state columns concatenates the distinct
        ' dates of one id_estado. Rows of other states add an empty string, so the result can hold
        ' empty pieces around the '_' separator.
        Dim sqllistadoconstruccion As String = "SELECT 
d.id_despiece,
l.id_elementos_lista,
IF(d.id_despiece is not null, CONCAT(l.id_elementos_lista, '_D', d.id_despiece), l.id_elementos_lista) as cod_despiece,
CONCAT(mc.cod_material_cliente, ' - ', mc.descripcion) as Material,
l.cantidad as CANT_LISTADO,
d.cantidad AS UD_DESPIECE,
d.largo AS Dimensiones,
l.colada,
l.fecha_limite,
CONCAT(format((SELECT COUNT(a1.id_material1) from gstpr_prod_list_asignacionmateriales as a1 where a1.id_material1=d.id_despiece),'#.###'), ' / ', format(d.cantidad,'#.###')) as UD_asignadas,
CONCAT(format(d.cantidad-(SELECT COUNT(a1.id_material1) from gstpr_prod_list_asignacionmateriales as a1 where a1.id_material1=d.id_despiece),'#.###'), ' / ', format(d.cantidad,'#.###')) as UD_pte_asignar,
GROUP_CONCAT(DISTINCT IF( e.id_estado=1, IFNULL(e.fecha,''),'') SEPARATOR '_') AS Solicitado,
GROUP_CONCAT(DISTINCT IF( e.id_estado=2, IFNULL(e.fecha,''),'') SEPARATOR '_') as Prevision_entrega,
GROUP_CONCAT(DISTINCT IF( e.id_estado=3, IFNULL(e.fecha,''),'') SEPARATOR '_') as reclamado,
GROUP_CONCAT(DISTINCT IF( e.id_estado=4, IFNULL(e.fecha,''),'') SEPARATOR '_') as Recepcionado,
l.id_material,
format(d.pz_resto,'#.###') as pz_resto,
format(d.pz_enteras,'#.###') as pz_enteras,
d.origen,
mc.Estandar
FROM gstpr_prod_list_elementosdelalista as l
LEFT JOIN gstpr_prod_list_despiece as d on d.id_elementos_lista=l.id_elementos_lista
LEFT JOIN gstpr_prod_list_estadoselementos as e on e.id_elemento=l.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as mc on mc.id_material=l.id_material
LEFT JOIN gstpr_prod_list_asignacionmateriales as a on a.id_material1=d.id_despiece or a.id_material2=d.id_despiece 
WHERE d.pasa_a_despiece IS NULL AND d.id_resto IS NULL AND l.id_lista = @id_lista GROUP BY l.id_elementos_lista, d.id_despiece"
        ' UD_pte_asignar is the breakdown quantity minus the number of assignment rows that name
        ' this breakdown as id_material1. With quantity 10 and 3 such rows, it reads 7 against 10.
        ' GROUP BY together with DISTINCT keeps the extra assignment join from repeating dates.
        Dim adaptadorconstrucciones As New MySqlDataAdapter(sqllistadoconstruccion, cnx.conexion)
        ' The list id is bound as a parameter rather than concatenated into the SQL.
        adaptadorconstrucciones.SelectCommand.Parameters.AddWithValue("@id_lista", ComboBox44.SelectedValue)
        ' Clearing first keeps rows from an earlier list out of tabla60.
        tabla60.Clear()
        adaptadorconstrucciones.Fill(tabla60)
        cnx.cerrarConexion()
        ' k follows Rows.Add, so it is always the index of the row just added.
        DataGridView13.Rows.Clear()
        Dim k As Integer = 0

        For Each fila In tabla60.Rows
            DataGridView13.Rows.Add()
            ' Grid columns 0 to 16 take the query columns in this fixed order, and database NULLs
            ' are shown as empty text.
            DataGridView13.Item(0, k).Value = IIf(IsDBNull(fila("id_despiece").ToString), "", fila("id_despiece"))
            DataGridView13.Item(1, k).Value = IIf(IsDBNull(fila("id_elementos_lista")), "", fila("id_elementos_lista"))
            DataGridView13.Item(2, k).Value = IIf(IsDBNull(fila("cod_despiece")), "", fila("cod_despiece"))
            DataGridView13.Item(3, k).Value = IIf(IsDBNull(fila("Material")), "", fila("Material"))
            DataGridView13.Item(4, k).Value = IIf(IsDBNull(fila("CANT_LISTADO")), "", fila("CANT_LISTADO"))
            DataGridView13.Item(5, k).Value = IIf(IsDBNull(fila("UD_DESPIECE")), "", fila("UD_DESPIECE"))
            DataGridView13.Item(6, k).Value = IIf(IsDBNull(fila("Dimensiones")), "", fila("Dimensiones"))
            DataGridView13.Item(7, k).Value = IIf(IsDBNull(fila("colada")), "", fila("colada"))
            DataGridView13.Item(8, k).Value = IIf(IsDBNull(fila("fecha_limite")), "", fila("fecha_limite"))
            DataGridView13.Item(9, k).Value = IIf(IsDBNull(fila("UD_asignadas")), "", fila("UD_asignadas"))
            DataGridView13.Item(10, k).Value = IIf(IsDBNull(fila("UD_pte_asignar")), "", fila("UD_pte_asignar"))
            DataGridView13.Item(11, k).Value = IIf(IsDBNull(fila("Solicitado")), "", fila("Solicitado"))
            DataGridView13.Item(12, k).Value = IIf(IsDBNull(fila("Prevision_entrega")), "", fila("Prevision_entrega"))
            DataGridView13.Item(13, k).Value = IIf(IsDBNull(fila("reclamado")), "", fila("reclamado"))
            DataGridView13.Item(14, k).Value = IIf(IsDBNull(fila("Recepcionado")), "", fila("Recepcionado"))
            DataGridView13.Item(15, k).Value = IIf(IsDBNull(fila("id_material")), "", fila("id_material"))
            DataGridView13.Item(16, k).Value = IIf(IsDBNull(fila("Estandar")), "", fila("Estandar"))
            k += 1
            DataGridView13.AllowUserToAddRows = 0
        Next
    End Sub

    ''' <summary>
    ''' Applies the chosen date from DateTimePicker13 to every element selected in DataGridView9.
    ''' </summary>
    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        'Validacion de entrada
        Dim rb = GroupBox38.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim fecha = DateTimePicker13.Value

        ' If no radio button is checked, this stays 0, and the handler runs in deadline-change
        ' mode.
        Dim introduciendo_solicitado As Integer

        ' Values 1 to 4 are the id_estado codes that the breakdown query reads as Solicitado,
        ' Prevision_entrega, reclamado and Recepcionado.
        If RadioButton33.Checked = True Then
            introduciendo_solicitado = 0
        ElseIf RadioButton11.Checked = True Then
            introduciendo_solicitado = 1
        ElseIf RadioButton30.Checked = True Then
            introduciendo_solicitado = 2
        ElseIf RadioButton31.Checked = True Then
            introduciendo_solicitado = 3
        ElseIf RadioButton32.Checked = True Then
            introduciendo_solicitado = 4
        End If
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        Dim fila_tabla As Object
        ' Each selected element is validated and written on its own, so a rejected date skips only
        ' that element.
        For Each fila_tabla In DataGridView9.SelectedRows
            ' q = 1 blocks the state insert for this element, whether a check rejected the date or
            ' deadline mode is running.
            Dim q = 0
            Dim tabla_validaciones As New DataTable
            ' Cell 0 of DataGridView9 is read as the element id that the SQL below uses.
            Dim cod_elemento As Integer = DataGridView9.Rows(fila_tabla.index).Cells(0).Value
            ' The query returns one row per existing state of the element. An element with no
            ' states gives an empty table, so no check below runs and any date is inserted.
            Dim sqlvalidaciones As String = "SELECT e.id_estado, e.fecha, l.cantidad, l.fecha_limite FROM gstpr_prod_list_estadoselementos  as e
LEFT JOIN gstpr_prod_list_elementosdelalista as l on l.id_elementos_lista=e.id_elemento
WHERE id_elemento= " & cod_elemento
            Dim adaptadorvalidaciones As New MySqlDataAdapter(sqlvalidaciones, cnx.conexion)
            tabla_validaciones.Clear()
            adaptadorvalidaciones.Fill(tabla_validaciones)

            'Validaciones de entrada
            If introduciendo_solicitado = 4 Then
                For Each fila In tabla_validaciones.Rows
                    If fecha > CDate(fila("fecha_limite")) Then
                        MsgBox("La recepcion que está introduciendo no puede ser posterior a la fecha limite. No se ha modificado")
                        q = 1
                    ElseIf fila("id_estado") = 1 And fecha < CDate(fila("fecha")) Then
                        MsgBox("La recepcion que está introduciendo no puede ser anterior a la solicitada. No se ha modificado")
                        q = 1
                    ElseIf fila("id_estado") = 2 And fecha < CDate(fila("fecha")) Then
                        MsgBox("La recepcion que está introduciendo es anterior a la fecha prevista")
                    ElseIf fila("id_estado") = 3 And fecha < CDate(fila("fecha")) Then
                        MsgBox("La recepcion que está introduciendo es anterior a la fecha de reclamación")
                    End If
                Next
            End If
            ' Claimed: the date is rejected when it is past the deadline or before the request
            ' date. It only warns when it falls before the expected date or after a received date.
            If introduciendo_solicitado = 3 Then
                For Each fila In tabla_validaciones.Rows
                    If fecha > CDate(fila("fecha_limite")) Then
                        MsgBox("La reclamación que está introduciendo no puede ser posterior a la fecha limite. No se ha modificado")
                        q = 1
                    ElseIf fila("id_estado") = 1 And fecha < CDate(fila("fecha")) Then
                        MsgBox("La reclamación que está introduciendo no puede ser anterior a la solicitada. No se ha modificado")
                        q = 1
                    ElseIf fila("id_estado") = 2 And fecha < CDate(fila("fecha")) Then
                        MsgBox("La reclamacion la esta realizando antes de la fecha prevista para recibir el material")
                    ElseIf fila("id_estado") = 4 And fecha > CDate(fila("fecha")) Then
                        MsgBox("La reclamación la está realizando con el material ya recibido")
                    End If
                Next
            End If
            ' Expected delivery: here the deadline is tested last in the chain. A state-3 row with
            ' an earlier claim date shows the adjustment message and skips the deadline test for
            ' that row, though another state row can still reject the date.
            If introduciendo_solicitado = 2 Then
                For Each fila In tabla_validaciones.Rows
                    If fila("id_estado") = 1 And fecha < CDate(fila("fecha")) Then
                        MsgBox("La prevision que está introduciendo no puede ser anterior a la solicitada. No se ha modificado")
                        q = 1
                    ElseIf fila("id_estado") = 3 And fecha > CDate(fila("fecha")) Then
                        MsgBox("Se ajusta la previsión tras haberla reclamado")
                    ElseIf fecha > CDate(fila("fecha_limite")) Then
                        MsgBox("La prevision que está introduciendo no puede ser posterior a la fecha limite. No se ha modificado")
                        q = 1
                    End If
                Next
            End If

            'cambiar la fecha limite del elemento
            If introduciendo_solicitado = 0 Then
                ' Deadline mode never inserts a state row.
                q = 1
                For Each fila In tabla_validaciones.Rows
                    ' The update runs once per state row whose deadline differs. With no state
                    ' rows the loop does nothing, so the update after it runs instead.
                    If fecha <> CDate(fila("fecha_limite")) Then
                        ' STR_TO_DATE reads day/month/year, so the date is written in that order
                        ' whatever the machine's culture.
                        Dim sqlcambiofechalim As String = "UPDATE gstpr_prod_list_elementosdelalista SET fecha_limite= STR_TO_DATE('" & fecha.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) _
                            & "', '%d/%m/%Y') WHERE
        id_elementos_lista = " & cod_elemento
                        cnx.manipuladorDatos(sqlcambiofechalim)
                        MsgBox("Se ha modificado la fecha límite")
                        q = 1
                    End If
                Next
                If tabla_validaciones.Rows.Count = 0 Then
                    cnx.manipuladorDatos("UPDATE gstpr_prod_list_elementosdelalista SET fecha_limite= STR_TO_DATE('" & fecha.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) _
                        & "', '%d/%m/%Y') WHERE id_elementos_lista = " & cod_elemento)
                    MsgBox("Se ha modificado la fecha límite")
                End If

            End If
            ' Inserts the state with the mode value as id_estado, using the same day/month/year
            ' conversion as the deadline update.
            If q = 0 Then 'Si no ha saltado ninguna incompatibilidad
                Dim sqlinsertestado As String = "INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha)
        VALUES (" & cod_elemento & ", " & introduciendo_solicitado & ", STR_TO_DATE('" & fecha.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "', '%d/%m/%Y'))"
                cnx.manipuladorDatos(sqlinsertestado)

            End If
        Next
        cnx.cerrarConexion()
        ' The grid is refreshed through rellenar_tabla_lista_materiales, not through the breakdown
        ' variant above.
        rellenar_tabla_lista_materiales()

    End Sub

End Class
