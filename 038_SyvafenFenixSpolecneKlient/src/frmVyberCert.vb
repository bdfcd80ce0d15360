' Shows a modal dialog where the user picks a currently valid certificate from the current user's
' personal store and enters signer name, location and reason for a signed PDF. On load, the grid
' is filled from the store, and then the last entered texts and selected row are restored from the
' registry through Registr. OK copies the current row's name and certificate into JmenoCert and
' Cert and saves the texts and row index back. Both buttons close the dialog by setting
' DialogResult.
Imports System.Security.Cryptography.X509Certificates
Imports System.ComponentModel

Public Class frmVyberCert
    Inherits Form

    'Hodnoty, ktere jsou pri spusteni formu nactene
    Friend JmenoCert As String = "" 'obsahuje vybrany certifikat
    ''' <summary>
    ''' Set only by OK when a row is current, so it stays Nothing after Cancel or with an empty
    ''' grid.
    ''' </summary>
    Public Cert As X509Certificate2

    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadPictures()
    End Sub

    Private Sub LoadPictures()
        Icon = mEmbeddedResourcesHelper.GetResourceIconFromImage("cert.png", 32)
    End Sub

    Private Sub NaplnitSeznamCertifikatu()
        Dim mujstore As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        mujstore.Open(OpenFlags.OpenExistingOnly)

        Dim certs As New List(Of Certifikat)
        For Each co As X509Certificate2 In mujstore.Certificates
            With co
                ' Keeps only certificates whose validity window strictly contains the current
                ' time.
                If (.NotAfter > Now) And (.NotBefore < Now) Then
                    ' The display name is the subject text after the first "CN=" through to the
                    ' end, so "CN=Alpha, O=Beta" gives "Alpha, O=Beta". Without "CN=", the whole
                    ' subject is used.
                    certs.Add(New Certifikat(Mid(.SubjectName.Name, If(InStr(.SubjectName.Name, "CN=") > 0, InStr(.SubjectName.Name, "CN=") + 3, 1)), .Issuer, .NotBefore, .NotAfter, co))
                End If
            End With
        Next
        mujstore.Close()

        With dgvCertifikaty
            .DataSource = certs
            .RowHeadersVisible = False
            ' Column 4 is expected to hold the certificate object. It is hidden here but read back
            ' in btnOK_Click.
            .Columns(4).Visible = False
        End With
    End Sub

    Private Sub NacistZapamatovane()
        Try
            txtPodpisMisto.Text = Registr.CtiReg(My.Application.Info.AssemblyName, "SignedPDF_Info_Location", "", "")
            txtPodpisAutor.Text = Registr.CtiReg(My.Application.Info.AssemblyName, "SignedPDF_Signer_Name", "", "")
            cboPodpisDuvod.Text = Registr.CtiReg(My.Application.Info.AssemblyName, "SignedPDF_Info_Reason_00", "", "")

            Dim radekTmpIndexString As String = "0"
            radekTmpIndexString = Registr.CtiReg(My.Application.Info.AssemblyName, "VybranyCertIndex", "0", "")
            ' Val turns non-numeric text into 0. An index beyond the last row throws and ends up
            ' in the message box below.
            Dim radekTmpIndex As Integer = CInt(Val(radekTmpIndexString))
            With dgvCertifikaty
                .FirstDisplayedScrollingRowIndex = .Rows.Item(radekTmpIndex).Index
                .Refresh()
                .CurrentCell = .Rows.Item(radekTmpIndex).Cells(1)
                .Rows(radekTmpIndex).Selected = True
            End With

        Catch ex As Exception
            MsgBox("Nezdařilo se načtení uložených hodnot pro výběr certifikátu - pokračujte klepnutím na OK" + vbCrLf + vbCrLf + ex.Message, vbInformation, "Upozornění")
        End Try
    End Sub

    ''' <summary>
    ''' The grid must be filled before the saved row index can be applied.
    ''' </summary>
    Private Sub frmVyberCert_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NaplnitSeznamCertifikatu()
        NacistZapamatovane()
    End Sub

    Private Sub dgvCertifikaty_DoubleClick(sender As Object, e As EventArgs) Handles dgvCertifikaty.DoubleClick
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If dgvCertifikaty.CurrentRow IsNot Nothing Then
            JmenoCert = CStr(dgvCertifikaty.CurrentRow.Cells(0).Value)
            Cert = DirectCast(dgvCertifikaty.CurrentRow.Cells(4).Value, X509Certificate2)

            Registr.PisReg(My.Application.Info.AssemblyName, "SignedPDF_Signer_Name", txtPodpisAutor.Text, Microsoft.Win32.RegistryValueKind.String, "")
            Registr.PisReg(My.Application.Info.AssemblyName, "SignedPDF_Info_Location", txtPodpisMisto.Text, Microsoft.Win32.RegistryValueKind.String, "")
            Registr.PisReg(My.Application.Info.AssemblyName, "SignedPDF_Info_Reason_00", cboPodpisDuvod.Text, Microsoft.Win32.RegistryValueKind.String, "")
            Registr.PisReg(My.Application.Info.AssemblyName, "VybranyCertIndex", CStr(dgvCertifikaty.CurrentRow.Cells(0).RowIndex), Microsoft.Win32.RegistryValueKind.String, "")
        End If

        ' Set even when no row is current, so a caller seeing OK may still find Cert as Nothing.
        DialogResult = DialogResult.OK
        Return

    End Sub

    Private Sub btnStorno_Click(sender As Object, e As EventArgs) Handles btnStorno.Click
        DialogResult = DialogResult.Cancel
        Return
    End Sub

End Class
