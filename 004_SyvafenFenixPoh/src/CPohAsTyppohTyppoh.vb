' Wraps one row pairing a master pohledavka type with a slave type, both Short, plus the row's own
' id, and tracks its database state in mDbStav. Values live in the data object's PoleDbHodnot
' array, and setters report only real changes to the shared helper. The two Naplnit methods load
' this instance from the shared server by master or slave type and accept exactly one row.
' UlozitSe writes the row according to its state. DejTypPohlSlave is a separate lookup through
' CPohAsTyppohlTyppohlSez that ignores this instance's data.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol

Public Class CPohAsTyppohTyppoh

#Region "Privatni objekty"

    ''' <summary>
    ''' objekt obsahující data objektu
    ''' </summary>
    Private mDataObj As CPohAsTyppohTyppohData = Nothing

    ''' <summary>
    ''' Creates an empty data object on first use, so a new instance can be filled through setters.
    ''' Loading replaces it.
    ''' </summary>
    Private ReadOnly Property DataObj() As CPohAsTyppohTyppohData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New CPohAsTyppohTyppohData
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


    Public Property id_poh_as_typpoh_typpoh() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsTyppohTyppohData.enDbSloupce.id_poh_as_typpoh_typpoh), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Integer)
            ' Reads the current id through the getter, so assigning the same value again does not
            ' touch mDbStav.
            If (value <> id_poh_as_typpoh_typpoh) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsTyppohTyppohData.enDbSloupce.id_poh_as_typpoh_typpoh), CDbHodnotaInt32).Hodnota = value
        End Set
    End Property


    Public Property typ_pohl_master() As Short
        Get
            ' The type columns sit in Int16 slots, so the cast is to CDbHodnotaInt16, not the
            ' Int32 used for the id.
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsTyppohTyppohData.enDbSloupce.typ_pohl_master), CDbHodnotaInt16).Hodnota
        End Get
        Set(value As Short)
            If (value <> typ_pohl_master) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsTyppohTyppohData.enDbSloupce.typ_pohl_master), CDbHodnotaInt16).Hodnota = value
        End Set
    End Property


    Public Property typ_pohl_slave() As Short
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsTyppohTyppohData.enDbSloupce.typ_pohl_slave), CDbHodnotaInt16).Hodnota
        End Get
        Set(value As Short)
            If (value <> typ_pohl_slave) Then
                Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If

            CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsTyppohTyppohData.enDbSloupce.typ_pohl_slave), CDbHodnotaInt16).Hodnota = value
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
        ' Always uses the shared server, passing values, column description and current state for
        ' the write.
        CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsTyppohTyppohData.PopisDbHodnot, mDbStav, True)
    End Sub

    ''' <summary>
    ''' Accepts exactly one row for the master type. Zero or several rows throw before mDataObj or
    ''' mDbStav change.
    ''' </summary>
    Public Sub NaplnitPodleTypuMaster(aIdTypPohledavkyMaster As Short)
        Dim lDbServer As CDbServer = CPohServer.DbServer
        Dim lSez As CPohAsTyppohTyppohDataSez

        'natahnu data z db
        lSez = New CPohAsTyppohTyppohDataSez
        lSez.NaplnitPodleTypuMaster(aIdTypPohledavkyMaster, lDbServer)

        'pokud se mi povedlo nahrat presne jeden zaznam, tak pouziju
        'v ostatnich ppadech je dobre vyvolat vyjimku
        If lSez.Count = 1 Then
            mDataObj = lSez.Item(0)
            mDbStav = enStavDbObjektu.vzPuvodni
        Else
            Throw New System.Exception("V databazi byl v tabulce 'poh_as_typpohl_typpohl' nalezen vice nez jeden zaznam pro id = " & aIdTypPohledavkyMaster & ".")
        End If

    End Sub

    ''' <summary>
    ''' Same single-row rule, keyed by the slave type.
    ''' </summary>
    Public Sub NaplnitPodleTypuSlave(aIdTypPohledavkySlave As Short)
        Dim lDbServer As CDbServer = CPohServer.DbServer
        Dim lSez As CPohAsTyppohTyppohDataSez

        'natahnu data z db
        lSez = New CPohAsTyppohTyppohDataSez
        lSez.NaplnitPodleTypuSlave(aIdTypPohledavkySlave, lDbServer)

        'pokud se mi povedlo nahrat presne jeden zaznam, tak pouziju
        'v ostatnich ppadech je dobre vyvolat vyjimku
        If lSez.Count = 1 Then
            mDataObj = lSez.Item(0)
            mDbStav = enStavDbObjektu.vzPuvodni
        Else
            Throw New System.Exception("V databazi byl v tabulce 'poh_as_typpohl_typpohl' nalezen vice nez jeden zaznam pro id = " & aIdTypPohledavkySlave & ".")
        End If

    End Sub


#End Region


#Region "Konstruktor"

    ''' <summary>
    ''' Konstruktor, kdy vznika novy (prazdny) objekt
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Wraps a row loaded by the list class, so the row starts as original.
    ''' </summary>
    Friend Sub New(aData As CPohAsTyppohTyppohData)
        mDataObj = aData
        mDbStav = enStavDbObjektu.vzPuvodni
    End Sub

#End Region

#Region "Verejne metody"

    ''' <summary>
    ''' Funkce vraci, zda pretizena pohledavka je nadrazena ci podrazena
    ''' </summary>
    Public Function DejTypPohlSlave(aTypPohlMaster As Short, ByRef aDbServer As CDbServer) As Short
        ' Returns the slave type of the first row whose master is aTypPohlMaster, or 0 if none.
        ' For example, a single row (master 3, slave 8) gives 8 for input 3.
        Dim lSez As CPohAsTyppohlTyppohlSez
        lSez = New CPohAsTyppohlTyppohlSez
        lSez.NaplnitPodleTypuMaster(aTypPohlMaster, aDbServer)

        If (lSez.Count > 0) Then
            Return lSez(0).typ_pohl_slave
        Else
            Return 0
        End If
    End Function

#End Region

End Class
