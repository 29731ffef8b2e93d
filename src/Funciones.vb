' Stores the attachment list, name table and integer given to its constructor, and provides a
' rounding helper and a helper that creates a fixed temporary folder.
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class Funciones

    Dim img As Integer
    Dim cnx As New Conexion
    Dim lect As MySqlConnector.MySqlDataReader
    Private adjuntos As ArrayList
    Dim rel_nombres As Hashtable
    Public Sub New(ByVal adjuntos As ArrayList, ByVal rel_nombres As Hashtable, ByVal img As Integer)
        Me.adjuntos = adjuntos
        Me.rel_nombres = rel_nombres
        Me.img = img
    End Sub

    ''' <summary>
    ''' Midpoints round away from zero, so 2.5 with 0 decimals gives 3 rather than the default
    ''' banker's result of 2.
    ''' </summary>
    Public Function Redondeo(Numero, Decimales)
        Redondeo = Math.Round(Numero, Decimales, MidpointRounding.AwayFromZero)
    End Function

    Private Sub crear_directorio()
        If Not System.IO.Directory.Exists("C:\tmp_portes") Then
            Directory.CreateDirectory("C:\tmp_portes")
        End If
    End Sub

End Class
