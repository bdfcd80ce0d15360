Namespace Licensing
    ''' <summary>
    ''' Every query builds a fresh LicenseKey bound to AllFeatures and parses the key string again,
    ''' keeping no parsed state between calls, so a change to CurrentKey or AllFeatures takes effect
    ''' on the very next call.
    ''' </summary>
    Public Class FeatureChecker

        Private _allFeatures As FeatureCollection = New FeatureCollection

        Private _currentKey As String = String.Empty

        Public Property AllFeatures() As FeatureCollection
            Get
                Return _allFeatures
            End Get
            Set(ByVal value As FeatureCollection)
                _allFeatures = value
            End Set
        End Property

        Public Property CurrentKey() As String
            Get
                Return _currentKey
            End Get
            Set(ByVal value As String)
                _currentKey = value
            End Set
        End Property

        Public Function IsValid() As Boolean
            Dim valid As Boolean = Me.IsValidKey(_currentKey)
            Return valid
        End Function

        Public Function IsValidKey(ByVal keyValue As String) As Boolean
            Dim valid As Boolean
            Dim parsedKey As LicenseKey = New LicenseKey
            parsedKey.AllFeatures = _allFeatures
            ' IsValid is consulted only when TryParse succeeds, and a key that fails to parse
            ' returns False without any validity check.
            valid = parsedKey.TryParse(keyValue)
            If valid = True Then
                valid = parsedKey.IsValid
            End If
            Return valid
        End Function

        ''' <summary>
        ''' Funkce určující, zda je pro feature s uvedeným kódem je v current key licencována
        ''' </summary>
        Public Function IsFeatureLicensedWithCurrentKey(ByVal featureCode As String) As Boolean
            ' The feature is looked up by its code through the collection's default indexer, and
            ' the result is passed to the Feature overload, which checks it against CurrentKey.
            Dim f As Feature = Me._allFeatures(featureCode)
            Return Me.IsFeatureLicensedWithCurrentKey(f)
        End Function

        Public Function IsFeatureLicensedWithCurrentKey(ByVal licensed As Feature) As Boolean
            Return Me.IsFeatureLicensed(Me.CurrentKey, licensed)
        End Function

        Public Function IsFeatureLicensed(ByVal LicenseKey As String, ByVal licensed As Feature) As Boolean
            Dim valid As Boolean = False
            Dim parsedKey As LicenseKey = New LicenseKey
            parsedKey.AllFeatures = Me.AllFeatures
            If parsedKey.TryParse(LicenseKey) Then
                If parsedKey.IsValid Then
                    ' Flag is widened to Int64 so the And with the 64-bit FeatureFlags mask is
                    ' done in 64 bits; for example mask 5 (binary 101) And flag 4 gives 4, which
                    ' equals the flag, so the result is True, while flag 2 gives 0, so the result
                    ' is False.
                    Dim flag As Int64 = CType(licensed.Flag, Int64)
                    Dim compare As Int64 = parsedKey.FeatureFlags And flag
                    ' Only keys that parse and pass IsValid reach this comparison, and
                    ' licensed.Flag is read only at that point.
                    If compare = flag Then
                        valid = True
                    End If
                End If
            End If

            Return valid
        End Function

        Public Function GetLicensedFeatures(ByVal LicenseKey As String) As FeatureCollection
            Dim ret As FeatureCollection = New FeatureCollection
            Dim parsedKey As LicenseKey = New LicenseKey
            parsedKey.AllFeatures = Me.AllFeatures
            ' Unlike IsFeatureLicensed, this never checks IsValid, and a key that fails to parse
            ' yields an empty collection rather than Nothing.
            If parsedKey.TryParse(LicenseKey) Then
                ret = parsedKey.LicensedFeatures
            End If
            parsedKey = Nothing
            Return ret
        End Function
    End Class
End Namespace
