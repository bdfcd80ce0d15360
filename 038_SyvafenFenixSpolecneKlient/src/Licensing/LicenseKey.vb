Imports System.Security.Cryptography

Namespace Licensing

    Public Class LicenseKey

#Region "Constructors"

        ''' <summary>
        ''' Starts with an empty key and empty catalogs. With the empty default AllFeatures,
        ''' BuildFeatureFlags gives 0, so no flags are covered and IsValid returns False.
        ''' </summary>
        Public Sub New()
            mKey = ""
            mAllFeatures = New FeatureCollection
            mLicensedFeatures = New FeatureCollection
        End Sub

#End Region

#Region "Constants"

        ''' <summary>
        ''' Keys have the form flags-customerId-checksum, for example 5-100-50007.
        ''' </summary>
        Private Const separator As String = "-"
        ''' <summary>
        ''' Splits the checksum into a high part above 10000, tied to the customer id by
        ''' divisibility by 7, and a low four-digit part chosen so that flags + id + checksum is
        ''' divisible by 9.
        ''' </summary>
        Private Const checkSumRange As Integer = 10000

        ''' <summary>
        ''' These are the maximum digit counts accepted per part when parsing; formatKeyPart does
        ''' not pad to them.
        ''' </summary>
        Private Const featureFlagsLength As Integer = 10
        Private Const customerIdLength As Integer = 6
        Private Const checkSumFullLength As Integer = 8

#End Region

