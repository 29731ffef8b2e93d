' Declares the designer-generated half of the form class: its container, the split containers,
' buttons and folder dialog it holds, and the public and private fields that store its state.
' Controls are declared WithEvents so that handler methods can attach to them with Handles
' clauses. No field is assigned a value here, so each starts at its type's default.
Imports System.Net.Sockets

Imports System.ComponentModel
Imports MySqlConnector
Imports Renci.SshNet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class NorlalorWeldingBook
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields can be reassigned at run time, and Handles bindings follow the new
    ''' instance.
    ''' </summary>
    Friend WithEvents SplitContainer34 As SplitContainer
    Friend WithEvents SplitContainer33 As SplitContainer
    Friend WithEvents SplitContainer32 As SplitContainer
    Friend WithEvents SplitContainer31 As SplitContainer
    Friend WithEvents Button4 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog

    ''' <summary>
    ''' Public fields can be read or written by any code holding the form; the strings and the
    ''' ArrayList start as Nothing, and the integers start at zero.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    Public asunto_, cliente_, contrato_ As String
    Public id_asunto_, id_cliente_, N_ot_ As Int32, id_acceso, id_ObraGenerica As Integer

    ''' <summary>
    ''' Every Integer declared on this line starts at zero.
    ''' </summary>
    Private Btn_Seleccionar_Isometrico, Btn_Seleccionar_Union, Btn_Seleccionar_Spool, Btn_Seleccionar_Linea, btn_seleccionado, Btn_Seleccionar_Circuito As Integer
    Private Bloqueo_Seleccionar_Isometrico, Bloqueo_Seleccionar_Union, Bloqueo_Seleccionar_Spool, Bloqueo_Seleccionar_Linea, Bloqueo_Seleccionar_Circuito, Bloqueo_seleccionado As Integer
    Private Filtrar_Uniones_Zona As Integer
    ''' <summary>
    ''' Drawing.Point is a structure, so this starts at (0, 0), never Nothing.
    ''' </summary>
    Private mPrevPan1Pos As Drawing.Point
    Private Id_Informe_laboratorio As Integer
    Private Txt_Informe_laboratorio As String
    Private Id_Remesa_laboratorio As Integer
    Private Txt_Remesa_laboratorio As String
    Private Id_laboratorio As Integer
    Private Txt_laboratorio As String
    Private Id_colada As Integer
    Private Txt_colada As String
    Private ventana As String
    Private resultado_provisional, resultado_aceptado_noac As String
    Private sector As String
    Private sector_inicio, sector_fin As String
    Private seleccion_produccion_calidad As Integer
    Private fecha_fabricacion As String
    Private fecha_soldado As String
    Private texto As String
    Private Ver_Remesa_en_Informe As Integer
    Private pdf_para_borrar As String
End Class
