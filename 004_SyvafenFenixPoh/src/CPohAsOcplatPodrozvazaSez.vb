' Holds CPohAsOcplatPodrozvaha objects found by master id or by podrozvaha id. Each fill clears
' the list and loads matching data rows through CPohAsOcplatPodrozvahaDataSez on the given server.
' It then wraps every row with the Friend constructor, so all elements start as original and
' repeated fills replace rather than accumulate.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data

Public Class CPohAsOcplatPodrozvazaSez
    Inherits List(Of CPohAsOcplatPodrozvaha)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub NaplnitPodleOcplatMaster(aOcplatMaster As Integer, aDbServer As CDbServer)
        Dim lSez As CPohAsOcplatPodrozvahaDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsOcplatPodrozvahaDataSez
        lSez.NaplnitPodleOcplatMaster(aOcplatMaster, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsOcplatPodrozvaha(lDataObj))
        Next

    End Sub

    Public Sub NaplnitPodleOcplatPodrozvaha(aOcplatPodrozvaha As Integer, aDbServer As CDbServer)
        Dim lSez As CPohAsOcplatPodrozvahaDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsOcplatPodrozvahaDataSez
        lSez.NaplnitPodleOcplatPodrozvaha(aOcplatPodrozvaha, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsOcplatPodrozvaha(lDataObj))
        Next

    End Sub

End Class
