' Describes one licensable feature: its code, description, ordinal position, an enabled flag and
' an optional validity window. IsNowEnabled combines the flag with the window, checked against
' today's date. The merge in LicenceCheckerList widens FromDate and ToDate directly.
Namespace LicensingII

    Public Class LicenceFeature

        Private _code As String
        Private _description As String
        Private _ordinalPosition As Integer
        Private _enabled As Boolean
        Private _fromDate As Nullable(Of Date)
        Private _toDate As Nullable(Of Date)

        ''' <summary>
        ''' The default constructor leaves Enabled False, OrdinalPosition 0 and both dates Nothing,
        ''' so a new feature is off until enabled.
        ''' </summary>
        Public Sub New()
            _code = String.Empty
            _description = String.Empty
        End Sub

        Public Sub New(ByVal code As String, _
                        ByVal description As String, _
                        ByVal ordinalPosition As Integer)

            Me.new()
            Me.Code = code
            Me.Description = description
            Me.OrdinalPosition = ordinalPosition
        End Sub

        Public Property Code() As String
            Get
                Return _code
            End Get
            Set(ByVal value As String)
                _code = value
            End Set
        End Property


        Public Property Description() As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property


        Public Property OrdinalPosition() As Integer
            Get
                Return _ordinalPosition
            End Get
            Set(ByVal value As Integer)
                _ordinalPosition = value
            End Set
        End Property


        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
            End Set
        End Property

        Public Property FromDate() As Nullable(Of Date)
            Get
                Return _fromDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _fromDate = value
            End Set
        End Property

        Public Property ToDate() As Nullable(Of Date)
            Get
                Return _toDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _toDate = value
            End Set
        End Property

        ''' <summary>
        ''' LicenceRecord.GetLicensedFeatures --> LicenceClient.GetLicensedFeatures --> LicenceFeatureList.GetNowEnabledItems
        ''' </summary>
        Public Function IsNowEnabled() As Boolean
            ' A missing bound means no limit on that side. Both bounds are inclusive: a feature is
            ' still active on its FromDate day and on its ToDate day.
            If _fromDate IsNot Nothing Then
                If _fromDate > Date.Today Then Return False
            End If

            If _toDate IsNot Nothing Then
                If _toDate < Date.Today Then Return False
            End If

            ' The flag is consulted only inside the window, so a disabled feature is never active,
            ' whatever its dates.
            Return _enabled
        End Function


    End Class
End Namespace
