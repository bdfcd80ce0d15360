' Wraps one row of the 'poh_poh' table, together with its debtor and type data, as a COM-visible
' object. Scalar properties read and write column values through the field array of a
' CPohledavkaData object. Related lists (predpisy, splatky, links between payments, and header
' rows from older or newer years) load on first use and stay cached in fields until Inicializace
' clears them, which happens on every fill. Several lists work only for a row with rok 0, and they
' are combined to recalculate stav_pohl. Other methods pick a free var_sym, and saving writes the
' field array according to mDbStav.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Poh.Data

''' <summary>
''' ComClass exposes the class to COM clients under the three GUIDs below, so those constants must
''' stay fixed once clients are registered. Implementing IObjektPostupneNacitanehoSeznamu lets a
''' list loader fill instances through NaplnitSePodleSeznamuPoliHodnot.
''' </summary>
<Microsoft.VisualBasic.ComClass(CPohledavka.ClassId, CPohledavka.InterfaceId, CPohledavka.EventsId)> _
Public Class CPohledavka
    Implements IObjektPostupneNacitanehoSeznamu
#Region "COM GUIDs"
    Public Const ClassId As String = "37ae89e3-16fb-4e7e-b04c-4417d2df4f8f"
    Public Const InterfaceId As String = "edc44f0e-66c7-44f7-bf39-f6cde5ae96e8"
    Public Const EventsId As String = "64c112b3-a691-4ab8-bacc-1f76f2554d84"

#End Region

#Region "Public Enums"

    ''' <summary>
    ''' DatPopisDbHodnotPodleSeznamuUdaju maps these values to column descriptions, and only values
    ''' 1 to 4 have a column there.
    ''' </summary>
    Public Enum enUdaj As Integer
        VarSym = 1
        PuvVarSym = 2
        SpecSym = 3
        PlatceJmenoNeboNazev = 4
        ' names used by other versions of the callers; ICO and Prijemce are no sort column here
        ZUJmeno = PlatceJmenoNeboNazev
        ''' <summary>
        ''' Passing ICO or Prijemce to DatPopisDbHodnotPodleSeznamuUdaju reaches its Case Else and
        ''' throws.
        ''' </summary>
        ICO = 5
        Prijemce = 6
    End Enum
#End Region

#Region "Declarations"
    ''' <summary>
    ''' Every scalar property goes through DataObj, which creates an empty CPohledavkaData when this
    ''' is Nothing, so reads before any load see an empty data object rather than failing.
    ''' </summary>
    Private mDataObj As CPohledavkaData
    ''' <summary>
    ''' Filled either by NaplnitSePodleSeznamuPoliHodnot or, on first use, by Platce and
    ''' TypPohledavky from dluznik_id or typ_pohl_id through mDbServer.
    ''' </summary>
    Private mDataDluznik As CDluznikData
    Private mDataTypPohledavky As CTypPohledavkyData

    ''' <summary>
    ''' Set only by the Friend constructor and by the ByRef overload of
    ''' DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku. Platce, TypPohledavky and
    ''' UlozitNovouPohledavku(Double) use it, and Inicializace does not clear it.
    ''' </summary>
    Private mDbServer As CDbServer

    ''' <summary>
    ''' Each list cache below is filled on its first read and reset only by Inicializace. Once
    ''' filled, later reads return the same list even if a different aDbServer is passed.
    ''' </summary>
    Private mSezPredpisu As CPredpisSez
    Private mSezPredpisuZeVsechLetBezZustatku As CPredpisSez
    Private mSeznamPredpisuAktulanihoRokuVcetneZustatku As CPredpisSez
    Private mSezPredpisuSUhradouZeVsechLet As CPohOcekavanaPlatbaSUhradouSez

    Private mSezSplatekZeVsechLet As CPohSplatkaSez
    Private mSeznamSplatekJednePohledavky As CPohSplatkaSez

    Private mSezAsSplatOcplat As CPohAsSplatOcplatSez
    
    Private mSezSplatekPredpisu As CPohColSplatkaPredpisu

    Private mSezAsOcplatOcplatUhrady As CPohAsOcplatOcplatUhradySez

    ''' <summary>
    ''' Header rows of the same record from other years, both loaded through CPohServer.DbServer by
    ''' Id.
    ''' </summary>
    Private mSezHlavicekArchivnichLet As CPohledavkaSez
    Private mSezHlavicekNovejsichLet As CPohledavkaSez

    'vlastní db stav
    Private mDbStav As enStavDbObjektu

