using System;
using Syvafen.Fenix.EcrPosComInfoNova;
using Xunit;
using Csob = Syvafen.Fenix.EcrPosComInfoNova.EcrPosComCsob;
using Gpe = Syvafen.Fenix.EcrPosComInfoNova.EcrPosComGpe;

// Run against the terminal SDK stand-in in stubs/, which refuses card transactions unless a test
// approves them, and reports no amount, type or variable symbol of its own.
public class EcrPosComCsobTests
{
    public EcrPosComCsobTests() => Infonova.InoIOTunnelPlugin.CardTerminalComCommunicatorBase.Approves = true;

    [Fact]
    public void DoPayment_RefusedByTheTerminal_IsReportedAsRefused()
    {
        Infonova.InoIOTunnelPlugin.CardTerminalComCommunicatorBase.Approves = false;
        Csob.CardTransResult r = Connected().DoPayment(250.5, "12345");
        Assert.Equal(Csob.CardTransResultCode.Refused, r.ResultCode);
    }

    private static Csob Connected()
    {
        var pos = new Csob();
        pos.SetPosParams3("COM1", 0, "", 0, "978", "1");
        return pos;
    }

    [Fact]
    public void DoPayment_FillsAmountTypeAndReferenceOfTheRequest()
    {
        Csob.CardTransResult r = Connected().DoPayment(250.5, "12345");

        Assert.Equal(Csob.CardTransResultCode.OK, r.ResultCode);
        Assert.Equal(250.5, r.TransactionAmount);
        Assert.Equal(Csob.CardTransType.Payment, r.TransactionType);
        Assert.Equal("12345", r.VariableSymbol);
        Assert.Equal("978", r.Currency);
    }

    [Fact]
    public void DoCancellation_IsReportedAsCancellationWithoutReference()
    {
        Csob.CardTransResult r = Connected().DoCancellation(250.5, "AB1234");

        Assert.Equal(Csob.CardTransResultCode.OK, r.ResultCode);
        Assert.Equal(250.5, r.TransactionAmount);
        Assert.Equal(Csob.CardTransType.Cancellation, r.TransactionType);
        Assert.Null(r.VariableSymbol);
    }

    [Fact]
    public void DoRefund_IsReportedAsRefund()
    {
        Csob.CardTransResult r = Connected().DoRefund(100);

        Assert.Equal(Csob.CardTransResultCode.OK, r.ResultCode);
        Assert.Equal(100.0, r.TransactionAmount);
        Assert.Equal(Csob.CardTransType.Refund, r.TransactionType);
    }

    [Fact]
    public void DoTotal_KeepsWhatTheTerminalReported()
    {
        Csob.CardTransResult r = Connected().DoTotal();

        Assert.Equal(Csob.CardTransResultCode.OK, r.ResultCode);
        Assert.Equal(0.0, r.TransactionAmount);
        Assert.Equal(0, (int)r.TransactionType);
    }

    [Fact]
    public void CheckTerminalReady_PassesWhenSetAndThrowsAfterTheCommunicatorWasUsed()
    {
        var pos = new Csob();
        pos.SetPosParams1("COM1");
        pos.CheckTerminalReady();

        pos.DoTotal();

        Exception e = Assert.Throws<Exception>(() => pos.CheckTerminalReady());
        Assert.Contains("ObjectDisposedException", e.Message);
    }

    [Fact]
    public void Operation_WithoutNewSetPosParams_IsReportedAsPosNotConnected()
    {
        Csob pos = Connected();
        pos.DoPayment(10, "1");

        Csob.CardTransResult r = pos.DoRefund(10);

        Assert.Equal(Csob.CardTransResultCode.PosNotConnected, r.ResultCode);
        Assert.StartsWith("Error DoRefund ", r.ResponseMessage);
    }

    [Fact]
    public void Payment_FailingAfterARefusedOne_IsReportedAsPosNotConnected()
    {
        Infonova.InoIOTunnelPlugin.CardTerminalComCommunicatorBase.Approves = false;
        Csob pos = Connected();
        pos.DoPayment(10, "1");

        Assert.Equal(Csob.CardTransResultCode.PosNotConnected, pos.DoPayment(10, "1").ResultCode);
    }

    [Fact]
    public void Payment_BeforeAnySetPosParams_IsReportedAsPosNotConnected()
    {
        Assert.Equal(Csob.CardTransResultCode.PosNotConnected, new Csob().DoPayment(10, "1").ResultCode);
    }

    [Theory]
    [InlineData("InvalidCard", "Neplatná karta")]
    [InlineData("NoSuchReason", "Neznámý důvod chyby")]
    public void GetCzechRefuseReason_TranslatesKnownReasons(string reason, string text)
    {
        Assert.Equal(text, new Csob().GetCzechRefuseReason(reason));
    }
}

public class EcrPosComGpeTests
{
    public EcrPosComGpeTests() => Infonova.InoIOTunnelPlugin.CardTerminalComCommunicatorBase.Approves = true;

    [Fact]
    public void Operations_ReportTheirTypeAndAmount()
    {
        var pos = new Gpe();
        pos.SetPosParams2("COM2", 1, "/tmp", 0);
        Gpe.CardTransResult pay = pos.DoPayment(99.9, "777");
        pos.SetPosParams1("COM2");
        Gpe.CardTransResult cancel = pos.DoCancellation(99.9, "AB1234");
        pos.SetPosParams1("COM2");
        Gpe.CardTransResult refund = pos.DoRefund(50);
        pos.SetPosParams3("COM2", 0, "", 0, "203", "1");
        Gpe.CardTransResult total = pos.DoTotal();

        Assert.Equal((Gpe.CardTransResultCode.OK, 99.9, Gpe.CardTransType.Payment, "777"), (pay.ResultCode, pay.TransactionAmount, pay.TransactionType, pay.VariableSymbol));
        Assert.Equal((Gpe.CardTransResultCode.OK, 99.9, Gpe.CardTransType.Cancellation), (cancel.ResultCode, cancel.TransactionAmount, cancel.TransactionType));
        Assert.Equal((Gpe.CardTransResultCode.OK, 50.0, Gpe.CardTransType.Refund), (refund.ResultCode, refund.TransactionAmount, refund.TransactionType));
        Assert.Equal((Gpe.CardTransResultCode.OK, "203"), (total.ResultCode, total.Currency));
    }

    [Fact]
    public void Operation_WithoutNewSetPosParams_IsReportedAsPosNotConnected()
    {
        var pos = new Gpe();
        pos.SetPosParams1("COM2");
        pos.DoPayment(10, "1");

        Gpe.CardTransResult r = pos.DoTotal();

        Assert.Equal(Gpe.CardTransResultCode.PosNotConnected, r.ResultCode);
        Assert.Contains("Error DoTotal", r.ResponseMessage);
    }

    [Fact]
    public void Payment_BeforeSetPosParamsOrFailingAfterARefusedOne_IsReportedAsPosNotConnected()
    {
        Infonova.InoIOTunnelPlugin.CardTerminalComCommunicatorBase.Approves = false;
        var pos = new Gpe();
        Assert.Equal(Gpe.CardTransResultCode.PosNotConnected, pos.DoPayment(10, "1").ResultCode);

        pos.SetPosParams1("COM2");
        pos.DoPayment(10, "1");

        Assert.Equal(Gpe.CardTransResultCode.PosNotConnected, pos.DoPayment(10, "1").ResultCode);
    }
}
