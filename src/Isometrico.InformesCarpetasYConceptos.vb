' Handles the Isometrico form's buttons and label double-clicks for saving reports into folders,
' creating and closing folders, opening a shipment's results, exporting a shipment, and adding
' catalog entries such as systems, units, modules, lines, sheets, categories, services, materials,
' specifications, heats and WPS. Each handler opens the shared cnx connection if it is closed and
' builds SQL by concatenation, escaping text values with MySqlHelper.EscapeString. It reads
' through the shared lect field or writes with manipuladorDatos, then closes the connection.
' Finally it reloads the affected combo through a cargar_ method so the new row shows up and can
' be selected.
Imports System.Data
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the text typed in ComboBox54 as a new report in the folder chosen in ComboBox14. It
    ''' first derives the next document number inside that folder. It then checks that the folder is
    ''' not marked complete, inserts the report, shows the number in TextBox20, and reselects the
    ''' new report in both report combos.
    ''' </summary>
    Private Sub Button53_Click_1(sender As Object, e As EventArgs) Handles Button53.Click
        Dim _informe = ComboBox54.Text
        Dim _documento As Integer
        Dim _id As Integer
        Dim _asunto As Integer = ComboBox22.SelectedValue
        Dim _obra_generica As Integer = ComboBox29.SelectedValue
        Dim _fecha As Date = DateTimePicker6.Value
        Dim _carpeta_ubicacion As Integer = ComboBox14.SelectedValue

        'Controlar el documento del resultado que se va a insertar
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        Dim _sql_documento = "Select max(documento) As documento FROM gstpr_iso_informe" _
            & " WHERE id_carpeta= " & _carpeta_ubicacion

        lect = cnx.consulta(_sql_documento)
        If Not lect.HasRows Then
            _documento = 1
        Else
            While lect.Read
                _documento = IIf(IsDBNull(lect.Item("documento")), 0, lect.Item("documento"))
                _documento = _documento + 1
            End While
        End If
        lect.Close()

        'Debemos de saber si la carpeta está cerrada para no añadir ninguna acta en ella
        Dim _sql_completa = "Select completa FROM gstpr_ubicacion_carpetas" _
        & " WHERE id_carpeta= " & _carpeta_ubicacion

        ' If the folder id has no row in gstpr_ubicacion_carpetas, the loop never runs and
        ' _completa keeps its default 0, so the report is still inserted.
        Dim _completa As Integer
        lect = cnx.consulta(_sql_completa)
        While lect.Read
            _completa = lect.Item("completa")
        End While
        lect.Close()
        cnx.cerrarConexion()

        'La carpeta está abierta, puedes guardar el informe
        If _completa = 0 Then

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            ' The column mapping is positional. id_remesa receives the shipment id from ComboBox22
            ' and id_laboratorio receives ComboBox29's value, while the asunto and obra_generica
            ' columns come from ComboBox23 and ComboBox30. The date is written with
            ' ToShortDateString and parsed with '%d/%m/%Y', so this relies on the current
            ' culture's short date pattern being day/month/year.
            Dim _sql_nueva = "INSERT INTO gstpr_iso_informe (informe, id_remesa," _
                & " id_laboratorio, fecha, id_carpeta, documento, asunto, obra_generica) VALUES " _
                & "('" & MySqlHelper.EscapeString(_informe) & "', " & _asunto & ", " & _obra_generica & ", " _
                & "STR_TO_DATE('" & _fecha.ToShortDateString & "', '%d/%m/%Y'), '" & _carpeta_ubicacion & "', '" & _documento & "', " _
                & ComboBox23.SelectedValue & ", " & ComboBox30.SelectedValue & ")"
            ' The new id has to be read right after the insert, on the same open connection, for
            ' ultimo_id to return this row.
            cnx.manipuladorDatos(_sql_nueva)
            'le mostramos al usuario que se ha guardado el informe
            _id = cnx.ultimo_id("gstpr_iso_informe")
            cnx.cerrarConexion()
            TextBox20.Text = _documento
        Else
            ' Nothing is written when the folder is complete. _id stays 0, and TextBox20 is
            ' cleared so no stale document number is shown.
            Dim _mensaje = MsgBox("Lacarpeta está completa, no se ha guardado el informe, cree una nueva y vuelva a guardar el informe")
            TextBox20.Text = ""
        End If


        ' Both report combos are refilled from their own tables, then set to the new id. When
        ' nothing was saved, _id is 0.
        cargar_informe(ComboBox54, tabla15)
        cargar_informe(ComboBox65, tabla15_1)

        ComboBox54.SelectedValue = _id
        ComboBox65.SelectedValue = _id

    End Sub

    ''' <summary>
    ''' Delegates the shipment search for ComboBox22 to buscar_remesa, using tabla.
    ''' </summary>
    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        buscar_remesa(ComboBox22, tabla)
    End Sub

    ''' <summary>
    ''' Opens the results view for the selected shipment. Shipments whose display text contains
    ''' "requerido" are rejected before the tab changes.
    ''' </summary>
    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        If ComboBox22.Text.Contains("requerido") Then
            Dim _mensaje = MsgBox("La remesa seleccionada no contiene datos para informe, seleccione una remesa con datos a informar")
            Exit Sub
        End If
        TabControl2.SelectedTab = TabPage8
        ' Copies ComboBox21's selection into ComboBox29 before drawing, so
        ' dibujar_remesa_resultados_informes sees the matching value.
        ComboBox29.SelectedValue = ComboBox21.SelectedValue

        dibujar_remesa_resultados_informes()

    End Sub

    ''' <summary>
    ''' Creates a location folder named by ComboBox14's text for the asunto in ComboBox23. The
    ''' folder is stored as open (completa = 0), and only when no folder with that name already
    ''' exists for that asunto.
    ''' </summary>
    Private Sub Button59_Click(sender As Object, e As EventArgs) Handles Button59.Click
        Dim _carpeta = ComboBox14.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue
        Dim _fecha As Date = DateTimePicker6.Value

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        ' Uniqueness is checked on the folder name plus asunto only. The same name may exist under
        ' another asunto.
        Dim _sql = "SELECT carpeta FROM gstpr_ubicacion_carpetas WHERE carpeta= '" & MySqlHelper.EscapeString(_carpeta) & "' AND id_asunto = " & _asunto
        lect = cnx.consulta(_sql)
        Dim _id As Integer
        ' The reader is closed in both branches before any further command runs on the connection.
        If Not lect.HasRows Then
            lect.Close()
            Dim _sqlins = "INSERT INTO gstpr_ubicacion_carpetas (carpeta, id_obra_generica, id_asunto, fecha, completa) VALUES" _
                & "('" & MySqlHelper.EscapeString(_carpeta) & "', " & _obra_generica & ", " & _asunto & ", " _
                & "STR_TO_DATE('" & _fecha.ToShortDateString & "', '%d/%m/%Y'), 0)"

            cnx.manipuladorDatos(_sqlins)
            _id = cnx.ultimo_id("gstpr_ubicacion_carpetas")
        Else
            lect.Close()
            Dim _msg = MsgBox("La carpeta ya existe, no se ha guardado")
        End If

        cnx.cerrarConexion()

        cargar_carpeta_ubicacion(ComboBox14)
        ComboBox14.SelectedValue = _id

    End Sub

    ''' <summary>
    ''' Delegates the report search on ComboBox54 to buscar_informe.
    ''' </summary>
    Private Sub Button58_Click(sender As Object, e As EventArgs) Handles Button58.Click
        buscar_informe(ComboBox54)
    End Sub

    ''' <summary>
    ''' Delegates the folder search on ComboBox14 to buscar_carpeta.
    ''' </summary>
    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click
        buscar_carpeta(ComboBox14)
    End Sub

    ''' <summary>
    ''' Marks the selected folder complete by setting completa to 1. Button53_Click_1 checks this
    ''' flag and refuses to add reports to such a folder. The selected value is placed into the SQL
    ''' unquoted as the folder id.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim _carpeta As String = ComboBox14.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim _sql = "UPDATE gstpr_ubicacion_carpetas SET completa = 1 WHERE id_carpeta = " & _carpeta
        cnx.manipuladorDatos(_sql)
        cnx.cerrarConexion()
    End Sub


    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Stores the selected shipment id and its display text in the form's shared fields before
        ' the export runs, so other members can read them.
        _id_imprimir_remesa = ComboBox22.SelectedValue
        _id_imprimir_nombre_archivo = ComboBox22.Text
        ' Exportar is built from the form's _asunto, _auth_id and id_cliente fields, and then
        ' asked to write the selected shipment. The message assumes the file name remesa_calidad_
        ' plus the combo's text.
        Dim impresora As New Exportar(_asunto, _auth_id, id_cliente)
        impresora.imprimir_remesa(ComboBox22.Text, ComboBox22.SelectedValue)
        Dim _mensaje = MsgBox("La remesa ya está disponible en mis documentos con el nombre remesa_calidad_" & ComboBox22.Text & ".xlsx")
    End Sub

    ''' <summary>
    ''' Refills every catalog combo used on the concepts tab. ComboBox56 and ComboBox59 are both
    ''' filled by cargar_material, but through different tables.
    ''' </summary>
    Private Sub actualizar_conceptos()
        cargar_system(ComboBox3, tabla8)
        cargar_unidad(ComboBox5)
        cargar_modulo(ComboBox4)
        cargar_linea(ComboBox7, tabla4)
        cargar_hoja(ComboBox6)
        cargar_categoria(ComboBox58, tabla25)
        cargar_servicio(ComboBox55, tabla26)
        cargar_material(ComboBox56, tabla28)
        cargar_especificacion(ComboBox57, tabla27)
        cargar_rating(ComboBox15, tabla6)
        cargar_schedule(ComboBox16, tabla7)
        cargar_tipo_union(ComboBox18, tabla9)
        cargar_diametro(ComboBox19, tabla2_1)
        cargar_ubicacion(ComboBox17, tabla12)
        cargar_material(ComboBox59, tabla28_1)
        cargar_circuito(ComboBox20, tabla29_1)
    End Sub


    ''' <summary>
    ''' Adds the system typed in ComboBox3 when it is not yet recorded for the same client, asunto
    ''' and centro, then reloads ComboBox3.
    ''' </summary>
    Private Sub Label3_DoubleClick(sender As Object, e As EventArgs) Handles Label3.DoubleClick
        Dim _system = ComboBox3.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        'Buscamos el cliente del asunto
        Dim _sql_cliente = "SELECT id_cliente FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & _asunto
        lect = cnx.consulta(_sql_cliente)
        While lect.Read
            cliente = lect.Item("id_cliente")
        End While
        lect.Close()

        ' The existence check uses all four keys (system, cliente, id_asunto, centro), the same
        ' ones written by the insert.
        Dim _sql = "SELECT id_system FROM gstpr_iso_system
