' Represents one link record of id_platba, splatka, ocplat and pohl plus a read-only Id, held in
' the value array of a single lazily created CBanVazbaSlozPohData. Each of the four setters
' follows the same guard: an equal value is stored silently, while a different value is accepted
' only while mDbStav is lNovy and is reported to Spol.Funkce.ZmenitDbStavPriZmeneObjektu before it
' is stored. UlozitSe accepts lNovy or ZmenenyKeSmazani and hands the array, its column
' description and the state to the shared CPohServer database server.
Imports Syvafen.Fenix.Poh

''' <summary>
''' Vazba banky, pauzalniho platebniho prikazu, ruznych splatek a ruznych pohledavek.
''' </summary>
Public Class CBanVazbaSlozPoh

#Region "Proměnné"

    Dim mDataObj As Data.CBanVazbaSlozPohData = Nothing
    ''' <summary>
    ''' Shared by the setters, NastavitStavKeSmazani and UlozitSe; it is the only state kept outside
    ''' the data object.
    ''' </summary>
    Dim mDbStav As Spol.enStavDbObjektu = Spol.enStavDbObjektu.lNovy

#End Region ' Proměnné

#Region "Přístupové vlastnosti"

    ''' <summary>
    ''' Creating the data object on demand lets the field start as Nothing while every accessor
    ''' still gets a usable object.
    ''' </summary>
    Private ReadOnly Property DataObj() As Data.CBanVazbaSlozPohData
        Get
            If mDataObj Is Nothing Then mDataObj = New Data.CBanVazbaSlozPohData
            Return mDataObj
        End Get
    End Property

    Public ReadOnly Property Id() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.ID).Hodnota
        End Get
    End Property

    Public Property id_platba() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.id_platba).Hodnota
        End Get
        Set(ByVal Value As Int32)
            If Value <> id_platba Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'id_platba' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.id_platba).Hodnota = Value
        End Set
    End Property

    Public Property splatka() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.splatka).Hodnota
        End Get
        Set(ByVal Value As Int32)
            ' The state is tested only when splatka would actually change, so on a record not in
            ' lNovy, assigning its stored value succeeds while any other value throws
            ' InvalidOperationException before the array is touched.
            If Value <> splatka Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'splatka' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.splatka).Hodnota = Value
        End Set
    End Property

    Public Property ocplat() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.ocplat).Hodnota
        End Get
        Set(ByVal Value As Int32)
            If Value <> ocplat Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'ocplat' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.ocplat).Hodnota = Value
        End Set
    End Property

    Public Property pohl() As Int32
        Get
            Return DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.pohl).Hodnota
        End Get
        Set(ByVal Value As Int32)
            If Value <> pohl Then
                If mDbStav <> Spol.enStavDbObjektu.lNovy Then
                    Throw New InvalidOperationException("Nelze menit property 'pohl' na jiz ulozenem objektu.")
                End If
                Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
            End If
            DataObj.PoleDbHodnot.DatHodnotu(Data.CBanVazbaSlozPohData.enPDH.pohl).Hodnota = Value
        End Set
    End Property

#End Region ' Přístupové vlastnosti

#Region "Metody"

    ''' <summary>
    ''' Only passes mDbStav to the shared helper; nothing is written until UlozitSe is called.
    ''' </summary>
    Public Sub NastavitStavKeSmazani()
        Spol.Funkce.NastavitStavKeSmazani(mDbStav)
    End Sub

    Public Sub UlozitSe()
        If mDbStav <> Spol.enStavDbObjektu.lNovy And mDbStav <> Spol.enStavDbObjektu.ZmenenyKeSmazani Then
            Throw New InvalidOperationException("Metodu 'CBanVazbaSlozPoh.UlozitSe' lze volat pouze na novem objektu nebo objektu ke smazani. Aktualni stav je '" & mDbStav & "'.")
        End If
        ' Writes through the static CPohServer.DbServer, so that server must be set up before any
        ' record is saved.
        Poh.CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CBanVazbaSlozPohData.PopisDbHodnot, mDbStav, True)

    End Sub

#End Region ' Metody

End Class
