' Represents an organization from HEG, read through ServiceGate queries against lcs.organizace.
' One constructor loads the fields by subject number inside a LogOnScope, and the other takes
' every value directly and does no I/O. The shared helper DejDatumAktualizaceRobOrganizace reads
' one date column for a subject on its own, using the connector and logon info carried by a
' HegConnection. All properties are read-only, so an instance never changes after construction.
Imports Noris.Clients.ServiceGate
Imports Noris.WS.ServiceGate

''' <summary>
''' Organizace načtená z HEG
''' </summary>
Public Class OrganizaceHeg
#Region "CLS_PRE_EK_TYPY"
    Public Enum ETypOrganizace
        ''' <remarks>Nedefinováno</remarks>
        _Neznámý = -1
        ''' <remarks>Všichni</remarks>
        _Všichni = 0
        ''' <remarks>subjekt typu Organizace (nikoliv fyzická osoba)</remarks>
        Organizace = 1
        ''' <remarks>Subjekt typu FO</remarks>
        Občan = 2
    End Enum
#End Region

#Region "Properies"
    ''' <summary>
    ''' Stays 0 when the loading constructor receives a number of 0 or less.
    ''' </summary>
    Private _CisloSubjektu As Integer
    Private _Poradac As Integer
    Private _Referenece As String
    Private _Nazev As String
    Private _Ico As String
    Private _Ulice As String
    Private _Misto As String

    ''' <summary>
    ''' Loads nothing when vCisloSubjektu is 0 or negative, which leaves all fields at their
    ''' defaults. The subject number is stored before the query, so it is kept even if the query
    ''' fails or finds no row; in that case the other fields stay at 0 and Nothing.
    ''' </summary>
    Public Sub New(ByVal vCisloSubjektu As Integer, ByVal sgc As ServiceGateConnector, ByVal li As LogOnInfo)
        If vCisloSubjektu > 0 Then
            _CisloSubjektu = vCisloSubjektu
            Using scope As New LogOnScope(sgc, li)
                Try
                    Dim req As QuerySelectRequest = New QuerySelectRequest With {
                                .SelectCommand = "SELECT cislo_subjektu, cislo_poradace, reference_subjektu, nazev_subjektu, ico, ulice, misto FROM lcs.organizace WHERE 1=1 "}
                    ' The number is an Integer, so concatenating it puts only digits into the
                    ' command text.
                    req.SelectCommand &= " AND cislo_subjektu=" & vCisloSubjektu.ToString
                    req.ResultType = QuerySelectResultType.DataTable

                    Dim dt As System.Data.DataTable = req.Process(sgc).Table
                    ' Each returned row overwrites all the fields, so if several rows came back,
                    ' the last one would win.
                    For Each row As System.Data.DataRow In dt.Rows
                        _Poradac = DbVal.ToInt(row("cislo_poradace"))
                        _Referenece = DbVal.ToStr(row("reference_subjektu"))
                        _Nazev = DbVal.ToStr(row("nazev_subjektu"))
                        _Ico = DbVal.ToStr(row("ico"))
                        _Ulice = DbVal.ToStr(row("ulice"))
                        _Misto = DbVal.ToStr(row("misto"))
                    Next
                Catch ex As Exception
                    ' Errors are shown in a modal message box rather than thrown, so the caller
                    ' receives a partly filled instance and cannot tell that loading failed.
                    MsgBox("Nastala chyba při pokusu o čtení Organizace:" & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "Pozor")
                End Try
            End Using
        End If
    End Sub

    ''' <summary>zalozi instanci organizace (zcela zakladni udaje - pouze cislo subjektu a poradace)</summary>
    ''' <param name="CisloSubjektu"></param>
    ''' <param name="Poradac"></param>
    Public Sub New(ByVal CisloSubjektu As Integer, ByVal Poradac As Integer, ByVal Referenece As String, ByVal Nazev As String,
              ByVal Ico As String, ByVal Ulice As String, ByVal Misto As String)
        _CisloSubjektu = CisloSubjektu
        _Poradac = Poradac
        _Referenece = Referenece
        _Nazev = Nazev
        _Ico = Ico
        _Ulice = Ulice
        _Misto = Misto
    End Sub

    Public ReadOnly Property CisloSubjektu() As Integer
        Get
            Return _CisloSubjektu
        End Get
    End Property

    Public ReadOnly Property Poradac() As Integer
        Get
            Return _Poradac
        End Get
    End Property

    Public ReadOnly Property Referenece() As String
        Get
            Return _Referenece
        End Get
    End Property

    Public ReadOnly Property Nazev() As String
        Get
            Return _Nazev
        End Get
    End Property

    ''' <summary>
    ''' IČ subjektu pouze z HEG
    ''' </summary>
    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property

    Public ReadOnly Property Ulice() As String
        Get
            Return _Ulice
        End Get
    End Property

    Public ReadOnly Property Misto() As String
        Get
            Return _Misto
        End Get
    End Property

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Vrácí datum poslední synchronizace dané organizace, nebo 1.1.1990, pokud nebyl záznam v HEG DB nalezen.
    ''' </summary>
    Public Shared Function DejDatumAktualizaceRobOrganizace(ByVal cisloSubjektu As Integer, _
                                                                 ByVal hegConnection As HegConnection _
                                                                 ) As Date
        ' This fallback is returned when cisloSubjektu is 0 or less, when no row or a NULL value
        ' comes back, and when the query throws.
        DejDatumAktualizaceRobOrganizace = #1/1/1990#
        If cisloSubjektu > 0 Then
            Using scope As New LogOnScope(hegConnection.SGC, hegConnection.LogonInfo)
                Try
                    Dim req As QuerySelectRequest = New QuerySelectRequest With {
                                .SelectCommand = "SELECT TOP 1 datum_aktualizace_rob FROM lcs.organizace"}
                    ' TOP 1 limits the result to one row, so the loop below sets the value at most
                    ' once.
                    req.SelectCommand &= " WHERE cislo_subjektu = " & cisloSubjektu
                    req.ResultType = QuerySelectResultType.DataTable

                    Dim dt As System.Data.DataTable = req.Process(hegConnection.SGC).Table
                    For Each row As System.Data.DataRow In dt.Rows
                        If row(0) Is DBNull.Value = False Then
                            DejDatumAktualizaceRobOrganizace = Convert.ToDateTime(row(0))
                        End If
                    Next
                Catch ex As Exception
                    ' Exceptions are logged to the database and swallowed, which leaves the 1990
                    ' fallback as the result.
                    Connector.LogToDb(Udalost.ETypUdalosti.ERR_Org_synchronizace, "Green: chyba při čtení hodnoty datum_aktualizace_rob z Organizace dle čísla subjektu (" & cisloSubjektu & ")" & vbNewLine & ex.ToString)
                End Try
            End Using
        End If
    End Function

#End Region

End Class
