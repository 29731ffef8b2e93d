' Holds the per-instance state of the Resumen_Asunto form: a client id fixed when the instance is
' created, many DataTable fields, a Hashtable and integer settings whose defaults are set here.
' Field initializers run before the constructor body, so every table already exists, empty, by the
' time InitializeComponent builds the controls. The constructor only sets up the designer
' controls. Dispose releases the designer component container and then always hands off to the
' base Form cleanup.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports DataGridViewAutoFilter
Imports MySqlConnector

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private id_cliente As Integer = IIf(IsNothing(Form_Produccion.id_cliente), cliente_inicio, Form_Produccion.id_cliente)
    ''' <summary>
    ''' The integer -1 is converted implicitly to the string "-1" when the instance is created, so
    ''' code that reads this field sees text, not a number.
    ''' </summary>
    Private t_consulta As String = -1

    ''' <summary>
    ''' Each DataTable starts empty and is created separately for each form instance, so two open
    ''' copies of the form never share rows.
    ''' </summary>
    Private tabla01 As New DataTable
    Private tabla02 As New DataTable
    Private tabla03 As New DataTable
    Private tabla04 As New DataTable
    Private tabla_empl As New DataTable
    Private tabla05 As New DataTable
    ''' <summary>
    ''' Public tables, unlike the Private ones, can be read or replaced by code outside this form.
    ''' </summary>
    Public tabla06 As New DataTable
    Public table04 As New DataTable
    Public table02 As New DataTable
    Public table08 As New DataTable
    Public table09 As New DataTable
    Public table10 As New DataTable
    Public table11 As New DataTable
    Public table12 As New DataTable
    Private tabla07 As New DataTable

    ''' <summary>
    ''' Integer settings that start at 0, with the value held as a number rather than a Boolean.
    ''' </summary>
    Private not_administracion As Integer = 0
    Private tabpage_imporductivos As Integer = 0

    Private todosEmpleados As New DataTable
    Private todosEmpleados2 As New DataTable
    Private todosEmpleados3 As New DataTable
    Private todosSupervisores3 As New DataTable
    Private todossubasuntos3 As New DataTable
    Private todosDiferencias As New DataTable
    Private dt_temp As New DataTable
    Private Empleados_ids As New Hashtable
    Private todossupervisores As New DataTable
    Private todossubasuntos As New DataTable
    Private todosAdministracion As New DataTable
    Private todosAdministracion_1 As New DataTable
    Private todosLineasContrato As New DataTable
    Private todosNot As New DataTable
    Private todosNot2 As New DataTable
    Private todosNot3 As New DataTable
    Private todosHorasNorlalorCybenor As New DataTable
    Public todosInfProduccion As New DataTable
    Private ParteHorasTodosEmpleadosMes As New DataTable
    Private ParteHorasTodosEmpleadosMesINCIDENCIAS As New DataTable
    Private ParteHorasTodosEmpleadosMes1 As New DataTable
    Private ParteHorasTodosEmpleadosMes2 As New DataTable
    Private TodosImporductivos As New DataTable
    Private Todos_Empleados_Imporductivos As New DataTable
    Private Todos_Cod_improd_Imporductivos As New DataTable
    Private Todos_Not_Imporductivos As New DataTable
    Private Todos_Partes_presencia As New DataTable
    Private ResumenHorasDia As New DataTable
    Private InformeDiarioNot As New DataTable
    Private InformeDiarioNotfechafin As New DataTable
    Public EjecutadoCertificadolineasContrato As New DataTable
    Public table_desglose_ot As New DataTable
    Private control_partes_presencia As New DataTable
    Private cuenta_control_partes_presencia As New DataTable
    Private control2_partes_presencia As New DataTable

    ''' <summary>
    ''' Every fijar_ setting starts at 0 when the form opens and is not restored from a previous
    ''' instance.
    ''' </summary>
    Private fijar_partes_presencia_todos As Integer = 0
    Private fijar_partes_presencia_aceptado As Integer = 0
    Private fijar_partes_presencia_pte_aceptacion As Integer = 0
    Private fijar_partes_presencia_terminado As Integer = 0
    Private fijar_partes_presencia_linea As Integer = 0
    Private fijar_partes_presencia_certificado As Integer = 0
    Private fijar_partes_presencia_fecha_fin As Integer = 0
    Private fijar_partes_presencia_fecha_trabajo As Integer = 0
    Private fijar_partes_presencia_estado As Integer = 0
    Private fijar_filtro_ot As Integer = 0
    Private fijar_filtro_partes_presencia As Integer = 0
    Private fijar_filtro_partes_presencia_null As Integer = 0
    Private imprimir_informes_tipo_tarragona As Integer = 0
    Private todosInfProduccionDiaDia As New DataTable
    Private todosDiferenciaProdccEjecutado As New DataTable
    Public fijar_empleado As Integer = 0
    Public fijar_subasunto As Integer = 0
    Public fijar_ot As Integer = 0
    Public empleado_impr As Integer = 0
    ''' <summary>
    ''' The _agrupar settings default to 1, while their matching _impr settings default to 0.
    ''' </summary>
    Public empleado_impr_agrupar As Integer = 1
    Public periodo_impr As Integer = 0
    Public periodo_impr_agrupar As Integer = 1
    Public cod_improductivo_impr As Integer = 0
    Public cod_improductivo_impr_agrupar As Integer = 1
    Public n_ot_impr As Integer = 0
    Public n_ot_impr_agrupar As Integer = 1
    Public top_impr As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is touched, because the designer
    ''' creates the controls there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws, so the
        ' base form still frees its handle and controls.
        Try
            ' Components are released only on an explicit Dispose call, not from finalization, and
            ' only when the designer container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
