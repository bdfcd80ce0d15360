' Exposes remote SOAP operations as methods of the client proxy, each in a blocking form and an
' event-based asynchronous form. A blocking method puts its arguments into an object array in
' signature order and passes it to Invoke with the operation name. It then unpacks the reply
' array: element 0 is the cResult, and later elements are ByRef values copied back into the
' caller's variables. An asynchronous form first stores a completion delegate in a per-operation
' field, created once, and hands the arguments and userState to InvokeAsync. When the call
' finishes, the matching private On...OperationCompleted handler wraps the outcome in an
' operation-specific args object and raises the Completed event, if anyone is subscribed. Apart
' from those delegate fields, the only state used is the connection settings inherited from the
' base proxy class.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZiskejVsechnaWorkflow", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejVsechnaWorkflow(ByRef WorkFlowXML As String) As cResult
            ' Invoke looks up the method of this class named by the string and uses its
            ' SoapDocumentMethod attribute to build the request, so the string must match the
            ' method name exactly; renaming one without the other breaks the call. The current
            ' WorkFlowXML value is sent as well as read back, because the parameter is ByRef.
            Dim results() As Object = Me.Invoke("EzopZiskejVsechnaWorkflow", New Object() {WorkFlowXML})
            ' The reply array holds the return value first and then the ByRef parameters in
            ' declared order, so index 1 is the new WorkFlowXML; if that element is Nothing, CType
            ' leaves the caller's string as Nothing.
            WorkFlowXML = CType(results(1),String)
            ' A SOAP fault makes Invoke throw instead of returning, so this cast only runs for a
            ' reply the server answered normally.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZiskejVsechnaWorkflowAsync(ByVal WorkFlowXML As String)
            ' Forwards Nothing as userState. The token passed as userState is the one handed back
            ' in the Completed event, and the one CancelAsync uses to pick the call to cancel.
            Me.EzopZiskejVsechnaWorkflowAsync(WorkFlowXML, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZiskejVsechnaWorkflowAsync(ByVal WorkFlowXML As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call and then reused by every later
            ' call of this operation on the same instance, so repeated calls do not allocate a new
            ' delegate each time.
            If (Me.EzopZiskejVsechnaWorkflowOperationCompleted Is Nothing) Then
                Me.EzopZiskejVsechnaWorkflowOperationCompleted = AddressOf Me.OnEzopZiskejVsechnaWorkflowOperationCompleted
            End If
            ' InvokeAsync returns at once. WorkFlowXML is ByVal here, so the caller's variable is
            ' never updated; the string the server returns only reaches handlers through the
            ' results array in the Completed event args.
            Me.InvokeAsync("EzopZiskejVsechnaWorkflow", New Object() {WorkFlowXML}, Me.EzopZiskejVsechnaWorkflowOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished asynchronous call, whether it succeeded, failed or was cancelled;
        ''' all three outcomes arrive in the same argument object, told apart by its Error and
        ''' Cancelled values.
        ''' </summary>
        Private Sub OnEzopZiskejVsechnaWorkflowOperationCompleted(ByVal arg As Object)
            ' The hidden backing field of the event is Nothing while no handler is attached; in
            ' that case no args object is built and the outcome of the call is simply dropped.
            If (Not (Me.EzopZiskejVsechnaWorkflowCompletedEvent) Is Nothing) Then
                ' The callback signature only allows Object, but InvokeAsync delivers an
                ' InvokeCompletedEventArgs, which holds the raw outcome.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array has the same layout as the one returned by Invoke (cResult
                ' at 0, ByRef values after it) and is passed on unchanged together with Error,
                ' Cancelled and UserState; any typed reading of it happens inside the args class.
                RaiseEvent EzopZiskejVsechnaWorkflowCompleted(Me, New EzopZiskejVsechnaWorkflowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiOddilySpisuDef", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiOddilySpisuDef(ByVal Session As CEzopSession, ByRef OddilySpisu() As cOddilSpisu) As cResult
            ' Invoke maps array positions to method parameters, so the array must follow the
            ' signature order Session, OddilySpisu. The array the caller passes is serialized into
            ' the request too.
            Dim results() As Object = Me.Invoke("EzopCtiOddilySpisuDef", New Object() {Session, OddilySpisu})
            ' Example: if the reply is {cResult, three-element array}, OddilySpisu now refers to
            ' that new three-element array rather than the one passed in. A Nothing element leaves
            ' the caller holding Nothing, so check before indexing.
            OddilySpisu = CType(results(1),cOddilSpisu())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopCtiOddilySpisuDefAsync(ByVal Session As CEzopSession, ByVal OddilySpisu() As cOddilSpisu)
            ' Same forwarding as the other overloads; the array reference goes into the request,
            ' and no result is written back into it.
            Me.EzopCtiOddilySpisuDefAsync(Session, OddilySpisu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopCtiOddilySpisuDefAsync(ByVal Session As CEzopSession, ByVal OddilySpisu() As cOddilSpisu, ByVal userState As Object)
            ' Separate from the WorkFlow operation's field, so each operation keeps its own
            ' completion delegate and handler.
            If (Me.EzopCtiOddilySpisuDefOperationCompleted Is Nothing) Then
                Me.EzopCtiOddilySpisuDefOperationCompleted = AddressOf Me.OnEzopCtiOddilySpisuDefOperationCompleted
            End If
            ' The returned cOddilSpisu array reaches subscribers only through the event args; the
            ' array passed here is never replaced.
            Me.InvokeAsync("EzopCtiOddilySpisuDef", New Object() {Session, OddilySpisu}, Me.EzopCtiOddilySpisuDefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same wrap-and-raise step as the other handlers, but bound to this operation's own event
        ''' and args type, so mixing up names across operations would route results to the wrong
        ''' subscribers.
        ''' </summary>
        Private Sub OnEzopCtiOddilySpisuDefOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiOddilySpisuDefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiOddilySpisuDefCompleted(Me, New EzopCtiOddilySpisuDefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiOddilySpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiOddilySpisu(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByRef OddilySpisu() As cOddilSpisu) As cResult
            ' idSpis is ByVal, so it takes a slot in the request but none in the reply;
            ' OddilySpisu is still read back at index 1, because only ByRef parameters follow the
            ' return value.
            Dim results() As Object = Me.Invoke("EzopCtiOddilySpisu", New Object() {Session, idSpis, OddilySpisu})
            ' Same rule as the previous read-back: the caller's array variable is replaced,
            ' possibly with Nothing.
            OddilySpisu = CType(results(1),cOddilSpisu())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopCtiOddilySpisuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal OddilySpisu() As cOddilSpisu)
            Me.EzopCtiOddilySpisuAsync(Session, idSpis, OddilySpisu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopCtiOddilySpisuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal OddilySpisu() As cOddilSpisu, ByVal userState As Object)
            If (Me.EzopCtiOddilySpisuOperationCompleted Is Nothing) Then
                Me.EzopCtiOddilySpisuOperationCompleted = AddressOf Me.OnEzopCtiOddilySpisuOperationCompleted
            End If
            ' All three values go out in signature order. On this path, subscribers must read the
            ' section array from the event args, not from the variable they passed in.
            Me.InvokeAsync("EzopCtiOddilySpisu", New Object() {Session, idSpis, OddilySpisu}, Me.EzopCtiOddilySpisuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiOddilySpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiOddilySpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiOddilySpisuCompleted(Me, New EzopCtiOddilySpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiObsahSpisuVcetneOddilu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiObsahSpisuVcetneOddilu(ByVal Session As CEzopSession, ByVal id As Integer, ByRef ObsahSpisu() As cEvidKartaOddil) As cResult
            ' Three values are sent in order Session, id, ObsahSpisu. The element type of the
            ' reply array is cEvidKartaOddil, not cOddilSpisu, so the cast on the next line must
            ' keep that type.
            Dim results() As Object = Me.Invoke("EzopCtiObsahSpisuVcetneOddilu", New Object() {Session, id, ObsahSpisu})
            ' If the element at index 1 were of another array type, this CType would throw
            ' InvalidCastException after the server had already answered.
            ObsahSpisu = CType(results(1),cEvidKartaOddil())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopCtiObsahSpisuVcetneOddiluAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ObsahSpisu() As cEvidKartaOddil)
            Me.EzopCtiObsahSpisuVcetneOddiluAsync(Session, id, ObsahSpisu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopCtiObsahSpisuVcetneOddiluAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ObsahSpisu() As cEvidKartaOddil, ByVal userState As Object)
            If (Me.EzopCtiObsahSpisuVcetneOddiluOperationCompleted Is Nothing) Then
                Me.EzopCtiObsahSpisuVcetneOddiluOperationCompleted = AddressOf Me.OnEzopCtiObsahSpisuVcetneOddiluOperationCompleted
            End If
            ' Like the other asynchronous forms, the caller's ObsahSpisu is left untouched; the
            ' reply comes back only in the event.
            Me.InvokeAsync("EzopCtiObsahSpisuVcetneOddilu", New Object() {Session, id, ObsahSpisu}, Me.EzopCtiObsahSpisuVcetneOddiluOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiObsahSpisuVcetneOddiluOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiObsahSpisuVcetneOddiluCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiObsahSpisuVcetneOddiluCompleted(Me, New EzopCtiObsahSpisuVcetneOddiluCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZalozDokumentsTypemDokumentuDoOddilu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentsTypemDokumentuDoOddilu(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal typdokumentu As String, ByVal oddilspisu As Integer) As cResult
            ' Nine values in signature order. idPisemnost and cj are ByRef, so their current
            ' values are sent and then overwritten; typdokumentu and oddilspisu come after them in
            ' the request but, being ByVal, add no reply slots.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentsTypemDokumentuDoOddilu", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, typdokumentu, oddilspisu})
            ' Example: a reply of {cResult, 57, "A-1"} sets idPisemnost to 57 and cj to "A-1". If
            ' index 1 is Nothing, CType to Integer yields 0, not an error.
            idPisemnost = CType(results(1),Integer)
            ' Index 2 because the ByRef parameters are numbered in declared order after the return
            ' value: idPisemnost first, then cj.
            cj = CType(results(2),String)
            ' The caller's idPisemnost and cj have already been updated by the time the cResult is
            ' returned.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentsTypemDokumentuDoOddiluAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal typdokumentu As String, ByVal oddilspisu As Integer)
            ' In the asynchronous form, idPisemnost and cj are ByVal, so the new identifier and cj
            ' only come back through the results array of the Completed event.
            Me.EzopZalozDokumentsTypemDokumentuDoOddiluAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, typdokumentu, oddilspisu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentsTypemDokumentuDoOddiluAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal typdokumentu As String, ByVal oddilspisu As Integer, ByVal userState As Object)
            If (Me.EzopZalozDokumentsTypemDokumentuDoOddiluOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentsTypemDokumentuDoOddiluOperationCompleted = AddressOf Me.OnEzopZalozDokumentsTypemDokumentuDoOddiluOperationCompleted
            End If
            ' The array must keep the same nine-value order as the blocking call, since both paths
            ' serialize through the same method signature.
            Me.InvokeAsync("EzopZalozDokumentsTypemDokumentuDoOddilu", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, typdokumentu, oddilspisu}, Me.EzopZalozDokumentsTypemDokumentuDoOddiluOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentsTypemDokumentuDoOddiluOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozDokumentsTypemDokumentuDoOddiluCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args object receives the three-slot results array {cResult, idPisemnost, cj}
                ' unchanged.
                RaiseEvent EzopZalozDokumentsTypemDokumentuDoOddiluCompleted(Me, New EzopZalozDokumentsTypemDokumentuDoOddiluCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopDokumentVyjmoutZOddiluSpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopDokumentVyjmoutZOddiluSpisu(ByVal Session As CEzopSession, ByVal idPisemnost As Integer) As cResult
            ' Both parameters are ByVal, so the reply array carries only the cResult at index 0
            ' and nothing is written back to the caller.
            Dim results() As Object = Me.Invoke("EzopDokumentVyjmoutZOddiluSpisu", New Object() {Session, idPisemnost})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopDokumentVyjmoutZOddiluSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer)
            Me.EzopDokumentVyjmoutZOddiluSpisuAsync(Session, idPisemnost, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopDokumentVyjmoutZOddiluSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal userState As Object)
            If (Me.EzopDokumentVyjmoutZOddiluSpisuOperationCompleted Is Nothing) Then
                Me.EzopDokumentVyjmoutZOddiluSpisuOperationCompleted = AddressOf Me.OnEzopDokumentVyjmoutZOddiluSpisuOperationCompleted
            End If
            ' Only two values are sent. The asynchronous path mirrors the blocking one exactly,
            ' because neither has any ByRef values.
            Me.InvokeAsync("EzopDokumentVyjmoutZOddiluSpisu", New Object() {Session, idPisemnost}, Me.EzopDokumentVyjmoutZOddiluSpisuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopDokumentVyjmoutZOddiluSpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopDokumentVyjmoutZOddiluSpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopDokumentVyjmoutZOddiluSpisuCompleted(Me, New EzopDokumentVyjmoutZOddiluSpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopDokumentDoOddiluSpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopDokumentDoOddiluSpisu(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal oddilspisu As Integer) As cResult
            ' Three ByVal values, so once more only index 0 is read; the order is idPisemnost then
            ' oddilspisu, and swapping two Integers here would compile and still send wrong data.
            Dim results() As Object = Me.Invoke("EzopDokumentDoOddiluSpisu", New Object() {Session, idPisemnost, oddilspisu})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopDokumentDoOddiluSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal oddilspisu As Integer)
            Me.EzopDokumentDoOddiluSpisuAsync(Session, idPisemnost, oddilspisu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopDokumentDoOddiluSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal oddilspisu As Integer, ByVal userState As Object)
            If (Me.EzopDokumentDoOddiluSpisuOperationCompleted Is Nothing) Then
                Me.EzopDokumentDoOddiluSpisuOperationCompleted = AddressOf Me.OnEzopDokumentDoOddiluSpisuOperationCompleted
            End If
            ' Two Integers of the same type sit side by side in the array, so the compiler cannot
            ' catch a swapped order; keep it aligned with the signature.
            Me.InvokeAsync("EzopDokumentDoOddiluSpisu", New Object() {Session, idPisemnost, oddilspisu}, Me.EzopDokumentDoOddiluSpisuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopDokumentDoOddiluSpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopDokumentDoOddiluSpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopDokumentDoOddiluSpisuCompleted(Me, New EzopDokumentDoOddiluSpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPredatSpis", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPredatSpis(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal NovyUzivatel As String) As cResult
            ' NovyUzivatel goes out as a plain string; the reply is reduced to the cResult at
            ' index 0.
            Dim results() As Object = Me.Invoke("EzopPredatSpis", New Object() {Session, idSpis, NovyUzivatel})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopPredatSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal NovyUzivatel As String)
            Me.EzopPredatSpisAsync(Session, idSpis, NovyUzivatel, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopPredatSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal NovyUzivatel As String, ByVal userState As Object)
            If (Me.EzopPredatSpisOperationCompleted Is Nothing) Then
                Me.EzopPredatSpisOperationCompleted = AddressOf Me.OnEzopPredatSpisOperationCompleted
            End If
            ' Same three values as the blocking call, in the same order.
            Me.InvokeAsync("EzopPredatSpis", New Object() {Session, idSpis, NovyUzivatel}, Me.EzopPredatSpisOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPredatSpisOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPredatSpisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPredatSpisCompleted(Me, New EzopPredatSpisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZrusPredaniSpis", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZrusPredaniSpis(ByVal Session As CEzopSession, ByVal idSpis As Integer) As cResult
            ' This operation, and the two after it, take the same Session and idSpis, so the
            ' operation-name string alone decides which server action runs; copying a line between
            ' them would compile and silently call the wrong operation.
            Dim results() As Object = Me.Invoke("EzopZrusPredaniSpis", New Object() {Session, idSpis})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZrusPredaniSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer)
            Me.EzopZrusPredaniSpisAsync(Session, idSpis, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZrusPredaniSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal userState As Object)
            If (Me.EzopZrusPredaniSpisOperationCompleted Is Nothing) Then
                Me.EzopZrusPredaniSpisOperationCompleted = AddressOf Me.OnEzopZrusPredaniSpisOperationCompleted
            End If
            ' The call is told apart from the similar operations only by its name string and its
            ' own completion delegate field.
            Me.InvokeAsync("EzopZrusPredaniSpis", New Object() {Session, idSpis}, Me.EzopZrusPredaniSpisOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZrusPredaniSpisOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZrusPredaniSpisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZrusPredaniSpisCompleted(Me, New EzopZrusPredaniSpisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPrevzitPredaniSpis", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPrevzitPredaniSpis(ByVal Session As CEzopSession, ByVal idSpis As Integer) As cResult
            ' Same arguments as the previous operation; only the name string differs, and that
            ' string must match this method's name.
            Dim results() As Object = Me.Invoke("EzopPrevzitPredaniSpis", New Object() {Session, idSpis})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopPrevzitPredaniSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer)
            Me.EzopPrevzitPredaniSpisAsync(Session, idSpis, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopPrevzitPredaniSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal userState As Object)
            If (Me.EzopPrevzitPredaniSpisOperationCompleted Is Nothing) Then
                Me.EzopPrevzitPredaniSpisOperationCompleted = AddressOf Me.OnEzopPrevzitPredaniSpisOperationCompleted
            End If
            ' The handler bound here raises only this operation's Completed event, even though the
            ' arguments match those of its neighbours.
            Me.InvokeAsync("EzopPrevzitPredaniSpis", New Object() {Session, idSpis}, Me.EzopPrevzitPredaniSpisOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPrevzitPredaniSpisOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPrevzitPredaniSpisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPrevzitPredaniSpisCompleted(Me, New EzopPrevzitPredaniSpisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopOdmitnoutPrevzetiSpis", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopOdmitnoutPrevzetiSpis(ByVal Session As CEzopSession, ByVal idSpis As Integer) As cResult
            ' Identical shape again: Session and idSpis out, cResult back at index 0.
            Dim results() As Object = Me.Invoke("EzopOdmitnoutPrevzetiSpis", New Object() {Session, idSpis})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopOdmitnoutPrevzetiSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer)
            Me.EzopOdmitnoutPrevzetiSpisAsync(Session, idSpis, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopOdmitnoutPrevzetiSpisAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal userState As Object)
            If (Me.EzopOdmitnoutPrevzetiSpisOperationCompleted Is Nothing) Then
                Me.EzopOdmitnoutPrevzetiSpisOperationCompleted = AddressOf Me.OnEzopOdmitnoutPrevzetiSpisOperationCompleted
            End If
            ' This is the last of the three look-alike asynchronous calls; check its name string
            ' against the method name when editing.
            Me.InvokeAsync("EzopOdmitnoutPrevzetiSpis", New Object() {Session, idSpis}, Me.EzopOdmitnoutPrevzetiSpisOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopOdmitnoutPrevzetiSpisOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopOdmitnoutPrevzetiSpisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopOdmitnoutPrevzetiSpisCompleted(Me, New EzopOdmitnoutPrevzetiSpisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSeznamDokumentuKPredani", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSeznamDokumentuKPredani(ByVal Session As CEzopSession, ByRef Dokumenty() As cEvidKartaSUP) As cResult
            ' Dokumenty is ByRef, so the array passed in is serialized into the request and then
            ' replaced by the one the server returns.
            Dim results() As Object = Me.Invoke("EzopSeznamDokumentuKPredani", New Object() {Session, Dokumenty})
            ' Example: a reply of {cResult, Nothing} leaves Dokumenty as Nothing, not as an empty
            ' array, so callers looping over it should test for Nothing first.
            Dokumenty = CType(results(1),cEvidKartaSUP())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSeznamDokumentuKPredaniAsync(ByVal Session As CEzopSession, ByVal Dokumenty() As cEvidKartaSUP)
            Me.EzopSeznamDokumentuKPredaniAsync(Session, Dokumenty, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSeznamDokumentuKPredaniAsync(ByVal Session As CEzopSession, ByVal Dokumenty() As cEvidKartaSUP, ByVal userState As Object)
            If (Me.EzopSeznamDokumentuKPredaniOperationCompleted Is Nothing) Then
                Me.EzopSeznamDokumentuKPredaniOperationCompleted = AddressOf Me.OnEzopSeznamDokumentuKPredaniOperationCompleted
            End If
            ' The cEvidKartaSUP array returned by the server reaches handlers only via the event
            ' args.
            Me.InvokeAsync("EzopSeznamDokumentuKPredani", New Object() {Session, Dokumenty}, Me.EzopSeznamDokumentuKPredaniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSeznamDokumentuKPredaniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSeznamDokumentuKPredaniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSeznamDokumentuKPredaniCompleted(Me, New EzopSeznamDokumentuKPredaniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSeznamZmenVyrizeni", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSeznamZmenVyrizeni(ByVal Session As CEzopSession, ByRef ZmenyVyrizeni() As cEvidKartaSUP) As cResult
            ' Same shape as the previous listing call, with the same element type, cEvidKartaSUP;
            ' only the name string and parameter name differ.
            Dim results() As Object = Me.Invoke("EzopSeznamZmenVyrizeni", New Object() {Session, ZmenyVyrizeni})
            ' Index 1 is the only ByRef slot; the caller's variable is replaced by the returned
            ' array, or by Nothing.
            ZmenyVyrizeni = CType(results(1),cEvidKartaSUP())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSeznamZmenVyrizeniAsync(ByVal Session As CEzopSession, ByVal ZmenyVyrizeni() As cEvidKartaSUP)
            Me.EzopSeznamZmenVyrizeniAsync(Session, ZmenyVyrizeni, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSeznamZmenVyrizeniAsync(ByVal Session As CEzopSession, ByVal ZmenyVyrizeni() As cEvidKartaSUP, ByVal userState As Object)
            If (Me.EzopSeznamZmenVyrizeniOperationCompleted Is Nothing) Then
                Me.EzopSeznamZmenVyrizeniOperationCompleted = AddressOf Me.OnEzopSeznamZmenVyrizeniOperationCompleted
            End If
            ' The array passed here is sent but never refilled; subscribers must read the returned
            ' list from the event.
            Me.InvokeAsync("EzopSeznamZmenVyrizeni", New Object() {Session, ZmenyVyrizeni}, Me.EzopSeznamZmenVyrizeniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSeznamZmenVyrizeniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSeznamZmenVyrizeniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSeznamZmenVyrizeniCompleted(Me, New EzopSeznamZmenVyrizeniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPotvrzeniZmenyVyrizeni", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPotvrzeniZmenyVyrizeni(ByVal Session As CEzopSession, ByVal IdPotvrzeni As System.Guid) As cResult
            ' IdPotvrzeni is a Guid structure passed ByVal, so it is copied into the request
            ' array, and the reply holds just the cResult.
            Dim results() As Object = Me.Invoke("EzopPotvrzeniZmenyVyrizeni", New Object() {Session, IdPotvrzeni})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopPotvrzeniZmenyVyrizeniAsync(ByVal Session As CEzopSession, ByVal IdPotvrzeni As System.Guid)
            ' Forwards Nothing as userState to the overload that takes a userState, matching the
            ' other short overloads.
            Me.EzopPotvrzeniZmenyVyrizeniAsync(Session, IdPotvrzeni, Nothing)
        End Sub
        
    End Class
    
End Namespace
