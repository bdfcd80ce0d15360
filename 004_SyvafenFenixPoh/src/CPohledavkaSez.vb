#Region "Importy"

Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data
Imports System.Collections.Generic

#End Region

''' <summary>
''' Every fill method clears the list first, so a second call replaces the content rather than
''' adding to it.
''' </summary>
Public Class CPohledavkaSez
    Inherits List(Of CPohledavka)

    ''' <summary> Maximalni pocet idecek, ktere se daji najednou nacist </summary>
    Public Const conMaxPocetIdPro_NaplnitPodleSeznamuId As Integer = 100


    ''' <summary>
    ''' aDbServer is used to read both the history and the headers. More than 100 linked years throws.
    ''' </summary>
    Public Sub NaplnitHlavickamiZeStarsichLet(ByVal aIdPohledavky As Integer, ByVal aDbServer As CDbServer)

        Dim vDataSez As CPohAsPohlPohlDataSez
        vDataSez = New CPohAsPohlPohlDataSez

        ' Naplnim data pohledavky
        vDataSez.NaplnitSeHistoriiPohledavkySmeremKeStarsimRokum(aIdPohledavky, aDbServer)

        Dim vSezIdStarsich As CInt32Sez
        vSezIdStarsich = New CInt32Sez
        For Each vPrvek As Data.CPohAsPohlPohlData In vDataSez
            ' Ids are added as they come, without removing duplicates.
            vSezIdStarsich.Add(vPrvek.IdStaryRok)
        Next

        ' Naplnim data pohledavek na tydciky
        NaplnitPodleSeznamuId(vSezIdStarsich, aDbServer)


    End Sub

    ''' <summary>
    ''' Mirror of the older-years method using IdNovyRok. The same server use and the same 100-id
    ''' limit apply.
    ''' </summary>
    Public Sub NaplnitHlavickamiMladsichLet(ByVal aIdPohledavky As Integer, ByVal aDbServer As CDbServer)

        Dim vDataSez As CPohAsPohlPohlDataSez
        vDataSez = New CPohAsPohlPohlDataSez

        ' Naplnim data pohledavky
        vDataSez.NaplnitSeHistoriiPohledavkySmeremKMladsimRokum(aIdPohledavky, aDbServer)

        Dim vSezIdMladsich As CInt32Sez
        vSezIdMladsich = New CInt32Sez
        For Each vPrvek As Data.CPohAsPohlPohlData In vDataSez
            vSezIdMladsich.Add(vPrvek.IdNovyRok)
        Next

        ' Naplnim data pohledavek na tydciky
        NaplnitPodleSeznamuId(vSezIdMladsich, aDbServer)

    End Sub

    ''' <summary>
    ''' Vrati seznam ID pohledavek v tomto seznamu
    ''' </summary>
    ''' <returns>Vrati seznam ID pohledavek v tomto seznamu</returns>
    ''' <remarks></remarks>
    Public Function DatSeznamId() As CInt32Sez
        Dim vSez As CInt32Sez
        vSez = New CInt32Sez
        For Each vPohl As CPohledavka In Me
            vSez.Add(vPohl.Id)
        Next
        Return vSez
    End Function

    ''' <summary>
    ''' Nacte postupne vsechny pohledavky, jejiz ID je obsazeno v aSezId
    ''' </summary>
    ''' <param name="aSezId">Seznam Id pohledavek, ktere se maji nacist</param>
    ''' <remarks></remarks>
    Public Sub NaplnitPodleSeznamuId(ByVal aSezId As CInt32Sez)

        ' The limit is checked before Clear, so a request that is too large leaves the current
        ' content unchanged.
        If aSezId.Count > conMaxPocetIdPro_NaplnitPodleSeznamuId Then
            Throw New Exception("Pocet pozadovanych objektu presahuje dovolenou mez. Najednou lze nacist nanejvys " & conMaxPocetIdPro_NaplnitPodleSeznamuId.ToString & " objektu.")
        End If

        ' Clearing happens before the empty check, so an empty id list leaves the list empty.
        Me.Clear()
        Dim vDbServer As CDbServer
        Dim vSezDat As CPohledavkaDataSez

        If aSezId.Count > 0 Then

            ' This overload always reads from the shared CPohServer.DbServer. Use the other
            ' overload for a different database.
            vDbServer = CPohServer.DbServer
            vSezDat = New CPohledavkaDataSez
            ' Naplni se seznam predpisu
            vSezDat.NaplnitPodleSeznamuId(vDbServer, aSezId)

            For Each vData As CPohledavkaData In vSezDat
                Dim vObj As CPohledavka
                ' Each receivable keeps the server it was loaded from.
                vObj = New CPohledavka(vData, vDbServer)
                ' pridej prvek do seznamu
                MyBase.Add(vObj)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Nacte postupne vsechny pohledavky, jejiz ID je obsazeno v aSezId (v jine db, nez je nastavena v CPohServer.DbServer)
    ''' </summary>
    ''' <param name="aSezId">Seznam Id pohledavek, ktere se maji nacist</param>
    ''' <remarks></remarks>
    Public Sub NaplnitPodleSeznamuId(ByVal aSezId As CInt32Sez, ByVal aDbServer As CDbServer)

        If aSezId.Count > conMaxPocetIdPro_NaplnitPodleSeznamuId Then
            Throw New Exception("Pocet pozadovanych objektu presahuje dovolenou mez. Najednou lze nacist nanejvys " & conMaxPocetIdPro_NaplnitPodleSeznamuId.ToString & " objektu.")
        End If

        Me.Clear()

        Dim vSezDat As CPohledavkaDataSez

        If aSezId.Count > 0 Then

            vSezDat = New CPohledavkaDataSez
            ' Naplni se seznam predpisu
            vSezDat.NaplnitPodleSeznamuId(aDbServer, aSezId)

            For Each vData As CPohledavkaData In vSezDat
                Dim vObj As CPohledavka
                vObj = New CPohledavka(vData, aDbServer)
                ' pridej prvek do seznamu
                MyBase.Add(vObj)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Naplní seznam všemi pohledávkami odpovídajícími seznamu typů pohledávky
    ''' </summary>
    ''' <param name="aDbServer">Databázový server, z kterého se načítají data o pohledávkách</param>
    ''' <param name="aParametryProVyberPredpisu">Parametry pro výběr pohledávek</param>
    ''' <remarks></remarks>
    Public Sub NaplnitDleParametruProVyberPohledavky(ByVal aDbServer As CDbServer, _
                                                       ByVal aParametryProVyberPredpisu As Syvafen.Fenix.Com.CParametryProVyberPredpisu)
        ' This method has no count limit. Everything that matches the parameters is loaded.
        Me.Clear()

        Dim vSez As CPohledavkaDataSez

        vSez = New CPohledavkaDataSez
        vSez.NaplnitDleTypuPohlPlatceVsSsId(aDbServer, aParametryProVyberPredpisu)

        For Each vData As CPohledavkaData In vSez
            MyBase.Add(New CPohledavka(vData, aDbServer))
        Next

    End Sub

End Class
