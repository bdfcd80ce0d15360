Namespace Licensing
    Public Class FeatureLicensesGenerator
        ''' <summary>
        ''' Shared entry point for producing a key. It creates a LicenseKey and returns its BuildKey
        ''' result, including that method's passphrase check and exception.
        ''' </summary>
        Public Shared Function GetLicenseKey(ByVal licensedFeatures As FeatureCollection, ByVal customerId As Integer, ByVal pass As String) As String

            Dim k As New LicenseKey
            Return k.BuildKey(licensedFeatures, customerId, pass)

        End Function

#Region "Prázdný private konstruktor"

        ''' <summary>
        ''' The constructor is private, so the class is used only through its shared method.
        ''' </summary>
        Private Sub New()
        End Sub

#End Region 'Prázdný private konstruktor

    End Class

End Namespace
