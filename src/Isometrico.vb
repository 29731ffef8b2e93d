' Declares the designer-generated partial class for the Windows Forms form Isometrico. It holds
' the form's controls (tab pages, combo boxes, labels, text boxes, date pickers, check and radio
' buttons, buttons, group boxes and two data grids) along with a set of per-form state fields.
' Those fields keep integer identifiers, dates, permission entries and status strings. The class
' inherits Form, so the Windows Forms model governs its lifetime.
Imports Renci.SshNet
Imports System.DirectoryServices
Imports System.Security.Principal
Imports System.Data.OleDb
Imports System.Threading
Imports DataGridViewAutoFilter

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Isometrico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components that are not controls; it has no initializer, so
    ''' it stays Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles bind to these controls' events, and assigning
    ''' a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents DateTimePicker5 As DateTimePicker
    Friend WithEvents DateTimePicker4 As DateTimePicker
    Friend WithEvents DateTimePicker3 As DateTimePicker
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TabControl4 As TabControl
    Friend WithEvents TabPage19 As TabPage
    Friend WithEvents Button14 As Button
    Friend WithEvents Label32 As Label
    Friend WithEvents DateTimePicker9 As DateTimePicker
    Friend WithEvents Label29 As Label
    Friend WithEvents ComboBox22 As ComboBox
    Friend WithEvents RadioButton71 As RadioButton
    Friend WithEvents RadioButton70 As RadioButton
    Friend WithEvents DataGridView22 As DataGridView

    ''' <summary>
    ''' Dim at class level makes this reader field Private, like the explicitly Private fields
    ''' below.
    ''' </summary>
    Dim lect As MySqlConnector.MySqlDataReader
    Private idensayo As Integer
    Private cliente As Integer
    ''' <summary>
    ''' Each name carries its own As Integer, so all four are Integer and start at 0 until set.
    ''' </summary>
    Public _obra_generica As Integer, _asunto As Integer, _auth_id As Integer, id_cliente As Integer
    Public id_acceso As Integer
    ''' <summary>
    ''' ArrayList is untyped, so entries come out as Object and callers must cast them.
    ''' </summary>
    Public _permisos As ArrayList
    ''' <summary>
    ''' These Public strings start as Nothing, not an empty string, so callers should check for
    ''' Nothing before using them.
    ''' </summary>
    Public _id_imprimir As String
    Public _id_imprimir_nombre_archivo As String
    Public _id_imprimir_remesa As String
    Public _id_imprimir_Normal_Reducido As String
    Public oficio As String, localizacion As String, isometrico As String
    ''' <summary>
    ''' Unlike the designer fields, this RadioButton reference is not WithEvents, so assigning it
    ''' attaches no Handles-based handlers.
    ''' </summary>
    Private rbutonUbicacion As RadioButton
    Private tab_select As Integer
    Private sectores_liberados As Integer

    Private localizadory As Integer
    Private nombrex As String
    Private remesa_informe As String
    ''' <summary>
    ''' Date is a value type, so these fields hold the default Date rather than Nothing, and a
    ''' Nothing check cannot tell whether they were set.
    ''' </summary>
    Private fecha_ensayo As Date
    Private fecha_soldado As Date
    Private fecha_armado As Date
    Private codigo_elemento_listado_materiales As Integer
    Private codigo_material As Integer
    Private codigo_despiece As Integer
    ''' <summary>
    ''' The two names on this line have different types, Integer and String, because each carries
    ''' its own As clause.
    ''' </summary>
    Private union_produccion As Integer, valor_produccion As String
    ''' <summary>
    ''' In this form of declaration, the single trailing As Integer applies to all four names.
    ''' </summary>
    Private id_soporte_proyecto, id_soporte_ingenieria, id_variante_soporte_ingenieria, revision_standart_ingenieria As Integer
    Private MaximaRevision As Integer
    Private OrdenFabricacion As Integer
    Private tipo_elemento As Integer
    Private IdRevisionSoporte As Integer
    ''' <summary>
    ''' The trailing As String makes all five names Strings, each starting as Nothing.
    ''' </summary>
    Private end_pendientes, orden_en_fabricacion, orden_fabricada, orden_cancelada, filtro As String
    Private posY_nuevo_elemento As Integer

End Class
