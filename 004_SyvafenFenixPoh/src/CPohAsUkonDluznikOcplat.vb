' Wraps two database link records, one tying a ukon to a dluznik and an adresa and one tying a
' ukon to an ocplat with a castka, plus a list of the latter. Each class keeps its values in the
' PoleDbHodnot array of a data object, indexed by enUdaj members, and tracks a state in mDbStav.
' Setters pass that state on when a value changes, and NastavitStavKeSmazani passes it for
' deletion. UlozitSe then hands the values, the static PopisDbHodnot description and the state to
' ZapsatDoDbPodleStavu. CPohAsUkonOcplatSez builds its items from a CPohAsUkonOcplatDataSez query,
' so they start in the loaded state rather than the new one.
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Spol.Funkce
Imports Syvafen.Fenix.Data

Public Class CPohAsUkonDluznik
  Private mDataObj As CPohAsUkonDluznikData = Nothing
  ''' <summary>
  ''' The data object is created on first use, so any property read or UlozitSe call on a fresh
  ''' instance works on an empty new data object.
  ''' </summary>
  Private ReadOnly Property DataObj() As CPohAsUkonDluznikData
    Get
      If mDataObj Is Nothing Then
        mDataObj = New CPohAsUkonDluznikData
      End If
      Return mDataObj
    End Get
  End Property
  ''' <summary>
  ''' Every instance of this class starts as not yet written to the database, because its only
  ''' constructor takes no loaded data.
  ''' </summary>
  Private mDbStav As enStavDbObjektu = enStavDbObjektu.NovyNezapsanyDoDb
  Public Property id_as_ukon_dluznik() As Integer
    Get
      ' The enUdaj member is the slot in PoleDbHodnot. CType throws InvalidCastException if that slot
      ' holds another value type.
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.id_as_ukon_dluznik), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      ' The current value is read through the getter first, so assigning the value already held
      ' leaves mDbStav untouched.
      If aValue <> id_as_ukon_dluznik Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.id_as_ukon_dluznik), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Property ukon_id() As Integer
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.ukon_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      If aValue <> ukon_id Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.ukon_id), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Property dluznik_id() As Integer
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.dluznik_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      If aValue <> dluznik_id Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.dluznik_id), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Property adresa_id() As Integer
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.adresa_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      If aValue <> adresa_id Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonDluznikData.enUdaj.adresa_id), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Sub NastavitStavKeSmazani()
    Funkce.NastavitStavKeSmazani(mDbStav)
  End Sub
  ''' <summary>
  ''' Writes through the shared CPohServer.DbServer, and the state decides what kind of write
  ''' ZapsatDoDbPodleStavu performs.
  ''' </summary>
  Public Sub UlozitSe()
    CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsUkonDluznikData.PopisDbHodnot, mDbStav, True)
  End Sub
  ''' <summary>
  ''' This overload does the same write through a server the caller supplies, so the caller picks
  ''' the connection.
  ''' </summary>
  Public Sub UlozitSe(ByRef aDbServer As Fenix.Data.CDbServer)
    aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsUkonDluznikData.PopisDbHodnot, mDbStav, True)
  End Sub

  Public Sub New()
  End Sub
End Class

Public Class CPohAsUkonOcplat
  Private mDataObj As CPohAsUkonOcplatData = Nothing
  Private ReadOnly Property DataObj() As CPohAsUkonOcplatData
    Get
      If mDataObj Is Nothing Then
        mDataObj = New CPohAsUkonOcplatData
      End If
      Return mDataObj
    End Get
  End Property
  ''' <summary>
  ''' Starts as new, and is switched to ObjektNacten only by the Friend constructor that wraps
  ''' loaded data.
  ''' </summary>
  Private mDbStav As enStavDbObjektu = enStavDbObjektu.NovyNezapsanyDoDb
  Public Sub New() : End Sub
  ''' <summary>
  ''' Used by CPohAsUkonOcplatSez to wrap rows read from the database. It marks them loaded, so a
  ''' later UlozitSe treats them as existing rows and not as new inserts.
  ''' </summary>
  Friend Sub New(ByVal aData As CPohAsUkonOcplatData)
    mDataObj = aData
    mDbStav = enStavDbObjektu.ObjektNacten
  End Sub
  Public Property id_as_ukon_ocplat() As Integer
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.id_as_ukon_ocplat), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      If aValue <> id_as_ukon_ocplat Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.id_as_ukon_ocplat), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Property ukon_id() As Integer
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.ukon_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      If aValue <> ukon_id Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.ukon_id), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Property ocplat_id() As Integer
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.ocplat_id), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal aValue As Integer)
      If aValue <> ocplat_id Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.ocplat_id), CDbHodnotaInt32).Hodnota = aValue
    End Set
  End Property
  Public Property castka() As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.castka), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal aValue As Decimal)
      ' Decimal equality ignores scale, so setting 100.00 when castka holds 100.0 counts as no
      ' change and leaves the state as it is.
      If aValue <> castka Then ZmenitDbStavPriZmeneObjektu(mDbStav)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CPohAsUkonOcplatData.enUdaj.castka), CDbHodnotaDecimal).Hodnota = aValue
    End Set
  End Property
  Public Sub NastavitStavKeSmazani()
    Funkce.NastavitStavKeSmazani(mDbStav)
  End Sub
  ''' <summary>
  ''' Saves through the shared server. The overload below uses a supplied one.
  ''' </summary>
  Public Sub UlozitSe()
    CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsUkonOcplatData.PopisDbHodnot, mDbStav, True)
  End Sub
  Public Sub UlozitSe(ByVal aDbServer As Fenix.Data.CDbServer)
    aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohAsUkonOcplatData.PopisDbHodnot, mDbStav, True)
  End Sub
End Class
Public Class CPohAsUkonOcplatSez : Inherits List(Of CPohAsUkonOcplat)
  Public Sub New() : End Sub
  ''' <summary>
  ''' Replaces the list contents with one loaded CPohAsUkonOcplat per row that
  ''' CPohAsUkonOcplatDataSez returns for the given expected payment id.
  ''' </summary>
  Public Sub NaplnitPodleIdOcekavanePlatby(ByVal aIdOcekavanePlatby As Integer, ByVal aDbServer As CDbServer)
    ' Clearing first means repeated calls replace the items rather than append to them.
    Me.Clear()
    Dim DataSez As New CPohAsUkonOcplatDataSez
    DataSez.NaplnitPodleIdOcekavanePlatby(aIdOcekavanePlatby, aDbServer)
    For Each Data As CPohAsUkonOcplatData In DataSez
      Me.Add(New CPohAsUkonOcplat(Data))
    Next
  End Sub
  ''' <summary>
  ''' The function name serves as the result variable. Ids come out in list order, and duplicates
  ''' are kept.
  ''' </summary>
  Public Function DatSeznamIdUkon() As CInt32Sez
    DatSeznamIdUkon = New CInt32Sez
    For Each AsUkonOcplat As CPohAsUkonOcplat In Me
      DatSeznamIdUkon.Add(AsUkonOcplat.ukon_id)
    Next
  End Function
End Class
