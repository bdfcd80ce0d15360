''' <summary>
''' Collects text in one string field, adding tab indentation and line breaks on request. AppendLine
''' and AppendParagraph put vbNewLine before new text only when the builder already holds text, so
''' the first line gets no leading break. Paragraph methods build their text in a separate
''' TextBuilder, indent every line there with IncreaseIndentation, and then append the finished
''' block. Errors are caught and raised again through ErrData or UnexpectedError with the method
''' name.
''' </summary>
Friend Class TextBuilder

    Private Const className As String = "TextBuilder"

    Private Const indentationString = vbTab

    ''' <summary>
    ''' Starts as Nothing; IsEmpty treats that and "" the same, since Len of both is 0.
    ''' </summary>
    Private mValue As String

    Public Function IsEmpty() As Boolean
        On Error GoTo Err_

        IsEmpty = StringRoutines.Instance.IsEmpty(mValue)
        Exit Function
Err_:
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("TextBuilder.IsEmpty")
    End Function

    Public Sub AppendLine(text As String, Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        ' Example: AppendLine("a") then AppendLine("b", 1) gives "a", a line break, a tab and "b".
        If Not IsEmpty() Then AppendNewLine()
        Call Append(text, indentLevel)
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.AppendLine")
        End With
    End Sub

    Private Sub appendIndentation(indentLevel As Int16)
        On Error GoTo Err_

        If indentLevel > 0 Then
            ' One tab is added per level, e.g. level 2 adds two tabs; zero or negative levels add
            ' nothing.
            Call Append(New String(indentationString, indentLevel))
        End If
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.appendIndentation")
        End With
    End Sub

    Public Sub Append(text As String, Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        appendIndentation(indentLevel)
        mValue = mValue & text
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.Append")
        End With
    End Sub

    Public Sub AppendNewLine(Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        ' The indentation follows the break, so it prefixes whatever is appended next.
        Call Append(vbNewLine)
        Call appendIndentation(indentLevel)
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.AppendNewLine")
        End With
    End Sub

    Private Sub appendNewLineIfNotEmpty()
        On Error GoTo Err_

        If Not IsEmpty() Then AppendNewLine()
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.appendNewLineIfNotEmpty")
        End With
    End Sub

    Public Sub AppendSeparatedArrayValues(separator As String, ByRef values() As Object)
        On Error GoTo Err_

        Dim appendValues As String
        appendValues = BuildSeparatedValuesString(separator, values)
        Call Append(appendValues)
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.AppendSeparatedArrayValues")
        End With
    End Sub

    Public Function BuildSeparatedValuesString(separator As String, ByRef values() As Object) As String
        On Error GoTo Err_

        Dim result As String
        result = String.Empty

        Dim i As Int16
        ' The separator goes only between elements, e.g. {1, "x", 2} with "," gives "1,x,2"; an
        ' empty array skips the loop and gives an empty string.
        For i = LBound(values) To UBound(values)
            If i > LBound(values) Then
                result = result & separator
            End If
            result = result & values(i)
        Next i

        BuildSeparatedValuesString = result
        Exit Function
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.BuildSeparatedValuesString")
        End With
    End Function

    Public Sub AppendSpace()
        mValue = mValue & Space(1)
    End Sub

    Public Sub AppendTab()
        mValue = mValue & vbTab
    End Sub

    Public Sub AppendNameValue(name As String, value As Object, Optional separator As String = " = ")
        On Error GoTo Err_

        With New VariantConvertor
            ' Unlike StringRoutines.FormatNameValue, strings are not quoted here, because
            ' VariantConvertor returns them with CStr.
            Call Append(name & separator & .ToString_Renamed(value))
        End With
        Exit Sub
Err_:
        With New UnexpectedError
            Call .RaiseCurrentErrorAsUnexpected("TextBuilder.AppendNameValue")
        End With
    End Sub

    Public Sub AppendNameValueLine(name As String, value As Object, Optional separator As String = " = ", Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        ' The break is added even when the builder is empty, unlike AppendLine, so the first
        ' name-value line starts on a new line.
        Call AppendNewLine(indentLevel)
        Call AppendNameValue(name, value, separator)
        Exit Sub
Err_:
        With New UnexpectedError
            Call .RaiseCurrentErrorAsUnexpected("TextBuilder.AppendNameValueLine")
        End With
    End Sub

    Public Sub AppendIfMeContainsText(appendedText As String)
        On Error GoTo Err_

        ' This is used as a delimiter step: the text is added only after something is already
        ' there.
        If Not IsEmpty() Then
            Call Append(appendedText)
        End If
        Exit Sub
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("TextBuilder.AppendIfMeContainsText")
        End With
    End Sub

    Public Sub AppendIfNotBlank(value As String)
        On Error GoTo Err_

        If StringRoutines.Instance.IsNotBlank(value) Then
            Call Append(value)
        End If
        Exit Sub

Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("TextBuilder.AppendIfNotBlank")
        End With
    End Sub

    Public Sub IncreaseIndentation(indentLevelAddition As Int16)
        On Error GoTo Err_

        Dim indent As String

        If indentLevelAddition > 0 Then
            indent = New String(indentationString, indentLevelAddition)
            ' The first line has no preceding break, so it gets its indent here; the Replace then
            ' indents every later line, e.g. "a", a break and "b" at level 1 become a tab and "a",
            ' a break, then a tab and "b". An empty builder ends up holding just the indent.
            mValue = indent & mValue
            mValue = Replace(mValue, vbNewLine, vbNewLine & indent)
        End If

        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.IncreaseIndentation")
        End With
    End Sub

    Public Sub Clear()
        mValue = ""
    End Sub

    Public Overrides Function ToString() As String
        ToString = mValue
    End Function

    Public Sub AppendParagraph(text As String, Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        Dim paragraph As New TextBuilder
        With paragraph
            Call .Append(text)
            Call .IncreaseIndentation(indentLevel)
        End With
        ' The indented paragraph is separated from earlier content by one break, and gets none
        ' when the builder was empty.
        Call appendNewLineIfNotEmpty()
        Call Append(paragraph.ToString)
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.AppendParagraph")
        End With
    End Sub

    Public Sub AppendTextBuilder(toAppend As TextBuilder, Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        ' A Nothing builder is skipped, adding neither a break nor text.
        If Not toAppend Is Nothing Then
            Call AppendParagraph(toAppend.ToString, indentLevel)
        End If
        Exit Sub
Err_:
        With New ErrData
            Call .FillWithCurrentErr
            Call .RaiseAsInternalError("TextBuilder.AppendTextBuilder")
        End With
    End Sub

    Public Sub AppendOptionalPartsDelimited(First As String, Delimiter As String, Second_Renamed As String, Optional indentLevel As Int16 = 0)
        On Error GoTo Err_

        Dim parts As New TextBuilder
        ' The delimiter appears only when both parts are non-blank, e.g. "A", ", ", "B" gives "A,
        ' B", while a blank first part gives just "B" and a blank second part just "A". When both
        ' are blank, the empty block still adds a line break if the builder already has text.
        With parts
            Call .AppendIfNotBlank(First)
            If StringRoutines.Instance.IsNotBlank(Second_Renamed) Then
                Call .AppendIfMeContainsText(Delimiter)
                Call .Append(Second_Renamed)
            End If
        End With
        AppendTextBuilder(parts, indentLevel)

        Exit Sub
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("TextBuilder.AppendOptionalPartsDelimited")
        End With
    End Sub

    Public Sub AppendUpperCased(text As String)
        On Error GoTo Err_

        Call Append(UCase(text))
        Exit Sub
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("TextBuilder.AppendUpperCased", StringRoutines.Instance.FormatNameValue("text", text))
        End With
    End Sub

    Public Sub AppendLowerCased(text As String)
        On Error GoTo Err_

        Call Append(LCase(text))
        Exit Sub
Err_:
        With New UnexpectedError
            Call .SaveCurrentError
            Call .RaiseSavedErrorAsUnexpected("TextBuilder.AppendLowerCased", StringRoutines.Instance.FormatNameValue("text", text))
        End With
    End Sub

End Class
