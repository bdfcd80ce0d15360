Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Com.GeoServer

''' <summary>
''' COM-visible list of payment orders backed by one of two sources, the Fenix receivables list or
''' the Geovap list. Konstruktor decides which source is used, and every member below dispatches on
''' whichever list field is not Nothing.
''' </summary>
<ComClass(CPredpisSezPN.ClassId, CPredpisSezPN.InterfaceId, CPredpisSezPN.EventsId)>
Public Class CPredpisSezPN

#Region "COM GUIDs"
    Public Const ClassId As String = "6c7a0f7a-1454-4f5b-94ce-331126b2f62e"
    Public Const InterfaceId As String = "b5dcf32a-c2d6-49f3-a3c3-1977b0c7fcf7"
    Public Const EventsId As String = "af6bc201-e866-4b39-8160-ebfb671cbc1e"
#End Region

    Private mSezPohPN As CPohledavkaSezPN
    Private mSezGeovapPN As CGeoPredpisSezPN
    Private mDbServer As CDbServer
    Private mNalezenZaznamVeFenixuIVGeovapu As Boolean ' Pokud je True, radky v Fenixu i Geovape maji shodu v DokladPred. Pak Fenix pouziva Katastr hasici dle katastr_FEN, a Geovap pouziva Katastr hasici dle katastr_ISH a katastr_ISH se zda byt vyplnen vic spravne nez katastr_FEN. Pak ma smysl pouzit z Fenixu jen ty udaje, ktere jsou ve starokatastrech hasicich. 
#Region "konstruktor"
    Private Sub Inicializace()
        mSezPohPN = Nothing
        mSezGeovapPN = Nothing
        mDbServer = Nothing
        mNalezenZaznamVeFenixuIVGeovapu = False
    End Sub

    Public Sub New()
        Call Inicializace()
    End Sub
#End Region
  
    ''' <summary>
    ''' Guards members that need Konstruktor to have run. After Konstruktor at least one list field
    ''' is always set, even when both sources came back empty.
    ''' </summary>
    Private Sub TestZdaBylaZavolanaMetodaKonstruktor()
        If (mSezPohPN Is Nothing) And (mSezGeovapPN Is Nothing) Then
            Throw New Exception("Jeste nebyla zavolana metoda 'konstruktor'.")
        End If
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Returns 0 when both sources matched, so callers see an empty list rather than a merged one.
    ''' </summary>
    Public Function Count() As Integer
        Call TestZdaBylaZavolanaMetodaKonstruktor()
        If mNalezenZaznamVeFenixuIVGeovapu Then
            Count = 0 ' Pokud je True, radky v Fenixu i Geovape maji shodu v DokladPred. Pak Fenix pouziva Katastr hasici dle katastr_FEN, a Geovap pouziva Katastr hasici dle katastr_ISH a katastr_ISH se zda byt vyplnen vic spravne nez katastr_FEN. Pak ma smysl pouzit z Fenixu jen ty udaje, ktere jsou ve starokatastrech hasicich. 
        Else
            If mSezPohPN IsNot Nothing Then
                Count = mSezPohPN.Count
            ElseIf mSezGeovapPN IsNot Nothing Then
                Count = mSezGeovapPN.Count
            Else
                Throw New Exception("Interni chyba.")
            End If
        End If
    End Function

    ''' <summary>
    ''' Fenix rows are wrapped together with the stored CDbServer, while Geovap rows need none.
    ''' Index range checks are left to the underlying DatItem.
    ''' </summary>
    Public Function Item(ByVal aIndex As Integer) As CPredpis
        If mNalezenZaznamVeFenixuIVGeovapu Then Throw New Exception("(aIndex > (Count-1)).") ' Pokud je True, radky v Fenixu i Geovape maji shodu v DokladPred. Pak Fenix pouziva Katastr hasici dle katastr_FEN, a Geovap pouziva Katastr hasici dle katastr_ISH a katastr_ISH se zda byt vyplnen vic spravne nez katastr_FEN. Pak ma smysl pouzit z Fenixu jen ty udaje, ktere jsou ve starokatastrech hasicich. 
        If mSezPohPN IsNot Nothing Then
            Dim pohl As CPohledavka
            pohl = mSezPohPN.DatItem(aIndex)
            Return New CPredpis(pohl, pohl, mDbServer)
        ElseIf mSezGeovapPN IsNot Nothing Then
            Return New CPredpis(mSezGeovapPN.DatItem(aIndex))
        Else
            Throw New Exception("Interni chyba.")
        End If
    End Function
#End Region

