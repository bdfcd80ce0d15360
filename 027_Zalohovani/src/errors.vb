' Builds error texts from the current Visual Basic error state: FormatErrMessage joins
' FormatErrDescription, which puts a resource string before the error number, description and
' quoted "[assembly].function" location, with FormatErrSource, which chains that location to an
' earlier source.
Imports vb = Microsoft.VisualBasic

Module errors
    Public Const ERR_UNEXPECTED As Short = 1

    Public Function FormatErrDescription(ByVal catchedErr As vb.ErrObject, _
                                         ByVal functionName As String) As String

        Return My.Resources.str101 &
               " -> " &
               vb.Trim(vb.Err.Number) & " - " & _
               vb.Err.Description & " -> """ & _
               "[" & My.Application.Info.AssemblyName & "]." & functionName & """."

    End Function

    Public Function FormatErrSource(ByVal functionName As String, _
                                    ByVal sourceErr As vb.ErrObject) As String

        Dim source As String = "[" & My.Application.Info.AssemblyName & "]." & functionName

        ' With Nothing, the source is only the bracketed assembly name and function, such as
        ' "[App].Save".
        If (Not sourceErr Is Nothing) Then
            source = source & "->" & vbNewLine & sourceErr.Source
        End If

        Return source

    End Function

    Public Function FormatErrMessage(ByVal functionName As String, _
                                     ByVal sourceErr As vb.ErrObject) As String

        Dim message As String

        ' A blank line separates the description from the "(Zdroj: ...)" source part.
        message = FormatErrDescription(sourceErr, functionName) & vbNewLine & vbNewLine & "(Zdroj: " & FormatErrSource(functionName, vb.Err) & ")"

        Return message

    End Function
End Module
