' Holds CPohAsTyppohTyppoh objects found by master type or by slave type. Each fill clears the
' list, loads data rows through CPohAsTyppohTyppohDataSez on the given server and wraps each one
' as an original row, so a refill replaces the earlier contents.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data

Public Class CPohAsTyppohlTyppohlSez
    Inherits List(Of CPohAsTyppohTyppoh)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub NaplnitPodleTypuMaster(aTypPohlMaster As Short, aDbServer As CDbServer)
        Dim lSez As CPohAsTyppohTyppohDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsTyppohTyppohDataSez
        lSez.NaplnitPodleTypuMaster(aTypPohlMaster, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsTyppohTyppoh(lDataObj))
        Next

    End Sub

    Public Sub NaplnitPodlePohleTypuSlave(aTypPohlSlave As Short, aDbServer As CDbServer)
        Dim lSez As CPohAsTyppohTyppohDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsTyppohTyppohDataSez
        lSez.NaplnitPodleTypuSlave(aTypPohlSlave, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsTyppohTyppoh(lDataObj))
        Next

    End Sub
End Class
