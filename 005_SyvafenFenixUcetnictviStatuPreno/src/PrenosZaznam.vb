' Carries the result of one transfer as plain data: period, Ico, type, target URL, whether it
' succeeded, HTTP code, error text and the IdObalka and TranId identifiers. It does no database or
' network work itself; instances are filled through the full constructor or the settable
' properties, and only the full constructor can set Id.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.ConnectionKeeper

Public Class PrenosZaznam

    ''' <summary>
    ''' Vse = 0 sits beside the two outcome values; the class itself stores the outcome as the
    ''' Boolean Uspech, not as this enum.
    ''' </summary>
    Public Enum EVysledekPrenosu
        Vse = 0
        Uspech = 1
        Neuspech = 2
    End Enum

#Region " Properties "

    ''' <summary>
    ''' Fields start with non-null defaults, so an instance from the parameterless constructor
    ''' returns empty strings and zeros rather than Nothing, and DatumCas holds the moment of
    ''' construction.
    ''' </summary>
    Private _Id As Int32 = 0
    Private _DatumCas As DateTime = Now
    Private _Rok As Int16 = 0
    Private _Obdobi As Int16 = 0
    Private _Ico As String = ""
    Private _ZkratkaTypu As String = ""
    Private _KodZO As String = ""
    Private _URL As String = ""
    Private _Uspech As Boolean = False
    Private _HttpKod As Int16 = 0
    Private _PopisChyby As String = ""
    Private _IdObalka As Int32 = 0
    Private _TranId As String = ""

    Public ReadOnly Property Id() As Int32
        Get
            Return _Id
        End Get
    End Property
    Public Property DatumCas() As DateTime
        Get
            Return _DatumCas
        End Get
        Set(ByVal value As DateTime)
            _DatumCas = value
        End Set
    End Property
    Public Property Rok() As Int16
        Get
            Return _Rok
        End Get
        Set(ByVal value As Int16)
            _Rok = value
        End Set
    End Property
    Public Property Obdobi() As Int16
        Get
            Return _Obdobi
        End Get
        Set(ByVal value As Int16)
            _Obdobi = value
        End Set
    End Property
    Public Property Ico() As String
        Get
            ' The getter normalizes while the setter stores raw text, so setting "123" reads back
            ' as "00000123", and a value with no leading digit reads back as "00000000".
            Return Format(Val(_Ico), "00000000")
        End Get
        Set(ByVal value As String)
            _Ico = value
        End Set
    End Property
    Public Property ZkratkaTypu() As String
        Get
            Return _ZkratkaTypu
        End Get
        Set(ByVal value As String)
            _ZkratkaTypu = value
        End Set
    End Property
    Public Property KodZO() As String
        Get
            Return _KodZO
        End Get
        Set(ByVal value As String)
            _KodZO = value
        End Set
    End Property
    Public Property URL() As String
        Get
            Return _URL
        End Get
        Set(ByVal value As String)
            _URL = value
        End Set
    End Property
    Public Property Uspech() As Boolean
        Get
            Return _Uspech
        End Get
        Set(ByVal value As Boolean)
            _Uspech = value
        End Set
    End Property
    Public Property HttpKod() As Int16
        Get
            Return _HttpKod
        End Get
        Set(ByVal value As Int16)
            _HttpKod = value
        End Set
    End Property
    Public Property PopisChyby() As String
        Get
            Return _PopisChyby
        End Get
        Set(ByVal value As String)
            _PopisChyby = value
        End Set
    End Property
    Public Property IdObalka() As Int32
        Get
            Return _IdObalka
        End Get
        Set(ByVal value As Int32)
            _IdObalka = value
        End Set
    End Property
    Public Property TranId() As String
        Get
            Return _TranId
        End Get
        Set(ByVal value As String)
            _TranId = value
        End Set
    End Property

#End Region

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Assigns every field as given with no checks; Ico is stored raw and padded only when read.
    ''' </summary>
    Public Sub New( _
        ByVal Id As Int32, ByVal DatumCas As DateTime, ByVal Rok As Int16, ByVal Obdobi As Int16, ByVal Ico As String, _
        ByVal ZkratkaTypu As String, ByVal KodZO As String, ByVal URL As String, ByVal Uspech As Boolean, _
        ByVal HttpKod As Int16, ByVal PopisChyby As String, ByVal IdObalka As Int32, ByVal TranId As String)

        _Id = Id
        _DatumCas = DatumCas
        _Rok = Rok
        _Obdobi = Obdobi
        _Ico = Ico
        _ZkratkaTypu = ZkratkaTypu
        _KodZO = KodZO
        _URL = URL
        _Uspech = Uspech
        _HttpKod = HttpKod
        _PopisChyby = PopisChyby
        _IdObalka = IdObalka
        _TranId = TranId

    End Sub


End Class
