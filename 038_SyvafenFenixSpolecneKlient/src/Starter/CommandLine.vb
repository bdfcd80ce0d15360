Namespace Starter
    ''' <summary>
    ''' Objekt se stará o zpřístupnění zadaných argumentů při startu FENIXu.
    ''' </summary>
    Public Class CommandLine

        ''' <summary>
        ''' Název souboru obsahujícího údaje.
        ''' </summary>
        Private _sessionFileName As String

        Private _arguments As String()

        Private Shared _processArguments As String


        Protected Shared Property ProcessArgumentsValue() As String
            Get
                Return _processArguments
            End Get
            Set(Value As String)
                _processArguments = Value
            End Set
        End Property

        ''' <summary>
        ''' Cesta k souboru, ve kterěm jsou přihlašovací údaje.
        ''' </summary>
        ''' <value>Cesta k souboru specifikovaném z příkazové řádky nebo vytvořeném</value>
        ''' <returns>Název souboru nebo prázdný řetězec</returns>
        Public ReadOnly Property SessionFileName() As String
            Get
                Return _sessionFileName
            End Get
        End Property

        ''' <summary>
        ''' Vlastnost umožňující ověřit, jestli byl nalezen soubor s přihlašovacími údaji.
        ''' </summary>
        ''' <returns>TRUE, jestliže název souboru není prázdný a soubor s daným názvem existuje</returns>
        Public ReadOnly Property HasSessionFile() As Boolean
            Get
                If Not String.IsNullOrEmpty(_sessionFileName) Then
                    If sessionRelayByVaultServer() Then
                        Return True
                    Else
                        Return IO.File.Exists(Routines.StringRoutines.RemoveQuotationEnclosing(_sessionFileName))
                    End If
                Else
                    Return False
                End If
            End Get
        End Property


        ''' <summary>
        ''' Argumenty zadané na příkazové řádce
        ''' </summary>
        ''' <returns>Skládaný text datových řetězců dle zadané hodnoty</returns>
        ''' <remarks>Uvnitř se nachází pouze argumenty programu (bez názvu programu)</remarks>
        Public Shared ReadOnly Property ProcessArguments() As String
            Get
                Return CommandLine.ProcessArgumentsValue
            End Get
        End Property


        ''' <summary>
        ''' Nastavení příkazových parametrů programu (spouštění s parametry obvykle omezeno na zvláštní účely, 
        ''' které neodpovídají postupu dle zadání)
        ''' </summary>
        ''' <param name="arguments">Všechny argumenty programu (s názvem exe modulu jako první odkaz)</param>
        ''' <remarks>Spouští se před započetím běhu programu</remarks>
        Public Shared Sub SetProcessArguments(ByVal arguments As System.Collections.ObjectModel.ReadOnlyCollection(Of String))
            CommandLine.ProcessArgumentsValue = String.Empty
            If arguments IsNot Nothing Then
                For Each argumentItem As String In arguments
                    If Not String.IsNullOrEmpty(CommandLine.ProcessArgumentsValue) Then
                        CommandLine.ProcessArgumentsValue += " "
                    End If
                    argumentItem = careSpaceInArgument(argumentItem)
                    CommandLine.ProcessArgumentsValue += argumentItem
                Next
            End If
        End Sub

        ''' <summary>
        ''' Zajišťuje vložení uvozovek v případě, že položka v argumentu obsahuje mezery.
        ''' </summary>
        Private Shared Function careSpaceInArgument(ByVal argument As String) As String
            If InStr(argument, " ") Then
                argument = """" & argument & """"
            End If
            Return argument
        End Function

        ''' <summary>
        ''' Načtení a zjištení potřebných parametrů z příkazové řádky
        ''' </summary>
        ''' <remarks>Lze nastavit standardní příkazové argumenty programu přes SetProcessArguments</remarks>
        Public Sub ParseCurrentProcessArguments()
            Parse(SplitArgumentString(CommandLine._processArguments))
        End Sub

        Public Sub Parse(ByVal arguments As System.Collections.ObjectModel.ReadOnlyCollection(Of String))
            If arguments IsNot Nothing Then
                Dim argumentsArray(arguments.Count - 1) As String
                arguments.CopyTo(argumentsArray, 0)
                Parse(argumentsArray)
            End If
        End Sub

        Public Sub Parse(ByVal arguments() As String)
            _arguments = arguments
            _sessionFileName = findValueOfTag("-px")
        End Sub

        Private Class tagFinderPredicate
            Public Sub New(ByVal tag As String)
                _tag = tag
            End Sub
            Private _tag As String
            Public Function IsTag(ByVal argumentItem As String) As Boolean
                If Not String.IsNullOrEmpty(argumentItem) Then
                    Return String.Compare(argumentItem, _tag, StringComparison.CurrentCultureIgnoreCase) = 0
                End If
            End Function

        End Class


        Private Function findValueOfTag(ByVal tag As String) As String
            Dim Value As String = String.Empty
            Dim tagPosition As Integer
            Dim finder As New tagFinderPredicate(tag)
            tagPosition = Array.FindIndex(_arguments, AddressOf finder.IsTag)
            If tagPosition > -1 AndAlso tagPosition < _arguments.Length - 1 Then
                Value = _arguments(tagPosition + 1)
            End If
            Return Value
        End Function

        Public Shared Function SplitArgumentString(ByVal arguments As String) As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            Dim values As New ObjectModel.Collection(Of String)
            If Not String.IsNullOrEmpty(arguments) Then
                ' Najdi první mezeru mimo shluk uvozovek
                ' Pokud navrácený index není záporný, extrahuj zacházku hodnoty
                Do
                    Dim tokenEndIndex As Integer = findTokenEnd(arguments)
                    If tokenEndIndex >= 0 Then
                        values.Add(arguments.Substring(0, tokenEndIndex + 1).Trim())
                        arguments = arguments.Substring(tokenEndIndex + 1).Trim()
                    Else
                        Exit Do
                    End If
                Loop
                If Not String.IsNullOrEmpty(arguments) Then
                    values.Add(arguments)
                End If
            End If
            Return New System.Collections.ObjectModel.ReadOnlyCollection(Of String)(values)
        End Function


        ''' <summary>
        ''' Zajišťuje, aby ve vyhodnocení tokenu nebyly brány řetězce v uvozovkách.
        ''' </summary>
        ''' <param name="arguments">text argumentů</param>
        ''' <returns>index znaku mezery</returns>
        Private Shared Function findTokenEnd(ByVal arguments As String) As Integer
            If arguments.StartsWith("""") Then
                Return arguments.IndexOf("""", 1)
            Else
                Dim result As Integer = arguments.IndexOf(Space(1))
                If result > 0 Then
                    Return result - 1
                Else
                    Return -1
                End If
            End If
        End Function

        Shared Sub New()
            CommandLine.ProcessArgumentsValue = getCurrentProcessArguments()
        End Sub

        ''' <summary>
        ''' Načte přímé argumenty příkazové řádky. (bez názvu EXE souboru)
        ''' </summary>
        Private Shared Function getCurrentProcessArguments() As String
            Dim processArgs As String = Environment.CommandLine
            Dim currentProcessArguments() As String = Environment.GetCommandLineArgs()
            If currentProcessArguments.Length > 0 Then
                'může se stát, že v datovém argument obsahuje název exe souboru a to není správně reference
                processArgs = processArgs.Replace(currentProcessArguments(0), String.Empty)
                processArgs = LTrim(processArgs)

                'pro odstranění prázdného args v Debugu ve VS
                If Left(processArgs, 2) = """""" Then
                    processArgs = LTrim(Mid(processArgs, 3))
                End If

                Return processArgs
            Else
                Return String.Empty
            End If

        End Function

        ''' <summary>
        ''' Zjistí jestli byla přihlášena do systému přes Vault Server.
        ''' </summary>
        ''' <remarks>True, pokud přihlášení do FENIXu nastalo v důsledku schválení přes Vault Server.</remarks>
        Friend Function sessionRelayByVaultServer() As Boolean
            If String.IsNullOrEmpty(_sessionFileName) Then
                '' nemá smysl jinak zjišťovat
                Return False
            Else
                Return _sessionFileName.Substring(0, 1) = "¤" And _sessionFileName.Length > 1
            End If
        End Function

    End Class
End Namespace