#End Region
#Region "Accessor IObjektPostupneNacitanehoSeznamu"
    ''' <summary>
    ''' Inicializace runs first so that no list cached for a previous row survives. Each of the
    ''' three data objects then takes the field array of its own table, chosen by that table's Uuid
    ''' description. Because the debtor and type data arrive already filled, Platce and
    ''' TypPohledavky then need no query and no mDbServer.
    ''' </summary>
    Public Sub NaplnitSePodleSeznamuPoliHodnot(ByVal aSeznamPoliHodnot As Syvafen.Fenix.Data.CPoleDbHodnotRozsireneSez) Implements Syvafen.Fenix.Data.IObjektPostupneNacitanehoSeznamu.NaplnitSePodleSeznamuPoliHodnot
        Inicializace()
        Me.mDataObj = New CPohledavkaData(aSeznamPoliHodnot.DatPoleHodnotJedneTabulky(CPohledavkaData.PopisDbHodnot.Uuid).PoleHodnot)
        Me.mDataDluznik = New CDluznikData(aSeznamPoliHodnot.DatPoleHodnotJedneTabulky(CDluznikData.PopisDbHodnot.Uuid).PoleHodnot)
        Me.mDataTypPohledavky = New CTypPohledavkyData(aSeznamPoliHodnot.DatPoleHodnotJedneTabulky(CTypPohledavkyData.PopisDbHodnot.Uuid).PoleHodnot)
    End Sub
#End Region

