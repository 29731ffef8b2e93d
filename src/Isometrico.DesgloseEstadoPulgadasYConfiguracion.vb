' Code behind one form that shows joint breakdowns per isometric, computes an equivalent size from
' lookup tables, and builds configuration panels from database rows. Double-clicking a status
' column in DataGridView11 builds a column-specific filter and binds the matching joints of that
' isometric into DataGridView12. Selecting a row in DataGridView1, or changing the diameter,
' joint, schedule or rating combos, looks up a coefficient and a centesimal diameter and shows
' their product in TextBox6. rellenar_configuracion rebuilds department and position radio buttons
' and event check boxes, and Label209 toggles those check boxes through the shared cambio flag.
Imports NorlaLor.ModuloControlesUsuario
Imports NorlaLor.Funciones
Imports MySqlConnector
Imports System.Globalization
Imports System.Windows
Imports System.ComponentModel
Imports System.DirectoryServices.Protocols

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView11_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView11.CellContentDoubleClick
        Dim rowIndex As Integer = e.RowIndex
        Dim imageColumnIndex As Integer = e.ColumnIndex
        ' Cell 0 of the clicked row holds the isometric id that limits the query below.
        Dim id_iso As Integer = DataGridView11.Rows(rowIndex).Cells(0).Value
        Dim condicion As String
        Dim fecha As String
        Dim group As String

        ' Columns 3 to 10 each pick a date expression, an extra WHERE clause and an ORDER BY
        ' prefix; any other column leaves the form untouched. Every branch must alias a column as
        ' fecha, because the column setup below addresses "fecha" by name.
        If imageColumnIndex = 3 Then
            fecha = ", p.fecha_armado as fecha"
            ' The nested IFs yield id_union whenever either date is set and NULL only when both
            ' are null. With only fecha_armado set, 0 > id is false, so the armado branch returns
            ' id. With neither set, 0 > 0 is false and the armado branch returns NULL, so the row
            ' is dropped.
            condicion = " AND (IF(IF(p.fecha_soldado IS NOT NULL,p.id_union, 0) > IF(p.fecha_armado is not null, p.id_union, 0), IF(p.fecha_soldado is not null, p.id_union, null), IF(p.fecha_armado is not null, p.id_union,null)))"
            group = " p.fecha_armado, "
        ElseIf imageColumnIndex = 4 Then
            fecha = ", p.fecha_soldado as fecha"
            condicion = " AND p.fecha_soldado is not null"
            group = " p.fecha_soldado, "
        ElseIf imageColumnIndex = 5 Then
            fecha = ", p.fecha_armado as fecha"
            condicion = " AND p.fecha_armado is null AND p.fecha_soldado is null"
            group = " p.fecha_armado, "
        ElseIf imageColumnIndex = 6 Then
            fecha = ", p.fecha_soldado as fecha"
            condicion = " AND p.fecha_soldado is null "
            group = " p.fecha_soldado, "
        ElseIf imageColumnIndex = 7 Then
            ' If either element date is NULL, MySQL's comparison yields NULL, IF treats it as
            ' false, and le2.fecha is returned.
            fecha = ", IF(le1.fecha>le2.fecha, le1.fecha, le2.fecha)  as fecha"
            condicion = " AND (le1.id_estado= 4 and le2.id_estado = 4)"
            group = " fecha, "
        ElseIf imageColumnIndex = 8 Then
            fecha = ", IF(le1.fecha>le2.fecha, le1.fecha, le2.fecha) as fecha "
            ' This accepts state pairs made only of 2 and 3, or a 2 paired with a 4; (3,4), (4,3)
            ' and (4,4) fall outside this column.
            condicion = " AND ((le1.id_estado = 2 and le2.id_estado = 2) or (le1.id_estado = 3 and le2.id_estado = 3) or (le1.id_estado = 2 and le2.id_estado = 3) or (le1.id_estado = 3 and le2.id_estado = 2) or (le1.id_estado = 2 and le2.id_estado = 4) or (le1.id_estado = 4 and le2.id_estado = 2))"
            group = " fecha, "
        ElseIf imageColumnIndex = 9 Then
            ' An empty string still creates the fecha column, so its width and format settings
            ' below have a target.
            fecha = ", '' as fecha"
            condicion = " AND (le1.id_estado= 1 or le2.id_estado = 1)"
            group = " fecha, "
        ElseIf imageColumnIndex = 10 Then
            fecha = ", '' as fecha"
            ' This keeps only unwelded joints that have no row in the material assignment table at
            ' all.
            condicion = " AND p.fecha_soldado is null AND u.id_union NOT IN (SELECT id_union FROM gstpr_prod_list_asignacionmateriales)"
            group = " fecha, "
        Else
            Exit Sub
        End If

        ' The group box caption takes the Name of the clicked grid column.
        GroupBox41.Text = DataGridView11.Columns(imageColumnIndex).Name

        Button57.Enabled = False
        Button61.Enabled = False
        Button62.Enabled = False


        If cnx.isOpen = Nothing Then
            cnx.abrirConexion()
        End If

        ' The le1 and le2 joins keep, for each joint's two materials, only the state row with the
        ' highest id_estado. GROUP BY u.id_union collapses duplicates produced by the joins. Rows
        ' are ordered by the branch's date expression first, then by joint id.
        Dim consulta As String = "SELECT
