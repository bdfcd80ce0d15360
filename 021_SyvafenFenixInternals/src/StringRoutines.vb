' Static string helpers for emptiness and blank tests, prefix and suffix checks, enclosing and
' unenclosing text in symbol pairs, stripping bracketed parts and building "name = value" text.
' Several helpers add their arguments to a thrown exception's Data and rethrow.
' RemoveBracketedText chains RemoveEnclosedText, and FormatNameValue passes non-string values to
' VariantConvertor.ConvertToString.
Imports System.Linq
Imports Syvafen.Fenix.Utilities.Text

Public Class StringRoutines

    Const className = "StringRoutines"

    Public Shared ReadOnly Property EmptyString As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Nothing throws here because Length is read directly, while IsNotEmpty treats Nothing as
    ''' empty.
    ''' </summary>
    Public Shared Function IsEmpty(value As String) As Boolean
        Return value.Length = 0
    End Function

    Public Shared Function IsNotEmpty(value As String) As Boolean
        Return Not String.IsNullOrEmpty(value)
    End Function

    Public Shared Function IsBlank(value As String) As Boolean
        ' Only spaces are trimmed, so text made of tabs or line breaks is not blank.
        IsBlank = String.IsNullOrEmpty(value) OrElse String.IsNullOrEmpty(value.Trim(" "c))
    End Function

    Public Shared Function IsNotBlank(value As String) As Boolean
        Return Not IsBlank(value)
    End Function

    Public Shared Function EndsWith( _
           ByVal text As String, _
           ByVal expectedEnd As String) As Boolean
        Try
            ' Right returns the whole text when it is shorter than expectedEnd, so "ab" never ends
            ' with "abc". A Nothing expectedEnd throws on Length.
            Return Right(text, expectedEnd.Length) = expectedEnd
        Catch e As Exception
            e.Data.Add("text", text)
            e.Data.Add("expectedEnd", expectedEnd)
            Throw
        End Try
    End Function

    Public Shared Function StartsWith( _
           ByVal text As String, _
           ByVal expectedStart As String) As Boolean
        Try
            Return Left(text, expectedStart.Length) = expectedStart
        Catch e As Exception
            e.Data.Add("text", text)
            e.Data.Add("expectedStart", expectedStart)
            Throw
        End Try
    End Function

    Public Shared Function Enclose(text As String, enclosing As String) As String
        Return enclosing + text + enclosing
    End Function

    Public Shared Function EncloseWithQuotes(text As String) As String
        Return Enclose(text, """")
    End Function

    Public Shared Function EncloseWithPairSymbols(textToEnclose As String, leftEnclosing As String, rightEnclosing As String) As String
        Return leftEnclosing + textToEnclose + rightEnclosing
    End Function

    Public Shared Function EncloseWithBrackets(text As String) As String
        Return EncloseWithPairSymbols(text, "[", "]")
    End Function

    Public Shared Function EncloseWithParentheses(text As String) As String
        Return EncloseWithPairSymbols(text, "(", ")")
    End Function

    Public Shared Function EncloseWithOneSpace(text As String) As String
        ' All surrounding whitespace is trimmed first, so "  a " becomes " a " with exactly one
        ' space on each side.
        Return New String(" "c, 1) & text.Trim() & New String(" "c, 1)
    End Function

    Public Shared Function MakeNotNull(value As String) As String
        Return IIf(String.IsNullOrEmpty(value), String.Empty, value).ToString()
    End Function

    Public Shared Function MakeNotNull(value As Object) As String
        ' Nothing gives "", and any other object gives its ToString text.
        Return IIf(value Is Nothing, String.Empty, value).ToString()
    End Function

    Public Shared Function UnEnclosePairSymbols( _
           text As String, leftEnclosing As String, rightEnclosing As String) As String
        ' Nothing or empty text comes back as given. Nothing symbols become "", which always
        ' match.
        If String.IsNullOrEmpty(text) Then
            Return text
        Else
            Return unEnclosePairSymbolsWithoutArgumentChecks(text, _
                                                             MakeNotNull(leftEnclosing), _
                                                             MakeNotNull(rightEnclosing))
        End If
    End Function

    Private Shared Function unEnclosePairSymbolsWithoutArgumentChecks( _
           text As String, leftEnclosing As String, rightEnclosing As String) As String
        ' The length check stops overlapping ends from being cut, so "[" with "[" and "[" is
        ' returned whole instead of failing in Substring.
        If text.StartsWith(leftEnclosing) And text.EndsWith(rightEnclosing) _
            And text.Length >= leftEnclosing.Length + rightEnclosing.Length Then
            Return text.Substring(leftEnclosing.Length, _
                                  text.Length - (leftEnclosing.Length + rightEnclosing.Length))
        Else
            Return text
        End If
    End Function

    ''' <summary>
    ''' Positions are 1-based, and 0 means not found. Each pass cuts from the first left symbol
    ''' through the first right symbol at or after it and repeats while both are still present.
    ''' </summary>
    Public Shared Function RemoveEnclosedText( _
           text As String, _
           leftEnclosing As String, _
           rightEnclosing As String) As String
        Dim leftPosition As Integer = text.IndexOf(leftEnclosing) + 1
        ' The right symbol is searched from the left symbol's index, so a closing symbol that
        ' comes before the opening one is ignored.
        Dim rightPosition As Integer = text.IndexOf(rightEnclosing, Math.Max(leftPosition - 1, 0)) + 1
        Dim prefix, suffix As String
        Do While leftPosition * rightPosition > 0
            prefix = Left(text, leftPosition - 1)
            suffix = Mid(text, rightPosition + 1)
            ' When the cut leaves spaces on both sides, or only spaces after it, trailing
            ' whitespace of the prefix is dropped. So "a (b) c" gives "a c", and "x (y)" gives
            ' "x".
            If (EndsWith(prefix, New String(" "c, 1)) _
                And StartsWith(suffix, New String(" "c, 1))) _
                Or IsBlank(suffix) Then
                prefix = prefix.TrimEnd(New Char() {})
                suffix = suffix.TrimEnd(New Char() {})
            End If
            text = prefix + suffix
            leftPosition = text.IndexOf(leftEnclosing) + 1
            rightPosition = text.IndexOf(rightEnclosing, Math.Max(leftPosition - 1, 0)) + 1
        Loop
        Return text
    End Function

    Public Shared Function RemoveBracketedText( _
           ByVal text As String) As String
        Try
            ' Parentheses are removed first, then square brackets, then braces, and each pass
            ' removes every pair of its kind.
            Return StringRoutines.RemoveEnclosedText( _
                    StringRoutines.RemoveEnclosedText( _
                     StringRoutines.RemoveEnclosedText(text, "(", ")"), _
                    "[", "]"), _
                   "{", "}")
        Catch e As Exception
            e.Data.Add("text", text)
            Throw
        End Try
    End Function

    Public Shared Function Contains( _
           ByVal text As String, _
           ByVal searchForSubstring As String) As Boolean
        ' Empty or Nothing text gives False before the search string is used.
        Return If(String.IsNullOrEmpty(text), False, text.Contains(searchForSubstring))
    End Function

    Public Shared Function EqualsCaseInsensitive(valueOne As String, valueTwo As String) As Boolean
        ' Both sides are upper-cased in the current culture, and Nothing on either side throws.
        Return valueOne.ToUpper = valueTwo.ToUpper
    End Function

    Public Shared Function RemoveSubstring(from As String, substringToRemove As String) As String
        ' An empty or Nothing substring returns the text unchanged, since String.Replace rejects
        ' it.
        Return If(String.IsNullOrEmpty(substringToRemove), from, from.Replace(substringToRemove, String.Empty))
    End Function

    Public Shared Function FormatName(singleWordName As String) As String
        With New TextBuilder()
            ' The first character goes to AppendUpperCased and the rest, from position 2, goes to
            ' AppendLowerCased. Left and Mid give "" when the text is too short.
            .AppendUpperCased(Left(singleWordName, 1))
            .AppendLowerCased(Mid(singleWordName, 2))
            Return .ToString()
        End With
    End Function

    Public Shared Function FormatNameValue(name As String, value As Object) As String
        Try
            Dim valueAsString As String = ""
            ' Strings are quoted and everything else is described by VariantConvertor, so ("id",
            ' "x") gives id = "x" and ("n", 5) gives n = 5.
            valueAsString = convertValueToString(value)
            Return name & " = " & valueAsString
        Catch e As Exception
            e.Data.Add("name", name)
            Throw
        End Try
    End Function

    Private Shared Function convertValueToString(value As Object) As String
        ' Nothing has VarType vbObject, so it reaches the converter and becomes "Nothing".
        If VarType(value) = vbString Then
            Return EncloseWithQuotes(CStr(value))
        Else
            With New VariantConvertor()
                Return .ConvertToString(value)
            End With
        End If
    End Function

End Class
