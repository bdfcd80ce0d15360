''' <summary>
''' Holds the outcome of a call for COM clients: a return code, a message and an optional
''' PruvodniDokladStav. COM clients create it through the parameterless constructor and can read or
''' change RetCode and Message. Code inside the assembly fills it through the Friend constructors
''' and setters, which COM cannot see. SetPruvodniDokladStav wraps a svcCroseus.PruvodniDokladStav
''' reply in the local PruvodniDokladStav type, and callers can only read that property.
''' </summary>
<ComClass(Result.ClassId, Result.InterfaceId, Result.EventsId)> _
Public Class Result

#Region "COM CLASS INTERFACE INFO"
    ' Při změně rozhraní změňte uuid.
    Public Const ClassId As String = "8d1ee0fd-ffe5-4c55-a180-803cfbff93d0"
    Public Const InterfaceId As String = "a3affc3d-f075-4599-adae-b2d05fbe72c8"
    Public Const EventsId As String = "e56e46d6-3304-4ce4-945c-d6bc17c97f44"
#End Region

    ''' <summary>
    ''' A COM-created instance reports code 0 and an empty message until something sets them.
    ''' </summary>
    Dim _retCode As Integer = 0
    Dim _message As String = ""
    ''' <summary>
    ''' Stays Nothing unless the three-argument constructor or SetPruvodniDokladStav assigns it.
    ''' </summary>
    Dim _PruvodniDokladStav As PruvodniDokladStav
    ' A creatable COM class must have a Public Sub New()
    ' with no parameters, otherwise, the class will not be
    ' registered in the COM registry and cannot be created
    ' via CreateObject.
    Public Sub New()
        MyBase.New()
    End Sub
    Friend Sub New(ByVal retCode As Integer, ByVal message As String)
        _retCode = retCode
        _message = message
    End Sub
    Friend Sub New(ByVal retCode As Integer, ByVal message As String, ByVal pruvodniDokladStav As PruvodniDokladStav)
        _retCode = retCode
        _message = message
        _PruvodniDokladStav = pruvodniDokladStav
    End Sub

    Friend Sub SetPruvodniDokladStav(ByVal crosPruvodniDokladStav As Croseus.svcCroseus.PruvodniDokladStav)
        ' Each call builds a new wrapper and replaces any earlier one.
        _PruvodniDokladStav = New PruvodniDokladStav(crosPruvodniDokladStav)
    End Sub

    Friend Sub SetMessage(ByVal retCode As Integer, ByVal msg As String)
        _message = msg
        _retCode = retCode
    End Sub


    Public Property RetCode As Integer
        Get
            Return _retCode
        End Get
        Set(ByVal value As Integer)
            _retCode = value
        End Set
    End Property
    Public Property Message As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

    Public ReadOnly Property PruvodniDokladStav As PruvodniDokladStav
        Get
            Return Me._PruvodniDokladStav
        End Get
    End Property
End Class
