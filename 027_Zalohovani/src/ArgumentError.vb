''' <summary>
''' Raises VB-style errors through Err.Raise with code vbObjectError + 514 for invalid arguments.
''' The message text comes from ErrorRoutines.BuildUnexpectedValueErrorDescription, followed by an
''' expected-value line. Each Must* check first validates its own name parameters. A failure there
''' lands in the local handler and is re-raised through ErrData as an internal error. The caller's
''' bad argument is raised only after that handler is switched off, so it reaches the caller
''' unwrapped.
''' </summary>
Friend Class ArgumentError
    Private Const className = "ArgumentError"
    Private Const StringArgumentIsBlankDetail = "Argument nesmí být nevyplněný řetězec"


    Public Sub RaiseArgumentIsNothingError(ByVal argumentName As String, ByVal sourceFunctionName As String)
        Dim description As String

        description = BuildArgumentIsNothingDescription(argumentName, sourceFunctionName)
        ' Both raise paths use the same error number, so only the description tells a Nothing
        ' argument from any other bad value.
        Err.Raise(vbObjectError + 514, sourceFunctionName, description)
    End Sub

    Public Sub RaiseArgumentError(ByVal argumentName As String, ByVal argumentValue As String,
                                  ByVal expectedValueDescription As String, ByVal sourceFunctionName As String)
        Dim description As String

        description = BuildArgumentErrorDescription(argumentName, argumentValue, expectedValueDescription, sourceFunctionName)
        Err.Raise(vbObjectError + 514, sourceFunctionName, description)
    End Sub

    Public Function BuildArgumentErrorDescription(ByVal argumentName As String, ByVal argumentValue As String,
                             ByVal expectedValueDescription As String, ByVal sourceFunctionName As String) As String
        Dim expectedDescription As String
        Dim errorRoutines As ErrorRoutines
        Dim description As String

        ' Example: an expected text of X adds a second line "[Očekáváno: X]" below the
        ' unexpected-value text.
        expectedDescription = "[Očekáváno: " + expectedValueDescription + "]"
        errorRoutines = New ErrorRoutines
        description = errorRoutines.BuildUnexpectedValueErrorDescription(
                      argumentValue, argumentName)
        description = description + vbNewLine + expectedDescription

        Return description
    End Function

    Public Function BuildArgumentIsNothingDescription(ByVal argumentName As String, ByVal functionName As String) As String
        Dim argError As ArgumentError
        Dim errorRoutines As ErrorRoutines

        ' Both names are checked before any text is built, and a blank one raises the blank-string
        ' error instead of returning a description.
        argError = New ArgumentError
        With argError
            .StringArgumentMustNotBeBlank(argumentName, NameOf(argumentName), "ArgumentError.BuildArgumentIsNothingDescription")
            .StringArgumentMustNotBeBlank(functionName, NameOf(functionName), "ArgumentError.BuildArgumentIsNothingDescription")
        End With


        errorRoutines = New ErrorRoutines
        ' The literal text "Nothing" is shown as the argument's value.
        Return errorRoutines.BuildUnexpectedValueErrorDescription("Nothing", argumentName)
    End Function

    Private Sub raiseStringArgumentIsEmptyError(ByVal argumentName As String, ByVal sourceFunctionName As String)
        RaiseArgumentError(argumentName, "[Prázdný řetězec]", "Argument nesmí být prázdný řetězec", sourceFunctionName)
    End Sub

    Public Sub StringArgumentMustNotBeEmpty(ByVal argumentValue As String, ByVal argumentName As String,
                                            ByVal sourceFunctionName As String)
        On Error GoTo procError

        ' A missing argumentName or sourceFunctionName is a misuse of this check itself. The error
        ' it raises jumps to procError and comes out as an internal error of this method.
        If String.IsNullOrEmpty(argumentName) Then raiseStringArgumentIsBlankError(NameOf(argumentName), argumentName, "ArgumentError.StringArgumentMustNotBeEmpty")
        If String.IsNullOrEmpty(sourceFunctionName) Then raiseStringArgumentIsBlankError(NameOf(sourceFunctionName), sourceFunctionName, "ArgumentError.StringArgumentMustNotBeEmpty")

        If String.IsNullOrEmpty(argumentValue) Then
            ' Turning the handler off first lets the empty-argument error reach the caller with
            ' its own number and description, instead of being caught at procError and wrapped.
            On Error GoTo 0
            raiseStringArgumentIsEmptyError(argumentName, sourceFunctionName)
        End If

        Exit Sub

procError:
        ' This handler is reached only by errors raised while it is active, that is, from the name
        ' checks above.
        With New ErrData
            .FillWithCurrentErr()
            .RaiseAsInternalError("ArgumentError.StringArgumentMustNotBeEmpty")
        End With
    End Sub

    Public Sub StringArgumentMustNotBeBlank(ByVal argumentValue As String, ByVal argumentName As String,
                                            ByVal sourceFunctionName As String)

        On Error GoTo procError

        If String.IsNullOrEmpty(argumentName) Then raiseStringArgumentIsBlankError(NameOf(argumentName), argumentName, "ArgumentError.StringArgumentMustNotBeBlank")
        If String.IsNullOrEmpty(sourceFunctionName) Then raiseStringArgumentIsBlankError(NameOf(sourceFunctionName), sourceFunctionName, "ArgumentError.StringArgumentMustNotBeBlank")

        ' This is the same test as in StringArgumentMustNotBeEmpty, but the description uses the
        ' blank-string wording and the actual value instead of a fixed empty-string marker.
        If String.IsNullOrEmpty(argumentValue) Then
            On Error GoTo 0
            raiseStringArgumentIsBlankError(argumentName, argumentValue, sourceFunctionName)
        End If

        Exit Sub

procError:
        With New ErrData
            .FillWithCurrentErr()
            .RaiseAsInternalError("ArgumentError.StringArgumentMustNotBeBlank")
        End With
    End Sub

    Public Sub ObjectArgumentMustNotBeNothing(ByVal argumentValue As Object, ByVal argumentName As String, ByVal sourceFunctionName As Object)
        On Error GoTo procError

        ' Only a Nothing reference fails, and the names are not checked here. With the handler
        ' off, a blank name comes out of BuildArgumentIsNothingDescription as a blank-string error
        ' raised straight to the caller.
        If argumentValue Is Nothing Then
            On Error GoTo 0
            RaiseArgumentIsNothingError(argumentName, CStr(sourceFunctionName))
        End If
        Exit Sub
procError:
        With New ErrData
            .FillWithCurrentErr()
            .RaiseAsInternalError("ArgumentError.ObjectArgumentMustNotBeNothing")
        End With
    End Sub

    Public Function BuildStringArgumentIsBlankErrorDescription(ByVal argumentName As String, ByVal argumentValue As String,
                                                               ByVal sourceFunctionName As String) As String
        Return BuildArgumentErrorDescription(argumentName, argumentValue, StringArgumentIsBlankDetail, sourceFunctionName)
    End Function

    Private Sub raiseStringArgumentIsBlankError(ByVal argumentName As String, ByVal argumentValue As String,
                                                ByVal sourceFunctionName As String)
        With New ErrorRoutines
            ' ErrorRoutines.BuildErrorSourceText combines the assembly name and the given function
            ' name into the error source, which is then converted with CStr.
            RaiseArgumentError(argumentName, argumentValue, StringArgumentIsBlankDetail, CStr(.BuildErrorSourceText(My.Application.Info.AssemblyName, sourceFunctionName)))
        End With
    End Sub
End Class
