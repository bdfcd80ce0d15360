' Tracks and enforces each user's password state, kept in the uziv_pwd_tmr table, together with
' password policy settings read from sau_uziv_nast. The state covers expiry, one-shot temporary
' passwords, reset and error flags, failed-attempt counters and timed lockouts. ValidatePassword
' combines the result of SpojeniDb.overitHesloUzivatele with ReadSettings and ReadUzivPwdTmr into
' one SpojeniDb.EUzivatelOveren outcome and leaves its findings in fields exposed by read-only
' properties. The write methods first ensure the user's row exists through mfEnsureDefaultRecord,
' then update both the row, keyed by ci.IdUziv, and the matching in-memory fields. Database errors
' inside the Try blocks are rethrown as new exceptions that carry the original as inner exception.
Imports System.Data.OleDb

''' <summary>
''' One instance holds one user's password state between calls. Fields keep whatever the last read
''' or write left in them, so ReadUzivPwdTmr or ValidatePassword has to run again to see row changes
''' made by other code.
''' </summary>
Public Class UserPasswordRoutines
    ''' <summary>
    ''' ValidatePassword stores this when no expiry date is known, and mfGetExpirationDayInWords
    ''' then yields an empty string for it.
    ''' </summary>
    Private Const PWD_REMAINING_DAYS_NOT_SET As Integer = 32767    'must be distinct value to check

    Private mbPwdIsValid As Boolean
    Private mbPwdIsExpired As Boolean
    Private mbPwdIsReseted As Boolean
    ''' <summary>
    ''' Set when the row's temp_pwd_activated is E. ValidatePassword then refuses the login in both
    ''' of its modes.
    ''' </summary>
    Private mbPwdErrorState As Boolean
    Private mbPwdIsTemporarilyBlocked As Boolean
    ''' <summary>
    ''' True when the row's temp_pwd_activated is A, the value GenerTempPwd writes.
    ''' </summary>
    Private mbOneShotPwd As Boolean
    Private mbTimeLimitedPwd As Boolean
    Private mbJeDomenovyUcet As Boolean
    ''' <summary>
    ''' Object rather than Date, so it can hold Nothing when no expiry is known. ValidatePassword
    ''' uses IsDate to tell the two cases apart.
    ''' </summary>
    Private moPwdExpirTime As Object
    ''' <summary>
    ''' Calendar days from today to the expiry day. ValidatePassword sets it only for time-limited
    ''' or one-shot passwords, and it becomes negative once the expiry day has passed.
    ''' </summary>
    Private miRemainingDays As Integer
    Private msExpirationDay As String
    ''' <summary>
    ''' Trimmed text of the totp column. It is empty when the column is NULL or when
    ''' mfInsertDefaultRecord reset the fields.
    ''' </summary>
    Private msTotp As String
    Private msTotpAlgorithm As String
    Private miLoginAttemptCounter As Integer
    Private moLoginLastAttempt As Object
    ''' <summary>
    ''' Nothing when no lock is set. A Date read from locked_to marks the end of a temporary lockout
    ''' and is compared with Now in ValidatePassword.
    ''' </summary>
    Private moPwdIsLockedTo As Object

    ''' <summary>
    ''' The settings fields are filled by ReadSettings. ChangePassword counts the limited lifetime
    ''' in days, and GenerTempPwd counts the temporary lifetime in minutes.
    ''' </summary>
    Private miLimitedPwdLifetimeSetting As Integer
    Private miTempPwdLifetimeSetting As Integer
    Private mbUseTempPwdSetting As Boolean
    Private mbUseMFA As Boolean
    Private mbUseTimeLimitedPwdSetting As Boolean
    Private miPwdPolicyLevelSetting As Integer
    Private mbSettingsLoaded As Boolean
    ''' <summary>
    ''' ReadPwdSmtpMailSetting fills this in place and mfSendTempPwdEMail reads it.
    ''' mpClearSmtpMailSetting blanks its fields rather than creating a new object.
    ''' </summary>
    Private mSmtpMailSetting As New SmtpSettings

    Friend ReadOnly Property SmtpMailSetting As SmtpSettings
        Get
            Return Me.mSmtpMailSetting
        End Get
    End Property

    ''' <summary>
    ''' Holds the result of the last ValidatePassword run. The Friend setter lets code in the same
    ''' assembly override it.
    ''' </summary>
    Public Property PwdIsValid As Boolean
        Get
            Return mbPwdIsValid
        End Get
        Friend Set(value As Boolean)
            mbPwdIsValid = value
        End Set
    End Property

    Public Property JeDomenovyUcet As Boolean
        Get
            Return mbJeDomenovyUcet
        End Get
        Friend Set(value As Boolean)
            mbJeDomenovyUcet = value
        End Set
    End Property


    Public ReadOnly Property OneShotPwd As Boolean
        Get
            Return mbOneShotPwd
        End Get
    End Property

    Public ReadOnly Property TimeLimitedPwd As Boolean
        Get
            Return Me.mbTimeLimitedPwd
        End Get
    End Property

    ''' <summary>
    ''' Untyped property, so it returns the Object field as it is: Nothing or a Date.
    ''' </summary>
    Public ReadOnly Property PwdExpirTime
        Get
            PwdExpirTime = Me.moPwdExpirTime
        End Get
    End Property

    Public ReadOnly Property PwdIsLockedTo
        Get
            Return Me.moPwdIsLockedTo
        End Get
    End Property

    ''' <summary>
    ''' Holds PWD_REMAINING_DAYS_NOT_SET until ValidatePassword computes a day count for a
    ''' time-limited or one-shot password.
    ''' </summary>
    Public ReadOnly Property RemainingDays As Integer
        Get
            RemainingDays = miRemainingDays
        End Get
    End Property
    ''' <summary>
    ''' Phrase from mfGetExpirationDayInWords. It is non-empty only when the last computed
    ''' RemainingDays was between 0 and 7.
    ''' </summary>
    Public ReadOnly Property ExpirationDay As String
        Get
            ExpirationDay = Me.msExpirationDay
        End Get
    End Property

    Public ReadOnly Property PwdIsExpired As Boolean
        Get
            PwdIsExpired = Me.mbPwdIsExpired
        End Get
    End Property

    Public ReadOnly Property PwdIsReseted As Boolean
        Get
            Return mbPwdIsReseted
        End Get
    End Property

    Public ReadOnly Property PwdErrorState As Boolean
        Get
            Return mbPwdErrorState
        End Get
    End Property

    Public ReadOnly Property PwdIsTemporarilyBlocked As Boolean
        Get
            Return mbPwdIsTemporarilyBlocked
        End Get
    End Property

    Public ReadOnly Property LimitedPwdLifetimeSetting As Integer
        Get
            Return Me.miLimitedPwdLifetimeSetting
        End Get
    End Property

    Public ReadOnly Property TempPwdLifetimeSetting As Integer
        Get
            Return Me.miTempPwdLifetimeSetting
        End Get
    End Property

    Public ReadOnly Property UseTempPwdSetting As Boolean
        Get
            Return Me.mbUseTempPwdSetting
        End Get
    End Property

    Public ReadOnly Property UseMFA As Boolean
        Get
            Return Me.mbUseMFA
        End Get
    End Property

    Public ReadOnly Property UseTimeLimitedPwdSetting As Boolean
        Get
            Return Me.mbUseTimeLimitedPwdSetting
        End Get
    End Property

    Public ReadOnly Property LoginAttemptCounter As Integer
        Get
            Return Me.miLoginAttemptCounter
        End Get
    End Property

    Public ReadOnly Property PwdPolicyLevelSetting As Integer
        Get
            Return Me.miPwdPolicyLevelSetting
        End Get
    End Property

    Public ReadOnly Property LoginLastAttempt
        Get
            Return Me.moLoginLastAttempt
        End Get
    End Property

    ''' <summary>
    ''' Updates only the in-memory timestamp. Nothing is written to uziv_pwd_tmr here, unlike
    ''' IncreaseLoginAttemptCounter.
    ''' </summary>
    Public Sub SetLoginLastAttempt()
        moLoginLastAttempt = Now()
    End Sub

    ''' <summary>
    ''' Returns the stored totp text as it was read; this class does no decryption on it.
    ''' </summary>
    Public ReadOnly Property TotpEncryptedKey() As String
        Get
            Return Me.msTotp
        End Get
    End Property

    Public ReadOnly Property TotpAlgorithm() As String
        Get
            Return Me.msTotpAlgorithm
        End Get
    End Property

    ''' <summary>
    ''' Counts one more failed attempt. The counter is incremented from the value last loaded by
    ''' ReadUzivPwdTmr, or left by earlier calls on this instance, and written back with the current
    ''' time. For example, a loaded counter of 2 becomes 3 both in memory and in the row, where it
    ''' is bound as SmallInt.
    ''' </summary>
    Public Sub IncreaseLoginAttemptCounter(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection)
        Try
            ' Creates a default row when none exists, so the UPDATE below has a row to change.
            If Not mfEnsureDefaultRecord(ci, conn) Then Exit Sub

            miLoginAttemptCounter += 1
            moLoginLastAttempt = Now()

            Using obcUziv As OleDbCommand = New OleDbCommand("UPDATE uziv_pwd_tmr SET attempt_counter=?,last_attempt=? WHERE id_uziv=?", conn)
                obcUziv.Parameters.Add(New OleDbParameter("@attempt_counter", OleDbType.SmallInt)).Value = miLoginAttemptCounter
                obcUziv.Parameters.Add(New OleDbParameter("@last_attempt", OleDbType.Date)).Value = moLoginLastAttempt
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                obcUziv.ExecuteNonQuery()
            End Using
        Catch exc As Exception
            Throw New Exception("Chyba ukládání parametrů přihlašování uživatele" & Chr(160) & "!", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the failed-attempt state. Both columns become NULL, which ReadUzivPwdTmr later reads
    ''' back as counter 0 and no last attempt.
    ''' </summary>
    Public Sub ResetLoginAttemptCounter(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection)
        Try
            If Not mfEnsureDefaultRecord(ci, conn) Then Exit Sub

            miLoginAttemptCounter = 0
            ' Nothing rather than a date, matching the NULL written below.
            moLoginLastAttempt = Nothing

            Using obcUziv As OleDbCommand = New OleDbCommand("UPDATE uziv_pwd_tmr SET attempt_counter=NULL,last_attempt=NULL WHERE id_uziv=?", conn)
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                obcUziv.ExecuteNonQuery()
            End Using
        Catch exc As Exception
            Throw New Exception("Chyba ukládání parametrů přihlašování uživatele" & Chr(160) & "!", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the entered password and derives one outcome from several layers in a fixed order:
    ''' raw password check, row read, temporary-password setting, expiry, temporary lock, reset
    ''' flag, error flag. Later layers overwrite the outcome of earlier ones, so a running lock
    ''' hides an expiry result and a reset flag replaces a lock result. Side effects: mbPwdIsValid,
    ''' mbPwdIsExpired, mbPwdIsTemporarilyBlocked, miRemainingDays and msExpirationDay are updated,
    ''' and an elapsed lock is cleared in the database.
    ''' </summary>
    Public Function ValidatePassword(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As SpojeniDb.EUzivatelOveren
        Dim ePwdValidation As SpojeniDb.EUzivatelOveren

        ' load user password reading settings
        Dim bUseTempPwd As Boolean = False
        ' The password itself is checked first. mbPwdIsValid starts true only for an OK result,
        ' and the later steps can only turn it false.
        ePwdValidation = SpojeniDb.overitHesloUzivatele(ci, conn)
        Me.mbPwdIsValid = (ePwdValidation = SpojeniDb.EUzivatelOveren.OK)
        ' Settings are loaded before the branch on mbUseTempPwdSetting below, which depends on
        ' them.
        Me.ReadSettings(ci, conn)
        If Not Me.ReadUzivPwdTmr(ci, conn) Then
            Me.mbPwdIsValid = False                                                     'neznámá chyba, blokujeme přístup
            ePwdValidation = SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
        End If

        ' With temporary passwords enabled, bUseTempPwd records whether both a recipient address
        ' and an SMTP server are configured for this user.
        If Me.mbUseTempPwdSetting Then
            bUseTempPwd = Me.ReadPwdSmtpMailSetting(ci, conn)
        Else
            ' With temporary passwords disabled, the method ends here after applying the error
            ' flag. Expiry, lock and reset flag are not evaluated in this mode.
            If Me.mbPwdErrorState Then
                Me.mbPwdIsValid = False                                         ' provedeny blokovany pokusy o prihlaseni, neumoznit prihlaseni
                ePwdValidation = SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
            End If
            Return ePwdValidation
        End If

        If Me.mbPwdIsValid Then
            If ePwdValidation = SpojeniDb.EUzivatelOveren.OK Then
                ' A correct one-shot password is reported as JednorazoveHeslo instead of OK, while
                ' mbPwdIsValid stays true.
                If Me.mbOneShotPwd Then
                    ePwdValidation = SpojeniDb.EUzivatelOveren.JednorazoveHeslo
                End If
            End If

            If Me.mbTimeLimitedPwd Or Me.mbOneShotPwd Then   'overeni platnosti hesla
                If IsDate(Me.moPwdExpirTime) Then
                    ' Both ends are cut to midnight before DateDiff, so only calendar days count.
                    ' Example: at 23:50 on day D with expiry at 00:10 on day D+1 the result is 1,
                    ' although only 20 minutes remain. An expiry earlier today gives 0, and a past
                    ' day gives a negative number.
                    miRemainingDays = DateDiff("D", DateSerial(Now.Year, Now.Month, Now.Day), DateSerial(CDate(Me.moPwdExpirTime).Year, CDate(Me.moPwdExpirTime).Month, CDate(Me.moPwdExpirTime).Day))      'resolving only day, not clock time
                    msExpirationDay = mfGetExpirationDayInWords()
                    ' Expiry compares the full date and time, unlike the day count. A password
                    ' expiring later today therefore stays valid with RemainingDays 0.
                    If Now > Me.moPwdExpirTime Then                                                             'platnost hesla vyprsela
                        Me.mbPwdIsValid = False
                        Me.mbPwdIsExpired = True
                        If Me.mbOneShotPwd Then
                            ePwdValidation = SpojeniDb.EUzivatelOveren.ExpirovaneHesloJednorazove
                        Else
                            ePwdValidation = SpojeniDb.EUzivatelOveren.ExpirovaneHeslo
                        End If
                    End If
                Else
                    ' With no stored date, the sentinel marks an unknown validity and
                    ' mfGetExpirationDayInWords is not consulted.
                    miRemainingDays = PWD_REMAINING_DAYS_NOT_SET       'neznama platnost hesla
                    msExpirationDay = ""
                    ' A one-shot password must have a known expiry, so without one the login is
                    ' refused. A time-limited password without a date stays valid.
                    If Me.mbOneShotPwd Then                                                            'neznama platnost jednorazoveho hesla, blokuje se dale prihlaseni
                        Me.mbPwdIsValid = False
                        ePwdValidation = SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
                    End If
                End If
            End If
        End If


        ' The lock check runs even when the password was wrong. A locked account therefore reports
        ' DocasneZablokovano whatever password was entered.
        If IsDate(Me.moPwdIsLockedTo) Then      'overeni dalsiho pokusu prihlaseni pro dostatecny cas pro dalsi pokus
            If Now() > Me.moPwdIsLockedTo Then
                ' The lock has run out, so locked_to is cleared in the row and the in-memory flag
                ' is dropped. Validity is not restored; the outcome of the earlier steps stands.
                If ResetPwdTemporarilyBlock(ci, conn) Then    'konec doby platnosti docasneho zablokovani hesla
                    Me.mbPwdIsTemporarilyBlocked = False
                End If
            Else
                Me.mbPwdIsValid = False
                Me.mbPwdIsTemporarilyBlocked = True
                ePwdValidation = SpojeniDb.EUzivatelOveren.DocasneZablokovano
            End If
        End If

        ' A reset flag ends the check with ResetovaneHeslo whatever the earlier steps decided.
        ' mbPwdIsValid is left as the earlier steps set it.
        If Me.mbPwdIsReseted Then
            ePwdValidation = SpojeniDb.EUzivatelOveren.ResetovaneHeslo
            Return ePwdValidation
        End If

        ' Rows in error state, such as those written by ResetPassword with ErrorFlag, refuse the
        ' login here.
        If Me.mbPwdErrorState Then
            Me.mbPwdIsValid = False         ' provedeny blokovany pokusy o prihlaseni, neumoznit prihlaseni
            ePwdValidation = SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
        End If

        ' When the login is still valid and there is no mailing route for a temporary password,
        ' reset and expired outcomes are turned into ChybaPrihlasovani and the login is refused.
        If Me.mbPwdIsValid Then
            If Not bUseTempPwd Then         ' validita hesla byla overena jinym postupem, heslo email plati - misto expirovaneho hesla je nastavena cinnost
                If ePwdValidation = SpojeniDb.EUzivatelOveren.ResetovaneHeslo Or ePwdValidation = SpojeniDb.EUzivatelOveren.ExpirovaneHeslo Or ePwdValidation = SpojeniDb.EUzivatelOveren.ExpirovaneHesloJednorazove Then
                    Me.mbPwdIsValid = False
                    ePwdValidation = SpojeniDb.EUzivatelOveren.ChybaPrihlasovani
                End If
            End If
        End If

        Return ePwdValidation

    End Function

    ''' <summary>
    ''' Loads this user's uziv_pwd_tmr row into the instance fields and returns True. A missing
    ''' table resets the fields to empty values and then throws. Any read or conversion error is
    ''' wrapped and rethrown. If no row matches, the loop body never runs and the fields keep what
    ''' this instance held before.
    ''' </summary>
    Friend Function ReadUzivPwdTmr(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As Boolean
        Dim bResult As Boolean = False

        If Not SpojeniDb.ExistujeTabulka("uziv_pwd_tmr", conn) Then
            Me.mbOneShotPwd = False
            Me.mbTimeLimitedPwd = False
            Me.moPwdExpirTime = Nothing
            Me.msTotp = ""
            Me.msTotpAlgorithm = ""
            Me.miLoginAttemptCounter = 0
            Me.moLoginLastAttempt = Nothing
            Me.moPwdIsLockedTo = Nothing

            Throw New Exception("Chyba načítání parametrů hesla uživatele ... není k dispozici tabulka pro rozšířené parametry uživatelského hesla - proveďte aktualizaci databáze" & Chr(160) & "!")
        End If

        Dim obj As Object
        Try
            Dim q As String = "SELECT temp_pwd_activated, use_time_limited_pwd, pwd_expir_time, totp, totp_algorithm, attempt_counter, last_attempt, locked_to FROM uziv_pwd_tmr WHERE id_uziv = ?"
            Using obcUziv As OleDbCommand = New OleDbCommand(q, conn)
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                Using drUziv As OleDbDataReader = obcUziv.ExecuteReader
                    Do While drUziv.Read()
                        obj = drUziv.Item(0)

                        ' The flags are cleared before each row is decoded, so any value other
                        ' than R, A or E, such as N, leaves all three false. Because one column
                        ' holds all three states, at most one of them can be set.
                        Me.mbOneShotPwd = False
                        Me.mbPwdIsReseted = False
                        Me.mbPwdErrorState = False
                        ' UCase makes the match case-insensitive, so r and R both mean reset.
                        Select Case UCase(obj)
                            Case "R"
                                mbPwdIsReseted = True
                            Case "A"
                                Me.mbOneShotPwd = True
                            Case "E"
                                mbPwdErrorState = True
                        End Select

                        obj = drUziv.Item(1)
                        ' Only A, in either case, marks a time-limited password. Any other value,
                        ' including N, means not limited.
                        Me.mbTimeLimitedPwd = (UCase(obj) = "A")

                        obj = drUziv.Item(2)
                        ' The column is converted with CDate directly. A row created by
                        ' mfInsertDefaultRecord always carries a far-future date here.
                        Me.moPwdExpirTime = CDate(obj)

                        obj = drUziv.Item(3)
                        If obj Is System.DBNull.Value Then
                            Me.msTotp = ""
                        Else
                            Me.msTotp = Trim(obj)
                        End If

                        obj = drUziv.Item(4)
                        If obj Is System.DBNull.Value Then
                            Me.msTotpAlgorithm = ""
                        Else
                            Me.msTotpAlgorithm = Trim(obj)
                        End If


                        ' Val turns the stored count into a number. NULL, as written by the reset
                        ' methods, becomes 0.
                        obj = drUziv.Item(5)
                        If obj IsNot System.DBNull.Value Then
                            Me.miLoginAttemptCounter = Val(obj)
                        Else
                            Me.miLoginAttemptCounter = 0
                        End If

                        obj = drUziv.Item(6)
                        If obj IsNot System.DBNull.Value Then
                            Me.moLoginLastAttempt = CDate(obj)
                        Else
                            Me.moLoginLastAttempt = Nothing
                        End If

                        obj = drUziv.Item(7)
                        If obj IsNot System.DBNull.Value Then
                            Me.moPwdIsLockedTo = CDate(obj)
                        Else
                            Me.moPwdIsLockedTo = Nothing
                        End If
                    Loop
                End Using
            End Using
            bResult = True
        Catch exc As Exception
            Throw New Exception("Chyba načítání parametrů hesla uživatele" & Chr(160) & "!", exc)
        End Try

        Return bResult
    End Function


    ''' <summary>
    ''' Starts with every flag false, no dates, the remaining-days sentinel and zero settings. The
    ''' real defaults of 90 days and 15 minutes are applied only by ReadSettings.
    ''' </summary>
    Sub New()
        mbPwdIsValid = False
        mbJeDomenovyUcet = False
        mbPwdIsExpired = False
        mbPwdIsReseted = False
        mbPwdErrorState = False
        mbPwdIsTemporarilyBlocked = False
        mbOneShotPwd = False
        mbTimeLimitedPwd = False
        moPwdExpirTime = Nothing
        moPwdIsLockedTo = Nothing
        moLoginLastAttempt = Nothing
        miLoginAttemptCounter = 0
        miRemainingDays = PWD_REMAINING_DAYS_NOT_SET
        msExpirationDay = String.Empty
        msTotp = String.Empty
        msTotpAlgorithm = String.Empty

        Me.miLimitedPwdLifetimeSetting = 0
        Me.miTempPwdLifetimeSetting = 0
        Me.mbUseTempPwdSetting = False
        Me.mbUseMFA = False
        Me.mbUseTimeLimitedPwdSetting = False
        Me.miPwdPolicyLevelSetting = 0
        Me.mbSettingsLoaded = False
        ' The SMTP object already exists from its field initializer, which runs before this body,
        ' so this call only blanks its fields.
        mpClearSmtpMailSetting()
    End Sub


    ''' <summary>
    ''' Maps miRemainingDays values 0 to 7 to a phrase, so it must run after the day count is set.
    ''' Any other value, including negatives and the sentinel, gives an empty string. Example: an
    ''' expiry three calendar days away yields the phrase for three days.
    ''' </summary>
    Private Function mfGetExpirationDayInWords() As String
        Dim TimeText As String = String.Empty
        Select Case miRemainingDays
            Case 0
                TimeText = "dnes"
            Case 1
                TimeText = "zítra"
            Case 2
                TimeText = "pozítří"
            Case 3
                TimeText = "za 3 dny"
            Case 4
                TimeText = "za 4 dny"
            Case 5
                TimeText = "za 5 dní"
            Case 6
                TimeText = "za 6 dní"
            Case 7
                TimeText = "za týden"
        End Select

        Return TimeText
    End Function


    ''' <summary>
    ''' Sets a new permanent password and restarts its validity. The row is ensured first and
    ''' settings are loaded, because the new expiry depends on them. The row and fields change only
    ''' when SpojeniDb.zmenitHesloUzivatele succeeds; otherwise False is returned and nothing else
    ''' changes. The write sets the temporary-password flag to N, clears the attempt counter, last
    ''' attempt and lock, and logs an event.
    ''' </summary>
    Public Function ChangePassword(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection, ByVal NewPwd As String) As Boolean
        Dim bResult As Boolean = False

        If Not mfEnsureDefaultRecord(ci, conn) Then Return False

        ReadSettings(ci, conn)

        If SpojeniDb.zmenitHesloUzivatele(ci, conn, NewPwd, False, False) Then
            Me.miLoginAttemptCounter = 0
            Me.moLoginLastAttempt = Nothing
            Me.moPwdIsLockedTo = Nothing
            ' For time-limited passwords the expiry is now plus LIMITED_PWD_LIFETIME days, for
            ' example 90 days ahead at the same clock time. Otherwise it is a far-future date that
            ' Now does not pass.
            Me.moPwdExpirTime = IIf(Me.mbUseTimeLimitedPwdSetting, DateAdd("D", miLimitedPwdLifetimeSetting, Now), DateSerial(9999, 12, 31))

            Try
                If Not mfEnsureDefaultRecord(ci, conn) Then Return False

                ' OleDb binds the ? placeholders by position, so the parameters below must be
                ' added in placeholder order. Their names play no part in the matching.
                Dim strQuery As String = "UPDATE uziv_pwd_tmr SET use_time_limited_pwd=?,temp_pwd_activated ='N',pwd_expir_time=?,attempt_counter=NULL,last_attempt=NULL,locked_to=NULL WHERE id_uziv=?"
                Using obcUziv As OleDbCommand = New OleDbCommand(strQuery, conn)
                    obcUziv.Parameters.Add(New OleDbParameter("@use_time_limited_pwd", OleDbType.Char, 1)).Value = IIf(Me.mbUseTimeLimitedPwdSetting, "A", "N")
                    obcUziv.Parameters.Add(New OleDbParameter("@pwd_expir_time", OleDbType.Date)).Value = moPwdExpirTime
                    obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                    obcUziv.ExecuteNonQuery()
                End Using

                ' The change is logged only after the row update succeeded. A logging error is
                ' wrapped in the same way as a database error.
                UdalostFenixList.ZapisUdalostFenix(conn, "Změna hesla uživatele """ & ci.FxUzivatel & """", "", ci.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace, Nothing, Nothing)

                bResult = True

            Catch exc As Exception
                Throw New Exception("Chyba ukládání parametrů nového uživatelského hesla" & Chr(160) & "!", exc)
            End Try
        End If

        Return bResult
    End Function

    ''' <summary>
    ''' Clears the user's password through SpojeniDb.vymazatHesloUzivatele and marks the row as
    ''' reset (R), or as error state (E) when ErrorFlag is set. The in-memory reset and error flags
    ''' are not set here, so ValidatePassword sees them only after ReadUzivPwdTmr reloads the row.
    ''' An E row then always makes it refuse the login.
    ''' </summary>
    Friend Function ResetPassword(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection, Optional ErrorFlag As Boolean = False) As Boolean
        Dim bResult As Boolean = False

        ' Settings are read first because use_time_limited_pwd is written from the current
        ' setting.
        ReadSettings(ci, conn)      ' settings specific to user password generation

        ' If clearing the password fails, False is returned before the row is created or touched.
        If Not SpojeniDb.vymazatHesloUzivatele(ci, conn) Then Return False


        If Not mfEnsureDefaultRecord(ci, conn) Then Return False

        ' A reset password gets the far-future expiry, so it does not expire by date.
        moPwdExpirTime = DateSerial(9999, 12, 31)
        miLoginAttemptCounter = 0
        moLoginLastAttempt = Nothing
        moPwdIsLockedTo = Nothing

        Try
            Dim q As String = "UPDATE uziv_pwd_tmr SET use_time_limited_pwd=?,temp_pwd_activated=?,pwd_expir_time=?,attempt_counter=?,last_attempt=?,locked_to=? WHERE id_uziv=?"
            Using obcUziv As OleDbCommand = New OleDbCommand(q, conn)
                obcUziv.Parameters.Add(New OleDbParameter("@use_time_limited_pwd", OleDbType.Char, 1)).Value = IIf(Me.mbUseTimeLimitedPwdSetting, "A", "N")
                obcUziv.Parameters.Add(New OleDbParameter("@temp_pwd_activated", OleDbType.Char, 1)).Value = IIf(ErrorFlag, "E", "R")
                obcUziv.Parameters.Add(New OleDbParameter("@pwd_expir_time", OleDbType.Date)).Value = moPwdExpirTime
                obcUziv.Parameters.Add(New OleDbParameter("@attempt_counter", OleDbType.SmallInt)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@last_attempt", OleDbType.Date)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@locked_to", OleDbType.Date)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                obcUziv.ExecuteNonQuery()
            End Using

            Dim log As String = "Reset hesla uživatele """ & ci.FxUzivatel & """"
            If ErrorFlag Then
                log &= ", chyba přihlašování, zablokován přístup"
            End If
            UdalostFenixList.ZapisUdalostFenix(conn, log, "", ci.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace, Nothing, Nothing)

            bResult = True
        Catch exc As Exception
            Throw New Exception("Chyba resetu uživatelského hesla" & Chr(160) & "!", exc)
        End Try

        Return bResult

    End Function

    ''' <summary>
    ''' Resets the policy fields to built-in defaults (90 days, 15 minutes, all switches off, level
    ''' 0) and then overwrites each one from its sau_uziv_nast row if present. A missing row keeps
    ''' the default, and with duplicate names the last row read wins. Item names are trimmed and
    ''' uppercased before matching.
    ''' </summary>
    Public Sub ReadSettings(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection)
        Me.miLimitedPwdLifetimeSetting = 90
        Me.miTempPwdLifetimeSetting = 15
        Me.mbUseTempPwdSetting = False
        Me.mbUseMFA = False
        Me.mbUseTimeLimitedPwdSetting = False
        Me.miPwdPolicyLevelSetting = 0

        Dim obj As Object
        Try
            Dim q As String = "SELECT hodnota_polozky, nazev_polozky FROM sau_uziv_nast WHERE nazev_polozky IN('LIMITED_PWD_LIFETIME', 'TEMP_PWD_LIFETIME', 'USE_TEMP_PWD', 'USE_TIME_LIMITED_PWD', 'PWD_POLICY_LEVEL', 'USE_MFA')"
            Using obcUziv As OleDbCommand = New OleDbCommand(q, conn)
                Using drUziv As OleDbDataReader = obcUziv.ExecuteReader()
                    Do While drUziv.Read()
                        obj = drUziv.Item(0)
                        Select Case UCase(Trim(drUziv.Item(1)))
                            Case "LIMITED_PWD_LIFETIME"
                                ' Val reads the leading number of the text, so non-numeric text
                                ' gives 0.
                                Me.miLimitedPwdLifetimeSetting = Val(Trim(obj))
                            Case "TEMP_PWD_LIFETIME"
                                Me.miTempPwdLifetimeSetting = Val(Trim(obj))
                            Case "USE_TEMP_PWD"
                                ' A switch is true only for the value A, in any case and ignoring
                                ' surrounding spaces. Anything else leaves it false.
                                Me.mbUseTempPwdSetting = (UCase(Trim(obj)) = "A")
                            Case "USE_TIME_LIMITED_PWD"
                                Me.mbUseTimeLimitedPwdSetting = (UCase(Trim(obj)) = "A")
                            Case "PWD_POLICY_LEVEL"
                                Me.miPwdPolicyLevelSetting = Val(Trim(obj))
                            Case "USE_MFA"
                                Me.mbUseMFA = (UCase(Trim(obj)) = "A")
                        End Select
                    Loop
                End Using
            End Using
            Me.mbSettingsLoaded = True
        Catch exc As Exception
            Throw New Exception("Chyba načítání parametrů pro práci s hesly uživatelů" & Chr(160) & "!", exc)
        End Try
    End Sub

    ''' <summary>
    ''' Fills mSmtpMailSetting for sending a temporary password. It returns True only when the user
    ''' has a recipient address and the mail server row names an SMTP server. Every field is cleared
    ''' at the start, and a False result always leaves the setting blank.
    ''' </summary>
    Public Function ReadPwdSmtpMailSetting(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As Boolean
        Dim bResult As Boolean = False
        Dim obj As Object
        Dim sQuery As String = String.Empty

        mpClearSmtpMailSetting()

        '------- správce uživatelských hesel --------
        Try
            '----------Email
            sQuery = "SELECT email FROM uziv_pwd_tmr WHERE id_uziv=?"
            Using obcUziv As OleDbCommand = New OleDbCommand(sQuery, conn)
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                Using drUziv As OleDbDataReader = obcUziv.ExecuteReader
                    ' With several rows the last address read wins. With no row the address stays
                    ' empty.
                    Do While drUziv.Read()
                        obj = drUziv.Item(0)
                        mSmtpMailSetting.Adresati = Trim(obj)
                    Loop
                End Using
            End Using
        Catch exc As Exception
            Throw New Exception("Chyba načítání e-mailu pro zasílání jednorázového uživatelského hesla" & Chr(160) & "!", exc)
        End Try

        ' A row created by mfInsertDefaultRecord holds a single space, which Trim turns into an
        ' empty string, so such users get False here.
        If mSmtpMailSetting.Adresati = "" Then
            Return False
        End If


        '-------- mail server pro správu hesel --------
        Try
            sQuery = "SELECT odesilatel, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, prihlasovaci_heslo FROM sau_mail WHERE id_mail=?"
            Using obcUziv As OleDbCommand = New OleDbCommand(sQuery, conn)
                ' Only the sau_mail row with this id is used. Without it SmtpServer stays empty
                ' and the result is False.
                obcUziv.Parameters.Add(New OleDbParameter("@id_mail", OleDbType.Integer)).Value = -1       'id_mail is negative for passwords
                Using drUziv As OleDbDataReader = obcUziv.ExecuteReader
                    Do While drUziv.Read()
                        obj = drUziv.Item(0)
                        Me.mSmtpMailSetting.EmailFrom = obj

                        obj = drUziv.Item(1)
                        Me.mSmtpMailSetting.SmtpServer = obj

                        obj = drUziv.Item(2)
                        ' Port, credential and SSL values go through Val, so non-numeric text
                        ' becomes 0. SSL is on for any nonzero value.
                        Me.mSmtpMailSetting.Port = Val(obj)

                        obj = drUziv.Item(3)
                        Me.mSmtpMailSetting.SmtpSitovePovereni = Val(obj)

                        obj = drUziv.Item(4)
                        Me.mSmtpMailSetting.UseSSL = (Val(obj) <> 0)

                        obj = drUziv.Item(5)
                        Me.mSmtpMailSetting.Login = obj

                        obj = drUziv.Item(6)
                        Me.mSmtpMailSetting.Pwd = obj
                    Loop
                End Using
            End Using

            ' Without a server, the whole setting is blanked, including the recipient already
            ' loaded, so callers do not see a half-filled setting.
            If Me.mSmtpMailSetting.SmtpServer = "" Then
                mpClearSmtpMailSetting()
            Else
                bResult = True
            End If
        Catch exc As Exception
            Throw New Exception("Chyba načítání parametrů e-mailu pro zasílání jednorázového uživatelského hesla" & Chr(160) & "!", exc)
        End Try

        Return bResult
    End Function


    ''' <summary>
    ''' Blanks every field of the SMTP setting, including UseOutlook and CopyToSender, which the
    ''' reading code here does not fill.
    ''' </summary>
    Private Sub mpClearSmtpMailSetting()
        With Me.mSmtpMailSetting
            .EmailFrom = ""
            .Adresati = ""
            .SmtpServer = ""
            .Port = 0
            .SmtpSitovePovereni = 0
            .UseSSL = False
            .Login = ""
            .Pwd = ""
            .UseOutlook = False
            .CopyToSender = False
        End With
    End Sub

    ''' <summary>
    ''' Issues a one-shot password. It ensures the row, loads settings and mail configuration,
    ''' stores a random 16-character password through SpojeniDb.zmenitHesloUzivatele, marks the row
    ''' A with a short expiry, mails the password and logs the event. The row and password change
    ''' before the e-mail is sent, so a mailing exception leaves them changed while the in-memory
    ''' fields stay as they were.
    ''' </summary>
    Friend Function GenerTempPwd(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection, Optional ByVal AttemptReset As Boolean = True) As Boolean
        Dim sTempPwd As String = String.Empty
        If Not mfEnsureDefaultRecord(ci, conn) Then
            Return False
        End If

        ReadSettings(ci, conn)
        If Not ReadPwdSmtpMailSetting(ci, conn) Then
            Return False
        End If

        If mSmtpMailSetting.SmtpServer = "" Then
            MsgBox("Nejsou nastavené parametry pro odesílání e-mailů, operaci nelze dokončit" & Chr(160) & "!", MsgBoxStyle.Exclamation, "Jednorázové heslo")
            Return False
        End If


        Dim bPwdOK As Boolean = False
        Dim iTries As Integer = 0
        ' Makes up to ten attempts (iTries 0 to 9), each with a fresh password, until
        ' SpojeniDb.zmenitHesloUzivatele accepts one.
        Do While iTries <= 9
            sTempPwd = GenerateRandomPassword(16, True, True, True, True)

            If SpojeniDb.zmenitHesloUzivatele(ci, conn, sTempPwd, False, True) Then
                bPwdOK = True
                Exit Do
            End If
            iTries += 1
        Loop

        If Not bPwdOK Then
            MsgBox("Nastavení jednorázového uživatelského hesla se nezdařilo" & Chr(160) & "!""", MsgBoxStyle.Exclamation, "Jednorázové heslo")
            Return False
        End If

        Dim dt As Date
        ' Expiry is TEMP_PWD_LIFETIME minutes plus 10 seconds from now. With the default of 15
        ' minutes, a password issued at 10:00:00 expires at 10:15:10.
        dt = DateAdd("n", miTempPwdLifetimeSetting, Now)
        dt = DateAdd("s", 10, dt)     'plus 10 sekund

        Try
            ' attempt_counter and last_attempt are cleared only when AttemptReset is set. Their
            ' parameters below are added under the same condition and in the same order, because
            ' OleDb matches them to the ? placeholders by position.
            Dim sUpdate As String = "UPDATE uziv_pwd_tmr Set temp_pwd_activated=?,pwd_expir_time=?"
            If AttemptReset Then sUpdate = sUpdate & ",attempt_counter=?,last_attempt=?"
            sUpdate = sUpdate & ",locked_to=? WHERE id_uziv=?"
            Using uziv As OleDbCommand = New OleDbCommand(sUpdate, conn)
                uziv.Parameters.Add(New OleDbParameter("@temp_pwd_activated", OleDbType.Char, 1)).Value = "A"
                uziv.Parameters.Add(New OleDbParameter("@pwd_expir_time", OleDbType.Date)).Value = dt
                If AttemptReset Then
                    uziv.Parameters.Add(New OleDbParameter("@attempt_counter", OleDbType.SmallInt)).Value = DBNull.Value
                    uziv.Parameters.Add(New OleDbParameter("@last_attempt", OleDbType.Date)).Value = DBNull.Value
                End If
                uziv.Parameters.Add(New OleDbParameter("@locked_to", OleDbType.Date)).Value = DBNull.Value
                uziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                uziv.ExecuteNonQuery()
            End Using

            If Not mfSendTempPwdEMail(sTempPwd, dt) Then
                Return False
            End If

            ' In-memory state is brought in line with the row only after the mail has been sent.
            If AttemptReset Then
                miLoginAttemptCounter = 0
                moLoginLastAttempt = Nothing
            End If
            moPwdIsLockedTo = Nothing
            moPwdExpirTime = dt

            UdalostFenixList.ZapisUdalostFenix(conn, "Vygenerováno jednorázové heslo pro uživatele """ & ci.FxUzivatel & """", "", ci.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace, Nothing, Nothing)

            MsgBox("Nové jednorázové uživatelské heslo pro" & Chr(160) & "přihlášení do" & Chr(160) & "systému bylo vygenerováno a zasláno na" & Chr(160) & "e-mailovou adresu dle" & Chr(160) & "platného nastavení.", MsgBoxStyle.Information, "")
            Return True

        Catch exc As Exception
            Throw New Exception("Chyba aktivace jednorázového uživatelského hesla" & Chr(160) & "!", exc)
        End Try
    End Function

    ''' <summary>
    ''' Copies the loaded SMTP setting into a Mail.SmtpMail instance, replaces its recipients with
    ''' the single stored address and sends a message. The message contains the password and its
    ''' expiry, formatted as day, month, year and time to the second. Any sending error is wrapped
    ''' and rethrown, so whenever the function returns, it returns True.
    ''' </summary>
    Private Function mfSendTempPwdEMail(ByVal sTempPwd As String, ByVal dtPwdExpirTime As Date) As Boolean
        Dim bResult As Boolean = False
        Dim smtpMail As New Mail.SmtpMail
        Try
            Dim ssubject As String
            Dim sbody As String

            With smtpMail
                .Odesilatel = mSmtpMailSetting.EmailFrom
                .SmtpServer = mSmtpMailSetting.SmtpServer
                .SmtpPort = mSmtpMailSetting.Port
                .SmtpSsl = mSmtpMailSetting.UseSSL
                .PrihlasovaciJmeno = mSmtpMailSetting.Login
                .PrihlasovaciHeslo = mSmtpMailSetting.Pwd
                .VymazAdresaty()
                .PridejAdresata(mSmtpMailSetting.Adresati)

                ssubject = "Jednorázové heslo pro přihlášení do systému Helios Fenix"
                sbody = "Dobrý den, " & vbCrLf & vbCrLf & "dovolujeme si Vás upozornit, že z důvodu ukončení platnosti Vašeho uživatelského hesla bylo vygenerováno nové jednorázové heslo pro přihlášení do systému Helios Fenix:" & vbCrLf & vbCrLf & sTempPwd & vbCrLf & vbCrLf & "Platnost tohoto jednorázového hesla vyprší přesně v " & Format(dtPwdExpirTime, "dd.MM.yyyy HH:mm:ss") & ". Použijte prosím v co nejkratší době toto jednorázové heslo pro první přihlášení, při kterém si zvolíte svoje vlastní uživatelské heslo pro běžné přihlašování do" & Chr(160) & "systému." & vbCrLf & vbCrLf & "Děkujeme" & vbCrLf & vbCrLf & "Na tento e-mail prosím neodpovídejte, je zasílán automaticky."

                .OdesliMail(sbody, ssubject)
            End With
            bResult = True
        Catch exc As Exception
            Throw New Exception("Chyba při odesílání emailu v rámci generování jednorázového uživatelského hesla" & Chr(160) & "!", exc)
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Builds a password of length characters drawn from the enabled character groups, using a
    ''' cryptographic random source. With no group enabled it returns an empty string, and a length
    ''' below 1 also gives one because the loop never runs. Each character is drawn on its own, so a
    ''' result need not contain one of each group.
    ''' </summary>
    Public Function GenerateRandomPassword(ByVal length As Integer, ByVal useLowerCase As Boolean, ByVal useUpperCase As Boolean, ByVal useNumerals As Boolean, ByVal useSpecialChars As Boolean) As String
        Dim all As String = ""
        If useLowerCase Then all = all & "abcdefghijklmnopqrstuvwxyz"
        If useUpperCase Then all = all & "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If useNumerals Then all = all & "1234567890"
        If useSpecialChars Then all = all & "+-*=/\%!?_():§&<>"

        If all = "" Then Return ""
        Dim pass As String = ""

        Dim i As Integer
        Dim position As Integer
        Dim buf(3) As Byte

        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            For i = 1 To length
                rng.GetBytes(buf)
                ' Four random bytes form an unsigned 32-bit number, which is reduced modulo the
                ' pool size and then raised by 1 for the 1-based Mid. Example: with all groups the
                ' pool holds 79 characters (26+26+10+17), and a value of 160 gives 160 mod 79 = 2,
                ' so position 3, the character c.
                position = CInt(BitConverter.ToUInt32(buf, 0) Mod CUInt(Len(all))) + 1                '' get random position
                pass &= Mid(all, position, 1)     '' get desired char
            Next
        End Using

        Return pass
    End Function


    ''' <summary>
    ''' Lifts an expired temporary lock by clearing the in-memory date first and then setting
    ''' locked_to to NULL for the user. ValidatePassword calls it only after the lock time has
    ''' passed.
    ''' </summary>
    Private Function ResetPwdTemporarilyBlock(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As Boolean
        Dim bResult As Boolean = False
        Try
            moPwdIsLockedTo = Nothing

            Using obcUziv As OleDbCommand = New OleDbCommand("UPDATE uziv_pwd_tmr SET locked_to=? WHERE id_uziv=?", conn)
                obcUziv.Parameters.Add(New OleDbParameter("@locked_to", OleDbType.Date)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                obcUziv.ExecuteNonQuery()
            End Using

            bResult = True
        Catch exc As Exception
            Throw New Exception("Chyba při uvolňování dočasně zablokovaného uživatelského hesla" & Chr(160) & "!", exc)
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Locks the account for nMinutes from now, writes locked_to and logs the lock. Example:
    ''' nMinutes 5 at 10:00 stores 10:05, so ValidatePassword returns DocasneZablokovano before
    ''' 10:05, and its first call after that clears the lock. The last-attempt time is updated in
    ''' memory only; the row's last_attempt column is not written here.
    ''' </summary>
    Friend Function SetPwdTemporarilyBlock(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection, ByVal nMinutes As Integer) As Boolean
        Dim bResult As Boolean = False
        If Not mfEnsureDefaultRecord(ci, conn) Then
            Return False
        End If

        moPwdIsLockedTo = DateAdd("n", nMinutes, Now)
        moLoginLastAttempt = Now()
        Try
            Using obcUziv As OleDbCommand = New OleDbCommand("UPDATE uziv_pwd_tmr SET locked_to=? WHERE id_uziv=?", conn)
                obcUziv.Parameters.Add(New OleDbParameter("@locked_to", OleDbType.Date)).Value = moPwdIsLockedTo
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                obcUziv.ExecuteNonQuery()
            End Using

            Dim log As String = "Dočasně zablokován přístup pro uživatele """ & ci.FxUzivatel & """ na " & nMinutes & " minut"
            UdalostFenixList.ZapisUdalostFenix(conn, log, "", ci.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace, Nothing, Nothing)

            bResult = True
        Catch exc As Exception
            Throw New Exception("Chyba při nastavování parametrů uživatelského hesla" & Chr(160) & "!", exc)
        End Try
        Return bResult
    End Function


    ''' <summary>
    ''' Rejects a new password equal to ci.FxUzivPWD, but only while time-limited passwords are
    ''' enabled; the settings are reloaded on every call. With them disabled, any password passes.
    ''' The message box appears only when vbShowMessage is true.
    ''' </summary>
    Public Function VerifyPwdHistory(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection, ByVal newPwd As String, Optional ByVal vbShowMessage As Boolean = True) As Boolean
        ReadSettings(ci, conn)

        If UseTimeLimitedPwdSetting Then
            If ci.FxUzivPWD = newPwd Then
                If vbShowMessage Then
                    MsgBox("Aktuální nastavení parametrů zabezpečení nedovoluje ponechat původní heslo beze změny." & vbCrLf & "Zadejte jiné heslo" & Chr(160) & "!", MsgBoxStyle.Exclamation, "")
                End If
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns whether uziv_pwd_tmr holds at least one row for the user. COUNT(*) is read through
    ''' Val, so whatever numeric type the provider returns is handled.
    ''' </summary>
    Private Function mfIsRecord(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As Boolean
        Dim bExists As Boolean = False  'predpoklad - zaznam neexistuje
        Try
            Dim q As String = "SELECT COUNT(*) FROM uziv_pwd_tmr WHERE id_uziv=?"
            Using obcUziv As OleDbCommand = New OleDbCommand(q, conn)
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                Using drUziv As OleDbDataReader = obcUziv.ExecuteReader
                    Do While drUziv.Read()
                        bExists = (CInt(Val(drUziv.Item(0))) <> 0)
                    Loop
                End Using
            End Using
        Catch exc As Exception
            Throw New Exception("Chyba čtení počtu záznamů v tabulce ""uziv_pwd_tmr""" & Chr(160) & "!", exc)
        End Try
        Return bExists
    End Function

    ''' <summary>
    ''' Ensures a row exists before updates. An existing row is left as it is; otherwise a default
    ''' row is inserted and that result is returned.
    ''' </summary>
    Private Function mfEnsureDefaultRecord(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As Boolean
        Dim bResult As Boolean = False
        If mfIsRecord(ci, conn) Then
            bResult = True
        Else
            bResult = mfInsertDefaultRecord(ci, conn)
        End If

        Return bResult
    End Function

    ''' <summary>
    ''' Inserts a default row and sets the in-memory fields to match: not reset, not one-shot,
    ''' far-future expiry, no TOTP, no attempts and no lock. Values are bound in the column order of
    ''' the INSERT list, as OleDb's positional placeholders require.
    ''' </summary>
    Public Function mfInsertDefaultRecord(ByVal ci As SpojeniDb.ConnectionInfo, ByVal conn As OleDbConnection) As Boolean
        Dim bResult As Boolean = False
        Try
            ' Takes the settings field as it stands, so the row reflects USE_TIME_LIMITED_PWD only
            ' if ReadSettings ran earlier on this instance. Otherwise it is the constructor's
            ' False.
            mbTimeLimitedPwd = Me.mbUseTimeLimitedPwdSetting
            mSmtpMailSetting.Adresati = String.Empty
            mbOneShotPwd = False
            mbPwdIsReseted = False
            mbPwdErrorState = False
            moPwdExpirTime = DateSerial(9999, 12, 31)
            msTotp = String.Empty
            msTotpAlgorithm = String.Empty
            miLoginAttemptCounter = 0
            moLoginLastAttempt = Nothing
            moPwdIsLockedTo = Nothing

            Dim q As String = "INSERT INTO uziv_pwd_tmr (id_uziv,use_time_limited_pwd,email,temp_pwd_activated,pwd_expir_time,totp,totp_algorithm,attempt_counter,last_attempt,locked_to) VALUES(?,?,?,?,?,?,?,?,?,?)"
            Using obcUziv As OleDbCommand = New OleDbCommand(q, conn)
                obcUziv.Parameters.Add(New OleDbParameter("@id_uziv", OleDbType.Integer)).Value = ci.IdUziv
                obcUziv.Parameters.Add(New OleDbParameter("@use_time_limited_pwd", OleDbType.Char, 1)).Value = IIf(mbTimeLimitedPwd, "A", "N")
                ' A single space rather than NULL. ReadPwdSmtpMailSetting trims it to an empty
                ' address and therefore reports no mailing route.
                obcUziv.Parameters.Add(New OleDbParameter("@email", OleDbType.VarChar, 50)).Value = " "
                obcUziv.Parameters.Add(New OleDbParameter("@temp_pwd_activated", OleDbType.Char, 1)).Value = "N"
                obcUziv.Parameters.Add(New OleDbParameter("@pwd_expir_time", OleDbType.Date)).Value = moPwdExpirTime
                obcUziv.Parameters.Add(New OleDbParameter("@totp", OleDbType.VarChar, 256)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@totp_algorithm", OleDbType.VarChar, 12)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@attempt_counter", OleDbType.SmallInt)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@last_attempt", OleDbType.Date)).Value = DBNull.Value
                obcUziv.Parameters.Add(New OleDbParameter("@locked_to", OleDbType.Date)).Value = DBNull.Value
                obcUziv.ExecuteNonQuery()
            End Using
            bResult = True
        Catch exc As Exception
            Throw New Exception("Chyba ukládání výchozího záznamu parametrů přihlašování uživatele" & Chr(160) & "!", exc)
        End Try

        Return bResult
    End Function

    Friend Function GetStringHashForPwd(ByVal sPwd As String) As String
    End Function

End Class
