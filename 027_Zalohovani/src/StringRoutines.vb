''' <summary>
''' Provides string checks, enclosing, trimming, padding and name-value formatting through one
''' shared instance that Instance creates on first read. Most methods catch any error and raise it
''' again through UnexpectedError with the method name and the argument text, so a failure inside a
''' nested call is wrapped again at each level. RemoveBracketedText runs RemoveEnclosedText three
''' times, and FormatNameValue hands non-string values to VariantConvertor. PadRight stores its
''' arguments in two fields that the private padding helpers read, so it sets them before calling
''' the helpers.
''' </summary>
Friend Class StringRoutines

    Private Shared mInstance As StringRoutines
    Public Shared ReadOnly Property Instance() As StringRoutines
        Get
            ' The instance is made on the first read, and the same one is returned afterwards.
            If mInstance Is Nothing Then mInstance = New StringRoutines
            Return mInstance
        End Get
    End Property

    Private Const className As String = "StringRoutines"

    Private Const mEmptyString As String = ""
    Public ReadOnly Property EmptyString() As String
        Get
            EmptyString = mEmptyString
        End Get
    End Property

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object; Len of Nothing is 0, so
    ''' Nothing counts as empty.
    ''' </summary>
    Public Function IsEmpty(value As String)
        IsEmpty = (Len(value) = 0)
    End Function

    Public Function IsNotEmpty(value As String)
        IsNotEmpty = Not IsEmpty(value)
    End Function

    ''' <summary>
    ''' Blank means empty after Trim, so "   " is blank while " a " is not.
    ''' </summary>
    Public Function IsBlank(value As String)
        IsBlank = IsEmpty(Trim(value))
    End Function

    Public Function IsNotBlank(value As String)
        IsNotBlank = Not IsBlank(value)
    End Function

    Public Function EndsWith(text As String, expectedEnd As String) As Boolean
        On Error GoTo Err_

        ' Right takes as many characters as expectedEnd has, e.g. text "abc" and "bc" compare "bc"
        ' with "bc"; an empty expectedEnd gives "" on both sides, so it always matches.
        EndsWith = (Right(text, Len(expectedEnd)) = expectedEnd)
        Exit Function
Err_:
        Dim details As String
        details = "text = """ & text & """ expectedEnd """ & expectedEnd & """"
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("StringRoutines.EndsWith", details)
    End Function

    Public Function StartsWith(text As String, expectedStart As String) As Boolean
        On Error GoTo Err_

        ' The same rule applies from the left: an empty expectedStart matches any text, which is
        ' why TrimStart guards against it.
        StartsWith = (Left(text, Len(expectedStart)) = expectedStart)
        Exit Function
Err_:
        Dim details As String
        details = "text = """ & text & """ expectedStart """ & expectedStart & """"
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("StringRoutines.StartsWith", details)
    End Function

    Public Function Enclose(text As String, enclosing As String) As String
        Enclose = enclosing & text & enclosing
    End Function

    Public Function EncloseWithQuotes(text As String) As String
        EncloseWithQuotes = Enclose(text, """")
    End Function

    Public Function EncloseWithApostrophes(text As String) As String
        EncloseWithApostrophes = Enclose(text, "'")
    End Function

    Public Function EncloseWithPairSymbols(textToEnclose As String, leftEnclosing As String, rightEnclosing As String) As String
        EncloseWithPairSymbols = leftEnclosing & textToEnclose & rightEnclosing
    End Function

    Public Function EncloseWithBrackets(text As String) As String
        EncloseWithBrackets = EncloseWithPairSymbols(text, "[", "]")
    End Function

    Public Function EncloseWithParentheses(text As String) As String
        EncloseWithParentheses = EncloseWithPairSymbols(text, "(", ")")
    End Function

    Public Function EncloseWithOneSpace(text As String) As String
        ' Surrounding spaces are trimmed before one space is added on each side, e.g. "  a "
        ' becomes " a ".
        EncloseWithOneSpace = Space(1) & Trim(text) & Space(1)
    End Function

    Public Function RemoveEnclosedText(text As String, leftEnclosing As String, rightEnclosing As String) As String
        On Error GoTo Err_

        Dim leftIndex As Int16
        leftIndex = InStr(text, leftEnclosing)
        Dim rightIndex As Int16
        ' The left delimiter is searched first and the right one only from that position on, so a
        ' right delimiter lying before the left one is ignored.
        rightIndex = InStr(Math.Max(leftIndex, 1), text, rightEnclosing)

        Dim leftPart As String
        Dim rightPart As String

        ' The product is positive only while a left delimiter has a right one at or after it.
        Do While leftIndex * rightIndex > 0
            ' Worked example with "a (b) c": leftIndex 3, rightIndex 5, leftPart "a " and
            ' rightPart " c". Both touch a space, so the left space is dropped and the result is
            ' "a c" rather than "a  c".
            leftPart = Left(text, leftIndex - 1)
            rightPart = Mid(text, rightIndex + 1)
            ' And binds tighter than Or, so trimming happens when both sides touch a space or when
            ' nothing but spaces follows the removed part, e.g. "a (b)" becomes "a".
            If EndsWith(leftPart, Space(1)) And StartsWith(rightPart, Space(1)) Or IsBlank(rightPart) Then
                leftPart = RTrim(leftPart)
                rightPart = RTrim(rightPart)
            End If
            text = leftPart & rightPart
            ' Each pass searches the shortened text again, pairing the first left delimiter with
            ' the first right one at or after it, so in "(a (b) c)" the first pass removes "(a
            ' (b)" and leaves " c)".
            leftIndex = InStr(text, leftEnclosing)
            rightIndex = InStr(Math.Max(leftIndex, 1), text, rightEnclosing)
        Loop

        RemoveEnclosedText = text
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.RemoveEnclosedText", "text = """ & text & """.")
        End With
    End Function

    Public Function RemoveBracketedText(text As String) As String
        On Error GoTo Err_

        Dim result As String

        ' The passes run in the order round, square, curly, each on the output of the previous
        ' one, e.g. "x (a) [b]" becomes "x".
        result = RemoveEnclosedText(text, "(", ")")
        result = RemoveEnclosedText(result, "[", "]")
        result = RemoveEnclosedText(result, "{", "}")

        RemoveBracketedText = result
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.RemoveBracketedText", "text = """ & text & """.")
        End With
    End Function

    Public Function Contains(text As String, searchForSubstring As String) As Boolean
        On Error GoTo Err_

        Contains = (InStr(text, searchForSubstring) > 0)
        Exit Function
