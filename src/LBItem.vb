''' <summary>
''' Holds a display text and a separate value; ToString returns only contenido, never valor.
''' </summary>
Class LBItem
    Public contenido As String
    Public valor As String
    Public Sub New(ByVal c As String, ByVal v As String)
        contenido = c
        valor = v
    End Sub
    Public Overrides Function ToString() As String
        Return Me.contenido
    End Function
End Class
