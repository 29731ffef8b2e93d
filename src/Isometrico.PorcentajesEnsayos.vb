' Stores and displays, for the test chosen in GroupBox20, the percentage of joints to be tested
' for each joint type and material, and how many joints that percentage means for one isometric or
' one line. The test code comes from the selected radio button's name, after the underscore.
' Choosing a test clears the NumericUpDown inputs in GroupBox23, reloads the saved percentages
' from gstpr_calidad_porcentajes_end, and recomputes the counts in the GroupBox37 text boxes.
' Button19 writes the inputs back. Inner group boxes are matched to rows by caption equal to the
' joint type name, and child controls by names containing AC, Aleado or Inox, which map to
' material codes 1, 2 and 3.
Imports NorlaLor.Globals
Imports System.Text.RegularExpressions
Imports MySqlConnector
Imports NorlaLor.Auxiliares
Imports System.Drawing.Printing

Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the inputs for the selected test and the subject in ComboBox23. For each joint-type
    ''' group box it looks up the joint type id by caption, deletes that joint type's existing rows
    ''' for the subject and test, and inserts one row per material input.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim v_ensayo = GroupBox20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If IsNothing(v_ensayo) Then
            MsgBox("No ha seleccionado ningún ensayo")
        Else
            ' The test code is the text after the first underscore in the radio button name, so
            ' RadioButton33_1 gives 1. Val returns 0 when that text is not numeric.
            Dim cod_ensayo As Integer = Val(Split(v_ensayo.Name, "_")(1))
            Dim iso_id_tipo_union As Integer
            Dim iso_id_material As String
            Dim porcentaje As Integer
            Dim valor As Integer
            Dim asunto As Integer = ComboBox23.SelectedValue
            Dim obra As Integer = ComboBox30.SelectedValue
            Dim usuario As Integer = _auth_id
            Dim fecha As Date = DateTimePicker26.Value

            For Each TP_U As Control In GroupBox23.Controls
                If TypeOf TP_U Is GroupBox Then
                    Dim tipo_union As GroupBox = TP_U
                    ' Despite its name, this holds the group box caption, which is used as the
                    ' joint type name in the lookup below.
                    iso_id_material = tipo_union.Text
                    If cnx.isOpen = False Then cnx.abrirConexion()
                    Dim consulta As String = "SELECT id_tipo_union FROM gstpr_iso_tipo_union
                            WHERE tipo_union = '" & iso_id_material & "'"
                    lect = cnx.consulta(consulta)
                    ' If several rows share the name, the last id read wins. If none match,
                    ' iso_id_tipo_union keeps the id from the previous group box, or 0 for the
                    ' first, and the delete and inserts below use that value.
                    While lect.Read
                        iso_id_tipo_union = lect("id_tipo_union")
                    End While
                    lect.Close()
                    ' Deleting first makes a save replace the stored rows for this joint type,
                    ' subject and test rather than add to them. The delete does not filter by
                    ' obra, although the inserts store it.
                    Dim consulta_borrar As String = "DELETE FROM gstpr_calidad_porcentajes_end WHERE id_tipo_union = " & iso_id_tipo_union & " AND id_asunto = " & asunto & " AND id_tipoensayo = " & cod_ensayo
                    cnx.manipuladorDatos(consulta_borrar)
                    cnx.cerrarConexion()

                    For Each Text As Control In tipo_union.Controls
                        If TypeOf Text Is NumericUpDown Then
                            Dim numTextBox As NumericUpDown = Text
                            If numTextBox.Name.Contains("AC") Then
                                ' Code 1 for AC must match the material values that
                                ' recuperar_porcentajes_end and calcular_uniones_tipo_material
                                ' compare against when reading rows back.
                                valor = 1
                                porcentaje = Convert.ToInt32(numTextBox.Value)
                                ' Only the AC branch skips a zero value. Aleado and Inox rows are
                                ' inserted even at 0 percent.
                                If porcentaje <> 0 Then
                                    If cnx.isOpen = False Then cnx.abrirConexion()
                                    ' The date is formatted with the current culture's short date
                                    ' pattern and parsed by MySQL as %d/%m/%Y. It is read
                                    ' correctly only when that pattern is day/month/four-digit
                                    ' year.
                                    Dim consulta_insertar As String = "INSERT INTO gstpr_calidad_porcentajes_end (id_tipo_union, id_material_porcentaje_end, porcentaje, id_asunto, id_obra_generica, fecha_modificacion, usuario_modificacion, id_tipoensayo) VALUES (" & iso_id_tipo_union & ", " & valor & ", " & porcentaje & ", " & asunto & ", " & obra & ", " & "STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & usuario & ", " & cod_ensayo & ")"
                                    cnx.manipuladorDatos(consulta_insertar)
                                    cnx.cerrarConexion()
                                End If

                            ElseIf numTextBox.Name.Contains("Aleado") Then
                                ' Aleado inputs map to material code 2.
                                valor = 2
                                porcentaje = Convert.ToInt32(numTextBox.Value)
                                If cnx.isOpen = False Then cnx.abrirConexion()
                                Dim consulta_insertar As String = "INSERT INTO gstpr_calidad_porcentajes_end (id_tipo_union, id_material_porcentaje_end, porcentaje, id_asunto, id_obra_generica, fecha_modificacion, usuario_modificacion, id_tipoensayo) VALUES (" & iso_id_tipo_union & ", " & valor & ", " & porcentaje & ", " & asunto & ", " & obra & ", " & "STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & usuario & ", " & cod_ensayo & ")"
                                cnx.manipuladorDatos(consulta_insertar)
                                cnx.cerrarConexion()

                            ElseIf numTextBox.Name.Contains("Inox") Then
                                ' Inox inputs map to material code 3.
                                valor = 3
                                porcentaje = Convert.ToInt32(numTextBox.Value)
                                If cnx.isOpen = False Then cnx.abrirConexion()
                                Dim consulta_insertar As String = "INSERT INTO gstpr_calidad_porcentajes_end (id_tipo_union, id_material_porcentaje_end, porcentaje, id_asunto, id_obra_generica, fecha_modificacion, usuario_modificacion, id_tipoensayo) VALUES (" & iso_id_tipo_union & ", " & valor & ", " & porcentaje & ", " & asunto & ", " & obra & ", " & "STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & usuario & ", " & cod_ensayo & ")"
                                cnx.manipuladorDatos(consulta_insertar)
                                cnx.cerrarConexion()
                            End If

                        End If
                    Next
                End If
            Next
            ' This is shown once the loop ends, however many rows were written.
            MsgBox("Se han guardado los porcentajes indicados")
        End If
    End Sub

    ''' <summary>
    ''' Changing the line reruns the calculations, but only when a test is selected, because every
    ''' step needs the test code.
    ''' </summary>
    Private Sub ComboBox39_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox39.SelectedIndexChanged
        Dim v_ensayo = GroupBox20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If IsNothing(v_ensayo) Then
            MsgBox("No ha seleccionado ningún ensayo")
        Else
            calcular_uniones_tipo_material()
            calculo_marcadas_ensayadas()
            desglose_linea()
        End If
    End Sub

