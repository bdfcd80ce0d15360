Imports Syvafen.Fenix.Csuis.data
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Attachments may be zipped before the mail is created, so the mailer can receive archive paths
''' instead of the original files.
''' </summary>
Public Class EmailUtility

  'Přijímá hodnoty pro odesílání e-mailu v Outlooku nebo v Thunderbirdu. Přijímá seznam příloh.
  Public Shared Sub VytvoritEmailovouZpravu(Komu As String, Kopie As String, Skryta As String, Subjekt As String, Telo As String, ByVal SouboryPriloh As List(Of String), Akce As Mailer.EAkceEmailoveZpravy, Optional ByVal IgnorovatOutlook As Boolean = False, Optional ByVal PreferovatThunderbird As Boolean = False, Optional typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru = Nastaveni.Lokalni.TypVystupuSouboru.Vykaz)

    'Dle nastavení prozipování souborů, komprimuje soubory z parametru
    If SouboryPriloh.Count > 0 Then
      ' The list is passed ByRef, so when settings call for zipping it comes back holding the
      ' archive paths and the originals are deleted.
      CompressUtility.CompressFilesIfChosen(SouboryPriloh, True, typVystupuSouboru)
    End If

    If PreferovatThunderbird Then
      ' Thunderbird gets the subject in double quotes unless it already starts with one.
      If Not Left(Subjekt, 1) = """" Then Subjekt = """" + Subjekt + """"
    End If

    Mailer.VytvoritEmailovouZpravu(Komu, Kopie, Skryta, Subjekt, Telo, SouboryPriloh, Akce, IgnorovatOutlook, PreferovatThunderbird)

  End Sub

End Class
