Option Strict Off
Option Explicit On

Namespace wsEzop

    ' The asynchronous members that other parts of the proxy call and that no file held.
    Partial Public Class EzopConnector

        Public Overloads Sub EzopPotvrzeniZmenyVyrizeniAsync(ByVal Session As CEzopSession, ByVal IdPotvrzeni As System.Guid, ByVal userState As Object)
            If (Me.EzopPotvrzeniZmenyVyrizeniOperationCompleted Is Nothing) Then
                Me.EzopPotvrzeniZmenyVyrizeniOperationCompleted = AddressOf Me.OnEzopPotvrzeniZmenyVyrizeniOperationCompleted
            End If
            Me.InvokeAsync("EzopPotvrzeniZmenyVyrizeni", New Object() {Session, IdPotvrzeni}, Me.EzopPotvrzeniZmenyVyrizeniOperationCompleted, userState)
        End Sub

        Private Sub OnEzopPotvrzeniZmenyVyrizeniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPotvrzeniZmenyVyrizeniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPotvrzeniZmenyVyrizeniCompleted(Me, New EzopPotvrzeniZmenyVyrizeniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Private Sub OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompleted(Me, New EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

    End Class

End Namespace
