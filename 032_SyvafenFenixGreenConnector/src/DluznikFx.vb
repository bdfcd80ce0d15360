Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb


''' <summary>
''' Objekt dluzníka (Fx)
''' </summary>
''' <remarks></remarks>
<ComClass("feeac680-b4c0-4bc7-8580-cd92374002b8", "8982cf62-7b1a-48aa-8d96-fdb746d7ed7c", "0665c0d9-4e24-43e2-a7e3-2f7e048d879b")> _
Public Class DluznikFx

#Region "Public enumerace"
    ''' <summary>
    ''' Typy dluznika
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ETypDluznika
        ''' <summary>
        ''' These numbers are what typ_dluz holds and are cast back at load time, so they must stay
        ''' 1 and 0. Any other stored number becomes an unnamed ETypDluznika value.
        ''' </summary>
        Fyzická = 1
        Právnická = 0
        FyzickaPodnikajici = 2
    End Enum


#End Region

#Region "Public Constants"
    ''' <summary>
    ''' Identifikátor pro vazbu okna na objekt. Při jakkoliv změně nutno překompilovat všechny vazby!!!
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ClassId As String = "feeac680-b4c0-4bc7-8580-cd92374002b8"
    ''' <summary>
    ''' Identifikátor pro vazbu okna na interface třídy. Při jakkoliv změně nutno překompilovat všechny vazby!!!
    ''' </summary>
    ''' <remarks></remarks>
    Public Const InterfaceId As String = "8982cf62-7b1a-48aa-8d96-fdb746d7ed7c"
    ''' <summary>
    ''' Identifikátor pro vazbu okna na eventy. Při jakkoliv změně nutno překompilovat všechny vazby!!!
    ''' </summary>
    ''' <remarks></remarks>
    Public Const EventsId As String = "0665c0d9-4e24-43e2-a7e3-2f7e048d879b"
#End Region ' Public Constants

