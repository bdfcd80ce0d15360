''' <summary>
''' Holds one immutable row made of a batch id, ten string fields, a decimal amount and a value
''' type. The constructor sets every value once, and read-only properties expose them with no
''' further logic. TypHodnotyString turns the enum into text that can be shown directly.
''' </summary>
Public Class RisreCerpaniStav
    Private _IdDavky As Integer
    Private _FinMistoRis As String
    Private _Zdroj As String
    Private _Paragraf As String
    Private _Polozka As String
    Private _Pvs As String
    Private _Eds As String
    Private _Ucel As String
    Private _Zazp As String
    Private _UzemJednotka As String
    Private _Uz As String
    Private _CastkaCerpani As Decimal
    Private _TypHodnoty As EtypHodnoty

    Public Sub New(IdDavky As Integer, FinMistoRis As String, Zdroj As String, Paragraf As String, Polozka As String, Pvs As String, Eds As String, Ucel As String, Zazp As String, UzemJednotka As String, Uz As String, CastkaCerpani As Decimal, TypHodnoty As EtypHodnoty)
        _IdDavky = IdDavky
        _FinMistoRis = FinMistoRis
        _Zdroj = Zdroj
        _Paragraf = Paragraf
        _Polozka = Polozka
        _Pvs = Pvs
        _Eds = Eds
        _Ucel = Ucel
        _Zazp = Zazp
        _UzemJednotka = UzemJednotka
        _Uz = Uz
        _CastkaCerpani = CastkaCerpani
        _TypHodnoty = TypHodnoty
    End Sub

    Public ReadOnly Property IdDavky As Integer
        Get
            Return _IdDavky
        End Get
    End Property

    Public ReadOnly Property FinMistoRis As String
        Get
            Return _FinMistoRis
        End Get
    End Property

    Public ReadOnly Property Zdroj As String
        Get
            Return _Zdroj
        End Get
    End Property

    Public ReadOnly Property Paragraf As String
        Get
            Return _Paragraf
        End Get
    End Property

    Public ReadOnly Property Polozka As String
        Get
            Return _Polozka
        End Get
    End Property

    Public ReadOnly Property Pvs As String
        Get
            Return _Pvs
        End Get
    End Property

    Public ReadOnly Property Eds As String
        Get
            Return _Eds
        End Get
    End Property

    Public ReadOnly Property Ucel As String
        Get
            Return _Ucel
        End Get
    End Property

    Public ReadOnly Property Zazp As String
        Get
            Return _Zazp
        End Get
    End Property

    Public ReadOnly Property UzemJednotka As String
        Get
            Return _UzemJednotka
        End Get
    End Property

    Public ReadOnly Property Uz As String
        Get
            Return _Uz
        End Get
    End Property

    Public ReadOnly Property CastkaCerpani As Decimal
        Get
            Return _CastkaCerpani
        End Get
    End Property

    Public ReadOnly Property TypHodnoty As EtypHodnoty
        Get
            Return _TypHodnoty
        End Get
    End Property

    ''' <summary>
    ''' Enum ToString returns the member name with its underscores, so Bankovní_výpis gives
    ''' "Bankovní_výpis". A value with no defined member, such as 4, gives "4".
    ''' </summary>
    Public ReadOnly Property TypHodnotyString As String
        Get
            Return _TypHodnoty.ToString
        End Get
    End Property

    ''' <summary>
    ''' The numbering starts at 1, so the default value 0 has no named member.
    ''' </summary>
    Public Enum EtypHodnoty As Integer
        Příkaz_k_platbě = 1
        Bankovní_výpis = 2
        Přeúčtování_skutečnosti = 3
    End Enum

End Class
