' Manages the hours sheet of the matter summary form: selected rows in DataGridView15 drive hour
' totals, bulk updates to gstpr_prod_produccion and a certification of administration hours, and
' another handler filters work orders in state TC and totals their columns. The selection handler
' rebuilds matriz_produccion and matriz_produccion_horas from the selected rows, and Button23
' reads those arrays rather than the grid, so a certification reflects the last selection change.
' Each database handler creates its own Conexion, issues one UPDATE per selected row and closes
' the connection on both the success and the error path. The TC filter enables Button11, whose
' handler exports the production report.
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail

Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    '*******************************************************
    'Codigo especifico del suario
    '*******************************************************

    '*******************************************************
    'Codigo especifico de gestion del suario ******************************

    '********************************************************************************************************
    'FORMULARIO PARA MOSTRAR EL RESUMEN ECONOMICO DEL ASUNTO
    '********************************************************************************************************
    '********************************************************************************************************
    'CONTROL DE LA HOJA DE HORAS
    '********************************************************************************************************

#Region "SELCCIONAR FILAS DE HOJA DE HORAS"

#End Region

    ''' <summary>
    ''' Recomputes two sets of hour totals on every selection change: one for the selected rows only
    ''' and one for every row in the grid. Column 8 holds hours and column 7 a type code, where N
    ''' and E feed separate subtotals and any other code counts only toward the overall totals. For
    ''' example, selected rows of 3 N and 2 E plus an unselected 4 N give selected totals of 5, 3
    ''' and 2 and overall totals of 9, 7 and 2.
    ''' </summary>
    Private Sub DataGridView15_SelectionChanged(sender As DataGridView, e As EventArgs) Handles DataGridView15.SelectionChanged
        'Para chequear cuantos registros se han seleccionado
        Dim horasTotales As Decimal = 0
        Dim horasTotalesN As Decimal = 0
        Dim horasTotalesE As Decimal = 0
        Dim horastotTotalesELEC As Decimal = 0
        Dim horastotTotalesNORM As Decimal = 0
        Dim horastotTotales As Decimal = 0


        Dim numReg As Integer = DataGridView15.SelectedRows.Count
        ' The arrays are sized to exactly the selection count and filled in grid order. With
        ' nothing selected the upper bound is -1, which gives empty arrays, so Button23 would then
        ' sum zero hours.
        ReDim matriz_produccion(numReg - 1)
        ReDim matriz_produccion_horas(numReg - 1)

        Dim x As Integer = 0
        For Each row As DataGridViewRow In DataGridView15.Rows
            'Metodo para llenar la matriz con los id de las filas de los datagrid
            If row.Selected Then
                ' Column 0 is the production id and column 8 the hours. The index x advances only
                ' on selected rows, so the arrays stay dense.
                matriz_produccion(x) = row.Cells(0).Value
                matriz_produccion_horas(x) = row.Cells(8).Value
                x += 1

                horasTotales += row.Cells(8).Value
                horastotTotales += row.Cells(8).Value
                If row.Cells(7).Value = "N" Then
                    horasTotalesN += row.Cells(8).Value
                    horastotTotalesNORM += row.Cells(8).Value
                End If
                If row.Cells(7).Value = "E" Then
                    horasTotalesE += row.Cells(8).Value
                    horastotTotalesELEC += row.Cells(8).Value
                End If

            Else
                horastotTotales += row.Cells(8).Value
                If row.Cells(7).Value = "N" Then
                    horastotTotalesNORM += row.Cells(8).Value
                End If
                If row.Cells(7).Value = "E" Then
                    horastotTotalesELEC += row.Cells(8).Value
                End If

            End If
        Next


        ' decimal.Parse turns each total into text under the current culture and reads it back
        ' under the same culture, then N2 shows two decimals with group separators.
        TextBox79.Text = Format(decimal.Parse(horastotTotalesNORM), "N2")
        TextBox80.Text = Format(decimal.Parse(horastotTotalesELEC), "N2")
        TextBox81.Text = Format(decimal.Parse(horastotTotales), "N2")
        TextBox84.Text = Format(decimal.Parse(horasTotalesN), "N2")
        TextBox83.Text = Format(decimal.Parse(horasTotalesE), "N2")
        TextBox82.Text = Format(decimal.Parse(horasTotales), "N2")
    End Sub

    ''' <summary>
    ''' Clears the administracion flag on each selected production row, sending one UPDATE per row
    ''' over the same connection. No transaction is opened here, so rows updated before an exception
    ''' stay updated.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        ' CONEXION CON LA BASE DE DATOS
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Try
            'Actualizacion en la hoja de horas del producido
            Dim idprod As Integer
            'Bucle para traer los id de produccion de las filas seleccionadas
            For Each row As DataGridViewRow In DataGridView15.Rows
                If row.Selected Then
                    idprod = row.Cells(0).Value
                    Dim queryup As String = "UPDATE gstpr_prod_produccion SET administracion = 0 WHERE id_produccion = " & idprod
                    cn.manipuladorDatos(queryup)
                End If
            Next
            cn.cerrarConexion()
            MsgBox("Se han modificado las lineas de admninistración indicadas")
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
            cn.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Saves each selected row's column 11 text into observaciones_administracion, so edits typed
    ''' into that grid cell are what get stored. A DBNull cell is saved as an empty string.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        ' CONEXION CON LA BASE DE DATOS
        Dim cn As New Conexion
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Try
            'Actualizacion en la hoja de horas del producido
            Dim idprod As Integer
            Dim observaciones As String
            'Bucle para traer los id de produccion de las filas seleccionadas
            For Each row As DataGridViewRow In DataGridView15.Rows
                If row.Selected Then
                    idprod = row.Cells(0).Value
                    observaciones = If(IsDBNull(row.Cells(11).Value), "", row.Cells(11).Value)
                    ' Backslashes and single quotes are both doubled so the text stays one literal
                    ' inside the quoted SQL string. For example, a'b\c becomes a''b\\c.
                    Dim queryup As String = "UPDATE gstpr_prod_produccion SET observaciones_administracion = '" & Replace(Replace(observaciones, "\", "\\"), "'", "''") & "' WHERE id_produccion = " & idprod
                    cn.manipuladorDatos(queryup)
                End If
            Next
            MsgBox("Se han añadido las observaciones indicadas")
            cn.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
            cn.cerrarConexion()
        End Try
    End Sub
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click

        Dim cn As New Conexion
        Dim idprod As Integer
        ' The same team leader id, taken from ComboBox5's selected value, is applied to every
        ' selected row.
        Dim idJefeEquipo As Integer = ComboBox5.SelectedValue
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        Try
            'Actualizacion en la hoja de horas del jefe de equipo
            'Bucle para traer los id de produccion de las filas seleccionadas
            For Each row As DataGridViewRow In DataGridView15.Rows
                If row.Selected Then
                    idprod = row.Cells(0).Value
                    Dim queryup As String = "UPDATE gstpr_prod_produccion SET id_jefeequipo = '" & idJefeEquipo & "' WHERE id_produccion = " & idprod
                    cn.manipuladorDatos(queryup)
                End If
            Next
            MsgBox("Se ha modificado el jefe de equipo de las lineas indicadas")
            cn.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
            cn.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Certifies the selected hours as one executed entry for the contract line chosen in
    ''' ComboBox17, then links each production row to that entry. Both steps run inside one
    ''' transaction, so the insert and the links commit or roll back together.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim cn As New Conexion
        Dim id_fact As Integer

        If DataGridView15.SelectedRows.Count = 0 Then
            MsgBox("No ha seleccionado ninguna fila de horas para certificar")
            Exit Sub
        End If
        If ComboBox17.Text = "" Then
            MsgBox("No ha seleccionado linea de contrato para certificar")
            Exit Sub
        End If
        Dim linea As Integer = ComboBox17.SelectedValue
        'Variable de control para comparar si la OT de la fila seleccionada es la misma
        Dim idOT As Integer = -1
        Dim idOT_ As Integer, idprod As Integer
        Dim observaciones As String = Replace(Replace(TextBox78.Text, "\", "\\"), "'", "''")
        Dim query As String, f_fact, idfact As String
        Dim cantidadFactura As Decimal = 0
        'Recorremos la matriz de las horas seleccionadas para hacer una cantidad fact total
        For Each z As String In matriz_produccion_horas
            ' The certified quantity is the sum of the hours captured by the selection handler.
            ' For example, selected rows of 2.5 and 4 hours give 6.5.
            cantidadFactura += Decimal.Parse(z)
        Next
        'Iniciamos la transacion sobre la BD
        If cn.isOpen = False Then
            cn.abrirConexion()
        End If
        ' BeginTransaction needs an open connection, which is why the open check comes first.
        cn.mytrans = cn.conexion.BeginTransaction
        Dim idfactTrabajo As Integer
        'Mediante un bucle recorremos las filas seleccionadas de la hoja de horas
        Try
            ' This first pass only validates. Every selected row must share the OT in column 1,
            ' and column 3 must be DBNull, meaning the row is not yet certified. The first row
            ' replaces the -1 sentinel in idOT. Either failure rolls back and exits before
            ' anything is written.
            For Each row As DataGridViewRow In DataGridView15.SelectedRows
                idOT_ = row.Cells(1).Value
                'Todas las filas seleccionadas deben ser de la misma OT (idOT)
                If idOT_ = idOT Or idOT = -1 Then
                    idOT = idOT_
                    'Si la fila seleccionada NO esta previamente certificada (null) se continua
                    If IsDBNull(row.Cells(3).Value) Then
                        Continue For
                    Else
                        MsgBox("Ha seleccionado lineas ya certificadas, no puede duplicar cantidades")
                        cn.mytrans.Rollback()
                        cn.cerrarConexion()
                        Exit Sub
                    End If
                Else
                    MsgBox("Solo puede certificar lineas de la misma orden de trabajo")
                    cn.mytrans.Rollback()
                    cn.cerrarConexion()
                    Exit Sub
                End If
            Next
            'Insertamos en gstpr_prod_ejecutado la cantidad produccion total de la OT
            f_fact = "CURDATE()"
            ' The quantity is written with the invariant culture so its decimal separator is a dot
            ' under any regional settings. CURDATE() goes in unquoted so the server supplies the
            ' date. idOT_ holds the OT of the last validated row, which equals that of every
            ' selected row.
            query = $"INSERT INTO gstpr_prod_ejecutado (asunto, linea, cantidad, fecha, id_not, observaciones, 
                    administracion) VALUES ({id_asunto_}, {linea}, {cantidadFactura.ToString(Globalization.CultureInfo.InvariantCulture)}, {f_fact}, 
                    {idOT_}, '{observaciones}', 1)"
            cn.manipuladorDatos(query)
            ' LAST_INSERT_ID is read on the same connection and transaction, so it returns the id
            ' generated by the INSERT just above.
            idfactTrabajo = New MySqlConnector.MySqlCommand("SELECT LAST_INSERT_ID()", cn.conexion, cn.mytrans).ExecuteScalar()
            ' The links use matriz_produccion, the ids captured at the last selection change,
            ' rather than the grid rows validated above.
            For Each z As String In matriz_produccion
                idprod = Int32.Parse(z)
                query = "UPDATE gstpr_prod_produccion SET cert_administracion = " & idfactTrabajo & " WHERE id_produccion = " & idprod
                cn.manipuladorDatos(query)
            Next
            cn.mytrans.Commit()
            cn.cerrarConexion()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, Me.Text)
            cn.mytrans.Rollback()
            cn.cerrarConexion()
        End Try
    End Sub
    Private Sub RadioButton67_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton67.CheckedChanged
        'Creamos un nuevo datatable para filtar sobre él y no vincularlo a todosInfProduccion
        Dim FilteredTable As DataTable = New DataTable
        'extraemos las OT cerradas
        FilteredTable = seleccionarDentroTabla("Estado_ot='TC'", todosInfProduccion)
        ''marcamos como origen de datos el nuevo datatable
        Dim BS As New BindingSource
        BS.DataSource = FilteredTable
        DataGridView2.DataSource = BS

        'Relleno los diferentes datos sobre el numero y cantidad de pedidos y certificaciones (hitos+produccion)
        TextBox5.Text = (DataGridView2.Rows.Count)
        Dim suma_tot_fact As Double = 0
        Dim suma_tot_cert As Double = 0
        Dim suma_tot_hpresu As Double = 0
        Dim suma_tot_hcert As Double = 0
        Dim suma_tot_hejec As Double = 0
        Dim suma_tot_hprev As Double = 0
        Dim suma_tot_pvp_hcert As Double = 0
        Dim suma_tot_pvp_hprev As Double = 0
        Dim suma_tot_pvp_hreal As Double = 0
        Dim suma_tot_cert_oc As Double = 0
        ' Columns 12 to 21 are summed by position, so reordering the source columns changes which
        ' totals are produced. A DBNull cell counts as 0.
        For Each rowapr As DataGridViewRow In DataGridView2.Rows
            suma_tot_fact += IIf(IsDBNull(rowapr.Cells(12).Value), 0, rowapr.Cells(12).Value)
            suma_tot_cert += IIf(IsDBNull(rowapr.Cells(13).Value), 0, rowapr.Cells(13).Value)
            suma_tot_hpresu += IIf(IsDBNull(rowapr.Cells(14).Value), 0, rowapr.Cells(14).Value)
            suma_tot_hcert += IIf(IsDBNull(rowapr.Cells(15).Value), 0, rowapr.Cells(15).Value)
            suma_tot_hejec += IIf(IsDBNull(rowapr.Cells(16).Value), 0, rowapr.Cells(16).Value)
            suma_tot_hprev += IIf(IsDBNull(rowapr.Cells(17).Value), 0, rowapr.Cells(17).Value)
            suma_tot_pvp_hcert += IIf(IsDBNull(rowapr.Cells(18).Value), 0, rowapr.Cells(18).Value)
            suma_tot_pvp_hprev += IIf(IsDBNull(rowapr.Cells(19).Value), 0, rowapr.Cells(19).Value)
            suma_tot_pvp_hreal += IIf(IsDBNull(rowapr.Cells(20).Value), 0, rowapr.Cells(20).Value)
            suma_tot_cert_oc += IIf(IsDBNull(rowapr.Cells(21).Value), 0, rowapr.Cells(21).Value)
        Next rowapr

        TextBox105.Text = Format(decimal.Parse(suma_tot_fact), "N")
        TextBox6.Text = Format(decimal.Parse(suma_tot_cert), "N")
        TextBox7.Text = Format(decimal.Parse(suma_tot_hpresu), "N")
        TextBox92.Text = Format(decimal.Parse(suma_tot_hcert), "N")
        TextBox8.Text = Format(decimal.Parse(suma_tot_hejec), "N") & " €"
        ' Ratios are left blank when the divisor is zero instead of dividing. For example, hejec
        ' 1000 over cert 250 shows 4.00 €.
        TextBox9.Text = If(suma_tot_cert = 0, "", Format(decimal.Parse(suma_tot_hejec) / decimal.Parse(suma_tot_cert), "N") & " €")
        TextBox10.Text = If(suma_tot_hpresu = 0, "", Format(decimal.Parse(suma_tot_hejec) / decimal.Parse(suma_tot_hpresu), "N") & " €")
        TextBox17.Text = Format(decimal.Parse(suma_tot_pvp_hprev), "N") & " €"
        TextBox18.Text = If(suma_tot_cert = 0, "", Format(decimal.Parse(suma_tot_pvp_hprev) / decimal.Parse(suma_tot_cert), "N") & " €")
        TextBox19.Text = If(suma_tot_hpresu = 0, "", Format(decimal.Parse(suma_tot_pvp_hprev) / decimal.Parse(suma_tot_hpresu), "N") & " €")
        TextBox77.Text = If(suma_tot_hcert = 0, "", Format(decimal.Parse(suma_tot_pvp_hprev) / decimal.Parse(suma_tot_hcert), "N") & " €")
        ' The export button becomes available only after this filter has run.
        Button11.Enabled = True

    End Sub
End Class
