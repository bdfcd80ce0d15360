Public Class Form1
    ''' <summary>
    ''' Field initializers run before the constructor body, so LoadPictures can use this.
    ''' </summary>
    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, which creates pnlLoginExtend; before that it is
        ' Nothing.
        LoadPictures()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub LoadPictures()
        pnlLoginExtend.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("pnlLoginExtend.BackgroundImage.png")
        Me.Icon = mEmbeddedResourcesHelper.GetResourceIcon("101_Fenix.ico")
    End Sub
End Class
