' Wraps one payment-order row from CGeoPredpisData as a COM-visible object; each read-only
' property fetches one typed value from DataObj.PoleDbHodnot by its enPoleDbHodnot index. An
' instance gets its data in one of two ways. The friend constructor takes ready row data plus a
' CDbServer and loads the claim type data from this row's KodPoplatku and IcoMajitele.
' NaplnitSePodleSeznamuPoliHodnot, the IObjektPostupneNacitanehoSeznamu entry point, first clears
' all state through Inicializace and then builds both data objects from value arrays keyed by each
' table's Uuid. TypPohledavky needs that second data object, and the shared
' DatPopisDbHodnotPodleSeznamuUdaju turns sort choices into column descriptions of the row's
' table.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com.GeoServer.Data
Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Poh.Data

''' <summary>
''' The three GUID constants below fix the COM identity of the class, its default interface and its
''' events; changing any of them breaks COM clients built against the old values.
''' </summary>
<ComClass(CGeoPredpis.ClassId, CGeoPredpis.InterfaceId, CGeoPredpis.EventsId)>
Public Class CGeoPredpis
    Implements IObjektPostupneNacitanehoSeznamu

#Region "COM GUIDs"
    Public Const ClassId As String = "00d70132-f869-4c62-a6fd-71a900d33b12"
    Public Const InterfaceId As String = "828aea0e-6c21-4cea-89c2-c443bded4e05"
    Public Const EventsId As String = "cb87f8dd-ed1e-43a3-bd74-bef955011145"
#End Region

    ''' <summary>
    ''' Data objektu. Neni vyuzito, pokud objekt neobsahuje vlastni data.
    ''' </summary>
    Private mDataObj As CGeoPredpisData
    ''' <summary>
    ''' Indexes of the values in CGeoPredpisData under the names this class reads them by.
    ''' </summary>
    Private Enum enPoleDbHodnot As Short
        ''' <summary>
        ''' Each member equals the data class's own index, so renumbering CGeoPredpisData.enUdaj
        ''' needs no change here, while a removed or renamed member there stops this enum from
        ''' compiling.
        ''' </summary>
        Id = CGeoPredpisData.enUdaj.predpis_id
        IcoMajitele = CGeoPredpisData.enUdaj.ico_majitele
        Prijemce = CGeoPredpisData.enUdaj.prijemce
        KodPoplatku = CGeoPredpisData.enUdaj.kod_poplatku
        Rok = CGeoPredpisData.enUdaj.rok
        IcoRc = CGeoPredpisData.enUdaj.ico_rc
        VarSym = CGeoPredpisData.enUdaj.vs
        PuvVarSym = CGeoPredpisData.enUdaj.dopln_vs
        CastkaPredepsana = CGeoPredpisData.enUdaj.kc
        Vystaveno = CGeoPredpisData.enUdaj.vystaveno
        DatumSplatnosti = CGeoPredpisData.enUdaj.splatno
        Penale = CGeoPredpisData.enUdaj.penale
        UcetMesic = CGeoPredpisData.enUdaj.ucetmesic
        UcetRok = CGeoPredpisData.enUdaj.ucetrok
        CisloDokladu = CGeoPredpisData.enUdaj.cislo_dokladu
        Popis = CGeoPredpisData.enUdaj.popis
        Zpracovano = CGeoPredpisData.enUdaj.zpracovano
        LastUpdate = CGeoPredpisData.enUdaj.lastupdate
        SpecSym = CGeoPredpisData.enUdaj.ss
        typ_oc_plat = CGeoPredpisData.enUdaj.typ_ocplat
        dat_narozeni = CGeoPredpisData.enUdaj.dat_narozeni
        typ_dluz = CGeoPredpisData.enUdaj.typ_dluz
    End Enum
    ''' <summary>
    ''' Holds claim type data for this row; it is Nothing after Inicializace until the friend
    ''' constructor or NaplnitSePodleSeznamuPoliHodnot sets it, and TypPohledavky throws while it is
    ''' Nothing.
    ''' </summary>
    Private mDataTypPohledavky As CTypPohledavkyData
    Private mVybrano As Boolean
    Private mData As Object


