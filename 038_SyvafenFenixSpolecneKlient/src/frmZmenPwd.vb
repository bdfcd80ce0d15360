''' <summary>
''' A modal dialog in which a user enters a new password twice; the caller reads NewPwd after the
''' dialog returns OK. ConnectionInfo must be set before the form is shown, because the Load
''' handler, the checks and the Cancel button all read its verification state and stored password.
''' The OK button and Enter in the confirmation box both go through confirmPwdAndSetResult, which
''' runs verifyPwd and only copies the password and sets DialogResult OK when _pwdVerified ends up
''' True. Otherwise the dialog stays open and shows a message.
''' </summary>
Public Class frmZmenPwd


#Region " Members "

    Private _fxUzivatel As String
    ''' <summary>
    ''' Stays empty until a verified password is accepted, and both cancel paths reset it to "", so
    ''' NewPwd never returns unconfirmed text.
    ''' </summary>
    Private _newPwd As String = ""
    ''' <summary>
    ''' Written only by verifyPwd and the cancel paths; confirmPwdAndSetResult reads it right after
    ''' calling verifyPwd.
    ''' </summary>
    Private _pwdVerified As Boolean = False
    Private _ci As SpojeniDb.ConnectionInfo
    Private _conn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' When True, verifyPwd rejects a new password equal to the stored one for every user, not only
    ''' for one-time password logins.
    ''' </summary>
    Private _useTimeLimitedPwdSetting As Boolean
    Private mEmbeddedResourcesHelper As EmbeddedResourcesHelper = New EmbeddedResourcesHelper()

#End Region


