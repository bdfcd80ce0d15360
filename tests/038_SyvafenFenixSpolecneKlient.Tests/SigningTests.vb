Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports Syvafen.Fenix.SpolecneKlient
Imports Xunit

' XML messages and invoices signed with the user's certificate (Podepisovac).
Public Class SigningTests

    ' A self-signed test certificate with its private key (made with openssl; Mono has no CertificateRequest).
    Private Shared Function SelfSignedCertificate() As X509Certificate2
        Return New X509Certificate2(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestCertificate.pfx"), "test", X509KeyStorageFlags.Exportable)
    End Function

    <Fact>
    Public Sub InvoiceSignatureVerifiesWithTheCertificateAndBreaksOnChange()
        Dim cert = SelfSignedCertificate()
        Dim doc As New XmlDocument() With {.PreserveWhitespace = True}
        doc.LoadXml("<Invoice><Amount>100</Amount><Footer/></Invoice>")

        Dim signedDoc = Podepisovac.PodepsatInvoice(doc, cert, "Footer")

        Assert.Equal("Footer", signedDoc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)(0).ParentNode.Name)
        Assert.True(SignatureVerifies(signedDoc, cert))

        signedDoc.GetElementsByTagName("Amount")(0).InnerText = "1000"
        Assert.False(SignatureVerifies(signedDoc, cert))
    End Sub

    Private Shared Function SignatureVerifies(doc As XmlDocument, cert As X509Certificate2) As Boolean
        Dim check As New SignedXml(doc)
        check.LoadXml(DirectCast(doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)(0), XmlElement))
        Return check.CheckSignature(cert, True)
    End Function

    <Fact>
    Public Sub MessageIsSignedWithTheCertificateInTheFooterWithoutDeclaration()
        Dim cert = SelfSignedCertificate()
        Dim message As String = "<?xml version=""1.0""?><Message xmlns:cus=""urn:test""><Body Id=""elementToSign"">data</Body><cus:MessageFooter/></Message>"

        Dim signedText As String = Podepisovac.PodepsatZpravu(message, cert, "cus:MessageFooter")

        Dim doc As New XmlDocument() With {.PreserveWhitespace = True}
        doc.LoadXml(signedText)
        Assert.IsNotType(Of XmlDeclaration)(doc.FirstChild)
        Assert.Equal("cus:MessageFooter", doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)(0).ParentNode.Name)
        Assert.Contains("CN=Jan Novak", signedText)
        Assert.True(SignatureVerifies(doc, cert))
        doc.GetElementsByTagName("Body")(0).InnerText = "changed"
        Assert.False(SignatureVerifies(doc, cert))
        ' without a certificate the message stays unsigned
        Assert.DoesNotContain("Signature", Podepisovac.PodepsatZpravu(message, Nothing))
    End Sub
    <Fact>
    Public Sub PickerOffersValidCertificatesOfTheUser()
        Dim cert = SelfSignedCertificate()
        Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadWrite)
        store.Add(cert)
        store.Close()
        Try
            Using picker As New frmVyberCert()
                picker.Show()
                Windows.Forms.Application.DoEvents()
                Dim grid = DirectCast(GetType(frmVyberCert).GetProperty("dgvCertifikaty", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(picker), Windows.Forms.DataGridView)
                ' the signature fields (author, place, reason) are not covered by the grid
                Dim podpis = DirectCast(GetType(frmVyberCert).GetProperty("grbDoplnujiciUdaje", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(picker), Windows.Forms.GroupBox)
                Assert.False(grid.Bounds.IntersectsWith(podpis.Bounds))
                Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).Single(Function(r) DirectCast(r.Cells(4).Value, X509Certificate2).Thumbprint = cert.Thumbprint)
                grid.CurrentCell = row.Cells(1)

                DirectCast(GetType(frmVyberCert).GetProperty("btnOK", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(picker), Windows.Forms.Button).PerformClick()

                Assert.Equal(Windows.Forms.DialogResult.OK, picker.DialogResult)
                Assert.Equal(cert.Thumbprint, picker.Cert.Thumbprint)
                Assert.StartsWith("Jan Novak", CStr(row.Cells(0).Value))
            End Using
        Finally
            store.Open(OpenFlags.ReadWrite)
            store.Remove(cert)
            store.Close()
        End Try
    End Sub
End Class
