Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.Licensing
Imports Syvafen.Fenix.SpolecneKlient.LicensingII
Imports Xunit

' Feature licence keys ("flags-customer-checksum") and the signed, encrypted XML licence records.
' No valid key or record is made here: every case is one the checks must refuse.
Public Class LicensingTests

    Private Class StoredKey
        Inherits LicenseKeyPersistor
        Private ReadOnly _key As String
        Public Sub New(key As String)
            _key = key
        End Sub
        Public Overrides Function LoadKey(keyName As String) As String
            Return _key
        End Function
    End Class

    <Fact>
    Public Sub MainWindowCheckRefusesAStoredKeyThatFailsTheChecksum()
        ' as mdiMain does on load: the key stored under "LicenseKey", checked for the application's code
        Dim lic As License = New LicenseFactory().CreateFeatureLicense()
        lic.Persistor = New StoredKey("67108864-123-1")

        Assert.False(lic.IsFeatureLicensedWithCurrentKey("USP"))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("nesmysl")>
    <InlineData("1-2")>
    <InlineData("12345678901-1-1")>
    <InlineData("A1-2-3")>
    <InlineData("0-0-0")>
    Public Sub MalformedOrWrongKeysAreNotValid(key As String)
        Dim lic As License = New LicenseFactory().CreateFeatureLicense()
        Assert.False(lic.IsValid(key))
        Assert.False(lic.IsFeatureLicensed(key, lic.AllFeatures("USP")))
    End Sub

    <Fact>
    Public Sub KeyIsBuiltOnlyWithThePassPhrase()
        Dim key As New LicenseKey()
        Dim ex = Assert.Throws(Of InvalidOperationException)(Function() key.BuildKey(New FeatureCollection(), 1, "spatne"))
        Assert.False(String.IsNullOrEmpty(ex.Message))
    End Sub

    <Fact>
    Public Sub RecordThatDoesNotDecryptIsRefused()
        Dim checker As New LicenceChecker("bm90IGEgbGljZW5jZSByZWNvcmQ=", "00000019")

        Assert.Equal(LicenceChecker.eLicenceRecordState.EncryptionError, checker.State)
        Assert.Equal("Licenční záznam není platný" & Chr(160) & "!", checker.GetStateErrorMessage())
        Assert.False(checker.IsFeatureLicensed("USP"))
        Assert.False(New LicenceSecurity().VerifyXmlSignature("<HeliosFenixLicenceRecord><guid>x</guid></HeliosFenixLicenceRecord>"))
    End Sub

    <Fact>
    Public Sub RecordGrantsNoFeatureOutsideItsDates()
        ' every feature of this record is expired or not yet valid
        Dim xml As String =
            "<HeliosFenixLicenceRecord version=""1""><guid>g-1</guid><CustomerId>42</CustomerId>" &
            "<LicenceClient Primary=""true""><Ic>00000019</Ic><MunicipalCode>500011</MunicipalCode>" &
            "<Feature>" &
            "<FeatureItem><Code>USP</Code><FromDate>2999-01-01</FromDate></FeatureItem>" &
            "<FeatureItem><Code>UCA</Code><ToDate>2001-01-01</ToDate></FeatureItem>" &
            "</Feature><SubFeature><FeatureItem><Code>UCVPKP</Code><ToDate>2001-01-01</ToDate></FeatureItem></SubFeature></LicenceClient>" &
            "</HeliosFenixLicenceRecord>"

        Dim client As LicenceClient = New LicenceRecord(xml).LicenceClientList.GetPrimaryRecord()

        Assert.Equal(New Date(2001, 1, 1), client.FeatureList.GetItemByCode("UCA").ToDate.Value)
        Assert.Empty(client.GetLicensedFeatures())
        Assert.Empty(client.GetLicensedSubFeatures())
    End Sub

    <Fact>
    Public Sub IcoCheckDigitIsVerified()
        Assert.True(LicenceClient.JePlatneICO("00000019"))
        Assert.True(LicenceClient.JePlatneICO("19"))
        Assert.False(LicenceClient.JePlatneICO("00000018"))
        Assert.False(LicenceClient.JePlatneICO("123456789"))
    End Sub
End Class
