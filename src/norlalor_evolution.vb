' Windows Form that declares the layout controls of a menu-and-tab screen plus per-session fields
' for ids, permissions and menu data tables. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class norlalor_evolution
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that any Handles clause on these controls binds automatically
    ''' whenever a control is assigned to the field.
    ''' </summary>
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TCmenus As TabControl
    Friend WithEvents M_Inicio As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents TCInicio As TabControl
    Friend WithEvents TPInicio As TabPage
    Friend WithEvents SplitContainer5 As SplitContainer
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents SplitContainer6 As SplitContainer
    Friend WithEvents BT_asunto As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents ToolStripSplitButton1 As ToolStripSplitButton

    ''' <summary>
    ''' _permisos is only declared, so it stays Nothing until some caller assigns a list.
    ''' </summary>
    Public _auth_id As String, _permisos As ArrayList
    Public asunto_ As String              'guarda el idasunto para la consulta de sql
    Public id_asunto_ As Integer              'guarda el N_asunto para la consulta de sql
    Public id_acceso As Integer
    Public cliente_ As String
    Public id_cliente_ As Integer
    Public contrato_ As String
    ''' <summary>
    ''' Both names on this line are Integer and start at 0.
    ''' </summary>
    Public N_ot_, id_ObraGenerica As Integer
    ''' <summary>
    ''' These DataTables are created with the form, so they are never Nothing, but they have no
    ''' columns or rows until filled.
    ''' </summary>
    Private asuntos_permiso As New DataTable
    Private menus As New DataTable
    Private submenu As New DataTable
    Private caracteristicas As New DataTable
    Private pdf_para_borrar As String = Nothing

    ''' <summary>
    ''' The control fields remain Nothing until InitializeComponent runs, so nothing may touch them
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Dispose runs even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, and only if it was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
