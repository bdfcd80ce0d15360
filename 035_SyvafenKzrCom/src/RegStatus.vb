''' <summary>
''' Read-only status of one register entry within an IszrStatus, filled from the IDM proxy's
''' RegStatus. It holds the response time, an extra status text, the interface name, a data status
''' flag and a result code.
''' </summary>
<ComClass(RegStatus.ClassId, RegStatus.InterfaceId, RegStatus.EventsId)> _
Public Class RegStatus

#Region "COM GUIDs"
    Public Const ClassId As String = "59405886-f2b5-42f2-a338-e480fbf473a1"
    Public Const InterfaceId As String = "aea06883-6d39-433a-a8e9-d85eb4c55ab7"
    Public Const EventsId As String = "dc5cecc8-3ce6-48c8-8d27-0ff5f363b275"
#End Region

    Private _CasVydejeOdpovědi As Date
    Private _DoplnujiciPopisStavu As String = ""
    Private _NazevRozhrani As String = ""
    Private _StatusDat As Boolean = False
    Private _VysledekKod As EVysledekKodType

    ''' <summary>
    ''' The ordinal values 0 to 3 must match the proxy's result-code numbering, since the
    ''' constructor casts by number; for example, a proxy value of 2 maps to VAROVANI.
    ''' </summary>
    Public Enum EVysledekKodType As Integer
        OK = 0
        CHYBA
        VAROVANI
        NEDEFINOVANY
    End Enum

    ''' <summary>
    ''' This Friend constructor leaves all fields at their defaults and cannot be called from COM.
    ''' </summary>
    Friend Sub New()

    End Sub
    Friend Sub New(ByVal rs As srIdm.RegStatus)
        With rs
            Me._CasVydejeOdpovědi = .CasVydejeOdpovedi
            ' A missing extra status text becomes an empty string; NazevRozhrani below is copied
            ' without that check and may be Nothing.
            If .DoplnujiciPopisStavu Is Nothing Then
                Me._DoplnujiciPopisStavu = ""
            Else
                Me._DoplnujiciPopisStavu = .DoplnujiciPopisStavu
            End If
            Me._NazevRozhrani = .NazevRozhrani
            Me._StatusDat = .StatusDat
            Me._VysledekKod = CType(.VysledekKod, EVysledekKodType)
        End With
    End Sub

    Public ReadOnly Property CasVydejeOdpovědi() As Date
        Get
            CasVydejeOdpovědi = Me._CasVydejeOdpovědi
        End Get
    End Property

    Public ReadOnly Property DoplnujiciPopisStavu() As String
        Get
            DoplnujiciPopisStavu = Me._DoplnujiciPopisStavu
        End Get
    End Property

    Public ReadOnly Property NazevRozhrani() As String
        Get
            NazevRozhrani = Me._NazevRozhrani
        End Get
    End Property

    Public ReadOnly Property StatusDat() As Boolean
        Get
            StatusDat = Me._StatusDat
        End Get
    End Property

    Public ReadOnly Property VysledekKod() As EVysledekKodType
        Get
            VysledekKod = Me._VysledekKod
        End Get
    End Property
End Class
