' Form event handlers that let the user find an isometric drawing, load its unions into
' DataGridView1, draft new unions and soft-delete drawings. Button52 searches drawings and binds
' them to ComboBox1. A change of selection in ComboBox1 then either fills the union grid (tab 0)
' or hands off to the routine for the active tab, and it always refreshes the current and next
' revision numbers. TextBox5 builds a batch of new union rows in tabla59 from the attribute
' combos, while Button11 copies the current row into the table held by bindingsource_6, so it
' depends on a tab-0 load having run first. Database access goes through the shared cnx object,
' which is opened on demand and closed again after use.
Imports MySqlConnector
Imports System.Globalization
Imports DataGridViewAutoFilter
Imports System.ComponentModel
Imports System.Security.AccessControl
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the selected drawing changes. What it loads depends on tab_select, the active
    ''' tab index. Tabs other than 0, 1, 2, 5 and 8 get only the revision refresh at the end.
    ''' Button52 detaches this handler while it rebinds ComboBox1 for an empty search, so that case
    ''' does not come through here.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' The id of the selected drawing; it becomes the id_isometrico filter of the union
            ' query.
            Dim c As Integer = CInt(ComboBox1.SelectedValue)

            If tab_select = 0 Then

                ' Columns from an earlier binding, such as the tabla59 layout built by TextBox5,
                ' are removed. The grid then regenerates its columns from the new table, and the
                ' hiding, read-only and width settings below act on them.
                If DataGridView1.ColumnCount > 0 Then
                    For column As Integer = DataGridView1.ColumnCount - 1 To 0 Step -1
                        DataGridView1.Columns.RemoveAt(column)
                    Next
                End If

                Dim sql, constrg As String
                Dim da As MySqlDataAdapter
                Dim ds As BindingSource
                Dim dt As DataTable

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If

                ' Left joins keep every union even when a lookup id has no match, which shows
                ' blank descriptions. The IF(x > 0, x, 0) wrappers turn NULL or non-positive
                ' measures into 0, so the totals further down never read NULL. orden1 is a sort
                ' key built from cod_union: '12.3' gives '12', '7' gives 7, and a code that starts
                ' with a letter, such as 'A5', becomes '1000_A5'. Its integer cast reads the
                ' leading 1000, so it sorts after lower numeric codes. id_union breaks ties
                ' between equal keys, and only unions without fecha_eliminar are listed.
                sql = "SELECT u.cod_union, d.diametro_pulgadas, t.tipo_union, z.zona_trabajo, s.schedule, 
r.rating, m.material, c.numero_circuito, sp.spool, u.id_diametro, u.id_tipo_union, u.id_zona_trabajo, u.id_schedule, 
u.id_rating, u.id_material, u.id_circuito, u.spool AS id_spool, u.id_union, 
IF(d.diametro_centesimal > 0, d.diametro_centesimal, 0) as diametro_centesimal, 
IF(u.pulgadas_equivalentes > 0, u.pulgadas_equivalentes, 0) as pulgadas_equivalentes,
IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1), 
if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED), 
IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1
FROM gstpr_iso_union AS u
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union
LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro
LEFT JOIN gstpr_iso_zonas_trabajo AS z ON z.id_zona_trabajo=u.id_zona_trabajo
LEFT JOIN gstpr_iso_schedule AS s ON s.id_schedule=u.id_schedule
LEFT JOIN gstpr_iso_rating AS r ON r.id_rating=u.id_rating
LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
LEFT JOIN gstpr_calidad_circuitos AS c ON c.id_circuito=u.id_circuito
LEFT JOIN gstpr_iso_spool AS sp ON sp.id_spool=u.spool
WHERE u.fecha_eliminar IS NULL AND u.id_isometrico= " & c & " ORDER BY CAST(orden1 as INT)ASC, u.id_union"

                constrg = cnx.conectionString
                da = New MySqlDataAdapter
                ds = New BindingSource
                ' The adapter is built from the connection string, so Fill opens and closes its
                ' own connection rather than using the cnx connection opened above.
                da = New MySqlDataAdapter(sql, constrg)
                Dim cb As MySqlCommandBuilder = New MySqlCommandBuilder(da)
                dt = New DataTable()
                dt.Reset()
                ' The invariant locale makes the table's sorting, filtering and string comparisons
                ' independent of the machine's regional settings.
                dt.Locale = CultureInfo.InvariantCulture

                da.Fill(dt)
                ds.DataSource = dt
                DataGridView1.DataSource = ds

                cnx.cerrarConexion()

                ' The helper columns stay in the table but are hidden. Button11 reads the id
                ' columns by name, and the totals loop reads the two measure columns by position.
                DataGridView1.Columns("orden1").Visible = False
                DataGridView1.Columns("diametro_centesimal").Visible = False
                DataGridView1.Columns("pulgadas_equivalentes").Visible = False

                DataGridView1.Columns("id_diametro").Visible = False
                DataGridView1.Columns("id_tipo_union").Visible = False
                DataGridView1.Columns("id_zona_trabajo").Visible = False
                DataGridView1.Columns("id_schedule").Visible = False
                DataGridView1.Columns("id_rating").Visible = False
                DataGridView1.Columns("id_material").Visible = False
                DataGridView1.Columns("id_circuito").Visible = False
                DataGridView1.Columns("id_spool").Visible = False
                DataGridView1.Columns("id_union").Visible = False

                ' Only cod_union can be edited in the grid; the other visible columns show joined
                ' lookup text.
                DataGridView1.Columns("cod_union").ReadOnly = False
                DataGridView1.Columns("diametro_pulgadas").ReadOnly = True
                DataGridView1.Columns("tipo_union").ReadOnly = True
                DataGridView1.Columns("zona_trabajo").ReadOnly = True
                DataGridView1.Columns("schedule").ReadOnly = True
                DataGridView1.Columns("rating").ReadOnly = True
                DataGridView1.Columns("material").ReadOnly = True
                DataGridView1.Columns("numero_circuito").ReadOnly = True
                DataGridView1.Columns("spool").ReadOnly = True

                DataGridView1.Columns("cod_union").Width = 65
                DataGridView1.Columns("diametro_pulgadas").Width = 100
                DataGridView1.Columns("tipo_union").Width = 75
                DataGridView1.Columns("zona_trabajo").Width = 75
                DataGridView1.Columns("schedule").Width = 100
                DataGridView1.Columns("rating").Width = 75
                DataGridView1.Columns("material").Width = 100
                DataGridView1.Columns("numero_circuito").Width = 75
                DataGridView1.Columns("spool").Width = 75

                DataGridView1.AllowUserToAddRows = False

                cargar_empleados_varias_tablas(ComboBox42, tabla56_3)
                cargar_empleados_varias_tablas(ComboBox43, tabla56_4)
                ' Refilling ComboBox47 can raise its SelectedIndexChanged event. The handler is
                ' detached during the reload and reattached afterwards so that its logic does not
                ' run for the reload.
                RemoveHandler ComboBox47.SelectedIndexChanged, AddressOf ComboBox47_SelectedIndexChanged
                cargar_spool(ComboBox47, tabla56)
                cargar_spool(ComboBox63, tabla56_2)
                AddHandler ComboBox47.SelectedIndexChanged, AddressOf ComboBox47_SelectedIndexChanged
                ' Keeps this binding source so Button11 can later insert copied rows into the same
                ' table, even after the grid has been rebound to tabla59.
                bindingsource_6 = ds

                Dim total_pulgadas, total_pulgadas_operarios As Double
                total_pulgadas = 0
                total_pulgadas_operarios = 0

                ' Cells 18 and 19 are diametro_centesimal and pulgadas_equivalentes, located by
                ' their position in the SELECT list, so adding or reordering selected columns
                ' before them changes what is summed. Example: rows holding 2.5 and 4 in cell 18
                ' give TextBox8 a value of 6.5.
                For Each row In DataGridView1.Rows
                    total_pulgadas += Val(row.cells(18).value)
                    total_pulgadas_operarios += Val(row.cells(19).value)
                Next

                TextBox8.Text = total_pulgadas
                TextBox9.Text = total_pulgadas_operarios

            ElseIf tab_select = 1 Then
                'produccion
                marcar_uniones_produccion()

            ElseIf tab_select = 2 Then
                'remesa
                marcar_uniones_remesa()

            ElseIf tab_select = 5 Then
                '----calculo general por materiales
                calcular_uniones_tipo_material()
                calculo_marcadas_ensayadas()
                desglose_linea()

            ElseIf tab_select = 8 Then
                '-----------------Lista de materiales
                dibujar_materiales()

            End If

            Dim sql_1 As String

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            ' Runs for every tab. MAX without GROUP BY returns exactly one row, which is NULL when
            ' the drawing has no revisions. TextBox1 gets the current revision and TextBox4 the
            ' next one: a maximum of 3 shows 3 and 4, and no revisions show 0 and 1.
            sql_1 = "SELECT max(revision) AS revis FROM gstpr_iso_revision WHERE id_isometrico= " & ComboBox1.SelectedValue

            lect = cnx.consulta(sql_1)

            While lect.Read()
                If IsDBNull(lect("revis")) Then
                    TextBox1.Text = "0"
                    TextBox4.Text = "1"
                Else
                    TextBox1.Text = lect("revis")
                    TextBox4.Text = lect("revis") + 1
                End If
            End While

            lect.Close()
            cnx.cerrarConexion()

            ' The same detach and reattach is used for ComboBox49 while cargar_spool refills it.
            RemoveHandler ComboBox49.SelectedIndexChanged, AddressOf ComboBox49_SelectedIndexChanged
            cargar_spool(ComboBox49, tabla56_1)
            AddHandler ComboBox49.SelectedIndexChanged, AddressOf ComboBox49_SelectedIndexChanged

        Catch ex As Exception
            ' Errors are shown with the Err number in the message and the description as the
            ' dialog title. The connection is closed so the next handler reopens it through its
            ' isOpen check.
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly, Err.Description)
            cnx.cerrarConexion()
        End Try

    End Sub

    ''' <summary>
    ''' Soft delete after confirmation. The drawing row stays in gstpr_iso_isometricos but records
    ''' the deleting employee (_auth_id) and a date. Both drawing searches in Button52 filter on
    ''' fecha_eliminar IS NULL, so the drawing drops out of them.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim respuesta As MsgBoxResult = MsgBox("Va a eliminar un isometrico, desea continuar", MsgBoxStyle.OkCancel, "Eliminar Isometrico")

            If respuesta = MsgBoxResult.Ok Then

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If

                Dim id_isometrico As Long = ComboBox1.SelectedValue()
                Dim fecha_eliminar As Date = DateTimePicker26.Value

                ' The date is written with ToShortDateString and parsed back by STR_TO_DATE with
                ' '%d/%m/%Y'. The stored date is therefore right only when the current culture's
                ' short date pattern is day/month/year with a four-digit year.
                Dim sql As String = "UPDATE gstpr_iso_isometricos SET id_empleado_eliminar = " & _auth_id & " , fecha_eliminar = STR_TO_DATE('" & fecha_eliminar.ToShortDateString & "', '%d/%m/%Y') WHERE id_isometrico = " & id_isometrico
                cnx.manipuladorDatos(sql)
                cnx.cerrarConexion()

            End If

        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly, Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Searches drawings for the id_asunto selected in ComboBox23. When ComboBox1 has text, every
    ''' space-separated word must appear somewhere in cod_isometrico. When the box is empty, all
    ''' non-deleted drawings for that id_asunto are listed and only the revision number is
    ''' refreshed.
    ''' </summary>
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Dim vacio As Integer = 0
        Dim mcod As String
        If ComboBox1.Text = "" Then
            vacio = 1
        Else
            vacio = 0
        End If

        Dim grupo As String = ComboBox1.Text
        grupo.Split(" ")
        ' Split() with no arguments splits on any whitespace, while the words themselves are taken
        ' with Split(" "); for text separated by single spaces, both give the same count.
        Dim len As Integer = grupo.Split().Count
        Dim where_cod As String
        Dim cod_params As New List(Of String)

        ' Each word becomes its own LIKE parameter, and the conditions are ANDed together. Typing
        ' "L2 A" produces "AND cod_isometrico LIKE @cod0 AND cod_isometrico LIKE @cod1" with the
        ' values "%L2%" and "%A%", so a code must contain both. Two spaces in a row yield an empty
        ' word, and its "%%" matches every code.
        For index As Integer = 0 To len - 1
            If index = 0 Then
                mcod = grupo.Split(" ")(index)
                where_cod = where_cod & " AND cod_isometrico LIKE @cod" & index
                cod_params.Add("%" & mcod & "%")

            Else
                mcod = grupo.Split(" ")(index)
                where_cod = where_cod & " AND cod_isometrico LIKE @cod" & index
                cod_params.Add("%" & mcod & "%")

            End If
        Next

        If vacio = 0 Then
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim sql As String = "SELECT id_isometrico, cod_isometrico FROM gstpr_iso_isometricos
            WHERE fecha_eliminar IS NULL AND id_asunto = " & ComboBox23.SelectedValue & where_cod
            Dim da As New MySqlDataAdapter(sql, cnx.conexion)
            For p As Integer = 0 To cod_params.Count - 1
                da.SelectCommand.Parameters.AddWithValue("@cod" & p, cod_params(p))
            Next
            ' tabla30 is cleared and refilled in place, so ComboBox1 stays bound to the same table
            ' object across searches.
            tabla30.Clear()
            da.Fill(tabla30)
            cnx.cerrarConexion()

            ' The selection handler stays attached here, so binding the results can select the
            ' first match and load it through ComboBox1_SelectedIndexChanged.
            ComboBox1.DisplayMember = "cod_isometrico"
            ComboBox1.ValueMember = "id_isometrico"
            ComboBox1.DataSource = tabla30

        ElseIf vacio = 1 Then
            Try

                ComboBox1.ResetText()

                Dim tabla As New DataTable

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If

                Dim sql As String = "SELECT
    i.cod_isometrico,
    i.id_isometrico
       FROM
    gstpr_iso_isometricos AS i
       LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=i.id_diametro
       LEFT JOIN gstpr_iso_system AS s ON s.id_system=i.id_system
       LEFT JOIN gstpr_iso_unidad AS u ON u.id_unidad=i.id_unidad
       LEFT JOIN gstpr_iso_modulo AS m ON m.id_modulo=i.id_modulo
       LEFT JOIN gstpr_iso_linea AS l ON l.id_linea=i.id_linea
       LEFT JOIN gstpr_iso_hoja AS h ON h.id_hoja=i.id_hoja
    WHERE i.fecha_eliminar IS NULL AND i.id_asunto = " & ComboBox23.SelectedValue

                Dim da As New MySqlDataAdapter(sql, cnx.conexion)
                tabla.Clear()
                da.Fill(tabla)
                cnx.cerrarConexion()
                ' Here the handler is detached while ComboBox1 is rebound, so listing every
                ' drawing does not reload the union grid; only the revision number below is
                ' refreshed.
                RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
                ComboBox1.DataSource = tabla

                ComboBox1.DisplayMember = "cod_isometrico"
                ComboBox1.ValueMember = "id_isometrico"

                AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

                ' An empty result leaves no SelectedValue, and the revision box then shows 0.
                If IsNothing(ComboBox1.SelectedValue) Then
                    TextBox1.Text = "0"
                Else

                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If

                    Dim lect_1 As MySqlDataReader
                    Dim sql_1 As String

                    sql_1 = "SELECT max(revision) AS revis FROM gstpr_iso_revision WHERE id_isometrico= " & ComboBox1.SelectedValue

                    lect_1 = cnx.consulta(sql_1)

                    ' The aggregate returns a single row, and IIf maps a NULL maximum (no
                    ' revisions yet) to "0".
                    While lect_1.Read()
                        TextBox1.Text = IIf(IsDBNull(lect_1("revis")), "0", lect_1("revis"))
                    End While
                    lect_1.Close()
                    cnx.cerrarConexion()
                End If
            Catch ex As Exception
                cnx.cerrarConexion()
                MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly, Err.Description)
            End Try
        End If
        ' Closes the connection on every path, including the filtered search, which has already
        ' closed it.
        cnx.cerrarConexion()
    End Sub

    ''' <summary>
    ''' Drafts a batch of new unions as the count is typed into TextBox5, numbered from the start
    ''' value in TextBox16. Each edit rebuilds the grid from tabla59, so the batch is replaced
    ''' rather than extended.
    ''' </summary>
    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        Try

            Dim num_ini As Integer

            ' An empty start number is marked with -1 and stops at the prompt below, so typing -1
            ' itself also gets the prompt. Non-numeric text makes CInt throw and ends in the
            ' Catch.
            If TextBox16.Text = "" Then
                num_ini = -1

            Else

                num_ini = CInt(TextBox16.Text)
            End If

            If num_ini = -1 Then

                MsgBox("Introduzca numero inicial")
            Else

                ' A non-numeric count is wiped. That raises TextChanged again with empty text,
                ' which fails IsNumeric and sets the same empty text, so no further event follows.
                If Not IsNumeric(TextBox5.Text) Then
                    TextBox5.Text = ""

                Else

                    ' Counts above 99 are rejected and the pending batch in tabla59 is emptied. A
                    ' count of 0 or a negative count passes and produces a grid with columns but
                    ' no rows.
                    If Convert.ToInt32(TextBox5.Text) > 99 Then
                        TextBox5.Text = ""

                        tabla59.Rows.Clear()

                    Else

                        Dim num_borrar As Integer = Convert.ToInt32(TextBox5.Text)

                        '---- si tiene filas las borramos todas
                        If DataGridView1.Rows.Count > 0 Then

                            ' Rows and columns from the previous binding are removed before
                            ' tabla59 is rebuilt.
                            For x As Integer = DataGridView1.Rows.Count - 1 To 0 Step -1
                                DataGridView1.Rows.RemoveAt(x)
                            Next
                        End If

                        '----si tiene columnas las borramos todas
                        If DataGridView1.Columns.Count > 0 Then

                            For column As Integer = DataGridView1.Columns.Count - 1 To 0 Step -1
                                DataGridView1.Columns.RemoveAt(column)
                            Next
                        End If

                        tabla59.Rows.Clear()

                        ' tabla59 is reset to the first 18 columns of the union query, all of type
                        ' String. The grid therefore shows the same headings as a loaded drawing,
                        ' without the sort and measure columns.
                        For column As Integer = tabla59.Columns.Count - 1 To 0 Step -1
                            tabla59.Columns.RemoveAt(column)
                        Next

                        tabla59.Columns.Add("cod_union")
                        tabla59.Columns.Add("diametro_pulgadas")
                        tabla59.Columns.Add("tipo_union")
                        tabla59.Columns.Add("zona_trabajo")
                        tabla59.Columns.Add("schedule")
                        tabla59.Columns.Add("rating")
                        tabla59.Columns.Add("material")
                        tabla59.Columns.Add("numero_circuito")
                        tabla59.Columns.Add("spool")
                        tabla59.Columns.Add("id_diametro")
                        tabla59.Columns.Add("id_tipo_union")
                        tabla59.Columns.Add("id_zona_trabajo")
                        tabla59.Columns.Add("id_schedule")
                        tabla59.Columns.Add("id_rating")
                        tabla59.Columns.Add("id_material")
                        tabla59.Columns.Add("id_circuito")
                        tabla59.Columns.Add("id_spool")
                        tabla59.Columns.Add("id_union")

                        ' Codes run upward from the start value: a start of 10 and a count of 3
                        ' give 10, 11 and 12. Every row takes the same descriptions and ids from
                        ' the attribute combos, with -1 for any combo that has no selection.
                        ' id_union is left empty.
                        For num_columnas As Integer = 1 To num_borrar
                            Dim row_borrar As DataRow = tabla59.NewRow
                            row_borrar("cod_union") = num_columnas + (num_ini - 1)
                            row_borrar("diametro_pulgadas") = ComboBox19.Text
                            row_borrar("tipo_union") = ComboBox18.Text
                            row_borrar("zona_trabajo") = ComboBox17.Text
                            row_borrar("schedule") = ComboBox16.Text
                            row_borrar("rating") = ComboBox15.Text
                            row_borrar("material") = ComboBox59.Text
                            row_borrar("numero_circuito") = ComboBox20.Text
                            row_borrar("spool") = ComboBox63.Text
                            row_borrar("id_diametro") = IIf(IsNothing(ComboBox19.SelectedValue), -1, ComboBox19.SelectedValue)
                            row_borrar("id_tipo_union") = IIf(IsNothing(ComboBox18.SelectedValue), -1, ComboBox18.SelectedValue)
                            row_borrar("id_zona_trabajo") = IIf(IsNothing(ComboBox17.SelectedValue), -1, ComboBox17.SelectedValue)
                            row_borrar("id_schedule") = IIf(IsNothing(ComboBox16.SelectedValue), -1, ComboBox16.SelectedValue)
                            row_borrar("id_rating") = IIf(IsNothing(ComboBox15.SelectedValue), -1, ComboBox15.SelectedValue)
                            row_borrar("id_material") = IIf(IsNothing(ComboBox59.SelectedValue), -1, ComboBox59.SelectedValue)
                            row_borrar("id_circuito") = IIf(IsNothing(ComboBox20.SelectedValue), -1, ComboBox20.SelectedValue)
                            row_borrar("id_spool") = IIf(IsNothing(ComboBox63.SelectedValue), -1, ComboBox63.SelectedValue)
                            ' The insert position num_columnas is always one past the current row
                            ' count, and InsertAt with a position beyond the end appends, so the
                            ' rows keep their numeric order.
                            tabla59.Rows.InsertAt(row_borrar, num_columnas)
                        Next

                        ' Clearing the DataSource first makes the grid regenerate its columns from
                        ' tabla59's new schema even when tabla59 was already bound.
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tabla59

                        DataGridView1.AllowUserToAddRows = False

                        ' Uses the same layout as after a load: ids hidden and only cod_union
                        ' editable.
                        DataGridView1.Columns("id_diametro").Visible = False
                        DataGridView1.Columns("id_tipo_union").Visible = False
                        DataGridView1.Columns("id_zona_trabajo").Visible = False
                        DataGridView1.Columns("id_schedule").Visible = False
                        DataGridView1.Columns("id_rating").Visible = False
                        DataGridView1.Columns("id_material").Visible = False
                        DataGridView1.Columns("id_circuito").Visible = False
                        DataGridView1.Columns("id_spool").Visible = False
                        DataGridView1.Columns("id_union").Visible = False

                        DataGridView1.Columns("cod_union").ReadOnly = False
                        DataGridView1.Columns("diametro_pulgadas").ReadOnly = True
                        DataGridView1.Columns("tipo_union").ReadOnly = True
                        DataGridView1.Columns("zona_trabajo").ReadOnly = True
                        DataGridView1.Columns("schedule").ReadOnly = True
                        DataGridView1.Columns("rating").ReadOnly = True
                        DataGridView1.Columns("material").ReadOnly = True
                        DataGridView1.Columns("numero_circuito").ReadOnly = True
                        DataGridView1.Columns("spool").ReadOnly = True

                        DataGridView1.Columns("cod_union").Width = 65
                        DataGridView1.Columns("diametro_pulgadas").Width = 100
                        DataGridView1.Columns("tipo_union").Width = 75
                        DataGridView1.Columns("zona_trabajo").Width = 75
                        DataGridView1.Columns("schedule").Width = 100
                        DataGridView1.Columns("rating").Width = 75
                        DataGridView1.Columns("material").Width = 100
                        DataGridView1.Columns("numero_circuito").Width = 75
                        DataGridView1.Columns("spool").Width = 75

                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("Error numero: " & Err.Number, MsgBoxStyle.OkOnly, Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current union into a new row directly below it in the table behind
    ''' bindingsource_6. tabla59 is first reset to the empty 18-column layout, which discards any
    ''' batch drafted in TextBox5. cod_union and id_union are not copied, so the new row starts
    ''' without a code, to be typed in the editable cod_union column, and without an id.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        tabla59.Rows.Clear()

        For column As Integer = tabla59.Columns.Count - 1 To 0 Step -1
            tabla59.Columns.RemoveAt(column)
        Next

        tabla59.Columns.Add("cod_union")
        tabla59.Columns.Add("diametro_pulgadas")
        tabla59.Columns.Add("tipo_union")
        tabla59.Columns.Add("zona_trabajo")
        tabla59.Columns.Add("schedule")
        tabla59.Columns.Add("rating")
        tabla59.Columns.Add("material")
        tabla59.Columns.Add("numero_circuito")
        tabla59.Columns.Add("spool")
        tabla59.Columns.Add("id_diametro")
        tabla59.Columns.Add("id_tipo_union")
        tabla59.Columns.Add("id_zona_trabajo")
        tabla59.Columns.Add("id_schedule")
        tabla59.Columns.Add("id_rating")
        tabla59.Columns.Add("id_material")
        tabla59.Columns.Add("id_circuito")
        tabla59.Columns.Add("id_spool")
        tabla59.Columns.Add("id_union")

        ' The copy goes into the table behind bindingsource_6, the one loaded for the drawing.
        Dim tabla_copia As DataTable = bindingsource_6.DataSource
        ' Without a current row there is nothing to copy.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' The grid row index is used as the table position. The two line up only while the grid
        ' shows the table's rows in their own order, unsorted and unfiltered.
        Dim index As Integer = DataGridView1.CurrentRow.Index
        Dim rowsCopiar As DataRow = tabla_copia.NewRow
        rowsCopiar("diametro_pulgadas") = DataGridView1.CurrentRow.Cells("diametro_pulgadas").Value
        rowsCopiar("tipo_union") = DataGridView1.CurrentRow.Cells("tipo_union").Value
        rowsCopiar("zona_trabajo") = DataGridView1.CurrentRow.Cells("zona_trabajo").Value
        rowsCopiar("schedule") = DataGridView1.CurrentRow.Cells("schedule").Value
        rowsCopiar("rating") = DataGridView1.CurrentRow.Cells("rating").Value
        rowsCopiar("material") = DataGridView1.CurrentRow.Cells("material").Value
        rowsCopiar("numero_circuito") = DataGridView1.CurrentRow.Cells("numero_circuito").Value
        rowsCopiar("spool") = DataGridView1.CurrentRow.Cells("spool").Value
        rowsCopiar("id_diametro") = DataGridView1.CurrentRow.Cells("id_diametro").Value
        rowsCopiar("id_tipo_union") = DataGridView1.CurrentRow.Cells("id_tipo_union").Value
        rowsCopiar("id_zona_trabajo") = DataGridView1.CurrentRow.Cells("id_zona_trabajo").Value
        rowsCopiar("id_schedule") = DataGridView1.CurrentRow.Cells("id_schedule").Value
        rowsCopiar("id_rating") = DataGridView1.CurrentRow.Cells("id_rating").Value
        rowsCopiar("id_material") = DataGridView1.CurrentRow.Cells("id_material").Value
        rowsCopiar("id_circuito") = DataGridView1.CurrentRow.Cells("id_circuito").Value
        rowsCopiar("id_spool") = DataGridView1.CurrentRow.Cells("id_spool").Value

        ' Inserting at index + 1 places the copy right after the source row. With the last row
        ' selected, the position equals the row count and the copy is appended.
        tabla_copia.Rows.InsertAt(rowsCopiar, index + 1)
    End Sub

    ''' <summary>
    ''' Removes the selected rows from the grid; the method itself issues no database command.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            DataGridView1.Rows.Remove(row)
        Next
    End Sub

End Class
