' Holds the cooperating applications as a list in which each application type can appear at most
' once. It also looks an application up by its type.
Imports Syvafen.Fenix.Spol

Friend Class CSezAplikaci
  Inherits System.Collections.Generic.List(Of IAplikace)

  Public Function DatAplikaciPodleTypu(ByVal aTypAplikace As enTypAplikace) As Syvafen.Fenix.Spol.IAplikace
    For Each lApl As Syvafen.Fenix.Spol.IAplikace In Me
      If lApl.TypAplikace = aTypAplikace Then
        Return lApl
      End If
    Next

    Return Nothing
  End Function

  ''' <summary>
  ''' This method shadows the base Add rather than overriding it. The duplicate-type check therefore
  ''' applies only when the call goes through a CSezAplikaci reference. Adding a type that is
  ''' already in the list throws.
  ''' </summary>
  Public Shadows Sub Add(ByVal aApl As Syvafen.Fenix.Spol.IAplikace)
    Dim lApl As Syvafen.Fenix.Spol.IAplikace
    lApl = DatAplikaciPodleTypu(aApl.TypAplikace)
    If lApl Is Nothing Then
      MyBase.Add(aApl)
    Else
      Throw New System.Exception("Aplikace typu '" & aApl.TypAplikace.ToString & "' v seznamu jiz existuje.")
    End If
  End Sub

End Class
