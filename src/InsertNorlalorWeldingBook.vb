''' <summary>
''' Writes one project's welding-book data to MySQL. It covers isometrics, unions, circuits, lines
''' and spools, quality remesas and test results, production records, lookup catalogues, and the
''' generic wm elements with their characteristics and states. Each method opens its own Conexion,
''' builds SQL stamped with the acting user in _auth_id and the scope fields asunto, id_cliente and
''' _obra_generica, runs it and closes the connection. Edits are usually versioned rather than
''' overwritten: the current row gets its modify and delete audit columns stamped, a new row is
''' inserted, and the reasignar_* methods then move dependent rows from the old id to the new one,
''' whose id is shown on the NorlalorWeldingBook form. Across methods, -1 in an integer argument and
''' "#" in a text argument mark "no value": this becomes SQL Null on plain inserts, or keeps the old
''' column on copy-style inserts. Exceptions are caught per method and usually shown with MsgBox,
''' leaving the return value at its type default.
''' </summary>
Public Class InsertNorlalorWeldingBook
    ''' <summary>
    ''' Id of the acting user, kept as text and concatenated directly into every empleado_*,
    ''' id_empleado_* and e_* audit column the methods write, so it has to hold numeric text for the
    ''' generated SQL to parse.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList

    ''' <summary>
    ''' Project scope set by the constructor; asunto and _obra_generica are stamped on new
    ''' isometrics, circuits, remesas and reports, and together with id_cliente they narrow the
    ''' duplicate checks of the Nuevo* lookup methods.
    ''' </summary>
    Public asunto As Integer
    Public id_cliente As Integer
    Public _obra_generica As Integer


    ''' <summary>
    ''' Working table shared by GetDuplicarIsometrico and Uniones_Isometrico_Duplicado; each clears
    ''' it before filling it with the union ids to copy, so whatever one call left behind is
    ''' replaced by the next call.
    ''' </summary>
    Private UnionesIsometricoDuplicado As New DataTable
    ''' <summary>
    ''' The four arguments arrive as strings; asunto, id_cliente and obra_generica are converted
    ''' implicitly into the Integer fields, so non-numeric text throws here, while _auth_id stays a
    ''' string. No method checks these values again, so every query built later inherits them as
    ''' given.
    ''' </summary>
    Public Sub New(ByVal asunto As String, ByVal _auth_id As String, ByVal id_cliente As String, ByVal obra_generica As String)
        Me.asunto = asunto
        Me._auth_id = _auth_id
        Me.id_cliente = id_cliente
        Me._obra_generica = obra_generica

    End Sub
    ''' <summary>
    ''' Dispatches on accion. Action 1 creates an isometric plus its first revision. Actions 2 and 5
    ''' version it: the old row is stamped as modified and deleted, a new row and revision are
    ''' inserted, and children are moved across. Action 3 annuls and action 4 deletes, both in
    ''' place. It returns a status message. On an exception, cases 1 to 4 show a MsgBox and return
    ''' Nothing, while case 5 returns the error text; an accion outside 1 to 5 also returns Nothing.
    ''' </summary>
    Public Function isometrico(ByVal accion As Integer, ByVal id_isometrico As Integer, ByVal cod_isometrico As String, ByVal revision As Integer, ByVal observaciones As String, ByVal id_diametro As Integer, ByVal id_system As Integer, ByVal id_unidad As Integer, ByVal id_modulo As Integer,
                               ByVal id_linea As Integer, ByVal id_hoja As Integer, ByVal id_categoria As Integer, ByVal id_servicio As Integer, ByVal id_especificacion As Integer, ByVal id_material As Integer, ByVal plano As String, ByVal observ_revision As String, ByVal empleado_anular As Integer, ByVal fecha_anular As String) As String
        Dim resultado As String
        Dim myConexion As New Conexion
        ' Each call builds its own Conexion and opens it here, before BeginTransaction needs a
        ' live connection.
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'Crea el isometrico
                Try
                    ' Both inserts run under one transaction, so an isometric is never committed
                    ' without its revision row; if either fails, the Catch rolls back both.
                    myConexion.mytrans = myConexion.conexion.BeginTransaction
                    ' Optional foreign keys use -1 for none: IIf(id_system = -1, "Null",
                    ' id_system) puts the bare word Null into the statement for -1 and the number
                    ' otherwise, so 14 is written as 14. fecha_anular uses "#" for none and is
                    ' otherwise wrapped in single quotes as a date literal. id_diametro has no
                    ' marker and is always written. The three free-text values go through
                    ' parameters instead of concatenation.
                    Dim sql As String = "INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_diametro, id_system, id_unidad, id_modulo, id_linea, id_hoja, id_empleado_crear, fecha_creacion, id_asunto, 
id_obra_generica, id_categoria, id_servicio, id_especificacion, id_material, plano, Observaciones, empleado_anular, fecha_anular) VALUES (@cod_isometrico, " & id_diametro & ", " & IIf(id_system = -1, "Null", id_system) & ", 
" & IIf(id_unidad = -1, "Null", id_unidad) & ", " & IIf(id_modulo = -1, "Null", id_modulo) & ", " & IIf(id_linea = -1, "Null", id_linea) & ", " & IIf(id_hoja = -1, "Null", id_hoja) & ", 
" & _auth_id & ", Now(), " & asunto & ", " & _obra_generica & ", " & IIf(id_categoria = -1, "Null", id_categoria) & ", " & IIf(id_servicio = -1, "Null", id_servicio) & ", 
" & IIf(id_especificacion = -1, "Null", id_especificacion) & ", " & IIf(id_material = -1, "Null", id_material) & ", @plano, @observaciones, 
" & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_isometrico", cod_isometrico)
                    cmd.Parameters.AddWithValue("@plano", plano)
                    ' An empty observaciones is stored as SQL NULL rather than as an empty string.
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    ' The new key is read back on the same connection inside the transaction,
                    ' before the revision insert that references it.
                    Dim id_isometrico_ultimo As Integer = myConexion.ultimo_id("gstpr_iso_isometricos")

                    ' The revision number comes from the caller; only its date is taken from the
                    ' server clock through Now().
                    sql = "INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision, observaciones) VALUES (" & id_isometrico_ultimo & ", " & revision & ", Now(), @observ_revision)"
                    cmd = New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@observ_revision", observ_revision)
                    cmd.ExecuteNonQuery()
                    myConexion.mytrans.Commit()
                    myConexion.cerrarConexion()
                    resultado = "El isometrico " & cod_isometrico & " ha sido creado"

                Catch ex As Exception
                    ' Rollback undoes whichever of the two inserts already ran; resultado stays
                    ' unassigned, so the caller receives Nothing and only the MsgBox reports the
                    ' error.
                    myConexion.mytrans.Rollback()
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Modifying never edits the row in place: the current row is retired and a replacement
            ' with a new id is created, so the history of an isometric is the chain of its retired
            ' rows.
            Case 2 'Modifica el isometrico

                Try
                    myConexion.mytrans = myConexion.conexion.BeginTransaction
                    ' Only audit columns change, and both the modify pair and the delete pair are
                    ' stamped, which marks this row as superseded while its data columns stay as
                    ' they were.
                    Dim sql As String = "UPDATE gstpr_iso_isometricos SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_isometrico = " & id_isometrico
                    myConexion.manipuladorDatos(sql)

                    ' The replacement row is built entirely from the arguments, not copied from
                    ' the old row, so the caller must pass every field, unchanged ones included;
                    ' -1 or "#" here clears a value rather than keeping it.
                    sql = "INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_diametro, id_system, id_unidad, id_modulo, id_linea, id_hoja, id_empleado_crear, fecha_creacion, id_asunto, 
id_obra_generica, id_categoria, id_servicio, id_especificacion, id_material, plano, Observaciones, empleado_anular, fecha_anular) VALUES (@cod_isometrico, " & id_diametro & ", " & IIf(id_system = -1, "Null", id_system) & ", 
" & IIf(id_unidad = -1, "Null", id_unidad) & ", " & IIf(id_modulo = -1, "Null", id_modulo) & ", " & IIf(id_linea = -1, "Null", id_linea) & ", " & IIf(id_hoja = -1, "Null", id_hoja) & ", 
" & _auth_id & ", Now(), " & asunto & ", " & _obra_generica & ", " & IIf(id_categoria = -1, "Null", id_categoria) & ", " & IIf(id_servicio = -1, "Null", id_servicio) & ", 
" & IIf(id_especificacion = -1, "Null", id_especificacion) & ", " & IIf(id_material = -1, "Null", id_material) & ", @plano, @observaciones, 
" & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_isometrico", cod_isometrico)
                    cmd.Parameters.AddWithValue("@plano", plano)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    Dim id_isometrico_ultimo As Integer = myConexion.ultimo_id("gstpr_iso_isometricos")

                    ' The new revision row is tied to the new id; revisions of the retired row
                    ' stay attached to the old id.
                    sql = "INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision, observaciones) VALUES (" & id_isometrico_ultimo & ", " & revision & ", Now(), @observ_revision)"
                    cmd = New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@observ_revision", observ_revision)
                    cmd.ExecuteNonQuery()

                    myConexion.mytrans.Commit()
                    myConexion.cerrarConexion()

                    ' Children are moved only after Commit, through
                    ' reasignar_isometrico_al_modificarlo, which opens its own connection and
                    ' transaction, so the new isometric is already saved when the move runs. Its
                    ' return value, the new id or Nothing after a failure, is shown in TextBox4 of
                    ' the NorlalorWeldingBook form, where Nothing shows as empty text.
                    NorlalorWeldingBook.TextBox4.Text = reasignar_isometrico_al_modificarlo(id_isometrico, id_isometrico_ultimo)

                    resultado = "El isometrico " & cod_isometrico & " ha sido modificado"
                Catch ex As Exception
                    myConexion.mytrans.Rollback()
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Annulment stamps empleado_anular and fecha_anular on the existing row; no new row is
            ' created and the id does not change, so nothing needs reassigning.
            Case 3 'Anula el isometrico
                Try
                    myConexion.mytrans = myConexion.conexion.BeginTransaction
                    Dim sql As String = "UPDATE gstpr_iso_isometricos SET empleado_anular = " & _auth_id & ", fecha_anular = Now() WHERE id_isometrico = " & id_isometrico
                    myConexion.manipuladorDatos(sql)

                    myConexion.mytrans.Commit()
                    myConexion.cerrarConexion()
                    resultado = "El isometrico " & cod_isometrico & " ha sido anulado"
                Catch ex As Exception
                    myConexion.mytrans.Rollback()
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Deletion stamps only the delete audit pair on the existing row; the row remains in
            ' the table and its id is unchanged.
            Case 4 'Elimina el isometrico
                Try
                    myConexion.mytrans = myConexion.conexion.BeginTransaction
                    Dim sql As String = "UPDATE gstpr_iso_isometricos SET id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_isometrico = " & id_isometrico
                    myConexion.manipuladorDatos(sql)
                    myConexion.mytrans.Commit()

                    myConexion.cerrarConexion()
                    resultado = "El isometrico " & cod_isometrico & " ha sido eliminado"
                Catch ex As Exception
                    myConexion.mytrans.Rollback()
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Un-annulling uses the same retire-and-recreate path as case 2. The new row takes
            ' empleado_anular and fecha_anular from the arguments, so passing -1 and "#" leaves
            ' them Null, which is what lifts the annulment on the replacement.
            Case 5 'Desanula el isometrico
                Try
                    myConexion.mytrans = myConexion.conexion.BeginTransaction
                    Dim sql As String = "UPDATE gstpr_iso_isometricos SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_isometrico = " & id_isometrico
                    myConexion.manipuladorDatos(sql)

                    sql = "INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_diametro, id_system, id_unidad, id_modulo, id_linea, id_hoja, id_empleado_crear, fecha_creacion, id_asunto, 
