' Loads one uc_prip_rop_ris row by id_rop_ris, or takes all its values through the Friend
' constructor, and exposes it through read-only properties. DejRozpoctoveOpatreniRis and
' DejRozpoctoveOpatreniRis031 map these values into the RozpoctoveOpatreniType request of the
' WsRisre or WsRisre031 proxy, and each item from RozpoctoveOpatreniPolozkaFxList converts itself
' to the matching item type. After a service call, the UpdateRozpoctoveOpatreni overloads take the
' write reply or the listing and store the returned identifiers, dates and status in
' uc_prip_rop_ris. The listing overloads also add a status history row through ZapsatStavRopFx.
' Each database method here opens its own OleDb connection from ConnectionKeeper.ConnString.
' In-memory fields are set only by the constructors and the lazy Polozky getter; the updates never
' refresh them.
Imports System
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines


Public Class RozpoctoveOpatreniFx

#Region "Properties"
    ''' <summary>
    ''' Key of the row in uc_prip_rop_ris. The lazy item load, every UPDATE WHERE clause and the
    ''' status history rows all use this value.
    ''' </summary>
    Private _IdRozpoctoveOpatreni As Int32
    Private _Ico As String
    Private _Kapitola As Int16
    Private _Rok As Int16
    Private _CisloRO As Int16
    Private _DatumRO As Date
    Private _TypOperace As Int16
    Private _AplikaceHlavickaCislo As String
    ''' <summary>
    ''' Nullable fields like this one stay Nothing when the column is NULL. The mapping methods then
    ''' send a missing element instead of an empty value.
    ''' </summary>
    Private _AplikaceHlavickaRok As Int16?
    Private _CisloJednaciOSS As String
    Private _PracovnikOSS As String
    Private _CisloJednaciKapitola As String
    Private _PracovnikKapitola As String
    Private _Text As String
    Private _TextDoprovodny As String
    Private _CisloOprava As Int16?
    ''' <summary>
    ''' When this date is set, it replaces DatumChronologickaEvidenceRis as the
    ''' chronological-evidence date sent to the service.
    ''' </summary>
    Private _DatumOprava As Date?
    Private _LoginPorizeni As String
    Private _DatumPorizeni As Date
    Private _IdentifikatorRis As String
    Private _DruhDokladuRis As Int16?
    Private _DatumPrijetiRis As Date?
    Private _DatumChronologickaEvidenceRis As Date?
    ''' <summary>
    ''' Nothing means the items have not been loaded yet. The Polozky property loads them on first
    ''' read and caches them here.
    ''' </summary>
    Private _Polozky As RozpoctoveOpatreniPolozkaFxList = Nothing
    Private _CisloRopKapRis As String
    ''' <summary>
    ''' Nothing means the row had no complete rzam_rok/rzam_obdobi pair. Only
    ''' DejRozpoctoveOpatreniRis031 sends this value.
    ''' </summary>
    Private _ZamestnanostRegulace As ZamestnanostRegulaceClass = Nothing
    ''' <summary>
    ''' Plain holder for the two rzam_* column values, kept as the strings that were read with no
    ''' trimming or conversion.
    ''' </summary>
    Public Class ZamestnanostRegulaceClass
        Private _Rok As String
        Private _Obdobi As String

        Public Property Rok() As String
            Get
                Return _Rok
            End Get
            Set(ByVal value As String)
                _Rok = value
            End Set
        End Property

        Public Property Obdobi() As String
            Get
                Return _Obdobi
            End Get
            Set(ByVal value As String)
                _Obdobi = value
            End Set
        End Property

    End Class
