' A COM-visible list of CTypAplTypDokl that re-exposes the List members through ITypAplTypDoklSez
' for COM clients. DatKlon builds a new list with a DatKlon copy of each item, in the same order,
' so editing the copy's items leaves this list's items unchanged.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices


<ComVisible(True), ClassInterface(ClassInterfaceType.None)> _
Public Class CTypAplTypDoklSez

    Inherits List(Of CTypAplTypDokl)
    Implements ITypAplTypDoklSez

    ''' <summary>
    ''' Returns the base List enumerator as a plain IEnumerator, the form the interface requires.
    ''' </summary>
    Public Overloads Function GetEnumerator() As IEnumerator Implements ITypAplTypDoklSez.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

    Public Overloads Sub Add(ByVal item As CTypAplTypDokl) Implements ITypAplTypDoklSez.Add
		MyBase.Add(item)
	End Sub

    Public Shadows Sub Clear() Implements ITypAplTypDoklSez.Clear
		MyBase.Clear()
	End Sub

	Public Shadows ReadOnly Property Count() As Integer Implements ITypAplTypDoklSez.Count
		Get
			Return MyBase.Count
		End Get
	End Property

	Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As CTypAplTypDokl Implements ITypAplTypDoklSez.Item
    	Get
			Return MyBase.Item(index)
		End Get
	End Property

    Public Shadows Sub RemoveAt(ByVal index As Integer) Implements ITypAplTypDoklSez.RemoveAt
		MyBase.RemoveAt(index)
	End Sub

    ''' <summary>
    ''' Vrací kopii objektu
    ''' </summary>
    ''' <returns>Kopie s kompletní hloubkou klonování</returns>
    Public Function DatKlon() As CTypAplTypDoklSez
		Dim item As CTypAplTypDokl
		Dim Ret As New CTypAplTypDoklSez

		For Each item In Me
			Ret.Add(item.DatKlon)
		Next

		Return Ret
	End Function

End Class
