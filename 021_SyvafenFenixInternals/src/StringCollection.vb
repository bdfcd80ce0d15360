Option Explicit On 
Option Strict On

Imports Syvafen.Fenix.Utilities.Text

''' <summary>
''' Wraps a VB Collection, so indices are 1-based and keys must be unique.
''' </summary>
Public Class StringCollection : Implements IEnumerable
    Private mValues As New Collection

#Region "Members"
    Default Public ReadOnly Property Item(ByVal key As String) As String
        Get
            Return CType(mValues.Item(key), String)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal index As Int32) As String
        Get
            Return CType(mValues.Item(index), String)
        End Get
    End Property
    Public ReadOnly Property Count() As Int32
        Get
            Return mValues.Count
        End Get
    End Property
#End Region

#Region "Methods"
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mValues.GetEnumerator
    End Function
    ''' <summary>
    ''' Clear swaps in a new inner collection. Enumerators taken before the call keep walking the
    ''' old one.
    ''' </summary>
    Public Sub Clear()
        mValues = Nothing
        mValues = New Collection
    End Sub
    Public Sub Add(ByVal value As String, Optional ByVal key As String = "")
        If String.IsNullOrEmpty(key) Then
            mValues.Add(value)
        Else
            mValues.Add(value, key)
        End If
    End Sub
    ''' <summary>
    ''' beforeIndex is 1-based and must lie within 1..Count. The value and index are attached to the
    ''' exception before rethrow.
    ''' </summary>
    Public Sub AddBefore(ByVal value As String, ByVal beforeIndex As Int32)
        Try
            mValues.Add(value, , beforeIndex)
        Catch ex As Exception
            ex.Data.Add("value", value)
            ex.Data.Add("beforeIndex", Str(beforeIndex).Trim)
            Throw
        End Try
    End Sub
    Public Sub AddIfNotBlank(ByVal value As String, Optional ByVal key As String = "")
        If value.IsNotBlank Then
            Me.Add(value, key)
        End If
    End Sub
    ''' <summary>
    ''' Nothing adds no items. Only values are copied and keys are dropped, so keyed lookups on the
    ''' source have no match here.
    ''' </summary>
    Public Sub AddValues(ByVal values As StringCollection)
        Dim valueIndex As Int32
        Try
            If values Is Nothing Then
                Exit Sub
            End If
            With values
                For valueIndex = 1 To .Count
                    Me.Add(.Item(valueIndex))
                Next
            End With
        Catch ex As Exception
            ex.Data.Add("valueIndex", valueIndex)
            Throw
        End Try
    End Sub
    Public Function IsEmpty() As Boolean
        Return Me.Count = 0
    End Function
    Public Sub Remove(ByVal key As String)
        mValues.Remove(key)
    End Sub
    Public Sub Remove(ByVal index As Int32)
        mValues.Remove(index)
    End Sub
    ''' <summary>
    ''' Linear scan. If nothing matches, the function ends without Return and yields False.
    ''' </summary>
    Public Function Contains(ByVal value As String) As Boolean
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
            result.Append(Item(i))
        Next i
        Return result.ToString
    End Function
    ''' <summary>
    ''' Returns a new collection without keys and leaves this one unchanged. String.Replace throws
    ''' an ArgumentException when toFind is empty.
    ''' </summary>
    Public Function ReplaceForEach(ByVal toFind As String, ByVal replaceWith As String) As StringCollection
        Dim result As New StringCollection
        For i As Int32 = 1 To Count
            result.Add(Item(i).Replace(toFind, replaceWith))
        Next i
        Return result
    End Function

#End Region
End Class