WHERE system = '" & MySqlHelper.EscapeString(_system) & "' AND cliente = " & cliente & " AND id_asunto = " & _asunto & " AND centro = " & _obra_generica
        lect = cnx.consulta(_sql)

        If Not lect.HasRows Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin = "INSERT INTO gstpr_iso_system (system, id_asunto, cliente, centro) VALUES" _
                & "('" & MySqlHelper.EscapeString(_system) & "', " & _asunto & ", " & cliente & ", " & _obra_generica & ")"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If
        lect.Close()
        cnx.cerrarConexion()

        cargar_system(ComboBox3, tabla8)

    End Sub

    ''' <summary>
    ''' Same pattern as the system label, applied to units in ComboBox5 and the gstpr_iso_unidad
    ''' table.
    ''' </summary>
    Private Sub Label4_DoubleClick(sender As Object, e As EventArgs) Handles Label4.DoubleClick
        Dim _unidad = ComboBox5.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        'Buscamos el cliente del asunto
        Dim _sql_cliente = "SELECT id_cliente FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & _asunto
        lect = cnx.consulta(_sql_cliente)
        While lect.Read
            cliente = lect.Item("id_cliente")
        End While
        lect.Close()
        Dim _sql = "SELECT id_unidad FROM gstpr_iso_unidad
