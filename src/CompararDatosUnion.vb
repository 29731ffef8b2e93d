' Defines the fields of a Windows Forms window: its layout panels, split containers, buttons, text
' boxes, labels, a tooltip and two data grids, plus the data tables and integer fields that hold
' its working state. The constructor builds the controls through InitializeComponent. Dispose
' releases the component container before handing off to the base form. The control fields are
' declared WithEvents, so handlers elsewhere in the partial class can bind to them with Handles
' clauses. The public fields let calling code set identifiers, permissions and an estado value on
' the form.
Imports System.ComponentModel
Imports Renci.SshNet.Messages.Authentication
Imports MySqlConnector

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CompararDatosUnion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control is touched. Until it runs, every control
    ''' field below is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws, so the form's own handle is still released.
        Try
            ' When disposing is False, as on a finalizer call, components is skipped and only the
            ' base class cleans up. The IsNot Nothing check covers a form whose container was
            ' never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control to one of them moves its
    ''' Handles-bound event handlers to the new instance.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents Button10 As Button
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Button11 As Button
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Button12 As Button
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents Button21 As Button
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents Button22 As Button
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents Button23 As Button
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents Button25 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents Button30 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents Button32 As Button
    Friend WithEvents TextBox47 As TextBox
    Friend WithEvents Button33 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer5 As SplitContainer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents Button26 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Button28 As Button
    Friend WithEvents Button14 As Button
    ''' <summary>
    ''' Both grids are declared alongside the two DataTables further down. Nothing in this class
    ''' binds them together, so any data binding has to be set up elsewhere.
    ''' </summary>
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Button29 As Button
    Friend WithEvents DataGridView1 As DataGridView

    ''' <summary>
    ''' These are public so code outside the form can assign them. _auth_id and _permisos start as
    ''' Nothing, and the three integers start at 0, until a caller sets them.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto As Integer
    Public id_cliente As Integer
    Public _obra_generica As Integer
    ''' <summary>
    ''' Each form instance gets its own pair of empty DataTables with no columns. They stay empty
    ''' until other code fills them.
    ''' </summary>
    Dim datosUnion As DataTable = New DataTable
    Dim datosAsignacionUnion As DataTable = New DataTable


    ''' <summary>
    ''' The nine sel_ integers all start at 0. Nothing in this class changes them.
    ''' </summary>
    Dim sel_tubero1 As Integer = 0
    Dim sel_tubero2 As Integer = 0
    Dim sel_soldador1 As Integer = 0
    Dim sel_soldador2 As Integer = 0
    Dim sel_material1 As Integer = 0
    Dim sel_material2 As Integer = 0
    Dim sel_wps As Integer = 0
    Dim sel_material_aporte As Integer = 0
    Dim sel_colada_mat_aporte As Integer = 0


    ''' <summary>
    ''' The nine val_ integers mirror the sel_ names one for one. Each starts at -1 instead of 0, so
    ''' an unassigned val_ field can be told apart from its sel_ counterpart's starting value.
    ''' </summary>
    Dim val_tubero1 As Integer = -1
    Dim val_tubero2 As Integer = -1
    Dim val_soldador1 As Integer = -1
    Dim val_soldador2 As Integer = -1
    Dim val_material1 As Integer = -1
    Dim val_material2 As Integer = -1
    Dim val_wps As Integer = -1
    Dim val_material_aporte As Integer = -1
    Dim val_colada_mat_aporte As Integer = -1
    ''' <summary>
    ''' These two tables are public and created empty with the form, so other code can read or fill
    ''' them directly. Neither is ever Nothing unless reassigned.
    ''' </summary>
    Public todosDatosFabricacionPorUnion As New DataTable
    Public todosDatosSeleccionadosPorUnion As New DataTable
    Public estado As String
    ''' <summary>
    ''' Both integers are private and declared on one line, so each starts at 0. Only code inside
    ''' this partial class can set them.
    ''' </summary>
    Private id_union, id_produccion_iso As Integer

End Class
