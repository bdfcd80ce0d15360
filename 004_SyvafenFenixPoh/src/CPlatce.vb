''' <summary>
''' Trida uchovavajici platce a jejich specificke vlastnosti
''' </summary>
Public Class CPlatce
    ''' <summary>
    ''' Backing row for every property below; it stays Nothing until DataObj first runs or a
    ''' constructor or NaplnitSeDleId supplies one.
    ''' </summary>
    Private mDataObj As Data.CDluznikData

    ''' <summary>
    ''' Creates an empty CDluznikData on first use, so getters and setters also work on an object
    ''' made with the parameterless constructor, which never sets mDataObj.
    ''' </summary>
    Private ReadOnly Property DataObj() As Data.CDluznikData
        Get
            If (mDataObj Is Nothing) Then
                mDataObj = New Data.CDluznikData
            End If
            Return mDataObj
        End Get
    End Property

    ''' <summary>
    ''' Vraci typ plátce (podle toho, zda pro danou plátce již platily právní předpisy)
    ''' </summary>
    Public ReadOnly Property TypPlatce() As Com.IPlatce.enTypPlatce
        Get
            ' Maps the raw typ_dluz column: 0 gives PravPredpisAplikovan and 1 gives
            ' PravPredpisNeaplikovan. Any other value, such as 2, throws with the value and Id in
            ' the message.
            Select Case typ_dluz
                Case 0
                    Return Com.IPlatce.enTypPlatce.PravPredpisAplikovan
                Case 1
                    Return Com.IPlatce.enTypPlatce.PravPredpisNeaplikovan
                Case Else
                    Throw New Exception("Nedovolena hodnota udaje 'typ_dluz' (" & typ_dluz & ") u platce id=" & Id & ".")
            End Select
        End Get
    End Property

    Public Property Id() As Integer
        Get
            ' Each property reads its slot in PoleDbHodnot by its CDluznikData.enUdaj member;
            ' the CDbHodnota type in the cast must match that column or the cast fails at run
            ' time. ukonceni has no property here.
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.dluznik), Fenix.Data.CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            ' Id is the key the address list is loaded by, and UlozitNovehoDluznikaSAdresou copies
            ' it into the link row as DluznikId.
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.dluznik), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    Public Property ico() As Decimal
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.ico), Fenix.Data.CDbHodnotaDecimal).Hodnota
        End Get
        Set(ByVal Value As Decimal)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.ico), Fenix.Data.CDbHodnotaDecimal).Hodnota = Value
        End Set
    End Property

    Public Property cis_dluz() As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.cis_dluz), Fenix.Data.CDbHodnotaStringFix).Hodnota
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.cis_dluz), Fenix.Data.CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property jm_dluz() As String
        Get
            ' Name fields are right-trimmed both when read and when written, so trailing spaces
            ' never reach callers; cis_dluz, evidence, spojcislo and cislo_pro_trideni are passed
            ' through untrimmed.
            Return RTrim(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.jm_dluz), Fenix.Data.CDbHodnotaStringFix).Hodnota)
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.jm_dluz), Fenix.Data.CDbHodnotaStringFix).Hodnota = RTrim(Value)
        End Set
    End Property

    ''' <summary>
    ''' 1-OSVC,2-firma,0-ostatni. Ma vliv jen na prikazovy radek
    ''' </summary>
    Public Property typ_dluz() As Short
        Get
            ' TypPlatce reads this value, so storing anything other than 0 or 1 makes that
            ' property throw.
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.typ_dluz), Fenix.Data.CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.typ_dluz), Fenix.Data.CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property ztp() As Short
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.ztp), Fenix.Data.CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.ztp), Fenix.Data.CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property duch() As Short
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.duch), Fenix.Data.CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.duch), Fenix.Data.CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property AdresaId() As Integer
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.adresa), Fenix.Data.CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.adresa), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    Public Property prev_reg() As Integer
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.prev_reg), Fenix.Data.CDbHodnotaInt32).Hodnota
        End Get
        Set(ByVal Value As Integer)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.prev_reg), Fenix.Data.CDbHodnotaInt32).Hodnota = Value
        End Set
    End Property

    Public Property evidence() As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.evidence), Fenix.Data.CDbHodnotaStringFix).Hodnota
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.evidence), Fenix.Data.CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property akt_dluznik() As Short
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.akt_dluznik), Fenix.Data.CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.akt_dluznik), Fenix.Data.CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property id_zeme() As Short
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.id_zeme), Fenix.Data.CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.id_zeme), Fenix.Data.CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property narozeni() As Date
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.narozeni), Fenix.Data.CDbHodnotaDatumCas).Hodnota
        End Get
        Set(ByVal Value As Date)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.narozeni), Fenix.Data.CDbHodnotaDatumCas).Hodnota = Value
        End Set
    End Property

    Public Property prijmeni() As String
        Get
            Return RTrim(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.prijmeni), Fenix.Data.CDbHodnotaStringFix).Hodnota)
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.prijmeni), Fenix.Data.CDbHodnotaStringFix).Hodnota = RTrim(Value)
        End Set
    End Property

    Public Property jmeno() As String
        Get
            Return RTrim(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.jmeno), Fenix.Data.CDbHodnotaStringFix).Hodnota)
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.jmeno), Fenix.Data.CDbHodnotaStringFix).Hodnota = RTrim(Value)
        End Set
    End Property

    Public Property titul_pred() As String
        Get
            Return RTrim(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.titul_pred), Fenix.Data.CDbHodnotaStringFix).Hodnota)
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.titul_pred), Fenix.Data.CDbHodnotaStringFix).Hodnota = RTrim(Value)
        End Set
    End Property

    Public Property titul_za() As String
        Get
            Return RTrim(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.titul_za), Fenix.Data.CDbHodnotaStringFix).Hodnota)
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.titul_za), Fenix.Data.CDbHodnotaStringFix).Hodnota = RTrim(Value)
        End Set
    End Property

    Public Property spojcislo() As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.spojcislo), Fenix.Data.CDbHodnotaStringFix).Hodnota
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.spojcislo), Fenix.Data.CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property cislo_pro_trideni() As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.cislo_pro_trideni), Fenix.Data.CDbHodnotaStringFix).Hodnota
        End Get
        Set(ByVal Value As String)
            CType(Me.DataObj.PoleDbHodnot.DatHodnotu(Data.CDluznikData.enUdaj.cislo_pro_trideni), Fenix.Data.CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Cache of the debtor's address links. Nothing means not loaded yet, while the parameterless
    ''' constructor sets an empty list instead.
    ''' </summary>
    Private mSezAdrDluznik As CPohAdrDluznikSez

    ''' <summary>
    ''' Default indexed property. The first call with mSezAdrDluznik still Nothing loads every link
    ''' for Me.Id from aDbServer; later calls return the cached list and ignore aDbServer. Because
    ''' the parameterless constructor pre-sets an empty list, such an object never loads here and
    ''' shows only entries added by the caller.
    ''' </summary>
    Default Public ReadOnly Property SezAdrDluznik(ByVal aDbServer As Fenix.Data.CDbServer) As CPohAdrDluznikSez
        Get
            If (mSezAdrDluznik Is Nothing) Then
                mSezAdrDluznik = New CPohAdrDluznikSez
                'Naplneni vsemi adresami dluznika (muze byt i zadna)
                mSezAdrDluznik.NaplnitSeVsemiDleIdDluznika(Me.Id, aDbServer)
            End If
            Return mSezAdrDluznik
        End Get
    End Property

    ''' <summary>
    ''' Cached link row chosen as the priority address; DatPrioritniAdresu fills it on the first
    ''' successful lookup.
    ''' </summary>
    Private mPrioritniAdrDluznik As CPohAdrDluznik

    Public ReadOnly Property DatPrioritniAdresu(ByVal aDbServer As Fenix.Data.CDbServer) As CKdfAdresa
        Get
            ' Takes the first link in list order whose adr_master is 1 and caches it. If none
            ' qualifies, including when the list is empty, the property throws and the cache stays
            ' Nothing, so the next call scans again.
            If (mPrioritniAdrDluznik Is Nothing) Then
                'Hledani prioritni adresy
                For Each vPohAdrDluznik As CPohAdrDluznik In Me.SezAdrDluznik(aDbServer)
                    If (vPohAdrDluznik.JeToPrioritniAdresa) Then
                        mPrioritniAdrDluznik = vPohAdrDluznik
                        Exit For
                    End If
                Next vPohAdrDluznik
                'Kontrola
                If (mPrioritniAdrDluznik Is Nothing) Then
                    Throw New Exception("Platce id=" & Me.Id & " nema v poh_adr_dluznik zadnou adresu oznacenou jako prioritni.")
                End If
            End If
            ' The address itself comes from the link's own KdfAdresa cache, which loads it by
            ' KdfAdresaId or throws if that id is missing from the database.
            Return mPrioritniAdrDluznik.KdfAdresa(aDbServer)
        End Get
    End Property

    ''' <summary>
    ''' Database state read by UlozitSeDoDb. Both constructors start it at Novy, and only
    ''' NastavStavKeSmazani hands it to Spol.Funkce, since the property setters here do not change
    ''' it.
    ''' </summary>
    Private mDbStav As Spol.enStavDbObjektu
    Public Sub NastavStavKeSmazani()
        Spol.Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    ''' <summary>
    ''' Ulozeni noveho platce uvedeni zadaneho klienta do fenixu. 
    ''' </summary>
    ''' <remarks>POZOR momentalne se neresi pokud ma klient existuje vice adres.</remarks>
    Public Sub UlozitNovehoDluznikaSAdresou(aDbServer As Fenix.Data.CDbServer)
        ' Expects mSezAdrDluznik to hold the new link at index 0, as after the parameterless
        ' constructor plus an Add. A Nothing list fails on Count, and an empty list fails later at
        ' index 0, after the debtor row has already been written.
        Try
            ' Only with exactly one link is its address saved first, so the address Id exists
            ' before it is copied into AdresaId and written with the debtor row. With two or more
            ' links this step is skipped and AdresaId keeps its current value.
            If Me.mSezAdrDluznik.Count = 1 AndAlso Me.mSezAdrDluznik(0).KdfAdresa(aDbServer) IsNot Nothing Then
                Me.mSezAdrDluznik(0).KdfAdresa(aDbServer).UlozitSe(aDbServer)
                Me.AdresaId = Me.mSezAdrDluznik(0).KdfAdresa(aDbServer).Id 'def. ve vlozeni - viz. NacistZDatabaze
            End If
            ' The debtor row is written before the link row; UlozitSeDoDb throws unless mDbStav is
            ' Novy or NovySmazany.
            Me.UlozitSeDoDb(aDbServer)
            ' Link keys are copied from this object, and CPohAdrDluznik.UlozitSe throws unless
            ' both end up above zero; changing KdfAdresaId also drops the link's cached address.
            ' The link is then marked as priority (adr_master 1) with typ_adr T, which
            ' DatPrioritniAdresu relies on.
            Me.mSezAdrDluznik(0).KdfAdresaId = Me.AdresaId
            Me.mSezAdrDluznik(0).DluznikId = Me.Id
            Me.mSezAdrDluznik(0).adr_master = 1
            Me.mSezAdrDluznik(0).typ_adr = "T"
            Me.mSezAdrDluznik(0).UlozitSe(aDbServer)
        Catch vEx As Exception
            Throw vEx
        End Try
    End Sub

    ''' <summary>
    ''' Ulozeni noveho platce zjistenim aktualniho stavu objektu
    ''' </summary>
    Public Sub UlozitSeDoDb(aDbServer As Fenix.Data.CDbServer)
        ' Only the two new states are accepted and any other state throws; ZapsatDoDbPodleStavu
        ' then chooses the write from that state.
        If (Me.mDbStav = Spol.enStavDbObjektu.Novy) Or (Me.mDbStav = Spol.enStavDbObjektu.NovySmazany) Then
            aDbServer.ZapsatDoDbPodleStavu(Me.DataObj.PoleDbHodnot, Data.CDluznikData.PopisDbHodnot, Me.mDbStav, True)
        Else
            Throw New Exception("Me.mDbStav neni novy")
        End If
    End Sub

    Public Sub NaplnitSeDleId(ByVal aPlatce As Integer, ByVal aDbServer As Fenix.Data.CDbServer)
        ' Loads into a fresh list and accepts exactly one row; zero or several rows throw and
        ' leave mDataObj as it was.
        Dim vSez As New Data.CDluznikDataSez
        vSez.NaplnitSeDleId(aPlatce, aDbServer)
        If (vSez.Count = 1) Then
            ' Only the row is swapped. mSezAdrDluznik, mPrioritniAdrDluznik and mDbStav keep
            ' whatever they held, so addresses cached for an earlier Id stay in place.
            Me.mDataObj = vSez(0)
        Else
            Throw New Exception("V databazi byl v tabulce 'poh_dluznik' nalezen vice nez jeden zaznam pro id = " & aPlatce & ".")
        End If
    End Sub

    ''' <summary>
    ''' Wraps an already loaded row, as CPlatceSez does for each search result. With the address
    ''' caches Nothing, the first SezAdrDluznik call loads links by this row's Id.
    ''' </summary>
    Friend Sub New(ByVal aData As Data.CDluznikData)
        Me.mDataObj = aData
        Me.mSezAdrDluznik = Nothing
        Me.mPrioritniAdrDluznik = Nothing
        Me.mDbStav = Spol.enStavDbObjektu.Novy
    End Sub

    ''' <summary>
    ''' For a debtor not yet in the database: mDataObj stays Nothing until DataObj creates it, and
    ''' the empty address list is where the caller puts the link that UlozitNovehoDluznikaSAdresou
    ''' saves.
    ''' </summary>
    Public Sub New()
        Me.mSezAdrDluznik = New CPohAdrDluznikSez
        Me.mDbStav = Spol.enStavDbObjektu.Novy
    End Sub
End Class
