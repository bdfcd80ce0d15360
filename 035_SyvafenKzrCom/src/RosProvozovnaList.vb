' Turns an array of service records into RosProvozovna objects one by one, keeping their order and
' length.
Imports Syvafen.KzrCom.srKzr

Class RosProvozovnaList
    Friend Shared Function DejPoleProvozoven(ByVal poleProvozoven() As RosNetProvozovna) As RosProvozovna()
        ' Zero-length array, so a Nothing input returns an empty array.
        Dim resultList(-1) As RosProvozovna

        If poleProvozoven IsNot Nothing Then
            ReDim resultList(poleProvozoven.Length - 1)
            For i As Integer = 0 To poleProvozoven.Length - 1
                resultList(i) = New RosProvozovna(poleProvozoven(i))
            Next
        End If
        Return resultList
    End Function

End Class
