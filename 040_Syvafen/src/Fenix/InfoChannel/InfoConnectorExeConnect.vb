' Lets a caller ask the application to close. The constructor registers the instance with the
' given FenixInfoConnect and stops the user-state timer. CloseAppFriendly raises DoAppClose at
' once when the application is idle; otherwise it only sets WaitingForCloseApp for other code to
' check later.
Namespace Fenix.InfoChannel

    Public Class InfoConnectorExeConnect
        Private _infoConnect As FenixInfoConnect
        Private _waitingForCloseApp As Boolean = False
        Public Event DoAppClose()

        Public Sub New(ByVal InfoConnect As FenixInfoConnect)
            _infoConnect = InfoConnect
            _infoConnect.ExeConnect = Me
            SystemRoutines.StopUserStateActualizeTimer()
        End Sub

        Public Sub CloseAppFriendly()
            ' Or evaluates both operands, so InfoListIsOpen is read even while a download is
            ' running.
            If SystemRoutines.RunningDownload Or _infoConnect.InfoListIsOpen Then
                _waitingForCloseApp = True
            Else
                DoExeConnectAppClose()
            End If
        End Sub

        Friend Sub DoExeConnectAppClose()
            RaiseEvent DoAppClose()
        End Sub

        Friend ReadOnly Property WaitingForCloseApp As Boolean
            Get
                Return _waitingForCloseApp
            End Get
        End Property

    End Class

End Namespace