u.id_union,
u.cod_union,
i.id_isometrico,
i.cod_isometrico,
le1.id_estado as estado_mat1,
le2.id_estado as estado_mat2 
" & fecha & " 
FROM
gstpr_iso_union as u
LEFT JOIN gstpr_iso_isometricos as i on i.id_isometrico=u.id_isometrico
LEFT JOIN gstpr_iso_produccion as p on p.id_union=u.id_union
LEFT JOIN gstpr_prod_list_asignacionmateriales AS la ON la.id_union=u.id_union
LEFT JOIN gstpr_prod_list_despiece AS d1 ON d1.id_despiece=la.id_material1
LEFT JOIN gstpr_prod_list_despiece AS d2 ON d2.id_despiece=la.id_material2
LEFT JOIN gstpr_prod_list_estadoselementos as le1 on le1.id_elemento=d1.id_elementos_lista and le1.id_estado=(select max(le1.id_estado) from gstpr_prod_list_estadoselementos as le1 WHERE le1.id_elemento=d1.id_elementos_lista)
LEFT JOIN gstpr_prod_list_estadoselementos as le2 on le2.id_elemento=d2.id_elementos_lista and le2.id_estado=(select max(le2.id_estado) from gstpr_prod_list_estadoselementos as le2 WHERE le2.id_elemento=d2.id_elementos_lista)
WHERE i.id_asunto= " & _asunto & " AND u.fecha_eliminar IS NULL AND i.id_isometrico= " & id_iso & condicion & " GROUP BY u.id_union ORDER BY " & group & " u.id_union"

        Dim cadenaConexion As String = cnx.conectionString
        Dim Command As New MySqlDataAdapter
        Dim fuenteDatos As New BindingSource
        Dim Datos As DataTable

        ' The adapter is built from the connection string, so it fills through its own connection
        ' rather than through cnx.
        Command = New MySqlDataAdapter(consulta, cadenaConexion)
        Dim commandBuilder As New MySqlCommandBuilder(Command)
        Datos = New DataTable
        Datos.Reset()
        ' InvariantCulture fixes how the table compares and sorts text, whatever the user's
        ' regional settings.
        Datos.Locale = CultureInfo.InvariantCulture
        Command.Fill(Datos)
        fuenteDatos.DataSource = Datos
        DataGridView12.DataSource = fuenteDatos

        ' These hidden columns come from the query aliases; renaming an alias there breaks these
        ' lookups.
        DataGridView12.Columns.Item("id_union").Visible = False
        DataGridView12.Columns.Item("id_isometrico").Visible = False
        DataGridView12.Columns.Item("estado_mat1").Visible = False
        DataGridView12.Columns.Item("estado_mat2").Visible = False

        DataGridView12.Columns.Item("cod_isometrico").ReadOnly = True
        DataGridView12.Columns.Item("cod_union").ReadOnly = True
        DataGridView12.Columns.Item("fecha").ReadOnly = True

        DataGridView12.Columns.Item("cod_isometrico").Width = 120
        DataGridView12.Columns.Item("cod_union").Width = 70
        DataGridView12.Columns.Item("fecha").Width = 80

        ' The dd-MM-yyyy format applies only to date values; the empty strings from columns 9 and
        ' 10 display unchanged.
        DataGridView12.Columns.Item("fecha").DefaultCellStyle.Format = "dd-MM-yyyy"
        DataGridView12.AllowUserToAddRows = False

        cnx.cerrarConexion()


    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click

    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click


    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim index As Integer
        Dim filtro1 As String
        index = e.RowIndex
        If index < 0 Then
            Exit Sub
        End If


        ' Cells 1 to 8 hold display text, and cells 9 to 16 hold the matching ids, eight positions
        ' further on. A non-empty text cell pushes its id into the combo, and an empty one leaves
        ' the combo's earlier selection in place.
        If DataGridView1.Rows.Item(index).Cells(1).Value.ToString <> "" Then
            ComboBox19.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(1).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(9).Value) 'diametro
        End If
        If DataGridView1.Rows.Item(index).Cells(2).Value.ToString <> "" Then
            ComboBox18.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(2).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(10).Value) 'union
        End If
        If DataGridView1.Rows.Item(index).Cells(3).Value.ToString <> "" Then
            ComboBox17.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(3).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(11).Value) 'Material 1
        End If
        If DataGridView1.Rows.Item(index).Cells(4).Value.ToString <> "" Then
            ComboBox16.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(4).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(12).Value) 'Sch
        End If
        If DataGridView1.Rows.Item(index).Cells(5).Value.ToString <> "" Then
            ComboBox15.SelectedValue = DataGridView1.Rows.Item(index).Cells(13).Value 'Rating
        End If
        If DataGridView1.Rows.Item(index).Cells(6).Value.ToString <> "" Then
            ComboBox59.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(6).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(14).Value) 'Material 2
        End If
        If DataGridView1.Rows.Item(index).Cells(7).Value.ToString <> "" Then
            ComboBox20.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(7).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(15).Value) 'Sch 2
        End If
        If DataGridView1.Rows.Item(index).Cells(8).Value.ToString <> "" Then
            ComboBox63.SelectedValue = IIf(DataGridView1.Rows.Item(index).Cells(8).Value.ToString = "", -1, DataGridView1.Rows.Item(index).Cells(16).Value) 'Rating 2
        End If

        ' An empty schedule cell makes the lookup use diameter and rating. Otherwise it uses
        ' diameter, joint type and schedule, and rating is ignored.
        If DataGridView1.Rows.Item(index).Cells(4).Value.ToString = "" Then
            filtro1 = "id_diametro= " & ComboBox19.SelectedValue & " AND id_rating= " & ComboBox15.SelectedValue
        Else
            filtro1 = "id_diametro= " & ComboBox19.SelectedValue & " AND id_tipo_union= " & ComboBox18.SelectedValue & " AND id_sch=  " & ComboBox16.SelectedValue
        End If
        If cnx.isOpen() = Nothing Then
            cnx.abrirConexion()
        End If

        Dim consulta As String
        consulta = "SELECT coeficiente FROM gstpr_calidad_coeficientes_equivalentes WHERE " & filtro1
        ' lect is a form field shared with the other lookups. The loop keeps the last row's value,
        ' and if no row matches, coeficiente stays 0, so the result becomes 0.00.
        lect = cnx.consulta(consulta)
        Dim coeficiente As Decimal
        While lect.Read
            coeficiente = lect.Item("coeficiente")
        End While
        lect.Close()

        consulta = "SELECT diametro_centesimal FROM gstpr_iso_diametros WHERE id_diametro= " & ComboBox19.SelectedValue
        lect = cnx.consulta(consulta)
        Dim centesimal As Decimal
        While lect.Read
            centesimal = lect.Item("diametro_centesimal")
        End While
        lect.Close()

        cnx.cerrarConexion()

        ' For example, a coefficient of 1.5 and a centesimal diameter of 4 give 6, shown as 6.00
        ' with the current culture's separators.
        TextBox6.Text = Format(coeficiente * centesimal, "N2")
    End Sub
    ''' <summary>
    ''' Runs on ValueMemberChanged of four combos. It recalculates only when joint type and diameter
    ''' are filled and exactly one of schedule or rating is blank.
    ''' </summary>
    Private Sub ComboBox19_ValueMemberChanged(sender As Object, e As EventArgs) Handles ComboBox19.ValueMemberChanged, ComboBox16.ValueMemberChanged, ComboBox15.ValueMemberChanged, ComboBox18.ValueMemberChanged
        If ComboBox18.Text <> "" And ComboBox19.Text <> "" And (ComboBox16.Text = "" Xor ComboBox15.Text = "") Then
            Dim filtro1 As String
            ' With schedule blank, this filter uses diameter and rating.
            If ComboBox16.Text = "" Then
                filtro1 = "id_diametro= " & ComboBox19.SelectedValue & " AND id_rating= " & ComboBox15.SelectedValue
            Else
                ' Schedule is filled here, so rating is blank by the Xor test above and is left
                ' out of the filter.
                filtro1 = "id_diametro= " & ComboBox19.SelectedValue & " AND id_tipo_union= " & ComboBox18.SelectedValue & " AND id_sch=  " & ComboBox16.SelectedValue
            End If

            If cnx.isOpen() = Nothing Then
                cnx.abrirConexion()
            End If

            Dim consulta As String
            consulta = "SELECT coeficiente FROM gstpr_calidad_coeficientes_equivalentes WHERE " & filtro1
            lect = cnx.consulta(consulta)
            Dim coeficiente As Decimal
            While lect.Read
                coeficiente = lect.Item("coeficiente")
            End While
            lect.Close()

            consulta = "SELECT diametro_centesimal FROM gstpr_iso_diametros WHERE id_diametro= " & ComboBox19.SelectedValue
            lect = cnx.consulta(consulta)
            Dim centesimal As Decimal
            While lect.Read
                centesimal = lect.Item("diametro_centesimal")
            End While
            lect.Close()

            cnx.cerrarConexion()

            ' This is the same lookup and product as in the DataGridView1 click handler; changing
            ' the filter rules in one place needs the same change in the other.
            TextBox6.Text = Format(coeficiente * centesimal, "N2")
        End If
    End Sub

    Private Sub rellenar_configuracion()
        If cnx.isOpen() = Nothing Then
            cnx.abrirConexion()
        End If
        ' Each panel and its table are cleared first, so repeated calls rebuild the controls
        ' instead of stacking duplicates.
        Me.Panel20.Controls.Clear()
        Dim sql = "SELECT * FROM gstpr_departamentos"
        Dim da As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
        tabla62.Clear()
        da.Fill(tabla62)
        Dim Y As Integer = 11
        Dim contador As Integer
        For Each Fila As Object In tabla62.Rows
            Dim opcion As New RadioButton()
            opcion.Name = "rbut_" & Fila("id_departamento") & "_Panel20"
            opcion.Text = Fila("departamento")
            opcion.Height = 20
            opcion.Width = 88
            ' Controls start at y = 11 and step 23 pixels, which leaves 3 pixels between the
            ' 20-pixel-high buttons.
            opcion.Location = New System.Drawing.Point(10, Y)
            opcion.Visible = True
            AddHandler opcion.Click, AddressOf seleccion_cargos
            ' Only the department with id 1 starts checked, so the position list below is first
            ' loaded for that department.
            If Fila("id_departamento") = 1 Then
                opcion.Checked = True
            End If

            Me.Panel20.Controls.Add(opcion)

            Y = Y + 23
        Next

        Me.Panel21.Controls.Clear()

        ' The first checked radio's name yields the department id, which is converted implicitly
        ' to the Integer used in the position query.
        contador = Panel20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked = True).Name.Split("_")(1)
        sql = "SELECT * FROM gstpr_cargos WHERE id_departamento = " & contador & " ORDER BY orden"

        Dim da1 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)

        tabla63.Clear()
        da1.Fill(tabla63)
        Y = 11
        For Each Fila As Object In tabla63.Rows
            Dim opcion As New RadioButton()
            opcion.Name = "rbut_" & Fila("id_cargos") & "_Panel21"

            opcion.Text = Fila("cargo")
            opcion.Height = 20
            opcion.Width = 88
            opcion.Location = New System.Drawing.Point(10, Y)
            opcion.Visible = True
            ' Position radios call cargar_combo_de_superiores on click, while department radios
            ' call seleccion_cargos.
            AddHandler opcion.Click, AddressOf cargar_combo_de_superiores

            Me.Panel21.Controls.Add(opcion)

            Y = Y + 23
        Next

        Me.Panel22.Controls.Clear()
        sql = "SELECT * FROM gstpr_eventos_a_comunicar"
        Dim da2 As MySqlDataAdapter = New MySqlDataAdapter(sql, cnx.conexion)
        tabla61.Clear()
        da2.Fill(tabla61)
        Y = 11
        For Each Fila As Object In tabla61.Rows
            Dim casilla As New CheckBox()
            ' Event check boxes use the same "rbut_<id>_<panel>" naming, so their id can be
            ' extracted the same way.
            casilla.Name = "rbut_" & Fila("id_eventos") & "_Panel22"

            casilla.Text = Fila("eventos")
            casilla.Height = 20
            casilla.Width = 120
            casilla.Location = New System.Drawing.Point(10, Y)
            casilla.Visible = True
            Me.Panel22.Controls.Add(casilla)

            Y = Y + 23
        Next

        cnx.cerrarConexion()
    End Sub
    Private Sub Label209_DoubleClick(sender As Label, e As EventArgs) Handles Label209.DoubleClick
        ' cambio records the last bulk action: 0 means the next double-click checks every event
        ' box, and 1 means it clears them. The flag changes only inside the loop, so with no check
        ' boxes in Panel22 it stays as it was.
        If cambio = 0 Then
            For Each ctrl As Control In Me.Panel22.Controls
                If TypeOf ctrl Is CheckBox Then
                    DirectCast(ctrl, CheckBox).Checked = True
                    cambio = 1
                End If
            Next
        Else
            If cambio = 1 Then
                For Each ctrl As Control In Me.Panel22.Controls
                    If TypeOf ctrl Is CheckBox Then
                        DirectCast(ctrl, CheckBox).Checked = False
                        cambio = 0
                    End If
                Next
            End If

        End If
    End Sub

End Class