#Region "Porcentajes"
    ''' <summary>
    ''' One handler serves every test radio button. The unchecked button also raises CheckedChanged,
    ''' so the work runs only for the button that became checked.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton31_16.CheckedChanged, RadioButton32_17.CheckedChanged, RadioButton33_1.CheckedChanged, RadioButton34_5.CheckedChanged, RadioButton35_15.CheckedChanged, RadioButton36_2.CheckedChanged, RadioButton37_6.CheckedChanged, RadioButton38_4.CheckedChanged, RadioButton40_3.CheckedChanged, RadioButton41_7.CheckedChanged, RadioButton42_8.CheckedChanged
        Dim radio As RadioButton = DirectCast(sender, RadioButton)
        If radio.Checked Then
            For Each TP_U As Control In GroupBox23.Controls
                If TypeOf TP_U Is GroupBox Then
                    Dim tipo_union As GroupBox = TP_U
                    For Each Text As Control In tipo_union.Controls
                        If TypeOf Text Is NumericUpDown Then
                            Dim numTextBox As NumericUpDown = Text
                            ' Resetting every input to 0 first means a joint type or material with
                            ' no saved row shows 0 rather than the previous test's value.
                            numTextBox.Value = 0
                        End If
                    Next
                End If
            Next

            ' This fills the inputs from the database. The calculation that follows reads
            ' percentages from the database itself, not from these inputs.
            recuperar_porcentajes_end()
            calcular_uniones_tipo_material()
            calculo_marcadas_ensayadas()
            desglose_linea()
        End If
    End Sub

    ''' <summary>
    ''' Counts the joints of the chosen isometric or line per joint type and end material, and
    ''' writes "required / total" into the matching GroupBox37 text boxes.
    ''' </summary>
    Private Sub calcular_uniones_tipo_material()
        Dim v_ensayo = GroupBox20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim v_iso_lin = GroupBox44.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        Dim cod_isometrico As Integer
        Dim cod_linea As Integer
        Dim cadena_isolin As String
        ' The checked GroupBox44 radio button's text selects the filter: an isometric id from
        ' ComboBox1 or a line id from ComboBox39. An empty combo shows a message and stops before
        ' any query runs.
        If v_iso_lin.Text = "Isométrico" Then
            If ComboBox1.Text = "" Then
                MsgBox("Seleccione un isométrico")
                Exit Sub
            Else
                cod_isometrico = ComboBox1.SelectedValue
                cadena_isolin = "i.id_isometrico = " & cod_isometrico
            End If
        ElseIf v_iso_lin.Text = "Línea" Then
            If ComboBox39.Text = "" Then
                MsgBox("Seleccione una linea")
                Exit Sub
            Else
                cod_linea = ComboBox39.SelectedValue
                cadena_isolin = "l.id_linea = " & cod_linea
            End If
        End If
        If IsNothing(v_ensayo) Then
            MsgBox("No ha seleccionado ningún ensayo")
        Else
            Dim cod_ensayo As Integer = Val(Split(v_ensayo.Name, "_")(1))
            Dim cod_asunto As Integer = ComboBox23.SelectedValue
            Dim cod_obra As Integer = ComboBox30.SelectedValue
            ' Every result box is blanked first, so joint types or materials without a row in the
            ' result stay empty.
            For Each TP_U As Control In GroupBox37.Controls
                If TypeOf TP_U Is GroupBox Then
                    Dim tipo_union As GroupBox = TP_U
                    For Each Text As Control In tipo_union.Controls
                        If TypeOf Text Is TextBox Then
                            Dim numTextBox As TextBox = Text
                            numTextBox.Text = ""
                        End If
                    Next
                End If
            Next

            If cnx.isOpen = False Then cnx.abrirConexion()
            ' Joints are grouped by joint type, end material and line, and the saved percentage is
            ' left-joined per subject, material and joint type. Because p.id_tipoensayo is tested
            ' in WHERE, joints with no saved percentage for this test drop out of the result.
            Dim consulta As String = "SELECT COUNT( u.id_union ) AS cuenta,
	t.tipo_union AS nombre_union,
	u.id_tipo_union,
	u.id_material,
    me.id_materiales_porcentaje_end AS material,
	p.porcentaje,
	l.id_linea 
FROM
	gstpr_iso_union AS u
	LEFT JOIN gstpr_iso_isometricos AS i ON i.id_isometrico = u.id_isometrico
	LEFT JOIN gstpr_iso_linea AS l ON l.id_linea = i.id_linea
	LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union = u.id_tipo_union
	LEFT JOIN gstpr_iso_material AS m ON m.id_material=u.id_material
	LEFT JOIN gstpr_iso_materiales_end AS me ON me.id_materiales_porcentaje_end=m.id_material_end
	LEFT JOIN gstpr_calidad_porcentajes_end AS p ON p.id_asunto = i.id_asunto AND p.id_material_porcentaje_end=m.id_material_end AND p.id_tipo_union=u.id_tipo_union
WHERE " & cadena_isolin & " AND i.id_asunto = " & cod_asunto & " AND p.id_tipoensayo = " & cod_ensayo & " GROUP BY
	u.id_tipo_union,
	me.id_materiales_porcentaje_end,
	l.id_linea"
            ' The connection is closed before Fill. Fill opens a closed connection for its own use
            ' and closes it again afterwards.
            Dim adaptador9 As New MySqlDataAdapter(consulta, cnx.conexion)
            cnx.cerrarConexion()
            tabla32.Clear()
            adaptador9.Fill(tabla32)

            'PRODUCTO END//////////////////////////////////////
            For Each row In tabla32.Rows
                ' Each result row is matched to the GroupBox37 box whose caption equals the joint
                ' type name. Rows without a matching box are ignored.
                Dim nombre_union As String = row.Item("nombre_union")
                For Each tipo_union As Control In GroupBox37.Controls
                    If TypeOf tipo_union Is GroupBox Then
                        Dim pu_gb As GroupBox = tipo_union
                        If pu_gb.Text = row.Item("nombre_union") Then

                            For Each TextB As Control In pu_gb.Controls
                                If TypeOf TextB Is TextBox Then
                                    Dim numTextBox As TextBox = TextB
                                    ' The control name selects the material, and the row's
                                    ' material code must agree: AC with 1, Inox with 3 and Aleado
                                    ' with 2.
                                    If TextB.Name.Contains("AC") And row.Item("material") = 1 Then
                                        TextB.Text = ""
                                        ' The required count is rounded up. For example, 7 joints
                                        ' at 10 percent gives 0.7, so the box shows "1 / 7". Any
                                        ' nonzero percentage therefore requires at least one
                                        ' joint.
                                        TextB.Text = Math.Ceiling(row.Item("cuenta") * row.Item("porcentaje") / 100) & " / " & row.Item("cuenta")
                                    End If

                                    If TextB.Name.Contains("Inox") And row.Item("material") = 3 Then
                                        TextB.Text = ""
                                        TextB.Text = Math.Ceiling(row.Item("cuenta") * row.Item("porcentaje") / 100) & " / " & row.Item("cuenta")
                                    End If

                                    If TextB.Name.Contains("Aleado") And row.Item("material") = 2 Then
                                        TextB.Text = ""
                                        TextB.Text = Math.Ceiling(row.Item("cuenta") * row.Item("porcentaje") / 100) & " / " & row.Item("cuenta")
                                    End If

                                End If
                            Next
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the saved percentages for the selected test and the subject in ComboBox23, and writes
    ''' each one into the GroupBox23 input whose group caption matches the joint type name and whose
    ''' name matches the material.
    ''' </summary>
    Private Sub recuperar_porcentajes_end()
        Dim cod_asunto As Integer = ComboBox23.SelectedValue
        Dim cod_obra As Integer = ComboBox30.SelectedValue
        Dim v_ensayo = GroupBox20.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If IsNothing(v_ensayo) Then
            MsgBox("No ha seleccionado ningún ensayo")
        Else
            ' The code is derived as in Button19_Click, so the two methods read and write rows
            ' under the same test code.
            Dim cod_ensayo As Integer = Val(Split(v_ensayo.Name, "_")(1))
            If cnx.isOpen = False Then cnx.abrirConexion()
            Dim consulta_material As String = "SELECT p.id_tipo_union , p.id_material_porcentaje_end AS material, p.porcentaje, t.tipo_union AS nombre_union FROM gstpr_calidad_porcentajes_end AS p
