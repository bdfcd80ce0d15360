Option Strict On
Option Explicit On

Imports Syvafen.Fenix.SpolecneKlient.SpolecneUtility

Module Utility

    ''' <summary>
    ''' Nahradi %0-%n retazcami v poli values.
    ''' </summary>
    ''' <remarks>Operacia zamienajuca retazce "%i" v texte "text" za prvky pola "values". Teoreticky moze existovat
    ''' viac retazcov "%i" v texte.</remarks>
    Function ReplacePlaceholders(ByVal text As String, ByVal ParamArray values() As String) As String

        Dim placeHolder As String = ""

        Dim argIndex As Integer

        ' Values fill placeholders by zero-based index: values(0) replaces every %0, values(1)
        ' every %1.
        For argIndex = values.GetLowerBound(0) To values.GetUpperBound(0)

            placeHolder = "%" & CStr(argIndex).Trim

            text = text.Replace(placeHolder, values(argIndex))

        Next

        Return text

    End Function

    ''' <summary>
    ''' The resource key is "about" plus the id, so 11 gives "about11". Placeholders are then
    ''' filled as in ReplacePlaceholders.
    ''' </summary>
    Function ReplaceAboutResourceStringPlaceholders(ByVal resStringId As Int32, ByVal ParamArray values() As Object) As String

        ' ziskajme text object "about11"
        Dim text As String = My.Resources.ResourceManager.GetString("about" & resStringId)

        ' nahradme placeholdery ako %1
        Dim placeHolder As String = ""
        Dim argIndex As Integer
        For argIndex = values.GetLowerBound(0) To values.GetUpperBound(0)

            placeHolder = "%" & CStr(argIndex).Trim
            text = text.Replace(placeHolder, CStr(values(argIndex)))
        Next

        Return text

    End Function

End Module
