Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports MySqlConnector

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Produccion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox47 As TextBox
    Friend WithEvents TextBox48 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents TextBox50 As TextBox
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents TextBox52 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents TextBox54 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents TextBox57 As TextBox
    Friend WithEvents TextBox58 As TextBox
    Friend WithEvents TextBox59 As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents TextBox60 As TextBox
    Friend WithEvents TextBox61 As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents TextBox65 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents TextBox66 As TextBox
    Friend WithEvents TextBox67 As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents TextBox68 As TextBox
    Friend WithEvents TextBox69 As TextBox
    Friend WithEvents Label50 As Label
    ''' <summary>
    ''' A single dialog instance is reused, so FileName keeps the previous selection between
    ''' openings.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Button11 As Button
    Friend WithEvents Validar As DataGridViewCheckBoxColumn
    Friend WithEvents T_Hr_n As DataGridViewTextBoxColumn
    Friend WithEvents T_Hr_e As DataGridViewTextBoxColumn
    Friend WithEvents T_Hcl_n As DataGridViewTextBoxColumn
    Friend WithEvents T_Hcl_e As DataGridViewTextBoxColumn
    ''' <summary>
    ''' tnp is also a combo box column and follows the same rule: its value must be in its item
    ''' list.
    ''' </summary>
    Friend WithEvents tnp As DataGridViewComboBoxColumn
    Friend WithEvents CheckBox26 As CheckBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TextBox94 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button48 As Button
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents CheckBox15 As CheckBox
    Friend WithEvents CheckBox16 As CheckBox
    Friend WithEvents Button49 As Button
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Button50 As Button
    Friend WithEvents Button51 As Button
    Friend WithEvents CheckBox17 As CheckBox
    Friend WithEvents CheckBox18 As CheckBox
    Friend WithEvents CheckBox19 As CheckBox
    Friend WithEvents Button52 As Button
    Friend WithEvents Button53 As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents DataGridView9 As DataGridView
    Friend WithEvents CheckBox20 As CheckBox

    Public _auth_id As String
    ''' <summary>
    ''' ArrayList holds Object items, so Contains compares with Equals, and the String "7" does not
    ''' match the Integer 7. The field is Nothing until a list is assigned.
    ''' </summary>
    Public _permisos As ArrayList


    ' _' 14/01/2025 VARIABLES
    Public id_acceso As Integer
    Public id_ot_got_focus As Integer
    Public asunto As Integer
    Private subasunto As Integer
    Private subasunto_inicial As Integer    ' _' 03/02/2025 En esta variable guardo la subasunto inicial que tiene la nota cuando voy al SELECT, para comprobar si hay 
    ' _' que resetear la subasunto a -1 porque antes era traslado y luego cambia a produccion o mantenimiento
    Private nombre_subasunto As String      ' _' Esta variable es para controlar si la subasunto es "Norravex Mantenimiento","Norravex Produccion","Norravex Mantento Preventivo"
    ' _' 25/03/2025 - Si el nombre es TRASLADO establezco la subasunto = 15 (en la tabla de subasuntos)
    Private n_ot As Integer
    ''' <summary>
    ''' Two declarators, each with its own type. cuenta is Integer and starts at 0, while
    ''' cuenta_empleados is an ArrayList that is Nothing until created.
    ''' </summary>
    Private cuenta As Integer
    Public id_obra_generica As Integer
    Public id_cliente As Integer
    Public id_not_cliente As Integer
    Public asunto_ As String       ' _' Para guardar el texto del asunto y saber a qué link ir
    Private id_contrato As String
    Private id_hist_picaje As String
    Private f_picaje As String
    Public n_ot_parterepsol As String
    Public id_n_ot_parterepsol As String
    Public supervisor_parterepsol As String
    Public fecha_parterepsol As String
    Public id_asunto_parterepsol As Integer
    Public contrato_parterepsol As String
    Public cod_contratista_parterepsol As String
    Public tipo_parterepsol As String

    ' ******************** CREAR NOTAS DE PRODUCCION - Variables *********************'
    Public N_ot_2 As Integer
    Public N_ot_2_texto As String

    ' ******************** INTRODUCIR FECHA FIN CERTIFICACIÓN - Variables *********************'
    Public fecha_inicio_certif_norravex As DateTime
    Public fecha_fin_certif_norravex As DateTime
    Public descripcion_certif_norravex As String
    Public tag_certif_norravex As String
    Public id_not_certif_norravex As Integer

    ' ******************** PREVENTIVOS ACTUACIONES Y KPIS - Variables *********************'
    Public total_horas As Decimal   ' _' 03/12/2024 _' He cambiado el tipo de datos ya que al cargar las horas de intervención, de las notas de tipo Norravex Mantenimiento Actuaciones Preventivas, me daba error, de tipo, al multiplicar números con decimal
    Public fecha_inicio_preventivo As String
    Public fecha_fin_preventivo As String

    ' ******************** ENVIO CORREOS DE USUARIOS IMPRODUCTIVOS - Variables *********************'
    Private observ_improductivos As String

    Public cke As String

    Private NombreEmpleado As String
    Private enviarcorreocalidad As String

    ' _' Variables para PARTES DE HORAS NORRAVEX - 09032022 
    Private fecha_fin As Date
    Private tb_select As String
    Private tb_value As String
    Private fila_parte_horas As Integer
    Private columna_parte_horas As Integer
    Private valor_horas As String

    ' _' Variables para PESTAÑA PARTES HORAS - 31m05/2022
    ' _' 21/12/2023 variables para comprobar fichaje empleado durante el día
    Public uno, dos, tres, cuatro, cinco, seis, siete, ocho As String
    Private id_concepto As Integer
End Class
