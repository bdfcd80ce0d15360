''' <summary>
''' Shows a progress form whose bar bounces to signal ongoing work. Initialize sets the texts,
''' resets position and direction, starts Timer1 and shows the form. Each tick calls Teplomer, which
''' steps ProgressBar1 using _TeplomerValue and _SmerNahoru kept between ticks. StopPrubeh stops the
''' timer, restores the same starting state, zeroes the bar and hides the form.
''' </summary>
Public Class frmPrubeh

#Region " Konstruktory "

#End Region

#Region " Privátní proměnné "

    Private _TeplomerValue As Integer
    Private _SmerNahoru As Boolean
#End Region

#Region " Veřejné metody "

    Public Sub Initialize(ByVal vNazevFormulare As String, ByVal vNazevUdalosti As String)
        ' An empty name keeps the form's existing caption.
        If vNazevFormulare <> String.Empty Then Me.Text = vNazevFormulare
        lblUdalost.Text = vNazevUdalosti
        Me._TeplomerValue = 1
        Me._SmerNahoru = True
        Me.Timer1.Enabled = True
        Me.Show()
        System.Threading.Thread.Sleep(100)
        Me.UpdateZOrder()
        Me.Refresh()
        Me.picNastaveni.Refresh()
        Me.ProgressBar1.Refresh()

    End Sub

    Public Sub StopPrubeh()
        Me.Timer1.Enabled = False
        Me._TeplomerValue = 1
        Me._SmerNahoru = True
        Me.ProgressBar1.Value = 0
        Me.Hide()
    End Sub
#End Region

#Region " Privátní metody "
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Teplomer()
    End Sub

    Private Sub Teplomer()
        ' Direction flips only at the ends, so from the start value 1 the bar rises to 10, then
        ' falls back to 0, then rises again.
        If Me._TeplomerValue <= 0 Then
            Me._SmerNahoru = True
        ElseIf Me._TeplomerValue >= 10 Then
            Me._SmerNahoru = False
        End If

        If Me._SmerNahoru Then
            Me._TeplomerValue += 1
        Else
            Me._TeplomerValue -= 1
        End If
        ProgressBar1.Value = Me._TeplomerValue
        ProgressBar1.Refresh()
    End Sub
#End Region

#Region " Private prohlášení a utility metody "

#End Region

End Class
