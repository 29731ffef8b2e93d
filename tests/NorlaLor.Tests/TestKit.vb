Imports System.Reflection
Imports System.Threading
Imports MySqlConnector

''' <summary>
''' Helpers shared by the tests: the program's default form instances, its private handlers, the database of the local
''' MariaDB (scripts/servers.sh) and the message boxes a handler shows, which are answered and recorded, never left open.
''' </summary>
Public Module TestKit

    ''' <summary>Texts of the message boxes shown since the last Reset, in order.</summary>
    Public ReadOnly Mensajes As New List(Of String)
    Private WithEvents vigilante As System.Windows.Forms.Timer
    ''' <summary>The answer given to the next message boxes (OK/Yes by default).</summary>
    Public Respuesta As DialogResult = DialogResult.OK

    ''' <summary>Spanish culture, message boxes answered, and a clean list of messages. Call at the start of each test.</summary>
    Public Sub Preparar()
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
        Mensajes.Clear()
        Respuesta = DialogResult.OK
        If vigilante Is Nothing Then
            vigilante = New System.Windows.Forms.Timer With {.Interval = 50}
            vigilante.Start()
        End If
    End Sub

    Private Sub vigilante_Tick(sender As Object, e As EventArgs) Handles vigilante.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim texto = TryCast(CampoPrivado(f, "msgbox_text"), String)
                Mensajes.Add(If(texto, f.Text))
                f.DialogResult = If(Respuesta = DialogResult.OK AndAlso Not TieneBoton(f, DialogResult.OK), DialogResult.Yes, Respuesta)
                f.Close()
            End If
        Next
    End Sub

    Private Function TieneBoton(f As Form, r As DialogResult) As Boolean
        Return f.Controls.OfType(Of Button)().Any(Function(b) b.DialogResult = r)
    End Function

    ''' <summary>Selects a combo's item as a user pick does: from no selection, so Mono raises the change even when the
    ''' item was already selected.</summary>
    Public Sub Elige(cb As ComboBox, valor As Object)
        cb.SelectedIndex = -1
        cb.SelectedValue = valor
    End Sub

    ''' <summary>Lets pending window messages and timers run for the given milliseconds.</summary>
    Public Sub Esperar(Optional ms As Integer = 200)
        Dim fin = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < fin
    End Sub

    ''' <summary>Stands in for the system's viewer that the program hands a file to here (xdg-open, found on PATH): it
    ''' writes down the paths it is given. Returns what it has been given so far, once it has run (up to 5 s).</summary>
    Public Function VisorDelSistema() As Func(Of String())
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "visor-del-sistema"), abiertos = IO.Path.Combine(carpeta, "abiertos")
        IO.Directory.CreateDirectory(carpeta)
        IO.File.Delete(abiertos)
        IO.File.WriteAllText(IO.Path.Combine(carpeta, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & abiertos & "'" & vbLf)
        Process.Start("chmod", "+x '" & carpeta & "/xdg-open'").WaitForExit()
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(carpeta & ":") Then Environment.SetEnvironmentVariable("PATH", carpeta & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Function()
                   Dim fin = DateTime.Now.AddSeconds(5)
                   While Not IO.File.Exists(abiertos) AndAlso DateTime.Now < fin : Esperar(50) : End While
                   Return If(IO.File.Exists(abiertos), IO.File.ReadAllLines(abiertos), {})
               End Function
    End Function

    ''' <summary>Calls a private or public member (a handler, usually) of an object, by name.</summary>
    Public Function Invocar(objeto As Object, metodo As String, ParamArray args() As Object) As Object
        Dim m = objeto.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(x) x.Name = metodo AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(objeto, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Reads a private field of an object (or of its base types), by name.</summary>
    Public Function CampoPrivado(objeto As Object, nombre As String) As Object
        Dim t = objeto.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(objeto)
            t = t.BaseType
        End While
        Return Nothing
    End Function

    ''' <summary>A connection to the local database `intranet`, with the program's own connection string.</summary>
    Public Function Bd() As MySqlConnection
        Dim c As New MySqlConnection(NorlaLor.My.MySettings.Default.CadenaConexion)
        c.Open()
        Return c
    End Function

    ''' <summary>Runs a statement with @p0, @p1… parameters and returns the rows affected.</summary>
    Public Function Ejecutar(sql As String, ParamArray valores() As Object) As Integer
        Using c = Bd(), cmd = Comando(c, sql, valores)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs a query with @p0, @p1… parameters and returns the first column of the first row.</summary>
    Public Function Valor(sql As String, ParamArray valores() As Object) As Object
        Using c = Bd(), cmd = Comando(c, sql, valores)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs a query with @p0, @p1… parameters and returns its rows.</summary>
    Public Function Filas(sql As String, ParamArray valores() As Object) As DataTable
        Using c = Bd(), cmd = Comando(c, sql, valores)
            Dim t As New DataTable
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    Private Function Comando(c As MySqlConnection, sql As String, valores() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, c)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    ''' <summary>The program's default instance of a form (what `Formulario_Acceso` means inside the program).</summary>
    Friend ReadOnly Property Formularios As NorlaLor.My.MyProject.MyForms
        Get
            Return NorlaLor.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Closes every open form and drops the default instances, so the next test starts clean.</summary>
    Public Sub CerrarTodo()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Try
                f.Dispose()
            Catch
            End Try
        Next
        Esperar(50)
        ' Drop every default instance (a property set to Nothing), so the next test gets new ones
        For Each p In GetType(NorlaLor.My.MyProject.MyForms).GetProperties()
            If p.CanWrite Then p.SetValue(Formularios, Nothing)
        Next
    End Sub
End Module
