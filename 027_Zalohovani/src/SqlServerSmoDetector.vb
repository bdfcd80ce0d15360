' Checks that the SQL Server management libraries can be loaded and explains their absence to the
' user. Detection only constructs a ServerConnection, so a missing assembly shows up as a
' FileNotFoundException when DetectSmoAndLetThrowWhenNotFound is called. The caller passes that
' exception to Resolved, which reports it and returns whether it was handled.
Imports System
Imports System.IO
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management
Imports Microsoft.SqlServer.Management.Smo.Agent
Imports Syvafen.Fenix.SpolecneKlient

Imports Syvafen.Fenix.Internals

Public Class SqlServerSmoDetector
  Public Sub DetectSmoAndLetThrowWhenNotFound()

    Dim serverConnection As New ServerConnection
    serverConnection.StatementTimeout = 30
  End Sub

  Public Function Resolved(ByVal ex As Exception) As Boolean

    ' Only a FileNotFoundException is treated as missing libraries; any other exception returns
    ' False and is left for the caller to report.
    If TypeOf ex Is FileNotFoundException Then
      Dim msg As TextBuilder = New TextBuilder
      msg.Append("Pravděpodobně nejsou nainstalovány knihovny pro ovládání služeb Microsoft® SQL Server®:", 0)
      msg.AppendLine("Microsoft® SQL Server® 2012 Shared Management Objects", 0)
      msg.AppendLine("Microsoft® System CLR Types for Microsoft® SQL Server® 2012", 0)


      Dim longMsg As TextBuilder = New TextBuilder
      longMsg.Append("Program vyžaduje komponenty ""Microsoft® SQL Server® 2012 Shared Management Objects"".", 0)
      longMsg.AppendLine("a ""Microsoft® System CLR Types for Microsoft® SQL Server® 2012 "".", 0)
      longMsg.AppendLine("Můžete je stáhnout stránky ""Microsoft® SQL Server® 2012 Feature Pack"" na adrese:", 0)
      longMsg.AppendLine("http://www.microsoft.com/en-us/download/details.aspx?id=29065", 1)
      longMsg.AppendNewLine(0)
      longMsg.AppendLine("Původné chybové hlášení:", 0)
      longMsg.AppendParagraph(ex.ToString, 1)

      ' In a hidden auto-run process there is no dialog: a Stop: line goes to the console and the
      ' application exits.
      If Program.mainForm IsNot Nothing AndAlso Program.mainForm.AutoRun AndAlso Program.mainForm.HideWithinProcess Then
        Console.WriteLine("Stop:" & msg.ToString())
        Application.Exit()
      Else
        Dim msgDialog As New MessageBoxWithDetail("Chyba knihoven Microsoft SQL Server 2012", msg.ToString(), longMsg.ToString, MessageBoxIcon.Error)
        msgDialog.ShowDialog(MessageBoxWithDetailButtons.OK)
      End If
      Return True
    Else
      Return False
    End If
  End Function
End Class
