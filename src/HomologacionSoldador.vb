' A Windows Forms form that declares its controls, public fields a caller fills in, private
' ID/text pairs, DataTables and filter values. The constructor builds the controls. Dispose
' releases the component container before the base form tears down.
Imports System.IO.Path
Imports System.Net.Mail
Imports DataGridViewAutoFilter
Imports MySqlConnector

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HomologacionSoldador
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets any method with a Handles clause attach to the control's
    ''' events whenever the field is assigned.
    ''' </summary>
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Button10 As Button
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents SplitContainer8 As SplitContainer
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents PanelVisorPdf As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btnvisor_5 As Button
    Friend WithEvents btndown_5 As Button
    Friend WithEvents btndoc_5 As Button
    Friend WithEvents SplitContainer9 As SplitContainer
    Friend WithEvents btpqrinf_5 As Button
    Friend WithEvents btpqrend_6 As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Button14 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Button15 As Button
    Friend WithEvents SplitContainer10 As SplitContainer
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button18 As Button

    ''' <summary>
    ''' These public fields have no initializer, so they stay at Nothing or 0 until a caller sets
    ''' them after New.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto_ As String
    Public id_asunto_ As Integer
    Public id_acceso As Integer
    Public cliente_ As String
    Public id_cliente_ As Integer
    Public contrato_ As String
    Public N_ot_ As Integer
    Public id_ObraGenerica As Integer

    ''' <summary>
    ''' Each Integer id and String text pair starts at 0 and Nothing until code assigns it.
    ''' </summary>
    Dim idwps As Integer
    Dim txtwps As String
    Dim idprocesoshomolog As Integer
    Dim txtprocesoshomolog As String
    Dim idpqr As Integer
    Dim txtpqr As String
    Dim iddelegacion As Integer
    Dim txtdelegacion As String
    Dim idlaboratorio As Integer
    Dim txtlaboratorio As String
    Dim idsolicitadopor As Integer
    ''' <summary>
    ''' Each DataTable is created with the form, so none is ever Nothing, but each starts with no
    ''' columns or rows.
    ''' </summary>
    Dim Empleado As New DataTable
    Dim TodosEmpleados As New DataTable
    Dim TodosEmpleados2 As New DataTable
    Dim TodosEmpleados3 As New DataTable
    Dim TodosWPS As New DataTable
    Dim TodosDatosWPS As New DataTable
    Dim TodosPQR As New DataTable
    Dim TodosDelegaciones As New DataTable
    Dim TodosProcesoHomologacion As New DataTable
    Dim TodosLaboratorios As New DataTable
    Dim Todoswpscompatibles As New DataTable
    Dim TodosHomologacionesSoldador As New DataTable
    Dim DatosTablaDocumentos As New DataTable
    Dim datoswpsfiltrosoldador As New DataTable
    'wps filtro para p1 y p2 
    Dim wps_material1 As Integer
    ''' <summary>
    ''' The two thicknesses are Decimal so fractional values survive, while wps_espesort is an
    ''' Integer and drops any fraction assigned to it.
    ''' </summary>
    Dim wps_p1 As Integer
    Dim wps_gtaw As String
    Dim wps_smaw As String
    Dim wps_tipounion As Integer
    Dim wps_diseno As Integer
    Dim wps_espesor1 As Decimal
    Dim wps_espesor2 As Decimal
    Dim wps_espesort As Integer
    Dim wps_p2 As Integer
    Dim wps_material2 As Integer
    Dim convocadosProcHomolog As Integer
    Dim TodosconvocadosProcHomolog As New DataTable
    Dim TodosProcesoHomologacionSoldadores As New DataTable
    ''' <summary>
    ''' This starts at 0 explicitly, so code reading it before any change sees 0.
    ''' </summary>
    Dim VerTodos_SoloAlta As Integer = 0
    Dim pdf_para_borrar As String = Nothing

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents control field is Nothing
    ''' until it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True, meaning Dispose was
            ' called directly and not by the finalizer. Components can be Nothing, so it is
            ' checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base form is still disposed even if
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
