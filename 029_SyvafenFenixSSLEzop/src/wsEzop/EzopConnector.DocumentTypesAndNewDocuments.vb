' Client calls for ten remote SOAP operations, all bound as document/literal with wrapped
' parameters and one shared request and response namespace. Each operation has a blocking function
' and two Async overloads, and the Async path ends in a private completion handler. The blocking
' function sends its arguments by position through Invoke, then copies the reply's extra values
' back into its ByRef parameters and returns the status object. The Async overloads send the same
' array through InvokeAsync and deliver the raw reply through the operation's Completed event.
' Every operation but two sends a session object first.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezTypDokument", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezTypDokument(ByVal Session As CEzopSession, ByRef sezTypDokument As System.Data.DataSet) As cResult
            ' Invoke finds the operation's serialization metadata by this string, which must equal
            ' the Function's own name. The array must follow the declared parameter order, because
            ' it is serialized by position. Whatever the caller's DataSet currently holds is also
            ' sent in the request.
            Dim results() As Object = Me.Invoke("EzopSezTypDokument", New Object() {Session, sezTypDokument})
            ' results(0) is always the return value, and later slots hold the ByRef parameters in
            ' declared order, so slot 1 is the DataSet. If Invoke throws, for example on a SOAP
            ' fault, this line never runs and the caller's variable keeps its old value.
            sezTypDokument = CType(results(1),System.Data.DataSet)
            ' The cResult is handed back without being examined, so any status check belongs to
            ' the caller.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezTypDokumentAsync(ByVal Session As CEzopSession, ByVal sezTypDokument As System.Data.DataSet)
            ' Passing Nothing as userState leaves the Completed handler no way to tell this call
            ' from another pending call started the same way.
            Me.EzopSezTypDokumentAsync(Session, sezTypDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezTypDokumentAsync(ByVal Session As CEzopSession, ByVal sezTypDokument As System.Data.DataSet, ByVal userState As Object)
            ' The callback delegate is built on first use and then kept in a per-instance field,
            ' so later calls of this operation reuse it instead of allocating a new one.
            If (Me.EzopSezTypDokumentOperationCompleted Is Nothing) Then
                Me.EzopSezTypDokumentOperationCompleted = AddressOf Me.OnEzopSezTypDokumentOperationCompleted
            End If
            ' The DataSet is only sent here. The reply never flows back into the argument and
            ' reaches the caller only through the event arguments' Results.
            Me.InvokeAsync("EzopSezTypDokument", New Object() {Session, sezTypDokument}, Me.EzopSezTypDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync calls this on success, failure and cancellation alike, passing an
        ''' InvokeCompletedEventArgs boxed as Object.
        ''' </summary>
        Private Sub OnEzopSezTypDokumentOperationCompleted(ByVal arg As Object)
            ' The implicit backing field of the event is Nothing while no handler is attached. In
            ' that case the reply, including any error, is discarded silently.
            If (Not (Me.EzopSezTypDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded untouched, and the typed
                ' event-args class unpacks them.
                RaiseEvent EzopSezTypDokumentCompleted(Me, New EzopSezTypDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezTypDokument2", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezTypDokument2(ByVal Session As CEzopSession, ByRef sezTypDokument() As cTypDokument) As cResult
            ' This has the same shape as the DataSet variant, but the payload is a typed
            ' cTypDokument array, so XmlSerializer maps the reply onto objects instead of a
            ' DataSet.
            Dim results() As Object = Me.Invoke("EzopSezTypDokument2", New Object() {Session, sezTypDokument})
            ' A reply slot that holds Nothing converts to Nothing. Any other type in slot 1 makes
            ' this CType throw InvalidCastException.
            sezTypDokument = CType(results(1),cTypDokument())
            ' The status object comes back from slot 0, as in every operation here.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezTypDokument2Async(ByVal Session As CEzopSession, ByVal sezTypDokument() As cTypDokument)
            ' This is a shortcut to the full overload with no user state.
            Me.EzopSezTypDokument2Async(Session, sezTypDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezTypDokument2Async(ByVal Session As CEzopSession, ByVal sezTypDokument() As cTypDokument, ByVal userState As Object)
            ' Each operation owns a separate delegate field, so completions of different
            ' operations never share a handler.
            If (Me.EzopSezTypDokument2OperationCompleted Is Nothing) Then
                Me.EzopSezTypDokument2OperationCompleted = AddressOf Me.OnEzopSezTypDokument2OperationCompleted
            End If
            ' The array passed in is serialized as the request value, and the typed reply arrives
            ' only in the event.
            Me.InvokeAsync("EzopSezTypDokument2", New Object() {Session, sezTypDokument}, Me.EzopSezTypDokument2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezTypDokument2OperationCompleted(ByVal arg As Object)
            ' The Completed event is raised only when a handler is attached.
            If (Not (Me.EzopSezTypDokument2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments wrap the untyped Results array, so slot 1 still has to be cast to
                ' a cTypDokument array on the consumer's side.
                RaiseEvent EzopSezTypDokument2Completed(Me, New EzopSezTypDokument2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezTypDokumentXML", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezTypDokumentXML(ByVal Session As CEzopSession, ByRef SezTypDokumentXML As String) As cResult
            ' The string variant carries its payload as a single text element. The caller's
            ' current string is sent in the request too.
            Dim results() As Object = Me.Invoke("EzopSezTypDokumentXML", New Object() {Session, SezTypDokumentXML})
            ' The caller's string is replaced only after Invoke returns without throwing.
            SezTypDokumentXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezTypDokumentXMLAsync(ByVal Session As CEzopSession, ByVal SezTypDokumentXML As String)
            ' This forwards with Nothing as userState.
            Me.EzopSezTypDokumentXMLAsync(Session, SezTypDokumentXML, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezTypDokumentXMLAsync(ByVal Session As CEzopSession, ByVal SezTypDokumentXML As String, ByVal userState As Object)
            ' Lazy creation of the completion delegate happens here.
            If (Me.EzopSezTypDokumentXMLOperationCompleted Is Nothing) Then
                Me.EzopSezTypDokumentXMLOperationCompleted = AddressOf Me.OnEzopSezTypDokumentXMLOperationCompleted
            End If
            ' The string goes out by value, and the reply text is found in the event's Results.
            Me.InvokeAsync("EzopSezTypDokumentXML", New Object() {Session, SezTypDokumentXML}, Me.EzopSezTypDokumentXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezTypDokumentXMLOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the reply is dropped.
            If (Not (Me.EzopSezTypDokumentXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply is forwarded unchanged to the event-args type for this operation.
                RaiseEvent EzopSezTypDokumentXMLCompleted(Me, New EzopSezTypDokumentXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezSpisovyPlanXML", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezSpisovyPlanXML(ByVal Session As CEzopSession, ByRef SezSpisovyPlanXML As String) As cResult
            ' The shape matches the other XML-string operation: the session plus one string that
            ' is both sent and returned.
            Dim results() As Object = Me.Invoke("EzopSezSpisovyPlanXML", New Object() {Session, SezSpisovyPlanXML})
            ' Slot 1 holds the returned text. A missing value converts to Nothing, not to an empty
            ' string.
            SezSpisovyPlanXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezSpisovyPlanXMLAsync(ByVal Session As CEzopSession, ByVal SezSpisovyPlanXML As String)
            ' This delegates to the overload that takes userState.
            Me.EzopSezSpisovyPlanXMLAsync(Session, SezSpisovyPlanXML, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezSpisovyPlanXMLAsync(ByVal Session As CEzopSession, ByVal SezSpisovyPlanXML As String, ByVal userState As Object)
            ' The delegate field for this operation is filled once per proxy instance.
            If (Me.EzopSezSpisovyPlanXMLOperationCompleted Is Nothing) Then
                Me.EzopSezSpisovyPlanXMLOperationCompleted = AddressOf Me.OnEzopSezSpisovyPlanXMLOperationCompleted
            End If
            ' The current string is serialized into the request, and the reply comes back only
            ' through the Completed event.
            Me.InvokeAsync("EzopSezSpisovyPlanXML", New Object() {Session, SezSpisovyPlanXML}, Me.EzopSezSpisovyPlanXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezSpisovyPlanXMLOperationCompleted(ByVal arg As Object)
            ' Without a handler attached, the completion is ignored.
            If (Not (Me.EzopSezSpisovyPlanXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled must be checked on the event args before Results is read.
                RaiseEvent EzopSezSpisovyPlanXMLCompleted(Me, New EzopSezSpisovyPlanXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezSpisovyPlan2", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezSpisovyPlan2(ByVal Session As CEzopSession, ByRef SezSpisovyPlan() As cSpisovyPlan) As cResult
            ' This is the typed counterpart of the XML-string call, returning a cSpisovyPlan array
            ' instead of text.
            Dim results() As Object = Me.Invoke("EzopSezSpisovyPlan2", New Object() {Session, SezSpisovyPlan})
            ' Slot 1 is cast to a cSpisovyPlan array. Nothing passes through as Nothing.
            SezSpisovyPlan = CType(results(1),cSpisovyPlan())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezSpisovyPlan2Async(ByVal Session As CEzopSession, ByVal SezSpisovyPlan() As cSpisovyPlan)
            ' This forwards to the full overload with no state object.
            Me.EzopSezSpisovyPlan2Async(Session, SezSpisovyPlan, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezSpisovyPlan2Async(ByVal Session As CEzopSession, ByVal SezSpisovyPlan() As cSpisovyPlan, ByVal userState As Object)
            ' The callback is built only on the first Async call of this operation.
            If (Me.EzopSezSpisovyPlan2OperationCompleted Is Nothing) Then
                Me.EzopSezSpisovyPlan2OperationCompleted = AddressOf Me.OnEzopSezSpisovyPlan2OperationCompleted
            End If
            ' The array is sent as given, and the result arrives through the event.
            Me.InvokeAsync("EzopSezSpisovyPlan2", New Object() {Session, SezSpisovyPlan}, Me.EzopSezSpisovyPlan2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezSpisovyPlan2OperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler exists.
            If (Not (Me.EzopSezSpisovyPlan2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw reply goes to the typed event args for this operation.
                RaiseEvent EzopSezSpisovyPlan2Completed(Me, New EzopSezSpisovyPlan2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopTestDostupnosti", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopTestDostupnosti(ByRef Verze As String) As cResult
            ' No session object is sent, so this call needs nothing from an earlier login and
            ' carries only the Verze string both ways.
            Dim results() As Object = Me.Invoke("EzopTestDostupnosti", New Object() {Verze})
            ' The caller's Verze is overwritten with slot 1. If the reply holds no value, it
            ' becomes Nothing.
            Verze = CType(results(1),String)
            ' A SOAP fault throws from Invoke instead of producing a cResult, so callers must
            ' handle both paths.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopTestDostupnostiAsync(ByVal Verze As String)
            ' This is the Async form with no user state.
            Me.EzopTestDostupnostiAsync(Verze, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopTestDostupnostiAsync(ByVal Verze As String, ByVal userState As Object)
            ' The delegate is created once per instance and then reused.
            If (Me.EzopTestDostupnostiOperationCompleted Is Nothing) Then
                Me.EzopTestDostupnostiOperationCompleted = AddressOf Me.OnEzopTestDostupnostiOperationCompleted
            End If
            ' Only the Verze string is sent, because this operation takes no session.
            Me.InvokeAsync("EzopTestDostupnosti", New Object() {Verze}, Me.EzopTestDostupnostiOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopTestDostupnostiOperationCompleted(ByVal arg As Object)
            ' The event is raised only when subscribed.
            If (Not (Me.EzopTestDostupnostiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The forwarded Results holds the status in slot 0 and the returned string in slot
                ' 1.
                RaiseEvent EzopTestDostupnostiCompleted(Me, New EzopTestDostupnostiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopGetVerzeRozhrani", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetVerzeRozhrani(ByRef Verze As Integer) As cResult
            ' The Integer is boxed into the request array and sent with its current value, so even
            ' 0 is transmitted.
            Dim results() As Object = Me.Invoke("EzopGetVerzeRozhrani", New Object() {Verze})
            ' If slot 1 holds Nothing, VB's conversion to Integer yields 0, so a missing version
            ' cannot be told apart from version 0.
            Verze = CType(results(1),Integer)
            ' The status object is returned as usual.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetVerzeRozhraniAsync(ByVal Verze As Integer)
            ' This passes Nothing as userState to the full overload.
            Me.EzopGetVerzeRozhraniAsync(Verze, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetVerzeRozhraniAsync(ByVal Verze As Integer, ByVal userState As Object)
            ' The delegate is created once on first use.
            If (Me.EzopGetVerzeRozhraniOperationCompleted Is Nothing) Then
                Me.EzopGetVerzeRozhraniOperationCompleted = AddressOf Me.OnEzopGetVerzeRozhraniOperationCompleted
            End If
            ' The Integer is boxed, and the returned number is read from the event's Results.
            Me.InvokeAsync("EzopGetVerzeRozhrani", New Object() {Verze}, Me.EzopGetVerzeRozhraniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetVerzeRozhraniOperationCompleted(ByVal arg As Object)
            ' With no handler, the result is discarded.
            If (Not (Me.EzopGetVerzeRozhraniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A boxed Integer sits in Results slot 1 for the handler to unpack.
                RaiseEvent EzopGetVerzeRozhraniCompleted(Me, New EzopGetVerzeRozhraniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopGetNewDocuments", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetNewDocuments(ByVal sess As CEzopSession, ByRef vysledek() As cEzopGetNewDocumentsResponseItem) As cResult
            ' The caller's current vysledek array is also serialized into the request, so passing
            ' Nothing keeps the request small.
            Dim results() As Object = Me.Invoke("EzopGetNewDocuments", New Object() {sess, vysledek})
            ' Slot 1 replaces the caller's array with the list from the reply. Nothing converts to
            ' Nothing.
            vysledek = CType(results(1),cEzopGetNewDocumentsResponseItem())
            ' Any error status reported by the service is in this cResult, not in the array.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopGetNewDocumentsAsync(ByVal sess As CEzopSession, ByVal vysledek() As cEzopGetNewDocumentsResponseItem)
            ' This forwards without a state object.
            Me.EzopGetNewDocumentsAsync(sess, vysledek, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopGetNewDocumentsAsync(ByVal sess As CEzopSession, ByVal vysledek() As cEzopGetNewDocumentsResponseItem, ByVal userState As Object)
            ' The callback is set up lazily, once per proxy.
            If (Me.EzopGetNewDocumentsOperationCompleted Is Nothing) Then
                Me.EzopGetNewDocumentsOperationCompleted = AddressOf Me.OnEzopGetNewDocumentsOperationCompleted
            End If
            ' The array is sent as given, and the reply list is found in the event's Results.
            Me.InvokeAsync("EzopGetNewDocuments", New Object() {sess, vysledek}, Me.EzopGetNewDocumentsOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetNewDocumentsOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.EzopGetNewDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results are passed on to this operation's event args.
                RaiseEvent EzopGetNewDocumentsCompleted(Me, New EzopGetNewDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopConfirmedDocument", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopConfirmedDocument(ByVal session As CEzopSession, ByVal sezConf() As cEzopConfirmedItem) As cResult
            ' Neither parameter is ByRef, so the reply carries only the status and no out slot is
            ' read.
            Dim results() As Object = Me.Invoke("EzopConfirmedDocument", New Object() {session, sezConf})
            ' The cResult is the only feedback on whether the sent items were accepted.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopConfirmedDocumentAsync(ByVal session As CEzopSession, ByVal sezConf() As cEzopConfirmedItem)
            ' This delegates with Nothing as userState.
            Me.EzopConfirmedDocumentAsync(session, sezConf, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopConfirmedDocumentAsync(ByVal session As CEzopSession, ByVal sezConf() As cEzopConfirmedItem, ByVal userState As Object)
            ' The delegate for this operation is created once.
            If (Me.EzopConfirmedDocumentOperationCompleted Is Nothing) Then
                Me.EzopConfirmedDocumentOperationCompleted = AddressOf Me.OnEzopConfirmedDocumentOperationCompleted
            End If
            ' The confirmation array is serialized into the request, and only a status comes back.
            Me.InvokeAsync("EzopConfirmedDocument", New Object() {session, sezConf}, Me.EzopConfirmedDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopConfirmedDocumentOperationCompleted(ByVal arg As Object)
            ' When nothing is subscribed, the confirmation status is lost.
            If (Not (Me.EzopConfirmedDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here holds just the status object in slot 0.
                RaiseEvent EzopConfirmedDocumentCompleted(Me, New EzopConfirmedDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSetNavDocument", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSetNavDocument(ByVal sess As CEzopSession, ByVal idDokument As Integer, ByVal NavHyperlink As String, ByVal PredatNa As String, ByVal Priloha As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal PrilohaData() As Byte, ByVal SubjectName As String, ByVal SubjectEmail As String, ByVal SubjectIco As String, ByVal SubjectDatNar As Date, ByRef idDokumentResponse As Integer, ByVal Uzivatel As String, ByRef uid As String, ByVal TypDokumentu As String) As cResult
            ' All fourteen arguments go out in declared order, including the current values of the
            ' two ByRef ones. PrilohaData is encoded as base64Binary, so n bytes become 4 × ceil(n
            ' / 3) characters; for example, 10 bytes become 16 characters. SubjectDatNar is a
            ' value type and is always written, even when the caller leaves it unset.
            Dim results() As Object = Me.Invoke("EzopSetNavDocument", New Object() {sess, idDokument, NavHyperlink, PredatNa, Priloha, PrilohaData, SubjectName, SubjectEmail, SubjectIco, SubjectDatNar, idDokumentResponse, Uzivatel, uid, TypDokumentu})
            ' Out slots follow the declared order of the ByRef parameters, so idDokumentResponse
            ' is slot 1 and uid is slot 2. A missing slot 1 converts to 0.
            idDokumentResponse = CType(results(1),Integer)
            ' uid is read from slot 2. Reordering the ByRef parameters in the signature would swap
            ' these indexes.
            uid = CType(results(2),String)
            ' The status object is returned after both ByRef values have been written back.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSetNavDocumentAsync(ByVal sess As CEzopSession, ByVal idDokument As Integer, ByVal NavHyperlink As String, ByVal PredatNa As String, ByVal Priloha As String, ByVal PrilohaData() As Byte, ByVal SubjectName As String, ByVal SubjectEmail As String, ByVal SubjectIco As String, ByVal SubjectDatNar As Date, ByVal idDokumentResponse As Integer, ByVal Uzivatel As String, ByVal uid As String, ByVal TypDokumentu As String)
            ' The ByRef parameters become ByVal here, so idDokumentResponse and uid can only be
            ' sent. Their returned values reach the caller through the event.
            Me.EzopSetNavDocumentAsync(sess, idDokument, NavHyperlink, PredatNa, Priloha, PrilohaData, SubjectName, SubjectEmail, SubjectIco, SubjectDatNar, idDokumentResponse, Uzivatel, uid, TypDokumentu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSetNavDocumentAsync(ByVal sess As CEzopSession, ByVal idDokument As Integer, ByVal NavHyperlink As String, ByVal PredatNa As String, ByVal Priloha As String, ByVal PrilohaData() As Byte, ByVal SubjectName As String, ByVal SubjectEmail As String, ByVal SubjectIco As String, ByVal SubjectDatNar As Date, ByVal idDokumentResponse As Integer, ByVal Uzivatel As String, ByVal uid As String, ByVal TypDokumentu As String, ByVal userState As Object)
            ' This operation's delegate is created once per proxy instance.
            If (Me.EzopSetNavDocumentOperationCompleted Is Nothing) Then
                Me.EzopSetNavDocumentOperationCompleted = AddressOf Me.OnEzopSetNavDocumentOperationCompleted
            End If
            ' InvokeAsync looks up serialization metadata by the operation name, which comes from
            ' the synchronous method. The attachment is therefore still encoded as base64Binary,
            ' even though this overload has no attribute on PrilohaData.
            Me.InvokeAsync("EzopSetNavDocument", New Object() {sess, idDokument, NavHyperlink, PredatNa, Priloha, PrilohaData, SubjectName, SubjectEmail, SubjectIco, SubjectDatNar, idDokumentResponse, Uzivatel, uid, TypDokumentu}, Me.EzopSetNavDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSetNavDocumentOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the returned document id and uid are dropped.
            If (Not (Me.EzopSetNavDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the status, then idDokumentResponse, then uid, in the same slot
                ' order as the synchronous call.
                RaiseEvent EzopSetNavDocumentCompleted(Me, New EzopSetNavDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
