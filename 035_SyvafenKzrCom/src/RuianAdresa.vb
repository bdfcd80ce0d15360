' Holds one address record copied from the service type RuianNetAdresa and exposes it read-only to
' COM clients. The Friend constructor converts each service field once through the Na* helpers.
' RosProvozovna and RosStatutarniOrgan build their AdresaObj through that constructor. The enum
' ETypCislaDomovniho is shared with RuianAdresaFiltr, whose DejCisloDomovniKzr casts it to the
' service enum, so the address and the filter use the same numeric codes.
Imports Syvafen.KzrCom.srKzr
<ComClass(RuianAdresa.ClassId, RuianAdresa.InterfaceId, RuianAdresa.EventsId)> _
Public Class RuianAdresa

    ''' <summary>
    ''' ComClass GUIDs for the class, interface and events; keep them fixed so that registered COM
    ''' clients still bind.
    ''' </summary>
    Public Const ClassId As String = "d49cc17d-4360-4e70-8db1-ea5cf6dd1414"
    Public Const InterfaceId As String = "8bf3f6c9-0720-42c7-a04e-5f689a1e26bb"
    Public Const EventsId As String = "57db7a5a-fe2f-4b86-a869-5abaca604ee1"

    Private _AdresniMistoKod As Integer
    Private _BudovaId As Decimal
    Private _CastObceNazev As String
    Private _CisloDomovni As Short
    Private _CisloOrientacniHodnota As Short
    Private _CisloOrientacniPismeno As String
    Private _DatumAktualizace As Date
    Private _DatumOvereni As Date
    Private _MOMCNazev As String
    Private _ObecNazev As String
    Private _OkresNazev As String
    Private _PostaNazev As String
    Private _PSC As Integer
    Private _TypCislaDomovniho As ETypCislaDomovniho
    Private _UliceNazev As String
    ''' <summary>
    ''' Initialised here so that an object built from Nothing, or through the public constructor,
    ''' still returns a Status object rather than Nothing.
    ''' </summary>
    Private _Status As New Status
    Private _VoCislo As Integer
    Private _VoKod As Integer
    Private _VoDatumAktualizace As Date
    Private _VoPlatnostOd As Date
    Private _VoPlatnostDo As Date
    
    ''' <summary>
    ''' Values go to and from the service enum by number, in the constructor and in
    ''' RuianAdresaFiltr.DejCisloDomovniKzr, so renumbering or reordering these members changes
    ''' which value the service sees. Neudáno (0) marks a missing type.
    ''' </summary>
    Public Enum ETypCislaDomovniho
        Neudáno = 0
        BudovaCP = 1
        BudovaCE = 2
        BudovaBezCPCE = 3
        RozestavenaBudova = 4
        VodniDilo = 5
    End Enum

    Enum EFormatAdresy
        Polozkovy = 0
        Radkovy = 1
        Oba = 2
    End Enum
    
    Public Sub New()
        ' Prázdný konstruktor
    End Sub

    Friend Sub New(ByVal KzrAdresa As RuianNetAdresa)
        ' With Nothing input, numbers stay 0, strings Nothing, dates at the Date default,
        ' TypCislaDomovniho at Neudáno, and Status at the object from its field initialiser.
        ' RosProvozovna and RosStatutarniOrgan pass possibly missing service addresses here.
        If KzrAdresa Is Nothing Then Exit Sub

        With KzrAdresa
            _AdresniMistoKod = NaInt(.AdresniMistoKod)
            _BudovaId = NaDecimal(.BudovaId)
            _CastObceNazev = NaString(.CastObceNazev)
            _CisloDomovni = NaShort(.CisloDomovni)
            _CisloOrientacniHodnota = NaShort(.CisloOrientacniHodnota)
            _CisloOrientacniPismeno = NaString(.CisloOrientacniPismeno)
            _DatumAktualizace = NaDatum(.DatumAktualizace)
            _DatumOvereni = NaDatum(.DatumOvereni)
            _MOMCNazev = NaString(.MOMCNazev)
            _ObecNazev = NaString(.ObecNazev)
            _OkresNazev = NaString(.OkresNazev)
            _PostaNazev = NaString(.PostaNazev)
            _PSC = NaInt(.PSC)
            ' IIf evaluates both arguments and returns Object. A missing service type becomes
            ' Neudáno, and any other value is converted by its number, so a service value of 2
            ' becomes BudovaCE.
            _TypCislaDomovniho = IIf(.TypCislaDomovniho Is Nothing, ETypCislaDomovniho.Neudáno, .TypCislaDomovniho)
            _UliceNazev = NaString(.UliceNazev)
            ' Replaces the default Status from the field initialiser with one built from the
            ' service status.
            _Status = New Status(.Status)
            _VoCislo = NaInt(.VOCislo)
            _VoKod = NaInt(.VOKod)
            _VoDatumAktualizace = NaDatum(.VoDatumAktualizace)
            ' The validity dates come from the service fields VoDatumPlatnostOd and
            ' VoDatumPlatnostDo, whose names differ from the properties VoPlatnostOd and
            ' VoPlatnostDo.
            _VoPlatnostOd = NaDatum(.VoDatumPlatnostOd)
            _VoPlatnostDo = NaDatum(.VoDatumPlatnostDo)
        End With
    End Sub

    Public ReadOnly Property AdresniMistoKod As Integer
        Get
            Return _AdresniMistoKod
        End Get
    End Property
    Public ReadOnly Property BudovaId As Decimal
        Get
            Return _BudovaId
        End Get
    End Property
    Public ReadOnly Property CastObceNazev As String
        Get
            Return _CastObceNazev
        End Get
    End Property
    Public ReadOnly Property CisloDomovni As Short
        Get
            Return _CisloDomovni
        End Get
    End Property
    Public ReadOnly Property CisloOrientacniHodnota As Short
        Get
            Return _CisloOrientacniHodnota
        End Get
    End Property
    Public ReadOnly Property CisloOrientacniPismeno As String
        Get
            Return _CisloOrientacniPismeno
        End Get
    End Property
    Public ReadOnly Property DatumAktualizace As Date
        Get
            Return _DatumAktualizace
        End Get
    End Property
    Public ReadOnly Property DatumOvereni As Date
        Get
            Return _DatumOvereni
        End Get
    End Property
    Public ReadOnly Property MOMCNazev As String
        Get
            Return _MOMCNazev
        End Get
    End Property
    Public ReadOnly Property ObecNazev As String
        Get
            Return _ObecNazev
        End Get
    End Property
    Public ReadOnly Property OkresNazev As String
        Get
            Return _OkresNazev
        End Get
    End Property
    Public ReadOnly Property PostaNazev As String
        Get
            Return _PostaNazev
        End Get
    End Property
    Public ReadOnly Property PSC As Integer
        Get
            Return _PSC
        End Get
    End Property
    Public ReadOnly Property TypCislaDomovniho As ETypCislaDomovniho
        Get
            Return _TypCislaDomovniho
        End Get
    End Property
    Public ReadOnly Property UliceNazev As String
        Get
            Return _UliceNazev
        End Get
    End Property
    Public ReadOnly Property Status() As Status
        Get
            Return _Status
        End Get
    End Property
    Public ReadOnly Property VoCislo As Integer
        Get
            Return _VoCislo
        End Get
    End Property
    Public ReadOnly Property VoKod As Integer
        Get
            Return _VoKod
        End Get
    End Property
    Public ReadOnly Property VoDatumAktualizace As Date
        Get
            Return _VoDatumAktualizace
        End Get
    End Property
    Public ReadOnly Property VoPlatnostOd As Date
        Get
            Return _VoPlatnostOd
        End Get
    End Property
    Public ReadOnly Property VoPlatnostDo As Date
        Get
            Return _VoPlatnostDo
        End Get
    End Property

End Class
