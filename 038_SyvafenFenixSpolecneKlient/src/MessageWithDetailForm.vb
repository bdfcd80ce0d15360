' Shows a detail text under a toggle button that expands or collapses the window, drawing an arrow
' on that button by hand. The first paint draws a downward arrow. The first click paints over it
' with the button's background. Every click flips sipka, redraws the arrow and switches the window
' between 360 and 168 pixels high. poprve and maleOkno carry this state between events, so the
' paint handler draws only until the first click.
Partial Public Class MessageWithDetailForm

    Private sipka As ESipka = ESipka.Nahoru
    Private poprve As Boolean = True, maleOkno As Boolean = True
    ''' <summary>
    ''' The values are +1 and -1, so multiplying by -1 flips the direction.
    ''' </summary>
    Private Enum ESipka As Short
        Nahoru = 1
        Dolu = -1
    End Enum

    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper

    Public Property DetailText() As String
        Get
            Return txtDetail.Text
        End Get
        Set(ByVal value As String)
            txtDetail.Text = value
        End Set
    End Property




    Private Sub btnDetail_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnDetail.Paint
        ' Forces a downward arrow for the initial paint, whatever the field's starting value.
        If poprve Then
            sipka = ESipka.Dolu
            DrawTriangle(e.Graphics)
        End If

    End Sub


    ''' <summary>
    ''' On the first click the painted arrow is erased, Dolu times -1 gives Nahoru, an upward arrow
    ''' is drawn, and the window grows to 360 with a 188-pixel detail box. The second click gives
    ''' Dolu again, shrinks the window to 168 and hides the detail.
    ''' </summary>
    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetail.Click
        If poprve Then
            Using g As Graphics = btnDetail.CreateGraphics()
                DrawRectangle(g)
            End Using
        End If
        poprve = False
        'změna směru šipky
        sipka = CType(sipka * -1, ESipka)

        Using g As Graphics = btnDetail.CreateGraphics()
            DrawTriangle(g)
        End Using

        If maleOkno Then
            Me.Height = 360
            txtDetail.Height = 188
            txtDetail.Visible = True
        Else
            Me.Height = 168
            txtDetail.Visible = False
        End If
        maleOkno = Not maleOkno
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub


    Friend Sub New(ByVal text As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadPictures()

        'Add any initialization after the InitializeComponent() call
        txtDetail.Text = text
    End Sub

    Friend Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadPictures()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub LoadPictures()
        picError.Image = mEmbeddedResourcesHelper.GetResourceImage("error.png")
    End Sub


    ''' <summary>
    ''' Dolu has a flat top edge from x 10 to 20 with its tip at (15,14); Nahoru has its tip at
    ''' (15,8) above a base at y 14. Any other value draws nothing but still disposes the brush.
    ''' </summary>
    Private Sub DrawTriangle(ByVal grafika As Graphics)
        Dim fillBrush As Brush
        Dim p1 As Point
        Dim p2 As Point
        Dim p3 As Point
        Dim obrys() As Point
        fillBrush = New SolidBrush(Color.Black)

        Select Case sipka
            Case ESipka.Dolu
                p1 = New Point(10, 9)
                p2 = New Point(20, 9)
                p3 = New Point(15, 14)
                obrys = New Drawing.Point() {p1, p2, p3}

            Case ESipka.Nahoru
                p1 = New Point(15, 8)
                p2 = New Point(10, 14)
                p3 = New Point(20, 14)
                obrys = New Drawing.Point() {p1, p2, p3}
            Case Else
                fillBrush.Dispose()
                Exit Sub
        End Select
        grafika.FillPolygon(fillBrush, obrys)
        fillBrush.Dispose()
    End Sub
    Private Sub DrawRectangle(ByVal grafika As Graphics)
        Dim fillBrush As Brush
        fillBrush = New SolidBrush(btnDetail.BackColor)
        ' The 15 by 15 square at (5,5) covers the whole area either arrow occupies, x 10 to 20 and
        ' y 8 to 14.
        grafika.FillRectangle(fillBrush, 5, 5, 15, 15)
        fillBrush.Dispose()
    End Sub


End Class
