' Links a supports grid to the combo boxes, prints a fixed one-page support sheet through a
' preview, and stores support dimensions typed into a dynamic panel. Double-clicking a grid row
' selects either that row's fabrication order or its support. Button82 builds a PrintDocument,
' attaches planilla as its page handler and previews it, and planilla draws every label, box and
' image. Button98 pairs each ComboBox in Panel42 with the TextBoxes in its column and inserts one
' row per ComboBox inside a transaction on the shared cnx connection. It then clears the panel.
Imports System.Drawing.Printing


Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView15_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView15.CellDoubleClick
        ' A negative row index is the header row, which holds no ids, so the click is ignored.
        If e.RowIndex < 0 Then Return
        Dim id_soporte As Integer = CInt(DataGridView15.Rows(e.RowIndex).Cells(11).Value)
        ' A DBNull fabrication order in column 12 becomes -1. Column 11 must hold a value, or CInt throws.
        Dim id_orden_fabricacion As Integer = CInt(IIf(IsDBNull(DataGridView15.Rows(e.RowIndex).Cells(12).Value) = True, -1, DataGridView15.Rows(e.RowIndex).Cells(12).Value))
        Dim id_elemento_controles As Integer = CInt(ComboBox92.SelectedValue)

        ' A row with a fabrication order selects only that order and leaves the support untouched.
        If id_orden_fabricacion <> -1 Then
            ComboBox94.SelectedValue = id_orden_fabricacion
            ComboBox94.Refresh()
            Return
        End If

        ' Reached only when the row has no fabrication order. The row's support id becomes the
        ' selection in ComboBox92.
        ComboBox92.SelectedValue = id_soporte
        ComboBox92.Refresh()

    End Sub

    Private Sub Button82_Click(sender As Object, e As EventArgs) Handles Button82.Click
        Dim doc As New Printing.PrintDocument()
        Dim printersettings As New Printing.PrinterSettings

        ' The dialog edits the settings object that belongs to doc, so the printer chosen there is
        ' the one the preview document uses.
        PrintDialog1.PrinterSettings = doc.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then

            ' '' Create a new page setup object.
            Dim pageSetup As PageSettings = New PageSettings

            ' '' Change some setttings with "With"
            With pageSetup
                ' PageSettings margins are in hundredths of an inch, so 40 gives 0.4 inch on each
                ' side.
                .Margins.Left = 40
                .Margins.Right = 40
                .Margins.Top = 40
                .Margins.Bottom = 40
                .Landscape = False
            End With

            doc.DefaultPageSettings = pageSetup
            ' The page handler is attached only when the dialog is accepted. The preview below
            ' opens only in that case.
            AddHandler doc.PrintPage, AddressOf planilla

            ' This runs after the page settings are assigned and sets the document's default page
            ' to landscape. The preview therefore renders landscape.
            doc.DefaultPageSettings.Landscape = True

        Else
            Return
        End If
        ' The preview dialog raises doc's PrintPage events, so planilla runs to draw each preview
        ' page.
        PrintPreviewDialog1.Document = doc
        PrintPreviewDialog1.ShowDialog()

    End Sub
    ''' <summary>
    ''' Also handles PrintDocument1.PrintPage. e.HasMorePages is never set, so it stays False and
    ''' every print job ends after one page. All text values are fixed strings, so each print shows
    ''' the same sheet.
    ''' </summary>
    Private Sub planilla(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim caracter, caracter2, caracter3, nada As Font
        caracter = New Font("Arial", 14)
        caracter2 = New Font("Arial", 10)
        caracter3 = New Font("Arial", 9)
        nada = New Font("Arial", 9)

        'N°ING/01/PPT
        Dim n_ing As String
        n_ing = "P03701-02 SOP1"
        ' Each field follows the same pattern: a label, then a rectangle with its value drawn
        ' about 5 units in from the rectangle's left edge and vertically placed inside it.
        e.Graphics.DrawRectangle(Pens.Red, 10, 10, 250, 40)
        e.Graphics.DrawString(n_ing, caracter, Brushes.Red, 15, 25)


        'REV
        Dim rev As String
        rev = "Rev 1 de 1"
        e.Graphics.DrawRectangle(Pens.Red, 265, 10, 75, 40)
        e.Graphics.DrawString(rev, caracter3, Brushes.Red, 270, 25)


        'Isometrico
        Dim iso As String
        iso = "Isométrico"
        e.Graphics.DrawString(iso, caracter3, Brushes.Blue, 15, 65)

        'isometrico_text
        Dim iso_text As String
        iso_text = "P0370102"
        e.Graphics.DrawRectangle(Pens.Blue, 80, 60, 100, 30)
        e.Graphics.DrawString(iso_text, caracter2, Brushes.Blue, 85, 65)


        '___Diametro Ppal___
        'diametro_ppal
        Dim diametro_ppal As String
        diametro_ppal = "Diametro Ppal"
        e.Graphics.DrawString(diametro_ppal, caracter3, Brushes.Blue, 190, 65)


        'diametro_ppal_text
        Dim diametro_ppal_text As String
        diametro_ppal_text = "14''"
        e.Graphics.DrawRectangle(Pens.Blue, 280, 60, 50, 30)
        e.Graphics.DrawString(diametro_ppal_text, caracter2, Brushes.Blue, 285, 65)

        '___Union__
        'union
        Dim union As String
        union = "Union WM"
        e.Graphics.DrawString(union, caracter3, Brushes.Blue, 340, 65)

        'union_text
        Dim union_text As String
        union_text = "01"
        e.Graphics.DrawRectangle(Pens.Blue, 410, 60, 50, 30)
        e.Graphics.DrawString(union_text, caracter2, Brushes.Blue, 415, 65)

        '___Fecha Impresión____
        'Fecha
        Dim fecha As String
        fecha = "Fecha Impresión"
        e.Graphics.DrawString(fecha, caracter3, Brushes.Blue, 340, 25)


        'fecha text 
        Dim fecha_text As String
        fecha_text = "15-08-2020 14:05:06"
        e.Graphics.DrawRectangle(Pens.Blue, 445, 15, 200, 30)
        e.Graphics.DrawString(fecha_text, caracter2, Brushes.Blue, 450, 25)

        'Peso total

        Dim pesototal As String
        pesototal = "Peso Total"
        e.Graphics.DrawString(pesototal, caracter3, Brushes.Blue, 470, 65)

        'Peso Total Texto
        Dim pesototal_text As String
        pesototal_text = "12 Kg"
        e.Graphics.DrawRectangle(Pens.Blue, 550, 60, 50, 30)
        e.Graphics.DrawString(pesototal_text, caracter2, Brushes.Blue, 555, 65)

        'Asunto
        Dim asunto As String
        asunto = "Asunto"
        e.Graphics.DrawString(asunto, caracter2, Brushes.Blue, 750, 25)

        'Asunto Text
        Dim asunto_text As String
        asunto_text = "PM20/044"
        e.Graphics.DrawRectangle(Pens.Blue, 805, 15, 100, 30)
        e.Graphics.DrawString(asunto_text, caracter2, Brushes.Blue, 810, 25)

        'Delegacion
        Dim delegacion As String
        delegacion = "Delegación"
        e.Graphics.DrawString(delegacion, caracter3, Brushes.Blue, 900, 25)

        'Delegacion Text
        Dim delegacion_text As String
        delegacion_text = "Puertollano"
        e.Graphics.DrawRectangle(Pens.Blue, 995, 15, 100, 30)
        e.Graphics.DrawString(delegacion_text, caracter2, Brushes.Blue, 1020, 25)

        'Image 1
        Dim images As Image
        Dim imageRect As New RectangleF(585, 60, 550, 780)
        ' Each image is loaded from disk on every page draw and disposed right after DrawImage, so
        ' the file is not held open between prints. If the file is missing, FromFile throws and
        ' the page stops drawing at this point.
        images = Image.FromFile("C://temporal/248783.png")
        e.Graphics.DrawImage(images, imageRect)
        images.Dispose()

        'Image 2
        Dim images2 As Image
        Dim imageRect2 As New RectangleF(10, 100, 200, 200)
        images2 = Image.FromFile("C://temporal/6.png")
        e.Graphics.DrawImage(images2, imageRect2)
        images2.Dispose()

        'Angulo
        Dim angulo As String
        angulo = "ANGULO"
        e.Graphics.DrawString(angulo, caracter3, Brushes.Blue, 180, 140)

        'Angulo Text
        Dim angulo_text As String
        angulo_text = "L50*5"
        e.Graphics.DrawRectangle(Pens.Blue, 235, 135, 80, 20)
        e.Graphics.DrawString(angulo_text, caracter2, Brushes.Blue, 250, 140)


        'L
        Dim l As String
        l = "L"
        e.Graphics.DrawString(l, caracter3, Brushes.Blue, 180, 170)

        'L TEXT
        Dim l_text As String
        l_text = "120 mm"
        e.Graphics.DrawRectangle(Pens.Blue, 235, 165, 80, 20)
        e.Graphics.DrawString(l_text, caracter2, Brushes.Blue, 250, 170)

        'H
        Dim h As String
        h = "H"
        e.Graphics.DrawString(h, caracter3, Brushes.Blue, 180, 200)

        'H TEXT
        Dim h_text As String
        h_text = "10 mm"
        e.Graphics.DrawRectangle(Pens.Blue, 235, 195, 80, 20)
        e.Graphics.DrawString(h_text, caracter2, Brushes.Blue, 250, 200)


        'Peso
        Dim peso As String
        peso = "Peso"
        e.Graphics.DrawString(peso, caracter3, Brushes.Blue, 180, 230)

        'Peso TEXT
        Dim peso_text As String
        peso_text = "2 Kg"
        e.Graphics.DrawRectangle(Pens.Blue, 235, 225, 80, 20)
        e.Graphics.DrawString(peso_text, caracter2, Brushes.Blue, 250, 230)

        ' The fonts are created anew on every page and released here. A later change that returns
        ' early would skip these calls.
        caracter.Dispose()
        caracter2.Dispose()
        caracter3.Dispose()
        nada.Dispose()

    End Sub
    Private Sub Button98_Click(sender As Object, e As EventArgs) Handles Button98.Click
        Dim id_soporte As Integer = CInt(ComboBox78.SelectedValue)
        Dim id_variante As Integer = CInt(ComboBox84.SelectedValue)

        Dim diametro_ppal, id_elemento_controles, id_elemento, id_elemento_soporte As Integer

        'variante
        Dim variantes_elementos_soportes As New Consultas_soportes(_asunto, _auth_id, id_cliente)
        ' The standard revision is looked up from ComboBox82's value and NumericUpDown2's value.
        ' It is stored in the revision_standart_ingenieria field and copied into
        ' id_revision_soporte for the inserts.
        revision_standart_ingenieria = variantes_elementos_soportes.GetRevisionStandart(ComboBox82.SelectedValue, NumericUpDown2.Value)

        Dim id_revision_soporte As Integer
        id_revision_soporte = revision_standart_ingenieria

        Dim inicio_revision As String
        '1986 - 09 - 18
        inicio_revision = (CStr(DateTimePicker16.Value.Year) & "-" & Format(DateTimePicker16.Value.Month, "00") & "-" & Format(DateTimePicker16.Value.Day, "00"))

        ' The connection is opened only if needed, because BeginTransaction below requires an open
        ' connection.
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Try
            ' The inserts run in one transaction, so a box that fails leaves none of them stored.
            cnx.mytrans = cnx.conexion.BeginTransaction()
            Dim combobox As ComboBox
            Dim sql As String
            Dim ctrl_base_combobox As String
            Dim cadena_columnas As String
            Dim cadena_value As String

            ' One INSERT is issued per ComboBox. Other control types in the panel are skipped by
            ' the outer loop.
            For Each ctrl As Control In Panel42.Controls 'recorro los componentes del panel
                If TypeOf ctrl Is ComboBox Then
                    combobox = CType(ctrl, ComboBox)

                    ' The first three underscore-separated parts of the ComboBox name form the key
                    ' that its TextBoxes also carry. A name with fewer than three
                    ' underscores-separated parts throws here and rolls everything back.
                    ctrl_base_combobox = ((combobox.Name).Split("_"))(0) & "_" & ((combobox.Name).Split("_"))(1) & "_" & ((combobox.Name).Split("_"))(2)

                    id_elemento = CInt(combobox.SelectedValue)
                    cadena_columnas = ""
                    cadena_value = ""

                    For Each item1 As Control In Panel42.Controls

                        If TypeOf item1 Is TextBox Then

                            ' A TextBox belongs to this ComboBox only if its name contains the key
                            ' and its left edge has the same X. This keeps boxes in other columns
                            ' with a similar name out of the row.
                            If item1.Name.Contains(ctrl_base_combobox) And item1.Location.X = ctrl.Location.X Then

                                ' The TextBox name holds the row's ids: part 0 is the main
                                ' diameter, 1 the controls element, 2 the support element, 3 a
                                ' control id, and 4 the target column name. These values come from
                                ' the last matching TextBox. If none match, they keep the values
                                ' from the previous ComboBox, or 0 on the first one.
                                diametro_ppal = CInt(((item1.Name).Split("_"))(0))
                                id_elemento_controles = CInt(((item1.Name).Split("_"))(1))
                                id_elemento_soporte = CInt(((item1.Name).Split("_"))(2))
                                Dim id_control = CInt(((item1.Name).Split("_"))(3))

                                If item1.Text <> "" Or IsNothing(item1.Text) Then
                                    cadena_columnas = ", " & ((item1.Name).Split("_"))(4) & cadena_columnas
                                    ' The column and the value are both prepended, so the two
                                    ' lists stay in the same order. The text is parsed with the
                                    ' current culture and written with two decimals. Commas become
                                    ' dots, so "12,5" is stored as '12.50'. Text that isn't a
                                    ' number makes Decimal.Parse throw, which rolls back the whole
                                    ' save.
                                    cadena_value = ", " & "'" & Format(Decimal.Parse(item1.Text), "0.00").ToString().Replace(",", ".") & "'" & cadena_value
                                End If
                            End If
                        End If
                    Next

                    ' An id of -1 is written as SQL Null. The controls element goes to
                    ' id_elemento, and the ComboBox's selected value goes to id_prontuario. The
                    ' creation time comes from the database's Now().
                    sql = "INSERT INTO gstpr_iso_ing_dimensiones_elementos_soportes (id_soporte, id_variante, id_elemento, id_diametro_ppal, id_elemento_soporte, id_prontuario, id_revision_soporte, inicio_revision, 
                        empleado_crear, fecha_crear" & cadena_columnas & ") VALUES (" & id_soporte & ", " & id_variante & ", " & IIf(id_elemento_controles = -1, "Null", id_elemento_controles) & ", " & IIf(diametro_ppal = -1, "Null", diametro_ppal) & ", 
                        " & IIf(id_elemento_soporte = -1, "Null", id_elemento_soporte) & ", " & IIf(id_elemento = -1, "Null", id_elemento) & ", " & IIf(id_revision_soporte = -1, "Null", id_revision_soporte) & ", 
                        '" & inicio_revision & "', " & _auth_id & ", Now()" & cadena_value & ")"
                    cnx.manipuladorDatos(sql)
                End If
            Next

            ' The commit happens only after every ComboBox has inserted without error.
            cnx.mytrans.Commit()
            cnx.mytrans = Nothing
            cnx.cerrarConexion()

            Dim componentes As Control

            ' The loop runs backwards so that removing a control does not shift the indices still
            ' to be visited. Buttons are kept and every other control is disposed.
            For n As Integer = Panel42.Controls.Count - 1 To 0 Step -1
                componentes = Panel42.Controls(n)
                If Not TypeOf (componentes) Is Button Then
                    Panel42.Controls.Remove(componentes)
                    componentes.Dispose()

                End If

            Next

            Panel42.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            ' A failure before BeginTransaction leaves mytrans as Nothing, so Rollback is called
            ' only when a transaction exists. The panel keeps its controls, so the user can
            ' correct the values and save again.
            If cnx.mytrans IsNot Nothing Then cnx.mytrans.Rollback()
            cnx.mytrans = Nothing
            cnx.cerrarConexion()
            Return
        End Try

    End Sub
End Class
