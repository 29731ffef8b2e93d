' Saves the assembly and welding data typed into DataGridView17 (worker codes and dates) into
' gstpr_iso_produccion, one grid row at a time, then clears the entry form. For each row it looks
' up a stored production record by union id and repetition code. It inserts a record when none
' exists; otherwise it updates the assembly half or the welding half, asking for confirmation
' before overwriting a half that is already stored. All SQL goes through the shared cnx helper and
' the shared reader lect: the connection is opened on demand and closed at the end of each row.
Imports MySqlConnector
Imports Renci.SshNet

Partial Public Class Isometrico
    Inherits Form

    ''' <summary>
    ''' Each grid row is handled on its own, with its own lookup, date check and write. A row
    ''' refused by the date check or skipped by the user does not stop the loop, and all rows are
    ''' cleared from the grid afterwards whatever happened to them.
    ''' </summary>
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        For Each row In DataGridView17.Rows
            ' Column layout read here: 7 is the union id, 8 and 9 the assembly worker codes, 10
            ' and 11 the welding worker codes, 12 the repetition code id, 3 the assembly date and
            ' 6 the welding date. A missing value becomes -1, which later turns into SQL Null.
            Dim union_id As Integer = IIf(IsNothing(DataGridView17.Rows(row.index).Cells(7).Value), -1, DataGridView17.Rows(row.index).Cells(7).Value) 'DATOS ID UNION
            Dim cod_repeticion_armado1 As Integer = IIf(Convert.ToString(DataGridView17.Rows(row.index).Cells(8).Value).Trim = "", -1, DataGridView17.Rows(row.index).Cells(8).Value)
            Dim cod_repeticion_armado2 As Integer = IIf(Convert.ToString(DataGridView17.Rows(row.index).Cells(9).Value).Trim = "", -1, DataGridView17.Rows(row.index).Cells(9).Value)
            Dim cod_repeticion_soldado1 As Integer = IIf(Convert.ToString(DataGridView17.Rows(row.index).Cells(10).Value).Trim = "", -1, DataGridView17.Rows(row.index).Cells(10).Value)
            Dim cod_repeticion_soldado2 As Integer = IIf(Convert.ToString(DataGridView17.Rows(row.index).Cells(11).Value).Trim = "", -1, DataGridView17.Rows(row.index).Cells(11).Value)
            Dim cod_repeticion_union As Integer = IIf(IsNothing(DataGridView17.Rows(row.index).Cells(12).Value), -1, DataGridView17.Rows(row.index).Cells(12).Value) 'DATOS ID COD_REPETICION
            ' An empty date cell becomes 2000/01/01. Every later check compares against that value
            ' to mean "no date" and writes Null in its place, so a real date equal to it would
            ' also be stored as Null.
            Dim fecha_armado As Date = IIf(Convert.ToString(DataGridView17.Rows(row.index).Cells(3).Value).Trim = "", "2000/01/01", DataGridView17.Rows(row.index).Cells(3).Value)
            Dim fecha_soldado As Date = IIf(Convert.ToString(DataGridView17.Rows(row.index).Cells(6).Value).Trim = "", "2000/01/01", DataGridView17.Rows(row.index).Cells(6).Value)
            ' Builds the repetition part of every WHERE clause in this row. For example, a
            ' repetition id of 5 gives " AND p.id_cod_repeticion = 5", and -1 gives " AND
            ' ISNULL(p.id_cod_repeticion)", so a union without a repetition matches only the
            ' record whose repetition is NULL.
            Dim filtro_repeticion As String = IIf(cod_repeticion_union = -1, " AND ISNULL(p.id_cod_repeticion)", " AND p.id_cod_repeticion = " & cod_repeticion_union)

            'compruebo si existe en la tabla produccion esta union
            If Not cnx.isOpen() Then
                cnx.abrirConexion()
            End If
            ' A row with no union id is looked up as id_union = -1. The joins only add the union
            ' and repetition codes, which are used in the confirmation messages.
            Dim dt1 As String = "SELECT p.id_union, u.cod_union, r.cod_repeticion, p.fecha_armado, p.fecha_soldado FROM gstpr_iso_produccion AS p
LEFT JOIN gstpr_iso_union AS u ON u.id_union=p.id_union
LEFT JOIN gstpr_iso_codigo_repeticion AS r ON r.id_cod_repeticion=p.id_cod_repeticion
WHERE p.id_union= " & union_id & filtro_repeticion
            lect = cnx.consulta(dt1)

            Dim existe_linea = 0
            ' existe_linea = 1 means no record exists yet, so the row will be inserted. The reader
            ' and connection are closed here because the write below reopens the connection
            ' itself.
            If Not lect.HasRows Then
                existe_linea = 1
                lect.Close()
                cnx.cerrarConexion()
            End If
            Dim cod_union, cod_repeticion, fs, fa As String
            If existe_linea = 0 Then
                ' If several records match, the values of the last one read win. fs and fa become
                ' empty strings when the stored date is NULL, and those empty strings drive the
                ' branch chosen below.
                While lect.Read()
                    cod_union = IIf(IsDBNull(lect.Item("cod_union")), -1, lect.Item("cod_union"))
                    cod_repeticion = IIf(IsDBNull(lect.Item("cod_repeticion")), "", lect.Item("cod_repeticion"))
                    fs = IIf(IsDBNull(lect.Item("fecha_soldado")), "", lect.Item("fecha_soldado"))
                    fa = IIf(IsDBNull(lect.Item("fecha_armado")), "", lect.Item("fecha_armado"))

                End While
                lect.Close()
            End If
            ' The date check on the next line reads fecha_ensayo right after this call, so the
            ' call must stay before the comparison.
            calculo_de_fechas(union_id, cod_repeticion_union, 0)
            ' When the welding date is later than fecha_ensayo, nothing is written for this row
            ' and the loop moves on to the next one.
            If fecha_soldado > fecha_ensayo Then
                MsgBox("La fecha de produccion es posterior a los informes realizados a esta union, no se puede grabar esta fecha de produccion para esta union")
            Else
                If Not cnx.isOpen() Then
                    cnx.abrirConexion()
                End If
                'miro si es nuevo o estamos modificando
                If existe_linea = 1 Then
                    ' Numeric fields are written as Null when they are -1. Each date piece carries
                    ' its own surrounding commas. For example, union 12 with only the first
                    ' assembly worker 3 gives "VALUES (12, 3, Null, Null, Null, Null, Null,
                    ' Null)". Dates go out through ToShortDateString and are parsed back with
                    ' '%d/%m/%Y', so the current culture's short date format has to be
                    ' day/month/year.
                    dt1 = "INSERT INTO gstpr_iso_produccion (id_union, armado1, armado2, fecha_armado, soldado1, soldado2, fecha_soldado, id_cod_repeticion) VALUES (" & union_id & ", " & IIf(cod_repeticion_armado1 = -1, "Null", cod_repeticion_armado1) & ", " & IIf(cod_repeticion_armado2 = -1, "Null", cod_repeticion_armado2) & IIf(fecha_armado = "2000/01/01", ", Null, ", ", STR_TO_DATE('" & fecha_armado.ToShortDateString & "', '%d/%m/%Y'), ") & IIf(cod_repeticion_soldado1 = -1, "Null", cod_repeticion_soldado1) & ", " & IIf(cod_repeticion_soldado2 = -1, "Null", cod_repeticion_soldado2) & IIf(fecha_soldado = "2000/01/01", ", Null, ", ", STR_TO_DATE('" & fecha_soldado.ToShortDateString & "', '%d/%m/%Y'), ") & IIf(cod_repeticion_union = -1, "Null", cod_repeticion_union) & ")"
                    cnx.manipuladorDatos(dt1)
                    cnx.cerrarConexion()
                Else 'ya hay union grabada
                    Dim falta_soldado As String
                    ' falta_soldado = 1 means the grid row carries no welding data at all: both
                    ' welder codes and the welding date are empty. It is declared as String but
                    ' only ever holds 1 or 0.
                    If cod_repeticion_soldado1 = -1 And cod_repeticion_soldado2 = -1 And fecha_soldado = "2000/01/01" Then
                        falta_soldado = 1
                    Else
                        falta_soldado = 0
                    End If
                    Dim falta_armado As String
                    If cod_repeticion_armado1 = -1 And cod_repeticion_armado2 = -1 And fecha_armado = "2000/01/01" Then
                        falta_armado = 1
                    Else
                        falta_armado = 0
                    End If
                    ' The stored record has an assembly date but no welding date. Grid welding
                    ' data is then written without asking, while grid assembly data would
                    ' overwrite the stored assembly and needs a Yes.
                    If fs = "" And fa <> "" Then
                        ' Only assembly data in the grid: the stored assembly is overwritten only
                        ' on Yes. No and Cancel both leave the record unchanged.
                        If falta_soldado = 1 And falta_armado = 0 Then
                            Dim mensajeBox As Integer
                            mensajeBox = MsgBox("La union " & cod_union & cod_repeticion & " ya está armada, antes de continuar comprueba que estan rellenos los campos de armado. ¿desea modificarlo?", vbYesNoCancel, "MODIFICAR PRODUCCION")
                            Select Case mensajeBox
                                Case vbYes
                                    If Not cnx.isOpen() Then
                                        cnx.abrirConexion()
                                    End If
                                    dt1 = "UPDATE gstpr_iso_produccion AS p SET armado1 = " & IIf(cod_repeticion_armado1 = -1, "Null", cod_repeticion_armado1) & ", armado2 = " & IIf(cod_repeticion_armado2 = -1, "Null", cod_repeticion_armado2) & ", fecha_armado = " & IIf(fecha_armado = "2000/01/01", "Null", "STR_TO_DATE('" & fecha_armado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                                    cnx.manipuladorDatos(dt1)
                                    cnx.cerrarConexion()
                            End Select
                        ElseIf falta_soldado = 0 And falta_armado = 1 Then
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            dt1 = "UPDATE gstpr_iso_produccion AS p SET soldado1 = " & IIf(cod_repeticion_soldado1 = -1, "Null", cod_repeticion_soldado1) & ", soldado2 = " & IIf(cod_repeticion_soldado2 = -1, "Null", cod_repeticion_soldado2) & ", fecha_soldado = " & IIf(fecha_soldado = "2000/01/01", "Null ", "STR_TO_DATE('" & fecha_soldado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                            cnx.manipuladorDatos(dt1)
                            cnx.cerrarConexion()
                        ElseIf falta_soldado = 0 And falta_armado = 0 Then 'BLOQUE QUE GRABA Y SACA MENSAJE
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            dt1 = "UPDATE gstpr_iso_produccion AS p SET soldado1 = " & IIf(cod_repeticion_soldado1 = -1, "Null", cod_repeticion_soldado1) & ", soldado2 = " & IIf(cod_repeticion_soldado2 = -1, "Null", cod_repeticion_soldado2) & ", fecha_soldado = " & IIf(fecha_soldado = "2000/01/01", "Null ", "STR_TO_DATE('" & fecha_soldado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                            cnx.manipuladorDatos(dt1)
                            cnx.cerrarConexion()
                            Dim mensajeBox As Integer
                            mensajeBox = MsgBox("La union " & cod_union & cod_repeticion & " ya está armada, antes de continuar comprueba que estan rellenos los campos de armado. ¿desea modificarlo?", vbYesNoCancel, "MODIFICAR PRODUCCION")
                            Select Case mensajeBox
                                Case vbYes
                                    If Not cnx.isOpen() Then
                                        cnx.abrirConexion()
                                    End If
                                    dt1 = "UPDATE gstpr_iso_produccion AS p SET armado1 = " & IIf(cod_repeticion_armado1 = -1, "Null", cod_repeticion_armado1) & ", armado2 = " & IIf(cod_repeticion_armado2 = -1, "Null", cod_repeticion_armado2) & ", fecha_armado = " & IIf(fecha_armado = "2000/01/01", "Null", "STR_TO_DATE('" & fecha_armado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                                    cnx.manipuladorDatos(dt1)
                                    cnx.cerrarConexion()
                            End Select
                        End If
                    ElseIf fa = "" And fs <> "" Then
                        If falta_armado = 1 And falta_soldado = 0 Then
                            Dim mensajeBox As Integer
                            mensajeBox = MsgBox("La union " & cod_union & cod_repeticion & " ya está soldada, antes de continuar comprueba que estan rellenos los campos de soldado. ¿desea modificarlo?", vbYesNoCancel, "MODIFICAR PRODUCCION")
                            Select Case mensajeBox
                                Case vbYes
                                    If Not cnx.isOpen() Then
                                        cnx.abrirConexion()
                                    End If
                                    dt1 = "UPDATE gstpr_iso_produccion AS p SET soldado1 = " & IIf(cod_repeticion_soldado1 = -1, "Null", cod_repeticion_soldado1) & ", soldado2 = " & IIf(cod_repeticion_soldado2 = -1, "Null", cod_repeticion_soldado2) & ", fecha_soldado = " & IIf(fecha_soldado = "2000/01/01", "Null ", "STR_TO_DATE('" & fecha_soldado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                                    cnx.manipuladorDatos(dt1)
                                    cnx.cerrarConexion()
                            End Select
                        ElseIf falta_armado = 0 And falta_soldado = 1 Then
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            dt1 = "UPDATE gstpr_iso_produccion AS p SET armado1 = " & IIf(cod_repeticion_armado1 = -1, "Null", cod_repeticion_armado1) & ", armado2 = " & IIf(cod_repeticion_armado2 = -1, "Null", cod_repeticion_armado2) & ", fecha_armado = " & IIf(fecha_armado = "2000/01/01", "Null", "STR_TO_DATE('" & fecha_armado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                            cnx.manipuladorDatos(dt1)
                            cnx.cerrarConexion()
                        ElseIf falta_armado = 0 And falta_soldado = 0 Then
                            If Not cnx.isOpen() Then
                                cnx.abrirConexion()
                            End If
                            dt1 = "UPDATE gstpr_iso_produccion AS p SET armado1 = " & IIf(cod_repeticion_armado1 = -1, "Null", cod_repeticion_armado1) & ", armado2 = " & IIf(cod_repeticion_armado2 = -1, "Null", cod_repeticion_armado2) & ", fecha_armado = " & IIf(fecha_armado = "2000/01/01", "Null", "STR_TO_DATE('" & fecha_armado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                            cnx.manipuladorDatos(dt1)
                            cnx.cerrarConexion()

                            Dim mensajeBox As Integer
                            mensajeBox = MsgBox("La union " & cod_union & cod_repeticion & " ya está soldada, antes de continuar comprueba que estan rellenos los campos de soldado. ¿desea modificarlo?", vbYesNoCancel, "MODIFICAR PRODUCCION")
                            Select Case mensajeBox
                                Case vbYes
                                    If Not cnx.isOpen() Then
                                        cnx.abrirConexion()
                                    End If
                                    dt1 = "UPDATE gstpr_iso_produccion AS p SET soldado1 = " & IIf(cod_repeticion_soldado1 = -1, "Null", cod_repeticion_soldado1) & ", soldado2 = " & IIf(cod_repeticion_soldado2 = -1, "Null", cod_repeticion_soldado2) & ", fecha_soldado = " & IIf(fecha_soldado = "2000/01/01", "Null ", "STR_TO_DATE('" & fecha_soldado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                                    cnx.manipuladorDatos(dt1)
                                    cnx.cerrarConexion()
                            End Select
                        End If
                    ElseIf fs <> "" And fa <> "" Then
                        Dim mensajeBox As Integer
                        If falta_soldado = 0 Then
                        mensajeBox = MsgBox("La union " & cod_union & cod_repeticion & " ya está soldada, antes de continuar comprueba que estan rellenos los campos de soldado. ¿desea modificarlo?", vbYesNoCancel, "MODIFICAR PRODUCCION")
                        Select Case mensajeBox
                            Case vbYes
                                If Not cnx.isOpen() Then
                                    cnx.abrirConexion()
                                End If
                                dt1 = "UPDATE gstpr_iso_produccion AS p SET soldado1 = " & IIf(cod_repeticion_soldado1 = -1, "Null", cod_repeticion_soldado1) & ", soldado2 = " & IIf(cod_repeticion_soldado2 = -1, "Null", cod_repeticion_soldado2) & ", fecha_soldado = " & IIf(fecha_soldado = "2000/01/01", "Null ", "STR_TO_DATE('" & fecha_soldado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                                cnx.manipuladorDatos(dt1)
                                cnx.cerrarConexion()
                        End Select
                        End If
                        If falta_armado = 0 Then
                        mensajeBox = MsgBox("La union " & cod_union & cod_repeticion & " ya está armada, antes de continuar comprueba que estan rellenos los campos de armado. ¿desea modificarlo?", vbYesNoCancel, "MODIFICAR PRODUCCION")
                        Select Case mensajeBox
                            Case vbYes
                                If Not cnx.isOpen() Then
                                    cnx.abrirConexion()
                                End If
                                dt1 = "UPDATE gstpr_iso_produccion AS p SET armado1 = " & IIf(cod_repeticion_armado1 = -1, "Null", cod_repeticion_armado1) & ", armado2 = " & IIf(cod_repeticion_armado2 = -1, "Null", cod_repeticion_armado2) & ", fecha_armado = " & IIf(fecha_armado = "2000/01/01", "Null", "STR_TO_DATE('" & fecha_armado.ToShortDateString & "', '%d/%m/%Y')") & " WHERE p.id_union= " & union_id & filtro_repeticion
                                cnx.manipuladorDatos(dt1)
                                cnx.cerrarConexion()
                        End Select
                        End If
                    End If
                    cnx.cerrarConexion()
                    'limpio los datos
                    union_id = Nothing
                    cod_repeticion_armado1 = Nothing
                    cod_repeticion_armado2 = Nothing
                    cod_repeticion_soldado1 = Nothing
                    cod_repeticion_soldado2 = Nothing
                    cod_repeticion_union = Nothing
                    fecha_armado = Nothing
                    fecha_soldado = Nothing
                End If
                cnx.cerrarConexion()
            End If
            ' Every path through a row ends here with the connection closed, and the next row
            ' reopens it through the isOpen check before its lookup.
            cnx.cerrarConexion()
        Next
        ' Once all rows are processed, the grid, the four worker combo boxes and every CheckBox
        ' placed directly in Panel5 are reset for the next entry. CheckBoxes nested inside other
        ' containers in Panel5 are not reached.
        DataGridView17.Rows.Clear()
        ComboBox61.ResetText()
        ComboBox62.ResetText()
        ComboBox27.ResetText()
        ComboBox28.ResetText()
        For Each ctr As Control In Panel5.Controls
            If TypeOf (ctr) Is CheckBox Then
                CType(ctr, CheckBox).Checked = False
            End If
        Next
    End Sub
End Class
