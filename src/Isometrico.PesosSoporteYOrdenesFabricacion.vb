' Computes the weight of each support element from dynamically named text boxes in Panel28, keeps
' a running total in TextBox59, reorders the Orden_prioridad list, and creates, updates or cancels
' rows in gstpr_iso_sop_orden_fabricacion. Control names carry the element id and a field code
' separated by underscores, so the change handler, the per-element calculation and the total all
' depend on that naming scheme. Editing a value recalculates that element's weight box, and then
' every box whose name contains "peso" is summed. The order routines first ask Consultas_soportes
' whether an order exists for the support, then insert or (after confirmation) update it, and
' finally reload ComboBox94.
Imports MySqlConnector
Imports Renci.SshNet
Imports System.Reflection.Emit
Imports System.Security.Cryptography
Imports System.Math
Imports System.Windows.Forms
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the text boxes of id_elemento: name segment 0 is the element id and segment 3 is
    ''' the field code (L, H, A, B, e, alfa, elemento). The prontuario weight is looked up from
    ''' segment 2 of the "elemento" box, and then tipo_elemento picks the formula.
    ''' </summary>
    Public Function GetCalculoPeso(id_elemento As Integer, ByVal tipo_elemento As Integer) As Decimal

        ' FUNCION PARA CALCULAR LOS PESOS EN GENERAL
        '1=soporte riostra con varilla
        '2=soporte riostra con chasis
        '3=soporte unibol riostra
        '4=soporte unibol riostra con chasis
        '5=Soporte acero carbono convencional
        '6=Soporte Balancin
        '7=Soporte Tipo L
        '8=Soporte omega
        '9=Anclaje tipo B
        '10=Anclaje tipo D

        Dim xpeso As Decimal
        ' These defaults of 1 remain when the panel has no box for that field, so a missing field
        ' multiplies as 1, whereas an empty box gives 0 or the fallback chosen below.
        Dim xunidades As Decimal = 1
        Dim xlargo As Decimal = 1
        Dim xhorizon As Decimal = 1
        Dim xlarguero As Decimal = 1
        Dim xancho As Decimal = 1
        Dim xespesor As Decimal = 1
        Dim xángulo As Decimal = 1

        Dim xTB_peso_prontuario As Decimal

        For Each c As Control In Panel28.Controls
            If (TypeOf c Is TextBox) Then
                Dim TB As TextBox = CType(c, TextBox)

                Dim sentinel As String = ""

                ' An empty box is flagged so that each parse below uses a default value instead of
                ' failing on empty text.
                If TB.Text = "" Then sentinel = "xx"

                ' The unit count box is matched by its full name, e.g. element 7 needs a box named
                ' "7_TB_0_unidades".
                If TB.Name = id_elemento & "_TB_0_unidades" Then
                    xunidades = Decimal.Parse(IIf(sentinel = "xx", 0, TB.Text))
                End If

                ' Indexing segment 3 requires every text box name in Panel28 to have at least four
                ' underscore-separated parts, or the loop throws.
                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "L" Then
                    xlargo = Decimal.Parse(IIf(sentinel = "xx", 0, TB.Text))
                End If

                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "H" Then
                    xhorizon = Decimal.Parse(IIf(sentinel = "xx", 0, TB.Text))
                End If

                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "A" Then
                    xlarguero = Decimal.Parse(IIf(sentinel = "xx", 0, TB.Text))
                End If

                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "B" Then
                    ' An empty width falls back to the larguero value read so far, which is the A
                    ' box only if it comes before the B box in the panel's control order;
                    ' otherwise it is the default 1.
                    xancho = Decimal.Parse(IIf(sentinel = "xx", xlarguero, TB.Text))
                End If

                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "e" Then
                    xespesor = Decimal.Parse(IIf(sentinel = "xx", 0, TB.Text))
                End If

                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "alfa" Then
                    ' An empty angle defaults to 180, which makes the alfa/360 factor in cases 12
                    ' and 13 equal to one half.
                    xángulo = Decimal.Parse(IIf(sentinel = "xx", 180, TB.Text))
                End If

                If TB.Name.Split("_"c)(0) = id_elemento And TB.Name.Split("_"c)(3) = "elemento" Then
                    ' Segment 2 holds the prontuario id, e.g. a box named "7_TB_15_elemento" looks
                    ' up prontuario 15.
                    xTB_peso_prontuario = GetPesoProntuario(TB.Name.Split("_"c)(2))
                End If
            End If


        Next

        ' Linear types multiply weight per metre by units and (L+H) in mm converted to metres: 2.5
        ' × 2 × (800+200)/1000 = 5. Types 9 and 10 use A×B×e in mm³ divided by 1e9 to get m³: 7850
        ' × 1 × 200×200×10/1e9 = 3.14. Types 12 and 13 also scale by alfa/360. Type 14 is unit
        ' weight times count. Any other type leaves the weight at 0.
        Select Case tipo_elemento
            Case 1
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 2
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 3
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 4
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 5
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 6
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 7
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 8
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 9
                xpeso = xTB_peso_prontuario * xunidades * (xlarguero * xancho * xespesor) / 1000000000
                Exit Select
            Case 10
                xpeso = xTB_peso_prontuario * xunidades * (xlarguero * xancho * xespesor) / 1000000000
                Exit Select
            Case 11
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000)
                Exit Select
            Case 12
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000) * (xángulo / 360)
                Exit Select
            Case 13
                xpeso = xTB_peso_prontuario * xunidades * ((xlargo + xhorizon) / 1000) * (xángulo / 360)
                Exit Select
            Case 14
                xpeso = xTB_peso_prontuario * xunidades
                Exit Select
        End Select


        ' Rounds to two decimals through "N2" formatting before returning.
        Return Format(xpeso, "N2")


    End Function

    ''' <summary>
    ''' Opens its own Conexion and reads peso_G_Kg_m for the id through the form-level reader lect.
    ''' If several rows match, the last one wins; if none match, the result is 0.
    ''' </summary>
    Public Function GetPesoProntuario(id_prontuario As Integer) As Decimal

        '===================================================================================================================
        Dim cnt As New Conexion
        If cnt.isOpen = False Then
            cnt.abrirConexion()
        End If

        Dim result As Decimal
        Dim sql_str As String = "SELECT peso_G_Kg_m as peso FROM gstpr_iso_ing_prontuario WHERE id_prontuario = " & id_prontuario

        lect = cnt.consulta(sql_str)
        While lect.Read

            result = lect("peso")

        End While

        'Cerramos la conexion
        lect.Close()
        cnt.cerrarConexion()

        Return result

    End Function
    ''' <summary>
    ''' Adds up every Panel28 text box whose name contains "peso"; each such box must hold parseable
    ''' text, and an empty one throws.
    ''' </summary>
    Public Function GetCalculoPesoTotal() As Decimal

        Dim xpeso As Decimal = 0

        For Each c As Control In Panel28.Controls
            If (TypeOf c Is TextBox) Then
                Dim TB As TextBox = CType(c, TextBox)
                If TB.Name.Contains("peso") Then
                    xpeso = Decimal.Parse(TB.Text) + xpeso
                End If
            End If
        Next

        Return xpeso

    End Function

    ''' <summary>
    ''' Reloads fabrication data for the support chosen in ComboBox78 and the selection in
    ''' ComboBox83. It passes "nulo" as the search text when ComboBox92 is empty, then repaints the
    ''' elements and refreshes the total. Nothing happens when no support is selected.
    ''' </summary>
    Private Sub ComboBox83_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox83.SelectedIndexChanged

        Dim cnt As New Consultas_soportes(_asunto, _auth_id, id_cliente)
        Dim xtexto_busqueda As String

        xtexto_busqueda = IIf(ComboBox92.Text = "", "nulo", ComboBox92.Text)

        If Not IsNothing(ComboBox78.SelectedValue) Then

            Dim xid_soporte As Integer = ComboBox78.SelectedValue
            todosdatosfabricacion.Clear()
            todosdatosfabricacion = cnt.GetCargarDatosFabricacion(
                xid_soporte,
                ComboBox83.SelectedValue,
                xtexto_busqueda)
            pintar_elemento_en_formulario()
            TextBox59.Text = GetCalculoPesoTotal()

        End If

    End Sub

    ''' <summary>
    ''' The first segment of the sender's name is the element id. The element type comes from the
    ''' PictureBox named "&lt;id&gt;_PB_&lt;tipo&gt;". If no such picture exists, the type stays 0,
    ''' which no formula handles, so the weight becomes 0.
    ''' </summary>
    Private Sub TextBox_Valor_Variable_Change(sender As TextBox, e As EventArgs)

        Dim id_elemento As Integer = sender.Name.Split("_"c)(0)
        Dim xtipo_elemento As Integer
        '===================================================================================================================
        'obtenemos el tipo de elemento

        For Each c As Control In Panel28.Controls
            If (TypeOf c Is PictureBox) Then
                If c.Name.StartsWith(id_elemento & "_PB_") Then
                    xtipo_elemento = c.Name.Split("_"c)(2)
                End If
            End If
        Next

        'calculamos el peso
        For Each c As Control In Panel28.Controls
            If (TypeOf c Is TextBox) Then
                Dim TB = CType(c, TextBox)
                ' Only the weight box of this element, "<id>_TB_0_peso_...", is rewritten before
                ' the overall total is recomputed.
                If TB.Name.StartsWith(id_elemento & "_TB_0_peso_") Then
                    TB.Text = GetCalculoPeso(id_elemento, xtipo_elemento)
                End If
            End If
        Next

        TextBox59.Text = GetCalculoPesoTotal()

    End Sub

    ''' <summary>
    ''' Moves the selected priority item up one place. Trace with index 3: a copy is inserted at 2,
    ''' the original shifts to 4 and is removed, and selection moves to 2. With nothing selected, it
    ''' only selects index 2 and moves nothing.
    ''' </summary>
    Private Sub Button87_Click(sender As Object, e As EventArgs) Handles Button87.Click
        Dim xcurrent As Integer

        xcurrent = Orden_prioridad.SelectedIndex
        If xcurrent = -1 Then
            Orden_prioridad.SelectedIndex = 2
        End If

        If xcurrent > 0 Then
            Orden_prioridad.Items.Insert(xcurrent - 1, Orden_prioridad.SelectedItem)
            Orden_prioridad.Items.RemoveAt(xcurrent + 1)
            Orden_prioridad.SelectedIndex = xcurrent - 1
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected item down one place. Trace with index 1: a copy is inserted at 3, after
    ''' the next item, the original at 1 is removed so the copy lands at 2, and 2 is selected. The
    ''' last item is left in place.
    ''' </summary>
    Private Sub Button88_Click(sender As Object, e As EventArgs) Handles Button88.Click
        Dim xcurrent As Integer

        xcurrent = Orden_prioridad.SelectedIndex
        If xcurrent = -1 Then
            Orden_prioridad.SelectedIndex = 0
        End If

        If xcurrent > -1 And xcurrent < Orden_prioridad.Items.Count - 1 Then

            Orden_prioridad.Items.Insert(xcurrent + 2, Orden_prioridad.SelectedItem)
            Orden_prioridad.Items.RemoveAt(xcurrent)
            Orden_prioridad.SelectedIndex = xcurrent + 1

        End If
    End Sub

    ''' <summary>
    ''' Integer arguments equal to -1 and string arguments equal to "-1" are written as SQL Null.
    ''' GetExisteOrdenFabricacion returning -1 means the support has no order yet, so a row is
    ''' inserted; otherwise the existing row is updated.
    ''' </summary>
    Public Function crear_orden_fabricacion(
       ByVal id_soporte_proyecto As Integer,
       ByVal fecha_a_fabricar As String,
       ByVal soldador As Integer,
       ByVal tubero As Integer,
       ByVal fecha_fabricacion As String,
        informe_visual As String,
       informe_liquidos As String,
       insp_visual As String,
       liquidos As String,
        facturable As String
       )


        '===================================================================================================
        'ORDEN DE FABRICACION

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Try
            Dim cnt As New Consultas_soportes(_asunto, _auth_id, id_cliente)
            OrdenFabricacion = cnt.GetExisteOrdenFabricacion(id_soporte_proyecto)
            If OrdenFabricacion = -1 Then

                If cnx.isOpen = False Then
                    cnx.abrirConexion()
                End If

                ' Modificamos las sentencias SQL y las ejecutamos
                Dim consulta_sql As String

                ' Text values go through EscaparTextoSql before being quoted. fecha_a_fabricar has
                ' no Null option and is always quoted. The creator is _auth_id, and the timestamp
                ' comes from the server's Now().
                consulta_sql = "INSERT INTO gstpr_iso_sop_orden_fabricacion (id_soporte, id_soldador, id_tubero, fecha_fabricacion_programada, fecha_fabricacion_real, insp_visual, liquidos, informe_visual, informe_liquidos, facturable, 
                usuario_creacion, fecha_creacion) VALUES (" &
                        id_soporte_proyecto & ", " &
                        IIf(soldador = -1, "Null", soldador) & ", " &
                        IIf(tubero = -1, "Null", tubero) & ", '" &
                        EscaparTextoSql(fecha_a_fabricar) & "'," & vbCrLf &
                "                " &
                IIf(fecha_fabricacion = "-1", "Null", "'" & EscaparTextoSql(fecha_fabricacion) & "'") & ", " &
                IIf(insp_visual = "-1", "Null", "'" & EscaparTextoSql(insp_visual) & "'") & ", " &
                IIf(liquidos = "-1", "Null", "'" & EscaparTextoSql(liquidos) & "'") &
                vbCrLf & "                , " &
                IIf(informe_visual = "-1", "Null", "'" & EscaparTextoSql(informe_visual) & "'") & ", " &
                IIf(informe_liquidos = "-1", "Null", "'" & EscaparTextoSql(informe_liquidos) & "'") & ", " &
                IIf(facturable = "-1", "Null", "'" & EscaparTextoSql(facturable) & "'") & ", " &
                _auth_id & ", Now())"

                cnx.manipuladorDatos(consulta_sql)
                cnx.cerrarConexion()

            Else

                ' Only Yes applies the update; No or Cancel leave the row unchanged, but the order
                ' list is still reloaded below.
                If MsgBox("Va a modificar los datos de la orden de fabricación, continuar", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then

                    If cnx.isOpen = False Then
                        cnx.abrirConexion()
                    End If


                    Dim consulta_sql As String = "UPDATE gstpr_iso_sop_orden_fabricacion SET id_soldador = " & IIf(soldador = -1, "Null", soldador) & ",  id_tubero = " & IIf(tubero = -1, "Null", tubero) & ", 
                    fecha_fabricacion_programada = '" & EscaparTextoSql(fecha_a_fabricar) & "', fecha_fabricacion_real = " & IIf(fecha_fabricacion = "-1", "Null", "'" & EscaparTextoSql(fecha_fabricacion) & "'") & ", insp_visual = 
                    " & IIf(insp_visual = "-1", "Null", "'" & EscaparTextoSql(insp_visual) & "'") & ", liquidos = " & IIf(liquidos = "-1", "Null", "'" & EscaparTextoSql(liquidos) & "'") & ", informe_visual = " & IIf(informe_visual = "-1", "Null", "'" & EscaparTextoSql(informe_visual) & "'") & ", 
                    informe_liquidos = " & IIf(informe_liquidos = "-1", "Null", "'" & EscaparTextoSql(informe_liquidos) & "'") & ", facturable = " & IIf(facturable = "-1", "Null", "'" & EscaparTextoSql(facturable) & "'") & ", usuario_modifica = " & _auth_id & ", fecha_modifica = Now() WHERE id_soporte = " & id_soporte_proyecto


                    cnx.manipuladorDatos(consulta_sql)
                    cnx.cerrarConexion()


                End If

            End If
            cnx.cerrarConexion()

            ' Reloads all orders into ComboBox94 after either branch so the combo reflects the
            ' insert or update.
            todosOrdenFabricacion = cnt.GetOrdenFabricacion()
            ComboBox94.DataSource = todosOrdenFabricacion

        Catch ex As Exception

            ' Any failure is shown to the user and the shared connection is closed before leaving.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            cnx.cerrarConexion()
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' Stamps the cancellation time on the order for id_soporte_proyecto. The facturable value is
    ''' derived from the order currently selected in ComboBox94, which the caller is expected to
    ''' keep in step with the support id.
    ''' </summary>
    Public Function anular_orden_fabricacion(
       ByVal id_soporte_proyecto As Integer
       )


        '===================================================================================================
        'ORDEN DE FABRICACION

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Try

            Dim xfacturable As String

            Dim cnt As New Consultas_soportes(_asunto, _auth_id, id_cliente)
            DatosOrdenFabricacion = cnt.GetDatosOrdenFabricacion(ComboBox94.SelectedValue)

            ' Both dates empty gives "NO", both set gives "SI terminado", and exactly one set
            ' gives "SI en fabricación". When several rows are returned, the last row decides.
            For Each row In DatosOrdenFabricacion.Rows
                If IsDBNull(row("fecha_fabricacion_programada")) And IsDBNull(row("fecha_fabricacion_real")) Then
                    xfacturable = "NO"
                ElseIf Not IsDBNull(row("fecha_fabricacion_programada")) And Not IsDBNull(row("fecha_fabricacion_real")) Then
                    xfacturable = "SI terminado"
                ElseIf Not IsDBNull(row("fecha_fabricacion_programada")) Or Not IsDBNull(row("fecha_fabricacion_real")) Then
                    xfacturable = "SI en fabricación"
                Else
                    xfacturable = "-1"
                End If
            Next

            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            ' Writes the cancellation and audit fields in one statement, matching the row by
            ' support id.
            Dim consulta_sql As String = "UPDATE gstpr_iso_sop_orden_fabricacion SET fecha_cancelacion_fabricacion = Now(), facturable = " & IIf(xfacturable = "-1", "Null", "'" & xfacturable & "'") & "
            , usuario_modifica = " & _auth_id & ", fecha_modifica = Now() WHERE id_soporte = " & id_soporte_proyecto
            cnx.manipuladorDatos(consulta_sql)
            cnx.cerrarConexion()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            cnx.cerrarConexion()
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' Backslashes are doubled first and then single quotes, so the text a\b'c becomes a\\b''c.
    ''' This keeps a backslash from escaping the closing quote in MySQL string literals. Nothing is
    ''' returned unchanged.
    ''' </summary>
    Private Shared Function EscaparTextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function


End Class
