' CPredpis represents one record whose column values sit in a CPredpisData value array, and it
' exposes each column as a typed property that reads or writes the slot at a fixed enum index. The
' mDbStav field controls saving: NaplnitSeDleId loads a row by id and marks the object NactenyZDb,
' UlozitNovyPredpis forces Novy, and UlozitSeDoDb writes only in one of three accepted states. The
' vydano and vymahat columns together decide the result of JeToZustatekZMinulychLet. The
' CPohledavka reference is never loaded here; it is only supplied through a Friend constructor.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol

Public Class CPredpis

#Region "Atributy"

  ''' <summary>
  ''' Holds every column value. DataObj creates it on first use, and NaplnitSeDleId replaces it with
  ''' the loaded instance.
  ''' </summary>
  Private mDataObj As Data.CPredpisData

  ''' <summary>
  ''' Set only by the two-argument constructor and cleared by Inicializace. Nothing in this class
  ''' reads it from PohledavkaId.
  ''' </summary>
  Private mPohledavka As CPohledavka

  ''' <summary>
  ''' Chooses the write path in UlozitSeDoDb. The Friend constructors never assign it, so it keeps
  ''' the enum's default value until a load or UlozitNovyPredpis sets it.
  ''' </summary>
  Private mDbStav As enStavDbObjektu

#End Region

#Region "Datove atributy"

#Region "Pomocne metody pro praci s tridnimi udaji"

  ''' <summary>
  ''' Lazy creation means the property accessors never see Nothing. After Inicializace clears the
  ''' field, the next access yields a fresh, empty CPredpisData.
  ''' </summary>
  Private ReadOnly Property DataObj() As Data.CPredpisData
    Get
      If Me.mDataObj Is Nothing Then Me.mDataObj = New Data.CPredpisData
      Return Me.mDataObj
    End Get
  End Property

#End Region

#Region "Kolekce datovych atributu"

  Public Property UsrData() As Object
    Set(ByVal value As Object)
      DataObj.UsrData = value
    End Set
    Get
      Return DataObj.UsrData
    End Get
  End Property

#End Region

#Region "Datove atributy unikatniho klice - Id"

#Region "Id"

  Public Property Id() As Integer
    Set(ByVal value As Integer)
      ' Every column property follows this pattern: fetch the slot by its enum index, then cast it
      ' with CType to the wrapper that matches the column type. If the slot holds a different
      ' wrapper type, the cast throws InvalidCastException.
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.Id), CDbHodnotaInt32).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.Id), CDbHodnotaInt32).Hodnota
    End Get
  End Property

#End Region

#End Region

#Region "Cizi klice"

