Imports System
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Wraps Help.ShowHelp for a single .chm file. A missing file only produces a warning, and the help
''' call is still made with that path.
''' </summary>
Friend Class HtmlHelp
    Private mHelpFileName As String

    ''' <summary>
    ''' The file name of the compiled help (*.chm) to work with.
    ''' </summary>
    Public Property HelpFileName() As String
        Get
            Return mHelpFileName
        End Get
        Set(ByVal value As String)
            mHelpFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the specified Topic.
    ''' </summary>
    ''' <param name="topicPageName">The name of the html page (often referred to as map ID in RoboHelp).</param>
    Public Sub ShowTopic(ByVal topicPageName As String)
        executeNavigatorCommand(HelpNavigator.Topic, topicPageName)
    End Sub

    ''' <summary>
    ''' Shows the specified Topic.
    ''' </summary>
    ''' <param name="topicID">The ID of the html page (often referred to as the "C"-Define in RoboHelp).</param>
    Public Sub ShowTopicByID(ByVal topicID As Integer)
        ' The integer ID goes to ShowHelp as its data argument. The file check is done inside
        ' executeNavigatorCommand.
        executeNavigatorCommand(HelpNavigator.TopicId, topicID)
    End Sub

    ''' <summary>
    ''' Shows the index in help
    ''' </summary>
    Public Sub ShowIndex()
        executeNavigatorCommand(HelpNavigator.Index)
    End Sub

    ''' <summary>
    ''' Shows the content page of the help
    ''' </summary>
    Public Sub ShowTableOfContents()
        executeNavigatorCommand(HelpNavigator.TableOfContents)
    End Sub

    Private Sub executeNavigatorCommand(ByVal navigator As HelpNavigator)
        warnIfFileNotExists()
        ' The main form of My.Application's context is used as the owner of the help window.
        System.Windows.Forms.Help.ShowHelp(My.Application.ApplicationContext.MainForm, HelpFileName, navigator)
    End Sub

    Private Sub executeNavigatorCommand(ByVal navigator As HelpNavigator, ByVal data As Object)
        warnIfFileNotExists()
        System.Windows.Forms.Help.ShowHelp(My.Application.ApplicationContext.MainForm, HelpFileName, navigator, data)
    End Sub

    ''' <summary>
    ''' Starts the full-text search
    ''' </summary>
    Public Sub ShowSearch()
        executeNavigatorCommand(HelpNavigator.Find)
    End Sub

    ''' <summary>
    ''' Only warns. It neither throws nor stops the caller, so ShowHelp still runs with the missing
    ''' path.
    ''' </summary>
    Private Sub warnIfFileNotExists()
        If Not File.Exists(mHelpFileName) Then
            MsgBox("Nenalezen soubor nápovědy: """ & mHelpFileName & """.", MsgBoxStyle.Exclamation, "Nápověda")
        End If
    End Sub

    ''' <summary>
    ''' The default path is fixed here at construction. Setting HelpFileName later replaces it for
    ''' all following calls.
    ''' </summary>
    Public Sub New()
        locateDefaultHelpFile()
    End Sub

    ''' <summary>
    ''' Sets the help file name to AssemblyName.chm in My.Application.Info.DirectoryPath.
    ''' </summary>
    Private Sub locateDefaultHelpFile()
        ' For example, assembly "Tool" run from C:\Apps gives C:\Apps\Tool.chm.
        mHelpFileName = Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".chm")
    End Sub
End Class
