''' <summary>
''' Holds the fields of an outgoing request and turns them into one framed request string. A caller
''' sets the public properties, then Friend code calls getmessage, which concatenates the fields
''' between STX and ETX, appends the uf_LRC result for everything after STX, and stores the frame in
''' message_ecr. Errors do not propagate: the exception text is appended to chybamsg, and
''' message_ecr keeps whatever it held before. The ComClass attribute and GUID constants let COM
''' clients create the class and call its members.
''' </summary>
<ComClass(Message1.ClassId, Message1.InterfaceId, Message1.EventsId)> _
Public Class Message1

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are the registered COM identity of the class, interface and events; changing
    ''' them breaks clients that were built against the old registration.
    ''' </summary>
    Public Const ClassId As String = "b72a6f19-deac-490a-a0ef-62ad2d57ca69"
    Public Const InterfaceId As String = "eb5f0bdc-0ee4-4f5c-8832-1527433ee5c8"
    Public Const EventsId As String = "abf34fed-c04e-4bb4-80d8-f308976834c1"
#End Region

    ''' <summary>
    ''' Backing fields start at the .NET defaults, so numbers are 0 and strings are Nothing until
    ''' set; VB's &amp; treats Nothing as an empty string inside getmessage.
    ''' </summary>
    Private mitr_type As TR_TYPE
    Private mireceipt_nr As Integer
    Private msauth_code As String
    Private mdtr_amount As Double
    Private mdcashback_amount As Double
    Private micurrency As Integer
    Private msreference_nr As String
    Private msrfu1 As String
    Private msmessage_ecr As String
    Private mschybamsg As String

    ' Integer values are automatically represented in C## as int, VB.NET 
    ' and VB6 applications as long, and Powerbuilder apps as int.

    ' *** ONLY UNMANAGED DATA TYPES can be transported across
    ' the COM boundary. Managed types such as C# Class objects or 
    ' .NET array types (C#: object[] or VB.NET Object() etc. can not be
    ' moved across the process boundary. In essence don't push
    ' object references across the boundary



    ' *********************************************
    ' ***       PUBLIC PROPERTIES EXPOSED
    ' ********************************************''

    Public Property tr_type As TR_TYPE
        Get
            Return mitr_type
        End Get
        Set(ByVal value As TR_TYPE)
            mitr_type = value
        End Set
    End Property
    Public Property receipt_nr As Integer
        Get
            Return mireceipt_nr
        End Get
        Set(ByVal value As Integer)
            mireceipt_nr = value
        End Set
    End Property


    Public Property auth_code As String
        Get
            Return msauth_code
        End Get
        Set(ByVal value As String)
            msauth_code = value
        End Set
    End Property


    Public Property tr_amount As Double
        Get
            Return mdtr_amount
        End Get
        Set(ByVal value As Double)
            mdtr_amount = value
        End Set
    End Property


    Public Property cashback_amount As Double
        Get
            Return mdcashback_amount
        End Get
        Set(ByVal value As Double)
            mdcashback_amount = value
        End Set
    End Property


    ''' <summary>
    ''' getmessage appends currency without padding, so its digit count goes straight into the
    ''' frame, e.g. 203 adds three characters.
    ''' </summary>
    Public Property currency As Integer
        Get
            Return micurrency
        End Get
        Set(ByVal value As Integer)
            micurrency = value
        End Set
    End Property


    ''' <summary>
    ''' reference_nr and rfu1 are copied into the frame as given, so the caller controls their
    ''' width.
    ''' </summary>
    Public Property reference_nr As String
        Get
            Return msreference_nr
        End Get
        Set(ByVal value As String)
            msreference_nr = value
        End Set
    End Property


    Public Property rfu1 As String
        Get
            Return msrfu1
        End Get
        Set(ByVal value As String)
            msrfu1 = value
        End Set
    End Property


    Public Property message_ecr As String
        Get
            Return msmessage_ecr
        End Get
        Set(ByVal value As String)
            msmessage_ecr = value
        End Set
    End Property


    Public Property chybamsg As String
        Get
            Return mschybamsg
        End Get
        Set(ByVal value As String)
            mschybamsg = value
        End Set
    End Property

    '*********************************************
    '***       PRIVATE PROPERTIES EXPOSED
    '*********************************************
    Friend Sub getmessage()
        Dim ls_msgtext As String
        Try
            ' Field order and widths are fixed: two-digit type, four-digit receipt, auth_code as
            ' given, two twelve-digit amounts. For example, Prodej (1), receipt 42 and amount 150
            ' give "01", "0042" and "000000000150".
            ls_msgtext = _
                ChrW(2) _
                & "RQV" _
                & Format(CInt(tr_type), "00") _
                & Format(receipt_nr, "0000") _
                & auth_code _
                & Format(tr_amount, "000000000000") _
                & Format(cashback_amount, "000000000000") _
                & currency & reference_nr & rfu1 _
                & ChrW(3)
            Dim ls_lrcpart As String
            ' Mid from position 2 skips the leading STX, so the checksum covers "RQV" through the
            ' ETX.
            ls_lrcpart = Mid(ls_msgtext, 2)
            message_ecr = ls_msgtext & uf_LRC(ls_lrcpart)

        Catch ex As Exception
            ' On failure only chybamsg grows; callers must check it, because message_ecr is not
            ' cleared.
            mschybamsg = mschybamsg & Err.GetException.ToString

        End Try

    End Sub

    '*********************************************
    '***       PRIVATE METHODs
    '*********************************************

#Disable Warning BC42105 ' Function nemá pro všechny cesty kódu vrací hodnotu
    ''' <summary>
    ''' Not called by the shown code. It writes auth_code last through the property, so the empty
    ''' string set two lines earlier ends up as six spaces, which fills the six-character width
    ''' Message3 reads for auth_code.
    ''' </summary>
    Private Sub clear()
        mdcashback_amount = 0
        mdtr_amount = 0
        micurrency = 0
        mitr_type = ECR_POS.TR_TYPE.Nedefinovano
        msauth_code = ""
        mireceipt_nr = 0
        msreference_nr = "00"
        msrfu1 = "00"
        auth_code = "      "
    End Sub

    ''' <summary>
    ''' clear is not called here, so a new instance keeps the default field values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class
