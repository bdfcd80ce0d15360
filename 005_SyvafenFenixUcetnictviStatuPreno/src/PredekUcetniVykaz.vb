''' <summary>
''' Abstract base for a single accounting report: it holds the report's identity (year, period, IČO,
''' type), audit fields and contact persons, and serves them to grid views through two interfaces.
''' The action list and the last action are loaded lazily through hooks the subclass implements. For
''' two header types, the contact person set through SetOsobaKontaktni is split on ";" into two
''' people: filler and checker, or contact and budget contact. DejDatumVykazu picks a report date by
''' report type and period, and falls back to the last day of the period.
''' </summary>
Public MustInherit Class PredekUcetniVykaz
    Implements Csuis.Base.IVykazHlavickaOsobaKontaktni
    Implements Csuis.Base.IVykazHlavickaOsobaKontaktniRozpocet
    Implements Csuis.Base.IVykazHlavickaOsobaOdpovedna
    Implements IUcetniVykazGridView, IUcetniVykazPkzGridView

    Protected Friend Shared ReadOnly NEZADANY_DATUM As DateTime = #1/1/1990#

    Public Const DATUM_FORMAT_CZECH As String = "dd.MM.yyyy HH:mm:ss"
    Public Const DATUM_FORMAT_CZECH_BEZ_ODDELOVACU As String = "ddMMyyyy"
    Public Const ICO_FORMAT As String = "00000000"

#Region "proměnné"

    Protected _ID As Integer
    Protected _Rok As Short
    Protected _Obdobi As Short
    Protected _Ico As String
    Protected _InterniCisloTypu As TypVykazu.EOznaceniTypu
    Protected _LoginSestaveni As String
    Protected _CasSestaveni As DateTime
    Protected _DatumVykazu As DateTime?
    Protected _TerminZaslani As DateTime?
    Protected _LoginVytvoreni As String
    Protected _OkamzikVytvoreni As DateTime?

    Protected _IdXmlZprava As Integer

    ''' <summary>
    ''' Cache for AkceVykazuList; Nothing means not loaded yet.
    ''' </summary>
    Protected _AkceVykazuList As List(Of AkceVykazu)

    ''' <summary>
    ''' Cache for PosledniAkce; Nothing means not loaded yet.
    ''' </summary>
    Protected _PosledniAkce As AkceVykazu

    ''' <summary>
    ''' The person objects are created with the instance, but the setters still recreate any that
    ''' was set to Nothing.
    ''' </summary>
    Protected _OsobaKontaktni As New Csuis.Vykazy.OsobaKontaktni
    Protected _OsobaVyplnujici As New Csuis.Vykazy.OsobaVyplnujici
    Protected _OsobaKontrolujici As New Csuis.Vykazy.OsobaKontrolujici
    Protected _OsobaKontaktniRozpocet As New Csuis.Vykazy.OsobaKontaktniRozpocet
#End Region

    ''' <summary>
    ''' Called by AkceVykazuList only while the cache is Nothing, so returning Nothing makes every
    ''' later access call it again.
    ''' </summary>
    Protected MustOverride Function DejAkceVykazu() As List(Of AkceVykazu)

    Protected MustOverride Function DejPosledniAkciVykazu() As AkceVykazu

    ''' <summary>
    ''' Returns Nothing when the header has no date, and DejDatumVykazu then falls back to the
    ''' period date.
    ''' </summary>
    Friend MustOverride Function DejDatumVykazuPodleHlavicky() As DateTime?

