' Wraps one archived record held as an array of typed database values, exposing each column as a
' property and tracking its storage state in mDbStav. Every getter and setter reads or writes the
' value at a fixed enUdaj index of DataObj.PoleDbHodnot. The state decides which changes are
' allowed. A freshly constructed object accepts any change, while an object built from loaded data
' rejects changes to every column except Id. The TypPlatce property maps the private numeric
' typ_dluz column to the IPlatce.enTypPlatce enum. UlozitSe hands the value array and the state to
' the DB server, which decides what is written.
Imports Syvafen.Fenix.Com.GeoServer.Data
Imports Syvafen.Fenix.Data

''' <summary>
'''   Business objekt pro praci s jednim radkem tabulky <A href="#geo_predpis_archiv">geo_predpis_archiv</A>.
''' </summary>
Public Class CGeoPredpisArchiv

#Region " Include: 'geo_predpis_archiv' Struktura "

  ''' <summary>
  ''' Starts as Nothing and is created on first access through DataObj, unless the Friend
  ''' constructor supplies an already loaded data object.
  ''' </summary>
  Private mDataObj As Data.CGeoPredpisArchivData = Nothing
  ''' <summary>
  ''' The storage state is set by each constructor. It controls whether setters may change a column
  ''' and whether UlozitSe is allowed to run.
  ''' </summary>
  Private mDbStav As Spol.enStavDbObjektu

  ''' <summary>
  ''' Lazy accessor, so property getters on a new object never meet Nothing. If the Friend
  ''' constructor was given Nothing, an empty data object is created here instead.
  ''' </summary>
  Private ReadOnly Property DataObj() As Data.CGeoPredpisArchivData
    Get
      If mDataObj Is Nothing Then mDataObj = New Data.CGeoPredpisArchivData

      Return mDataObj
    End Get
  End Property

  ''' <summary>
  ''' Id is the only public column whose setter has no state check, so it can be changed even on an
  ''' object built from loaded data.
  ''' </summary>
  Public Property Id() As Int32
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.predpis_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal Value As Int32)
      ' The current value is compared first, so assigning the same Id again does not report a
      ' change to ZmenitDbStavPriZmeneObjektu.
      If Value <> Me.Id Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.predpis_id), CDbHodnotaInt32).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' Shared pattern for this and the following setters: a differing value is rejected unless the
  ''' object is still new data, while re-assigning the current value passes in any state. For
  ''' example, on a loaded row with ico_majitele 123, setting 123 is silently accepted and setting
  ''' 124 throws.
  ''' </summary>
  Public Property ico_majitele() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ico_majitele), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      ' The comparison comes before the state check; without it, any assignment on a loaded object
      ' would throw, even one that leaves the value unchanged.
      If Value <> Me.ico_majitele Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'ico_majitele' na jiz ulozenem objektu.")
        End If
        ' A real change is reported only after the state check has passed, so a rejected
        ' assignment leaves both the state and the stored value untouched.
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ico_majitele), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property prijemce() As String
    Get
      ' String columns are read through CDbHodnotaStringFix; the getter returns whatever that
      ' holder keeps and does no trimming here.
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.prijemce), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      ' VB string comparison treats Nothing and "" as equal, so replacing one with the other
      ' counts as no change and is allowed on a loaded object.
      If Value <> Me.prijemce Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'prijemce' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.prijemce), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' Decimal column with the same new-data-only rule; decimals compare by numeric value, so 5 and
  ''' 5.00 count as equal.
  ''' </summary>
  Public Property kod_poplatku() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.kod_poplatku), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.kod_poplatku Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'kod_poplatku' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.kod_poplatku), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property rok() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.rok), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.rok Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'rok' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.rok), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property ico_rc() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ico_rc), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      If Value <> Me.ico_rc Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'ico_rc' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ico_rc), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  Public Property vs() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.vs), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.vs Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'vs' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.vs), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property dopln_vs() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.dopln_vs), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.dopln_vs Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'dopln_vs' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.dopln_vs), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property kc() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.kc), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.kc Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'kc' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.kc), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' DateTime columns compare to the tick, so a value differing only in milliseconds is a change
  ''' and is rejected on a loaded object.
  ''' </summary>
  Public Property vystaveno() As DateTime
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.vystaveno), CDbHodnotaDatumCas).Hodnota
    End Get
    Set(ByVal Value As DateTime)
      If Value <> Me.vystaveno Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'vystaveno' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.vystaveno), CDbHodnotaDatumCas).Hodnota = Value
    End Set
  End Property

  Public Property splatno() As DateTime
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.splatno), CDbHodnotaDatumCas).Hodnota
    End Get
    Set(ByVal Value As DateTime)
      If Value <> Me.splatno Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'splatno' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.splatno), CDbHodnotaDatumCas).Hodnota = Value
    End Set
  End Property

  Public Property penale() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.penale), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      If Value <> Me.penale Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'penale' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.penale), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  Public Property ucetmesic() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ucetmesic), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.ucetmesic Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'ucetmesic' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ucetmesic), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property ucetrok() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ucetrok), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.ucetrok Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'ucetrok' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ucetrok), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property cislo_dokladu() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.cislo_dokladu), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.cislo_dokladu Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'cislo_dokladu' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.cislo_dokladu), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  Public Property popis() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.popis), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      If Value <> Me.popis Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'popis' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.popis), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  Public Property zpracovano() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.zpracovano), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      If Value <> Me.zpracovano Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'zpracovano' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.zpracovano), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' lastupdate is locked after loading just like the data columns, so it cannot be refreshed on an
  ''' object built by the Friend constructor.
  ''' </summary>
  Public Property lastupdate() As DateTime
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.lastupdate), CDbHodnotaDatumCas).Hodnota
    End Get
    Set(ByVal Value As DateTime)
      If Value <> Me.lastupdate Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'lastupdate' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.lastupdate), CDbHodnotaDatumCas).Hodnota = Value
    End Set
  End Property

  Public Property platba_id() As Int32
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.platba_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal Value As Int32)
      If Value <> Me.platba_id Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'platba_id' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.platba_id), CDbHodnotaInt32).Hodnota = Value
    End Set
  End Property

  Public Property ss() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ss), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal Value As Decimal)
      If Value <> Me.ss Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'ss' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.ss), CDbHodnotaDecimal).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' The public name typ_oc_plat maps to the enUdaj member typ_ocplat; keep both spellings as they
  ''' are when editing.
  ''' </summary>
  Public Property typ_oc_plat() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.typ_ocplat), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      If Value <> Me.typ_oc_plat Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'typ_oc_plat' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.typ_ocplat), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  Public Property dat_narozeni() As DateTime
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.dat_narozeni), CDbHodnotaDatumCas).Hodnota
    End Get
    Set(ByVal Value As DateTime)
      If Value <> Me.dat_narozeni Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'dat_narozeni' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.dat_narozeni), CDbHodnotaDatumCas).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' Kept private so callers only see the raw code through TypPlatce, which validates it in both
  ''' directions.
  ''' </summary>
  Private Property typ_dluz() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.typ_dluz), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      If Value <> Me.typ_dluz Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'typ_dluz' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CGeoPredpisArchivData.enUdaj.typ_dluz), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  '''   Typ platce. Vyuzije se napr. pri provadeni POST response parseru.
  ''' </summary>
  Public Property TypPlatce() As IPlatce.enTypPlatce
    ' Cteni property.
    Get
      ' Nejdriv naparsovat hodnotu property 'typ_dluz' do objektoveho enumu.
      Select Case Me.typ_dluz
        ' Stored code 0 maps to a natural person.
        Case 0
          Return IPlatce.enTypPlatce.enFyzickaOsoba
        ' Stored code 1 maps to a legal entity.
        Case 1
          Return IPlatce.enTypPlatce.enPravnickaOsoba
        ' Any other stored code fails on read, for example a loaded row with typ_dluz 2, and not
        ' at load time.
        Case Else
          Throw New Exception("Nedovolena hodnota udaje 'typ_dluz'" +
                              " (" + Me.typ_dluz.ToString() + ").")
      End Select
    End Get

    ' Zapsani hodnoty do property.
    Set(ByVal pValue As IPlatce.enTypPlatce)
      ' Zkontrolovat, zda se hodnota property zmenila.
      Dim vNovaHodnota As Int16
      ' The enum is first turned into the stored code, so the change check below compares codes
      ' rather than enum values.
      Select Case pValue
        Case IPlatce.enTypPlatce.enPravnickaOsoba
          vNovaHodnota = 1
        Case IPlatce.enTypPlatce.enFyzickaOsoba
          vNovaHodnota = 0
        ' enNeurceny and any other enum value are rejected before the state is checked, so they
        ' throw even on a new object.
        Case Else ' vcetne IPlatce.enTypPlatce.enNeurceny
          Throw New Exception("Typ platce muze byt pouze pravnicka nebo fyzicka osoba" +
                              " (value=" + pValue.ToString() + ").")
      End Select

      ' Enforces the same new-data-only rule with the TypPlatce name in the message; the
      ' assignment below then goes through the typ_dluz setter, which repeats the comparison.
      If vNovaHodnota <> Me.typ_dluz Then
        If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData Then
          Throw New InvalidOperationException(
            "Nelze menit property 'TypPlatce' na jiz ulozenem objektu.")
        End If
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If

      ' Ulozeni hodnoty do property.
      Me.typ_dluz = vNovaHodnota
    End Set
  End Property

  ''' <summary>
  '''   Metoda nastavi stav objektu (tj. vsech jeho jiz existujicich dilcich objektu) na
  '''   Spol.enStavDbObjektu.enDbsKeSmazani, tj. na zaznamy lze nasledovne volat metodu "Ulozit
  '''   se", cimz se zaznam smaze v databazi.
  ''' </summary>
  Public Sub NastavitStavKeSmazani()
    ' Only marks the state; nothing is deleted until UlozitSe is called afterwards.
    Spol.Funkce.NastavitStavKeSmazani(mDbStav)
  End Sub

  ''' <summary>
  '''   Metoda ulozi data business objektu do DB (rozhodne -- na zaklade stavu objektu zda se ma
  '''   provest insert, update, delete, do DB, nebo ne).
  ''' </summary>
  Public Sub UlozitSe()
    ' Saving is allowed only for new data or a delete mark, so calling UlozitSe on a loaded and
    ' unmarked object throws. The And operator evaluates both comparisons, which is harmless here.
    If mDbStav <> Spol.enStavDbObjektu.enDbsNovaData And
       mDbStav <> Spol.enStavDbObjektu.enDbsKeSmazani Then
      ' The message joins the numeric enum value of mDbStav with &, so the current state appears
      ' as its number.
      Throw New InvalidOperationException(
        "Metodu 'CGeoPredpisArchiv.UlozitSe' lze volat " +
        "pouze na novem objektu nebo objektu ke smazani. Aktualni stav je '" &
        mDbStav & "'.")
    End If

    ' The server receives the value array, the column description and the state, and it chooses
    ' the DB operation from that state.
    Poh.CPohServer.DbServer().ZapsatDoDbPodleStavu(Me.DataObj.PoleDbHodnot, CGeoPredpisArchivData.PopisDbHodnot,
                         mDbStav, True)
  End Sub

  ''' <summary>
  '''   Konstruktor 'CPohServer.NovyCGeoPredpisArchiv' pro CGeoPredpisArchiv.
  ''' </summary>
  Public Sub New()
    ' A new object begins as new data, which opens every setter until the object is loaded again
    ' through the Friend constructor.
    MyBase.New()

    mDbStav = Spol.enStavDbObjektu.enDbsNovaData
  End Sub

  ''' <summary>
  '''   Konstruktor 'CPohServer.NactiCGeoPredpisArchivPodle...' pro CGeoPredpisArchiv.
  ''' </summary>
  ''' <param name="aDataObj">Instance datoveho objektu ze ktereho bude vytvoren vrcholovy objekt.</param>
  Friend Sub New(ByVal aDataObj As Data.CGeoPredpisArchivData)
    MyBase.New()

    ' The caller's data object is used directly as the backing value array and is not copied.
    Me.mDataObj = aDataObj
    ' Marking the object as stored makes every setter except Id throw on a real change, and it
    ' makes UlozitSe refuse to run until NastavitStavKeSmazani is called.
    mDbStav = Spol.enStavDbObjektu.enDbsUlozenaData
  End Sub

#End Region

End Class
