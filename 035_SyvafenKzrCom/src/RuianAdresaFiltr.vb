' Collects address search criteria that COM clients set, and turns them into the service filter
' type RuianNetAdresaFiltr. Clients set any mix of the writable properties. DejAdresaFiltr,
' callable only inside this assembly, then passes each one through a NaNullable* helper, while
' DejCisloDomovniKzr maps the house number type. The object holds no other state, so it can be
' refilled and converted again.
Imports Syvafen.KzrCom.srKzr

<ComClass(RuianAdresaFiltr.ClassId, RuianAdresaFiltr.InterfaceId, RuianAdresaFiltr.EventsId)> _
Public Class RuianAdresaFiltr

    ''' <summary>
    ''' ComClass GUIDs, which must stay fixed for clients already registered against this class.
    ''' </summary>
    Public Const ClassId As String = "7a600be5-fc82-4993-8790-b5d74b41d5eb"
    Public Const InterfaceId As String = "77e9e298-abda-4a65-a0d6-b26bfbb44844"
    Public Const EventsId As String = "e4f569cf-0bcf-4eb6-9cf4-6a4aff4cd13a"

    ''' <summary>
    ''' Fields start at empty strings, 0 and Neudáno, so properties that a client never sets are
    ''' still converted with these values.
    ''' </summary>
    Private _Obec As String = ""
    Private _CastObce As String = ""
    Private _Ulice As String = ""
    Private _TypCislaDomovniho As RuianAdresa.ETypCislaDomovniho = RuianAdresa.ETypCislaDomovniho.Neudáno
    Private _CisloDomovni As Integer = 0
    Private _CisloOrientacni As Short = 0
    Private _CisloOrientacniPismeno As String = ""
    Private _MOMCNazev As String = ""
    Private _PSC As Integer = 0

    Public Property Obec() As String
        Set(ByVal Value As String)
            _Obec = Value
        End Set
        Get
            Return _Obec
        End Get
    End Property
    Public Property CastObce() As String
        Set(ByVal Value As String)
            _CastObce = Value
        End Set
        Get
            Return _CastObce
        End Get
    End Property
    Public Property Ulice() As String
        Set(ByVal Value As String)
            _Ulice = Value
        End Set
        Get
            Return _Ulice
        End Get
    End Property
    Public Property TypCislaDomovniho() As RuianAdresa.ETypCislaDomovniho
        Set(ByVal Value As RuianAdresa.ETypCislaDomovniho)
            _TypCislaDomovniho = Value
        End Set
        Get
            Return _TypCislaDomovniho
        End Get
    End Property
    Public Property CisloDomovni() As Integer
        Set(ByVal Value As Integer)
            _CisloDomovni = Value
        End Set
        Get
            Return _CisloDomovni
        End Get
    End Property
    Public Property CisloOrientacni() As Short
        Set(ByVal Value As Short)
            _CisloOrientacni = Value
        End Set
        Get
            Return _CisloOrientacni
        End Get
    End Property
    Public Property CisloOrientacniPismeno() As String
        Set(ByVal Value As String)
            _CisloOrientacniPismeno = Value
        End Set
        Get
            Return _CisloOrientacniPismeno
        End Get
    End Property
    Public Property MOMCNazev() As String
        Set(ByVal Value As String)
            _MOMCNazev = Value
        End Set
        Get
            Return _MOMCNazev
        End Get
    End Property
    Public Property PSC() As Integer
        Set(ByVal Value As Integer)
            _PSC = Value
        End Set
        Get
            Return _PSC
        End Get
    End Property

    ''' <summary>
    ''' Builds a new service filter on every call from the current property values, with the helpers
    ''' producing the nullable service fields. The type goes through DejCisloDomovniKzr instead of a
    ''' helper, so that Neudáno becomes Nothing.
    ''' </summary>
    Friend Function DejAdresaFiltr() As RuianNetAdresaFiltr
        Return New RuianNetAdresaFiltr With {.CastObce = NaNullableString(CastObce), _
                                 .CisloDomovni = NaNullableInt(CisloDomovni), _
                                 .CisloOrientacni = NaNullableShort(CisloOrientacni), _
                                 .CisloOrientacniPismeno = NaNullableString(CisloOrientacniPismeno), _
                                 .MOMCNazev = NaNullableString(MOMCNazev), _
                                 .Obec = NaNullableString(Obec), _
                                 .PSC = NaNullableInt(PSC), _
                                 .TypCislaDomovniho = DejCisloDomovniKzr(TypCislaDomovniho), _
                                 .Ulice = NaNullableString(Ulice)
                                 }
    End Function

    ''' <summary>
    ''' Maps the COM enum to the nullable service enum. Neudáno gives Nothing, and any other member
    ''' is cast by number, so VodniDilo (5) becomes service value 5.
    ''' </summary>
    Private Function DejCisloDomovniKzr(ByVal TypCislaDomovniho As RuianAdresa.ETypCislaDomovniho) As EnTypCislaDomovniho?
        DejCisloDomovniKzr = Nothing
        Select Case TypCislaDomovniho
            ' Empty branch: the result keeps the Nothing assigned above.
            Case RuianAdresa.ETypCislaDomovniho.Neudáno
            Case Else
                DejCisloDomovniKzr = CType(TypCislaDomovniho, EnTypCislaDomovniho)
        End Select
    End Function

End Class