#Region "Fields"

        Private mLicensedFeatures As FeatureCollection
        Private mAllFeatures As FeatureCollection
        Private mKey As String

        ''' <summary>
        ''' These hold the decoded parts, which only TryParse sets and clearParts resets.
        ''' </summary>
        Private mFeatureFlags As Integer
        Private mCustomerId As Integer
        Private mCheckSumFull As Integer
        Private mCheckSumHigher As Integer
        Private mCheckSumLower As Integer

#End Region

#Region "Properties"

        Public ReadOnly Property KeyPartSeparator() As String
            Get
                Return separator
            End Get
        End Property

        Public ReadOnly Property MaxFeatureFlagsLength() As Integer
            Get
                Return featureFlagsLength
            End Get
        End Property

        Public ReadOnly Property MaxCustomerIdLength() As Integer
            Get
                Return customerIdLength
            End Get
        End Property

        Public ReadOnly Property MaxCheckSumLength() As Integer
            Get
                Return checkSumFullLength
            End Get
        End Property

        Public ReadOnly Property FeatureFlags() As Integer
            Get
                Return mFeatureFlags
            End Get
        End Property

        Public ReadOnly Property CheckSum() As Integer
            Get
                Return mCheckSumFull
            End Get
        End Property

        Public ReadOnly Property Key() As String
            Get
                Return mKey
            End Get
        End Property

        Public ReadOnly Property CustomerId() As Integer
            Get
                Return mCustomerId
            End Get
        End Property

        Public Property AllFeatures() As FeatureCollection
            Get
                Return mAllFeatures
            End Get
            Set(ByVal value As FeatureCollection)
                If value Is Nothing Then
                    Throw New ArgumentNullException("value")
                Else
                    mAllFeatures = value
                End If
            End Set
        End Property

        Public ReadOnly Property LicensedFeatures() As FeatureCollection
            Get
                Return mLicensedFeatures
            End Get
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Throws InvalidOperationException unless passPhrase matches buildPass. It then ORs the
        ''' licensed flags, adds a randomized checksum and joins the three decimal parts with the
        ''' separator. The checksum contains random multiples of 7 and 9, so repeated calls with the
        ''' same input usually give different keys.
        ''' </summary>
        Public Function BuildKey(ByVal licensed As FeatureCollection, ByVal licensedCustomerId As Integer, ByVal passPhrase As String) As String

            Dim result As String = ""

            result = buildPass()

            If passPhrase <> result Then
                Throw New InvalidOperationException(My.Resources.WrongLinceseKeyBuildPassword)
            End If

            Dim licensedFeatureFlags As Integer = BuildFeatureFlags(licensed)
            ' Worked example: with flags 5, customer 100 and both random draws rounding to 0, the
            ' checksum is 50007 and the key is 5-100-50007.
            Dim checkSum As Integer = buildChecksum(licensedFeatureFlags, licensedCustomerId)

            Return formatKeyPart(licensedFeatureFlags, featureFlagsLength) & separator & _
                formatKeyPart(licensedCustomerId, customerIdLength) & separator & _
                formatKeyPart(checkSum, checkSumFullLength)


        End Function

#Region "Not public methods"

        Private Function buildPass() As String

            Dim result As String = "LICENSE_BUILD_PASSPHRASE_PLACEHOLDER"

            Return result

        End Function

        ''' <summary>
        ''' The high part (checkSumLower) is padded so that CustomerId plus it is a multiple of 7.
        ''' The low part is padded so that FeatureFlags + CustomerId + the full result is a multiple
        ''' of 9. IsValid later tests exactly these two sums.
        ''' </summary>
        Private Function buildChecksum(ByVal FeatureFlags As Integer, ByVal CustomerId As Integer) As Integer

            '                  / priplaceni libovolneho cisla co da delitelnost sedmi /
            Dim checkSumLower As Integer = ((CustomerId \ 7 + 1) * 7) - CustomerId
            '                  / dopocteni zbytku na cely rozsah /
            Dim checkSumHigher As Integer = CInt(nextRandom() * 1428)
            ' Adding a random multiple of 7 keeps the divisibility while varying the key. For
            ' CustomerId 100, 100\7 = 14, so the base is 105 - 100 = 5 and the high part becomes 5
            ' + 7k.
            checkSumHigher = checkSumHigher * 7
            checkSumLower = checkSumLower + checkSumHigher
            '                  / jeste k CustomerId prirad libovolny nasobek sedmi a napln zbytek sectenim do celeho
            '                     rozsahu (to zvysuje bezpecnost / nepredikovatelnost klice) /
            Dim checkSumSum As Integer = FeatureFlags + CustomerId + (checkSumLower * checkSumRange)

            '                  / priplaceni libovolneho cisla co da delitelnost devetkou /
            Dim checkSumLowerHalf As Integer = ((checkSumSum \ 9 + 1) * 9) - checkSumSum
            '                  / dopocteni zbytku na cely rozsah /
            Dim checkSumHigherHalf As Integer = CInt(nextRandom() * 1110)
            ' The same step is done for 9. With flags 5, id 100 and high part 5, the sum is 50105
            ' and the next multiple of 9 is 50112, so the low part is 7 + 9m. A sum already
            ' divisible by 9 still gets 9 added, never 0.
            checkSumHigherHalf = checkSumHigherHalf * 9
            checkSumLowerHalf = checkSumLowerHalf + checkSumHigherHalf

            ' The low part stays at most 9 + 9990 = 9999, below checkSumRange, so TryParse can
            ' recover the high part by integer division.
            Return (checkSumLower * checkSumRange) + checkSumLowerHalf

        End Function

        ''' <summary>
        ''' Takes 24 random bits from the cryptographic generator and scales them into [0, 1) in
        ''' steps of 1/16777216. The mask drops the top byte, so the value is never negative.
        ''' </summary>
        Private Function nextRandom() As Single

            Dim bytes(3) As Byte

            Using generator As RandomNumberGenerator = RandomNumberGenerator.Create()
                generator.GetBytes(bytes)
            End Using

            Dim value As Integer = BitConverter.ToInt32(bytes, 0) And &HFFFFFF

            Return CSng(value / 16777216.0)

        End Function

        Private Function formatKeyPart(ByVal part As Integer, ByVal length As String) As String

            ' Builds a custom numeric format of length-1 '#' signs and one '0'; length 10 gives
            ' #########0. It prints no leading zeros, at least one digit and no truncation, so 5
            ' becomes 5.
            Dim valueFormat As String = New String("#", CDbl(length) - 1) & "0"

            Return Format(part, valueFormat)

        End Function

