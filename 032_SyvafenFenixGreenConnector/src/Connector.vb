' Connector is a COM-exposed class that pairs a Fenix SQL Server connection string with a
' HegConnection session and reads integer identifiers through HegConnection.SGC.
' InitializeAndVerifyConnections is the setup path, reached from the three-argument constructor or
' called directly after the parameterless one. It stores the Shared connection string, validates
' it, seeds ConnectionKeeper, calls OveritPripravitDatabazi, loads saved HegConnection settings
' and verifies that connection, possibly after the user fills in a settings dialog. The private
' query helpers send SQL as a QuerySelectRequest and return the first row's first column as an
' Integer, or zero when no row converts.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Syvafen.Fenix.Com.UniServer
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Text
Imports Syvafen.Fenix.Pohl
Imports Syvafen.Fenix.Pohl.BL
Imports Syvafen.Fenix.Pohl.ViewModels

<ComClass(Connector.ClassId, Connector.InterfaceId, Connector.EventsId)>
Partial Public Class Connector

    ''' <summary>
    ''' These three GUIDs feed the ComClass attribute as the class, interface and events identities,
    ''' so changing any of them changes what COM clients must register and bind to.
    ''' </summary>
    Public Const ClassId As String = "4a3abc22-c7ea-4245-a67f-11399adeafe2"
    Public Const InterfaceId As String = "d0cb2f9d-bf77-4207-aa02-f403a0db860d"
    Public Const EventsId As String = "90fe0859-96f6-4189-b53c-720a00f356a6"

    Private Const F6NUL As String = "000000"
    Friend Const CLS_TRI As Integer = 11
    Friend Const CLS_ORG As Integer = 12
    Friend Const FOL_ORG As Integer = 50
    Friend Const CLS_BAN_SPOJ_CIZ As Integer = 43
    Friend Const FOL_BAN_SPOJ_CIZ As Integer = 120
    Friend Const CLS_BAN_USTAV As Integer = 35
    Friend Const CLS_DIC As Integer = 1168
    Friend Const FOL_DIC As Integer = 5905
    Friend Const CLS_EXP As Integer = 40
    Friend Const FOL_EXP As Integer = 118
    Friend Const CLS_KON_OS As Integer = 24
    Friend Const FOL_KON_OS As Integer = 110
    Friend Const CLS_ZEME As Integer = 66
    Friend Const CLS_PSC As Integer = 1235
    Friend Const CLS_PLK As Integer = 666
    Friend Const FOL_PLK As Integer = 5381
    Friend Const CLS_UHR As Integer = 454
    Friend Const FOL_UHR As Integer = 5258
    Friend Const CLS_OKR As Integer = 1357
    Friend Const FOL_OKR As Integer = 6098
    Friend Const CLS_OBC As Integer = 2075
    Friend Const FOL_OBC As Integer = 6884
    Friend Const CLS_ADR As Integer = 2037
    Friend Const FOL_ADR As Integer = 6842
    Friend Const CLS_VADR As Integer = 2038
    Friend Const FOL_VADR As Integer = 6844
    Friend Const CLS_TYPADR As Integer = 2039
    Friend Const CLS_PRAC_CESTA As Integer = 1039
    Friend Const CLS_PRE_KNIHA As Integer = 3800091
    Friend Const FOL_PRE_KNIHA As Integer = 3800084
    Friend Const CLS_PRE_KNIHA_ROKY As Integer = 3800093
    Friend Const FOL_PRE_KNIHA_ROKY As Integer = 3800082
    Friend Const CLS_PRE_EV_TYPY As Integer = 3800090
    Friend Const FOL_PRE_EV_TYPY As Integer = 3800081
    Friend Const FUN_GENERUJ_TELEFON As Integer = 5956
    Friend Const FUN_PRIDAT_ADRESU As Integer = 7930
    Friend Const FUN_SPAROVAT_ADRESU_RUIAN As Integer = 7868
    Friend Const CLS_PRE_PREDPIS As Integer = 3800094
    Friend Const FOL_PRE_PREDPIS As Integer = 3800089
    Friend Const CLS_PRE_TYP_PREDPISU As Integer = 3800083
    Friend Const FOL_OBCAN As Integer = 3800095
    Public Const CLS_PRE_PLATBA As Integer = 3800085
    Friend Const FOL_PRE_PLATBA As Integer = 3800080
    Friend Const CLS_PRE_PAROVANI_PLATBY As Integer = 3800095
    Friend Const FOL_PRE_PAROVANI_PLATBY As Integer = 3800087
    Friend Const VZTAH_VYP_SKUPINAPREDPISU_PRE_PREDPISY As Integer = 3800638
    Friend Const FOL_PRE_EV_PREPLATEK As Integer = 3800144
    Friend Const CLS_PORADACE As Integer = 9
    Friend Const CLS_POKLADNIDOKLAD As Integer = 63
    Friend Const FOL_POKLADNIDOKLAD As Integer = 126

    ''' <summary>
    ''' SUB_KEY also names the library in the log message that InitializeAndVerifyConnections writes
    ''' after a successful connection.
    ''' </summary>
    Public Shared readonly SUB_KEY  As String = "GreenConnector"

    Public Shared readonly KEY_HEG_APP_SERVER As String = "HeG_AppServer"
    Public Shared readonly KEY_HEG_LOGIN As String = "HeG_Login"
    Public Shared readonly KEY_HEG_PWD As String = "HeG_Pwd"
    Public Shared readonly KEY_HEG_DB_PROFIL As String = "HeG_DbProfil"
    Public Shared readonly KEY_USE_HEG As String = "HeG_PouzivatHeG"
    Public Shared readonly KEY_FX_SERVER As String = "Fx_Server"
    Public Shared readonly KEY_FX_LOGIN As String = "Fx_Login"
    Public Shared readonly KEY_FX_PWD As String = "Fx_Pwd"
    Public Shared readonly KEY_FX_DB As String = "Fx_Db"

    Public Const NEZADANE_DATUM As Date = #1/1/1990#

    Public Event ReturnValuesSml As ReturnValuesSmlEventHandler
    ''' <summary>
    ''' Shared, so every Connector instance reads the same string, and each call to
    ''' InitializeAndVerifyConnections overwrites it for all of them.
    ''' </summary>
    Private Shared _ConStrFenix As String = ""

    Friend ReadOnly Property ConStrFenix() As String
        Get
            Return _ConStrFenix
        End Get
    End Property

    Private _Initialized As Boolean = False
    Public ReadOnly Property Initialized() As Boolean
        Get
            Return _Initialized
        End Get
    End Property
    Private _FenixReady As Boolean = False
    Public ReadOnly Property FenixReady() As Boolean
        Get
            Return _FenixReady
        End Get
    End Property
    Private _AppName As String = ""
    Public ReadOnly Property AppName() As String
        Get
            Return _AppName
        End Get
    End Property
    Private _UserName As String = ""
    Public ReadOnly Property UserName() As String
        Get
            Return _UserName
        End Get
    End Property

    ''' <summary>
    ''' Created with the instance and never replaced, so reloading settings in
    ''' InitializeAndVerifyConnections reconfigures this same object.
    ''' </summary>
    Private _HegConnection As New HegConnection
    Public ReadOnly Property HegConnection() As HegConnection
        Get
            Return _HegConnection
        End Get
    End Property

    Private _BankyHegList As Dictionary(Of String, Integer) = Nothing
    Private _ZemeHegList As Dictionary(Of String, Integer) = Nothing
    ''' <summary>
    ''' Unlike the neighbouring lookup dictionaries, which start as Nothing, this one starts as an
    ''' empty dictionary.
    ''' </summary>
    Private _PSCHegList As New Dictionary(Of String, Integer)
    Private _OkresyHegList As Dictionary(Of String, Integer) = Nothing
    Private _PredpisyHegList As Dictionary(Of Integer, Integer) = Nothing
    Private _SplatkaHegList As Dictionary(Of Integer, Integer) = Nothing

    Public ReadOnly Property FxServer As String
        Get
            Return _FxServer
        End Get
    End Property

    Public ReadOnly Property FxDatabase As String
        Get
            Return _FxDatabase
        End Get
    End Property

    Public ReadOnly Property PouzivatGreen As Boolean
        Get
            Return _PouzivatGreen
        End Get
    End Property

    Private _FxServer As String = ""
    Private _FxDatabase As String = ""
    Private _PouzivatGreen As Boolean = False

    Private _TypAdresySidlo As Integer = 0
    Private _TypAdresyTrvala As Integer = 0
    Private _TypAdresyDorucovaci As Integer = 0
    Private _TypAdresyDodaci1 As Integer = 0
    Private _TypAdresyNedefinovano As Integer = 0

    ''' <summary>
    ''' COM activation needs a public parameterless constructor; an instance made this way stays
    ''' uninitialized until InitializeAndVerifyConnections is called.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(conString As String, vAppName As String, vUserName As String)
        ' The Boolean result is dropped here, so callers must check Initialized and FenixReady
        ' afterwards.
        InitializeAndVerifyConnections(conString, vAppName, vUserName)
    End Sub

    ''' <summary>
    ''' Shortens the string one character at a time from the end until its UTF-8 byte count is no
    ''' more than delka. For example, "abč" is 4 bytes because č takes 2; with delka 3 the č is
    ''' removed and "ab" (2 bytes) is returned. Input that already fits comes back unchanged.
    ''' </summary>
    Private Function LeftUtf8(vstup As String, delka As Integer) As String
        Dim res As String = vstup
        Dim byteCount = Text.Encoding.UTF8.GetByteCount(res)
        While byteCount > delka
            res = Left(res, Len(res) - 1)
            byteCount = Text.Encoding.UTF8.GetByteCount(res)
        End While
        Return res
    End Function

    ''' <summary>
    ''' Only the CLS_PRE_EV_TYPY case runs a query; any other trida falls through the Select and
    ''' returns zero.
    ''' </summary>
    Private Function DejIdHegDleKriter(trida As Integer, poradac As Integer, kriter As String) As Integer
        Dim res As Integer
        Dim sgQuery As New Noris.WS.ServiceGate.QuerySelectRequest
        Select Case trida
            Case Connector.CLS_PRE_EV_TYPY
                ' The query runs inside a LogOnScope built from HegConnection's SGC and LogonInfo,
                ' which ends when the Using block closes.
                Using lso As New Noris.Clients.ServiceGate.LogOnScope(HegConnection.SGC, HegConnection.LogonInfo)
                    ' poradac is an Integer, so it is concatenated directly; kriter has its single
                    ' quotes doubled and Nothing becomes an empty literal, so the value stays
                    ' inside the N'...' string.
                    sgQuery.SelectCommand = "SELECT cislo_subjektu FROM lcs.PreEvidencniTyp WHERE cislo_poradace = " & poradac & " AND reference_subjektu = N'" & If(kriter, "").Replace("'", "''") & "'"
                    sgQuery.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Table
                    Dim dt As DataTable = sgQuery.Process(Me.HegConnection.SGC).Table
                    For Each rw As DataRow In dt.Rows
                        ' A row whose first value CInt cannot convert, such as a database null, is
                        ' skipped and the next row is tried. If no row converts, res keeps its
                        ' default of zero.
                        Try
                            res = CInt(rw(0))
                            Exit For
                        Catch ex As Exception

                        End Try
                    Next
                End Using
                Exit Select
        End Select
        Return (res)
    End Function

    ''' <summary>
    ''' Runs the caller's SQL unchanged and returns the first value in column 0 that converts to
    ''' Integer, or zero for an empty or non-convertible result. Unlike DejIdHegDleKriter, it opens
    ''' no LogOnScope of its own.
    ''' </summary>
    Private Function DejNonSubjektIdHegDleSQL(sql As String) As Integer
        Dim res As Integer
        Dim sgQuery As New Noris.WS.ServiceGate.QuerySelectRequest
        sgQuery.SelectCommand = sql
        sgQuery.ResultType = Noris.WS.ServiceGate.QuerySelectResultType.Table
        Dim dt As DataTable = sgQuery.Process(Me.HegConnection.SGC).Table
        For Each rw As DataRow In dt.Rows
            Try
                res = CInt(rw(0))
                Exit For
            Catch ex As Exception

            End Try
        Next
        Return (res)

    End Function

    ''' <summary>
    ''' Each step depends on the one before: once the string check fails, nothing else runs.
    ''' Initialized ends up True only when both the connection string and the HegConnection check
    ''' pass; FenixReady can remain True even when the HegConnection check fails.
    ''' </summary>
    Public Function InitializeAndVerifyConnections(vConStringFx As String, vAppName As String, vUserName As String, Optional ResetConn As Boolean = False) As Boolean
        _ConStrFenix = vConStringFx
        _AppName = vAppName
        _UserName = vUserName
        Dim errMessage As String = ""
        ' The string is validated before it is parsed or handed to ConnectionKeeper, so an invalid
        ' value reaches nothing beyond this point.
        _FenixReady = SpojeniDb.VerifyConnString(ConStrFenix, errMessage, False)
        _Initialized = _FenixReady
        If Not _Initialized Then
            MsgBox("Předaný připojovací řetězec neobsahuje platné údaje", MsgBoxStyle.Exclamation, "Pozor")
            Return _Initialized
        End If
        _FxServer = SpojeniDb.GetParsedValue(_ConStrFenix, "Data Source")
        _FxDatabase = SpojeniDb.GetParsedValue(_ConStrFenix, "Initial Catalog")

        ' Without ResetConn, the next check leaves an existing ConnectionKeeper string in place,
        ' so only the first call's string takes effect there.
        If ResetConn Then
            ConnectionKeeper.Reset()
        End If
        If Not ConnectionKeeper.JeNastaven Then
            ConnectionKeeper.SetConnStringIfEmpty(_ConStrFenix, SpojeniDb.ESupportedProviders.MSSQL_OLEDB)
        End If
        OveritPripravitDatabazi()
        ' Settings are loaded only after the database step above, and they are keyed by the
        ' connection string just stored.
        HegConnection.LoadSavedSettings(ConStrFenix)

        Dim sgErrMessage As String = ""
        If HegConnection.UseGreen Then
            _PouzivatGreen = True
            ' An empty AppServer means no stored server. Answering Yes opens frmSettings, then
            ' reloads and verifies the settings. Answering No returns False at once, with no
            ' failure message.
            If HegConnection.AppServer = "" Then
                Dim sgSettingsQuestion As MsgBoxResult = MsgBox("Není nastaveno připojení do Helios Green - chcete ho nyní nastavit?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Pozor")
                If sgSettingsQuestion = 6 Then
                    Dim hegSettingsform As New frmSettings(ConStrFenix, Me)
                    hegSettingsform.ShowDialog()
                    HegConnection.LoadSavedSettings(ConStrFenix)
                    _Initialized = HegConnection.VerifyHeGConnect(sgErrMessage)
                Else
                    _Initialized = False
                    Return False
                End If
            Else
                _Initialized = HegConnection.VerifyHeGConnect(sgErrMessage)
            End If
        Else
            ' When UseGreen is off, Initialized is False even though the connection string passed
            ' its check, and no message is shown because _PouzivatGreen is False.
            _PouzivatGreen = False
            _Initialized = False
        End If

        If _Initialized Then
            LogFenixEvent("Připojena knihovna <" & Connector.SUB_KEY & "> z počítače " & Environment.MachineName)
        Else
            ' The failure message shows the server, profile, login and the exception text filled
            ' in by VerifyHeGConnect; the password is not included.
            If _PouzivatGreen Then
                MsgBox("Nezdařilo se připojení k aplikačnímu serveru Helios Green" & vbCrLf & HegConnection.AppServer & vbCrLf _
                    & "DB profil: " & HegConnection.DbProfil & vbCrLf _
                    & "Login : " & HegConnection.Login & vbCrLf & vbCrLf _
                    & "Nastala výjimka:" & vbCrLf _
                    & sgErrMessage, MsgBoxStyle.Exclamation, "Pozor")
            End If
        End If

        Return _Initialized
    End Function

    ''' <summary>
    ''' Per-instance counter that starts at zero for each new Connector.
    ''' </summary>
    Private _incidentCounter As Integer = 0

End Class
