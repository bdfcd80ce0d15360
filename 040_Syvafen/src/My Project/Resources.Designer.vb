Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's resources (Resources.resx); the grid's row pictures are blank placeholders.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Syvafen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property dgvRowExpand() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dgvRowExpand"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dgvRowNoIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dgvRowNoIcon"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
