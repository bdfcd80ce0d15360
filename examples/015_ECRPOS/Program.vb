' Host example for 015: does the host's part, creating the message classes by ProgId.
'   request <tr_type> <receipt_nr> <auth_code> <amount> <cashback> <currency> <reference_nr> <rfu1> <file>
'                          builds the request frame and writes it to <file>
'   result <file>          stores and checks the terminal's result reply read from <file>, then parses it if it passed
'   text <file>            stores the terminal's text reply read from <file>, then parses it
Module Program

    Function Main(args As String()) As Integer
        Dim terminal As Object = CreateObject("ECR_POS.Communicator")
        Dim latin As Text.Encoding = Text.Encoding.GetEncoding(28591)
        Select Case args(0)
            Case "request"
                Dim msg As Object = CreateObject("ECR_POS.Message1")
                msg.tr_type = CInt(args(1))
                msg.receipt_nr = CInt(args(2))
                msg.auth_code = args(3)
                msg.tr_amount = CDbl(args(4))
                msg.cashback_amount = CDbl(args(5))
                msg.currency = CInt(args(6))
                msg.reference_nr = args(7)
                msg.rfu1 = args(8)
                Dim frame As String = terminal.request(msg)
                IO.File.WriteAllText(args(9), frame, latin)
                Console.WriteLine("frame: " & Shown(frame))
            Case "result"
                Dim msg As Object = CreateObject("ECR_POS.Message3")
                Dim check As Byte = terminal.reviseresult(msg, IO.File.ReadAllText(args(1), latin))
                Console.WriteLine("check: " & check & " " & msg.chybamsg)
                If check <> 1 Then Return 1
                msg.getproperty()
                Console.WriteLine("resp_code=" & msg.resp_code.ToString() & " term_id=" & msg.term_id & " batch_id=" & msg.batch_id &
                                  " tr_type=" & msg.tr_type.ToString() & " card_type=" & msg.card_type.ToString() & " stan=" & msg.stan &
                                  " auth_code=" & msg.auth_code & " tr_date=" & Format(msg.tr_date, "yyyy-MM-dd") &
                                  " tr_time=" & Format(msg.tr_time, "HH:mm:ss") & " tr_amount=" & msg.tr_amount &
                                  " cashback_amount=" & msg.cashback_amount & " currency=" & msg.currency &
                                  " card_nr=" & msg.card_nr & " rfu=" & msg.rfu)
            Case "text"
                Dim msg As Object = CreateObject("ECR_POS.Message2")
                terminal.revisetext(msg, IO.File.ReadAllText(args(1), latin))
                msg.getproperty()
                Console.WriteLine("message_text=" & msg.message_text)
        End Select
        Return 0
    End Function

    ' Control characters of the frame shown as <02>, <03>, ...
    Private Function Shown(frame As String) As String
        Dim sb As New Text.StringBuilder()
        For Each c As Char In frame
            If AscW(c) < 32 OrElse AscW(c) > 126 Then sb.Append("<" & Hex(AscW(c)).PadLeft(2, "0"c) & ">") Else sb.Append(c)
        Next
        Return sb.ToString()
    End Function
End Module
