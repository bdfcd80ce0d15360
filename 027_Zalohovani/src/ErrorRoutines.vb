Imports Syvafen.Fenix.Internals

''' <summary>
''' Composes the pieces of the Czech error texts: the error source, unexpected-error and
''' unexpected-value descriptions, and optional detail suffixes.
''' </summary>
Class ErrorRoutines

    ' ----------------------------------------------------------------------------------------------
    '  KONSTANTY
    ' ----------------------------------------------------------------------------------------------
    Private Const className As String = "ErrorRoutines"

    '================================================================================================================================================
    'Spočte a vrátí text, který označuje zdroj chyby
    '   appExeName...............název exe aplikace (vysoké úrovně)
    '   sourceFunctionName.......název funkce, ve které došlo k chybě
    '
    Function BuildErrorSourceText(ByVal appExeName As String, _
                                  ByVal sourceFunctionName As String)

        Dim str As String

        str = StringRoutines.Instance.EncloseWithBrackets(appExeName) & _
              "." & sourceFunctionName

        BuildErrorSourceText = str

    End Function

    '================================================================================================================================================
    'Spočte a vrátí text, který popisuje neočekávanou chybu
    '   errorNumber..............číslo chyby
    '   errorDescription.........text popisující chybové hlášení
    '   sourceFunctionName.......název funkce, ve které došlo k chybě
    '   appExeName...............název exe aplikace (vysoké úrovně)
    '
    Function BuildUnexpectedErrorDescription(ByVal errorNumber As Integer, _
                                             ByVal errorDescription As String, _
                                             ByVal sourceFunctionName As String, _
                                             ByVal appExeName As String) As String

        ' These checks run before On Error GoTo, so a blank argument is raised to the caller and
        ' never reaches errorHandler below. sourceFunctionName is not checked and may be blank.
        With New ArgumentError
            .StringArgumentMustNotBeBlank(errorDescription, "errorDescription", "ErrorRoutines.BuildUnexpectedErrorDescription")
            .StringArgumentMustNotBeBlank(appExeName, "appExeName", "ErrorRoutines.BuildUnexpectedErrorDescription")
        End With

        ' From here on, failures go to errorHandler. In the text built next, Trim removes the
        ' leading space that Str gives a non-negative number: Str(5) is " 5", so the text shows
        ' "5".
        On Error GoTo errorHandler

        'Zformátuje a vrátí text popisující aktuální chybu
        BuildUnexpectedErrorDescription = "Neočekávaná chyba " & Trim(Str(errorNumber)) & " - " & _
                    StringRoutines.Instance.EncloseWithQuotes(errorDescription) & " -> " & _
                    StringRoutines.Instance.EncloseWithQuotes(BuildErrorSourceText(appExeName, sourceFunctionName)) & _
                    "."

        Exit Function

errorHandler:
        ' The failure is reported under this assembly's name, not appExeName, and with no details.
        Call (New UnexpectedError()).RaiseCurrentErrorAsUnexpected(BuildErrorSourceText(My.Application.Info.AssemblyName,
                                                                       "ErrorRoutines.BuildUnexpectedErrorDescription"), "")

    End Function

    '================================================================================================================================================
    'Spočte a vrátí text, který popisuje neočekávanou chybu
    '   value...................zadaná hodnota
    '   valueName...............název proměnné, jejíž hodnota není OK
    '   details.................volitelný upřesňující text s detaily týkajícími se této chyby
    '
    Function BuildUnexpectedValueErrorDescription(ByVal value As String,
                                                  ByVal valueName As String,
                                                  Optional details As String = "") As String

        ' Only valueName is checked, and the check comes before On Error as above. A blank value
        ' is still quoted into the text.
        With New ArgumentError
            .StringArgumentMustNotBeBlank(valueName, "valueName", "ErrorRoutines.BuildUnexpectedValueErrorDescription")
        End With

        On Error GoTo errorHandler

        'Zformátuje a vrátí text popisující aktuální chybu
        BuildUnexpectedValueErrorDescription = "Neočekávaná hodnota " & StringRoutines.Instance.EncloseWithQuotes(value) & " pro " &
                    StringRoutines.Instance.EncloseWithQuotes(valueName) & "."

        ' The text just built is fed back in, and it comes back unchanged when details is blank.
        BuildUnexpectedValueErrorDescription = AppendDetailsIfTheyAreNotBlank(target:=BuildUnexpectedValueErrorDescription, details:=details)

        Exit Function

errorHandler:
        Call (New UnexpectedError()).RaiseCurrentErrorAsUnexpected(BuildErrorSourceText(My.Application.Info.AssemblyName,
                                                                       "ErrorRoutines.BuildUnexpectedValueErrorDescription"), "")

    End Function

    '================================================================================================================================================
    '       AppendDetailsIfTheyAreNotBlank
    '
    'Pokud details := zadány, připíše k textu target za jeho původní text na konec takový dodatek:
    '   [Detaily: <details>]
    '
    Function AppendDetailsIfTheyAreNotBlank(ByVal target As String, _
                                            ByVal details As String) As String

        On Error GoTo errorHandler

        ' The target is returned as it is when details is blank.
        Dim str As String = target

        With New StringRoutines
            If .IsNotBlank(details) Then
                str = str & " " & BuildDetailsText("Detaily", details)
            End If
        End With

        AppendDetailsIfTheyAreNotBlank = str

        Exit Function

errorHandler:
        ' Unlike the other handlers, the source here is the bare function name and details is
        ' passed on.
        Call (New UnexpectedError).RaiseCurrentErrorAsUnexpected("ErrorRoutines.AppendDetailsIfTheyAreNotBlank", details)

    End Function

    ''' <summary>
    ''' Joins title and data with ": " and encloses the whole, giving the "Detaily: &lt;details&gt;"
    ''' suffix.
    ''' </summary>
    Function BuildDetailsText(ByVal title As String,
                              ByVal data As String) As String

        Return StringRoutines.Instance.EncloseWithBrackets(title & ": " & data)

    End Function

    '================================================================================================================================================
    '       AppendDetails
    '
    'Pokud details := text obsahuje skutečný text, připíše jej, v závorkách, na konec textu.
    '
    Function AppendDetails(ByVal text As String, ByRef details As String) As String

        ' Unlike AppendDetailsIfTheyAreNotBlank, this adds no "Detaily" title and has no error
        ' handler. Details is ByRef but only read.
        AppendDetails = text
        If StringRoutines.Instance.IsNotBlank(details) Then
            AppendDetails = AppendDetails & " " & StringRoutines.Instance.EncloseWithBrackets(details)
        End If
    End Function

    '================================================================================================================================================
    '       BuildErrorSource
    '
    'Vrátí text popisující zdroj chyby: název aplikace a funkce, za nimi zdroj chyby errorSource.
    'Pokud details := zadáno, připisuje jeho hodnotu způsobem AppendDetailsIfTheyAreNotBlank.
    '
    Function BuildErrorSource(ByVal functionName As String, _
                              ByVal errorSource As String, _
                              Optional ByRef details As String = "") As String

        ' This uses the assembly name in literal brackets, not appExeName or EncloseWithBrackets.
        Dim result As String = "[" & My.Application.Info.AssemblyName & "]." & functionName

        ' vbNewLine puts the inner source on its own line, so nested sources read one level per
        ' line, e.g. "[App].Run->" then "[Lib].Copy".
        result = result &
                "->" & vbNewLine & errorSource

        'Pokud details je zadány, připíše jejich hodnotu
        result = AppendDetailsIfTheyAreNotBlank(result, details)

        Return result

    End Function

End Class
