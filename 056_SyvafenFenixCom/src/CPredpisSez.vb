' A COM-visible list of IPredpis items that re-exposes the List members through IPredpisSez, sorts
' by due date with the latest first, finds an item by its three-part identity, and flattens a tree
' of nested lists into its leaf items. Flattening walks each item's SezPodrizenychPredpisu
' recursively and appends to one shared result list, so leaves come out in depth-first order. The
' Data property holds any object the caller wants to attach to the list.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' Seznam předpisů
''' </summary>
<ComVisible(True), ClassInterface(ClassInterfaceType.None)> _
Public Class CPredpisSez

    Inherits List(Of IPredpis)
    Implements IPredpisSez

	''' <summary>
	''' Seřadí položky sestupně podle DataSplatnosti
	''' </summary>
	''' <remarks></remarks>
	Public Sub SortByDatumSplatnostiDescending() Implements IPredpisSez.SortByDatumSplatnostiDescending
		MyBase.Sort(AddressOf ComparePredpisByDatumSplatnostiDesc)
	End Sub

	''' <summary>
	''' Nothing sorts before any item. For two items the operands of CompareTo are swapped, which
	''' gives descending order: an item due in March comes before one due in January.
	''' </summary>
	Private Function ComparePredpisByDatumSplatnostiDesc(ByVal predpis1 As IPredpis, ByVal predpis2 As IPredpis) As Integer
		If predpis1 Is Nothing Then
			If predpis2 Is Nothing Then
				Return 0
			Else
				Return -1
			End If
		ElseIf predpis2 Is Nothing Then
			Return 1
		Else
			Return predpis2.DatumSplatnosti.CompareTo(predpis1.DatumSplatnosti)
		End If
	End Function
		
    Public Overloads Sub Add(ByRef item As IPredpis) Implements IPredpisSez.Add
		MyBase.Add(item)
	End Sub
	Public Shadows Sub Clear() Implements IPredpisSez.Clear
		MyBase.Clear()
	End Sub
    Public Shadows ReadOnly Property Count() As Integer Implements IPredpisSez.Count
		Get
			Return MyBase.Count
		End Get
	End Property
    Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As IPredpis Implements IPredpisSez.Item
		Get
			Return MyBase.Item(index)
		End Get
	End Property
	''' <summary>
	''' Linear scan that returns the first index where IdZaznamu, TypAplikace and
	''' TypObjektuVAplikaci all match, or -1 when none does.
	''' </summary>
	Public Function DatIndexPredpisu(ByVal aIdent As IPredpis_JednoznacnyIdentifikator) As Integer
		Dim Idx As Integer
		Dim Zaznam As IPredpis
		For Idx = 0 To Count - 1
			Zaznam = Item(Idx)
			If aIdent.IdZaznamu = Zaznam.Ident.IdZaznamu Then
				If aIdent.TypAplikace = Zaznam.Ident.TypAplikace Then
					If aIdent.TypObjektuVAplikaci = Zaznam.Ident.TypObjektuVAplikaci Then
						Return Idx
					End If
				End If
			End If
		Next
		Return -1
	End Function
    Public Shadows Sub RemoveAt(ByVal index As Integer) Implements IPredpisSez.RemoveAt
		MyBase.RemoveAt(index)
	End Sub

	''' <summary>
	''' Vrací nový seznam s hierarchiemi zajišťujícími strukturu
	''' převedenou do jedné úrovně, tedy na konečné předpisy,
	''' které již další dětské úrovně nemají.
	''' Vrací nový seznam vytvořený na žádost metodou.
	''' </summary>
	''' <returns>Nový seznam předpisů poslední úrovně</returns>
	Public Function DatSeznamPredpisuPosledniUrovneHierarchickehoStromu() As CPredpisSez Implements IPredpisSez.DatSeznamPredpisuPosledniUrovneHierarchickehoStromu
		Dim Sez As New CPredpisSez
		DoplnitSeznamOPredpisyPosledniUrovne(Sez)
		Return Sez
	End Function

	''' <summary>
	''' An item whose child list is Nothing or empty counts as a leaf and is added itself. Otherwise
	''' the recursion adds that item's leaves into the same Sez, and the parent is left out.
	''' Example: A with children B and C, where C has child D, yields B, D.
	''' </summary>
	Private Sub DoplnitSeznamOPredpisyPosledniUrovne(ByRef Sez As CPredpisSez)
		Dim predpis As IPredpis
		Dim Iter As IEnumerator
		If Sez Is Nothing Then Throw New Exception(
		 "(Sez Is Nothing)")

		Iter = MyBase.GetEnumerator

		While Iter.MoveNext
			predpis = CType(Iter.Current, IPredpis)

			If predpis.SezPodrizenychPredpisu Is Nothing Then
				Sez.Add(predpis)
			ElseIf predpis.SezPodrizenychPredpisu.Count <= 0 Then
				Sez.Add(predpis)
			Else
				predpis.SezPodrizenychPredpisu.DoplnitSeznamOPredpisyPosledniUrovne(Sez)
			End If

		End While
	End Sub

	''' <summary>
	''' DispId -4 marks this as the COM enumerator, which lets COM clients use For Each over the
	''' list.
	''' </summary>
	<DispId(-4)> _
	Public Overloads Function GetEnumerator() As IEnumerator Implements IPredpisSez.GetEnumerator
		Return MyBase.GetEnumerator()
	End Function
	Public Property Data() As Object Implements IPredpisSez.Data
		Get
			Return mData
		End Get
		Set(ByVal Value As Object)
			mData = Value
		End Set
	End Property


	Public Sub New()
		MyBase.New()
		mData = Nothing
	End Sub

	Private mData As Object

End Class
