' Builds the part XIII detail of the PAP statement for package 46 and holds helper types for the
' report builder. SestavitVykazPapCastXIII_Balicek46 fills a consolidated header through
' NastavHlavickuVykazu_Ifc. It then turns each row and partner pair that the ledger report returns
' into one detail row carrying the item number, both partner identifications, the change type and
' the column 7 amount. A private class splits a free-text name into a leading code, sorted by its
' pattern into one of four fields, and the rest of the text. The enums give row numbers and report
' parts, some under two names.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Types
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Utils
Imports Syvafen.Fenix.Spolecne

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region "Ostatni vykazy"

    ''' <summary>
    ''' Returns the filled VykazPAPDetailP13 as Object; the header is set first, then the Radek
    ''' array is built from the rows of section 1300.
    ''' </summary>
    Private Function SestavitVykazPapCastXIII_Balicek46(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim vypisVykaz As New VykazPAPDetailP13
        'Hlavicka
        vypisVykaz.VykazHlavicka = New VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(vypisVykaz.VykazHlavicka, Vykaz, TypOrganizace)

        ' The section number 1300 must match the one passed to DejHodnotuVykazu below, or the
        ' amounts are looked up in a different section from the rows.
        Dim ZoznamPolozekVykazu As List(Of RadekPartner) = Vykaz.DejRadkyAPartneryProCast(1300, EVykazPap.CastXIII, 0, 0, False)
        With vypisVykaz
            ' The array is sized to the row count; with no rows, Dim(-1) gives an empty array, so
            ' .Radek is set to a zero-length array rather than left as Nothing.
            Dim RadekPAP(ZoznamPolozekVykazu.Count - 1) As VykazPAPDetailP13Radek
            For i As Integer = 0 To ZoznamPolozekVykazu.Count - 1
                RadekPAP(i) = New VykazPAPDetailP13Radek
            Next
            ' Starts at -1 because it is incremented before use, so the first row lands in slot 0
            ' and the last in Count - 1.
            Dim pocitadloRadku As Integer = -1
            Dim partnerAP As String = ""
            Dim partnerTransakce As String = ""
            For Each radek As RadekPartner In ZoznamPolozekVykazu
                pocitadloRadku = pocitadloRadku + 1
                With RadekPAP(pocitadloRadku)
                    .PolozkaCislo = New PolozkaPAPType
                    ' Row numbers that are whole multiples of 100000 are formatted from the
                    ' quotient with F3, all others in full with F8; e.g. 200000 goes to F3(2) and
                    ' 200123 to F8(200123). IIf evaluates both branches, so both formatters run
                    ' for every row.
                    .PolozkaCislo.Value = IIf(radek.Radek Mod 100000 = 0, F3(radek.Radek \ 100000), F8(radek.Radek)).ToString
                    partnerAP = radek.PartnerAP
                    ' Each partner code is converted together with a single-space argument, and
                    ' the result becomes the row's partner identification.
                    .PartnerAktivaPasiva = DejPartneraIdentifikace_Inbox46(partnerAP, " ")
                    partnerTransakce = radek.PartnerTransakce
                    .PartnerTransakce = DejPartneraIdentifikace_Inbox46(partnerTransakce, " ")
                    .ZmenaTyp = New ZmenaTypType1
                    .ZmenaTyp.Value = radek.TypZmeny
                    .Sloupec07 = New FinancniCastkaType
                    ' The amount is read with the same row, change type and partner pair as the
                    ' current entry, so two entries sharing that whole key get the same value.
                    .Sloupec07.Value = Vykaz.DejHodnotuVykazu(1300, radek.Radek, 7, radek.TypZmeny, radek.PartnerAP, radek.PartnerTransakce, "")
                End With
            Next
            .Radek = RadekPAP
        End With

        Return vypisVykaz
    End Function

#End Region

#Region "Pomocne datove typy"
    ''' <summary>
    ''' Holds five strings that start out empty rather than Nothing; parsing sets at most one of the
    ''' four code fields and may set Nazev.
    ''' </summary>
    Private Class VerejnaZakazkaEvidencniUdaje
        Private _Vestnik As String
        Private _Profil As String
        Private _ETrziste As String
        Private _NEN As String
        Private _Nazev As String

        Public Sub New()
            _Vestnik = String.Empty
            _Profil = String.Empty
            _ETrziste = String.Empty
            _NEN = String.Empty
            _Nazev = String.Empty
        End Sub

        ''' <summary>
        ''' Chains to the empty constructor so all fields are initialised before the text is parsed.
        ''' </summary>
        Public Sub New(celyNazevZakazky As String)
            Me.New()
            NaplnitPodleTextu(celyNazevZakazky)
        End Sub

        Public Property Vestnik As String
            Get
                Return _Vestnik
            End Get
            Set(ByVal value As String)
                _Vestnik = value
            End Set
        End Property

        Public Property Profil As String
            Get
                Return _Profil
            End Get
            Set(ByVal value As String)
                _Profil = value
            End Set
        End Property

        Public Property ETrziste As String
            Get
                Return _ETrziste
            End Get
            Set(ByVal value As String)
                _ETrziste = value
            End Set
        End Property

        Public Property NEN As String
            Get
                Return _NEN
            End Get
            Set(ByVal value As String)
                _NEN = value
            End Set
        End Property

        Public Property Nazev As String
            Get
                Return _Nazev
            End Get
            Set(ByVal value As String)
                _Nazev = value
            End Set
        End Property

        ''' <summary>
        ''' Splits off the first space-delimited token and tests it against each pattern in turn,
        ''' stopping at the first match. If nothing matches, Nazev is overwritten with the whole
        ''' trimmed text, including the token. Empty or blank input leaves every field unchanged.
        ''' </summary>
        Public Sub NaplnitPodleTextu(text As String)
            Dim hlava As String = String.Empty
            Dim aliasVZ As String = String.Empty
            Dim cislo As Double = 0
            text = Trim$(text)
            If text = String.Empty Then
                Exit Sub
            End If
            ' With no space, the whole text is the token and Nazev stays as it was; otherwise
            ' Nazev gets the trimmed remainder.
            Dim pozice As Integer = InStr(text, Space(1))
            If pozice = 0 Then
                hlava = text
            Else
                hlava = Left$(text, pozice - 1)
                _Nazev = Trim$(Mid$(text, pozice))
            End If

            ' A digits-only token whose value lies between 100000 and 99999999 goes to Vestnik;
            ' "123456 Name" yields Vestnik "123456" and Nazev "Name". Because Val drops leading
            ' zeros, "012345" (value 12345) fails this test.
            If Me.NumbersOnly(hlava) Then
                cislo = Val(hlava)
                If cislo >= 100000 And cislo <= 99999999 Then
                    _Vestnik = hlava
                    Exit Sub
                End If
            End If
            ' Also accepted for Vestnik: "Z", four digits, "-", six digits, 12 characters in all,
            ' such as "Z2020-012345".
            If Left$(hlava, 1) = "Z" And hlava.Length = 12 And Mid$(hlava, 6, 1) = "-" Then
                aliasVZ = Mid$(hlava, 2, 4)
                If NumbersOnly(aliasVZ) Then
                    aliasVZ = Mid$(hlava, 7, 6)
                    If NumbersOnly(aliasVZ) Then
                        _Vestnik = hlava
                        Exit Sub
                    End If
                End If
            End If
            ' Accepted for Profil: "P", two digits, "V", eight digits, 12 characters in all.
            If Left$(hlava, 1) = "P" And hlava.Length = 12 And Mid$(hlava, 4, 1) = "V" Then
                aliasVZ = Mid$(hlava, 2, 2)
                If NumbersOnly(aliasVZ) Then
                    aliasVZ = Mid$(hlava, 5, 8)
                    If NumbersOnly(aliasVZ) Then
                        _Profil = hlava
                        Exit Sub
                    End If
                End If
            End If
            ' The 15-character form is "T", five digits, "V", eight digits. The 17-character form
            ' is "T", three digits, "/", two digits, "/V", eight digits, stored with both slashes
            ' removed. For example, "T001/21/V00000123" becomes "T00121V00000123", which is the
            ' 15-character form.
            If Left$(hlava, 1) = "T" Then
                If hlava.Length = 15 Then
                    If Mid$(hlava, 7, 1) = "V" Then
                        aliasVZ = Mid$(hlava, 2, 5)
                        If NumbersOnly(aliasVZ) Then
                            aliasVZ = Mid$(hlava, 8, 8)
                            If NumbersOnly(aliasVZ) Then
                                _ETrziste = hlava
                                Exit Sub
                            End If
                        End If
                    End If
                ElseIf hlava.Length = 17 Then
                    If Mid$(hlava, 5, 1) = "/" And Mid$(hlava, 8, 2) = "/V" Then
                        aliasVZ = Mid$(hlava, 2, 3)
                        If NumbersOnly(aliasVZ) Then
                            aliasVZ = Mid$(hlava, 6, 2)
                            If NumbersOnly(aliasVZ) Then
                                aliasVZ = Mid$(hlava, 10, 8)
                                If NumbersOnly(aliasVZ) Then
                                    _ETrziste = (Mid$(hlava, 1, 4) + Mid$(hlava, 6, 2) + Mid$(hlava, 9, 9))
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Same two layouts as the "T" codes, but with the prefix "N006". The 17-character form
            ' is compacted the same way before it is stored in NEN.
            If Left$(hlava, 4) = "N006" Then
                If hlava.Length = 15 Then
                    If Mid$(hlava, 7, 1) = "V" Then
                        aliasVZ = Mid$(hlava, 5, 2)
                        If NumbersOnly(aliasVZ) Then
                            aliasVZ = Mid$(hlava, 8, 8)
                            If NumbersOnly(aliasVZ) Then
                                _NEN = hlava
                                Exit Sub
                            End If
                        End If
                    End If
                ElseIf hlava.Length = 17 Then
                    If Mid$(hlava, 5, 1) = "/" And Mid$(hlava, 8, 2) = "/V" Then
                        aliasVZ = Mid$(hlava, 6, 2)
                        If NumbersOnly(aliasVZ) Then
                            aliasVZ = Mid$(hlava, 10, 8)
                            If NumbersOnly(aliasVZ) Then
                                _NEN = (Mid$(hlava, 1, 4) + Mid$(hlava, 6, 2) + Mid$(hlava, 9, 9))
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Jinak to nezna
            _Nazev = text
        End Sub

        ''' <summary>
        ''' Returns True only for a non-empty string made entirely of the characters 0 to 9. Signs,
        ''' spaces and decimal points make it False.
        ''' </summary>
        Private Function NumbersOnly(text As String) As Boolean
            Dim i As Integer
            Dim code As Integer
            Dim length As Integer
            If text = String.Empty Then
                Return False
            End If
            length = text.Length()
            For i = 1 To length
                code = Asc(CChar(Mid$(text, i, 1)))
                If Not (code >= Asc(CChar("0")) And code <= Asc(CChar("9"))) Then
                    Return False
                End If
            Next
            Return True
        End Function
    End Class
#End Region

#Region "Vycty"
    ''' <summary>
    ''' Row numbers of part V.
    ''' </summary>
    Public Enum ERadkyCastV As Integer
        PocZustatek = 5010
        PrijmyCelkem = 5020
        VydajeCelkem = 5040
        KonecnyZustatek = 5060
        Financovani = 5070
    End Enum

    ''' <summary>
    ''' A to F share their values with Cast1 to Cast6. For such a value, Enum.ToString may return
    ''' either name, so compare by value, not by name.
    ''' </summary>
    Public Enum EVykazPKP As Integer
        Zadny = 0
        Cast1 = 1
        Cast2 = 2
        Cast3 = 3
        Cast4 = 4
        Cast5 = 5
        Cast6 = 6
        ' The same values under the names the main program (058) uses.
        A = Cast1
        B = Cast2
        C = Cast3
        D = Cast4
        E = Cast5
        F = Cast6
    End Enum

    ''' <summary>
    ''' CastXVII and Zadny have no alias; CastXIII is the part requested when the part XIII rows are
    ''' read.
    ''' </summary>
    Public Enum EVykazPap As Integer
        Zadny = 0
        Souhrn = 1
        CastX = 10
        CastXI = 11
        CastXII = 12
        CastXIII = 13
        CastXIV = 14
        CastXV = 15
        CastXVI = 16
        CastXVII = 17
        ' The same values under the names the main program (058) uses.
        Pap = Souhrn
        A1 = CastX
        A2 = CastXI
        A3 = CastXII
        A4 = CastXIII
        A5 = CastXIV
        A6 = CastXV
        A7 = CastXVI
    End Enum
#End Region

End Class
