' Host example for 017: does the host's part, creating the terminal class by ProgId.
'   <Csob|Gpe> <port> <logging 0|1> <logPath> <logPeriod> <currency> <ecrId> <job> [arguments]
'   jobs: pay <amount> <reference> | cancel <amount> <authCode> | refund <amount> | total
'         | ready (Csob) | reason <refuseReason> (Csob)
Module Program

    Function Main(args As String()) As Integer
        Dim pos As Object = CreateObject("Syvafen.Fenix.EcrPosComInfoNova.EcrPosCom" & args(0))
        pos.SetPosParams3(args(1), CInt(args(2)), args(3), CInt(args(4)), args(5), args(6))
        Dim r As Object = Nothing
        Select Case args(7)
            Case "pay" : r = pos.DoPayment(CDbl(args(8)), args(9))
            Case "cancel" : r = pos.DoCancellation(CDbl(args(8)), args(9))
            Case "refund" : r = pos.DoRefund(CDbl(args(8)))
            Case "total" : r = pos.DoTotal()
            Case "ready"
                pos.CheckTerminalReady()
                Console.WriteLine("terminal ready")
            Case "reason" : Console.WriteLine(pos.GetCzechRefuseReason(args(8)))
        End Select
        If r IsNot Nothing Then
            Console.WriteLine("ResultCode=" & r.ResultCode.ToString() & " TransactionType=" & r.TransactionType.ToString() &
                              " TransactionAmount=" & r.TransactionAmount & " Currency=" & r.Currency &
                              " VariableSymbol=" & r.VariableSymbol & " TransactionDateAndTime=" & r.TransactionDateAndTime &
                              " ResponseMessage=" & r.ResponseMessage)
        End If
        pos.Dispose()
        Return 0
    End Function
End Module
