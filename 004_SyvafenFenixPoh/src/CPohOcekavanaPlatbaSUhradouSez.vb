#Region "Importy"

Imports Syvafen.Fenix.Spol


#End Region

''' <summary>
''' Seznam objektu CPohOcekavanaPlatbaSUhradou 
''' </summary>
''' <remarks></remarks>
Public Class CPohOcekavanaPlatbaSUhradouSez
    Inherits List(Of CPohOcekavanaPlatbaSUhradou)


    ''' <summary>
    ''' Vrati text do kontrolniho tisku (radku) s informacemi, obsahujicimi seznam ocekavanych plateb k platbe
    ''' </summary>
    ''' <returns>Text kontrolniho tisku</returns>
    ''' <remarks></remarks>
    Public Function DatTextKontrolnihoTisku() As String

        ' Each record adds one line ending in vbCr only. An empty list returns an empty string.
        Dim vText As String
        vText = ""
        For Each vZaznam As CPohOcekavanaPlatbaSUhradou In Me
            vText &= vZaznam.OcekavanaPlatba.Id & _
                     "  " & Funkce.DatumToStr(vZaznam.OcekavanaPlatba.dat_spl) & _
                     "  " & vZaznam.OcekavanaPlatba.PredepsanaCastka.ToString & _
                     "   uhraz=" & vZaznam.Uhrazeno.ToString & vbCr
        Next


        Return vText
    End Function


    ''' <summary>
    ''' Nastavi seznam objektu CPohOcekavanaPlatbaSUhradou dle splatek predpisu dodaneho objektu CPredpisSez
    ''' Dodana CPredpisSez kontroluje, je-li to PLATBA ci PRIJEM, neboli,
    ''' zda kladna nebo zaporna. Podle toho muze chtit do svych ocekavanych plateb
    ''' pouze zaporna ci kladna cisla
    ''' </summary>
    ''' <param name="SezOcplat">Seznam ocekavanych plateb, ktere se budou kontrolovat, zda
    '''                         vyhovuji vstupnim parametrum (vychazi se z nich)</param>
    ''' <param name="SezSplatekPredpisu">Seznam <see cref="CPohSplatkaPredpisu" /></param>
    ''' <remarks></remarks>
    Public Sub NaplnitDleSplatekPredpisu(ByVal SezOcplat As CPredpisSez, ByVal SezSplatekPredpisu As CPohColSplatkaPredpisu)

        Dim vPredpis As CPredpis
        Dim vSezSPredpisu As CPohColSplatkaPredpisu
        Dim vSumaPredpisuSUhradou As Decimal
        Dim vPohSplatkaPredpisu As CPohSplatkaPredpisu
        Dim vZaznam As CPohOcekavanaPlatbaSUhradou
        Dim vCastka As CPohCastkaSDatumem
        
        ' Every expected payment gets exactly one record, in the order of SezOcplat, even when
        ' nothing matches it.
        For Each vPredpis In SezOcplat
            '.. VYHLEDANI alespon 1 zaznamu..v pomocne PoheldSezSpl zvysuje UHRAZENI
            If vPredpis.PredepsanaCastka < 0 Then
                ' A negative expected payment is matched by its Id as a PredpisBezny payment
                ' record. Zero and positive amounts are matched by the expected payment itself.
                vCastka = New CPohCastkaSDatumem
                vCastka.Id = vPredpis.Id
                vCastka.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.PredpisBezny
                vSezSPredpisu = SezSplatekPredpisu.DatZaznamyDleSplatky(vCastka)
            Else
                vSezSPredpisu = SezSplatekPredpisu.DatZaznamyDlePredpisu(vPredpis)
            End If
            ' The sum is reset for each expected payment, so matches never carry over to the next
            ' one.
            vSumaPredpisuSUhradou = 0
            For Each vPohSplatkaPredpisu In vSezSPredpisu
                vSumaPredpisuSUhradou = vSumaPredpisuSUhradou + vPohSplatkaPredpisu.Castka
            Next vPohSplatkaPredpisu

            ' Protoze plati, ze dodana CPredpisSez kontroluje, je-li to PLATBA ci PRIJEM, neboli, zda kladna nebo zaporna. Podle toho muze chtit do
            ' svych ocekavanych plateb pouze zaporna ci kladna cisla, potrebuji zde vedet puvodni stav kladnosti predpisu.
            If vPredpis.PredepsanaCastka < 0 Then
                ' Example: an expected payment of -500 whose matched records sum to 300 is stored
                ' with Uhrazeno -300. An amount of 0 is not negated.
                vSumaPredpisuSUhradou = -vSumaPredpisuSUhradou
            End If

            ' Nove vytvorim objekt
            vZaznam = New CPohOcekavanaPlatbaSUhradou
            ' With no matches, the record is still added, with Uhrazeno 0.
            vZaznam.Konstruktor(vPredpis, vSumaPredpisuSUhradou)

            ' Zaradim do seznamu
            Me.Add(vZaznam)

        Next vPredpis

    End Sub


    Public Sub New()
        MyBase.New()
    End Sub

End Class
