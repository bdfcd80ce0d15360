' Lists CPohAsSplatOcplat rows loaded by one of three keys: all header ids of a pohledavka, a
' splatka id, or the id given to NaplniPodleIdOcekavanePlatby. Each fill clears the list first,
' loads data rows through CPohAsSplatOcplatDataSez on the given server and wraps them as original
' rows. DatSeznamIdSplatek then extracts the splatka ids from whatever the last fill produced.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Poh.Data

Public Class CPohAsSplatOcplatSez
    Inherits List(Of CPohAsSplatOcplat)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub NaplnitPodlePohledavky(aPohledavka As CPohledavka,
                                      aDbServer As CDbServer)
        Dim lSez As CPohAsSplatOcplatDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsSplatOcplatDataSez
        ' The pohledavka supplies its header ids from all years including the current one, and
        ' rows for all of them are loaded in one call.
        lSez.NaplnitPodleSeznamuIdPohledavek(aPohledavka.DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsSplatOcplat(lDataObj))
        Next

    End Sub

    Public Sub NaplnitPodleIdSplatky(aIdSplatky As Integer,
                                      aDbServer As CDbServer)
        Dim lSez As CPohAsSplatOcplatDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsSplatOcplatDataSez
        lSez.NaplnitPodleIdSplatky(aIdSplatky, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsSplatOcplat(lDataObj))
        Next

    End Sub

    Public Sub NaplniPodleIdOcekavanePlatby(aIdOcekavanePlatby As Integer,
                               aDbServer As CDbServer)
        Dim lSez As CPohAsSplatOcplatDataSez

        Clear()

        'nahraju objekty do seznamu
        lSez = New CPohAsSplatOcplatDataSez
        lSez.NaplnitPodleIdOcekavanePlatby(aIdOcekavanePlatby, aDbServer)

        For Each lDataObj In lSez
            Me.Add(New CPohAsSplatOcplat(lDataObj))
        Next

    End Sub

    ''' <summary>
    ''' Keeps list order and duplicates. For example, rows for splatka 4, 4 and 9 give 4, 4, 9, and
    ''' an empty list gives an empty CInt32Sez.
    ''' </summary>
    Public Function DatSeznamIdSplatek() As CInt32Sez
        Dim lSezInt As CInt32Sez = New CInt32Sez
        ' prvidim si id splatek z dane hlavicky pohledavkycC
        For Each lAsSplatOcplatObj In Me
            lSezInt.Add(lAsSplatOcplatObj.splatka_id)
        Next
        Return lSezInt
    End Function
End Class
