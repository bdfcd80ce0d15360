' A settings dialog that fills its controls from three setting stores (global, local and a Risre
' group), lets the user edit them, and writes them back when OK or Apply is pressed. Load reads
' every value into the controls. It then removes the Risre tab when mdiMain.JePouzitoRisre is
' false and sets up a two-button header drawn over the CSUIS URL tab control. Saving writes the
' global, local and Risre groups in that order, each as string keys, and calls ResetCache after
' each group. Boolean options are stored as "1"/"0", and CheckedChanged handlers keep dependent
' controls enabled in step with their switches.
Imports Syvafen.Fenix.SpolecneKlient

Public Class frmMoznosti

    Private _MyMdiForm As mdiMain

    Public Sub New(ByRef myMdiForm As mdiMain)

        ' Initialize the form.
        InitializeComponent()
        ' The combo holds every value of the ESignAlgor enum. It must be filled here, before the
        ' Load event, because NacistNastaveni selects an item from this list and UlozHodnotyRisre
        ' casts the selected item to Short.
        cboKlientCertSign.DataSource = [Enum].GetValues(GetType(Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni.Risre.ESignAlgor))
        ' Add any code after the call to Initialize Component.

        _MyMdiForm = myMdiForm

    End Sub

    Private Sub NastavitOpravneni()



    End Sub

    ''' <summary>
    ''' Runs for both OK and Apply. The global and local groups are always written. The Risre group
    ''' is written only under the same JePouzitoRisre flag that decides whether its tab is shown.
    ''' </summary>
    Private Sub UlozitNastaveni()

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ulozGlobalniHodnoty()
        ulozLokalniHodnoty()

        If mdiMain.JePouzitoRisre Then
            UlozHodnotyRisre()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' UrlSet stores 0 for the production radio, 1 for the test radio and 2 for the custom radio,
    ''' the same codes NacistNastaveni maps back. If no radio is checked, UrlSet is not written and
    ''' keeps its stored value.
    ''' </summary>
    Private Sub UlozHodnotyRisre()

        If rbtRisreUrlProvozni.Checked Then
            Bussines.Nastaveni.Risre.UlozRisre("UrlSet", "0")
        ElseIf rbtRisreUrlTestovaci.Checked Then
            Bussines.Nastaveni.Risre.UlozRisre("UrlSet", "1")
        ElseIf rbtRisreUrlVlastni.Checked Then
            Bussines.Nastaveni.Risre.UlozRisre("UrlSet", "2")
        End If

        ' The URL boxes are saved whatever the radio says, so under preset 0 or 1 they hold the
        ' preset text that rbtRisreUrl_CheckedChanged put there.
        Bussines.Nastaveni.Risre.UlozRisre("UrlBase", txtRisUrlBase.Text)

        Bussines.Nastaveni.Risre.UlozRisre("UrlRop", txtRisUrlRop.Text)

        Bussines.Nastaveni.Risre.UlozRisre("UrlRopInfo", txtRisUrlRopInfo.Text)

        Bussines.Nastaveni.Risre.UlozRisre("UrlRezer", txtRisUrlRezer.Text)

        Bussines.Nastaveni.Risre.UlozRisre("UrlRezerAkt", txtRisUrlRezerAkt.Text)

        ' "1" means the certificate comes from the database radio, and "0" means any other choice.
        Bussines.Nastaveni.Risre.UlozRisre("CertJeVDb", IIf(rbtRisreCertDb.Checked, "1", "0"))

        ' The enum item is stored as its numeric Short code in text form. For example, a member
        ' whose value is 1 is stored as "1".
        Bussines.Nastaveni.Risre.UlozRisre("SignCert", CType(cboKlientCertSign.SelectedItem, Short).ToString)

        ' ResetCache runs once, after every Risre key has been written.
        Bussines.Nastaveni.Risre.ResetCache()

    End Sub

    ''' <summary>
    ''' Local settings are written one key at a time. Every checkbox or radio choice becomes "1"
    ''' when checked and "0" otherwise.
    ''' </summary>
    Private Sub ulozLokalniHodnoty()

        'Email

        Bussines.Nastaveni.Lokalni.UlozLokalni("EmailJasuTo", txtEmailJasu.Text)

        Bussines.Nastaveni.Lokalni.UlozLokalni("EmailVykazTo", txtEmailVykaz.Text)

        Bussines.Nastaveni.Lokalni.UlozLokalni("EmailVykazOtevrit", IIf(rbtEmailOtevrit.Checked, "1", "0"))

        'Dávkový protokol

        Bussines.Nastaveni.Lokalni.UlozLokalni("UkazatDavkuSestaveni", IIf(chkUkazovatDavkuSestaveni.Checked, "1", "0"))

        Bussines.Nastaveni.Lokalni.UlozLokalni("UkazatDavkuZpracovani", IIf(chkUkazovatDavkuZpracovani.Checked, "1", "0"))

        'Inbox

        Bussines.Nastaveni.Lokalni.UlozLokalni("InboxPresLoginAHeslo", IIf(rbtInboxLoginHeslo.Checked, "1", "0"))

        'Podepisování

        Bussines.Nastaveni.Lokalni.UlozLokalni("PodepisovatXml", IIf(chkPodepisovatXml.Checked, "1", "0"))

        'Zip

        Bussines.Nastaveni.Lokalni.UlozLokalni("ZipPath", txtZipPath.Text)

        ' "1" is written only when rbtZip7Zip is checked, and the other radio yields "0". On load,
        ' rbtZip7Zip is chosen when ZipUtil equals EZipUtil.SevenZip.
        Bussines.Nastaveni.Lokalni.UlozLokalni("ZipUtil", IIf(rbtZip7Zip.Checked, "1", "0"))

        'MDI

        Bussines.Nastaveni.Lokalni.UlozLokalni("MaxOpenWindow", IIf(chkMaxOpenWindow.Checked, "1", "0"))

        ' These two MDI switches are written here. Their checkboxes are filled by NacistNastaveni
        ' from IgnorovatOutlook and PreferovatThunderbird.
        Bussines.Nastaveni.Lokalni.UlozLokalni("IgnoreOutlook", IIf(chkIgnoreOutlook.Checked, "1", "0"))

        Bussines.Nastaveni.Lokalni.UlozLokalni("PreferThunderbird", IIf(chkPreferThunderbird.Checked, "1", "0"))

        'Background

        Bussines.Nastaveni.Lokalni.UlozLokalni("GridBackColor", pnlGridColor.BackColor.ToArgb.ToString)

        'SoapMessage

        Bussines.Nastaveni.Lokalni.UlozLokalni("SaveSoapMessage", IIf(chkSaveSoap.Checked, "1", "0"))

        ' The SOAP path is saved even when chkSaveSoap is off and the path box is disabled.
        Bussines.Nastaveni.Lokalni.UlozLokalni("SoapMessagePath", txtSaveSoapPath.Text)

    End Sub

    ''' <summary>
    ''' The global group holds the service addresses, report options, timeouts and proxy settings.
    ''' It ends with ResetCache after the last key.
    ''' </summary>
    Private Sub ulozGlobalniHodnoty()

        'CSUIS

        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlCsuis", txtUrlCsuisCipher.Text)

        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlInbox", txtUrlInboxCipher.Text)

        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlCsuisCert", txtUrlCsuisCertifikat.Text)

        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlInboxCert", txtUrlInboxCertifikat.Text)

        Bussines.Nastaveni.Globalni.UlozGlobalni("DoVykazuCenyvKc", IIf(chkHodnotaKc.Checked, "1", "0"))

        Bussines.Nastaveni.Globalni.UlozGlobalni("DoVykazuCenyvTis2011", IIf(chkHodnotaTis2011.Checked, "1", "0"))

        Bussines.Nastaveni.Globalni.UlozGlobalni("VykazyDoGXML", IIf(chkVykazyDoGXML.Checked, "1", "0"))

        ' The NumericUpDown values are passed as Decimal, not as formatted strings like the other
        ' keys.
        Bussines.Nastaveni.Globalni.UlozGlobalni("TimeoutCSUIS", nudTimeoutCSUIS.Value)

        Bussines.Nastaveni.Globalni.UlozGlobalni("WsSleep", nudWsSleep.Value)

        Bussines.Nastaveni.Globalni.UlozGlobalni("PouzitProxy", IIf(chkPouzitProxy.Checked, "1", "0"))

        Bussines.Nastaveni.Globalni.UlozGlobalni("ProxyAdresa", txtProxyAdresa.Text)

        Bussines.Nastaveni.Globalni.UlozGlobalni("ProxyLogin", txtProxyLogin.Text)

        ' The proxy password goes through Sifrator.EncryptData only when it is non-empty. An empty
        ' box stores "" rather than an encrypted empty string.
        Bussines.Nastaveni.Globalni.UlozGlobalni("ProxyPwd", IIf(txtProxyPwd.Text.Length > 0, Bussines.Sifrator.EncryptData(txtProxyPwd.Text), ""))

        Bussines.Nastaveni.Globalni.UlozGlobalni("ProxyNTLM", IIf(chkProxyNTLM.Checked, "1", "0"))

        Bussines.Nastaveni.Globalni.ResetCache()

    End Sub

    ''' <summary>
    ''' Setting Checked here fires the CheckedChanged handlers when the value changes, so the order
    ''' of assignments matters in places, as noted below.
    ''' </summary>
    Private Sub NacistNastaveni()

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        txtUrlCsuisCipher.Text = Bussines.Nastaveni.Globalni.UrlCsuis

        txtUrlInboxCipher.Text = Bussines.Nastaveni.Globalni.UrlInbox

        txtUrlCsuisCertifikat.Text = Bussines.Nastaveni.Globalni.UrlCsuisCert

        txtUrlInboxCertifikat.Text = Bussines.Nastaveni.Globalni.UrlInboxCert

        chkHodnotaKc.Checked = Bussines.Nastaveni.Globalni.DoVykazuCenyvKc2010

        chkHodnotaTis2011.Checked = Bussines.Nastaveni.Globalni.DoVykazuCenyvTis2011

        chkVykazyDoGXML.Checked = Bussines.Nastaveni.Globalni.VykazyDoGXML

        ' The stored value must lie within the NumericUpDown's Minimum and Maximum, or the
        ' assignment throws.
        nudTimeoutCSUIS.Value = Bussines.Nastaveni.Globalni.TimeoutCSUIS

        nudWsSleep.Value = Bussines.Nastaveni.Globalni.WsSleep

        ' If this changes the checkbox, chkPouzitProxy_CheckedChanged enables or disables the
        ' proxy fields. chkProxyNTLM, set next, can then disable login and password again.
        chkPouzitProxy.Checked = Bussines.Nastaveni.Globalni.Proxy.UseProxy

        txtProxyAdresa.Text = Bussines.Nastaveni.Globalni.Proxy.Adresa

        txtProxyLogin.Text = Bussines.Nastaveni.Globalni.Proxy.Login

        txtProxyPwd.Text = Bussines.Nastaveni.Globalni.Proxy.Password

        chkProxyNTLM.Checked = Bussines.Nastaveni.Globalni.Proxy.NtlmOvereni

        'Email

        txtEmailVykaz.Text = Bussines.Nastaveni.Lokalni.EmailProOdesilaniVykazu

        txtEmailJasu.Text = Bussines.Nastaveni.Lokalni.EmailJASU

        ' Exactly one of the two e-mail radios is set explicitly, so the previous selection never
        ' survives.
        If Bussines.Nastaveni.Lokalni.EmailVykazuOtevritPredOdeslanim Then
            rbtEmailOtevrit.Checked = True
        Else
            rbtEmailOdeslat.Checked = True
        End If

        'Davkovy protokol

        chkUkazovatDavkuSestaveni.Checked = Bussines.Nastaveni.Lokalni.UkazatDavkuSestaveni

        chkUkazovatDavkuZpracovani.Checked = Bussines.Nastaveni.Lokalni.UkazatDavkuZpracovani

        'Inbox

        rbtInboxLoginHeslo.Checked = Bussines.Nastaveni.Lokalni.InboxPresLoginAHeslo

        'Podepisovani

        chkPodepisovatXml.Checked = Bussines.Nastaveni.Lokalni.PodepisovatXml

        'MDI

        chkIgnoreOutlook.Checked = Bussines.Nastaveni.Lokalni.IgnorovatOutlook

        chkPreferThunderbird.Checked = Bussines.Nastaveni.Lokalni.PreferovatThunderbird

        'Zip

        txtZipPath.Text = Bussines.Nastaveni.Lokalni.ZipPath

        ' Any ZipUtil value other than SevenZip selects rbtZipWinzip.
        If Bussines.Nastaveni.Lokalni.ZipUtil = Bussines.Nastaveni.Lokalni.EZipUtil.SevenZip Then
            rbtZip7Zip.Checked = True
        Else
            rbtZipWinzip.Checked = True
        End If

        chkMaxOpenWindow.Checked = Bussines.Nastaveni.Lokalni.MaxOpenWindow

        ' CheckedChanged fires only on a real change. If chkVykazyDoGXML already had the loaded
        ' value, its handler never ran, so the same rule is applied here explicitly.
        chkHodnotaKc.Enabled = chkVykazyDoGXML.Checked

        If Not chkVykazyDoGXML.Checked Then
            chkHodnotaKc.Checked = False
        End If

        ' The colour comes back from the ARGB integer saved by ulozLokalniHodnoty. For example,
        ' opaque white round-trips as -1.
        pnlGridColor.BackColor = System.Drawing.Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)

        'SoapMessages

        txtSaveSoapPath.Text = Bussines.Nastaveni.Lokalni.SoapMessagePath

        ' If this changes the checkbox, chkSaveSoap_CheckedChanged enables or disables the SOAP
        ' path box and its browse button.
        chkSaveSoap.Checked = Bussines.Nastaveni.Lokalni.SaveSoapMessage

        ' Checking a radio here fires rbtRisreUrl_CheckedChanged, which overwrites the URL boxes
        ' with presets for codes 0 and 1. The stored URLs are assigned after this block so they
        ' win. Swapping the order would replace them with presets. A code outside 0 to 2 leaves
        ' the radios as designed.
        If Bussines.Nastaveni.Risre.UrlSet = 0 Then
            rbtRisreUrlProvozni.Checked = True
        ElseIf Bussines.Nastaveni.Risre.UrlSet = 1 Then
            rbtRisreUrlTestovaci.Checked = True
        ElseIf Bussines.Nastaveni.Risre.UrlSet = 2 Then
            rbtRisreUrlVlastni.Checked = True
        End If

        txtRisUrlBase.Text = Bussines.Nastaveni.Risre.UrlBase

        txtRisUrlRop.Text = Bussines.Nastaveni.Risre.UrlRop

        txtRisUrlRopInfo.Text = Bussines.Nastaveni.Risre.UrlRopInfo

        txtRisUrlRezer.Text = Bussines.Nastaveni.Risre.UrlRezer

        txtRisUrlRezerAkt.Text = Bussines.Nastaveni.Risre.UrlRezerAkt

        ' The label shows the certificate only when the setting points at the database. A Nothing
        ' result from GetCertFromDb leaves the label text unchanged.
        rbtRisreCertDb.Checked = Bussines.Nastaveni.Risre.CertJeVDb
        If rbtRisreCertDb.Checked Then
            Dim cert As Security.Cryptography.X509Certificates.X509Certificate2

            cert = Certifikat.GetCertFromDb("TU_RISRE", 0)
            If Not cert Is Nothing Then
                ' The label shows the certificate subject followed by its expiry date in short
                ' date format.
                lblCertName.Text = cert.Subject & " (exp." & cert.NotAfter.ToShortDateString & ")"
            End If

        End If


        ' SelectedItem is matched against the enum values loaded into the combo in the
        ' constructor.
        cboKlientCertSign.SelectedItem = Bussines.Nastaveni.Risre.SignCert

        ' The box is checked only when the returned value is exactly "1". The default passed is
        ' "0".
        chkBackgroundPicture.Checked = Registr.CtiReg(My.Application.Info.AssemblyName, "BckgPicShow", "0", "") = "1"

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' When the CSUIS certificate is active, the inbox login choice is hidden.
        ' rbtInboxLoginHeslo is still saved as it stands.
        If Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            Me.Label3.Visible = False
            Me.rbtInboxPCS.Visible = False
            Me.rbtInboxLoginHeslo.Visible = False
        End If

    End Sub

    Private Sub frmMoznosti_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Pressing F1 on the dialog opens the settings help topic.
        Helper.ZobrazTema(Me, "NastaveniUlohy.htm")
    End Sub

    Private Sub frmMoznosti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        NacistNastaveni()

        NastavitOpravneni()

        ' Removing the page only hides it. Whether Risre values are saved is decided by the same
        ' flag in UlozitNastaveni, not by the tab's presence.
        If Not mdiMain.JePouzitoRisre Then
            tbcMoznosti.TabPages.Remove(tpgRisre)
        End If

        ' The bold certificate button and regular cipher button mark the certificate header as the
        ' active one in the custom header.
        Me.btnTabUrlCsuisCertifikat.Font = New Font(btnTabUrlCsuisCertifikat.Font.FontFamily, btnTabUrlCsuisCertifikat.Font.Size, FontStyle.Bold)
        Me.btnTabUrlCsuisCipher.Font = New Font(btnTabUrlCsuisCipher.Font.FontFamily, btnTabUrlCsuisCipher.Font.Size, FontStyle.Regular)

        mpSelectTabUrlCsuisCertifikat()

        ' The cipher page and its header button are disabled. tbcUrlCsuis_Selecting also cancels
        ' any switch to that page, so the certificate page stays the only reachable one.
        Me.tbcUrlCsuis.TabPages("tabUrlCsuisCipher").Enabled = False
        Me.btnTabUrlCsuisCipher.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        UlozitNastaveni()

        ' Setting DialogResult closes the modal dialog after the save.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnPouzit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPouzit.Click

        ' Apply saves without closing, so a later Storno does not undo what was applied.
        UlozitNastaveni()

    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click

        ' Storno closes without saving. Values already saved by Apply or by the reset buttons stay
        ' saved.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnBrowseForZip_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowseForZip.Click

        Registr.CtiReg(My.Application.Info.AssemblyName, Bussines.Nastaveni.Lokalni.ZipPath, My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "")

        Dim fbdFolderBrowser As New FolderBrowserDialog

        fbdFolderBrowser.RootFolder = Environment.SpecialFolder.MyComputer

        ' The browser starts at the value read under "ZipPath", falling back to Program Files. A
        ' chosen folder only fills the text box and is saved on OK or Apply.
        fbdFolderBrowser.SelectedPath = Registr.CtiReg(My.Application.Info.AssemblyName, "ZipPath", My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "")

        fbdFolderBrowser.Description = "Zvolte adresář s utilitou pro přístup k ZIP archivu"

        If fbdFolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtZipPath.Text = fbdFolderBrowser.SelectedPath

        End If

        fbdFolderBrowser = Nothing

    End Sub

    Private Sub btnBrowseForSaveSoap_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowseForSaveSoap.Click

        Dim defaultdir As String = String.Empty

        ' MyDocuments can throw when it cannot be resolved, so the starting folder falls back to
        ' an empty string.
        Try
            defaultdir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            defaultdir = String.Empty
        End Try

        Registr.CtiReg(My.Application.Info.AssemblyName, Bussines.Nastaveni.Lokalni.SoapMessagePath, defaultdir, "")

        Dim fbdFolderBrowser As New FolderBrowserDialog

        fbdFolderBrowser.RootFolder = Environment.SpecialFolder.Desktop

        fbdFolderBrowser.SelectedPath = Registr.CtiReg(My.Application.Info.AssemblyName, "SoapMessagePath", defaultdir, "")

        fbdFolderBrowser.Description = "Zvolte adresář pro ukládání SOAP zpráv"

        If fbdFolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtSaveSoapPath.Text = fbdFolderBrowser.SelectedPath

        End If

        fbdFolderBrowser = Nothing

    End Sub

    ''' <summary>
    ''' The Kc option applies only to GXML reports. Turning GXML off disables the option and also
    ''' clears it, so "0" is saved.
    ''' </summary>
    Private Sub chkVykazyDoGXML_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVykazyDoGXML.CheckedChanged

        chkHodnotaKc.Enabled = chkVykazyDoGXML.Checked

        If Not chkVykazyDoGXML.Checked Then
            chkHodnotaKc.Checked = False
        End If

    End Sub

    Private Sub btnSetColor_Click(sender As System.Object, e As System.EventArgs) Handles btnSetColor.Click

        Dim clrBack As ColorDialog

        clrBack = New ColorDialog

        clrBack.AllowFullOpen = True

        clrBack.ShowHelp = True

        ' The dialog opens on the current panel colour. Only the panel changes here, and its ARGB
        ' value is saved later by ulozLokalniHodnoty.
        clrBack.Color = pnlGridColor.BackColor

        If clrBack.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pnlGridColor.BackColor = clrBack.Color
        End If

        clrBack = Nothing

    End Sub

    Private Sub pnlGridColor_DoubleClick(sender As System.Object, e As System.EventArgs) Handles pnlGridColor.DoubleClick
        ' Double-clicking the colour panel behaves exactly like the Set Colour button.
        btnSetColor_Click(sender, e)
    End Sub

    Private Sub chkPouzitProxy_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPouzitProxy.CheckedChanged

        ' Every proxy field follows the main switch. Focus moves to the address box only when the
        ' proxy is being turned on.
        With Me.chkPouzitProxy
            lblProxyAdresa.Enabled = .Checked
            txtProxyAdresa.Enabled = .Checked
            lblProxyLogin.Enabled = .Checked
            txtProxyLogin.Enabled = .Checked
            lblProxyPwd.Enabled = .Checked
            txtProxyPwd.Enabled = .Checked
            chkProxyNTLM.Enabled = .Checked
            If .Checked Then
                Me.txtProxyAdresa.Focus()
            End If
        End With

    End Sub

    Private Sub chkProxyNTLM_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkProxyNTLM.CheckedChanged

        ' With NTLM, login and password are not needed, so they are disabled. Unchecking NTLM
        ' re-enables them even if the proxy itself is off.
        With Me.chkProxyNTLM

            lblProxyLogin.Enabled = Not .Checked
            lblProxyPwd.Enabled = Not .Checked
            txtProxyLogin.Enabled = Not .Checked
            txtProxyPwd.Enabled = Not .Checked

        End With

    End Sub

    Private Sub chkSaveSoap_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSaveSoap.CheckedChanged

        ' The SOAP path and its browse button are editable only while saving SOAP messages is on.
        btnBrowseForSaveSoap.Enabled = chkSaveSoap.Checked
        txtSaveSoapPath.Enabled = chkSaveSoap.Checked

    End Sub

    Private Sub btnSoapFolderOpen_Click(sender As System.Object, e As System.EventArgs) Handles btnSoapFolderOpen.Click

        ' Empty and non-existent paths are rejected with a message before Explorer is started, so
        ' Explorer is never launched on a bad path.
        If txtSaveSoapPath.Text = "" Then
            MsgBox("Cesta není nastavena", MsgBoxStyle.Exclamation, "Pozor")
            Exit Sub
        End If

        If Not System.IO.Directory.Exists(txtSaveSoapPath.Text) Then
            MsgBox("Složka " & txtSaveSoapPath.Text & " neexistuje", MsgBoxStyle.Exclamation, "Pozor")
            Exit Sub
        End If

        System.Diagnostics.Process.Start("explorer.exe", txtSaveSoapPath.Text)

    End Sub

    ''' <summary>
    ''' One handler serves all three radios. It runs for the radio being unchecked as well as the
    ''' one being checked, so it runs twice per switch. The boxes are editable only under the custom
    ''' radio, which keeps the text already in them.
    ''' </summary>
    Private Sub rbtRisreUrl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtRisreUrlTestovaci.CheckedChanged, rbtRisreUrlProvozni.CheckedChanged, rbtRisreUrlVlastni.CheckedChanged

        txtRisUrlBase.Enabled = rbtRisreUrlVlastni.Checked

        txtRisUrlRop.Enabled = rbtRisreUrlVlastni.Checked

        txtRisUrlRopInfo.Enabled = rbtRisreUrlVlastni.Checked

        txtRisUrlRezer.Enabled = rbtRisreUrlVlastni.Checked

        txtRisUrlRezerAkt.Enabled = rbtRisreUrlVlastni.Checked

        ' The test radio fills the five boxes with the fixed test addresses.
        If rbtRisreUrlTestovaci.Checked Then
            txtRisUrlBase.Text = "https://t3sportal3.statnipokladna.gov.cz/risre/ws/"
            txtRisUrlRop.Text = "https://t3sportal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_ROP"
            txtRisUrlRopInfo.Text = "https://t3sportal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_ROP"
            txtRisUrlRezer.Text = "https://t3sportal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ"
            txtRisUrlRezerAkt.Text = "https://t3sportal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ_AKT"
        End If

        ' The production radio fills the five boxes with the fixed production addresses.
        If rbtRisreUrlProvozni.Checked Then
            txtRisUrlBase.Text = "https://portal3.statnipokladna.gov.cz/risre/ws/"
            txtRisUrlRop.Text = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_ROP"
            txtRisUrlRopInfo.Text = "https://portal3.statnipokladna.gov.cz/risre/ws/B_SP_EKIS_ROP"
            txtRisUrlRezer.Text = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ"
            txtRisUrlRezerAkt.Text = "https://portal3.statnipokladna.gov.cz/risre/ws/B_EKIS_SP_REZ_AKT"
        End If

    End Sub

    Private Sub btnVyberCertRisre_Click(sender As System.Object, e As System.EventArgs) Handles btnVyberCertRisre.Click
        ' NastavitCertifikatDoDb returns whether a certificate was stored. Success selects the
        ' database radio, and failure falls back to the local radio. lblCertName is not refreshed
        ' here.
        If Certifikat.NastavitCertifikatDoDb("TU_RISRE") Then
            rbtRisreCertDb.Checked = True
        Else
            rbtRisreCertLocal.Checked = True
        End If
    End Sub

    Private Sub btnBackgroundPicture_Click(sender As System.Object, e As System.EventArgs) Handles btnBackgroundPicture.Click

    End Sub

    Private Sub btnEmailFilesToZip_Click(sender As System.Object, e As System.EventArgs) Handles btnEmailFilesToZip.Click
        ' Sub-dialogs are shown modally and disposed right after they close.
        Dim frm As New frmEmailZipConfig
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnOtherEmailSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnOtherEmailSettings.Click
        Dim frm As New frmOtherEmailSettings
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub rbtRisreCertDb_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtRisreCertDb.CheckedChanged

    End Sub

    Private Sub tbcUrlCsuis_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcUrlCsuis.DrawItem

    End Sub

    Private Sub btnTabUrlCsuisCertifikat_Click(sender As System.Object, e As System.EventArgs) Handles btnTabUrlCsuisCertifikat.Click
        ' The certificate header button reselects the certificate page and redraws the custom
        ' header.
        mpSelectTabUrlCsuisCertifikat()
    End Sub

    ''' <summary>
    ''' Two panels placed over tbcUrlCsuis act as tab headers. The active certificate header sits in
    ''' the second slot, ItemSize.Width + 2 to the right, and is highlighted. The inactive cipher
    ''' header is inset by 3 in the first slot. For example, with the control at (10,20) and
    ''' ItemSize 100x24, the certificate panel goes to (112,22) with size 100x22 and the cipher
    ''' panel to (13,23) with size 96x22.
    ''' </summary>
    Private Sub mpSelectTabUrlCsuisCertifikat()

        tbcUrlCsuis.SelectedTab = tabUrlCsuisCertifikat

        pnlTabUrlCsuisCertifikat.Location = New Point(tbcUrlCsuis.Location.X + tbcUrlCsuis.ItemSize.Width + 2, tbcUrlCsuis.Location.Y + 2)
        pnlTabUrlCsuisCertifikat.Size = New Size(tbcUrlCsuis.ItemSize.Width, tbcUrlCsuis.ItemSize.Height - 2)
        btnTabUrlCsuisCertifikat.BackColor = Drawing.SystemColors.ButtonHighlight
        pnlTabUrlCsuisCertifikat.BackColor = Drawing.SystemColors.ButtonHighlight

        pnlTabUrlCsuisCipher.Location = New Point(tbcUrlCsuis.Location.X + 3, tbcUrlCsuis.Location.Y + 3)
        pnlTabUrlCsuisCipher.Size = New Size(tbcUrlCsuis.ItemSize.Width - 4, tbcUrlCsuis.ItemSize.Height - 2)
        btnTabUrlCsuisCipher.BackColor = Drawing.SystemColors.ButtonFace
        pnlTabUrlCsuisCipher.BackColor = Drawing.SystemColors.ButtonFace

        ' BringToFront lets the active header overlap the inactive one. Selecting txtFocus moves
        ' focus off the header buttons.
        pnlTabUrlCsuisCertifikat.BringToFront()
        Me.txtFocus.Select()

    End Sub

    Private Sub btnTabUrlCsuisCipher_Click(sender As System.Object, e As System.EventArgs) Handles btnTabUrlCsuisCipher.Click
        mpSelectTabUrlCsuisCertifikat()
    End Sub

    ''' <summary>
    ''' This mirrors mpSelectTabUrlCsuisCertifikat with the roles swapped. The cipher header is
    ''' highlighted in slot one at +2, and the certificate header is inset in slot two at
    ''' ItemSize.Width + 4 with width ItemSize.Width - 5.
    ''' </summary>
    Private Sub mpSelectTabUrlCsuisCipher()

        tbcUrlCsuis.SelectedTab = tabUrlCsuisCipher

        pnlTabUrlCsuisCipher.Location = New Point(tbcUrlCsuis.Location.X + 2, tbcUrlCsuis.Location.Y + 2)
        pnlTabUrlCsuisCipher.Size = New Size(tbcUrlCsuis.ItemSize.Width, tbcUrlCsuis.ItemSize.Height - 2)
        btnTabUrlCsuisCipher.BackColor = Drawing.SystemColors.ButtonHighlight
        pnlTabUrlCsuisCipher.BackColor = Drawing.SystemColors.ButtonHighlight

        pnlTabUrlCsuisCertifikat.Location = New Point(tbcUrlCsuis.Location.X + tbcUrlCsuis.ItemSize.Width + 4, tbcUrlCsuis.Location.Y + 3)
        pnlTabUrlCsuisCertifikat.Size = New Size(tbcUrlCsuis.ItemSize.Width - 5, tbcUrlCsuis.ItemSize.Height - 2)
        btnTabUrlCsuisCertifikat.BackColor = Drawing.SystemColors.ButtonFace
        pnlTabUrlCsuisCertifikat.BackColor = Drawing.SystemColors.ButtonFace

        pnlTabUrlCsuisCipher.BringToFront()
        Me.txtFocus.Select()

    End Sub

    Private Sub btnResetUrlCsuisCipher_Click(sender As System.Object, e As System.EventArgs) Handles btnResetUrlCsuisCipher.Click
        ' The "#DEL#" marker is written first, and the property is read straight back. That value
        ' is then shown and stored again, so the reset is saved at once rather than on OK.
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlCsuis", "#DEL#")
        txtUrlCsuisCipher.Text = Bussines.Nastaveni.Globalni.UrlCsuis
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlCsuis", txtUrlCsuisCipher.Text)
        Me.txtFocus.Select()
    End Sub

    Private Sub btnResetUrlInboxCipher_Click(sender As System.Object, e As System.EventArgs) Handles btnResetUrlInboxCipher.Click
        ' The reset works the same way for the inbox cipher address: write the marker, read the
        ' property back, then show and store it.
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlInbox", "#DEL#")
        txtUrlInboxCipher.Text = Bussines.Nastaveni.Globalni.UrlInbox
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlInbox", txtUrlInboxCipher.Text)
        Me.txtFocus.Select()
    End Sub

    Private Sub btnResetUrlCsuisCertifikat_Click(sender As System.Object, e As System.EventArgs) Handles btnResetUrlCsuisCertifikat.Click
        ' The reset works the same way for the CSUIS certificate address.
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlCsuisCert", "#DEL#")
        txtUrlCsuisCertifikat.Text = Bussines.Nastaveni.Globalni.UrlCsuisCert
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlCsuisCert", txtUrlCsuisCertifikat.Text)
        Me.txtFocus.Select()
    End Sub

    Private Sub btnResetUrlInboxCertifikat_Click(sender As System.Object, e As System.EventArgs) Handles btnResetUrlInboxCertifikat.Click
        ' The reset works the same way for the inbox certificate address.
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlInboxCert", "#DEL#")
        txtUrlInboxCertifikat.Text = Bussines.Nastaveni.Globalni.UrlInboxCert
        Bussines.Nastaveni.Globalni.UlozGlobalni("UrlInboxCert", txtUrlInboxCertifikat.Text)
        Me.txtFocus.Select()
    End Sub

    Private Sub tbcUrlCsuis_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles tbcUrlCsuis.Selecting
        ' Cancelling here blocks mouse and keyboard switches to the cipher page. This matches the
        ' page being disabled during Load.
        If e.TabPage Is tbcUrlCsuis.TabPages("tabUrlCsuisCipher") Then
            e.Cancel = True
        End If
    End Sub

End Class