#Region " New "

    Public Sub New()

        InitializeComponent()
        LoadPictures()

    End Sub

    ''' <summary>
    ''' The eye-slash image marks the masked state that both password boxes start in.
    ''' </summary>
    Private Sub LoadPictures()
        PictureBox1.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("StatusSecurityWarning.png")
        btnCheckPwdShow.Image = mEmbeddedResourcesHelper.GetResourceImage("eye-slash-thin.png")
        btnNewPwdShow.Image = mEmbeddedResourcesHelper.GetResourceImage("eye-slash-thin.png")
        Icon = mEmbeddedResourcesHelper.GetResourceIcon("101_Fenix.ico")
    End Sub
#End Region


#Region " Properties "

    Public Property FxUzivatel() As String
        Get
            Return _fxUzivatel
        End Get
        Set(ByVal Value As String)
            _fxUzivatel = Value
        End Set
    End Property

    Public ReadOnly Property NewPwd() As String
        Get
            Return _newPwd
        End Get
    End Property

    Public Property ConnectionInfo() As SpojeniDb.ConnectionInfo
        Get
            Return _ci
        End Get
        Set(ByVal Value As SpojeniDb.ConnectionInfo)
            _ci = Value
        End Set
    End Property

    Public Property DbConnection() As System.Data.OleDb.OleDbConnection
        Get
            Return _conn
        End Get
        Set(ByVal Value As System.Data.OleDb.OleDbConnection)
            _conn = Value
        End Set
    End Property

    Public Property UseTimeLimitedPwdSetting() As Boolean
        Get
            Return _useTimeLimitedPwdSetting
        End Get
        Set(ByVal Value As Boolean)
            _useTimeLimitedPwdSetting = Value
        End Set
    End Property

#End Region


#Region " Form Specific code "

    ''' <summary>
    ''' The first failing check wins and focuses the box to correct: empty new text, then empty
    ''' confirmation, then a mismatch. The reuse checks run only once both entries match.
    ''' </summary>
    Private Sub verifyPwd()

        Dim msg As String = String.Empty
        _pwdVerified = False

        If txtNewPwd.Text = "" Then
            txtNewPwd.Focus()
            msg = "Je třeba zadat text nového hesla" & Chr(160) & "!"
        ElseIf txtCheckPwd.Text = "" Then
            txtCheckPwd.Focus()
            msg = "Je třeba zadat text nového hesla pro potvrzení" & Chr(160) & "!"
        ElseIf txtNewPwd.Text <> txtCheckPwd.Text Then
            txtCheckPwd.Focus()
            msg = "Text nového hesla pro potvrzení nesouhlasí" & Chr(160) & "!"
        Else
            ' Set optimistically here; either reuse check below may clear it again.
            _pwdVerified = True
            ' zmena jednorazoveho hesla
            If _ci.UzivatelOveren = SpojeniDb.EUzivatelOveren.JednorazoveHeslo Then
                ' Only the new text is trimmed for this comparison, so a new entry " abc" counts
                ' as reusing a stored "abc".
                If _ci.FxUzivPWD = Trim(txtNewPwd.Text) Then
                    txtNewPwd.Focus()
                    msg = "Bylo použito jednorázové heslo pro první přihlášení do" & Chr(160) & "systému. " & _
                          "Chcete-li pokračovat, musíte heslo změnit. " & _
                          "Jako nové heslo není možné ponechat původní heslo beze změny" & Chr(160) & "!"
                    _pwdVerified = False
                End If
            End If
            ' zmena hesla s ohledem na datum platnosti uživatelského hesla
            If UseTimeLimitedPwdSetting Then
                ' If this also fires for a one-time password user, it shows its own box and clears
                ' msg, so only this message appears, not the one-time one.
                If _ci.FxUzivPWD = Trim(txtNewPwd.Text) Then
                    MsgBox("Aktuální nastavení parametrů zabezpečení nedovoluje ponechat původní heslo beze změny." & vbCrLf & "Zadejte jiné heslo" & Chr(160) & "!", vbExclamation, "")
                    msg = String.Empty
                    _pwdVerified = False
                End If
            End If
        End If

        ' One place shows the message chosen above, captioned with the form title.
        If msg <> String.Empty Then MsgBox(msg, vbExclamation, Me.Text)

    End Sub


    ''' <summary>
    ''' Setting DialogResult on a modal form closes it. On failure nothing is set, so the user stays
    ''' in the dialog with focus already moved by verifyPwd.
    ''' </summary>
    Private Sub confirmPwdAndSetResult()

        verifyPwd()
        If _pwdVerified Then
            _newPwd = txtNewPwd.Text

            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

#Region " New pwd "

    ''' <summary>
    ''' Selecting all on focus lets the user overwrite a rejected entry by typing. Any exception is
    ''' ignored.
    ''' </summary>
    Private Sub txtNewPwd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewPwd.GotFocus
        Try
            txtNewPwd.SelectAll()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub txtCheckPwd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckPwd.GotFocus
        Try
            txtCheckPwd.SelectAll()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Enter moves on to the confirmation box instead of submitting. SuppressKeyPress keeps the key
    ''' from reaching the text box.
    ''' </summary>
    Private Sub txtNewPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewPwd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                e.Handled = True
                e.SuppressKeyPress = True
                txtCheckPwd.Focus()
            Catch ex As Exception

            End Try
        End If
    End Sub


    Private Sub txtNewPwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewPwd.KeyPress

    End Sub


    ''' <summary>
    ''' Enter in the confirmation box submits exactly as the OK button does.
    ''' </summary>
    Private Sub txtCheckPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCheckPwd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                e.Handled = True
                e.SuppressKeyPress = True
                confirmPwdAndSetResult()
            Catch ex As Exception

            End Try
        End If
    End Sub


    Private Sub txtCheckPwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCheckPwd.KeyPress

    End Sub

#End Region


#End Region ' Form Specific Code


