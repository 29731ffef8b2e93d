' Form class that declares its per-instance state: thirteen numbered DataTable fields, nine more
' DataTables, three counters, a flag and a string. The constructor builds the designer controls,
' and Dispose releases the designer's component container before the base form tears itself down.
Partial Public Class NOT_Cliente
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public actualizar_not_form_produccion As Integer = 0
    Dim tabla As New DataTable
    Dim tabla1 As New DataTable
    Dim tabla2 As New DataTable
    Dim tabla3 As New DataTable
    Dim tabla4 As New DataTable
    Dim tabla5 As New DataTable
    Dim tabla6 As New DataTable
    Dim tabla7 As New DataTable
    Dim tabla8 As New DataTable
    Dim tabla9 As New DataTable
    Dim tabla10 As New DataTable
    Dim tabla11 As New DataTable
    Dim tabla12 As New DataTable

    Dim s0 As Integer = 0
    Dim s1 As Integer = 0
    Dim s2 As Integer = 0

    ''' <summary>
    ''' This starts as the four-letter text "Null", not Nothing, so code testing it must compare
    ''' strings.
    ''' </summary>
    Dim fecha_fin_oculta As String = "Null"
    Dim p1 As Integer = 0

    Public todosnot As New DataTable
    Dim todossubasuntos As New DataTable
    Dim todosclasificacion As New DataTable
    Dim todostipo_actividad As New DataTable
    Dim todostipo_not As New DataTable
    Dim todoslineaContrato As New DataTable
    Dim todossupervisores As New DataTable
    Dim todosprecargartnp As New DataTable
    Dim todosConceptosTipo As New DataTable

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit Dispose call, and only if it
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form is still disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
