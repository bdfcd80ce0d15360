Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol

''' <summary>
''' Zprostředkuje přístup k datům jednoho záznamu pohledávky
''' </summary>
Public Class CPohAsPohlPodrozvaha

#Region "Privatni objekty"

    ''' <summary>
    ''' objekt obsahující data objektu
    ''' </summary>
    Private mDataObj As CPohAsPohlPodrozvahaData = Nothing

    ''' <summary>
    ''' The data object is created on first access, so an instance made with New() can be used
    ''' before anything is loaded.
    ''' </summary>
    Private ReadOnly Property DataObj() As CPohAsPohlPodrozvahaData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New CPohAsPohlPodrozvahaData
            End If

            Return mDataObj
        End Get
    End Property

    ''' <summary>
    ''' Stav objektu z pohledu databaze
    ''' </summary>
    Private mDbStav As enStavDbObjektu = enStavDbObjektu.vzNovy


#End Region

#Region "Verejne objekty"

    ''' <summary>
    ''' Id objektu, při zápisu datového objektu to znamená, že se jedná o update
    ''' </summary>
    Public Property id_poh_as_pohl_podrozvaha() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsPohlPodrozvahaData.enDbSloupce.id_poh_as_pohl_podrozvaha), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            'abychom nastavili odpovedajici stav
            If (value <> id_poh_as_pohl_podrozvaha) Then
                ' The state is passed on only when the value actually differs, so assigning
                ' the current value leaves the database state as it was.
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsPohlPodrozvahaData.enDbSloupce.id_poh_as_pohl_podrozvaha), CDbHodnotaInt32).Hodnota = value
        End Set
    End Property

    Public Property pohl_master() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsPohlPodrozvahaData.enDbSloupce.pohl_master), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            'abychom nastavili odpovedajici stav
            If (value <> pohl_master) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsPohlPodrozvahaData.enDbSloupce.pohl_master), CDbHodnotaInt32).Hodnota = value
        End Set
    End Property

    Public Property pohl_podrozvaha() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsPohlPodrozvahaData.enDbSloupce.pohl_podrozvaha), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            'abychom nastavili odpovedajici stav
            If (value <> pohl_podrozvaha) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsPohlPodrozvahaData.enDbSloupce.pohl_podrozvaha), CDbHodnotaInt32).Hodnota = value
        End Set
    End Property

    ''' <summary>
    ''' Metoda nastavi objektu dbstav na smazaný
    ''' V případě nového objektu nemá metoda efekt
    ''' </summary>
    Public Sub NastavitStavKeSmazani()
        Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    Public Sub UlozitSe()
        ' Whether the record is inserted, updated or deleted follows from mDbStav. A fresh
        ' instance starts as vzNovy, a loaded one as vzPuvodni.
        CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsPohlPodrozvahaData.PopisDbHodnot, mDbStav, True)
    End Sub

    ''' <summary>
    ''' True when at least one link row exists for the master receivable. The instance's own
    ''' data and state are not used or changed.
    ''' </summary>
    Public Function PohledavkaJeNaPodrozvaze(aPohledavkaMaster As Integer, ByRef aDbServer As CDbServer) As Boolean
        Dim lSez As CPohAsPohlPodrozvahaSez

        lSez = New CPohAsPohlPodrozvahaSez
        lSez.NaplnitPodlePohledavkyMaster(aPohledavkaMaster, aDbServer)

        'true, pokud je pohledavka na podrozvaze
        If lSez.Count > 0 Then
            PohledavkaJeNaPodrozvaze = True
        Else
            PohledavkaJeNaPodrozvaze = False
        End If

    End Function

    ''' <summary>
    ''' Returns the off-balance receivable of the first matching link, or 0 when none exists. If
    ''' several links match, only the first one counts.
    ''' </summary>
    Public Function DejPohlPodrozvaha(aPohlMaster As Integer, ByRef aDbServer As CDbServer) As Integer
        Dim lSez As CPohAsPohlPodrozvahaSez

        lSez = New CPohAsPohlPodrozvahaSez
        lSez.NaplnitPodlePohledavkyMaster(aPohlMaster, aDbServer)

        If (lSez.Count > 0) Then
            Return lSez(0).pohl_podrozvaha
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Reverse lookup by the off-balance receivable. NaplnitPodlePohledavkySlave queries by
    ''' pohl_podrozvaha. Returns the master, or 0 when no link exists.
    ''' </summary>
    Public Function DejPohlMaster(aPohlPodrozvaha As Integer, ByRef aDbServer As CDbServer) As Integer
        Dim lSez As CPohAsPohlPodrozvahaSez

        lSez = New CPohAsPohlPodrozvahaSez
        lSez.NaplnitPodlePohledavkySlave(aPohlPodrozvaha, aDbServer)

        If (lSez.Count > 0) Then
            Return lSez(0).pohl_master
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Replaces this instance's data with the loaded row and marks it as vzPuvodni for later
    ''' saving.
    ''' </summary>
    Public Sub NaplnitPodlePohlMaster(aIdPohlMaster As Integer)
        Dim lDbServer As CDbServer = CPohServer.DbServer
        Dim lSez As CPohAsPohlPodrozvahaDataSez

        'natahnu data z db
        lSez = New CPohAsPohlPodrozvahaDataSez
        lSez.NaplnitPodlePohledavkyMaster(aIdPohlMaster, lDbServer)

        'pokud se mi povedlo nahrat presne jeden zaznam, tak pouziju
        'v ostatnich ppadech je dobre vyvolat vyjimku
        If lSez.Count = 1 Then
            mDataObj = lSez.Item(0)
            mDbStav = enStavDbObjektu.vzPuvodni
        Else
            ' Any count other than exactly one throws, including no row at all. The instance
            ' keeps its previous data and state.
            Throw New System.Exception("V databazi byl v tabulce 'poh_as_pohl_podrozvaha' nalezen vice nez jeden zaznam pro id = " & aIdPohlMaster & ".")
        End If
    End Sub

    ''' <summary>
    ''' Same rule as NaplnitPodlePohlMaster, but keyed by the off-balance receivable.
    ''' </summary>
    Public Sub NaplnitPodlePohlPodrozvaha(aIdPohlPodrozvahaAs As Integer)
        Dim lDbServer As CDbServer = CPohServer.DbServer
        Dim lSez As CPohAsPohlPodrozvahaDataSez

        'natahnu data z db
        lSez = New CPohAsPohlPodrozvahaDataSez
        lSez.NaplnitPodlePohledavkyPodrozvaha(aIdPohlPodrozvahaAs, lDbServer)

        'pokud se mi povedlo nahrat presne jeden zaznam, tak pouziju
        'v ostatnich ppadech je dobre vyvolat vyjimku
        If lSez.Count = 1 Then
            mDataObj = lSez.Item(0)
            mDbStav = enStavDbObjektu.vzPuvodni
        Else
            Throw New System.Exception("V databazi byl v tabulce 'poh_as_pohl_podrozvaha' nalezen vice nez jeden zaznam pro id = " & aIdPohlPodrozvahaAs & ".")
        End If
    End Sub


#End Region

#Region "Konstruktor"


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Used by the list class for rows read from the database. These start as vzPuvodni, not
    ''' vzNovy.
    ''' </summary>
    Friend Sub New(aData As CPohAsPohlPodrozvahaData)
        mDataObj = aData
        mDbStav = enStavDbObjektu.vzPuvodni
    End Sub

#End Region


End Class
