Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopGetDoslaCti2ISDSsUID", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti2ISDSsUID(ByVal SessionX As CEzopSession, ByRef idPisemnost As Integer, ByRef CJ As String, ByRef Rok As String, ByRef ZeDne As String, ByRef Pracovnik As String, ByRef Vec As String, ByRef Odesilatel As String, ByRef Prijobyv As String, ByRef Jmobyv As String, ByRef Obchjm As String, ByRef RrIc As String, ByRef Cobce As String, ByRef Cd As String, ByRef Uvp As String, ByRef Cor As String, ByRef Obec As String, ByRef b_Psc As String, ByRef Stav As String, ByRef ID_DS As String, ByRef uidPodnik As String) As cResult
            ' Element 0 of the returned array is always the cResult, and elements 1 onward are the
            ' ByRef parameters in the order they are declared. Every index below relies on that
            ' order, so adding, removing or reordering a parameter means renumbering all the casts
            ' after it.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti2ISDSsUID", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik})
            ' With Option Strict Off each CType is converted at run time. A slot of the wrong type
            ' throws InvalidCastException after the service call has already gone through. The
            ' assignments run in sequence, so a throw part way leaves the earlier ByRef variables
            ' updated and the later ones still holding what the caller passed in.
            idPisemnost = CType(results(1),Integer)
            ' Under the late-bound String conversion, a slot holding Nothing assigns Nothing to
            ' CJ, so the value the caller sent in CJ is lost whenever the reply carries Nothing
            ' there. Code that reads these variables afterwards should test for Nothing, not only
            ' for an empty string.
            CJ = CType(results(2),String)
            Rok = CType(results(3),String)
            ZeDne = CType(results(4),String)
            Pracovnik = CType(results(5),String)
            ' Every String slot from here to uidPodnik follows the same rule as CJ. Each caller
            ' variable is overwritten unconditionally, even when the service returns the same
            ' value that was sent.
            Vec = CType(results(6),String)
            Odesilatel = CType(results(7),String)
            Prijobyv = CType(results(8),String)
            Jmobyv = CType(results(9),String)
            Obchjm = CType(results(10),String)
            RrIc = CType(results(11),String)
            Cobce = CType(results(12),String)
            Cd = CType(results(13),String)
            Uvp = CType(results(14),String)
            Cor = CType(results(15),String)
            Obec = CType(results(16),String)
            b_Psc = CType(results(17),String)
            Stav = CType(results(18),String)
            ' The extended variants further down repeat slots 1 to 20 in this same order, but they
            ' share no code with this method. An edit to this parameter list is not picked up by
            ' them and has to be made in each one separately.
            ID_DS = CType(results(19),String)
            uidPodnik = CType(results(20),String)
            ' The cResult is cast and returned only after every ByRef slot has been converted. A
            ' cast failure in slots 1 to 20 therefore surfaces as an exception, and the caller
            ' never sees the cResult the service actually sent back.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2ISDSsUIDAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String)
            ' Passes Nothing as userState, so handlers cannot tell apart several of these calls
            ' running at once. Use the other overload when that matters.
            Me.EzopGetDoslaCti2ISDSsUIDAsync(SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2ISDSsUIDAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in the field, so repeated
            ' asynchronous calls reuse one delegate instead of allocating a new one each time.
            If (Me.EzopGetDoslaCti2ISDSsUIDOperationCompleted Is Nothing) Then
                ' The delegate points at this instance's private handler. InvokeAsync posts it
                ' through the synchronisation context that is current when the call starts, so an
                ' asynchronous call started on a UI thread raises its completed event back on that
                ' thread.
                Me.EzopGetDoslaCti2ISDSsUIDOperationCompleted = AddressOf Me.OnEzopGetDoslaCti2ISDSsUIDOperationCompleted
            End If
            ' The array is built from the argument values at the moment of the call. Later changes
            ' to the caller's variables do not reach the request.
            Me.InvokeAsync("EzopGetDoslaCti2ISDSsUID", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik}, Me.EzopGetDoslaCti2ISDSsUIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs when an asynchronous call finishes. It only forwards the outcome to the
        ''' matching public event. If nothing is subscribed, the result is dropped, including any
        ''' error the call produced.
        ''' </summary>
        Private Sub OnEzopGetDoslaCti2ISDSsUIDOperationCompleted(ByVal arg As Object)
            ' EzopGetDoslaCti2ISDSsUIDCompletedEvent is the backing field that Visual Basic
            ' creates for the event. It is Nothing while no handler is attached, which is what
            ' this check tests.
            If (Not (Me.EzopGetDoslaCti2ISDSsUIDCompletedEvent) Is Nothing) Then
                ' Results is passed on as the same kind of object array that the synchronous
                ' Invoke returns: the cResult in element 0 and the ByRef values after it in
                ' declaration order. A handler must index it exactly as the synchronous method
                ' does.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed or cancelled call does not throw here. The exception and the cancelled
                ' flag travel inside the event arguments, and the handler has to check them before
                ' reading any result.
                RaiseEvent EzopGetDoslaCti2ISDSsUIDCompleted(Me, New EzopGetDoslaCti2ISDSsUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopGetDoslaCti2rozsirena", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti2rozsirena(ByVal SessionX As CEzopSession, ByRef idPisemnost As Integer, ByRef CJ As String, ByRef Rok As String, ByRef ZeDne As String, ByRef Pracovnik As String, ByRef Vec As String, ByRef Odesilatel As String, ByRef Prijobyv As String, ByRef Jmobyv As String, ByRef Obchjm As String, ByRef RrIc As String, ByRef Cobce As String, ByRef Cd As String, ByRef Uvp As String, ByRef Cor As String, ByRef Obec As String, ByRef b_Psc As String, ByRef Stav As String, ByRef ID_DS As String, ByRef uidPodnik As String, ByRef externiCJ As String, ByRef JID As String) As cResult
            ' The first argument is the name Invoke uses to look up this method's SOAP attributes.
            ' It has to match the Function name exactly, or Invoke throws before any request is
            ' sent. The array carries SessionX followed by all 22 ByRef values, so the caller's
            ' current values go out in the request.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti2rozsirena", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID})
            ' CType of Nothing to Integer gives 0. If the reply has no value in slot 1,
            ' idPisemnost becomes 0, and that cannot be told apart from a genuine id of zero.
            idPisemnost = CType(results(1),Integer)
            CJ = CType(results(2),String)
            Rok = CType(results(3),String)
            ZeDne = CType(results(4),String)
            Pracovnik = CType(results(5),String)
            Vec = CType(results(6),String)
            Odesilatel = CType(results(7),String)
            Prijobyv = CType(results(8),String)
            Jmobyv = CType(results(9),String)
            Obchjm = CType(results(10),String)
            RrIc = CType(results(11),String)
            Cobce = CType(results(12),String)
            Cd = CType(results(13),String)
            Uvp = CType(results(14),String)
            Cor = CType(results(15),String)
            Obec = CType(results(16),String)
            b_Psc = CType(results(17),String)
            Stav = CType(results(18),String)
            ID_DS = CType(results(19),String)
            ' uidPodnik in slot 20 is the last position shared with EzopGetDoslaCti2ISDSsUID.
            ' Everything after it exists only in this operation and the longer ones.
            uidPodnik = CType(results(20),String)
            ' Indexes 1 to 20 match EzopGetDoslaCti2ISDSsUID. Only these last two casts are
            ' specific to this operation.
            externiCJ = CType(results(21),String)
            ' JID is the last ByRef parameter, so the reply array here holds 23 elements, indexes
            ' 0 to 22. Adding a parameter after JID means reading a new index 23 here as well.
            JID = CType(results(22),String)
            ' As in the shorter variant, the cResult comes back only after all 22 ByRef casts have
            ' succeeded.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2rozsirenaAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal externiCJ As String, ByVal JID As String)
            ' Unlike the synchronous form, every parameter here is ByVal. The values the service
            ' sends back never reach the caller's variables and are available only in the
            ' arguments of EzopGetDoslaCti2rozsirenaCompleted.
            Me.EzopGetDoslaCti2rozsirenaAsync(SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2rozsirenaAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal externiCJ As String, ByVal JID As String, ByVal userState As Object)
            ' Each operation keeps its own callback field, so completions of this operation never
            ' reach the handler of another operation, even when both run at the same time on one
            ' proxy.
            If (Me.EzopGetDoslaCti2rozsirenaOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti2rozsirenaOperationCompleted = AddressOf Me.OnEzopGetDoslaCti2rozsirenaOperationCompleted
            End If
            ' A non-Nothing userState is also the key that CancelAsync uses to find the pending
            ' call. Starting a second call with a userState that is still pending makes
            ' InvokeAsync throw instead of queueing the request.
            Me.InvokeAsync("EzopGetDoslaCti2rozsirena", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID}, Me.EzopGetDoslaCti2rozsirenaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the callback that InvokeAsync posts when an EzopGetDoslaCti2rozsirena request
        ''' ends, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnEzopGetDoslaCti2rozsirenaOperationCompleted(ByVal arg As Object)
            ' Same forwarding rule as the other completion handlers. With no subscriber, the
            ' outcome of this call is discarded without notice.
            If (Not (Me.EzopGetDoslaCti2rozsirenaCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync handing InvokeCompletedEventArgs to the delegate.
                ' Any other argument would make this line throw inside the completion path.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy instance. A handler attached to several proxies can
                ' tell them apart by sender, and can tell concurrent calls on one proxy apart only
                ' through UserState.
                RaiseEvent EzopGetDoslaCti2rozsirenaCompleted(Me, New EzopGetDoslaCti2rozsirenaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopGetDoslaCti2rozsirenaStavZpracovani", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti2rozsirenaStavZpracovani(ByVal SessionX As CEzopSession, ByRef idPisemnost As Integer, ByRef CJ As String, ByRef Rok As String, ByRef ZeDne As String, ByRef Pracovnik As String, ByRef Vec As String, ByRef Odesilatel As String, ByRef Prijobyv As String, ByRef Jmobyv As String, ByRef Obchjm As String, ByRef RrIc As String, ByRef Cobce As String, ByRef Cd As String, ByRef Uvp As String, ByRef Cor As String, ByRef Obec As String, ByRef b_Psc As String, ByRef Stav As String, ByRef ID_DS As String, ByRef uidPodnik As String, ByRef externiCJ As String, ByRef JID As String, ByRef StavZpracovani As String) As cResult
            ' Twenty-three ByRef values follow SessionX. StavZpracovani is both sent and
            ' overwritten, so whatever the caller passes in it becomes part of the request and is
            ' not just a slot for the answer.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti2rozsirenaStavZpracovani", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, StavZpracovani})
            idPisemnost = CType(results(1),Integer)
            CJ = CType(results(2),String)
            Rok = CType(results(3),String)
            ZeDne = CType(results(4),String)
            Pracovnik = CType(results(5),String)
            Vec = CType(results(6),String)
            Odesilatel = CType(results(7),String)
            Prijobyv = CType(results(8),String)
            Jmobyv = CType(results(9),String)
            Obchjm = CType(results(10),String)
            RrIc = CType(results(11),String)
            Cobce = CType(results(12),String)
            Cd = CType(results(13),String)
            Uvp = CType(results(14),String)
            Cor = CType(results(15),String)
            Obec = CType(results(16),String)
            b_Psc = CType(results(17),String)
            Stav = CType(results(18),String)
            ID_DS = CType(results(19),String)
            uidPodnik = CType(results(20),String)
            externiCJ = CType(results(21),String)
            JID = CType(results(22),String)
            ' StavZpracovani takes slot 23, directly after JID. Slots 1 to 22 keep the same
            ' positions they have in EzopGetDoslaCti2rozsirena.
            StavZpracovani = CType(results(23),String)
            ' The cResult is returned last, after all 23 ByRef casts, the same order as the
            ' shorter variants.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2rozsirenaStavZpracovaniAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal externiCJ As String, ByVal JID As String, ByVal StavZpracovani As String)
            ' CancelAsync takes the userState as its key, so a call started through this overload
            ' has no key to cancel it by.
            Me.EzopGetDoslaCti2rozsirenaStavZpracovaniAsync(SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, StavZpracovani, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2rozsirenaStavZpracovaniAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal externiCJ As String, ByVal JID As String, ByVal StavZpracovani As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti2rozsirenaStavZpracovaniOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti2rozsirenaStavZpracovaniOperationCompleted = AddressOf Me.OnEzopGetDoslaCti2rozsirenaStavZpracovaniOperationCompleted
            End If
            ' The request content is identical to the synchronous form. Only the way the reply
            ' arrives differs: it comes through EzopGetDoslaCti2rozsirenaStavZpracovaniCompleted
            ' instead of through ByRef variables.
            Me.InvokeAsync("EzopGetDoslaCti2rozsirenaStavZpracovani", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, StavZpracovani}, Me.EzopGetDoslaCti2rozsirenaStavZpracovaniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti2rozsirenaStavZpracovaniOperationCompleted(ByVal arg As Object)
            ' RaiseEvent already does nothing when no handler is attached. This test only saves
            ' the cast and the construction of the arguments object in that case.
            If (Not (Me.EzopGetDoslaCti2rozsirenaStavZpracovaniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments object is created new for each completion, so a handler may keep
                ' it without it being changed by a later call.
                RaiseEvent EzopGetDoslaCti2rozsirenaStavZpracovaniCompleted(Me, New EzopGetDoslaCti2rozsirenaStavZpracovaniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneni", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneni(ByVal SessionX As CEzopSession, ByRef idPisemnost As Integer, ByRef CJ As String, ByRef Rok As String, ByRef ZeDne As String, ByRef Pracovnik As String, ByRef Vec As String, ByRef Odesilatel As String, ByRef Prijobyv As String, ByRef Jmobyv As String, ByRef Obchjm As String, ByRef RrIc As String, ByRef Cobce As String, ByRef Cd As String, ByRef Uvp As String, ByRef Cor As String, ByRef Obec As String, ByRef b_Psc As String, ByRef Stav As String, ByRef ID_DS As String, ByRef uidPodnik As String, ByRef externiCJ As String, ByRef JID As String, ByRef StavZpracovani As String, ByRef DatumZverejneni As Date, ByRef DatumSveseni As String) As cResult
            ' DatumZverejneni is a Date, so the request always carries a date value for it,
            ' whatever the caller holds. A Date variable the caller never set goes out as
            ' Date.MinValue rather than as an absent value. The array has 26 elements: SessionX
            ' followed by 25 ByRef values.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneni", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, StavZpracovani, DatumZverejneni, DatumSveseni})
            idPisemnost = CType(results(1),Integer)
            CJ = CType(results(2),String)
            Rok = CType(results(3),String)
            ZeDne = CType(results(4),String)
            Pracovnik = CType(results(5),String)
            Vec = CType(results(6),String)
            Odesilatel = CType(results(7),String)
            Prijobyv = CType(results(8),String)
            Jmobyv = CType(results(9),String)
            Obchjm = CType(results(10),String)
            RrIc = CType(results(11),String)
            Cobce = CType(results(12),String)
            Cd = CType(results(13),String)
            Uvp = CType(results(14),String)
            Cor = CType(results(15),String)
            Obec = CType(results(16),String)
            b_Psc = CType(results(17),String)
            Stav = CType(results(18),String)
            ID_DS = CType(results(19),String)
            uidPodnik = CType(results(20),String)
            externiCJ = CType(results(21),String)
            JID = CType(results(22),String)
            ' StavZpracovani keeps slot 23 as in the previous operation. The two publication
            ' fields are appended after it, so every earlier index is unchanged.
            StavZpracovani = CType(results(23),String)
            ' Date is a value type, so a Nothing in this slot becomes Date.MinValue rather than an
            ' empty value. DatumSveseni next to it stays a String and can come back as Nothing.
            DatumZverejneni = CType(results(24),Date)
            DatumSveseni = CType(results(25),String)
            ' The cResult is returned only after all 25 ByRef casts, including the Date
            ' conversion, have succeeded.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal externiCJ As String, ByVal JID As String, ByVal StavZpracovani As String, ByVal DatumZverejneni As Date, ByVal DatumSveseni As String)
            ' Forwards with Nothing as userState, like the other short overloads. The Date
            ' argument is passed by value, so the caller's variable is never updated by the
            ' asynchronous path.
            Me.EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniAsync(SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, StavZpracovani, DatumZverejneni, DatumSveseni, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal uidPodnik As String, ByVal externiCJ As String, ByVal JID As String, ByVal StavZpracovani As String, ByVal DatumZverejneni As Date, ByVal DatumSveseni As String, ByVal userState As Object)
            ' The callback field is filled once per proxy instance and then reused by every later
            ' call of this operation on the same instance.
            If (Me.EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniOperationCompleted = AddressOf Me.OnEzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniOperationCompleted
            End If
            ' DatumZverejneni is boxed into the request array as a Date value, while DatumSveseni
            ' beside it is boxed as a String. The two publication fields therefore go out with
            ' different types.
            Me.InvokeAsync("EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneni", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, uidPodnik, externiCJ, JID, StavZpracovani, DatumZverejneni, DatumSveseni}, Me.EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniOperationCompleted(ByVal arg As Object)
            ' A handler that is attached after the request started is still called, because the
            ' test is made when the call completes, not when it begins.
            If (Not (Me.EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here has the same 26-element layout as the synchronous reply, with the
                ' Date in slot 24 and DatumSveseni in slot 25.
                RaiseEvent EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompleted(Me, New EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopGetDoslaCti3", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti3(ByVal SessionX As CEzopSession) As cResult
            ' With no ByRef parameters, the returned array carries nothing but the cResult in
            ' element 0.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti3", New Object() {SessionX})
            ' If the service answers with a SOAP fault, Invoke throws a SoapException before this
            ' line runs. Reaching this return means a regular reply arrived, and what it reports
            ' is left to the cResult.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti3Async(ByVal SessionX As CEzopSession)
            ' Forwards with Nothing as userState. The single SessionX argument is all this
            ' operation sends.
            Me.EzopGetDoslaCti3Async(SessionX, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetDoslaCti3Async(ByVal SessionX As CEzopSession, ByVal userState As Object)
            ' Same lazy creation of the callback delegate as the other operations, kept in a field
            ' used only for EzopGetDoslaCti3.
            If (Me.EzopGetDoslaCti3OperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti3OperationCompleted = AddressOf Me.OnEzopGetDoslaCti3OperationCompleted
            End If
            ' Even with a single argument, the outcome reaches the caller only through
            ' EzopGetDoslaCti3Completed, never as a return value.
            Me.InvokeAsync("EzopGetDoslaCti3", New Object() {SessionX}, Me.EzopGetDoslaCti3OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti3OperationCompleted(ByVal arg As Object)
            ' With no subscriber to EzopGetDoslaCti3Completed, a call started through the
            ' asynchronous overload ends without any visible result or error.
            If (Not (Me.EzopGetDoslaCti3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti3Completed(Me, New EzopGetDoslaCti3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopPrevzit", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPrevzit(ByVal Session As CEzopSession, ByVal idPisemnost As Integer) As cResult
            ' The outcome of the operation is only in the returned cResult. The caller has to
            ' inspect it, because this method itself does not check it.
            Dim results() As Object = Me.Invoke("EzopPrevzit", New Object() {Session, idPisemnost})
            ' EzopPrevzit has no ByRef parameters, so idPisemnost is only sent. The caller's
            ' variable is never changed by this call.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopPrevzitAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer)
            ' Forwards with Nothing as userState. Two pending EzopPrevzit calls started this way
            ' cannot be told apart in the completed event.
            Me.EzopPrevzitAsync(Session, idPisemnost, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopPrevzitAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal userState As Object)
            ' The callback delegate for EzopPrevzit is created on the first asynchronous call and
            ' reused afterwards.
            If (Me.EzopPrevzitOperationCompleted Is Nothing) Then
                Me.EzopPrevzitOperationCompleted = AddressOf Me.OnEzopPrevzitOperationCompleted
            End If
            ' The asynchronous form sends the same two elements as EzopPrevzit. The cResult is
            ' available only inside the EzopPrevzitCompleted event arguments.
            Me.InvokeAsync("EzopPrevzit", New Object() {Session, idPisemnost}, Me.EzopPrevzitOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPrevzitOperationCompleted(ByVal arg As Object)
            ' The same forwarding rule holds here: without a handler for EzopPrevzitCompleted, the
            ' cResult and any error from the asynchronous call are dropped.
            If (Not (Me.EzopPrevzitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler should read Error and Cancelled before the result, because the cResult
                ' is present only when the call completed normally.
                RaiseEvent EzopPrevzitCompleted(Me, New EzopPrevzitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.registry-vendor.example/EzopPrevzitNepravzata", RequestNamespace:="http://www.registry-vendor.example/", ResponseNamespace:="http://www.registry-vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPrevzitNepravzata(ByVal Session As CEzopSession, ByVal idPisemnost As Integer) As cResult
            ' Only a synchronous form of this operation is defined in this class. Calling it
            ' blocks until the service replies or the request times out.
            Dim results() As Object = Me.Invoke("EzopPrevzitNepravzata", New Object() {Session, idPisemnost})
            ' Like EzopPrevzit, this sends only the session and idPisemnost and returns element 0
            ' alone. A SOAP fault still arrives as an exception rather than inside the cResult.
            Return CType(results(0),cResult)
        End Function
        
    End Class
    
End Namespace
