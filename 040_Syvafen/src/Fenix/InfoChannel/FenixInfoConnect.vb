' Connects a host application to a message channel database and exposes that connection to COM
' clients. Initialize must run first: it turns the host connection string into .NET form, verifies
' it, and chooses either an external message database named in the global settings or the host
' database itself. It then corrects database structures, loads settings into the shared
' UserSettings, hands this instance to SystemRoutines and sets up the download and user-state
' timers. Later calls read _ConStrInfoChannel and UserSettings.Watch, and report the new-message
' count through MessageCounterActualized, where -1 means delivery is off. The message list opens
' either as one tracked in-process form or through a separate connector process; when an
' ExeConnect is attached, CheckWaitingForCloseApp closes that application once it is idle.
Imports System.Threading


Namespace Fenix.InfoChannel
    ''' <summary>
    ''' COM registration takes its class, interface and events identifiers from the three GUID
    ''' constants below, so COM clients registered against them depend on the values staying
    ''' unchanged.
    ''' </summary>
    <ComClass(FenixInfoConnect.ClassId, FenixInfoConnect.InterfaceId, FenixInfoConnect.EventsId)>
    Public Class FenixInfoConnect
        '13.11.2012 Základní knihovna pro zprávy

        '---------------------------------------------------------------------------------------------------------------------------------------------
        '------------- GUIDs PRO COM--------------------------------------------------------------------------------------------------------------
        'Group GUIDs
        Public Const ClassId As String = "398c3070-e923-4dec-8ae1-fc9ae75f13df"
        Public Const InterfaceId As String = "6e217529-efa8-401a-88a1-18494c24694b"
        Public Const EventsId As String = "bbaa4b5e-2da6-4cac-9dcc-b9e38f8d3e69"
        'Group GUIDs
        '---------------------------------------------------------------------------------------------------------------------------------------------
        '------------- GUIDs PRO COM konec------------------------------------------------------------------------------------------------------------


#Region "Enumy"
        ''' <summary>
        ''' Set only by BuildAndVerifyInfoChannelConStr: Off means messages live in the host
        ''' database, On means the external connection verified, and Err means an external database
        ''' is configured but failed verification.
        ''' </summary>
        Public Enum ExternDbConnectStateEnum As Integer
            ExternDbConnectOff = 0
            ExternDbConnectOn = 1
            ExternDbConnectErr = 2
        End Enum
#End Region 'Enumy


#Region "Události"
        ''' <summary>
        ''' Carries the number of new messages, or MessageCounterDisabled when delivery is switched
        ''' off; the shown callers clamp real counts to zero or more, so -1 always means disabled.
        ''' </summary>
        Public Event MessageCounterActualized(NewMessageCount As Integer)

#End Region 'Události


