' Identifies a record by three values taken together: its record id, its application and its
' object type within that application.
Imports Syvafen.Fenix.Spol.enTypAplikace
Imports Syvafen.Fenix.Spol.enTypObj

Public Interface IPredpis_JednoznacnyIdentifikator
    ReadOnly Property IdZaznamu() As Integer
    ReadOnly Property TypAplikace() As Syvafen.Fenix.Spol.enTypAplikace
    ReadOnly Property TypObjektuVAplikaci() As Syvafen.Fenix.Spol.enTypObj
End Interface