#Region "Atributy dlužníka"


    ''' <summary>IdDluznika</summary>
    Private _IdDluznik As Integer = 0
    ''' <summary>IdDluznika podle HEG </summary>
    Private _IdDluznikHeg As Integer = 0

    Private _Ico As Double = 0
    Private _CisloDluznika As String = ""
    Private _JmenoDluznika As String = ""
    ''' <summary>
    ''' These initial values are what an object from New() reports before any load: type Fyzická,
    ''' empty strings and zeros.
    ''' </summary>
    Private _Typ As ETypDluznika = ETypDluznika.Fyzická
    Private _Ztp As Integer = 0
    Private _Duchodce As Integer = 0
    Private _IdAdresa As Integer = 0
    Private _PrevzatoRegistr As Integer = 0
    Private _Evidence As String = ""
    ''' <summary>
    ''' The default is 1, so an unloaded debtor reads as active.
    ''' </summary>
    Private _AktivniDluznik As Integer = 1
    Private _IdZeme As Integer = 0
    Private _Zeme As String = ""
    ''' <summary>
    ''' DateTime.MinValue is the initial value of every date field until a load sets it.
    ''' </summary>
    Private _DatumNarozeni As DateTime = DateTime.MinValue
    Private _DatumUmrti As DateTime = DateTime.MinValue
    Private _Prijmeni As String = ""
    Private _Jmeno As String = ""
    Private _TitulPred As String = ""
    Private _TitulZa As String = ""
    Private _DatumUkonceni As DateTime = DateTime.MinValue
    Private _SpojovaciCislo As String = ""
    Private _CisloProTrideni As String = ""
    Private _Aifo As String = ""
    Private _AifoUloha As String = ""
    Private _CentralniRegistrAktualizace As DateTime = DateTime.MinValue
    Private _CentralniRegistrOvereni As DateTime = DateTime.MinValue
    Private _AifoOvereni As DateTime = DateTime.MinValue
    Private _KodAgendy As String = ""
    Private _ActiveZR As Integer = 0
    Private _ActiveZRNabyti As Integer = 0
    Private _ActiveZRHodnoty As Integer = 0
    Private _ActiveZRNotifikace As Integer = 0
    Private _Dic As String = ""
    Private _DicEU As String = ""
    Private _Email As String = ""
    Private _Telefon As String = ""
    Private _TelefonMobil As String = ""
    Private _Fax As String = ""
    Private _CisloSubjektuDIC As Integer = 0

    Private _Adresy As New Generic.List(Of Adresa)
    ''' <summary>
    ''' Stays Nothing until the first AddAdresa.
    ''' </summary>
    Private _AdresyFx() As Adresa
#End Region   ' Atributy dlužníka

#Region "Konstruktory"
    ''' <summary>
    ''' Konstruktor bez parametru
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Konstruktor naplní atributy třídy podle dodaného čísla dlužníka.  
    ''' </summary>
    ''' <param name="Id"> číslo dlužníka</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Id As Integer)
        MyBase.New()
        ' The constructor loads from the database at once, so connection or query errors propagate
        ' out of New. If Id matches no debtor, the object is still built, with IdDluznik = 0.
        NaplnSeDleId(Id)
    End Sub
#End Region   ' Konstruktory

#Region "Vlastnosti"

    ''' <summary>
    ''' Číslo dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdDluznik() As Integer
        Get
            Return _IdDluznik
        End Get
        Set(ByVal value As Integer)
            _IdDluznik = value
        End Set
    End Property

    ''' <summary>
    ''' Číslo dlužníka podle HEgistru.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdDluznikHeg() As Integer
        Get
            Return _IdDluznikHeg
        End Get
        Set(ByVal value As Integer)
            _IdDluznikHeg = value
        End Set
    End Property

    ''' <summary>
    ''' Identifikační číslo dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ico() As Double
        Get
            Return _Ico
        End Get
        Set(ByVal value As Double)
            _Ico = value
        End Set
    End Property

    ''' <summary>
    ''' Číslo dlužníka dané IS.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CisloDluznika() As String
        Get
            Return _CisloDluznika
        End Get
        Set(ByVal value As String)
            _CisloDluznika = value
        End Set
    End Property

    ''' <summary>
    ''' Jméno dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property JmenoDluznika() As String
        Get
            Return _JmenoDluznika
        End Get
        Set(ByVal value As String)
            _JmenoDluznika = value
        End Set
    End Property

    ''' <summary>
    ''' Typ dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Typ() As ETypDluznika
        Get
            Return _Typ
        End Get
        Set(ByVal value As ETypDluznika)
            _Typ = value
        End Set
    End Property

    ''' <summary>
    ''' Příznak, zda jde o zdravotně postiženého dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ztp() As Integer
        Get
            Return _Ztp
        End Get
        Set(ByVal value As Integer)
            _Ztp = value
        End Set
    End Property

    ''' <summary>
    ''' Příznak, zda jde o důchodce.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Duchodce() As Integer
        Get
            Return _Duchodce
        End Get
        Set(ByVal value As Integer)
            _Duchodce = value
        End Set
    End Property

    ''' <summary>
    ''' ID adresy dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdAdresa() As Integer
        Get
            Return _IdAdresa
        End Get
        Set(ByVal value As Integer)
            _IdAdresa = value
        End Set
    End Property

    ''' <summary>
    ''' Identifikátor toho, zda klient je převzat z centrálního registru. Píše se sem registr_identifikátor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PrevzatoRegistr() As Integer
        Get
            Return _PrevzatoRegistr
        End Get
        Set(ByVal value As Integer)
            _PrevzatoRegistr = value
        End Set
    End Property

    ''' <summary>
    ''' Evidence.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Evidence() As String
        Get
            Return _Evidence
        End Get
        Set(ByVal value As String)
            _Evidence = value
        End Set
    End Property

    ''' <summary>
    ''' Příznak, zda je dlužník aktivní.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AktivniDluznik() As Integer
        Get
            Return _AktivniDluznik
        End Get
        Set(ByVal value As Integer)
            _AktivniDluznik = value
        End Set
    End Property

    ''' <summary>
    ''' ID země dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdZeme() As Integer
        Get
            Return _IdZeme
        End Get
        Set(ByVal value As Integer)
            _IdZeme = value
        End Set
    End Property

    ''' <summary>
    ''' Země dlužníka. (z číselníku Země)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Zeme() As String
        Get
            Return _Zeme
        End Get
        Set(ByVal value As String)
            _Zeme = value
        End Set
    End Property

    ''' <summary>
    ''' Datum narození dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DatumNarozeni() As DateTime
        Get
            Return _DatumNarozeni
        End Get
        Set(ByVal value As DateTime)
            _DatumNarozeni = value
        End Set
    End Property

    ''' <summary>
    ''' Datum úmrtí dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DatumUmrti() As DateTime
        Get
            Return _DatumUmrti
        End Get
        Set(ByVal value As DateTime)
            _DatumUmrti = value
        End Set
    End Property

    ''' <summary>
    ''' Příjmení dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Prijmeni() As String
        Get
            Return _Prijmeni
        End Get
        Set(ByVal value As String)
            _Prijmeni = value
        End Set
    End Property

    ''' <summary>
    ''' Jméno dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Jmeno() As String
        Get
            Return _Jmeno
        End Get
        Set(ByVal value As String)
            _Jmeno = value
        End Set
    End Property

    ''' <summary>
    ''' Titul před jménem.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TitulPred() As String
        Get
            Return _TitulPred
        End Get
        Set(ByVal value As String)
            _TitulPred = value
        End Set
    End Property

    ''' <summary>
    ''' Titul za jménem.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TitulZa() As String
        Get
            Return _TitulZa
        End Get
        Set(ByVal value As String)
            _TitulZa = value
        End Set
    End Property

    ''' <summary>
    ''' Datum ukončení table nastavované výhradně na dlužnících, 
    ''' u kterých byl z registru klientů hlášen zákaz další práce s daty vyplývající z rozhodnutí soudu (synchronizace dat).
    ''' Dlužníci s nastaveným datem ukončení v budoucnu (první datum roku 2200) pak nejsou vypisováni ve všech číselnících, 
    ''' ze kterých je možno je vykazovat.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DatumUkonceni() As DateTime
        Get
            Return _DatumUkonceni
        End Get
        Set(ByVal value As DateTime)
            _DatumUkonceni = value
        End Set
    End Property

    ''' <summary>
    ''' Spojovací číslo dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SpojovaciCislo() As String
        Get
            Return _SpojovaciCislo
        End Get
        Set(ByVal value As String)
            _SpojovaciCislo = value
        End Set
    End Property

    ''' <summary>
    ''' Číslo předané z registru subjektů pro třídění (např. spojovací číslo v Heg).
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CisloProTrideni() As String
        Get
            Return _CisloProTrideni
        End Get
        Set(ByVal value As String)
            _CisloProTrideni = value
        End Set
    End Property

    ''' <summary>
    ''' Pole pro ukládání AIFO dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Aifo() As String
        Get
            Return _Aifo
        End Get
        Set(ByVal value As String)
            _Aifo = value
        End Set
    End Property


    ''' <summary>
    ''' Uloha AIFO, z AIFUP, přidaná.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AifoUloha() As String
        Get
            Return _AifoUloha
        End Get
        Set(ByVal value As String)
            _AifoUloha = value
        End Set
    End Property

    ''' <summary>
    ''' Poslední datum aktualizace dlužníka z registru klientů.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CentralniRegistrAktualizace() As DateTime
        Get
            Return _CentralniRegistrAktualizace
        End Get
        Set(ByVal value As DateTime)
            _CentralniRegistrAktualizace = value
        End Set
    End Property

    ''' <summary>
    ''' Poslední datum ověření aktuálnosti dat u klienta v registru klientů (přestože se třeba neaktualizoval).
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CentralniRegistrOvereni() As DateTime
        Get
            Return _CentralniRegistrOvereni
        End Get
        Set(ByVal value As DateTime)
            _CentralniRegistrOvereni = value
        End Set
    End Property

    ''' <summary>
    ''' Datum prvního ověření AIFO.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AifoOvereni() As DateTime
        Get
            Return _AifoOvereni
        End Get
        Set(ByVal value As DateTime)
            _AifoOvereni = value
        End Set
    End Property

    ''' <summary>
    ''' Kód agendy. Pokud je obsloužen dlužník poh_dluznik už někde jinde, pak je zde tento kód udán.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property KodAgendy() As String
        Get
            Return _KodAgendy
        End Get
        Set(ByVal value As String)
            _KodAgendy = value
        End Set
    End Property

    ''' <summary>
    ''' Interní označení, zda se dlužník vyskytuje v tabulkách active_zr (replikovaná). Velké písmeno je za zrušeno, malý význam nemá.
    ''' Nenastavuje se.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ActiveZR() As Integer
        Get
            Return _ActiveZR
        End Get
        Set(ByVal value As Integer)
            _ActiveZR = value
        End Set
    End Property

    ''' <summary>
    ''' Interní označení, zda se dlužník vyskytuje v tabulkách active_zr_nabyti (replikovaná). Velké písmeno je za zrušeno, malý význam nemá.
    ''' Nenastavuje se.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ActiveZRNabyti() As Integer
        Get
            Return _ActiveZRNabyti
        End Get
        Set(ByVal value As Integer)
            _ActiveZRNabyti = value
        End Set
    End Property

    ''' <summary>
    ''' Interní označení, zda se dlužník vyskytuje v tabulkách active_zr_hodnoty (replikovaná). Velké písmeno je za zrušeno, malý význam nemá.
    ''' Nenastavuje se.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ActiveZRHodnoty() As Integer
        Get
            Return _ActiveZRHodnoty
        End Get
        Set(ByVal value As Integer)
            _ActiveZRHodnoty = value
        End Set
    End Property

    ''' <summary>
    ''' Interní označení, zda se dlužník vyskytuje v tabulkách active_zr_notifik (replikovaná). Velké písmeno je za zrušeno, malý význam nemá.
    ''' Nenastavuje se.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ActiveZRNotifikace() As Integer
        Get
            Return _ActiveZRNotifikace
        End Get
        Set(ByVal value As Integer)
            _ActiveZRNotifikace = value
        End Set
    End Property

    ''' <summary>
    ''' Daňové číslo dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Dic() As String
        Get
            Return _Dic
        End Get
        Set(ByVal value As String)
            _Dic = value
        End Set
    End Property

    ''' <summary>
    ''' Daňové číslo EU dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DicEU() As String
        Get
            Return _DicEU
        End Get
        Set(ByVal value As String)
            _DicEU = value
        End Set
    End Property

    ''' <summary>
    ''' Emailová adresa dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set
    End Property

    ''' <summary>
    ''' Telefonní číslo dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Telefon() As String
        Get
            Return _Telefon
        End Get
        Set(ByVal value As String)
            _Telefon = value
        End Set
    End Property

    ''' <summary>
    ''' Telefon mobil dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TelefonMobil() As String
        Get
            Return _TelefonMobil
        End Get
        Set(ByVal value As String)
            _TelefonMobil = value
        End Set
    End Property

    ''' <summary>
    ''' Fax dlužníka.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Fax() As String
        Get
            Return _Fax
        End Get
        Set(ByVal value As String)
            _Fax = value
        End Set
    End Property

    ''' <summary>
    ''' Číslo subjektu dlužníka při změně DIC v registru
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CisloSubjektuDIC() As Integer
        Get
            Return _CisloSubjektuDIC
        End Get
    End Property

