' Converts an array of service records into RosStatutarniOrgan objects, keeping their order and
' length.
Imports Syvafen.KzrCom.srKzr

Class RosStatutarniOrganList
    Friend Shared Function DejPoleStatutarnichOrganu(ByVal poleStatOrgu() As RosNetStatutarniOrgan) As RosStatutarniOrgan()
        ' Starts at zero length, so a Nothing input returns an empty array, and Nothing elements
        ' become empty objects.
        Dim resultList(-1) As RosStatutarniOrgan

        If poleStatOrgu IsNot Nothing Then
            ReDim resultList(poleStatOrgu.Length - 1)
            For i As Integer = 0 To poleStatOrgu.Length - 1
                resultList(i) = New RosStatutarniOrgan(poleStatOrgu(i))
            Next
        End If
        Return resultList
    End Function

End Class
