' Holds the per-instance state of a Windows Forms form, along with its construction and teardown.
' The integer fields start at fixed values, mostly -1 or 0. The DataTable fields start as empty
' tables, so every new instance begins with the same settings and no loaded rows. The Public
' integer fields can be read and set from code outside the class, while the Dim fields can only be
' changed inside it. The constructor builds the form's controls, and Dispose releases the
' components container before the base form does its own cleanup.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Net.Mail
Imports MySqlConnector
Imports System.Drawing.Printing


Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts at 1, whereas the material and union-type selection fields declared next start at -1.
    ''' </summary>
    Dim Tipo_Ensayo_Seleccionado As Integer = 1
    Dim Tipo_Material_RU_Seleccionado As Integer = -1
    Dim Tipo_union_RU_Seleccionado As Integer = -1
    Dim AccionesEND As Integer = 0
    Dim Btn_Crear_union As Integer = 0
    Dim Btn_Configurar_union As Integer = 0
    Dim cantidad As Integer = 0
    Dim inicial As Integer = 1
    Dim seleccionar_zona As Integer = -1

    ''' <summary>
    ''' Of the Pantalla_ fields, only Pantalla_Union starts at 1; the others start at 0.
    ''' </summary>
    Dim Pantalla_Isometrico As Integer = 0
    Dim Pantalla_Union As Integer = 1
    Dim Pantalla_Spool As Integer = 0
    Dim Pantalla_Linea As Integer = 0
    Dim Pantalla_circuito As Integer = 0
    Dim imprimir_NormalReducido As Integer = 0
    Dim imprimir_IsoCircuitoLineaSpool As Integer = 0


    ''' <summary>
    ''' Each table is created empty when the form instance is built. It is therefore a valid
    ''' zero-row object, not Nothing, before anything fills it, and each form instance gets its own
    ''' tables.
    ''' </summary>
    Dim todosCategoria As DataTable = New DataTable
    Dim todosServicio As DataTable = New DataTable
    Dim todosEspecificacion As DataTable = New DataTable
    Dim todosMaterial As DataTable = New DataTable
    Dim todosDiametro As DataTable = New DataTable
    Dim todosHoja As DataTable = New DataTable
    Dim todosLinea As DataTable = New DataTable
    Dim todosModulo As DataTable = New DataTable
    Dim todosRating As DataTable = New DataTable
    Dim todosSchedule As DataTable = New DataTable
    Dim todosSystem As DataTable = New DataTable
    Dim todosTipoUnion As DataTable = New DataTable
    Dim todosUnidad As DataTable = New DataTable
    Dim todoszona_trabajo As DataTable = New DataTable
    Dim todosWPS As DataTable = New DataTable

    Dim todosCircuito As DataTable = New DataTable
    Dim todosSpool As DataTable = New DataTable
    Dim todosColadas1 As DataTable = New DataTable
    Dim todosColadas2 As DataTable = New DataTable
    Dim todosColadasMaporte As DataTable = New DataTable


    Dim DesgloseIsometricos As DataTable = New DataTable
    Dim DesgloseIsometricosRevFiltros As DataTable = New DataTable


    Dim cons_isometr As DataTable = New DataTable
    Dim datosIsometrico As DataTable = New DataTable
    Dim datosuniones As DataTable = New DataTable
    Dim TLP_unionesIsometrico As DataTable = New DataTable
    Dim TLP_unionesIsometricoFiltrada As DataTable = New DataTable
    Dim TLP_ensayos As DataTable = New DataTable
    Dim TodosTiposUnion As DataTable = New DataTable
    Dim TodosUnionesTotalesRequeridas As DataTable = New DataTable
    Dim TodosUnionesTotalesfabricadas As DataTable = New DataTable
    Dim TodosLaboratorios As DataTable = New DataTable
    Dim TodosRemesas As DataTable = New DataTable
    Dim TodosInformes As DataTable = New DataTable
    Dim TodosFechasEnd As DataTable = New DataTable
    Dim DatosTablaDocumentos As DataTable = New DataTable
    Dim existe_Rechazo As DataTable = New DataTable
    Dim asuntosvisibles As DataTable = New DataTable
    Dim TodosPruebaCircuitos As DataTable = New DataTable
    Dim UnionesIsometricoDuplicado As DataTable = New DataTable
    Dim datoscircuitos As DataTable = New DataTable
    Dim datoscircuitos1 As DataTable = New DataTable
    Dim todosPiezas1 As DataTable = New DataTable
    Dim todosPiezas2 As DataTable = New DataTable

    Dim todosTipoAislamiento As DataTable = New DataTable
    Dim todosEspesorAislamiento As DataTable = New DataTable
    Dim todosSecEjecucion As DataTable = New DataTable
    Dim todosTipoConexionUnion As DataTable = New DataTable
    Dim todosUnionCritica As DataTable = New DataTable
    Dim todosEmpleados1 As DataTable = New DataTable
    Dim todosEmpleados2 As DataTable = New DataTable
    Dim todosEmpleados3 As DataTable = New DataTable

    Dim placas As Integer = 0
    Dim resultado_sector As Integer = 0
    ''' <summary>
    ''' Starts at 100, while the other counters in this group start at 0.
    ''' </summary>
    Dim calidad_produccion As Integer = 100
    ''' <summary>
    ''' Being Public, these pr_ and cofigurar_ fields may be assigned from outside the form. The
    ''' private fields that share the -1 starting value can only be changed by code in this class.
    ''' </summary>
    Public pr_colada1 As Integer = -1
    Public pr_colada2 As Integer = -1
    Public pr_coladamaporte As Integer = -1
    Public pr_wps As Integer = -1
    Dim pr_tubero As Integer = -1
    Dim pr_soldador1 As Integer = -1
    Dim pr_soldador2 As Integer = -1
    Dim eliminarproduccion As Integer = -1
    Public cofigurar_diametro As Integer = -1
    Dim cofigurar_tipounion As Integer = -1
    Dim cofigurar_ubicacion As Integer = -1
    Public cofigurar_schedule As Integer = -1
    Public cofigurar_rating As Integer = -1
    Dim cofigurar_material As Integer = -1
    Public cofigurar_spool As Integer = -1
    Dim cofigurar_circuito As Integer = -1
    Public cofigurar_Tie_in As Integer = -1
    Public cofigurar_Pieza1 As Integer = -1
    Public cofigurar_Pieza2 As Integer = -1
    Public cofigurar_UnionCritica As Integer = -1
    Public cofigurar_TipoConexionUnion As Integer = -1
    Public cofigurar_observaciones As Integer = -1
    Dim resultado_prueba_circuito As Integer = -1

    ''' <summary>
    ''' InitializeComponent runs first, so the form's controls exist before any other code on this
    ''' instance uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the components
        ' container throws.
        Try
            ' The components container is disposed only on an explicit Dispose call, when
            ' disposing is True, and only if it was created. When disposing is False, this step is
            ' skipped and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
