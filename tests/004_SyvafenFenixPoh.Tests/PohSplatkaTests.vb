Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Spol
Imports Xunit

' An instalment keeps how it was paid as a letter (B bank, S postal order, P cash desk) plus the
' turnover id of the bank or cash module; the payment methods the host hands in map onto them.
Public Class PohSplatkaTests
    <Theory>
    <InlineData(enZpusobUhrady.Tt_Banka, 9001, enZpusobUhrady.SipoB)>
    <InlineData(enZpusobUhrady.Tt_Slozenka, 12, enZpusobUhrady.SipoS)>
    <InlineData(enZpusobUhrady.Tt_Kasa, 3, enZpusobUhrady.SipoP)>
    <InlineData(enZpusobUhrady.PrevodemNaUcet, 9001, enZpusobUhrady.PrevodemNaUcet)>
    <InlineData(enZpusobUhrady.Exekuce, 0, enZpusobUhrady.Exekuce)>
    Public Sub PaymentMethodReadsBackFromLetterAndTurnover(ByVal aZpusob As enZpusobUhrady, ByVal aIdObrat As Integer, ByVal aOcekavany As enZpusobUhrady)
        Dim lSplatka As New CPohSplatka
        lSplatka.Nastavit_ZpusobPlatby_IdObrat(aZpusob, aIdObrat)
        Assert.Equal(aOcekavany, lSplatka.ZpusobPlatby)
    End Sub

    <Fact>
    Public Sub BankPaymentWithoutTurnoverAndUnknownMethodAreRefused()
        Dim lSplatka As New CPohSplatka
        Assert.Throws(Of ArgumentException)(Sub() lSplatka.Nastavit_ZpusobPlatby_IdObrat(enZpusobUhrady.Tt_Banka, 0))
        Assert.Throws(Of ArgumentException)(Sub() lSplatka.Nastavit_ZpusobPlatby_IdObrat(enZpusobUhrady.Neurceno, 0))
        Assert.Throws(Of ArgumentException)(Sub() lSplatka.Nastavit_ZpusobPlatby_IdObrat(enZpusobUhrady.enZpusobUhrady_SIPO_z_POH, 0))
    End Sub

    <Fact>
    Public Sub RefundMatchedByChargeReadsPositiveEveryTimeAndStaysStored()
        ' A refund of 50 (negative instalment) booked against the ordinary charge 3.
        Dim lPredpis As New CPohCastkaSDatumem With {.Id = 3, .TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.PredpisBezny}
        Dim lSez As New CPohColSplatkaPredpisu
        lSez.Add(New CPohSplatkaPredpisu With {.Predpis = lPredpis, .Castka = -50D,
            .Splatka = New CPohCastkaSDatumem With {.Id = 7, .Castka = -50D, .TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.Splatka}})
        Assert.Equal(50D, lSez.DatZaznamyDleSplatky(lPredpis)(0).Castka)
        Assert.Equal(50D, lSez.DatZaznamyDleSplatky(lPredpis)(0).Castka)
        Assert.Equal(-50D, lSez(0).Castka)
    End Sub
End Class
