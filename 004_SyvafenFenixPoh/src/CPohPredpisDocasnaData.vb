' Holds one record as an array of typed database values and writes it back according to a tracked
' state. Every public property goes through the lazily built DataObj to its PoleDbHodnot slot.
' Each setter hands mDbStav to Funkce.ZmenitDbStavPriZmeneObjektu when it reports a change.
' NastavitStavKeSmazani also works only on mDbStav, so a caller first sets fields or marks the
' object for deletion and then calls one of the UlozitSe overloads. Those overloads pass the
' values, the shared column description PopisDbHodnot and that state to ZapsatDoDbPodleStavu.
#Region " Imports "

Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol

#End Region


''' -----------------------------------------------------------------------------
''' Class:      CPohPredpisDocasnaData
''' -----------------------------------------------------------------------------
''' <summary>
''' Novy objekt oblasti PREDPIS 
''' 10.08.06
''' </summary>
''' -----------------------------------------------------------------------------
Public Class CPohPredpisDocasnaData

#Region " Privatni promenne  "

    ''' <summary>
    ''' Created on first use by DataObj rather than here, so constructing the object does not build
    ''' the value array; nothing else in the class assigns it.
    ''' </summary>
    Private mDataObj As Data.CPohPredpisDocasnaDataData = Nothing
    ''' <summary>
    ''' Starts as enStavDbObjektu.NULL; the setters and NastavitStavKeSmazani pass it to the Funkce
    ''' helpers, and both UlozitSe overloads pass it to ZapsatDoDbPodleStavu, so its value at save
    ''' time is what the write is based on.
    ''' </summary>
    Private mDbStav As enStavDbObjektu = enStavDbObjektu.NULL

#End Region

#Region " Vlastnosti tridy  "

    ''' <summary>
    ''' Every property getter and setter goes through here, so the first read or write of any field
    ''' creates the single CPohPredpisDocasnaDataData instance that all later calls share.
    ''' </summary>
    Private ReadOnly Property DataObj() As Data.CPohPredpisDocasnaDataData
        Get
            If (mDataObj Is Nothing) Then mDataObj = New Data.CPohPredpisDocasnaDataData()
            Return mDataObj
        End Get
    End Property

#End Region

#Region " Sdilene_prihrady_tabulky  "



    ''' <summary>
    ''' Each property reads its slot in PoleDbHodnot by its enUdaj member. The cast type must
    ''' match that column's type in PopisDbHodnot, or the cast throws InvalidCastException.
    ''' </summary>
    Public Property ocplat() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.ocplat), CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            ' The comparison reads the current value through the getter before the write on the
            ' next line; if the two were swapped it would always see the new value and never
            ' report a change. For example, with ocplat holding 5, assigning 5 leaves the state
            ' alone and rewrites 5, while assigning 7 reports a change and then stores 7. The
            ' other comparing setters keep the same order.
            If Value <> ocplat Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.ocplat), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property ' champ 'ocplat' (type Integer, FieldId '0')
    Public Property ico() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.ico), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> ico Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.ico), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'ico' (type Decimal, FieldId '1')
    Public Property var_sym() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.var_sym), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> var_sym Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.var_sym), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'var_sym' (type Decimal, FieldId '2')
    Public Property typ_pohl() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.typ_pohl), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> typ_pohl Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.typ_pohl), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'typ_pohl' (type Byte, FieldId '3')
    Public Property penalizace() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.penalizace), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> penalizace Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.penalizace), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'penalizace' (type Byte, FieldId '4')
    Public Property predpis() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.predpis), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> predpis Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.predpis), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'predpis' (type Decimal, FieldId '5')
    ''' <summary>
    ''' The setter reads Value.Value, so assigning Nothing throws InvalidOperationException. Unlike
    ''' the other setters, it marks the state as changed on every assignment, without comparing
    ''' the values.
    ''' </summary>
    Public Property dat_pohl() As DateTime?
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.dat_pohl), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(ByVal Value As System.DateTime?)
            'zrusena kontola IF, ptze u pohl setval null a ta nebyla nastavena na klic
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.dat_pohl), CDbHodnotaDatumCas).Hodnota = Value.Value
            ' Because the slot is written first, an assignment of Nothing throws on the line above
            ' and leaves mDbStav as it was; any non-null assignment reaches this call, even one
            ' equal to the stored date.
            Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
        End Set
    End Property ' champ 'dat_pohl' (type DateTime, FieldId '6')
    Public Property rok_uc() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.rok_uc), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> rok_uc Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.rok_uc), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'rok_uc' (type Int16, FieldId '7')
    Public Property obd_uc() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.obd_uc), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> obd_uc Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.obd_uc), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'obd_uc' (type Int16, FieldId '8')
    Public Property cid() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.cid), CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            If Value <> cid Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.cid), CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property ' champ 'cid' (type Integer, FieldId '9')
    Public Property kod_ucto() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.kod_ucto), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> kod_ucto Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.kod_ucto), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'kod_ucto' (type Int16, FieldId '10')
    Public Property spec_sym() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.spec_sym), CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            If Value <> spec_sym Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.spec_sym), CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property ' champ 'spec_sym' (type Decimal, FieldId '11')
    ''' <summary>
    ''' Unlike dat_pohl, this date is a plain DateTime, so the setter compares old and new values
    ''' and reports a change only when they differ; assigning the date it already holds leaves the
    ''' state untouched.
    ''' </summary>
    Public Property dat_ocplat() As DateTime
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.dat_ocplat), CDbHodnotaDatumCas).Hodnota
        End Get
        Set(ByVal Value As System.DateTime)
            If Value <> dat_ocplat Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.dat_ocplat), CDbHodnotaDatumCas).Hodnota = Value
        End Set
    End Property ' champ 'dat_ocplat' (type DateTime, FieldId '12')
    Public Property odl_prac() As Int16
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.odl_prac), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Int16)
            If Value <> odl_prac Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohPredpisDocasnaDataData.enUdaj.odl_prac), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property ' champ 'odl_prac' (type Int16, FieldId '13')
#End Region

#Region " Vlastni_prihrady_tabulky  "

#End Region

#Region " Metody tridy  "

    ''' <summary>Nastavi stav aktualniho objektu jako: "objekt, ktery neexistuje, treba jeho ulozeni v DB ten stav zmenit"</summary>
    Public Sub NastavitStavKeSmazani()
        ' Only mDbStav is affected here; the stored record stays as it is until an UlozitSe
        ' overload writes according to this state.
        Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    ''' <summary>Ulozi sam sebe podle nastaveneho stavu.</summary>
    Public Sub UlozitSe()
        ' Writes through the shared CPohServer.DbServer, whereas the overload below takes the
        ' server from the caller; both send the same value array, column description and state.
        CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPohPredpisDocasnaDataData.PopisDbHodnot, mDbStav, False)
    End Sub
    ''' <summary>Ulozi data konkretniho objektu do DB.</summary>
    Public Sub UlozitSe(ByRef aDbServer As CDbServer)
        ' aDbServer is declared ByRef but is only used to call ZapsatDoDbPodleStavu, which lets a
        ' caller save the record to a database other than CPohServer.DbServer.
        aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPohPredpisDocasnaDataData.PopisDbHodnot, mDbStav, False)
    End Sub

    ''' <summary>
    ''' No field is set up here; mDataObj is built on first property access and mDbStav keeps its
    ''' NULL initial value, since the constructor touches neither.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#End Region

End Class
