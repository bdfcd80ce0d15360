' Shows one local option as a checkbox, filled from local settings on load and written to the
' registry when Apply or OK is pressed. OK saves, then closes with an OK result. Cancel closes
' without writing anything further.
Imports Syvafen.Fenix.SpolecneKlient

Public Class frmOtherEmailSettings

    Private Sub frmOtherEmailSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NacistNastaveni()
    End Sub

    'nacte uzivatelske parametry
    Private Sub NacistNastaveni()
        Cursor = Cursors.WaitCursor
        chkUcObdobiProVykazySUZ.Checked = Bussines.Nastaveni.Lokalni.MailSubjectMaxObdobiProSUZ
        Cursor = Cursors.Default
    End Sub

    Private Sub UlozitNastaveni()
        Cursor = Cursors.WaitCursor
        ' The checkbox state is stored as the text "1" or "0", not as a Boolean.
        UlozLokalni("MailSubjectMaxObdobiProSUZ", IIf(chkUcObdobiProVykazySUZ.Checked, "1", "0"))
        Cursor = Cursors.Default
    End Sub

    'Ulozi parametr do lokalni registru
    Private Sub UlozLokalni(ByVal Klic As String, ByVal Hodnota As String)
        ' The value is written as a string under the application's assembly name.
        Registr.PisReg(My.Application.Info.AssemblyName, Klic, Hodnota, Microsoft.Win32.RegistryValueKind.String, "")
    End Sub

    Private Sub btnStorno_Click(sender As Object, e As EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnPouzit_Click(sender As Object, e As EventArgs) Handles btnPouzit.Click
        UlozitNastaveni()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Saving comes before setting DialogResult, because setting it closes a modal dialog.
        UlozitNastaveni()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
