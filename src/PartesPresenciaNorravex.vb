' Imports the Spanish-named attendance report ("partes de presencia") workflow for one asunto.
' Rows are stored per NOT, line and date, soft-deleted through fecha_eliminar, and tied to the
' codes and states of an Excel sheet. añadir_datos_parte writes the rows and uses
' ConsultarExisteParte to retire an earlier row for the same key.
' leer_Archivo_parte_presencia_norravex later copies codes and states from the sheet onto those
' rows. The query methods filter by the asunto given to the constructor and feed grids, counters,
' certification lists and the HTML report built by comvertToHTML.
Imports System.Text
Imports System.IO
Imports System.Net.Mail
Public Class PartesPresenciaNorravex
    ''' <summary>
    ''' Written as empleado_crear or empleado_eliminar on each insert and soft delete.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList

    Public N_ot_ As Integer
    ''' <summary>
    ''' Every query in the class filters on this value through n.id_asunto or p.id_asunto. It is set
    ''' from the constructor's string argument by implicit conversion.
    ''' </summary>
    Public asunto As Integer
    Public subcontratista As Integer


    Dim control As New DataTable
    ''' <summary>
    ''' Filled by leer_Archivo_parte_presencia_norravex with the rows that are still open for this
    ''' asunto. It is cleared before each fill.
    ''' </summary>
    Dim tabla01 As New DataTable
    ''' <summary>
    ''' This table and the three that follow are returned by reference from their Get methods. Each
    ''' call clears and refills the same instance, so a table returned earlier changes too.
    ''' </summary>
    Dim todosPartesPresencia As New DataTable
    Dim ResumenHorasDia As New DataTable
    Dim InformeDiarioNot As New DataTable
    Dim InformeDiarioNotfechafin As New DataTable

    ''' <summary>
    ''' Stores the asunto and user id that the queries and audit columns use. Callers must build a
    ''' new instance to work on another asunto.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String)
        Me.N_ot_ = N_ot_

        Me.asunto = asunto
        Me._auth_id = _auth_id
    End Sub

#Region "GESTION_DE_PARTES_PRESENCIA_NORRAVEX"

    ''' <summary>
    ''' Each entry of datos_parte has the form "id_not_linea_normal_especial", with "#" as the linea
    ''' when there is no line. For example, "152_#_8,5_1" becomes id_not 152, linea NULL, hcl_N
    ''' "8.5" and hcl_E "1". An active row with the same date, NOT and line is soft-deleted before
    ''' the new one is inserted, so one active row per key remains. Returns the id read after the
    ''' last insert, or 0 when the list is empty. The connection is closed in Finally even if a step
    ''' throws.
    ''' </summary>
    Public Function añadir_datos_parte(nombre_excel As String, fecha As String, id_supervisor As Integer, id_contrato As Integer, empresa As String, datos_parte As ArrayList) As Integer
        Dim id_not As Integer
        Dim linea, horas_normales, horas_especiales As String
        Dim id_parte As Integer
        Dim conexionBd As New Conexion
        If Not conexionBd.isOpen Then
            conexionBd.abrirConexion()
        End If
        Try
        For Each parte As String In datos_parte
            ' Split("_") runs on each field access. None of the four parts may contain an
            ' underscore, or the fields shift.
            id_not = parte.Split("_")(0)
            ' The "Null" sentinel string flows into ConsultarExisteParte, which turns it into an
            ' IS NULL filter, and into the insert, which turns it into DBNull.
            linea = IIf(parte.Split("_")(1) = "#", "Null", parte.Split("_")(1))
            horas_normales = parte.Split("_")(2)
            horas_especiales = parte.Split("_")(3)

            Dim existe_parte As Integer = ConsultarExisteParte(fecha, id_not, linea)
            ' ConsultarExisteParte returns -1 when no row matches, so only a real id passes this
            ' test.
            If existe_parte > 0 Then
                ' The old row is kept with fecha_eliminar and empleado_eliminar set rather than
                ' removed. Every reader filters on fecha_eliminar IS NULL, so the old row drops
                ' out of all queries.
                Dim query As String = "UPDATE gstpr_prod_partes_presencia_norravex SET fecha_eliminar = Now(), empleado_eliminar = " & Me._auth_id & " WHERE id_parte_presencia_norravex= " & existe_parte & ""
                conexionBd.manipuladorDatos(query)
            End If


            ' asignado starts at 0. The sheet import sets it to 1 when it attaches a report code
            ' to the row.
            Dim querys As String = "INSERT INTO gstpr_prod_partes_presencia_norravex (id_not, nombre_excel, fecha, linea, hcl_N, hcl_E, id_supervisor, empresa_o_subcontrata, id_contrato_cliente, asignado, 
                        fecha_crear, empleado_crear) VALUES (" & id_not & ", @nombre_excel, @fecha, @linea, @hcl_n, @hcl_e, 
                        " & id_supervisor & ", @empresa, " & id_contrato & ", 0, Now(), " & Me._auth_id & ")"

            Dim comandoInsert As New MySqlConnector.MySqlCommand(querys, conexionBd.conexion)
            comandoInsert.Parameters.AddWithValue("@nombre_excel", nombre_excel)
            comandoInsert.Parameters.AddWithValue("@fecha", fecha)
            comandoInsert.Parameters.AddWithValue("@linea", If(linea = "Null", CObj(DBNull.Value), CObj(linea)))
            ' The hours arrive in comma-decimal form from the caller and are sent with a dot, so
            ' "7,25" is stored as 7.25.
            comandoInsert.Parameters.AddWithValue("@hcl_n", horas_normales.Replace(",", "."))
            comandoInsert.Parameters.AddWithValue("@hcl_e", horas_especiales.Replace(",", "."))
            comandoInsert.Parameters.AddWithValue("@empresa", empresa)
            comandoInsert.ExecuteNonQuery()
            ' id_parte is overwritten on each pass, so only the last inserted id survives the
            ' loop.
            id_parte = conexionBd.ultimo_id("gstpr_prod_partes_presencia_norravex")

        Next
        Finally
        conexionBd.cerrarConexion()
        End Try
        Return id_parte
    End Function
    ''' <summary>
    ''' Returns the id of an active row matching the date, NOT and line, or -1 when none exists. The
    ''' "Null" line value is matched with IS NULL, because an equality test against NULL never
    ''' matches. Uses its own connection, separate from the caller's.
    ''' </summary>
    Public Function ConsultarExisteParte(fecha As String, id_not As Integer, linea As String) As Integer
        Dim existe_parte As Integer
        Dim filtroLinea As String
        If linea = "Null" Then
            filtroLinea = " AND linea IS NULL"
        Else
            filtroLinea = " AND linea = @linea"
        End If
        Dim consultas As String
        Dim conexions As New Conexion
        If Not conexions.isOpen Then
            conexions.abrirConexion()
        End If


        consultas = "SELECT id_parte_presencia_norravex FROM gstpr_prod_partes_presencia_norravex WHERE fecha_eliminar IS NULL AND fecha = @fecha AND id_not = " & id_not & filtroLinea
        Dim comando As New MySqlConnector.MySqlCommand(consultas, conexions.conexion)
        comando.Parameters.AddWithValue("@fecha", fecha)
        If linea <> "Null" Then
            comando.Parameters.AddWithValue("@linea", linea)
        End If
        Dim lectors As MySqlConnector.MySqlDataReader
        lectors = comando.ExecuteReader()
        ' The -1 default applies only when no rows come back. When several rows match, the loop
        ' leaves the id of the last one read.
        If Not lectors.HasRows Then
            existe_parte = -1
        End If
        While lectors.Read
            existe_parte = lectors.Item("id_parte_presencia_norravex")
        End While
        lectors.Close()
        conexions.cerrarConexion()
        Return existe_parte
    End Function
    Public Function control_not_tarragona(estado_pp As Integer, linea As Integer, certificado As Integer, filtro_fecha_fin As Integer, filtro_fecha_trabajo As Integer, fecha_trabajo As String, fecha_fin As String) As DataTable
        Dim tabla As New DataTable
        Dim conexionBd As New Conexion
        If Not conexionBd.isOpen Then
            conexionBd.abrirConexion()
        End If
        Dim filtroEstado, filtroLinea, filtroCertificado, filtroFechaFin, filtroFechatrabajo As String
        Select Case estado_pp
            Case 0
                filtroEstado = ""
            Case 1
                filtroEstado = " And p.estado_parte_norravex = 'Aceptado' "
            Case 2
                filtroEstado = " AND p.estado_parte_norravex = 'Pendiente de Aceptación' "
            Case 3
                filtroEstado = " AND p.estado_parte_norravex = 'Terminado' "
        End Select
        Select Case linea
            Case 0
                filtroLinea = ""
            Case 1
                filtroLinea = " AND p.linea = 1 "
            Case 2
                filtroLinea = " AND p.linea = 0 "
        End Select
        Select Case certificado
            Case 0
                filtroCertificado = ""
            Case 1
                filtroCertificado = " AND n.certificacion IS NOT NULL "
            Case 2
                filtroCertificado = " AND n.certificacion IS NULL "
        End Select
        Select Case filtro_fecha_trabajo
            Case 0
                filtroFechatrabajo = ""
            Case 1
                filtroFechatrabajo = " AND p.fecha = @fecha_trabajo "
        End Select
        Select Case filtro_fecha_fin
            Case 0
                filtroFechaFin = ""
            Case 1
                filtroFechaFin = " AND n.fecha_fin = @fecha_fin "
            Case 2
                filtroFechaFin = " AND n.fecha_fin IS NULL "
        End Select

        ' LEFT JOIN on gstpr_prod_produccion by NOT and date can multiply rows when several
        ' production records exist for that day. GROUP BY p.id_not, grupo then collapses the
        ' result to one row per NOT and line.
        Dim query As String = "SELECT