id_obra_generica, id_categoria, id_servicio, id_especificacion, id_material, plano, Observaciones, empleado_anular, fecha_anular) VALUES (@cod_isometrico, " & id_diametro & ", " & IIf(id_system = -1, "Null", id_system) & ", 
" & IIf(id_unidad = -1, "Null", id_unidad) & ", " & IIf(id_modulo = -1, "Null", id_modulo) & ", " & IIf(id_linea = -1, "Null", id_linea) & ", " & IIf(id_hoja = -1, "Null", id_hoja) & ", 
" & _auth_id & ", Now(), " & asunto & ", " & _obra_generica & ", " & IIf(id_categoria = -1, "Null", id_categoria) & ", " & IIf(id_servicio = -1, "Null", id_servicio) & ", 
" & IIf(id_especificacion = -1, "Null", id_especificacion) & ", " & IIf(id_material = -1, "Null", id_material) & ", @plano, @observaciones, 
" & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_isometrico", cod_isometrico)
                    cmd.Parameters.AddWithValue("@plano", plano)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()

                    Dim id_isometrico_ultimo As Integer = myConexion.ultimo_id("gstpr_iso_isometricos")

                    sql = "INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision, observaciones) VALUES (" & id_isometrico_ultimo & ", " & revision & ", Now(), @observ_revision)"
                    cmd = New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@observ_revision", observ_revision)
                    cmd.ExecuteNonQuery()

                    myConexion.mytrans.Commit()
                    myConexion.cerrarConexion()

                    ' The id returned by the reassignment is discarded here, so unlike case 2 the
                    ' form's TextBox4 is not updated.
                    reasignar_isometrico_al_modificarlo(id_isometrico, id_isometrico_ultimo)

                    resultado = "El isometrico " & cod_isometrico & " ha sido desanulado"
                Catch ex As Exception
                    myConexion.mytrans.Rollback()
                    myConexion.cerrarConexion()
                    ' Only this case reports the failure through the return value instead of a
                    ' MsgBox.
                    resultado = "Error numero: " & Err.Number & Err.Description
                End Try
        End Select
        Return resultado
    End Function
    ''' <summary>
    ''' Same five-way accion scheme as isometrico, for unions. Cases 1 and 2 build the new row
    ''' differently: case 1 from the arguments with -1 meaning Null, case 2 as a copy of the old row
    ''' where -1 or Nothing keeps the old column. Cases 1, 2 and 5 end by moving child rows to the
    ''' new id and showing it in TextBox6. id_union arrives as a String and is converted to Integer
    ''' when passed to reasignar_union_al_modificarlo, so it must hold numeric text there.
    ''' </summary>
    Public Function union(ByVal accion As Integer, ByVal id_union As String, ByVal cod_union As String, ByVal id_isometrico As Integer, ByVal id_diametro As Integer, ByVal observaciones As String, ByVal id_tipo_union As Integer, ByVal id_zona_trabajo As Integer, ByVal id_schedule As Integer,
                          ByVal id_rating As Integer, ByVal id_material As Integer, ByVal id_circuito As Integer, ByVal spool As Integer, ByVal pieza1 As Integer, ByVal pieza2 As Integer, ByVal Tie_in As String, ByVal pulgadas_equiv As Decimal, ByVal revision_modificar As Integer, ByVal empleado_anular As Integer, ByVal fecha_anular As String,
                          ByVal union_critica As Integer, ByVal tipo_conexion As Integer) As String
        Dim resultado As String
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'Crea la union
                Try
                    ' Every optional id maps -1 to Null, and revision_modificar fills
                    ' id_revision_creacion. pulgadas_equiv passes through IIf and ToString, so -1
                    ' becomes the word Null. Any other value is printed with the current culture
                    ' and then has its comma replaced: 2.5 under a comma-decimal culture prints as
                    ' 2,5 and is written as 2.5, the form MySQL parses.
                    Dim sql As String = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, Observaciones, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, 
Pieza1, Pieza2, Tie_in, pulgadas_equivalentes, id_revision_creacion, empleado_crear, fecha_creacion, empleado_anular, fecha_anular, id_union_critica, id_tipo_conexion) VALUES (@cod_union, 
" & id_isometrico & ", " & IIf(id_diametro = -1, "Null", id_diametro) & ", @observaciones, " & IIf(id_tipo_union = -1, "Null", id_tipo_union) & ", 
" & IIf(id_zona_trabajo = -1, "Null", id_zona_trabajo) & ", " & IIf(id_schedule = -1, "Null", id_schedule) & ", " & IIf(id_rating = -1, "Null", id_rating) & ", " & IIf(id_material = -1, "Null", id_material) & ", 
" & IIf(id_circuito = -1, "Null", id_circuito) & ", " & IIf(spool = -1, "Null", spool) & ", " & IIf(pieza1 = -1, "Null", pieza1) & ", " & IIf(pieza2 = -1, "Null", pieza2) & ", 
@Tie_in, " & IIf(pulgadas_equiv = -1, "Null", pulgadas_equiv).ToString.Replace(",", ".") & ", " & IIf(revision_modificar = -1, "Null", revision_modificar) & ", 
" & _auth_id & ", Now(), " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ", " & IIf(union_critica = -1, "Null", union_critica) & ", 
" & IIf(tipo_conexion = -1, "Null", tipo_conexion) & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_union", cod_union)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    ' Empty Tie_in and observaciones become NULL, matching how the isometric code
                    ' handles empty text.
                    cmd.Parameters.AddWithValue("@Tie_in", IIf(Tie_in = "", DBNull.Value, Tie_in))
                    cmd.ExecuteNonQuery()
                    Dim id_union_ultima As Integer = myConexion.ultimo_id("gstpr_iso_union")

                    myConexion.cerrarConexion()

                    ' Rows in the remesa, test result, repetition and production tables that point
                    ' at id_union are moved to the newly inserted union. The returned id, or
                    ' Nothing after a failure, is shown in TextBox6.
                    NorlalorWeldingBook.TextBox6.Text = reasignar_union_al_modificarlo(id_union, id_union_ultima)

                    resultado = "La Unión " & cod_union & " ha sido creada"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Modification retires the current union and inserts a copy that overrides only the
            ' columns the caller supplies.
            Case 2 'Modifica la union

                Try
                    Dim sql As String
                    ' Only audit columns and id_revision_eliminacion change here, so the INSERT
                    ' ... SELECT below still reads the original data from this same row.
                    ' revision_modificar is recorded both as the revision that removed this row
                    ' and, below, as the one that created its replacement.
                    sql = "UPDATE gstpr_iso_union SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_revision_eliminacion = " & IIf(revision_modificar = -1, "Null", revision_modificar) & ", 
id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_union = " & id_union
                    myConexion.manipuladorDatos(sql)
                    ' Each argument chooses between a literal and the old column name in the
                    ' SELECT list: id_schedule = -1 inserts the text id_schedule, copying the old
                    ' value, while id_schedule = 40 inserts 40. Text fields use Nothing rather
                    ' than "" as the keep marker. pulgadas_equiv has no keep marker and always
                    ' comes from the argument, and id_cod_repeticion is always copied. Annulment
                    ' columns are not listed, so the copy takes the table defaults for them.
                    sql = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, Observaciones, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, 
spool, Pieza1, Pieza2, Tie_in, pulgadas_equivalentes, id_revision_creacion, empleado_crear, fecha_creacion, id_cod_repeticion, id_union_critica, id_tipo_conexion) SELECT @cod_union, 
id_isometrico, " & IIf(id_diametro = -1, "id_diametro", id_diametro) & ", " & IIf(IsNothing(observaciones), "Observaciones", "@observaciones") & ", " & IIf(id_tipo_union = -1, "id_tipo_union", id_tipo_union) & ", 
" & IIf(id_zona_trabajo = -1, "id_zona_trabajo", id_zona_trabajo) & ", " & IIf(id_schedule = -1, "id_schedule", id_schedule) & ", " & IIf(id_rating = -1, "id_rating", id_rating) & ", 
" & IIf(id_material = -1, "id_material", id_material) & ", " & IIf(id_circuito = -1, "id_circuito", id_circuito) & ", " & IIf(spool = -1, "spool", spool) & ", " & IIf(pieza1 = -1, "Pieza1", pieza1) & ", " & IIf(pieza2 = -1, "Pieza2", pieza2) & ", 
" & IIf(IsNothing(Tie_in), "Tie_in", "@Tie_in") & ", " & pulgadas_equiv.ToString.Replace(",", ".") & ", " & IIf(revision_modificar = -1, "Null", revision_modificar) & ", " & _auth_id & ", Now(), id_cod_repeticion, 
" & IIf(union_critica = -1, "id_union_critica", union_critica) & ", " & IIf(tipo_conexion = -1, "id_tipo_conexion", tipo_conexion) & " FROM gstpr_iso_union WHERE id_union = " & id_union

                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_union", cod_union)
                    ' Both text parameters are added unconditionally; when the SQL names the old
                    ' column instead of the placeholder, the extra parameter goes unused.
                    cmd.Parameters.AddWithValue("@observaciones", observaciones)
                    cmd.Parameters.AddWithValue("@Tie_in", Tie_in)
                    cmd.ExecuteNonQuery()
                    Dim id_union_ultima As Integer = myConexion.ultimo_id("gstpr_iso_union")

                    myConexion.cerrarConexion()

                    ' Dependants of the old union move to the copy only once the new id is known
                    ' and the insert's connection is closed.
                    NorlalorWeldingBook.TextBox6.Text = reasignar_union_al_modificarlo(id_union, id_union_ultima)

                    resultado = "La Unión " & cod_union & " ha sido modificada"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Annulment in place touches only the annulment audit pair of the given id; no new row
            ' and no reassignment.
            Case 3 'Anula la union
                Try
                    Dim sql As String = "UPDATE gstpr_iso_union SET empleado_anular = " & _auth_id & ", fecha_anular = Now() WHERE id_union = " & id_union
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "La Unión " & cod_union & " ha sido anulada"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Deletion in place stamps only the delete audit pair; the id stays the same.
            Case 4 'Elimina la union
                Try
                    Dim sql As String = "UPDATE gstpr_iso_union SET id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_union = " & id_union
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "La Unión " & cod_union & " ha sido eliminada"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Un-annulling copies the old row under the same code and data, except that
            ' Observaciones and Tie_in are cleared to Null. The annulment columns are left out of
            ' the column list, so the copy gets the table defaults for them.
            Case 5 'Desanula la union
                Try
                    Dim sql As String
                    sql = "UPDATE gstpr_iso_union SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_union = " & id_union
                    myConexion.manipuladorDatos(sql)
                    sql = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, Observaciones, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, Pieza1, Pieza2, 
Tie_in, pulgadas_equivalentes, id_revision_creacion, empleado_crear, fecha_creacion, id_cod_repeticion, id_union_critica, id_tipo_conexion) SELECT cod_union, id_isometrico, id_diametro, Null, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, 
id_material, id_circuito, spool, Pieza1, Pieza2, Null, pulgadas_equivalentes, " & IIf(revision_modificar = -1, "Null", revision_modificar) & ", " & _auth_id & ", Now(), id_cod_repeticion, id_union_critica, id_tipo_conexion
FROM gstpr_iso_union WHERE id_union = " & id_union
                    ' With no parameters to bind, the copy runs through manipuladorDatos instead
                    ' of a command object.
                    myConexion.manipuladorDatos(sql)
                    Dim id_union_ultima As Integer = myConexion.ultimo_id("gstpr_iso_union")
                    myConexion.cerrarConexion()
                    NorlalorWeldingBook.TextBox6.Text = reasignar_union_al_modificarlo(id_union, id_union_ultima)
                    resultado = "La Unión " & cod_union & " ha sido desanulada"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    ' As with isometrico, only this case returns the error text rather than
                    ' showing a MsgBox.
                    resultado = "Error numero:  " & Err.Number & Err.Description
                End Try
        End Select
        Return resultado
    End Function
    ''' <summary>
    ''' Circuit counterpart of isometrico and union, with the same accion numbering. The markers
    ''' differ by case: on create, "#" in a text argument and -1 in an integer mean Null; on modify
    ''' and un-annul they keep the old column, except that the two groupings use the string "-1".
    ''' Cases 1, 2 and 5 move dependent unions and circuit assignments to the new id and show it in
    ''' TextBox6.
    ''' </summary>
    Public Function circuito(ByVal accion As Integer, ByVal id_circuito As Integer, ByVal numero_circuito As String, ByVal agrupacion_1 As String, ByVal agrupacion_2 As String, ByVal Observaciones As String, ByVal presion As String, ByVal tipo_prueba As Integer, ByVal fecha_prueba As String, ByVal prueba_realizada As Integer, ByVal empleado_anular As Integer, ByVal fecha_anular As String) As String
        Dim resultado As String
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'Crea el circuito
                Try
                    Dim sql As String
                    ' agrupacion_1, agrupacion_2, fecha_prueba and fecha_anular are written inline
                    ' as quoted literals, or as Null when "#". numero_circuito, presion and
                    ' Observaciones travel as parameters. The new row is scoped to this project
                    ' through asunto and _obra_generica.
                    sql = "INSERT INTO gstpr_calidad_circuitos (numero_circuito, agrupacion_01, agrupacion_02, presion, tipo_prueba, prueba_realizada, fecha_prueba, observaciones, empleado_crear, fecha_crear, 
