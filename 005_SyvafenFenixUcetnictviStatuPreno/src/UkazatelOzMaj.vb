''' <summary>
''' Read-only record of one row keyed by Id and IdOZ, holding an account number, a text level, two
''' Decimal amounts with a currency code, a date and two texts. Every field is set once by the
''' constructor and exposed through a matching read-only property, with no checks or conversion, so
''' empty or null texts come back exactly as given. Unlike UkazatelOzBan, it has no formatting
''' member and no default date that stands for a missing value, so callers must supply
''' TerminLikvidity themselves.
''' </summary>
Public Class UkazatelOzMaj
    Private _Id As Integer
    Private _IdOZ As Integer
    Private _SU As Short
    Private _AnalytickaHladina As String
    Private _CastkaKc As Decimal
    Private _CastkaMena As Decimal
    Private _MenaKod As String
    Private _TerminLikvidity As Date
    Private _PopisText As String
    Private _RezervaText As String

    Public Sub New(ByVal Id As Integer, ByVal IdOZ As Integer, ByVal SU As Short,
          ByVal AnalytickaHladina As String, ByVal CastkaKc As Decimal, ByVal CastkaMena As Decimal, ByVal MenaKod As String, ByVal TerminLikvidity As Date, ByVal PopisText As String, ByVal RezervaText As String)
        _Id = Id
        _IdOZ = IdOZ
        _SU = SU
        _AnalytickaHladina = AnalytickaHladina
        _CastkaKc = CastkaKc
        _CastkaMena = CastkaMena
        _MenaKod = MenaKod
        _TerminLikvidity = TerminLikvidity
        _PopisText = PopisText
        _RezervaText = RezervaText
    End Sub

    Public ReadOnly Property Id As Integer
        Get
            Return _Id
        End Get
    End Property

    Public ReadOnly Property IdOZ As Integer
        Get
            Return _IdOZ
        End Get
    End Property

    Public ReadOnly Property SU As Short
        Get
            Return _SU
        End Get
    End Property

    Public ReadOnly Property AnalytickaHladina As String
        Get
            Return _AnalytickaHladina
        End Get
    End Property

    Public ReadOnly Property CastkaKc As Decimal
        Get
            Return _CastkaKc
        End Get
    End Property

    Public ReadOnly Property CastkaMena As Decimal
        Get
            Return _CastkaMena
        End Get
    End Property

    Public ReadOnly Property MenaKod As String
        Get
            Return _MenaKod
        End Get
    End Property

    Public ReadOnly Property TerminLikvidity As Date
        Get
            Return _TerminLikvidity
        End Get
    End Property

    Public ReadOnly Property PopisText As String
        Get
            Return _PopisText
        End Get
    End Property

    Public ReadOnly Property RezervaText As String
        Get
            Return _RezervaText
        End Get
    End Property
End Class
