' Holds CPohAsPohlPodrozvaha objects found by master id or by slave (podrozvaha) id. Each fill
' clears the list, loads data rows through CPohAsPohlPodrozvahaDataSez on the given server and
' wraps each one as an original row. Refilling therefore replaces the previous contents.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data

Public Class CPohAsPohlPodrozvahaSez
    Inherits List(Of CPohAsPohlPodrozvaha)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub NaplnitPodlePohledavkyMaster(aPohledavkaMaster As Integer, aDbServer As CDbServer)
        Dim lSez As CPohAsPohlPodrozvahaDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsPohlPodrozvahaDataSez
        lSez.NaplnitPodlePohledavkyMaster(aPohledavkaMaster, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsPohlPodrozvaha(lDataObj))
        Next

    End Sub

    Public Sub NaplnitPodlePohledavkySlave(aPohledavkaSlave As Integer, aDbServer As CDbServer)
        Dim lSez As CPohAsPohlPodrozvahaDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsPohlPodrozvahaDataSez
        ' The slave fill is served by the data list's podrozvaha query.
        lSez.NaplnitPodlePohledavkyPodrozvaha(aPohledavkaSlave, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsPohlPodrozvaha(lDataObj))
        Next

    End Sub

End Class
