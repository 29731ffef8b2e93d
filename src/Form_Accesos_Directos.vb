' Loads the subjects this user may see into ComboBox23 and hides every shortcut button whose Tag
' is not among the user's permissions. Each button click first checks that a subject is chosen. It
' then copies the session values (user id, permissions, access id) and the chosen subject's code,
' client and generic-work fields onto the default instance of one module form, and shows that
' form. The dato helper reads those subject fields from the selected row. Closing this form writes
' the exit time on the access row before the thread's message loop is stopped.
Imports MySqlConnector

''' <summary>
''' Shortcuts panel opened by the login (Formulario_Acceso): the user picks an asunto in ComboBox23 and opens a module.
''' Each module's button carries in its Tag the permission slug (table permissions) that makes it visible.
''' Closing the panel ends the session (gstpr_acceso.fecha_salida) and the program.
''' </summary>
Public Class Form_Accesos_Directos
    ''' <summary>
    ''' The caller must set these three fields before Show. Load reads _permisos, and every button
    ''' forwards all three unchanged to the module form it opens.
    ''' </summary>
    Public _auth_id As String
    ''' <summary>
    ''' Holds the permission slugs matched against each button's Tag with ArrayList.Contains, which
    ''' compares by Equals. A tag must therefore match an entry of the same type and value. If this
    ''' list is Nothing, Load throws when it reaches the first button.
    ''' </summary>
    Public _permisos As ArrayList
    Public id_acceso As Integer

    Private Sub Form_Accesos_Directos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Asuntos que el usuario puede ver (nombre, codigo, id_cliente, obra_generica)
        Dim consultas As New ConsultasNorlalorWeldingBook("0", _auth_id, "0", "0")
        ' DisplayMember and ValueMember are set before DataSource, so the items are bound with the
        ' name shown and the code as value from the start.
        ComboBox23.DisplayMember = "nombre"
        ComboBox23.ValueMember = "codigo"
        ComboBox23.DataSource = consultas.asuntosvisiblesporusuario()
        'Un acceso directo por módulo, solo si el usuario tiene su permiso
        For Each bt As Button In FlowLayoutPanel1.Controls
            ' A button is shown only when its Tag appears in _permisos. Any button not found there
            ' stays hidden, whatever its designer Visible setting was.
            bt.Visible = _permisos.Contains(bt.Tag)
        Next
    End Sub

    'Dato del asunto elegido en ComboBox23 (0 si no tiene)
    Private Function dato(columna As String) As Integer
        ' SelectedItem is a DataRowView because the combo is bound to a DataTable. Callers run
        ' asunto_elegido first, because a Nothing selection would fail on the indexer below.
        Dim fila As DataRowView = ComboBox23.SelectedItem
        ' A DBNull cell, for example a subject with no client, becomes 0. Any other value is
        ' converted to Integer on return, so a non-numeric column would throw.
        If IsDBNull(fila(columna)) Then Return 0
        Return fila(columna)
    End Function

    Private Function asunto_elegido() As Boolean
        ' Every module button calls this guard first, so no field of a module form is overwritten
        ' while nothing is selected.
        If ComboBox23.SelectedItem Is Nothing Then
            MsgBox("Seleccione un asunto.", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not asunto_elegido() Then Exit Sub
        ' The values are written before Show, so the module's Load handler sees them. If that form
        ' is already open, Show does not raise Load again, and the form keeps running with the new
        ' field values.
        Form_Produccion._auth_id = _auth_id
        Form_Produccion._permisos = _permisos
        Form_Produccion.id_acceso = id_acceso
        ' asunto gets the subject code, while asunto_ gets the text shown in the combo. Other
        ' modules receive the same two values under their own field names.
        Form_Produccion.asunto = dato("codigo")
        Form_Produccion.asunto_ = ComboBox23.Text
        Form_Produccion.id_cliente = dato("id_cliente")
        Form_Produccion.id_obra_generica = dato("obra_generica")
        Form_Produccion.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not asunto_elegido() Then Exit Sub
        Isometrico._auth_id = _auth_id
        Isometrico._permisos = _permisos
        Isometrico.id_acceso = id_acceso
        Isometrico._asunto = dato("codigo")
        Isometrico.id_cliente = dato("id_cliente")
        Isometrico._obra_generica = dato("obra_generica")
        Isometrico.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Not asunto_elegido() Then Exit Sub
        NorlalorWeldingBook._auth_id = _auth_id
        NorlalorWeldingBook._permisos = _permisos
        NorlalorWeldingBook.id_acceso = id_acceso
        NorlalorWeldingBook.id_asunto_ = dato("codigo")
        NorlalorWeldingBook.asunto_ = ComboBox23.Text
        NorlalorWeldingBook.id_cliente_ = dato("id_cliente")
        NorlalorWeldingBook.id_ObraGenerica = dato("obra_generica")
        NorlalorWeldingBook.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Not asunto_elegido() Then Exit Sub
        ControlMateriales._auth_id = _auth_id
        ControlMateriales._permisos = _permisos
        ControlMateriales.id_acceso = id_acceso
        ControlMateriales.id_asunto = dato("codigo")
        ControlMateriales.id_cliente = dato("id_cliente")
        ControlMateriales._obra_generica = dato("obra_generica")
        ControlMateriales.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Not asunto_elegido() Then Exit Sub
        HomologacionSoldador._auth_id = _auth_id
        HomologacionSoldador._permisos = _permisos
        HomologacionSoldador.id_acceso = id_acceso
        HomologacionSoldador.id_asunto_ = dato("codigo")
        HomologacionSoldador.asunto_ = ComboBox23.Text
        HomologacionSoldador.id_cliente_ = dato("id_cliente")
        HomologacionSoldador.id_ObraGenerica = dato("obra_generica")
        HomologacionSoldador.Show()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If Not asunto_elegido() Then Exit Sub
        Check_List._auth_id = _auth_id
        Check_List._permisos = _permisos
        Check_List.id_acceso = id_acceso
        Check_List.asunto = dato("codigo")
        Check_List.id_cliente = dato("id_cliente")
        Check_List._obra_generica = dato("obra_generica")
        Check_List.Show()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If Not asunto_elegido() Then Exit Sub
        norlalor_evolution._auth_id = _auth_id
        norlalor_evolution._permisos = _permisos
        norlalor_evolution.id_acceso = id_acceso
        norlalor_evolution.id_asunto_ = dato("codigo")
        norlalor_evolution.id_cliente_ = dato("id_cliente")
        norlalor_evolution.id_ObraGenerica = dato("obra_generica")
        norlalor_evolution.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If Not asunto_elegido() Then Exit Sub
        OrdenFabricacionIsometrico._auth_id = _auth_id
        OrdenFabricacionIsometrico._permisos = _permisos
        OrdenFabricacionIsometrico.id_acceso = id_acceso
        OrdenFabricacionIsometrico.asunto = dato("codigo")
        OrdenFabricacionIsometrico.id_cliente = dato("id_cliente")
        OrdenFabricacionIsometrico._obra_generica = dato("obra_generica")
        OrdenFabricacionIsometrico.Show()
    End Sub

    'Al cerrar el panel se registra la salida del acceso y se cierra el programa (el formulario de acceso sigue oculto)
    Private Sub Form_Accesos_Directos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim cnx As New Conexion
        If Not cnx.isOpen Then cnx.abrirConexion()
        ' The exit time comes from the database clock through Now(), and only the row whose
        ' id_acceso equals this session's value is updated.
        Dim cmd As New MySqlCommand("UPDATE gstpr_acceso SET fecha_salida = Now() WHERE id_acceso = @id_acceso", cnx.conexion)
        cmd.Parameters.AddWithValue("@id_acceso", id_acceso)
        cmd.ExecuteNonQuery()
        cnx.cerrarConexion()
        ' This runs after the update and the close, so the exit time is already written when the
        ' thread's message loop stops.
        Application.ExitThread()
    End Sub
End Class
