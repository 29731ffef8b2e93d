' Partial Windows Forms class that holds a form's controls and its working state: hour counters,
' -1 code markers, integer flags, string slots and three DataTables, all of them set up before the
' constructor runs. Dispose releases the component container first and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormParteDiario
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' The container is released only on an explicit dispose (disposing is True) and only
            ' if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBox16 As CheckBox
    Friend WithEvents Panel28 As Panel
    Friend WithEvents TextBox98 As TextBox
    Friend WithEvents Panel16 As Panel
    Friend WithEvents CheckBox21 As CheckBox
    Friend WithEvents Panel17 As Panel
    Friend WithEvents TextBox111 As TextBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents SplitContainer3 As SplitContainer

    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto As Integer
    Public id_cliente As Integer
    Public id_obra_generica As Integer
    Private tb_select As String
    Private tb_value As String

    Private fila_parte_horas As Integer
    Public columna_parte_horas As Integer
    Public columna_Seleccionada As Integer
    Private valor_horas As String

    ''' <summary>
    ''' The hour counters start at zero, so totals can build up from a clean state.
    ''' </summary>
    Public h_normales As Integer = 0
    Public h_extras As Integer = 0
    Public h_nocturnas As Integer = 0
    Public h_adm As Integer = 0
    Public h_festivas As Integer = 0
    Public h_reten As Integer = 0
    Public h_taller As Integer = 0
    Public h_improd As Integer = 0
    Public h_incidencia As Integer = 0
    Public h_tnp As Integer = 0
    ''' <summary>
    ''' These three codes start at -1 rather than 0, which keeps them distinct from the zeroed
    ''' counters above.
    ''' </summary>
    Public cod_impro As Integer = -1
    Public motivo_inc As Integer = -1
    Public tnp_ot As Integer = -1
    ''' <summary>
    ''' The tables are created in their initializers, so they are never Nothing, even before the
    ''' constructor body runs.
    ''' </summary>
    Private todosPartesHoras As New DataTable
    Private todosPartesConformar As New DataTable
    Private todosOt_PartesConformar As New DataTable

    Public uno As String = Nothing
    Public dos As String = Nothing
    Public tres As String = Nothing
    Public cuatro As String = Nothing
    Public cinco As String = Nothing
    Public seis As String = Nothing
    Public siete As String = Nothing
    Public ocho As String = Nothing
    Public fijar_asunto As Integer = 0
    Public fijar_subasunto As Integer = 0
    Public fijar_ot As Integer = 0
    Public multiempleado As Integer = 0
    Public fijar_N As Integer = 0
    Public fijar_E As Integer = 0
    Public fijar_T As Integer = 0
    Public fijar_Nc As Integer = 0
    Public fijar_A As Integer = 0
    Public fijar_F As Integer = 0
    Public fijar_R As Integer = 0
    ''' <summary>
    ''' Dim at class level without a modifier makes this field Private, unlike the Public flags
    ''' above.
    ''' </summary>
    Dim Tipo_Hora_Unico As Integer = 0

    Public fijar_cybenor As Integer = 0

    ''' <summary>
    ''' Field initializers have already run when InitializeComponent is called, so counters and
    ''' tables hold their defaults before any control is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
