' Wraps a CPostupneNacitanySeznam of CGeoPredpis items and forwards indexing, counting, searching
' and sorting to it. The constructor builds the list definition and passes the selection
' parameters, the server and the definition's table description to CGeoPredpisData. Only then does
' it create the list and load its initial keys, so the selection step always runs before
' PocatecniNaplneniVlastnichKlicu.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com.GeoServer.Data

''' <summary>
''' Postupne nacitany seznam objektu CGeoPredpis.
''' </summary>
Public Class CGeoPredpisSezPN
    Private mSez As CPostupneNacitanySeznam(Of CGeoPredpis)
    Private mDbServer As CDbServer

    Public Function DatItem(ByVal aIndex As Integer) As CGeoPredpis
        Return mSez.DatItem(aIndex)
    End Function

    Public Function DatIndexVSerazenemPoli(ByVal aHodnotaPrvnihoRazenehoUdaje As String) As Integer
        Return mSez.DatIndexVSerazenemPoli(aHodnotaPrvnihoRazenehoUdaje)
    End Function

    Public Function Count() As Integer
        Return mSez.Count
    End Function

    Public Sub Seradit(ByVal aPoleRazenychUdaju As CGeoPredpis.enUdaj())
        ' Sort choices are turned into column descriptions first, so passing ICO or Prijemce
        ' throws before the list is touched.
        mSez.Seradit(CGeoPredpis.DatPopisDbHodnotPodleSeznamuUdaju(aPoleRazenychUdaju))
    End Sub

    Public Sub New(ByVal aDbServer As CDbServer, ByVal aParametryVyberu As CParametryProVyberPredpisu)
        Dim aDef As IDefinicePostupneNacitanehoSeznamu

        aDef = New CDefinicePNS_GeoPredpis

        CGeoPredpisData.DatSqlPodminkuPodleParametruProVyberPredpisu(aParametryVyberu, aDbServer, aDef.DatPopisTabulky)

        mSez = New CPostupneNacitanySeznam(Of CGeoPredpis)(aDef, aDbServer)
        mSez.PocatecniNaplneniVlastnichKlicu()
        mDbServer = aDbServer
    End Sub

End Class
