Public Module AsuntosTarragona
    Public Function EsAsuntoTarragona(id_asunto As Integer) As Boolean

        ' Only these three matter ids are flagged; any other value, zero included, returns False.
        Select Case id_asunto
            Case 46447, 137976, 256529 ' 46447 Licitación, 137976 Licitación 33kV, 256529 Conexión a red MT
                Return True
            Case Else
                Return False
        End Select
    End Function
End Module
