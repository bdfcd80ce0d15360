''' <summary>
''' Names the actions as string constants; Program compares the lowercased -a: command-line value
''' against the two auto-run names.
''' </summary>
Public Class Globals
  Public Structure typ_akce
    Public Const Zaloha As String = "backup"
    Public Const Obnova As String = "restore"
    Public Const ZalohaAutoRun As String = "backup_auto_run"
    Public Const ObnovaAutoRun As String = "restore_auto_run"
  End Structure

End Class
