' Fills the work-order summary fields for the order selected in ComboBox5 from one query that
' joins the order, its production entries and its supervisor. Each returned row writes dates,
' status text, the executor and idle days into text boxes. The connection is then closed, and the
' planned "hours / days" value in TextBox9 is split and used to divide the leading numbers of
' TextBox13, TextBox14 and TextBox15, with each ratio rounded to two decimals.
Imports MySqlConnector
Imports DataGridViewAutoFilter
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    Private Sub resumen_ot()
        Dim c As New Conexion
        If c.isOpen = False Then
            c.abrirConexion()
        End If
        ' MAX and DATEDIFF with no GROUP BY collapse all matching production rows into a single
        ' result row. The executor falls back to cod_supervisor when ejecutante is null.
        Dim sql As String = "SELECT
    n.descripcion,
	n.fecha,
	n.fecha_fin,
	MAX( p.fecha ) AS ultimo_dia,
	DATEDIFF(NOW() , MAX( p.fecha )) AS dias_sin_actividad,
    n.horas_previstas,
    n.tag,
    n.estado_norravex,
    n.estado_ot,
    n.observaciones,
    IF(s.ejecutante IS NULL, s.cod_supervisor, s.ejecutante) AS ejecutante
FROM
	gstpr_prod_not AS n
	LEFT JOIN gstpr_prod_produccion AS p ON p.id_not = n.id_not
	LEFT JOIN gstpr_prod_supervisores AS s ON s.id_supervisor = n.id_supervisor
WHERE
	n.fecha_eliminacion IS NULL AND p.fecha_elimina IS NULL AND n.id_not = " & CLng(ComboBox5.SelectedValue)

        Dim adaptador As New MySqlDataAdapter(sql, c.conexion)
        Dim dato As MySqlDataReader
        dato = c.consulta(sql)

        While dato.Read
            ' Null dates become the marker "0", which the checks below turn into blank text boxes.
            Dim hp As Integer = IIf(IsDBNull(dato("horas_previstas")), 0, dato("horas_previstas"))
            Dim fecha_inicio As String = IIf(IsDBNull(dato("fecha")), "0", dato("fecha"))
            Dim fecha_fin_ As String = IIf(IsDBNull(dato("fecha_fin")), "0", dato("fecha_fin"))
            Dim ultimo_dia As String = IIf(IsDBNull(dato("ultimo_dia")), "0", dato("ultimo_dia"))

            TextBox21.Text = If(fecha_inicio = "0", "", Format(dato!fecha, "dd/MM/yyyy"))


            If TextBox12.Visible = False Then
                TextBox12.Visible = True
                ComboBox7.Visible = False
            End If

            TextBox12.Text = IIf(IsDBNull(dato!descripcion), "", dato!descripcion)
            TextBox74.Text = IIf(IsDBNull(dato!tag), "", dato!tag)
            TextBox75.Text = IIf(IsDBNull(dato!estado_ot), "", dato!estado_ot)
            TextBox76.Text = IIf(IsDBNull(dato!estado_norravex), "", dato!estado_norravex)
            TextBox78.Text = IIf(IsDBNull(dato!ejecutante), "", dato!ejecutante)
            TextBox81.Text = IIf(IsDBNull(dato!observaciones), "", dato!observaciones)

            If fecha_fin_ = "0" Then
                TextBox22.Text = ""
            Else
                TextBox22.Text = Format(dato!fecha_fin, "dd/MM/yyyy")
            End If

            If ultimo_dia = "0" Then
                TextBox23.Text = ""
            Else
                TextBox23.Text = Format(dato!ultimo_dia, "dd/MM/yyyy")

            End If

            ' Idle days show only when a last production date exists and the order has no end
            ' date. For example, a last entry five days ago with no fecha_fin shows 5.
            If ultimo_dia = "0" Then
                TextBox24.Text = ""
            Else
                If fecha_fin_ = "0" Then
                    TextBox24.Text = Integer.Parse(dato!dias_sin_actividad)
                Else
                    TextBox24.Text = ""
                End If
            End If

            ' The label reads "TC" while the order has no end date and "TT" once it has one.
            If IsDBNull(dato!fecha_fin) Then
                Label18.Text = "TC"
            Else
                Label18.Text = "TT"

            End If

        End While
        dato.Close()
        c.cerrarConexion()

        ' TextBox9 must hold text like "8 / 2". Without " / ", index 1 throws. A zero makes the
        ' Double divisions below give infinity or NaN.
        Dim pHoras As Double = Double.Parse(Split(TextBox9.Text, " / ")(0))
        Dim pDias As Double = Double.Parse(Split(TextBox9.Text, " / ")(1))

        Dim rHoras As Double = pHoras
        Dim rDias As Double = pDias

        ' Only the text before the first space is parsed, so "40 h" with "8 / 2" gives 5 and 20.
        TextBox20.Text = Math.Round(Double.Parse(Split(TextBox13.Text, " ")(0)) / pHoras, 2)
        TextBox17.Text = Math.Round(Double.Parse(Split(TextBox13.Text, " ")(0)) / pDias, 2)

        TextBox19.Text = Math.Round(Double.Parse(Split(TextBox14.Text, " ")(0)) / rHoras, 2)
        TextBox16.Text = Math.Round(Double.Parse(Split(TextBox14.Text, " ")(0)) / rDias, 2)

        TextBox18.Text = Math.Round(Double.Parse(Split(TextBox15.Text, " ")(0)) / pHoras, 2)
        TextBox10.Text = Math.Round(Double.Parse(Split(TextBox15.Text, " ")(0)) / pDias, 2)

    End Sub

End Class
