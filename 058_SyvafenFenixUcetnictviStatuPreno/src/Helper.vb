''' <summary>
''' Opens the given topic page of Usp.chm, read from the application's own folder, with the control
''' as the help window's parent.
''' </summary>
Public Class Helper

    Public Shared Sub ZobrazTema(ByVal Cntrl As Control, ByVal HtmZdroj As String)
        Help.ShowHelp(Cntrl, My.Application.Info.DirectoryPath & "\Usp.chm", HelpNavigator.Topic, HtmZdroj)
    End Sub
End Class
