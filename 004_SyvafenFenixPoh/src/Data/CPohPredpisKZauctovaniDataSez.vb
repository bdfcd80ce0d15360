' A plain List of CPohPredpisKZauctovaniData records with no added behaviour.
Namespace Data

    Friend Class CPohPredpisKZauctovaniDataSez
        Inherits List(Of CPohPredpisKZauctovaniData)
    End Class

End Namespace
