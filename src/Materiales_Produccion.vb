' Loads material data from MySQL into DataTables, builds row filters for grids and list boxes, and
' writes customer materials, first- and second-level material lists, list elements and their
' supply states. Each database method creates its own Conexion, opens it, runs its statements and
' closes it. Reads clear a DataTable field in place and return that same object, so anything bound
' to it sees the new rows. Writes read the ControlMateriales form's bloqueo_acciones to decide
' whether to prompt, colour Button108 through confirmacion_acciones, then click a button on that
' form. State changes first close the element's open state row and then insert a new one, and the
' reads treat the row with a null fecha_fin_estado as the current state.
Imports System.Globalization
Imports MySqlConnector
Public Class Materiales_Produccion
    ''' <summary>
    ''' Concatenated unquoted into every INSERT and UPDATE as the user id, so it must hold numeric
    ''' text.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' Set only by the constructor; GetListasdeMateriales and Getproveedores take their own asunto
    ''' argument, which hides this field inside them.
    ''' </summary>
    Public asunto As Integer
    ''' <summary>
    ''' Read only by establecer_cliente, which turns it into the customer filter used by
    ''' GetMateriales.
    ''' </summary>
    Public id_cliente As Integer
    ''' <summary>
    ''' Reader shared by GetExisteMaterial, CantidadRecibidaAnterior and LargoElemento; each closes
    ''' it on both the rows and no-rows paths before it closes its connection.
    ''' </summary>
    Dim lect As MySqlDataReader
    Dim todoslistaMateriales As New DataTable
    Dim todosTipoMaterialesCliente As New DataTable
    Dim todosTipoUnion As New DataTable
    Dim todosDiametro As New DataTable
    Dim todosDiametro2 As New DataTable
    Dim todosSchedule As New DataTable
    Dim todosRating As New DataTable
    Dim todosClasesMateriales As New DataTable
    Dim todosListasdeMateriales As New DataTable
    Dim todosListasdeMateriales2nivel As New DataTable
    Dim todosUnidadesMedida As New DataTable
    Dim todosProveedores As New DataTable
    Dim todosRellenarListaMateriales As New DataTable
    Dim todosDatosEstado As New DataTable


    ''' <summary>
    ''' The String arguments are assigned to the Integer fields asunto and id_cliente through
    ''' implicit conversion, so non-numeric text throws InvalidCastException here.
    ''' </summary>
    Sub New(ByVal asunto As String, _auth_id As String, id_cliente As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
    End Sub


    ''' <summary>
    ''' Returns the customer materials that are not soft-deleted, with the customer condition taken
    ''' from the form's radio buttons, ordered by customer code. Foreign keys such as Diametro and
    ''' Schedule come back as raw ids, not names.
    ''' </summary>
    Public Function GetMateriales() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim cliente As String
        Dim vcliente As String = establecer_cliente()

        ' Maps establecer_cliente's three results to a WHERE suffix: "" adds nothing, " IS NULL "
        ' gives " AND cliente  IS NULL ", and an id such as 42 gives " AND cliente = 42".
        If vcliente = "" Then
            cliente = ""
        ElseIf vcliente = " IS NULL " Then
            cliente = " AND cliente " & vcliente
        Else
            cliente = " AND cliente = " & vcliente
        End If

        Dim consulta = "SELECT id_material, 