#Region "------------------------------------------ PROPERTIES ------------------------------------------"

    ''' <summary>
    ''' Data objektu. Neni vyuzito, pokud objekt neobsahuje vlastni data.
    ''' </summary>
    Private ReadOnly Property DataObj() As CGeoPredpisData
        Get
            ' Created on first use because the parameterless constructor and Inicializace leave
            ' mDataObj as Nothing, and every property below reads through this getter.
            If mDataObj Is Nothing Then mDataObj = New CGeoPredpisData
            Return mDataObj
        End Get
    End Property

    Public Property UsrData() As Object
        Get
            ' The user value lives on the data object, not on this class, so it is lost whenever
            ' Inicializace or NaplnitSePodleSeznamuPoliHodnot replaces mDataObj.
            Return DataObj.UsrData
        End Get
        Set(ByVal Value As Object)
            DataObj.UsrData = Value
        End Set
    End Property

    Public ReadOnly Property Id() As Integer
        Get
            ' Like every getter below, the generic argument of DatHodnotu names the value class
            ' the column is read as, and the result is returned directly from the row.
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaInt32)(enPoleDbHodnot.Id).Hodnota
        End Get
    End Property

    '!!! Pri zmene zmenit id_platce2.CGeoPredpis: FLD_GEOPREDPIS_ICO_MAJITELE
    Public ReadOnly Property IcoMajitele() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.IcoMajitele).Hodnota
        End Get
    End Property

    Public ReadOnly Property CastkaPredepsana() As Double
        Get
            ' The stored Decimal is converted to Double, so amounts with more than about 15
            ' significant digits lose precision.
            Return CDbl(DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.CastkaPredepsana).Hodnota)
        End Get
    End Property

    Public ReadOnly Property DatumSplatnosti() As Date
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDatumCas)(enPoleDbHodnot.DatumSplatnosti).Hodnota
        End Get
    End Property

    Public ReadOnly Property VarSym() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.VarSym).Hodnota
        End Get
    End Property

    Public ReadOnly Property PuvVarSym() As CPlatebniSymbol
        Get
            Dim aDbHodnota As CDbHodnotaDecimal
            Dim aPuvVarSym As CPlatebniSymbol

            aDbHodnota = DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.PuvVarSym)
            aPuvVarSym = New CPlatebniSymbol
            ' The decimal is written into the symbol as text through CStr, e.g. 1234 gives "1234";
            ' each read builds a new CPlatebniSymbol, so changing it does not alter the row.
            aPuvVarSym.Hodnota = CStr(aDbHodnota.Hodnota)

            Return aPuvVarSym
        End Get
    End Property

    Public ReadOnly Property SpecSym() As CPlatebniSymbol
        Get
            Dim aDbHodnota As CDbHodnotaDecimal
            Dim aSpecSym As CPlatebniSymbol

            aDbHodnota = DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.SpecSym)
            aSpecSym = New CPlatebniSymbol
            ' A null column leaves the new symbol at its default value instead of converting the
            ' null into text.
            If Not aDbHodnota.HodnotaJeNull Then aSpecSym.Hodnota = CStr(aDbHodnota.Hodnota)

            Return aSpecSym
        End Get
    End Property

    '!!! POZOR: Pri zmene zmenit metodu CDefinicePNS_GeoPredpis.InternalSerad!
    Public ReadOnly Property TypPohledavky As CTypPohledavky
        Get
            ' Throws on an object built by the parameterless constructor or one not yet filled;
            ' each read wraps the same data in a new CTypPohledavky.
            If mDataTypPohledavky Is Nothing Then Throw New Exception("(Me.mDataTypPohledavky Is Nothing).")
            Return New CTypPohledavky(mDataTypPohledavky)
        End Get
    End Property

    Public ReadOnly Property Popis() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaStringFix)(enPoleDbHodnot.Popis).Hodnota
        End Get
    End Property

    Public ReadOnly Property Prijemce() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaStringFix)(enPoleDbHodnot.Prijemce).Hodnota
        End Get
    End Property

    Public ReadOnly Property KodPoplatku() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.KodPoplatku).Hodnota
        End Get
    End Property

    Public ReadOnly Property Rok() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.Rok).Hodnota
        End Get
    End Property

    Public ReadOnly Property IcoRc() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaStringFix)(enPoleDbHodnot.IcoRc).Hodnota
        End Get
    End Property

    Public ReadOnly Property Vystaveno() As Date
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDatumCas)(enPoleDbHodnot.Vystaveno).Hodnota
        End Get
    End Property

    Public ReadOnly Property Penale() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaStringFix)(enPoleDbHodnot.Penale).Hodnota
        End Get
    End Property

    Public ReadOnly Property UcetMesic() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.UcetMesic).Hodnota
        End Get
    End Property

    Public ReadOnly Property UcetRok() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.UcetRok).Hodnota
        End Get
    End Property

    Public ReadOnly Property CisloDokladu() As Decimal
        Get
            Dim aDbHodnota As CDbHodnotaDecimal

            aDbHodnota = DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDecimal)(enPoleDbHodnot.CisloDokladu)
            ' A null document number is reported as 0, so callers cannot tell a null from a stored
            ' zero.
            If aDbHodnota.HodnotaJeNull Then
                Return 0
            Else
                Return aDbHodnota.Hodnota
            End If
        End Get
    End Property

    Public ReadOnly Property Zpracovano() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaStringFix)(enPoleDbHodnot.Zpracovano).Hodnota
        End Get
    End Property

    Public ReadOnly Property LastUpdate() As Date
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDatumCas)(enPoleDbHodnot.LastUpdate).Hodnota
        End Get
    End Property

    Public ReadOnly Property typ_oc_plat() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaStringFix)(enPoleDbHodnot.typ_oc_plat).Hodnota
        End Get
    End Property

    Public ReadOnly Property dat_narozeni() As Date
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaDatumCas)(enPoleDbHodnot.dat_narozeni).Hodnota
        End Get
    End Property

    '!!! POZOR: Pri zmene zmenit metodu CDefinicePNS_GeoPredpis.InternalSerad!
    '!!! POZOR: Pri zmene zmenit id_platce2.CDefinicePredpisuVBT
    ''' <summary>
    ''' Diferencoval skupinu pro predpisy ulozene v tabulce BD8, resp. bd9 s ohledem na typ pohledavky.
    ''' </summary>
    ''' <remarks>
    ''' Odpovida aplNaseZB.ISkupinaPredpisuEx.typ_pohl (PHOT10.BD08.typ_dluz), nikoliv ihned pouziti hodnoty PHOT10.BD08.typ_pohl.
    ''' Relevantni jen pro predpisy ulozene v tabulce BD8, resp. bd9, v tabulce PM8 akceptuje hodnoty 0 i 1.
    ''' </remarks>
    Private ReadOnly Property typ_dluz() As Short
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Of CDbHodnotaInt16)(enPoleDbHodnot.typ_dluz).Hodnota
        End Get
    End Property

    Public ReadOnly Property TypPlatce() As IPlatce.enTypPlatce
        Get
            ' Only 0 and 1 map to a payer type, 0 to Fyzicka and 1 to Pravnicka; any other value,
            ' e.g. 2, throws with that value in the message.
            Select Case typ_dluz
                Case 0
                    Return IPlatce.enTypPlatce.Fyzicka
                Case 1
                    Return IPlatce.enTypPlatce.Pravnicka
                Case Else
                    Throw New Exception("Nedovolena hodnota udaje 'typ_dluz' (" & typ_dluz & ").")
            End Select
        End Get
    End Property