id_asunto, id_obra_generica, empleado_anular, fecha_anular) VALUES (@numero_circuito, " & IIf(agrupacion_1 = "#", "Null", "'" & agrupacion_1 & "'") & ", " & IIf(agrupacion_2 = "#", "Null", "'" & agrupacion_2 & "'") & ", 
@presion, " & IIf(tipo_prueba = -1, "Null", tipo_prueba) & ", " & IIf(prueba_realizada = -1, "Null", prueba_realizada) & ", 
" & IIf(fecha_prueba = "#", "Null", "'" & fecha_prueba & "'") & ", @observaciones, " & _auth_id & ", Now(), 
" & asunto & ", " & _obra_generica & ", " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@numero_circuito", numero_circuito)
                    ' presion has its own "#" marker for NULL, while Observaciones uses the empty
                    ' string.
                    cmd.Parameters.AddWithValue("@presion", IIf(presion = "#", DBNull.Value, presion))
                    cmd.Parameters.AddWithValue("@observaciones", IIf(Observaciones = "", DBNull.Value, Observaciones))
                    cmd.ExecuteNonQuery()
                    Dim id_circuito_ultimo As Integer = myConexion.ultimo_id("gstpr_calidad_circuitos")
                    myConexion.cerrarConexion()

                    ' References to id_circuito in unions and circuit assignments are moved to the
                    ' new row.
                    NorlalorWeldingBook.TextBox6.Text = reasignar_circuito_al_modificarlo(id_circuito, id_circuito_ultimo)

                    resultado = "El circuito " & numero_circuito & " ha sido creado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 2 'Modifica el circuito

                Try
                    Dim sql As String
                    ' Retires the current circuit by stamping its modify and delete audit columns;
                    ' the SELECT below still reads its unchanged data.
                    sql = "UPDATE gstpr_calidad_circuitos SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_circuito = " & id_circuito
                    myConexion.manipuladorDatos(sql)
                    ' Keep rules for the copy: agrupacion_1 = "-1" keeps agrupacion_01, otherwise
                    ' the text is quoted in. presion, fecha_prueba and Observaciones keep the old
                    ' column on "#", and tipo_prueba and prueba_realizada keep it on -1. So
                    ' presion "#" puts the column name presion into the SELECT, while "10" puts
                    ' @presion bound to "10". id_asunto and id_obra_generica are copied from the
                    ' old row, not taken from this instance, and annulment columns are not carried
                    ' over.
                    sql = "INSERT INTO gstpr_calidad_circuitos (numero_circuito, agrupacion_01, agrupacion_02, presion, tipo_prueba, prueba_realizada, fecha_prueba, observaciones, empleado_crear, 
fecha_crear, id_asunto, id_obra_generica) Select @numero_circuito, " & IIf(agrupacion_1 = "-1", "agrupacion_01", "'" & agrupacion_1 & "'") & ", " & IIf(agrupacion_2 = "-1", "agrupacion_02", "'" & agrupacion_2 & "'") & ",
" & IIf(presion = "#", "presion", "@presion") & ", " & IIf(tipo_prueba = -1, "tipo_prueba", tipo_prueba) & ", " & IIf(prueba_realizada = -1, "prueba_realizada", prueba_realizada) & ", 
" & IIf(fecha_prueba = "#", "fecha_prueba", "'" & fecha_prueba & "'") & ", " & IIf(Observaciones = "#", "observaciones", "@observaciones") & ", " & _auth_id & ", Now(), id_asunto, id_obra_generica 
FROM gstpr_calidad_circuitos WHERE id_circuito = " & id_circuito
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@numero_circuito", numero_circuito)
                    ' Parameters are bound even when the SQL chose the old column, in which case
                    ' they go unused.
                    cmd.Parameters.AddWithValue("@presion", presion)
                    cmd.Parameters.AddWithValue("@observaciones", Observaciones)
                    cmd.ExecuteNonQuery()
                    Dim id_circuito_ultimo As Integer = myConexion.ultimo_id("gstpr_calidad_circuitos")
                    myConexion.cerrarConexion()

                    NorlalorWeldingBook.TextBox6.Text = reasignar_circuito_al_modificarlo(id_circuito, id_circuito_ultimo)
                    resultado = "El circuito " & numero_circuito & " ha sido modificado"

                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Annulment stamps only the annulment pair of the given circuit; its id and its
            ' dependants stay as they are.
            Case 3 'Anula el circuito
                Try
                    Dim sql As String = "UPDATE gstpr_calidad_circuitos SET empleado_anular = " & _auth_id & ", fecha_anular = Now() WHERE id_circuito = " & id_circuito
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "El circuito " & numero_circuito & " ha sido anulado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 4 'Elimina el circuito
                Try
                    Dim sql As String = "UPDATE gstpr_calidad_circuitos SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_circuito = " & id_circuito
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "El circuito " & numero_circuito & " ha sido eliminado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Un-annulling runs the same statements as case 2; because annulment columns are not
            ' in the INSERT list, the replacement starts without the retired row's annulment.
            Case 5 'Desanula el circuito
                Try
                    Dim sql As String = "UPDATE gstpr_calidad_circuitos SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_circuito = " & id_circuito
                    myConexion.manipuladorDatos(sql)
                    sql = "INSERT INTO gstpr_calidad_circuitos (numero_circuito, agrupacion_01, agrupacion_02, presion, tipo_prueba, prueba_realizada, fecha_prueba, observaciones, empleado_crear, 
fecha_crear, id_asunto, id_obra_generica) Select @numero_circuito, " & IIf(agrupacion_1 = "-1", "agrupacion_01", "'" & agrupacion_1 & "'") & ", " & IIf(agrupacion_2 = "-1", "agrupacion_02", "'" & agrupacion_2 & "'") & ",
" & IIf(presion = "#", "presion", "@presion") & ", " & IIf(tipo_prueba = -1, "tipo_prueba", tipo_prueba) & ", " & IIf(prueba_realizada = -1, "prueba_realizada", prueba_realizada) & ", 
" & IIf(fecha_prueba = "#", "fecha_prueba", "'" & fecha_prueba & "'") & ", " & IIf(Observaciones = "#", "observaciones", "@observaciones") & ", " & _auth_id & ", Now(), id_asunto, id_obra_generica 
FROM gstpr_calidad_circuitos WHERE id_circuito = " & id_circuito
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@numero_circuito", numero_circuito)
                    cmd.Parameters.AddWithValue("@presion", presion)
                    cmd.Parameters.AddWithValue("@observaciones", Observaciones)
                    cmd.ExecuteNonQuery()
                    Dim id_circuito_ultimo As Integer = myConexion.ultimo_id("gstpr_calidad_circuitos")
                    myConexion.cerrarConexion()
                    NorlalorWeldingBook.TextBox6.Text = reasignar_circuito_al_modificarlo(id_circuito, id_circuito_ultimo)
                    resultado = "El circuito " & numero_circuito & " ha sido desanulado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    resultado = "Error numero: " & Err.Number & Err.Description
                End Try
        End Select
        Return resultado
    End Function
    ''' <summary>
    ''' Line catalogue entries with the accion scheme of the other entity methods. It uses no
    ''' transactions, does not read back the new id, and does not move dependants after a
    ''' modification.
    ''' </summary>
    Public Function linea(ByVal accion As Integer, ByVal id_linea As Integer, ByVal cod_linea As String, ByVal observaciones As String, ByVal empleado_anular As Integer, ByVal fecha_anular As String) As String
        Dim resultado As String
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'Crea la linea
                Try
                    ' cod_linea and observaciones are parameters; the annulment pair follows the
                    ' -1 / "#" convention for Null.
                    Dim sql As String = "INSERT INTO gstpr_iso_linea (linea, id_empleado_crear, fecha_crear, Observaciones, empleado_anular, fecha_anular) 
VALUES (@cod_linea, " & _auth_id & ", Now(), @observaciones, " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", 
" & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_linea", cod_linea)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    myConexion.cerrarConexion()

                    resultado = "La línea " & cod_linea & " ha sido creado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Retire-and-recreate: the old row is stamped and a new one is inserted from the
            ' arguments. No reassignment follows, so references to the old id_linea are not moved
            ' here.
            Case 2 'Modifica la linea

                Try
                    Dim sql As String = "UPDATE gstpr_iso_linea SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_linea = " & id_linea
                    myConexion.manipuladorDatos(sql)
                    sql = "INSERT INTO gstpr_iso_linea (linea, id_empleado_crear, fecha_crear, Observaciones, empleado_anular, fecha_anular) 
VALUES (@cod_linea, " & _auth_id & ", Now(), @observaciones, " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", 
" & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_linea", cod_linea)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    myConexion.cerrarConexion()
                    resultado = "La línea " & cod_linea & " ha sido modificado"

                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 3 'Anula la linea
                Try
                    Dim sql As String = "UPDATE gstpr_iso_linea SET empleado_anular = " & _auth_id & ", fecha_anular = Now() WHERE id_linea = " & id_linea
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "La línea " & cod_linea & " ha sido anulado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 4 'Elimina la linea
                Try
                    Dim sql As String = "UPDATE gstpr_iso_linea SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_linea = " & id_linea
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "La línea " & cod_linea & " ha sido eliminado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Un-annulling is identical to case 2: the new row's annulment columns come from
            ' empleado_anular and fecha_anular, so -1 and "#" clear them.
            Case 5 'Desanula la linea
                Try
                    Dim sql As String = "UPDATE gstpr_iso_linea SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_linea = " & id_linea
                    myConexion.manipuladorDatos(sql)
                    sql = "INSERT INTO gstpr_iso_linea (linea, id_empleado_crear, fecha_crear, Observaciones, empleado_anular, fecha_anular) 
VALUES (@cod_linea, " & _auth_id & ", Now(), @observaciones, " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", 
" & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_linea", cod_linea)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    myConexion.cerrarConexion()
                    resultado = "La línea " & cod_linea & " ha sido desanulado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    resultado = "Error numero: " & Err.Number & Err.Description
                End Try
        End Select
        Return resultado
    End Function
    ''' <summary>
    ''' Spool entries with the same accion scheme as linea. Each spool belongs to an isometric
    ''' through id_isometrico, which is written as given with no -1 handling. Modifications insert a
    ''' new row from the arguments without reassigning any dependants.
    ''' </summary>
    Public Function spool(ByVal accion As Integer, ByVal id_spool As Integer, ByVal cod_spool As String, ByVal observaciones As String, ByVal id_isometrico As Integer, ByVal empleado_tramear As Integer, ByVal fecha_trameado As String, ByVal empleado_anular As Integer, ByVal fecha_anular As String) As String
        Dim resultado As String
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Select Case accion
            Case 1 'Crea el spool
                Try
                    ' empleado_tramear maps -1 to Null, and fecha_trameado maps "#" to Null or is
                    ' otherwise quoted in as a literal; the annulment pair follows the same two
                    ' markers.
                    Dim sql As String = "INSERT INTO gstpr_iso_spool (spool, empleado_tramear, fecha_trameado, id_isometrico, id_empleado_crear, fecha_creacion, Observaciones, empleado_anular, fecha_anular) 
VALUES (@cod_spool, " & IIf(empleado_tramear = -1, "Null", empleado_tramear) & ", " & IIf(fecha_trameado = "#", "Null", "'" & fecha_trameado & "'") & ", " & id_isometrico & ", " & _auth_id & ", Now(), 
@observaciones, " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_spool", cod_spool)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    myConexion.cerrarConexion()

                    resultado = "El spool " & cod_spool & " ha sido creado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 2 'Modifica el spool

                Try
                    ' Retires the old spool; the replacement below is built from the arguments
                    ' alone, so every field must be passed again.
                    Dim sql As String = "UPDATE gstpr_iso_spool SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_spool = " & id_spool
                    myConexion.manipuladorDatos(sql)

                    sql = "INSERT INTO gstpr_iso_spool (spool, empleado_tramear, fecha_trameado, id_isometrico, id_empleado_crear, fecha_creacion, Observaciones, empleado_anular, fecha_anular) 
