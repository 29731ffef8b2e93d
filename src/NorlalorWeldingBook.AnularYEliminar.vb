' Turns the panel's text boxes and combo boxes into one call on InsertNorlalorWeldingBook for the
' record kind picked by the form field btn_seleccionado (1 isometrico, 2 union, 3 spool, 4 linea,
' 5 circuito). Button19 passes operation code 3 and Button18 passes 4, and both read the same
' controls. Each click builds new operation and query objects from the form fields id_asunto_,
' _auth_id, id_cliente_ and id_ObraGenerica, so those fields must be set before either button is
' used. Some cases then reload form views, and the string that comes back is shown in a message
' box.
Imports MySqlConnector
Imports DataGridViewAutoFilter
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''SOBRO DE DATO SOLAMENTE PARA INSERTAR O ACTUALIZAR

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim msg As String
        ' Empty inputs become fixed values before the call. An empty combo box sends -1 instead of
        ' its SelectedValue, and every operation ends with the pair -1 and "#".
        Dim operacion As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim consultas_norlalor_welding As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        ' Only values 1 to 5 assign msg. Any other value leaves it Nothing, and the message box
        ' shows empty.
        Select Case btn_seleccionado
            Case 1
                ' An empty TextBox8 becomes -1 and an empty TextBox7 becomes the text "Null".
                ' TextBox4 must hold an integer, or CInt throws before any call is made.
                msg = operacion.isometrico(3, CInt(TextBox4.Text), TextBox5.Text, CInt(IIf(TextBox8.Text = "", -1, TextBox8.Text)), IIf(TextBox7.Text = "", "Null", TextBox7.Text), ComboBox2.SelectedValue, ComboBox3.SelectedValue, ComboBox4.SelectedValue, ComboBox5.SelectedValue, ComboBox6.SelectedValue, ComboBox7.SelectedValue, ComboBox8.SelectedValue, ComboBox12.SelectedValue, ComboBox10.SelectedValue, ComboBox11.SelectedValue, ComboBox12.SelectedValue, TextBox5.Text, -1, "#")
                ' After the call, the asunto summary is rebuilt in TableLayoutPanel7 and the
                ' isometric's own data is reloaded for the number in TextBox4. Button18 does the
                ' rebuild but not the reload.
                dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)
                datos_individuales_isometrico(CInt(TextBox4.Text))
            Case 2
                Dim num As Integer
                ' The latest revision text is cut at its first underscore, and the first part is
                ' converted to Integer. For example, "2_B" gives 2. A text with no underscore is
                ' used whole, and a non-numeric first part throws.
                num = consultas_norlalor_welding.GetUltimaRevision(CInt(TextBox4.Text)).Split("_")(0)
                ' An empty TextBox8 becomes the text "0", which CDec turns into 0. IIf evaluates
                ' both branches, so that fallback text is built even when TextBox8 has a value.
                msg = operacion.union(3, TextBox6.Text, TextBox5.Text, CInt(TextBox4.Text), CInt(IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue)), TextBox7.Text, CInt(IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)),
                                                    CInt(IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue)), CInt(IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue)), CInt(IIf(ComboBox8.Text = "", -1, ComboBox8.SelectedValue)), CInt(IIf(ComboBox12.Text = "", -1, ComboBox12.SelectedValue)), CInt(IIf(ComboBox5.Text = "", -1, ComboBox5.SelectedValue)), CInt(IIf(ComboBox6.Text = "", -1, ComboBox6.SelectedValue)), CInt(IIf(ComboBox10.Text = "", -1, ComboBox10.SelectedValue)),
                                                    CInt(IIf(ComboBox11.Text = "", -1, ComboBox11.SelectedValue)), TextBox9.Text, CDec(IIf(TextBox8.Text = "", Decimal.Parse(0).ToString().Replace(",", "."), TextBox8.Text)), num, -1, "#", CInt(IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)), CInt(IIf(ComboBox1.Text = "", -1, ComboBox1.SelectedValue)))

                ' Rebuilds the full union view for the isometric number in TextBox4 inside
                ' TableLayoutPanel9.
                dtg_resumen_iso_por_uniones_vista_completa(CInt(TextBox4.Text), -1, TableLayoutPanel9, 0, 0, 2, 1)
            Case 3
                ' The DateTimePicker3 value is sent as text in year-month-day order with two-digit
                ' month and day.
                msg = operacion.spool(3, CInt(TextBox6.Text), TextBox5.Text, TextBox7.Text, CInt(TextBox4.Text), ComboBox5.SelectedValue, DateTimePicker3.Value.ToString("yyyy-MM-dd"), -1, "#")
            Case 4
                msg = operacion.linea(3, CInt(TextBox6.Text), TextBox5.Text, TextBox7.Text, -1, "#")
            Case 5
                ' TextBox6 is sent only when Val reads it as positive, so "", "0" or "abc" each
                ' send -1. An empty TextBox9 sends "#". resultado_prueba_circuito is a form field
                ' read as it stands at the time of the click.
                msg = operacion.circuito(3, IIf(Val(TextBox6.Text) > 0, TextBox6.Text, -1), TextBox5.Text, IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue), IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue), TextBox7.Text, IIf(TextBox9.Text = "", "#", TextBox9.Text), IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue), DateTimePicker3.Value.ToString("yyyy-MM-dd"), resultado_prueba_circuito, -1, "#")
                ' This uses the same positive test as the call, so the circuit data is reloaded
                ' only when a real id was sent.
                If Val(TextBox6.Text) > 0 Then datos_individuales_circuito(CInt(TextBox6.Text))
        End Select
        MsgBox(msg)

    End Sub

    ''' <summary>
    ''' Mirrors Button19_Click, passing operation code 4 in every case. Afterwards it does not
    ''' reload the single isometric or circuit data.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        'ACTUALIZAR
        Dim msg As String
        Dim operacion As New InsertNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Dim consultas_norlalor_welding As New ConsultasNorlalorWeldingBook(id_asunto_, _auth_id, id_cliente_, id_ObraGenerica)
        Select Case btn_seleccionado
            Case 1
                msg = operacion.isometrico(4, CInt(TextBox4.Text), TextBox5.Text, CInt(IIf(TextBox8.Text = "", -1, TextBox8.Text)), IIf(TextBox7.Text = "", "Null", TextBox7.Text), ComboBox2.SelectedValue, ComboBox3.SelectedValue, ComboBox4.SelectedValue, ComboBox5.SelectedValue, ComboBox6.SelectedValue, ComboBox7.SelectedValue, ComboBox8.SelectedValue, ComboBox12.SelectedValue, ComboBox10.SelectedValue, ComboBox11.SelectedValue, ComboBox12.SelectedValue, TextBox5.Text, -1, "#")
                dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)
            Case 2
                Dim num As Integer
                ' This is the same revision parsing as in Button19_Click. The part before the
                ' first underscore becomes the Integer passed to union.
                num = consultas_norlalor_welding.GetUltimaRevision(CInt(TextBox4.Text)).Split("_")(0)
                msg = operacion.union(4, TextBox6.Text, TextBox5.Text, CInt(TextBox4.Text), CInt(IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue)), TextBox7.Text, CInt(IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)),
                                                    CInt(IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue)), CInt(IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue)), CInt(IIf(ComboBox8.Text = "", -1, ComboBox8.SelectedValue)), CInt(IIf(ComboBox12.Text = "", -1, ComboBox12.SelectedValue)), CInt(IIf(ComboBox5.Text = "", -1, ComboBox5.SelectedValue)), CInt(IIf(ComboBox6.Text = "", -1, ComboBox6.SelectedValue)), CInt(IIf(ComboBox10.Text = "", -1, ComboBox10.SelectedValue)),
                                                    CInt(IIf(ComboBox11.Text = "", -1, ComboBox11.SelectedValue)), TextBox9.Text, CDec(IIf(TextBox8.Text = "", Decimal.Parse(0).ToString().Replace(",", "."), TextBox8.Text)), num, -1, "#", CInt(IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)), CInt(IIf(ComboBox1.Text = "", -1, ComboBox1.SelectedValue)))

                dtg_resumen_iso_por_uniones_vista_completa(CInt(TextBox4.Text), -1, TableLayoutPanel9, 0, 0, 2, 1)
            Case 3
                msg = operacion.spool(4, CInt(TextBox6.Text), TextBox5.Text, TextBox7.Text, CInt(TextBox4.Text), ComboBox5.SelectedValue, DateTimePicker3.Value.ToString("yyyy-MM-dd"), -1, "#")
            Case 4
                msg = operacion.linea(4, CInt(TextBox6.Text), TextBox5.Text, TextBox7.Text, -1, "#")
            Case 5
                msg = operacion.circuito(4, IIf(Val(TextBox6.Text) > 0, TextBox6.Text, -1), TextBox5.Text, IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue), IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue), TextBox7.Text, IIf(TextBox9.Text = "", "#", TextBox9.Text), IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue), DateTimePicker3.Value.ToString("yyyy-MM-dd"), resultado_prueba_circuito, -1, "#")
        End Select
        MsgBox(msg)

    End Sub

End Class
