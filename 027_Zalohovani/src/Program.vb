' Starts the backup tool and first checks the command line: if there are any arguments but fewer
' than seven, it shows the parameter help and ends. Otherwise it verifies that the SQL Server
' management libraries load and runs the main form hidden. Any exception from either step goes to
' the general error log, and for an auto-run action also to the per-process log named by -l:. The
' SMO detector gets the first chance to report it. Failing that, a hidden auto-run process writes
' an Error: line and exits, and every other case shows a detail dialog.
Imports Syvafen.Fenix.Internals
Imports Syvafen.Fenix.SpolecneKlient

Public Class Program
  Friend Shared mainForm As frmBackup

  <STAThread()> _
  Public Shared Sub Main()

    'Testovat pritomnost komponent Microsoft® SQL Server® 2012
    Dim smoDetector As New SqlServerSmoDetector

    If My.Application.CommandLineArgs.Count > 0 Then
      ' The help lists seven switches, so seven is the minimum argument count for a command-line
      ' run.
      If My.Application.CommandLineArgs.Count < 7 Then
        'zadano radkove spusteni, ale parametry nebyli spravne zadane
        NapovedaRadkoveSpusteni()
        Exit Sub
      End If
    End If

    Try
      smoDetector.DetectSmoAndLetThrowWhenNotFound()
      startApplication()
    Catch ex As Exception

      Dim log As New Syvafen.Fenix.Internals.ErrorLogWriter

      Dim akce As String = ""
      Dim logID As String = ""
      log.WriteError("frmBackup.detectSmo", ex)
      If My.Application.CommandLineArgs.Count >= 7 Then
        For Each arg As String In My.Application.CommandLineArgs
          ' Taking at most three characters avoids throwing on short arguments;
          ' "-a:backup_auto_run" gives prefix "-a:" and value "backup_auto_run".
          Select Case arg.Substring(0, Math.Min(3, arg.Length)).ToLower()
            Case "-a:"
              akce = arg.Substring(3, arg.Length - 3).ToLower
            Case "-l:"
              logID = arg.Substring(3, arg.Length - 3)
          End Select
        Next

        If akce = Globals.typ_akce.ZalohaAutoRun Or akce = Globals.typ_akce.ObnovaAutoRun Then
          If AutoRunLogWriter.SetUpLoggingForProcess(logID) Then AutoRunLogWriter.WriteError("frmBackup.detectSmo", ex)
        End If
      End If

      If Not smoDetector.Resolved(ex) Then
        ' mainForm is assigned only in startApplication, so a failure in the SMO check itself
        ' always reaches the dialog branch.
        If (akce = Globals.typ_akce.ZalohaAutoRun Or akce = Globals.typ_akce.ObnovaAutoRun) And mainForm IsNot Nothing AndAlso mainForm.HideWithinProcess Then
          Console.WriteLine("Error:" & ex.Message & ";")
          Application.Exit()
        Else
          Dim msgDialog As New MessageBoxWithDetail("Neočekávaná chyba", ex.Message, ex.ToString, MessageBoxIcon.Error)
          msgDialog.ShowDialog(MessageBoxWithDetailButtons.OK)
        End If

      End If


    End Try

  End Sub

  Public Shared Sub NapovedaRadkoveSpusteni()

    Dim msg As String = "Chybně zadané vstupní parametry." & ControlChars.Lf & ControlChars.Cr & ControlChars.Cr

    Dim args As String
    args = "Parametry:" & ControlChars.Lf & ControlChars.Cr

    args = args & "-a:akce (backup x restore)" & ControlChars.Lf & ControlChars.Cr
    args = args & "-s:jmeno_serveru" & ControlChars.Lf & ControlChars.Cr
    args = args & "-d:jmeno_databaze" & ControlChars.Lf & ControlChars.Cr
    args = args & "-z:cela_cesta_souboru_zalohy_databaze (nesmí obsahovat název souboru zálohy)" & ControlChars.Lf & ControlChars.Cr
    args = args & "-t:pomocny_adresar" & ControlChars.Lf & ControlChars.Cr
    args = args & "-u:login" & ControlChars.Lf & ControlChars.Cr
    args = args & "-p:heslo" & ControlChars.Lf & ControlChars.Cr

    MsgBox(msg & args, MsgBoxStyle.Exclamation, "Vstupní parametry")

  End Sub

  Private Shared Sub startApplication()
    Program.mainForm = New frmBackup
    Program.mainForm.Visible = False
    Application.Run(Program.mainForm)

  End Sub

End Class