#End Region

        ''' <summary>
        ''' ORs every feature's Flag, so duplicates change nothing: flags 1, 4 and 4 give 5, and an
        ''' empty collection gives 0.
        ''' </summary>
        Public Function BuildFeatureFlags(ByVal licensedFeatures As FeatureCollection) As Integer
            Dim result As Integer

            For Each feature As Feature In licensedFeatures
                result = result Or feature.Flag
            Next

            Return result
        End Function

        ''' <summary>
        ''' Returns True when the three parts parse with a positive flags part, a positive checksum
        ''' and a non-negative id. The checksum rules are tested separately by IsValid, which reads
        ''' the fields set here.
        ''' </summary>
        Public Function TryParse(ByVal licenseKey As String) As Boolean

            clearParts()

            ' The raw input is kept even when parsing fails.
            mKey = licenseKey

            Const emptyString As String = ""
            Dim result As Boolean

            Select Case licenseKey
                ' Empty input leaves result False and all parts cleared.
                Case emptyString
                Case Else
                    ' Requires at least two separators before splitting. partsAreValid then
                    ' demands exactly three parts, so 1-2-3-4 fails.
                    If licenseKey Like "*" & separator & "*" & separator & "*" Then
                        Dim parts() As String = licenseKey.Split(New String() {separator}, StringSplitOptions.None)

                        If partsAreValid(parts) Then

                            mFeatureFlags = getLicenseKeyPartNumber(parts, 0)
                            mCustomerId = getLicenseKeyPartNumber(parts, 1)
                            mCheckSumFull = getLicenseKeyPartNumber(parts, 2)

                            If mFeatureFlags > 0 And mCustomerId >= 0 And mCheckSumFull > 0 Then

                                mCheckSumHigher = mCheckSumFull \ checkSumRange
                                mCheckSumLower = mCheckSumFull - mCheckSumHigher * checkSumRange

                                result = True

                            End If

                            ' Runs whenever the three parts pass the length check, even if the
                            ' number check above failed, so LicensedFeatures can be filled for a
                            ' False result. With invalid parts it stays Nothing from clearParts.
                            mLicensedFeatures = AllFeatures.SelectFlagged(mFeatureFlags)

                        End If
                    End If
            End Select


            Return result

        End Function

#Region "Parsing"

        ''' <summary>
        ''' Requires exactly three parts, each no longer than its maximum after trimming, so a
        ''' nine-digit checksum part fails.
        ''' </summary>
        Private Function partsAreValid(ByRef parts() As String) As Boolean

            Dim result As Boolean
            Dim upperBound As Integer

            upperBound = getArrayUbound(parts)

            If upperBound = 2 Then

                result = isPartLengthValid(parts(0), MaxFeatureFlagsLength)

                If result Then
                    result = isPartLengthValid(parts(1), MaxCustomerIdLength)
                    If result Then
                        result = isPartLengthValid(parts(2), MaxCheckSumLength)
                    End If
                End If

            End If

            Return result

        End Function

        Private Function isPartLengthValid(ByVal part As String, ByVal maxLength As Integer) As Boolean

            Dim partLength As Integer = part.Trim.Length

            Return maxLength >= partLength

        End Function

        Private Function getLicenseKeyPartNumber(ByRef parts() As String, ByVal itemNumber As Integer) As Integer

            Dim result As Integer

            If getArrayUbound(parts) >= itemNumber Then

                Dim value As String = parts(itemNumber)

                ' A blank part returns 0. Otherwise the untrimmed text must match one '#' per
                ' character, that is digits only, and must not exceed Integer.MaxValue. A part
                ' with spaces or letters, such as ' 12', returns 0.
                If value.Trim <> New String(" "c, 0) Then
                    Dim format As String = New String("#", value.Length)

                    If value Like format AndAlso CDbl(value) <= Integer.MaxValue Then
                        result = CInt(Val(value))
                    End If

                End If

            End If

            Return result

        End Function

        ''' <summary>
        ''' Returns -1 instead of throwing when the array cannot be read, for example when it is
        ''' Nothing.
        ''' </summary>
        Private Function getArrayUbound(ByRef values() As String) As Integer

            Dim result As Integer = -1

            Try

                result = values.GetUpperBound(0)

            Catch

            End Try

            Return result

        End Function

#End Region

        ''' <summary>
        ''' Tests the fields left by the last TryParse. For 5-100-50007 the high part is 5, 100 + 5
        ''' = 105 is divisible by 7 and 5 + 100 + 50007 = 50112 is divisible by 9, so the key passes
        ''' if the catalog covers flag value 5.
        ''' </summary>
        Public Function IsValid() As Boolean

            Return ((mCustomerId + mCheckSumHigher) Mod 7) = 0 And _
                ((mFeatureFlags + mCustomerId + mCheckSumFull) Mod 9) = 0 And _
                mFeatureFlags <> 0 And _
                mCheckSumFull <> 0 And _
                mCheckSumFull > 0 And _
                featureFlagsAreCoveredByAllFeatures()

        End Function

        ''' <summary>
        ''' True when every bit of the key's flags appears in the catalog. Catalog 7 with key 5
        ''' gives 7 And 5 = 5, which passes, while key 9 gives 1, which fails.
        ''' </summary>
        Private Function featureFlagsAreCoveredByAllFeatures() As Boolean

            Return ((BuildFeatureFlags(AllFeatures) And mFeatureFlags) = mFeatureFlags)

        End Function

        ''' <summary>
        ''' Resets all decoded state so a failed parse cannot keep values from an earlier key.
        ''' LicensedFeatures stays Nothing until a parse with valid parts.
        ''' </summary>
        Private Sub clearParts()

            mKey = ""
            mLicensedFeatures = Nothing

            mFeatureFlags = 0
            mCustomerId = 0
            mCheckSumFull = 0
            mCheckSumHigher = 0
            mCheckSumLower = 0

        End Sub

#End Region


    End Class
End Namespace
