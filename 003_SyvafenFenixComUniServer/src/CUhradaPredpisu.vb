' Records one payment (Uhrada) of a given amount against one charge (Predpis).
' UlozitPredpisAUhradu opens a transaction on CPohServer.DbServer and calls UlozitSe, which
' branches on Predpis.Ident.TypAplikace. The Fenix branch writes a CPohSplatka, an optional link
' to the charge row, and a recomputed receivable state. The Geovap branch writes a CGeoPlatba, an
' archive copy of it and, for a CPredpis, an archive of the Geovap charge. Both branches then add
' a link record for a bank or postal-slip payment (Geovap also for a cash desk), and the charge's
' own link to the payment is saved last. Predpis, Uhrada and Castka must be set before saving.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Com.GeoServer
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Spol

<ComClass(CUhradaPredpisu.ClassId, CUhradaPredpisu.InterfaceId, CUhradaPredpisu.EventsId)>
Public Class CUhradaPredpisu

#Region "COM GUIDs"
    Public Const ClassId As String = "0c93915f-6e75-410c-a49e-2e298451b56d"
    Public Const InterfaceId As String = "2ef6ffb3-a1e3-46d0-9d6e-f5b1ff08ef07"
    Public Const EventsId As String = "8d1f15a7-713b-4f7f-aa98-11070fd62b0b"
