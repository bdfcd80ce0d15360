Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The client certificate of the approval service in the Fenix database: read through the shared client's
''' store (038 Certifikat), and chosen by the user from a PKCS#12 file in the settings dialog.
''' </summary>
Friend Class Certifikat

    Friend Shared Function GetCertFromDb(ByVal klic As String, ByVal idCertifikat As Integer) As X509Certificate2
        Return Syvafen.Fenix.SpolecneKlient.Certifikat.GetCertFromDb(klic, idCertifikat)
    End Function

    ''' <summary>
    ''' Lets the user pick a certificate file with its private key, and stores it under klic. False when
    ''' the user cancels or the file cannot be read or stored.
    ''' </summary>
    Friend Shared Function NastavitCertifikatDoDb(ByVal klic As String) As Boolean
        Using dlg As New OpenFileDialog() With {.Filter = "Certifikát s privátním klíčem (*.pfx;*.p12)|*.pfx;*.p12", .Title = "Vyberte certifikát"}
            If dlg.ShowDialog() <> DialogResult.OK Then Return False
            Dim heslo As String = InputBox("Zadejte heslo k certifikátu:", "Certifikát")
            Dim cert As X509Certificate2
            Try
                cert = New X509Certificate2(dlg.FileName, heslo, X509KeyStorageFlags.Exportable)
            Catch ex As Exception
                MsgBox("Certifikát se nepodařilo načíst:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Pozor")
                Return False
            End Try
            Dim idCertifikat As Integer = 0
            Return Syvafen.Fenix.SpolecneKlient.Certifikat.UlozitCertifikatDoDb(klic, cert, idCertifikat, cert.Subject, heslo, False, 0)
        End Using
    End Function

End Class