#End Region ' Vlastnosti

#Region "Vlastnosti adres"

    ''' <summary>
    ''' Friend, so only this assembly sees the live list; COM clients use AdresyFx instead.
    ''' </summary>
    Friend ReadOnly Property Adresy() As Generic.List(Of Adresa)
        Get
            Return _Adresy
        End Get
    End Property

    ''' <summary>
    ''' Pole objektů s typem Adresa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property AdresyFx() As Adresa()
        Get
            Return _AdresyFx
        End Get
    End Property
#End Region ' Vlastnosti adres

#Region "Metody"

    ''' <summary>
    ''' Přidá adresu ke kolekci adres dlužníka a zároveň vytvoří pole adres.
    ''' </summary>
    ''' <param name="adresa">adresa</param>
    ''' <remarks></remarks>
    Public Sub AddAdresa(ByVal adresa As Adresa)
        If _Adresy Is Nothing Then
            _Adresy = New Generic.List(Of Adresa)
        End If
        _Adresy.Add(adresa)
        ' AdresyFx is rebuilt from scratch on every call, so it always mirrors _Adresy in the same
        ' order. For example, after the third AddAdresa the array is resized to bounds 0..2 and
        ' refilled. A plain array is used because COM clients cannot consume a generic List.
        ReDim _AdresyFx(_Adresy.Count - 1)
        For i As Integer = 0 To _Adresy.Count - 1
            _AdresyFx(i) = _Adresy(i)
        Next
    End Sub



    ''' <summary>
    ''' Naplní objektu hodnotami dle zadaného čísla dlužníka.
    ''' </summary>
    ''' <param name="Id">číslo dlužníka</param>
    ''' <remarks></remarks>
    Public Sub NaplnSeDleId(ByVal Id As Integer)

        Dim TextDotazu As String = "SELECT d.dluznik, ico, cis_dluz, jm_dluz, typ_dluz, ztp, duch, adresa, prev_reg"
        TextDotazu &= ", evidence, akt_dluznik, d.id_zeme, narozeni, prijmeni, jmeno, titul_pred, titul_za, ukonceni, spojcislo, cislo_pro_trideni"
        TextDotazu &= ", aifo, uloha_aifo, centralni_reg_aktualizace, centralni_reg_overeni, aifo_overeni, kod_agendy"
        TextDotazu &= ", active_zr, active_zr_nabyti, active_zr_hodnoty, active_zr_notifik"
        TextDotazu &= ", dic.dic_ico, dic.dic_eu, dic.dic_heg, heg.dluznikheg, z.nazev, u.datum_umrti"
        TextDotazu &= " FROM poh_dluznik d"
        TextDotazu &= " LEFT JOIN poh_dluznik_dic dic ON (dic.dluznik = d.dluznik)"
        TextDotazu &= " LEFT JOIN poh_dluznik_heg heg ON (heg.dluznik = d.dluznik)"
        TextDotazu &= " LEFT JOIN ban_zeme z ON (z.id_zeme = d.id_zeme)"
        TextDotazu &= " LEFT JOIN poh_dluznik_umrti u ON (u.dluznik_id = d.dluznik)"
        TextDotazu &= " WHERE d.dluznik =" & Id

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(TextDotazu, conn)
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    With reader
                        While .Read
                            ' Item indexes are positions in the SELECT list above (0 = d.dluznik …
                            ' 35 = u.datum_umrti). Inserting or reordering a column there shifts
                            ' every later index here. Each row overwrites all fields, so if the
                            ' LEFT JOINs yield several rows for one debtor (e.g. two
                            ' poh_dluznik_dic rows), the last row read wins. With no row, every
                            ' field keeps its previous value, and IdDluznik stays 0 on a fresh
                            ' object.
                            _IdDluznik = DbVal.ToInt(.Item(0))
                            _Ico = DbVal.ToDbl(.Item(1))
                            _CisloDluznika = Trim(DbVal.ToStr(.Item(2)))
                            _JmenoDluznika = Trim(DbVal.ToStr(.Item(3)))
                            _Typ = CType(DbVal.ToInt(.Item(4)), ETypDluznika)
                            _Ztp = DbVal.ToInt(.Item(5))
                            _Duchodce = DbVal.ToInt(.Item(6))
                            _IdAdresa = DbVal.ToInt(.Item(7))
                            _PrevzatoRegistr = DbVal.ToInt(.Item(8))
                            _Evidence = DbVal.ToStr(.Item(9))
                            _AktivniDluznik = DbVal.ToInt(.Item(10))
                            _IdZeme = DbVal.ToInt(.Item(11))
                            _DatumNarozeni = DbVal.ToDate(.Item(12))
                            _Prijmeni = Trim(DbVal.ToStr(.Item(13)))
                            _Jmeno = Trim(DbVal.ToStr(.Item(14)))
                            _TitulPred = Trim(DbVal.ToStr(.Item(15)))
                            _TitulZa = Trim(DbVal.ToStr(.Item(16)))
                            _DatumUkonceni = DbVal.ToDate(.Item(17))
                            _SpojovaciCislo = Trim(DbVal.ToStr(.Item(18)))
                            _CisloProTrideni = Trim(DbVal.ToStr(.Item(19)))
                            _Aifo = Trim(DbVal.ToStr(.Item(20)))
                            _AifoUloha = DbVal.ToStr(.Item(21))
                            _CentralniRegistrAktualizace = DbVal.ToDate(.Item(22))
                            _CentralniRegistrOvereni = DbVal.ToDate(.Item(23))
                            _AifoOvereni = DbVal.ToDate(.Item(24))
                            _KodAgendy = Trim(DbVal.ToStr(.Item(25)))
                            _ActiveZR = DbVal.ToInt(.Item(26))
                            _ActiveZRNabyti = DbVal.ToInt(.Item(27))
                            _ActiveZRHodnoty = DbVal.ToInt(.Item(28))
                            _ActiveZRNotifikace = DbVal.ToInt(.Item(29))
                            _Dic = Trim(DbVal.ToStr(.Item(30)))
                            _DicEU = Trim(DbVal.ToStr(.Item(31)))
                            ' Reads dic_heg from poh_dluznik_dic, the column that
                            ' NastavitCisloSubjektuDic writes.
                            _CisloSubjektuDIC = DbVal.ToInt(.Item(32))
                            ' Reads heg.dluznikheg, from the row that NastavitCisloSubjektuDluznik
                            ' replaces.
                            _IdDluznikHeg = DbVal.ToInt(.Item(33))
                            _Zeme = Trim(DbVal.ToStr(.Item(34)))
                            _DatumUmrti = DbVal.ToDate(.Item(35))
                        End While
                    End With
                End Using

                ' načtení kontaktů
                cmd.CommandText = "SELECT kontakt,dluznik, znak, spoj, text, priorita FROM poh_kontakt WHERE dluznik=" & Id
                ' The cmd is reused, and an OleDb connection holds only one open reader at a time.
                ' The previous reader must therefore be disposed (its End Using) before this
                ' ExecuteReader, and these Using blocks must not nest.
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    With reader
                        While .Read
                            ' Only the kinds T, M, F and E are read; other znak values are
                            ' ignored. When a debtor has several contacts of one kind, the last
                            ' row read wins. The query has no ORDER BY, so which row that is
                            ' depends on the database. A kind with no row keeps its current value.
                            Dim typ As String = DbVal.ToStr(.Item(2))
                            Select Case typ
                                Case "T"
                                    ' Telefon
                                    _Telefon = DbVal.ToStr(.Item(3))
                                Case "M"
                                    ' Mobilní telefon
                                    _TelefonMobil = DbVal.ToStr(.Item(3))
                                Case "F"
                                    ' Fax
                                    _Fax = DbVal.ToStr(.Item(3))
                                Case "E"
                                    ' E-mail
                                    _Email = DbVal.ToStr(.Item(3))
                            End Select
                        End While
                    End With
                End Using

                ' načtení adres
                _Adresy.Clear()
                _AdresyFx = Nothing
                cmd.CommandText = "SELECT adresa, typ_adr FROM poh_adr_dluznik WHERE dluznik=" & Id & " AND typ_adr in ('T', 'D', 'K')"
                Using reader As OleDbDataReader = cmd.ExecuteReader
                    With reader
                        While .Read
                            Dim adresa As New Adresa
                            ' CInt is used here instead of DbVal, so a NULL adresa stops the whole
                            ' load with an exception. The fields read so far stay in place.
                            adresa.NewAdresa(CInt(.Item(0)))
                            ' An address is kept only if its Misto came back non-empty. Other rows
                            ' are dropped, so _Adresy can hold fewer entries than the query
                            ' returned.
                            If adresa.Misto <> String.Empty Then
                                adresa.TypAdresyDluznik = DbVal.ToStr(.Item(1))
                                ' Addresses go through AddAdresa, so AdresyFx mirrors this load.
                                ' _Adresy is cleared before the load, so calling this method a
                                ' second time replaces the addresses.
                                AddAdresa(adresa)
                            End If
                        End While
                    End With
                End Using
            End Using
            conn.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Pro dlužníka vrátí Id_adresa_ext z registru HEG pro daný typ adresy.
    ''' </summary>
    ''' <param name="Id">ID dlužníka</param>
    ''' <param name="typAdresa">Typ adresy. Mož.hodnoty: T, D, K</param>
    ''' <returns>Id_adresa_ext pro daného dlužníka a typ adresy</returns>
    ''' <remarks></remarks>
    Public Shared Function DejIdAdresaExterniProTyp(ByVal Id As Integer, ByVal typAdresa As String) As Integer

        Dim id_adresa_ext As Integer = 0
        Dim sqlText As String = " SELECT adresa_ext FROM poh_adr_dluznik d JOIN heg_adresa h ON h.id_adresa = d.adresa"
        ' The debtor id is written into the text as a number, while typAdresa is bound to the "?"
        ' placeholder. OleDb ignores the name given to AddWithValue when binding.
        sqlText &= " WHERE d.dluznik = " & CStr(Id) & " AND d.typ_adr = ?"
        Try
            Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sqlText, conn)
                    cmd.Parameters.AddWithValue("typ_adr", typAdresa)
                    ' ExecuteScalar returns the first column of the first row, or Nothing when no
                    ' row matches, and CInt(Nothing) is 0. A NULL adresa_ext raises
                    ' InvalidCastException, which the Catch also turns into 0. So 0 stands for
                    ' "not found", "empty" and "failed" alike.
                    id_adresa_ext = CInt(cmd.ExecuteScalar())
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            id_adresa_ext = 0
        End Try
        Return id_adresa_ext
    End Function

    ''' <summary>
    ''' Vrátí ze seznamu adres první adresu dané typem.
    ''' </summary>
    ''' <param name="typAdresa">Mož.typy [T, D, K]</param>
    ''' <returns>požadovaný typ adresy u dlužníka dle IdDluznika</returns>
    ''' <remarks></remarks>
    Friend Function DejAdresuProTyp(ByVal typAdresa As String) As Adresa
        Dim adr As New Adresa
        ' Returns the first address of that type in load order. Returns Nothing when none matches,
        ' so callers must check for it.
        For Each adr In _Adresy
            If adr.TypAdresyDluznik = typAdresa Then
                Return adr
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Nastaví cisloSubjektuDIC odpovídající identifikátoru adresy pro DIC
    ''' </summary>
    ''' <param name="cisloSubjektuDIC">Nové Číslo subjektu</param>
    ''' <returns>true - nastaveno</returns>
    ''' <remarks></remarks>
    Friend Function NastavitCisloSubjektuDic(ByVal cisloSubjektuDIC As Integer) As Boolean
        Dim OK As Boolean = False
        Dim updateSql As String = "UPDATE poh_dluznik_dic"
        updateSql &= " SET dic_heg = ?"
        updateSql &= " WHERE dluznik = ?"
        Try
            ' Nothing is written unless Dic is filled, so the object must be loaded or Dic set
            ' first; otherwise the result is False. True means the UPDATE ran, not that a row
            ' matched. The in-memory CisloSubjektuDIC is not refreshed until the next load.
            If _Dic.Length > 0 Then
                Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                    conn.Open()
                    Using cmd As New OleDbCommand(updateSql, conn)
                        ' The first Add fills "SET dic_heg = ?" and the second fills "WHERE
                        ' dluznik = ?". Swapping the two lines swaps the values.
                        cmd.Parameters.Add(New OleDb.OleDbParameter("dic_heg", OleDb.OleDbType.Integer)).Value = cisloSubjektuDIC
                        cmd.Parameters.Add(New OleDb.OleDbParameter("dluznik", OleDb.OleDbType.Integer)).Value = IdDluznik
                        cmd.ExecuteNonQuery()
                        OK = True
                    End Using
                    conn.Close()
                End Using
            End If
        Catch ex As Exception
            OK = False
        End Try
        Return OK
    End Function

    ''' <summary>
    ''' Nastaví číslo subjektu pro daného dlužníka
    ''' </summary>
    ''' <param name="cisloSubjektuDluznik">Nové Číslo subjektu</param>
    ''' <returns>true - nastaveno</returns>
    ''' <remarks></remarks>
    Friend Function NastavitCisloSubjektuDluznik(ByVal cisloSubjektuDluznik As Integer) As Boolean
        Dim OK As Boolean = False
        ' DELETE and INSERT run as two separate statements with no transaction. If the INSERT
        ' throws, the old poh_dluznik_heg row is already gone and the function returns False. When
        ' there is no prior row, the DELETE simply removes nothing.
        Dim sqlText As String = "DELETE poh_dluznik_heg"
        sqlText &= " WHERE dluznik = ?"
        Try
            Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
                conn.Open()
                Using cmd As New OleDbCommand(sqlText, conn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("dluznik", OleDb.OleDbType.Integer)).Value = IdDluznik
                    cmd.ExecuteNonQuery()

                    ' The dluznik parameter added for the DELETE stays first in the collection,
                    ' and this one goes second. OleDb binds "?" by position, not by name, so this
                    ' order must match (dluznik, dluznikheg) in the INSERT below.
                    cmd.Parameters.Add(New OleDb.OleDbParameter("dluznikheg", OleDb.OleDbType.Integer)).Value = cisloSubjektuDluznik
                    cmd.CommandText = "INSERT INTO poh_dluznik_heg (dluznik, dluznikheg) VALUES (?,?)"
                    cmd.ExecuteNonQuery()
                    OK = True
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            ' Any exception, whether from connecting or from either statement, is swallowed and
            ' reported only as False.
            OK = False
        End Try
        Return OK
    End Function


    ''' <summary>
    ''' Vymaže záznamy o danovém subjektu z registrace vyvolávající trigger
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub VymazatDluznikChanged()
        ' Unlike the Nastavit functions, this method has no Try, so database errors reach the
        ' caller. Deleting when no row matches is not an error.
        Dim sqlText As String = "DELETE heg_dluznik_changed WHERE id=?"
        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sqlText, conn)
                cmd.Parameters.Add(New OleDb.OleDbParameter("id", OleDb.OleDbType.Integer)).Value = IdDluznik
                cmd.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using
    End Sub

#End Region ' Metody
End Class
