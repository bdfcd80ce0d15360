' Holds one subject row from kdf_ekosub, with its address, tax, contact and personal-name fields,
' and exposes it to COM through the ComClass GUIDs. An instance is filled either field by field
' through the Friend constructor or from the database by NaplnSeDleId, which the vId constructor
' calls. That method reads the main row first, then the bank accounts, linked address ids and
' contact persons, all keyed by the _Id it has just read. The Friend functions each write back one
' piece (the external subject number, the heg_dic link or the kdf_ekosub_pfo name row) on their
' own connection from ConnectionKeeper.ConnString. They catch every exception and return False
' instead of throwing. DejIdEkosubDleCislaSubjektu is a shared lookup that maps an external
' subject number back to ek_sub.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
''' <summary>
''' Zobrazení a editace FIRMY FX
''' </summary>
<ComClass(EksubFx.ClassId, EksubFx.InterfaceId, EksubFx.EventsId)>
Public Class EksubFx
  ''' <summary>
  ''' Volby okna
  ''' </summary>
  Friend Enum EFiltrPropojeni
    _Všechny
    Propojené
    Nepropojené
  End Enum

    ''' <summary>
    ''' Volby okna
    ''' </summary>
    Friend Enum EFiltrTypOsoby
    _Všechny
    Fyzické
    Právnické
  End Enum

#Region "GUIDs"

  ' These GUIDs provide the COM identity for this class 
  ' and its COM interfaces. If you change them, existing 
  ' clients will no longer be able to access the class.
  Public Const ClassId As String = "bba6008d-063f-4efd-91e8-2e761c9b0f7d"
  Public Const InterfaceId As String = "3f53732d-76f9-461f-82b2-b1857a80321a"
  Public Const EventsId As String = "acac023d-3a28-4e3d-bf7a-30cf73b21791"

#End Region

  ''' <summary>
  ''' Vytvořit instanci objektu EksubFx
  ''' </summary>
  Public Sub New()
  End Sub


  ''' <summary>
  ''' Vytvořit instanci objektu EksubFx
  ''' </summary>
  Friend Sub New(ByVal Id As Integer, _
                          ByVal CisloSubjektuHeg As Integer, _
                          ByVal EvidCis As Integer, _
                          ByVal Nazev As String, _
                          ByVal DoplnujiciNazev As String, _
                          ByVal Zkratka As String, _
                          ByVal Ico As String, _
                          ByVal Dic As String, _
                          ByVal TypOsoby As String, _
                          ByVal PlatceDPH As Boolean, _
                          ByVal Telefon As String, _
                          ByVal Fax As String, _
                          ByVal Www As String, _
                          ByVal Email As String, _
                          ByVal Neaktivni As Boolean, _
                          ByVal Poznamka As String, _
                          ByVal Ulice As String, _
                          ByVal PSC As String, _
                          ByVal PObox As String, _
                          ByVal Misto As String, _
                          ByVal Zeme As String, _
                          ByVal ZemeCesky As String, _
                          ByVal InsolvencniRestrik As Integer, _
                          ByVal RozhodneDatum As Date, _
                          ByVal CisloOrientacni As String, _
                          ByVal CisloPopisne As String, _
                          ByVal IdDS As String, _
                          ByVal CisloSubjektuDIC As Integer, _
                          ByVal Okres As String, _
                          ByVal CastObce As String, _
                          ByVal ZnakCisDom As String, _
                          ByVal DodaciPosta As String, _
                          ByVal Prijmeni As String, _
                          ByVal Jmeno As String, _
                          ByVal TitulPred As String, _
                          ByVal TitulZa As String, _
                          ByVal DatumNarozeni As Date)
    ' Sets fields from the caller's values only; nothing is read from the database here, the three
    ' lists start empty and DicEU keeps its default "".
    Me.Id = Id
    Me.CisloSubjektuHeg = CisloSubjektuHeg
    Me.EvidCis = EvidCis
    Me.Nazev = Nazev
    Me.DoplnujiciNazev = DoplnujiciNazev
    Me.Zkratka = Zkratka
    Me.Ico = Ico
    Me.Dic = Dic
    Me.TypOsoby = TypOsoby
    Me.PlatceDPH = PlatceDPH
    Me.Telefon = Telefon
    Me.Fax = Fax
    Me.Www = Www
    Me.Email = Email
    Me.Neaktivni = Neaktivni
    Me.Poznamka = Poznamka
    Me.Ulice = Ulice
    Me.PSC = PSC
    Me.PObox = PObox
    Me.Misto = Misto
    Me.Zeme = Zeme
    Me.ZemeCesky = ZemeCesky
    Me.InsolvencniRestrik = InsolvencniRestrik
    Me.RozhodneDatum = RozhodneDatum
    Me.CisloOrientacni = CisloOrientacni
    Me.CisloPopisne = CisloPopisne
    Me.IdDS = IdDS
    ' Assigned through the backing field because CisloSubjektuDIC is ReadOnly; this constructor
    ' and NaplnSeDleId are the only places in this class that set it.
    _CisloSubjektuDIC = CisloSubjektuDIC
    Me.Okres = Okres
    Me.CastObce = CastObce
    Me.ZnakCisDom = ZnakCisDom
    Me.DodaciPosta = DodaciPosta
    Me.Prijmeni = Prijmeni
    Me.Jmeno = Jmeno
    Me.TitulPred = TitulPred
    Me.TitulZa = TitulZa
    Me.DatumNarozeni = DatumNarozeni
  End Sub


  ''' <summary>
  ''' Vytvořit instanci objektu EksubFx
  ''' </summary>
  ''' <param name="vId">
  ''' Id eksubjektu</param>
  Public Sub New(ByVal vId As Integer, Optional IdJeExterniCisloSubjektu As Boolean = False)
    ' Loads immediately and opens a database connection. NaplnSeDleId has no Try, so a connection
    ' or query error propagates out of this constructor.
    NaplnSeDleId(vId, IdJeExterniCisloSubjektu)
  End Sub

  Private _Id As Integer = 0
  Public Property Id() As Integer
    Get
      Return _Id
    End Get
    Set(ByVal Value As Integer)
      _Id = Value
    End Set
  End Property

  Private _CisloSubjektuHeg As Integer = 0
  Public Property CisloSubjektuHeg() As Integer
    Get
      Return _CisloSubjektuHeg
    End Get
    Set(ByVal Value As Integer)
      _CisloSubjektuHeg = Value
    End Set
  End Property

  Private _EvidCis As Integer = 0
  Public Property EvidCis() As Integer
    Get
      Return _EvidCis
    End Get
    Set(ByVal Value As Integer)
      _EvidCis = Value
    End Set
  End Property

  Private _Nazev As String = ""
  Public Property Nazev() As String
    Get
      Return _Nazev
    End Get
    Set(ByVal Value As String)
      _Nazev = Value
    End Set
  End Property

  Private _DoplnujiciNazev As String = ""
  Public Property DoplnujiciNazev() As String
    Get
      Return _DoplnujiciNazev
    End Get
    Set(ByVal Value As String)
      _DoplnujiciNazev = Value
    End Set
  End Property

  Private _Zkratka As String = ""
  Public Property Zkratka() As String
    Get
      Return _Zkratka
    End Get
    Set(ByVal Value As String)
      _Zkratka = Value
    End Set
  End Property

  Private _Ico As String = ""
  Public Property Ico() As String
    Get
      Return _Ico
    End Get
    Set(ByVal Value As String)
      _Ico = Value
    End Set
  End Property

  Private _Dic As String = ""
  Public Property Dic() As String
    Get
      Return _Dic
    End Get
    Set(ByVal Value As String)
      _Dic = Value
    End Set
  End Property

  ''' <summary>
  ''' Starts as "P" and is replaced by typ_os when NaplnSeDleId reads a row; UlozitPfoDoFx does not
  ''' check this value.
  ''' </summary>
  Private _TypOsoby As String = "P"
  Public Property TypOsoby() As String
    Get
      Return _TypOsoby
    End Get
    Set(ByVal Value As String)
      _TypOsoby = Value
    End Set
  End Property

  Private _PlatceDPH As Boolean = False
  Public Property PlatceDPH() As Boolean
    Get
      Return _PlatceDPH
    End Get
    Set(ByVal Value As Boolean)
      _PlatceDPH = Value
    End Set
  End Property

  Private _Telefon As String = ""
  Public Property Telefon() As String
    Get
      Return _Telefon
    End Get
    Set(ByVal Value As String)
      _Telefon = Value
    End Set
  End Property

  Private _Fax As String = ""
  Public Property Fax() As String
    Get
      Return _Fax
    End Get
    Set(ByVal Value As String)
      _Fax = Value
    End Set
  End Property

  Private _Www As String = ""
  Public Property Www() As String
    Get
      Return _Www
    End Get
    Set(ByVal Value As String)
      _Www = Value
    End Set
  End Property

  Private _Email As String = ""
  Public Property Email() As String
    Get
      Return _Email
    End Get
    Set(ByVal Value As String)
      _Email = Value
    End Set
  End Property

  Private _Neaktivni As Boolean = False
  Public Property Neaktivni() As Boolean
    Get
      Return _Neaktivni
    End Get
    Set(ByVal Value As Boolean)
      _Neaktivni = Value
    End Set
  End Property

  Private _Poznamka As String = ""
  Public Property Poznamka() As String
    Get
      Return _Poznamka
    End Get
    Set(ByVal Value As String)
      _Poznamka = Value
    End Set
  End Property

  Private _Ulice As String = ""
  Public Property Ulice() As String
    Get
      Return _Ulice
    End Get
    Set(ByVal Value As String)
      _Ulice = Value
    End Set
  End Property

  Private _PSC As String = ""

  Public Property PSC() As String
    Get
      Return _PSC
    End Get
    Set(ByVal Value As String)
      _PSC = Value
    End Set
  End Property

  Private _PObox As String = ""
  Public Property PObox() As String
    Get
      Return _PObox
    End Get
    Set(ByVal Value As String)
      _PObox = Value
    End Set
  End Property

  Private _Misto As String = ""
  Public Property Misto() As String
    Get
      Return _Misto
    End Get
    Set(ByVal Value As String)
      _Misto = Value
    End Set
  End Property

  Private _Zeme As String = ""
  Public Property Zeme() As String
    Get
      Return _Zeme
    End Get
    Set(ByVal Value As String)
      _Zeme = Value
    End Set
  End Property

  Private _ZemeCesky As String = ""
  Public Property ZemeCesky() As String
    Get
      Return _ZemeCesky
    End Get
    Set(ByVal Value As String)
      _ZemeCesky = Value
    End Set
  End Property

  ''' <summary>
  ''' With no initializer this is 0, and _RozhodneDatum below is Date.MinValue, until a constructor
  ''' or NaplnSeDleId sets them.
  ''' </summary>
  Private _InsolvencniRestrik As Integer
  Public Property InsolvencniRestrik() As Integer
    Get
      Return _InsolvencniRestrik
    End Get
    Set(ByVal Value As Integer)
      _InsolvencniRestrik = Value
    End Set
  End Property

  Private _RozhodneDatum As Date
  Public Property RozhodneDatum() As Date
    Get
      Return _RozhodneDatum
    End Get
    Set(ByVal Value As Date)
      _RozhodneDatum = Value
    End Set
  End Property

  ''' <summary>
  ''' Unlike most string fields here, this one and _CisloPopisne start as Nothing, not "". A VB =
  ''' comparison with "" still yields True, but calling a member such as Length on the unset value
  ''' throws.
  ''' </summary>
  Private _CisloOrientacni As String
  Public Property CisloOrientacni() As String
    Get
      Return _CisloOrientacni
    End Get
    Set(ByVal Value As String)
      _CisloOrientacni = Value
    End Set
  End Property

  Private _CisloPopisne As String
  Public Property CisloPopisne() As String
    Get
      Return _CisloPopisne
    End Get
    Set(ByVal Value As String)
      _CisloPopisne = Value
    End Set
  End Property


  Private _IdDS As String = ""
  ''' <summary>
  ''' ID datové schránky 
  ''' </summary>
  Public Property IdDS() As String
    Get
      Return _IdDS
    End Get
    Set(ByVal Value As String)
      _IdDS = Value
    End Set
  End Property

  ''' <summary>
  ''' Číslo subjektu jeho DIC v Heg
  ''' </summary>
  Private _CisloSubjektuDIC As Integer = 0
  ''' <summary>
  ''' Writing a new value with NastavitCisloSubjektuDic updates only heg_dic; this property keeps
  ''' its old value until the object is reloaded.
  ''' </summary>
  Public ReadOnly Property CisloSubjektuDIC() As Integer
    Get
      Return _CisloSubjektuDIC
    End Get
  End Property

  Private _BankovniSpojeni As New List(Of BankovniUcet)
  ''' <summary>
  ''' Returns the live backing list, so callers can add or remove accounts on this object directly;
  ''' the same holds for Adresy and KontaktniOsoby.
  ''' </summary>
  Public ReadOnly Property BankovniSpojeni() As List(Of BankovniUcet)
    Get
      Return _BankovniSpojeni
    End Get
  End Property

  ''' <summary>
  ''' Adresy vazebně propojené na subjekt
  ''' </summary>
  Private _Adresy As New List(Of Adresa)
  Public ReadOnly Property Adresy() As List(Of Adresa)
    Get
      Return _Adresy
    End Get
  End Property

  Private _KontaktniOsoby As New List(Of KontaktniOsoba)
  Public ReadOnly Property KontaktniOsoby() As List(Of KontaktniOsoba)
    Get
      Return _KontaktniOsoby
    End Get
  End Property


  ''' <summary>
  ''' Příslušný okres
  ''' </summary>
  Private _Okres As String = ""
  Public Property Okres() As String
    Get
      Return _Okres
    End Get
    Set(ByVal Value As String)
      _Okres = Value
    End Set
  End Property

  ''' <summary>
  ''' Část obce
  ''' </summary>
  Private _CastObce As String = ""
  Public Property CastObce() As String
    Get
      Return _CastObce
    End Get
    Set(ByVal Value As String)
      _CastObce = Value
    End Set
  End Property

  ''' <summary>
  ''' Písmeno / znak čísla domovního
  ''' </summary>
  Private _ZnakCisDom As String = ""
  Public Property ZnakCisDom() As String
    Get
      Return _ZnakCisDom
    End Get
    Set(ByVal Value As String)
      _ZnakCisDom = Value
    End Set
  End Property

  ''' <summary>
  ''' Dodaci pošta
  ''' </summary>
  Private _DodaciPosta As String = ""
  Public Property DodaciPosta() As String
    Get
      Return _DodaciPosta
    End Get
    Set(ByVal Value As String)
      _DodaciPosta = Value
    End Set
  End Property

  Private _Jmeno As String = ""
  ''' <summary>
  ''' Jméno (v případě, že není vyplněn Název organizace)
  ''' </summary>
  Public Property Jmeno() As String
    Get
      Return _Jmeno
    End Get
    Set(ByVal Value As String)
      _Jmeno = Value
    End Set
  End Property

  Private _Prijmeni As String = ""
  ''' <summary>
  ''' Příjmení (v případě, že není vyplněn Název organizace)
  ''' </summary>
  Public Property Prijmeni() As String
    Get
      Return _Prijmeni
    End Get
    Set(ByVal Value As String)
      _Prijmeni = Value
    End Set
  End Property

  Private _TitulPred As String = ""
  Public Property TitulPred() As String
    Get
      Return _TitulPred
    End Get
    Set(ByVal Value As String)
      _TitulPred = Value
    End Set
  End Property

  Private _TitulZa As String = ""
  Public Property TitulZa() As String
    Get
      Return _TitulZa
    End Get
    Set(ByVal Value As String)
      _TitulZa = Value
    End Set
  End Property

  ''' <summary>
  ''' Nothing gives Date.MinValue (1/1/0001). That is not the #1/1/1990# value that
  ''' UlozitPfoDoFx treats as no birth date.
  ''' </summary>
  Private _DatumNarozeni As Date = Nothing
  Public Property DatumNarozeni() As Date
    Get
      Return _DatumNarozeni
    End Get
    Set(ByVal Value As Date)
      _DatumNarozeni = Value
    End Set
  End Property

  ''' <summary>
  ''' DIC do EÚ
  ''' </summary>
  Private _DicEU As String = ""
  Public Property DicEU() As String
    Get
      Return _DicEU
    End Get
    Set(ByVal Value As String)
      _DicEU = Value
    End Set
  End Property

#Region "Služby"
  ''' <summary>
  ''' Naplnit firmu dle jejíh ID
  ''' </summary>
  ''' <param name="vId">ID nebo číslo subjektu, který chce naplnit do tohoto objektu</param>
  ''' <param name="IdJeExterniCisloSubjektu">IdJeExterniCisloSubjektu</param>
  Public Sub NaplnSeDleId(ByVal vId As Integer, Optional ByVal IdJeExterniCisloSubjektu As Boolean = False)
    ' Reads the subject with one UNION query, then fills the three lists with three more queries
    ' on the same command. Scalar fields are overwritten, but the lists are appended to and never
    ' cleared, so calling this twice on one object duplicates their entries.
    Dim Sc As String
    'Nejdříve načtu adresy trvalé
    Sc = "SELECT e.ek_sub,cislo_subjektu_ext,evid_cis,naz_org,naz_org2r,ico, e.dic_eu+dic_ico AS dic, typ_os, pldph"
    Sc += ",telefon, fax, internet_strana, internet_adresa, e.stav, poznamka, ulice, psc, po_box, obec, z.nazev"
    Sc += ",insolvencni_rejstrik_stav, insolvencni_rejstrik_datum, ciso, cisdom, id_ds, d.dic_ext"
    Sc += ", a.naz_okr, a.nazco, a.znakdc, a.dodaci_posta"
    Sc += ", fo.prijmeni, fo.jmeno, fo.titul_pred, fo.titul_za, fo.dat_nar, e.dic_eu"
    Sc += " FROM kdf_ekosub e "
    Sc += " LEFT JOIN kdf_ekosub_pfo fo ON (e.ek_sub = fo.ek_sub)"
    Sc += " LEFT JOIN kdf_adresa_vazba v ON (e.ek_sub = v.ek_sub)"
    Sc += " LEFT JOIN kdf_adresa a ON (v.adresa = a.adresa) LEFT JOIN ban_zeme z ON (e.id_zeme = z.id_zeme)"
    Sc += " LEFT JOIN heg_dic d ON (e.ek_sub = d.id_eksub)"
    Sc += " WHERE adr_typ = 1"
    ' IIf picks the key column. For example, vId = 15 with IdJeExterniCisloSubjektu True appends "
    ' AND cislo_subjektu_ext=15", and with False appends " AND e.ek_sub=15". vId is an Integer, so
    ' only digits are concatenated.
    Sc += " AND " & IIf(Not IdJeExterniCisloSubjektu, "e.ek_sub", "cislo_subjektu_ext").ToString & "=" & vId
    Sc += " UNION"
    ' This second branch covers subjects with no permanent-address binding at all and returns NULL
    ' in the same column positions. The 36 columns therefore line up with the first branch, and
    ' each subject comes from exactly one branch.
    Sc += " SELECT e.ek_sub,cislo_subjektu_ext,evid_cis,naz_org,naz_org2r,ico, e.dic_eu+dic_ico AS dic, typ_os, pldph"
    Sc += ",telefon, fax, internet_strana, internet_adresa, e.stav, poznamka, NULL, NULL, NULL, NULL, z.nazev"
    Sc += ",insolvencni_rejstrik_stav, insolvencni_rejstrik_datum, NULL, NULL, id_ds, d.dic_ext"
    Sc += ", NULL, NULL, NULL, NULL"
    Sc += ", fo.prijmeni, fo.jmeno, fo.titul_pred, fo.titul_za, fo.dat_nar, e.dic_eu"
    Sc += " FROM kdf_ekosub e "
    Sc += " LEFT JOIN kdf_ekosub_pfo fo ON (e.ek_sub = fo.ek_sub)"
    Sc += " LEFT JOIN ban_zeme z ON (e.id_zeme = z.id_zeme)"
    Sc += " LEFT JOIN heg_dic d ON (e.ek_sub = d.id_eksub)"
    Sc += " WHERE e.ek_sub NOT IN (SELECT ek_sub FROM kdf_adresa_vazba WHERE adr_typ = 1)"
    Sc += " AND " & IIf(Not IdJeExterniCisloSubjektu, "e.ek_sub", "cislo_subjektu_ext").ToString & "=" & vId
    Sc += " ORDER BY naz_org"
    Using Conn = New OleDb.OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
      Conn.Open()
      Using Cmd As OleDbCommand = New OleDbCommand(Sc, Conn)
        Using rdr As OleDbDataReader = Cmd.ExecuteReader
          With rdr
            ' Every row overwrites all fields, so if a subject has several permanent-address
            ' bindings the values from the last row read are kept. If no row matches, the fields
            ' keep their current values and the later queries use the current _Id (0 for a new
            ' object).
            While .Read()
              _Id = DbVal.ToInt(.Item(0))
              _CisloSubjektuHeg = DbVal.ToInt(.Item(1))
              _EvidCis = DbVal.ToInt(.Item(2))
              _Nazev = DbVal.ToStr(.Item(3))
              _DoplnujiciNazev = DbVal.ToStr(.Item(4))
              _Zkratka = ""
              _Ico = Trim(DbVal.ToStr(.Item(5)))
              ' Column 6 is e.dic_eu concatenated with dic_ico. Column 35 repeats dic_eu alone for
              ' DicEU, so Dic already contains the DicEU prefix.
              _Dic = Trim(DbVal.ToStr(.Item(6)))
              _TypOsoby = DbVal.ToStr(.Item(7))
              ' pldph value "A" marks a VAT payer; any other value, including NULL, gives False.
              _PlatceDPH = IIf(.Item(8).ToString() = "A", True, False)
              _Telefon = DbVal.ToStr(.Item(9))
              _Fax = DbVal.ToStr(.Item(10))
              _Www = DbVal.ToStr(.Item(11))
              _Email = DbVal.ToStr(.Item(12))
              ' A stav of 2 is read as inactive and any other number as active. CInt requires the
              ' column to hold a number.
              _Neaktivni = IIf(CInt(.Item(13)) = 2, True, False)
              _Poznamka = Trim(DbVal.ToStr(.Item(14)))
              _Ulice = Trim(DbVal.ToStr(.Item(15)))
              _PSC = DbVal.ToStr(.Item(16))
              _PObox = DbVal.ToStr(.Item(17))
              _Misto = Trim(DbVal.ToStr(.Item(18)))
              _Zeme = Trim(DbVal.ToStr(.Item(19)))
              ' ZemeCesky is not read separately; it always equals the country name from ban_zeme.
              _ZemeCesky = _Zeme
              _InsolvencniRestrik = DbVal.ToInt(.Item(20))
              _RozhodneDatum = DbVal.ToDate(.Item(21))
              _CisloOrientacni = Trim(DbVal.ToStr(.Item(22)))
              _CisloPopisne = Trim(DbVal.ToStr(.Item(23)))
              _IdDS = DbVal.ToStr(.Item(24))
              _CisloSubjektuDIC = DbVal.ToInt(.Item(25))
              _Okres = DbVal.ToStr(.Item(26))
              _CastObce = DbVal.ToStr(.Item(27))
              _ZnakCisDom = DbVal.ToStr(.Item(28))
              _DodaciPosta = DbVal.ToStr(.Item(29))
              _Prijmeni = DbVal.ToStr(.Item(30))
              _Jmeno = DbVal.ToStr(.Item(31))
              _TitulPred = DbVal.ToStr(.Item(32))
              _TitulZa = DbVal.ToStr(.Item(33))
              _DatumNarozeni = DbVal.ToDate(.Item(34))
              _DicEU = DbVal.ToStr(.Item(35))
            End While
          End With
        End Using

        'Dohledání bankovních spojení
        Cmd.CommandText = "SELECT ucet,ucet_d, ucet_zahranici, kod_ban, typ_uctu, stav, bic,bankovni_spojeni_ext, spec_sym FROM kdd_ucet u"
        Cmd.CommandText &= " LEFT JOIN heg_bankovni_spojeni b ON (u.ucet=b.id_ucet)"
        Cmd.CommandText &= " WHERE ek_sub=" & _Id & " ORDER by poradi"
        Using rdrB As OleDbDataReader = Cmd.ExecuteReader
          With rdrB
            While .Read()
              ' A typ_uctu of "2" gives an empty currency string and True for the seventh
              ' argument; any other type gives "CZK" and False. A stav of "2" gives False for the
              ' sixth argument, otherwise True. A spec_sym of "0" is passed as "". Rows follow the
              ' poradi order.
              _BankovniSpojeni.Add(New BankovniUcet(CInt(.Item(0)), _
                        DbVal.ToStr(.Item(1)), _
                        DbVal.ToStr(.Item(2)), _
                        DbVal.ToStr(.Item(3)), _
                        IIf(.Item(4).ToString() = "2", "", "CZK").ToString(), _
                        IIf(.Item(5).ToString() = "2", False, True), _
                        IIf(.Item(4).ToString() = "2", True, False), _
                        DbVal.ToStr(.Item(6)), _
                        DbVal.ToInt(.Item(7)),
                     IIf(DbVal.ToStr(.Item(8)) = "0", "", DbVal.ToStr(.Item(8))).ToString()))
            End While
          End With
        End Using

        'Vyplnim adresy
        Cmd.CommandText = "SELECT adresa FROM kdf_adresa_vazba WHERE ek_sub=" & _Id
        Using rdr2 As OleDbDataReader = Cmd.ExecuteReader
          With rdr2
            While .Read()
              _Adresy.Add(New Adresa(CInt(.Item(0))))
            End While
          End With
        End Using

        'vyplnim kontaktni osoby, které mají adresu trvalé
        Cmd.CommandText = "SELECT  o.id_kont_osoba, o.id_adresa_vazba, jmeno, prijmeni, titul, funkce, tel_zamestnani, tel_domu, tel_mobil, fax, mail_adresa, h.kontaktni_osoba_ext"
        Cmd.CommandText &= " FROM kdf_kont_osoba o JOIN kdf_adresa_vazba av ON (o.id_adresa_vazba = av.id_adresa_vazba) "
        Cmd.CommandText &= " LEFT JOIN heg_kontaktni_osoba h ON (o.id_kont_osoba = h.id_kontaktni_osoba)"
        Cmd.CommandText &= " WHERE adr_typ = 1 AND av.ek_sub = " & _Id
        Using rdr3 As OleDbDataReader = Cmd.ExecuteReader
          With rdr3
            While .Read()
              _KontaktniOsoby.Add(New KontaktniOsoba(DbVal.ToInt(.Item(0)), DbVal.ToInt(.Item(1)), DbVal.ToStr(.Item(2)), _
                                                          DbVal.ToStr(.Item(3)), DbVal.ToStr(.Item(4)), DbVal.ToStr(.Item(5)), _
                                                          DbVal.ToStr(.Item(6)), DbVal.ToStr(.Item(7)), DbVal.ToStr(.Item(8)), _
                                                          DbVal.ToStr(.Item(9)), DbVal.ToStr(.Item(10)), _
                                                          DbVal.ToInt(.Item(11))))
            End While
          End With
        End Using
      End Using
      Conn.Close()
    End Using
  End Sub

  ''' <summary>
  ''' Nastaví číslo subjektu heg pro tento eksub
  ''' </summary>
  Friend Function NastavitCisloSubjektuHeg(ByVal cisloSubjektu As Integer) As Boolean
    ' Stores the external subject number for the row whose ek_sub equals Id. The _CisloSubjektuHeg
    ' field is not updated. The result is True even when no row matched, because the
    ' ExecuteNonQuery count is ignored.
    Dim vrat As Boolean = False
    Dim Sc As String = "UPDATE kdf_ekosub SET cislo_subjektu_ext = ? WHERE ek_sub = ?"
    Try
      Using Conn = New OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd = New OleDbCommand(Sc, Conn)
          ' OleDb binds ? placeholders by position, not by name, so the two Add calls must stay in
          ' the same order as the placeholders.
          Cmd.Parameters.Add(New OleDbParameter("cislo_subjektu_ext", OleDbType.Integer)).Value = cisloSubjektu
          Cmd.Parameters.Add(New OleDbParameter("ek_sub", OleDbType.Integer)).Value = Id
          Cmd.ExecuteNonQuery()
          vrat = True
        End Using
        Conn.Close()
      End Using
    Catch ex As Exception
      vrat = False
    End Try
    Return vrat
  End Function


  ''' <summary>
  ''' Nastaví číslo subjektu heg pro dic tohoto eksubjektu
  ''' </summary>
  Friend Function NastavitCisloSubjektuDic(ByVal cisloSubjektuDIC As Integer) As Boolean
    ' Replaces the heg_dic link of this subject: it deletes any existing row, then inserts one row
    ' for (Id, cisloSubjektuDIC). The two statements are not in a transaction, so if the INSERT
    ' fails the DELETE stays done and the function returns False.
    Dim vrat As Boolean = False
    Dim Sc As String = "DELETE heg_dic WHERE id_eksub = ?"
    Try
      Using Conn = New OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd = New OleDbCommand(Sc, Conn)
          Cmd.Parameters.Add(New OleDbParameter("id_ucet", OleDbType.Integer)).Value = Id
          Cmd.ExecuteNonQuery()
          ' The parameter holding Id, added for the DELETE, stays in the collection and binds to
          ' the first ? of the INSERT. This one binds to the second ? because it is added after
          ' it.
          Cmd.Parameters.Add(New OleDbParameter("dic_ext", OleDbType.Integer)).Value = cisloSubjektuDIC
          Cmd.CommandText = "INSERT INTO heg_dic (id_eksub, dic_ext) VALUES (?,?)"
          Cmd.ExecuteNonQuery()
          vrat = True
        End Using
        Conn.Close()
      End Using
    Catch ex As Exception
      vrat = False
    End Try
    Return vrat
  End Function

  ''' <summary>
  ''' Uloží PFO - jméno, příjmení,
  ''' </summary>
  Friend Function UlozitPfoDoFx() As Boolean
    ' Rewrites the personal-name row of kdf_ekosub_pfo for Id from Prijmeni, Jmeno, TitulPred,
    ' TitulZa and DatumNarozeni. It returns True after commit even when both names are empty, in
    ' which case the row is only deleted.
    Dim vrat As Boolean = False
    Dim Sc As String
    Try
      Using Conn = New OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        ' The existing PFO row is always removed first, then inserted again only when a name is
        ' filled. Both run in one transaction, so a failed INSERT keeps the old row.
        Dim Tr As OleDbTransaction = Conn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' Id is an Integer, so Val just turns it into a number for the concatenation and the
        ' statement contains only digits.
        Sc = "DELETE kdf_ekosub_pfo WHERE ek_sub = " & Val(Id)
        Using Cmd = New OleDbCommand(Sc, Conn, Tr)
          Cmd.ExecuteNonQuery()
          'Pokud neni vyplnene prijmeni, dal se nevlozi nikam INSERT
          If Prijmeni <> "" Or Jmeno <> "" Then
            ' The placeholder count and the parameter count must match. With DatumNarozeni =
            ' #1/1/1990# the statement ends "?,?,?,?,?,NULL)" and only five parameters are added
            ' below; with any other date it ends with six ? and the If below adds the sixth
            ' parameter.
            Cmd.CommandText = "INSERT INTO kdf_ekosub_pfo (ek_sub, prijmeni, jmeno, titul_pred, titul_za, dat_nar) VALUES (?, ?, ?, ?, ?," & IIf(DatumNarozeni <> #1/1/1990#, "?", "NULL").ToString() & ")"
            Cmd.Parameters.Clear()
            Cmd.Parameters.Add(New OleDbParameter("ek_sub", OleDbType.Integer)).Value = Id
            Cmd.Parameters.Add(New OleDbParameter("prijmeni", OleDbType.VarChar)).Value = Prijmeni
            Cmd.Parameters.Add(New OleDbParameter("jmeno", OleDbType.VarChar)).Value = Jmeno
            Cmd.Parameters.Add(New OleDbParameter("titul_pred", OleDbType.VarChar)).Value = TitulPred
            Cmd.Parameters.Add(New OleDbParameter("titul_za", OleDbType.VarChar)).Value = TitulZa
            If DatumNarozeni <> #1/1/1990# Then
              Cmd.Parameters.Add(New OleDbParameter("dat_nar", OleDbType.Date)).Value = DatumNarozeni
            End If
            Cmd.ExecuteNonQuery()
          End If
          Tr.Commit()
          vrat = True
        End Using
      End Using
    Catch ex As Exception
      ' Logs the error and returns False. The uncommitted DELETE is rolled back when the
      ' connection closes, so a failed INSERT leaves the old PFO row in place.
      Connector.LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Chyba při ukládání PFO " & Prijmeni & "; " & vbNewLine & ex.ToString())
      vrat = False
    End Try
    Return vrat
  End Function

  ''' <summary>
  ''' Vrati ID ekosubjektu dle cisla subjektu
  ''' </summary>
  ''' <param name="vCisloSubjektu">Cislo subjektu heg</param>
  ''' <returns>ID</returns>
  Public Shared Function DejIdEkosubDleCislaSubjektu(ByVal vCisloSubjektu As Integer) As Integer
    ' Returns 0 both when no subject has that external number and when the query fails.
    ' ExecuteScalar gives Nothing for no row, and CInt(Nothing) is 0. If several rows match, the
    ' first value returned is used.
    Dim vrat As Integer = 0
    Dim Sc As String = "SELECT ek_sub FROM kdf_ekosub WHERE cislo_subjektu_ext = ?"
    Try
      Using Conn = New OleDbConnection(ConnectionKeeper.ConnString)
        Conn.Open()
        Using Cmd = New OleDbCommand(Sc, Conn)
          Cmd.Parameters.Add(New OleDbParameter("cislo_subjektu_ext", OleDbType.Integer)).Value = vCisloSubjektu
          vrat = CInt(Cmd.ExecuteScalar())
        End Using
        Conn.Close()
      End Using
    Catch ex As Exception
      vrat = 0
    End Try
    Return vrat
  End Function

#End Region

End Class
