Public Class mdiPredek
    Protected Friend Shared _fDash As frmDashboard

    ''' <summary>
    ''' Metoda shazuje okienko frmDashboard pod vsechny ostatni okna.
    ''' </summary>
    Friend Sub KeepDashboardDown()
        ' Shared across all MDI windows; does nothing until _fDash is assigned.
        If _fDash IsNot Nothing Then _fDash.SendToBack()
    End Sub

End Class