WHERE unidad = '" & MySqlHelper.EscapeString(_unidad) & "' AND cliente = " & cliente & " AND id_asunto = " & _asunto & " AND centro = " & _obra_generica
        lect = cnx.consulta(_sql)

        If Not lect.HasRows Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin = "INSERT INTO gstpr_iso_unidad (unidad, id_asunto, cliente, centro) VALUES" _
                & "('" & MySqlHelper.EscapeString(_unidad) & "', " & _asunto & ", " & cliente & ", " & _obra_generica & ")"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If

        lect.Close()
        cnx.cerrarConexion()

        cargar_unidad(ComboBox5)

    End Sub

    ''' <summary>
    ''' Same pattern as the system label, applied to modules in ComboBox4 and the gstpr_iso_modulo
    ''' table.
    ''' </summary>
    Private Sub Label5_DoubleClick(sender As Object, e As EventArgs) Handles Label5.DoubleClick
        Dim _modulo = ComboBox4.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        'Buscamos el cliente del asunto
        Dim _sql_cliente = "SELECT id_cliente FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & _asunto
        lect = cnx.consulta(_sql_cliente)
        While lect.Read
            cliente = lect.Item("id_cliente")
        End While
        lect.Close()

        Dim _sql = "SELECT id_modulo FROM gstpr_iso_modulo
