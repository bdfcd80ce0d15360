''' <summary>
''' Progress window that records when it was created, shows action and status text with a percentage
''' passed to Zobraz, and lets the user ask to stop. Each text change repaints the form and
''' refreshes the elapsed time. The stop button only sets InterruptRequest after a confirmation, so
''' the caller must poll it.
''' </summary>
Public Class frmProgress

    Private _InterruptRequest As Boolean = False
    Private _StartTime As DateTime

    Public Sub New()

        InitializeComponent()

        Me.StartPosition = FormStartPosition.CenterScreen

        _StartTime = Now
        lblStartTime.Text = Format(_StartTime, "d.M.yyyy HH:mm")

    End Sub

    Public Property InterruptRequest() As Boolean
        Get
            Return _InterruptRequest
        End Get
        Set(ByVal Value As Boolean)
            _InterruptRequest = Value
        End Set
    End Property

    Public Sub Zobraz(ByVal Akce As String, ByVal Stav As String, ByVal Procent As Decimal)

        lblAkce.Text = Akce
        lblAktStav.Text = Stav

        ' Values outside 0 to 100 are ignored, so the bar keeps its previous value.
        If Procent <= 100 And Procent >= 0 Then pgbPrubeh.Value = Procent

    End Sub

    Private Sub btnZavrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZavrit.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnPrerusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrerusit.Click

        If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "Pozor") = MsgBoxResult.Yes Then
            InterruptRequest = True
        End If

    End Sub

    ''' <summary>
    ''' Repaints right away so new text shows even while the caller keeps working. For example, an
    ''' elapsed time of 1 day 2 h 5 min 3 s shows as "1 dní 02 hod 05 min 03 s".
    ''' </summary>
    Private Sub lbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAkce.TextChanged, lblAktStav.TextChanged

        Me.Refresh()
        Me.UpdateZOrder()

        Dim ts As TimeSpan = Now.Subtract(_StartTime)

        lblDuration.Text = ts.Days.ToString & " dní " & Format(ts.Hours, "00") & " hod " & Format(ts.Minutes, "00") & " min " & Format(ts.Seconds, "00") & " s"
        lblDuration.Refresh()

    End Sub

End Class
