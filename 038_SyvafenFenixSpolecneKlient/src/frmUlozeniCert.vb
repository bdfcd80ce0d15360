' Lets the user pick an X509 certificate, either from a certificate picker or from a file, and
' then saves it to the database with a key, a description and an optional password. Either picker
' stores its choice in Cert and shows its subject. The save button reads Cert, so a certificate
' must be chosen before saving does anything. _refId is set from outside through RefID before the
' dialog is shown and is passed on to the save call.
Imports System.IO
Imports System.Security.Cryptography.X509Certificates

Public Class frmUlozeniCert

    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper()

    Friend Cert As X509Certificate2 = Nothing
    Private _refId As Integer = 0
    Private _idCertifikat As Integer

    Friend Sub New(ByVal klic As String)
        InitializeComponent()
        LoadPictures()

        ' A non-empty key is fixed by the caller, so the text box is locked to stop the user
        ' changing which key the certificate is saved under.
        If klic IsNot Nothing AndAlso klic <> "" Then
            txtKlic.Text = klic
            txtKlic.Enabled = False
        End If
    End Sub

    Private Sub LoadPictures()
        btnVybratCert.Image = mEmbeddedResourcesHelper.GetResourceImage("Cert.png")
        btnNalistovatZeSouboru.Image = mEmbeddedResourcesHelper.GetResourceImage("Folder.png")

        Icon = mEmbeddedResourcesHelper.GetResourceIcon("Key.ico")
    End Sub

    Friend Property RefID() As Integer
        Get
            Return _refId
        End Get
        Set(ByVal Value As Integer)
            _refId = Value
        End Set
    End Property


    Friend ReadOnly Property IdCertifikat() As Integer
        Get
            Return _idCertifikat
        End Get
    End Property

    Private Sub btnVybratCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVybratCert.Click
        Cert = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát:")

        If Cert IsNot Nothing Then
            lblSubjectName.Text = Cert.Subject
        End If
    End Sub

    Private Sub btnUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlozit.Click
        ' Without a chosen certificate the click does nothing and the dialog stays open.
        If Cert IsNot Nothing Then
            ' Both password boxes must match before saving, so a typo cannot be stored as the
            ' password.
            If txtHeslo1.Text <> txtHeslo2.Text Then
                MsgBox("Neshodují se hesla", MsgBoxStyle.Exclamation, "Pozor")
                Exit Sub
            End If

            ' The dialog closes with OK only when the save reports True; on False it stays open
            ' for another try.
            If Certifikat.UlozitCertifikatDoDb(txtKlic.Text, Cert, _idCertifikat, txtPopis.Text, txtHeslo1.Text, chkVyzadovatHeslo.Checked, _refId) = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnNalistovatZeSouboru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNalistovatZeSouboru.Click
        Dim odtemp As New System.Windows.Forms.OpenFileDialog()
        Dim sNazevSouboru As String = ""

        With odtemp
            .InitialDirectory = Registr.CtiSpolReg("CertFolder", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "")
            .Filter = "Všechny soubory (*.*)|*.*|Certifikáty(*.pfx)|*.pfx"
            ' The filter index is 1-based, so 2 preselects the *.pfx filter.
            .FilterIndex = 2
            .RestoreDirectory = True
            .Multiselect = False
            'Set the dialog box title.
            .Title = "Vyberte soubor s certifikátem pro uložení do databáze"
            If .ShowDialog = DialogResult.OK Then
                Registr.PisSpolReg("CertFolder", Path.GetDirectoryName(.FileName), Microsoft.Win32.RegistryValueKind.String, "")
                sNazevSouboru = .FileName
            End If
        End With
        ' Cancelling leaves the file name unset, so no password is asked for and no import is
        ' attempted.
        If File.Exists(sNazevSouboru) Then

            Dim novyCert As New X509Certificate2()
            Dim heslo = InputBox("Zadejte heslo pro import certifikátu, pokud je vyžadováno:", "Zadejte heslo")

            Try
                ' An empty answer imports without a password; a given password also imports the
                ' key as exportable.
                If heslo.Length > 0 Then
                    novyCert.Import(sNazevSouboru, heslo, X509KeyStorageFlags.Exportable)
                Else
                    novyCert.Import(sNazevSouboru)
                End If

                ' Cert is replaced only after a successful import, so a failed import keeps the
                ' earlier choice.
                Cert = novyCert
                lblSubjectName.Text = Cert.Subject

            Catch ex As Exception
                Dim msg As String = "Při pokusu o import certifikátu nastala chyba:" & vbCrLf & ex.Message
                If ex.InnerException IsNot Nothing Then
                    msg += vbCrLf & ex.InnerException.Message
                End If
                MsgBox(msg, MsgBoxStyle.Exclamation, "Pozor!")
            End Try
        End If

        ' Resetting the result keeps the dialog open after browsing, whatever the button's own
        ' result is.
        Me.DialogResult = Windows.Forms.DialogResult.None

    End Sub

End Class
