' Read-only view of a payment: record id, application, payment date, amount, method of payment and
' the owner's CIco.
Imports Syvafen.Fenix.Spol.enTypAplikace

Public Interface IUhrada
    ReadOnly Property IdZaznamu() As Integer
    ReadOnly Property IdAplikace() As Syvafen.Fenix.Spol.enTypAplikace
    ReadOnly Property DatumUhrady() As Date
    ReadOnly Property CastkaUhrady() As Double
    ''' <summary>
    ''' These four members give the payment's booking: document number, posting date, accounting
    ''' year and period.
    ''' </summary>
    ReadOnly Property CisloUcetnihoDokladu() As Integer
    ReadOnly Property DatumZauctovani() As Date
    ReadOnly Property UcetniRok() As Integer
    ReadOnly Property UcetniObdobi() As Integer
    ReadOnly Property ZpusobUhrady() As Syvafen.Fenix.Spol.enZpusobUhrady
    ReadOnly Property IcoMajitele() As CIco
End Interface
