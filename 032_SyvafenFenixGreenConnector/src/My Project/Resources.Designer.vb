Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's resources, read by name. Exclamation is a blank placeholder picture (missing art).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Friend ReadOnly Property Exclamation() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("Syvafen.Fenix.GreenConnector.Exclamation.png"))
            End Get
        End Property
    End Module
End Namespace
