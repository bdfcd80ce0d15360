' Describes a record that callers mostly read: identifier, variable, original and specific
' symbols, prescribed and paid amounts, due date, payer, document type, note and a list of
' subordinate records. Implementations also store a link to an IUhrada payment and pick an
' IUcetniSablona out of an IUcetniSablonaSez for a given enTypUctovani.
Imports Syvafen.Fenix.Spol.enTypPlatSym
Imports Syvafen.Fenix.Spol.enZpusobUhrady
Imports Syvafen.Fenix.Spol.enTypAplikace

Public Interface IPredpis

    ReadOnly Property Ident() As IPredpis_JednoznacnyIdentifikator
    ReadOnly Property VarSym() As CPlatebniSymbol
    ReadOnly Property PuvVarSym() As CPlatebniSymbol
    ReadOnly Property SpecSym() As CPlatebniSymbol

    ReadOnly Property CastkaPredepsana() As Double
    ReadOnly Property CastkaUhrazena() As Double
    ReadOnly Property DatumSplatnosti() As Date

    ReadOnly Property Platce() As IPlatce
    ReadOnly Property TypDokladuKod() As Integer
    ReadOnly Property TypDokladuPopis() As String
    ReadOnly Property Poznamka() As String
    ReadOnly Property SezPodrizenychPredpisu() As CPredpisSez

    ''' <summary>
    ''' Vybrano and Data are the only writable members, so callers can mark a record and attach
    ''' their own object to it.
    ''' </summary>
    Property Vybrano() As Boolean
    Property Data() As Object
    ReadOnly Property Prijemce() As String

    Sub UlozitVazbuNaUhradu(ByVal aUhrada As IUhrada)
    Function DatUcetniSablonu(ByVal TypUctovani As enTypUctovani, ByVal SezSablon As IUcetniSablonaSez) As IUcetniSablona

    ReadOnly Property TypOcplat() As String
    ReadOnly Property JeBlokaceUhrad() As Boolean
    ReadOnly Property VarSymHEG() As CPlatebniSymbol
    ReadOnly Property SpecSymHEG() As CPlatebniSymbol
    ReadOnly Property VymahaniHEG() As Boolean
    ReadOnly Property PuvodniPoplatnik() As Integer


    Enum enUdaj
        enUdaj_VS = 1
        enUdaj_PuvVS = 2
        enUdaj_SS = 3
        enUdaj_PlatceJmenoNazev = 4
        ' names used by other versions of the callers; ICO and Prijemce have no column here
        VarSym = enUdaj_VS
        ''' <summary>
        ''' ZUJmeno resolves to 4 and VarSym above to 1, so each alias compares equal to its enUdaj_
        ''' counterpart.
        ''' </summary>
        ZUJmeno = enUdaj_PlatceJmenoNazev
        ICO = 5
        Prijemce = 6
    End Enum

End Interface
