''' <summary>
''' Jednoznacny identifikator predpisu z 'fen.predpis'.
''' </summary>
Public Class CPredpisJednoznacnyIdentifikator
    Implements IPredpis_JednoznacnyIdentifikator

    ''' <summary>
    ''' The three values together identify the record; none of them is checked in the constructor.
    ''' </summary>
    Dim mIdZaznamu As Integer
    Dim mTypAplikace As Syvafen.Fenix.Spol.enTypAplikace
    Dim mTypObjektuVAplikaci As Syvafen.Fenix.Spol.enTypObj

#Region "Vlastnosti"

    ''' <summary>
    ''' Id zaznamu v tabulce fen.predpis.
    ''' </summary>
    ''' <value>Id z Db</value>
    ''' <returns>Id z Db</returns>
    Public ReadOnly Property IdZaznamu() As Integer Implements IPredpis_JednoznacnyIdentifikator.IdZaznamu
        Get
            Return mIdZaznamu
        End Get
    End Property

    ''' <summary>
    ''' Typ aplikace, ze ktere predpis pochazi. 
    ''' </summary>
    ''' <value>Typ aplikace</value>
    ''' <returns>Typ aplikace</returns>
    Public ReadOnly Property TypAplikace() As Syvafen.Fenix.Spol.enTypAplikace Implements IPredpis_JednoznacnyIdentifikator.TypAplikace
        Get
            Return mTypAplikace
        End Get
    End Property

    Public ReadOnly Property TypObjektuVAplikaci() As Syvafen.Fenix.Spol.enTypObj Implements IPredpis_JednoznacnyIdentifikator.TypObjektuVAplikaci
        Get
            Return mTypObjektuVAplikaci
        End Get
    End Property


#End Region ' Vlastnosti

#Region "Metody"

    ''' <summary>
    ''' The values are set only here and every property is read-only, so an instance never changes
    ''' after it is built.
    ''' </summary>
    Public Sub New(ByVal aIdZaznamu As Integer, ByVal aTypAplikace As Syvafen.Fenix.Spol.enTypAplikace, ByVal aTypObjektuVAplikaci As Syvafen.Fenix.Spol.enTypObj)
        mIdZaznamu = aIdZaznamu
        mTypAplikace = aTypAplikace
        mTypObjektuVAplikaci = aTypObjektuVAplikaci
    End Sub

#End Region ' Metody

End Class