#Region "Accessors CPohledavka"
#Region "Accessors Pohledavka"
    ''' <summary>
    ''' Unlike the other properties, this reads mDataObj directly rather than through DataObj, so
    ''' the object must already be loaded.
    ''' </summary>
    Public Property UsrData() As Object
        Get
            Return mDataObj.UsrData
        End Get
        Set(ByVal Value As Object)
            mDataObj.UsrData = Value
        End Set
    End Property

    ''' <summary>
    ''' The Uuid column serves as the key for NaplnitSeDleId, for both recalculation methods and for
    ''' the header-list queries.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.Uuid).Hodnota
        End Get
        Set(ByVal Value As Integer)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.Uuid).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Row 0 is the one HlavickaAktualnihoRoku looks for and the one
    ''' PrepocitatStavPohledavkyAUlozit() demands. Several list properties throw
    ''' InvalidOperationException when rok is not 0.
    ''' </summary>
    Public Property rok() As System.Int16
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.rok).Hodnota
        End Get
        Set(ByVal Value As System.Int16)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.rok).Hodnota = Value
        End Set
    End Property

    Public Property ico() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.ico).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.ico).Hodnota = Value
        End Set
    End Property

    Public Property var_sym() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.var_sym).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.var_sym).Hodnota = Value
        End Set
    End Property

    Public Property puv_vs() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.puv_vs).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.puv_vs).Hodnota = Value
        End Set
    End Property

    Public Property cis_pohl() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.cis_pohl).Hodnota
        End Get
        Set(ByVal Value As String)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.cis_pohl).Hodnota = Value
        End Set
    End Property

    Public Property typ_pohl_id() As System.Int16
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.typ_pohl_id).Hodnota
        End Get
        Set(ByVal Value As System.Int16)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.typ_pohl_id).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Each read returns a new CTypPohledavky around the same cached data. When nothing is
    ''' preloaded, the data is loaded once by typ_pohl_id through mDbServer, so an instance built
    ''' with New() and never given a server throws here.
    ''' </summary>
    Public ReadOnly Property TypPohledavky() As CTypPohledavky
        Get
            If mDataTypPohledavky Is Nothing Then
                If mDbServer Is Nothing Then
                    Throw New Exception("(mDbServer Is Nothing).")
                End If
                mDataTypPohledavky = New CTypPohledavkyData(Me.typ_pohl_id, mDbServer)
            End If
            If mDataTypPohledavky Is Nothing Then
                Throw New Exception("(Me.mDataTypPohledavky Is Nothing).")
            End If
            Return New CTypPohledavky(mDataTypPohledavky)
        End Get
    End Property

    ''' <summary>
    ''' Key used by Platce to load the debtor row when no debtor data was preloaded.
    ''' </summary>
    Public Property dluznik_id() As Integer
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.dluznik_id).Hodnota
        End Get
        Set(ByVal Value As Integer)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.dluznik_id).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same pattern as TypPohledavky. It loads once by dluznik_id through mDbServer,
    ''' caches the data and wraps it in a new CPlatce on every read.
    ''' </summary>
    Public ReadOnly Property Platce() As CPlatce
        Get
            If mDataDluznik Is Nothing Then
                If mDbServer Is Nothing Then
                    Throw New Exception("(mDbServer Is Nothing).")
                End If
                mDataDluznik = New CDluznikData(Me.dluznik_id, mDbServer)
            End If
            If mDataDluznik IsNot Nothing Then
                Return New CPlatce(mDataDluznik)
            Else
                Throw New Exception("(Me.mDataDluznik Is Nothing).")
            End If
        End Get
    End Property

    Public Property dat_pohl() As System.Nullable(Of Date)
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.dat_pohl).Hodnota
        End Get
        Set(ByVal Value As System.Nullable(Of Date))
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.dat_pohl).Hodnota = Value
        End Set
    End Property

    Public Property poznamka() As String
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.poznamka).Hodnota
        End Get
        Set(ByVal Value As String)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.poznamka).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' PrepocitatStavPohledavkyCelkem adds an amount to this value and writes only this column
    ''' back.
    ''' </summary>
    Public Property celkem_pohl() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.celkem_pohl).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.celkem_pohl).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' PrepocitatStavPohledavkyAUlozit(aDbServer) overwrites this in memory with the recalculated
    ''' balance, while the parameterless overload writes only the database.
    ''' </summary>
    Public Property stav_pohl() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.stav_pohl).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.stav_pohl).Hodnota = Value
        End Set
    End Property

    Public Property spec_sym() As Decimal
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.spec_sym).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            DataObj.PoleDbHodnot.DatHodnotu(CPohledavkaData.enPohledavkaSloupec.spec_sym).Hodnota = Value
        End Set
    End Property

    'Vyhledavani
    Public ReadOnly Property SezPredpisu(ByVal aDbServer As CDbServer) As CPredpisSez
        Get
            ' aDbServer matters only on the first read, and the cached list includes zustatky
            ' items.
            If mSezPredpisu Is Nothing Then
                mSezPredpisu = New CPredpisSez()
                mSezPredpisu.NaplnitSePredpisyJednePohledavkyVcetneZustatku(aDbServer, Me)
            End If
            Return mSezPredpisu
        End Get
    End Property

    ''' <summary>
    ''' Builds a new, uncached list on each read by filtering the cached SezPredpisu and dropping
    ''' items whose JeToZustatekZMinulychLet is True. For example, three predpisy of which one is a
    ''' zustatek yield a list of two.
    ''' </summary>
    Public ReadOnly Property SezPredpisuBezZustatku(ByVal aDbServer As CDbServer) As CPredpisSez
        Get
            Dim mSezPredpisuBezZustatku As New CPredpisSez
            For Each rPredpis As CPredpis In Me.SezPredpisu(aDbServer)
                If Not rPredpis.JeToZustatekZMinulychLet Then
                    mSezPredpisuBezZustatku.Add(rPredpis)
                End If
            Next
            Return mSezPredpisuBezZustatku
        End Get
    End Property

    Public ReadOnly Property SeznamPredpisuAktulanihoRokuVcetneZustatku(ByVal aDbServer As CDbServer) As CPredpisSez
        Get
            ' Because of this guard, only a row with rok 0 can use this list.
            If Me.rok <> 0 Then
                Throw New InvalidOperationException("(Me.rok <> 0).")
            End If
            ' It uses the same loader as SezPredpisu but a separate cache, so reading both on one
            ' object queries twice.
            If mSeznamPredpisuAktulanihoRokuVcetneZustatku Is Nothing Then
                mSeznamPredpisuAktulanihoRokuVcetneZustatku = New CPredpisSez
                mSeznamPredpisuAktulanihoRokuVcetneZustatku.NaplnitSePredpisyJednePohledavkyVcetneZustatku(aDbServer, Me)
            End If
            Return mSeznamPredpisuAktulanihoRokuVcetneZustatku
        End Get
    End Property

    Public ReadOnly Property SezPredpisuZeVsechLetBezZustatku(ByVal aDbServer As CDbServer) As CPredpisSez
        Get
            If Me.rok <> 0 Then
                Throw New InvalidOperationException("(Me.rok <> 0).")
            End If
            ' Both SezSplatekPredpisu and SezPredpisuSUhradouZeVsechLet feed this list into their
            ' builds.
            If mSezPredpisuZeVsechLetBezZustatku Is Nothing Then
                mSezPredpisuZeVsechLetBezZustatku = New CPredpisSez
                mSezPredpisuZeVsechLetBezZustatku.NaplnitSeVsemiPredpisyZeVsechLetJednePohledavkyBezZustatku(aDbServer,
                                                                                                             Me)
            End If
            Return mSezPredpisuZeVsechLetBezZustatku
        End Get
    End Property

    Public ReadOnly Property SezPredpisuSUhradouZeVsechLet As CPohOcekavanaPlatbaSUhradouSez
        Get
            ' Takes its server from CPohServer.DbServer rather than a parameter. It pairs the
            ' predpisy of all years with SezSplatekPredpisu, so it inherits the rok 0 requirement
            ' of both.
            If Me.mSezPredpisuSUhradouZeVsechLet Is Nothing Then
                Dim rDbServer As CDbServer
                rDbServer = CPohServer.DbServer()
                Me.mSezPredpisuSUhradouZeVsechLet = New CPohOcekavanaPlatbaSUhradouSez
                Me.mSezPredpisuSUhradouZeVsechLet.NaplnitDleSplatekPredpisu(SezPredpisuZeVsechLetBezZustatku(rDbServer), SezSplatekPredpisu)
            End If
            Return Me.mSezPredpisuSUhradouZeVsechLet
        End Get
    End Property

    Public ReadOnly Property SezSplatekZeVsechLet(ByVal aDbServer As CDbServer) As CPohSplatkaSez
        Get
            If Me.rok <> 0 Then
                Throw New InvalidOperationException("(Me.rok <> 0).")
            End If
            ' SezSplatekPredpisu uses this list together with the other all-years lists.
            If mSezSplatekZeVsechLet Is Nothing Then
                mSezSplatekZeVsechLet = New CPohSplatkaSez
                mSezSplatekZeVsechLet.NaplnitSeVsemiSplatkamiZeVsechLetJednePohledavky(aDbServer, Me)
            End If
            Return mSezSplatekZeVsechLet
        End Get
    End Property

    Public ReadOnly Property SezSplatekJednePohledavky(ByVal aDbServer As CDbServer) As CPohSplatkaSez
        Get
            If Me.rok <> 0 Then
                Throw New InvalidOperationException("(Me.rok <> 0).")
            End If
            ' PrepocitatStavPohledavkyAUlozit subtracts the zapl_cast of each splatka in this
            ' list.
            If mSeznamSplatekJednePohledavky Is Nothing Then
                mSeznamSplatekJednePohledavky = New CPohSplatkaSez
                mSeznamSplatekJednePohledavky.NaplnitSeVsemiSplatkamiJednePohledavky(aDbServer, Me)
            End If
            Return mSeznamSplatekJednePohledavky
        End Get
    End Property

    Public ReadOnly Property SezHlavicekArchivnichLet() As CPohledavkaSez
        Get            
            ' There is no rok check here, and the query is keyed by this object's Id on the shared
            ' CPohServer.DbServer.
            If mSezHlavicekArchivnichLet Is Nothing Then
                mSezHlavicekArchivnichLet = New CPohledavkaSez
                mSezHlavicekArchivnichLet.NaplnitHlavickamiZeStarsichLet(Id, CPohServer.DbServer())
            End If
            Return mSezHlavicekArchivnichLet
        End Get
    End Property

    Public ReadOnly Property SezHlavicekNovejsichLet() As CPohledavkaSez
        Get
            ' Loaded the same way as the archive headers, also keyed by Id, and
            ' HlavickaAktualnihoRoku searches this list.
            If mSezHlavicekNovejsichLet Is Nothing Then
                mSezHlavicekNovejsichLet = New CPohledavkaSez
                mSezHlavicekNovejsichLet.NaplnitHlavickamiMladsichLet(Id, CPohServer.DbServer())
            End If
            Return mSezHlavicekNovejsichLet
        End Get
    End Property

    Public ReadOnly Property HlavickaAktualnihoRoku() As CPohledavka
        Get
            ' A row that already has rok 0 is its own header, so no query runs. For any other row,
            ' SezHlavicekNovejsichLet is loaded and its first rok 0 entry is returned. For
            ' example, a row with rok 2 whose newer headers include a rok 0 row returns that row,
            ' and it throws if none has rok 0.
            If rok = 0 Then Return Me
            For Each rPohledavka As CPohledavka In SezHlavicekNovejsichLet
                If rPohledavka.rok = 0 Then Return rPohledavka
            Next
            Throw New Exception("Nenalezena pohledavka roku 0 k pohledavce id=" & Me.Id.ToString() & ".")
        End Get
    End Property

    'Ismeretek o vztahu pozadavku a prijatych penez
    Public ReadOnly Property SezAsSplatOcplat(ByVal aDbServer As CDbServer) As CPohAsSplatOcplatSez
        Get
            ' Cached after the first read, and filled from this object through
            ' NaplnitPodlePohledavky.
            If Me.mSezAsSplatOcplat Is Nothing Then
                Me.mSezAsSplatOcplat = New CPohAsSplatOcplatSez
                Me.mSezAsSplatOcplat.NaplnitPodlePohledavky(Me, aDbServer)
            End If
            Return Me.mSezAsSplatOcplat
        End Get
    End Property

    'Ismeretek o vztahu pozadavku a prijatych penez
    Private ReadOnly Property SezAsOcplatOcplatUhrady(ByVal aDbServer As CDbServer) As CPohAsOcplatOcplatUhradySez
        Get
            If mSezAsOcplatOcplatUhrady Is Nothing Then
                ' The Nothing check applies only while the cache is empty, since a filled cache is
                ' returned regardless of the argument.
                If aDbServer Is Nothing Then
                    Throw New ArgumentException("(aDbServer Is Nothing).")
                End If
                mSezAsOcplatOcplatUhrady = New CPohAsOcplatOcplatUhradySez
                mSezAsOcplatOcplatUhrady.NaplnitVsemiVztahujicimiSeKDanePohledavce(Me, aDbServer)
            End If
            Return mSezAsOcplatOcplatUhrady
        End Get
    End Property

    Public ReadOnly Property SezSplatekPredpisu As CPohColSplatkaPredpisu
        Get
            ' All four source lists come from CPohServer.DbServer and are evaluated left to right.
            ' Three of them throw unless rok is 0, so this property and
            ' SezPredpisuSUhradouZeVsechLet work only on a rok 0 row. The date literal is passed
            ' as the last argument to Naplnit.
            If Me.mSezSplatekPredpisu Is Nothing Then
                Dim rDbServer As CDbServer
                rDbServer = CPohServer.DbServer()
                mSezSplatekPredpisu = New CPohColSplatkaPredpisu
                mSezSplatekPredpisu.Naplnit(SezAsSplatOcplat(rDbServer), SezPredpisuZeVsechLetBezZustatku(rDbServer),
                                            SezSplatekZeVsechLet(rDbServer), SezAsOcplatOcplatUhrady(rDbServer), #12/31/2100#)
            End If
            Return Me.mSezSplatekPredpisu
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Returns the Id list of the archive headers with this object's own Id appended last. For
    ''' example, archive ids 10 and 11 and Id 12 give 10, 11, 12.
    ''' </summary>
    Public Function DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku() As CInt32Sez
        DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku = Me.SezHlavicekArchivnichLet.DatSeznamId
        DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku.Add(Me.Id)
    End Function

    ''' <summary>
    ''' Stores aDbServer in mDbServer first, so later calls to Platce, TypPohledavky or
    ''' UlozitNovouPohledavku(Double) can use it. The header list itself still comes from
    ''' CPohServer.DbServer.
    ''' </summary>
    Public Function DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku(ByRef aDbServer As CDbServer) As CInt32Sez
        mDbServer = aDbServer
        DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku = Me.SezHlavicekArchivnichLet.DatSeznamId
        DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku.Add(Me.Id)
    End Function

