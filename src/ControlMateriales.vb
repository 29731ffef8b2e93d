' Partial Windows Forms class holding a form's state: empty DataTables and BindingSources created
' with each instance, integer ids, flags and selection values that start at 0 or -1, and public
' tables and context values other code can set. Dispose releases the designer's component
' container before the base form cleans up.
Imports MySql.Data.MySqlClient
Imports System.Security.AccessControl
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.Design
Imports System.Data.SqlClient
Imports System.Deployment.Internal.CodeSigning
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ControlMateriales
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button29 As Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    Public _obra_generica As Integer
    Public id_asunto As Integer
    Public _auth_id As Integer
    Public id_cliente As Integer
    Public id_acceso As Integer
    Public _permisos As ArrayList

    ''' <summary>
    ''' Each table is created empty along with the form, so it is never Nothing and holds no rows
    ''' until code fills it.
    ''' </summary>
    Dim todoslistaMateriales As New DataTable
    Dim todosTipoMaterialesCliente As New DataTable
    Dim todosTipoUnion As New DataTable
    Dim todosDiametro As New DataTable
    Dim todosDiametro2 As New DataTable
    Dim todosSchedule As New DataTable
    Dim todosRating As New DataTable
    Dim todosClasesMateriales As New DataTable
    Dim todosUnidadesMedida As New DataTable

    Dim bindingsource1 As New BindingSource
    Dim bindingsource2 As New BindingSource
    Dim bindingsource3 As New BindingSource
    Dim bindingsource4 As New BindingSource

    Dim todosListasdeMateriales As New DataTable
    Dim todosListasdeMateriales2nivel As New DataTable
    Public bloqueo_acciones As Integer = 0
    Public todosproveedores As New DataTable
    Public todosRellenarListaMateriales As New DataTable
    Dim seleccion_MTO As Integer = 0
    Dim seleccion_LISTA As Integer = 0
    Dim estado_suministro As Integer = 0
    Dim estado_fabricacion As Integer = 0
    Dim limite_entrega As Integer = 0
    Public TodosDelegaciones As New DataTable

    Dim iddelegacion As Integer

    Public TodosIsometricos As New DataTable
    Dim idisometrico As Integer

    Public TodosSpool As New DataTable
    Dim idspool As Integer

    ''' <summary>
    ''' These two start at -1, unlike the other integer fields, which start at 0.
    ''' </summary>
    Dim id_lista_material_nivel1 As Integer = -1
    Dim id_material_base_datos As Integer = -1

    Dim fecha_limite_lista_seleccionada As String
    ''' <summary>
    ''' The initializer runs during construction, while id_cliente still holds 0, so this gets "0"
    ''' and does not follow later changes to id_cliente.
    ''' </summary>
    Public origenlistamateriales As String = id_cliente

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and only if
            ' the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
