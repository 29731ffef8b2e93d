' Holds the state of the Isometrico window, which is split across partial class files: a
' connection object, many DataTables and BindingSources, two hashtables, two array lists, and
' integer counters and flags. Field initializers create or set all of them. Visual Basic runs
' these initializers before the constructor body, so every table and binding source already
' exists, empty, when InitializeComponent builds the designer controls. Handlers raised during
' that setup therefore never meet a Nothing table. Public fields let other code read or replace
' selected tables and the lock flag directly. Dispose releases the designer component container
' before the base Form cleanup.
Imports MySqlConnector

Imports System.ComponentModel


Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    'DIMENSIONAR VARIABLES
    ' Conexión
    Private cnx As Conexion = New Conexion

    ''' <summary>
    ''' Each table starts as an empty DataTable with no columns or rows. Code that reads Rows.Count
    ''' before the table is filled elsewhere in the class gets zero, not a null reference error.
    ''' </summary>
    Private tabla001 As DataTable = New DataTable
    Private tabla002 As DataTable = New DataTable
    Private tabla003 As DataTable = New DataTable
    Private tabla004 As DataTable = New DataTable
    Private tabla005 As DataTable = New DataTable
    Private tabla006 As DataTable = New DataTable

    ''' <summary>
    ''' These tables are private to the form but shared by all its partial files. A table filled in
    ''' one method keeps its rows for another method only while this form instance lives. A new
    ''' instance starts with every table empty again.
    ''' </summary>
    Private tabla As DataTable = New DataTable
    Private tabla_b As DataTable = New DataTable
    Private tabla1 As DataTable = New DataTable
    Private tabla1_b As DataTable = New DataTable

    Private tabla2 As DataTable = New DataTable

    Private tabla2_1 As DataTable = New DataTable
    Private tabla2_2 As DataTable = New DataTable
    Private tabla2_3 As DataTable = New DataTable

    Private tabla3 As DataTable = New DataTable

    Private tabla4 As DataTable = New DataTable
    Private tabla4_1 As DataTable = New DataTable
    Private tabla4_2 As DataTable = New DataTable
    Private tabla4_3 As DataTable = New DataTable

    Private tabla5 As DataTable = New DataTable

    Private tabla6 As DataTable = New DataTable
    Private tabla6_1 As DataTable = New DataTable

    Private tabla7 As DataTable = New DataTable
    Private tabla7_1 As DataTable = New DataTable

    Private tabla8 As DataTable = New DataTable
    Private tabla8_1 As DataTable = New DataTable

    Private tabla9 As DataTable = New DataTable
    Private tabla9_1 As DataTable = New DataTable

    'modificar

    Private tabla10 As DataTable = New DataTable

    Private tabla11 As DataTable = New DataTable

    Private tabla12 As DataTable = New DataTable

    Private tabla13 As DataTable = New DataTable

    Private tabla14 As DataTable = New DataTable

    Private tabla15 As DataTable = New DataTable
    Private tabla15_1 As DataTable = New DataTable

    Private tabla16 As DataTable = New DataTable

    Private tabla17 As DataTable = New DataTable

    Private tabla18 As DataTable = New DataTable

    Private tabla19 As DataTable = New DataTable

    Private tabla20 As DataTable = New DataTable

    Private tabla21 As DataTable = New DataTable

    Private tabla22 As DataTable = New DataTable

    Private tabla23 As DataTable = New DataTable
    ''' <summary>
    ''' The twelve tables tabla23_1 to tabla23_12 are separate instances. Assigning one of these
    ''' variables to another would make both names point at the same table, so clearing one would
    ''' then clear both.
    ''' </summary>
    Private tabla23_1 As DataTable = New DataTable
    Private tabla23_2 As DataTable = New DataTable
    Private tabla23_3 As DataTable = New DataTable
    Private tabla23_4 As DataTable = New DataTable
    Private tabla23_5 As DataTable = New DataTable
    Private tabla23_6 As DataTable = New DataTable
    Private tabla23_7 As DataTable = New DataTable
    Private tabla23_8 As DataTable = New DataTable
    Private tabla23_9 As DataTable = New DataTable
    Private tabla23_10 As DataTable = New DataTable
    Private tabla23_11 As DataTable = New DataTable
    Private tabla23_12 As DataTable = New DataTable

    Private tabla24 As DataTable = New DataTable

    Private tabla25 As DataTable = New DataTable

    Private tabla26 As DataTable = New DataTable

    Private tabla27 As DataTable = New DataTable

    Private tabla28 As DataTable = New DataTable
    Private tabla28_1 As DataTable = New DataTable
    Private tabla28_2 As DataTable = New DataTable

    Private tabla29 As DataTable = New DataTable
    Private tabla29_1 As DataTable = New DataTable
    Private tabla29_2 As DataTable = New DataTable

    Private tabla30 As DataTable = New DataTable

    Private tabla31 As DataTable = New DataTable

    Private tabla32 As DataTable = New DataTable

    Private tabla33 As DataTable = New DataTable

    Private tabla34 As DataTable = New DataTable

    Private tabla35 As DataTable = New DataTable

    Private tabla36 As DataTable = New DataTable

    Private tabla37 As DataTable = New DataTable

    Private tabla38 As DataTable = New DataTable

    Private tabla39 As DataTable = New DataTable
    Private tabla39_1 As DataTable = New DataTable

    Private tabla40 As DataTable = New DataTable

    Private tabla41 As DataTable = New DataTable

    Private tabla42 As DataTable = New DataTable

    Private tabla44 As DataTable = New DataTable

    Private tabla45 As DataTable = New DataTable

    Private tabla46 As DataTable = New DataTable

    Private tabla47 As DataTable = New DataTable
    Private tabla47_1 As DataTable = New DataTable
    Private tabla47_2 As DataTable = New DataTable
    Private tabla47_3 As DataTable = New DataTable

    Private tabla48 As DataTable = New DataTable

    Private tabla49 As DataTable = New DataTable
    Private tabla49_1 As DataTable = New DataTable
    Private tabla49_2 As DataTable = New DataTable
    Private tabla49_3 As DataTable = New DataTable

    Private tabla50 As DataTable = New DataTable
    Private tabla50_1 As DataTable = New DataTable

    Private tabla51 As DataTable = New DataTable

    Private tabla52 As DataTable = New DataTable

    Private tabla53 As DataTable = New DataTable
    Private tabla54 As DataTable = New DataTable
    Private tabla55 As DataTable = New DataTable

    Private tabla56 As DataTable = New DataTable
    Private tabla56_1 As DataTable = New DataTable
    Private tabla56_2 As DataTable = New DataTable
    Private tabla56_3 As DataTable = New DataTable
    Private tabla56_4 As DataTable = New DataTable

    Private tabla57 As DataTable = New DataTable
    Private tabla58 As DataTable = New DataTable
    Private tabla59 As DataTable = New DataTable

    Private tabla60 As DataTable = New DataTable
    Private tabla61 As DataTable = New DataTable
    Private tabla62 As DataTable = New DataTable
    Private tabla63 As DataTable = New DataTable
    Private tabla64 As DataTable = New DataTable
    Private tabla65 As DataTable = New DataTable
    Private tabla66 As DataTable = New DataTable
    Private tabla67 As DataTable = New DataTable
    Private tabla68 As DataTable = New DataTable
    Private tabla69 As DataTable = New DataTable

    Private tabla70 As DataTable = New DataTable
    Private tabla71 As DataTable = New DataTable

    Private tabla72 As DataTable = New DataTable

    Private tabla73 As DataTable = New DataTable

    Private tabla74 As DataTable = New DataTable

    Private tabla75 As DataTable = New DataTable

    Private tabla76 As DataTable = New DataTable

    Private tabla77 As DataTable = New DataTable

    ''' <summary>
    ''' tabla03 and tabla04 are public, unlike the private tabla003 and tabla004 above. Despite the
    ''' similar names they are distinct tables, so filling one leaves the other untouched. Outside
    ''' code can also replace these references entirely.
    ''' </summary>
    Public tabla03 As DataTable = New DataTable
    Public tabla04 As DataTable = New DataTable

    'end modificar

    Private s0 As Integer = 0
    ''' <summary>
    ''' The counters s0 to s11 and the cod_ values below are plain Integer fields that start at
    ''' zero. Zero is therefore indistinguishable from a value that was never set.
    ''' </summary>
    Private s1 As Integer = 0
    Private s2 As Integer = 0
    Private s3 As Integer = 0
    Private s4 As Integer = 0
    Private s5 As Integer = 0
    Private s6 As Integer = 0
    Private s7 As Integer = 0
    Private s8 As Integer = 0
    Private s9 As Integer = 0
    Private s10 As Integer = 0
    Private s11 As Integer = 0

    Private cod_01 As Integer = 0
    Private cod_02 As Integer = 0
    Private cod_03 As Integer = 0
    Private cod_04 As Integer = 0
    Private cod_05 As Integer = 0
    Private cod_06 As Integer = 0
    Private cod_07 As Integer = 0
    Private cod_08 As Integer = 0

    ''' <summary>
    ''' Declared as Integer rather than Boolean and starting at zero. Its value persists across
    ''' calls for the life of the form instance.
    ''' </summary>
    Private activar_ubicacion As Integer = 0

    ''' <summary>
    ''' Created without a DataSource, so any control bound through it shows nothing until a table is
    ''' assigned. Assigning one later lets bound controls refresh without rebinding each control.
    ''' </summary>
    Private bindingsource_6 As BindingSource = New BindingSource

    Private guardar_rechazos As Integer = 0
    ''' <summary>
    ''' Hashtable stores keys and values as Object, so lookups need conversions. Reading an absent
    ''' key returns Nothing instead of throwing. Add throws ArgumentException on a duplicate key,
    ''' whereas assigning through the indexer overwrites the existing entry.
    ''' </summary>
    Private ht As Hashtable = New Hashtable()
    Private ht2 As Hashtable = New Hashtable()

    ''' <summary>
    ''' Both integer markers start at zero and keep whatever value methods elsewhere in the class
    ''' leave in them.
    ''' </summary>
    Private cambio As Integer = 0
    Private valor_fabricacion_modificado As Integer = 0

    ''' <summary>
    ''' These lookup tables begin empty and share the form's lifetime, so data loaded into them once
    ''' stays available to every later handler of the same instance.
    ''' </summary>
    Private todosEmpleados1 As DataTable = New DataTable
    Private todosEmpleados2 As DataTable = New DataTable
    Private todosIngenieria As DataTable = New DataTable
    Private todosstandart As DataTable = New DataTable
    Private todosclass As DataTable = New DataTable

    Private todos_name As DataTable = New DataTable
    Private todos_name2 As DataTable = New DataTable
    Private todos_nameinversa As DataTable = New DataTable

    Private todoselementos As DataTable = New DataTable
    Private todosvariantes As DataTable = New DataTable

    Private todosVariables As DataTable = New DataTable

    Private todoselementosSoportes As DataTable = New DataTable
    Private todosDatosSoportesProyecto As DataTable = New DataTable
    Private todosDatosSoportesProyecto2 As DataTable = New DataTable
    Private todosSoportesProyecto As DataTable = New DataTable
    Private todosDatosSoportesProyectoRevision_n As DataTable = New DataTable
    Private todosdatosfabricacion As DataTable = New DataTable

    Private todosIsometricosPrioridad As DataTable = New DataTable

    Private todosZonasPrioridad As DataTable = New DataTable

    Private todosTipoSoportePrioridad As DataTable = New DataTable

    Private DatosOrdenFabricacion As DataTable = New DataTable

    Private todosOrdenFabricacion As DataTable = New DataTable

    Private todosDelegaciones As DataTable = New DataTable

    ''' <summary>
    ''' Public, so another form or module can fill or read this table through the Isometrico
    ''' instance without going through a method.
    ''' </summary>
    Public todosExcelNuevaPlantilla As DataTable = New DataTable

    Private todosLineas As DataTable = New DataTable

    Private todosProntuario As DataTable = New DataTable

    Private ElementosNuevoSoporte As DataTable = New DataTable
    'pesos
    Private todosDiametrosPlanillas As DataTable = New DataTable

    ''' <summary>
    ''' Also public; outside code can replace this reference, and the form then works with the new
    ''' table.
    ''' </summary>
    Public todosproveedores As DataTable = New DataTable

    ''' <summary>
    ''' ArrayList holds items as Object, so numbers stored in total_peso_elemento come back boxed
    ''' and must be converted before arithmetic. Both lists start empty with Count zero.
    ''' </summary>
    Private elemento_a_pesar As ArrayList = New ArrayList()
    Private total_peso_elemento As ArrayList = New ArrayList()

    Private todosIsometricos As DataTable = New DataTable

    Private DesgloseIsometricos As DataTable = New DataTable

    Private DesgloseIsometricosRev As DataTable = New DataTable

    Private DesgloseIsometricosRevFiltros As DataTable = New DataTable

    Private todoslistaMateriales As DataTable = New DataTable
    Private todosTipoMaterialesCliente As DataTable = New DataTable
    Private todosTipoUnion As DataTable = New DataTable
    Private todosDiametro As DataTable = New DataTable
    Private todosSchedule As DataTable = New DataTable
    Private todosRating As DataTable = New DataTable
    Private todosClasesMateriales As DataTable = New DataTable
    Private todosUnidadesMedida As DataTable = New DataTable

    ''' <summary>
    ''' These three binding sources also start without a DataSource and are independent of
    ''' bindingsource_6.
    ''' </summary>
    Private bindingsource1 As BindingSource = New BindingSource
    Private bindingsource2 As BindingSource = New BindingSource
    Private bindingsource3 As BindingSource = New BindingSource

    Private todosListasdeMateriales As DataTable = New DataTable
    Private todosListasdeMateriales2nivel As DataTable = New DataTable

    ''' <summary>
    ''' Public so other code can set it; it starts at zero on every new form instance.
    ''' </summary>
    Public bloqueo_acciones As Integer = 0
    ''' <summary>
    ''' Takes the value of id_cliente when the instance is built, before InitializeComponent runs.
    ''' String is immutable, so later changes to id_cliente are not reflected here unless this field
    ''' is reassigned.
    ''' </summary>
    Public origenlistamateriales As String = id_cliente

    ''' <summary>
    ''' By the time this body runs, every field initializer above has already executed, so the
    ''' controls built by InitializeComponent can be bound to the empty tables and binding sources
    ''' at once.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws, so the base form still releases its own resources.
        Try
            ' When disposing is False the call comes from finalization, and managed objects such
            ' as the container must be left alone. The Nothing check covers a form whose designer
            ' created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
