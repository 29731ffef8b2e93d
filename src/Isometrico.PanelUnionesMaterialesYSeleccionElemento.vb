' Builds a scrollable panel with one row of controls per union of the chosen isometric or spool: a
' labelled checkbox between two material textboxes. Clicking a textbox fills it with the shared
' codigo_despiece and locks it; double-clicking unlocks and clears it. Double-clicking a row in
' either grid sets the shared codes and ComboBox45. The DataGridView13 handler first inserts a
' breakdown record when the row has none. A DataGridView13 row must therefore be double-clicked
' before a material textbox can show a meaningful code.
Imports MySqlConnector
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports DataGridViewAutoFilter
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    Private Sub dibujar_materiales()
        Panel13.VerticalScroll.Visible = True
        ' Walks backwards because disposing a control removes it from Controls, so a forward loop
        ' would skip every other control.
        For i As Integer = Me.Panel13.Controls.Count - 1 To 0 Step -1
            Me.Panel13.Controls(i).Dispose()
        Next
        Me.Panel13.Controls.Clear()
        Dim iso As Integer = Me.ComboBox1.SelectedValue
        Dim spo As Integer = Me.ComboBox49.SelectedValue
        Dim id_iso As String
        ' The checked radio button's text picks the filter. Both branches also append the ORDER
        ' BY, so this string must stay at the end of the query.
        If TabPage12.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text = "Ver Isometrico" Then
            id_iso = " AND u.id_isometrico= " & iso & " ORDER BY CAST(orden1 as INT) ASC, u.id_union"
            If Me.ComboBox1.Text = "" Then
                MsgBox("No hay ningun isometrico seleccionado")
                Exit Sub
            End If

        Else
            id_iso = " AND u.spool= " & spo & " ORDER BY CAST(orden1 as INT) ASC, u.id_union"
            If Me.ComboBox49.Text = "" Then
                MsgBox("No hay ningun spool seleccionado")
                Exit Sub
            End If

        End If
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        ' orden1 gives each union code a sort key. "12.3" becomes "12" (the text before the first
        ' dot). A code that converts to a non-zero number becomes that number. A code not starting
        ' with a digit gets a prefix, so "B5" becomes "1000_B5".
        Dim sql_union = "SELECT u.id_isometrico, u.spool, u.id_union, u.id_tipo_union, rr.id_repeticion, u.cod_union, t.tipo_union, d.diametro_pulgadas, cr.cod_repeticion,
