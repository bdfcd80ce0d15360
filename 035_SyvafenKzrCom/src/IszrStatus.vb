''' <summary>
''' Read-only result of a call for COM clients: an overall success flag, a status text and one
''' RegStatus per register entry. It is filled either from a service proxy status or from a text and
''' a flag built locally.
''' </summary>
<ComClass(IszrStatus.ClassId, IszrStatus.InterfaceId, IszrStatus.EventsId)> _
Public Class IszrStatus

#Region "COM GUIDs"
    Public Const ClassId As String = "186caf32-47a5-4b2a-986d-27e6e1c0070e"
    Public Const InterfaceId As String = "686974c7-db6a-4142-80dc-8e14623d6092"
    Public Const EventsId As String = "961ec444-bbb0-4919-98ab-038268ce1e7c"
#End Region

    Private _StavOK As Boolean = False
    Private _PopisStavu As String = ""
    ''' <summary>
    ''' Starts as an empty array so RegStatus is not Nothing when the service sends no entries or
    ''' the text-and-flag constructor is used.
    ''' </summary>
    Private _RegStatus() As RegStatus = {}

    Friend Sub New()

    End Sub
    Friend Sub New(ByVal ss As srIdm.ISZRStatus)
        Me.New()
        With ss
            Me._StavOK = .StavOK
            If .PopisStavu Is Nothing Then
                Me._PopisStavu = ""
            Else
                Me._PopisStavu = .PopisStavu
            End If

            ' Each proxy entry is wrapped in its own RegStatus, keeping the service's order.
            If Not .RegStatus Is Nothing AndAlso .RegStatus.Length > 0 Then
                ReDim _RegStatus(.RegStatus.Length - 1)
                For i As Integer = 0 To .RegStatus.Length - 1
                    _RegStatus(i) = New RegStatus(.RegStatus(i))
                Next
            End If
        End With
    End Sub

    Friend Sub New(ByVal popis As String, ByVal stav As Boolean)
        Me.New()
        Me._PopisStavu = popis
        Me._StavOK = stav
    End Sub

    Public ReadOnly Property StavOK() As Boolean
        Get
            StavOK = Me._StavOK
        End Get
    End Property
    Public ReadOnly Property PopisStavu() As String
        Get
            PopisStavu = Me._PopisStavu
        End Get
    End Property
    Public ReadOnly Property RegStatus() As RegStatus()
        Get
            RegStatus = Me._RegStatus
        End Get
    End Property
End Class
