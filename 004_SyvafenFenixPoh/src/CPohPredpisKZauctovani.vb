' Keeps one record as an array of typed database values with the same fourteen property names as
' CPohPredpisDocasnaData, but bound to CPohPredpisKZauctovaniData and its PopisDbHodnot. Property
' access creates the data object on demand, and each setter reports real changes through mDbStav.
' NastavitStavKeSmazani marks the record for deletion, and the single UlozitSe then writes the
' values with that state, always to CPohServer.DbServer. Here dat_pohl is a plain DateTime whose
' setter compares like the others, so no setter reports a change when the value stays the same.
#Region " Imports "

Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol

#End Region


''' -----------------------------------------------------------------------------
''' Class:      CPohPredpisKZauctovani
''' -----------------------------------------------------------------------------
''' <summary>
''' Novy objekt oblasti PREDPIS 
''' 10.08.06
''' </summary>
''' -----------------------------------------------------------------------------
Public Class CPohPredpisKZauctovani

#Region " Privatni promenne  "

    ''' <summary>
    ''' Left Nothing until DataObj first needs it; afterwards the same instance holds all column
    ''' values, since nothing reassigns it.
    ''' </summary>
    Private mDataObj As Data.CPohPredpisKZauctovaniData = Nothing
    ''' <summary>
    ''' Begins at enStavDbObjektu.NULL and is handed to the Funkce helpers from the setters and
    ''' NastavitStavKeSmazani; UlozitSe passes it on to ZapsatDoDbPodleStavu.
    ''' </summary>
    Private mDbStav As enStavDbObjektu = enStavDbObjektu.NULL

#End Region

#Region " Vlastnosti tridy  "

    Private ReadOnly Property DataObj() As Data.CPohPredpisKZauctovaniData
        Get
            ' The Nothing check runs on every access; after the first call it returns the stored
            ' instance.
            If (mDataObj Is Nothing) Then mDataObj = New Data.CPohPredpisKZauctovaniData()
            Return mDataObj
        End Get
    End Property

#End Region

#Region " Sdilene_prihrady_tabulky  "



    ''' <summary>
    ''' The enUdaj member and the CDbHodnota type in each property must match the column and its
    ''' type in CPohPredpisKZauctovaniData.PopisDbHodnot. A mismatched cast throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property ocplat() As Integer
        Get
            ' The getter casts the slot to CDbHodnotaInt32 on each call and returns its Hodnota;
            ' there is no cached copy, so reads reflect the last write to that slot.
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.ocplat), CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            ' Reading ocplat through its getter before the store lets the setter skip the state
            ' change when the value is the same. If it holds 3, assigning 3 changes nothing in
            ' mDbStav, while assigning 4 reports a change first and then writes 4. Reversing these
            ' two lines would make every comparison equal.
            If Value <> ocplat Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.ocplat), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property ' champ 'ocplat' (type Integer, FieldId '0')
    Public Property ico() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.ico), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> ico Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.ico), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'ico' (type Decimal, FieldId '1')
    Public Property var_sym() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.var_sym), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> var_sym Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.var_sym), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'var_sym' (type Decimal, FieldId '2')
    Public Property typ_pohl() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.typ_pohl), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> typ_pohl Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.typ_pohl), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'typ_pohl' (type Byte, FieldId '3')
    Public Property penalizace() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.penalizace), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> penalizace Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.penalizace), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'penalizace' (type Byte, FieldId '4')
    Public Property predpis() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.predpis), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> predpis Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.predpis), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'predpis' (type Decimal, FieldId '5')
    Public Property dat_pohl() As DateTime
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.dat_pohl), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(ByVal Value As System.DateTime)
            ' Unlike the nullable dat_pohl of CPohPredpisDocasnaData, this one is compared before
            ' storing, so reassigning the same date does not report a change. The same day at noon
            ' and at midnight count as different, because DateTime inequality compares the full
            ' date and time.
            If Value <> dat_pohl Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.dat_pohl), CDbHodnotaDatumCas).Hodnota = Value
        End Set
    End Property ' champ 'dat_pohl' (type DateTime, FieldId '6')
    Public Property rok_uc() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.rok_uc), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> rok_uc Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.rok_uc), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'rok_uc' (type Int16, FieldId '7')
    Public Property obd_uc() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.obd_uc), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> obd_uc Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.obd_uc), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'obd_uc' (type Int16, FieldId '8')
    Public Property cid() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.cid), CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            If Value <> cid Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.cid), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property ' champ 'cid' (type Integer, FieldId '9')
    Public Property kod_ucto() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.kod_ucto), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> kod_ucto Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.kod_ucto), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'kod_ucto' (type Int16, FieldId '10')
    Public Property spec_sym() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.spec_sym), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> spec_sym Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.spec_sym), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'spec_sym' (type Decimal, FieldId '11')
    Public Property dat_ocplat() As DateTime
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.dat_ocplat), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(ByVal Value As System.DateTime)
            If Value <> dat_ocplat Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.dat_ocplat), CDbHodnotaDatumCas).Hodnota = Value
        End Set
    End Property ' champ 'dat_ocplat' (type DateTime, FieldId '12')
    Public Property odl_prac() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.odl_prac), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> odl_prac Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisKZauctovaniData.enUdaj.odl_prac), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'odl_prac' (type Int16, FieldId '13')
#End Region

#Region "Vlastni_prihrady_tabulky "

#End Region

    ''' <summary>Nastavi stav aktualniho objektu jako: "objekt, ktery neexistuje, treba jeho ulozeni v DB ten stav zmenit"</summary>

    Public Sub NastavitStavKeSmazani()
        ' Marking happens only in memory through mDbStav; nothing is removed until UlozitSe runs,
        ' and a later setter call may again pass the state to ZmenitDbStavPriZmeneObjektu.
        Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub


    ''' <summary>
    ''' This class has no overload with a server argument, so the record is always written to the
    ''' shared CPohServer.DbServer.
    ''' </summary>
    Public Sub UlozitSe()
        CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPohPredpisKZauctovaniData.PopisDbHodnot, mDbStav, False)
    End Sub


    ''' <summary>
    ''' Creates no data object and leaves mDbStav at NULL; the first property access builds
    ''' mDataObj.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class
