' Inserts new client materials and material-list elements, and reloads the grid that shows a
' list's elements. One button inserts a client material and refills the two material combos.
' Another inserts a list element, followed by its first state row and its cut-piece row. A third
' runs the same input checks as the second. After element changes, rellenar_tabla_lista_materiales
' reloads DataGridView9 for the list chosen in ComboBox44, with one row per element and one date
' column per state. Database work goes through the shared cnx object, which is opened only when
' closed. SQL is built by joining strings, and the material code and description pass through
' MySqlHelper.EscapeString.
Imports DataGridViewAutoFilter
Imports MySqlConnector
Imports Renci.SshNet
Imports System.ComponentModel
Imports System.Globalization
Imports NorlaLor.Isometrico
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    'crear nuevo material
    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        ' An empty code becomes "x" and stops here. A code typed as exactly "x" is turned away the
        ' same way, and the same holds for the description below.
        Dim cod_material_cliente As String = IIf(String.IsNullOrEmpty(ComboBox46.Text), "x", ComboBox46.Text)
        If (cod_material_cliente = "x") Then
            MsgBox("Falta codigo de cliente")
            Return
        End If
        Dim descripcion As String = IIf(String.IsNullOrEmpty(TextBox50.Text), "x", TextBox50.Text)
        If (descripcion = "x") Then
            MsgBox("Falta descripción de material")
            Return
        End If
        Dim id_linea As String = IIf(IsNothing(ComboBox48.SelectedValue), -1, ComboBox48.SelectedValue)
        Dim id_colada As Long = IIf(IsNothing(ComboBox51.SelectedValue), -1, ComboBox51.SelectedValue)
        Dim id_tipo_material As Long = IIf(IsNothing(ComboBox66.SelectedValue), -1, ComboBox66.SelectedValue)
        Dim id_tipo_pieza As Long = IIf(IsNothing(ComboBox67.SelectedValue), -1, ComboBox67.SelectedValue)
        Dim id_unidad_medida As Long = IIf(IsNothing(ComboBox60.SelectedValue), -1, ComboBox60.SelectedValue)
        ' This check reads the combo's text, not its value, so a blank text gives -1 even if a
        ' value is selected.
        Dim id_limite_aviso As Long = IIf(ComboBox53.Text = "", -1, ComboBox53.SelectedValue)
        Dim id_estandar As Long = IIf(IsNothing(ComboBox52.SelectedValue), -1, ComboBox52.SelectedValue)
        ' Blank text gives the bare word Null for the SQL. Otherwise a comma is read as the
        ' decimal point, e.g. "12,5" becomes 12.5. Text that is not a number makes Decimal.Parse
        ' throw.
        Dim limite_aviso As String = If(String.IsNullOrWhiteSpace(TextBox7.Text), "Null", Decimal.Parse(TextBox7.Text.Replace(",", "."), CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture))
        Dim limite_aviso_material As String = IIf(IsNothing(ComboBox48.SelectedValue), "Null", ComboBox48.SelectedValue)
        ' One radio button in GroupBox39 must be checked. With none, FirstOrDefault gives Nothing
        ' and reading Text throws.
        Dim estandar As String = Me.GroupBox39.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked).Text
        ' Missing ids only ask for confirmation. On Yes they are still inserted: id_colada goes in
        ' as -1 and the others as Null.
        If (id_colada = -1 Or id_tipo_pieza = -1 Or id_unidad_medida = -1 Or id_limite_aviso = -1 Or id_estandar = -1) Then
            Dim option2 = MsgBox("Faltan datos por rellenar (diametro, schedule, rating ...), desea continuar", MsgBoxStyle.YesNo)
            If option2 = MsgBoxResult.No Then
                Return
            End If
        End If
        Try
            ' The selection handler is detached for the insert and attached again before the
            ' combos reload, so the reload and the selection of the new id do run it.
            RemoveHandler ComboBox46.SelectedIndexChanged, AddressOf ComboBox46_SelectedIndexChanged
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            ' Values are matched to the column list by position only, so both lists must keep the
            ' same order and count, 14 each. The ComboBox48 value and the radio text are quoted,
            ' so their fallback Null is stored as text.
            Dim insert_material As String = "INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, cliente, id_material_solvirel, id_tipo_union, id_diametro, id_schedule, id_rating, id_tipo_material, id_usuario, fecha, id_unidad_medida, tipo_pieza, Estandar) VALUES 