#End Region

#Region "Accessors FenixInterfaces"

    ''' <summary>
    ''' The template id comes from sabl_spl of this object's type, which TypPohledavky may load
    ''' through mDbServer, and is then looked up in aSezSablon.
    ''' </summary>
    Public Function DatUcetniSablonu(ByVal aTypUctovani As enTypUctovani, ByVal aSezSablon As IUcetniSablonaSez) As IUcetniSablona
        Dim rIdSablony As Integer
        rIdSablony = Me.TypPohledavky.sabl_spl
        Return aSezSablon.DatSablonu(rIdSablony)
    End Function

#End Region

#Region "Accessors Internal"
    ''' <summary>
    ''' Lazy creation keeps every column property safe from a Nothing data object, even on an
    ''' instance that was never filled.
    ''' </summary>
    Private ReadOnly Property DataObj() As CPohledavkaData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New CPohledavkaData
            End If
            Return mDataObj
        End Get
    End Property
#End Region

#Region "Methods Pohledavka"


    ''' <summary>
    ''' Returns one column description per entry, in array order and keeping duplicates. Bounds are
    ''' read from the array, so it also works with a non-zero lower bound, and an empty array yields
    ''' an empty list. For example, {SpecSym, VarSym} gives the spec_sym and var_sym descriptions of
    ''' the poh table in that order.
    ''' </summary>
    Friend Shared Function DatPopisDbHodnotPodleSeznamuUdaju(ByVal aPoleUdaju As enUdaj()) As List(Of CPopisDbHodnotySTabulkou)
        Dim rPocetUdaju As Integer
        rPocetUdaju = aPoleUdaju.GetUpperBound(0) - aPoleUdaju.GetLowerBound(0) + 1
        Dim rSez As New List(Of CPopisDbHodnotySTabulkou)
        For rPozice As Integer = aPoleUdaju.GetLowerBound(0) To aPoleUdaju.GetUpperBound(0)
            Dim rUdaj As enUdaj

            rUdaj = aPoleUdaju(rPozice)
            Dim rPopisDbHodnotySTabulkou As CPopisDbHodnotySTabulkou
            Select Case rUdaj
                Case enUdaj.VarSym
                    rPopisDbHodnotySTabulkou = CPohledavkaData.PopisDbHodnot.DatPopisSTabulkou(CPohledavkaData.enPohledavkaSloupec.var_sym)

                Case enUdaj.PuvVarSym
                    rPopisDbHodnotySTabulkou = CPohledavkaData.PopisDbHodnot.DatPopisSTabulkou(
                    CPohledavkaData.enPohledavkaSloupec.puv_vs)

                Case enUdaj.SpecSym
                    rPopisDbHodnotySTabulkou = CPohledavkaData.PopisDbHodnot.DatPopisSTabulkou(
                    CPohledavkaData.enPohledavkaSloupec.spec_sym)

                ' ZUJmeno has the same value, 4, so it also lands here and maps to jm_naz of the
                ' debtor table rather than a column of this table.
                Case enUdaj.PlatceJmenoNeboNazev
                    rPopisDbHodnotySTabulkou = CDluznikData.PopisDbHodnot.DatPopisSTabulkou(
                    CDluznikData.enDluznikSloupec.jm_naz)

                ' This catches ICO, Prijemce and any integer cast to enUdaj that has no case.
                Case Else
                    Throw New Exception("Nedovolena hodnota enumu CPohledavka.enUdaj (" & rUdaj.ToString & ").")
            End Select
            rSez.Add(rPopisDbHodnotySTabulkou)
        Next
        Return rSez
    End Function

    ''' <summary>
    ''' Naplni tridu pohledavky z databaze
    ''' </summary>
    ''' <param name="aPohledavkaId">ID pohledavky hledane v databazi</param>
    ''' <param name="aDbServer">pripojeni k databazi odkud budou date nacitana</param>
    Public Sub NaplnitSeDleId(ByVal aPohledavkaId As Integer, ByVal aDbServer As CDbServer)
        Dim rSez As CPohledavkaDataSez

        ' Clearing first means lists cached for a previously loaded id are not reused. mDbServer
        ' is not set here, so lazy loaders still depend on how the instance was constructed.
        Inicializace()
        rSez = New CPohledavkaDataSez
        rSez.NaplnitSeDleId(aDbServer, aPohledavkaId)

        ' Only a result of exactly one row is accepted, and any other count throws.
        Select Case rSez.Count
            Case 1
                mDataObj = rSez.Item(0)
            Case Else
                Throw New Exception("V databazi byl v tabulce 'poh_poh' nalezen vice nez jeden zaznam pro id=" & aPohledavkaId & ".")
        End Select
    End Sub

    ''' <summary>
    ''' Recalculates the balance from fresh data rather than from this object's caches. It reloads
    ''' the row by Id into a new instance that owns the server, sums PredepsanaCastka over that
    ''' row's current-year predpisy including zustatky, and subtracts each zapl_cast. For example,
    ''' 1000 + 200 − 300 − 150 gives 750, which is written to the database for this Id.
    ''' </summary>
    Public Sub PrepocitatStavPohledavkyAUlozit()
        Dim rZustatkyVypocitane As Decimal
        Dim rPohledavka As CPohledavka
        Dim rDbServer As CDbServer

        Dim rSezPohledavky As CPohledavkaDataSez
        Dim rSez As CInt32Sez

        ' Only a rok 0 row may be recalculated, which matches the rok checks inside the list
        ' properties used below.
        If Me.rok <> 0 Then Throw New Exception("Pohledavka neni z aktualniho roku. Nelze prepocitat jeji stav.")

        rDbServer = CPohServer.DbServer
        rSez = New CInt32Sez
        rSez.Add(Me.Id)
        rSezPohledavky = New CPohledavkaDataSez
        rSezPohledavky.NaplnitPodleSeznamuId(rDbServer, rSez)
        If rSezPohledavky.Count <= 0 Then
            Throw New Exception("V databazi nenalezena pohledavka id=" & Me.Id.ToString & ".")
        End If

        ' The Friend constructor hands the fresh instance the server its list properties need.
        rPohledavka = New CPohledavka(rSezPohledavky(0), rDbServer)
        rZustatkyVypocitane = 0

        With rPohledavka
            For Each rPredpis As CPredpis In rPohledavka.SeznamPredpisuAktulanihoRokuVcetneZustatku(rDbServer)
                rZustatkyVypocitane += rPredpis.PredepsanaCastka
            Next
            For Each rSplatka As CPohSplatka In rPohledavka.SezSplatekJednePohledavky(rDbServer)
                rZustatkyVypocitane -= rSplatka.zapl_cast
            Next
        End With
        ' This overload writes only the database and leaves stav_pohl in memory unchanged.
        mDataObj.ZapsatStavPohledavkyDoDatabaze(Me.Id, rZustatkyVypocitane, rDbServer)
    End Sub

    ''' <summary>
    ''' This overload has no rok check of its own, but the reloaded instance's list properties throw
    ''' InvalidOperationException unless its rok is 0. The calculation is the same as in the
    ''' parameterless overload, and the result is also stored in stav_pohl.
    ''' </summary>
    Public Sub PrepocitatStavPohledavkyAUlozit(ByVal aDbServer As CDbServer)
        Dim rZustatkyVypocitane As Decimal
        Dim rPohledavka As CPohledavka

        Dim rSezPohledavky As CPohledavkaDataSez
        Dim rSez As CInt32Sez
        rSez = New CInt32Sez
        rSez.Add(Me.Id)
        rSezPohledavky = New CPohledavkaDataSez
        rSezPohledavky.NaplnitPodleSeznamuId(aDbServer, rSez)
        If rSezPohledavky.Count <= 0 Then
            Throw New Exception("V databazi nenalezena pohledavka id=" & Me.Id.ToString & ".")
        End If

        rPohledavka = New CPohledavka(rSezPohledavky(0), aDbServer)
        rZustatkyVypocitane = 0

        With rPohledavka
            For Each rPredpis As CPredpis In rPohledavka.SeznamPredpisuAktulanihoRokuVcetneZustatku(aDbServer)
                rZustatkyVypocitane += rPredpis.PredepsanaCastka
            Next
            For Each rSplatka As CPohSplatka In rPohledavka.SezSplatekJednePohledavky(aDbServer)
                rZustatkyVypocitane -= rSplatka.zapl_cast
            Next
        End With
        mDataObj.ZapsatStavPohledavkyDoDatabaze(Me.Id, rZustatkyVypocitane, aDbServer)
        stav_pohl = rZustatkyVypocitane
    End Sub

    Public Sub PrepocitatStavPohledavkyCelkem(ByVal aPohledavkaId As Integer, ByVal aCastkaOcekPlatby As Decimal,
                                               ByRef aDbServer As CDbServer)
        Dim rStav As Decimal


        ' Reloading by id replaces this object's data and clears every cache before the addition.
        Me.NaplnitSeDleId(aPohledavkaId, aDbServer)
        ' Vypocitam novy celkem_pohl
        rStav = Me.celkem_pohl
        ' Adds to the total loaded from the database, so 5000 plus 250 gives 5250, and a negative
        ' amount lowers it. Only celkem_pohl is then written back.
        Me.celkem_pohl += aCastkaOcekPlatby
        ' Ulozim novy celkem_pohl do databaze
        mDataObj.ZapsatCelkemPohledavkaDoDatabaze(aPohledavkaId, Me.celkem_pohl, aDbServer)

    End Sub

    ''' <summary>
    ''' Najde volny variabilni symbol
    ''' </summary>
    ''' <param name="aIcoMajitele">IČO majitele pohledávky</param>
    ''' <param name="aTypPohledavkyId">Č. typu pohledávky</param>
    ''' <param name="aDbServer">Spojení k databazi</param>
    ''' <returns>Volny variabilni symbol</returns>
    Public Function DatVolnyVariabilniSymbolPohledavky(ByVal aIcoMajitele As Decimal, ByVal aTypPohledavkyId As Short,
        ByVal aDbServer As CDbServer) As Decimal
        DatVolnyVariabilniSymbolPohledavky = 0
        Dim rSql As String = ""
        Dim rDataRead As IDataReader = Nothing
        Dim rTypPoh As CTypPohledavky

        Try

            ' Replaces mDataObj with an empty data object. Any values loaded or set on this
            ' instance are lost, while cached lists stay.
            mDataObj = New CPohledavkaData
            rSql = mDataObj.DatSqlPodminkuProVyberVolnehoVarSymbolu(aIcoMajitele, aTypPohledavkyId, aDbServer)
            rDataRead = aDbServer.ProvestSqlDotaz(rSql)
            ' Only the first row's first column is examined, because every branch leaves the loop
            ' after one row. If the query returns no rows, the result stays 0.
            Do While rDataRead.Read()
                ' Pokud neexistuje zadny zaznam z vybrane pohledavky vrati volny var. sym v tomto formatu
                If IsDBNull(rDataRead.Item(0)) Then
                    ' The reader is closed before the type lookup, which queries aDbServer again.
                    rDataRead.Close()
                    rTypPoh = New CTypPohledavky
                    rTypPoh.NaplnitSeDleTypuPohledavky(aTypPohledavkyId, aDbServer)
                    ' The first symbol for a type is zkr_pohl formatted with "000", followed by
                    ' seven digits ending in 1. For a numeric zkr_pohl of 12 this gives
                    ' 0120000001, which CDec turns into 120000001.
                    DatVolnyVariabilniSymbolPohledavky = CDec(Format(rTypPoh.zkr_pohl, "000") & "0000001")
                    Exit Do
                ElseIf Right(rDataRead.Item(0).ToString(), 7) = "9999999" Then
                    rDataRead.Close()
                    DatVolnyVariabilniSymbolPohledavky = DatVolnyVariabilniSymbolPohledavkyMinimalni(aIcoMajitele, aTypPohledavkyId, aDbServer)
                    Exit Do
                Else
                    ' Pokud existuje zaznam, vrati volny var. sym jako max+1 
                    DatVolnyVariabilniSymbolPohledavky = CDec(rDataRead.Item(0))
                    DatVolnyVariabilniSymbolPohledavky += 1
                    rDataRead.Close()
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on every path, including exceptions, and closes the reader only if no branch
            ' already closed it.
            If rDataRead IsNot Nothing AndAlso Not rDataRead.IsClosed Then
                rDataRead.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Najde min volny variabilni symbol
    ''' </summary>
    ''' <param name="aIcoMajitele">IČO majitele pohledávky</param>
    ''' <param name="aTypPohledavkyId">Č. typu pohledávky</param>
    ''' <param name="aDbServer">Spojení k databazi</param>
    ''' <returns>Volny variabilni symbol</returns>
    Private Function DatVolnyVariabilniSymbolPohledavkyMinimalni(ByVal aIcoMajitele As Decimal, ByVal aTypPohledavkyId As Short,
        ByVal aDbServer As CDbServer) As Decimal
        DatVolnyVariabilniSymbolPohledavkyMinimalni = 0
        Dim rSql As String = ""
        Dim rDataRead As IDataReader = Nothing

        Try

            ' Like the public caller, this replaces mDataObj with an empty data object.
            mDataObj = New CPohledavkaData
            rSql = mDataObj.DatSqlPodminkuProVyberVolnehoVarSymboluMinimalni(aIcoMajitele, aTypPohledavkyId, aDbServer)
            rDataRead = aDbServer.ProvestSqlDotaz(rSql)
            ' Every row is read, and the value of the last non-null row is the one returned. A
            ' DBNull value means no free symbol remains, so it throws, and an empty result set
            ' leaves the value at 0.
            Do While rDataRead.Read()
                ' Pokud neexistuje zadny zaznam z vybrane pohledavky vrati volny var. sym v tomto formatu
                If IsDBNull(rDataRead.Item(0)) Then
                    Throw New Exception("Všechny variabilní symboly byly vyčerpána. Žádný volný neexistuje")
                Else
                    ' Pokud existuje zaznam, vrati nejmensi volny var. sym  
                    DatVolnyVariabilniSymbolPohledavkyMinimalni = CDec(rDataRead.Item(0))
                End If
            Loop
        Catch ex As Exception
            Throw ex
        Finally
            If rDataRead IsNot Nothing Then
                rDataRead.Close()
            End If
        End Try
    End Function

    Public Sub UlozitNovouPohledavku(ByVal aDbServer As CDbServer)
        Try
            'nastavi se stav pro update v db
            Me.mDbStav = enStavDbObjektu.Novy
            ' Ulozim do databaze
            UlozitSeDoDb(aDbServer)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub SmazatPohledavku(ByVal aDbServer As CDbServer)
        Try
            ' The row is written with state Smazany, and the instance keeps that state afterwards.
            Me.mDbStav = enStavDbObjektu.Smazany
            ' Ulozim do databaze
            UlozitSeDoDb(aDbServer)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub UlozitNovouPohledavku(ByVal aPuvVarSym As Double)
        Try
            'nastavi se stav pro update v db, puv. var. sym je ziskan z UcetniOperace
            Me.puv_vs = aPuvVarSym
            Me.mDbStav = enStavDbObjektu.Novy
            ' Ulozim do databaze
            UlozitSeDoDb(Me.mDbServer)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub UlozitSeDoDb(ByVal aDbServer As CDbServer)
        ' Property setters never change mDbStav, so an instance that was loaded and edited without
        ' calling one of the methods above reaches the exception below.
        If Me.mDbStav = enStavDbObjektu.Novy Or
           Me.mDbStav = enStavDbObjektu.Smazany Or
           Me.mDbStav = enStavDbObjektu.Upraveny Then
            ' The whole field array of the row is written with this table's column descriptions
            ' and the current state.
            aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohledavkaData.PopisDbHodnot, mDbStav, True)
        Else
            Throw New Exception("Me.mDbStav je chybně nastaven")
        End If
    End Sub