#End Region

    ''' <summary>
    ''' UlozitSe refuses to run unless this is Novy, the value Inicializace sets.
    ''' </summary>
    Private mDbStav As enStavDbObjektu
    Private mPredpis As IPredpis
    Private mUhrada As IUhrada
    Private mCastka As Double

    Private mSpecSym As CPlatebniSymbol ' Pokud je vyplnen, pak misto PlatebniDoklad.SpecSym se ulozi tento symbol do Splatky.spec_sym.

    Private mUserLogin As String ' Uzivatel ktery urcitou uhradu zauctoval. Nikoli uzivatel ktery je prihlasen do Fenix Uct/Poh.
    '/ Pouziva se pro zakoupeni bankovni platby pomoci Geovapu aby se v Geovapu vedelo jakym zpusobem ci kodem byla pripsana.
    Private mKodBanky As String 
    ''' <summary>
    ''' Written unchanged to the Geovap payment's cislo_uctu. KodBanky, by contrast, is trimmed and
    ''' stored as Nothing when blank.
    ''' </summary>
    Private mCisloUctu As String 


    Public Property Predpis() As IPredpis
        Get
            Return mPredpis
        End Get
        Set(ByVal value As IPredpis)
            mPredpis = value
        End Set
    End Property

    Public Property Uhrada() As IUhrada
        Get
            Return mUhrada
        End Get
        Set(ByVal value As IUhrada)
            mUhrada = value
        End Set
    End Property

    Public Property Castka() As Double
        Get
            Return mCastka
        End Get
        Set(ByVal value As Double)
            mCastka = value
        End Set
    End Property

    Public Property SpecSym() As CPlatebniSymbol
        Get
            Return mSpecSym
        End Get
        Set(ByVal value As CPlatebniSymbol)
            mSpecSym = value
        End Set
    End Property

    Public Property UserLogin() As String
        Get
            Return mUserLogin
        End Get
        Set(ByVal value As String)
            mUserLogin = value
        End Set
    End Property

    Public Property KodBanky() As String
        Get
            Return mKodBanky
        End Get
        Set(ByVal value As String)
            mKodBanky = value
        End Set
    End Property

    Public Property CisloUctu() As String
        Get
            Return mCisloUctu
        End Get
        Set(ByVal value As String)
            mCisloUctu = value
        End Set
    End Property


    ''' <summary>
    ''' Resolves the receivable from the charge. A pohledavka charge is the receivable itself; an
    ''' ocPlatba charge is a charge row, whose parent receivable is used. A CPredpisBezVazby leaves
    ''' both pohl and pohPredpis as Nothing. Returns the id of the saved splatka.
    ''' </summary>
    Private Function UlozitSplatkuDoPohledavekFenix(ByVal aDbServer As CDbServer) As Integer
        Dim pohl As CPohledavka = Nothing
        Dim pohPredpis As Poh.CPredpis = Nothing
        Dim pohSplatka As CPohSplatka
        If TypeOf (Predpis) Is CPredpis Then 
            Dim predpisFenix As CPredpis ' Pokud je v Predpis typ 'CPredpis', pak je to v DB zarazen TypDokladu (Call Ucet.ucetnictvi.ExistujePredpisNaTypDokladu) coz znamena, ze pohledavka ktera je k tomuto predpisu vytvorena je zarazena do skupiny auto.
            predpisFenix = CType(Predpis, CPredpis)
            Select Case Predpis.Ident.TypObjektuVAplikaci
                Case enTypObj.enTypObj_pohledavka
                    pohl = predpisFenix.DatPohPohledavku
                Case enTypObj.enTypObj_ocPlatba
                    pohPredpis = predpisFenix.DatPohPredpisPohledavky
                    pohl = pohPredpis.Pohledavka ' Do 'pohSplatka.dluznik_id' se ulozi Pohledavka.dluznik_id
                Case Else
                    Throw New Exception("Predpis neni typu CPohledavka ani CPredpis.")
            End Select
        ElseIf TypeOf (Predpis) Is CPredpisBezVazby Then
        Else
            Throw New Exception("Me.Predpis neni typu AFComUni.CPredpis ani AFComUni.CPredpisBezVazby.")
        End If
        pohSplatka = New CPohSplatka
        pohSplatka.rok = 0
        ' CDec converts the string values, so an ICO or variable symbol that is not numeric throws
        ' and aborts the save.
        pohSplatka.ico = CDec(Uhrada.IcoMajitele.Hodnota)
        pohSplatka.var_sym = CDec(Predpis.VarSym.Hodnota)
        pohSplatka.dat_spl = Uhrada.DatumUhrady

        pohSplatka.zapl_cast = CDec(Castka)


        pohSplatka.rok_uc = CShort(Uhrada.UcetniRok)
        pohSplatka.obd_uc = CShort(Uhrada.UcetniObdobi)
        pohSplatka.cid = Uhrada.CisloUcetnihoDokladu

        ' Dates before 1800, such as an unset Date (year 1), are stored as the floor value
        ' 1/1/1800.
        If Uhrada.DatumZauctovani < #1/1/1800# Then ' Melo by byt vyplneno. Ale doplnime i pro pripad kdy by nebylo vyplneno v DB FENIX UCT
            pohSplatka.dat_zauc = #1/1/1800#
        Else
            pohSplatka.dat_zauc = Uhrada.DatumZauctovani
        End If

        If TypeOf (Predpis) Is CPredpisBezVazby Then ' 'TypePredpis.VarSym' ma jiny vyznam (je total), take aby pak byl prerazen na typ dokladu je treba 'pohSplatka.uct_zkr' doplnit ze 'Predpis.TypDokladuKod', viz nize.
            pohSplatka.uct_zkr = CShort(Predpis.TypDokladuKod)
        Else
            Dim txt As String
            txt = Predpis.VarSym.Hodnota
            ' Drops the last 7 characters of the variable symbol, for example "3150000123" becomes
            ' "315". A symbol of 7 characters gives "" and a shorter one makes Substring throw;
            ' either way, the save stops.
            txt = txt.Substring(0, txt.Length - 7)
            pohSplatka.uct_zkr = CShort(txt)
        End If


        If pohl Is Nothing Then
            pohSplatka.PohledavkaId = 0
            pohSplatka.DluznikId = 0
        Else : pohSplatka.PohledavkaId = pohl.HlavickaAktualnihoRoku.Id
            pohSplatka.DluznikId = pohl.dluznik_id
        End If

        ' Payments that come from Fenix POH itself pass 0 as the record id; payments from other
        ' applications pass their own record id.
        If Uhrada.IdAplikace = enTypAplikace.enTypAplikace_fenix_POH Then
            pohSplatka.Nastavit_ZpusobPlatby_IdObrat(Uhrada.ZpusobUhrady, 0)
        Else : pohSplatka.Nastavit_ZpusobPlatby_IdObrat(Uhrada.ZpusobUhrady, Uhrada.IdZaznamu)
        End If

        ' A SpecSym set on this object overrides the charge's own specific symbol.
        If SpecSym Is Nothing Then
            pohSplatka.spec_sym = CDec(Predpis.SpecSym.Hodnota)
        Else
            pohSplatka.spec_sym = CDec(SpecSym.Hodnota)

        End If
        pohSplatka.dat_odepsani = #1/1/1800#
        ' The splatka is saved first because its new id is needed by the charge-row link and by
        ' the bank link records below.
        Call pohSplatka.UlozitSeDoDb(aDbServer)
        ' Only ocPlatba charges have pohPredpis set, so only they get a link row that carries the
        ' paid amount.
        If pohPredpis IsNot Nothing Then
            Dim vazbaSpl As CPohAsSplatOcplat
            vazbaSpl = New CPohAsSplatOcplat(pohPredpis.Id(), pohSplatka.id, CDec(Castka))
            Call vazbaSpl.UlozitSeDoDb(aDbServer)
        End If
        ' This check runs after rows are already written, so it relies on the rollback in
        ' UlozitPredpisAUhradu to undo them.
        If Predpis.Ident.TypAplikace <> enTypAplikace.enTypAplikace_fenix_POH Then Throw New Exception("(Me.Predpis.Ident.TypAplikace <> Spol.enTypAplikace.enTypAplikace_fenix_POH).")
        ' The receivable's current-year state is recalculated after the new splatka exists, so the
        ' new payment is included.
        If pohl IsNot Nothing Then Call pohl.HlavickaAktualnihoRoku.PrepocitatStavPohledavkyAUlozit()

        If Uhrada.IdAplikace = enTypAplikace.enTypAplikace_fenix_BAN Then
            If Uhrada.ZpusobUhrady = enZpusobUhrady.Tt_Banka Then
                Dim banVazbaPoh As New CBanVazbaPoh
                banVazbaPoh.id_obrat = Uhrada.IdZaznamu
                banVazbaPoh.id_splatka = pohSplatka.id
                ' Exactly one of ocplat and pohl receives the charge's record id; the other is 0,
                ' depending on whether the charge is a row or a whole receivable.
                If Predpis.Ident.TypObjektuVAplikaci = enTypObj.enTypObj_ocPlatba Then
                    banVazbaPoh.ocplat = Predpis.Ident.IdZaznamu
                    banVazbaPoh.pohl = 0
                ElseIf Predpis.Ident.TypObjektuVAplikaci = enTypObj.enTypObj_pohledavka Then
                    banVazbaPoh.ocplat = 0
                    banVazbaPoh.pohl = Predpis.Ident.IdZaznamu
                Else
                    Throw New Exception("Me.Predpis neni ani hlavickou ani radkem pohledavky.")
                End If
                Call banVazbaPoh.UlozitSe()
            ElseIf Uhrada.ZpusobUhrady = enZpusobUhrady.Tt_Slozenka Then
                Dim banVazbaSlozPoh As New CBanVazbaSlozPoh
                banVazbaSlozPoh.id_platba = Uhrada.IdZaznamu
                banVazbaSlozPoh.splatka = pohSplatka.id
                If Predpis.Ident.TypObjektuVAplikaci = enTypObj.enTypObj_ocPlatba Then
                    banVazbaSlozPoh.ocplat = Predpis.Ident.IdZaznamu
                    banVazbaSlozPoh.pohl = 0
                ElseIf Predpis.Ident.TypObjektuVAplikaci = enTypObj.enTypObj_pohledavka Then
                    banVazbaSlozPoh.ocplat = 0
                    banVazbaSlozPoh.pohl = Predpis.Ident.IdZaznamu
                Else
                    Throw New Exception("Me.Predpis neni ani hlavickou ani radkem pohledavky.")
                End If
                Call banVazbaSlozPoh.UlozitSe()
            Else
                ' Ostatni zpusoby platby (inkaso atd.) se ukladaji v modulu Poh v procedure 'Ppp010EvidenceSplatekDoDb(ByRef aDbSpojeni As clsMySqlDB, ByVal aPrefixPZP As String, ByVal aIdDokladu As Integer, ByVal aTypDokladu As Integer, ByVal aPoradoveCCastCisloDokladu As Integer, ByVal aRokUct As Integer, ByVal aObdobiUct As Integer, ByVal aCisloUctovaciDavky As Long, ByVal aCisloDokladu As Long, ByVal aDatumZauct As Date, ByVal aLastStrana As Integer, ByVal aCelkCastSpl As Double, ByVal aSpecSymUhr As String) As Boolean'.
            End If
        End If
        UlozitSplatkuDoPohledavekFenix = pohSplatka.id
    End Function

    ''' <summary>
    ''' Writes the payment into Geovap tables and returns the new CGeoPlatba Id. Both CPredpis and
    ''' CPredpisBezVazby are accepted, but the charge must belong to Geovap POH.
    ''' </summary>
    Private Function UlozitSplatkuDoPohledavekGeovap(ByVal aDbServer As CDbServer) As Integer
        Dim platbaGeovap As CGeoPlatba
        Dim predpisGeovapUloh As CGeoPredpis
        Dim predpisGeovap As CGeoPredpis = Nothing
        If Not (TypeOf (Predpis) Is CPredpis Or TypeOf (Predpis) Is CPredpisBezVazby) Then
            Throw New Exception("Me.Predpis neni typu AFComUni.CPredpis ani typu AFComUni.CPredpisBezVazby.")
        End If
        If Predpis.Ident.TypAplikace <> enTypAplikace.enTypAplikace_geovap_POH Then
            Throw New Exception("(Me.Predpis.Ident.TypAplikace <> Spol.enTypAplikace.enTypAplikace_geovap_POH).")
        End If
        '/ Vytvoreni zaznamu platby v tab platby
        platbaGeovap = New CGeoPlatba
        platbaGeovap.ico_majitele = CDec(Uhrada.IcoMajitele.Hodnota)
        ' The source is fixed to "FENIX". Fields with no counterpart in the payment (batch,
        ' record, syntetika, analytika) are filled with fixed empty values.
        platbaGeovap.zdroj = "FENIX"
        platbaGeovap.kod_poplatku = CDec(Predpis.TypDokladuKod)
        ' Trim turns Nothing into "", so both an unset and a blank bank code end up stored as
        ' Nothing.
        If Trim(KodBanky).Length > 0 Then
            platbaGeovap.kod_banky = Trim(KodBanky)
        Else
            platbaGeovap.kod_banky = Nothing
        End If
        platbaGeovap.cislo_uctu = CisloUctu
        platbaGeovap.vs = CDec(Predpis.VarSym.Hodnota)
        If SpecSym Is Nothing Then
            ' Unlike the Fenix branch, the specific symbol is stored as a string without numeric
            ' conversion.
            platbaGeovap.ss = Predpis.SpecSym.Hodnota
        Else
            platbaGeovap.ss = SpecSym.Hodnota
        End If
        platbaGeovap.dopln_vs = 0
        platbaGeovap.datum_platby = Uhrada.DatumUhrady
        platbaGeovap.kc = CDec(Castka)
        platbaGeovap.naucetdne = Uhrada.DatumZauctovani
        platbaGeovap.cislo_dokladu = CDec(Uhrada.CisloUcetnihoDokladu)
        platbaGeovap.ucetmesic = Uhrada.UcetniObdobi
        platbaGeovap.ucetrok = Uhrada.UcetniRok
        platbaGeovap.davka = 0
        platbaGeovap.record = ""
        platbaGeovap.syntetika_par = 0
        platbaGeovap.analytika_par = 0
        platbaGeovap.popis = Predpis.Platce.PlatceJmenoNeboNazev
        platbaGeovap.zpracovano = "N"
        platbaGeovap.user_login = UserLogin
        platbaGeovap.lastupdate = Now
        ' The payment is saved before anything else so its Id exists for the archive row, the
        ' charge archive's platba_id and the link records.
        Call platbaGeovap.UlozitSe()
        Dim platbaGeovapArchiv As New CGeoPlatbaArchiv(platbaGeovap)
        Call platbaGeovapArchiv.UlozitSe()
        
        If TypeOf (Predpis) Is CPredpis Then ' Pokud je v Predpis typ 'CPredpis', pak je to v DB zarazen TypDokladu (Call Ucet.ucetnictvi.ExistujePredpisNaTypDokladu) coz znamena, ze pohledavka ktera je k tomuto predpisu vytvorena je zarazena do skupiny auto.
            Dim predpisFenix As CPredpis = CType(Predpis, CPredpis)

            ' A CPredpis without a linked Geovap charge aborts the save. Otherwise the charge's
            ' fields are copied into geo_predpis_archiv together with the new payment Id.
            predpisGeovap = predpisFenix.DatPredpisGeovap
            '/ Ulozeni Geovap.Predpisu pro potreby naplneni tabulky geo_predpis_archiv
            If predpisGeovap Is Nothing Then Throw New Exception("(GeoPredpis Is Nothing).")
            predpisGeovapUloh = predpisGeovap
            Dim mPredpisArchivGeo_tab As New CGeoPredpisArchiv
            mPredpisArchivGeo_tab.Id = predpisGeovapUloh.Id
            mPredpisArchivGeo_tab.ico_majitele = predpisGeovapUloh.IcoMajitele
            mPredpisArchivGeo_tab.prijemce = predpisGeovapUloh.Prijemce
            mPredpisArchivGeo_tab.kod_poplatku = predpisGeovapUloh.KodPoplatku
            mPredpisArchivGeo_tab.rok = predpisGeovapUloh.Rok
            mPredpisArchivGeo_tab.ico_rc = predpisGeovapUloh.IcoRc
            mPredpisArchivGeo_tab.vs = predpisGeovapUloh.VarSym
            mPredpisArchivGeo_tab.dopln_vs = CDec(predpisGeovapUloh.PuvVarSym.Hodnota)
            mPredpisArchivGeo_tab.kc = CDec(predpisGeovapUloh.CastkaPredepsana)
            mPredpisArchivGeo_tab.vystaveno = predpisGeovapUloh.Vystaveno
            mPredpisArchivGeo_tab.splatno = predpisGeovapUloh.DatumSplatnosti
            mPredpisArchivGeo_tab.penale = predpisGeovapUloh.Penale
            mPredpisArchivGeo_tab.ucetmesic = predpisGeovapUloh.UcetMesic
            mPredpisArchivGeo_tab.ucetrok = predpisGeovapUloh.UcetRok
            mPredpisArchivGeo_tab.cislo_dokladu = predpisGeovapUloh.CisloDokladu
            mPredpisArchivGeo_tab.popis = predpisGeovapUloh.Popis
            mPredpisArchivGeo_tab.zpracovano = predpisGeovapUloh.Zpracovano
            mPredpisArchivGeo_tab.lastupdate = predpisGeovapUloh.LastUpdate
            mPredpisArchivGeo_tab.platba_id = platbaGeovap.Id
            ' A specific symbol that was never set is archived as 0.
            If predpisGeovapUloh.SpecSym.HodnotaBylaNastavena() Then mPredpisArchivGeo_tab.ss = CDec(predpisGeovapUloh.SpecSym.Hodnota) Else mPredpisArchivGeo_tab.ss = 0
            mPredpisArchivGeo_tab.typ_oc_plat = predpisGeovapUloh.typ_oc_plat
            mPredpisArchivGeo_tab.dat_narozeni = predpisGeovapUloh.dat_narozeni
            mPredpisArchivGeo_tab.TypPlatce = predpisGeovapUloh.TypPlatce
            Call mPredpisArchivGeo_tab.UlozitSe()
        End If

        ' The link depends on where the payment came from. A bank transfer gets
        ' CBanVazbaGeoPlatba, a postal slip gets CBanVazbaSlozGeo, and a cash-desk payment gets
        ' CPokVazbaGeoPlatba. Any other combination gets no link.
        If Uhrada.IdAplikace = enTypAplikace.enTypAplikace_fenix_BAN Then

            If Uhrada.ZpusobUhrady = enZpusobUhrady.Tt_Banka Then
                Dim banVazbaPoh As New CBanVazbaGeoPlatba
                banVazbaPoh.id_obrat = Uhrada.IdZaznamu
                banVazbaPoh.platba_id = platbaGeovap.Id
                banVazbaPoh.predpis_id = Predpis.Ident.IdZaznamu
                Call banVazbaPoh.UlozitSe()

            ElseIf Uhrada.ZpusobUhrady = enZpusobUhrady.Tt_Slozenka Then
                Dim banVazbaSlozPoh As New CBanVazbaSlozGeo
                banVazbaSlozPoh.id_platba = Uhrada.IdZaznamu
                banVazbaSlozPoh.id_geo_platba = platbaGeovap.Id
                banVazbaSlozPoh.predpis_id = Predpis.Ident.IdZaznamu
                Call banVazbaSlozPoh.UlozitSe()

            Else
                ' Ostatni zpusoby platby (inkaso atd.) se ukladaji v modulu Poh v procedure 'Ppp010EvidenceSplatekDoDb(ByRef aDbSpojeni As clsMySqlDB, ByVal aPrefixPZP As String, ByVal aIdDokladu As Integer, ByVal aTypDokladu As Integer, ByVal aPoradoveCCastCisloDokladu As Integer, ByVal aRokUct As Integer, ByVal aObdobiUct As Integer, ByVal aCisloUctovaciDavky As Long, ByVal aCisloDokladu As Long, ByVal aDatumZauct As Date, ByVal aLastStrana As Integer, ByVal aCelkCastSpl As Double, ByVal aSpecSymUhr As String) As Boolean'.

            End If
        ElseIf Uhrada.IdAplikace = enTypAplikace.enTypAplikace_Uctarna_Fenix Then
            If Uhrada.ZpusobUhrady = enZpusobUhrady.Tt_Kasa Then
                Dim pokVazbaGeoPlatba As New CPokVazbaGeoPlatba
                pokVazbaGeoPlatba.platba_id = platbaGeovap.Id
                pokVazbaGeoPlatba.pohyb = Uhrada.IdZaznamu
                Call pokVazbaGeoPlatba.UlozitSe()
            End If
        End If

        ' Here the result is a Geovap payment Id, while the Fenix branch returns a splatka id. The
        ' meaning of UlozitPredpisAUhradu's result therefore depends on the charge's application.
        UlozitSplatkuDoPohledavekGeovap = platbaGeovap.Id

    End Function

    ''' <summary>
    ''' Picks the branch by the charge's application; any application other than Fenix POH or Geovap
    ''' POH is rejected before anything is written.
    ''' </summary>
    Private Function UlozitSe(ByVal aDbServer As CDbServer) As Integer
        If mDbStav <> enStavDbObjektu.Novy Then Throw New InvalidOperationException("Metodu 'CUhradaPredpisu.UlozitSe' lze volat pouze na novem objektu. Aktualni stav je '" & mDbStav & "'.")
        If Predpis.Ident.TypAplikace = enTypAplikace.enTypAplikace_fenix_POH Then
            UlozitSe = UlozitSplatkuDoPohledavekFenix(aDbServer)
        ElseIf Predpis.Ident.TypAplikace = enTypAplikace.enTypAplikace_geovap_POH Then
            UlozitSe = UlozitSplatkuDoPohledavekGeovap(aDbServer)
        Else
            Throw New InvalidOperationException("Nedovoleny typ aplikace v Me.Predpis.Ident.TypAplikace (" & Predpis.Ident.TypAplikace.ToString & ").")
        End If
    End Function

    ''' <summary>
    ''' Uses the shared CPohServer.DbServer. UlozitSe and UlozitVazbuNaUhradu run in one
    ''' transaction, so if either fails, both roll back and the exception is passed on.
    ''' </summary>
    Public Function UlozitPredpisAUhradu() As Integer
        Dim dbServer As CDbServer
        dbServer = CPohServer.DbServer
        dbServer.TransakceStart()
        Try
            UlozitPredpisAUhradu = UlozitSe(dbServer)
            Call Predpis.UlozitVazbuNaUhradu(Uhrada)
            dbServer.TransakceCommit()
        Catch ex As Exception
            dbServer.TransakceRollback()
            Throw ex
        End Try
    End Function


    Private Sub Inicializace()
        mPredpis = Nothing
        mUhrada = Nothing
        ' Assigning Nothing to a Double sets it to 0.
        mCastka = Nothing
        mSpecSym = Nothing
        mDbStav = enStavDbObjektu.Novy
        mUserLogin = ""
        mKodBanky = ""
        ' The account number starts as a single space, not an empty string, and is stored that way
        ' if never set.
        mCisloUctu = " "
    End Sub
    Public Sub New()
        Call Inicializace()
    End Sub
End Class
