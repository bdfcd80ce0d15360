' A plain List of CPohPredpisDocasnaDataData records with no added behaviour.
Namespace Data

    Friend Class CPohPredpisDocasnaDataDataSez
        Inherits List(Of CPohPredpisDocasnaDataData)

    End Class

End Namespace