#Region " Form Events "

    Private Sub frmZmenPwd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caption uses the user name set through FxUzivatel; if it was never set, the caption
        ' ends after the colon.
        Me.Text = "Změna hesla pro uživatele: " & _fxUzivatel

        ' The warning panel is shown only for one-time password logins. Otherwise the input panel
        ' moves up to y = 6. Example: a warning panel at y = 6 with height 60 puts the input panel
        ' at y = 76.
        If _ci.UzivatelOveren = SpojeniDb.EUzivatelOveren.JednorazoveHeslo Then
            pnlSecurityInfo.Visible = True
            pnlBaseControls.Location = New Point(pnlBaseControls.Location.X, pnlSecurityInfo.Location.Y + pnlSecurityInfo.Size.Height + 10)
        Else
            pnlSecurityInfo.Visible = False
            pnlBaseControls.Location = New Point(pnlBaseControls.Location.X, 6)
        End If

        ' The window height is fitted to end 10 pixels below the input panel, whichever layout was
        ' chosen.
        Me.ClientSize = New Size(Me.ClientSize.Width, pnlBaseControls.Location.Y + pnlBaseControls.Size.Height + 10)

    End Sub


    Private Sub frmZmenPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape cancels at once, without the confirmation that btnCancel_Click asks for when a
        ' change is required.
        If e.KeyCode = Keys.Escape Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Press-and-hold reveal: while the button is held, PasswordChar is cleared and the plain text
    ''' shows. MouseUp restores the bullet character U+2022 and the eye-slash image.
    ''' </summary>
    Private Sub btnNewPwdShow_MouseDown(sender As Object, e As MouseEventArgs) Handles btnNewPwdShow.MouseDown
        btnNewPwdShow.Image = mEmbeddedResourcesHelper.GetResourceImage("eye-thin.png")
        txtNewPwd.PasswordChar = Nothing
    End Sub

    Private Sub btnNewPwdShow_MouseUp(sender As Object, e As MouseEventArgs) Handles btnNewPwdShow.MouseUp
        btnNewPwdShow.Image = mEmbeddedResourcesHelper.GetResourceImage("eye-slash-thin.png")
        txtNewPwd.PasswordChar = ChrW(&H2022)
    End Sub

    ''' <summary>
    ''' Focus is passed straight back to the text box, so the Enter handling in the password boxes
    ''' keeps working after the button is clicked.
    ''' </summary>
    Private Sub btnNewPwdShow_GotFocus(sender As Object, e As EventArgs) Handles btnNewPwdShow.GotFocus
        txtNewPwd.Select()
    End Sub

    Private Sub btnCheckPwdShow_MouseDown(sender As Object, e As MouseEventArgs) Handles btnCheckPwdShow.MouseDown
        btnCheckPwdShow.Image = mEmbeddedResourcesHelper.GetResourceImage("eye-thin.png")
        txtCheckPwd.PasswordChar = Nothing
    End Sub

    Private Sub btnCheckPwdShow_MouseUp(sender As Object, e As MouseEventArgs) Handles btnCheckPwdShow.MouseUp
        btnCheckPwdShow.Image = mEmbeddedResourcesHelper.GetResourceImage("eye-slash-thin.png")
        txtCheckPwd.PasswordChar = ChrW(&H2022)
    End Sub

    Private Sub btnCheckPwdShow_GotFocus(sender As Object, e As EventArgs) Handles btnCheckPwdShow.GotFocus
        txtCheckPwd.Select()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' In these three states the user cannot continue without a new password, so cancelling
        ' first asks whether to give up. The message names the one-time case and treats both
        ' expired states alike.
        If _ci.UzivatelOveren = SpojeniDb.EUzivatelOveren.JednorazoveHeslo Or _
           _ci.UzivatelOveren = SpojeniDb.EUzivatelOveren.ExpirovaneHeslo Or _
           _ci.UzivatelOveren = SpojeniDb.EUzivatelOveren.ExpirovaneHesloJednorazove Then
            Dim msg As String = CStr(IIf(_ci.UzivatelOveren = SpojeniDb.EUzivatelOveren.JednorazoveHeslo, _
                                             "Bylo použito jednorázové heslo pro první přihlášení do" & Chr(160) & "systému.", _
                                             "Platnost uživatelského hesla vypršela."))
            msg = msg & " Chcete-li pokračovat jako aktuální uživatel, musíte heslo změnit. Pokud heslo nezměníte, " & _
                        "můžete se vrátit na úvodní přihlašovací okno a" & Chr(160) & "přihlásit se jako jiný uživatel." & vbCrLf & vbCrLf & _
                        "Chcete pokračovat v zadání nového hesla pro aktuálního uživatele" & Chr(160) & "?"
            ' Answering No clears the result and closes the dialog with Cancel. Yes keeps the
            ' dialog open and returns focus to the new password box.
            If MsgBox(msg, vbCritical Or vbExclamation Or vbYesNo Or vbQuestion) = MsgBoxResult.No Then
                _pwdVerified = False
                _newPwd = ""
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                txtNewPwd.Select()
            End If
        Else
            ' In any other state Cancel closes the dialog straight away, with the result cleared
            ' the same way.
            _pwdVerified = False
            _newPwd = ""
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    ''' <summary>
    ''' Follows the same path as Enter in the confirmation box, so both submit routes validate
    ''' identically.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        confirmPwdAndSetResult()

    End Sub

#End Region

End Class
