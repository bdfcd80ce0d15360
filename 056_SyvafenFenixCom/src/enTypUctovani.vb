''' <summary>
''' Accounting kinds passed to IPredpis.DatUcetniSablonu to choose a template; 0 means not
''' determined.
''' </summary>
Public Enum enTypUctovani
    enTypUctovani_neurceno = 0
    enTypUctovani_predpis_POH = 1
    enTypUctovani_uhrada_POK = 2
    enTypUctovani_vratka_POK = 3
    enTypUctovani_uhrada_BAN = 4
    enTypUctovani_uhrada_kartou_POK = 5
    enTypUctovani_vratka_kartou_POK = 6
End Enum
