Imports System.Windows.Forms

' Does what a Fenix program does at its start with the shared client: opens its MDI main window,
' which signs the user in (quiet start with "-px <session file>", else the login dialog) and checks
' the licence for the application's short name (first argument, default USP).
Module Program
    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim zkratkaApp As String = If(args.Length > 0 AndAlso Not args(0).StartsWith("-"), args(0), "USP")
        Application.Run(New Syvafen.Fenix.SpolecneKlient.mdiMain(zkratkaApp))
    End Sub
End Module
