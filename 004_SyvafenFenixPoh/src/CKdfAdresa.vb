' Wraps one kdf_adresa record, held in a CKdfAdresaData object whose PoleDbHodnot array holds
' typed value objects that every property casts and reads or writes through Hodnota. Each setter
' compares the new value with the current one and, only on a real change, calls
' ZmenitDbStavPriZmeneObjektu on mDbStav before writing. UlozitSe then hands the array, the shared
' column description and that state to ZapsatDoDbPodleStavu. The state starts as NovyNezapsane for
' a new object and as Nezmeneno for one loaded from the database. NastavitStavKeSmazani changes
' the state without touching the data, so it takes effect only when UlozitSe runs afterwards.
Imports Syvafen.Fenix.Data

Public Class CKdfAdresa

    ''' <summary>
    ''' Stays Nothing until DataObj is first read or a load replaces it, so a parameterless instance
    ''' gets an empty data object on first property access.
    ''' </summary>
    Private mDataObj As Data.CKdfAdresaData = Nothing
    Private ReadOnly Property DataObj As Data.CKdfAdresaData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New Data.CKdfAdresaData
            End If
            Return mDataObj
        End Get
    End Property

    ''' <summary>
    ''' The record's persistence state. The constructors and NaplnitSeDleId set it directly. The
    ''' setters, NastavitStavKeSmazani and UlozitSe pass it to the shared helper routines.
    ''' </summary>
    Private mDbStav As Spol.enStavDbObjektu

