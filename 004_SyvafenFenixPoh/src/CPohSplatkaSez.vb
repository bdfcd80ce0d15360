' Holds the installments returned by one of several database lookups. Every Naplnit method follows
' the same path: it clears the list, lets a fresh CPohSplatkaDataSez run the query, and wraps each
' returned row in a CPohSplatka through its Friend constructor, so all items start in the loaded
' state. A query that throws after Clear leaves the list empty rather than holding the previous
' results.
Option Explicit On

Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Com

Public Class CPohSplatkaSez
   Inherits List(Of CPohSplatka)

   Public Sub NaplnitSeVsemiSplatkamiZeVsechLetJednePohledavky(ByVal aDbServer As CDbServer, _
                                                               ByVal aPohledavka As CPohledavka)
      ' Accepts only a receivable whose rok is 0, otherwise throws before the list is touched. It
      ' then loads installments for the IDs of the receivable's headers from all years, the
      ' current one included.
      If aPohledavka.rok <> 0 Then _
         Throw New Exception("(aPohledavka.rok <> 0).")
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      dsez.NaplnitPodleSeznamuIdPohledavek(aPohledavka.DatSeznamIdHlavicekZeVsechLetVcetneAktualnihoRoku(), aDbServer)
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

   Public Sub NaplnitSeVsemiSplatkamiJednePohledavky(ByVal aDbServer As CDbServer, _
                                                     ByVal aPohledavka As CPohledavka)
      ' Same rok = 0 precondition, but loads installments of this single receivable ID only.
      If aPohledavka.rok <> 0 Then _
          Throw New Exception("(aPohledavka.rok <> 0).")
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      Dim sez As New CInt32Sez
      sez.Add(aPohledavka.Id)
      dsez.NaplnitPodleSeznamuIdPohledavek(sez, aDbServer)
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

   Public Sub NaplnitSeDleIdObratu(ByVal aDbServer As CDbServer, ByVal aIdObratu As Integer, _
                                   ByVal aZpusobUhrady As enZpusobUhrady)
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      ' The method is reduced to its letter, so SipoB and PrevodemNaUcet, for instance, run the
      ' same query. Neurceno throws ArgumentException after Clear, leaving the list empty.
      dsez.NaplnitSeDleIdObratu(aDbServer, aIdObratu, CPohSplatka.DatPismenoZpusobuPlatby(aZpusobUhrady))
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

   Public Sub NaplnitSeDleIdSplatky(ByVal aDbServer As CDbServer, ByVal aIdSplatky As Integer)
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      dsez.NaplnitSeDleIdSplatky(aDbServer, aIdSplatky)
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

   Public Sub NaplnitSeDlePlatebnichSymbolu(ByVal aIco As Decimal, ByVal aRok As Short,
                                            ByVal aVarSym As Decimal, ByVal aSpecSym As Decimal,
                                            ByVal aEnZpusobHledaniDleRoku As enZpusobHledaniDleRoku,
                                            ByVal aDbServer As CDbServer)
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      dsez.NaplnitSeDlePlatebnichSymbolu(aIco, aRok, aVarSym, aSpecSym, aEnZpusobHledaniDleRoku, aDbServer)
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

   Public Sub NaplnitSeDleIdPohledavky(ByVal aPohledavkaId As Integer, ByRef aDbServer As CDbServer)
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      dsez.NaplnitSeDleIdPohledavky(aPohledavkaId, aDbServer)
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

   ''' <summary>
   ''' Načtou se všechny splátky předpisů úhrady pro danou Idčku očekávané platby.
   ''' </summary>
   ''' <param name="aIdOcekPlatba">ID očekávané platby, pro kterou se mají načíst splátky.</param>
   ''' <param name="aDbServer">Reference na aktuální instanci DBServeru.</param>
   Public Sub NaplnitPodleIdOcekavanePlatby(aIdOcekPlatba As Integer, aDbServer As CDbServer)
      Clear()
      Dim dsez As New CPohSplatkaDataSez
      dsez.NaplnitPodleIdOcekavanePlatby(aIdOcekPlatba, aDbServer)
      For Each d As CPohSplatkaData In dsez
         Add(New CPohSplatka(d))
      Next d
   End Sub

End Class
