''' <summary>
''' Converts a service array of RosNetPodnikatel into RosPodnikatel wrappers in the same order,
''' returning an empty array rather than Nothing for a Nothing input.
''' </summary>
Friend Class RosPodnikatelList

    Friend Shared Function DejPolePodnikatelu(polePodnikatelu() As srKzr.RosNetPodnikatel) As RosPodnikatel()
        Dim pole(-1) As RosPodnikatel
        If polePodnikatelu IsNot Nothing Then
            ReDim pole(polePodnikatelu.Length - 1)
            Dim index As Integer = 0
            For Each item In polePodnikatelu
                pole(index) = New RosPodnikatel(item)
                index += 1
            Next
        End If
        Return pole
    End Function
End Class
