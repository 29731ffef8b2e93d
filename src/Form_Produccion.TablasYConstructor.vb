' Declares the form's shared state, created empty or zeroed when the form object is built:
' DataTables, lookup hashtables, selection ids and hour totals that the form's other members fill
' and read. The constructor builds the designer controls. Dispose releases the component container
' before the base form's own cleanup.
Imports System.Collections
Imports System.ComponentModel
Imports System.Net.Mime.MediaTypeNames
Imports System.Windows.Forms.ListView
Imports MySqlConnector
Imports Renci.SshNet

Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim p1 As Integer = 0
    ''' <summary>
    ''' Every table field is created empty when the form is constructed, so code can call Rows or
    ''' Clear on it without a Nothing check; the Public ones can also be read or replaced from
    ''' outside the form.
    ''' </summary>
    Dim tabla As DataTable = New DataTable
    Public tabla1 As DataTable = New DataTable
    Dim tabla2 As DataTable = New DataTable
    Dim tabla3 As DataTable = New DataTable
    Dim tabla4 As DataTable = New DataTable
    Dim tabla5 As DataTable = New DataTable
    Dim tabla6 As DataTable = New DataTable
    Dim tabla7 As DataTable = New DataTable
    Dim tabla8 As DataTable = New DataTable
    Dim tabla9 As DataTable = New DataTable
    Dim tabla10 As DataTable = New DataTable
    Dim tabla11 As DataTable = New DataTable
    Dim tabla12 As DataTable = New DataTable
    Public tabla13 As DataTable = New DataTable
    Dim tabla14 As DataTable = New DataTable
    Dim tabla15 As DataTable = New DataTable
    Dim tabla16 As DataTable = New DataTable
    Dim tabla17 As DataTable = New DataTable
    Dim tabla18 As DataTable = New DataTable
    Dim tabla19 As DataTable = New DataTable

    ''' <summary>
    ''' This ArrayList and the Hashtables below hold untyped Object values, so whatever is read back
    ''' from them must be cast.
    ''' </summary>
    Dim cuenta_empleados As New ArrayList()
    Dim id_tipohora_novita As Integer = 0
    Dim subasunto_picaje As Integer = 0
    Dim id_parte_hora As Integer = 0
    Public guardar_Cybenor As Integer = 0
    Public consulta_combobox5 As Integer = 0
    Public valor_combobox5 As Integer = -1
    ''' <summary>
    ''' Declared Int64 unlike the other ids; like valor_combobox5, cod_impro, motivo_inc and tnp_ot,
    ''' it starts at -1 rather than 0.
    ''' </summary>
    Public id_not_nuevo_alta_ As Int64 = -1
    Dim loto As Integer = 0
    Dim Resumen_not As New DataTable
    Dim Resumen_horas As New DataTable
    Dim Resumen_importe As New DataTable
    Dim todosEmpleados As New DataTable
    Dim todosEmpleados1 As New DataTable
    Dim todosEmpleados2 As New DataTable

    Dim todosEmpleadosMultiples As New DataTable
    Dim todosEmpleadosObraGenerica As New DataTable

    Dim Empleados_ids As New Hashtable()
    Public todosnot As New DataTable

    Dim Not_ids As New Hashtable()
    Public todosnotNueva As New DataTable
    Dim todostipoHoraNorravex As New DataTable
    Dim todostipoImproductivos As New DataTable
    Dim todoslineaContrato As New DataTable
    Dim todossupervisores As New DataTable

    Dim TodosUltimoDiaTrabajado As New DataTable
    Dim TodosEmpleadosJefeEquipoDia As New DataTable
    Dim TodosHorasEmpleadosDia As New DataTable
    Dim TodosHoraspreciario As New DataTable
    Dim TodosDocumentosOt As New DataTable
    Dim todosDocumentosSubidosOt As New DataTable
    Dim todosConceptosTipo As New DataTable
    Public tablaceretificaciones As New DataTable

    '----USADAS EN LA CONSULTA DE RESUMEN DE HORAS PICAJES-------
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
    Public cod_impro As Integer = -1
    Public motivo_inc As Integer = -1
    Public tnp_ot As Integer = -1
    '----------------------------------------------------------------

    '-------------===TABLA PARTES_HORAS------------
    Dim todosPartesHoras As New DataTable
    '-------------======================------------

    '----TABLAS USADAS EN CONFORMAR-------
    Dim todosPartesConformar As New DataTable
    Dim todosOt_PartesConformar As New DataTable

    ''' <summary>
    ''' InitializeComponent creates the form's controls, so any setup that touches controls must
    ''' follow this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit Dispose, when disposing is
            ' True; when the method is called with False, only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call sits in Finally so the base form is disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
