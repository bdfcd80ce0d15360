' Represents one row linking a splatka to an ocplat with an amount and flags; none of these can be
' changed from outside. A row comes either from the list class through the Friend constructor,
' marked original, or from the public constructor as a new row with its flags set to Aktivni.
' UlozitSeDoDb writes only new or deleted rows, on the server it is given, and throws for any
' other state. A loaded row is therefore refused unless its state has been changed to deleted.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol

''' <summary>
''' Zprostředkuje přístup k datům jednoho záznamu pohledávky
''' </summary>
Public Class CPohAsSplatOcplat

#Region "Privatni objekty"

    ''' <summary>
    ''' objekt obsahující data objektu
    ''' </summary>
    Private mDataObj As CPohAsSplatOcplatData = Nothing

    Private ReadOnly Property DataObj() As CPohAsSplatOcplatData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New CPohAsSplatOcplatData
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

    Public ReadOnly Property id() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.id), CDbHodnotaInt32).Hodnota
        End Get
    End Property

    Public ReadOnly Property splatka_id() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.splatka_id), CDbHodnotaInt32).Hodnota
        End Get
    End Property

    Public ReadOnly Property ocplat_id() As Integer
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.ocplat_id), CDbHodnotaInt32).Hodnota
        End Get
    End Property

    Public ReadOnly Property castka() As Decimal
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.castka), CDbHodnotaDecimal).Hodnota
        End Get
    End Property

    Private ReadOnly Property flagy() As Short
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.flagy), CDbHodnotaInt16).Hodnota
        End Get
    End Property
#End Region

#Region "Verejne metody"

    Public Sub UlozitSeDoDb(aDbServer As CDbServer)

        ' Or evaluates both comparisons, and either one being true lets the write proceed. A
        ' freshly loaded row is still original and lands in the exception branch.
        If mDbStav = enStavDbObjektu.vzNovy Or mDbStav = enStavDbObjektu.vzSmazany Then
            aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsSplatOcplatData.PopisDbHodnot, mDbStav, True)
        Else
            Throw New Exception("Me.mDbStav neni novy")
        End If

    End Sub

    ''' <summary>
    ''' Metoda nastavi objektu dbstav na smazaný
    ''' V případě nového objektu nemá metoda efekt
    ''' </summary>
    Public Sub NastavitStavKeSmazani()
        Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

#End Region

#Region "Konstruktor"


    Friend Sub New(aData As CPohAsSplatOcplatData)
        mDataObj = aData
        mDbStav = enStavDbObjektu.vzPuvodni
    End Sub

    ''' <summary>
    ''' mDataObj is cleared so the first DataObj access below creates a fresh data object. Because
    ''' mDbStav is new and the slots are written directly, no change tracking runs. The arguments
    ''' arrive ocplat id first, splatka id second, but are stored in the reverse order.
    ''' </summary>
    Public Sub New(aIdOcplat As Integer, aIdSplat As Integer, aCastka As Decimal)
        mDataObj = Nothing
        mDbStav = enStavDbObjektu.vzNovy

        CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.splatka_id), CDbHodnotaInt32).Hodnota = aIdSplat
        CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.ocplat_id), CDbHodnotaInt32).Hodnota = aIdOcplat
        CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.castka), CDbHodnotaDecimal).Hodnota = aCastka
        ' Flags start as the Aktivni member of the data class's enFlagy, stored in the Int16 slot.
        CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsSplatOcplatData.enDbSloupce.flagy), CDbHodnotaInt16).Hodnota = CPohAsSplatOcplatData.enFlagy.Aktivni
    End Sub

#End Region


End Class
