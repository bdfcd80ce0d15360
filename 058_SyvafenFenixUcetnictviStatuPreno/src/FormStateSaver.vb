Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class FormStateSaver

#Region "Lokální metoder"

    ''' <summary>Uloží nastavení</summary>
    ''' <param name="frm">Formulář</param>
    ''' <remarks>Je třeba zabezpečit vyvolání této metody v metodě FormClosing ve frm</remarks>
    Public Shared Sub Ulozit(ByVal frm As Form)
        With frm
            ' A normal form's size is saved only in the Normal state, so a maximized or minimized
            ' size never replaces the stored one. An MDI container saves its size in any state but Minimized.
            If (.WindowState = FormWindowState.Normal Or (frm.IsMdiContainer And .WindowState <> FormWindowState.Minimized)) Then Registr.PisReg(My.Application.Info.AssemblyName, "Width", frm.Width.ToString, , frm.Name)
            If (.WindowState = FormWindowState.Normal Or (frm.IsMdiContainer And .WindowState <> FormWindowState.Minimized)) Then Registr.PisReg(My.Application.Info.AssemblyName, "Height", frm.Height.ToString, , frm.Name)
            ' Stored as "1" or "0", and Obnovit maximizes only on "1".
            If (frm.IsMdiContainer) Then Registr.PisReg(My.Application.Info.AssemblyName, "MdiMax", IIf(.WindowState = FormWindowState.Maximized, "1", "0"), , .Name)
        End With
    End Sub

    ''' <summary>Obnoví nastavení</summary>
    ''' <param name="frm">Formulář</param>
    ''' <remarks>Je třeba zabezpečit vyvolání této metody v metodě Load ve form</remarks>
    Public Shared Sub Obnovit(ByVal frm As Form)
        With frm
            ' With MaxOpenWindow on, non-MDI forms keep their designer size. Otherwise 800 by 600
            ' is used when nothing is stored.
            If Not Nastaveni.Lokalni.MaxOpenWindow Or frm.IsMdiContainer Then
                .Width = Registr.CtiReg(My.Application.Info.AssemblyName, "Width", "800", .Name)
                .Height = Registr.CtiReg(My.Application.Info.AssemblyName, "Height", "600", .Name)
            End If
            If (frm.IsMdiContainer) Then
                If Registr.CtiReg(My.Application.Info.AssemblyName, "MdiMax", "0", .Name) = "1" Then
                    .WindowState = FormWindowState.Maximized
                End If
            Else
                ' Centering runs after sizing, so it uses the restored size.
                CenterModal(frm)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Vystředuje formulář na obrazovce
    ''' </summary>
    ''' <param name="frm">Formulář</param>
    Public Shared Sub CenterModal(ByVal frm As Form)

        ' Integer division into Double, then rounding. A 1920x1080 primary screen and an 800x600
        ' form give (560, 240).
        frm.Location = New System.Drawing.Point((Screen.PrimaryScreen.Bounds.Width - frm.Width) / 2, (Screen.PrimaryScreen.Bounds.Height - frm.Height) / 2)

    End Sub

#End Region

End Class