#Region "Jednotlive udaje"

    ''' <summary>
    ''' Integer slot backed by a CDbHodnotaInt32; Id returns the same value.
    ''' </summary>
    Public Property adresa As Integer
        Get
            ' Each enUdaj member is the field's position in PoleDbHodnot, from adresa to
            ' id_lokalni_reg.
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.adresa), CDbHodnotaInt32).Hodnota
        End Get
        Set(Value As Integer)
            ' Reading the getter first means an assignment that repeats the stored value leaves
            ' the state alone, e.g. setting 42 when adresa is already 42 skips the helper and only
            ' rewrites the slot.
            If Value <> adresa Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.adresa), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    ''' <summary>The address id (the adresa column), filled when a new address is saved.</summary>
    Public ReadOnly Property Id As Integer
        Get
            ' Same slot as adresa, exposed read-only, so it cannot mark the record as changed.
            Return adresa
        End Get
    End Property

    ''' <summary>
    ''' Integer slot backed by a CDbHodnotaInt32, with the same change check as the other setters.
    ''' </summary>
    Public Property psc As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.psc), CDbHodnotaInt32).Hodnota
        End Get
        Set(Value As Integer)
            If Value <> psc Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.psc), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    Public Property obec As String
        Get
            ' String slots use CDbHodnotaStringFix, and the getter returns whatever that object
            ' holds.
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.obec), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            ' VB string comparison treats Nothing and "" as equal, so replacing a Nothing value
            ' with "" (or the reverse) does not count as a change.
            If Value <> obec Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.obec), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property nazco As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.nazco), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> nazco Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.nazco), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property ulice As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.ulice), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> ulice Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.ulice), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property cisdom As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.cisdom), CDbHodnotaInt32).Hodnota
        End Get
        Set(Value As Integer)
            If Value <> cisdom Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.cisdom), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    Public Property znakdc As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.znakdc), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> znakdc Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.znakdc), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Zda je aktualni adresa vedena jako popisne cislo nebo evidencni cislo.
    ''' </summary>
    ''' <returns>Jednu z hodnot enDruhDomovnihoCisla</returns>
    Public ReadOnly Property DruhDomovnihoCisla As enDruhDomovnihoCisla
        Get
            ' Only a value that upper-cases to exactly "E" gives evidencni, e.g. "e" or "E".
            ' Anything else, including "", Nothing or a padded "E ", gives popisne.
            If UCase(znakdc) = "E" Then
                Return enDruhDomovnihoCisla.enDruhDomovnihoCisla_evidencni
            Else
                Return enDruhDomovnihoCisla.enDruhDomovnihoCisla_popisne
            End If
        End Get
    End Property

    ''' <summary>
    ''' Byte-backed. The value 0 (neurceno) is the default of an unset variable; DruhDomovnihoCisla
    ''' never returns it.
    ''' </summary>
    Public Enum enDruhDomovnihoCisla As Byte
        enDruhDomovnihoCisla_neurceno = 0
        enDruhDomovnihoCisla_popisne = 1
        enDruhDomovnihoCisla_evidencni = 2
    End Enum

    ''' <summary>
    ''' Short slot backed by a CDbHodnotaInt16, so only values from -32768 to 32767 fit.
    ''' </summary>
    Public Property ciso As Short
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.ciso), CDbHodnotaInt16).Hodnota
        End Get
        Set(Value As Short)
            If Value <> ciso Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.ciso), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property porc As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.porc), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> porc Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.porc), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property nazmescast As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.nazmescast), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> nazmescast Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.nazmescast), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property dodaci_posta As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.dodaci_posta), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> dodaci_posta Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.dodaci_posta), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property po_box As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.po_box), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> po_box Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.po_box), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property typ_adresy As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.typ_adresy), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> typ_adresy Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.typ_adresy), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property cislo_bytu As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.cislo_bytu), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> cislo_bytu Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.cislo_bytu), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property naz_okr As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.naz_okr), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> naz_okr Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.naz_okr), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property prostrednik As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.prostrednik), CDbHodnotaStringFix).Hodnota
        End Get
        Set(Value As String)
            If Value <> prostrednik Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.prostrednik), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Date slot backed by a CDbHodnotaDatumCas. The change check compares full date-time values,
    ''' so a different time on the same day counts as a change.
    ''' </summary>
    Public Property platnost_od As Date
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.platnost_od), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(Value As Date)
            If Value <> platnost_od Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.platnost_od), CDbHodnotaDatumCas).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer slots like this one and id_lokalni_reg follow the same pattern as adresa.
    ''' </summary>
    Public Property id_centralni_reg As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.id_centralni_reg), CDbHodnotaInt32).Hodnota
        End Get
        Set(Value As Integer)
            If Value <> id_centralni_reg Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.id_centralni_reg), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    Public Property id_lokalni_reg As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.id_lokalni_reg), CDbHodnotaInt32).Hodnota
        End Get
        Set(Value As Integer)
            If Value <> id_lokalni_reg Then
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CKdfAdresaData.enUdaj.id_lokalni_reg), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

#End Region

#Region "Metody"

    Public Sub NastavitStavKeSmazani()
        ' Only the state changes here. The row is affected only when UlozitSe passes that state to
        ' ZapsatDoDbPodleStavu.
        Spol.Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    ''' <summary>
    ''' Ulozi provedene zmeny v datovem objektu do databaze (pokud je treba).
    ''' </summary>
    Public Sub UlozitSe()
        ' Uses the shared CPohServer.DbServer. The overload below does the same write through a
        ' server the caller supplies.
        CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CKdfAdresaData.PopisDbHodnot, mDbStav, True)
    End Sub

    Public Sub UlozitSe(aDbServer As CDbServer)
        aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CKdfAdresaData.PopisDbHodnot, mDbStav, True)
    End Sub

    ''' <summary>
    ''' Shared loader that leaves no instance behind on failure: 1 row gives a new wrapper in state
    ''' Nezmeneno, 2 or more throw, and 0 returns Nothing, so callers must test for Nothing.
    ''' </summary>
    Public Shared Function NacistAdresuZDatabaze(aIdAdresy As Integer, ByVal aDbServer As CDbServer) As CKdfAdresa
        Dim mListAdres As New Data.CKdfAdresaDataSez
        mListAdres.NaplnitSeDleIdAdresy(aIdAdresy, aDbServer)

        ' The check is ordered so that Count > 0 in the ElseIf catches only counts of 2 and above.
        If mListAdres.Count = 1 Then
            Return New CKdfAdresa(mListAdres(0))
        ElseIf mListAdres.Count > 0 Then
            Throw New Exception("V databazi byl v tabulce 'kdf_adresa' nalezen vice nez jeden zaznam pro id=" & aIdAdresy & ".")
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reloads this instance in place, unlike NacistAdresuZDatabaze. Replacing mDataObj discards
    ''' any unsaved edits held in the previous data object.
    ''' </summary>
    Public Sub NaplnitSeDleId(aAdresaId As Integer, aDbServer As CDbServer)
        Dim mListAdres As New Data.CKdfAdresaDataSez
        mListAdres.NaplnitSeDleIdAdresy(aAdresaId, aDbServer)

        ' Any count other than exactly one throws. On success the loaded data replaces the current
        ' data object, and mDbStav is set to Nezmeneno.
        If mListAdres.Count = 1 Then
            mDataObj = mListAdres(0)
            mDbStav = Spol.enStavDbObjektu.Nezmeneno
        Else
            Throw New Exception("V databazi byl v tabulce 'kdf_adresa' nalezen vice nez jeden zaznam pro id = " & aAdresaId & ".")
        End If
    End Sub

#End Region

#Region "Konstruktory"

    ''' <summary>
    ''' A new record starts as NovyNezapsane; its data object is created lazily by DataObj.
    ''' </summary>
    Public Sub New()
        mDbStav = Spol.enStavDbObjektu.NovyNezapsane
    End Sub

    ''' <summary>
    ''' Keeps a reference to the passed data object, so changes made through this wrapper are
    ''' visible to any other holder of that object.
    ''' </summary>
    Friend Sub New(aDatovyObjekt As Data.CKdfAdresaData)
        mDataObj = aDatovyObjekt
        mDbStav = Spol.enStavDbObjektu.Nezmeneno
    End Sub

#End Region

End Class
