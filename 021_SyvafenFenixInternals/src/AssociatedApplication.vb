Imports System.Diagnostics

''' <summary>
''' Opens a document in the program the shell associates with it, using Process.Start with the
''' "open" verb, and lists the verbs available for the file.
''' </summary>
Public Class AssociatedApplication

  Public Shared Sub OpenDocument(ByVal documentFileName As String)
    Dim pi As New ProcessStartInfo(documentFileName)
    pi.WindowStyle = ProcessWindowStyle.Normal
    pi.Verb = "open" 'Action
    Process.Start(pi)

  End Sub

  Public Shared Function FindVerbs(ByVal documentFileName As String) As String()
    Dim pi As New ProcessStartInfo(documentFileName)
    Return pi.Verbs()
  End Function

End Class