p.parte_presencia_norravex as PT,
ta.tipo_Actividad_cliente as TAC,
n.n_ot,
n.descripcion,
s.cod_supervisor,
pd.id_jefeequipo as j_e,
e.nombre_completo as jefe_equipo,
p.linea as grupo,
p.fecha,
n.fecha_fin,
p.hcl_N as `H.N.`,
p.hcl_E as `H.E.`,
(p.hcl_N+p.hcl_E) as TOTAL_HORAS,
p.estado_parte_norravex as ESTADO,
n.certificacion,
n.estado_norravex as estado_certificacion,
p.nombre_excel,
n.tipo_actividad,
p.id_parte_presencia_norravex,
p.id_not
FROM gstpr_prod_partes_presencia_norravex as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as ta on ta.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=p.id_supervisor
LEFT JOIN gstpr_prod_produccion as pd on pd.id_not=p.id_not and pd.fecha=p.fecha
LEFT JOIN empleados as e on e.cod_empleado=pd.id_jefeequipo
WHERE p.fecha_eliminar IS NULL AND n.id_asunto = " & Me.asunto & filtroEstado & filtroLinea & filtroCertificado & filtroFechatrabajo & filtroFechaFin & " GROUP BY p.id_not, grupo"

        Dim adaptador As New MySqlConnector.MySqlDataAdapter(query, conexionBd.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha_trabajo", fecha_trabajo)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        tabla.Clear()
        adaptador.Fill(tabla)
        conexionBd.cerrarConexion()
        Return tabla
    End Function
    ''' <summary>
    ''' Takes the same filter codes as control_not_tarragona and returns a single row of counters
    ''' for the same selection.
    ''' </summary>
    Public Function Cuenta_control_not_tarragona(estado_pp As Integer, linea As Integer, certificado As Integer, filtro_fecha_fin As Integer, filtro_fecha_trabajo As Integer, fecha_trabajo As String, fecha_fin As String) As DataTable
        Dim tabla As New DataTable
        Dim conexionBd As New Conexion
        If Not conexionBd.isOpen Then
            conexionBd.abrirConexion()
        End If
        Dim filtroEstado, filtroLinea, filtroCertificado, filtroFechaFin, filtroFechatrabajo As String
        Select Case estado_pp
            Case 0
                filtroEstado = ""
            Case 1
                filtroEstado = " And p.estado_parte_norravex = 'Aceptado' "
            Case 2
                filtroEstado = " AND p.estado_parte_norravex = 'Pendiente de Aceptación' "
            Case 3
                filtroEstado = " AND p.estado_parte_norravex = 'Terminado' "
        End Select
        Select Case linea
            Case 0
                filtroLinea = ""
            Case 1
                filtroLinea = " AND p.linea = 1 "
            Case 2
                filtroLinea = " AND p.linea = 0 "
        End Select
        Select Case certificado
            Case 0
                filtroCertificado = ""
            Case 1
                filtroCertificado = " AND n.certificacion IS NOT NULL "
            Case 2
                filtroCertificado = " AND n.certificacion IS NULL "
        End Select
        Select Case filtro_fecha_trabajo
            Case 0
                filtroFechatrabajo = ""
            Case 1
                filtroFechatrabajo = " AND p.fecha = @fecha_trabajo "
        End Select
        Select Case filtro_fecha_fin
            Case 0
                filtroFechaFin = ""
            Case 1
                filtroFechaFin = " AND n.fecha_fin = @fecha_fin "
            Case 2
                filtroFechaFin = " AND n.fecha_fin IS NULL "
        End Select
        ' The inner query keeps only rows that have a report code and groups them by that code,
        ' giving one row per code. Each outer SUM therefore counts distinct codes, not stored
        ' rows. With three rows under code A and one under B, Total is 2.
        Dim query As String = "SELECT
SUM(z.Total) AS Total,
SUM(z.Terminado) as Terminado,
SUM(z.Aceptado) as Aceptado,
SUM(z.Pendiente_Aceptacion) as Pendiente_Aceptacion,
SUM(z.Rechazado) as Rechazado,
SUM(z.Linea_1) as Linea_1,
SUM(z.Linea_0)as Linea_0,
SUM(z.Certificados) as Certificados,
SUM(z.No_Certificados) as No_Certificados,
SUM(z.Sin_asignar) as Sin_asignar
from(
SELECT
IF(p.estado_parte_norravex IS NOT NULL, 1, 0) AS Total,
IF(p.estado_parte_norravex= 'Terminado', 1, 0) as Terminado,
IF(p.estado_parte_norravex= 'Aceptado', 1, 0) as Aceptado,
IF(p.estado_parte_norravex= 'Pendiente de Aceptación', 1, 0) as Pendiente_Aceptacion,
IF(p.estado_parte_norravex= 'Rechazado', 1, 0) as Rechazado,
IF(p.linea= '1', 1, 0) as Linea_1,
IF(p.linea= '0', 1, 0)as Linea_0,
IF(n.certificacion IS NOT NULL, 1, 0) as Certificados,
IF(n.certificacion IS NULL, 1, 0) as No_Certificados,
IF(p.estado_parte_norravex IS NULL, 1, 0) as Sin_asignar
FROM gstpr_prod_partes_presencia_norravex as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
WHERE p.parte_presencia_norravex IS NOT NULL AND p.fecha_eliminar IS NULL AND n.id_asunto =  " & Me.asunto & filtroEstado & filtroLinea & filtroCertificado & filtroFechatrabajo & filtroFechaFin & "
GROUP BY p.parte_presencia_norravex) as z"

        Dim adaptador As New MySqlConnector.MySqlDataAdapter(query, conexionBd.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha_trabajo", fecha_trabajo)
        adaptador.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        tabla.Clear()
        adaptador.Fill(tabla)
        conexionBd.cerrarConexion()
        Return tabla
    End Function
    ''' <summary>
    ''' Imports the sheet named "Partes" from a workbook the user picks. Row 1 is treated as a
    ''' header. Column 1 holds the code, column 7 the state, column 8 the date and column 9 the
    ''' value matched against the supervisor code. Rows that are Terminado are left untouched. Excel
    ''' is quit in Finally, which also runs when the user cancels the dialog.
    ''' </summary>
    Public Sub leer_Archivo_parte_presencia_norravex()
        Dim conexiones As New Conexion

        Dim excelapp, hoja As Object
        excelapp = CreateObject("Excel.Application") 'Crea la instancia del libro
        Try
        excelapp.Workbooks.Add() 'Añade un libro

        If Resumen_Asunto.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Dim ruta_excel As String
        ruta_excel = Resumen_Asunto.OpenFileDialog1.FileName

        ' The two True arguments open the workbook with link updates and read-only, so the source
        ' file is never written.
        excelapp.Workbooks.Open(ruta_excel, True, True) 'la ruta del archivo a abrir
        hoja = excelapp.Worksheets("Partes")

        ' Finds the last filled cell of column A by jumping up from row 1,000,000 and subtracts
        ' the header. If the last value is in row 11, numero_filas is 10 and rows 2 to 11 are
        ' read. A sheet with only a header gives 0 and a range that reaches back to row 1.
        Dim numero_filas As Integer = hoja.Range("A1000000").End(Microsoft.Office.Interop.Excel.XlDirection.xlUp).Row() - 1

        Dim arraydata As System.Array
        ' Range.Value returns a 1-based two-dimensional array. The zero-based loop index is
        ' therefore read at i + 1, so row 2 of the sheet is arraydata(1, ...).
        arraydata = hoja.Range(hoja.Cells(2, 1), hoja.Cells(numero_filas + 1, 9)).Value()
        Dim fechas(numero_filas - 1), lineas(numero_filas - 1), partes(numero_filas - 1), claves_fecha_linea(numero_filas - 1) As String
        For i As Integer = 0 To numero_filas - 1
            fechas(i) = arraydata(i + 1, 8).ToString
            lineas(i) = arraydata(i + 1, 9).ToString
            partes(i) = arraydata(i + 1, 1).ToString
            ' The key joins the normalized date and column 9, for example "2024-03-05_S12". It is
            ' built to the same layout as the database key in the first pass, so Array.IndexOf can
            ' compare them as strings. A cell that is not a date makes CDate throw.
            claves_fecha_linea(i) = Format(CDate(fechas(i)), "yyyy-MM-dd") & "_" & lineas(i)

        Next


        If Not conexiones.isOpen Then
            conexiones.abrirConexion()
        End If
        ' Rows with no state and rows in any state other than Terminado are loaded, so finished
        ' reports keep their final state even if the sheet changes.
        Dim consulta As String = "SELECT
p.id_parte_presencia_norravex,
p.parte_presencia_norravex,
p.id_not,
p.fecha,
s.cod_supervisor,
p.estado_parte_norravex
From gstpr_prod_partes_presencia_norravex As p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=p.id_supervisor
WHERE p.fecha_eliminar IS NULL AND n.id_asunto = " & Me.asunto & " And (p.estado_parte_norravex Is NULL Or p.estado_parte_norravex <> 'Terminado')"
        Dim adaptador As New MySqlConnector.MySqlDataAdapter(consulta, conexiones.conexion)
        tabla01.Clear()
        adaptador.Fill(tabla01)

        ' First pass: rows without a code yet are matched by date and supervisor, and get the code
        ' and state from the sheet and the assigned flag. IndexOf returns the first match, so several
        ' sheet rows with the same date and supervisor all map to the first of them.
        For Each fila In tabla01.Rows
            If IsDBNull(fila("parte_presencia_norravex")) Then
                Dim clave As String
                clave = (Format(fila("fecha"), "yyyy-MM-dd") & "_" & fila("cod_supervisor"))
                Dim elementIndex As Integer = Array.IndexOf(claves_fecha_linea, clave)
                If elementIndex <> -1 Then
                    Dim parte As String
                    ' elementIndex is the zero-based position in the helper arrays, so the
                    ' matching sheet row in arraydata is elementIndex + 1.
                    parte = arraydata(elementIndex + 1, 1)
                    Dim estado As String
                    estado = arraydata(elementIndex + 1, 7)
                    Dim queryAct As String = "UPDATE gstpr_prod_partes_presencia_norravex SET asignado =1, parte_presencia_norravex= @parte, estado_parte_norravex = @estado 
WHERE fecha_eliminar IS NULL AND id_parte_presencia_norravex= " & fila("id_parte_presencia_norravex")
                    Dim comandoAct As New MySqlConnector.MySqlCommand(queryAct, conexiones.conexion)
                    comandoAct.Parameters.AddWithValue("@parte", parte)
                    comandoAct.Parameters.AddWithValue("@estado", estado)
                    comandoAct.ExecuteNonQuery()

                End If
            End If
        Next

        ' Second pass: rows that already had a code are matched by code alone, and only the state
        ' changes.
        For Each fila In tabla01.Rows
            If Not IsDBNull(fila("parte_presencia_norravex")) Then
                Dim clave As String
                clave = fila("parte_presencia_norravex")
                ' A code that appears on several sheet rows takes the state from the first of
                ' them.
                Dim elementIndex As Integer = Array.IndexOf(partes, clave)
                If elementIndex <> -1 Then
                    Dim estado As String
                    estado = arraydata(elementIndex + 1, 7)
                    Dim queryAct As String = "UPDATE gstpr_prod_partes_presencia_norravex SET estado_parte_norravex = @estado WHERE fecha_eliminar IS NULL AND id_parte_presencia_norravex= " & fila("id_parte_presencia_norravex")
                    Dim comandoAct As New MySqlConnector.MySqlCommand(queryAct, conexiones.conexion)
                    comandoAct.Parameters.AddWithValue("@estado", estado)
                    comandoAct.ExecuteNonQuery()
                End If
            End If
        Next

        conexiones.cerrarConexion()
        Finally
        ' Turning alerts off lets Quit close the extra blank workbook and the opened file without
        ' a save prompt.
        excelapp.DisplayAlerts = False
        excelapp.Quit()
        hoja = Nothing
        excelapp = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Lists, one row per NOT, the NOTs of the asunto that are ready to certify. They must have
    ''' line-0 reports that are Aceptado or Terminado, no certification yet and an end date set.
    ''' </summary>
    Public Function partes_presencia_para_certificar() As DataTable
        Dim tabla As New DataTable
        Dim conexionBd As New Conexion
        If Not conexionBd.isOpen Then
            conexionBd.abrirConexion()
        End If
        Dim query As String = "SELECT
p.id_not,
ta.tipo_Actividad_cliente as TAC,
n.n_ot,
s.cod_supervisor
FROM gstpr_prod_partes_presencia_norravex as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as ta on ta.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=p.id_supervisor
LEFT JOIN gstpr_prod_produccion as pd on pd.id_not=p.id_not and pd.fecha=p.fecha
LEFT JOIN empleados as e on e.cod_empleado=pd.id_jefeequipo
WHERE p.fecha_eliminar IS NULL AND n.id_asunto = " & Me.asunto & " AND (p.estado_parte_norravex = 'Aceptado' Or p.estado_parte_norravex = 'Terminado') AND p.linea = 0 AND n.certificacion IS NULL AND n.fecha_fin IS NOT NULL GROUP BY p.id_not"

        Dim adaptador As New MySqlConnector.MySqlDataAdapter(query, conexionBd.conexion)
        tabla.Clear()
        adaptador.Fill(tabla)
        conexionBd.cerrarConexion()
        Return tabla
    End Function
    ''' <summary>
    ''' Returns each active report code of the asunto once, in both the nombre and codigo columns.
    ''' Rows not yet assigned a code are excluded.
    ''' </summary>
    Public Function GetPartesPresencia() As DataTable
        Dim conexiones As New Conexion
        If Not conexiones.isOpen Then
            conexiones.abrirConexion()
        End If

        Dim consultas As String = "SELECT DISTINCT p.parte_presencia_norravex AS nombre, p.parte_presencia_norravex AS codigo FROM gstpr_prod_partes_presencia_norravex as p 
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not WHERE p.fecha_eliminar IS NULL AND n.id_asunto= " & Me.asunto & " AND p.parte_presencia_norravex IS NOT NULL"

        Dim adaptadors As New MySqlConnector.MySqlDataAdapter(consultas, conexiones.conexion)
        todosPartesPresencia.Clear()
        adaptadors.Fill(todosPartesPresencia)
        conexiones.cerrarConexion()
        Return todosPartesPresencia
    End Function

    ''' <summary>
    ''' filtro selects the condition: 0 matches id_not to valor, 1 matches the report code, 2
    ''' selects rows without a code and 3 selects Rechazado rows. For 2 and 3, valor is bound but
    ''' not referenced. The grouping by NOT and Excel file name gives one row per NOT per imported
    ''' file.
    ''' </summary>
    Public Function GetFiltrarPartePresenciaOt(filtro As Integer, valor As String) As DataTable
        Dim tabla As New DataTable
        Dim conexionBd As New Conexion
        If Not conexionBd.isOpen Then
            conexionBd.abrirConexion()
        End If
        Dim consultafiltro, consulta As String

        Select Case filtro
            Case 0
                consultafiltro = " AND p.id_not = @valor"
            Case 1
                consultafiltro = " AND p.parte_presencia_norravex = @valor "
            Case 2
                consultafiltro = " AND p.parte_presencia_norravex IS NULL "
            Case 3
                consultafiltro = " AND p.estado_parte_norravex = 'Rechazado' "
        End Select
        consulta = "SELECT
p.parte_presencia_norravex as PT,
ta.tipo_Actividad_cliente as TAC,
n.n_ot,
n.descripcion,
s.cod_supervisor,
pd.id_jefeequipo as j_e,
e.nombre_completo as jefe_equipo,
p.linea as grupo,
p.fecha,
n.fecha_fin,
p.hcl_N as `H.N.`,
p.hcl_E as `H.E.`,
(p.hcl_N+p.hcl_E) as TOTAL_HORAS,
p.estado_parte_norravex as ESTADO,
n.certificacion,
n.estado_norravex as estado_certificacion,
p.nombre_excel,
n.tipo_actividad,
p.id_parte_presencia_norravex,
p.id_not
FROM gstpr_prod_partes_presencia_norravex as p
LEFT JOIN gstpr_prod_not as n on n.id_not=p.id_not
LEFT JOIN gstpr_prod_tipo_actividad_cliente as ta on ta.id_tipo_actividad_cliente=n.tipo_actividad
LEFT JOIN gstpr_prod_supervisores as s on s.id_supervisor=p.id_supervisor
LEFT JOIN gstpr_prod_produccion as pd on pd.id_not=p.id_not and pd.fecha=p.fecha
LEFT JOIN empleados as e on e.cod_empleado=pd.id_jefeequipo
WHERE p.fecha_eliminar IS NULL AND n.id_asunto = " & Me.asunto & consultafiltro & " GROUP BY p.id_not, p.nombre_excel"

        Dim adaptador As New MySqlConnector.MySqlDataAdapter(consulta, conexionBd.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@valor", valor)
        tabla.Clear()
        adaptador.Fill(tabla)
        conexionBd.cerrarConexion()
        Return tabla
    End Function
    ''' <summary>
    ''' Shared, so it needs no instance. Fills the informe_tarragona resource template by plain text
    ''' replacement of the {{...}} placeholders. The values are inserted as given, without HTML
    ''' encoding. {{documentos}} is always emptied.
    ''' </summary>
    Public Shared Function comvertToHTML(n_ot As String, contrato As String, fecha As String, tag As String, descripcion As String, descripcion_trabajos As String) As String
        Dim adjuntos As New StringBuilder
        Dim contenidoParaMostrar As String = ""

        Dim htmlFile As String = My.Resources.informe_tarragona
        ' The tag points to content id IMG8. It shows only when the message that carries this HTML
        ' embeds a resource with that id.
        contenidoParaMostrar = "<img src='cid:IMG8'/>"


        Dim imageConverter As New ImageConverter()
        Dim imagen_byte As Byte() = DirectCast(imageConverter.ConvertTo(My.Resources.logo_solvirel1, GetType(Byte())), Byte())
        Dim streamImagen As New MemoryStream(imagen_byte)
        Dim imageLink As LinkedResource = New LinkedResource(streamImagen, "image/jpeg")
        imageLink.ContentId = "IMG8"


        Return htmlFile.Trim.Replace("{{imagen2}}", contenidoParaMostrar & "<br>") _
            .Replace("{{not}}", n_ot) _
            .Replace("{{contrato}}", contrato) _
            .Replace("{{fecha}}", fecha) _
            .Replace("{{tag}}", tag) _
            .Replace("{{descripcion}}", descripcion) _
            .Replace("{{descripcion trabajos}}", descripcion_trabajos) _
            .Replace("{{documentos}}", "")

    End Function
    ''' <summary>
    ''' Returns the id and end date of the non-deleted NOTs of the asunto that finished on the given
    ''' date. The result is held in the shared InformeDiarioNotfechafin table.
    ''' </summary>
    Public Function GetDatosInformeOT_fechafin(fecha_fin As String) As DataTable

        Dim conexiones As New Conexion
        If Not conexiones.isOpen Then
            conexiones.abrirConexion()
        End If

        Dim consultas As String = "SELECT 
n.id_not,
n.fecha_fin
FROM gstpr_prod_not as n
WHERE n.fecha_fin = @fecha_fin AND n.fecha_eliminacion IS NULL AND n.id_asunto = " & Me.asunto

        Dim adaptadors As New MySqlConnector.MySqlDataAdapter(consultas, conexiones.conexion)
        adaptadors.SelectCommand.Parameters.AddWithValue("@fecha_fin", fecha_fin)
        InformeDiarioNotfechafin.Clear()
        adaptadors.Fill(InformeDiarioNotfechafin)
        conexiones.cerrarConexion()
        Return InformeDiarioNotfechafin
    End Function
    ''' <summary>
    ''' Reads the fields the report template needs for one NOT. The id is matched without an asunto
    ''' filter, and a deleted or unknown NOT yields an empty table.
    ''' </summary>
    Public Function GetDatosInformeOT(id_not As Integer) As DataTable

        Dim conexiones As New Conexion
        If Not conexiones.isOpen Then
            conexiones.abrirConexion()
        End If

        Dim consultas As String = "SELECT 
n.n_ot,
n.contrato,
n.fecha_fin,
n.tag,
n.descripcion, 
n.descripcion_trabajos 
FROM gstpr_prod_not as n
WHERE n.id_not = " & id_not & " AND n.fecha_eliminacion IS NULL"

        Dim adaptadors As New MySqlConnector.MySqlDataAdapter(consultas, conexiones.conexion)
        InformeDiarioNot.Clear()
        adaptadors.Fill(InformeDiarioNot)
        conexiones.cerrarConexion()
        Return InformeDiarioNot
    End Function
    ''' <summary>
    ''' Summarizes one day's production hours for the asunto. Hours are summed per supervisor, NOT,
    ''' employee and hour type. The supervisor here comes from the NOT, not from the attendance
    ''' report.
    ''' </summary>
    Public Function GetResumenHorasDia(fecha As String) As DataTable
        Dim conexionBd As New Conexion
        If Not conexionBd.isOpen Then
            conexionBd.abrirConexion()
        End If

        ' HAVING horas>0 drops groups whose sum is zero or negative, for example an entry of 4
        ' cancelled by -4.
        Dim query As String = "SELECT 
p.fecha,
n.n_ot,
ta.tipo_Actividad_cliente as Tipo_actividad,
s.cod_supervisor as supervisor,
e.nombre_completo as empleado, 
t.tipo_hora,
sum(p.hcl) AS horas,
p.grabar_cliente as grabar,
n.descripcion
FROM gstpr_prod_produccion as p
LEFT JOIN empleados as e on e.cod_empleado=p.id_empleado
LEFT JOIN gstpr_prod_tipo_hora as t on t.id_tipo_hora=p.id_tipohora
LEFT JOIN gstpr_prod_not AS n on n.id_not=p.id_not
LEFT JOIN gstpr_prod_supervisores AS s on s.id_supervisor=n.id_supervisor
LEFT JOIN gstpr_prod_tipo_actividad_cliente AS ta on ta.id_tipo_actividad_cliente=n.tipo_actividad
WHERE p.id_asunto = " & Me.asunto & " AND p.fecha_elimina IS NULL AND n.fecha_eliminacion IS NULL AND p.fecha= @fecha 
GROUP BY s.cod_supervisor, n.n_ot, e.nombre_completo, p.id_tipohora HAVING horas>0"

        Dim adaptadors As New MySqlConnector.MySqlDataAdapter(query, conexionBd.conexion)
        adaptadors.SelectCommand.Parameters.AddWithValue("@fecha", fecha)
        ResumenHorasDia.Clear()
        adaptadors.Fill(ResumenHorasDia)
        conexionBd.cerrarConexion()
        Return ResumenHorasDia
    End Function
#End Region

End Class
