''' <summary>
''' Holds a logon lock window from From to Expiration. Without an expiration the lock stays until it
''' is revoked.
''' </summary>
Public Class LogonLock
#Region "VlastnostiPrivate"
    Private _hasFrom As Boolean
    Private _from As Date
    Private _hasExpiration As Boolean
    Private _expiration As Date
    Private _message As String = String.Empty
    Private _isNotValidMessage As String
#End Region
#Region "VlastnostProperty"
    Public Property HasFrom() As Boolean
        Get
            Return _hasFrom
        End Get
        Set(ByVal Value As Boolean)
            _hasFrom = Value
        End Set
    End Property
    Public Property From() As Date
        Get
            Return _from
        End Get
        Set(ByVal Value As Date)
            _from = Value
        End Set
    End Property
    Public Property HasExpiration() As Boolean
        Get
            Return _hasExpiration
        End Get
        Set(ByVal Value As Boolean)
            _hasExpiration = Value
        End Set
    End Property
    Public Property Expiration() As Date
        Get
            Return _expiration
        End Get
        Set(ByVal Value As Date)
            _expiration = Value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as an empty string, so Message never returns Nothing.
            If value Is Nothing Then
                _message = String.Empty
            Else
                _message = value
            End If
        End Set
    End Property
    Public ReadOnly Property ExpirationAsText() As String
        Get
            ' The fixed text is shown only when no expiration is set.
            If _hasExpiration Then
                Return _expiration.ToString
            Else
                Return "(do odvolání)"
            End If
        End Get
    End Property
    Public ReadOnly Property IsNotValidMessage() As String
        Get
            Return _isNotValidMessage
        End Get
    End Property
#End Region
#Region "Metody"
    ''' <summary>
    ''' With no From the lock never applies. Outside the window the function ends without Return, so
    ''' VB yields False.
    ''' </summary>
    Public Function IsLockedAt(ByVal nowValue As Date) As Boolean
        If Not _hasFrom Then
            Return False
        End If
        If isBetweenFromAndExpiration(nowValue) Then
            Return True
        End If
    End Function
    Private Function isBetweenFromAndExpiration(ByVal value As Date) As Boolean
        ' Both ends are inclusive. Without an expiration the window is open-ended.
        Return (Me.From <= value) And (Not Me.HasExpiration OrElse value <= Me.Expiration)
    End Function
    ''' <summary>
    ''' The expiration is one day after the given moment, for example 10:00 today gives 10:00
    ''' tomorrow.
    ''' </summary>
    Public Function DefalutExpiration(ByVal nowValue As Date) As Date
        Return nowValue.AddDays(1)
    End Function
    ''' <summary>
    ''' Valid when From or Expiration is missing. Otherwise From must be strictly before Expiration,
    ''' and Expiration must be later than Now.
    ''' </summary>
    Public Function IsValid() As Boolean
        Const IS_NOT_VALID_MESSAGE As String = "Neplatné hodnoty časů:" & ControlChars.NewLine & _
                                                "Hodnota ""Od"" je větší než hodnota ""Do""" & ControlChars.NewLine & _
                                                "nebo okamžik ""Do"" již uplynul."
        If Not _hasFrom Then
            Return True
        End If
        If Not _hasExpiration Then
            Return True
        End If
        ' The message is set before the check, so read IsNotValidMessage only after IsValid
        ' returns False.
        _isNotValidMessage = IS_NOT_VALID_MESSAGE
        Return _from < _expiration And Now < _expiration
    End Function

#End Region
End Class