cod_material_cliente as Cod_cliente, 
descripcion as Descripcion, 
cliente AS Cliente, 
id_material_solvirel AS Material_Solvirel, 
tipo_pieza as Tipo, 
id_tipo_union AS tipo_union, 
id_diametro AS Diametro, 
id_schedule AS Schedule, 
id_rating AS Rating, 
id_tipo_material AS Material, 
Estandar AS Standar,
id_unidad_medida AS Unidad_medida 
FROM gstpr_prod_list_material_cliente WHERE f_eliminar IS NULL " & cliente & " ORDER BY cod_material_cliente"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todoslistaMateriales.Clear()
        adaptador.Fill(todoslistaMateriales)

        conex.cerrarConexion()
        Return todoslistaMateriales
    End Function

    ''' <summary>
    ''' Builds a fixed one-column table of piece types in memory; no query is run.
    ''' </summary>
    Public Function GetTipo_materialesCliente() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If


        ' Reset drops the column schema as well as the rows; Clear would keep the "tipo" column
        ' and the Columns.Add below would then throw a duplicate-name error on the second call.
        todosTipoMaterialesCliente.Reset()
        todosTipoMaterialesCliente.Columns.Add("tipo", GetType(String))
        todosTipoMaterialesCliente.Rows.Add("Chapa")
        todosTipoMaterialesCliente.Rows.Add("Tuberia")
        todosTipoMaterialesCliente.Rows.Add("Accesorio")

        conex.cerrarConexion()
        Return todosTipoMaterialesCliente
    End Function

    Public Function GetUnidadesMedida() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If

        ' Reset for the same reason as in GetTipo_materialesCliente, so the fixed unit list can be
        ' rebuilt on every call.
        todosUnidadesMedida.Reset()
        todosUnidadesMedida.Columns.Add("tipo", GetType(String))
        todosUnidadesMedida.Rows.Add("Kg")
        todosUnidadesMedida.Rows.Add("Mts")
        todosUnidadesMedida.Rows.Add("Lt")
        todosUnidadesMedida.Rows.Add("Gr")
        todosUnidadesMedida.Rows.Add("Ud")

        conex.cerrarConexion()
        Return todosUnidadesMedida
    End Function

    ''' <summary>
    ''' The lookup methods return nombre/codigo pairs, the column names Get_Listbox reads when it
    ''' fills its items.
    ''' </summary>
    Public Function GetTipoUnion() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT tipo_union AS nombre, id_tipo_union AS codigo FROM gstpr_iso_tipo_union"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosTipoUnion.Clear()
        adaptador.Fill(todosTipoUnion)

        conex.cerrarConexion()
        Return todosTipoUnion
    End Function

    Public Function GetDiametro() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT diametro_pulgadas AS nombre, id_diametro AS codigo FROM gstpr_iso_diametros"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosDiametro.Clear()
        adaptador.Fill(todosDiametro)


        conex.cerrarConexion()
        Return todosDiametro
    End Function

    ''' <summary>
    ''' Same query as GetDiametro but filled into its own table, so refreshing one diameter table
    ''' does not clear the rows of the other.
    ''' </summary>
    Public Function GetDiametro2() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT diametro_pulgadas AS nombre, id_diametro AS codigo FROM gstpr_iso_diametros"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosDiametro2.Clear()
        adaptador.Fill(todosDiametro2)


        conex.cerrarConexion()
        Return todosDiametro2
    End Function

    Public Function GetSchedule() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT schedule AS nombre, id_schedule AS codigo FROM gstpr_iso_schedule"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosSchedule.Clear()
        adaptador.Fill(todosSchedule)


        conex.cerrarConexion()
        Return todosSchedule
    End Function

    Public Function GetRating() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT rating AS nombre, id_rating AS codigo FROM gstpr_iso_rating"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosRating.Clear()
        adaptador.Fill(todosRating)


        conex.cerrarConexion()
        Return todosRating
    End Function

    Public Function GetClasesMateriales() As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT material_base AS nombre, id_material_base AS codigo FROM gstpr_calidad_material_base"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosClasesMateriales.Clear()
        adaptador.Fill(todosClasesMateriales)


        conex.cerrarConexion()
        Return todosClasesMateriales
    End Function

    ''' <summary>
    ''' Each space-separated word of the TextBox becomes a group of LIKE tests OR-ed over every
    ''' String column, and the groups are AND-ed, so a row stays only if each word appears in at
    ''' least one text column. With string columns A and B, "tubo 2" gives "(A like '%tubo%' or B
    ''' like '%tubo%')and (A like '%2%' or B like '%2%')". The filter is applied through a
    ''' BindingSource over dt, and the object returned is dt itself.
    ''' </summary>
    Public Function GetFiltroDatagrid(ByVal dt As DataTable, tb As TextBox) As DataTable
        Dim filtro_total As String = ""
        Dim filtro_campo As String = ""
        Dim columna As String = ""
        ' Two consecutive spaces yield an empty word, whose pattern '%%' matches any non-null
        ' text.
        Dim num_palabras As Integer = tb.Text.Split(" ").Count

        For i = 0 To num_palabras - 1
            Dim palabra As String = tb.Text.Split(" ")(i)

            ' The two branches build the same OR group; the first word starts filtro_total and
            ' each later word appends with "and".
            If i = 0 Then
                Dim count_columnas As Integer = 0
                For Each cl As DataColumn In dt.Columns
                    columna = cl.ColumnName
                    ' Only String columns are searched, so numeric columns such as ids never match
                    ' a word.
                    If cl.DataType Is Type.GetType("System.String") Then
                        If count_columnas = 0 Then
                            filtro_campo = columna & " like " & "'%" & palabra & "%'"
                        Else
                            filtro_campo = filtro_campo + " or " + columna & " like " & "'%" & palabra & "%'"
                        End If
                        count_columnas = (count_columnas + 1)
                    End If
                Next
                ' filtro_campo is rebuilt from scratch for each word because count_columnas starts
                ' at 0 and the first matching column assigns instead of appending.
                filtro_total = "(" + filtro_campo + ")"
            Else
                Dim count_columnas As Integer = 0
                For Each cl As DataColumn In dt.Columns
                    columna = cl.ColumnName
                    If cl.DataType Is Type.GetType("System.String") Then
                        If count_columnas = 0 Then
                            filtro_campo = columna & " like " & "'%" & palabra & "%'"
                        Else
                            filtro_campo = filtro_campo + " or " + columna & " like " & "'%" & palabra & "%'"
                        End If
                        count_columnas = (count_columnas + 1)
                    End If
                Next
                filtro_total = filtro_total + "and (" + filtro_campo + ")"

            End If
        Next
        Dim dv As New BindingSource
        dv.DataSource = dt
        dv.Filter = filtro_total
        Return dv.DataSource
    End Function

    ''' <summary>
    ''' Same word-by-word filter as GetFiltroDatagrid, with the words taken from a string argument
    ''' instead of a TextBox.
    ''' </summary>
    Public Function GetFiltroDatagrid_por_Button(ByVal dt As DataTable, ByVal bt As String) As DataTable
        Dim filtro_total As String = ""
        Dim filtro_campo As String = ""
        Dim columna As String = ""
        Dim num_palabras As Integer = bt.Split(" ").Count

        For i = 0 To num_palabras - 1
            Dim palabra As String = bt.Split(" ")(i)

            If i = 0 Then
                Dim count_columnas As Integer = 0
                For Each cl As DataColumn In dt.Columns
                    columna = cl.ColumnName
                    If cl.DataType Is Type.GetType("System.String") Then
                        If count_columnas = 0 Then
                            filtro_campo = columna & " like " & "'%" & palabra & "%'"
                        Else
                            filtro_campo = filtro_campo + " or " + columna & " like " & "'%" & palabra & "%'"
                        End If
                        count_columnas = (count_columnas + 1)
                    End If
                Next
                filtro_total = "(" + filtro_campo + ")"
            Else
                Dim count_columnas As Integer = 0
                For Each cl As DataColumn In dt.Columns
                    columna = cl.ColumnName
                    If cl.DataType Is Type.GetType("System.String") Then
                        If count_columnas = 0 Then
                            filtro_campo = columna & " like " & "'%" & palabra & "%'"
                        Else
                            filtro_campo = filtro_campo + " or " + columna & " like " & "'%" & palabra & "%'"
                        End If
                        count_columnas = (count_columnas + 1)
                    End If
                Next
                filtro_total = filtro_total + "and (" + filtro_campo + ")"

            End If
        Next
        Dim dv As New BindingSource
        dv.DataSource = dt
        dv.Filter = filtro_total
        Return dv.DataSource
    End Function

    ''' <summary>
    ''' Filters one column, converted to text so numeric columns can also be matched, joining the
    ''' words with and_or. For tb "3 4", campo1 "Diametro" and and_or "or":
    ''' "Convert(Diametro,'System.String') like '%3%' or Convert(Diametro,'System.String') like
    ''' '%4%'".
    ''' </summary>
    Public Function GetFiltroDatagrid_uncampo(ByVal and_or As String, ByVal dt As DataTable, ByVal tb As String, ByVal campo1 As String) As DataTable
        Dim filtro_total As String
        Dim num_palabras As Integer = tb.Split(" ").Count
        For i = 0 To num_palabras - 1
            Dim palabra As String = tb.Split(" ")(i)
            If i = 0 Then
                ' The "#" test compares the whole of tb, so only a lone "#" yields an empty
                ' filter, which shows every row.
                If tb = "#" Then
                    filtro_total = ""
                Else
                    filtro_total = "Convert(" + campo1 + ",'System.String') like " & "'%" & palabra & "%'"
                End If
            Else
                If tb = "#" Then
                    filtro_total = ""
                Else
                    filtro_total = filtro_total + " " + and_or + " " + "Convert(" + campo1 + ",'System.String') like " + "'%" & palabra & "%'"
                End If
            End If
        Next
        Dim dv As New BindingSource
        dv.DataSource = dt
        dv.Filter = filtro_total
        Return dv.DataSource
    End Function

    ''' <summary>
    ''' Returns the id of a non-deleted material whose code or description equals the given one, 0
    ''' when there is none, and -1 when the id is NULL. There is no declared return type, so the
    ''' result is an Object; callers compare it with 0.
    ''' </summary>
    Public Function GetExisteMaterial(ByVal cod_cliente As String, descripcion As String)
        Dim cont As Integer = 0
        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If

        Dim consulta As String = "SELECT id_material FROM gstpr_prod_list_material_cliente WHERE f_eliminar IS NULL AND (cod_material_cliente= '" & escapar(cod_cliente) & "' OR descripcion = '" & escapar(descripcion) & "')"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        lect = conex.consulta(consulta)
        If lect.HasRows() = True Then
            While lect.Read()
                ' When several materials match the code or the description, the loop keeps the id
                ' of the last row read.
                cont = IIf(IsDBNull(lect("id_material")), -1, lect("id_material"))
            End While
            lect.Close()
        Else
            cont = 0
            lect.Close()
        End If

        conex.cerrarConexion()
        Return cont

    End Function

    ''' <summary>
    ''' accion 14 inserts, 15 updates and 16 soft-deletes by setting f_eliminar, which every read in
    ''' this class filters out. Id arguments arrive as text; a value equal to -1 becomes SQL Null.
    ''' Each comparison with -1 converts the string to a number, so non-numeric text there throws
    ''' InvalidCastException.
    ''' </summary>
    Public Sub acciones_materiales(accion As Integer, id_material As String, cod_material_cliente As String, descripcion As String, cliente As String, id_material_solvirel As String, tipo_pieza As String, id_tipo_union As String, id_diametro As String, id_diametro_menor As String,
                                   id_schedule As String, id_rating As String, id_tipo_material As String, Estandar As String, id_unidad_medida As String)
        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta As String
        Dim consulta2 As Integer = 1
        ' The prompt appears only when bloqueo_acciones is 0; any answer other than Yes, including
        ' Cancel, stops the action, and any other value of the flag skips the prompt.
        If ControlMateriales.bloqueo_acciones = 0 Then
            If MsgBox("Va a Añadir/modificar/eliminar un elemento de la base de datos, si lo añade compruebe que codigo y descripcion son nuevos, quiere continuar", MsgBoxStyle.YesNoCancel) <> vbYes Then
                consulta2 = 0
            End If
        End If
        If consulta2 = 1 Then
            ' The insert runs only when no non-deleted material has the same code or description.
            ' GetExisteMaterial opens a connection of its own for this check.
            If accion = 14 Then
                If GetExisteMaterial(cod_material_cliente, descripcion) = 0 Then
                    ' cliente and Estandar pass through numero, so "Null" becomes SQL Null and
                    ' "12,5" becomes 12.5. Text fields go through escapar. IIf evaluates both of
                    ' its branches, so every branch expression must be valid even when it is not
                    ' chosen.
                    consulta = "INSERT INTO gstpr_prod_list_material_cliente (cod_material_cliente, descripcion, cliente, id_material_solvirel, id_tipo_union, id_diametro, id_diametro_menor, id_schedule, id_rating, id_tipo_material, id_usuario, 
fecha, id_unidad_medida, tipo_pieza, Estandar) VALUES 
('" + escapar(cod_material_cliente) + "', '" + escapar(descripcion) + "', " + numero(cliente) + ", " & IIf(id_material_solvirel = -1, "Null", id_material_solvirel) & ", " &
                    IIf(id_tipo_union = -1, "Null", id_tipo_union) & ",
" & IIf(id_diametro = -1, "Null", id_diametro) & ", " & IIf(id_diametro_menor = -1, "Null", id_diametro_menor) & ", " & IIf(id_schedule = -1, "Null", id_schedule) & ", " & IIf(id_rating = -1, "Null", id_rating) & ", " & IIf(id_tipo_material = -1, "Null", id_tipo_material) & ", 
" & _auth_id & ", Now(), '" & escapar(id_unidad_medida) & "', '" & escapar(tipo_pieza) & "', " & numero(Estandar) & ")"
                    conex.manipuladorDatos(consulta)
                    ' Both branches paint the button green; the flag only decides whether a
                    ' message box also appears.
                    If ControlMateriales.bloqueo_acciones = 1 Then
                        confirmacion_acciones(1)
                    Else
                        confirmacion_acciones(1)
                        MsgBox("Se ha añadido el material " & cod_material_cliente & ", " & descripcion & ".")
                    End If
                Else
                    If ControlMateriales.bloqueo_acciones = 1 Then
                        confirmacion_acciones(3)
                    Else
                        confirmacion_acciones(3)
                        MsgBox("Acción no permitida, codigo cliente o descripcion ya existen")
                    End If
                    ' Leaves before the Button100 click at the end of the method, so a refused
                    ' insert does not trigger it.
                    Exit Sub
                End If
            ElseIf accion = 15 Then
                ' The update does not touch the cliente column and stamps f_modificar and
                ' e_modificar. id_material goes through numero, so the text "Null" gives "WHERE
                ' id_material = Null", which matches no row.
                consulta = "UPDATE gstpr_prod_list_material_cliente SET f_modificar=  Now(), e_modificar = " + _auth_id + ", cod_material_cliente = '" + escapar(cod_material_cliente) + "', descripcion = '" + escapar(descripcion) + "', 
id_material_solvirel = " & IIf(id_material_solvirel = -1, "Null", id_material_solvirel) & ", id_tipo_union = " & IIf(id_tipo_union = -1, "Null", id_tipo_union) & ", 
id_diametro = " & IIf(id_diametro = -1, "Null", id_diametro) & ", 
id_diametro_menor = " & IIf(id_diametro_menor = -1, "Null", id_diametro_menor) & ", id_schedule = " & IIf(id_schedule = -1, "Null", id_schedule) & ", id_rating = " & IIf(id_rating = -1, "Null", id_rating) & ", 
id_tipo_material = " & IIf(id_tipo_material = -1, "Null", id_tipo_material) & ", id_unidad_medida = '" & escapar(id_unidad_medida) & "', tipo_pieza = '" & escapar(tipo_pieza) & "', Estandar = " & numero(Estandar) & " 
WHERE id_material = " & numero(id_material)
                conex.manipuladorDatos(consulta)
                If ControlMateriales.bloqueo_acciones = 1 Then
                    confirmacion_acciones(1)
                Else
                    confirmacion_acciones(1)
                    MsgBox("Se ha modificado el material " & cod_material_cliente & ", " & descripcion & ".")
                End If
            ElseIf accion = 16 Then
                ' Soft delete: the row stays in the table with f_eliminar and e_eliminar set.
                consulta = "UPDATE gstpr_prod_list_material_cliente SET f_eliminar= Now(), e_eliminar = " + _auth_id + " WHERE id_material = " & numero(id_material)
                conex.manipuladorDatos(consulta)
                If ControlMateriales.bloqueo_acciones = 1 Then
                    confirmacion_acciones(1)
                Else
                    confirmacion_acciones(1)
                    MsgBox("Se ha eliminado el material " & cod_material_cliente & ", " & descripcion & ".")
                End If
            End If
            conex.cerrarConexion()
            ' Runs the Click handler of the form's Button100 after every completed material
            ' action.
            ControlMateriales.Button100.PerformClick()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The three radio buttons are tested in order, so if more than one is checked the later one
    ''' wins: 72 over 71, and 71 over 70.
    ''' </summary>
    Public Function establecer_cliente() As String
        Dim cliente As String
        If ControlMateriales.RadioButton70.Checked = True Then
            cliente = ""
        End If
        If ControlMateriales.RadioButton71.Checked = True Then
            cliente = id_cliente
        End If
        If ControlMateriales.RadioButton72.Checked = True Then
            cliente = " IS NULL "
        End If
        Return cliente
    End Function

    ''' <summary>
    ''' Returns the non-deleted first-level lists of the given asunto as codigo, nombre and
    ''' fecha_limite, ordered by the nombre alias.
    ''' </summary>
    Public Function GetListasdeMateriales(asunto As Integer)
        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT id_lista_mat AS codigo, lista_materiales AS nombre, fecha_limite FROM gstpr_prod_list_listademateriales WHERE id_asunto= " & asunto & " AND f_eliminar IS NULL ORDER BY nombre"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosListasdeMateriales.Clear()
        adaptador.Fill(todosListasdeMateriales)

        conex.cerrarConexion()
        Return todosListasdeMateriales
    End Function

    ''' <summary>
    ''' Reads the codigo of every row of a first-level grid and returns the non-deleted second-level
    ''' lists whose id_lista_original is one of them. With grid rows 5 and 9 the condition is "IN
    ''' (5, 9)". Origen is 'Interna' when the origin column is NULL and 'Cliente' otherwise.
    ''' </summary>
    Public Function GetListasdeMateriales2nivel(asunto As Integer, Optional listas_1_nivel As DataGridView = Nothing)
        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If

        Dim v_id_listas As New ArrayList
        ' Stays NULL, which matches no list, when the first-level grid has no rows.
        Dim listas As String = "NULL"
        ' The first-level grid of the form that asks (Isometrico passes its own; ControlMateriales by default).
        For Each c As DataGridViewRow In If(listas_1_nivel, ControlMateriales.DataGridView24).Rows
            ' The grid must have a column named codigo, which is the alias that
            ' GetListasdeMateriales gives to the list id.
            Dim valor As String = c.Cells("codigo").Value
            v_id_listas.Add(valor)
        Next

        Dim cont2 As Integer = 0

        ' cont2 marks the first id, so the joined list has no leading comma.
        For Each value As Object In v_id_listas
            If cont2 = 0 Then
                listas = value
            Else
                listas = listas & ", " & value
            End If
            cont2 = cont2 + 1
        Next

        Dim consulta = "SELECT id_lista_materiales2 AS codigo, lista_materiales2 AS nombre, if(solvirel_cliente IS NULL, 'Interna', 'Cliente') as Origen, id_lista_original FROM gstpr_prod_list_listademateriales_2_nivel WHERE id_lista_original IN (" & listas & ") AND f_eliminar IS NULL ORDER BY nombre"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosListasdeMateriales2nivel.Clear()
        adaptador.Fill(todosListasdeMateriales2nivel)

        conex.cerrarConexion()
        Return todosListasdeMateriales2nivel
    End Function
    ''' <summary>
    ''' nivel 1 acts on first-level lists and nivel 2 on second-level lists; accion 3 inserts, 4
    ''' updates and 5 soft-deletes. Unlike acciones_materiales, the prompt is shown whatever
    ''' bloqueo_acciones holds. Sentinels become SQL Null: fecha_limite "#", id_isometrico -1,
    ''' origenlistamateriales "Null", proveedor -1, and albaran "" or -1. Afterwards level 1 clicks
    ''' Button117 and level 2 clicks Button119.
    ''' </summary>
    Public Sub acciones_listas_materiales(nivel As Integer, accion As Integer, id_ As Integer, lista_materiales As String, id_isometrico As Integer, asunto_l As String, fecha_limite As String, origenlistamateriales As String, proveedor As String, albaran As String, lista_original As Integer)
        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta As String
        '1ºnivel
        If MsgBox("Va a Añadir/modificar/eliminar una lista de mariales (de " & nivel & "º nivel) a la base de datos, quiere continuar", MsgBoxStyle.YesNoCancel) = vbYes Then
            If nivel = 1 Then
                If accion = 3 Then
                    ' A list already exists when one of the same name, not deleted, is in the same asunto.
                    Dim existe As New MySqlCommand("SELECT COUNT(*) FROM gstpr_prod_list_listademateriales WHERE f_eliminar IS NULL AND id_asunto = @id_asunto AND lista_materiales = @lista", conex.conexion)
                    ' numero returns the id as invariant text; AddWithValue sends it as a string
                    ' parameter for the comparison.
                    existe.Parameters.AddWithValue("@id_asunto", numero(asunto_l))
                    existe.Parameters.AddWithValue("@lista", lista_materiales)
                    ' COUNT(*) comes back as a number; only 0 lets the insert run.
                    If existe.ExecuteScalar() = 0 Then
                        ' Any fecha_limite other than "#" is escaped and inserted as a quoted
                        ' literal.
                        consulta = "INSERT INTO gstpr_prod_list_listademateriales (lista_materiales, id_asunto, id_usuario, fecha_limite, id_isometrico, fecha_creacion) VALUES ('" + escapar(lista_materiales) + "', 
" + numero(asunto_l) + ", " + _auth_id + ", " & IIf(fecha_limite = "#", "Null", "'" & escapar(fecha_limite) & "'") & ", " & IIf(id_isometrico = -1, "Null", id_isometrico) & ", Now())"
                        conex.manipuladorDatos(consulta)

                        If ControlMateriales.bloqueo_acciones = 1 Then
                            confirmacion_acciones(1)
                        Else
                            confirmacion_acciones(1)
                            MsgBox("Se ha añadido la lista de material de 1ª nivel " & lista_materiales & ".")
                        End If
                    Else
                        If ControlMateriales.bloqueo_acciones = 1 Then
                            confirmacion_acciones(3)
                        Else
                            confirmacion_acciones(3)
                            MsgBox("Acción no permitida, lista de material ya existe")
                        End If
                        Exit Sub
                    End If
                ElseIf accion = 4 Then
                    ' The update may also move the list to another asunto; id_ is an Integer and
                    ' is concatenated directly.
                    consulta = "UPDATE gstpr_prod_list_listademateriales SET f_modificar=  Now(), e_modificar = " + _auth_id + ", lista_materiales = '" + escapar(lista_materiales) + "', id_asunto = " + numero(asunto_l) + ", 
fecha_limite = " & IIf(fecha_limite = "#", "Null", "'" & escapar(fecha_limite) & "'") & ", id_isometrico = " & IIf(id_isometrico = -1, "Null", id_isometrico) & " WHERE id_lista_mat = " & id_
                    conex.manipuladorDatos(consulta)
                    If ControlMateriales.bloqueo_acciones = 1 Then
                        confirmacion_acciones(1)
                    Else
                        confirmacion_acciones(1)
                        MsgBox("Se ha modificado la lista de material de 1ª nivel " & lista_materiales & ".")
                    End If
                ElseIf accion = 5 Then
                    consulta = "UPDATE gstpr_prod_list_listademateriales SET f_eliminar= Now(), e_eliminar = " + _auth_id + " WHERE id_lista_mat = " & id_
                    conex.manipuladorDatos(consulta)
                    If ControlMateriales.bloqueo_acciones = 1 Then
                        confirmacion_acciones(1)
                    Else
                        confirmacion_acciones(1)
                        MsgBox("Se ha eliminado la lista de material de 1ª nivel " & lista_materiales & ".")
                    End If
                End If
                conex.cerrarConexion()
                ControlMateriales.Button117.PerformClick()

                '2ºnivel
            ElseIf nivel = 2 Then
                If accion = 3 Then
                    ' A second-level list already exists when one of the same name, not deleted, is under the same parent list.
                    Dim existe As New MySqlCommand("SELECT COUNT(*) FROM gstpr_prod_list_listademateriales_2_nivel WHERE f_eliminar IS NULL AND id_lista_original = @id_lista_original AND lista_materiales2 = @lista", conex.conexion)
                    existe.Parameters.AddWithValue("@id_lista_original", lista_original)
                    existe.Parameters.AddWithValue("@lista", lista_materiales)
                    ' Same duplicate rule as level 1, but scoped to the parent list given by
                    ' lista_original.
                    If existe.ExecuteScalar() = 0 Then
                        ' OrElse stops at the empty-string test, so an empty albaran is never
                        ' converted to a number for the -1 comparison. IIf still evaluates its
                        ' branches, so albaran is concatenated unquoted and is expected to be
                        ' numeric text.
                        consulta = "INSERT INTO gstpr_prod_list_listademateriales_2_nivel (lista_materiales2, solvirel_cliente, id_lista_original, id_proveeor, albaran, e_crear, f_crear) VALUES ('" + escapar(lista_materiales) + "', 
" & IIf(origenlistamateriales = "Null", "Null", "'" & escapar(origenlistamateriales) & "'") & ", " & lista_original & ", " & IIf(proveedor = -1, "Null", proveedor) & ", " & IIf(albaran = "" OrElse albaran = -1, "Null", albaran) & ", " + _auth_id + ", Now())"
                        conex.manipuladorDatos(consulta)

                        If ControlMateriales.bloqueo_acciones = 1 Then
                            confirmacion_acciones(1)
                        Else
                            confirmacion_acciones(1)
                            MsgBox("Se ha añadido la lista de material de 2ª nivel " & lista_materiales & ".")
                        End If
                    Else
                        If ControlMateriales.bloqueo_acciones = 1 Then
                            confirmacion_acciones(3)
                        Else
                            confirmacion_acciones(3)
                            MsgBox("Acción no permitida, lista de material ya existe")
                        End If
                        Exit Sub
                    End If
                ElseIf accion = 4 Then
                    ' The update can also move the list under another parent through
                    ' id_lista_original.
                    consulta = "UPDATE gstpr_prod_list_listademateriales_2_nivel SET f_modificar=  Now(), e_modificar = " + _auth_id + ", lista_materiales2 = '" + escapar(lista_materiales) + "', 
solvirel_cliente = " & IIf(origenlistamateriales = "Null", "Null", "'" & escapar(origenlistamateriales) & "'") & ", id_lista_original = " & lista_original & ", id_proveeor = " & IIf(proveedor = -1, "Null", proveedor) & ", albaran = 
" & IIf(albaran = "" OrElse albaran = -1, "Null", albaran) & " WHERE id_lista_materiales2 = " & id_
                    conex.manipuladorDatos(consulta)
                    If ControlMateriales.bloqueo_acciones = 1 Then
                        confirmacion_acciones(1)
                    Else
                        confirmacion_acciones(1)
                        MsgBox("Se ha modificado la lista de material de 2ª nivel " & lista_materiales & ".")
                    End If
                ElseIf accion = 5 Then
                    consulta = "UPDATE gstpr_prod_list_listademateriales_2_nivel SET f_eliminar= Now(), e_eliminar = " + _auth_id + " WHERE id_lista_materiales2 = " & id_
                    conex.manipuladorDatos(consulta)
                    If ControlMateriales.bloqueo_acciones = 1 Then
                        confirmacion_acciones(1)
                    Else
                        confirmacion_acciones(1)
                        MsgBox("Se ha eliminado la lista de material de 2ª nivel " & lista_materiales & ".")
                    End If
                End If
                conex.cerrarConexion()
                ControlMateriales.Button119.PerformClick()
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Codes 1 to 3 paint the form's Button108 green, yellow or red; this class passes 1 after a
    ''' write and 3 after a refused duplicate. Any other code leaves the colour unchanged. The
    ''' function returns Nothing.
    ''' </summary>
    Public Function confirmacion_acciones(opcion As Integer)
        Select Case opcion
            Case 1
                ControlMateriales.Button108.BackColor = Color.Green
            Case 2
                ControlMateriales.Button108.BackColor = Color.Yellow
            Case 3
                ControlMateriales.Button108.BackColor = Color.Red
        End Select
    End Function


    ''' <summary>
    ''' Returns one row per element of the list, with material code and description, quantities,
    ''' colada and deadline. The four date columns come from the element's open state rows with
    ''' id_estado up to 4: a column shows a date only when the highest such open state equals its
    ''' number. An element whose open state is 2 shows a date only in Prevision_entrega. GROUP BY
    ''' collapses the duplicate rows produced by the join on the states table, and
    ''' estado_fabricacion is a constant empty column.
    ''' </summary>
    Public Function Get_rellenar_lista_materiales(ByVal id_lista_material As Integer)

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT 
l.id_elementos_lista,
l.id_material,
CONCAT(mc.cod_material_cliente, ' - ', mc.descripcion) as Material,
l.cantidad,
l.cantidad_recibida,
l.colada,
l.fecha_limite,
(SELECT if(max(e1.id_estado)=1, e1.fecha, '') FROM gstpr_prod_list_estadoselementos as e1 where e1.fecha_fin_estado IS NULL AND e1.id_elemento=l.id_elementos_lista AND e1.id_estado <=4) AS Solicitado,
(SELECT if(max(e1.id_estado)=2, e1.fecha, '') FROM gstpr_prod_list_estadoselementos as e1 where e1.fecha_fin_estado IS NULL AND e1.id_elemento=l.id_elementos_lista AND e1.id_estado <=4)  as Prevision_entrega,
(SELECT if(max(e1.id_estado)=3, e1.fecha, '') FROM gstpr_prod_list_estadoselementos as e1 where e1.fecha_fin_estado IS NULL AND e1.id_elemento=l.id_elementos_lista AND e1.id_estado <=4)  as reclamado,
(SELECT if(max(e1.id_estado)=4, e1.fecha, '') FROM gstpr_prod_list_estadoselementos as e1 where e1.fecha_fin_estado IS NULL AND e1.id_elemento=l.id_elementos_lista AND e1.id_estado <=4)  as Recepcionado,
-- (SELECT le.estado FROM gstpr_prod_list_estadoselementos as e1 LEFT JOIN gstpr_prod_list_estados as le on le.id_estado_list_material=e1.id_estado where e1.id_elemento=l.id_elementos_lista AND e1.id_estado > 4) 
'' as estado_fabricacion
FROM gstpr_prod_list_elementosdelalista as l
LEFT JOIN gstpr_prod_list_estadoselementos as e on e.id_elemento=l.id_elementos_lista
LEFT JOIN gstpr_prod_list_material_cliente as mc on mc.id_material=l.id_material
WHERE l.id_lista = " & id_lista_material & " GROUP BY l.id_elementos_lista"
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosRellenarListaMateriales.Clear()
        adaptador.Fill(todosRellenarListaMateriales)

        conex.cerrarConexion()
        Return todosRellenarListaMateriales
    End Function

    ''' <summary>
    ''' Adds a ListBox just below the TextBox, listing each row's nombre and codigo as LBItem
    ''' objects, and returns 1. Its name encodes the TextBox position for the selection handler:
    ''' namespace "mat" and a TextBox at (120, 40) give "lb_mat_120_40". The handler reads parts 2
    ''' and 3 after splitting on "_", so a table Namespace containing "_" would shift those parts.
    ''' </summary>
    Public Function Get_Listbox(ByVal txt As TextBox, ByVal tb As DataTable) As Integer
        Dim lista As New ListBox
        lista.Name = "lb_" + tb.Namespace + "_" + txt.Location.X.ToString + "_" + txt.Location.Y.ToString
        ' txt.Height / 2 is a Double, and it is rounded when the Point takes the Y coordinate as
        ' an Integer.
        lista.Location = New Point(txt.Location.X, txt.Location.Y + (txt.Height / 2))
        lista.Width = txt.Width
        lista.Visible = True
        lista.BringToFront()
        AddHandler lista.SelectedIndexChanged, AddressOf lista_SelectedIndexChanged


        For Each c As DataRow In tb.Rows
            lista.Items.Add(New LBItem(CStr(c("nombre")), CStr(c("codigo"))))
        Next
        ' The list goes into the TextBox's own parent, which is the collection the handler
        ' searches for the TextBox.
        txt.Parent.Controls.Add(lista)
        Return 1

    End Function

    ''' <summary>
    ''' Finds the TextBox whose X and Y match the numbers in the list's name and puts the chosen
    ''' item's contenido in its Text. It also appends "_" plus the item's valor to the TextBox Name,
    ''' so a second pick appends another suffix. The list is only hidden and stays in the parent's
    ''' controls.
    ''' </summary>
    Private Sub lista_SelectedIndexChanged(ByVal sender As ListBox, ByVal e As System.EventArgs)
        Dim txt As TextBox
        Dim li As LBItem = sender.SelectedItem
        For Each c As Control In sender.Parent.Controls
            If TypeOf c Is TextBox Then
                txt = c
                ' The Integer coordinates are compared with the text parts of the name through
                ' numeric conversion.
                If txt.Location.X = sender.Name.Split("_")(2) And txt.Location.Y = sender.Name.Split("_")(3) Then
                    txt.Text = li.contenido
                    txt.Name = txt.Name + "_" + li.valor.ToString()
                End If
            End If
        Next
        sender.Visible = False
    End Sub


    ''' <summary>
    ''' Returns the distinct subcontractors that appear on albaranes of the asunto. Each supplier
    ''' name is looked up by the text after the last "_" of id_subcontratista: SUBSTRING_INDEX on
    ''' "S_204" gives "204". It is a LEFT JOIN, so nombre is NULL when no supplier matches.
    ''' </summary>
    Public Function Getproveedores(asunto As Integer) As DataTable

        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If

        Dim consulta = "SELECT DISTINCT p.RazonSocial AS nombre, a.id_subcontratista AS codigo FROM gstpr_prod_subc_albaranes as a 
LEFT JOIN  murano.murano_Proveedores AS p ON p.CodigoProveedor = SUBSTRING_INDEX(a.id_subcontratista, '_', -1) AND p.CodigoEmpresa = 1001 
WHERE a.id_asunto = " & asunto
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosProveedores.Clear()
        adaptador.Fill(todosProveedores)

        conex.cerrarConexion()
        Return todosProveedores
    End Function

    ''' <summary>
    ''' Same one-column filter as GetFiltroDatagrid_uncampo without the "#" case, so even a lone "#"
    ''' is searched as a word.
    ''' </summary>
    Public Function GetFiltrolistbox_uncampo(ByVal and_or As String, ByVal dt As DataTable, ByVal tb As String, ByVal campo1 As String) As DataTable
        Dim filtro_total As String
        Dim w As Integer = tb.ToString().Split(" ").Count
        For i = 0 To w - 1
            Dim the_word As String = tb.ToString().Split(" ")(i)
            If i = 0 Then
                filtro_total = "Convert(" + campo1 + ",'System.String') like " & "'%" & the_word & "%'"
            Else
                filtro_total = filtro_total + " " + and_or + " " + "Convert(" + campo1 + ",'System.String') like " + "'%" & the_word & "%'"
            End If
        Next
        Dim dv As New BindingSource
        dv.DataSource = dt
        dv.Filter = filtro_total
        Return dv.DataSource
    End Function

    ''' <summary>
    ''' Returns the element's stored cantidad_recibida, or 0 when the value is NULL or the element
    ''' does not exist. The value is converted to text and parsed with the current culture.
    ''' </summary>
    Public Function CantidadRecibidaAnterior(ByVal elemento As Integer) As Decimal
        Dim conex As New Conexion()
        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim cantidad As Decimal
        Dim consulta As String = "SELECT cantidad_recibida FROM gstpr_prod_list_elementosdelalista WHERE id_elementos_lista = " & elemento
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        lect = conex.consulta(consulta)
        If lect.HasRows() = True Then
            While lect.Read()
                If IsDBNull(lect("cantidad_recibida")) = True Then
                    cantidad = Decimal.Parse(0)
                Else
                    cantidad = Decimal.Parse(lect("cantidad_recibida"))
                End If
            End While
            lect.Close()
        Else
            cantidad = Decimal.Parse(0)
            lect.Close()
        End If
        conex.cerrarConexion()


        Return cantidad
    End Function

    ''' <summary>
    ''' Returns the Estandar of the element's material, used as a length, or 0 when there is no row
    ''' or the value is NULL. Because the WHERE clause tests the joined element table, only
    ''' materials linked to that element are returned.
    ''' </summary>
    Public Function LargoElemento(ByVal elemento As Integer) As Decimal
        Dim conex As New Conexion()
        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim largo As Decimal
        Dim consulta As String = "SELECT m.Estandar FROM gstpr_prod_list_material_cliente as m LEFT JOIN gstpr_prod_list_elementosdelalista as e on e.id_material=m.id_material WHERE e.id_elementos_lista = " & elemento
        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        lect = conex.consulta(consulta)
        If lect.HasRows() = True Then
            While lect.Read()
                If IsDBNull(lect("Estandar")) = True Then
                    largo = Decimal.Parse(0)
                Else
                    largo = Decimal.Parse(lect("Estandar"))
                End If

            End While
            lect.Close()
        Else
            largo = Decimal.Parse(0)
            lect.Close()
        End If
        conex.cerrarConexion()


        Return largo
    End Function

    ''' <summary>
    ''' Inserts the element, looks up its new id through conex.ultimo_id, closes any open state for
    ''' that id, then opens the first state with estado_suministro. The Replace turns a comma
    ''' decimal separator into a dot, so 12,5 is written as 12.5.
    ''' </summary>
    Public Function GetanadirElementoLista(ByVal id_lista_material_nivel1 As Integer, id_material_base_datos As Integer, cantidad As Decimal, fecha_limite_lista_seleccionada As String, estado_suministro As Integer, colada As Integer, largo As Decimal)
        Dim conex As New Conexion()
        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta As String
        consulta = "INSERT INTO gstpr_prod_list_elementosdelalista (id_lista, id_material, cantidad, fecha_limite, colada, usuario, fecha_creacion)
        VALUES (" & id_lista_material_nivel1 & ", " & id_material_base_datos & ", " & cantidad.ToString.Replace(",", ".") & ", '" & escapar(fecha_limite_lista_seleccionada) & "', " & colada & ", " + _auth_id + ", Now())"
        conex.manipuladorDatos(consulta)
        'obtenemos el id del elemento introducido para introducirlo en la tabla de estados
        Dim Última_id As Integer = conex.ultimo_id("gstpr_prod_list_elementosdelalista")
        'Se comprueba si ya tenia estado y se cierra el estado
        consulta = "UPDATE gstpr_prod_list_estadoselementos SET fecha_fin_estado = Now(), usuario_fin_estado = " & _auth_id & " WHERE id_elemento = " & Última_id & " AND fecha_fin_estado IS NULL"
        ' Runs before the INSERT below, so the new state is the only open row for the element.
        conex.manipuladorDatos(consulta)

        'Creamos el estado del elemento 
        consulta = "INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha, usuario)
        VALUES (" & Última_id & ", " & estado_suministro & ", Now(), " + _auth_id + ")"
        conex.manipuladorDatos(consulta)
        conex.cerrarConexion()
    End Function

    ''' <summary>
    ''' Writes cantidad as the element's cantidad_recibida, closes the open state, and opens state
    ''' 4, which Get_rellenar_lista_materiales shows as Recepcionado. That state row gets
    ''' cantidad_recibida and the location; any location argument equal to "#" becomes Null. Finally
    ''' it adds a despiece row with cantidad_recibida and largo, and zero for pz_resto and
    ''' pz_enteras.
    ''' </summary>
    Public Function Getrecibido(ByVal cantidad As Decimal, id_elementos_lista As Integer, largo As Decimal, cantidad_recibida As Decimal, u_delegacion As Integer, u_lugar As String, u_eje_x As String, u_eje_y As String, u_eje_z As String)
        Dim conex As New Conexion()
        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta As String
        consulta = "UPDATE gstpr_prod_list_elementosdelalista SET usuario_modifica = " + _auth_id + ", fecha_modifica = Now(), cantidad_recibida = " + cantidad.ToString.Replace(",", ".") + " 
