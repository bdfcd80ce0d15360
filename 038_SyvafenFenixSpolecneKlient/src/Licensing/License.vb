Namespace Licensing
    Public Class License

        ''' <summary>
        ''' Checker holds the current key and the feature catalog, and Persistor reads and writes
        ''' keys under KeyName. Both start as new instances and can be replaced.
        ''' </summary>
        Public Property Checker As New FeatureChecker

        Public Property Persistor As New LicenseKeyPersistor

        ''' <summary>
        ''' This is the storage name for this license's key, which LicenseFactory sets. The empty
        ''' default is passed to the persistor unchanged.
        ''' </summary>
        Public Property KeyName As String = String.Empty

        Public Overloads Property CurrentKey As String
            Get
                Return Checker.CurrentKey
            End Get
            Set(ByVal value As String)
                Checker.CurrentKey = value
            End Set
        End Property

        Public ReadOnly Property AllFeatures As FeatureCollection
            Get
                Return Checker.AllFeatures
            End Get
        End Property


        ''' <summary>
        ''' Fills the checker's key from storage if it is blank, then asks the checker whether the
        ''' feature is covered. _checker is the backing field of Checker.
        ''' </summary>
        Public Overloads Function IsFeatureLicensedWithCurrentKey(ByVal licensed As Feature) As Boolean

            readCurrentKey()
            Return _checker.IsFeatureLicensedWithCurrentKey(licensed)

        End Function

        Public Overloads Function IsFeatureLicensedWithCurrentKey(ByVal featureCode As String) As Boolean

            readCurrentKey()
            Return _checker.IsFeatureLicensedWithCurrentKey(featureCode)

        End Function

        ''' <summary>
        ''' Checks only the given key and touches neither the checker's current key nor storage.
        ''' </summary>
        Public Function IsValid(ByVal licenseKey As String) As Boolean

            Return _checker.IsValidKey(licenseKey)

        End Function

        Public Function GetLicensedFeatures(ByVal licenseKey As String) As FeatureCollection

            Return _checker.GetLicensedFeatures(licenseKey)

        End Function

        ''' <summary>
        ''' Returns the features of the current key after filling that key from storage if it was
        ''' blank.
        ''' </summary>
        Public Function GetFeaturesLicensedWithCurrentKey() As FeatureCollection

            readCurrentKey()
            Return GetLicensedFeatures(_checker.CurrentKey)

        End Function

        Public Sub DeleteLisenseKey()

            _persistor.DeleteKey(KeyName)

        End Sub

        Public Function LoadKey() As String

            Return _persistor.LoadKey(KeyName)

        End Function

        Public Sub SaveKey(ByVal key As String)

            _persistor.SaveKey(KeyName, key)

        End Sub


        Public Function IsFeatureLicensed(ByVal licenseKey As String, ByVal licensed As Feature) As Boolean

            Return _checker.IsFeatureLicensed(licenseKey, licensed)

        End Function


#Region "Private Methods"

        ''' <summary>
        ''' Reads storage whenever the checker's key is blank, so a key set directly through
        ''' CurrentKey takes precedence, and storage is read again on each call while the key stays
        ''' blank.
        ''' </summary>
        Private Sub readCurrentKey()

            If Routines.StringRoutines.IsBlank(Checker.CurrentKey) Then
                Checker.CurrentKey = Persistor.LoadKey(KeyName)
            End If

        End Sub

#End Region 'Private Methods

    End Class
End Namespace
