' Two button handlers on the daily report form. One toggles a flag kept both in fijar_cybenor and
' in Form_Produccion.guardar_Cybenor, and recolours the button to show its state. The other
' generates a production report for the chosen date and responsible code, saves it and its
' subjects, and then conforms it. To conform it, the handler reads the report's lines back, splits
' each line's underscore-separated dato_parte text into hours and flags, and passes them to
' Form_Produccion.introducir_horas_produccion. It then marks the line and the report as conformed.
' The steps run in order: generate, save, load subjects, then conform.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports MySqlConnector
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class FormParteDiario
    Inherits System.Windows.Forms.Form

    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        'marcar un parte de producción que no se va marcar en las horas automáticas
        If fijar_cybenor = 0 Then
            sender.BackColor = Color.Magenta
            sender.ForeColor = Color.White
            fijar_cybenor = 1
            Form_Produccion.guardar_Cybenor = 1
        Else
            If fijar_cybenor = 1 Then
                sender.BackColor = Color.SkyBlue
                sender.ForeColor = SystemColors.ControlText
                fijar_cybenor = 0
                Form_Produccion.guardar_Cybenor = 0
            End If

        End If
    End Sub

    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click
        ' Builds the date as year-month-day text with the month and day zero-padded, so month 3
        ' and day 7 end in -03-07.
        Dim p_f As String() = New String(4) {}
        p_f(0) = DateTimePicker6.Value.Year
        p_f(1) = "-"
        p_f(2) = Format(DateTimePicker6.Value.Month, "00")
        p_f(3) = "-"
        p_f(4) = Format(DateTimePicker6.Value.Day, "00")
        Dim fecha As String
        fecha = String.Concat(p_f)
        ' Integer.Parse throws if TextBox94 is empty or not numeric, before any report is
        ' generated.
        Dim cod_responsable As Integer = Integer.Parse(TextBox94.Text)
        Dim parte_diario As New Parte_Diario(asunto, _auth_id, id_cliente, id_obra_generica)
        ' The returned report number is the key for every later call on this report.
        Dim parte_produccion As Integer = parte_diario.generar_parte_produccion(fecha, cod_responsable)

        parte_diario.guardar_parte_de_produccion2(parte_produccion)
        'guardar los asuntos con observaciones
        parte_diario.cargar_asuntos_parte(parte_produccion)


        'conformar el parte que se acaba de generar
        'se obtienen los datos de las órdenes
        Dim datos_ots As New DataTable
        datos_ots = parte_diario.datos_ot_partes_a_conformar(-1, parte_produccion)

        Dim consulta As New Consultas_Form_Produccion(asunto, _auth_id, id_cliente)
        For Each linea_parte In datos_ots.Rows
            Dim id_NOT As Integer = linea_parte("id_not")
            Dim n_ot As String = linea_parte("n_ot")
            Dim id_subasunto As Integer = linea_parte("id_subasunto")
            Dim subasunto As String = linea_parte("subasunto")
            Dim id_asunto As Integer = parte_diario.extraer_asunto(id_subasunto)
            Dim cod_empleado As Integer = linea_parte("cod_empleado")
            Dim id_linea As Integer = linea_parte("id_linea")
            ' dato_parte is read by position: 0 hours, 1 normal flag, 2 extra flag, 3 nocturna, 4
            ' administracion, 5 festivo, 6 error_tarea, 7 taller, 8 leido, 9 improductive code, 10
            ' existe_inc, 11 incidencia, 13 id_tnp. A line with fewer positions throws.
            Dim hr_N As Double = linea_parte("dato_parte").split("_")(0)
            Dim N As Integer = linea_parte("dato_parte").split("_")(1)
            Dim hr_E As Double
            ' Worked case: hours 4 with field 1 at 1 give hr_E 4. If field 2 is also 1, hr_H is 4
            ' too, because the two flags are independent.
            If N = 1 Then
                hr_E = hr_N
            Else
                hr_E = 0
            End If
            Dim es_extra As Integer = linea_parte("dato_parte").split("_")(2)
            Dim hr_H As Double
            If es_extra = 1 Then
                hr_H = hr_N
                'pasar el dato a horas extras
            Else
                hr_H = 0
            End If
            Dim nocturna As Integer = linea_parte("dato_parte").split("_")(3)
            Dim administracion As Integer = linea_parte("dato_parte").split("_")(4)
            Dim trat_termico As Integer = 0
            Dim festivo As Integer = linea_parte("dato_parte").split("_")(5)
            Dim error_tarea As Integer = linea_parte("dato_parte").split("_")(6)
            Dim taller As Integer = linea_parte("dato_parte").split("_")(7)
            Dim hr_n_imp As Double = 0
            Dim hr_e_imp As Double = 0
            Dim leido As Integer = linea_parte("dato_parte").split("_")(8)
            ' Confirmed hours count only when field 8 is 1, e.g. 3.5 normal hours with field 8 at
            ' 0 leave hr_n_imp at 0.
            If N = 1 And leido = 1 Then
                hr_n_imp = hr_N
            End If
            If es_extra = 1 And leido = 1 Then
                hr_e_imp = hr_N
            End If
            Dim id_codigo_improductivo As Integer = IIf(linea_parte("dato_parte").split("_")(9) = 0, 0, linea_parte("dato_parte").split("_")(9))
            Dim existe_inc As Integer = linea_parte("dato_parte").split("_")(10)
            Dim incidencia As Integer = IIf(linea_parte("dato_parte").split("_")(11) = -1, -1, linea_parte("dato_parte").split("_")(11))
            Dim id_tnp As Integer = IIf(linea_parte("dato_parte").split("_")(13) = 0, 0, linea_parte("dato_parte").split("_")(13))

            Dim dt_h As DataTable
            dt_h = consulta.GetTotal_Horas_Empleados(cod_empleado, fecha)
            For Each item In dt_h.Rows
                Dim hr_N_p As Double = item("hr_N")
                Dim hr_E_p As Double = item("hr_E")
                Dim hcl_N_p As Double = item("hcl_N")
                Dim hcl_E_p As Double = item("hcl_E")
            Next
            ' The result depends on CheckBox23 and the employee, and is passed on unchanged.
            Dim grabar As String = consulta.Getgrabar(CheckBox23, 1, cod_empleado, id_obra_generica)
            ' Client hours mirror worked hours, so hcl_n equals hr_E and hcl_e equals hr_H.
            Dim hcl_n As Double = hr_E
            Dim hcl_e As Double = hr_H
            Dim id_tipo_hora_cliente As Integer = 14
            Dim observ_admin As String = Nothing
            Form_Produccion.introducir_horas_produccion(cod_empleado, nocturna, festivo, id_subasunto, fecha, taller, administracion, trat_termico, observ_admin, id_codigo_improductivo, id_tipo_hora_cliente, cod_responsable, hr_E, hr_H, hcl_n, hcl_e, hr_n_imp, hr_e_imp, existe_inc, incidencia, id_NOT, id_asunto, grabar, id_tnp)
            parte_diario.marcar_linea_conformada(id_linea)
            ' The report is marked conformed again for every line, each time with that line's
            ' id_asunto.
            parte_diario.marcar_parte_conformado(parte_produccion, id_asunto)
        Next

        ' Shown only after all lines finish. An exception on any line leaves the loop with the
        ' earlier lines already marked conformed and this message not shown.
        MsgBox("Se ha generado el parte  con número " & parte_produccion & " y conformado completamente")

    End Sub


End Class
