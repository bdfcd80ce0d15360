' Adapts one of three records to the IPredpis interface exposed through COM: a receivable header
' (CPohledavka), a receivable's charge (Poh.CPredpis) or a charge from the GeoServer side
' (CGeoPredpis). Each constructor runs Inicializace and then fills the source field for its own
' argument. Most members test mPohledavka, mPredpis and mPredpisGeo in that order, read from the
' first one set, and throw when none is. Some values are loaded on first read, from the
' current-year header or through mDbServer, and kept in fields: the paid amount, the subordinate
' list, and the HEG and original-payer values. The selection flag and free data live on the
' wrapped object's UsrData.
Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Com.GeoServer

''' <summary>
''' Objekt rozhrani implementujici rozhrani IPredpis. Tato trida je vyuzita jako alias pro
''' tridu <see cref=" CPohledavka"/> nebo <see cref=" CPredpis"/>.
''' Trida je urcena pouze pro interni potreby.
''' </summary>
''' <seealso cref=" IPredpis"/>
''' <seealso cref=" CPohledavka"/>
''' <seealso cref=" CPredpis"/>
<ComClass("6aa89a8e-c0f3-43e6-9308-f02e479c3c42", "fce07dff-12d0-496b-aa50-4d07c47d667d", "d5313c2e-9405-4e53-96e4-f64c8ad61b90")>
Public Class CPredpis

  Implements IPredpis

  ''' <summary>
  ''' Header wrapped by the CPohledavka constructors; members check it before the other two sources.
  ''' </summary>
  Private mPohledavka As CPohledavka
  ''' <summary>
  ''' Charge wrapped by the Poh.CPredpis constructors; its receivable supplies the symbols, payer,
  ''' note type and receivable type.
  ''' </summary>
  Private mPredpis As Poh.CPredpis
  ''' <summary>
  ''' Paid amount of mPredpis, empty until CastkaUhrazena first computes it and then reused.
  ''' </summary>
  Private mPredpisUhrazeno As Nullable(Of Decimal)
  ''' <summary>
  ''' Current-year header (rok = 0); its all-years lists are searched for paid amounts and
  ''' subordinate charges.
  ''' </summary>
  Private mHlavickaPohledavkyAktualnihoRoku As CPohledavka
  Private mPredpisGeo As Syvafen.Fenix.Com.GeoServer.CGeoPredpis
  ''' <summary>
  ''' Built once by SezPodrizenychPredpisu and returned as the same instance on every later read.
  ''' </summary>
  Private mSezPodrizenych As Com.CPredpisSez
  ''' <summary>
  ''' Database for the lazy HEG and original-payer queries, also handed on to subordinate wrappers.
  ''' </summary>
  Private mDbServer As Fenix.Data.CDbServer
  ''' <summary>
  ''' HEG variable symbol once loaded; here and in the next three fields -1 means the value has not
  ''' been loaded yet.
  ''' </summary>
  Private mVarSymHEG As Decimal
  Private mSpecSymHEG As Decimal
  Private mVymahaniHEG As Integer
  Private mPuvodniPoplatnik As Integer

  Public ReadOnly Property Ident() As IPredpis_JednoznacnyIdentifikator Implements IPredpis.Ident
    Get
      ' Identity comes from the first source set. A header id is tagged tobPohledavka and a charge
      ' id tobPredpis, both under tapFenix, while a Geo id is tagged tobPredpis under tapGeoVap. A
      ' header and a charge sharing a number therefore stay distinct by type.
      If Me.mPohledavka IsNot Nothing Then
        Return New CPredpisJednoznacnyIdentifikator(Me.mPohledavka.Id, Spol.enTypAplikace.tapFenix, Spol.enTypObj.tobPohledavka)
      ElseIf Me.mPredpis IsNot Nothing Then
        Return New CPredpisJednoznacnyIdentifikator(Me.mPredpis.Id, Spol.enTypAplikace.tapFenix, Spol.enTypObj.tobPredpis)
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        Return New CPredpisJednoznacnyIdentifikator(Me.mPredpisGeo.Id, Spol.enTypAplikace.tapGeoVap, Spol.enTypObj.tobPredpis)
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If

    End Get
  End Property

  Public ReadOnly Property VarSym() As CPlatebniSymbol Implements IPredpis.VarSym
    Get
      Dim lVarSym As New CPlatebniSymbol
      If Me.mPohledavka IsNot Nothing Then
        lVarSym.Hodnota = Me.mPohledavka.var_sym
      ElseIf Me.mPredpis IsNot Nothing Then
        ' A charge has no variable symbol of its own here, so it takes the one of its receivable.
        lVarSym.Hodnota = Me.mPredpis.Pohledavka.var_sym
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        ' The Geo variable symbol is turned into its string form.
        lVarSym.Hodnota = Me.mPredpisGeo.VarSym.ToString
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lVarSym
    End Get
  End Property

  Public ReadOnly Property VarSymHEG() As CPlatebniSymbol Implements IPredpis.VarSymHEG
    Get
      Dim lVarSym As New CPlatebniSymbol
      lVarSym.Hodnota = "0"
      ' Only a charge with a positive Id queries poh_ocplat_symboly. Every other case returns "0"
      ' and stores nothing, so the check runs again on each read.
      If Me.mVarSymHEG = -1 Then
        If Me.mPredpis IsNot Nothing Then
          If Me.mPredpis.Id > 0 Then
            Dim lSQL As String = "Select var_sym from poh_ocplat_symboly where ocplat = " & Me.mPredpis.Id
            Dim lVar_sym As String = Me.mDbServer.GetScalarDec(lSQL)
            ' An answer of -1 is treated as no row, and the default "0" stays.
            If lVar_sym <> "-1" Then lVarSym.Hodnota = lVar_sym
            ' Storing the text back into the Decimal field lets later reads skip the query. A
            ' stored 0 also counts as loaded because only -1 triggers the lookup: with no row the
            ' result is "0", and the next read returns "0" straight from the field.
            mVarSymHEG = lVarSym.Hodnota
          End If
        End If
      Else
        lVarSym.Hodnota = mVarSymHEG
      End If
      Return lVarSym
    End Get
  End Property

  Public ReadOnly Property PuvVarSym() As CPlatebniSymbol Implements IPredpis.PuvVarSym
    Get
      Dim lPuvVarSym As New CPlatebniSymbol
      If Me.mPohledavka IsNot Nothing Then
        lPuvVarSym.Hodnota = Me.mPohledavka.puv_vs
      ElseIf Me.mPredpis IsNot Nothing Then
        lPuvVarSym.Hodnota = Me.mPredpis.Pohledavka.puv_vs
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        lPuvVarSym.Hodnota = Me.mPredpisGeo.PuvVarSym.Hodnota
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lPuvVarSym
    End Get
  End Property

  Public ReadOnly Property SpecSym() As CPlatebniSymbol Implements IPredpis.SpecSym
    Get
      Dim lSpecSym As New CPlatebniSymbol
      If Me.mPohledavka IsNot Nothing Then
        lSpecSym.Hodnota = Me.mPohledavka.spec_sym
      ElseIf Me.mPredpis IsNot Nothing Then
        lSpecSym.Hodnota = Me.mPredpis.Pohledavka.spec_sym
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        ' For a Geo charge its own CPlatebniSymbol instance is returned in place of the freshly
        ' created one.
        lSpecSym = Me.mPredpisGeo.SpecSym
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lSpecSym
    End Get
  End Property

  Public ReadOnly Property SpecSymHEG() As CPlatebniSymbol Implements IPredpis.SpecSymHEG
    Get
      Dim lSpecSym As New CPlatebniSymbol
      lSpecSym.Hodnota = "0"
      ' Same lazy pattern as VarSymHEG, reading spec_sym from the same table with the same -1
      ' handling.
      If Me.mSpecSymHEG = -1 Then
        If Me.mPredpis IsNot Nothing Then
          If Me.mPredpis.Id > 0 Then
            Dim lSQL As String = "Select spec_sym from poh_ocplat_symboly where ocplat = " & Me.mPredpis.Id
            Dim lSpec_sym As String = Me.mDbServer.GetScalarDec(lSQL)
            If lSpec_sym <> "-1" Then lSpecSym.Hodnota = lSpec_sym
            mSpecSymHEG = lSpecSym.Hodnota
          End If
        End If
      Else
        lSpecSym.Hodnota = mSpecSymHEG
      End If
      Return lSpecSym
    End Get
  End Property

  Public ReadOnly Property CastkaPredepsana() As Double Implements IPredpis.CastkaPredepsana
    Get
      Dim lCastka As Double
      If Me.mPohledavka IsNot Nothing Then
        ' For a header the prescribed amount is its celkem_pohl total.
        lCastka = Me.mPohledavka.celkem_pohl
      ElseIf Me.mPredpis IsNot Nothing Then
        lCastka = Me.mPredpis.PredepsanaCastka
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        lCastka = Me.mPredpisGeo.CastkaPredepsana
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lCastka
    End Get
  End Property

  Public ReadOnly Property CastkaUhrazena() As Double Implements IPredpis.CastkaUhrazena
    Get
      Dim lCastka As Double
      If Me.mPohledavka IsNot Nothing Then
        ' The paid part of a header is its total minus its outstanding balance: celkem_pohl 1000
        ' and stav_pohl 250 give 750.
        lCastka = Me.mPohledavka.celkem_pohl - Me.mPohledavka.stav_pohl
      ElseIf Me.mPredpis IsNot Nothing Then
        ' The charge's paid amount is looked up once and then served from mPredpisUhrazeno.
        If Not Me.mPredpisUhrazeno.HasValue Then
          If Me.mPredpis.Id > 0 Then
            ' Searches the current-year header's list of charges with payments from all years,
            ' matching the expected payment's Id; the first match is taken.
            For Each lUhradaPredpisu In Me.mHlavickaPohledavkyAktualnihoRoku.SezPredpisuSUhradouZeVsechLet
              If lUhradaPredpisu.OcekavanaPlatba.Id = Me.mPredpis.Id Then
                Me.mPredpisUhrazeno = lUhradaPredpisu.Uhrazeno
                Exit For
              End If
            Next
            ' A stored charge missing from that list is an error, not a zero payment.
            If Not Me.mPredpisUhrazeno.HasValue Then
              Throw New Exception("V seznamu 'Me.mPredpis.Pohledavka.SezPredpisuSUhradouZeVsechLet' nenalezen predpis id=" & Me.mPredpis.Id.ToString & ".")
            End If
          Else
            ' A charge with Id 0 or less has not been stored, so it counts as unpaid.
            Me.mPredpisUhrazeno = 0
          End If
        End If
        lCastka = Me.mPredpisUhrazeno.Value
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        ' Geo charges always report nothing paid.
        lCastka = 0
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lCastka
    End Get
  End Property

  Public ReadOnly Property DatumSplatnosti() As System.DateTime Implements IPredpis.DatumSplatnosti
    Get
      Dim lKon As New Spol.CKonstanty
      Dim lDatumSplatnosti As DateTime
      If Me.mPohledavka IsNot Nothing Then
        ' A header has no due date of its own, so the minimum date constant is returned.
        lDatumSplatnosti = lKon.conMinDate
      ElseIf Me.mPredpis IsNot Nothing Then
        lDatumSplatnosti = Me.mPredpis.dat_spl
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        lDatumSplatnosti = Me.mPredpisGeo.DatumSplatnosti
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lDatumSplatnosti
    End Get
  End Property

  Public ReadOnly Property Platce() As IPlatce Implements IPredpis.Platce
    Get
      Dim lPlatce As CPlatce
      If Me.mPohledavka IsNot Nothing Then
        lPlatce = New CPlatce(Me.mPohledavka.Platce)
      ElseIf Me.mPredpis IsNot Nothing Then
        lPlatce = New CPlatce(Me.mPredpis.Pohledavka.Platce)
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        ' For a Geo charge the payer is built from its text fields, with Nothing replaced by an
        ' empty string before it reaches CPlatce.
        Dim lTextPoplatnika As String = Me.mPredpisGeo.Popis
        If lTextPoplatnika Is Nothing Then lTextPoplatnika = ""
        Dim lIcoRc As String = Me.mPredpisGeo.IcoRc
        If lIcoRc Is Nothing Then lIcoRc = ""
        lPlatce = New CPlatce(lTextPoplatnika, Me.mPredpisGeo.TypPlatce, lIcoRc, Me.mPredpisGeo.dat_narozeni)
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lPlatce
    End Get
  End Property

  ''' <summary>
  ''' Receivable type of the first source set; it is shared by TypDokladuKod and TypDokladuPopis,
  ''' and throws like the other members when no source is wrapped.
  ''' </summary>
  Private Function DatTypPohledavky() As CTypPohledavky
    Dim lTypPohledavky As CTypPohledavky
    If Me.mPohledavka IsNot Nothing Then
      lTypPohledavky = Me.mPohledavka.TypPohledavky
    ElseIf Me.mPredpis IsNot Nothing Then
      lTypPohledavky = Me.mPredpis.Pohledavka.TypPohledavky
    ElseIf Me.mPredpisGeo IsNot Nothing Then
      lTypPohledavky = Me.mPredpisGeo.TypPohledavky
    Else
      Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
    End If
    Return lTypPohledavky
  End Function

  Public ReadOnly Property TypDokladuKod() As Integer Implements IPredpis.TypDokladuKod
    Get
      Return Me.DatTypPohledavky.zkr_pohl
    End Get
  End Property

  Public ReadOnly Property TypDokladuPopis() As String Implements IPredpis.TypDokladuPopis
    Get
      Return Me.DatTypPohledavky.txt_typpoh
    End Get
  End Property

  Public ReadOnly Property Poznamka() As String Implements IPredpis.Poznamka

    Get
      Dim lPoznamka As String
      If Me.mPohledavka IsNot Nothing Then
        lPoznamka = Me.mPohledavka.poznamka
      ElseIf Me.mPredpis IsNot Nothing Then
        lPoznamka = Me.mPredpis.text
      ElseIf Me.mPredpisGeo IsNot Nothing Then
        lPoznamka = ""
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
      Return lPoznamka
    End Get
  End Property

  Public ReadOnly Property SezPodrizenychPredpisu() As Com.CPredpisSez Implements IPredpis.SezPodrizenychPredpisu
    Get
      ' The list is built on the first read only, so later changes in the source lists are not
      ' reflected.
      If mSezPodrizenych Is Nothing Then
        mSezPodrizenych = New Com.CPredpisSez
        Dim lPodrizeny As Poh.CPredpis
        If Me.mPohledavka IsNot Nothing Then
          ' Each charge in the current-year header's all-years list whose PohledavkaId equals this
          ' header's Id becomes a child wrapper. Each child shares the same current-year header
          ' and database.
          For Each lPodrizeny In Me.mHlavickaPohledavkyAktualnihoRoku.SezPredpisuZeVsechLetBezZustatku(Me.mDbServer)
            If lPodrizeny.PohledavkaId = mPohledavka.Id Then
              mSezPodrizenych.Add(New CPredpis(lPodrizeny, mHlavickaPohledavkyAktualnihoRoku, Me.mDbServer))
            End If
          Next
          ' Only the current-year header (rok 0) also gets its archive-year headers as children,
          ' each wrapped as a header.
          If mPohledavka.rok = 0 Then
            For Each lArchivniPohl In mPohledavka.SezHlavicekArchivnichLet
              mSezPodrizenych.Add(New CPredpis(lArchivniPohl, mHlavickaPohledavkyAktualnihoRoku, mDbServer))
            Next
          End If

        ElseIf mPredpis Is Nothing AndAlso mPredpisGeo Is Nothing Then
          Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
        End If
      End If
      Return mSezPodrizenych
    End Get
  End Property

  ''' <summary>
  ''' Attaches a CVybranoPlusData to the wrapped object's UsrData on first use. The selection flag
  ''' and Data therefore belong to that object and are seen by every wrapper around it. A UsrData
  ''' holding another type makes DirectCast throw.
  ''' </summary>
  Private ReadOnly Property VybranoPlusData() As CVybranoPlusData
    Get
      If mPohledavka IsNot Nothing Then
        If Me.mPohledavka.UsrData Is Nothing Then
          Me.mPohledavka.UsrData = New CVybranoPlusData
        End If
        Return DirectCast(Me.mPohledavka.UsrData, CVybranoPlusData)
      ElseIf mPredpis IsNot Nothing Then
        If Me.mPredpis.UsrData Is Nothing Then
          Me.mPredpis.UsrData = New CVybranoPlusData
        End If
        Return DirectCast(Me.mPredpis.UsrData, CVybranoPlusData)
      ElseIf mPredpisGeo IsNot Nothing Then
        If Me.mPredpisGeo.UsrData Is Nothing Then
          Me.mPredpisGeo.UsrData = New CVybranoPlusData
        End If
        Return DirectCast(Me.mPredpisGeo.UsrData, CVybranoPlusData)
      Else
        Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
      End If
    End Get
  End Property

  ''' <summary>
  ''' Nastavuje nebo vraci priznak, ze predpis je selektovany v ruznych editovacich operacich.
  ''' </summary>
  ''' <value> True nebo False </value>
  Public Property Vybrano() As Boolean Implements IPredpis.Vybrano
    Get
      Return Me.VybranoPlusData.Vybrano
    End Get
    Set(ByVal Value As Boolean)
      Me.VybranoPlusData.Vybrano = Value
    End Set
  End Property

  ''' <summary>
  ''' Vraci nebo nastavuje libovolna data prirazena k predpisu.
  ''' Nejcasteji je pouzito jako ulozeni nebo zjisteni vysky castky k ucetnimu predpisu.
  ''' </summary>
  Public Property Data() As Object Implements IPredpis.Data
    Get
      Return Me.VybranoPlusData.Data
    End Get
    Set(ByVal Value As Object)
      Me.VybranoPlusData.Data = Value
    End Set
  End Property

  Public ReadOnly Property Prijemce() As String Implements IPredpis.Prijemce
    Get
      ' Only Geo charges carry a recipient; the other sources return a fixed placeholder text.
      If mPredpisGeo IsNot Nothing Then
        Return mPredpisGeo.Prijemce
      Else
        Return "NOT IMPLEMENT"
      End If
    End Get
  End Property

  Public ReadOnly Property JeBlokaceUhrad() As Boolean Implements IPredpis.JeBlokaceUhrad
    Get
      ' Payment blocking is read only from a Fenix charge; headers and Geo charges report False.
      If mPredpis IsNot Nothing Then
        Return mPredpis.JeBlokaceUhrad
      Else
        Return False
      End If
    End Get
  End Property

  ''' <summary>
  ''' Vrací, jestl je předpis do HEG vymáhaný. Niksi dokud nenajde data v DB. Pak zustane.
  ''' </summary>
  Public ReadOnly Property VymahaniHEG() As Boolean Implements IPredpis.VymahaniHEG
    Get
      Dim lVymahani_heg As Boolean = False
      ' Queries poh_ocplat_heg only for a charge with a positive Id. Any answer other than -1
      ' converts to Boolean, nonzero giving True and 0 giving False; -1 leaves False.
      If mVymahaniHEG = -1 Then
        If mPredpis IsNot Nothing Then
          If mPredpis.Id > 0 Then
            Dim lSQL As String = "Select vymahani from poh_ocplat_heg where ocplat = " & mPredpis.Id
            Dim lOdpoved As Integer = Me.mDbServer.GetScalar(lSQL)
            If lOdpoved <> -1 Then lVymahani_heg = (lOdpoved)
            mVymahaniHEG = lVymahani_heg
          End If
        End If
      Else
        lVymahani_heg = mVymahaniHEG
      End If
      Return lVymahani_heg
    End Get
  End Property

  ''' <summary>
  ''' Vrací hodnotu z databáze pokud již není nahrána. Pokud není u předpisu, vrací nula.
  ''' Pokud není v databázi vazba, vrací nula.
  ''' </summary>
  ''' <returns>Číslo jednoznačného identifikátoru poplatníka.</returns>
  Public ReadOnly Property PuvodniPoplatnik() As Integer Implements IPredpis.PuvodniPoplatnik
    Get
      Dim lPuvodniPoplatnik As Integer = 0
      ' Reads ocplat_puvodni only for a charge with a positive Id. An answer of -1 leaves 0, and
      ' the result is stored so later reads skip the query.
      If mPuvodniPoplatnik = -1 Then
        If Me.mPredpis IsNot Nothing Then
          If mPredpis.Id > 0 Then
            Dim lSQL As String = "Select ocplat_puvodni from poh_ocplat_puvodni where ocplat = " & mPredpis.Id.ToString
            Dim lOdpoved As String = Me.mDbServer.GetScalarDec(lSQL).ToString
            ' The text answer is converted to Integer here, so "1234" becomes 1234.
            If lOdpoved <> "-1" Then lPuvodniPoplatnik = lOdpoved
            mPuvodniPoplatnik = lPuvodniPoplatnik
          End If
        End If
      Else
        lPuvodniPoplatnik = mPuvodniPoplatnik
      End If
      Return lPuvodniPoplatnik
    End Get
  End Property


  'pro ucel zpracovani bude cislo vyda 4-7 (prijmove, vydajove, o coa pod.)
  Public ReadOnly Property TypOcplat() As String Implements IPredpis.TypOcplat
    Get
      Dim lRetu As String
      ' The charge letter is taken from the Fenix charge first, then the header, then the Geo
      ' charge.
      If mPredpis IsNot Nothing Then
        lRetu = mPredpis.typ_ocplat
      ElseIf mPohledavka IsNot Nothing Then
        ' A receivable header uses the charge letter " ", as in DatUcetniSablonu.
        lRetu = " "
      Else
        lRetu = mPredpisGeo.typ_oc_plat
      End If


      Return lRetu
    End Get
  End Property

  ''' <summary>
  ''' Metoda pro interni potrebu. Vraci objekt pohledavky
  ''' <see cref="CPohledavka" />.
  ''' </summary>
  ''' <returns>Tridu <see cref="CPohledavka" />.</returns>
  ''' <remarks>
  ''' Z duvodu, ze dana trida neni umistena v samostatnem namespace, tak je nutne
  ''' upravit Project->Project Properties->Library->Default namespace.
  ''' </remarks>
  ''' <seealso cref="CPohledavka" />
  Friend Function DatPohPohledavku() As CPohledavka
    Return mPohledavka
  End Function

  ''' <summary>
  ''' These accessors hand internal code the wrapped source; at most one of the three returns a
  ''' value, because each constructor sets at most one.
  ''' </summary>
  Friend Function DatPohPredpisPohledavky() As Poh.CPredpis
    Return mPredpis
  End Function
  Friend Function DatPredpisGeovap() As CGeoPredpis
    Return mPredpisGeo
  End Function

  ''' <summary>
  ''' Metoda pro interni potrebu. Vraci ucetni sablonu pro predpis pohledavky
  ''' podle typu pohledavky, typu predpisu a typu uctovani.
  ''' </summary>
  ''' <returns>Ucetni sablonu nebo Nothing, pokud neni v seznamu sablon.</returns>
  Friend Shared Function DatUcetniSablonuProPredpisPohledavky(ByVal aTypPohledavkyId As Integer, _
                                                              ByVal aPismenoPredpisu As String, _
                                                              ByVal aTypUctovani As enTypUctovani, _
                                                              ByVal aSezSablon As IUcetniSablonaSez) As IUcetniSablona

    ' Resolves the template in steps. It first finds the charge types valid for the receivable
    ' type and picks the one with the given letter. It then takes that type's accounting entry for
    ' aTypUctovani, and finally the template with that entry's UcetniSablonaId in aSezSablon.
    Dim lSezTypyPredpisu As New CTypOcplatSez
    lSezTypyPredpisu.NaplnitPodleTypuPohledavky(aTypPohledavkyId)
    Dim lTypPredpisu As CTypOcplat = lSezTypyPredpisu.DatItem(aPismenoPredpisu)
    ' A missing letter or accounting entry is a setup error and throws; only a template absent
    ' from aSezSablon yields Nothing.
    If lTypPredpisu Is Nothing Then Throw New Exception("Nebyl nalezen typ předpisu '" & aPismenoPredpisu & "'.")
    Dim lTypUctovani As CTypOcplatUcto = lTypPredpisu.SezUctovani.DatTypPodleTypuUctovani(aTypUctovani)
    If lTypUctovani Is Nothing Then _
        Throw New Exception("Pro typ pohledavky '" & aTypPohledavkyId.ToString & "', typ predpisu '" & aPismenoPredpisu & _
                            "', typ uctovani '" & aTypUctovani.ToString & "' neni nastavena ucetni sablona.")
    Dim lSablona As IUcetniSablona = aSezSablon.DatSablonu(lTypUctovani.UcetniSablonaId)
    If lSablona Is Nothing Then
      Return Nothing
    Else
      Return lSablona
    End If

  End Function

  ''' <summary>
  ''' Feeds the shared lookup with the receivable type and charge letter of the first source set. A
  ''' header passes the header letter, while Fenix and Geo charges pass their own typ_ocplat or
  ''' typ_oc_plat.
  ''' </summary>
  Public Function DatUcetniSablonu(ByVal aTypUctovani As enTypUctovani, ByVal aSezSablon As IUcetniSablonaSez) As IUcetniSablona Implements IPredpis.DatUcetniSablonu

    If Me.mPohledavka IsNot Nothing Then
      Return DatUcetniSablonuProPredpisPohledavky(Me.mPohledavka.typ_pohl_id, " ", aTypUctovani, aSezSablon)
    ElseIf Me.mPredpis IsNot Nothing Then
      Return DatUcetniSablonuProPredpisPohledavky(Me.mPredpis.Pohledavka.typ_pohl_id, _
                                         Me.mPredpis.typ_ocplat, aTypUctovani, aSezSablon)
    ElseIf Me.mPredpisGeo IsNot Nothing Then
      Return DatUcetniSablonuProPredpisPohledavky(Me.mPredpisGeo.TypPohledavky.Id, _
                                         Me.mPredpisGeo.typ_oc_plat, aTypUctovani, aSezSablon)
    Else
      Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
    End If

  End Function

  Public Sub UlozitVazbuNaUhradu(ByVal aUhrada As IUhrada) Implements IPredpis.UlozitVazbuNaUhradu

    ' Throws when no source is wrapped.
    If Me.mPohledavka Is Nothing AndAlso _
       Me.mPredpis Is Nothing AndAlso _
       Me.mPredpisGeo Is Nothing Then
      Throw New Exception("mPohledavka ani mPredpis neni naplnen.")
    End If


  End Sub

  ''' <summary>
  ''' Called first by every constructor, so only the field the constructor then sets is filled and
  ''' all lazy values start as not loaded.
  ''' </summary>
  Private Sub Inicializace()
    Me.mPohledavka = Nothing
    Me.mPredpis = Nothing
    Me.mPredpisUhrazeno = Nothing
    Me.mHlavickaPohledavkyAktualnihoRoku = Nothing
    Me.mPredpisGeo = Nothing
    Me.mSezPodrizenych = Nothing
    Me.mDbServer = Nothing
    Me.mVarSymHEG = -1
    Me.mSpecSymHEG = -1
    Me.mVymahaniHEG = -1
    Me.mPuvodniPoplatnik = -1
  End Sub

  Public Sub New(ByVal aPohledavka As CPohledavka, ByVal aHlavickaPohledavkyAktualnihoRoku As CPohledavka, ByVal aDbServer As Fenix.Data.CDbServer)

    Inicializace()
    Me.mPohledavka = aPohledavka
    ' Paid amounts and subordinates are searched in this header's lists, so a header with a rok
    ' other than 0 is rejected.
    If aHlavickaPohledavkyAktualnihoRoku.rok <> 0 _
       Then Throw New ArgumentException("(aHlavickaPohledavkyAktualnihoRoku.rok <> 0)")
    Me.mHlavickaPohledavkyAktualnihoRoku = aHlavickaPohledavkyAktualnihoRoku
    Me.mDbServer = aDbServer
  End Sub

  Public Sub New(ByVal aPohledavka As CPohledavka, ByVal aDbServer As Fenix.Data.CDbServer)

    Inicializace()
    Me.mPohledavka = aPohledavka
    ' Here the current-year header comes from the receivable itself, without the rok check.
    Me.mHlavickaPohledavkyAktualnihoRoku = aPohledavka.HlavickaAktualnihoRoku
    Me.mDbServer = aDbServer
  End Sub

  Public Sub New(ByVal aPredpis As Poh.CPredpis, ByVal aHlavickaPohledavkyAktualnihoRoku As CPohledavka)

    Inicializace()
    Me.mPredpis = aPredpis
    If aHlavickaPohledavkyAktualnihoRoku.rok <> 0 _
       Then Throw New ArgumentException("(aHlavickaPohledavkyAktualnihoRoku.rok <> 0).")
    Me.mHlavickaPohledavkyAktualnihoRoku = aHlavickaPohledavkyAktualnihoRoku
    ' Without an explicit database, the shared Poh.CPohServer.DbServer serves the lazy queries.
    Me.mDbServer = Poh.CPohServer.DbServer
  End Sub

  Public Sub New(ByVal aPredpis As Poh.CPredpis, ByVal aHlavickaPohledavkyAktualnihoRoku As CPohledavka, ByVal aDbServer As Fenix.Data.CDbServer)

    Inicializace()
    Me.mPredpis = aPredpis
    If aHlavickaPohledavkyAktualnihoRoku.rok <> 0 _
       Then Throw New ArgumentException("(aHlavickaPohledavkyAktualnihoRoku.rok <> 0).")
    Me.mHlavickaPohledavkyAktualnihoRoku = aHlavickaPohledavkyAktualnihoRoku
    Me.mDbServer = aDbServer
  End Sub

  Public Sub New(ByVal aPredpisGeo As GeoServer.CGeoPredpis)
    Inicializace()
    ' A Geo wrapper gets no current-year header or database, so the HEG and original-payer values
    ' keep their defaults.
    If aPredpisGeo Is Nothing Then Throw New ArgumentNullException("aPredpisGeo")
    Me.mPredpisGeo = aPredpisGeo
  End Sub

  Public Sub New(ByVal aPredpisBezVazby As CPredpisBezVazby)
    Inicializace()
    If aPredpisBezVazby Is Nothing Then Throw New ArgumentNullException("aPredpisBezVazby")
  End Sub

End Class