VALUES (@cod_spool, " & IIf(empleado_tramear = -1, "Null", empleado_tramear) & ", " & IIf(fecha_trameado = "#", "Null", "'" & fecha_trameado & "'") & ", " & id_isometrico & ", " & _auth_id & ", Now(), 
@observaciones, " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_spool", cod_spool)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    myConexion.cerrarConexion()
                    resultado = "El spool " & cod_spool & " ha sido modificado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 3 'Anula el spool
                Try
                    Dim sql As String = "UPDATE gstpr_iso_spool SET empleado_anular = " & _auth_id & ", fecha_anular = Now() WHERE id_spool = " & id_spool
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "El spool " & cod_spool & " ha sido anulado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            Case 4 'Elimina el spool
                Try
                    Dim sql As String = "UPDATE gstpr_iso_spool SET empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_spool = " & id_spool
                    myConexion.manipuladorDatos(sql)
                    myConexion.manipuladorDatos(sql)
                    myConexion.cerrarConexion()
                    resultado = "El spool " & cod_spool & " ha sido eliminado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    MsgBox("Error numero: " & Err.Number & Err.Description)
                End Try
            ' Same as case 2; passing -1 and "#" for the annulment arguments gives a replacement
            ' without annulment.
            Case 5 'Desanula el spool
                Try
                    Dim sql As String = "UPDATE gstpr_iso_spool SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_spool = " & id_spool
                    myConexion.manipuladorDatos(sql)
                    sql = "INSERT INTO gstpr_iso_spool (spool, empleado_tramear, fecha_trameado, id_isometrico, id_empleado_crear, fecha_creacion, Observaciones, empleado_anular, fecha_anular) 
