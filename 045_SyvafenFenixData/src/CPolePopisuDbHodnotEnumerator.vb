' Enumerates the descriptions in a CPolePopisuDbHodnot by index through DatPopis, so it lets
' callers use For Each over them. The index starts at -1, so the first MoveNext lands on position
' 0.
Imports System.Collections.Generic

Public Class CPolePopisuDbHodnotEnumerator : Implements IEnumerator(Of CPopisDbHodnoty)
  Private mPole As CPolePopisuDbHodnot
  Private mAktualniIndex As Integer

  Public ReadOnly Property Current() As CPopisDbHodnoty Implements IEnumerator(Of CPopisDbHodnoty).Current
    Get
      ' Reading Current before the first MoveNext would ask DatPopis for index -1.
      Return Me.mPole.DatPopis(Me.mAktualniIndex)
    End Get
  End Property

  Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements IEnumerator.Current
    Get
      Return Me.Current
    End Get
  End Property

  Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
    Me.mAktualniIndex += 1
    ' Example: with two descriptions, MoveNext returns True at index 0, True at 1 and False at 2.
    ' A Nothing collection yields no items.
    Return Me.mPole IsNot Nothing AndAlso Me.mAktualniIndex < Me.mPole.DatPocetHodnot
  End Function

  Public Sub Reset() Implements IEnumerator.Reset
    Me.mAktualniIndex = -1
  End Sub

  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    ' No resources are held, so disposing only sets the flag.
    If Not Me.disposedValue Then
    End If
    Me.disposedValue = True
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code. Put cleanup code in Dispose(disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Public Sub New(ByRef aPole As CPolePopisuDbHodnot)
    ' Only the reference is kept, so the enumeration follows any changes to the collection.
    Me.mPole = aPole
    Me.Reset()
  End Sub
End Class