#Region "Vlastnosti"

    ReadOnly Property ID As Integer Implements IUcetniVykazGridView.ID, IUcetniVykazPkzGridView.ID
        Get
            Return _ID
        End Get
    End Property

    ReadOnly Property Rok As Short Implements IUcetniVykazGridView.Rok
        Get
            Return _Rok
        End Get
    End Property

    ReadOnly Property Obdobi As Short Implements IUcetniVykazGridView.Obdobi
        Get
            Return _Obdobi
        End Get
    End Property

    ReadOnly Property Ico As String Implements IUcetniVykazGridView.Ico, IUcetniVykazPkzGridView.Ico
        Get
            ' Val reads the leading number of the stored IČO and Format pads it to eight digits,
            ' e.g. "12345" becomes "00012345"; text that does not start with a digit gives
            ' "00000000".
            Return Format(Val(_Ico), ICO_FORMAT)
        End Get
    End Property

    ReadOnly Property InterniCisloTypu As TypVykazu.EOznaceniTypu
        Get
            Return _InterniCisloTypu
        End Get
    End Property

    ReadOnly Property OznaceniTypu As String Implements IUcetniVykazGridView.OznaceniTypu, IUcetniVykazPkzGridView.OznaceniTypu
        Get
            ' The two PKZ variants get display labels here; every other type shows its enum member
            ' name.
            If _InterniCisloTypu = TypVykazu.EOznaceniTypu.PKZ_Z Then Return "PKZ-ž"
            If _InterniCisloTypu = TypVykazu.EOznaceniTypu.PKZ_V Then Return "PKZ-v"
            Return _InterniCisloTypu.ToString
        End Get
    End Property

    ReadOnly Property LoginSestaveni As String Implements IUcetniVykazGridView.LoginSestaveni
        Get
            Return _LoginSestaveni
        End Get
    End Property

    ReadOnly Property CasSestaveni As DateTime Implements IUcetniVykazGridView.CasSestaveni
        Get
            Return _CasSestaveni
        End Get
    End Property

    ReadOnly Property LoginVytvoreni As String Implements IUcetniVykazPkzGridView.LoginVytvoreni
        Get
            Return _LoginVytvoreni
        End Get
    End Property

    ReadOnly Property TerminZaslani As DateTime? Implements IUcetniVykazPkzGridView.TerminZaslani
        Get
            Return _TerminZaslani
        End Get
    End Property

    ReadOnly Property OkamzikVytvoreni As DateTime? Implements IUcetniVykazPkzGridView.OkamzikVytvoreni
        Get
            Return _OkamzikVytvoreni
        End Get
    End Property

    Public ReadOnly Property IdXmlZprava As Integer
        Get
            Return _IdXmlZprava
        End Get
    End Property

    Public ReadOnly Property AkceVykazuList As List(Of AkceVykazu)
        Get
            ' The cached list itself is returned, so changes a caller makes to it are seen by
            ' later readers of this property.
            If _AkceVykazuList Is Nothing Then
                _AkceVykazuList = DejAkceVykazu()
            End If
            Return _AkceVykazuList
        End Get
    End Property

    ReadOnly Property DatumVykazu As DateTime? Implements IUcetniVykazPkzGridView.DatumVykazu
        Get
            Return _DatumVykazu
        End Get
    End Property

    ReadOnly Property PosledniAkce As AkceVykazu Implements IUcetniVykazGridView.PosledniAkce, IUcetniVykazPkzGridView.PosledniAkce
        Get
            ' Same lazy pattern as AkceVykazuList: DejPosledniAkciVykazu runs on first access and
            ' again only while it returns Nothing.
            If _PosledniAkce Is Nothing Then
                _PosledniAkce = DejPosledniAkciVykazu()
            End If
            Return _PosledniAkce
        End Get
    End Property

    ReadOnly Property OsobaKontaktni As Csuis.Vykazy.OsobaKontaktni Implements IUcetniVykazGridView.OsobaKontaktni, IUcetniVykazPkzGridView.OsobaKontaktni
        Get
            Return _OsobaKontaktni
        End Get
    End Property
