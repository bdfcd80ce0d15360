Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's resources (Resources.resx): texts, icons ico&lt;n&gt; and bitmaps bmp&lt;n&gt; read by name.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Syvafen.Fenix.Internals.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property HeliosProReporty() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HeliosProReporty"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property str101() As String
            Get
                Return ResourceManager.GetString("str101")
            End Get
        End Property

        Friend ReadOnly Property str102() As String
            Get
                Return ResourceManager.GetString("str102")
            End Get
        End Property

        Friend ReadOnly Property str103() As String
            Get
                Return ResourceManager.GetString("str103")
            End Get
        End Property
    End Module
End Namespace
