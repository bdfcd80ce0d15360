''' <summary>
''' Holds one bank account with its owner data and the outcome of processing it. The parameterised
''' constructor stores the account and owner values. It passes VlastnikNazev, VlastnikNepodnikajici,
''' VlastnikJmeno and VlastnikPrijmeni through mfWhitespaceCharactersFilter, so line breaks and tabs
''' become single spaces. The parameterless constructor leaves every field at its default: strings
''' are Nothing and the flag is False. Only the processing flag, the highest result type and the
''' result list can be changed after construction. Zpracovano shows the flag as "Ano" or "Ne".
''' </summary>
Public Class RisreBanUcet

    Private _Cislo As Integer
    Private _FinancniMisto As String
    Private _Stat As String
    Private _Kod As String
    Private _CisloUctu As String
    Private _IBAN As String
    Private _VlastnikTyp As String
    Private _VlastnikIco As String
    Private _VlastnikDic As String
    Private _VlastnikNazev As String
    Private _VlastnikNepodnikajici As String
    Private _VlastnikJmeno As String
    Private _VlastnikPrijmeni As String
    Private _VlastnikDatumNarozeni As String
    Private _VlastnikDatNarGridView As String
    Private _VlastnikTypOsoby As String
    ''' <summary>
    ''' Starts False in both constructors and is changed only through ZpracovaniPriznak.
    ''' </summary>
    Private _ZpracovaniPriznak As Boolean
    Private _ZpracovaniVysledekTypMaximum As String
    ''' <summary>
    ''' Neither constructor creates this list, so it stays Nothing until it is assigned through the
    ''' property.
    ''' </summary>
    Private _ZpracovaniVysledekPolozkaList As RisreBanUcetZpracovaniVysledekPolozkaList

    Public Sub New()

        ' Prazdny konstruktor

    End Sub

    Public Sub New(ByVal Cislo As Integer, _
                   ByVal FinancniMisto As String, _
                   ByVal Stat As String, _
                   ByVal Kod As String, _
                   ByVal CisloUctu As String, _
                   ByVal IBAN As String, _
                   ByVal VlastnikTyp As String, _
                   ByVal VlastnikIco As String, _
                   ByVal VlastnikDic As String, _
                   ByVal VlastnikNazev As String, _
                   ByVal VlastnikNepodnikajici As String, _
                   ByVal VlastnikJmeno As String, _
                   ByVal VlastnikPrijmeni As String, _
                   ByVal VlastnikDatumNarozeni As String, _
                   ByVal VlastnikDatNarGridView As String, _
                   ByVal VlastnikTypOsoby As String)

        _Cislo = Cislo
        _FinancniMisto = FinancniMisto
        _Stat = Stat
        _Kod = Kod
        _CisloUctu = CisloUctu
        _IBAN = IBAN
        _VlastnikTyp = VlastnikTyp
        _VlastnikIco = VlastnikIco
        _VlastnikDic = VlastnikDic
        ' None of these four arguments may be Nothing, because the filter reads their Length. The
        ' other values are stored as given.
        _VlastnikNazev = mfWhitespaceCharactersFilter(VlastnikNazev)
        _VlastnikNepodnikajici = mfWhitespaceCharactersFilter(VlastnikNepodnikajici)
        _VlastnikJmeno = mfWhitespaceCharactersFilter(VlastnikJmeno)
        _VlastnikPrijmeni = mfWhitespaceCharactersFilter(VlastnikPrijmeni)
        _VlastnikDatumNarozeni = VlastnikDatumNarozeni
        _VlastnikDatNarGridView = VlastnikDatNarGridView
        _VlastnikTypOsoby = VlastnikTypOsoby

    End Sub

    Public ReadOnly Property Cislo() As Integer
        Get
            Return _Cislo
        End Get
    End Property

    Public ReadOnly Property FinancniMisto() As String
        Get
            Return _FinancniMisto
        End Get
    End Property

    Public ReadOnly Property Stat() As String
        Get
            Return _Stat
        End Get
    End Property

    Public ReadOnly Property Kod() As String
        Get
            Return _Kod
        End Get
    End Property

    Public ReadOnly Property CisloUctu() As String
        Get
            Return _CisloUctu
        End Get
    End Property

    Public ReadOnly Property IBAN() As String
        Get
            Return _IBAN
        End Get
    End Property

    Public ReadOnly Property VlastnikTyp() As String
        Get
            Return _VlastnikTyp
        End Get
    End Property

    Public ReadOnly Property VlastnikIco() As String
        Get
            Return _VlastnikIco
        End Get
    End Property

    Public ReadOnly Property VlastnikDic() As String
        Get
            Return _VlastnikDic
        End Get
    End Property

    Public ReadOnly Property VlastnikNazev() As String
        Get
            Return _VlastnikNazev
        End Get
    End Property

    Public ReadOnly Property VlastnikNepodnikajici() As String
        Get
            Return _VlastnikNepodnikajici
        End Get
    End Property

    Public ReadOnly Property VlastnikJmeno() As String
        Get
            Return _VlastnikJmeno
        End Get
    End Property

    Public ReadOnly Property VlastnikPrijmeni() As String
        Get
            Return _VlastnikPrijmeni
        End Get
    End Property

    Public ReadOnly Property VlastnikDatumNarozeni() As String
        Get
            Return _VlastnikDatumNarozeni
        End Get
    End Property

    Public ReadOnly Property VlastnikDatNarGridView() As String
        Get
            Return _VlastnikDatNarGridView
        End Get
    End Property

    Public ReadOnly Property VlastnikTypOsoby() As String
        Get
            Return _VlastnikTypOsoby
        End Get
    End Property

    Public Property ZpracovaniPriznak() As Boolean
        Get
            Return _ZpracovaniPriznak
        End Get
        Set(value As Boolean)
            _ZpracovaniPriznak = value
        End Set
    End Property

    ''' <summary>
    ''' Gives the processing flag as text: True gives "Ano", and False gives "Ne".
    ''' </summary>
    Public ReadOnly Property Zpracovano() As String
        Get
            If _ZpracovaniPriznak Then
                Return "Ano"
            Else
                Return "Ne"
            End If
        End Get
    End Property

    Public Property ZpracovaniVysledekTypMaximum() As String
        Get
            Return _ZpracovaniVysledekTypMaximum
        End Get
        Set(value As String)
            _ZpracovaniVysledekTypMaximum = value
        End Set
    End Property

    Public Property ZpracovaniVysledekPolozkaList() As RisreBanUcetZpracovaniVysledekPolozkaList
        Get
            Return _ZpracovaniVysledekPolozkaList
        End Get
        Set(value As RisreBanUcetZpracovaniVysledekPolozkaList)
            _ZpracovaniVysledekPolozkaList = value
        End Set
    End Property


    ' Na vstupu jsou pomoci wizardu zadavane polozky. Na vystupu jsou odstraneny vse odradkovani, tabelatory, apod. a vice mezer, je nahrazeno za mezeru jedinou
    Private Function mfWhitespaceCharactersFilter(ByVal inputText As String) As String

        Dim result As String = String.Empty

        ' An empty input skips the loop and returns an empty string.
        Dim length As Integer = inputText.Length
        Dim item As String

        For i As Integer = 1 To length
            item = Mid(inputText, i, 1)

            ' Codes 8 to 13 are backspace, tab, line feed, vertical tab, form feed and carriage
            ' return. Every other character is appended unchanged.
            Select Case Asc(item)
                Case 8 To 13

                    item = " "

                Case Else

            End Select

            result = result & item
        Next

        ' Collapsing and trimming happen only when at least one control character was replaced.
        ' Text without any keeps its double, leading or trailing spaces.
        If Not inputText = result Then
            ' Each Replace pass halves runs of spaces, so the loop repeats until none remain. For
            ' example, "A" + CR + LF + two spaces + "B" becomes "A    B", then "A  B", then "A B".
            Do
                result = Replace(result, Space(2), Space(1))
            Loop While InStr(result, Space(2), CompareMethod.Text) <> 0
            ' Trim then removes spaces left at either end, including those that came from a
            ' leading or trailing line break.
            result = Trim(result)
        End If

        Return result
    End Function
End Class