#Region "Pohledavka"

  ''' <summary>
  ''' Returns Nothing unless the object was built with the two-argument constructor.
  ''' </summary>
  Public ReadOnly Property Pohledavka As CPohledavka
    Get
      Return mPohledavka
    End Get
  End Property

  ''' <summary>
  ''' Stores only the key value and leaves the Pohledavka reference unchanged, so the two can
  ''' disagree after a set.
  ''' </summary>
  Public Property PohledavkaId() As Integer
    Set(ByVal value As Integer)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.PohledavkaId), CDbHodnotaInt32).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.PohledavkaId), CDbHodnotaInt32).Hodnota
    End Get
  End Property

#End Region

#End Region

  Public Property dat_spl() As Date
    Set(ByVal value As Date)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_spl), CDbHodnotaDatumCas).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_spl), CDbHodnotaDatumCas).Hodnota
    End Get
  End Property

  Public Property PredepsanaCastka() As Decimal
    Set(ByVal value As Decimal)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.PredepsanaCastka), CDbHodnotaDecimal).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.PredepsanaCastka), CDbHodnotaDecimal).Hodnota
    End Get
  End Property

  Public Property penale() As Decimal
    Set(ByVal value As Decimal)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.penale), CDbHodnotaDecimal).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.penale), CDbHodnotaDecimal).Hodnota
    End Get
  End Property

  Public Property posuv_spl() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.posuv_spl), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.posuv_spl), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  ''' <summary>
  ''' Private and read-only; only the functions in the Fce region read it, and they test it against
  ''' the value 2.
  ''' </summary>
  Private ReadOnly Property vydano() As Short
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.vydano), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property poc_penal() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.poc_penal), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.poc_penal), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property rok_uc() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.rok_uc), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.rok_uc), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property obd_uc() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.obd_uc), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.obd_uc), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property cid() As Int32
    Set(ByVal value As Int32)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.cid), CDbHodnotaInt32).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.cid), CDbHodnotaInt32).Hodnota
    End Get
  End Property

  Public Property dat_zauc() As Date
    Set(ByVal value As Date)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_zauc), CDbHodnotaDatumCas).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_zauc), CDbHodnotaDatumCas).Hodnota
    End Get
  End Property

  Public Property jvystup() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.jvystup), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.jvystup), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property kvystup() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.kvystup), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.kvystup), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property j_scast() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.j_scast), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.j_scast), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property k_scast() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.k_scast), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.k_scast), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  Public Property dat_vyd() As Date
    Set(ByVal value As Date)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_vyd), CDbHodnotaDatumCas).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_vyd), CDbHodnotaDatumCas).Hodnota
    End Get
  End Property

  Public Property vymahat() As String
    Set(ByVal value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.vymahat), CDbHodnotaStringFix).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.vymahat), CDbHodnotaStringFix).Hodnota
    End Get
  End Property

  Public Property dat_npm() As Date
    Set(ByVal value As Date)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_npm), CDbHodnotaDatumCas).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_npm), CDbHodnotaDatumCas).Hodnota
    End Get
  End Property

  Public Property typ_ocplat() As String
    Set(ByVal value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.typ_ocplat), CDbHodnotaStringFix).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.typ_ocplat), CDbHodnotaStringFix).Hodnota
    End Get
  End Property

  Public Property text() As String
    Set(ByVal value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.text), CDbHodnotaStringFix).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.text), CDbHodnotaStringFix).Hodnota
    End Get
  End Property

  Public Property dat_vytvor() As Date
    Set(ByVal value As Date)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_vytvor), CDbHodnotaDatumCas).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.dat_vytvor), CDbHodnotaDatumCas).Hodnota
    End Get
  End Property

  Public Property login_uziv() As String
    Set(ByVal value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.login_uziv), CDbHodnotaStringFix).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.login_uziv), CDbHodnotaStringFix).Hodnota
    End Get
  End Property

  Public Property stav() As Short
    Set(ByVal value As Short)
      CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.stav), CDbHodnotaInt16).Hodnota = value
    End Set
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.stav), CDbHodnotaInt16).Hodnota
    End Get
  End Property

  ''' <summary>
  ''' Stored in an Int16 column rather than as a Boolean. True is written as -1 and False as 0.
  ''' </summary>
  Public Property JeBlokaceUhrad() As Boolean
    Set(ByVal value As Boolean)
      If value Then
        CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.fBlokace), CDbHodnotaInt16).Hodnota = CShort(-1)
      Else
        CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.fBlokace), CDbHodnotaInt16).Hodnota = CShort(0)
      End If
    End Set
    Get
      ' Any nonzero stored value counts as True. For example, a row loaded with 1 reads True, and
      ' setting True then writes -1 back.
      If CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPredpisData.enIndexHodnoty.fBlokace), CDbHodnotaInt16).Hodnota = 0 Then
        Return False
      Else
        Return True
      End If
    End Get
  End Property

#End Region

#Region "Fce"

