''' <summary>
''' Edits Helios Green connection settings held in a HegConnection. The constructor loads values
''' saved under the Fenix connection string into the controls, and UlozitHodnoty copies the controls
''' back and saves them under the same string. Both the connection test and OK call UlozitHodnoty
''' first, so a test saves the values even if the dialog is later cancelled. Cancel saves nothing.
''' </summary>
Friend Class frmSettings
    Private _conStrFenix As String = ""
    Private _HegCon As New HegConnection()

    Friend Sub New(ByVal conStrFenix As String, ByVal HegCon As Connector)
        Me.InitializeComponent()
        _conStrFenix = conStrFenix
        With _HegCon
            ' Loading must come first, or the controls below would be filled with values that were
            ' not yet read.
            .LoadSavedSettings(_conStrFenix)
            Me.txtAppServer.Text = .AppServer
            Me.txtLogin.Text = .Login
            Me.txtPassword.Text = .Password
            Me.txtDbProfil.Text = .DbProfil
            ' Setting Checked raises CheckedChanged only when the value differs from the
            ' designer's value, and that handler updates the enabled state of the fields.
            Me.chkPouzivatGreen.Checked = .UseGreen
        End With
    End Sub

    Private Sub UlozitHodnoty()
        With _HegCon
            .AppServer = Me.txtAppServer.Text
            .DbProfil = Me.txtDbProfil.Text
            .Login = Me.txtLogin.Text
            .Password = Me.txtPassword.Text
            .UseGreen = Me.chkPouzivatGreen.Checked
            .SaveSettings(_conStrFenix)
        End With
    End Sub

    Private Sub btnTestSpojeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSpojeni.Click
        Me.UlozitHodnoty()
        Dim sCause As String = ""
        ' sCause is shown after the failure message, so any reason the check writes into it
        ' reaches the user.
        If (_HegCon.VerifyHeGConnect(sCause)) Then
            MsgBox("Připojení k Helios Green je OK", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Ok")
        Else
            MsgBox("Připojení k Helios Green se nezdařilo" & vbNewLine & sCause, _
                MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Chyba")
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.UlozitHodnoty()
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub chkPouzivatGreen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPouzivatGreen.CheckedChanged
        lblAppServer.Enabled = chkPouzivatGreen.Checked
        lblDbProfil.Enabled = chkPouzivatGreen.Checked
        lblLogin.Enabled = chkPouzivatGreen.Checked
        lblPassword.Enabled = chkPouzivatGreen.Checked
        txtAppServer.Enabled = chkPouzivatGreen.Checked
        txtDbProfil.Enabled = chkPouzivatGreen.Checked
        txtLogin.Enabled = chkPouzivatGreen.Checked
        txtPassword.Enabled = chkPouzivatGreen.Checked
    End Sub
End Class
