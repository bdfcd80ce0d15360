Option Strict On
Option Explicit On

Imports System.Runtime.CompilerServices

''' <summary>
''' The StringRoutines functions that the part calls as String extensions.
''' </summary>
Friend Module StringExtensions

    <Extension()>
    Public Function IsBlank(value As String) As Boolean
        Return StringRoutines.IsBlank(value)
    End Function

    <Extension()>
    Public Function IsNotBlank(value As String) As Boolean
        Return StringRoutines.IsNotBlank(value)
    End Function

    <Extension()>
    Public Function EncloseWithQuotes(text As String) As String
        Return StringRoutines.EncloseWithQuotes(text)
    End Function

    <Extension()>
    Public Function RemoveSubstring(from As String, substringToRemove As String) As String
        Return StringRoutines.RemoveSubstring(from, substringToRemove)
    End Function

End Module
