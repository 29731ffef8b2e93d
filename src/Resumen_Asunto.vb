' Declares the controls of a Windows Forms window and its instance state: charts, a grid, and
' text, combo, radio, label and button controls held in WithEvents fields, public fields that any
' code holding the form can set, and private arrays, integers and a flag.
Imports MySqlConnector
Imports System.Linq.Expressions


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is WithEvents, so handler methods in other parts of this partial class
    ''' can bind through Handles clauses, and assigning a new control to a field moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents RadioButton10 As RadioButton
    Friend WithEvents RadioButton9 As RadioButton
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Chart5 As DataVisualization.Charting.Chart
    Friend WithEvents Chart6 As DataVisualization.Charting.Chart
    Friend WithEvents Chart3 As DataVisualization.Charting.Chart
    Friend WithEvents Chart4 As DataVisualization.Charting.Chart
    Friend WithEvents Label17 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents Button11 As Button
    Friend WithEvents bt_mot_modificar As Button
    Friend WithEvents bt_mot_supervisor As Button
    Friend WithEvents cb_mot_supervisor As ComboBox
    Friend WithEvents bt_mot_subasunto As Button
    Friend WithEvents cb_mot_subasunto As ComboBox
    Friend WithEvents bt_mot_jefe_equipo As Button
    Friend WithEvents cb_mot_jefe_equipo As ComboBox
    Friend WithEvents cb_mot_not_nueva As ComboBox
    Friend WithEvents Button58 As Button
    Friend WithEvents dtg_lineas_modificar As DataGridView
    Friend WithEvents Label126 As Label
    Friend WithEvents Label125 As Label
    Friend WithEvents Label124 As Label
    Friend WithEvents Label123 As Label
    Friend WithEvents Label122 As Label
    Friend WithEvents TextBox290 As TextBox
    Friend WithEvents TextBox291 As TextBox
    Friend WithEvents TextBox292 As TextBox
    Friend WithEvents TextBox293 As TextBox
    Friend WithEvents Label121 As Label
    Friend WithEvents TextBox286 As TextBox
    Friend WithEvents TextBox287 As TextBox
    Friend WithEvents TextBox288 As TextBox
    Friend WithEvents TextBox289 As TextBox
    Friend WithEvents Label120 As Label
    Friend WithEvents TextBox282 As TextBox
    Friend WithEvents TextBox283 As TextBox
    Friend WithEvents TextBox284 As TextBox
    Friend WithEvents TextBox285 As TextBox

    ''' <summary>
    ''' These are plain public fields, not properties, so writes from outside the form happen with
    ''' no check; _permisos is an untyped ArrayList, so its items come back as Object and need a
    ''' cast.
    ''' </summary>
    Public _auth_id As String
    Public _permisos As ArrayList
    ''' <summary>
    ''' One As clause covers every name in the statement, so both names here are String and both on
    ''' the next line are Integer.
    ''' </summary>
    Public asunto_, resumen_ As String
    Public id_asunto_, id_acceso As Integer
    Public cliente_inicio As Integer

    ''' <summary>
    ''' Class-level Dim makes these private; the arrays stay Nothing until assigned, and the
    ''' integers and flag start at zero and False.
    ''' </summary>
    Dim matriz_produccion As String()
    Dim matriz_produccion_horas As String()
    Dim desplazamiento_x As Integer
    Dim desplazamiento_y As Integer
    Dim Arrastre As Boolean

End Class
