' Wraps one record received through the imported wsEzop types as a read-only object that COM
' clients can use. The Friend constructor copies every field of a cEvidKarta into private fields
' in a single pass, and the read-only properties then only return those copies. Because nothing
' ever changes the fields after construction, the object is a fixed snapshot of the source at the
' moment it was built. The public parameterless constructor builds an empty snapshot with default
' values.
Imports Syvafen.Fenix.SSL.Ezop.wsEzop

''' <summary>
''' ComClass exposes the class, its default interface and its event interface to COM under the three
''' GUIDs declared below, so COM clients can create and read instances.
''' </summary>
<ComClass(EvidKarta.ClassId, EvidKarta.InterfaceId, EvidKarta.EventsId)> _
Public Class EvidKarta

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are what registered COM clients bind to, so changing any of them breaks existing
    ''' registrations; a copied class needs new values.
    ''' </summary>
    Public Const ClassId As String = "b1e58589-f2b0-4372-8796-612761b8f217"
    Public Const InterfaceId As String = "935ccc7c-8b51-4690-a505-5a1c854aa3f9"
    Public Const EventsId As String = "b6974955-fd18-4d13-8dff-ab2e7ccd706c"
#End Region

    ''' <summary>
    ''' COM creation needs a public parameterless constructor, which this is; it sets no fields, so
    ''' ID reads 0, JeStorno False, DatumZalozeni Date.MinValue and every string property Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Friend, so only code inside this assembly can build a filled instance; COM clients can only
    ''' receive such objects, not create them.
    ''' </summary>
    Friend Sub New(ByVal EzopEvidKarta As cEvidKarta)
        MyBase.New()

        ' A Nothing source is not an error: the instance stays in the same default state as one
        ' made by the parameterless constructor.
        If Not EzopEvidKarta Is Nothing Then
            With EzopEvidKarta
                fID = .ID
                fCisloEvidencni = .CisloEvidencni
                fCisloJednaci = .CisloJednaci
                ' DatumZalozeni is the only field passed through a conversion; CDate turns the
                ' source value into a Date, and a value it cannot convert raises an exception that
                ' aborts construction.
                fDatumZalozeni = CDate(.DatumZalozeni)
                fVec = .Vec
                fJeStorno = .JeStorno
                ' From here on every value is assigned as it stands, with no parsing, trimming or
                ' checks, so empty or missing values in the source reach callers unchanged.
                _Popis = .Popis
                _IdSpis = .idSpis
                _Skartacniznak = .skartacniznak
                _Skartacnilhuta = .skartacnilhuta
                _Spisovyznak = .spisovyznak
                _Spisovypodznak = .spisovypodznak
                _Znacka = .znacka
                _Typpisemnosti = .typpisemnosti
                _OdesilatelTitlprjm = .odesilatelTitlprjm
                _OdesilatelJmeno = .odesilatelJmeno
                _OdesilatelPrijmeni = .odesilatelPrijmeni
                _OdesilatelTitlzajm = .odesilatelTitlzajm
                _OdesilatelNazev = .odesilatelNazev
                _OdesilatelIc = .odesilatelIc
                _OdesilatelRodneCsl = .odesilatelRodneCsl
                ' Unlike DatumZalozeni, this date is stored as text exactly as the source supplies
                ' it, and nothing here checks its format.
                _OdesilatelDatumNarozeni = .odesilatelDatumNarozeni
                _OdesilatelCj = .odesilatelCj
                _OdesilatelUlicevp = .odesilatelUlicevp
                _OdesilatelMestcast = .odesilatelMestcast
                _OdesilatelCastobce = .odesilatelCastobce
                _OdesilatelObec = .odesilatelObec
                _OdesilatelPsc = .odesilatelPsc
                _OdesilatelStat = .odesilatelStat
                _OdesilatelCisloDom = .odesilatelCisloDom
                _OdesilatelCisloDomZnak = .odesilatelCisloDomZnak
                _OdesilatelCisloOrient = .odesilatelCisloOrient
                _OdesilatelCisloOrientPism = .odesilatelCisloOrientPism
                _OdesilatelEmail = .odesilatelEmail
                _OdesilatelTelefon = .odesilatelTelefon
                _OdesilatelFax = .odesilatelFax
                _OdesilatelUtvar = .odesilatelUtvar
            End With
        End If
    End Sub

    ''' <summary>
    ''' Backing fields for the first six properties; only the Friend constructor writes them.
    ''' </summary>
    Private fID As Integer
    Private fCisloEvidencni As String
    Private fCisloJednaci As String
    ''' <summary>
    ''' Holds Date.MinValue until the Friend constructor runs with a non-Nothing source.
    ''' </summary>
    Private fDatumZalozeni As Date
    Private fVec As String
    Private fJeStorno As Boolean

    ''' <summary>
    ''' None of the properties in this class has a setter, so callers cannot alter the snapshot;
    ''' changing a value means building a new instance from a new source object.
    ''' </summary>
    Public ReadOnly Property ID() As Integer
        Get
            Return fID
        End Get
    End Property

    Public ReadOnly Property CisloEvidencni() As String
        Get
            Return fCisloEvidencni
        End Get
    End Property

    Public ReadOnly Property CisloJednaci() As String
        Get
            Return fCisloJednaci
        End Get
    End Property

    Public ReadOnly Property DatumZalozeni() As Date
        Get
            Return fDatumZalozeni
        End Get
    End Property

    Public ReadOnly Property Vec() As String
        Get
            Return fVec
        End Get
    End Property

    Public ReadOnly Property JeStorno() As Boolean
        Get
            Return fJeStorno
        End Get
    End Property


    ''' <summary>
    ''' From here on, each underscore-prefixed field sits directly above the read-only property that
    ''' returns it, and the Friend constructor fills it from the source member of the same name.
    ''' </summary>
    Private _Popis As String

    Public ReadOnly Property Popis() As String
        Get
            Return _Popis
        End Get
    End Property

    ''' <summary>
    ''' Integer, so a missing value reads as 0 rather than Nothing, unlike the string properties
    ''' around it.
    ''' </summary>
    Private _IdSpis As Integer

    Public ReadOnly Property IdSpis() As Integer
        Get
            Return _IdSpis
        End Get
    End Property

    Private _Skartacniznak As String

    Public ReadOnly Property Skartacniznak() As String
        Get
            Return _Skartacniznak
        End Get
    End Property

    Private _Skartacnilhuta As String

    Public ReadOnly Property Skartacnilhuta() As String
        Get
            Return _Skartacnilhuta
        End Get
    End Property

    Private _Spisovyznak As String

    Public ReadOnly Property Spisovyznak() As String
        Get
            Return _Spisovyznak
        End Get
    End Property

    Private _Spisovypodznak As String

    Public ReadOnly Property Spisovypodznak() As String
        Get
            Return _Spisovypodznak
        End Get
    End Property

    Private _Znacka As String

    Public ReadOnly Property Znacka() As String
        Get
            Return _Znacka
        End Get
    End Property

    Private _Typpisemnosti As String

    Public ReadOnly Property Typpisemnosti() As String
        Get
            Return _Typpisemnosti
        End Get
    End Property

    ''' <summary>
    ''' Each property with the Odesilatel prefix returns one string copied by the Friend
    ''' constructor, so what callers see depends wholly on what the source object held.
    ''' </summary>
    Private _OdesilatelTitlprjm As String

    Public ReadOnly Property OdesilatelTitlprjm() As String
        Get
            Return _OdesilatelTitlprjm
        End Get
    End Property

    Private _OdesilatelJmeno As String

    Public ReadOnly Property OdesilatelJmeno() As String
        Get
            Return _OdesilatelJmeno
        End Get
    End Property

    Private _OdesilatelPrijmeni As String

    Public ReadOnly Property OdesilatelPrijmeni() As String
        Get
            Return _OdesilatelPrijmeni
        End Get
    End Property

    Private _OdesilatelTitlzajm As String

    Public ReadOnly Property OdesilatelTitlzajm() As String
        Get
            Return _OdesilatelTitlzajm
        End Get
    End Property

    Private _OdesilatelNazev As String

    Public ReadOnly Property OdesilatelNazev() As String
        Get
            Return _OdesilatelNazev
        End Get
    End Property

    Private _OdesilatelIc As String

    Public ReadOnly Property OdesilatelIc() As String
        Get
            Return _OdesilatelIc
        End Get
    End Property

    Private _OdesilatelRodneCsl As String

    Public ReadOnly Property OdesilatelRodneCsl() As String
        Get
            Return _OdesilatelRodneCsl
        End Get
    End Property

    ''' <summary>
    ''' Returned as the raw string, so a caller who needs a Date has to convert it and handle text
    ''' that does not parse.
    ''' </summary>
    Private _OdesilatelDatumNarozeni As String

    Public ReadOnly Property OdesilatelDatumNarozeni() As String
        Get
            Return _OdesilatelDatumNarozeni
        End Get
    End Property

    Private _OdesilatelCj As String

    Public ReadOnly Property OdesilatelCj() As String
        Get
            Return _OdesilatelCj
        End Get
    End Property

    Private _OdesilatelUlicevp As String

    Public ReadOnly Property OdesilatelUlicevp() As String
        Get
            Return _OdesilatelUlicevp
        End Get
    End Property

    Private _OdesilatelMestcast As String

    Public ReadOnly Property OdesilatelMestcast() As String
        Get
            Return _OdesilatelMestcast
        End Get
    End Property

    Private _OdesilatelCastobce As String

    Public ReadOnly Property OdesilatelCastobce() As String
        Get
            Return _OdesilatelCastobce
        End Get
    End Property

    Private _OdesilatelObec As String

    Public ReadOnly Property OdesilatelObec() As String
        Get
            Return _OdesilatelObec
        End Get
    End Property

    Private _OdesilatelPsc As String

    Public ReadOnly Property OdesilatelPsc() As String
        Get
            Return _OdesilatelPsc
        End Get
    End Property

    Private _OdesilatelStat As String

    Public ReadOnly Property OdesilatelStat() As String
        Get
            Return _OdesilatelStat
        End Get
    End Property

    ''' <summary>
    ''' The number fields are strings as well, which keeps any non-numeric characters the source
    ''' sends intact.
    ''' </summary>
    Private _OdesilatelCisloDom As String

    Public ReadOnly Property OdesilatelCisloDom() As String
        Get
            Return _OdesilatelCisloDom
        End Get
    End Property

    Private _OdesilatelCisloDomZnak As String

    Public ReadOnly Property OdesilatelCisloDomZnak() As String
        Get
            Return _OdesilatelCisloDomZnak
        End Get
    End Property

    Private _OdesilatelCisloOrient As String

    Public ReadOnly Property OdesilatelCisloOrient() As String
        Get
            Return _OdesilatelCisloOrient
        End Get
    End Property

    Private _OdesilatelCisloOrientPism As String

    Public ReadOnly Property OdesilatelCisloOrientPism() As String
        Get
            Return _OdesilatelCisloOrientPism
        End Get
    End Property

    Private _OdesilatelEmail As String

    Public ReadOnly Property OdesilatelEmail() As String
        Get
            Return _OdesilatelEmail
        End Get
    End Property

    Private _OdesilatelTelefon As String

    Public ReadOnly Property OdesilatelTelefon() As String
        Get
            Return _OdesilatelTelefon
        End Get
    End Property

    Private _OdesilatelFax As String

    Public ReadOnly Property OdesilatelFax() As String
        Get
            Return _OdesilatelFax
        End Get
    End Property

    ''' <summary>
    ''' The last field filled by the Friend constructor; adding another value means adding a field
    ''' here, a property and an assignment inside its With block.
    ''' </summary>
    Private _OdesilatelUtvar As String

    Public ReadOnly Property OdesilatelUtvar() As String
        Get
            Return _OdesilatelUtvar
        End Get
    End Property

End Class