WHERE modulo = '" & MySqlHelper.EscapeString(_modulo) & "' AND cliente = " & cliente & " AND id_asunto = " & _asunto & " AND centro = " & _obra_generica
        lect = cnx.consulta(_sql)

        If Not lect.HasRows Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin = "INSERT INTO gstpr_iso_modulo (modulo, id_asunto, cliente, centro) VALUES" _
                & "('" & MySqlHelper.EscapeString(_modulo) & "', " & _asunto & ", " & cliente & ", " & _obra_generica & ")"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If


        cnx.cerrarConexion()

        cargar_modulo(ComboBox4)

    End Sub

    ''' <summary>
    ''' Same client-scoped pattern, applied to lines in ComboBox7 and the gstpr_iso_linea table.
    ''' </summary>
    Private Sub Label6_DoubleClick(sender As Object, e As EventArgs) Handles Label6.DoubleClick

        Dim _linea = ComboBox7.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        'Buscamos el cliente del asunto
        Dim _sql_cliente = "SELECT id_cliente FROM gstpr_prod_contrato_cliente WHERE id_asunto= " & _asunto
        lect = cnx.consulta(_sql_cliente)
        While lect.Read
            cliente = lect.Item("id_cliente")
        End While
        lect.Close()
        Dim _sql = "SELECT id_linea FROM gstpr_iso_linea
WHERE linea = '" & MySqlHelper.EscapeString(_linea) & "' AND cliente = " & cliente & " AND id_asunto = " & _asunto & " AND centro = " & _obra_generica
        lect = cnx.consulta(_sql)
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()
        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin = "INSERT INTO gstpr_iso_linea (linea, id_asunto, cliente, centro) VALUES" _
                & "('" & MySqlHelper.EscapeString(_linea) & "', " & _asunto & ", " & cliente & ", " & _obra_generica & ")"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If
        cargar_linea(ComboBox7, tabla4)

    End Sub

    ''' <summary>
    ''' Adds a sheet from ComboBox6. No client lookup is done here: existence is checked by hoja and
    ''' id_asunto only, while the insert also stores obra_generica.
    ''' </summary>
    Private Sub Label7_DoubleClick(sender As Object, e As EventArgs) Handles Label7.DoubleClick
        Dim _hoja = ComboBox6.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If

        Dim _sql = "SELECT id_hoja FROM gstpr_iso_hoja
WHERE hoja = '" & MySqlHelper.EscapeString(_hoja) & "' AND id_asunto = " & _asunto
        lect = cnx.consulta(_sql)
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()

        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin = "INSERT INTO gstpr_iso_hoja (hoja, id_asunto, obra_generica) VALUES" _
                & "('" & MySqlHelper.EscapeString(_hoja) & "', " & _asunto & ", " & _obra_generica & ")"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If

        cargar_hoja(ComboBox6)

    End Sub

    ''' <summary>
    ''' Adds a category from ComboBox58 to a catalog shared across all asuntos. Existence is matched
    ''' on the category text alone.
    ''' </summary>
    Private Sub Label106_DoubleClick(sender As Object, e As EventArgs) Handles Label106.DoubleClick
        Dim _categoria As String = ComboBox58.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim _sql As String = "SELECT id_categoria FROM gstpr_iso_categoria
    WHERE categoria = '" & MySqlHelper.EscapeString(_categoria) & "'"
        lect = cnx.consulta(_sql)
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()
        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin As String = "INSERT INTO gstpr_iso_categoria (categoria) VALUES ('" & MySqlHelper.EscapeString(_categoria) & "')"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If
        cargar_categoria(ComboBox58, tabla25)
    End Sub

    ''' <summary>
    ''' Adds a service from ComboBox55 to a global catalog, matched on the service text alone.
    ''' </summary>
    Private Sub Label103_DoubleClick(sender As Object, e As EventArgs) Handles Label103.DoubleClick
        Dim _servicio As String = ComboBox55.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim _sql As String = "SELECT id_servicio FROM gstpr_iso_servicio
    WHERE servicio = '" & MySqlHelper.EscapeString(_servicio) & "'"
        lect = cnx.consulta(_sql)
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()
        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin As String = "INSERT INTO gstpr_iso_servicio (servicio) VALUES ('" & MySqlHelper.EscapeString(_servicio) & "')"
            cnx.manipuladorDatos(_sqlin)
        End If
        cargar_servicio(ComboBox55, tabla26)
    End Sub

    ''' <summary>
    ''' Adds a material from ComboBox56 to a global catalog, matched on the material text alone.
    ''' Only ComboBox56 is reloaded afterward. ComboBox59 is refreshed through actualizar_conceptos.
    ''' </summary>
    Private Sub Label104_DoubleClick(sender As Object, e As EventArgs) Handles Label104.DoubleClick
        Dim _material As String = ComboBox56.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim _sql As String = "SELECT id_material FROM gstpr_iso_material
    WHERE material = '" & MySqlHelper.EscapeString(_material) & "'"
        lect = cnx.consulta(_sql)
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()
        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin As String = "INSERT INTO gstpr_iso_material (material) VALUES ('" & MySqlHelper.EscapeString(_material) & "')"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If
        cargar_material(ComboBox56, tabla28)
    End Sub

    ''' <summary>
    ''' Adds a specification from ComboBox57 to a global catalog, matched on its text alone.
    ''' </summary>
    Private Sub Label105_DoubleClick(sender As Object, e As EventArgs) Handles Label105.DoubleClick
        Dim _especificacion As String = ComboBox57.Text
        Dim _asunto As Integer = ComboBox23.SelectedValue
        Dim _obra_generica As Integer = ComboBox30.SelectedValue
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim _sql As String = "SELECT id_especificacion FROM gstpr_iso_especificacion
    WHERE especificacion = '" & MySqlHelper.EscapeString(_especificacion) & "'"
        lect = cnx.consulta(_sql)
        Dim hay_filas As Boolean = lect.HasRows
        cnx.cerrarConexion()
        If Not hay_filas Then
            lect.Close()
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin As String = "INSERT INTO gstpr_iso_especificacion (especificacion) VALUES ('" & MySqlHelper.EscapeString(_especificacion) & "')"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
        End If
        cargar_especificacion(ComboBox57, tabla27)
    End Sub


    ''' <summary>
    ''' Adds a heat number and links it to the current asunto. If the sender's name matches none of
    ''' the patterns, _colada stays Nothing. Nothing &lt;&gt; "" is False in VB, so the handler then
    ''' does nothing.
    ''' </summary>
    Private Sub Label46_DoubleClick(sender As Object, e As EventArgs) Handles Label46.DoubleClick, Label41.DoubleClick, Label45.DoubleClick
        Dim _colada As String
        ' One handler serves three labels. The label whose name contains 41, 45 or 46 picks its
        ' own heat combo.
        If sender.Name Like "*41*" Then
            _colada = ComboBox31.Text
        ElseIf sender.Name Like "*45*" Then
            _colada = ComboBox32.Text
        ElseIf sender.Name Like "*46*" Then
            _colada = ComboBox33.Text
        End If
        If _colada <> "" Then
            Dim _asunto As Integer = ComboBox23.SelectedValue
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            ' No existence check is made here, so each double-click inserts a new heat row, even
            ' for text already stored.
            Dim _sqlin As String = "INSERT INTO gstpr_calidad_coladas (colada) VALUES ('" & MySqlHelper.EscapeString(_colada) & "')"
            cnx.manipuladorDatos(_sqlin)
            ' The heat's id must be read right after the first insert, because the link row in
            ' gstpr_calidad_coladas_asunto needs that id.
            Dim _id As Integer = cnx.ultimo_id("gstpr_calidad_coladas")
            _sqlin = "INSERT INTO gstpr_calidad_coladas_asunto (id_colada, id_asunto) VALUES (" & _id & ", " & _asunto & ")"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
            ' All three heat combos are reloaded, since a new heat belongs in each of their lists.
            cargar_coladas(ComboBox31, tabla47_1)
            cargar_coladas(ComboBox32, tabla47_2)
            cargar_coladas(ComboBox33, tabla47_3)
        End If
    End Sub

    ''' <summary>
    ''' Inserts the WPS procedure typed in ComboBox34 when the text is not empty, with no duplicate
    ''' check, then reloads ComboBox34 from tabla47.
    ''' </summary>
    Private Sub Label49_DoubleClick(sender As Object, e As EventArgs) Handles Label49.DoubleClick
        Dim _wps As String = ComboBox34.Text
        If _wps <> "" Then
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            Dim _sqlin As String = "INSERT INTO gstpr_calidad_wps (procedimiento) VALUES ('" & MySqlHelper.EscapeString(_wps) & "')"
            cnx.manipuladorDatos(_sqlin)
            cnx.cerrarConexion()
            cargar_wps(ComboBox34, tabla47)
        End If
    End Sub

End Class
