Option Explicit On
Option Strict On
Imports System.IO

''' <summary>
''' Reads the startup switches and starts another instance that skips the running-instance
''' confirmation.
''' </summary>
Public Class ApplicationCommandLine
    Private Const className As String = "ApplicationStarter"
    Private Const mNoSplashArgumentName As String = "-noSplash"
    Private Const mNoNextInstanceConfirmationArgumentName As String = "-noNextInstanceConfirmation"
    Private mShowSplash As Boolean = True
    Private mShowNextInstanceConfirmation As Boolean = True
    Private mArgumentRemainsAfterParse As String = ""

#Region "Members"
    Public ReadOnly Property NoSplashArgumentName() As String
        Get
            Return mNoSplashArgumentName
        End Get
    End Property
    Public ReadOnly Property NoNextInstanceConfirmationArgumentName() As String
        Get
            Return mNoNextInstanceConfirmationArgumentName
        End Get
    End Property
    Public ReadOnly Property ShowSplash() As Boolean
        Get
            Return mShowSplash
        End Get
    End Property
    Public ReadOnly Property ShowNextInstanceConfirmation() As Boolean
        Get
            Return mShowNextInstanceConfirmation
        End Get
    End Property
    Public ReadOnly Property ArgumentRemainsAfterParse() As String
        Get
            Return mArgumentRemainsAfterParse
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' For Nothing, containsArgument throws. The arguments are attached to the exception before
    ''' rethrow.
    ''' </summary>
    Public Sub ParseArguments(Optional ByVal commandLineArguments As String = "")
        Try
            ' Matches "-?" or "/?" anywhere in the text. The message box is modal, and parsing
            ' continues after it closes.
            If commandLineArguments Like "*[/-][?]*" Then
                showArgumentHelp()
            End If

            ' A switch counts if it appears anywhere in the text, so "-noSplashX" also turns the
            ' splash off.
            mShowSplash = Not containsArgument(commandLineArguments, mNoSplashArgumentName)
            mShowNextInstanceConfirmation = Not containsArgument(commandLineArguments, mNoNextInstanceConfirmationArgumentName)
            ' The remainder is the text left after removing the known switches and help markers,
            ' trimmed.
            mArgumentRemainsAfterParse = clearParsedArguments(commandLineArguments)
        Catch ex As Exception
            ex.Data.Add("commandLineArguments", commandLineArguments)
            Throw
        End Try
    End Sub

    Private Sub showArgumentHelp()
        MsgBox("Parametry Příkazové řádky:" & ControlChars.CrLf & _
                                           mNoSplashArgumentName & ControlChars.CrLf & _
                                           ControlChars.Tab & "Nezobrazuje úvodní okno při startu" & ControlChars.CrLf & _
                                           mNoNextInstanceConfirmationArgumentName & ControlChars.CrLf & _
                                           ControlChars.Tab & "Nezobrazuje potvrzení, pokud je aplikace již spuštěna", MsgBoxStyle.Information, "Parametry spuštění aplikace")
    End Sub
    Private Function containsArgument(ByVal arguments As String, ByVal argumentName As String) As Boolean
        ' Both sides are upper-cased, so matching ignores case. Like would treat *, ?, # or [ in a
        ' switch name as wildcards, and the current names contain none.
        Return arguments.ToUpper Like "*" & argumentName.ToUpper & "*"
    End Function
    Private Function clearParsedArguments(ByVal commandLineArguments As String) As String
        Dim result As String = String.Empty
        result = commandLineArguments.RemoveSubstring(mNoSplashArgumentName). _
                                      RemoveSubstring(mNoNextInstanceConfirmationArgumentName). _
                                      RemoveSubstring("-?").RemoveSubstring("/?").Trim
        Return result
    End Function
    ''' <summary>
    ''' Gives the quoted executable path plus the raw arguments of this process, when there are any.
    ''' </summary>
    Public Function GetCommandLine() As String
        Dim result As String = ""
        Dim applicationExeFileName As String = ""

        applicationExeFileName = Me.GetApplicationExeFileName
        applicationExeFileName = encloseLongFileNameWithQuotations(applicationExeFileName)
        result = applicationExeFileName

        If Command() <> "" Then
            result &= " " & Command()
        End If
        Return result
    End Function
    ''' <summary>
    ''' Each end is checked separately, so only a missing quote is added. For example, C:\A B\x
    ''' becomes "C:\A B\x".
    ''' </summary>
    Private Function encloseLongFileNameWithQuotations(ByVal longFileName As String) As String
        Dim result As String = ""
        result = longFileName
        If Left(longFileName, 1) <> """" Then
            result = """" & result
        End If
        If Right(longFileName, 1) <> """" Then
            result &= """"
        End If
        Return result
    End Function
    ''' <summary>
    ''' The path is the application folder joined with AssemblyName, which has no file extension.
    ''' </summary>
    Public Function GetApplicationExeFileName() As String
        Return System.IO. _
        Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName)
    End Function
    Public Sub StartNewInstance()
        Dim commandLine As String = ""
        Dim startInfo As ProcessStartInfo

        commandLine = Command()
        ' The new instance gets the switch, so it does not ask for confirmation again.
        commandLine = appendArgumentIfMissing(commandLine, mNoNextInstanceConfirmationArgumentName)
        startInfo = New ProcessStartInfo(Me.GetApplicationExeFileName, commandLine.Trim)
        startInfo.WindowStyle = ProcessWindowStyle.Normal
        Process.Start(startInfo)
    End Sub

    Private Function appendArgumentIfMissing(ByVal commandLine As String, ByVal argument As String) As String

        Dim result As String = ""
        result = commandLine
        ' Unlike containsArgument, no upper-casing is applied here.
        If Not result Like ("*" & argument & "*") Then
            result &= " " & argument
        End If
        Return result
    End Function
#End Region

#Region ""

#End Region
End Class
