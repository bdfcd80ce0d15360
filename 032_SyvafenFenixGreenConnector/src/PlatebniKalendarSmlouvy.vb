''' <summary>
''' Holds one row of a contract payment calendar as raw strings and short integers, and turns them
''' into display text only when a property is read. The constructor stores every value unchanged and
''' checks none of them. Each read-only property then does one of three things: returns the number
''' as is, parses a date or amount string and formats it with the shared patterns, or maps a short
''' code to a Czech label. Parsing happens on every read, so a value that cannot be converted throws
''' from its getter, not from the constructor.
''' </summary>
Friend Class PlatebniKalendarSmlouvy

    ''' <summary>
    ''' _CisloSplatky and _PoradiPlatby are the only values kept as numbers; every other field holds
    ''' the text it was given.
    ''' </summary>
    Private _CisloSplatky As Short
    Private _Stav As String
    Private _DUZP As String
    Private _Castka As String
    Private _Uhrazeno As String
    Private _DatumSplatnosti As String
    Private _ZbyvaUhradit As String
    Private _DruhPlatby As String
    Private _TypUhrady As String
    Private _StavPlatby As String
    Private _Uctovat As String
    Private _PoradiPlatby As Short
    Private _ObdobiOd As String
    Private _ObdobiDo As String

    ''' <summary>
    ''' Used with the Visual Basic Format function by the date getters: two-digit day and month and
    ''' a four-digit year, joined by dots.
    ''' </summary>
    Friend Shared ReadOnly FMT_DATE As String = "dd.MM.yyyy"
    ''' <summary>
    ''' The spaces are literal characters rather than culture group separators, so the pattern
    ''' itself groups digits in threes, and every result ends with a space. For example, 1234.5
    ''' gives 1 234 before the decimal mark and 50 after it, and the decimal mark follows the
    ''' current culture.
    ''' </summary>
    Friend Shared ReadOnly FMT_NUMBER As String = "# ### ##0.00 "

#Region "Konstruktory"
    ''' <summary>
    ''' Nothing is parsed here, so a bad date or amount only surfaces when the matching property is
    ''' read.
    ''' </summary>
    Public Sub New(CisloSplatky As Short, Stav As String, DUZP As String, Castka As String, Uhrazeno As String, DatumSplatnosti As String, ZbyvaUhradit As String, DruhPlatby As String, TypUhrady As String, StavPlatby As String, Uctovat As String, PoradiPlatby As Short, ObdobiOd As String, ObdobiDo As String)
        _CisloSplatky = CisloSplatky
        _Stav = Stav
        _DUZP = DUZP
        _Castka = Castka
        _Uhrazeno = Uhrazeno
        _DatumSplatnosti = DatumSplatnosti
        _ZbyvaUhradit = ZbyvaUhradit
        _DruhPlatby = DruhPlatby
        _TypUhrady = TypUhrady
        _StavPlatby = StavPlatby
        _Uctovat = Uctovat
        _PoradiPlatby = PoradiPlatby
        _ObdobiOd = ObdobiOd
        _ObdobiDo = ObdobiDo
    End Sub
