#Region " Imports "

Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol

#End Region
''' <summary>
''' Seznam Pohledavek, ktery lze nacitat postupne
''' </summary>
Public Class CPohledavkaSezPN

    ''' <summary>
    ''' Seznam, ktery sklada prvky s dosud nenactena data z db
    ''' </summary>
    Private mSez As CPostupneNacitanySeznam(Of CPohledavka)
    Private mDbServer As CDbServer

    ''' <summary>
    ''' Vrati i-ty objekt v tomto seznamu
    ''' </summary>
    ''' <param name="aIndex">Index pozadovaneho objektu</param>
    ''' <returns>i-ty objekt</returns>
    ''' <remarks></remarks>
    Public Function DatItem(ByVal aIndex As Integer) As CPohledavka
        Return mSez.DatItem(aIndex)
    End Function

    ''' <summary>
    ''' The argument is the value of the first sorted field, given as a string; the lookup is done
    ''' by the underlying list.
    ''' </summary>
    Public Function DatIndexVSerazenemPoli(ByVal aHodnotaPrvnihoRazenehoUdaje As String) As Integer
        Return mSez.DatIndexVSerazenemPoli(aHodnotaPrvnihoRazenehoUdaje)
    End Function

    ''' <summary>
    ''' Vrati pocet objektu v tomto seznamu
    ''' </summary>
    ''' <returns>Pocet objektu v seznamu</returns>
    ''' <remarks></remarks>
    Public Function Count() As Integer
        Return mSez.Count()
    End Function


    ''' <summary>
    ''' Provede serazeni podle udajuu
    ''' </summary>
    ''' <param name="aPoleRazenychUdaju"></param>
    ''' <remarks></remarks>
    Public Sub Seradit(ByVal aPoleRazenychUdaju() As CPohledavka.enUdaj)
        ' The enum list is turned into database value descriptions, so only fields that
        ' CPohledavka can describe can be used for sorting.
        mSez.Seradit(CPohledavka.DatPopisDbHodnotPodleSeznamuUdaju(aPoleRazenychUdaju))
    End Sub


    Public Sub New(ByVal aDbServer As CDbServer, ByVal aParametryVyberu As Syvafen.Fenix.Com.CParametryProVyberPredpisu)

        ' vDefinice supplies both the table description used for the selection condition and the
        ' definition the list is built from.
        Dim vDefinice As IDefinicePostupneNacitanehoSeznamu
        Dim vPopisTabulky As CPopisTabulky

        vPopisTabulky = Nothing
        vDefinice = New Data.CDefinicePNS_Pohledavka
        vPopisTabulky = vDefinice.DatPopisTabulky()
        ' The return value, if any, is not kept; any effect of the selection parameters must come
        ' through the objects passed in, and this runs before the list is created and filled.
        Data.CPohledavkaData.DatSqlPodminkuPodleParametruProVyberPredpisu(aParametryVyberu, aDbServer, vPopisTabulky)
        mSez = New CPostupneNacitanySeznam(Of CPohledavka)(vDefinice, aDbServer)

        ' Only the keys are filled here; per the class summary, item data is read from the
        ' database later.
        mSez.PocatecniNaplneniVlastnichKlicu()

        mDbServer = aDbServer
    End Sub
End Class
