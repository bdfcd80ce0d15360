' Orders value arrays by a list of column descriptions, compared in the order they were added. The
' first description that finds a difference decides; equal values pass to the next one, and if all
' are equal the result is 0. Each description's DataInt selects the position in the value array,
' and its own Compare does the comparison.
Imports System.Collections.Generic
Public Class CPoleDbHodnotComparer
        Implements IComparer(Of CPoleDbHodnot)

    'Popisy udaju, podle kterych se porovnava.
    Private mPopisPorovnavanychHodnot As List(Of CPopisDbHodnoty)

    Public Function Compare(ByVal x As CPoleDbHodnot, ByVal y As CPoleDbHodnot) As Integer Implements IComparer(Of CPoleDbHodnot).Compare
        Return Me.Porovnat(x, y, 0)
    End Function

    ''' <summary>
    ''' Recursion depth is at most the number of criteria. With no criteria at all, every pair
    ''' compares equal.
    ''' </summary>
    Private Function Porovnat(ByVal x As CPoleDbHodnot, ByVal y As CPoleDbHodnot, ByVal OdIndexu As Integer) As Integer
        If OdIndexu > Me.mPopisPorovnavanychHodnot.Count - 1 Then
            Return 0
        End If

        Dim popis As CPopisDbHodnoty = Me.mPopisPorovnavanychHodnot(OdIndexu)
        Dim hodnotaX As CDbHodnota = x.DatHodnotu(popis.DataInt)
        Dim hodnotaY As CDbHodnota = y.DatHodnotu(popis.DataInt)
        Dim porovnani As Integer = popis.Compare(hodnotaX, hodnotaY)
        If porovnani = 0 Then
            Return Me.Porovnat(x, y, OdIndexu + 1)
        Else
            Return porovnani
        End If
    End Function

    Public Sub AddUdajProRazeni(ByVal RadiciKriterium As CPopisDbHodnoty)
        Me.mPopisPorovnavanychHodnot.Add(RadiciKriterium)
    End Sub

    Public Sub New()
        Me.mPopisPorovnavanychHodnot = New List(Of CPopisDbHodnoty)()
    End Sub
End Class
