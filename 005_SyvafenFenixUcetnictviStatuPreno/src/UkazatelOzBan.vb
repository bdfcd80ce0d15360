''' <summary>
''' Read-only bank-account row whose balances and turnovers are Decimals set once in the
''' constructor, with 1 January 1990 as the DatumUkonceni default and as the value meaning no end
''' date. UcetBankovniCisloVkladTrvani formats the account as follows. A BankovniUcet whose Val is 0
''' gives "0". Otherwise a number longer than ten characters is split before its last ten, then "/"
''' and KodBanky follow, plus ":" and the end date as dd.MM.yyyy when one is set. For example,
''' "123456789012" with bank code "1234" and no end date gives "12-3456789012/1234".
''' </summary>
Public Class UkazatelOzBan
    Private _Id As Integer
    Private _IdOZ As Integer
    Private _SU As Short
    Private _PopisText As String
    Private _BankovniUcet As String
    Private _KodBanky As String
    Private _PocatecniStav As Decimal
    Private _ObratMD As Decimal
    Private _ObratDal As Decimal
    Private _KonecnyStav As Decimal
    Private _MenaKod As String
    Private _KonecnyStavCiziMena As Decimal
    Private _DatumUkonceni As Date = #1/1/1990#

    Public Sub New(ByVal Id As Integer, ByVal IdOZ As Integer, ByVal SU As Short, ByVal PopisText As String,
         ByVal BankovniUcet As String, ByVal KodBanky As String, ByVal PocatecniStav As Decimal, ByVal ObratMD As Decimal,
         ByVal ObratDal As Decimal, ByVal KonecnyStav As Decimal, ByVal MenaKod As String, ByVal KonecnyStavCiziMena As Decimal,
         ByVal DatumUkonceni As Date)
        _Id = Id
        _IdOZ = IdOZ
        _SU = SU
        _PopisText = PopisText
        _BankovniUcet = BankovniUcet
        _KodBanky = KodBanky
        _MenaKod = MenaKod
        _PocatecniStav = PocatecniStav
        _ObratMD = ObratMD
        _ObratDal = ObratDal
        _KonecnyStav = KonecnyStav
        _MenaKod = MenaKod
        _KonecnyStavCiziMena = KonecnyStavCiziMena
        _DatumUkonceni = DatumUkonceni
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

    Public ReadOnly Property PopisText As String
        Get
            Return _PopisText
        End Get
    End Property

    Public ReadOnly Property BankovniUcet As String
        Get
            Return _BankovniUcet
        End Get
    End Property

    Public ReadOnly Property KodBanky As String
        Get
            Return _KodBanky
        End Get
    End Property

    Public ReadOnly Property PocatecniStav As Decimal
        Get
            Return _PocatecniStav
        End Get
    End Property

    Public ReadOnly Property ObratMD As Decimal
        Get
            Return _ObratMD
        End Get
    End Property

    Public ReadOnly Property ObratDal As Decimal
        Get
            Return _ObratDal
        End Get
    End Property

    Public ReadOnly Property KonecnyStav As Decimal
        Get
            Return _KonecnyStav
        End Get
    End Property

    Public ReadOnly Property MenaKod As String
        Get
            Return _MenaKod
        End Get
    End Property

    Public ReadOnly Property KonecnyStavCiziMena As Decimal
        Get
            Return _KonecnyStavCiziMena
        End Get
    End Property

    Public ReadOnly Property DatumUkonceni As Date
        Get
            Return _DatumUkonceni
        End Get
    End Property

    Public ReadOnly Property UcetBankovniCisloVkladTrvani As String
        Get
            Dim Vysledek As String = ""
            If Val(_BankovniUcet) = 0 Then
                Vysledek = "0"
            Else
                If Len(_BankovniUcet) > 10 Then
                    Vysledek = Left(_BankovniUcet, Len(_BankovniUcet) - 10) & "-" & Mid(_BankovniUcet, Len(_BankovniUcet) - 9)
                Else
                    Vysledek = _BankovniUcet
                End If
                Vysledek = Vysledek & "/" & _KodBanky
                If _DatumUkonceni <> #1/1/1990# Then
                    Vysledek = Vysledek & ":" & Format(_DatumUkonceni, "dd.MM.yyyy")
                End If
            End If
            Return Vysledek
        End Get
    End Property
End Class
