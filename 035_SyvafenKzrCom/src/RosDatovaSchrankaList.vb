''' <summary>
''' Converts a service array of RosNetDatovaSchranka into RosDatovaSchranka wrappers in the same
''' order, returning an empty array, never Nothing, for a Nothing input.
''' </summary>
Friend Class RosDatovaSchrankaList
    'ds schrankaa

       Friend Shared Function DejPoleDS(poleDS() As srKzr.RosNetDatovaSchranka) As RosDatovaSchranka()
        Dim pole(-1) As RosDatovaSchranka
        If poleDS IsNot Nothing Then
            ReDim pole(poleDS.Length - 1)
            Dim index As Integer = 0
            For Each item In poleDS
                pole(index) = New RosDatovaSchranka(item)
                index += 1
            Next
        End If
        Return pole
    End Function
End Class
