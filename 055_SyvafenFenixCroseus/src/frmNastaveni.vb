' Shows and edits the Croseus integration settings for one owner IČO, kept as global settings in
' the database through SauUzivNastaveni. The constructor loads every stored value into the
' controls, and UlozNastaveni writes them all back, both when OK is pressed and before a
' connection test. Each key gets the owner IČO appended by ParametrPlusIco, so each owner has its
' own set. The CheckedChanged handlers keep the master checkbox, its three sub-checkboxes and the
' authentication controls consistent. The client certificate is stored in the database under the
' key "Croseus", apart from the other settings.
Imports System.Reflection
Imports Syvafen.Fenix.SpolecneKlient
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Friend Class frmNastaveni

    ''' <summary>
    ''' Owner IČO that selects the settings set. A value of zero or less makes every key unsuffixed
    ''' and shared.
    ''' </summary>
    Private _IcoMajitele As Double

    Public Sub New(ByVal IcoMajitele As Double)

        InitializeComponent()
        ' Must be set before NactiNastaveni, because ParametrPlusIco reads it to build every key.
        _IcoMajitele = IcoMajitele
        NactiNastaveni()
        ' verze
        Dim aVer As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
        lblVerze.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ": " & aVer.Major & "." & aVer.Minor & "." & aVer.Build & "." & aVer.Revision
        aVer = Nothing
    End Sub

    ''' <summary>
    ''' Builds the storage key. For example, "CROS_Url" with IČO 12345678 becomes
    ''' "CROS_Url12345678", while an IČO of 0 leaves "CROS_Url" unchanged.
    ''' </summary>
    Private Function ParametrPlusIco(ByVal ParametrNazev As String) As String
        If _IcoMajitele > 0 Then
            Return ParametrNazev & _IcoMajitele.ToString   'pro každé IČ v SW zvlášť
        Else
            Return ParametrNazev
        End If
    End Function
    Private Sub NactiNastaveni()

        ' Flags are stored as "1"/"0", and the third argument is used when the key is missing.
        ' Setting the master checkbox first fires its handler whenever the value changes, and that
        ' handler copies the value into all three sub-checkboxes. The next three lines then
        ' overwrite them with the stored values. If master is "1" and all three subs are "0",
        ' unchecking the last sub through its handler turns the master off again.
        chkPouzivatCroseus.Checked = IIf(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseCros"), "0") = "1", True, False)
        chkObj.Checked = IIf(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_ObjUseCros"), "1") = "1", True, False)
        chkKdf.Checked = IIf(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_KdfUseCros"), "1") = "1", True, False)
        chkKdd.Checked = IIf(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_KddUseCros"), "1") = "1", True, False)
        txtUrl.Text = SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Url"), "")
        txtLogin.Text = SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Login"), "").Trim
        ' The password is stored encrypted and decrypted only for display; UlozNastaveni encrypts
        ' it again on save.
        txtPwd.Text = Sifrator.DecryptData(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Pwd"), ""))
        txtIdentifZdrojovehoSystemu.Text = SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_DataSource"), "FenixXY")
        txtOrgJednotka.Text = SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_OrgJedn"), "EIDOrj1")
        ' Val reads the leading number of the string, so text that is not a number gives 0.
        ' NumericUpDown throws if the result lies outside its Minimum/Maximum.
        nudCertWarning.Value = Val(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_ExpireWarning"), "14"))
        rbtAutentCertif.Checked = IIf(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_AuthCert"), "0") = "1", True, False)
        ' The value is the combo index written by UlozNastaveni. CInt throws if the stored text is
        ' not an integer.
        cmbBezpecnostniProtokol.SelectedIndex = CInt(SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_BezpProtokol"), "0"))
        lblIcoMajitele.Text = "Konfigurace pro majitele IČO " & _IcoMajitele.ToString
        Dim sDateFrom As String
        Dim dtDateFrom As Date = Date.Today.Date
        sDateFrom = String.Empty
        ' The start date is stored as yyyyMMdd: characters 1–4 give the year, 5–6 the month and
        ' 7–8 the day. A value that is not eight characters long, or that fails to parse, leaves
        ' today's date.
        sDateFrom = SauUzivNastaveni.GetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseDateFrom"), "")
        If sDateFrom <> String.Empty Then
            If sDateFrom.Length = 8 Then
                Dim rok As Integer = 0
                Dim mesic As Integer = 0
                Dim den As Integer = 0
                Try
                    If Integer.TryParse(Microsoft.VisualBasic.Left(sDateFrom, 4), rok) AndAlso Integer.TryParse(Mid(sDateFrom, 5, 2), mesic) AndAlso Integer.TryParse(Mid(sDateFrom, 7, 2), den) Then
                        ' An impossible combination such as month 13 makes the Date constructor
                        ' throw. The empty Catch then keeps today's date.
                        dtDateFrom = New Date(rok, mesic, den)
                    End If
                Catch ex As Exception

                End Try
            End If
        Else
            ' Nothing stored while Croseus is enabled defaults to January 1 of the current year;
            ' otherwise the date is today.
            If chkPouzivatCroseus.Checked Then
                dtDateFrom = New Date(Date.Today.Year, 1, 1)
            End If
        End If
        dtpOdeDne.Value = dtDateFrom

        ZobrazCert()

    End Sub

    ''' <summary>
    ''' Writes every setting unconditionally, including ones whose controls are disabled. It is
    ''' called from the OK button and from the connection test.
    ''' </summary>
    Private Sub UlozNastaveni()

        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseCros"), IIf(chkPouzivatCroseus.Checked, "1", "0").ToString)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_ObjUseCros"), IIf(chkObj.Checked, "1", "0").ToString)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_KdfUseCros"), IIf(chkKdf.Checked, "1", "0").ToString)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_KddUseCros"), IIf(chkKdd.Checked, "1", "0").ToString)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_AuthCert"), IIf(rbtAutentCertif.Checked, "1", "0").ToString)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Url"), txtUrl.Text)
        ' An empty login is saved as a single space. NactiNastaveni trims it back to an empty text
        ' box.
        Dim SafeLogin As String = txtLogin.Text.Trim
        If SafeLogin.Length = 0 Then
            SafeLogin = " "
        End If
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Login"), SafeLogin)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_Pwd"), Sifrator.EncryptData(txtPwd.Text))
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_DataSource"), txtIdentifZdrojovehoSystemu.Text)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_OrgJedn"), txtOrgJednotka.Text)
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_ExpireWarning"), nudCertWarning.Value.ToString)
        If chkPouzivatCroseus.Checked Then
            ' The start date is kept only while Croseus is enabled. Saving an empty value makes
            ' the next load fall back to January 1 of the current year if Croseus is enabled
            ' again.
            SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseDateFrom"), dtpOdeDne.Value.ToString("yyyyMMdd"))
        Else
            SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_UseDateFrom"), "")
        End If
        SauUzivNastaveni.SetGlobal(ConnectionKeeper.ConnString, ParametrPlusIco("CROS_BezpProtokol"), Me.cmbBezpecnostniProtokol.SelectedIndex.ToString)

    End Sub

    Private Sub ZobrazCert()


        ' Reads the certificate saved under key "Croseus" and shows its subject and expiry date.
        ' An empty box means no certificate is stored.
        Dim aCert As X509Certificate2 = Certifikat.GetCertFromDb("Croseus", 0)
        If Not aCert Is Nothing Then
            txtCert.Text = aCert.Subject & " (exp." & aCert.NotAfter.ToShortDateString & ")"
        Else
            txtCert.Text = ""
        End If
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        ' Closes the form without saving, though a connection test may already have saved the
        ' settings.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Saves before setting the result, so the caller sees OK only after the values are
        ' written.
        UlozNastaveni()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCertVyber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCertVyber.Click
        ' When choosing a certificate does not succeed, the box is cleared even if an older
        ' certificate is still stored.
        If Certifikat.NastavitCertifikatDoDb("Croseus") Then
            ZobrazCert()
        Else
            txtCert.Text = ""
        End If
        Me.DialogResult = Windows.Forms.DialogResult.None   'jinak se form ukončí

    End Sub

    Private Sub btnCertOdstranit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCertOdstranit.Click

        If MsgBox("Opravdu chcete odstranit certifikát pro autorizaci Croseus?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Pozor") = MsgBoxResult.Yes Then
            ' Deletes the stored certificate row directly by its key. ZobrazCert then finds
            ' nothing and clears the box.
            Factory.VykonejSkript("DELETE usp_certifikat WHERE klic='Croseus'")
            ZobrazCert()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.None   'jinak se form ukončí

    End Sub

    ''' <summary>
    ''' Enables either the login/password controls or the certificate controls, and only while
    ''' Croseus is enabled. The selected option is shown in bold. Both radio buttons share this
    ''' handler.
    ''' </summary>
    Private Sub rbtAutent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtAutentLoginPwd.CheckedChanged, rbtAutentCertif.CheckedChanged
        txtLogin.Enabled = rbtAutentLoginPwd.Checked AndAlso chkPouzivatCroseus.Checked
        txtPwd.Enabled = rbtAutentLoginPwd.Checked AndAlso chkPouzivatCroseus.Checked
        txtCert.Enabled = rbtAutentCertif.Checked AndAlso chkPouzivatCroseus.Checked
        nudCertWarning.Enabled = rbtAutentCertif.Checked AndAlso chkPouzivatCroseus.Checked
        btnCertVyber.Enabled = rbtAutentCertif.Checked AndAlso chkPouzivatCroseus.Checked
        btnCertOdstranit.Enabled = rbtAutentCertif.Checked AndAlso chkPouzivatCroseus.Checked
        rbtAutentLoginPwd.Font = New Font(rbtAutentLoginPwd.Font, IIf(rbtAutentLoginPwd.Checked, FontStyle.Bold, FontStyle.Regular))
        rbtAutentCertif.Font = New Font(rbtAutentCertif.Font, IIf(rbtAutentCertif.Checked, FontStyle.Bold, FontStyle.Regular))
    End Sub

    ''' <summary>
    ''' Enables or disables every Croseus control together, then copies the master state into the
    ''' three sub-checkboxes. Each of those assignments fires a sub handler.
    ''' </summary>
    Private Sub chkPouzivatCroseus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPouzivatCroseus.CheckedChanged
        chkObj.Enabled = chkPouzivatCroseus.Checked
        chkKdf.Enabled = chkPouzivatCroseus.Checked
        chkKdd.Enabled = chkPouzivatCroseus.Checked
        txtUrl.Enabled = chkPouzivatCroseus.Checked
        txtIdentifZdrojovehoSystemu.Enabled = chkPouzivatCroseus.Checked
        txtOrgJednotka.Enabled = chkPouzivatCroseus.Checked
        txtLogin.Enabled = chkPouzivatCroseus.Checked
        txtPwd.Enabled = chkPouzivatCroseus.Checked
        txtCert.Enabled = chkPouzivatCroseus.Checked
        nudCertWarning.Enabled = chkPouzivatCroseus.Checked
        btnCertVyber.Enabled = chkPouzivatCroseus.Checked
        btnCertOdstranit.Enabled = chkPouzivatCroseus.Checked
        rbtAutentLoginPwd.Enabled = chkPouzivatCroseus.Checked
        rbtAutentCertif.Enabled = chkPouzivatCroseus.Checked
        ' All controls were just enabled, so this call disables the group that belongs to the
        ' unselected authentication method. When Croseus is off, everything is already disabled.
        If chkPouzivatCroseus.Checked Then
            rbtAutent_CheckedChanged(Nothing, Nothing)
        End If
        lblOdeDne.Visible = chkPouzivatCroseus.Checked
        dtpOdeDne.Visible = chkPouzivatCroseus.Checked

        chkObj.Checked = chkPouzivatCroseus.Checked
        chkKdf.Checked = chkPouzivatCroseus.Checked
        chkKdd.Checked = chkPouzivatCroseus.Checked

    End Sub

    ''' <summary>
    ''' Checking any sub-checkbox forces the master on; if the master was off, its handler then
    ''' checks all three subs. Unchecking the last checked sub turns the master off. The next two
    ''' handlers apply the same rule.
    ''' </summary>
    Private Sub chkObjPouzivatCroseus_CheckedChanged(sender As Object, e As EventArgs) Handles chkObj.CheckedChanged
        If chkObj.Checked Then
            chkPouzivatCroseus.Checked = True
        Else
            If Not chkObj.Checked AndAlso Not chkKdf.Checked AndAlso Not chkKdd.Checked Then
                chkPouzivatCroseus.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the chkObj handler, applied to chkKdf.
    ''' </summary>
    Private Sub chkKdfPouzivatCroseus_CheckedChanged(sender As Object, e As EventArgs) Handles chkKdf.CheckedChanged
        If chkKdf.Checked Then
            chkPouzivatCroseus.Checked = True
        Else
            If Not chkObj.Checked AndAlso Not chkKdf.Checked AndAlso Not chkKdd.Checked Then
                chkPouzivatCroseus.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the chkObj handler, applied to chkKdd.
    ''' </summary>
    Private Sub chkKddPouzivatCroseus_CheckedChanged(sender As Object, e As EventArgs) Handles chkKdd.CheckedChanged
        If chkKdd.Checked Then
            chkPouzivatCroseus.Checked = True
        Else
            If Not chkObj.Checked AndAlso Not chkKdf.Checked AndAlso Not chkKdd.Checked Then
                chkPouzivatCroseus.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current values first, so Connector reads them from storage. As a result the test
    ''' keeps the values even if the dialog is then cancelled.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            UlozNastaveni()
            Dim aConn As New Connector()
            aConn.SetParams(_IcoMajitele)
            ' A failed InitCroseus returns without any message from this method.
            If Not aConn.InitCroseus("Tester", _IcoMajitele) Then
                Me.Cursor = Cursors.Default
                Return
            End If
            Me.Cursor = Cursors.Default
            ' A successful round trip shows whatever text Echo returns for "Croseus OK".
            MsgBox(aConn.Echo("Croseus OK"), MsgBoxStyle.Information, "Test")

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Adds the inner exception message when there is one, since the outer message alone
            ' may not show the cause.
            Dim msg As String = "Chyba při ověřování spojení na Croseus: " & ex.Message
            If Not ex.InnerException Is Nothing Then
                msg &= ". Vnitřní výjimka: " & ex.InnerException.Message
            End If
            MsgBox(msg, MsgBoxStyle.Critical, "Pozor")
        End Try

    End Sub
End Class
