' Drives the selection buttons that switch this form between views of a subject's welding data.
' Each Click handler runs only when its own flag is 0. It then highlights its button in pale
' green, stores a view code in btn_seleccionado, resets the other selection buttons to default
' colours with their flags at 0, and rebuilds grids through shared helpers. Load opens the
' isometric view first, and the union view reads that view's summary grid to find which
' isometric's unions to list.
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    Private Sub GestionIsometrico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' asunto_ is read once here at load, so a later change to it reaches neither this field
        ' nor Button2's caption.
        Txt_Remesa_laboratorio = "requerido " + asunto_
        AddHandler btndoc_1.Click, AddressOf Button_SubirDocumentacion
        AddHandler btnvisor_1.Click, AddressOf visor_de_documentos
        AddHandler btndown_1.Click, AddressOf Button_DescargarDocumentacion

        ' Opens the screen on the isometric view. This runs Seleccionar_Isometrico and loads its
        ' grid before Button2's caption is set. The handler is called directly: PerformClick does
        ' not raise Click while the form is not yet visible.
        Seleccionar_Isometrico(Button1, EventArgs.Empty)
        ' This runs after the isometric view is built.
        Button2.Text = asunto_
    End Sub

    Private Sub Seleccionar_Isometrico(sender As Button, e As EventArgs) Handles Button1.Click
        ' These are cleared before the flag check, so every click empties both boxes even when the
        ' view is not rebuilt.
        TextBox1.ResetText()
        TextBox4.ResetText()

        ' Other handlers set this flag back to 0 when they take over.
        If 0 = Btn_Seleccionar_Isometrico Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            ' View code 1 is the isometric view; Seleccionar_Union uses 2 and Seleccionar_Circuito
            ' uses 5.
            btn_seleccionado = 1

            Button5.BackColor = SystemColors.Control
            Button5.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Union = 0

            Button9.BackColor = SystemColors.Control
            Button9.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Spool = 0

            Button13.BackColor = SystemColors.Control
            Button13.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Linea = 0

            Button17.BackColor = SystemColors.Control
            Button17.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Circuito = 0

            TextBox1.ResetText()
            TextBox4.ResetText()
            ' The flag pattern passed here differs in each of the three handlers.
            quitar_objetos_de_uniones(0, 1, 1, 0, 1, 1, 1)
            etiquetas_datos_individuales()
            Botones_e_infrmacion_secundarios()
            dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)

        End If
    End Sub

    Private Sub Seleccionar_Union(sender As Button, e As EventArgs) Handles Button5.Click
        ' This is set on every click, even when the guard below skips the rest.
        calidad_produccion = 100


        If 0 = Btn_Seleccionar_Union Then

            ' When Bloqueo_seleccionado is 1, the button is highlighted and the labels refreshed,
            ' but the other buttons, flags and grids stay as they are.
            If Bloqueo_seleccionado = 1 Then
                sender.BackColor = Color.PaleGreen
                sender.ForeColor = SystemColors.ControlText
                btn_seleccionado = 2

                etiquetas_datos_individuales()

            Else

                sender.BackColor = Color.PaleGreen
                sender.ForeColor = SystemColors.ControlText
                btn_seleccionado = 2
                Button1.BackColor = SystemColors.Control
                Button1.ForeColor = SystemColors.ControlText
                Btn_Seleccionar_Isometrico = 0

                Button9.BackColor = SystemColors.Control
                Button9.ForeColor = SystemColors.ControlText
                Btn_Seleccionar_Spool = 0

                Button13.BackColor = SystemColors.Control
                Button13.ForeColor = SystemColors.ControlText
                Btn_Seleccionar_Linea = 0

                Button17.BackColor = SystemColors.Control
                Button17.ForeColor = SystemColors.ControlText
                Btn_Seleccionar_Circuito = 0

                quitar_objetos_de_uniones(0, 1, 1, 1, 1, 0, 1)
                ' The summary grid is rebuilt first so that its first row can seed the union
                ' lookup below.
                dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)

                ' Only the first row of each DataGridView in the panel is read; with several grids
                ' the last one's values remain, and an empty grid makes Rows(0) raise an
                ' exception.
                For Each Control As Control In TableLayoutPanel7.Controls
                    If TypeOf Control Is DataGridView Then
                        Dim dataGridView As DataGridView = DirectCast(Control, DataGridView)

                        ' TextBox4 becomes the key passed to both union grids below, so this must
                        ' run before them.
                        TextBox1.Text = dataGridView.Rows(0).Cells(1).Value
                        TextBox4.Text = dataGridView.Rows(0).Cells(0).Value
                    End If
                Next

                etiquetas_datos_individuales()

                Botones_e_infrmacion_secundarios()

                crear_botones_tipos_ensayos_zona_4()
                ' The two calls differ only in their target panel and one numeric argument, 2
                ' instead of 1.
                dtg_resumen_iso_por_uniones(TextBox4.Text, -1, TableLayoutPanel5, 0, 0, 1, 1)
                dtg_resumen_iso_por_uniones_vista_completa(TextBox4.Text, -1, TableLayoutPanel9, 0, 0, 2, 1)
            End If

        End If
    End Sub

#Region "Tercera_e_mas_function"
    ''' <summary>
    ''' This handler uses the same reset pattern with code 5 and resets Button1 as well, but it does
    ''' not call Botones_e_infrmacion_secundarios.
    ''' </summary>
    Private Sub Seleccionar_Circuito(sender As Button, e As EventArgs) Handles Button17.Click
        If 0 = Btn_Seleccionar_Circuito Then
            sender.BackColor = Color.PaleGreen
            sender.ForeColor = SystemColors.ControlText
            btn_seleccionado = 5

            Button5.BackColor = SystemColors.Control
            Button5.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Union = 0

            Button9.BackColor = SystemColors.Control
            Button9.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Spool = 0

            Button13.BackColor = SystemColors.Control
            Button13.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Linea = 0

            Button1.BackColor = SystemColors.Control
            Button1.ForeColor = SystemColors.ControlText
            Btn_Seleccionar_Isometrico = 0

            TextBox1.ResetText()
            TextBox4.ResetText()

            quitar_objetos_de_uniones(0, 1, 1, 1, 1, 1, 1)
            etiquetas_datos_individuales()
            ' The per-subject summary is reloaded with no isometric chosen, since both text boxes
            ' were just cleared.
            dtg_resumen_iso_por_asunto(TableLayoutPanel7, 0, 0, 1, 1)


        End If
    End Sub


#End Region
End Class
