' Exposes one receivable type to COM clients as a set of typed properties over a
' CTypPohledavkyData object. Every property goes through DataObj and reads or writes one entry of
' that object's PoleDbHodnot array, chosen by an enUdaj member, so this class keeps no field
' values of its own. The data object can come from the constructor that takes it, from
' NaplnitSeDleTypuPohledavky (a type id and a database server) or from
' NaplnitSePodleSeznamuPoliHodnot (an extended list of value arrays). Each fill first drops the
' previous data object through Inicializace. If none of these has run, the first property access
' creates an empty data object.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Poh.Data

''' <summary>
''' The three constants below are the COM class, interface and events identifiers. COM clients
''' registered against them will no longer find this class if any of them changes.
''' </summary>
<Microsoft.VisualBasic.ComClass(CTypPohledavky.ClassId, CTypPohledavky.InterfaceId, CTypPohledavky.EventsId)> _
Public Class CTypPohledavky
  Implements IObjektPostupneNacitanehoSeznamu

  Public Const ClassId As String = "9ef2c518-c306-4fc7-8287-8e3dd0711654"
  Public Const InterfaceId As String = "75ea31e8-76fc-48eb-b34d-a6acbd1e830f"
  Public Const EventsId As String = "8531d871-72bd-42a8-9179-cbd9eb380a9c"

  ''' <summary>
  ''' Backing field for DataObj. It is Nothing after Inicializace, and each fill method replaces it
  ''' as a whole rather than merging values into it.
  ''' </summary>
  Private mDataObj As CTypPohledavkyData
  Private ReadOnly Property DataObj() As CTypPohledavkyData
    Get
      ' Lazy creation keeps properties on a freshly constructed object from failing with a null
      ' reference. Their reads and writes go instead to a new CTypPohledavkyData made by its
      ' parameterless constructor.
      If mDataObj Is Nothing Then
        mDataObj = New CTypPohledavkyData
      End If
      Return mDataObj
    End Get
  End Property

  ''' <summary>
  ''' Each property reads one slot of PoleDbHodnot by its enUdaj member. The cast type must match
  ''' what the data object stores in that slot, or an InvalidCastException is thrown, so the types
  ''' here must follow the data object's layout.
  ''' </summary>
  Public Property Id() As Int16
    Get
      ' Id is backed by the typ_pohl slot, not by a slot of its own name. Assigning to the
      ' property name returns the value just as Return does in the other getters.
      Id = CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.typ_pohl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      ' Setters write into the slot object held by the data object. Anything else that holds the
      ' same data object, such as the caller of New(aDataObj), sees the change.
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.typ_pohl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' The ico slot is Decimal, unlike the Int16 slots. The list loader passes the owner's ICO as Decimal.
  ''' </summary>
  Public Property ico As Decimal
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ico), CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal value As Decimal)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ico), CDbHodnotaDecimal).Hodnota = value
    End Set
  End Property

  ''' <summary>
  ''' txt_typpoh, txt_pk and kodpopl are the string slots and are read as CDbHodnotaStringFix.
  ''' </summary>
  Public Property txt_typpoh() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.txt_typpoh), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.txt_typpoh), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  'Zkratka pohledavky
  Public Property zkr_pohl() As Int16
    Get
      ' zkr_pohl is the value that CTypPohledavkySez.DatItemPodleZkratky compares with aZkratka
      ' when it searches the list.
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.zkr_pohl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.zkr_pohl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_pre() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_pre), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_pre), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_spl() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_spl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_spl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_pokspl() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_pokspl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_pokspl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_pokvspl() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_pokvspl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_pokvspl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_upust() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_upust), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_upust), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_prepl() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_prepl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_prepl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sum_typ() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sum_typ), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sum_typ), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property rok_bezny() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.rok_bezny), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.rok_bezny), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' uc_maj is the only Int32 slot among these properties. A copy of a neighbouring Int16 property
  ''' used as a template needs both the property type and the cast changed to CDbHodnotaInt32.
  ''' </summary>
  Public Property uc_maj() As Int32
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.uc_maj), CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal Value As Int32)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.uc_maj), CDbHodnotaInt32).Hodnota = Value
    End Set
  End Property

  Public Property ks_poh() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ks_poh), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ks_poh), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' Priznak jednorazoveho poplatku
  ''' </summary>
  ''' <remarks>0 - nejde o jednorazovy poplatek, jinak jde o jednorazovy poplatek</remarks>
  Public Property is_popl() As Int16
    Get
      ' JeJednorazovyPoplatek reads this same slot, so a value written here changes its result at
      ' once.
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.is_popl), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.is_popl), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property evityp() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.evityp), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.evityp), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property max_genup() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.max_genup), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.max_genup), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property is_spoplat() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.is_spoplat), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.is_spoplat), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property poriz_zu() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.poriz_zu), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.poriz_zu), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property platba_rc() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.platba_rc), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.platba_rc), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property konstr_vs() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.konstr_vs), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.konstr_vs), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property pk_sym() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.pk_sym), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.pk_sym), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property tisk_sym() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.tisk_sym), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.tisk_sym), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property txt_pk() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.txt_pk), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.txt_pk), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  Public Property nast_ssymb() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.nast_ssymb), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.nast_ssymb), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property kodpopl() As String
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.kodpopl), CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal Value As String)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.kodpopl), CDbHodnotaStringFix).Hodnota = Value
    End Set
  End Property

  Public Property ucto_predp() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ucto_predp), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ucto_predp), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property ucto_rplat() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ucto_rplat), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.ucto_rplat), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property sabl_zvyseni() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_zvyseni), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.sabl_zvyseni), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  Public Property stav() As Int16
    Get
      Return CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.stav), CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal Value As Int16)
      CType(DataObj.PoleDbHodnot.DatHodnotu(CTypPohledavkyData.enUdaj.stav), CDbHodnotaInt16).Hodnota = Value
    End Set
  End Property

  ''' <summary>
  ''' A derived view of is_popl with no slot of its own and no setter. To change it, set is_popl.
  ''' </summary>
  Public ReadOnly Property JeJednorazovyPoplatek() As Boolean
    Get
      ' Any nonzero value counts. An is_popl of 1 or -1 gives True, and only 0 gives False, which
      ' matches the remark on is_popl.
      Return is_popl <> 0
    End Get
  End Property

  ''' <summary>
  ''' Naplni objekt poli hodnot
  ''' </summary>
  Public Sub NaplnitSePodleSeznamuPoliHodnot(ByVal aSeznamPoliHodnot As CPoleDbHodnotRozsireneSez) Implements IObjektPostupneNacitanehoSeznamu.NaplnitSePodleSeznamuPoliHodnot
    ' Clearing first matters if the lookup or the data constructor below throws. mDataObj is then
    ' Nothing instead of the previous type's data, and the next property access falls back to a
    ' fresh empty data object.
    Inicializace()
    ' Only the value array of the table registered under CTypPohledavkyData.PopisDbHodnot.Uuid is
    ' used from the extended list.
    mDataObj = New CTypPohledavkyData(aSeznamPoliHodnot.DatPoleHodnotJedneTabulky(CTypPohledavkyData.PopisDbHodnot.Uuid).PoleHodnot)
  End Sub
  ''' <summary>
  ''' Loading by type id is left to the CTypPohledavkyData constructor with the given server. As
  ''' with the list fill, the data held before is discarded first, so property writes held only in
  ''' the old data object are dropped.
  ''' </summary>
  Public Sub NaplnitSeDleTypuPohledavky(ByVal aTypPohl As Int16, aDbServer As CDbServer)
    Inicializace()
    mDataObj = New CTypPohledavkyData(aTypPohl, aDbServer)
  End Sub
  ''' <summary>
  ''' Resets only the data reference. Both constructors and both fill methods call it, so every path
  ''' starts from the same state.
  ''' </summary>
  Private Sub Inicializace()
    mDataObj = Nothing
  End Sub

  ''' <summary>
  ''' ComClass needs a public parameterless constructor so that COM clients can create the object.
  ''' This one leaves the data object unset until a fill method runs or a property is first
  ''' accessed.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    Inicializace()
  End Sub

  ''' <summary>
  ''' CTypPohledavkySez uses this to wrap each loaded data object. The reference is stored as given,
  ''' so property writes on this instance also change the caller's CTypPohledavkyData. A Nothing
  ''' argument just leaves the lazy default in place.
  ''' </summary>
  Public Sub New(ByVal aDataObj As CTypPohledavkyData)
    MyBase.New()
    Inicializace()
    mDataObj = aDataObj
  End Sub

End Class
