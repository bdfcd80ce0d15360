' Presenter for the lock editor. When the form loads, it fills LogOnLockForm from a LogonLock. It
' keeps the radio buttons' bold state and the time panels' visibility in step with the chosen
' mode. On save, it copies the form back into the model and stores it through LogOnLockData. The
' view raises Load, LockModeChanged, SaveRequired and CancelRequired, and the controller answers
' each one and closes the form when done.
Imports Syvafen.Fenix.Internals.Data

Namespace Forms
	Public Class LogOnLockController
		Private _model As LogonLock
		Private WithEvents _view As LogOnLockForm

		Public Sub New(ByVal model As LogonLock, ByVal view As LogOnLockForm)
			If model Is Nothing Then Throw New ArgumentNullException("model")
			If view Is Nothing Then Throw New ArgumentNullException("view")

			_model = model
			_view = view
			_view.Controller = Me
		End Sub

		Public Sub ShowDialog()
			_view.ShowDialog()
		End Sub

		Public Sub Show()
			_view.Show()
		End Sub

		Public Sub Hide()
			If _view.Visible Then _view.Hide()
		End Sub

		Private Sub showModel()
			Try
				' Layout stays suspended while all controls are set, and the Finally block resumes
				' it even if a step throws.
				_view.SuspendLayout()
				initializeDateValues()
				initializeLockModes()
				initializeMessage()
				showLockModeState()
			Finally
				_view.ResumeLayout()
			End Try
		End Sub

		''' <summary>
		''' A missing start falls back to now, and a missing end to the model's default expiration
		''' computed from now, so both pickers always show a value.
		''' </summary>
		Private Sub initializeDateValues()
			With _view
				If _model.HasFrom Then
					initializeFromValues(_model.From)
				Else
					initializeFromValues(Now)
				End If
				If _model.HasExpiration Then
					initializeExpirationValues(_model.Expiration)
				Else
					initializeExpirationValues(_model.DefalutExpiration(Now))
				End If
			End With
		End Sub

		Private Sub initializeFromValues(ByVal value As Date)
			_view.FromDate.Value = value
			_view.FromTime.Value = value
		End Sub

		Private Sub initializeExpirationValues(ByVal value As Date)
			_view.ExpirationDate.Value = value
			_view.ExpirationTime.Value = value
		End Sub

		Private Sub initializeLockModes()
			With _view
				' The two flags select exactly one button: no start gives Unlocked, a start
				' without an end gives Locked, and both give LockedWithExpiration.
				.LockModeUnlocked.Checked = Not _model.HasFrom
				.LockModeLocked.Checked = _model.HasFrom AndAlso Not _model.HasExpiration
				.LockModeLockedWithExpiration.Checked = _model.HasFrom AndAlso _model.HasExpiration
			End With
		End Sub

		Private Sub initializeMessage()
			With _view
				If String.IsNullOrEmpty(_model.Message) Then
					.MessageText.Text = String.Empty
				Else
					.MessageText.Text = _model.Message
				End If
			End With
		End Sub

		Private Sub showLockModeState()
			initializeLockModesFontBold()
			initializeVisibilityOfTimePanels()
		End Sub

		Private Sub initializeLockModesFontBold()
			With _view
				For Each itm In New Windows.Forms.RadioButton() {.LockModeLocked, .LockModeLockedWithExpiration, .LockModeUnlocked}
					itm.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeBold(itm.Font, itm.Checked)
				Next
			End With
		End Sub

		Private Sub initializeVisibilityOfTimePanels()
			With _view
				' SaveRequired reads this visibility back as HasFrom and HasExpiration, so it has
				' to be refreshed after every mode change.
				.FromGroup.Visible = .LockModeLocked.Checked Or .LockModeLockedWithExpiration.Checked
				.ExpirationGroup.Visible = .LockModeLockedWithExpiration.Checked
			End With
		End Sub

		Private Sub closeView()
			_view.Hide()
			_view.Tag = Nothing
			_view.Close()
		End Sub

		Private Sub _view_CancelRequired(sender As Object, e As System.EventArgs) Handles _view.CancelRequired
			closeView()
		End Sub

		Private Sub _view_Load(sender As Object, e As System.EventArgs) Handles _view.Load
			showModel()
		End Sub

		Private Sub _view_LockModeChanged(sender As Object, e As EventArgs) Handles _view.LockModeChanged
			showLockModeState()
		End Sub

		Private Sub _view_SaveRequired(sender As Object, e As System.EventArgs) Handles _view.SaveRequired
			With _view
				' The date picker gives the day and the time picker gives the time of day, so a
				' chosen day plus 14:30 becomes that day at 14:30. Both values are stored even
				' when their group is hidden.
				_model.Expiration = .ExpirationDate.Value.Date + .ExpirationTime.Value.TimeOfDay
				_model.From = .FromDate.Value.Date + .FromTime.Value.TimeOfDay
				_model.HasExpiration = .ExpirationGroup.Visible
				_model.HasFrom = .FromGroup.Visible
				_model.Message = .MessageText.Text
			End With

			' When the times are invalid, the form stays open and the model already holds the
			' entered values.
			If Not _model.IsValid Then
				MessageBox.Show(_model.IsNotValidMessage, "Chyba časů zamčení", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Return
			End If

			Dim loader As New LogOnLockData
			loader.Save(_model)

			closeView()

		End Sub
	End Class
End Namespace
