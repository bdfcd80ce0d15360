''' <summary>
''' Holds an amount with a date, an already dissolved part, a type, a source id, a priority and the
''' source object. The list class fills itself from installment or prescription lists and sorts the
''' items with two comparers. It can order items on or before a cutoff date by priority and then
''' date, followed by later items by date alone. DatItemDleId finds an item by its source id.
''' </summary>
Public Class CPohCastkaSDatumem
  Public Enum enCastkaSDatumem_TypObjektu As Integer
    ''' <summary>
    ''' nezadano
    ''' </summary>
    Neurcen = -1
    ''' <summary>
    ''' Splatka
    ''' </summary>
    Splatka = 1
    ''' <summary>
    ''' Predpis bezny
    ''' </summary>
    PredpisBezny = 2
    ''' <summary>
    ''' Predpis na penale, urok, dluhovou sluzbu
    ''' </summary>
    PredpisNaPenaleNeboUrok = 3
  End Enum
  Public Castka As Decimal
  Public Datum As Date
  Public RozpustenaCastka As Decimal
  ''' <summary>
  ''' Computed on each read, never stored. For example, Castka 1000 with RozpustenaCastka 300 gives
  ''' 700, and the result goes negative if more than Castka has been dissolved.
  ''' </summary>
  Public ReadOnly Property NerozpustenaCastka() As Decimal
    Get
      Return Castka - RozpustenaCastka
    End Get
  End Property
  Public TypObjektu As enCastkaSDatumem_TypObjektu
  Public Id As Long
  ''' <summary>
  ''' min hodnota je nejdriv. Nastavit prioritu, pokud chci rozpust v ramci stejneho data
  ''' podle priority pred datem/
  ''' </summary>
  Public Priorita As Byte
  Public Objekt As Object
End Class
''' <summary>
''' Compares only by Datum, and equal dates give 0. List.Sort is not stable, so items with the same
''' date may swap places.
''' </summary>
Friend Class CPohColCastkaSDatumem_ComparerDleDatumuVzestupne : Implements IComparer(Of CPohCastkaSDatumem)
  Public Function Compare(ByVal x As CPohCastkaSDatumem, ByVal y As CPohCastkaSDatumem) As Integer Implements IComparer(Of CPohCastkaSDatumem).Compare
    If x.Datum < y.Datum Then
      Return -1
    ElseIf x.Datum > y.Datum Then
      Return 1
    Else
      Return 0
    End If
  End Function
End Class
''' <summary>
''' A lower Priorita comes first, and the date decides only between equal priorities. For example,
''' priority 1 on 10 March sorts before priority 2 on 1 March.
''' </summary>
Friend Class CPohColCastkaSDatumem_ComparerDlePriorityVzestupneDleDatumuVzestupne : Implements IComparer(Of CPohCastkaSDatumem)
  Public Function Compare(ByVal x As CPohCastkaSDatumem, ByVal y As CPohCastkaSDatumem) As Integer Implements IComparer(Of CPohCastkaSDatumem).Compare
    If x.Priorita < y.Priorita Then
      Return -1
    ElseIf x.Priorita > y.Priorita Then
      Return 1
    Else
      If x.Datum < y.Datum Then
        Return -1
      ElseIf x.Datum > y.Datum Then
        Return 1
      Else
        Return 0
      End If
    End If
  End Function
