''' <summary>
''' Parses a response frame into read-only properties in two steps. Friend code first passes the raw
''' text to revisemessage, which stores it in message_pos, reads the response code from characters
''' 5–6 and returns 0 for a rejection, failed processing or bad input (with a Czech text in
''' chybamsg), 2 for a checksum mismatch and 1 when the uf_LRC check passes. getproperty then clears
''' the fields and cuts message_pos at fixed positions into terminal, batch, type, card, amounts,
''' date, time and variable-length card number and rfu. Calling getproperty before revisemessage
''' only clears the fields, because message_pos is still empty.
''' </summary>
<ComClass(Message3.ClassId, Message3.InterfaceId, Message3.EventsId)> _
Public Class Message3

#Region "COM GUIDs"
    Public Const ClassId As String = "0639cd54-5da6-436b-b2bc-5fe58bb9cd24"
    Public Const InterfaceId As String = "3ed46a11-264a-4147-b9e7-2500bda0275d"
    Public Const EventsId As String = "687c8104-69e4-45bb-a8f5-506da3ccc260"
#End Region

    Private mscard_nr As String
    Private msauth_code As String
    Private mibatch_id As Integer
    Private micard_type As CARD_TYPE
    Private mdcashback_amount As Double
    Private micurrency As Integer
    Private miresp_code As ECR_POS.RESP_CODE
    Private msrfu As String
    Private mdstan As Integer
    Private msterm_id As String
    Private mdtr_amount As Double
    Private mdtr_date As Date
    Private mdtr_time As Date
    Private mitr_type As ECR_POS.TR_TYPE

    Private mschybamsg As String
    ''' <summary>
    ''' Raw response text; only revisemessage writes it, and getproperty reads it through the
    ''' message_pos property.
    ''' </summary>
    Private msmessage_pos As String

    ' *** ONLY UNMANAGED DATA TYPES can be transported across
    ' the COM boundary. Managed types such as C# Class objects or 
    ' .NET array types (C#: object[] or VB.NET Object() etc. can not be
    ' moved across the process boundary. In essence don't push
    ' object references across the boundary



    ' *********************************************
    ' ***       PUBLIC PROPERTIES EXPOSED
    ' ********************************************''

    Public ReadOnly Property resp_code As RESP_CODE
        Get
            ' resp_code is set by both revisemessage and getproperty from the same two characters.
            Return miresp_code
        End Get
    End Property
    Public ReadOnly Property term_id As String
        Get
            Return msterm_id
        End Get
    End Property

    Public ReadOnly Property batch_id As Integer
        Get
            Return mibatch_id
        End Get
    End Property

    Public ReadOnly Property tr_type As TR_TYPE
        Get
            Return mitr_type
        End Get
    End Property

    Public ReadOnly Property card_type As CARD_TYPE
        Get
            Return micard_type
        End Get
    End Property


    Public ReadOnly Property stan As Integer
        Get
            Return mdstan
        End Get
    End Property

    Public ReadOnly Property auth_code As String
        Get
            Return msauth_code
        End Get
    End Property

    Public ReadOnly Property tr_date As Date
        Get
            Return mdtr_date
        End Get
    End Property

    Public ReadOnly Property tr_time As Date
        Get
            Return mdtr_time
        End Get
    End Property

    Public ReadOnly Property tr_amount As Double
        Get
            Return mdtr_amount
        End Get
    End Property

    Public ReadOnly Property cashback_amount As Double
        Get
            Return mdcashback_amount
        End Get
    End Property

    Public ReadOnly Property currency As Integer
        Get
            Return micurrency
        End Get
    End Property

    Public ReadOnly Property card_nr As String
        Get
            Return mscard_nr
        End Get
    End Property

    Public ReadOnly Property rfu As String
        Get
            Return msrfu
        End Get
    End Property

    Public ReadOnly Property chybamsg As String
        Get
            Return mschybamsg
        End Get
    End Property
    Public ReadOnly Property message_pos As String
        Get
            Return msmessage_pos
        End Get
    End Property
    '*********************************************
    '***       PRIVATE PROPERTIES EXPOSED
    '*********************************************
    Friend Function revisemessage(ByVal ls_message As String) As Byte

        Try
            msmessage_pos = ls_message
            mschybamsg = ""

            ' Val reads the two digits as a number, e.g. "01" becomes 1, ZamitnutaTransakce. A
            ' code outside 0–3, or a non-digit pair that Val reads as 0, falls through to Case
            ' Else and gets the checksum check.
            miresp_code = Val(Mid(ls_message, 5, 2))
            Select Case resp_code
                Case RESP_CODE.ZamitnutaTransakce
                    mschybamsg = "Zamítnutá transakce!"
                    Return 0
                Case RESP_CODE.ZpracovaniNeprobehlo
                    mschybamsg = "Zpracování  transakce neproběhlo!"
                    Return 0
                Case RESP_CODE.ChybaVstupniData
                    mschybamsg = "Chybná vstupní data! Transakce nebude provedena!"
                    Return 0
                Case Else
                    Dim li_etxpos As Integer ' pozice ETX znaku
                    li_etxpos = InStr(ls_message, ChrW(3))

                    ' The span runs from character 2 through the first ETX, the same span Message1
                    ' checksums. With no ETX, li_etxpos is 0, the negative length makes Mid throw, and
                    ' the function returns 0.
                    Dim ls_lrcpart As String = Mid(message_pos, 2, li_etxpos - 1)
                    ' The single character after the first ETX is compared with uf_LRC of the
                    ' span, so text beyond that character is ignored.
                    If CChar(Mid(ls_message, li_etxpos + 1, 1)) <> uf_LRC(ls_lrcpart) Then

                        mschybamsg = "Nesouhlasí LRC(Opakovaná chyba, pokus o čtení 3 krát)."
                        ' Return 2 lets the caller tell a checksum mismatch apart from the 0
                        ' returned for terminal-reported failures.
                        Return 2
                    End If
                    Return 1
            End Select

        Catch ex As Exception
            ' After the catch the function ends without Return, so it yields the Byte default 0,
            ' which looks the same as the rejection codes.
            mschybamsg = mschybamsg & Err.GetException.ToString
        End Try

    End Function

    '*********************************************
    '***       PRIVATE METHODs
    '*********************************************

#Disable Warning BC42105 ' Function nemá pro všechny cesty kódu vrací hodnotu
    ''' <summary>
    ''' Nothing assigned to Integer or enum fields gives 0, and to Date fields gives Date.MinValue.
    ''' message_pos and chybamsg are left alone, so getproperty can still parse the stored text
    ''' after clearing.
    ''' </summary>
    Private Sub clear()
        mdcashback_amount = 0
        mdstan = 0
        mdtr_amount = 0

        mdtr_date = Nothing
        mdtr_time = Nothing
        mibatch_id = Nothing
        micard_type = Nothing
        micurrency = Nothing
        miresp_code = ECR_POS.RESP_CODE.ProbehlavPoradku
        mitr_type = ECR_POS.TR_TYPE.Nedefinovano
        msauth_code = ""
        mscard_nr = ""
        msrfu = ""
        msterm_id = ""

    End Sub
    '*********************************************
    '***       PUBLIC METHODs
    '*********************************************
#Disable Warning BC42105 ' Function nemá pro všechny cesty kódu vrací hodnotu
    Public Sub getproperty()


        Try

            Call clear()
            ' Clearing chybamsg here drops any text revisemessage left, including the LRC mismatch
            ' notice.
            mschybamsg = ""

            ' An empty message_pos leaves every field at its cleared value.
            If message_pos <> "" Then
                Dim ls_message As String = message_pos
                miresp_code = Val(Mid(ls_message, 5, 2))

                ' Fixed layout: terminal 7–14, batch 15–17, type 18–19, card kind 20–21, stan
                ' 22–27, auth 28–33. Val yields 0 for a non-numeric field instead of throwing.
                msterm_id = Mid(ls_message, 7, 8)
                mibatch_id = Val(Mid(ls_message, 15, 3))
                mitr_type = Val(Mid(ls_message, 18, 2))
                micard_type = Val(Mid(ls_message, 20, 2))
                mdstan = Val(Mid(ls_message, 22, 6))
                msauth_code = Mid(ls_message, 28, 6)
                ' The date is read as year 34–37, month 38–39, day 40–41; an invalid value such as
                ' month "00" throws, and fields parsed before it stay set.
                mdtr_date = New Date( _
                        CInt(Mid$(ls_message, 34, 4)), CInt(Mid$(ls_message, 38, 2)), CInt(Mid$(ls_message, 40, 2)) _
                        )

                ' Time is hours 42–43, minutes 44–45, seconds 46–47; TimeSerial puts it on Date's
                ' default day.
                mdtr_time = TimeSerial( _
                        CInt(Mid$(ls_message, 42, 2)), CInt(Mid$(ls_message, 44, 2)), CInt(Mid$(ls_message, 46, 2)) _
                        )
                ' CDbl, unlike Val, throws on non-numeric text, e.g. "000000000150" gives 150 but
                ' blanks go to the catch.
                mdtr_amount = CDbl(Mid$(ls_message, 48, 12))
                mdcashback_amount = CDbl(Mid$(ls_message, 60, 12))
                micurrency = Val(Mid(ls_message, 72, 3))
                ' Two digits never exceed 99, so the value fits a Byte; it sets where the card
                ' number ends and every later position.
                Dim licard_nr_len As Byte = Val(Mid(ls_message, 75, 2))
                If licard_nr_len = 0 Then
                    mscard_nr = "00"
                Else
                    mscard_nr = Mid(ls_message, 77, licard_nr_len)
                End If
                ' The rfu length follows the card number: with length 16 the card is 77–92, the
                ' rfu length sits at 93–94 and the rfu starts at 95. With length 0 the rfu length
                ' is read at 77.
                Dim lirfu_len As Byte = Val(Mid(ls_message, 77 + licard_nr_len, 2))
                If lirfu_len = 0 Then
                    msrfu = "00"
                Else
                    msrfu = Mid(ls_message, (79 + licard_nr_len), lirfu_len)

                End If

            End If
        Catch ex As Exception
            ' The raw frame is added to chybamsg, and a modal message box reports the error, so
            ' the call waits until it is dismissed.
            mschybamsg = mschybamsg & vbCr & "Message3: " & Me.message_pos
            MsgBox(mschybamsg & Err.GetException.ToString, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' clear is not called here; fields keep their defaults until getproperty runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class