LEFT JOIN gstpr_iso_tipo_union AS t ON t.id_tipo_union=p.id_tipo_union
WHERE id_tipoensayo = " & cod_ensayo & " AND id_asunto = " & cod_asunto
            Dim adaptador As New MySqlDataAdapter(consulta_material, cnx.conexion)
            ' The table is cleared before filling so rows from a previously selected test do not
            ' remain.
            tabla31.Clear()
            adaptador.Fill(tabla31)
            cnx.cerrarConexion()

            For Each row In tabla31.Rows
                For Each tipo_union As Control In GroupBox23.Controls
                    If TypeOf tipo_union Is GroupBox Then
                        Dim pu_gb As GroupBox = tipo_union
                        ' Rows whose joint type name matches no group box caption are skipped.
                        If pu_gb.Text = row.Item("nombre_union") Then

                            For Each Text As Control In pu_gb.Controls
                                If TypeOf Text Is NumericUpDown Then
                                    Dim numTextBox As NumericUpDown = Text
                                    If Text.Name.Contains("AC") And row.Item("material") = 1 Then
                                        ' The percentage is assigned through Text, so this input
                                        ' shows the stored value for material 1.
                                        Text.Text = row.Item("porcentaje")
                                    End If

                                    If Text.Name.Contains("Inox") And row.Item("material") = 3 Then
                                        Text.Text = row.Item("porcentaje")
                                    End If

                                    If Text.Name.Contains("Aleado") And row.Item("material") = 2 Then
                                        Text.Text = row.Item("porcentaje")
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            Next
        End If
    End Sub
#End Region

End Class
