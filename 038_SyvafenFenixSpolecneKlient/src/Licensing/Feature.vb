Namespace Licensing
    ''' <summary>
    ''' Feature describes one licensable item whose OrdinalPosition selects a single bit in an
    ''' integer mask, exposed through Flag, so each feature is identified in a key by that bit
    ''' alone.
    ''' </summary>
    Public Class Feature
        Private _code As String = String.Empty

        Private _description As String = String.Empty

        ''' <summary>
        ''' Two features given the same ordinal produce the same Flag bit, so a key mask cannot tell
        ''' them apart.
        ''' </summary>
        Private _ordinalPosition As Integer

        Private _isReserved As Boolean

        Public Property IsReserved() As Boolean
            Get
                Return _isReserved
            End Get
            Set(ByVal value As Boolean)
                _isReserved = value
            End Set
        End Property

        ''' <summary>
        ''' 1 až N
        ''' </summary>
        Public Property OrdinalPosition() As Integer
            Get
                Return _ordinalPosition
            End Get
            Set(ByVal value As Integer)
                _ordinalPosition = value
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

        Public Property Code() As String
            Get
                Return _code
            End Get
            Set(ByVal value As String)
                _code = value
            End Set
        End Property

        ''' <summary>
        ''' Computed on every read from OrdinalPosition, so it changes whenever the ordinal is
        ''' reassigned; for example ordinal 1 gives 1, ordinal 3 gives 4 and ordinal 5 gives 16.
        ''' </summary>
        Public ReadOnly Property Flag() As Integer
            Get
                Return OrdinalToFlag(Me.OrdinalPosition)
            End Get
        End Property

        ''' <summary>
        ''' Převedení na zadané pořadí na mocninu 
        ''' </summary>
        Friend Function OrdinalToFlag(ordinal As Integer) As Integer
            ' The ^ operator yields a Double that is converted to Integer on return, so ordinal 0
            ' gives 0.5, which rounds to 0, and ordinal 32 gives 2^31, which does not fit in an
            ' Integer and throws an OverflowException.
            Return 2 ^ (ordinal - 1)
        End Function

        Public Sub New(ByVal code As String, ByVal description As String, ByVal ordinalPosition As Integer, ByVal isReserved As Boolean)
            ' The parameterless constructor runs first, and the field initializers already leave
            ' Code and Description empty before they are overwritten here.
            Me.New()
            Me.Code = code
            Me.Description = description
            Me.OrdinalPosition = ordinalPosition
            Me.IsReserved = isReserved
        End Sub

        Public Sub New()

        End Sub

    End Class
End Namespace
