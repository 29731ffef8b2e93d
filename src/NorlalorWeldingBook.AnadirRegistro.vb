' Adds one new welding-book record of the kind chosen by `btn_seleccionado` (isometric, union,
' spool, line or circuit) from the form's inputs. The handler sends them to
' `InsertNorlalorWeldingBook`, refreshes the matching summary grid and shows the returned message.
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both helper objects are built with the same four identifiers, so the insert and the revision
    ''' lookup act on the same matter, client and generic work.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim msg As String
        Dim operacion As InsertNorlalorWeldingBook = New InsertNorlalorWeldingBook(CStr(id_asunto_), _auth_id, CStr(id_cliente_), CStr(id_ObraGenerica))
        Dim consulta_forms As ConsultasNorlalorWeldingBook = New ConsultasNorlalorWeldingBook(CStr(id_asunto_), _auth_id, CStr(id_cliente_), CStr(id_ObraGenerica))
        ' Values 1 to 5 pick the record kind, and `msg` is only assigned inside these cases. Each
        ' insert call passes 1 first and -1, "#" last.
        Select Case btn_seleccionado
            Case 1
                ' Every combo left with empty text is sent as -1; otherwise its `SelectedValue` is
                ' sent. `IIf` evaluates both branches before choosing.
                msg = operacion.isometrico(1, -1, TextBox5.Text, CInt(IIf(TextBox8.Text = "", "Null", TextBox8.Text)), TextBox7.Text, CInt(IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue)), CInt(IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue)), CInt(IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)), CInt(IIf(ComboBox5.Text = "", -1, ComboBox5.SelectedValue)), CInt(IIf(ComboBox6.Text = "", -1, ComboBox6.SelectedValue)), CInt(IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue)), CInt(IIf(ComboBox8.Text = "", -1, ComboBox8.SelectedValue)), CInt(IIf(ComboBox12.Text = "", -1, ComboBox12.SelectedValue)), CInt(IIf(ComboBox10.Text = "", -1, ComboBox10.SelectedValue)), CInt(IIf(ComboBox11.Text = "", -1, ComboBox11.SelectedValue)), TextBox9.Text, TextBox5.Text, -1, "#")
                dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)
            Case 2
                ' Only the part before the first underscore of the last revision is used. For
                ' example, "3_x" gives 3.
                Dim ultima_rev As Integer = CInt(consulta_forms.GetUltimaRevision(CInt(TextBox4.Text)).Split("_"c)(0))
                msg = operacion.union(1, CStr(IIf(TextBox6.Text = "", -1, TextBox6.Text)), TextBox5.Text, CInt(TextBox4.Text), CInt(IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue)), TextBox7.Text, CInt(IIf(ComboBox4.Text = "", -1, ComboBox4.SelectedValue)), CInt(IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue)), CInt(IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue)), CInt(IIf(ComboBox8.Text = "", -1, ComboBox8.SelectedValue)), CInt(IIf(ComboBox12.Text = "", -1, ComboBox12.SelectedValue)), CInt(IIf(ComboBox5.Text = "", -1, ComboBox5.SelectedValue)), CInt(IIf(ComboBox6.Text = "", -1, ComboBox6.SelectedValue)), CInt(IIf(ComboBox10.Text = "", -1, ComboBox10.SelectedValue)), CInt(IIf(ComboBox11.Text = "", -1, ComboBox11.SelectedValue)), TextBox9.Text, CDec(IIf(TextBox8.Text = "", Decimal.Parse(CStr(0)).ToString().Replace(",", "."), TextBox8.Text)), ultima_rev, -1, "#", CInt(IIf(ComboBox9.Text = "", -1, ComboBox9.SelectedValue)), CInt(IIf(ComboBox1.Text = "", -1, ComboBox1.SelectedValue)))
                ' Refreshes the per-union view for the isometric whose id is in `TextBox4`.
                dtg_resumen_iso_por_uniones_vista_completa(CInt(TextBox4.Text), -1, TableLayoutPanel9, 0, 0, 2, 1)
            Case 3
                ' `Val` makes an id of "12" pass as 12, while "", "0" or text that isn't numeric
                ' becomes -1. The date is sent as a yyyy-MM-dd string.
                msg = operacion.spool(1, CInt(IIf(Val(TextBox6.Text) > 0, TextBox6.Text, -1)), TextBox5.Text, TextBox7.Text, CInt(TextBox4.Text), CInt(IIf(ComboBox5.Text = "", -1, ComboBox5.SelectedValue)), DateTimePicker3.Value.ToString("yyyy-MM-dd"), -1, "#")
            Case 4
                msg = operacion.linea(1, CInt(IIf(Val(TextBox6.Text) > 0, TextBox6.Text, -1)), TextBox5.Text, TextBox7.Text, -1, "#")
            Case 5
                ' An empty `TextBox9` is sent as "#", and the stored `resultado_prueba_circuito`
                ' goes in with the other fields.
                msg = operacion.circuito(1, CInt(IIf(Val(TextBox6.Text) > 0, TextBox6.Text, -1)), TextBox5.Text, CStr(IIf(ComboBox3.Text = "", -1, ComboBox3.SelectedValue)), CStr(IIf(ComboBox7.Text = "", -1, ComboBox7.SelectedValue)), TextBox7.Text, CStr(IIf(TextBox9.Text = "", "#", TextBox9.Text)), CInt(IIf(ComboBox2.Text = "", -1, ComboBox2.SelectedValue)), DateTimePicker3.Value.ToString("yyyy-MM-dd"), resultado_prueba_circuito, -1, "#")
                dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)
        End Select
        ' Shows whatever text the insert returned, with only an OK button.
        MsgBox(msg, MsgBoxStyle.OkOnly, Nothing)
    End Sub
End Class
