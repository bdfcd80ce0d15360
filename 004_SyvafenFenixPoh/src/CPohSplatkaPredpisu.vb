Option Explicit On

''' <summary>
''' Objekt CP implementující logiku práce se splátkou předpisu úhrady.
''' </summary>
Public Class CPohSplatkaPredpisu

   ''' <summary>
   ''' Plain value holder with no checks except in TypZaznamu.
   ''' </summary>
   Private fSplatka As CPohCastkaSDatumem
   Private fPredpis As CPohCastkaSDatumem
   ''' <summary>
   ''' Castka and DatumSplatky are separate fields. Setting Predpis or Splatka does not change them,
   ''' so they must be kept in step by the caller.
   ''' </summary>
   Private fCastka As Decimal
   Private fDatumSplatky As Date
   Private fTypZaznamu As enSplatkaPredpisu_TypZaznamu
   Private fDatumVytvoreniZaznamu As Date

   Public Sub New()
   End Sub

   Private Sub Inicializace()

   End Sub

   ''' <summary>
   ''' (vstup) Vrati/Nastavi castku se splatkabilitou.
   ''' </summary>
   Public Property Splatka() As CPohCastkaSDatumem
      Get
         Return fSplatka
      End Get
      Set(ByVal Value As CPohCastkaSDatumem)
         fSplatka = Value
      End Set
   End Property

   ''' <summary>
   ''' (vystup) Vrati/Nastavi castku s datumem, o kterou bude snizen predpis.
   ''' </summary>
   Public Property Predpis() As CPohCastkaSDatumem
      Get
         Return fPredpis
      End Get
      Set(ByVal Value As CPohCastkaSDatumem)
         fPredpis = Value
      End Set
   End Property

   ''' <summary>
   ''' Vrati/Nastavi castku o kterou se ma upravit predpis. (synonymum pro Predpis.Castka)
   ''' </summary>
   Public Property Castka() As Decimal
      Get
         Return fCastka
      End Get
      Set(ByVal Value As Decimal)
         fCastka = Value
      End Set
   End Property

   ''' <summary>
   ''' Vrati/Nastavi datum splatnosti splatkabilnosti. (synonymum Splatka.Datum)
   ''' </summary>
   ''' <remarks>(Stezejni datum pro razeni a rovnani v pripade nestejneho zauctovani v DB.</remarks>
   Public Property DatumSplatky() As Date
      Get
         Return fDatumSplatky
      End Get
      Set(ByVal Value As Date)
         fDatumSplatky = Value
      End Set
   End Property

   ''' <summary>
   ''' Dle Koncepce, kap. 6, C. Splatky predpisu jsou ve dvou typech:
   ''' </summary>
   ''' <remarks>Neni-li Nothing, urcuje, zda se jedna o splatku zapsanou uzivatelem nebo vytvorenou automaticky systemem.
   ''' Nemusi byt vyplneno na zacatku vyplnovani objektu.</remarks>
   Public Property TypZaznamu() As enSplatkaPredpisu_TypZaznamu
      Get
         Return fTypZaznamu
      End Get
      Set(ByVal Value As enSplatkaPredpisu_TypZaznamu)
         ' Only the two concrete kinds are accepted, and assigning Neurceno throws. A new object
         ' has never run this setter, so its field holds 0, which is VytvorenoAutomaticky, not
         ' Neurceno.
         If Value = enSplatkaPredpisu_TypZaznamu.VytvorenoAutomaticky Or _
            Value = enSplatkaPredpisu_TypZaznamu.ZapsanoUzivatelem Then
            fTypZaznamu = Value
         Else
            Throw New Exception("Nedovolena hodnota " & Value.ToString & ".")
         End If
      End Set
   End Property

   ''' <summary>
   ''' (vstup) Vrati datum, kdy byl zaznam o splatkabilnosti vytvoren.
   ''' </summary>
   ''' <remarks>Toto pole odpovida nechravce 'zap_dne' v tabulce PohSplatkaPredpisu. Nemusi byt 
   ''' vyplneno na zacatku vyplnovani objektu. Do DB se zapisuje CurrentTimeStamp pokud
   ''' toto pole neni vyplneno.</remarks>
   Public Property DatumVytvoreniZaznamu() As Date
      Get
         Return fDatumVytvoreniZaznamu
      End Get
      Set(ByVal Value As Date)
         fDatumVytvoreniZaznamu = Value
      End Set
   End Property

   ''' <summary>
   ''' Dle Koncepce, kap. 6, C. Splatky predpisu jsou ve dvou typech.
   ''' </summary>
   Public Enum enSplatkaPredpisu_TypZaznamu
      ''' <summary>
      ''' Neurceno is -1, VytvorenoAutomaticky is 0 and ZapsanoUzivatelem is 1.
      ''' </summary>
      Neurceno = -1
      VytvorenoAutomaticky
      ZapsanoUzivatelem
   End Enum

End Class

''' <summary>
''' Orders instalments by DatumSplatky only, comparing the full Date including the time. Equal dates
''' return 0, and List.Sort may then leave them in any order. A Nothing item causes a
''' NullReferenceException.
''' </summary>
Friend Class CPohColSplatkaPredpisu_ComparerDleDatumuVzestupne
   Implements IComparer(Of CPohSplatkaPredpisu)

   Public Function Compare(ByVal x As CPohSplatkaPredpisu, ByVal y As CPohSplatkaPredpisu) As Integer _
                     Implements IComparer(Of CPohSplatkaPredpisu).Compare
      If x.DatumSplatky < y.DatumSplatky Then
         Return -1
      ElseIf x.DatumSplatky > y.DatumSplatky Then
         Return 1
      Else
         Return 0
      End If
   End Function

End Class