IF(INSTR(u.cod_union, '.')> 0, SUBSTRING_INDEX(u.cod_union, '.', 1), if(CONVERT(u.cod_union, SIGNED)<> 0, CONVERT(u.cod_union, SIGNED), IF(not LEFT(u.cod_union, 1) REGEXP('[0-9]'), CONCAT('1000_', u.cod_union), u.cod_union)))  as orden1
FROM gstpr_iso_union AS u 
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union
LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=rr.cod_repeticion
WHERE u.fecha_eliminar IS NULL " & id_iso
        Dim adapter As New MySqlDataAdapter(sql_union, cnx.conexion)
        tabla54.Clear()
        adapter.Fill(tabla54)
        Dim y = 10
        ' Holds the last id_union drawn. The repetition joins can return several rows for one
        ' union, and only the first of them gets controls. This works because the sort keeps rows
        ' of one union next to each other.
        Dim cod_union = -1
        Dim checkbox_inicial As New CheckBox
        For Each row In tabla54.Rows
            Dim id_union As Integer = row("id_union")
            If id_union <> cod_union Then
                Dim checkboxn As New CheckBox
                With checkboxn
                    ' The three control names share the id_union prefix, so id 42 gives
                    ' "42_union_", "42_mat1_" and "42_mat2_". The label takes cod_repeticion from
                    ' the first row of that union only.
                    .Name = row("id_union") & "_union_"
                    .Text = row("tipo_union") & " - " & row("cod_union") & row("cod_repeticion") & " -Ø " & row("diametro_pulgadas")
                    .Height = 20
                    .Width = 130
                    ' Each row puts mat1 at x=1, the checkbox at x=85 and mat2 at x=215. Rows
                    ' start at y=10 and move down 25 pixels each, so the 20-pixel controls never
                    ' overlap.
                    .Location = New Point(85, y)
                    .Visible = True
                    .Enabled = True
                End With
                Me.Panel13.Controls.Add(checkboxn)
                Dim textbox_mat1 As New TextBox
                With textbox_mat1
                    .Name = row("id_union") & "_mat1_"
                    .Text = ""
                    .Height = 20
                    .Width = 75
                    .Location = New Point(1, y)
                    .Visible = True
                    .Enabled = True
                    AddHandler .Click, AddressOf rellenar_asignacion_materiales
                    AddHandler .DoubleClick, AddressOf desbloquear_textbox_material
                End With
                Me.Panel13.Controls.Add(textbox_mat1)
                Dim textbox_mat2 As New TextBox
                With textbox_mat2
                    .Name = row("id_union") & "_mat2_"
                    .Text = ""
                    .Height = 20
                    .Width = 75
                    .Location = New Point(215, y)
                    .Visible = True
                    .Enabled = True
                    AddHandler .Click, AddressOf rellenar_asignacion_materiales
                    AddHandler .DoubleClick, AddressOf desbloquear_textbox_material
                End With
                Me.Panel13.Controls.Add(textbox_mat2)
                y = y + 25

                cod_union = id_union
            End If
        Next
        cnx.cerrarConexion()
        ' Runs only after every row's controls exist and the connection has been closed.
        consultar_uniones_con_materiales()
    End Sub
    Private Sub rellenar_asignacion_materiales(sender As TextBox, e As EventArgs)
        ' codigo_despiece comes from the last DataGridView13 double-click. Locking keeps further
        ' clicks from overwriting the value until a double-click clears it.
        sender.Text = codigo_despiece
        sender.ReadOnly = True
    End Sub
    Private Sub desbloquear_textbox_material(sender As TextBox, e As EventArgs)
        sender.ReadOnly = False
        sender.Text = ""
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on both the button losing its check and the one gaining it. The Checked
    ''' test means only the newly selected button redraws.
    ''' </summary>
    Private Sub RadioButton34_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton37.CheckedChanged, RadioButton34.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb.Checked = True Then
            If rb.Text = "Ver Spool" Then
                dibujar_materiales()
                dibujar_estado_proyecto()
            ElseIf rb.Text = "Ver Isometrico" Then
                dibujar_materiales()
                dibujar_estado_proyecto()
            End If
        End If
    End Sub
    Private Sub DataGridView9_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView9.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Outside "Crear lista", column 0 supplies both the list element and the material code. In
        ' "Crear lista", the material comes from column 1.
        If GroupBox42.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text <> "Crear lista" Then
            codigo_elemento_listado_materiales = 0
            codigo_elemento_listado_materiales = Me.DataGridView9.Rows(e.RowIndex).Cells(0).Value
            codigo_material = 0
            codigo_material = Me.DataGridView9.Rows(e.RowIndex).Cells(0).Value
            Me.ComboBox45.SelectedValue = codigo_material
        Else
            codigo_elemento_listado_materiales = 0
            codigo_elemento_listado_materiales = Me.DataGridView9.Rows(e.RowIndex).Cells(0).Value
            codigo_material = 0
            codigo_material = Me.DataGridView9.Rows(e.RowIndex).Cells(1).Value
            Me.ComboBox45.SelectedValue = codigo_material
        End If
    End Sub
    Private Sub DataGridView13_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView13.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' A DBNull in column 0 means the row has no breakdown record yet, and -1 marks that case.
        Dim despiece As Integer = IIf(IsDBNull(Me.DataGridView13.Rows(e.RowIndex).Cells(0).Value) = True, -1, Me.DataGridView13.Rows(e.RowIndex).Cells(0).Value)

        Dim cantidad As Decimal = Me.DataGridView13.Rows(e.RowIndex).Cells(4).Value
        Dim estandar As Decimal = 1
        ' This test is true exactly when despiece is -1, so an insert happens only for rows
        ' without a breakdown.
        If CInt(IIf(despiece = -1, 0, 1)) = 0 Then
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            ' If several rows come back, the last one wins. A null quantity or Estandar falls back
            ' to 1, so the new piece always gets a length.
            Dim sql As String = "SELECT l.cantidad, mc.Estandar FROM gstpr_prod_list_elementosdelalista as l LEFT JOIN gstpr_prod_list_material_cliente AS mc ON mc.id_material=l.id_material WHERE l.id_elementos_lista= " & Me.DataGridView13.Rows(e.RowIndex).Cells(1).Value
            lect = cnx.consulta(sql)
            While lect.Read
                cantidad = IIf(IsDBNull(lect.Item("cantidad")), 1, lect.Item("cantidad"))
                estandar = IIf(IsDBNull(lect.Item("Estandar")), 1, lect.Item("Estandar"))
            End While
            lect.Close()
            ' The Replace turns a comma decimal separator from the current culture into the dot
            ' SQL expects, so 2,5 is written as 2.5. pz_resto and pz_enteras start at zero.
            sql = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES
(" & Me.DataGridView13.Rows(e.RowIndex).Cells(1).Value & ", " & cantidad.ToString.Replace(",", ".") & ", " & estandar.ToString.Replace(",", ".") & ", 0, 0, Null, Null, " & _auth_id & ", Now())"
            cnx.manipuladorDatos(sql)
            cnx.cerrarConexion()

        End If
        ' Refreshes the grid whether or not a record was inserted, so a new breakdown row appears.
        rellenar_tabla_lista_materiales_por_desglose()

        ' codigo_despiece always comes from column 0, which is what the material textbox click
        ' later copies. The material code comes from column 1 outside "Crear lista" and from
        ' column 15 inside it.
        If GroupBox42.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text <> "Crear lista" Then
            codigo_elemento_listado_materiales = 0
            codigo_elemento_listado_materiales = Me.DataGridView13.Rows(e.RowIndex).Cells(1).Value
            codigo_despiece = 0
            codigo_despiece = Me.DataGridView13.Rows(e.RowIndex).Cells(0).Value
            codigo_material = 0
            codigo_material = Me.DataGridView13.Rows(e.RowIndex).Cells(1).Value
            Me.ComboBox45.SelectedValue = codigo_material
        Else
            codigo_elemento_listado_materiales = 0
            codigo_elemento_listado_materiales = Me.DataGridView13.Rows(e.RowIndex).Cells(1).Value
            codigo_despiece = 0
            codigo_despiece = Me.DataGridView13.Rows(e.RowIndex).Cells(0).Value
            codigo_material = 0
            codigo_material = Me.DataGridView13.Rows(e.RowIndex).Cells(15).Value
            Me.ComboBox45.SelectedValue = codigo_material
        End If
    End Sub
End Class
