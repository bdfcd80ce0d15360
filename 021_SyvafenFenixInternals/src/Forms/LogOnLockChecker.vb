' Decides at logon whether the current user may continue, based on the lock read through
' LogOnLockData. IsLocked loads the lock into _current and checks it against the database time,
' and every dialog then works on that same _current. Administrators are never refused: they may
' edit an active lock, or open the editor on demand by holding Ctrl+Shift. Other users are shown
' the lock details and refused.
Imports Syvafen.Fenix.Internals.Data
Imports Syvafen.Fenix.Internals.Forms

Namespace Forms
	Public Class LogOnLockChecker

		''' <summary>
		''' Set by IsLocked before any dialog runs, and the dialog methods read it, so they depend
		''' on IsLocked having loaded it first.
		''' </summary>
		Private _current As LogonLock

		''' <summary>
		''' Ověří a ošetří uzamčení databáze
		''' </summary>
		<CLSCompliant(False)>
		Public Function IsLocked() As Boolean
			Dim loader As New LogOnLockData
			_current = loader.FindLock
			' The lock is tested against Connector.Database.Now rather than the local clock.
			If _current.IsLockedAt(Syvafen.Fenix.SpolecneKlient.Data.Connector.Database.Now) Then
				If Syvafen.Fenix.SpolecneKlient.Data.Connector.User.JeAdmin Then
					showAdminLockDialogs()
					Return False
				Else
					showNonAdminLockDialog()
					Return True
				End If
			Else
				' With no active lock, the function ends without a Return and so yields False.
				If Syvafen.Fenix.SpolecneKlient.Data.Connector.User.JeAdmin Then
					With My.Computer.Keyboard
						If .CtrlKeyDown And .ShiftKeyDown Then
							showLogonLockDialog()
						End If
					End With
				End If
			End If
		End Function

		Private Sub showAdminLockDialogs()
			Dim answer = MessageBox.Show("Databáze je nyní pro běžné uživatele uzamčena." & vbCrLf &
							"Chcete jako administrátor zrušit nebo změnit nastavené uzamčení?",
							"Přístup uzamčen",
							MessageBoxButtons.YesNo,
							MessageBoxIcon.Warning,
							MessageBoxDefaultButton.Button1)
			If answer = Windows.Forms.DialogResult.Yes Then
				showLogonLockDialog()
			End If
		End Sub

		Private Sub showLogonLockDialog()
			Dim view As New LogOnLockForm
			Dim controller As New LogOnLockController(_current, view)
			controller.ShowDialog()
			view.Dispose()
		End Sub

		Private Sub showNonAdminLockDialog()
			With _current
				MessageBox.Show(
 "Databáze byla uzamčena pro uživatelský přístup." & vbCrLf & vbCrLf &
 " Uzamčeno od     : " & .From & vbCrLf &
 " Uzamčeno do     : " & .ExpirationAsText & vbCrLf &
 " Důvod/upřesnění: " & IIf(StringRoutines.IsNotBlank(.Message), .Message, "(neudáno)").ToString,
				   "Databáze uzamčena", MessageBoxButtons.OK, MessageBoxIcon.Error)

			End With
		End Sub

	End Class
End Namespace
