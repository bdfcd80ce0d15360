''' <summary>
''' One financial fulfilment of a contract (lcs.financni_plneni_hlavicka), as frmSmlouvaDetail lists it.
''' </summary>
Friend Class FinancniPlneniSmlouvy

    Friend Sub New(CisloSubjektu As Integer, Reference As String, CenaCelkem As Decimal, Stav As String, PlatnostOd As Date, PlatnostDo As Date, Smer As String, PocetSplatek As Short, IntervalSplatek As Short, DatumPrvniSplatka As Date, TypUhrady As String, ZbyvaUhradit As Decimal, UhrazenoSplatek As Short)
        Me.CisloSubjektu = CisloSubjektu
        Me.Reference = Reference
        Me.CenaCelkem = CenaCelkem
        Me.Stav = Stav
        Me.PlatnostOd = PlatnostOd
        Me.PlatnostDo = PlatnostDo
        Me.Smer = Smer
        Me.PocetSplatek = PocetSplatek
        Me.IntervalSplatek = IntervalSplatek
        Me.DatumPrvniSplatka = DatumPrvniSplatka
        Me.TypUhrady = TypUhrady
        Me.ZbyvaUhradit = ZbyvaUhradit
        Me.UhrazenoSplatek = UhrazenoSplatek
    End Sub

    Public ReadOnly Property CisloSubjektu As Integer
    Public ReadOnly Property Reference As String
    Public ReadOnly Property CenaCelkem As Decimal
    Public ReadOnly Property Stav As String
    Public ReadOnly Property PlatnostOd As Date
    Public ReadOnly Property PlatnostDo As Date
    Public ReadOnly Property Smer As String
    Public ReadOnly Property PocetSplatek As Short
    Public ReadOnly Property IntervalSplatek As Short
    Public ReadOnly Property DatumPrvniSplatka As Date
    Public ReadOnly Property TypUhrady As String
    Public ReadOnly Property ZbyvaUhradit As Decimal
    Public ReadOnly Property UhrazenoSplatek As Short

End Class
