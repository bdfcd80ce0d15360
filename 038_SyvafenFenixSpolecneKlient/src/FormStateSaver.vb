' Saves a form's width, height and, for an MDI container, a maximized flag through PisReg, under
' the assembly name and the form's Name, and reads them back through CtiReg. Ulozit is meant to
' run when a form closes and Obnovit on a later launch. Only MDI containers get their size and
' maximized state back; every other form is centered on the primary screen instead.
Imports Microsoft.Win32

Public Class FormStateSaver
    Public Shared Sub Ulozit(ByVal frm As Form)
        With frm
            ' Size is saved in the Normal state, or from the restore bounds for an MDI container,
            ' so minimized or maximized bounds never overwrite the stored values.
            If .WindowState = FormWindowState.Normal Or frm.IsMdiContainer = True Then
                PisReg(My.Application.Info.AssemblyName, "Width", IIf(.WindowState = FormWindowState.Normal, .Width, .RestoreBounds.Width).ToString, RegistryValueKind.String, .Name)
                PisReg(My.Application.Info.AssemblyName, "Height", IIf(.WindowState = FormWindowState.Normal, .Height, .RestoreBounds.Height).ToString, RegistryValueKind.String, .Name)
            End If
            ' MdiMax is stored as "1" or "0" so Obnovit can maximize the container again; a
            ' minimized container stores "0".
            If frm.IsMdiContainer = True Then
                PisReg(My.Application.Info.AssemblyName, "MdiMax", IIf(.WindowState = FormWindowState.Maximized, "1", "0"), RegistryValueKind.String, .Name)
            End If
        End With
    End Sub
    Public Shared Sub Obnovit(ByVal frm As Form)
        With frm
            If frm.IsMdiContainer = True Then
                ' The stored strings are converted implicitly to integers; when nothing is stored,
                ' the defaults give an 800 by 600 window.
                .Width = CtiReg(My.Application.Info.AssemblyName, "Width", "800", .Name)
                .Height = CtiReg(My.Application.Info.AssemblyName, "Height", "600", .Name)
            End If
            If frm.IsMdiContainer = True Then
                If CtiReg(My.Application.Info.AssemblyName, "MdiMax", "0", .Name) = "1" Then
                    .WindowState = FormWindowState.Maximized
                End If
            Else
                CenterModal(frm)
            End If
        End With
    End Sub
    Public Shared Sub CenterModal(ByVal frm As Form)
        ' The primary screen's full bounds are used, not its working area. "/" yields a Double
        ' that is rounded when converted: a 1920-wide screen and an 805-wide form give 557.5,
        ' placed at X = 558.
        frm.Location = New System.Drawing.Point((Screen.PrimaryScreen.Bounds.Width - frm.Width) / 2, (Screen.PrimaryScreen.Bounds.Height - frm.Height) / 2)
    End Sub
End Class
