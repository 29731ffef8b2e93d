' Saves a pipe support typed on the isometric form into the project-support tables, either as a
' new support or as a new revision of one with the same name, inside one transaction. The support
' row is written first and its new id is then used for one detail row per variable of each element
' drawn in Panel28, with values read from text boxes found by their names. After the commit the
' support list is reloaded. If the previous support had a fabrication order, that order is
' cancelled and a new one is created for the new id.
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography.RSACryptoServiceProvider
Imports System.Security.Cryptography
Imports System.Drawing.Printing

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in this order: read the inputs, open a transaction, look up the support by name, insert
    ''' the support and detail rows, commit, rebind ComboBox92, then move any fabrication order. An
    ''' answer other than Yes to the revision prompt writes nothing, but the commit, the rebind and
    ''' the "saved" message still run.
    ''' </summary>
    Private Sub Button76_Click(sender As Object, e As EventArgs) Handles Button76.Click

        Dim C As New Conexion
        Dim nombre_soporte As String = ComboBox92.Text, id_isometrico As Integer = ComboBox1.SelectedValue
        ' An empty delegation combo gives -1, which the inserts below write as SQL Null. IIf
        ' evaluates both branches, so SelectedValue is read even when the text is empty.
        Dim id_delegacion As Integer = IIf(ComboBox85.Text = "", -1, ComboBox85.SelectedValue), id_soporte_standart As Integer = ComboBox78.SelectedValue
        ' These conversions run before the Try, so a non-numeric weight text raises an error that
        ' the handler below does not catch.
        Dim id_variante As Integer = ComboBox84.SelectedValue, peso As Decimal = TextBox59.Text
        Dim revision As Integer, id_tipo_elemento As Integer, codigo As Integer, id_prontuario As Integer, id_elemento As String
        Dim valor_variable As Decimal, unidades As Decimal, pesos As Decimal
        Dim id_codigo_union As Integer = ComboBox88.SelectedValue, id_diametro_ppal As Integer = ComboBox83.SelectedValue
        'COMPROBAR SI EXISTE
        If C.isOpen = False Then C.abrirConexion()
        'INICIAMOS TRANSACCION
        C.mytrans = C.conexion.BeginTransaction
        Try
            Dim cuenta As Integer
            Dim Soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)
            ' cuenta holds the existing support's id, or -1 when no support with this name exists,
            ' and selects the branch below.
            cuenta = Soportes.GetExisteSoporteProyecto(nombre_soporte) ' Ver si existe el soporte para el total
            MaximaRevision = Soportes.GetMaximaRevisionSoprteProyecto(cuenta)
            ' For example, a maximum revision of 2 gives revision 3. Only the revision branch uses
            ' this value; a new support is always stored with revision 0.
            revision = MaximaRevision + 1 ' siempre que insertemos uno se creará uno nuevo
            ' Keeps the id from before any insert, so the fabrication-order lookup after the
            ' commit checks the old support (or -1 for a new one) and not the row just created.
            Dim id_soporte_cheq As Integer = cuenta
            If cuenta = -1 Then
                'CREAMOS EL SOPORTE
                If C.isOpen = False Then C.abrirConexion()
                ' The name is escaped by doubling backslashes and single quotes. Decimals have
                ' comma separators turned into dots, so a weight shown as 12,5 is sent as 12.5.
                Dim sql As String = "INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, id_codigo_union, id_diametro_ppal, peso, revision_del_soporte, id_soporte_standart, id_variante, id_delegacion, 
             usuario_creacion, fecha_creacion) VALUES ('" & nombre_soporte.Replace("\", "\\").Replace("'", "''") & "', " & id_isometrico & ", " &
                             id_codigo_union & ", " & id_diametro_ppal & ", " & peso.ToString.Replace(",", ".") & ", 0, " & id_soporte_standart & ",
             " & id_variante & ", " & IIf(id_delegacion = -1, "Null", id_delegacion) & ", " & _auth_id & ", Now())"
                C.manipuladorDatos(sql)
                ' From here on cuenta is the new support's id and becomes id_soporte_proyecto for
                ' every detail row.
                cuenta = C.ultimo_id("gstpr_iso_sop_soportes_proyecto")
                ' Each PictureBox stands for one element. The part of its name before the first
                ' underscore is the element id used to fetch that element's variables.
                For Each elemento As Control In Panel28.Controls
                    If TypeOf elemento Is PictureBox Then
                        'ESTE ELEMENTO EL ID DEL ELEMENTO
                        id_elemento = elemento.Name.Split("_")(0)
                        'buscamos las variables de ese tipo de elemento
                        todosVariables.Clear()
                        tipo_elemento = Soportes.GetRecuperarTipoElemento(id_elemento)
                        todosVariables = Soportes.GetVariables(tipo_elemento)
                        ' Writes one detail row per variable of the element's type, so an element
                        ' whose type has no variables gets no rows.
                        For Each f In todosVariables.Rows
                            id_tipo_elemento = f("id_tipo_elemento")
                            codigo = f("codigo")
                            'buscamos en el form
                            For Each c_ As Control In Panel28.Controls
                                If TypeOf c_ Is TextBox Then
                                    Dim txtc As TextBox = c_
                                    If txtc.Name.Split("_")(0) = id_elemento And txtc.Name.Split("_")(3) = "elemento" Then
                                        id_prontuario = txtc.Name.Split("_")(2)
                                    End If
                                    If txtc.Name.Split("_")(0) = id_elemento And txtc.Name.Split("_")(3) = "unidades" Then
                                        unidades = Decimal.Parse(txtc.Text)
                                    End If
                                    If txtc.Name.Split("_")(0) = id_elemento And txtc.Name.Split("_")(3) = "peso" Then
                                        pesos = Decimal.Parse(txtc.Text)
                                    End If
                                    If txtc.Name.Split("_")(0) = id_elemento And txtc.Name.Split("_")(2) = codigo Then
                                        Decimal.TryParse(txtc.Text, valor_variable)
                                    End If
                                End If
                            Next
                            ' A variable value of 0, including text that TryParse rejects, is
                            ' stored as Null; 7,25 is stored as 7.25.
                            sql = "INSERT INTO gstpr_iso_sop_datos_soportes_proyecto (id_soporte_proyecto, id_elemento, id_prontuario, id_variable, valor_variable, unidades, peso, usuario_creacion, fecha_creacion) VALUES
            (" & cuenta & ", " & id_elemento & ", " & id_prontuario & ", " & codigo & ", " &
                        IIf(valor_variable = 0, "Null", valor_variable.ToString.Replace(",", ".")) & ", " & unidades.ToString.Replace(
                            ",", ".") & ", " & pesos.ToString.Replace(",", ".") & ", " & _auth_id & ", Now())"
                            C.manipuladorDatos(sql)
                        Next
                    End If
                Next
            Else
                ' Only Yes creates a revision. No and Cancel both leave the existing support
                ' untouched.
                If MsgBox("El soporte ya existe, ¿desea crear una revision?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    'CREAMOS OTRO SOPORTE PORQUE REVISIÓN
                    If C.isOpen = False Then C.abrirConexion()
                    ' The revision row stores the computed revision and, in id_origen, the id of
                    ' the support it replaces.
                    Dim sql As String = "INSERT INTO gstpr_iso_sop_soportes_proyecto (nombre, id_isometrico, id_codigo_union, id_diametro_ppal, peso, revision_del_soporte, id_soporte_standart, id_variante, id_delegacion, id_origen, 
             usuario_creacion, fecha_creacion) VALUES ('" & nombre_soporte.Replace("\", "\\").Replace("'", "''") & "', " & id_isometrico & ", " &
                             id_codigo_union & ", " & id_diametro_ppal & ", " & peso.ToString.Replace(",", ".") & ", " & revision & ", " & id_soporte_standart & ",
             " & id_variante & ", " & IIf(id_delegacion = -1, "Null", id_delegacion) & ", " & cuenta & ", " & _auth_id & ", Now())"
                    C.manipuladorDatos(sql)

                    'QUITAMOS EL SOPORTE ORIGINAL
                    sql = "UPDATE gstpr_iso_sop_soportes_proyecto SET usuario_elimina = " & _auth_id & ", fecha_elimina = Now() WHERE id_soporte = " & cuenta
                    ' The original support is not deleted. It is marked with the removing user and
                    ' the current time.
                    C.manipuladorDatos(sql)
                    ' ultimo_id is called after the UPDATE, and the id it returns is used as the
                    ' parent of the revision's detail rows.
                    cuenta = C.ultimo_id("gstpr_iso_sop_soportes_proyecto")

                    ' Builds the same detail rows as the new-support branch, attached to the
                    ' revision's id.
                    For Each elemento As Control In Panel28.Controls
                        If TypeOf elemento Is PictureBox Then
                            'ESTE ELEMENTO EL ID DEL ELEMENTO
                            Dim id_pe As String = elemento.Name.Split("_")(0)
                            'buscamos las variables de ese tipo de elemento
                            todosVariables.Clear()
                            tipo_elemento = Soportes.GetRecuperarTipoElemento(id_pe)
                            todosVariables = Soportes.GetVariables(tipo_elemento)
                            For Each f In todosVariables.Rows
                                id_tipo_elemento = f("id_tipo_elemento")
                                codigo = f("codigo")
                                'buscamos en el form
                                For Each c_ As Control In Panel28.Controls
                                    If TypeOf c_ Is TextBox Then
                                        Dim txtc As TextBox = c_
                                        If txtc.Name.Split("_")(0) = id_pe And txtc.Name.Split("_")(3) = "elemento" Then
                                            id_prontuario = txtc.Name.Split("_")(2)
                                        End If
                                        If txtc.Name.Split("_")(0) = id_pe And txtc.Name.Split("_")(3) = "unidades" Then
                                            unidades = Decimal.Parse(txtc.Text)
                                        End If
                                        If txtc.Name.Split("_")(0) = id_pe And txtc.Name.Split("_")(3) = "peso" Then
                                            pesos = Decimal.Parse(txtc.Text)
                                        End If
                                        If txtc.Name.Split("_")(0) = id_pe And txtc.Name.Split("_")(2) = codigo Then
                                            Decimal.TryParse(txtc.Text, valor_variable)
                                        End If
                                    End If
                                Next
                                sql = "INSERT INTO gstpr_iso_sop_datos_soportes_proyecto (id_soporte_proyecto, id_elemento, id_prontuario, id_variable, valor_variable, unidades, peso, usuario_creacion, fecha_creacion) VALUES
            (" & cuenta & ", " & id_pe & ", " & id_prontuario & ", " & codigo & ", " &
                        IIf(valor_variable = 0, "Null", valor_variable.ToString.Replace(",", ".")) & ", " & unidades.ToString.Replace(
                            ",", ".") & ", " & pesos.ToString.Replace(",", ".") & ", " & _auth_id & ", Now())"
                                C.manipuladorDatos(sql)
                            Next
                        End If
                    Next

                End If
            End If
            ' Everything after this line, including cancelling and recreating the fabrication
            ' order, runs outside the transaction and is not undone if it fails.
            C.mytrans.Commit()   ' si da fallo hacemos roll back
            ' The list is reloaded after the commit so that it includes the new row, which then
            ' becomes the selected value.
            todosSoportesProyecto = Soportes.GetSoporteProyecto(-1)
            ComboBox92.DataSource = todosSoportesProyecto
            ComboBox92.SelectedValue = cuenta
            OrdenFabricacion = Soportes.GetExisteOrdenFabricacion(id_soporte_cheq)
            If OrdenFabricacion <> -1 Then ' existe la orden de fabricación
                anular_orden_fabricacion(id_soporte_cheq)
                DatosOrdenFabricacion = Soportes.GetDatosOrdenFabricacion(OrdenFabricacion)
                Dim fecha_carga As String
                For Each f In DatosOrdenFabricacion.Rows
                    ' Each date part is zero-padded, so a value of 5-3-7 becomes 0005-03-07. If
                    ' several rows come back, the last one decides the date.
                    fecha_carga = Format(Val(f("fecha_fabricacion_programada").ToString.Split("-")(0)), "0000") & "-" & Format(Val(f("fecha_fabricacion_programada").ToString.Split("-")(1)), "00") & "-" & Format(Val(f("fecha_fabricacion_programada").ToString.Split("-")(2)), "00")
                Next
                ' The new order is tied to the new support id and reuses the programmed date of
                ' the cancelled order.
                crear_orden_fabricacion(cuenta, fecha_carga, -1, -1, "-1", "-1", "-1", "-1", "-1", "SI en fabricación")
            End If
            C.cerrarConexion()
            MsgBox("El soporte se ha guardado", MsgBoxStyle.OkOnly)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            ' The rollback only runs after the message box is closed, and only if the commit has not
            ' run yet (a committed transaction has no connection).
            If C.mytrans.Connection IsNot Nothing Then C.mytrans.Rollback()
            C.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Only redraws the element in the form and does not touch the database.
    ''' </summary>
    Private Sub Button80_Click(sender As Object, e As EventArgs) Handles Button80.Click
        pintar_elemento_en_formulario()
    End Sub

End Class
