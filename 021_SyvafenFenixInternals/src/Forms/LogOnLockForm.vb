' Shows a lock-setting window that does no saving or locking itself and only passes user actions
' on to listeners as events. Clicks on the save and cancel buttons and changes to the three
' lock-mode buttons each raise an event with the form as sender. A timer keeps a label showing the
' current weekday, date and time.
Namespace Forms
Partial Public Class LogOnLockForm
    Public Event SaveRequired(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CancelRequired(ByVal sender As Object, ByVal e As EventArgs)

    Public Event LockModeChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private _controller As LogOnLockController

    Public Property Controller() As LogOnLockController
        Get
            Controller = _controller
        End Get
        Set(ByVal value As LogOnLockController)
            _controller = value
        End Set
    End Property

    ''' <summary>
    ''' Set only while InitializeComponent runs, so CheckedChanged events fired as the designer sets
    ''' initial values are not passed on as LockModeChanged.
    ''' </summary>
    Private isInitializingComponent As Boolean
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        isInitializingComponent = True
        InitializeComponent()
        isInitializingComponent = False

        ' Add any initialization after the InitializeComponent() call.
        InitializepnlPodklad()
        InitializeoptZamek()
        InitializelblZamek()
        InitializedtpDatum()
        InitializedtpCas()
        InitializecmdZamek()
    End Sub

    Private Sub ReleaseResources( _
        ByVal eventSender As System.Object, _
        ByVal eventArgs As System.EventArgs) _
        Handles MyBase.Closed

        ' Disposes the form as soon as it closes, so this instance must not be shown again.
        Me.Dispose(True)
    End Sub

    Private Sub lockMode_CheckedChanged( _
        ByVal eventSender As System.Object, _
        ByVal eventArgs As System.EventArgs) _
        Handles LockModeUnlocked.CheckedChanged, _
                LockModeLocked.CheckedChanged, _
                LockModeLockedWithExpiration.CheckedChanged

        ' All three mode buttons share this handler. Listeners learn only that the mode changed,
        ' not which mode, so they must read the buttons themselves.
        If Me.isInitializingComponent = False Then
            RaiseEvent LockModeChanged(Me, New EventArgs())
        End If
    End Sub

    Private Sub tmrTimer_Tick( _
        ByVal eventSender As System.Object, _
        ByVal eventArgs As System.EventArgs) _
        Handles tmrTimer.Tick

        Dim time As Date

        time = Date.Now

        ' The weekday name follows the UI culture, while the short date and time formats follow
        ' the current culture.
        CurrentTimeLabel.Text = "Dnes je: " & time.ToString("dddd", Globalization.CultureInfo.CurrentUICulture) & ", " & time.ToShortDateString() & " " & time.ToShortTimeString()
    End Sub

    Private Sub SaveCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCommand.Click
        ' Whatever handles SaveRequired does the actual saving.
        RaiseEvent SaveRequired(Me, New EventArgs())
    End Sub

    Private Sub CancelCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCommand.Click
        RaiseEvent CancelRequired(Me, New EventArgs())
    End Sub
End Class
End Namespace
