Imports ECR_POS
Imports Xunit

Public Class MessageTests
    Private Shared ReadOnly STX As String = ChrW(2)
    Private Shared ReadOnly ETX As String = ChrW(3)

    ' A result reply as the terminal sends it; "X" is the XOR of the characters after STX through ETX.
    Private Shared ReadOnly Reply As String = STX & "RSV00TERM00010120101000123AB123420261214153045" &
        "000000012345000000000000203164111XXXXXXXX111102XY" & ETX & "X"

    <Fact>
    Public Sub Request_BuildsTheFrameWithItsLrc()
        Dim msg As New Message1 With {.tr_type = TR_TYPE.Prodej, .receipt_nr = 17, .auth_code = "      ",
            .tr_amount = 1250, .cashback_amount = 0, .currency = 203, .reference_nr = "00", .rfu1 = "00"}

        Dim frame As String = New Communicator().request(msg)

        Assert.Equal(STX & "RQV010017      0000000012500000000000002030000" & ETX & "f", frame)
        Assert.Equal(frame, msg.message_ecr)
    End Sub

    <Fact>
    Public Sub ReviseResult_ChecksTheLrcAndTheResponseCode()
        Dim terminal As New Communicator()
        Dim msg As New Message3()

        Assert.Equal(1, terminal.reviseresult(msg, Reply))
        Assert.Equal("", msg.chybamsg)
        Assert.Equal(Reply, msg.message_pos)

        Assert.Equal(2, terminal.reviseresult(msg, Reply.Substring(0, Reply.Length - 1) & "Y"))
        Assert.StartsWith("Nesouhlasí LRC", msg.chybamsg)

        Assert.Equal(0, terminal.reviseresult(msg, STX & "RSV01" & ETX & "x"))
        Assert.Equal(RESP_CODE.ZamitnutaTransakce, msg.resp_code)
        Assert.Equal("Zamítnutá transakce!", msg.chybamsg)
    End Sub

    <Fact>
    Public Sub GetProperty_ParsesTheStoredResultReply()
        Dim msg As New Message3()
        Call New Communicator().reviseresult(msg, Reply)

        msg.getproperty()

        Assert.Equal("TERM0001", msg.term_id)
        Assert.Equal(12, msg.batch_id)
        Assert.Equal(TR_TYPE.Prodej, msg.tr_type)
        Assert.Equal(CARD_TYPE.MasterCard, msg.card_type)
        Assert.Equal(123, msg.stan)
        Assert.Equal("AB1234", msg.auth_code)
        Assert.Equal(New Date(2026, 12, 14), msg.tr_date)
        Assert.Equal(TimeSerial(15, 30, 45), msg.tr_time)
        Assert.Equal(12345.0, msg.tr_amount)
        Assert.Equal(203, msg.currency)
        Assert.Equal("4111XXXXXXXX1111", msg.card_nr)
        Assert.Equal("XY", msg.rfu)
    End Sub

    <Fact>
    Public Sub GetProperty_ParsesTheStoredTextReply()
        Dim msg As New Message2()
        Call New Communicator().revisetext(msg, STX & "RT" & "Vlozte kartu".PadRight(128) & ETX & "L")

        msg.getproperty()

        Assert.Equal("Vlozte kartu", msg.message_text)
    End Sub
End Class
