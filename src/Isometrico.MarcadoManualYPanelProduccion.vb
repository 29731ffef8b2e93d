' Marks and unmarks welded unions for a test type (END) chosen by radio button, and builds the
' union checkbox list for an isometric. marcar_uniones_produccion places one checkbox per
' isometric at X=16 and one per union at X=46, with ids encoded in the control names.
' marcado_manual and desmarcado_manual scan checked boxes at X=46 in Panel1, parse the union id
' from each name, and insert, restore or soft-delete rows in gstpr_calidad_datos_remesa. Reads go
' through the shared cnx connection and writes through a separate Conexion, and both routines
' finish by calling desglose_linea.
Imports MySqlConnector

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form


#Region "Remesas"

    ''' <summary>
    ''' Finds or creates the batch named 'requerido ' plus the ComboBox23 text, then marks each
    ''' checked union for the selected test. If the union has no row for that test, a required row
    ''' linked to the batch is inserted. Otherwise its deletion user and date are cleared where the
    ''' test isn't yet done. marcados rises once per union in both branches, even if the update
    ''' touches no rows.
    ''' </summary>
    Private Sub marcado_manual()
        Dim id_remesa As Integer
        Dim remesa As String = "requerido " & ComboBox23.Text
        Dim fecha_aviso As Date = DateTimePicker26.Value
        Dim consulta As String
        Dim conectorExterno As New Conexion()

        Dim id_union As Integer
        Dim id_isometrico As Integer

        Dim marcados As Integer = 0

        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If
        ' If several batches share the name, the read loop below keeps the id from the last row.
        consulta = "SELECT id_remesa FROM gstpr_calidad_remesas WHERE remesa= '" & MySqlHelper.EscapeString(remesa) & "'"
        lect = cnx.consulta(consulta)
        If Not lect.HasRows Then
            lect.Close()
            If Not conectorExterno.isOpen() Then
                conectorExterno.abrirConexion()
            End If

            ' Dates are sent as ToShortDateString text and parsed by MySQL with a day/month/year
            ' pattern. The notice, test and modification dates all take the DateTimePicker26
            ' value.
            consulta = "INSERT INTO gstpr_calidad_remesas (remesa, fecha_aviso, fecha_ensayo, id_usuario_modif, fecha_modificacion, id_asunto, id_obra_generica) VALUES " & vbCrLf &
                    "('" & MySqlHelper.EscapeString(remesa) & "', STR_TO_DATE('" & fecha_aviso.ToShortDateString() & "', '%d/%m/%Y'), STR_TO_DATE('" & fecha_aviso.ToShortDateString() & "', '%d/%m/%Y'), " & _auth_id & ", STR_TO_DATE('" & fecha_aviso.ToShortDateString() & "', '%d/%m/%Y'), " & ComboBox23.SelectedValue & ", " & ComboBox30.SelectedValue & ")"
            conectorExterno.manipuladorDatos(consulta)
            id_remesa = conectorExterno.ultimo_id("gstpr_calidad_remesas")
            conectorExterno.cerrarConexion()
        Else
            While lect.Read
                id_remesa = lect("id_remesa")
            End While
            lect.Close()
        End If
        ' cnx is closed here so the loop below can reopen it for each union.
        cnx.cerrarConexion()

        Dim FECHA_MODIFICACION As Date = DateTimePicker26.Value

        Dim RadioButtonsEnYourTabPage = GroupBox20.Controls.OfType(Of RadioButton)()
        Dim rb = RadioButtonsEnYourTabPage.FirstOrDefault(Function(r) r.Checked)

        If IsNothing(rb) Then
            MsgBox("No ha seleccionado ningún ensayo")
            ' No task selected
        Else
            ' The test type id is the text after the first underscore in the radio button's name,
            ' so a name of the form prefix_4 gives 4. Val yields 0 if that text isn't numeric.
            Dim end_seleccionado As Integer = Val(Split(rb.Name, "_")(1))

            ' y aquí marco los de produccion
            Dim chkControl As CheckBox
            Dim respuesta As Integer = MsgBox("Se va a proceder a marcar las uniones que van a ser ensayadas segun el END tipo " & rb.Text, MsgBoxStyle.YesNo, "MARCADO MANUAL DE END")
            If respuesta = vbYes Then
                For Each ctr As Control In Panel1.Controls
                    If TypeOf ctr Is CheckBox Then
                        chkControl = DirectCast(ctr, CheckBox)
                        ' Only checked boxes at X=46 are handled, the column where
                        ' marcar_uniones_produccion puts union boxes, so isometric boxes at X=16
                        ' are skipped. A name like 'remesauni_123_union_45' gives union 123.
                        If chkControl.Location.X = 46 And chkControl.Checked = True Then
                            id_union = Val(Split(chkControl.Name, "_")(1))
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            ' If the union has no row here, id_isometrico keeps the value from the
                            ' previous union.
                            consulta = "SELECT id_isometrico AS isometrico FROM gstpr_iso_union WHERE id_union = " & id_union
                            lect = cnx.consulta(consulta)
                            While lect.Read
                                id_isometrico = lect("isometrico")
                            End While
                            lect.Close()
                            consulta = "SELECT id_union FROM gstpr_calidad_datos_remesa WHERE id_union= " & id_union & " AND id_tipo_ensayo= " & end_seleccionado
                            lect = cnx.consulta(consulta)
                            ' Existence is checked on union and test only, regardless of batch or
                            ' deletion state, so this routine never inserts a second row for the
                            ' same union and test.
                            If Not lect.HasRows Then
                                lect.Close()
                                If Not conectorExterno.isOpen() Then
                                    conectorExterno.abrirConexion()
                                End If
                                consulta = "INSERT INTO gstpr_calidad_datos_remesa (remesa, id_isometrico, id_union, id_tipo_ensayo, id_usuario_modif, fecha_modificacion, requerida) VALUES " &
                                    "(" & id_remesa & ", " & id_isometrico & ", " & id_union & ", " & end_seleccionado & ", " & _auth_id & ", " &
                                    "STR_TO_DATE('" & FECHA_MODIFICACION.ToShortDateString() & "', '%d/%m/%Y'), '1')"
                                conectorExterno.manipuladorDatos(consulta)
                                conectorExterno.cerrarConexion()

                                marcados = marcados + 1
                            Else
                                'update
                                If Not conectorExterno.isOpen() Then
                                    conectorExterno.abrirConexion()
                                End If
                                ' Clears the deletion fields on every row for this union and test
                                ' that has no realizado value, leaving completed tests as they
                                ' are. lect is still open on cnx during this write, which is why
                                ' it goes through conectorExterno.
                                consulta = "UPDATE gstpr_calidad_datos_remesa SET id_usuario_eliminacion = Null , fecha_eliminacion= Null WHERE realizado IS NULL AND id_union= " & id_union & " AND id_tipo_ensayo= " & end_seleccionado

                                conectorExterno.manipuladorDatos(consulta)
                                conectorExterno.cerrarConexion()
                                marcados = marcados + 1
                                lect.Close()
                            End If
                            cnx.cerrarConexion()

                        End If
                    End If
                Next
                cnx.cerrarConexion()
                MsgBox("Se han marcado las uniones seleccionadas. Total " & marcados)
                desglose_linea()
            End If
        End If
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        marcado_manual()
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        desmarcado_manual()
    End Sub

    ''' <summary>
    ''' Soft-deletes pending marks for the checked unions. For each union it reads every row for the
    ''' selected test, and where realizado is null it stamps fecha_eliminacion with the
    ''' DateTimePicker26 date and id_usuario_eliminacion with the current user. count counts rows,
    ''' so a union with two pending rows adds 2, and rows already deleted are stamped again.
    ''' </summary>
    Private Sub desmarcado_manual()
        Dim consulta As String
        Dim consulta2 As String
        Dim end_seleccionado As Integer

        Dim id_union As Integer
        Dim id_isometrico As Integer

        Dim FECHA_MODIFICACION As Date = DateTimePicker26.Value
        Dim RadioButtonsEnYourTabPage = GroupBox20.Controls.OfType(Of RadioButton)()
        Dim rb = RadioButtonsEnYourTabPage.FirstOrDefault(Function(r) r.Checked)
        Dim conectorExterno As New Conexion()

        If IsNothing(rb) Then
            MsgBox("No ha seleccionado ningún ensayo")
            ' No task selected
        Else
            end_seleccionado = Val(Split(rb.Name, "_")(1))
            Dim count As Integer = 0

            ' y aquí se desmarcan los de producción

            Dim respuesta As Integer = MsgBox("Se va a proceder a desmarcar las uniones que van a ser ensayadas segun el END tipo " & rb.Text, MsgBoxStyle.YesNo, "DESMARCADO MANUAL DE END")
            If respuesta = vbYes Then
                For Each ctr As Control In Panel1.Controls
                    If TypeOf ctr Is CheckBox Then
                        Dim chkControl As CheckBox
                        chkControl = DirectCast(ctr, CheckBox)
                        If chkControl.Location.X = 46 And chkControl.Checked = True Then
                            id_union = Val(Split(chkControl.Name, "_")(1))
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            consulta = "SELECT id_isometrico AS isometrico FROM gstpr_iso_union WHERE id_union = " & id_union
                            lect = cnx.consulta(consulta)
                            While lect.Read
                                id_isometrico = lect("isometrico")
                            End While
                            lect.Close()
                            consulta = "SELECT realizado, id_ensayo_union FROM gstpr_calidad_datos_remesa WHERE id_union= " & id_union & " AND id_tipo_ensayo= " & end_seleccionado
                            lect = cnx.consulta(consulta)
                            ' The reader on cnx stays open across this loop, so each update uses
                            ' conectorExterno, which is opened and closed per row.
                            While lect.Read
                                If IsDBNull(lect("realizado")) Then

                                    If Not conectorExterno.isOpen() Then
                                        conectorExterno.abrirConexion()
                                    End If
                                    consulta2 = "UPDATE gstpr_calidad_datos_remesa SET fecha_eliminacion = STR_TO_DATE('" & FECHA_MODIFICACION.ToShortDateString() & "', '%d/%m/%Y'), id_usuario_eliminacion = " & _auth_id & " WHERE id_ensayo_union= " & lect("id_ensayo_union")
                                    conectorExterno.manipuladorDatos(consulta2)
                                    conectorExterno.cerrarConexion()
                                    count = count + 1
                                End If
                            End While
                            lect.Close()
                            cnx.cerrarConexion()
                        End If
                    End If
                Next
                cnx.cerrarConexion()
                MsgBox("Se han desmarcado las uniones seleccionadas. Total " & count)
                desglose_linea()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Panel5 for the isometric in ComboBox1, stacking checkboxes 30 pixels apart from
    ''' y=16. Rows arrive sorted by isometric and then union order. Comparing each row with the
    ''' previous id therefore adds each header and each union once, even when the repetition join
    ''' returns a union several times.
    ''' </summary>
    Private Sub marcar_uniones_produccion()
        Panel5.VerticalScroll.Visible = True
        Panel5.Controls.Clear()
        Dim consulta As String
        Dim adp As MySqlDataAdapter
        Dim vertical As Integer = 16
        Dim id_iso_actual As Integer = -1
        Dim id_union_actual As Integer = -1


        ' A SelectedValue of 0 exits before any query, after Panel5 has already been cleared.
        Dim id_isometrico As Integer = ComboBox1.SelectedValue

        If id_isometrico = 0 Then
            MsgBox("No hay isometrico seleccionado")
            Exit Sub
        End If

        If Not cnx.isOpen() Then
            cnx.abrirConexion()
        End If

        '***************** comienzo  *******************************
        '*****************NO CAMBIES NADA***************
        'y tambien lo requiere para la siguiente tabla
        consulta = "SELECT i.id_isometrico, u.id_union, u.id_tipo_union, rr.id_repeticion, i.cod_isometrico, u.cod_union, t.tipo_union, d.diametro_pulgadas, cr.cod_repeticion, p.fecha_armado, p.fecha_soldado," & Environment.NewLine &
            "IF(INSTR(u.cod_union, '.')>0, SUBSTRING_INDEX(u.cod_union,'.',1),if(CONVERT(u.cod_union, SIGNED)<> 0,CONVERT(u.cod_union, SIGNED),IF(not LEFT(u.cod_union,1) REGEXP('[0-9]'),CONCAT('1000_',u.cod_union), u.cod_union)))  as orden1" & Environment.NewLine &
            "FROM gstpr_iso_isometricos AS i" & Environment.NewLine &
            "LEFT JOIN gstpr_iso_union AS u ON u.id_isometrico=i.id_isometrico" & Environment.NewLine &
            "LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=u.id_tipo_union" & Environment.NewLine &
            "LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=u.id_diametro" & Environment.NewLine &
            "LEFT JOIN gstpr_iso_repeticion_ensayos AS rr ON rr.id_union=u.id_union" & Environment.NewLine &
            "LEFT JOIN gstpr_iso_codigo_repeticion AS cr ON cr.id_cod_repeticion=rr.cod_repeticion" & Environment.NewLine &
            "LEFT JOIN gstpr_iso_produccion AS p ON p.id_union= u.id_union" & Environment.NewLine &
            "WHERE u.fecha_eliminar IS NULL AND u.id_isometrico= " & id_isometrico & " ORDER BY i.id_isometrico, CAST(orden1 as INT)ASC, u.id_union"
        '************************************************************************
        adp = New MySqlDataAdapter(consulta, cnx.conexion)
        ' tabla50 is cleared so no rows from a previous isometric remain. The sort key orden1
        ' takes the part before a dot ('12.1' gives 12) and keeps a nonzero numeric code as a
        ' number. Codes starting with a non-digit get a '1000_' prefix. Rows are ordered by orden1
        ' cast to INT, then by id_union.
        tabla50.Clear()
        adp.Fill(tabla50)
        cnx.cerrarConexion()

        Dim chk_orden1 As New CheckBox()

        For Each fila As Object In tabla50.Rows
            id_isometrico = fila("id_isometrico")

            ' A header box is added only when the isometric id changes. Its name holds the id in
            ' the second part, and clicking it runs seleccionar_uniones_del_isometrico_panel5.
            If id_isometrico <> id_iso_actual Then
                Dim chk1 As New CheckBox()
                chk1.Name = "remesaiso_" & fila("id_isometrico") & "_iso_Panel5"
                chk1.Text = fila("cod_isometrico")
                chk1.Height = 20
                chk1.Width = 250
                chk1.Location = New Drawing.Point(16, vertical)
                chk1.Visible = True
                AddHandler chk1.Click, AddressOf seleccionar_uniones_del_isometrico_panel5
                Panel5.Controls.Add(chk1)
                vertical = vertical + 30
                id_iso_actual = id_isometrico

            End If
            'segunda tabla - los tipos de ensayo
            '*************************************************************************************
            '************ tocar poco
            Dim id_union As Integer = fila("id_union")
            If Not cnx.isOpen() Then
                cnx.abrirConexion()
            End If

            ' Lists test types with orden below 12, each joined to the newest non-deleted mark
            ' (highest id_ensayo_union) for this union and type. Types without a mark come back
            ' with nulls. This query runs for every row, including repeated rows of the same
            ' union.
            consulta = "SELECT
	t.orden,
	dr.id_ensayo_union,
    dr.requerida,
    dr.realizado,
    dr.remesa
    FROM
	gstpr_calidad_tipos_ensayos AS t
	LEFT JOIN (
	SELECT
		MAX( d.id_ensayo_union ) AS id_ensayo_union,
		d.id_tipo_ensayo 
	FROM
		gstpr_calidad_datos_remesa AS d 
	WHERE
		d.fecha_eliminacion IS NULL AND d.id_union = " & id_union & " GROUP BY
		d.id_union,
		d.id_tipo_ensayo 
	) AS s ON s.id_tipo_ensayo = t.id_ensayo
	LEFT JOIN gstpr_calidad_datos_remesa AS dr ON dr.id_ensayo_union = s.id_ensayo_union 
    WHERE
	t.orden < 12 
    ORDER BY
	t.orden ASC"

            '##########################################################################
            adp = New MySqlDataAdapter(consulta, cnx.conexion)
            ' tabla50_1 is cleared first so each union's results replace the previous ones.
            tabla50_1.Clear()
            adp.Fill(tabla50_1)
            cnx.cerrarConexion()
            Dim chk2 As New CheckBox()
            ' Union boxes go in the X=46 column that marcado_manual and desmarcado_manual use to
            ' recognise them. The name 'remesauni_<union>_union_<isometric>' keeps the union id in
            ' the second part, where those routines parse it.
            If id_union <> id_union_actual Then
                Dim chk_1 As New CheckBox()
                chk_1.Name = "remesauni_" & fila("id_union") & "_union_" & id_isometrico
                chk_1.Text = fila("tipo_union") & " - " & fila("cod_union") & fila("cod_repeticion") & " -Ø " & fila("diametro_pulgadas")
                chk_1.Height = 20
                chk_1.Width = 150
                chk_1.Location = New Drawing.Point(46, vertical)
                chk_1.Visible = True
                chk_1.Enabled = True
                ' Colour shows production state, with the welding date checked first: red once
                ' fecha_soldado is set, blue if only fecha_armado is set, black otherwise.
                If Not IsDBNull(fila("fecha_soldado")) Then
                    chk_1.ForeColor = Drawing.Color.Red
                ElseIf Not IsDBNull(fila("fecha_armado")) Then
                    chk_1.ForeColor = Drawing.Color.Blue
                Else
                    chk_1.ForeColor = Drawing.Color.Black
                End If

                AddHandler chk_1.Click, AddressOf datos_union_produccion
                Panel5.Controls.Add(chk_1)
                vertical = vertical + 30
                id_union_actual = id_union
            End If
        Next
        ' Closes cnx after the loop, although each per-row query already closes it.
        cnx.cerrarConexion()

    End Sub


#End Region

End Class
