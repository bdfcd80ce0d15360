Option Explicit On
Option Strict On

Imports Syvafen.Fenix.Utilities.Text

''' <summary>
''' Wraps a VB Collection, so indices are 1-based and a duplicate key throws an ArgumentException.
''' </summary>
Public Class LongCollection : Implements IEnumerable
    Private Const className As String = "LongCollection"
    Private mValues As New Collection

    ''' <summary>
    ''' An empty or Nothing key adds the value without a key, so it can be reached only by index.
    ''' </summary>
    Public Sub Add(ByVal value As Int32, Optional ByVal key As String = "")
        If String.IsNullOrEmpty(key) Then
            mValues.Add(value)
        Else
            mValues.Add(value, key)
        End If
    End Sub
    Default Public ReadOnly Property Item(ByVal index As Int32) As Int32
        Get
            Return CType(mValues.Item(index), Int32)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal key As String) As Int32
        Get
            Return CType(mValues.Item(key), Int32)
        End Get
    End Property
    Public ReadOnly Property Count() As Int32
        Get
            Return mValues.Count
        End Get
    End Property

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mValues.GetEnumerator
    End Function
    Public Sub Remove(ByVal index As Int32)
        mValues.Remove(index)
    End Sub
    Public Sub Remove(ByVal key As String)
        mValues.Remove(key)
    End Sub
    ''' <summary>
    ''' Linear scan. If nothing matches, the function ends without Return and yields False.
    ''' </summary>
    Public Function Contains(ByVal value As Int32) As Boolean
        Try
            For i As Int32 = 1 To mValues.Count
                If value = Me.Item(i) Then
                    Return True
                End If
            Next i
        Catch ex As Exception
            ex.Data.Add("value", value)
            Throw
        End Try
    End Function
    Public Function ToString(Optional ByVal separator As String = "") As String
        Dim result As New TextBuilder
        For i As Int32 = 1 To Count
            result.AppendIfMeContainsText(separator)
            ' Str puts a leading space before non-negative numbers, for example Str(5) is " 5",
            ' hence Trim.
            result.Append(Str(Item(i)).Trim)
        Next i
        Return result.ToString
    End Function
    ''' <summary>
    ''' Nothing adds no items. Every value is added without a key.
    ''' </summary>
    Public Sub FillFromArray(ByVal longValueArray() As Int32)
        Dim arrayRutiny As New ArrayRoutines

        If arrayRutiny.IsEmpty(longValueArray) Then
            Exit Sub
        End If

        For Each longValue As Int32 In longValueArray
            Add(longValue, "")
        Next
    End Sub
End Class
