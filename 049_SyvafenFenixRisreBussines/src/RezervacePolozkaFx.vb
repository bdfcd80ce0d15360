''' <summary>
''' Holds one reservation line as fixed data and converts it into the line types of two web-service
''' contracts, WsRisre and WsRisre031. All values arrive through the constructor, in the column
''' order that RezervacePolozkaFxList reads them. They are exposed only through read-only
''' properties, so an instance does not change after creation. DejPolozkuRezervaceRis and
''' DejPolozkuRezervaceRis031 apply the same mapping. Optional code fields whose text Val reads as
''' zero are sent as Nothing, and the multi-year reference is sent only when a multi-year number is
''' present. AE, Str and Zp expose the three accounting-limit numbers as zero-padded text.
''' </summary>
Public Class RezervacePolozkaFx

    Private _IdRezervace As Integer                         ' ID rezervace
    Private _CisloRadku As Short                            ' Ciselna rada
    ''' <summary>
    ''' Nothing here leaves out the whole multi-year reference in both conversion methods. An empty
    ''' string does not, because the check is Is Nothing.
    ''' </summary>
    Private _ViceletaCislo As String                        ' Cislo vicelety
    ''' <summary>
    ''' This is read only when _ViceletaCislo is not Nothing. With no value, the multi-year
    ''' reference is sent without a line number.
    ''' </summary>
    Private _ViceletaRadek As Nullable(Of Short)            ' Ciselna rada vicelety
    Private _DatumSplatnosti As Date                        ' Datum splatnosti
    Private _Castka As Decimal                              ' Castka
    Private _KodMeny As String                              ' Kod meny
    Private _TextRadku As String                            ' Text radku
    ''' <summary>
    ''' FinancniMistoRis, ParagrafRis, PolozkaRis and PvsRis are always copied into the service
    ''' line, even when empty or Nothing.
    ''' </summary>
    Private _FinancniMistoRis As String                     ' Kod rozpoctoveho mista
    ''' <summary>
    ''' This code is optional in the service line, like _EdsRis, _UcelRis, _ZazpRis,
    ''' _UzemniJednotkaRis and _UzRis. A value that Val reads as 0 is sent as Nothing, such as
    ''' "000", "" or text without leading digits.
    ''' </summary>
    Private _ZdrojRis As String                             ' Zdroj
    Private _ParagrafRis As String                          ' Paragraf
    Private _PolozkaRis As String                           ' Rozpoctova polozka
    Private _EdsRis As String                               ' EDS/SMVS
    Private _PvsRis As String                               ' Kod PVS
    Private _UcelRis As String                              ' Kod ucelu
    Private _ZazpRis As String                              ' Jednotka zaznamova
    Private _UzemniJednotkaRis As String                    ' Kod uzem jednotky
    Private _UzRis As String                                ' Znak ucelovy
    ''' <summary>
    ''' Neither conversion method sends these four amounts, the two status fields or KodMeny. They
    ''' are only exposed through properties.
    ''' </summary>
    Private _CastkaBlokaceKdf As Decimal                    ' Castka blokace KDF
    Private _CastkaVyuzitaKdf As Decimal                    ' Castka vyuzita KDF
    Private _CastkaVyuzitaBan As Decimal                    ' Castka vyuzita BAN
    Private _CastkaPreuctovani As Decimal                   ' Castka preuctovani
    Private _StavRis As String                              ' Stav radku v RISu
    Private _StavEkis As String                             ' Stav radku v EKISu
    ''' <summary>
    ''' The three limit numbers are also exposed as zero-padded text by AE, Str and Zp.
    ''' </summary>
    Private _UcLimitAkce As Integer                         ' Ucetni limit - akce
    Private _UcLimitOrg As Integer                          ' Ucetni limit - org
    Private _UcLimitZazp As Short                           ' Ucetni limit - zazp

    ''' <summary>
    ''' Arguments are taken by position. StavEkis comes before StavRis here, although the fields are
    ''' declared the other way round. Callers must keep this order, as RezervacePolozkaFxList does
    ''' by passing radek_stav_ekis before radek_stav_ris. No argument is checked or changed.
    ''' </summary>
    Public Sub New(ByVal IdRezervace As Integer, _
                   ByVal CisloRadku As Short, _
                   ByVal ViceletaCislo As String, _
                   ByVal ViceletaRadek As Nullable(Of Short), _
                   ByVal DatumSplatnosti As Date, _
                   ByVal Castka As Decimal, _
                   ByVal KodMeny As String, _
                   ByVal TextRadku As String, _
                   ByVal FinancniMistoRis As String, _
                   ByVal ZdrojRis As String, _
                   ByVal ParagrafRis As String, _
                   ByVal PolozkaRis As String, _
                   ByVal EdsRis As String, _
                   ByVal PvsRis As String, _
                   ByVal UcelRis As String, _
                   ByVal ZazpRis As String, _
                   ByVal UzemniJednotkaRis As String, _
                   ByVal UzRis As String, _
                   ByVal CastkaBlokaceKdf As Decimal, _
                   ByVal CastkaVyuzitaKdf As Decimal, _
                   ByVal CastkaVyuzitaBan As Decimal, _
                   ByVal CastkaPreuctovani As Decimal, _
                   ByVal StavEkis As String, _
                   ByVal StavRis As String, _
                   ByVal UcLimitAkce As Integer, _
                   ByVal UcLimitOrg As Integer, _
                   ByVal UcLimitZazp As Short)

        _IdRezervace = IdRezervace
        _CisloRadku = CisloRadku
        _ViceletaCislo = ViceletaCislo
        _ViceletaRadek = ViceletaRadek
        _DatumSplatnosti = DatumSplatnosti
        _Castka = Castka
        _KodMeny = KodMeny
        _TextRadku = TextRadku
        _FinancniMistoRis = FinancniMistoRis
        _ZdrojRis = ZdrojRis
        _ParagrafRis = ParagrafRis
        _PolozkaRis = PolozkaRis
        _EdsRis = EdsRis
        _PvsRis = PvsRis
        _UcelRis = UcelRis
        _ZazpRis = ZazpRis
        _UzemniJednotkaRis = UzemniJednotkaRis
        _UzRis = UzRis
        _CastkaBlokaceKdf = CastkaBlokaceKdf
        _CastkaVyuzitaKdf = CastkaVyuzitaKdf
        _CastkaVyuzitaBan = CastkaVyuzitaBan
        _CastkaPreuctovani = CastkaPreuctovani
        _StavRis = StavRis
        _StavEkis = StavEkis
        _UcLimitAkce = UcLimitAkce
        _UcLimitOrg = UcLimitOrg
        _UcLimitZazp = UcLimitZazp

    End Sub

    Public ReadOnly Property IdRezervace() As Integer
        Get
            Return _IdRezervace
        End Get
    End Property

    Public ReadOnly Property CisloRadku() As Short
        Get
            Return _CisloRadku
        End Get
    End Property

    Public ReadOnly Property ViceletaCislo() As String
        Get
            Return _ViceletaCislo
        End Get
    End Property

    Public ReadOnly Property ViceletaRadek() As Nullable(Of Short)
        Get
            Return _ViceletaRadek
        End Get
    End Property

    Public ReadOnly Property DatumSplatnosti() As Date
        Get
            Return _DatumSplatnosti
        End Get
    End Property

    Public ReadOnly Property Castka() As Decimal
        Get
            Return _Castka
        End Get
    End Property

    Public ReadOnly Property KodMeny() As String
        Get
            Return _KodMeny
        End Get
    End Property

    Public ReadOnly Property TextRadku() As String
        Get
            Return _TextRadku
        End Get
    End Property

    Public ReadOnly Property FinancniMistoRis() As String
        Get
            Return _FinancniMistoRis
        End Get
    End Property

    Public ReadOnly Property ZdrojRis() As String
        Get
            Return _ZdrojRis
        End Get
    End Property

    Public ReadOnly Property ParagrafRis() As String
        Get
            Return _ParagrafRis
        End Get
    End Property

    Public ReadOnly Property PolozkaRis() As String
        Get
            Return _PolozkaRis
        End Get
    End Property

    Public ReadOnly Property EdsRis() As String
        Get
            Return _EdsRis
        End Get
    End Property

    Public ReadOnly Property PvsRis() As String
        Get
            Return _PvsRis
        End Get
    End Property

    Public ReadOnly Property UcelRis() As String
        Get
            Return _UcelRis
        End Get
    End Property

    Public ReadOnly Property ZazpRis() As String
        Get
            Return _ZazpRis
        End Get
    End Property

    Public ReadOnly Property UzemniJednotkaRis() As String
        Get
            Return _UzemniJednotkaRis
        End Get
    End Property

    Public ReadOnly Property UzRis() As String
        Get
            Return _UzRis
        End Get
    End Property

    Public ReadOnly Property CastkaBlokaceKdf() As Decimal
        Get
            Return _CastkaBlokaceKdf
        End Get
    End Property

    Public ReadOnly Property CastkaVyuzitaKdf() As Decimal
        Get
            Return _CastkaVyuzitaKdf
        End Get
    End Property

    Public ReadOnly Property CastkaVyuzitaBan() As Decimal
        Get
            Return _CastkaVyuzitaBan
        End Get
    End Property

    Public ReadOnly Property CastkaPreuctovani() As Decimal
        Get
            Return _CastkaPreuctovani
        End Get
    End Property

    Public ReadOnly Property StavRis() As String
        Get
            Return _StavRis
        End Get
    End Property

    Public ReadOnly Property StavEkis() As String
        Get
            Return _StavEkis
        End Get
    End Property


    Public ReadOnly Property UcLimitAkce() As Integer
        Get
            Return _UcLimitAkce
        End Get
    End Property

    Public ReadOnly Property UcLimitOrg() As Integer
        Get
            Return _UcLimitOrg
        End Get
    End Property

    Public ReadOnly Property UcLimitZazp() As Short
        Get
            Return _UcLimitZazp
        End Get
    End Property

    ''' <summary>
    ''' Pads the action limit number to at least four digits, e.g. 42 gives "0042". A number with
    ''' more digits, such as 12345, is returned in full.
    ''' </summary>
    Public ReadOnly Property AE() As String
        Get
            Return Format(_UcLimitAkce, "0000")
        End Get
    End Property

    ''' <summary>
    ''' Pads the org limit number the same way, e.g. 7 gives "0007".
    ''' </summary>
    Public ReadOnly Property Str() As String
        Get
            Return Format(_UcLimitOrg, "0000")
        End Get
    End Property

    ''' <summary>
    ''' Pads to three digits only, e.g. 5 gives "005".
    ''' </summary>
    Public ReadOnly Property Zp() As String
        Get
            Return Format(_UcLimitZazp, "000")
        End Get
    End Property

    ''' <summary>
    ''' Builds a WsRisre line from this object's values. It writes .Value straight into the nested
    ''' members of the new RezervacePolozkaType without creating them first, unlike the 031 variant.
    ''' An optional member is replaced with Nothing when its code is absent.
    ''' </summary>
    Public Function DejPolozkuRezervaceRis() As WsRisre.RezervacePolozkaType

        Dim PolozkaRezervace As New WsRisre.RezervacePolozkaType()

        With PolozkaRezervace
            .Castka.Value = Castka
            ' The line number goes out as text, e.g. 3 becomes "3".
            .Cislo.Value = CisloRadku.ToString()
            ' Val reads only leading numeric characters, so "0", "00" or "" send the action code
            ' as Nothing. "0123" is sent as "0123" unchanged, because the original string is
            ' assigned, not the parsed number.
            If Val(EdsRis) = 0 Then
                .EdsSmvsAkce = Nothing
            Else
                .EdsSmvsAkce.Value = EdsRis
            End If
            If Val(UzemniJednotkaRis) = 0 Then
                .JednotkaUzemni = Nothing
            Else
                .JednotkaUzemni.Value = UzemniJednotkaRis
            End If
            If Val(ZazpRis) = 0 Then
                .JednotkaZaznamova = Nothing
            Else
                .JednotkaZaznamova.Value = ZazpRis
            End If
            .MistoFinancni.Value = FinancniMistoRis
            .Paragraf.Value = ParagrafRis
            .PolozkaRozpoctova.Value = PolozkaRis

            ' The multi-year reference is filled only when a multi-year number exists. Its line
            ' number is added only when ViceletaRadek has a value, e.g. 2 gives PolozkaCislo "2".
            If ViceletaCislo Is Nothing Then
                .ReferenceRezervaceViceleta = Nothing
            Else
                .ReferenceRezervaceViceleta.Cislo.Value = ViceletaCislo
                If Not ViceletaRadek.HasValue Then
                    .ReferenceRezervaceViceleta.PolozkaCislo = Nothing
                Else
                    .ReferenceRezervaceViceleta.PolozkaCislo.Value = ViceletaRadek.ToString()
                End If
            End If

            ' The due date is passed as a Date value, not as text.
            .SplatnostDatum.Value = DatumSplatnosti
            .StrukturaPrijmovaVydajova.Value = PvsRis
            .Text.Value = TextRadku
            If Val(UcelRis) = 0 Then
                .Ucel = Nothing
            Else
                .Ucel.Value = UcelRis
            End If
            If Val(ZdrojRis) = 0 Then
                .Zdroj = Nothing
            Else
                .Zdroj.Value = ZdrojRis
            End If
            If Val(UzRis) = 0 Then
                .ZnakUcelovy = Nothing
            Else
                .ZnakUcelovy.Value = UzRis
            End If

        End With

        Return PolozkaRezervace

    End Function

    ''' <summary>
    ''' Applies the same mapping as DejPolozkuRezervaceRis for the WsRisre031 contract. Here each
    ''' nested member is created with New before its Value is set, so only the members chosen here
    ''' are non-Nothing in the result. A change to the mapping rules has to be made in both methods
    ''' to keep the two contracts in step.
    ''' </summary>
    Public Function DejPolozkuRezervaceRis031() As WsRisre031.RezervacePolozkaType

        Dim PolozkaRezervace As New WsRisre031.RezervacePolozkaType()

        With PolozkaRezervace
            .Castka = New WsRisre031.CastkaType
            .Castka.Value = Castka
            .Cislo = New WsRisre031.RezervacePolozkaCisloType
            .Cislo.Value = CisloRadku.ToString()
            If Val(EdsRis) = 0 Then
                .EdsSmvsAkce = Nothing
            Else
                ' The member is created only on the non-zero branch, so an absent code leaves no
                ' empty element.
                .EdsSmvsAkce = New WsRisre031.EdsSmvsAkce1Type
                .EdsSmvsAkce.Value = EdsRis
            End If
            If Val(UzemniJednotkaRis) = 0 Then
                .JednotkaUzemni = Nothing
            Else
                .JednotkaUzemni = New WsRisre031.JednotkaUzemni1Type
                .JednotkaUzemni.Value = UzemniJednotkaRis
            End If
            If Val(ZazpRis) = 0 Then
                .JednotkaZaznamova = Nothing
            Else
                .JednotkaZaznamova = New WsRisre031.JednotkaZaznamova1Type
                .JednotkaZaznamova.Value = ZazpRis
            End If
            .MistoFinancni = New WsRisre031.MistoFinancniType
            .MistoFinancni.Value = FinancniMistoRis
            .Paragraf = New WsRisre031.ParagrafType
            .Paragraf.Value = ParagrafRis
            .PolozkaRozpoctova = New WsRisre031.PolozkaRozpoctovaType
            .PolozkaRozpoctova.Value = PolozkaRis

            If ViceletaCislo Is Nothing Then
                .ReferenceRezervaceViceleta = Nothing
            Else
                ' The reference and its Cislo are both created here. PolozkaCislo is created only
                ' when ViceletaRadek has a value.
                .ReferenceRezervaceViceleta = New WsRisre031.RezervaceViceletaIdentifikaceType
                .ReferenceRezervaceViceleta.Cislo = New WsRisre031.RezervaceCislo1Type
                .ReferenceRezervaceViceleta.Cislo.Value = ViceletaCislo
                If Not ViceletaRadek.HasValue Then
                    .ReferenceRezervaceViceleta.PolozkaCislo = Nothing
                Else
                    ' Reuses the line-number type of the main line for the line number of the
                    ' referenced multi-year reservation.
                    .ReferenceRezervaceViceleta.PolozkaCislo = New WsRisre031.RezervacePolozkaCisloType
                    .ReferenceRezervaceViceleta.PolozkaCislo.Value = ViceletaRadek.ToString()
                End If
            End If

            .SplatnostDatum = New WsRisre031.SplatnostDatumType
            .SplatnostDatum.Value = DatumSplatnosti
            .StrukturaPrijmovaVydajova = New WsRisre031.StrukturaPrijmovaVydajovaType
            .StrukturaPrijmovaVydajova.Value = PvsRis
            .Text = New WsRisre031.RezervacePolozkaText1Type
            .Text.Value = TextRadku
            If Val(UcelRis) = 0 Then
                .Ucel = Nothing
            Else
                .Ucel = New WsRisre031.Ucel1Type
                .Ucel.Value = UcelRis
            End If
            If Val(ZdrojRis) = 0 Then
                .Zdroj = Nothing
            Else
                .Zdroj = New WsRisre031.ZdrojType
                .Zdroj.Value = ZdrojRis
            End If
            If Val(UzRis) = 0 Then
                .ZnakUcelovy = Nothing
            Else
                .ZnakUcelovy = New WsRisre031.ZnakUcelovy1Type
                .ZnakUcelovy.Value = UzRis
            End If
        End With

        ' Each call returns a new instance, and nothing is cached on this object.
        Return PolozkaRezervace

    End Function

End Class