End Class
Public Class CPohColCastkaSDatumem : Inherits List(Of CPohCastkaSDatumem)
  Public Sub SeraditDleDatumuVzestupne()
    Me.Sort(New CPohColCastkaSDatumem_ComparerDleDatumuVzestupne)
  End Sub
  Public Sub SeraditDlePriorityVzestupneDleDatumuVzestupne()
    Me.Sort(New CPohColCastkaSDatumem_ComparerDlePriorityVzestupneDleDatumuVzestupne)
  End Sub
  ''' <summary>
  ''' Do Hraniciniho datumu serazeno dle priority vzestupne a pak datumu vzestupne
  ''' (doslo by k sekundarnimu serazeni Priority vzestupne a pak datumu vzestupne).
  ''' Po hraniccnim datumu serazeno podle datumu vzestupne.
  ''' </summary>
  Public Sub Seradit_ZacatekDlePriorityADatumu_KonecDleDatumu(ByVal HranicniDatum As Date)
    ' Items are split into two temporary lists, sorted separately and copied back, so the same
    ' item objects stay in this list.
    Dim List_DoHranicnihoDatumu As New CPohColCastkaSDatumem
    Dim List_PoHranicnimDatumu As New CPohColCastkaSDatumem
    Dim CastkaSDatumem As CPohCastkaSDatumem
    For Each CastkaSDatumem In Me
      ' An item dated exactly on the cutoff date falls into the first part. With cutoff 31 March,
      ' an item on 31 March with priority 5 comes before an item on 1 April with priority 0.
      If CastkaSDatumem.Datum <= HranicniDatum Then
        List_DoHranicnihoDatumu.Add(CastkaSDatumem)
      Else
        List_PoHranicnimDatumu.Add(CastkaSDatumem)
      End If
    Next
    List_DoHranicnihoDatumu.SeraditDlePriorityVzestupneDleDatumuVzestupne()
    List_PoHranicnimDatumu.SeraditDleDatumuVzestupne()
    ' Clearing happens only after both parts are sorted, because the loop above still reads this
    ' list.
    Me.Clear()
    For Each CastkaSDatumem In List_DoHranicnihoDatumu
      Me.Add(CastkaSDatumem)
    Next
    For Each CastkaSDatumem In List_PoHranicnimDatumu
      Me.Add(CastkaSDatumem)
    Next
  End Sub
  ''' <summary>
  ''' Clears the list, then wraps each installment using zapl_cast as the amount and dat_spl as the
  ''' date. Priorita stays at its default of 0, so priority sorting falls back to date.
  ''' </summary>
  Public Sub NaplnitSeZeSeznamuSplatek(ByVal SezSplatek As CPohSplatkaSez)
    Me.Clear()
    For Each Splatka As CPohSplatka In SezSplatek
      Dim CastkaSDatumem As New CPohCastkaSDatumem
      CastkaSDatumem.Castka = Splatka.zapl_cast
      CastkaSDatumem.Datum = Splatka.dat_spl
      CastkaSDatumem.Id = Splatka.id
      ' Each entry starts with nothing dissolved, so its whole amount is still open.
      CastkaSDatumem.RozpustenaCastka = 0
      CastkaSDatumem.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.Splatka
      CastkaSDatumem.Objekt = Splatka
      Me.Add(CastkaSDatumem)
    Next
  End Sub
  ''' <summary>
  ''' Works like the installment filler, but uses PredepsanaCastka as the amount and marks every
  ''' entry as an ordinary prescription.
  ''' </summary>
  Public Sub NaplnitSeZeSeznamuPredpisu(ByVal SezPredpisu As CPredpisSez)
    Me.Clear()
    For Each Predpis As CPredpis In SezPredpisu
      Dim CastkaSDatumem As New CPohCastkaSDatumem
      CastkaSDatumem.Castka = Predpis.PredepsanaCastka
      CastkaSDatumem.Datum = Predpis.dat_spl
      CastkaSDatumem.Id = Predpis.Id
      CastkaSDatumem.RozpustenaCastka = 0
      CastkaSDatumem.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.PredpisBezny
      CastkaSDatumem.Objekt = Predpis
      Me.Add(CastkaSDatumem)
    Next
  End Sub
  ''' <summary>
  ''' Vrati item nalezeny podle daneho Id. Pokud je nastaven parametr VyjimkuPriNenalezeni, pri nenalezeni polozky hodi vyjimku. 
  ''' </summary>
  Public Function DatItemDleId(ByVal Id As Long, ByVal VyjimkuPriNenalezeni As Boolean) As CPohCastkaSDatumem
    ' Returns the first item whose Id matches. When none matches, it returns Nothing unless the
    ' flag asks for an exception.
    DatItemDleId = Nothing
    For Each It As CPohCastkaSDatumem In Me
      If It.Id = Id Then
        DatItemDleId = It
        Exit Function
      End If
    Next
    If VyjimkuPriNenalezeni Then
      Throw New Exception("CPohColCastkaSDatumem.DatItemDleId: Nenalezen zaznam id=" & Id & ".")
    End If
  End Function
End Class