#Region "Construction, destruction"

    ''' <summary>
    ''' Reads the row by key and fills every field through the DbNa* converters. If no row matches,
    ''' the loop body never runs and each field keeps its default (0, Nothing or the default Date),
    ''' including the id, and _Polozky stays Nothing. If several rows came back, each pass would
    ''' overwrite all fields, so the last row read would win.
    ''' </summary>
    Public Sub New(ByVal vIdRozpoctoveOpatreni As Int32)

        Dim sql As String = "SELECT id_rop_ris, ico, kapitola, rok, cislo_ro, datum_ro, typ_operace, a_hlavicka_cislo, a_hlavicka_rok," &
            "c_jednaci_oss, pracovnik_oss, c_jednaci_kap, pracovnik_kap, text_ro, text_ro_doprovodny, cislo_ro_oprava," &
            "datum_chevid_oprava, login_poriz, datum_poriz, identifikator_ris, druh_dokladu_ris, datum_prijeti_ris," &
            "datum_chevid_ris, cislo_rop_kap_ris, rzam_rok, rzam_obdobi " &
            "FROM uc_prip_rop_ris " &
            "WHERE id_rop_ris = ? "

        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
            Con.Open()

            Using Cmd As OleDbCommand = New OleDbCommand(sql, Con)

                ' OleDb binds parameters by position, not by name, so this value fills the single
                ' ? placeholder and the name is only a label.
                Cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = vIdRozpoctoveOpatreni

                Using Dr As OleDbDataReader = Cmd.ExecuteReader()
                    With Dr

                        While .Read()
                            _IdRozpoctoveOpatreni = DbNaInt(.Item("id_rop_ris"))
                            _Ico = DbNaString(.Item("ico"))
                            _Kapitola = DbNaShort(.Item("kapitola"))
                            _Rok = DbNaShort(.Item("rok"))
                            _CisloRO = DbNaShort(.Item("cislo_ro"))
                            _DatumRO = DbNaDatum(.Item("datum_ro"))
                            _TypOperace = DbNaShort(.Item("typ_operace"))
                            _AplikaceHlavickaCislo = DbNaString(.Item("a_hlavicka_cislo"))
                            _AplikaceHlavickaRok = DbNaNullableShort(.Item("a_hlavicka_rok"))
                            _CisloJednaciOSS = DbNaString(.Item("c_jednaci_oss"))
                            _PracovnikOSS = DbNaString(.Item("pracovnik_oss"))
                            _CisloJednaciKapitola = DbNaString(.Item("c_jednaci_kap"))
                            _PracovnikKapitola = DbNaString(.Item("pracovnik_kap"))
                            _Text = DbNaString(.Item("text_ro"))
                            _TextDoprovodny = DbNaString(.Item("text_ro_doprovodny"))
                            _CisloOprava = DbNaNullableShort(.Item("cislo_ro_oprava"))
                            _DatumOprava = DbNaNullableDatum(.Item("datum_chevid_oprava"))
                            _LoginPorizeni = DbNaString(.Item("login_poriz"))
                            _DatumPorizeni = DbNaDatum(.Item("datum_poriz"))
                            _IdentifikatorRis = DbNaString(.Item("identifikator_ris"))
                            _DruhDokladuRis = DbNaShort(.Item("druh_dokladu_ris"))
                            _DatumPrijetiRis = DbNaNullableDatum(.Item("datum_prijeti_ris"))
                            _DatumChronologickaEvidenceRis = DbNaNullableDatum(.Item("datum_chevid_ris"))
                            _CisloRopKapRis = DbNaString(.Item("cislo_rop_kap_ris"))

                            ' Načtení položek
                            _Polozky = RozpoctoveOpatreniPolozkaFxList.DejSeznamRozpoctoveOpatreniPolozka(vIdRozpoctoveOpatreni)

                            ' Both columns are passed raw, DBNull included. The helper decides
                            ' whether a ZamestnanostRegulaceClass is created at all.
                            _ZamestnanostRegulace = GetZamestnanostRegulaceFromDBValues(.Item("rzam_rok"), .Item("rzam_obdobi"))
                        End While

                    End With
                End Using
            End Using

            Con.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Builds the object from values already at hand, with no database access; the item list and
    ''' the regulation object are taken as given. Passing Nothing for Polozky defers the item query
    ''' to the first read of the Polozky property, which then queries by IdRozpoctoveOpatreni.
    ''' </summary>
    Friend Sub New(
            ByVal IdRozpoctoveOpatreni As Int32, ByVal Ico As String, ByVal Kapitola As Int16, ByVal Rok As Int16,
            ByVal CisloRO As Int16, ByVal DatumRO As Date, ByVal TypOperace As Int16, ByVal AplikaceHlavickaCislo As String,
            ByVal AplikaceHlavickaRok As Int16?, ByVal CisloJednaciOSS As String, ByVal PracovnikOSS As String,
            ByVal CisloJednaciKapitola As String, ByVal PracovnikKapitola As String, ByVal Text As String,
            ByVal TextDoprovodny As String, ByVal CisloOprava As Int16?, ByVal DatumOprava As Date?,
            ByVal LoginPorizeni As String, ByVal DatumPorizeni As Date, ByVal IdentifikatorRis As String,
            ByVal DruhDokladuRis As Int16?, ByVal DatumPrijetiRis As Date?, ByVal DatumChronologickaEvidenceRis As Date?,
            ByVal CisloRopKapRis As String, ByVal Polozky As RozpoctoveOpatreniPolozkaFxList,
            ByVal ZamestnanostRegulace As ZamestnanostRegulaceClass)

        _IdRozpoctoveOpatreni = IdRozpoctoveOpatreni
        _Ico = Ico
        _Kapitola = Kapitola
        _Rok = Rok
        _CisloRO = CisloRO
        _DatumRO = DatumRO
        _TypOperace = TypOperace
        _AplikaceHlavickaCislo = AplikaceHlavickaCislo
        _AplikaceHlavickaRok = AplikaceHlavickaRok
        _CisloJednaciOSS = CisloJednaciOSS
        _PracovnikOSS = PracovnikOSS
        _CisloJednaciKapitola = CisloJednaciKapitola
        _PracovnikKapitola = PracovnikKapitola
        _Text = Text
        _TextDoprovodny = TextDoprovodny
        _CisloOprava = CisloOprava
        _DatumOprava = DatumOprava
        _LoginPorizeni = LoginPorizeni
        _DatumPorizeni = DatumPorizeni
        _IdentifikatorRis = IdentifikatorRis
        _DruhDokladuRis = DruhDokladuRis
        _DatumPrijetiRis = DatumPrijetiRis
        _DatumChronologickaEvidenceRis = DatumChronologickaEvidenceRis
        _Polozky = Polozky
        _CisloRopKapRis = CisloRopKapRis
        _ZamestnanostRegulace = ZamestnanostRegulace

    End Sub

#End Region

#Region "Get"
    Public ReadOnly Property IdRozpoctoveOpatreni() As Int32
        Get
            Return _IdRozpoctoveOpatreni
        End Get
    End Property
    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property

    Public ReadOnly Property Kapitola() As Int16
        Get
            Return _Kapitola
        End Get
    End Property
    Public ReadOnly Property Rok() As Int16
        Get
            Return _Rok
        End Get
    End Property

    Public ReadOnly Property CisloRO() As Int16
        Get
            Return _CisloRO
        End Get
    End Property

    Public ReadOnly Property DatumRO() As Date

        Get
            Return _DatumRO
        End Get
    End Property
    Public ReadOnly Property TypOperace() As Int16
        Get
            Return _TypOperace
        End Get
    End Property
    Public ReadOnly Property AplikaceHlavickaCislo() As String
        Get
            Return _AplikaceHlavickaCislo
        End Get
    End Property

    Public ReadOnly Property AplikaceHlavickaRok() As Int16?
        Get
            Return _AplikaceHlavickaRok
        End Get
    End Property

    Public ReadOnly Property CisloJednaciOSS() As String
        Get
            Return _CisloJednaciOSS
        End Get
    End Property
    Public ReadOnly Property PracovnikOSS() As String
        Get
            Return _PracovnikOSS
        End Get
    End Property

    Public ReadOnly Property CisloJednaciKapitola() As String
        Get
            Return _CisloJednaciKapitola
        End Get
    End Property

    Public ReadOnly Property PracovnikKapitola() As String
        Get
            Return _PracovnikKapitola
        End Get
    End Property


    Public ReadOnly Property Text() As String
        Get
            Return _Text
        End Get
    End Property

    Public ReadOnly Property TextDoprovodny() As String
        Get
            Return _TextDoprovodny
        End Get
    End Property

    Public ReadOnly Property CisloOprava() As Int16?
        Get
            Return _CisloOprava
        End Get
    End Property
    Public ReadOnly Property DatumOprava() As Date?
        Get
            Return _DatumOprava
        End Get
    End Property

    Public ReadOnly Property LoginPorizeni() As String
        Get
            Return _LoginPorizeni
        End Get
    End Property

    Public ReadOnly Property DatumPorizeni() As Date
        Get
            Return _DatumPorizeni
        End Get
    End Property
    Public ReadOnly Property IdentifikatorRis() As String
        Get
            Return _IdentifikatorRis
        End Get
    End Property
    Public ReadOnly Property DruhDokladuRis() As Int16?
        Get
            Return _DruhDokladuRis
        End Get
    End Property
    Public ReadOnly Property DatumPrijetiRis() As Date?
        Get
            Return _DatumPrijetiRis
        End Get
    End Property

    Public ReadOnly Property DatumChronologickaEvidenceRis() As Date?
        Get
            Return _DatumChronologickaEvidenceRis
        End Get
    End Property

    ''' <summary>
    ''' Lazy load: the first read with a Nothing list queries the items by the stored id and caches
    ''' them, so later reads return the same list object. Both DejRozpoctoveOpatreniRis* methods
    ''' read items through this property, so they trigger the load when needed.
    ''' </summary>
    Public ReadOnly Property Polozky() As RozpoctoveOpatreniPolozkaFxList
        Get
            If _Polozky Is Nothing Then
                _Polozky = RozpoctoveOpatreniPolozkaFxList.DejSeznamRozpoctoveOpatreniPolozka(_IdRozpoctoveOpatreni)
            End If
            Return _Polozky
        End Get
    End Property

    Public ReadOnly Property CisloRopKapRis() As String
        Get
            Return _CisloRopKapRis
        End Get
    End Property

    Public ReadOnly Property ZamestnanostRegulace() As ZamestnanostRegulaceClass
        Get
            Return _ZamestnanostRegulace
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Maps the fields onto a WsRisre.RozpoctoveOpatreniType. Unlike the WsRisre031 mapping, this
    ''' one writes .Value into member objects it does not create, so it depends on the new proxy
    ''' object already holding them. For each optional field whose source is Nothing, the member is
    ''' replaced with Nothing instead. Numbers are sent as strings through ToString; for example,
    ''' Kapitola 5 becomes "5".
    ''' </summary>
    Public Function DejRozpoctoveOpatreniRis() As Syvafen.Fenix.Risre.Bussines.WsRisre.RozpoctoveOpatreniType
        Dim rozpoctoveOpatreni As New Syvafen.Fenix.Risre.Bussines.WsRisre.RozpoctoveOpatreniType()

        With rozpoctoveOpatreni

            If AplikaceHlavickaCislo Is Nothing Then
                .AplikaceHlavickaCislo = Nothing
            Else
                .AplikaceHlavickaCislo.Value = AplikaceHlavickaCislo
            End If

            If AplikaceHlavickaRok Is Nothing Then
                .AplikaceHlavickaRok = Nothing
            Else
                ' The Nothing case is handled above, so ToString on the Int16? yields the digits
                ' of the value; for example, 7 becomes "7".
                .AplikaceHlavickaRok.Value = AplikaceHlavickaRok.ToString()
            End If

            If (CisloJednaciKapitola Is Nothing) Then
                .CisloJednaciKapitola = Nothing
            Else
                .CisloJednaciKapitola.Value = CisloJednaciKapitola
            End If

            If (CisloJednaciOSS Is Nothing) Then
                .CisloJednaciOrganizacniSlozkaStatu = Nothing
            Else
                .CisloJednaciOrganizacniSlozkaStatu.Value = CisloJednaciOSS
            End If

            If DatumChronologickaEvidenceRis Is Nothing Then
                .DokladDatumZaneseniEvidenceChronologicka = Nothing
            Else
                .DokladDatumZaneseniEvidenceChronologicka.Value = DatumChronologickaEvidenceRis.Value
            End If

            If CisloOprava Is Nothing Then
                .DokladOpravnyCislo = Nothing
            Else
                .DokladOpravnyCislo.Value = CisloOprava.ToString()
            End If

            ' CisloRO, Kapitola, TypOperace and Rok are not nullable, so they are sent on every
            ' call.
            .DokladPuvodniCislo.Value = CisloRO.ToString()

            ' The original-document date sent is DatumPorizeni, read from datum_poriz. DatumRO is
            ' not used anywhere in this mapping.
            .DokladPuvodniDatum.Value = DatumPorizeni

            If (Text Is Nothing) Then
                .DokladText = Nothing
            Else
                .DokladText.Value = Text
            End If

            .Kapitola.Value = Kapitola.ToString()
            .OperaceTyp.Value = TypOperace.ToString()

            If (PracovnikKapitola Is Nothing) Then
                .PracovnikKapitola = Nothing
            Else
                .PracovnikKapitola.Value = PracovnikKapitola
            End If

            If (PracovnikOSS Is Nothing) Then
                .PracovnikOrganizacniSlozkaStatu = Nothing
            Else
                .PracovnikOrganizacniSlozkaStatu.Value = PracovnikOSS
            End If


            .Rok.Value = Rok.ToString()

            If TextDoprovodny Is Nothing Then
                .TextDoprovodny = Nothing
            Else
                .TextDoprovodny.Value = TextDoprovodny
            End If

            ' Second pass over the chronological-evidence date set above. When both source dates
            ' are Nothing, it is cleared. When DatumOprava has a value, it overwrites the earlier
            ' DatumChronologickaEvidenceRis. When only DatumChronologickaEvidenceRis has a value,
            ' neither branch runs and the earlier value stays. For example, with both dates set
            ' DatumOprava is sent; with only the evidence date set, that date is sent.
            If DatumOprava Is Nothing AndAlso DatumChronologickaEvidenceRis Is Nothing Then
                .DokladDatumZaneseniEvidenceChronologicka = Nothing
            ElseIf DatumOprava IsNot Nothing Then
                .DokladDatumZaneseniEvidenceChronologicka.Value = DbFunkce.NaDatum(DatumOprava)
            End If

            ' The upper bound is Count - 1, so the array has exactly Count slots. With zero items
            ' the bound is -1 and VB creates an empty array, so an empty Polozka array is sent
            ' rather than Nothing. Reading Me.Polozky here triggers the lazy item load.
            Dim polozky_RIS(Me.Polozky.Count - 1) As WsRisre.RozpoctoveOpatreniPolozkaType
            Dim counter As Int32 = 0

            ' counter keeps the array order equal to the list's enumeration order. Each item
            ' converts itself through its own DejPolozkuRozpoctovehoOpatreniRis.
            For Each polozka In Me.Polozky
                polozky_RIS(counter) = polozka.DejPolozkuRozpoctovehoOpatreniRis()
                counter = counter + 1
            Next

            .Polozka = polozky_RIS

        End With

        Return rozpoctoveOpatreni

    End Function

    ''' <summary>
    ''' Update rozpoctoveho opatreni po odbavení odpovědi WS pri zapisu.
    ''' </summary>
    Friend Function UpdateRozpoctoveOpatreni(ByVal odpovedRis As WsRisre.RozpoctoveOpatreniOdpovedType) As Boolean

        ' Handles the reply to a write call. A Nothing reply, or a DokladStatus other than "1" or
        ' "2", throws instead of returning False. Any database error also propagates, so a normal
        ' return always gives True. The object's own fields are not changed, so properties such as
        ' IdentifikatorRis keep their loaded values until the row is read again.
        UpdateRozpoctoveOpatreni = False

        If (Not (odpovedRis Is Nothing)) Then
            With odpovedRis.DokladRozpoctovyStav
                ' Only "1" and "2" are accepted. Any other value, including an empty string,
                ' throws before the database is touched.
                If .DokladStatus.Value = "1" Or .DokladStatus.Value = "2" Then
                    Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
                        Con.Open()

                        Dim sql As String = "UPDATE uc_prip_rop_ris SET identifikator_ris = ?, druh_dokladu_ris = ?, cislo_rop_kap_ris = ?, datum_prijeti_ris = ?"
                        ' Status "1" also sets datum_chevid_ris to the same DokladDatum used for
                        ' datum_prijeti_ris. Status "2" leaves datum_chevid_ris as it was.
                        If .DokladStatus.Value = "1" Then
                            sql = sql + ", datum_chevid_ris = ?"
                        End If

                        sql = sql + " WHERE id_rop_ris = ?"

                        Using Cmd As OleDbCommand = New OleDbCommand(sql, Con)

                            ' Parameters must be added in the same order as the ? placeholders in
                            ' the built SQL, with the optional datum_chevid_ris value before the
                            ' key. OleDb ignores the names.
                            Cmd.Parameters.Add(New OleDbParameter("identifikator_ris", OleDbType.VarChar)).Value = .RozpoctoveOpatreniCislo.Value
                            ' CShort converts the returned string here. A non-numeric or
                            ' out-of-range DokladDruh throws at this point, before the UPDATE
                            ' runs.
                            Cmd.Parameters.Add(New OleDbParameter("druh_dokladu_ris", OleDbType.SmallInt)).Value = CShort(.DokladDruh.Value)
                            Cmd.Parameters.Add(New OleDbParameter("cislo_rop_kap_ris", OleDbType.VarChar)).Value = .RozpoctoveOpatreniCisloKapitola.Value
                            Cmd.Parameters.Add(New OleDbParameter("datum_prijeti_ris", OleDbType.Date)).Value = .DokladDatum.Value
                            If .DokladStatus.Value = "1" Then
                                Cmd.Parameters.Add(New OleDbParameter("datum_chevid_ris", OleDbType.Date)).Value = .DokladDatum.Value
                            End If
                            Cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = IdRozpoctoveOpatreni
                            ' The affected-row count is ignored. True is returned even if
                            ' id_rop_ris matched no row.
                            Cmd.ExecuteNonQuery()
                        End Using
                        Con.Close()
                        UpdateRozpoctoveOpatreni = True
                    End Using
                Else
                    Throw New Exception("Očekávaná odpověď z RISRE nemá očekávaný stav")
                End If
            End With

        Else
            Throw New Exception("Očekávaná odpověď z RISRE nebyla nastavena")
        End If

    End Function

    ''' <summary>
    ''' Update rozpoctoveho opatreni po odbavení odpovědi WS pri výpisu.
    ''' </summary>
    Friend Function UpdateRozpoctoveOpatreni(ByVal vypisRis As WsRisre.RozpoctoveOpatreniVypisType) As Boolean

        ' Handles a listing reply. The result starts True and is set to False only on paths that
        ' then throw, so every normal return gives True. Any exception, including the one raised
        ' for a Nothing listing, is caught and rethrown wrapped with the inner exception's full
        ' text, so the Nothing-listing message appears nested inside the outer one.
        UpdateRozpoctoveOpatreni = True

        Try
            If (Not (vypisRis Is Nothing)) Then

                With vypisRis.DokladRozpoctovy

                    ' Pokud byl vrácen stav 1 - Doklad proběhl chronologickou evidencí - je to ok. a z RISRE není vyplněné datum v chronologicke evidence
                    ' aktualizujeme datum z odpovedi WS
                    If .DokladStatus.Value = "1" And Not Me.DatumChronologickaEvidenceRis.HasValue Then


                        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
                            Con.Open()

                            Dim sql As String = "UPDATE uc_prip_rop_ris SET datum_chevid_ris = ?"

                            sql = sql + " WHERE id_rop_ris = ?"

                            Using Cmd As OleDbCommand = New OleDbCommand(sql, Con)
                                Cmd.Parameters.Add(New OleDbParameter("datum_chevid_ris", OleDbType.Date)).Value = .DokladDatum.Value
                                Cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = IdRozpoctoveOpatreni
                                Cmd.ExecuteNonQuery()
                            End Using
                            Con.Close()
                            UpdateRozpoctoveOpatreni = True
                        End Using

                    End If

                    ' Zapisu stav ROP
                    ZapsatStavRopFx(CInt(Val(.DokladStatus.Value)))

                End With
            Else
                UpdateRozpoctoveOpatreni = False
                Throw New Exception("Očekávaná odpověď na dotaz do RISRE nebyla nastavena")
            End If


        Catch ex As Exception
            UpdateRozpoctoveOpatreni = False
            Throw New Exception("Nastala chyba při aktualizaci ROP ve Fenix:" & vbCrLf & ex.ToString())
        End Try

    End Function

    ''' <summary>
    ''' Same mapping as DejRozpoctoveOpatreniRis, but onto the WsRisre031 proxy types. Each member
    ''' object is created before its Value is set, ZamestnanostRegulace is also sent, and items
    ''' convert themselves through DejPolozkuRozpoctovehoOpatreniRis031.
    ''' </summary>
    Public Function DejRozpoctoveOpatreniRis031() As Syvafen.Fenix.Risre.Bussines.WsRisre031.RozpoctoveOpatreniType
        Dim rozpoctoveOpatreni As New Syvafen.Fenix.Risre.Bussines.WsRisre031.RozpoctoveOpatreniType()

        With rozpoctoveOpatreni

            If AplikaceHlavickaCislo Is Nothing Then
                .AplikaceHlavickaCislo = Nothing
            Else
                .AplikaceHlavickaCislo = New Syvafen.Fenix.Risre.Bussines.WsRisre031.AplikaceHlavickaCisloType()
                .AplikaceHlavickaCislo.Value = AplikaceHlavickaCislo
            End If

            If AplikaceHlavickaRok Is Nothing Then
                .AplikaceHlavickaRok = Nothing
            Else
                .AplikaceHlavickaRok = New Syvafen.Fenix.Risre.Bussines.WsRisre031.AplikaceHlavickaRokType()
                .AplikaceHlavickaRok.Value = AplikaceHlavickaRok.ToString()
            End If

            If (CisloJednaciKapitola Is Nothing) Then
                .CisloJednaciKapitola = Nothing
            Else
                .CisloJednaciKapitola = New Syvafen.Fenix.Risre.Bussines.WsRisre031.CisloJednaciType()
                .CisloJednaciKapitola.Value = CisloJednaciKapitola
            End If

            If (CisloJednaciOSS Is Nothing) Then
                .CisloJednaciOrganizacniSlozkaStatu = Nothing
            Else
                .CisloJednaciOrganizacniSlozkaStatu = New Syvafen.Fenix.Risre.Bussines.WsRisre031.CisloJednaciType()
                .CisloJednaciOrganizacniSlozkaStatu.Value = CisloJednaciOSS
            End If

            If DatumChronologickaEvidenceRis Is Nothing Then
                .DokladDatumZaneseniEvidenceChronologicka = Nothing
            Else
                .DokladDatumZaneseniEvidenceChronologicka = New Syvafen.Fenix.Risre.Bussines.WsRisre031.DokladDatumType()
                .DokladDatumZaneseniEvidenceChronologicka.Value = DatumChronologickaEvidenceRis.Value
            End If

            If CisloOprava Is Nothing Then
                .DokladOpravnyCislo = Nothing
            Else
                .DokladOpravnyCislo = New Syvafen.Fenix.Risre.Bussines.WsRisre031.DokladOpravnyCisloType()
                .DokladOpravnyCislo.Value = CisloOprava.ToString()
            End If

            .DokladPuvodniCislo = New Syvafen.Fenix.Risre.Bussines.WsRisre031.DokladPuvodniCislo1Type()
            .DokladPuvodniCislo.Value = CisloRO.ToString()

            ' As in the WsRisre mapping, DatumPorizeni rather than DatumRO fills
            ' DokladPuvodniDatum.
            .DokladPuvodniDatum = New Syvafen.Fenix.Risre.Bussines.WsRisre031.DokladDatumType()
            .DokladPuvodniDatum.Value = DatumPorizeni

            If (Text Is Nothing) Then
                .DokladText = Nothing
            Else
                .DokladText = New Syvafen.Fenix.Risre.Bussines.WsRisre031.DokladTextType()
                .DokladText.Value = Text
            End If

            .Kapitola = New Syvafen.Fenix.Risre.Bussines.WsRisre031.KapitolaType()
            .Kapitola.Value = Kapitola.ToString()
            .OperaceTyp = New Syvafen.Fenix.Risre.Bussines.WsRisre031.OperaceTypType()
            .OperaceTyp.Value = TypOperace.ToString()

            If (PracovnikKapitola Is Nothing) Then
                .PracovnikKapitola = Nothing
            Else
                .PracovnikKapitola = New Syvafen.Fenix.Risre.Bussines.WsRisre031.PracovnikKapitolaType()
                .PracovnikKapitola.Value = PracovnikKapitola
            End If

            If (PracovnikOSS Is Nothing) Then
                .PracovnikOrganizacniSlozkaStatu = Nothing
            Else
                .PracovnikOrganizacniSlozkaStatu = New Syvafen.Fenix.Risre.Bussines.WsRisre031.PracovnikOrganizacniSlozkaStatuType()
                .PracovnikOrganizacniSlozkaStatu.Value = PracovnikOSS
            End If


            .Rok = New Syvafen.Fenix.Risre.Bussines.WsRisre031.RokType()
            .Rok.Value = Rok.ToString()

            If TextDoprovodny Is Nothing Then
                .TextDoprovodny = Nothing
            Else
                .TextDoprovodny = New Syvafen.Fenix.Risre.Bussines.WsRisre031.TextDoprovodnyType()
                .TextDoprovodny.Value = TextDoprovodny
            End If

            ' Same override rule as in DejRozpoctoveOpatreniRis. When DatumOprava is set, a fresh
            ' DokladDatumType replaces the one created above. With only
            ' DatumChronologickaEvidenceRis set, the earlier object stays.
            If DatumOprava Is Nothing AndAlso DatumChronologickaEvidenceRis Is Nothing Then
                .DokladDatumZaneseniEvidenceChronologicka = Nothing
            ElseIf DatumOprava IsNot Nothing Then
                .DokladDatumZaneseniEvidenceChronologicka = New WsRisre031.DokladDatumType
                .DokladDatumZaneseniEvidenceChronologicka.Value = DbFunkce.NaDatum(DatumOprava)
            End If

            ' An empty item list gives an empty array rather than Nothing, as in the WsRisre
            ' mapping.
            Dim polozky_RIS(Me.Polozky.Count - 1) As WsRisre031.RozpoctoveOpatreniPolozkaType
            Dim counter As Int32 = 0

            For Each polozka In Me.Polozky
                polozky_RIS(counter) = polozka.DejPolozkuRozpoctovehoOpatreniRis031()
                counter = counter + 1
            Next

            .Polozka = polozky_RIS

            ' Reads the field directly; no lazy load applies to it. Nothing means the row had no
            ' complete rzam pair, and the element is left out. Rok and Obdobi are passed as the
            ' raw, untrimmed strings.
            If _ZamestnanostRegulace Is Nothing Then
                .ZamestnanostRegulace = Nothing
            Else
                .ZamestnanostRegulace = New WsRisre031.RozpoctoveOpatreniZamestnanostRegulaceType
                .ZamestnanostRegulace.Rok = New WsRisre031.RokType
                .ZamestnanostRegulace.Rok.Value = _ZamestnanostRegulace.Rok
                .ZamestnanostRegulace.Obdobi = New WsRisre031.RozpoctoveOpatreniZamestnanostRegulaceObdobiType
                .ZamestnanostRegulace.Obdobi.Value = _ZamestnanostRegulace.Obdobi
            End If

        End With

        Return rozpoctoveOpatreni
    End Function

    ''' <summary>
    ''' Update rozpoctoveho opatreni po odbavení odpovědi WS pri zapisu.
    ''' </summary>
    Friend Function UpdateRozpoctoveOpatreni(ByVal odpovedRis As WsRisre031.RozpoctoveOpatreniOdpovedType) As Boolean

        ' Same rules as the WsRisre write-reply handler, with the WsRisre031 reply type. Status
        ' "1" or "2" is required, and anything else or a Nothing reply throws. Status "1" also
        ' sets datum_chevid_ris.
        UpdateRozpoctoveOpatreni = False

        If (Not (odpovedRis Is Nothing)) Then
            With odpovedRis.DokladRozpoctovyStav
                If .DokladStatus.Value = "1" Or .DokladStatus.Value = "2" Then
                    Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
                        Con.Open()

                        Dim sql As String = "UPDATE uc_prip_rop_ris SET identifikator_ris = ?, druh_dokladu_ris = ?, cislo_rop_kap_ris = ?, datum_prijeti_ris = ?"
                        If .DokladStatus.Value = "1" Then
                            sql = sql + ", datum_chevid_ris = ?"
                        End If

                        sql = sql + " WHERE id_rop_ris = ?"

                        Using Cmd As OleDbCommand = New OleDbCommand(sql, Con)

                            ' Placeholder order is identifier, document kind, kapitola number,
                            ' receipt date, the optional chronological date, then id_rop_ris. The
                            ' Add calls must keep that order.
                            Cmd.Parameters.Add(New OleDbParameter("identifikator_ris", OleDbType.VarChar)).Value = .RozpoctoveOpatreniCislo.Value
                            Cmd.Parameters.Add(New OleDbParameter("druh_dokladu_ris", OleDbType.SmallInt)).Value = CShort(.DokladDruh.Value)
                            Cmd.Parameters.Add(New OleDbParameter("cislo_rop_kap_ris", OleDbType.VarChar)).Value = .RozpoctoveOpatreniCisloKapitola.Value
                            Cmd.Parameters.Add(New OleDbParameter("datum_prijeti_ris", OleDbType.Date)).Value = .DokladDatum.Value
                            If .DokladStatus.Value = "1" Then
                                Cmd.Parameters.Add(New OleDbParameter("datum_chevid_ris", OleDbType.Date)).Value = .DokladDatum.Value
                            End If
                            Cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = IdRozpoctoveOpatreni
                            Cmd.ExecuteNonQuery()
                        End Using
                        Con.Close()
                        UpdateRozpoctoveOpatreni = True
                    End Using
                Else
                    Throw New Exception("Očekávaná odpověď z RISRE nemá očekávaný stav")
                End If
            End With

        Else
            Throw New Exception("Očekávaná odpověď z RISRE nebyla nastavena")
        End If

    End Function

    ''' <summary>
    ''' Update rozpoctoveho opatreni po odbavení odpovědi WS pri výpisu.
    ''' </summary>
    Friend Function UpdateRozpoctoveOpatreni(ByVal vypisRis As WsRisre031.RozpoctoveOpatreniVypisType) As Boolean

        ' Mirrors the WsRisre listing handler: every normal exit returns True, and any failure,
        ' including a Nothing listing, is wrapped in a new exception.
        UpdateRozpoctoveOpatreni = True

        Try
            If (Not (vypisRis Is Nothing)) Then

                With vypisRis.DokladRozpoctovy

                    ' Pokud byl vrácen stav 1 - Doklad proběhl chronologickou evidencí - je to ok. a z RISRE není vyplněné datum v chronologicke evidence
                    ' aktualizujeme datum z odpovedi WS
                    If .DokladStatus.Value = "1" And Not Me.DatumChronologickaEvidenceRis.HasValue Then


                        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
                            Con.Open()

                            Dim sql As String = "UPDATE uc_prip_rop_ris SET datum_chevid_ris = ?"

                            sql = sql + " WHERE id_rop_ris = ?"

                            Using Cmd As OleDbCommand = New OleDbCommand(sql, Con)
                                Cmd.Parameters.Add(New OleDbParameter("datum_chevid_ris", OleDbType.Date)).Value = .DokladDatum.Value
                                Cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = IdRozpoctoveOpatreni
                                Cmd.ExecuteNonQuery()
                            End Using
                            Con.Close()
                            UpdateRozpoctoveOpatreni = True
                        End Using

                    End If

                    ' Zapisu stav ROP
                    ZapsatStavRopFx(CInt(Val(.DokladStatus.Value)))

                End With
            Else
                UpdateRozpoctoveOpatreni = False
                Throw New Exception("Očekávaná odpověď na dotaz do RISRE nebyla nastavena")
            End If


        Catch ex As Exception
            UpdateRozpoctoveOpatreni = False
            Throw New Exception("Nastala chyba při aktualizaci ROP ve Fenix:" & vbCrLf & ex.ToString())
        End Try

    End Function


