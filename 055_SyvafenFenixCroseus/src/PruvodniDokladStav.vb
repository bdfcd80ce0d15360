''' <summary>
''' Průvodní doklad stav - zjištění stavu v Croseus
''' </summary>
<ComClass(PruvodniDokladStav.ClassId, PruvodniDokladStav.InterfaceId, PruvodniDokladStav.EventsId)> _
Public Class PruvodniDokladStav

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "4edd5fc1-5d5b-43d8-9459-faba9001895e"
    Public Const InterfaceId As String = "a8d28261-389b-4ecb-ba2e-3e85d93898c3"
    Public Const EventsId As String = "5e31f54d-a1b0-437d-b232-63912ba23bd6"
#End Region

    Sub New()
    End Sub

    ''' <summary>
    ''' Copies the fields of a service-side record into this object; it is Friend, so COM clients
    ''' cannot call it and only code in this assembly creates filled instances.
    ''' </summary>
    Friend Sub New(ByVal crosPruvodniDokladStav As svcCroseus.PruvodniDokladStav)
        With crosPruvodniDokladStav
            _DOKLAD_EID = .DOKLAD_EID
            ' IIf evaluates both branches and returns Object, which is then converted to Integer;
            ' a missing DOKLAD_ID becomes 0, so 0 here can mean either "no id" or a real 0.
            _DOKLAD_ID = IIf(.DOKLAD_ID Is Nothing, 0, .DOKLAD_ID)

            _STAV_ID = .STAV_ID
            _STAV_POPIS = .STAV_POPIS
            _LINK = .LINK
            ' A missing STAV_DETAIL becomes an empty string, so this property is never Nothing
            ' after this constructor. STAV_POPIS and LINK are copied as-is and may still be
            ' Nothing.
            _STAV_DETAIL = IIf(.STAV_DETAIL Is Nothing, "", .STAV_DETAIL).ToString
        End With
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Every backing field is set only in the Friend constructor. The public properties are
    ''' read-only, so instances do not change after creation.
    ''' </summary>
    Private _DOKLAD_EID As String
    Public ReadOnly Property DOKLAD_EID() As String
        Get
            Return _DOKLAD_EID
        End Get
    End Property

    Private _DOKLAD_ID As Integer
    Public ReadOnly Property DOKLAD_ID() As Integer
        Get
            Return _DOKLAD_ID
        End Get
    End Property

    Private _STAV_ID As Integer
    Public ReadOnly Property STAV_ID() As Integer
        Get
            Return _STAV_ID
        End Get
    End Property

    Private _STAV_POPIS As String
    Public ReadOnly Property STAV_POPIS() As String
        Get
            Return _STAV_POPIS
        End Get
    End Property


    Private _STAV_DETAIL As String
    Public ReadOnly Property STAV_DETAIL() As String
        Get
            Return _STAV_DETAIL
        End Get
    End Property

    Private _LINK As String
    Public ReadOnly Property LINK() As String
        Get
            Return _LINK
        End Get
    End Property


#End Region


#Region "FenixCallBack"

#End Region

End Class
