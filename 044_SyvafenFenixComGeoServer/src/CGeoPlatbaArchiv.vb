' Holds one archived copy of a payment record as a set of typed database values, and writes that
' set to the database according to a persistence state. The public constructor copies the fields
' of a saved CGeoPlatba into a fresh value container and marks the object new. The Friend
' constructor instead wraps data already loaded from the database and marks it saved. Every
' property reads or writes one slot of DataObj.PoleDbHodnot, and its setter allows a real change
' only while the state is new. UlozitSe then passes the value array, the column descriptors and
' the state to the database server, and it accepts only the new or to-be-deleted states.
Imports Syvafen.Fenix.Data       ' CDbHodnota...
Imports Syvafen.Fenix.Spol       ' enStavDbObjektu,
Imports Syvafen.Fenix.Poh        ' CPohServer
Imports Syvafen.Fenix.Com.GeoServer.Data   ' CGeoPlatbaArchivData


''' <summary>
''' An instance behaves as write-once: its values can differ from what they were only while mDbStav
''' is Novy, and a loaded instance rejects any change to a stored value.
''' </summary>
Public Class CGeoPlatbaArchiv

  ''' <summary>
  ''' Backing field for DataObj. It stays Nothing until first read, and the public constructor
  ''' clears it so that a fresh data object is built for each copy.
  ''' </summary>
  Private mDataObj As CGeoPlatbaArchivData = Nothing
  Private ReadOnly Property DataObj As CGeoPlatbaArchivData
    Get
      ' Creates the value container on first access, so every getter and setter can rely on a
      ' non-null PoleDbHodnot. A loaded instance skips this branch unless its constructor was
      ' given Nothing.
      If mDataObj Is Nothing Then
        mDataObj = New CGeoPlatbaArchivData
      End If
      Return mDataObj
    End Get
  End Property

    ''' <summary>
    ''' Persistence state that decides whether setters may change values and whether UlozitSe may
    ''' run. Each constructor sets it before any property is touched.
    ''' </summary>
    Private mDbStav As enStavDbObjektu


    ''' <summary>
    ''' There is no setter. Only the public constructor writes this value, straight into its platba_id slot, so
    ''' it always equals the source payment's ID.
    ''' </summary>
    Public ReadOnly Property Id As Integer
        Get
            ' Reads the slot through the 32-bit integer holder. DirectCast raises
            ' InvalidCastException if the data object keeps another holder type in that slot.
            Id = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.platba_id), CDbHodnotaInt32).Hodnota
        End Get
    End Property


    ''' <summary>
    ''' Every editable property below follows the same pattern. The getter casts one slot of
    ''' PoleDbHodnot to its typed holder and returns Hodnota, and the setter guards a real change by
    ''' state before writing.
    ''' </summary>
    Public Property ico_majitele As Decimal
        Get
            ico_majitele = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ico_majitele), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            ' Comparing against the current value means an equal assignment never throws, even on
            ' a loaded record. Only a differing value reaches the state check.
            If value <> Me.ico_majitele Then
                ' Any state other than Novy, whether saved or marked for deletion, raises
                ' InvalidOperationException here, and its Czech message names the property.
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'ico_majitele'" & " na jiz ulozenem objektu.")
                End If
                ' Hands the state field to the shared state helper when a real change is made.
                ' Because the call comes after the guard, it is reached only while the state is
                ' Novy.
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            ' The write happens whether or not the value changed, so an equal assignment simply
            ' stores the same value again.
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ico_majitele), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property zdroj As String
        Get
            zdroj = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.zdroj), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and an empty string as equal. Replacing Nothing
            ' with an empty string, or the reverse, therefore counts as no change and passes even
            ' on a saved object.
            If value <> Me.zdroj Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'zdroj'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.zdroj), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property kod_poplatku As Decimal
        Get
            kod_poplatku = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.kod_poplatku), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            If value <> Me.kod_poplatku Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'kod_poplatku'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.kod_poplatku), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property kod_banky As String
        Get
            kod_banky = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.kod_banky), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.kod_banky Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'kod_banky'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.kod_banky), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property cislo_uctu As String
        Get
            cislo_uctu = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.cislo_uctu), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.cislo_uctu Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'cislo_uctu'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.cislo_uctu), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property vs As Decimal
        Get
            vs = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.vs), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            ' Decimal equality compares numeric value, not scale, so assigning 12.0 where 12 is
            ' stored counts as no change.
            If value <> Me.vs Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'vs'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.vs), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property ss As String
        Get
            ss = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ss), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.ss Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'ss'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ss), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property dopln_vs As Decimal
        Get
            dopln_vs = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.dopln_vs), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            If value <> Me.dopln_vs Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'dopln_vs'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.dopln_vs), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property datum_platby As DateTime
        Get
            datum_platby = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.datum_platby), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(value As DateTime)
            ' DateTime inequality compares the full tick count. Two values on the same day that
            ' differ by one millisecond count as a change and throw on a saved object.
            If value <> Me.datum_platby Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'datum_platby'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.datum_platby), CDbHodnotaDatumCas).Hodnota = value
        End Set
    End Property

    Public Property kc As Decimal
        Get
            kc = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.kc), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            ' Worked case on a loaded record holding kc = 100: assigning 100 passes the comparison
            ' and rewrites 100, while assigning 150 throws before anything is written.
            If value <> Me.kc Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'kc'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.kc), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property naucetdne As DateTime
        Get
            naucetdne = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.naucetdne), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(value As DateTime)
            If value <> Me.naucetdne Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'naucetdne'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.naucetdne), CDbHodnotaDatumCas).Hodnota = value
        End Set
    End Property

    Public Property cislo_dokladu As Decimal
        Get
            cislo_dokladu = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.cislo_dokladu), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            If value <> Me.cislo_dokladu Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'cislo_dokladu'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.cislo_dokladu), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property ucetmesic As Decimal
        Get
            ucetmesic = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ucetmesic), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            If value <> Me.ucetmesic Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'ucetmesic'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ucetmesic), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property ucetrok As Decimal
        Get
            ucetrok = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ucetrok), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            If value <> Me.ucetrok Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'ucetrok'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.ucetrok), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property davka As Decimal
        Get
            davka = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.davka), CDbHodnotaDecimal).Hodnota
        End Get
        Set(value As Decimal)
            If value <> Me.davka Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'davka'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.davka), CDbHodnotaDecimal).Hodnota = value
        End Set
    End Property

    Public Property record As String
        Get
            record = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.record), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.record Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'record'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.record), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property syntetika_par As Short
        Get
            ' The Short properties use the Int16 holder. If a property's type changes, its cast in
            ' both getter and setter must match the holder class in that slot, or the accessors
            ' throw InvalidCastException.
            syntetika_par = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.syntetika_par), CDbHodnotaInt16).Hodnota
        End Get
        Set(value As Short)
            If value <> Me.syntetika_par Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'syntetika_par'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.syntetika_par), CDbHodnotaInt16).Hodnota = value
        End Set
    End Property

    Public Property analytika_par As Short
        Get
            analytika_par = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.analytika_par), CDbHodnotaInt16).Hodnota
        End Get
        Set(value As Short)
            If value <> Me.analytika_par Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'analytika_par'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.analytika_par), CDbHodnotaInt16).Hodnota = value
        End Set
    End Property

    Public Property popis As String
        Get
            popis = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.popis), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.popis Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'popis'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.popis), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property zpracovano As String
        Get
            zpracovano = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.zpracovano), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.zpracovano Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'zpracovano'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.zpracovano), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property user_login As String
        Get
            user_login = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.user_login), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If value <> Me.user_login Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'user_login'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.user_login), CDbHodnotaStringFix).Hodnota = value
        End Set
    End Property

    Public Property lastupdate As DateTime
        Get
            lastupdate = DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.lastupdate), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(value As DateTime)
            ' Like every other field, lastupdate is copied unchanged from the source payment by
            ' the public constructor rather than being set to the current time here.
            If value <> Me.lastupdate Then
                If mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy Then
                    Throw New InvalidOperationException("Nelze menit property " & "'lastupdate'" & " na jiz ulozenem objektu.")
                End If
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.lastupdate), CDbHodnotaDatumCas).Hodnota = value
        End Set
    End Property

    ''' <summary>
    ''' Passes the state field to the shared Funkce helper. UlozitSe accepts only Novy and
    ''' KeSmazani, so a loaded record must be in KeSmazani before it can be written.
    ''' </summary>
    Public Sub NastavitStavKeSmazani()
        Call Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    Public Sub UlozitSe()
        ' And evaluates both comparisons, and the call is rejected unless the state is exactly
        ' Novy or KeSmazani. A loaded record that has not been marked therefore throws, with its
        ' current state value appended to the message.
        If (mDbStav <> enStavDbObjektu.enStavDbObjektu_Novy) And (mDbStav <> enStavDbObjektu.enStavDbObjektu_KeSmazani) Then
            Throw New InvalidOperationException("Metodu " & "'CGeoPlatbaArchiv.UlozitSe' " & "lze volat pouze na novem objektu nebo objektu ke smazani. " & "Aktualni stav je '" & mDbStav & "'.")
        End If

    ' Sends the value array, the column descriptors from CGeoPlatbaArchivData and the current
    ' state to the server returned by CPohServer.DbServer, leaving the choice of write to that
    ' server. The last argument is passed as True.
    CPohServer.DbServer().ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CGeoPlatbaArchivData.PopisDbHodnot, mDbStav, True)
  End Sub

  ''' <summary>
  ''' Builds an unsaved archive entry from a payment. The source must be in the Ulozeny state,
  ''' otherwise a plain Exception is thrown before any value is copied.
  ''' </summary>
  Public Sub New(aGeoPlatba As CGeoPlatba)
    If aGeoPlatba.DbStav <> enStavDbObjektu.enStavDbObjektu_Ulozeny Then
      Throw New Exception("(aGeoPlatba.DbStav <> Spol.enStavDbObjektu.enStavDbObjektu_Ulozeny).")
    End If
    ' Clearing the backing field makes the first DataObj access below create a new, empty data
    ' object for this copy.
    mDataObj = Nothing
    ' Must be set before the property copies, because every setter throws on a differing value
    ' unless the state is Novy.
    mDbStav = enStavDbObjektu.enStavDbObjektu_Novy
    ' Id has no setter, so its platba_id slot is written directly, outside the state rules.
    DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CGeoPlatbaArchivData.enUdaj.platba_id), CDbHodnotaInt32).Hodnota = aGeoPlatba.Id
    ' The copies go through the public setters. Each one therefore passes the state guard and
    ' calls ZmenitDbStavPriZmeneObjektu whenever the source value differs from the slot's initial
    ' value.
    Me.ico_majitele = aGeoPlatba.ico_majitele
    Me.zdroj = aGeoPlatba.zdroj
    Me.kod_poplatku = aGeoPlatba.kod_poplatku
    Me.kod_banky = aGeoPlatba.kod_banky
    Me.cislo_uctu = aGeoPlatba.cislo_uctu
    Me.vs = aGeoPlatba.vs
    Me.ss = aGeoPlatba.ss
    Me.dopln_vs = aGeoPlatba.dopln_vs
    Me.datum_platby = aGeoPlatba.datum_platby
    Me.kc = aGeoPlatba.kc
    Me.naucetdne = aGeoPlatba.naucetdne
    Me.cislo_dokladu = aGeoPlatba.cislo_dokladu
    Me.ucetmesic = aGeoPlatba.ucetmesic
    Me.ucetrok = aGeoPlatba.ucetrok
    Me.davka = aGeoPlatba.davka
    Me.record = aGeoPlatba.record
    Me.syntetika_par = aGeoPlatba.syntetika_par
    Me.analytika_par = aGeoPlatba.analytika_par
    Me.popis = aGeoPlatba.popis
    Me.zpracovano = aGeoPlatba.zpracovano
    Me.user_login = aGeoPlatba.user_login
    Me.lastupdate = aGeoPlatba.lastupdate
    ' Sets Novy again after the copies, whatever the state helper did to the field along the way.
    ' The new object thus leaves the constructor in a state that UlozitSe accepts.
    mDbStav = enStavDbObjektu.enStavDbObjektu_Novy
  End Sub

    ''' <summary>
    ''' Wraps a row already loaded from the database, as CGeoPlatbaArchivSez does. No values are
    ''' copied; the object keeps a reference to the given data object.
    ''' </summary>
    Friend Sub New(aDataObj As CGeoPlatbaArchivData)
    mDataObj = aDataObj
    ' Marked saved, so every setter throws on a real change, and UlozitSe refuses to run until the
    ' state becomes KeSmazani.
    mDbStav = enStavDbObjektu.enStavDbObjektu_Ulozeny
  End Sub

End Class
