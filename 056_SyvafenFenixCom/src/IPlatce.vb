Option Explicit On
Option Strict On


Public Interface IPlatce

    ''' <summary>
    ''' Values are implicit 0, 1, 2; enTypPlatce_neurcen is 0 and so is the default of an unset
    ''' field.
    ''' </summary>
    Enum enTypPlatce
        ''' <summary>
        ''' neznámý
        ''' </summary>
        enTypPlatce_neurcen

        ''' <summary>
        ''' fyzická osoba
        ''' </summary>
        enTypPlatce_FyzickaOsoba

        ''' <summary>
        ''' právnická osoba
        ''' </summary>
        enTypPlatce_PravnickaOsoba
        ' names used by other versions of the callers
        tpNull = enTypPlatce_neurcen
        chybi = enTypPlatce_neurcen
        platceFo = enTypPlatce_FyzickaOsoba
        Fyzicka = enTypPlatce_FyzickaOsoba
        enFyzickaOsoba = enTypPlatce_FyzickaOsoba
        platcePo = enTypPlatce_PravnickaOsoba
        Pravnicka = enTypPlatce_PravnickaOsoba
        enPravnickaOsoba = enTypPlatce_PravnickaOsoba
        ' the receivables module keeps a legal person as typ_dluz 0, a natural person as 1
        PravPredpisAplikovan = enTypPlatce_PravnickaOsoba
        PravPredpisNeaplikovan = enTypPlatce_FyzickaOsoba
    End Enum

    ''' <summary>
    ''' Typ platce
    ''' </summary>
    ReadOnly Property PlatceTyp() As enTypPlatce

    ReadOnly Property PlatceJmenoNeboNazev() As String

    ReadOnly Property PlatceFyzOsPrijmeni() As String
    ReadOnly Property PlatceFyzOsJmeno() As String
    ReadOnly Property PlatceFyzOsRodneCislo() As CRodneCislo
    ''' <summary>
    ''' Date is a value type, so a missing birth date cannot be returned as Nothing.
    ''' </summary>
    ReadOnly Property PlatceFyzOsDatumNarozeni() As Date
    ReadOnly Property PlatcePravOsNazev() As String
    ReadOnly Property PlatcePravOsIco() As CIco
    ReadOnly Property AdresaJednoradkova() As String
    ReadOnly Property JmenoDluznika() As String

End Interface
