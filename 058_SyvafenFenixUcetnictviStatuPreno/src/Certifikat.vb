Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Certificates of the task in the Fenix database: read through the shared client's store (038 Certifikat),
''' and chosen by the user from a PKCS#12 file in the settings and responsible-person dialogs.
''' </summary>
Friend Class Certifikat

    Friend Shared Function GetCertFromDb(ByVal klic As String, ByVal idCertifikat As Integer) As X509Certificate2
        Return SpolecneKlient.Certifikat.GetCertFromDb(klic, idCertifikat)
    End Function

    Friend Shared Function NastavitCertifikatDoDb(ByVal klic As String) As Boolean
        Return NastavCertifikatDoDbAVratId(klic, 0) <> 0
    End Function

    ''' <summary>
    ''' Lets the user pick a certificate file with its private key and stores it under klic; a refId other
    ''' than 0 links it to that responsible person. Returns the new id, 0 when nothing was stored.
    ''' </summary>
    Friend Shared Function NastavCertifikatDoDbAVratId(ByVal klic As String, ByVal refId As Integer) As Integer
        Using dlg As New OpenFileDialog() With {.Filter = "Certifikát s privátním klíčem (*.pfx;*.p12)|*.pfx;*.p12", .Title = "Vyberte certifikát"}
            If dlg.ShowDialog() <> DialogResult.OK Then Return 0
            Dim heslo As String = InputBox("Zadejte heslo k certifikátu:", "Certifikát")
            Dim cert As X509Certificate2
            Try
                cert = New X509Certificate2(dlg.FileName, heslo, X509KeyStorageFlags.Exportable)
            Catch ex As Exception
                MsgBox("Certifikát se nepodařilo načíst:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Pozor")
                Return 0
            End Try
            Dim idCertifikat As Integer = 0
            If SpolecneKlient.Certifikat.UlozitCertifikatDoDb(klic, cert, idCertifikat, cert.Subject, heslo, False, refId) Then Return idCertifikat
            Return 0
        End Using
    End Function

End Class