('" & MySqlHelper.EscapeString(cod_material_cliente) & "', '" & MySqlHelper.EscapeString(descripcion) & "', " & id_cliente & ", " & id_colada & ", " & IIf(id_tipo_material = -1, "Null", id_tipo_material) & ", " & IIf(id_tipo_pieza = -1, "Null", id_tipo_pieza) & ", " & IIf(id_unidad_medida = -1, "Null", id_unidad_medida) & ", " & IIf(id_limite_aviso = -1, "Null", id_limite_aviso) & ", " & IIf(id_estandar = -1, "Null", id_estandar) & ", " & _auth_id & ", Now(), '" & limite_aviso_material & "', '" & estandar & "', " & limite_aviso & ")"

            cnx.manipuladorDatos(insert_material)
            ' The new id is read before the connection closes and is selected in ComboBox46 once
            ' both combos are refilled.
            Dim id_nuevo_material As Integer = cnx.ultimo_id("gstpr_prod_list_material_cliente")
            cnx.cerrarConexion()
            AddHandler ComboBox46.SelectedIndexChanged, AddressOf ComboBox46_SelectedIndexChanged
            cargar_materiales_lista(ComboBox45, tabla53)
            cargar_materiales_lista_sin_descripcion(ComboBox46, tabla52)
            ComboBox46.SelectedValue = id_nuevo_material
            MsgBox("Se ha creado un nuevo material")
        Catch ex As Exception
            ' RemoveHandler on a detached handler does nothing, so this pair leaves exactly one
            ' attachment whether the failure came before or after the handler was attached again.
            RemoveHandler ComboBox46.SelectedIndexChanged, AddressOf ComboBox46_SelectedIndexChanged
            AddHandler ComboBox46.SelectedIndexChanged, AddressOf ComboBox46_SelectedIndexChanged
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
        ' This line also runs after an error, which skips the close inside the Try.
        cnx.cerrarConexion()
    End Sub


    ' Añadirnuevo elemento de la lista de materiales
    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click

        Dim id_lista As Integer = ComboBox44.SelectedValue
        Dim id_colada As Integer = ComboBox50.SelectedValue
        ' The control text is converted to Double using the current culture.
        Dim cantidad As Double = NumericUpDown7.Text
        Dim fecha_limite As Date = DateTimePicker12.Value
        Dim id_material As Integer = ComboBox45.SelectedValue
        ' Only the date parts are compared, so today's date is accepted.
        If (fecha_limite.Date < Today) Then
            MsgBox("La fecha limite tiene que ser mayor o igual que la fecha de solicitud")
            Return
        End If
        If (ComboBox44.Text = "") Then
            MsgBox("Falta seleccionar lista de materiales")
            Return
        End If
        If (ComboBox45.Text = "") Then
            MsgBox("Falta introducir material")
            Return
        End If
        If (NumericUpDown7.Text = "" Or NumericUpDown7.Text = 0) Then
            MsgBox("Falta introducir cantidad")
            Return
        End If
        If (DateTimePicker12.Text = "") Then
            MsgBox("seleccione una fecha")
            Return
        End If
        If (ComboBox50.Text = "") Then
            MsgBox("Falta introducir colada")
            Return
        End If

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' A quantity of 2,5 is written as 2.5. The limit date goes through ToShortDateString and a
        ' day/month/year STR_TO_DATE pattern.
        Dim insert_elemento As String = "INSERT INTO gstpr_prod_list_elementosdelalista (id_lista, id_material, cantidad, fecha_limite, colada, usuario, fecha_creacion)
        VALUES (" & id_lista & ", " & id_material & ", " & cantidad.ToString().Replace(",", ".") & ", STR_TO_DATE('" & fecha_limite.ToShortDateString() & "', '%d/%m/%Y'), " & id_colada & ", " & _auth_id & ", Now())"
        cnx.manipuladorDatos(insert_elemento)

        ' These inserts must keep this order, because the new element id feeds both the state row
        ' and the cut-piece row.
        Dim id_elemento As Integer = cnx.ultimo_id("gstpr_prod_list_elementosdelalista")
        ' State 1 is the one the listing shows in its Solicitado column.
        insert_elemento = "INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha, usuario)
        VALUES (" & id_elemento & ", 1, Now(), " & _auth_id & ")"
        cnx.manipuladorDatos(insert_elemento)

        ' Length is the first space-separated word of Label203 with its comma made a dot, e.g.
        ' "6,5 m" gives 6.5. The whole and remainder piece counts start at 0.
        insert_elemento = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES
(" & id_elemento & ", " & cantidad.ToString().Replace(",", ".") & ", " & Label203.Text.Split(" "c)(0).ToString().Replace(",", ".") & ", 0, 0, Null, Null, " & _auth_id & ", Now())"
        cnx.manipuladorDatos(insert_elemento)

        cnx.cerrarConexion()
        rellenar_tabla_lista_materiales()

        MsgBox("Se ha añadido un nuevo elemento a la lista de material")


    End Sub
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        Dim id_lista As Integer = ComboBox44.SelectedValue
        Dim id_material As Integer = ComboBox45.SelectedValue
        Dim id_colada As Integer = ComboBox50.SelectedValue
        Dim cantidad As Double = NumericUpDown7.Text
        Dim fecha_limite As Date = DateTimePicker12.Value
        Dim id_material_O As Integer = ComboBox45.SelectedValue
        ' Unlike the add button, this compares the full timestamp with Now, so the picker's time
        ' of day decides whether today's date passes.
        If (fecha_limite < Now()) Then
            MsgBox("La fecha limite tiene que ser mayor o igual que la fecha de solicitud")
            Return
        End If
        If (ComboBox44.Text = "") Then
            MsgBox("Falta seleccionar lista de materiales")
            Return
        End If
        If (ComboBox45.Text = "") Then
            MsgBox("Falta introducir material")
            Return
        End If
        If (NumericUpDown7.Text = "" Or NumericUpDown7.Text = 0) Then
            MsgBox("Falta introducir cantidad")
            Return
        End If
        If (DateTimePicker12.Text = "") Then
            MsgBox("seleccione una fecha")
            Return
        End If
        If (ComboBox50.Text = "") Then
            MsgBox("Falta introducir colada")
            Return
        End If

        cnx.cerrarConexion()
        rellenar_tabla_lista_materiales()

        MsgBox("Se ha modificado el elemento de la lista de material")


    End Sub

    Private Sub rellenar_tabla_lista_materiales()
        ' DataGridView13 is hidden and DataGridView9 shown, so only this grid is visible after a
        ' reload.
        DataGridView13.Visible = False
        DataGridView9.Visible = True
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' Each state column gathers that state's distinct dates, joined by "_". The IF gives an
        ' empty string for rows of other states, so an element with several states also gets an
        ' empty entry and a stray "_". With no list selected, -1 is used as id_lista.
        Dim sql As String = "SELECT 
l.id_elementos_lista,
l.id_material,
CONCAT(mc.cod_material_cliente, ' - ', mc.descripcion) as Material,
l.cantidad,
l.colada,
l.fecha_limite,
GROUP_CONCAT(DISTINCT IF( e.id_estado=1, IFNULL(e.fecha,''),'') SEPARATOR '_') AS Solicitado,
GROUP_CONCAT(DISTINCT IF( e.id_estado=2, IFNULL(e.fecha,''),'') SEPARATOR '_') as Prevision_entrega,
GROUP_CONCAT(DISTINCT IF( e.id_estado=3, IFNULL(e.fecha,''),'') SEPARATOR '_') as reclamado,
GROUP_CONCAT(DISTINCT IF( e.id_estado=4, IFNULL(e.fecha,''),'') SEPARATOR '_') as Recepcionado
FROM gstpr_prod_list_elementosdelalista as l
LEFT JOIN gstpr_prod_list_estadoselementos as e on e.id_elemento=l.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as mc on mc.id_material=l.id_material
WHERE l.id_lista = " & IIf(IsNothing(ComboBox44.SelectedValue), -1, ComboBox44.SelectedValue) & " GROUP BY l.id_elementos_lista"
        ' The adapter gets the connection string, not cnx's open connection, so it opens and
        ' closes a connection of its own.
        Dim cadena_conexion = cnx.conectionString

        Dim dataAdapter As New MySqlDataAdapter
        Dim bSource As New BindingSource

        ' conjunto de resultados que devuelve la consulta SQL
        dataAdapter = New MySqlDataAdapter(sql, cadena_conexion)

        ' construir objeto commandBuilder que automáticamente genera las consultas
        Dim commandBuilder As New MySqlCommandBuilder(dataAdapter)

        ' A new table on each call keeps rows from an earlier list out of the grid.
        Dim Tabla_elementos_lista_materiales As New DataTable
        Tabla_elementos_lista_materiales.Reset()
        Tabla_elementos_lista_materiales.Locale = System.Globalization.CultureInfo.InvariantCulture
        dataAdapter.Fill(Tabla_elementos_lista_materiales)

        bSource.DataSource = Tabla_elementos_lista_materiales

        DataGridView9.DataSource = bSource

        ' Columns are looked up by the query's aliases. Renaming one in the SQL makes
        ' Columns(name) return Nothing, and the property set then throws.
        DataGridView9.Columns("id_elementos_lista").Visible = True
        DataGridView9.Columns("id_elementos_lista").ReadOnly = True
        DataGridView9.Columns("id_material").Visible = False
        DataGridView9.Columns("Material").Width = 350
        DataGridView9.Columns("cantidad").Width = 120
        DataGridView9.Columns("colada").Width = 120
        DataGridView9.Columns("fecha_limite").Width = 120
        DataGridView9.Columns("Solicitado").Width = 120
        DataGridView9.Columns("Prevision_entrega").Width = 120
        DataGridView9.Columns("reclamado").Width = 120
        DataGridView9.Columns("Recepcionado").Width = 120

        DataGridView9.Columns("Material").ReadOnly = True
        DataGridView9.Columns("cantidad").ReadOnly = True
        DataGridView9.Columns("colada").ReadOnly = True
        DataGridView9.Columns("fecha_limite").ReadOnly = True
        DataGridView9.Columns("Solicitado").ReadOnly = True
        DataGridView9.Columns("Prevision_entrega").ReadOnly = True
        DataGridView9.Columns("reclamado").ReadOnly = True
        DataGridView9.Columns("Recepcionado").ReadOnly = True

        DataGridView9.AllowUserToAddRows = False
        cnx.cerrarConexion()

    End Sub

End Class