#Region "Seradit"
    ''' <summary>
    ''' Translates each requested key to the source's own enum and keeps the order of the keys. Any
    ''' key other than the four mapped ones throws before the source is sorted, so the list keeps
    ''' its previous order. An empty aRaditDle gives an empty array, which is passed on as is.
    ''' </summary>
    Public Sub Seradit(ByVal aRaditDle As CPredpisRazeni)
        Call TestZdaBylaZavolanaMetodaKonstruktor()
        If mNalezenZaznamVeFenixuIVGeovapu Then Exit Sub ' Pokud je True, radky v Fenixu i Geovape maji shodu v DokladPred. Pak Fenix pouziva Katastr hasici dle katastr_FEN, a Geovap pouziva Katastr hasici dle katastr_ISH a katastr_ISH se zda byt vyplnen vic spravne nez katastr_FEN. Pak ma smysl pouzit z Fenixu jen ty udaje, ktere jsou ve starokatastrech hasicich. 
        If mSezPohPN IsNot Nothing Then
            Dim udajeProRazeni(0 To aRaditDle.Count - 1) As CPohledavka.enUdaj
            For vbRad1 As Integer = 0 To aRaditDle.Count - 1 Step 1
                Dim udaj As IPredpis.enUdaj
                udaj = aRaditDle.Item(vbRad1)
                Select Case udaj
                    Case IPredpis.enUdaj.ZUJmeno : udajeProRazeni(vbRad1) = CPohledavka.enUdaj.ZUJmeno
                    Case IPredpis.enUdaj.ICO : udajeProRazeni(vbRad1) = CPohledavka.enUdaj.ICO
                    Case IPredpis.enUdaj.Prijemce : udajeProRazeni(vbRad1) = CPohledavka.enUdaj.Prijemce
                    Case IPredpis.enUdaj.VarSym : udajeProRazeni(vbRad1) = CPohledavka.enUdaj.VarSym
                    Case Else
                        Throw New Exception("neznamy typ udaje podle ktereho se ma radit (" & udaj.ToString & ").")
                End Select
            Next vbRad1
            Call mSezPohPN.Seradit(udajeProRazeni)
        ElseIf mSezGeovapPN IsNot Nothing Then
            Dim udajeProRazeni(0 To aRaditDle.Count - 1) As CGeoPredpis.enUdaj
            For vbRad1 As Integer = 0 To aRaditDle.Count - 1 Step 1
                Dim udaj As IPredpis.enUdaj
                udaj = aRaditDle.Item(vbRad1)
                Select Case udaj
                    Case IPredpis.enUdaj.ZUJmeno : udajeProRazeni(vbRad1) = CGeoPredpis.enUdaj.ZUJmeno
                    Case IPredpis.enUdaj.ICO : udajeProRazeni(vbRad1) = CGeoPredpis.enUdaj.ICO
                    Case IPredpis.enUdaj.Prijemce : udajeProRazeni(vbRad1) = CGeoPredpis.enUdaj.Prijemce
                    Case IPredpis.enUdaj.VarSym : udajeProRazeni(vbRad1) = CGeoPredpis.enUdaj.VarSym
                    Case Else
                        Throw New Exception("neznamy typ udaje podle ktereho se ma radit (" & udaj.ToString & ").")
                End Select
            Next vbRad1
            Call mSezGeovapPN.Seradit(udajeProRazeni)
        Else
            Throw New Exception("Interni chyba.")
        End If
    End Sub
#End Region

#Region "DatIndexVSerazenemPoli"
    ''' <summary>
    ''' Delegates to the active list. Throws instead of returning an index when both sources
    ''' matched, since Item has no row to return then.
    ''' </summary>
    Public Function DatIndexVSerazenemPoli(ByVal aHodnotaPrvnihoRazenehoUdaje As String) As Integer
        If mNalezenZaznamVeFenixuIVGeovapu Then Throw New Exception("Interni chyba #1.") ' Pokud je True, radky v Fenixu i Geovape maji shodu v DokladPred. Pak Fenix pouziva Katastr hasici dle katastr_FEN, a Geovap pouziva Katastr hasici dle katastr_ISH a katastr_ISH se zda byt vyplnen vic spravne nez katastr_FEN. Pak ma smysl pouzit z Fenixu jen ty udaje, ktere jsou ve starokatastrech hasicich. 
        If mSezPohPN IsNot Nothing Then
            Return mSezPohPN.DatIndexVSerazenemPoli(aHodnotaPrvnihoRazenehoUdaje)
        ElseIf mSezGeovapPN IsNot Nothing Then
            Return mSezGeovapPN.DatIndexVSerazenemPoli(aHodnotaPrvnihoRazenehoUdaje)
        Else
            Throw New Exception("Interni chyba #2.")
        End If
    End Function

#End Region


    ''' <summary>
    ''' Picks the source. An empty Seznam_TypAplikaceTypDokladu means both sources are tried,
    ''' exactly one entry selects that source only, and more than one entry is refused. The caller's
    ''' parameter object is changed: an entry is added, and if the view exists
    ''' VyhledavatPredpisyZeSkupinPlatcu is set to False.
    ''' </summary>
    Public Sub Konstruktor(ByVal aParametryProVyberPredpisu As CParametryProVyberPredpisu, ByVal aDbServer As CDbServer)
        Dim pocCountSezPohPNVGeovapu As Integer ' Pokud je <>0, radky v Fenixu i Geovape maji shodu v DokladPred. Pak Fenix pouziva Katastr hasici dle katastr_FEN, a Geovap pouziva Katastr hasici dle katastr_ISH a katastr_ISH se zda byt vyplnen vic spravne nez katastr_FEN. Pak ma smysl pouzit z Fenixu jen ty udaje, ktere jsou ve starokatastrech hasicich. 
        Dim typApl As CTypAplTypDokl
        ' Resets every field, so the same instance can be filled again.
        Call Inicializace()
        mDbServer = aDbServer
        If aParametryProVyberPredpisu.Seznam_TypAplikaceTypDokladu.Count <= 0 Then
            typApl = New CTypAplTypDokl
            typApl.TypAplikace = Spol.enTypAplikace.enTypAplikace_fenix_POH
            aParametryProVyberPredpisu.Seznam_TypAplikaceTypDokladu.Add(typApl)
            ' The Fenix list is built while the added entry still says fenix_POH. The same entry
            ' object is switched to geovap_POH below, so this call must stay before the switch.
            mSezPohPN = New CPohledavkaSezPN(aDbServer, aParametryProVyberPredpisu)
            pocCountSezPohPNVGeovapu = 0
            Dim vw_geo_ucetni_predpis As Boolean
            ' Geovap is queried only when the view exists. Otherwise its count stays 0 and the
            ' Fenix list is kept.
            vw_geo_ucetni_predpis = (New CGeoServer).ExistujeView_geo_ucetni_predpis(aDbServer)
            If vw_geo_ucetni_predpis Then
                typApl.TypAplikace = Spol.enTypAplikace.enTypAplikace_geovap_POH
                aParametryProVyberPredpisu.VyhledavatPredpisyZeSkupinPlatcu = False
                mSezGeovapPN = New CGeoPredpisSezPN(aDbServer, aParametryProVyberPredpisu)
                pocCountSezPohPNVGeovapu = mSezGeovapPN.Count
            End If
            ' Both sources non-empty keeps both lists and sets the flag. Only Geovap drops Fenix,
            ' and only Fenix, or neither, drops Geovap. In the empty case the empty Fenix list
            ' stays, so Count returns 0 and the constructor check still passes. And evaluates both
            ' operands here.
            If (pocCountSezPohPNVGeovapu > 0) And (mSezPohPN.Count > 0) Then
                mNalezenZaznamVeFenixuIVGeovapu = True
            ElseIf pocCountSezPohPNVGeovapu > 0 Then
                mSezPohPN = Nothing
            ElseIf mSezPohPN.Count > 0 Then
                mSezGeovapPN = Nothing
            Else
                mSezGeovapPN = Nothing
            End If

        ElseIf aParametryProVyberPredpisu.Seznam_TypAplikaceTypDokladu.Count = 1 Then
            ' A single entry uses only that source, with no check for the Geovap view.
            typApl = aParametryProVyberPredpisu.Seznam_TypAplikaceTypDokladu(0)
            If typApl.TypAplikace = Spol.enTypAplikace.enTypAplikace_geovap_POH Then
                mSezGeovapPN = New CGeoPredpisSezPN(aDbServer, aParametryProVyberPredpisu)
            ElseIf typApl.TypAplikace = Spol.enTypAplikace.enTypAplikace_fenix_POH Then
                mSezPohPN = New CPohledavkaSezPN(aDbServer, aParametryProVyberPredpisu)
            Else
                Throw New ArgumentException("TypAplikace neni ani Pohledavky Geovap ani Pohledavky Fenix.")
            End If
        Else
            Throw New ArgumentException("(aParametryProVyberPredpisu.Seznam_TypAplikaceTypDokladu.Count > 1).")
        End If
    End Sub
End Class