#End Region

    Public ReadOnly Property CisloSplatky As Short
        Get
            Return _CisloSplatky
        End Get
    End Property

    Public ReadOnly Property Stav As String
        Get
            ' Any code not listed is returned unchanged, so callers get either a label or the raw
            ' code.
            Select Case _Stav
                Case "P"
                    Return "Pořízeno"
                Case "Z"
                    Return "Zaúčtováno"
                Case "S"
                    Return "Stornováno"
                Case "O"
                    Return "Odloženo"
                Case "N"
                    Return "Pozastaveno"
                Case "R"
                    Return "Předplaceno"
                Case Else
                    Return _Stav
            End Select
        End Get
    End Property

    Public ReadOnly Property DUZP As String
        Get
            ' CDate parses the stored text with the current culture and throws
            ' InvalidCastException for text that is not a date, including an empty string.
            ' DatumSplatnosti, ObdobiOd and ObdobiDo behave the same way.
            Return Format(CDate(_DUZP), FMT_DATE)
        End Get
    End Property

    Public ReadOnly Property Castka As String
        Get
            ' CDec parses with the current culture too, so an amount written with another decimal
            ' mark may be rejected or read differently. The same holds for Uhrazeno and
            ' ZbyvaUhradit.
            Return Format(CDec(_Castka), FMT_NUMBER)
        End Get
    End Property

    Public ReadOnly Property Uhrazeno As String
        Get
            Return Format(CDec(_Uhrazeno), FMT_NUMBER)
        End Get
    End Property

    Public ReadOnly Property DatumSplatnosti As String
        Get
            Return Format(CDate(_DatumSplatnosti), FMT_DATE)
        End Get
    End Property

    Public ReadOnly Property ZbyvaUhradit As String
        Get
            Return Format(CDec(_ZbyvaUhradit), FMT_NUMBER)
        End Get
    End Property

    Public ReadOnly Property DruhPlatby As String
        Get
            ' Payment kinds arrive as strings, so the cases compare against text such as "3", not
            ' against numbers. An unlisted value falls through unchanged.
            Select Case _DruhPlatby
                Case "1"
                    Return "Zálohová"
                Case "2"
                    Return "Realizační"
                Case "3"
                    Return "Běžná splátka"
                Case "4"
                    Return "Mimořádná splátka"
                Case "5"
                    Return "Navýšená splátka"
                Case "6"
                    Return "Dobropis"
                Case "7"
                    Return "Sankce"
                Case "8"
                    Return "Vypořádání daně"
                Case Else
                    Return _DruhPlatby
            End Select
        End Get
    End Property

    Public ReadOnly Property TypUhrady As String
        Get
            ' Each single-letter code maps to one label; letters not in this list pass through as
            ' the raw code.
            Select Case _TypUhrady
                Case "P"
                    Return "Platební příkaz"
                Case "S"
                    Return "Složenka"
                Case "H"
                    Return "Hotově"
                Case "K"
                    Return "Kompenzace"
                Case "I"
                    Return "Inkaso"
                Case "D"
                    Return "Dobírka"
                Case "B"
                    Return "Směnka"
                Case "L"
                    Return "Plán"
                Case "A"
                    Return "Plat.karta"
                Case "R"
                    Return "Platba předem"
                Case "V"
                    Return "Vzájemný zápočet"
                Case "T"
                    Return "Akreditiv"
                Case "O"
                    Return "SIPO"
                Case "J"
                    Return "Jiný"
                Case Else
                    Return _TypUhrady
            End Select
        End Get
    End Property

    Public ReadOnly Property StavPlatby As String
        Get
            Select Case _StavPlatby
                Case "1"
                    Return "Plán"
                Case "2"
                    Return "Pozastavena"
                Case "3"
                    Return "Aktivována"
                Case "4"
                    Return "Stornována"
                Case Else
                    Return _StavPlatby
            End Select
        End Get
    End Property

    Public ReadOnly Property Uctovat As String
        Get
            ' Only three codes are translated; anything else, including an empty value, is
            ' returned as stored.
            Select Case _Uctovat
                Case "F"
                    Return "Předpis pro vystavení faktury"
                Case "A"
                    Return "Dílčí plnění daňového dokladu"
                Case "N"
                    Return "Předpis pro platbu "
                Case Else
                    Return _Uctovat
            End Select
        End Get
    End Property

    Public ReadOnly Property PoradiPlatby As Short
        Get
            Return _PoradiPlatby
        End Get
    End Property

    Public ReadOnly Property ObdobiOd As String
        Get
            Return Format(CDate(_ObdobiOd), FMT_DATE)
        End Get
    End Property

    Public ReadOnly Property ObdobiDo As String
        Get
            Return Format(CDate(_ObdobiDo), FMT_DATE)
        End Get
    End Property

End Class