#End Region

#Region "Shared Methods Pohledavka"
#End Region

#Region "Methods FenixInterfaces"

#End Region

#Region "Methods Internal"

#End Region

#Region "Methods Private"
    ''' <summary>
    ''' Resets the data objects and every cached list so that a refill starts clean. mDbServer and
    ''' mDbStav are deliberately left untouched here.
    ''' </summary>
    Private Sub Inicializace()
        mDataObj = Nothing
        mDataDluznik = Nothing
        mDataTypPohledavky = Nothing
        mSezPredpisu = Nothing
        mSezPredpisuZeVsechLetBezZustatku = Nothing
        mSeznamPredpisuAktulanihoRokuVcetneZustatku = Nothing
        mSezPredpisuSUhradouZeVsechLet = Nothing
        mSezSplatekZeVsechLet = Nothing
        mSeznamSplatekJednePohledavky = Nothing
        mSezAsSplatOcplat = Nothing
        mSezSplatekPredpisu = Nothing
        mSezAsOcplatOcplatUhrady = Nothing
        mSezHlavicekArchivnichLet = Nothing
        mSezHlavicekNovejsichLet = Nothing
    End Sub
#End Region

#Region "Constructor <-> Destructor Pohledavka"
    ''' <summary>
    ''' An instance made this way has no mDbServer, so Platce and TypPohledavky throw until it is
    ''' filled by NaplnitSePodleSeznamuPoliHodnot or given a server.
    ''' </summary>
    Public Sub New()
        Inicializace()
    End Sub

    ''' <summary>
    ''' Used when a loaded data object is wrapped, as the recalculation methods do. A Nothing server
    ''' is rejected so the lazy loaders can rely on mDbServer.
    ''' </summary>
    Friend Sub New(ByVal PohDo As CPohledavkaData, ByVal aDbServer As CDbServer)
        Inicializace()
        Me.mDataObj = PohDo
        If aDbServer Is Nothing Then
            Throw New Exception("(aDbServer Is Nothing).")
        End If
        Me.mDbServer = aDbServer
    End Sub
#End Region
End Class 'CPohledavka
