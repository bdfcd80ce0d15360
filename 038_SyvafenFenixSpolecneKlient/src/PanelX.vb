''' <summary>
''' Panel that paints its own background as a semi-transparent fill. The window is created with the
''' transparent extended style and the opaque control style, and OnPaint fills the client area with
''' BackColor at an alpha derived from Opacity. Opacity is a 0 to 100 percentage that starts at 0.
''' </summary>
Public Class PanelX
    Private Const WS_EX_TRANSPARENT As UInteger = &H20

    Private _opacity As Int32 = 0
    Public Sub New()

        InitializeComponent()
        SetStyle(ControlStyles.Opaque, True)

    End Sub
    Public Property Opacity() As Integer
        Get
            Return _opacity
        End Get
        Set(ByVal Value As Integer)
            If Value < 0 Or Value > 100 Then
                Throw New ArgumentException("value must be between 0 and 100")
            End If
            _opacity = Value
        End Set
    End Property
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_TRANSPARENT
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Opacity maps to alpha as Opacity*255/100. For example, 50 gives 127.5, which CInt rounds
        ' to 128, and 100 gives 255.
        Using br As Brush = New SolidBrush(Color.FromArgb(CInt(Opacity * 255 / 100), Me.BackColor))
            e.Graphics.FillRectangle(br, Me.ClientRectangle)
        End Using
        MyBase.OnPaint(e)
    End Sub

    Private Sub PanelX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pnlX.BackColor = System.Drawing.Color.FromArgb(25, 100, 100, 100)
    End Sub
End Class