#Region "Volane pri nacitani z db a pri ukladani do db"

  ''' <summary>
  ''' Checks only vydano = 2 and never looks at vymahat, so it can return True where
  ''' JeToZustatekZMinulychLet returns False.
  ''' </summary>
  Friend Function JeToZustatekZMinulychLet_DleUdajeVydano() As Boolean
    Return vydano = CShort(2)
  End Function

  ''' <summary>
  ''' Requires vydano = 2 and throws otherwise. The result depends only on the trimmed vymahat
  ''' value: blank gives True, "!" gives False, and anything else throws. For example, " ! " trims
  ''' to "!" and returns False.
  ''' </summary>
  Friend Function VazbaNaMinulyRokJePovinna() As Boolean
    If vydano <> CShort(2) Then
      Throw New Exception("(fVydano <> 2)")
    End If

    If Trim(vymahat) = "" Then
      Return True
    ElseIf Trim(vymahat) = "!" Then
      Return False
    Else
      ' Any other vymahat content, such as "A", is rejected rather than treated as True or False.
      Throw New Exception("Neosetrena hodnota udaje 'fVymahat'.")
    End If
  End Function

#End Region

#Region "Volane po nacteni zaznamu z db"

  ''' <summary>
  ''' Safe to call for any vydano value, because it checks for 2 before delegating. It can still
  ''' throw through VazbaNaMinulyRokJePovinna when vymahat holds an unexpected value.
  ''' </summary>
  Public Function JeToZustatekZMinulychLet() As Boolean
    If vydano = CShort(2) Then
      Return VazbaNaMinulyRokJePovinna()
    Else
      Return False
    End If
  End Function

#End Region

#Region "Zapis do db"

  Public Sub UlozitNovyPredpis(ByVal aDbServer As CDbServer)
    Try
      ' The state must be set before UlozitSeDoDb runs, because that method rejects other states.
      ' This overwrites any earlier state, so even a loaded record is passed to the server as
      ' Novy.
      mDbStav = enStavDbObjektu.Novy
      UlozitSeDoDb(aDbServer)
    Catch Err As Exception
      Throw Err
    End Try
  End Sub

  Public Sub UlozitSeDoDb(ByVal aDbServer As CDbServer)
    ' All three accepted states make the same call and pass mDbStav through, so the server decides
    ' how to write from the state itself. Neznamy, the state after the public constructor or a
    ' reset, falls to the Else branch and throws.
    If mDbStav = enStavDbObjektu.NactenyZDb Then
      aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPredpisData.PopisDbHodnot, mDbStav, True)
    ElseIf mDbStav = enStavDbObjektu.ZNovaZalozen Then
      aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPredpisData.PopisDbHodnot, mDbStav, True)
    ElseIf mDbStav = enStavDbObjektu.Novy Then
      aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPredpisData.PopisDbHodnot, mDbStav, True)
    Else
      Throw New Exception("Operaci nelze provést. Me.mDbStav není nastaven na správnou hodnotu.")
    End If
  End Sub

#End Region

#Region "Nacteni z db"

  ''' <summary>
  ''' Inicializace runs first, so if the load throws, the object is left with no data, no Pohledavka
  ''' and state Neznamy rather than with stale values.
  ''' </summary>
  Public Sub NaplnitSeDleId(ByVal aPredpisId As Integer, ByVal aDbServer As CDbServer)
    Dim DbTrida As Data.CPredpisDataSez

    Inicializace()

    DbTrida = New Data.CPredpisDataSez
    DbTrida.NaplnitSeDleId(aDbServer, aPredpisId)
    ' Zero rows and two or more rows both take the Else branch and throw, so the state becomes
    ' NactenyZDb only when the query returns exactly one row.
    If DbTrida.Count() = 1 Then
      ' Adopts the loaded instance itself rather than copying its values into the existing data
      ' object.
      Me.mDataObj = DbTrida.Item(0)
      Me.mDbStav = enStavDbObjektu.NactenyZDb
    Else
      Throw New Exception("V databazi byl v tabulce 'poh_poh' nalezen vice nez jeden zaznam pro id=" & CStr(aPredpisId) & ".")
    End If
  End Sub

#End Region

#Region "Inicializace"

  ''' <summary>
  ''' Resets all three fields together. Because DataObj recreates the data object on demand,
  ''' property access stays valid after this call.
  ''' </summary>
  Private Sub Inicializace()
    Me.mDataObj = Nothing
    Me.mPohledavka = Nothing
    mDbStav = enStavDbObjektu.Neznamy
  End Sub

#End Region

#End Region

#Region "Konstruktory"

  ''' <summary>
  ''' For callers that already hold the data and the parent object. mDbStav is not assigned here.
  ''' </summary>
  Friend Sub New(ByVal aDataObj As Data.CPredpisData, ByVal aPohledavka As CPohledavka)
    Me.mDataObj = aDataObj
    Me.mPohledavka = aPohledavka
  End Sub

  ''' <summary>
  ''' Leaves Pohledavka as Nothing; mDbStav is not assigned here either.
  ''' </summary>
  Friend Sub New(ByVal aDataObj As Data.CPredpisData)
    Me.mDataObj = aDataObj
  End Sub

  ''' <summary>
  ''' The state starts as Neznamy, so UlozitSeDoDb throws until NaplnitSeDleId or UlozitNovyPredpis
  ''' has set a valid state.
  ''' </summary>
  Public Sub New()
    Inicializace()
  End Sub

#End Region
End Class
