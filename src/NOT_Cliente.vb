' Declares part of a Windows Forms window whose controls are held as WithEvents fields, so
' handlers can attach to them through Handles clauses, and whose public fields hold identifiers,
' text and a permission list that other code can assign or read.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend keeps these controls reachable from anywhere in the assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Button14 As Button
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents Label48 As Label
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label47 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents Label46 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label45 As Label
    Friend WithEvents RadioButton21 As RadioButton
    Friend WithEvents RadioButton19 As RadioButton
    Friend WithEvents RadioButton20 As RadioButton
    Friend WithEvents Label50 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Button18 As Button
    Friend WithEvents CheckBox16 As CheckBox
    Friend WithEvents Button50 As Button
    Friend WithEvents Button49 As Button
    Friend WithEvents Button51 As Button
    Friend WithEvents ComboBox21 As ComboBox

#Region "Variables"

    Public _auth_id As String
    ''' <summary>
    ''' ArrayList is untyped, so its items come back as Object and must be cast when read.
    ''' </summary>
    Public _permisos As ArrayList
    Public asunto_, cliente_, contrato_ As String
    ''' <summary>
    ''' These integers start at zero, so zero cannot be told apart from an unassigned value.
    ''' </summary>
    Public id_asunto_, id_cliente_, N_ot_, id_subasunto As Integer
    Public N_ot_texto As String

    ''' <summary>
    ''' A class-level Dim is Private, so this field, unlike the public N_ot_, is visible only inside
    ''' the class.
    ''' </summary>
    Dim n_ot As Integer


    'VALORACIONES

    Public reapertura_, contrato_valoracion As String
    Public id_not_valoracion As Integer
    Public fecha_valoracion As String

    'VALORACION NORRAVEX

    Public total_horas As Decimal
    Public n_ot_parterepsol As String
    Public tag_valor_norravex As String
    Public descripcion_valor_norravex As String
    Dim tipo_not, clasificacion_not, id_concepto As Integer

#End Region

End Class