#Region "Stavy"

    ''' <summary>
    ''' Values are stored as SmallInt in stav_ris of uc_prip_rop_ris_stav. Only RIS_v_chron_evid (1)
    ''' and RIS_zamítnuto (4) also change stav_rop of linked rows.
    ''' </summary>
    Public Enum EStavRis
        _Všechna_ = -1
        Předáno_do_USP = 0
        RIS_v_chron_evid = 1
        RIS_návrh_ROP = 2
        RIS_chyba = 3
        RIS_zamítnuto = 4
    End Enum


    ''' <summary>
    ''' Appends a status history row and, for states 1 and 4, updates the linked uc_prip_rozp_op
    ''' rows, all in one ReadCommitted transaction, so either both writes are kept or neither is.
    ''' The new key comes from SpojeniDb.GetNextID on the same connection and transaction. The row
    ''' records the login of PrihlasenaOsobaUSP.UzivatelFx and the local time from Now.
    ''' </summary>
    Friend Sub ZapsatStavRopFx(ByVal stavRis As EStavRis)
        ' Declared outside the Using so that the Catch block can still reach it for the rollback.
        Dim tran As OleDbTransaction = Nothing
        Try
            Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
                Con.Open()
                tran = Con.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim newId As Int32 = SpojeniDb.GetNextID("uc_prip_rop_ris_stav", "id_rop_ris_stav", Con, tran)
                Dim sql As String = "INSERT INTO uc_prip_rop_ris_stav (id_rop_ris_stav, id_rop_ris, stav_ris, login_stav_ris, okamzik_stav_ris) VALUES (?,?,?,?,?)"

                Using Cmd As OleDbCommand = New OleDbCommand(sql, Con, tran)
                    Cmd.Parameters.Add(New OleDbParameter("id_rop_ris_stav", OleDbType.Integer)).Value = newId
                    Cmd.Parameters.Add(New OleDbParameter("id_rop_ris", OleDbType.Integer)).Value = Me.IdRozpoctoveOpatreni
                    Cmd.Parameters.Add(New OleDbParameter("stav_ris", OleDbType.SmallInt)).Value = CShort(stavRis)
                    Cmd.Parameters.Add(New OleDbParameter("login_stav_ris", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login
                    Cmd.Parameters.Add(New OleDbParameter("okamzik_stav_ris", OleDbType.Date)).Value = Now
                    Cmd.ExecuteNonQuery()

                    ' Or evaluates both comparisons. Any other state (0, 2, 3 or -1) writes only
                    ' the history row.
                    If stavRis = EStavRis.RIS_v_chron_evid Or stavRis = EStavRis.RIS_zamítnuto Then
                        ' The same command, already enlisted in the transaction, is reused: its
                        ' text is replaced and its parameters cleared so that only the two new
                        ' positional values bind. The UPDATE ... FROM ... JOIN form changes every
                        ' uc_prip_rozp_op row linked to this id through uc_prip_rop_ris_vazba, and
                        ' the database must accept that syntax.
                        Cmd.CommandText = "UPDATE op SET op.stav_rop = ? FROM uc_prip_rozp_op op JOIN uc_prip_rop_ris_vazba v ON (op.id_opatreni= v.id_opatreni) WHERE v.id_rop_ris = ?"
                        Cmd.Parameters.Clear()
                        ' IIf returns Object, hence the ToString call. State 1 gives "S" and state
                        ' 4 gives "Z".
                        Cmd.Parameters.Add(New OleDbParameter("stav_rop", OleDbType.VarChar)).Value = IIf(stavRis = EStavRis.RIS_v_chron_evid, "S", "Z").ToString()
                        ' The name says id_opatreni, but binding is by position, so this value
                        ' fills the v.id_rop_ris placeholder.
                        Cmd.Parameters.Add(New OleDbParameter("id_opatreni", OleDbType.Integer)).Value = IdRozpoctoveOpatreni
                        Cmd.ExecuteNonQuery()
                    End If

                    ' Commit is reached only after both statements succeed. An exception before
                    ' this point leaves the transaction uncommitted for the Catch block.
                    tran.Commit()
                End Using
                Con.Close()
            End Using
        Catch ex As Exception
            ' Rollback errors are swallowed so that the original exception is the one wrapped and
            ' rethrown. By the time this runs, the Using has already disposed the connection,
            ' which can make Rollback itself fail.
            Try
                If Not (tran Is Nothing) Then
                    tran.Rollback()
                End If
            Catch
            End Try
            Throw New Exception("Nastala chyba při ukládání stavu rozpočtového opatření:" & vbCrLf & ex.ToString())
        End Try

    End Sub

#End Region


#End Region


#Region "Metody"

    Private Sub KopirovatDoSchvalenychROP()

    End Sub


#End Region

    ''' <summary>
    ''' Returns Nothing unless both values are non-DBNull and non-blank after Trim. AndAlso makes
    ''' sure DbNaString runs only after the DBNull check passes. The object keeps the untrimmed
    ''' strings: rok " 7 " with obdobi "2" gives Rok " 7 " and Obdobi "2", while rok "7" with obdobi
    ''' DBNull or "  " gives Nothing. The method is Shared, so it needs no instance.
    ''' </summary>
    Friend Shared Function GetZamestnanostRegulaceFromDBValues(ByVal RZamRokDBValue As Object, ByVal RZamObdobiDBValue As Object) As RozpoctoveOpatreniFx.ZamestnanostRegulaceClass
        GetZamestnanostRegulaceFromDBValues = Nothing
        If Not IsDBNull(RZamRokDBValue) AndAlso Trim(DbNaString(RZamRokDBValue)) <> String.Empty AndAlso Not IsDBNull(RZamObdobiDBValue) AndAlso Trim(DbNaString(RZamObdobiDBValue)) <> String.Empty Then
            ' jsou hodnoty pro informaci o zamestnaneckem pomeru
            GetZamestnanostRegulaceFromDBValues = New RozpoctoveOpatreniFx.ZamestnanostRegulaceClass With {
                .Rok = DbNaString(RZamRokDBValue),
                .Obdobi = DbNaString(RZamObdobiDBValue)
            }
        End If
    End Function

End Class