#Region "Vlastnosti"
        ''' <summary>
        ''' True only after Initialize has verified the host connection string; IsNotInitialized
        ''' reads it.
        ''' </summary>
        Private _Initialized As Boolean = False
        ''' <summary>
        ''' Host connection string in .NET form; global settings and the external database
        ''' credentials are both read from it.
        ''' </summary>
        Private _ConStrFenix As String = ""
        ''' <summary>
        ''' Connection string used for all message data: either the built external string or a copy
        ''' of _ConStrFenix.
        ''' </summary>
        Private _ConStrInfoChannel As String = ""

        ''' <summary>
        ''' Server and database of the message storage, taken from the external settings or parsed
        ''' from the host string.
        ''' </summary>
        Private _StoreServer As String = ""
        Private _StoreDatabase As String = ""


        ''' <summary>
        ''' Kept here and also copied into the shared UserSettings by Initialize.
        ''' </summary>
        Private _UserLogin As String = ""
        Private _UserPassword As String = ""

        ''' <summary>
        ''' The single in-process list window; Nothing or a disposed form means a new one has to be
        ''' created.
        ''' </summary>
        Private _inflForm As frmInfoList
        ''' <summary>
        ''' Non-Nothing only while running inside the connector application, which is what
        ''' RunningFromInfoConnector reports.
        ''' </summary>
        Private _ExeConnect As InfoConnectorExeConnect


        ''' <summary>
        ''' Last connector process found or started, reused on the next activation attempt.
        ''' </summary>
        Private _SyvafenFenixInfoConnector As Diagnostics.Process

        Public Const MessageCounterDisabled As Integer = -1

        ''' <summary>
        ''' True only during the one retry of ShowInfoListThroughInfoConnector, which limits its
        ''' recursion to a single level.
        ''' </summary>
        Private SecondAttemptShowInfoList As Boolean = False

        Private _ExternDbConnectState As ExternDbConnectStateEnum = ExternDbConnectStateEnum.ExternDbConnectOff


        '-------------- veřejné vlastnosti-----------------------------------------------------------------------------------------------------------------------------------------------------------------------

        Public ReadOnly Property Initialized As Boolean
            Get
                Return _Initialized
            End Get
        End Property


        Public ReadOnly Property UserLogin As String
            Get
                Return _UserLogin
            End Get
        End Property


        Public ReadOnly Property ConStrFenix As String
            Get
                Return _ConStrFenix
            End Get
        End Property


        Public ReadOnly Property ConStrInfoChannel As String
            Get
                Return _ConStrInfoChannel
            End Get
        End Property

        Public ReadOnly Property StoreServer As String
            Get
                Return _StoreServer
            End Get
        End Property

        Public ReadOnly Property StoreDatabase As String
            Get
                Return _StoreDatabase
            End Get
        End Property


        Public ReadOnly Property ExternDbConnectState As ExternDbConnectStateEnum
            Get
                Return _ExternDbConnectState
            End Get
        End Property


#End Region 'Vlastnosti


