Imports Noris.WS.ServiceGate
''' <summary>
''' COM-visible contract header with identity, amount, character, key dates, state and text fields.
''' It can be empty, filled directly, or loaded from the database.
''' </summary>
<ComClass(Smlouva.ClassId, Smlouva.InterfaceId, Smlouva.EventsId)> _
Public Class Smlouva

#Region " COM GUIDs "
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "6616a4b6-4a2e-4c91-ac36-4643caea5e55"
    Public Const InterfaceId As String = "c9854e78-6f62-4b12-a095-b6ab5a7055b2"
    Public Const EventsId As String = "e06d4a1d-559e-4070-a904-289dae710c55"
#End Region

    ''' <summary>
    ''' The database stores character as a code. Only "P" maps to Pohledávka when loading.
    ''' </summary>
    Public Enum ECharakter
        Závazek = 1
        Pohledávka = 2
    End Enum

    ''' <summary>
    ''' Day and month are always two digits and the year four, separated by literal dots.
    ''' </summary>
    Private Const FMT_DATUM As String = "dd.MM.yyyy"
    Private _CisloSubjektu As Integer
    Private _Reference As String
    Private _NazevSmlouvy As String
    Private _CastkaCelkem As Double
    Private _Charakter As ECharakter
    Private _DatumUzavreni As Date
    Private _DatumUcinnosti As Date
    Private _DatumVypovedi As Date
    Private _DatumPlanovanehoUkonceni As Date

    Public Enum EStav
        Návrh = 1
        Uzavřena = 2
        V_realizaci = 3
        Vypovězena = 4
        Pozastavena = 5
        Ukončena_předčasně = 6
        Ukončena = 7
        Stornováno = 8
        Vyřazena = 9
        Připravena_k_vyřazení = 10
    End Enum

    Private _Stav As EStav
    Private _VecnePlneni As String
    Private _DalsiUstanoveni As String
    Private _DuvodUkonceni As String
    ''' <summary>
    ''' Sentinel meaning "date not set". The date getters compare against it and return an empty
    ''' string instead of a date.
    ''' </summary>
    Private Const NEZNAMY_DATUM As Date = #1/1/1753#

    ''' <summary>
    ''' Starts with empty strings, zero amount, state Návrh and every date at the sentinel, so the
    ''' string getters never return Nothing for an unset value.
    ''' </summary>
    Public Sub New()
        _CisloSubjektu = 0
        _Reference = ""
        _NazevSmlouvy = ""
        _CastkaCelkem = 0
        _Charakter = ECharakter.Pohledávka
        _DatumUzavreni = NEZNAMY_DATUM
        _DatumUcinnosti = NEZNAMY_DATUM
        _DatumVypovedi = NEZNAMY_DATUM
        _DatumPlanovanehoUkonceni = NEZNAMY_DATUM
        _Stav = EStav.Návrh
        _VecnePlneni = ""
        _DalsiUstanoveni = ""
        _DuvodUkonceni = ""
    End Sub

    Friend Sub New(ByVal CisloSubjektu As Integer, ByVal Reference As String, ByVal NazevSmlouvy As String, ByVal CastkaCelkem As Double, ByVal Charakter As ECharakter, ByVal DatumUzavreni As Date, ByVal DatumUcinnosti As Date, ByVal DatumPlanovanehoUkonceni As Date, ByVal Stav As EStav)
        ' Resets to the same defaults as the public constructor before assigning the arguments.
        ' DatumVypovedi and the three text fields are not among the arguments, so they keep the
        ' sentinel and empty strings.
        _CisloSubjektu = 0
        _Reference = ""
        _NazevSmlouvy = ""
        _CastkaCelkem = 0
        _Charakter = ECharakter.Pohledávka
        _DatumUzavreni = NEZNAMY_DATUM
        _DatumUcinnosti = NEZNAMY_DATUM
        _DatumVypovedi = NEZNAMY_DATUM
        _DatumPlanovanehoUkonceni = NEZNAMY_DATUM
        _Stav = EStav.Návrh
        _VecnePlneni = ""
        _DalsiUstanoveni = ""
        _DuvodUkonceni = ""

        _CisloSubjektu = CisloSubjektu
        _Reference = Reference
        _NazevSmlouvy = NazevSmlouvy
        _CastkaCelkem = CastkaCelkem
        _Charakter = Charakter
        _DatumUzavreni = DatumUzavreni
        _DatumUcinnosti = DatumUcinnosti
        _DatumPlanovanehoUkonceni = DatumPlanovanehoUkonceni
        _Stav = Stav

    End Sub

    ''' <summary>
    ''' READ KONSTRUKTOR CISLO_SUBJEKTU = vCisloSubjektu
    ''' </summary>
    Public Sub New(ByVal vCisloSubjektu As Integer, ByVal sgc As Noris.Clients.ServiceGate.ServiceGateConnector, ByVal LogOnInfo As Noris.Clients.ServiceGate.LogOnInfo)
        ' The defaults are set before the query so that a failed query or zero rows leaves a
        ' usable, empty object. In those cases CisloSubjektu stays 0 instead of the requested
        ' number.
        _CisloSubjektu = 0
        _Reference = ""
        _NazevSmlouvy = ""
        _CastkaCelkem = 0
        _Charakter = ECharakter.Pohledávka
        _DatumUzavreni = NEZNAMY_DATUM
        _DatumUcinnosti = NEZNAMY_DATUM
        _DatumVypovedi = NEZNAMY_DATUM
        _DatumPlanovanehoUkonceni = NEZNAMY_DATUM
        _Stav = EStav.Návrh
        _VecnePlneni = ""
        _DalsiUstanoveni = ""
        _DuvodUkonceni = ""
        'zkusime smlouvu načíst
        Using New Noris.Clients.ServiceGate.LogOnScope(sgc, LogOnInfo)
            Try
                ' The subject number is an Integer concatenated into the SQL text. The left joins
                ' to contract items and organizations can return several rows for one header; each
                ' row carries the same header columns, so later rows simply overwrite the same
                ' fields.
                Dim DT As DataTable = (New QuerySelectRequest() With { _
                                                                   .SelectCommand = "SELECT h.cislo_subjektu,reference_subjektu, nazev, (castka_bez_dph + castka_dph) as castka_celkem, charakter_smlouvy, datum_uzavreni," & _
                                                                   "datum_ucinnosti,typ_smlouvy,typ_subjektu_vlastni_strany, h.stav, castka_bez_dph, castka_dph,datum_planovaneho_ukonceni " & _
                                                                   "FROM lcs.smlouvy_hlavicka h " & _
                                                                   "LEFT JOIN lcs.smlouvy_polozka p ON (h.cislo_subjektu=p.cislo_subjektu) " & _
                                                                   "LEFT JOIN lcs.organizace o ON (p.partner=o.cislo_subjektu) " & _
                                                                   "WHERE h.cislo_subjektu= " & vCisloSubjektu,
                                                                   .ResultType = QuerySelectResultType.DataTable
                                                                  }).Process(sgc).Table

                ' Zero rows means no contract with that number, and all defaults remain.
                For Each R As DataRow In DT.Rows
                    Try

                        ' Columns are read by position, so indexes 5, 6 and 12 must match the
                        ' order of the SELECT list. Null dates keep the sentinel, so their getters
                        ' return "".
                        If Not IsDBNull(R(5)) Then _DatumUzavreni = CDate(R(5))
                        If Not IsDBNull(R(6)) Then _DatumUcinnosti = CDate(R(6))
                        If Not IsDBNull(R(12)) Then _DatumPlanovanehoUkonceni = CDate(R(12))

                        _CisloSubjektu = vCisloSubjektu
                        _Reference = R(1).ToString
                        _NazevSmlouvy = R(2).ToString
                        ' The column is total without VAT plus VAT, so it is null in SQL when
                        ' either part is null. It passes through Connector.DejDecHodnotu before
                        ' being converted to Double.
                        _CastkaCelkem = CDbl(Connector.DejDecHodnotu(R(3)))
                        ' Any value other than "P", including a DB null (whose ToString is empty),
                        ' gives Závazek.
                        _Charakter = IIf(R(4).ToString = "P", Smlouva.ECharakter.Pohledávka, Smlouva.ECharakter.Závazek)
                        ' The stored number is cast straight to EStav. A value outside 1 to 10 is
                        ' kept as an unnamed enum value rather than rejected.
                        If Not IsDBNull(R(9)) Then _Stav = CType(R(9), EStav)
                    Catch ex As Exception
                        ' Rethrows so that a bad row aborts the whole load and reaches the outer
                        ' handler.
                        Throw
                    End Try
                Next

            Catch ex As Exception
                ' The failure is logged and shown to the user, but the constructor does not throw.
                ' The caller gets an object that may be partly filled from earlier rows, or still
                ' at its defaults.
                Connector.LogToDb(Udalost.ETypUdalosti.Neurčeno, "Green: chyba při načítání smlouvy: " & vbNewLine & ex.ToString)
                MsgBox("Nastala chyba při pokusu o čtení Smlouvy:" & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "Pozor")
            End Try
        End Using

    End Sub


    Public ReadOnly Property CisloSubjektu As Integer
        Get
            Return _CisloSubjektu
        End Get
    End Property

    Public ReadOnly Property Reference As String
        Get
            Return _Reference
        End Get
    End Property

    Public ReadOnly Property NazevSmlouvy As String
        Get
            Return _NazevSmlouvy
        End Get
    End Property

    Public ReadOnly Property CastkaCelkem As Double
        Get
            Return _CastkaCelkem
        End Get
    End Property

    Public ReadOnly Property Charakter As ECharakter
        Get
            Return _Charakter
        End Get
    End Property

    ''' <summary>
    ''' Returns "" for the sentinel, otherwise the date in FMT_DATUM. The same pattern is used by
    ''' the other three date getters.
    ''' </summary>
    Public ReadOnly Property DatumUzavreni As String
        Get
            Return IIf(_DatumUzavreni = NEZNAMY_DATUM, "", _DatumUzavreni.ToString(FMT_DATUM)).ToString
        End Get
    End Property

    Public ReadOnly Property DatumUcinnosti As String
        Get
            Return IIf(_DatumUcinnosti = NEZNAMY_DATUM, "", _DatumUcinnosti.ToString(FMT_DATUM)).ToString
        End Get
    End Property

    Public ReadOnly Property DatumVypovedi As String
        Get
            Return IIf(_DatumVypovedi = NEZNAMY_DATUM, "", _DatumVypovedi.ToString(FMT_DATUM)).ToString
        End Get
    End Property

    Public ReadOnly Property DatumPlanovanehoUkonceni As String
        Get
            Return IIf(_DatumPlanovanehoUkonceni = NEZNAMY_DATUM, "", _DatumPlanovanehoUkonceni.ToString(FMT_DATUM)).ToString
        End Get
    End Property

    Public ReadOnly Property Stav As EStav
        Get
            Return _Stav
        End Get
    End Property

    Public ReadOnly Property VecnePlneni As String
        Get
            Return _VecnePlneni
        End Get
    End Property

    Public ReadOnly Property DalsiUstanoveni As String
        Get
            Return _DalsiUstanoveni
        End Get
    End Property

    Public ReadOnly Property DuvodUkonceni As String
        Get
            Return _DuvodUkonceni
        End Get
    End Property

End Class

''' <summary>
''' Holds no state, and its only member is an empty constructor.
''' </summary>
Friend Class SmlouvaList
    Public Sub New()

    End Sub
End Class
