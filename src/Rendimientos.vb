' Declares a Windows Forms window with many buttons and text boxes, two date pickers, three grids
' and the fields that keep query results and filter text between events. Dispose releases the
' components container and then the base form. The constructor runs InitializeComponent. Every
' DataTable field is created empty along with the form, so code reading one before it is filled
' gets a table with no rows and no columns rather than Nothing.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports DataGridViewAutoFilter
Imports Renci.SshNet
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rendimientos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only when disposing is True, meaning an explicit Dispose
            ' call rather than finalization, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This is in Finally so the base Form cleanup still runs if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind handlers to these controls, and assigning a new control
    ''' to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Button32 As Button
    Friend WithEvents Button40 As Button
    Friend WithEvents Button39 As Button
    Friend WithEvents Button38 As Button
    Friend WithEvents Button45 As Button
    Friend WithEvents Button43 As Button
    Friend WithEvents Button42 As Button
    Friend WithEvents Button41 As Button
    Friend WithEvents Button36 As Button
    Friend WithEvents Button35 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents Button30 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents Button37 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label5 As Label
    Friend WithEvents Button46 As Button
    Friend WithEvents Button44 As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents DataGridView3 As DataGridView


    Public _auth_id, asunto_, cliente_, contrato_ As String
    ''' <summary>
    ''' An ArrayList stores its items as Object, so readers must cast each element.
    ''' </summary>
    Public _permisos As ArrayList
    Public id_asunto_, id_cliente_, N_ot_, id_ObraGenerica As Integer

    ''' <summary>
    ''' Only the last variable in each of these Dim lines gets the -1 initializer. The other five
    ''' start at 0, the Integer default.
    ''' </summary>
    Dim rdto_btn_empleado, rdto_btn_jefeequipo, rdto_btn_supervisor, rdto_btn_subasunto, rdto_btn_periodo As Integer, rdto_btn_seleccionado As Integer = -1
    ''' <summary>
    ''' comp_btn_seleccionado alone starts at -1, and the five before it start at 0.
    ''' </summary>
    Dim comp_btn_empleado, comp_btn_jefeequipo, comp_btn_supervisor, comp_btn_subasunto, comp_btn_periodo As Integer, comp_btn_seleccionado As Integer = -1
    ''' <summary>
    ''' rdto_btn_consultaEconomica alone starts at -1, and the five before it start at 0.
    ''' </summary>
    Dim rdto_btn_certificado, rdto_btn_ejecutado, rdto_btn_combinado, rdto_btn_comparado, rdto_btn_otro As Integer, rdto_btn_consultaEconomica As Integer = -1
    Dim ConsultaCompleta As New DataTable
    Dim ConsultaEconomica As New DataTable
    Dim ConsultaGetSeleccionada As New DataTable
    Dim ConsultaGetDatosEmpleado As New DataTable
    Dim ConsultaGetDatosenDias As New DataTable
    Dim ConsultaGetDatosenHoras As New DataTable
    Private ConsultaAgrupada As New DataTable
    Private resultado_ot_intervenida As New DataTable
    Private resultadoAgruparConsultaEconomica As New DataTable
    Private DatosOtIntervenidas As New DataTable
    Private ResumenCuentaOT As New DataTable
    ''' <summary>
    ''' This is separate storage from the public id_ObraGenerica, so assigning one leaves the other
    ''' unchanged.
    ''' </summary>
    Private obragenerica As Integer
    ''' <summary>
    ''' These have no initializer, so they hold Nothing until assigned.
    ''' </summary>
    Private f_inicio, f_fin As String

    ''' <summary>
    ''' Setting these to Nothing explicitly matches the String default.
    ''' </summary>
    Dim texto_sql_consulta_seleccionada As String = Nothing
    Dim texto_sql_datos_ot_intervenida As String = Nothing
    Dim texto_sql_cuenta_ot As String = Nothing

    Dim consultadatosseleccionados As New DataTable
    Dim consultadatosotintervenidas As New DataTable
    Dim consultacuentaot As New DataTable

    Dim datos_ind_rendimiento As New DataTable


    Dim titulo As String
    ''' <summary>
    ''' These filter strings start as empty strings, so String methods can be called on them before
    ''' assignment. cnslt_periodo and cnslt_periodo1 start as Nothing, so a method call on either
    ''' throws until it is set.
    ''' </summary>
    Private cnslt_filtro As String = ""
    Private cnslt_filtro2 As String = ""
    Private cnslt_filtro3 As String = ""
    Private cnslt_cert_ejec As String = ""
    Private cnslt_porOT As String = ""
    Private cnslt_porOT1 As String = ""
    Private cnslt_periodo, cnslt_periodo1 As String

    Private cnslt_comparar As String = ""
    Private cnslt_comparar2 As String = ""
    Private cnslt_comparar3 As String = ""

    Private tb_resultadoporot As New DataTable
    Private tb_resultadocomparado As New DataTable

    ''' <summary>
    ''' Unlike the other result tables, this one is Public, so code outside the form can read or
    ''' replace it.
    ''' </summary>
    Public tb_resultado As New DataTable

    ''' <summary>
    ''' The constructor only calls InitializeComponent, which has to run before any control field is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