#Region "Veřejné operace"
        ''' <summary>
        ''' Opens the storage settings dialog modally with this instance; when not initialized,
        ''' IsNotInitialized has already shown a warning, so nothing else happens.
        ''' </summary>
        Public Sub ShowDbSettings()

            Dim frmDbStg As frmNastaveniUloziste

            If Not Me.IsNotInitialized() Then
                frmDbStg = New frmNastaveniUloziste(Me)
                frmDbStg.ShowDialog()
                ' Forms shown with ShowDialog are not disposed on close, so the dialog is released
                ' here.
                frmDbStg.Dispose()
            End If

        End Sub


        ''' <summary>
        ''' Returns True or throws: a failed host verification raises an exception instead of
        ''' returning False. DoNotDownload leaves the download timer disabled, and
        ''' DoNotCheckMessageCounter stops the user-state timer right after it is set up.
        ''' </summary>
        Public Function Initialize(ByVal gConnect As String, ByVal vUserLogin As String, ByVal vUserPassword As String, Optional ByVal DoNotDownload As Boolean = False, Optional ByVal DoNotCheckMessageCounter As Boolean = False) As Boolean

            Dim ErrMsg As String


            ' Trimmed, lower-cased strings starting with "odbc;" are DSN style, e.g. "
            ' ODBC;DSN=x", and are converted; any other string is used as given.
            If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.LCase(Trim(gConnect)), 5) = "odbc;" Then
                _ConStrFenix = SpolecneKlient.SpojeniDb.GetNetConstrFromDsnConnect(gConnect)
            Else
                _ConStrFenix = gConnect
            End If


            _UserLogin = vUserLogin
            ' UserSettings is shared state, so the credentials set here are what other code
            ' reading UserSettings sees.
            UserSettings.UserLogin = vUserLogin

            _UserPassword = vUserPassword
            UserSettings.UserPassword = vUserPassword


            ErrMsg = ""
            ' On failure VerifyConnString fills ErrMsg by reference, and that text goes into the
            ' exception below.
            _Initialized = SpolecneKlient.SpojeniDb.VerifyConnString(_ConStrFenix, ErrMsg, False)

            If _Initialized Then
                ' Falls back to the host database only when the external database failed
                ' verification; ExternDbConnectState stays Err, so callers can still tell.
                If Not BuildAndVerifyInfoChannelConStr() Then
                    _ConStrInfoChannel = _ConStrFenix
                    _StoreServer = SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "Data Source")
                    _StoreDatabase = SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "Initial Catalog")
                End If
            End If


            If _Initialized Then
                ' Structures are corrected in the message database before any settings are read
                ' from it.
                DatabaseChecker.CorrectDbStructures(_ConStrInfoChannel)

                Dim persistor As InfoChannelDataPersistor = New InfoChannelDataPersistor()
                persistor.ReadGlobalSettings(_ConStrInfoChannel)
                persistor.ReadUserSettings(_ConStrInfoChannel)

                ' SystemRoutines receives this instance before its timers are set up.
                SystemRoutines.FenixInfoConnect = Me
                SystemRoutines.InitializeDownloadTimer(Not DoNotDownload)
                If DoNotDownload Then
                    SystemRoutines.StopDownloadTimer()
                End If

                '9.9.2013 slucka pro kontrolu hlaseni
                SystemRoutines.InitializeUserStateActualizeTimer()

                If DoNotCheckMessageCounter Then
                    SystemRoutines.StopUserStateActualizeTimer()
                End If
            Else
                ' The connection text is cut just before the password: Left up to InStr keeps
                ' everything through the ';', e.g. "Data Source=x;Password=y" gives "Data
                ' Source=x;". Without ";Password=", InStr is 0 and no connection text appears.
                Throw New System.Exception(
                    "Nastala chyba při připojování knihovny:" & ErrMsg & vbCrLf & vbCrLf &
                    "připojovaný constring:" & vbCrLf &
                    Microsoft.VisualBasic.Left(_ConStrFenix, InStr(_ConStrFenix, ";Password=")) & " (heslo skryté)")
            End If


            Return Me.Initialized
        End Function


        Public ReadOnly Property IsUserWatchOn As Boolean
            Get
                ' Reflects the shared setting, which ReadUserSettings and the SetUserWatch methods
                ' update.
                Return UserSettings.Watch
            End Get
        End Property

        ''' <summary>
        ''' Returns True when delivery is already on or the user confirms, and False when the user
        ''' declines; only the confirm path saves, raises the event and restarts the user-state
        ''' timer.
        ''' </summary>
        Public Function SetUserWatchOn() As Boolean

            If Not UserSettings.Watch Then
                If MsgBox("Přejete si zapnout doručování aktualit produktu HELIOS Fenix?",
                          MsgBoxStyle.YesNo + MsgBoxStyle.Question,
                          My.Application.Info.Description) = MsgBoxResult.Yes Then
                    UserSettings.Watch = True
                    Dim newCount As Integer
                    Dim persistor As InfoChannelDataPersistor = New InfoChannelDataPersistor
                    persistor.SaveUserSettings(_ConStrInfoChannel)

                    newCount = persistor.GetNewMessageCount(_ConStrInfoChannel)
                    ' Negative counts are raised as 0, so -1 still means only "disabled" to event
                    ' handlers.
                    If newCount < 0 Then
                        newCount = 0
                    End If
                    Me.RaiseEventMessageCounterActualized(newCount)

                    SystemRoutines.StartUserStateActualizeTimer()
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Mirror of SetUserWatchOn; DefaultButton2 makes "No" the default, so pressing Enter keeps
        ''' delivery on.
        ''' </summary>
        Public Function SetUserWatchOff() As Boolean

            If UserSettings.Watch Then
                If MsgBox("Skutečně si přejete vypnout doručování aktualit produktu HELIOS Fenix?",
                          MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                          My.Application.Info.Description) = MsgBoxResult.Yes Then
                    UserSettings.Watch = False
                    Dim persistor As InfoChannelDataPersistor = New InfoChannelDataPersistor
                    persistor.SaveUserSettings(_ConStrInfoChannel)

                    ' Subscribers receive -1 to show the counter as disabled, and the user-state
                    ' timer stops checking.
                    Me.RaiseEventMessageCounterActualized(MessageCounterDisabled)
                    SystemRoutines.StopUserStateActualizeTimer()
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        End Function


        ''' <summary>
        ''' Modeless: a live window is brought to the front instead of opening a second one; a
        ''' disposed window means it was closed, so a new one is created.
        ''' </summary>
        Public Sub ShowInfoList()

            If _inflForm IsNot Nothing AndAlso _inflForm.IsDisposed = False Then
                SystemRoutines.SetForegroundWindow(_inflForm.Handle)
            Else
                _inflForm = New frmInfoList()
                _inflForm.InfoConnect = Me

                _inflForm.Show()
            End If

        End Sub

        ''' <summary>
        ''' Modal variant: ShowDialog blocks until the list closes, then the reference is cleared so
        ''' InfoListIsOpen turns False. An already open modeless window is only brought forward.
        ''' </summary>
        Public Sub ShowInfoListAsDialog()

            If _inflForm IsNot Nothing AndAlso _inflForm.IsDisposed = False Then
                SystemRoutines.SetForegroundWindow(_inflForm.Handle)
            Else
                _inflForm = New frmInfoList()
                _inflForm.InfoConnect = Me

                _inflForm.ShowDialog()
                _inflForm = Nothing
            End If
        End Sub


        ''' <summary>
        ''' First tries to activate the remembered process, then any running connector, and only
        ''' then starts a new one with the message connection string.
        ''' </summary>
        Public Sub ShowInfoListThroughInfoConnector()
            If Not SystemRoutines.ActivateInfoConnectorProcess(_SyvafenFenixInfoConnector) Then
                Dim retProces As Process = SystemRoutines.GetRunningInfoConnector(1177UI)
                If retProces Is Nothing Then
                    retProces = ConnectorSession.RunSyvafenFenixInfoConnector(Me._ConStrInfoChannel, True)
                End If

                If retProces IsNot Nothing Then
                    _SyvafenFenixInfoConnector = retProces
                    SystemRoutines.ActivateInfoConnectorProcess(_SyvafenFenixInfoConnector)
                    SecondAttemptShowInfoList = False
                Else
                    ' On a first failure it processes pending messages, waits 500 ms and calls
                    ' itself once with the flag set; a second failure only logs. The flag is
                    ' cleared after the retry, so each outer call gets exactly one retry.
                    If SecondAttemptShowInfoList Then
                        LogWriter.WriteErrorLog("FenixInfoCinnect.ShowInfoListThroughInfoConnector", "Proběhl druhý neúspěšný pokus o zobrazení seznamu zpráv!")
                        SecondAttemptShowInfoList = False
                    Else
                        LogWriter.WriteErrorLog("FenixInfoCinnect.ShowInfoListThroughInfoConnector", "Proběhl první neúspěšný pokus o zobrazení seznamu zpráv -> nastaven příznak pro druhý pokus!")
                        System.Windows.Forms.Application.DoEvents()
                        System.Threading.Thread.Sleep(500)
                        SecondAttemptShowInfoList = True
                        Me.ShowInfoListThroughInfoConnector()
                        SecondAttemptShowInfoList = False
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Starts or reuses a connector without the list, passing False where the list path passes
        ''' True; the stored process is replaced only when one is found or started.
        ''' </summary>
        Public Sub RunSyvafenFenixInfoConnector()
            Dim retProces As Process = SystemRoutines.GetRunningInfoConnector(0UI)
            If retProces Is Nothing Then
                retProces = ConnectorSession.RunSyvafenFenixInfoConnector(Me._ConStrInfoChannel, False)
            End If

            If retProces IsNot Nothing Then
                _SyvafenFenixInfoConnector = retProces
            End If

        End Sub

        ''' <summary>
        ''' Same as the overload above, but the session comes from the given file instead of the
        ''' connection string.
        ''' </summary>
        Public Sub RunSyvafenFenixInfoConnector(ByVal SessionFilePath As String)
            Dim retProces As Process = SystemRoutines.GetRunningInfoConnector(0UI)
            If retProces Is Nothing Then
                retProces = ConnectorSession.RunSyvafenFenixInfoConnectorWithExternalSession(SessionFilePath, False)
            End If

            If retProces IsNot Nothing Then
                _SyvafenFenixInfoConnector = retProces
            End If
        End Sub

        ''' <summary>
        ''' The stored process is not passed in; SystemRoutines decides which running connector to
        ''' close, here and in the friendly variant.
        ''' </summary>
        Public Sub CloseInfoConnectorExeForce()
            SystemRoutines.CloseRunningInfoConnectorForce()
        End Sub


        Public Sub CloseInfoConnectorExeFriendly()
            SystemRoutines.CloseRunningInfoConnectorFriendly()
        End Sub


        ''' <summary>
        ''' Closes the in-process list and always drops the reference.
        ''' </summary>
        Friend Sub CloseInfoList()
            'V 2.8.2013 v okamžiku diskonektu nesmí stihnout vrátit reference na základní form

            If Not _inflForm Is Nothing Then
                ' Errors from Close are swallowed so the reference is still cleared below.
                Try
                    _inflForm.Close()
                Catch ex As Exception
                End Try
                _inflForm = Nothing
            End If
        End Sub

        ''' <summary>
        ''' The reference has to be cleared first, because CheckWaitingForCloseApp closes the
        ''' application only while InfoListIsOpen is False.
        ''' </summary>
        Friend Sub ReleaseInfoList()
            _inflForm = Nothing
            Me.CheckWaitingForCloseApp()
        End Sub



        ''' <summary>
        ''' User settings are reread from the database first, so the result follows the stored Watch
        ''' value: -1 when off, otherwise the count clamped to 0 or more.
        ''' </summary>
        Public Function GetNewMessageCount() As Integer
            Dim newCount As Integer
            '9.9.2013 Tento kod se prevzal z FenixChannelLib - kod na strane FenixChannel.exe kliknuti z popup zpravy
            Dim persistor As InfoChannelDataPersistor = New InfoChannelDataPersistor
            persistor.ReadUserSettings(_ConStrInfoChannel)

            If UserSettings.Watch Then
                newCount = persistor.GetNewMessageCount(_ConStrInfoChannel)
                If newCount < 0 Then
                    newCount = 0
                End If
                Return newCount
            Else
                Return FenixInfoConnect.MessageCounterDisabled
            End If
        End Function

        ''' <summary>
        ''' VB events can be raised only from their declaring class, so this Friend wrapper lets
        ''' other classes in the assembly raise it.
        ''' </summary>
        Friend Sub RaiseEventMessageCounterActualized(ByVal NewMessageCount As Integer)
            RaiseEvent MessageCounterActualized(NewMessageCount)
        End Sub


        Public Sub CloseSession()
            ConnectorSession.CloseSession()
        End Sub

#End Region 'Veřejné operace


#Region "Soukromé vlastnosti" 'Pro přenos správ mezi FenixInfoConnect a InfoConnectorExeConnect (volanou aplikací)


        'Pro přenos správ mezi FenixInfoConnect a InfoConnectorExeConnect (volanou aplikací)
        Friend Property ExeConnect As InfoConnectorExeConnect
            Get
                Return _ExeConnect

            End Get
            Set(ByVal value As InfoConnectorExeConnect)
                _ExeConnect = value
            End Set
        End Property


        '20.10.2015
        Friend ReadOnly Property RunningFromInfoConnector As Boolean
            Get
                If _ExeConnect Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property


        ''' <summary>
        ''' Checks only the reference, not disposal: a closed modeless window still counts as open
        ''' until CloseInfoList or ReleaseInfoList clears it.
        ''' </summary>
        Friend ReadOnly Property InfoListIsOpen As Boolean
            Get
                If _inflForm Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property

        ''' <summary>
        ''' Outside the connector (no ExeConnect) this does nothing. Inside it, the application
        ''' closes only after it has asked to close, no download is running and no list is open.
        ''' </summary>
        Friend Sub CheckWaitingForCloseApp()

            If Not (_ExeConnect Is Nothing) Then

                If _ExeConnect.WaitingForCloseApp AndAlso
                    (Not SystemRoutines.RunningDownload And
                    Not Me.InfoListIsOpen) Then

                    _ExeConnect.DoExeConnectAppClose()
                End If
            End If

        End Sub


        '------------- pomocné soukromé metody -----------------------------------------------------------------------------------------------------------------------------------------------------------------

        Friend Function BuildAndVerifyInfoChannelConStr(Optional ByVal ResetConnectionKeeper As Boolean = True) As Boolean
            ' Picks where messages are stored and sets _ConStrInfoChannel, _StoreServer,
            ' _StoreDatabase and ExternDbConnectState together; returns False only when a
            ' configured external database fails verification.
            Dim ExternDb As Boolean
            Dim IsOracle As Boolean
            Dim vlConStrValidate As String

            ' Val of a missing, empty or non-numeric value is 0, so the host database is the
            ' default; only a value of 1 selects the external database.
            ExternDb = (Val(SpolecneKlient.SauUzivNastaveni.GetGlobal(_ConStrFenix, DefaultSettings.KEY_EXTERN, "")) = 1)
            If ExternDb Then
                _StoreServer = SpolecneKlient.SauUzivNastaveni.GetGlobal(_ConStrFenix, DefaultSettings.KEY_SERVER, "")
                _StoreDatabase = SpolecneKlient.SauUzivNastaveni.GetGlobal(_ConStrFenix, DefaultSettings.KEY_DATABASE, "")


                ' Only the exact text "Oracle" selects OraOLEDB; anything else builds a SQLOLEDB
                ' string. Both forms reuse the user id and password of the host string.
                IsOracle = (SpolecneKlient.SauUzivNastaveni.GetGlobal(_ConStrFenix, DefaultSettings.KEY_PROVIDER, "") = "Oracle")
                _ConStrInfoChannel = "Provider="
                If Not IsOracle Then
                    _ConStrInfoChannel &= "SQLOLEDB;Data Source=" & _StoreServer & ";Initial Catalog=" & _StoreDatabase & ";User Id =" & SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "User Id") & ";Password=" & SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "Password") & ";"
                Else
                    _ConStrInfoChannel &= "OraOLEDB.Oracle;Data Source=" & _StoreServer & ";User ID=" & SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "User Id") & ";Password=" & SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "Password")
                End If


                '9.3.2017 - Ověření s SharedConnectionKeeper
                vlConStrValidate = ""
                ' Verified first with the third argument True, then, when ResetConnectionKeeper is
                ' set and that passed, again with False; the last result decides the state.
                Dim result As Boolean = SpolecneKlient.SpojeniDb.VerifyConnString(_ConStrInfoChannel, vlConStrValidate, True)
                If result AndAlso ResetConnectionKeeper Then
                    result = SpolecneKlient.SpojeniDb.VerifyConnString(_ConStrInfoChannel, vlConStrValidate, False)
                End If
                If result Then
                    _ExternDbConnectState = ExternDbConnectStateEnum.ExternDbConnectOn
                Else
                    ' _ConStrInfoChannel keeps the failed external string here; Initialize
                    ' replaces it with the host string when this returns False.
                    _ExternDbConnectState = ExternDbConnectStateEnum.ExternDbConnectErr
                    Dim logText As String = "Chyba připojení k externí databázi." & vbCrLf & vbCrLf & _
                                            "Připojovací řetězec: " & vbCrLf & vbCrLf & _
                                             Microsoft.VisualBasic.Left(_ConStrInfoChannel, InStr(_ConStrInfoChannel, ";Password=")) & " (heslo skryté)"
                    LogWriter.WriteErrorLog("FenixInfoConnect.BuildAndVerifyInfoChannelConStr", logText)
                End If

                Return result
            Else
                ' No extra verification is done here; in Initialize the host string has already
                ' passed VerifyConnString before this runs.
                _ConStrInfoChannel = _ConStrFenix
                _StoreServer = SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "Data Source")
                _StoreDatabase = SpolecneKlient.SpojeniDb.GetParsedValue(_ConStrFenix, "Initial Catalog")
                _ExternDbConnectState = ExternDbConnectStateEnum.ExternDbConnectOff


                Return True

            End If

        End Function

        ''' <summary>
        ''' Shows the warning itself, so callers only need to skip their work when this returns
        ''' True.
        ''' </summary>
        Private Function IsNotInitialized() As Boolean
            If Not Me.Initialized Then
                MsgBox("Knihovna nebyla správně inicilizována" & vbCrLf & _
                       "(Nebyla volána metoda Initialize() nebo tato metoda skončila neúspěšně", _
                       MsgBoxStyle.Critical, "Pozor")
            End If

            Return Not Me.Initialized
        End Function


#End Region 'Pro přenos správ mezi FenixInfoConnect a InfoConnectorExeConnect (volanou aplikací)

    End Class


End Namespace
