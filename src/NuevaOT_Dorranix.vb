''' <summary>
''' Declares an empty NuevaOT_Dorranix class with no members.
''' </summary>
Public Class NuevaOT_Dorranix

End Class