VALUES (@cod_spool, " & IIf(empleado_tramear = -1, "Null", empleado_tramear) & ", " & IIf(fecha_trameado = "#", "Null", "'" & fecha_trameado & "'") & ", " & id_isometrico & ", " & _auth_id & ", Now(), 
@observaciones, " & IIf(empleado_anular = -1, "Null", empleado_anular) & ", " & IIf(fecha_anular = "#", "Null", "'" & fecha_anular & "'") & ")"
                    Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                    cmd.Parameters.AddWithValue("@cod_spool", cod_spool)
                    cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
                    cmd.ExecuteNonQuery()
                    myConexion.cerrarConexion()
                    resultado = "El spool " & cod_spool & " ha sido desanulado"
                Catch ex As Exception
                    myConexion.cerrarConexion()
                    resultado = "Error numero: " & Err.Number & Err.Description
                End Try
        End Select
        Return resultado
    End Function
    ''' <summary>
    ''' Points every row that referenced id_inicial at ultimo_id in unions, spools, remesa data and
    ''' isometric assignments. The four updates share one transaction, so either all tables move or
    ''' none do. With no declared type, it returns ultimo_id as Object on success and Nothing after
    ''' a failure, and callers put that straight into a TextBox. Example: id_inicial 120 and
    ''' ultimo_id 135 turn every id_isometrico = 120 in those tables into 135.
    ''' </summary>
    Public Function reasignar_isometrico_al_modificarlo(ByVal id_inicial As Integer, ByVal ultimo_id As Integer)
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction

            Dim sql As String
            sql = "UPDATE gstpr_iso_union SET id_isometrico = " & ultimo_id & " WHERE id_isometrico = " & id_inicial

            myConexion.manipuladorDatos(sql)

            sql = "UPDATE gstpr_iso_spool SET id_isometrico = " & ultimo_id & " WHERE id_isometrico = " & id_inicial
            myConexion.manipuladorDatos(sql)

            sql = "UPDATE gstpr_calidad_datos_remesa SET id_isometrico = " & ultimo_id & " WHERE id_isometrico = " & id_inicial
            myConexion.manipuladorDatos(sql)

            sql = "UPDATE gstpr_config_asignar_isometrico SET id_isometrico = " & ultimo_id & " WHERE id_isometrico = " & id_inicial
            myConexion.manipuladorDatos(sql)

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()

            Return ultimo_id
        Catch ex As Exception
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Union counterpart: moves references from id_inicial to ultimo_id in remesa data, test
    ''' results, test repetitions and production, all in one transaction. Returns ultimo_id, or
    ''' Nothing after a rolled-back failure.
    ''' </summary>
    Public Function reasignar_union_al_modificarlo(ByVal id_inicial As Integer, ByVal ultimo_id As Integer)
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction

            Dim sql As String
            sql = "UPDATE gstpr_calidad_datos_remesa SET id_union = " & ultimo_id & " WHERE id_union = " & id_inicial
            myConexion.manipuladorDatos(sql)
            sql = "UPDATE gstpr_calidad_resultados_ensayos SET id_union = " & ultimo_id & " WHERE id_union = " & id_inicial
            myConexion.manipuladorDatos(sql)
            sql = "UPDATE gstpr_iso_repeticion_ensayos SET id_union = " & ultimo_id & " WHERE id_union = " & id_inicial
            myConexion.manipuladorDatos(sql)
            sql = "UPDATE gstpr_iso_produccion SET id_union = " & ultimo_id & " WHERE id_union = " & id_inicial
            myConexion.manipuladorDatos(sql)

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()

            Return ultimo_id
        Catch ex As Exception
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Circuit counterpart: moves id_circuito references in unions and circuit assignments from
    ''' id_inicial to ultimo_id in one transaction. Returns ultimo_id, or Nothing after a
    ''' rolled-back failure.
    ''' </summary>
    Public Function reasignar_circuito_al_modificarlo(ByVal id_inicial As Integer, ByVal ultimo_id As Integer)
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction

            Dim sql As String
            sql = "UPDATE gstpr_iso_union SET id_circuito = " & ultimo_id & " WHERE id_circuito = " & id_inicial
            myConexion.manipuladorDatos(sql)

            sql = "UPDATE gstpr_config_asignar_circuito SET id_circuito = " & ultimo_id & " WHERE id_circuito = " & id_inicial
            myConexion.manipuladorDatos(sql)

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()

            Return ultimo_id
        Catch ex As Exception
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Creates cantidad bare unions for one isometric, with consecutive numeric codes starting at
    ''' inicial, each tied to the isometric's latest revision. Only code, isometric, creation date,
    ''' revision and creator are filled; the rest is left to later edits such as
    ''' crear_uniones_anadir_datos. Returns a summary message, or the error text after a failure.
    ''' </summary>
    Public Function crear_uniones_masiva(ByVal cantidad As Integer, ByVal inicial As Integer, ByVal id_isometrico As Integer) As String
        Dim resultado As String
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        'Realiza el alta de las uniones
        Dim revision As Integer = -1
        Dim ultima_rev As MySqlConnector.MySqlDataReader
        ' Picks the highest revision number, breaking ties by the highest id_revision, and keeps
        ' its id_revision, the key rather than the revision number. With no revision row the loop
        ' never runs and revision stays -1, which is then written as is.
        Dim sql_rev As String = "SELECT revision AS revis, id_revision FROM gstpr_iso_revision WHERE id_isometrico= " & id_isometrico & " ORDER BY revision DESC, id_revision DESC LIMIT 1"
        ultima_rev = myConexion.consulta(sql_rev)
        While ultima_rev.Read
            revision = ultima_rev("id_revision")
        End While
        ultima_rev.Close()

        Try
            ' The message is built before inserting: cantidad 3 and inicial 10 give "desde la 10
            ' hasta la 12_" followed by the revision id. With cantidad 0 the loop body never runs
            ' and the range reads 10 to 9.
            resultado = "Se han creado " & cantidad & " uniones, desde la " & inicial & " hasta la " & inicial + cantidad - 1 & "_" & revision
            For contador = 1 To cantidad
                ' inicial is written as a quoted string into cod_union, the revision id is quoted
                ' too, and id_isometrico = -1 becomes Null. Each union is inserted on its own with
                ' no transaction, so a failure midway leaves the earlier ones in place.
                Dim InsertQry As String = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, fecha_creacion, id_revision_creacion, empleado_crear) VALUES ('" & inicial & "', 
" & IIf(id_isometrico = -1, "Null", id_isometrico) & ", Now(), '" & revision & "', " & _auth_id & ")"
                myConexion.manipuladorDatos(InsertQry)
                ' Advancing inicial after each insert produces the consecutive codes.
                inicial += 1
            Next
            myConexion.cerrarConexion()
        Catch ex As Exception
            myConexion.cerrarConexion()
            resultado = "Error numero: " & Err.Number & Err.Description
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Fills in a union, using the retire-and-recreate scheme of union case 2 but building the
    ''' replacement from arguments, so -1 means Null rather than keep. The id-like arguments are
    ''' declared String and compared with -1, which makes VB convert them to numbers, so each must
    ''' hold numeric text. Dependants then move to the new id, which is shown in TextBox6.
    ''' </summary>
    Public Function crear_uniones_anadir_datos(ByVal id_union As Integer, ByVal cod_union As String, ByVal diametro As String, ByVal tipounion As String, ByVal ubicacion As String, ByVal schedule As String, ByVal rating As String,
                                               ByVal material As String, ByVal spool As String, ByVal circuito As String, ByVal Tie_in As String, ByVal pulgadas_equivalentes As Decimal, ByVal pieza1 As Integer, ByVal pieza2 As Integer, ByVal union_critica As Integer, ByVal tipo_conexion As Integer, ByVal observaciones As String, ByVal revision As Integer, ByVal id_isometrico As Integer)
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            Dim sql As String
            ' revision is recorded as the revision that removed the old row and, below, as the one
            ' that created the new row.
            sql = "UPDATE gstpr_iso_union SET empleado_modificar = " & _auth_id & ", fecha_modificar = Now(), id_revision_eliminacion = " & IIf(revision = -1, "Null", revision) & ", 
id_empleado_eliminar = " & _auth_id & ", fecha_eliminar = Now() WHERE id_union = " & id_union
            myConexion.manipuladorDatos(sql)
            ' String arguments such as diametro are concatenated as given when they are not -1, so
            ' "25" is written as the number 25. pulgadas_equivalentes goes through the same
            ' culture comma-to-dot replacement as in union.
            sql = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, Observaciones, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, 
Pieza1, Pieza2, Tie_in, pulgadas_equivalentes, id_revision_creacion, empleado_crear, fecha_creacion, id_union_critica, id_tipo_conexion) VALUES (@cod_union, 
" & id_isometrico & ", " & IIf(diametro = -1, "Null", diametro) & ", @observaciones, " & IIf(tipounion = -1, "Null", tipounion) & ", 
" & IIf(ubicacion = -1, "Null", ubicacion) & ", " & IIf(schedule = -1, "Null", schedule) & ", " & IIf(rating = -1, "Null", rating) & ", " & IIf(material = -1, "Null", material) & ", 
" & IIf(circuito = -1, "Null", circuito) & ", " & IIf(spool = -1, "Null", spool) & ", " & IIf(pieza1 = -1, "Null", pieza1) & ", " & IIf(pieza2 = -1, "Null", pieza2) & ", 
@Tie_in, " & IIf(pulgadas_equivalentes = -1, "Null", pulgadas_equivalentes).ToString.Replace(",", ".") & ", " & IIf(revision = -1, "Null", revision) & ", 
" & _auth_id & ", Now(), " & IIf(union_critica = -1, "Null", union_critica) & ", " & IIf(tipo_conexion = -1, "Null", tipo_conexion) & ")"
            Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
            cmd.Parameters.AddWithValue("@cod_union", cod_union)
            cmd.Parameters.AddWithValue("@observaciones", IIf(observaciones = "", DBNull.Value, observaciones))
            cmd.Parameters.AddWithValue("@Tie_in", IIf(Tie_in = "", DBNull.Value, Tie_in))
            cmd.ExecuteNonQuery()
            Dim id_union_ultima As Integer = myConexion.ultimo_id("gstpr_iso_union")
            myConexion.cerrarConexion()
            ' The reassignment runs after closing the connection used for the insert, in its own
            ' transaction.
            NorlalorWeldingBook.TextBox6.Text = reasignar_union_al_modificarlo(id_union, id_union_ultima)
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Inserts a quality remesa for this project and returns its new id. fecha_aviso and
    ''' fecha_ensayo use "#" for Null and laboratorio uses -1. After a failure the MsgBox shows the
    ''' error and the function returns 0, the Integer default.
    ''' </summary>
    Public Function Añadir_Remesa_Calidad(ByVal remesa As String, ByVal fecha_aviso As String, ByVal fecha_ensayo As String, ByVal laboratorio As Integer) As Integer
        Dim resultado As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            Dim sql As String
            sql = "INSERT INTO gstpr_calidad_remesas (remesa, fecha_aviso, fecha_ensayo, id_usuario_modif, fecha_modificacion, id_asunto, id_obra_generica, id_laboratorio) VALUES 
(@remesa, " & IIf(fecha_aviso = "#", "Null", "'" & fecha_aviso & "'") & ", " & IIf(fecha_ensayo = "#", "Null", "'" & fecha_ensayo & "'") & ", " & _auth_id & ", Now(), " & asunto & ", " & _obra_generica & ", " & IIf(laboratorio = -1, "Null", laboratorio) & ")"
            Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
            cmd.Parameters.AddWithValue("@remesa", remesa)
            cmd.ExecuteNonQuery()
            Dim id_remesa As Integer = myConexion.ultimo_id("gstpr_calidad_remesas")
            myConexion.cerrarConexion()
            resultado = id_remesa
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' With insert_update = "insert" it adds a test line marked requerida for a union to a remesa
    ''' and returns the new id. Any other value restores line id_datoremesa by clearing its deletion
    ''' marks and returns that same id. Failures show a MsgBox and return 0.
    ''' </summary>
    Public Function Añadir_Datos_Remesa_Calidad(ByVal insert_update As String, ByVal id_remesa As Integer, ByVal id_isometrico As Integer, ByVal id_union As Integer, ByVal id_tipo_ensayo As Integer, ByVal id_datoremesa As Integer) As Integer
        Dim resultado As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try

            If insert_update = "insert" Then
                Dim sql As String
                sql = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, empleado_crear, fecha_crear, requerida) VALUES 
(" & id_remesa & ", " & id_isometrico & ", " & id_union & ", " & id_tipo_ensayo & ", " & _auth_id & ", Now(), '1')"
                myConexion.manipuladorDatos(sql)
                id_datoremesa = myConexion.ultimo_id("gstpr_calidad_datos_remesa")
                myConexion.cerrarConexion()
            Else
                ' Restoration applies only while realizado is NULL, so a line that already has a
                ' result keeps its deletion marks; the id is returned either way.
                Dim sql = "UPDATE gstpr_calidad_datos_remesa SET id_usuario_eliminacion = Null , fecha_eliminacion= Null WHERE realizado IS NULL AND id_ensayo_union= " & id_datoremesa
                myConexion.manipuladorDatos(sql)
                myConexion.cerrarConexion()
            End If

            resultado = id_datoremesa
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Soft-removes a remesa line by stamping its deletion date and user;
    ''' Añadir_Datos_Remesa_Calidad can undo this while the line has no result. There is no Try
    ''' here, so database errors reach the caller.
    ''' </summary>
    Public Function Quitar_Datos_Remesa_Calidad(ByVal id_datoremesa As Integer) As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql = "UPDATE gstpr_calidad_datos_remesa SET fecha_eliminacion = Now(), id_usuario_eliminacion = " & _auth_id & " WHERE id_ensayo_union= " & id_datoremesa
        myConexion.manipuladorDatos(sql)
        myConexion.cerrarConexion()

        Return id_datoremesa
    End Function
    ''' <summary>
    ''' Moves an existing remesa line to remesa and stamps the modifier; returns the line id it was
    ''' given, with no check that a row matched.
    ''' </summary>
    Public Function Añadir_a_Remesa_Laboratorio(ByVal id_datoremesa As Integer, ByVal remesa As Integer) As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Dim sql = "UPDATE gstpr_calidad_datos_remesa Set remesa = " & remesa & ", empleado_modificar = " & _auth_id & ", fecha_modificar = Now() WHERE id_ensayo_union = " & id_datoremesa
        myConexion.manipuladorDatos(sql)
        myConexion.cerrarConexion()
        Return id_datoremesa
    End Function
    ''' <summary>
    ''' Records assembly and welding data for a union. eliminarproduccion = 1 retires all active
    ''' production rows of the union, insert_update = "insert" adds a row and returns its id, and
    ''' anything else updates row id_datoproduccion in place. Returns the row id, which stays the
    ''' argument on the delete and update paths, or 0 after a failure.
    ''' </summary>
    Public Function Añadir_Datos_Produccion(ByVal insert_update As String, ByVal id_datoproduccion As Integer, ByVal id_union As Integer, ByVal armado1 As Integer, ByVal soldado1 As Integer, ByVal soldado2 As Integer, ByVal fecha_armado As String,
                                            ByVal fecha_soldado As String, ByVal colada1 As Integer, ByVal colada2 As Integer, ByVal coladamaporte As Integer, ByVal wps As Integer, ByVal eliminarproduccion As Integer) As Integer
        Dim resultado As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Try
            Dim sql As String
            ' Deletion is checked first, so it wins even when insert_update is "insert"; it
            ' matches every active row for id_union, not id_datoproduccion.
            If eliminarproduccion = 1 Then
                sql = "UPDATE gstpr_iso_produccion SET empleado_modificar = " & _auth_id & " , fecha_modificar = Now(), empleado_eliminar = " & _auth_id & " , fecha_eliminar = Now() 
WHERE id_union = " & id_union & " AND fecha_eliminar IS NULL"
                myConexion.manipuladorDatos(sql)

                myConexion.cerrarConexion()
            ElseIf insert_update = "insert" Then
                ' On insert, -1 means Null for every id, and the dates follow their person:
                ' fecha_armado is written only when armado1 is given, and fecha_soldado only when
                ' soldado1 is given, whatever soldado2 is.
                sql = "INSERT INTO gstpr_iso_produccion (id_union, armado1, fecha_armado, soldado1, soldado2, fecha_soldado, material_aporte, id_wps, id_colada1, id_colada2) VALUES (" & id_union & ", 
" & IIf(armado1 = -1, "Null", armado1) & ", " & IIf(armado1 = -1, "Null", "'" & fecha_armado & "'") & ", " & IIf(soldado1 = -1, "Null", soldado1) & ", " & IIf(soldado2 = -1, "Null", soldado2) & ", 
" & IIf(soldado1 = -1, "Null", "'" & fecha_soldado & "'") & ", " & IIf(coladamaporte = -1, "Null", coladamaporte) & ", " & IIf(wps = -1, "Null", wps) & ", " & IIf(colada1 = -1, "Null", colada1) & ", 
" & IIf(colada2 = -1, "Null", colada2) & ")"

                myConexion.manipuladorDatos(sql)
                id_datoproduccion = myConexion.ultimo_id("gstpr_iso_produccion")
                myConexion.cerrarConexion()
            Else

                ' Updates use three states per field: 0 writes Null, -1 leaves the column out of
                ' the SET list, and any other value writes it. A skipped field leaves its fragment
                ' variable as Nothing, which concatenates as empty text, so each fragment starts
                ' with its own comma and can be appended after fecha_modificar = Now().
                Dim armado1_up As String
                Dim fecha_armado_up As String

                If armado1 = 0 Then
                    armado1_up = ", armado1= Null"
                    fecha_armado_up = ", fecha_armado = Null"
                ElseIf Not armado1 = -1 Then
                    armado1_up = ", armado1= " & armado1
                    fecha_armado_up = ", fecha_armado = '" & fecha_armado & "'"
                End If

                Dim soldado1_up As String
                Dim fecha_soldado_up1 As String
                If soldado1 = 0 Then
                    soldado1_up = ", soldado1= Null"
                    fecha_soldado_up1 = ", fecha_soldado = Null"
                ElseIf Not soldado1 = -1 Then
                    soldado1_up = ", soldado1= " & soldado1
                    ' fecha_soldado is tied to both welders, so it can appear twice in the SET
                    ' list. MySQL applies single-table assignments left to right, so the soldado2
                    ' fragment decides: soldado1 = 0 with soldado2 = 7 leaves fecha_soldado set to
                    ' the date.
                    fecha_soldado_up1 = ", fecha_soldado= '" & fecha_soldado & "'"
                End If

                Dim soldado2_up As String
                Dim fecha_soldado_up2 As String
                If soldado2 = 0 Then
                    soldado2_up = ", soldado2= Null"
                    fecha_soldado_up2 = ", fecha_soldado = Null"
                ElseIf Not soldado2 = -1 Then
                    soldado2_up = ", soldado2= " & soldado2
                    fecha_soldado_up2 = ", fecha_soldado= '" & fecha_soldado & "'"
                End If

                Dim colada1_up As String
                If colada1 = 0 Then
                    colada1_up = ", id_colada1= Null"
                ElseIf Not colada1 = -1 Then
                    colada1_up = ", id_colada1 = " & colada1
                End If

                Dim colada2_up As String
                If colada2 = 0 Then
                    colada2_up = ", id_colada2= Null"
                ElseIf Not colada2 = -1 Then
                    colada2_up = ", id_colada2 = " & colada2
                End If

                Dim coladamaporteup As String
                If coladamaporte = 0 Then
                    coladamaporteup = ", material_aporte= Null"
                ElseIf Not coladamaporte = -1 Then
                    coladamaporteup = ", material_aporte = " & coladamaporte
                End If

                Dim wpsup As String
                If wps = 0 Then
                    wpsup = ", id_wps= Null"
                ElseIf Not wps = -1 Then
                    wpsup = ", id_wps = " & wps
                End If

                ' Example: armado1 = 0, wps = 5 and every other field -1 gives SET
                ' empleado_modificar = user, fecha_modificar = Now(), armado1= Null, fecha_armado
                ' = Null, id_wps = 5 WHERE id_produccion_iso = the given id. With every field at
                ' -1, only the audit pair is set.
                sql = "UPDATE gstpr_iso_produccion SET empleado_modificar = " & _auth_id & " , fecha_modificar = Now()
" & armado1_up & fecha_armado_up & soldado1_up & fecha_soldado_up1 & soldado2_up & fecha_soldado_up2 & colada1_up & colada2_up & coladamaporteup & wpsup & " WHERE id_produccion_iso = " & id_datoproduccion
                myConexion.manipuladorDatos(sql)

                myConexion.cerrarConexion()
            End If

            resultado = id_datoproduccion
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Inserts a laboratory report for a remesa under this project and returns its new id, or 0
    ''' after a failure. fecha_informe has no "#" marker and is always quoted in as a date literal.
    ''' </summary>
    Public Function Añadir_Informe_Calidad(ByVal informe As String, ByVal fecha_informe As String, ByVal id_laboratorio As Integer, ByVal id_remesa As Integer) As Integer
        Dim resultado As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            Dim sql As String
            sql = "INSERT INTO gstpr_iso_informe (informe, id_remesa, id_laboratorio, fecha, asunto, obra_generica, empleado_crear, fecha_crear) VALUES (@informe, 
" & id_remesa & ", " & id_laboratorio & ", '" & fecha_informe & "', " & asunto & ", " & _obra_generica & ", " & _auth_id & ", Now())"
            Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
            cmd.Parameters.AddWithValue("@informe", informe)
            cmd.ExecuteNonQuery()
            Dim id_informe As Integer = myConexion.ultimo_id("gstpr_iso_informe")
            myConexion.cerrarConexion()
            resultado = id_informe
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Records one test result for a union and marks the matching remesa line as done, both in one
    ''' transaction. Returns the new result id; after a rolled-back failure nothing is returned, so
    ''' the caller gets 0.
    ''' </summary>
    Public Function guardar_aceptado(ByVal id_tipo_ensayo As Integer, ByVal id_informe As Integer, ByVal id_union As Integer, ByVal placas As Integer, ByVal revision As Integer, ByVal linea_remesa As Integer, ByVal resultado As Integer, ByVal liberado As Integer, ByVal remesa As Integer, ByVal sector As String, ByVal inicio As String, ByVal fin As String) As Integer
        Dim resultado_sql As Integer
        Dim rem_update As String
        ' rem_update is an optional SET fragment with its trailing comma: remesa = -1 gives "" and
        ' leaves the line's remesa untouched, while 12 gives " remesa = 12, " before realizado.
        If remesa = -1 Then
            rem_update = ""
        Else
            rem_update = " remesa = " & remesa & ", "
        End If

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction

            Dim sql As String
            ' sector, inicio and fin use "#" for Null; every other value, including resultado and
            ' liberado, is written as the number given.
            sql = "INSERT INTO gstpr_calidad_resultados_ensayos (id_ensayo, id_informe, id_union, 
Resultado, empleado_crear, fecha_crear, liberado, id_linea_remesa, placas, id_revision_realizacion, Sector, inicio, fin) 
VALUES (" & id_tipo_ensayo & ", " & id_informe & ", " & id_union & ", " & resultado & ", " & _auth_id & ", Now(), " & liberado & ", " & linea_remesa & ", " & placas & ", 
" & revision & ", " & IIf(sector = "#", "Null", "'" & sector & "'") & ", " & IIf(inicio = "#", "Null", "'" & inicio & "'") & ", " & IIf(fin = "#", "Null", "'" & fin & "'") & ")"
            myConexion.manipuladorDatos(sql)

            resultado_sql = myConexion.ultimo_id("gstpr_calidad_resultados_ensayos")

            ' realizado takes the resultado value itself, so the line records the outcome rather
            ' than only that a test exists; eliminar_ensayorealizado later resets it to 0.
            sql = "UPDATE gstpr_calidad_datos_remesa SET " & rem_update & " realizado = " & resultado & ", empleado_modificar = " & _auth_id & ", fecha_modificar = Now() WHERE id_ensayo_union = " & linea_remesa
            myConexion.manipuladorDatos(sql)

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()


            Return resultado_sql
        Catch ex As Exception
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Reverses guardar_aceptado: the result row is soft-deleted and the remesa line gets realizado
    ''' = 0, in one transaction. Returns id_resultado_ensayo, or 0 after a failure.
    ''' </summary>
    Public Function eliminar_ensayorealizado(ByVal id_resultado_ensayo As Integer, ByVal linea_remesa As Integer) As Integer
        Dim resultado As Integer

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction

            Dim sql As String
            sql = "UPDATE gstpr_calidad_resultados_ensayos SET empleado_eliminar = " & _auth_id & " , fecha_eliminar = Now() WHERE id_resultado_ensayo = " & id_resultado_ensayo
            myConexion.manipuladorDatos(sql)

            sql = "UPDATE gstpr_calidad_datos_remesa Set realizado = 0, empleado_modificar = " & _auth_id & ", fecha_modificar = Now() WHERE id_ensayo_union = " & linea_remesa
            myConexion.manipuladorDatos(sql)

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()

            Return id_resultado_ensayo
        Catch ex As Exception
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Advances a union's repetition code by one and logs the step in gstpr_iso_repeticion_ensayos
    ''' against the report that triggered it. It also stamps the new code on the union's active
    ''' production rows that have no code yet. The three writes share one transaction. The function
    ''' declares no type and returns Nothing.
    ''' </summary>
    Public Function GuardarCodigoRepeticion(ByVal id_union As Integer, ByVal id_cod_repeticion_actual As Integer, ByVal id_informe As Integer)

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        ' Clamping 8 to 7 makes the stored next code 8 again instead of 9, so repeated calls at 8
        ' keep it at 8; the log row then reads 7 to 8.
        If id_cod_repeticion_actual = 8 Then 'No deseamos que el codigo supere la letra G
            id_cod_repeticion_actual = 7
        End If

        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction

            Dim sql As String
            sql = "UPDATE gstpr_iso_union SET id_cod_repeticion = " & id_cod_repeticion_actual + 1 & ", empleado_modificar = " & _auth_id & " , fecha_modificar = Now() WHERE id_union = " & id_union
            myConexion.manipuladorDatos(sql)

            ' A current code of 0 is logged as Null, so the first repetition reads Null to 1.
            sql = "INSERT INTO gstpr_iso_repeticion_ensayos (fecha, id_union, id_informe, cod_repeticion, cod_repeticion_siguiente) VALUES (Now(), " & id_union & ", " & id_informe & ", 
" & IIf(id_cod_repeticion_actual = 0, "Null", id_cod_repeticion_actual) & ", " & id_cod_repeticion_actual + 1 & ")"
            myConexion.manipuladorDatos(sql)

            ' Only production rows still without a code and not deleted are stamped, so rows
            ' stamped by an earlier repetition keep their code.
            sql = "UPDATE gstpr_iso_produccion SET empleado_modificar = " & _auth_id & " , fecha_modificar = Now(), id_cod_repeticion = " & id_cod_repeticion_actual + 1 & " 
WHERE id_union = " & id_union & " AND id_cod_repeticion IS NULL AND fecha_eliminar IS NULL"
            myConexion.manipuladorDatos(sql)

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()

        Catch ex As Exception
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Lookup-or-insert for a system name within this client, project and centre. When a match
    ''' exists it returns -1, not the existing id; only a fresh insert returns its new id, so -1
    ''' means the name was already there.
    ''' </summary>
    Public Function NuevoSystem(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_system FROM gstpr_iso_system
WHERE system = @nombre AND cliente = " & id_cliente & " AND id_asunto = " & asunto & " AND centro = " & _obra_generica
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        ' The lookup reader is still open on the connection, so the connection is closed and
        ' reopened before the same command object is reused for the insert; the reader itself is
        ' closed only afterwards.
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_system (system, id_asunto, cliente, centro) VALUES (@nombre, " & asunto & ", " & id_cliente & ", " & _obra_generica & ")"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_system")
        End If
        MyReader_as.Close()

        Return resultado
    End Function
    ''' <summary>
    ''' Same lookup-or-insert as NuevoSystem for units, scoped by client, project and centre; -1
    ''' means the unit already existed.
    ''' </summary>
    Public Function NuevoUnidad(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_unidad FROM gstpr_iso_unidad 
WHERE unidad = @nombre AND cliente = " & id_cliente & " AND id_asunto = " & asunto & " AND centro = " & _obra_generica
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_unidad (unidad, id_asunto, cliente, centro) VALUES (@nombre, " & asunto & ", " & id_cliente & ", " & _obra_generica & ")"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_unidad")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Module variant of the same pattern, scoped by client, project and centre; -1 means the
    ''' module already existed.
    ''' </summary>
    Public Function NuevoModulo(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_modulo FROM gstpr_iso_modulo
WHERE modulo = @nombre AND cliente = " & id_cliente & " AND id_asunto = " & asunto & " AND centro = " & _obra_generica
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_modulo (modulo, id_asunto, cliente, centro) VALUES (@nombre, " & asunto & ", " & id_cliente & ", " & _obra_generica & ")"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_modulo")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Line variant of the same pattern. The new row is stored with id_asunto, cliente and centro,
    ''' which the inserts in linea do not set.
    ''' </summary>
    Public Function NuevoLinea(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_linea FROM gstpr_iso_linea
WHERE linea = @nombre AND cliente = " & id_cliente & " AND id_asunto = " & asunto & " AND centro = " & _obra_generica
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_linea (linea, id_asunto, cliente, centro) VALUES (@nombre, " & asunto & ", " & id_cliente & ", " & _obra_generica & ")"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_linea")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Sheet variant: the duplicate check filters by project only, while the insert also records
    ''' _obra_generica, so one name cannot be added twice in a project even under different centres.
    ''' </summary>
    Public Function NuevoHoja(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_hoja FROM gstpr_iso_hoja
WHERE hoja = @nombre AND id_asunto = " & asunto
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_hoja (hoja, id_asunto, obra_generica) VALUES (@nombre, " & asunto & ", " & _obra_generica & ")"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_hoja")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Category variant with no project or client filter, so a name is created once for every
    ''' project; -1 again means it already exists.
    ''' </summary>
    Public Function NuevoCategoria(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_categoria FROM gstpr_iso_categoria
    WHERE categoria = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_categoria (categoria) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_categoria")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Service variant of the global lookup-or-insert; the name alone decides whether a row exists.
    ''' </summary>
    Public Function NuevoServicio(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_servicio FROM gstpr_iso_servicio
    WHERE servicio = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_servicio (servicio) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_servicio")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Material variant of the global lookup-or-insert; -1 means the material name was already
    ''' present.
    ''' </summary>
    Public Function NuevoMaterial(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_material FROM gstpr_iso_material
    WHERE material = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_material (material) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_material")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Specification variant of the global lookup-or-insert, matched by name only.
    ''' </summary>
    Public Function NuevoEspecificacion(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_especificacion FROM gstpr_iso_especificacion
    WHERE especificacion = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_especificacion (especificacion) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_especificacion")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Insulation types are keyed by two values packed into nombre as type_code: "A_B" is looked up
    ''' and stored as tipo_aislamiento "A" and codigo_aislamiento "B". Parts after the second
    ''' underscore are ignored. A name without an underscore makes Split(...)(1) throw
    ''' IndexOutOfRangeException, which is not caught here.
    ''' </summary>
    Public Function NuevoTipoAislamiento(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_tipo_aislamiento_isometrico FROM gstpr_iso_tipo_aislamiento
    WHERE tipo_aislamiento = @tipo_aislamiento AND codigo_aislamiento = @codigo_aislamiento"
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@tipo_aislamiento", nombre.Split("_"c)(0))
        cmd.Parameters.AddWithValue("@codigo_aislamiento", nombre.Split("_"c)(1))
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_tipo_aislamiento (tipo_aislamiento, codigo_aislamiento) VALUES (@tipo_aislamiento, @codigo_aislamiento)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_tipo_aislamiento")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Insulation thickness variant of the global lookup-or-insert, matched by name only.
    ''' </summary>
    Public Function NuevoEspesorAislamiento(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_espesor_aislamiento FROM gstpr_iso_espesor_aislamiento
    WHERE espesor_aislamiento = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_espesor_aislamiento (espesor_aislamiento) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_espesor_aislamiento")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' sec_ejecucion variant of the global lookup-or-insert, matched by name only.
    ''' </summary>
    Public Function NuevoSecEjecucion(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_sec_ejecucion_isometrico FROM gstpr_iso_sec_ejecucion
    WHERE sec_ejecucion = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_iso_sec_ejecucion (sec_ejecucion) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_iso_sec_ejecucion")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Piece-type variant writing to gstpr_prod_list_tipos_piezas, matched by name only.
    ''' </summary>
    Public Function NuevoTipoPieza(ByVal nombre As String) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String = "SELECT id_tipo_pieza FROM gstpr_prod_list_tipos_piezas
    WHERE tipo_pieza = @nombre"
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_prod_list_tipos_piezas (tipo_pieza) VALUES (@nombre)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_prod_list_tipos_piezas")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Colada variant scoped by project. tipo_colada is stored on insert but is not part of the
    ''' duplicate check, so the same name under another type still counts as existing.
    ''' </summary>
    Public Function NuevoColada(ByVal nombre As String, ByVal tipo_colada As Integer) As Integer
        Dim resultado As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Dim MyReader_as As MySqlConnector.MySqlDataReader
        sql = "SELECT id_colada FROM gstpr_calidad_coladas
    WHERE colada = @nombre AND asunto = " & asunto
        Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion)
        cmd.Parameters.AddWithValue("@nombre", nombre)
        MyReader_as = cmd.ExecuteReader()
        If Not MyReader_as.HasRows Then
            myConexion.cerrarConexion()
            If Not myConexion.isOpen Then
                myConexion.abrirConexion()
            End If
            sql = "INSERT INTO gstpr_calidad_coladas (colada, tipo_colada, asunto) VALUES (@nombre, " & tipo_colada & ", " & asunto & ")"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            resultado = myConexion.ultimo_id("gstpr_calidad_coladas")
        End If
        MyReader_as.Close()
        myConexion.cerrarConexion()
        Return resultado
    End Function
    ''' <summary>
    ''' Copies an isometric under a new code: the header row, a fresh revision 0 and every union not
    ''' deleted, all in one transaction. The copy is never annulled and its creator is the current
    ''' user. Each copied union points at the new revision, with Observaciones and Tie_in cleared.
    ''' Returns the new isometric id, or -1 when anything fails and the whole copy is rolled back.
    ''' </summary>
    Public Function GetDuplicarIsometrico(ByVal id_isometrico As Integer, ByVal cod_nuevo_isometrico As String) As Integer
        Dim id_isometrico_resultado As Integer = -1
        Dim max_id_revision As Integer = -1
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String
        Try
            myConexion.mytrans = myConexion.conexion.BeginTransaction
            sql = "INSERT INTO gstpr_iso_isometricos (cod_isometrico, id_diametro, id_system, id_unidad, id_modulo, id_linea, id_hoja, id_empleado_crear, fecha_creacion, id_asunto, 
id_obra_generica, id_categoria, id_servicio, id_especificacion, id_material, plano, Observaciones, empleado_anular, fecha_anular) SELECT @cod_nuevo_isometrico, id_diametro, id_system, id_unidad, 
id_modulo, id_linea, id_hoja, " & _auth_id & ", Now(), id_asunto, id_obra_generica, id_categoria, id_servicio, id_especificacion, id_material, plano, Observaciones, Null, Null 
FROM gstpr_iso_isometricos WHERE id_isometrico = " & id_isometrico

            Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
            cmd.Parameters.AddWithValue("@cod_nuevo_isometrico", cod_nuevo_isometrico)
            cmd.ExecuteNonQuery()
            ' The new id is read before the revision insert, which references it.
            id_isometrico_resultado = myConexion.ultimo_id("gstpr_iso_isometricos")

            sql = "INSERT INTO gstpr_iso_revision (id_isometrico, revision, fecha_revision, observaciones) VALUES (" & id_isometrico_resultado & ", 0, Now(), Null)"
            myConexion.manipuladorDatos(sql)

            ' The id of the new revision, not its number 0, is what each copied union stores in
            ' id_revision_creacion.
            max_id_revision = myConexion.ultimo_id("gstpr_iso_revision")

            ' Only unions without a delete stamp are copied, so retired versions left by union
            ' modifications stay behind.
            sql = "SELECT u.id_union FROM gstpr_iso_union AS u WHERE u.fecha_eliminar IS NULL AND u.id_isometrico = " & id_isometrico

            Dim dad As New MySqlConnector.MySqlDataAdapter(sql, myConexion.conexion)
            ' The adapter's command joins the open transaction explicitly, since MySqlConnector
            ' rejects a command that runs on a connection with an active transaction without
            ' carrying it.
            dad.SelectCommand.Transaction = myConexion.mytrans
            UnionesIsometricoDuplicado.Clear()
            dad.Fill(UnionesIsometricoDuplicado)

            For Each row_sel In UnionesIsometricoDuplicado.Rows
                ' Each union is copied one by one by its id with INSERT ... SELECT. The copy keeps
                ' its code, piece data and pulgadas_equivalentes while id_isometrico switches to
                ' the new isometric.
                sql = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, Observaciones, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, 
Pieza1, Pieza2, Tie_in, pulgadas_equivalentes, id_revision_creacion, empleado_crear, fecha_creacion, empleado_anular, fecha_anular, id_union_critica, id_tipo_conexion) SELECT cod_union, " & id_isometrico_resultado & ", 
id_diametro, Null, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, Pieza1, Pieza2, Null, pulgadas_equivalentes, " & max_id_revision & ", " & _auth_id & ", Now(), Null, 
Null, id_union_critica, id_tipo_conexion FROM gstpr_iso_union WHERE id_union = " & row_sel("id_union")
                myConexion.manipuladorDatos(sql)
            Next

            myConexion.mytrans.Commit()
            myConexion.cerrarConexion()


        Catch ex As Exception
            ' Resetting to -1 covers failures after the header insert had already produced an id.
            id_isometrico_resultado = -1
            myConexion.mytrans.Rollback()
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try

        Return id_isometrico_resultado
    End Function
    ''' <summary>
    ''' Duplicates every non-deleted union of id_isometrico back into the same isometric. The copies
    ''' have Pieza1, Pieza2, Observaciones and Tie_in cleared and id_revision_creacion set to 0. It
    ''' runs without a transaction, one insert per union, and returns the shared DataTable of source
    ''' union ids typed as Object.
    ''' </summary>
    Public Function Uniones_Isometrico_Duplicado(ByVal id_isometrico As Integer)

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String

        sql = "SELECT u.id_union FROM gstpr_iso_union AS u WHERE u.fecha_eliminar IS NULL AND u.id_isometrico = " & id_isometrico

        Dim dad As New MySqlConnector.MySqlDataAdapter(sql, myConexion.conexion)
        UnionesIsometricoDuplicado.Clear()
        ' The ids are fully read into the table before any insert runs, so copies made by the loop
        ' are not picked up and copied again.
        dad.Fill(UnionesIsometricoDuplicado)

        For Each row_sel In UnionesIsometricoDuplicado.Rows
            sql = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, Observaciones, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, 
Pieza1, Pieza2, Tie_in, pulgadas_equivalentes, id_revision_creacion, empleado_crear, fecha_creacion, empleado_anular, fecha_anular, id_union_critica, id_tipo_conexion) SELECT cod_union, " & id_isometrico & ", 
id_diametro, Null, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, spool, Null, Null, Null, pulgadas_equivalentes, 0, " & _auth_id & ", Now(), Null, 
Null, id_union_critica, id_tipo_conexion FROM gstpr_iso_union WHERE id_union = " & row_sel("id_union")
            myConexion.manipuladorDatos(sql)
        Next

        myConexion.cerrarConexion()

        Return UnionesIsometricoDuplicado
    End Function
    ''' <summary>
    ''' Creates a generic element row and returns its new id. id_elemento picks the table: 1, 2 and
    ''' 7 (gstpr_wm_isometricos, gstpr_wm_circuitos, gstpr_wm_ordenes_fabricacion) are stored with
    ''' id_asunto, while 3 and 9 (gstpr_wm_uniones, gstpr_wm_tramos) are stored under id_isometrico.
    ''' Any other value leaves the SQL unset, so the command fails, the MsgBox shows it and the
    ''' function returns 0.
    ''' </summary>
    Public Function wm_anadir_elemento(ByVal id_elemento As Integer, ByVal codigo_elemento As String, ByVal id_asunto As Integer, ByVal id_isometrico As Integer) As Integer
        Dim myConexion As New Conexion
        Dim tabla As String
        Dim campo_cod As String
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Dim sql As String

        If id_elemento = 3 Or id_elemento = 9 Then 'Uniones y tramos se han de tramear con su revision actual
            Dim revision As Integer
            Dim ultima_rev As MySqlConnector.MySqlDataReader
            Dim sql_rev As String = "SELECT max(revision) AS revis, id_revision FROM gstpr_iso_revision WHERE id_isometrico= " & id_isometrico
            ultima_rev = myConexion.consulta(sql_rev)
            While ultima_rev.Read
                revision = ultima_rev("id_revision")
            End While
            ultima_rev.Close()
        End If

        If id_elemento = 1 Then
            tabla = "gstpr_wm_isometricos"
            campo_cod = "cod_isometrico"
            sql = "INSERT INTO " & tabla & " (" & campo_cod & ", f_crear, e_crear, id_asunto) VALUES (@codigo, Now(), " & _auth_id & ", " & id_asunto & ")"
        ElseIf id_elemento = 2 Then
            tabla = "gstpr_wm_circuitos"
            campo_cod = "cod_circuito"
            sql = "INSERT INTO " & tabla & " (" & campo_cod & ", f_crear, e_crear, id_asunto) VALUES (@codigo, Now(), " & _auth_id & ", " & id_asunto & ")"
        ElseIf id_elemento = 3 Then
            tabla = "gstpr_wm_uniones"
            campo_cod = "cod_union"
            sql = "INSERT INTO " & tabla & " (" & campo_cod & ", id_isometrico, f_crear, e_crear) VALUES (@codigo, " & id_isometrico & ", Now(), " & _auth_id & ")"
        ElseIf id_elemento = 7 Then
            tabla = "gstpr_wm_ordenes_fabricacion"
            campo_cod = "cod_orden_fabricacion"
            sql = "INSERT INTO " & tabla & " (" & campo_cod & ", f_crear, e_crear, id_asunto) VALUES (@codigo, Now(), " & _auth_id & ", " & id_asunto & ")"
        ElseIf id_elemento = 9 Then
            tabla = "gstpr_wm_tramos"
            campo_cod = "cod_tramo"
            sql = "INSERT INTO " & tabla & " (" & campo_cod & ", id_isometrico, f_crear, e_crear) VALUES (@codigo, " & id_isometrico & ", Now(), " & _auth_id & ")"
        End If
        Try
            Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
            cmd.Parameters.AddWithValue("@codigo", codigo_elemento)
            ' The code is the only parameter; the table and column names come from the fixed
            ' choices above, never from the caller.
            cmd.ExecuteNonQuery()
            'Recuperar el id_elemento y retornar su valor
            Dim id_elemento_creado As Integer = myConexion.ultimo_id(tabla)
            myConexion.cerrarConexion()
            Return id_elemento_creado
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Sets one characteristic value of a generic element while keeping history: an existing active
    ''' row for the same element and characteristic is retired and a new row is inserted. Table and
    ''' column names come from the gstpr_wm_elementos_generales row for id_elemento. A special case
    ''' writes tramo and circuito links straight onto gstpr_wm_uniones instead.
    ''' </summary>
    Public Function wm_anadir_caracteristicas(ByVal id_elemento As Integer, ByVal id_ As Integer, ByVal id_caracteristica As Integer, ByVal id_valor As Integer, ByVal valor As String, ByVal id_tipo_caracteristica As Integer) As Integer

        Dim mis_consultas As New ConsultasNorlalorWeldingBook(asunto, _auth_id, id_cliente, _obra_generica)

        Dim tabla As String
        Dim campo_cod As String
        Dim campo_id As String
        Dim id_registro As Integer = -1

        Dim dt_datos As New DataTable

        ' Metadata lookup through ConsultasNorlalorWeldingBook built with this instance's scope.
        ' If several rows match, the last one wins; if none match, tabla stays Nothing and the
        ' later SQL fails inside the Try.
        dt_datos = mis_consultas.consulta_datatable("SELECT * FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & id_elemento)

        For Each row_sel In dt_datos.Rows
            tabla = row_sel("tabla_caracteristicas")
            campo_cod = row_sel("campo_id")
            ' The history key is derived from campo_id, so "id_union" becomes
            ' "id_datos_caracteristicas_union"; campo_cod keeps the plain column linking a
            ' characteristic row to its element.
            campo_id = row_sel("campo_id").ToString.Replace("id_", "id_datos_caracteristicas_")
        Next

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Try
            ' existe_caracteristica uses its own connection and returns the active row's key, or
            ' -1 when the element has no active row for this characteristic.
            id_registro = existe_caracteristica(tabla, campo_id, campo_cod, id_, id_caracteristica)
            Dim sql As String
            'caso especial para tramo (23) y circuito (24)
            If id_tipo_caracteristica = 5 And id_elemento = 3 Then
                ' For unions, characteristics 23 and 24 are kept as the id_tramo and id_circuito
                ' columns of gstpr_wm_uniones. They are written there directly, and the function
                ' exits without keeping characteristic history.
                If id_caracteristica = 23 Then
                    sql = "UPDATE gstpr_wm_uniones SET id_tramo = " & id_valor & " WHERE id_union = " & id_
                ElseIf id_caracteristica = 24 Then
                    sql = "UPDATE gstpr_wm_uniones SET id_circuito = " & id_valor & " WHERE id_union = " & id_
                End If
                myConexion.manipuladorDatos(sql)
                myConexion.cerrarConexion()
                Exit Function
            End If

            'Si existe, se anula el registro actual y se crea uno nuevo
            'Si no existe, se crea normalmente.
            If id_registro <> -1 Then
                sql = "UPDATE " & tabla & " SET f_eliminar = Now(), e_eliminar = " & _auth_id & " WHERE " & campo_id & " = " & id_registro
                myConexion.manipuladorDatos(sql)
                ' The replacement copies from the retired row, so id_caracteristica = -1 or
                ' id_valor = -1 keeps the old value through the column name in the SELECT list;
                ' otherwise the new number is inserted.
                sql = "INSERT INTO " & tabla & " (" & campo_cod & ",id_caracteristica, id_valor, valor, f_crear, e_crear) SELECT " & id_ & ", 
            " & IIf(id_caracteristica = -1, "id_caracteristica", id_caracteristica) & ", " & IIf(id_valor = -1, "id_valor", id_valor) & ", @valor, 
            Now(), " & _auth_id & " FROM " & tabla & " WHERE " & campo_id & " = " & id_registro
                Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                cmd.Parameters.AddWithValue("@valor", IIf(id_valor = -1, "valor", valor))
                cmd.ExecuteNonQuery()
            Else
                ' First value for this characteristic: -1 becomes Null for either id.
                sql = "INSERT INTO " & tabla & " (" & campo_cod & ", id_caracteristica, id_valor, valor, f_crear, e_crear) VALUES (" & id_ & ", 
            " & IIf(id_caracteristica = -1, "Null", id_caracteristica) & ", " & IIf(id_valor = -1, "Null", id_valor) & ", @valor, 
            Now(), " & _auth_id & ")"
                Dim cmd As New MySqlConnector.MySqlCommand(sql, myConexion.conexion, myConexion.mytrans)
                cmd.Parameters.AddWithValue("@valor", IIf(id_valor = -1, "Null", valor))
                cmd.ExecuteNonQuery()
            End If
            myConexion.cerrarConexion()
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Returns the key column id_dato of the active row (f_eliminar IS NULL) that matches the
    ''' element and characteristic, or -1 when none exists or the query fails. With several active
    ''' rows the last one read wins. It is typed as Object and compared numerically by the caller.
    ''' </summary>
    Public Function existe_caracteristica(ByVal tabla As String, ByVal id_dato As String, ByVal campo_cod As String, ByVal id_ As Integer, ByVal id_caracteristica As Integer)
        Dim resultado As Integer = -1
        Dim myReader As MySqlConnector.MySqlDataReader

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Try
            Dim sql = "SELECT " & id_dato & " FROM " & tabla & " WHERE f_eliminar IS NULL AND " & campo_cod & " = " & id_ & " AND id_caracteristica = " & id_caracteristica

            myReader = myConexion.consulta(sql)

            If Not myReader.HasRows Then
                myReader.Close()
                myConexion.cerrarConexion()
                Return resultado
            End If

            While myReader.Read
                resultado = myReader(id_dato)
            End While

            myReader.Close()
            myConexion.cerrarConexion()
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
        Return resultado
    End Function
    ''' <summary>
    ''' Records the active, manufacturing and test states of a generic element with history: the
    ''' element's current state row is retired and a new one is inserted. id_elemento selects the
    ''' state table, element column and key column, for the same five element kinds as
    ''' wm_anadir_elemento.
    ''' </summary>
    Public Function wm_anadir_estado(ByVal id_elemento As Integer, ByVal id_ As Integer, ByVal id_estado_activo As Integer, ByVal id_estado_fabricacion As Integer, ByVal id_estado_ensayo As Integer, ByVal id_estado_suministro As Integer) As String

        Dim tabla As String
        Dim campo_cod As String
        Dim campo_id As String
        Dim id_registro As Integer = -1

        If id_elemento = 1 Then
            tabla = "gstpr_wm_datos_estados_isometrico"
            campo_cod = "id_isometrico"
            campo_id = "id_estado_isometrico"
        ElseIf id_elemento = 2 Then
            tabla = "gstpr_wm_datos_estados_circuito"
            campo_cod = "id_circuito"
            campo_id = "id_estado_circuito"
        ElseIf id_elemento = 3 Then
            tabla = "gstpr_wm_datos_estados_union"
            campo_cod = "id_union"
            campo_id = "id_estado_union"
        ElseIf id_elemento = 7 Then
            tabla = "gstpr_wm_datos_estados_orden_fabricacion"
            campo_cod = "id_orden_fabricacion"
            campo_id = "id_estado_orden_fabricacion"
        ElseIf id_elemento = 9 Then
            tabla = "gstpr_wm_datos_estados_tramo"
            campo_cod = "id_tramo"
            campo_id = "id_estado_tramo"
        End If

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        Try
            ' existe_estado returns the key of the element's active state row, or -1 when there is
            ' none.
            id_registro = existe_estado(tabla, campo_id, campo_cod, id_)
            Dim sql As String
            'Si existe, se anula el registro actual y se crea uno nuevo
            'Si no existe, se crea normalmente.
            If id_registro <> -1 Then
                sql = "UPDATE " & tabla & " SET f_eliminar = Now(), e_eliminar = " & _auth_id & " WHERE " & campo_id & " = " & id_registro
                myConexion.manipuladorDatos(sql)
                ' Each state is independent: -1 keeps the old state and its date, while any other
                ' value stores the new state dated Now(). Example: id_estado_activo = 4 with the
                ' other two at -1 copies the fabricacion and ensayo states unchanged and sets the
                ' active state to 4, dated now.
                sql = "INSERT INTO " & tabla & " (" & campo_cod & ",id_estado_activo, id_estado_fabricacion, id_estado_ensayo, f_estado_activo, f_estado_fabricacion, f_estado_ensayo, f_crear, e_crear) SELECT 
            " & id_ & ", " & IIf(id_estado_activo = -1, "id_estado_activo", id_estado_activo) & ", " & IIf(id_estado_fabricacion = -1, "id_estado_fabricacion", id_estado_fabricacion) & ", 
            " & IIf(id_estado_ensayo = -1, "id_estado_ensayo", id_estado_ensayo) & ", " & IIf(id_estado_activo = -1, "f_estado_activo", "Now()") & ", 
            " & IIf(id_estado_fabricacion = -1, "f_estado_fabricacion", "Now()") & ", " & IIf(id_estado_ensayo = -1, "f_estado_ensayo", "Now()") & ", Now(), " & _auth_id & " FROM 
            " & tabla & " WHERE " & campo_id & " = " & id_registro
                myConexion.manipuladorDatos(sql)
            Else
                ' First state row for the element: -1 leaves both a state and its date Null.
                sql = "INSERT INTO " & tabla & " (" & campo_cod & ",id_estado_activo, id_estado_fabricacion, id_estado_ensayo, f_estado_activo, f_estado_fabricacion, f_estado_ensayo, f_crear, e_crear) VALUES 
            (" & id_ & ", " & IIf(id_estado_activo = -1, "Null", id_estado_activo) & ", " & IIf(id_estado_fabricacion = -1, "Null", id_estado_fabricacion) & ", 
            " & IIf(id_estado_ensayo = -1, "Null", id_estado_ensayo) & ", " & IIf(id_estado_activo = -1, "Null", "Now()") & ", " & IIf(id_estado_fabricacion = -1, "Null", "Now()") & ", 
            " & IIf(id_estado_ensayo = -1, "Null", "Now()") & ", Now(), " & _auth_id & ")"
                myConexion.manipuladorDatos(sql)
            End If
            myConexion.cerrarConexion()
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Like existe_caracteristica but matching only the element id: returns the key of its active
    ''' state row, or -1 when none exists or the query fails; the last row read wins.
    ''' </summary>
    Public Function existe_estado(ByVal tabla As String, ByVal id_estado As String, ByVal campo_cod As String, ByVal id_ As Integer)
        Dim resultado As Integer = -1
        Dim myReader As MySqlConnector.MySqlDataReader

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If


        Try
            Dim sql = "SELECT " & id_estado & " FROM " & tabla & " WHERE f_eliminar IS NULL AND " & campo_cod & " = " & id_

            myReader = myConexion.consulta(sql)

            If Not myReader.HasRows Then
                myReader.Close()
                myConexion.cerrarConexion()
                Return resultado
            End If

            While myReader.Read
                resultado = myReader(id_estado)
            End While

            myReader.Close()
            myConexion.cerrarConexion()
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
        Return resultado

    End Function
    ''' <summary>
    ''' Sets or clears a secondary state of a parent element. Table and column names are derived
    ''' from the gstpr_wm_elementos_generales row for id_elemento, and id_ is the parent's id. With
    ''' eliminar = 0 the current row is retired and a new one holding nuevo_estado is inserted; with
    ''' any other value the current row is only retired.
    ''' </summary>
    Public Function wm_anadir_estado_secundario(ByVal id_elemento As Integer, ByVal id_ As Integer, ByVal nuevo_estado As Integer, ByVal eliminar As Integer) As String
        Dim mis_consultas As New ConsultasNorlalorWeldingBook(asunto, _auth_id, id_cliente, _obra_generica)

        Dim tabla As String
        Dim campo_estado As String
        Dim id_registro As Integer = -1
        Dim id_elemento_general_padre As String
        Dim id_estado_padre As String
        Dim campo_id_wm_hijo As String

        Dim dt_datos As New DataTable

        dt_datos = mis_consultas.consulta_datatable("SELECT * FROM gstpr_wm_elementos_generales WHERE id_elemento_general = " & id_elemento)

        For Each row_sel In dt_datos.Rows
            tabla = row_sel("tabla_estados")
            id_elemento_general_padre = row_sel("elemento_general_del_secundario")
            ' Derived names: tabla_estados is the table, elemento_general_del_secundario is the
            ' column holding the parent id, and campo_id with "id_" replaced by "id_dato_estado_"
            ' is the row key. cod_elemento_general gives the state columns, so for a code of abc
            ' the state goes into id_estado_abc and its date into f_estado_abc.
            campo_id_wm_hijo = row_sel("campo_id").ToString.Replace("id_", "id_dato_estado_")
            id_estado_padre = "id_estado_" & row_sel("cod_elemento_general")
            campo_estado = "f_estado_" & row_sel("cod_elemento_general")
        Next

        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If

        Try
            ' The parent-id column is passed as existe_estado's campo_cod, so the lookup finds
            ' this parent's active row.
            id_registro = existe_estado(tabla, campo_id_wm_hijo, id_elemento_general_padre, id_)
            Dim sql As String = ""
            'Si existe, se anula el registro actual y se crea uno nuevo
            'Si no existe, se crea normalmente.
            If id_registro <> -1 Then
                sql = "UPDATE " & tabla & " SET f_eliminar = Now(), e_eliminar = " & _auth_id & " WHERE " & campo_id_wm_hijo & " = " & id_registro
                myConexion.manipuladorDatos(sql)
                If eliminar = 0 Then
                    ' The state date and f_crear are both Now(), and no old values are copied,
                    ' unlike wm_anadir_estado.
                    sql = "INSERT INTO " & tabla & " (" & id_elemento_general_padre & ", " & id_estado_padre & ", " & campo_estado & ", f_crear, e_crear) VALUES (" & id_ & ", " & nuevo_estado & ", Now(), Now(), " & _auth_id & ");"
                    myConexion.manipuladorDatos(sql)
                End If
            Else
                If eliminar = 0 Then
                    sql = "INSERT INTO " & tabla & " (" & id_elemento_general_padre & ", " & id_estado_padre & ", " & campo_estado & ", f_crear, e_crear) VALUES (" & id_ & ", " & nuevo_estado & ", Now(), Now(), " & _auth_id & ");"
                    myConexion.manipuladorDatos(sql)
                End If
            End If
            myConexion.cerrarConexion()
        Catch ex As Exception
            myConexion.cerrarConexion()
            MsgBox("Error numero: " & Err.Number & Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Runs caller-built SQL and returns ultimo_id for tabla, read on the same connection. There is
    ''' no Try, so database errors reach the caller.
    ''' </summary>
    Public Function ejecutar_insert(sql As String, tabla As String) As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        myConexion.manipuladorDatos(sql)
        ejecutar_insert = myConexion.ultimo_id(tabla)
        myConexion.cerrarConexion()
    End Function
    ''' <summary>
    ''' Runs caller-built SQL with no Try; the function value is never assigned, so it always
    ''' returns 0.
    ''' </summary>
    Public Function ejecutar_update(sql As String) As Integer
        Dim myConexion As New Conexion
        If Not myConexion.isOpen Then
            myConexion.abrirConexion()
        End If
        myConexion.manipuladorDatos(sql)
        myConexion.cerrarConexion()
    End Function
End Class
