' Stores a form's size and position in the registry, under the executing assembly's name together
' with the form's Name, and restores them later. Ulozit writes four string values. Obnovit reads
' them with defaults, centers missing coordinates with GetCenterPos and pulls the window back
' inside the primary screen.
Imports System.Windows.Forms


Namespace Fenix.InfoChannel
    Public Class FormStateSaver

        Public Shared Sub Ulozit(ByVal frm As System.Windows.Forms.Form)
            With frm
                Dim sBaseKey As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name

                ' For a maximized or minimized form, RestoreBounds gives the normal-state
                ' geometry, so restoring never reuses maximized bounds.
                Dim rBounds As Drawing.Rectangle = If(.WindowState = FormWindowState.Normal, .Bounds, .RestoreBounds)

                SpolecneKlient.Registr.PisReg(sBaseKey, "Width", rBounds.Width.ToString, Microsoft.Win32.RegistryValueKind.String, .Name)
                SpolecneKlient.Registr.PisReg(sBaseKey, "Height", rBounds.Height.ToString, Microsoft.Win32.RegistryValueKind.String, .Name)
                SpolecneKlient.Registr.PisReg(sBaseKey, "Left", rBounds.Left.ToString, Microsoft.Win32.RegistryValueKind.String, .Name)
                SpolecneKlient.Registr.PisReg(sBaseKey, "Top", rBounds.Top.ToString, Microsoft.Win32.RegistryValueKind.String, .Name)
            End With
        End Sub

        Public Shared Sub Obnovit(ByVal frm As System.Windows.Forms.Form)
            With frm
                Dim sBaseKey As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
                Dim iWidth As Integer
                Dim iHeight As Integer
                Dim iLeft As Integer
                Dim iTop As Integer
                Dim SR As Drawing.Point

                ' Defaults are 740 by 470, and -1 for Left and Top marks "never saved".
                iWidth = SpolecneKlient.Registr.CtiReg(sBaseKey, "Width", "740", .Name)
                iHeight = SpolecneKlient.Registr.CtiReg(sBaseKey, "Height", "470", .Name)
                iLeft = SpolecneKlient.Registr.CtiReg(sBaseKey, "Left", "-1", .Name)
                iTop = SpolecneKlient.Registr.CtiReg(sBaseKey, "Top", "-1", .Name)

                ' A missing coordinate takes the centered value, e.g. width 740 on a 1920-pixel
                ' screen gives Left 590.
                If iLeft = -1 Or iTop = -1 Then
                    SR = FormStateSaver.GetCenterPos(iWidth, iHeight)

                    If iLeft = -1 Then iLeft = SR.X
                    If iTop = -1 Then iTop = SR.Y
                End If

                ' Clamped to the primary screen: Left 1500 with width 740 on 1920 pixels exceeds
                ' the edge (2240), so Left becomes 1180.
                If iLeft < 0 Then iLeft = 0
                If iLeft + iWidth > Screen.PrimaryScreen.Bounds.Width Then iLeft = Screen.PrimaryScreen.Bounds.Width - iWidth

                If iTop < 0 Then iTop = 0
                If iTop + iHeight > Screen.PrimaryScreen.Bounds.Height Then iTop = Screen.PrimaryScreen.Bounds.Height - iHeight

                .Width = iWidth
                .Height = iHeight
                .Left = iLeft
                .Top = iTop
            End With
        End Sub

        Public Shared Function GetCenterPos(ByVal frmWidth As Integer, ByVal frmHeight As Integer) As Drawing.Point

            ' Division with / yields a Double, rounded when converted to Integer, e.g.
            ' (1920-741)/2 = 589.5 becomes 590.
            Return New Drawing.Point((Screen.PrimaryScreen.Bounds.Width - frmWidth) / 2, (Screen.PrimaryScreen.Bounds.Height - frmHeight) / 2)

        End Function
    End Class

End Namespace
