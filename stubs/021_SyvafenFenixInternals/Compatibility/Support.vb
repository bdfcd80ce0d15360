' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support (the VB6 compatibility library, not in Mono).
' Only the member that 021_SyvafenFenixInternals calls.
Imports System.Drawing

Namespace VB6
    Public NotInheritable Class Support
        Private Sub New()
        End Sub

        ''' <summary>Returns a copy of the font with bold switched on or off.</summary>
        Public Shared Function FontChangeBold(ByVal currentFont As Font, ByVal bold As Boolean) As Font
            Dim style As FontStyle = If(bold, currentFont.Style Or FontStyle.Bold, currentFont.Style And Not FontStyle.Bold)
            Return New Font(currentFont, style)
        End Function
    End Class
End Namespace
