' Saves the unions typed in DataGridView1 for the selected isometric. Each row with a code is
' inserted into gstpr_iso_union when that code is new for the isometric, or updated in place when
' it already exists. Before the loop, the newest revision of the isometric is looked up and
' stamped on every saved row. For each row, equivalent inches come from a coefficient table chosen
' by union type and schedule or rating, multiplied by the diameter's centesimal value. cnx holds
' the lookup reader open while cnx_coef runs the other statements, and no transaction wraps the
' loop, so an error stops at the current row and earlier rows stay saved.
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Try
            ' Stays -1 when the isometric has no revision, and -1 is written as NULL in both the
            ' insert and the update.
            Dim id_revision As Integer = -1
            Dim id_union As Integer
            If Not cnx.isOpen Then
                cnx.abrirConexion
            End If
            ' Sorting by revision and then by id_revision with LIMIT 1 returns only the newest
            ' revision. Its id is stamped on each union.
            Dim consulta2 As String = "SELECT revision AS revis, id_revision FROM gstpr_iso_revision WHERE id_isometrico= " & ComboBox1.SelectedValue & " ORDER BY revision DESC, id_revision DESC LIMIT 1"
            Dim dr2 As MySqlConnector.MySqlDataReader = cnx.consulta(consulta2)
            Do While dr2.Read
                id_revision = dr2.Item("id_revision")
            Loop
            dr2.Close()
            cnx.cerrarConexion
            For Each row As Object In DataGridView1.Rows
                Dim fecha As Date = DateTimePicker26.Value
                ' A row whose code cell is empty or null is reported and skipped, and the
                ' remaining rows are still saved.
                Dim no_id_zona As Boolean = IsNothing(DataGridView1.Rows(row.index).Cells(0).Value) OrElse IsDBNull(DataGridView1.Rows(row.index).Cells(0).Value)
                If no_id_zona Then
                    MsgBox("Hay una union sin código, no se ha guardado")
                    Continue For
                End If
                ' no_id_zona is always False at this point, so the code cell's value is what gets
                ' used.
                Dim ch_id_zona As String = IIf(no_id_zona.ToString, -1, DataGridView1.Rows(row.index).Cells(0).Value)
                Dim id_isometrico As Long = ComboBox1.SelectedValue
                ' Cells 1 to 8 hold the shown text and cells 9 to 16 the matching ids. An empty
                ' shown cell or a null id gives -1, which later becomes NULL. A shown cell whose
                ' value is Nothing throws on ToString and ends the loop.
                Dim id_diametro As Long = IIf(DataGridView1.Rows(row.index).Cells(1).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(9).Value), -1, DataGridView1.Rows(row.index).Cells(9).Value))
                Dim id_tipo_union As Long = IIf(DataGridView1.Rows(row.index).Cells(2).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(10).Value), -1, DataGridView1.Rows(row.index).Cells(10).Value))
                Dim id_zona_trabajo As Long = IIf(DataGridView1.Rows(row.index).Cells(3).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(11).Value), -1, DataGridView1.Rows(row.index).Cells(11).Value))
                Dim id_schedule As Long = IIf(DataGridView1.Rows(row.index).Cells(4).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(12).Value), -1, DataGridView1.Rows(row.index).Cells(12).Value))
                Dim id_rating As Long = IIf(DataGridView1.Rows(row.index).Cells(5).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(13).Value), -1, DataGridView1.Rows(row.index).Cells(13).Value))
                Dim id_material As Long = IIf(DataGridView1.Rows(row.index).Cells(6).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(14).Value), -1, DataGridView1.Rows(row.index).Cells(14).Value))
                Dim id_circuito As Long = IIf(DataGridView1.Rows(row.index).Cells(7).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(15).Value), -1, DataGridView1.Rows(row.index).Cells(15).Value))
                ' Spool is text, so a missing value is stored as the string "-1", not NULL.
                Dim spool As String = IIf(DataGridView1.Rows(row.index).Cells(8).Value.ToString = "", -1, IIf(IsDBNull(DataGridView1.Rows(row.index).Cells(16).Value), -1, DataGridView1.Rows(row.index).Cells(16).Value))
                If Not cnx.isOpen Then
                    cnx.abrirConexion
                End If
                ' Quotes and backslashes in the code are doubled to keep it inside the literal.
                ' This reader stays open until the insert or update branch, which is why the
                ' coefficient queries and the writes go through cnx_coef.
                Dim consulta2b As String = "SELECT id_union FROM gstpr_iso_union WHERE id_isometrico = " & ComboBox1.SelectedValue & " AND cod_union = '" & ch_id_zona.Replace("\", "\\").Replace("'", "''") & "'"
                Dim dr2b As MySqlConnector.MySqlDataReader = cnx.consulta(consulta2b)
                Dim cnx_coef As New Conexion
                ' coef holds the equivalent inches. It stays 0 when no branch applies or when the
                ' query returns no rows.
                Dim coef As Decimal = 0
                Dim diam_cnt As Decimal = 0
                'Calculo de pulgadas equivalentes en funcion de la brida
                If id_tipo_union = 1 Or id_tipo_union = 7 Then
                    If Not cnx_coef.isOpen Then
                        cnx_coef.abrirConexion
                    End If
                    ' Flanged types 1 and 7 are matched on type, diameter and schedule.
                    Dim coef_sql As String = "SELECT c.coeficiente, d.diametro_centesimal FROM gstpr_calidad_coeficientes_equivalentes AS c
                LEFT JOIN gstpr_iso_diametros AS d ON d.id_diametro=c.id_diametro
                WHERE c.id_tipo_union= " & id_tipo_union & " AND c.id_diametro= " & id_diametro & " AND c.id_sch= " & id_schedule
                    Dim dr_coef As MySqlConnector.MySqlDataReader = cnx_coef.consulta(coef_sql)

                    Do While dr_coef.Read
                        diam_cnt = dr_coef.Item("diametro_centesimal")
                        ' The result is the coefficient (1 when null) times the centesimal
                        ' diameter, so a coefficient of 1.5 with a diameter of 4 gives 6. If
                        ' several rows match, the last one read wins.
                        coef = IIf(IsDBNull(dr_coef.Item("coeficiente")), 1, dr_coef.Item("coeficiente")) * diam_cnt
                    Loop
                    dr_coef.Close()
                    cnx_coef.cerrarConexion
                ElseIf (id_tipo_union = 8 Or id_tipo_union = 9 Or id_tipo_union = 10 Or id_tipo_union = 13 Or id_tipo_union = 14) And id_rating <> -1 Then
                    If Not cnx_coef.isOpen Then
                        cnx_coef.abrirConexion
                    End If
                    Dim coef_sql As String = "SELECT c.coeficiente,
                    (SELECT d.diametro_centesimal 
                    FROM gstpr_iso_diametros AS d 
                    WHERE d.id_diametro= " & id_diametro & ") AS diametro_centesimal
                    FROM gstpr_calidad_coeficientes_equivalentes AS c 
                    WHERE c.id_tipo_union= " & id_tipo_union & " AND c.id_rating= " & id_rating
                    Dim dr_coef As MySqlConnector.MySqlDataReader = cnx_coef.consulta(coef_sql)

                    Do While dr_coef.Read
                        diam_cnt = dr_coef.Item("diametro_centesimal")
                        coef = IIf(IsDBNull(dr_coef.Item("coeficiente")), 1, dr_coef.Item("coeficiente")) * diam_cnt
                    Loop
                    dr_coef.Close()
                    cnx_coef.cerrarConexion
                ElseIf id_rating = -1 Then
                    If Not cnx_coef.isOpen Then
                        cnx_coef.abrirConexion
                    End If
                    Dim coef_sql As String = "SELECT d.diametro_centesimal FROM gstpr_iso_diametros AS d 
                WHERE d.id_diametro= " & id_diametro
                    Dim dr_coef As MySqlConnector.MySqlDataReader = cnx_coef.consulta(coef_sql)

                    Do While dr_coef.Read
                        diam_cnt = dr_coef.Item("diametro_centesimal")
                        coef = diam_cnt
                    Loop
                    dr_coef.Close()
                    cnx_coef.cerrarConexion

                End If
                ' No union with this code exists in the isometric, so a new one is inserted.
                If Not dr2b.HasRows Then
                    dr2b.Close()
                    cnx.cerrarConexion
                    If Not cnx_coef.isOpen Then
                        cnx_coef.abrirConexion
                    End If
                    ' The date text is parsed as day/month/year, so it matches only when the
                    ' current culture's short date uses that order. A coef of 0 is written here as
                    ' 0, while the update writes it as NULL.
                    consulta2 = "INSERT INTO gstpr_iso_union (cod_union, id_isometrico, id_diametro, id_tipo_union, id_zona_trabajo, id_schedule, id_rating, id_material, id_circuito, fecha_creacion, id_revision_creacion, spool, pulgadas_equivalentes) 
VALUES ('" & ch_id_zona.Replace("\", "\\").Replace("'", "''") & "', " & IIf(id_isometrico = -1, "Null", id_isometrico) & ", " & IIf(id_diametro = -1, "Null", id_diametro) _
                    & ", " & IIf(id_tipo_union = -1, "Null", id_tipo_union) & ", " & IIf(id_zona_trabajo = -1, "Null", id_zona_trabajo) _
                    & ", " & IIf(id_schedule = -1, "Null", id_schedule) & ", " & IIf(id_rating = -1, "Null", id_rating) & ", " _
                    & IIf(id_material = -1, "Null", id_material) & ", " & IIf(id_circuito = -1, "Null", id_circuito) _
                    & ", STR_TO_DATE('" & fecha.ToShortDateString & "', '%d/%m/%Y'), " & IIf(id_revision = -1, "Null", id_revision) & ", '" & spool.Replace("\", "\\").Replace("'", "''") & "', " & coef.ToString.Replace(",", ".") & ")"
                    cnx_coef.manipuladorDatos(consulta2)
                    ' Read on the same connection right after the insert and before it closes. The
                    ' id is then passed to datos_a_comunicar.
                    Dim ultimo_elem As Integer = cnx_coef.ultimo_id("gstpr_iso_union")
                    cnx_coef.cerrarConexion

                    'agregar transaccion comunicar 
                    datos_a_comunicar("nueva union", ultimo_elem, "prueba")
                Else
                    ' If the code matches several unions, only the last one read is updated.
                    While dr2b.Read
                        id_union = dr2b.Item("id_union")
                    End While
                    dr2b.Close()
                    cnx.cerrarConexion
                    If Not cnx_coef.isOpen Then
                        cnx_coef.abrirConexion
                    End If
                    ' The update leaves cod_union, id_isometrico and fecha_creacion unchanged, and
                    ' moves id_revision_creacion to the newest revision.
                    consulta2 = "UPDATE gstpr_iso_union SET id_diametro = " & IIf(id_diametro = -1, "Null", id_diametro) & " , 
id_tipo_union = " & IIf(id_tipo_union = -1, "Null", id_tipo_union) & " , 
id_zona_trabajo = " & IIf(id_zona_trabajo = -1, "Null", id_zona_trabajo) & " , 
id_schedule = " & IIf(id_schedule = -1, "Null", id_schedule) & " , id_rating = " & IIf(id_rating = -1, "Null", id_rating) & " , 
id_material = " & IIf(id_material = -1, "Null", id_material) & " , id_circuito = " & IIf(id_circuito = -1, "Null", id_circuito) & ", 
id_revision_creacion = " & IIf(id_revision = -1, "Null", id_revision) & ", 
pulgadas_equivalentes = " & IIf(coef = 0, "Null", coef.ToString.Replace(",", ".")) & ", 
spool= '" & spool.Replace("\", "\\").Replace("'", "''") & "' WHERE id_union = " & id_union
                    cnx_coef.manipuladorDatos(consulta2)
                    cnx_coef.cerrarConexion

                End If
                dr2b.Close()
            Next
            MsgBox("Las uniones se han guardado según los datos indicados")
        Catch ex As Exception
            ' Err describes the caught exception. Rows saved before the failure are not undone.
            MsgBox("Error numero: " & Err.Number & " " & Err.Description)
        End Try
        ' Runs after both success and failure, because it follows the Try block.
        cnx.cerrarConexion
    End Sub

End Class
