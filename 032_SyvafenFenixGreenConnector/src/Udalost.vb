''' <summary>
''' Describes one logged event (id, timestamp, user, computer, type and text) as an immutable
''' record. Its nested enum also supplies the type codes that callers pass when logging. For
''' example, Smlouva passes Neurčeno together with its message when a contract fails to load.
''' </summary>
Friend Class Udalost
    ''' <summary>
    ''' The stored type is this number. Most error codes sit 100 above their operation (1 and 101, 6
    ''' and 106), and the PRE codes map 12 to 120, 13 to 121 and so on, except that
    ''' PRE_SPLATKA_PAROVANI_SYNCHRO (17) has no error counterpart. _Vše (-1) sits outside the event
    ''' codes.
    ''' </summary>
    Friend Enum ETypUdalosti
        _Vše = -1
        Neurčeno = 0
        Org_synchronizace = 1
        PK_načtení = 2
        PK_zpracování = 3
        Uhr_zápis_úhrady = 4
        Org_ruční_úprava = 5
        PC_Zápis_Vyúčtování = 6

        PRE_KNIHY_SYNCHRO = 12
        PRE_EVID_ROKY_KNIHY_SYNCHRO = 13
        PRE_PREDPIS_SYNCHRO = 14
        PRE_PREDPIS_FX_SYNCHRO = 15
        PRE_SPLATKA_SYNCHRO = 16
        PRE_SPLATKA_PAROVANI_SYNCHRO = 17
        PRE_PREDPIS_DELETE = 18
        PRE_SPLATKA_DELETE = 19
        PRE_SPLATKA_BLOKACE = 20

        ERR_Org_synchronizace = 101
        ERR_PK_načtení = 102
        ERR_PK_zpracování = 103
        ERR_Uhr_zápis_úhrady = 104
        ERR_PC_Zápis_Vyúčtování = 106
        ERR_Zápis_smlouvy = 107

        ERR_PRE_KNIHY_SYNCHRO = 120
        ERR_PRE_EVID_ROKY_KNIHY_SYNCHRO = 121
        ERR_PRE_PREDPIS_SYNCHRO = 122
        ERR_PRE_PREDPIS_FX_SYNCHRO = 123
        ERR_PRE_SPLATKY_SYNCHRO = 124
        ERR_PRE_PREDPIS_DELETE = 125
        ERR_PRE_SPLATKA_DELETE = 126
        ERR_PRE_SPLATKA_BLOKACE = 127

        ERR_PRE_POH_DB_SPOJENI = 150
        ERR_PRE_POH_DOPOCET_ZUSTATKU = 151

        ERR_POK_UKLADANIPOKLDOKLADU = 160
        ERR_POK_TISKPOKLDOKLADU = 161

    End Enum

    Private _Id As Integer
    Private _DatumCas As Date
    Private _Uzivatel As String
    Private _Pocitac As String
    Private _Typ As ETypUdalosti
    Private _Popis As String


    ''' <summary>
    ''' Stores every value exactly as given. There are no setters, so an instance cannot change
    ''' after construction.
    ''' </summary>
    Friend Sub New(ByVal Id As Integer, ByVal DatumCas As Date, ByVal Uzivatel As String, ByVal Pocitac As String, ByVal Typ As ETypUdalosti, ByVal Popis As String)
        _Id = Id
        _DatumCas = DatumCas
        _Uzivatel = Uzivatel
        _Pocitac = Pocitac
        _Typ = Typ
        _Popis = Popis
    End Sub

    Public ReadOnly Property Id As Integer
        Get
            Return _Id
        End Get
    End Property

    Public ReadOnly Property DatumCas As Date
        Get
            Return _DatumCas
        End Get
    End Property

    Public ReadOnly Property Uzivatel As String
        Get
            Return _Uzivatel
        End Get
    End Property

    Public ReadOnly Property Pocitac As String
        Get
            Return _Pocitac
        End Get
    End Property

    Public ReadOnly Property Typ As ETypUdalosti
        Get
            Return _Typ
        End Get
    End Property

    Public ReadOnly Property Popis As String
        Get
            Return _Popis
        End Get
    End Property

End Class
