' Wraps one row of the poh_as_ocplat_podrozvaha table, which pairs a master ocplat id with a
' podrozvaha ocplat id, and tracks that row's database state in mDbStav. Column values live in the
' data object's PoleDbHodnot array, and each property reads or writes its typed slot through
' DataObj. An instance starts as new. Loading through a Naplnit method or the Friend constructor
' marks it as original, and setters pass real changes to a shared helper. UlozitSe writes
' according to the state. The lookup functions build a CPohAsOcplatPodrozvazaSez list and answer
' from its first element without touching this instance.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol

''' <summary>
''' Zprostředkuje přístup k datům jednoho záznamu pohledávky
''' </summary>
Public Class CPohAsOcplatPodrozvaha

#Region "Privatni objekty"

    ''' <summary>
    ''' objekt obsahující data objektu
    ''' </summary>
    Private mDataObj As CPohAsOcplatPodrozvahaData = Nothing

    ''' <summary>
    ''' Creates an empty data object on first access, so properties and UlozitSe also work on an
    ''' instance made with the parameterless constructor. The Naplnit methods and the Friend
    ''' constructor replace it with a loaded object.
    ''' </summary>
    Private ReadOnly Property DataObj() As CPohAsOcplatPodrozvahaData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New CPohAsOcplatPodrozvahaData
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
    Public Property id_poh_as_ocplat_podrozvaha() As Integer
        Get
            ' Finds the id slot in the value array and casts it to CDbHodnotaInt32. The cast
            ' throws if that slot holds a value object of another type.
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsOcplatPodrozvahaData.enDbSloupce.id_poh_as_ocplat_podrozvaha), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            'abychom nastavili odpovedajici stav
            If (value <> id_poh_as_ocplat_podrozvaha) Then
                ' The comparison goes through the getter, so only a real change reaches the
                ' helper. For example, 5 to 7 does, but assigning 5 over 5 leaves mDbStav as it
                ' was.
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsOcplatPodrozvahaData.enDbSloupce.id_poh_as_ocplat_podrozvaha), CDbHodnotaInt32).Hodnota = value
        End Set
    End Property

    Public Property oc_plat_master() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsOcplatPodrozvahaData.enDbSloupce.oc_plat_master), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            'abychom nastavili odpovedajici stav
            If (value <> oc_plat_master) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsOcplatPodrozvahaData.enDbSloupce.oc_plat_master), CDbHodnotaInt32).Hodnota = value
        End Set
    End Property

    Public Property oc_plat_podrozvaha() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsOcplatPodrozvahaData.enDbSloupce.oc_plat_podrozvaha), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            'abychom nastavili odpovedajici stav
            If (value <> oc_plat_podrozvaha) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsOcplatPodrozvahaData.enDbSloupce.oc_plat_podrozvaha), CDbHodnotaInt32).Hodnota = value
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
        ' Uses the module's shared server, not a passed one. It hands that server the values, the
        ' column description and mDbStav, so the kind of write follows the current state.
        CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsOcplatPodrozvahaData.PopisDbHodnot, mDbStav, True)
    End Sub

    ''' <summary>
    ''' Ignores this instance's own data. It loads every row whose master is aOcplatMaster on the
    ''' given server and returns True when at least one exists.
    ''' </summary>
    Public Function OcplatJeNaPodrozvaze(aOcplatMaster As Integer, ByRef aDbServer As CDbServer) As Boolean
        Dim lSez As CPohAsOcplatPodrozvazaSez

        lSez = New CPohAsOcplatPodrozvazaSez
        lSez.NaplnitPodleOcplatMaster(aOcplatMaster, aDbServer)

        'true, pokud je ocplat na podrozvaze
        If lSez.Count > 0 Then
            OcplatJeNaPodrozvaze = True
        Else
            OcplatJeNaPodrozvaze = False
        End If

    End Function

    ''' <summary>
    ''' Returns the podrozvaha id of the first matching row, or 0 when nothing matches. If several
    ''' rows share one master, the list's load order decides which one wins.
    ''' </summary>
    Public Function DejOcPlatPodrozvaha(aOcplatMaster As Integer, ByRef aDbServer As CDbServer) As Integer
        Dim lSez As CPohAsOcplatPodrozvazaSez

        lSez = New CPohAsOcplatPodrozvazaSez
        lSez.NaplnitPodleOcplatMaster(aOcplatMaster, aDbServer)

        If (lSez.Count > 0) Then
            Return lSez(0).oc_plat_podrozvaha
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Reverse lookup: searches by podrozvaha id and returns the first row's master id, or 0 when
    ''' nothing matches.
    ''' </summary>
    Public Function DejOcPlatMaster(aOcplatPodrozvaha As Integer, ByRef aDbServer As CDbServer) As Integer
        Dim lSez As CPohAsOcplatPodrozvazaSez

        lSez = New CPohAsOcplatPodrozvazaSez
        lSez.NaplnitPodleOcplatPodrozvaha(aOcplatPodrozvaha, aDbServer)

        If (lSez.Count > 0) Then
            Return lSez(0).oc_plat_master
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Loads this instance by master id from the shared server. Exactly one row is accepted; zero
    ''' or several rows throw before mDataObj or mDbStav change, so a failed load leaves the
    ''' instance intact.
    ''' </summary>
    Public Sub NaplnitPodleOcPlatMaster(aIdOcPlatMaster As Integer)
        Dim lDbServer As CDbServer = CPohServer.DbServer
        Dim lSez As CPohAsOcplatPodrozvahaDataSez

        'natahnu data z db
        lSez = New CPohAsOcplatPodrozvahaDataSez
        lSez.NaplnitPodleOcplatMaster(aIdOcPlatMaster, lDbServer)

        'pokud se mi povedlo nahrat presne jeden zaznam, tak pouziju
        'v ostatnich ppadech je dobre vyvolat vyjimku
        If lSez.Count = 1 Then
            mDataObj = lSez.Item(0)
            ' From here on, setters and NastavitStavKeSmazani start from the original state
            ' instead of new.
            mDbStav = enStavDbObjektu.vzPuvodni
        Else
            Throw New System.Exception("V databazi byl v tabulce 'poh_as_ocplat_podrozvaha' nalezen vice nez jeden zaznam pro id = " & aIdOcPlatMaster & ".")
        End If
    End Sub

    ''' <summary>
    ''' Same as the master load, keyed by the podrozvaha id instead.
    ''' </summary>
    Public Sub NaplnitPodleOcplatPodrozvaha(aIdOcplatPodrozvaha As Integer)
        Dim lDbServer As CDbServer = CPohServer.DbServer
        Dim lSez As CPohAsOcplatPodrozvahaDataSez

        'natahnu data z db
        lSez = New CPohAsOcplatPodrozvahaDataSez
        lSez.NaplnitPodleOcplatPodrozvaha(aIdOcplatPodrozvaha, lDbServer)

        'pokud se mi povedlo nahrat presne jeden zaznam, tak pouziju
        'v ostatnich ppadech je dobre vyvolat vyjimku
        If lSez.Count = 1 Then
            mDataObj = lSez.Item(0)
            mDbStav = enStavDbObjektu.vzPuvodni
        Else
            Throw New System.Exception("V databazi byl v tabulce 'poh_as_ocplat_podrozvaha' nalezen vice nez jeden zaznam pro id = " & aIdOcplatPodrozvaha & ".")
        End If
    End Sub


#End Region

#Region "Konstruktor"


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Used by the list class to wrap rows it has already loaded, so each wrapped row counts as
    ''' original from the start.
    ''' </summary>
    Friend Sub New(aData As CPohAsOcplatPodrozvahaData)
        mDataObj = aData
        mDbStav = enStavDbObjektu.vzPuvodni
    End Sub

#End Region


End Class