Err_:
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("StringRoutines.Contains", "text = """ & text & """, searchForSubstring = """ & searchForSubstring & """.")
    End Function

    Public Function EqualsCaseInsensitive(valueOne As String, valueTwo As String) As Boolean
        On Error GoTo Err_

        ' Both sides are upper-cased before comparing, e.g. "Abc" equals "aBC".
        EqualsCaseInsensitive = (UCase(valueOne) = UCase(valueTwo))
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.EqualsCaseInsensitive")
        End With
    End Function

    Public Function RemoveSubstring(from As String, substringToRemove As String) As String
        RemoveSubstring = Replace(from, substringToRemove, "")
    End Function

    Public Function FormatName(singleWordName As String) As String
        On Error GoTo Err_

        ' The first character is upper-cased and the rest lower-cased, e.g. "pRAHA" gives "Praha";
        ' an empty name gives an empty result.
        Dim builder As New TextBuilder
        With builder
            .AppendUpperCased(Left(singleWordName, 1))
            .AppendLowerCased(Mid(singleWordName, 2))
        End With
        FormatName = builder.ToString
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.FormatName", Instance.FormatNameValue("singleWordName", singleWordName))
        End With
    End Function

    Public Function FormatNameValue(name As String, value As Object) As String
        On Error GoTo Err_

        Dim valueAsString As String
        ' Strings come back quoted and everything else goes through VariantConvertor, e.g. name
        ' "n" with 5 gives n = 5, and with "x" gives n = "x".
        valueAsString = convertValueToString(value)

        FormatNameValue = name & " = " & valueAsString
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.FormatNameValue", "name = """ & name & """")
        End With
    End Function

    Private Function convertValueToString(value As Object) As String
        On Error GoTo Err_

        With New VariantConvertor
            If VarType(value) = vbString Then
                convertValueToString = EncloseWithQuotes(CType(value, String))
            Else
                convertValueToString = .ToString_Renamed(value)
            End If
        End With
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.convertValueToString")
        End With
    End Function

    Public Function TrimStart(value As String, toRemove As String) As String
        On Error GoTo Err_

        Dim result As String
        result = value

        ' Without this guard, an empty toRemove would always match in StartsWith and the loop
        ' would never end.
        If Len(toRemove) > 0 Then
            ' Every leading repeat is removed, not just one, e.g. "--a" with "-" gives "a".
            Do While StartsWith(result, toRemove)
                result = Mid(result, 1 + Len(toRemove))
            Loop
        End If

        TrimStart = result
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.TrimStart", "value = """ & value & """, toRemove = """ & toRemove & """.")
        End With
    End Function

    Public Function TrimEnd(value As String, toRemove As String) As String
        On Error GoTo Err_

        Dim result As String
        result = value

        If Len(toRemove) > 0 Then
            Do While EndsWith(result, toRemove)
                ' Each pass cuts Len(toRemove) characters from the end, e.g. "a//" with "/" gives
                ' "a/" and then "a".
                result = Mid(result, 1, Len(result) - Len(toRemove))
            Loop
        End If
        TrimEnd = result
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.TrimEnd", "value = """ & value & """, toRemove = """ & toRemove & """.")
        End With
    End Function

    ''' <summary>
    ''' These two fields carry PadRight's arguments to paddingLength, so they hold the values of the
    ''' latest call.
    ''' </summary>
    Private mToPad As String
    Private mPadTotalLength As Int16
    Public Function PadRight(value As String, totalLength As Int16) As String
        ' Raised before the handler is set, so it reaches the caller unwrapped.
        If totalLength < 0 Then
            Err.Raise(InvalidOperationErrorNumber, "StringRoutines.PadRight", "Hodnota ""totalLength"" nesmí být záporné číslo [" & Trim(Str(totalLength)) & "].")
        End If

        On Error GoTo Err_

        mToPad = value
        mPadTotalLength = totalLength
        ' A value already at or over totalLength is returned unchanged and never cut, e.g.
        ' "abcdef" with 3 stays "abcdef", while "ab" with 5 gets three spaces.
        If paddingIsRequired() Then
            PadRight = value & paddingSpace()
        Else
            PadRight = value
        End If
        Exit Function
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("StringRoutines.PadRight", "value = """ & value & """, totalLength=" & Str(totalLength))
        End With
    End Function

    Private Function paddingIsRequired() As Boolean
        paddingIsRequired = (paddingLength() > 0)
    End Function

    Private Function paddingSpace() As String
        paddingSpace = Space(paddingLength())
    End Function

    Private Function paddingLength() As Int16
        ' The result can be negative when the value is longer than the target; paddingIsRequired
        ' checks for a positive length before paddingSpace is used.
        paddingLength = mPadTotalLength - Len(mToPad)
    End Function

End Class
