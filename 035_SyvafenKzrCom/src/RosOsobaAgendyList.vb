''' <summary>
''' Turns a service array of RosNetOsobaAgendy into RosOsobaAgendy wrappers in the same order,
''' giving an empty array, never Nothing, when the input is Nothing.
''' </summary>
Friend Class RosOsobaAgendyList
    'list osobaagendzy

       Friend Shared Function DejPoleOsobAgendy(poleOsobAgendy() As srKzr.RosNetOsobaAgendy) As RosOsobaAgendy()
        Dim pole(-1) As RosOsobaAgendy
        If poleOsobAgendy IsNot Nothing Then
            ReDim pole(poleOsobAgendy.Length - 1)
            Dim index As Integer = 0
            For Each item In poleOsobAgendy
                pole(index) = New RosOsobaAgendy(item)
                index += 1
            Next
        End If
        Return pole
    End Function

End Class
