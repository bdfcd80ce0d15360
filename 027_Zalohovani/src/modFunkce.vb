' Holds shared helpers that probe whether a file path can be created and report recovered errors.
' In a hidden auto-run process the report logs the error, prints an Error: line and exits.
' Otherwise it shows a detail dialog and writes the general error log, and in auto-run it also
' writes the per-process log named by LogID.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.IO
Imports System.Windows.Forms
Imports Syvafen.Fenix.Internals

Friend Module modFunkce

  Public Function CanCreateFile(ByVal sFileName As String) As Boolean

    CanCreateFile = False

    'Ziskani celeho nazvu souboru (vcetne cesty) 
    sFileName = Path.GetFullPath(sFileName)

    ' Only a missing file is probed, by creating and then deleting it; if creation fails, the
    ' exception leaves the function instead of returning False.
    If Not File.Exists(sFileName) Then
      'Soubor neni, pokusime se ho vytvorit 
      Dim fs As StreamWriter = Nothing
      Try
        fs = File.CreateText(sFileName)
      Finally
        If fs IsNot Nothing Then
          'Povedlo se, vytvoreny soubor uzavrit 
          fs.Close()
          'A smazat ho
          File.Delete(sFileName)
        End If
      End Try
    End If


    CanCreateFile = True


  End Function

  Public Sub ShowRecoveredExceptionDialog(ByVal ex As Exception, ByVal details As String, ByVal AutoRun As Boolean, ByVal HideWithinProcess As Boolean, ByVal LogID As String)
    ' pokud jsme v automatickem rezimu je chyba jen logovana do logu

    Dim detailText As New TextBuilder
    detailText.Append("Detaily: ", 0)
    detailText.AppendLine(details, 1)
    detailText.AppendLine("Výjimka:", 0)
    detailText.AppendLine(ex.ToString(), 1)

    If AutoRun And HideWithinProcess Then
      If AutoRunLogWriter.SetUpLoggingForProcess(LogID) Then
        AutoRunLogWriter.WriteError(details, ex)

      End If
      Console.WriteLine("Error:" & ex.Message & ";")
      Application.Exit()
    Else
      ' In a visible auto-run the main form is hidden while the dialog is open and shown again
      ' after logging, so Program.mainForm must already exist.
      If AutoRun Then
        Program.mainForm.Hide()
      End If
      Dim msgDialog As New MessageBoxWithDetail("Neočekávaná chyba", ex.Message, detailText.ToString(), MessageBoxIcon.Error)
      msgDialog.ShowDialog(MessageBoxWithDetailButtons.OK)

      Dim logWriter As New Syvafen.Fenix.Internals.ErrorLogWriter
      logWriter.WriteError(details, ex)

      If AutoRun Then
        If AutoRunLogWriter.SetUpLoggingForProcess(LogID) Then AutoRunLogWriter.WriteError(details, ex)

        Program.mainForm.Show()
      End If
    End If

  End Sub

End Module