#End Region


    Public Function GetOsobaKontaktni() As Csuis.Base.IOsobaKontaktni Implements Csuis.Base.IVykazHlavickaOsobaKontaktni.GetOsobaKontaktni
        Return _OsobaKontaktni
    End Function

    Public Sub SetOsobaKontaktni(jmeno As String, email As String, telefon As String) Implements Csuis.Base.IVykazHlavickaOsobaKontaktni.SetOsobaKontaktni
        ' The raw values must be stored first, because both helpers below read them back from
        ' OsobaKontaktni and split them on ";".
        _SetOsobaKontaktni(jmeno, email, telefon)

        If TypVykazu.TypHlavicky_VykazUcetStatniZaverecnyHlavickaType(InterniCisloTypu) Then
            zpracujOsobaKontaktniProVykazUcetStatniZaverecnyHlavickaType()
            ' After the split, the contact person is overwritten with the filler's values, so it
            ' no longer holds the ";"-joined pair.
            _OsobaKontaktni.JmenoValue = _OsobaVyplnujici.JmenoValue
            _OsobaKontaktni.EmailValue = _OsobaVyplnujici.EmailValue
            _OsobaKontaktni.TelefonValue = _OsobaVyplnujici.TelefonValue
        ElseIf TypVykazu.TypHlavicky_VykazFin212M2026HlavickaType(InterniCisloTypu) Then
            ' This helper writes the first part back into the contact person itself and the second
            ' part into the budget contact.
            zpracujOsobaKontaktniProVykazFin212M2026()
        End If
    End Sub

    ''' <summary>
    ''' Sets the contact person without the type-specific splitting, so the Fin212 helper can call
    ''' it without re-entering SetOsobaKontaktni.
    ''' </summary>
    Private Sub _SetOsobaKontaktni(jmeno As String, email As String, telefon As String)
        If _OsobaKontaktni Is Nothing Then _OsobaKontaktni = New Csuis.Vykazy.OsobaKontaktni
        _OsobaKontaktni.JmenoValue = jmeno
        _OsobaKontaktni.EmailValue = email
        ' Spaces are removed from the phone number, e.g. "603 123 456" becomes "603123456";
        ' Nothing or an empty string is stored unchanged.
        If Not String.IsNullOrEmpty(telefon) Then
            _OsobaKontaktni.TelefonValue = telefon.Replace(" ", "")
        Else
            _OsobaKontaktni.TelefonValue = telefon
        End If
    End Sub

    Public Function GetOsobaVyplnujici() As Csuis.Base.IOsobaOdpovedna Implements Csuis.Base.IVykazHlavickaOsobaOdpovedna.GetOsobaVyplnujici
        Return _OsobaVyplnujici
    End Function

    Public Sub SetOsobaVyplnujici(jmeno As String, email As String, telefon As String) Implements Csuis.Base.IVykazHlavickaOsobaOdpovedna.SetOsobaVyplnujici
        If _OsobaVyplnujici Is Nothing Then _OsobaVyplnujici = New Csuis.Vykazy.OsobaVyplnujici
        _OsobaVyplnujici.JmenoValue = jmeno
        _OsobaVyplnujici.EmailValue = email
        If Not String.IsNullOrEmpty(telefon) Then
            _OsobaVyplnujici.TelefonValue = telefon.Replace(" ", "")
        Else
            _OsobaVyplnujici.TelefonValue = telefon
        End If
    End Sub

    Public Function GetOsobaKontrolujici() As Csuis.Base.IOsobaOdpovedna Implements Csuis.Base.IVykazHlavickaOsobaOdpovedna.GetOsobaKontrolujici
        Return _OsobaKontrolujici
    End Function

    Public Sub SetOsobaKontrolujici(jmeno As String, email As String, telefon As String) Implements Csuis.Base.IVykazHlavickaOsobaOdpovedna.SetOsobaKontrolujici
        If _OsobaKontrolujici Is Nothing Then _OsobaKontrolujici = New Csuis.Vykazy.OsobaKontrolujici
        _OsobaKontrolujici.JmenoValue = jmeno
        _OsobaKontrolujici.EmailValue = email
        If Not String.IsNullOrEmpty(telefon) Then
            _OsobaKontrolujici.TelefonValue = telefon.Replace(" ", "")
        Else
            _OsobaKontrolujici.TelefonValue = telefon
        End If
    End Sub

    Public Function GetOsobaKontaktniRozpocet() As Csuis.Base.IOsobaKontaktni Implements Csuis.Base.IVykazHlavickaOsobaKontaktniRozpocet.GetOsobaKontaktniRozpocet
        Return _OsobaKontaktniRozpocet
    End Function

    Public Sub SetOsobaKontaktniRozpocet(jmeno As String, email As String, telefon As String) Implements Csuis.Base.IVykazHlavickaOsobaKontaktniRozpocet.SetOsobaKontaktniRozpocet
        If _OsobaKontaktniRozpocet Is Nothing Then _OsobaKontaktniRozpocet = New Csuis.Vykazy.OsobaKontaktniRozpocet
        _OsobaKontaktniRozpocet.JmenoValue = jmeno
        _OsobaKontaktniRozpocet.EmailValue = email
        If Not String.IsNullOrEmpty(telefon) Then
            _OsobaKontaktniRozpocet.TelefonValue = telefon.Replace(" ", "")
        Else
            _OsobaKontaktniRozpocet.TelefonValue = telefon
        End If
    End Sub


    ''' <summary>
    ''' Picks the report date by type. SR and RNV use 31 January of Rok. SEZK in period 1, and PUZV,
    ''' PTR or VVS in periods 1 or 2, use 31 December of the previous year. PKZ_V returns the header
    ''' DatumVykazu and needs it to have a value, because Nullable.Value throws
    ''' InvalidOperationException otherwise. PKP and its variants prefer the subclass header date
    ''' and fall back to the period date. All other types use the period date.
    ''' </summary>
    Public Function DejDatumVykazu() As DateTime
        If InterniCisloTypu = TypVykazu.EOznaceniTypu.SR Or InterniCisloTypu = TypVykazu.EOznaceniTypu.RNV Then
            Return New DateTime(Rok, 1, 31)

        ElseIf InterniCisloTypu = TypVykazu.EOznaceniTypu.SEZK And Obdobi = 1 Then
            ' e.g. SEZK with Rok 2024 and Obdobi 1 gives 31.12.2023.
            Return New DateTime(Rok - 1, 12, 31)

        ElseIf (InterniCisloTypu = TypVykazu.EOznaceniTypu.PUZV _
                    Or InterniCisloTypu = TypVykazu.EOznaceniTypu.PTR _
                    Or InterniCisloTypu = TypVykazu.EOznaceniTypu.VVS) _
                And (Obdobi = 1 Or Obdobi = 2) Then
            Return New DateTime(Rok - 1, 12, 31)

        ElseIf InterniCisloTypu = TypVykazu.EOznaceniTypu.PKZ_V Then
            'V PKZ vlastní u SR platí DatumVykazu dle vyplněného formuláře

            Return DatumVykazu.Value

        ElseIf TypVykazu.DejObecnyTypVykazu(InterniCisloTypu) = TypVykazu.EOznaceniTypu.PKP Then
            'u PKP (včetně podvariant) vždy primarně DatumVykazu dle formuláře

            Return If(DejDatumVykazuPodleHlavicky(), DejDatumVykazuPodleObdobi())
        Else
            ' The default for types not handled above.
            Return DejDatumVykazuPodleObdobi()
        End If
    End Function

    ''' <summary>
    ''' Returns the last day of the period's month, found by adding one month to the first day and
    ''' then subtracting one day.
    ''' </summary>
    Public Function DejDatumVykazuPodleObdobi() As DateTime
        Dim mesicVykazu As Short
        ' Period 13 is treated as December; a value outside 1 to 13 makes the DateTime constructor
        ' throw ArgumentOutOfRangeException.
        mesicVykazu = IIf(Obdobi = 13, 12, Obdobi)
        Dim d As New DateTime(Rok, mesicVykazu, 1)
        d = DateAdd(DateInterval.Month, 1, d)
        ' e.g. Rok 2024, Obdobi 2: 1.2.2024 plus one month is 1.3.2024, minus one day is
        ' 29.2.2024; Obdobi 13 gives 31.12.2024.
        d = DateAdd(DateInterval.Day, -1, d)
        Return d
    End Function

    ''' <summary>
    ''' Splits the ";"-separated contact person into the filler (first part) and the checker (second
    ''' part); parts after the second are ignored.
    ''' </summary>
    Private Sub zpracujOsobaKontaktniProVykazUcetStatniZaverecnyHlavickaType()
        ' With no contact person, both people are cleared to empty strings.
        If OsobaKontaktni Is Nothing Then
            SetOsobaVyplnujici(String.Empty, String.Empty, String.Empty)
            SetOsobaKontrolujici(String.Empty, String.Empty, String.Empty)
        Else

            Dim arrJmeno As String() = Split(OsobaKontaktni.JmenoValue, ";")
            Dim horniMezJmen As Integer = UBound(arrJmeno)
            ' A single name is copied to both people, e.g. "Novák" fills both filler and checker.
            If horniMezJmen = 0 Then
                ReDim Preserve arrJmeno(1)
                arrJmeno(1) = arrJmeno(0)
            End If
            Dim arrEmail As String() = Split(OsobaKontaktni.EmailValue, ";")
            ' A single e-mail is copied to the checker only when the name was also single; with
            ' names "A;B" and e-mail "x", the checker's e-mail stays Nothing.
            If UBound(arrEmail) = 0 Then
                ReDim Preserve arrEmail(1)
                If horniMezJmen = 0 Then
                    arrEmail(1) = arrEmail(0)
                End If
            End If
            Dim arrTelefon As String() = Split(OsobaKontaktni.TelefonValue, ";")
            ' Phone follows the same rule as e-mail: copied only when there was a single name,
            ' otherwise the second slot stays Nothing.
            If UBound(arrTelefon) = 0 Then
                ReDim Preserve arrTelefon(1)
                If horniMezJmen = 0 Then
                    arrTelefon(1) = arrTelefon(0)
                End If
            End If
            ' The setters also strip spaces from each phone part.
            SetOsobaVyplnujici(arrJmeno(0), arrEmail(0), arrTelefon(0))
            SetOsobaKontrolujici(arrJmeno(1), arrEmail(1), arrTelefon(1))
        End If
    End Sub

    ''' <summary>
    ''' Same split as for the closing-statement header, but the first part goes back into the
    ''' contact person and the second into the budget contact person.
    ''' </summary>
    Private Sub zpracujOsobaKontaktniProVykazFin212M2026()
        If OsobaKontaktni Is Nothing Then
            ' _SetOsobaKontaktni is used instead of the public setter, which would run this same
            ' branch again and recurse without end.
            _SetOsobaKontaktni(String.Empty, String.Empty, String.Empty)
            SetOsobaKontaktniRozpocet(String.Empty, String.Empty, String.Empty)
        Else
            Dim arrJmeno As String() = Split(OsobaKontaktni.JmenoValue, ";")
            Dim horniMezJmen As Integer = UBound(arrJmeno)
            ' A single name is copied to the budget contact as well.
            If horniMezJmen = 0 Then
                ReDim Preserve arrJmeno(1)
                arrJmeno(1) = arrJmeno(0)
            End If
            Dim arrEmail As String() = Split(OsobaKontaktni.EmailValue, ";")
            ' As for the checker, a single e-mail or phone is copied only when the name was single
            ' too.
            If UBound(arrEmail) = 0 Then
                ReDim Preserve arrEmail(1)
                If horniMezJmen = 0 Then
                    arrEmail(1) = arrEmail(0)
                End If
            End If
            Dim arrTelefon As String() = Split(OsobaKontaktni.TelefonValue, ";")
            If UBound(arrTelefon) = 0 Then
                ReDim Preserve arrTelefon(1)
                If horniMezJmen = 0 Then
                    arrTelefon(1) = arrTelefon(0)
                End If
            End If
            ' This replaces the ";"-joined contact with just its first part.
            _SetOsobaKontaktni(arrJmeno(0), arrEmail(0), arrTelefon(0))
            SetOsobaKontaktniRozpocet(arrJmeno(1), arrEmail(1), arrTelefon(1))
        End If
    End Sub
End Class