WHERE id_elementos_lista = " + id_elementos_lista.ToString
        conex.manipuladorDatos(consulta)

        'Se cierra el estado anterior
        consulta = "UPDATE gstpr_prod_list_estadoselementos SET fecha_fin_estado = Now(), usuario_fin_estado = " & _auth_id & " WHERE id_elemento = " & id_elementos_lista & " AND fecha_fin_estado IS NULL"
        ' Must run before the state 4 INSERT, otherwise the element would keep two open states.
        conex.manipuladorDatos(consulta)

        'Creamos el estado del elemento 
        consulta = "INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha, usuario, cantidad, ubicacion_delegacion, ubicacion_lugar, ubicacion_eje_x, ubicacion_eje_y, ubicacion_eje_z)
        VALUES (" & id_elementos_lista & ", " & "4, Now(), " + _auth_id + ", " + cantidad_recibida.ToString.Replace(",", ".") + ", " & u_delegacion & ", " & IIf(u_lugar = "#", "Null", "'" & escapar(u_lugar) & "'") & ", 
        " & IIf(u_eje_x = "#", "Null", "'" & escapar(u_eje_x) & "'") & ", " & IIf(u_eje_y = "#", "Null", "'" + escapar(u_eje_y) + "'") & ", " & IIf(u_eje_z = "#", "Null", "'" + escapar(u_eje_z) + "'") & ")"
        conex.manipuladorDatos(consulta)

        'Incluimos los registros en el despiece

        consulta = "INSERT INTO gstpr_prod_list_despiece (id_elementos_lista, cantidad, largo, pz_resto, pz_enteras, origen, id_resto, usuario, fecha_alta) VALUES
(" + id_elementos_lista.ToString + ", " + cantidad_recibida.ToString.Replace(",", ".") + ", " + largo.ToString.Replace(",", ".") + ", 0, 0, Null, Null, " + _auth_id + ", Now())"
        conex.manipuladorDatos(consulta)
        conex.cerrarConexion()


    End Function

    ''' <summary>
    ''' Returns the element's open state rows with the list quantity and deadline; an empty table
    ''' means the element has no open state.
    ''' </summary>
    Public Function GetConsultaEstado(ByVal id_elemento As Integer) As DataTable
        Dim conex As New Conexion()

        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta = "SELECT e.id_estado, e.fecha, l.cantidad, l.fecha_limite FROM gstpr_prod_list_estadoselementos  as e
LEFT JOIN gstpr_prod_list_elementosdelalista as l on l.id_elementos_lista=e.id_elemento
WHERE e.fecha_fin_estado IS NULL AND e.id_elemento= " & id_elemento

        Dim adaptador = New MySqlDataAdapter(consulta, conex.conexion)
        todosDatosEstado.Clear()
        adaptador.Fill(todosDatosEstado)

        conex.cerrarConexion()
        Return todosDatosEstado
    End Function

    ''' <summary>
    ''' Moves the element to estado_suministro: the open state is closed first and the new one is
    ''' inserted with the current time and user.
    ''' </summary>
    Public Function GetCambioEstado(ByVal estado_suministro As Integer, ByVal id_elementos_lista As Integer)
        Dim conex As New Conexion()
        If conex.isOpen() = False Then
            conex.abrirConexion()
        End If
        Dim consulta As String

        'Se cierra el estado anterior
        consulta = "UPDATE gstpr_prod_list_estadoselementos SET fecha_fin_estado = Now(), usuario_fin_estado = " & _auth_id & " WHERE id_elemento = " & id_elementos_lista & " AND fecha_fin_estado IS NULL"
        conex.manipuladorDatos(consulta)

        'Creamos el estado del elemento 
        consulta = "INSERT INTO gstpr_prod_list_estadoselementos (id_elemento, id_estado, fecha, usuario)
        VALUES (" & id_elementos_lista & ", " & estado_suministro & ", Now(), " + _auth_id + ")"
        conex.manipuladorDatos(consulta)
        conex.cerrarConexion()

    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can sit inside a quoted SQL literal:
    ''' ab'c\d becomes ab''c\\d. Nothing is returned unchanged.
    ''' </summary>
    Private Function escapar(ByVal valor As String) As String
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns "Null" for the text Null in any case, with or without surrounding spaces. Otherwise
    ''' it turns a comma into a dot and reparses the value with the invariant culture: "12,50" gives
    ''' "12.50" and " 7 " gives "7". Text that holds both a thousands separator and a decimal
    ''' separator, such as "1.234,5", throws FormatException, and Nothing throws
    ''' NullReferenceException at Replace.
    ''' </summary>
    Private Function numero(ByVal valor As String) As String
        If valor IsNot Nothing AndAlso String.Equals(valor.Trim(), "Null", StringComparison.OrdinalIgnoreCase) Then
            Return "Null"
        End If
        Return Decimal.Parse(valor.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function


End Class