#End Region

#Region "------------------------------------------- METHODS --------------------------------------------"

    ''' <summary>
    ''' Inicializace runs first so that UsrData and the other state of an earlier row do not survive
    ''' when the object is reused; the two tables' arrays are then picked from the combined list by
    ''' each data class's Uuid, so the list is expected to hold values of both tables.
    ''' </summary>
    Public Sub NaplnitSePodleSeznamuPoliHodnot(ByVal aSeznamPoliHodnot As CPoleDbHodnotRozsireneSez) Implements IObjektPostupneNacitanehoSeznamu.NaplnitSePodleSeznamuPoliHodnot
        'Vymazani objektu
        Inicializace()
        mDataObj = New CGeoPredpisData(aSeznamPoliHodnot.DatPoleHodnotJedneTabulky(CGeoPredpisData.PopisDbHodnot.Uuid).PoleHodnot)
        mDataTypPohledavky = New CTypPohledavkyData(aSeznamPoliHodnot.DatPoleHodnotJedneTabulky(CTypPohledavkyData.PopisDbHodnot.Uuid).PoleHodnot)
    End Sub

    Public Enum enUdaj
        VarSym = 1
        PuvVarSym = 2
        SpecSym = 3
        ''' <summary>
        ''' Mapped to the Popis column, not to a separate payer field, in
        ''' DatPopisDbHodnotPodleSeznamuUdaju.
        ''' </summary>
        PlatceJmenoNeboNazev = 4
        ' names used by other versions of the callers; ICO and Prijemce are no sort column here
        ZUJmeno = PlatceJmenoNeboNazev
        ICO = 5
        Prijemce = 6
    End Enum

    ''' <summary>
    ''' Returns one column description per requested value, in the caller's order, e.g. {SpecSym,
    ''' VarSym} yields the descriptions of ss and then vs. ZUJmeno selects the same column as
    ''' PlatceJmenoNeboNazev because both share value 4. ICO, Prijemce or any undefined value throws
    ''' at the first such element, and an empty array gives an empty list.
    ''' </summary>
    Friend Shared Function DatPopisDbHodnotPodleSeznamuUdaju(ByVal aPoleUdaju As enUdaj()) As List(Of CPopisDbHodnotySTabulkou)
        Dim aDatNaplnitPolozek As Integer
        Dim aSezPopis As List(Of CPopisDbHodnotySTabulkou)

        aDatNaplnitPolozek = aPoleUdaju.GetUpperBound(0) - aPoleUdaju.GetLowerBound(0) + 1

        aSezPopis = New List(Of CPopisDbHodnotySTabulkou)
        For Each aUdaj As enUdaj In aPoleUdaju
            Select Case aUdaj
                Case enUdaj.VarSym
                    aSezPopis.Add(CGeoPredpisData.PopisDbHodnot.DatPopisSTabulkou(enPoleDbHodnot.VarSym))
                Case enUdaj.PuvVarSym
                    aSezPopis.Add(CGeoPredpisData.PopisDbHodnot.DatPopisSTabulkou(enPoleDbHodnot.PuvVarSym))
                Case enUdaj.SpecSym
                    aSezPopis.Add(CGeoPredpisData.PopisDbHodnot.DatPopisSTabulkou(enPoleDbHodnot.SpecSym))
                Case enUdaj.PlatceJmenoNeboNazev
                    aSezPopis.Add(CGeoPredpisData.PopisDbHodnot.DatPopisSTabulkou(enPoleDbHodnot.Popis))
                Case Else
                    Throw New Exception("Nedovolena hodnota enumu CGeoPredpis.enUdaj (" & aUdaj.ToString & ").")
            End Select
        Next

        Return aSezPopis
    End Function

    ''' <summary>
    ''' Drops every reference the object holds, including the data object and with it UsrData;
    ''' DataObj later creates a fresh data object on demand.
    ''' </summary>
    Private Sub Inicializace()
        mDataObj = Nothing
        mDataTypPohledavky = Nothing
        mVybrano = False
        mData = Nothing
    End Sub

    ''' <summary>
    ''' Leaves the object empty; it gets row data only through NaplnitSePodleSeznamuPoliHodnot, and
    ''' until then TypPohledavky throws.
    ''' </summary>
    Public Sub New()
        Inicializace()
    End Sub

    ''' <summary>
    ''' Takes over the given row data object as it is, then loads claim type data through aDbServer
    ''' using this row's fee code and owner ICO.
    ''' </summary>
    Friend Sub New(ByVal aPredpisData As CGeoPredpisData, ByVal aDbServer As CDbServer)
        mDataObj = aPredpisData
        'Naplneni typu pohledavky
        With Me
            ' Both values are Decimal and are narrowed with CShort and CInt, which throw
            ' OverflowException outside the Int16 or Int32 range (e.g. a fee code of 40000) and
            ' round fractional values to the nearest even integer.
            mDataTypPohledavky = New CTypPohledavkyData(CShort(.KodPoplatku), CInt(.IcoMajitele), aDbServer)
        End With
    End Sub

#End Region
End Class
