' Wraps a set of SOAP operations of a remote service, each exposed in four pieces: a blocking
' function, two asynchronous overloads and a private completion handler. The blocking function
' passes its arguments to Invoke under the operation's name, in signature order. It then unpacks
' the returned array: the cResult return value is at index 0, and each ByRef parameter follows in
' declaration order. The asynchronous overloads send the same operation name to InvokeAsync. On
' first use they store a callback in a per-operation field, and that callback raises the matching
' Completed event with the results, error, cancellation flag and user state. Most operations after
' the logon group take a CEzopSession, which the logon functions hand back through their ByRef
' Session parameter.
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
        
        ''' <summary>
        ''' Callback that InvokeAsync runs when an EzopZrusUzivatele call finishes.
        ''' SoapHttpClientProtocol passes an InvokeCompletedEventArgs as arg, which is why the cast
        ''' below is direct.
        ''' </summary>
        Private Sub OnEzopZrusUzivateleOperationCompleted(ByVal arg As Object)
            ' With no handler attached to EzopZrusUzivateleCompleted, nothing is raised and the
            ' outcome is dropped without notice, including any error. RaiseEvent alone would also
            ' do nothing here, so this test only avoids the cast and the event-args allocation.
            If (Not (Me.EzopZrusUzivateleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed asynchronous call reaches the caller here as invokeArgs.Error rather
                ' than as an exception, so handlers must check it before reading the results.
                RaiseEvent EzopZrusUzivateleCompleted(Me, New EzopZrusUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozUtvar", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozUtvar(ByVal Zkratka As String, ByVal CisloUtvaru As String, ByVal NazevUtvaru As String, ByVal UIDNadrzenyUtvar As String, ByVal AdresatPosty As Boolean, ByVal SpisovyUzel As Boolean, ByVal podatelna As Boolean, ByVal podatelnaDS As Boolean, ByRef uid As String) As cResult
            ' Invoke serializes this array positionally against the method's parameters, so its
            ' order must match the signature exactly. uid is ByRef, so its incoming value is sent
            ' in the request too. A SOAP fault or transport failure throws from this call, before
            ' the next line runs, and leaves the caller's uid as it was.
            Dim results() As Object = Me.Invoke("EzopZalozUtvar", New Object() {Zkratka, CisloUtvaru, NazevUtvaru, UIDNadrzenyUtvar, AdresatPosty, SpisovyUzel, podatelna, podatelnaDS, uid})
            ' uid is the only ByRef parameter, so it sits at results(1). Whatever the caller
            ' passed in is overwritten with the value from the response.
            uid = CType(results(1),String)
            ' Returns the operation's own result, which always sits at index 0 ahead of any ByRef
            ' values.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozUtvarAsync(ByVal Zkratka As String, ByVal CisloUtvaru As String, ByVal NazevUtvaru As String, ByVal UIDNadrzenyUtvar As String, ByVal AdresatPosty As Boolean, ByVal SpisovyUzel As Boolean, ByVal podatelna As Boolean, ByVal podatelnaDS As Boolean, ByVal uid As String)
            ' Passing Nothing as userState means overlapping calls made through this overload
            ' cannot be told apart by UserState in the completed event.
            Me.EzopZalozUtvarAsync(Zkratka, CisloUtvaru, NazevUtvaru, UIDNadrzenyUtvar, AdresatPosty, SpisovyUzel, podatelna, podatelnaDS, uid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozUtvarAsync(ByVal Zkratka As String, ByVal CisloUtvaru As String, ByVal NazevUtvaru As String, ByVal UIDNadrzenyUtvar As String, ByVal AdresatPosty As Boolean, ByVal SpisovyUzel As Boolean, ByVal podatelna As Boolean, ByVal podatelnaDS As Boolean, ByVal uid As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and reused by later
            ' calls on the same instance, so it is allocated once rather than per call.
            If (Me.EzopZalozUtvarOperationCompleted Is Nothing) Then
                Me.EzopZalozUtvarOperationCompleted = AddressOf Me.OnEzopZalozUtvarOperationCompleted
            End If
            ' Here uid is ByVal, so it travels only in the request. The server's uid reaches the
            ' caller through the Results carried by EzopZalozUtvarCompleted, not through any
            ' variable. The name string must match the blocking method, because its SOAP attribute
            ' supplies the action and namespaces for this call.
            Me.InvokeAsync("EzopZalozUtvar", New Object() {Zkratka, CisloUtvaru, NazevUtvaru, UIDNadrzenyUtvar, AdresatPosty, SpisovyUzel, podatelna, podatelnaDS, uid}, Me.EzopZalozUtvarOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw protocol callback into the typed EzopZalozUtvarCompleted event. It does
        ''' nothing when no handler is attached.
        ''' </summary>
        Private Sub OnEzopZalozUtvarOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozUtvarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results has the same layout as in the blocking call: index 0 is cResult and
                ' index 1 is the returned uid. The event-args class is built from that array
                ' together with the error, cancellation flag and state.
                RaiseEvent EzopZalozUtvarCompleted(Me, New EzopZalozUtvarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezUtvar2", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUtvar2(ByRef SezUtvar As System.Data.DataSet) As cResult
            ' The DataSet is ByRef, so whatever the caller passes is serialized into the request
            ' as well as being expected back.
            Dim results() As Object = Me.Invoke("EzopSezUtvar2", New Object() {SezUtvar})
            ' The caller's variable is reassigned to the DataSet deserialized from the response at
            ' results(1). Code holding the old reference will not see this new object.
            SezUtvar = CType(results(1),System.Data.DataSet)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezUtvar2Async(ByVal SezUtvar As System.Data.DataSet)
            ' Forwards with a Nothing userState, as every single-argument overload in this class
            ' does.
            Me.EzopSezUtvar2Async(SezUtvar, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezUtvar2Async(ByVal SezUtvar As System.Data.DataSet, ByVal userState As Object)
            ' Creates the EzopSezUtvar2 callback on first use and keeps it for later calls.
            If (Me.EzopSezUtvar2OperationCompleted Is Nothing) Then
                Me.EzopSezUtvar2OperationCompleted = AddressOf Me.OnEzopSezUtvar2OperationCompleted
            End If
            ' The DataSet goes only into the request. The returned DataSet is read from the
            ' completed event's results.
            Me.InvokeAsync("EzopSezUtvar2", New Object() {SezUtvar}, Me.EzopSezUtvar2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopSezUtvar2Completed only when a handler is attached; otherwise the response
        ''' and any error are discarded.
        ''' </summary>
        Private Sub OnEzopSezUtvar2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezUtvar2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the whole Results array, with cResult at index 0 and the
                ' returned DataSet at index 1.
                RaiseEvent EzopSezUtvar2Completed(Me, New EzopSezUtvar2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopSezUtvar2XML", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezUtvar2XML(ByRef SezUtvarXML As String) As cResult
            ' Same shape as EzopSezUtvar2, but the data travels as a string. The caller's string
            ' is sent and then replaced from results(1).
            Dim results() As Object = Me.Invoke("EzopSezUtvar2XML", New Object() {SezUtvarXML})
            ' The caller's SezUtvarXML variable is overwritten with the string from the response.
            SezUtvarXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopSezUtvar2XMLAsync(ByVal SezUtvarXML As String)
            ' Delegates to the overload that takes userState, passing Nothing.
            Me.EzopSezUtvar2XMLAsync(SezUtvarXML, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopSezUtvar2XMLAsync(ByVal SezUtvarXML As String, ByVal userState As Object)
            ' Lazily assigns the callback for this operation; later calls reuse the stored
            ' delegate.
            If (Me.EzopSezUtvar2XMLOperationCompleted Is Nothing) Then
                Me.EzopSezUtvar2XMLOperationCompleted = AddressOf Me.OnEzopSezUtvar2XMLOperationCompleted
            End If
            ' The string is request-only here. The returned string arrives in the Results of
            ' EzopSezUtvar2XMLCompleted.
            Me.InvokeAsync("EzopSezUtvar2XML", New Object() {SezUtvarXML}, Me.EzopSezUtvar2XMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for EzopSezUtvar2XML. It follows the same pattern as the other handlers:
        ''' no handler means no event and a lost result.
        ''' </summary>
        Private Sub OnEzopSezUtvar2XMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezUtvar2XMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezUtvar2XMLCompleted(Me, New EzopSezUtvar2XMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopLogonP", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopLogonP(ByVal uzivatel As String, ByVal heslo As String, ByVal agenda As String, ByVal utvar As String, ByRef Session As CEzopSession) As cResult
            ' Sends uzivatel, heslo, agenda and utvar, plus the current Session because Session is
            ' ByRef. The response supplies the session that the Session-taking operations further
            ' down expect.
            Dim results() As Object = Me.Invoke("EzopLogonP", New Object() {uzivatel, heslo, agenda, utvar, Session})
            ' The caller's Session variable is replaced with the CEzopSession deserialized from
            ' results(1). This happens only when Invoke returned without throwing.
            Session = CType(results(1),CEzopSession)
            ' The cResult is returned separately from the session. Callers must inspect it,
            ' because a session object can come back alongside a non-success result.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopLogonPAsync(ByVal uzivatel As String, ByVal heslo As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession)
            ' Forwards to the userState overload with Nothing as the state.
            Me.EzopLogonPAsync(uzivatel, heslo, agenda, utvar, Session, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopLogonPAsync(ByVal uzivatel As String, ByVal heslo As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession, ByVal userState As Object)
            ' The EzopLogonP callback field is filled on first use and then shared by all later
            ' asynchronous EzopLogonP calls on this instance.
            If (Me.EzopLogonPOperationCompleted Is Nothing) Then
                Me.EzopLogonPOperationCompleted = AddressOf Me.OnEzopLogonPOperationCompleted
            End If
            ' Session is ByVal in this overload. The new session is read from the completed
            ' event's results, at index 1, and is not written back to the caller.
            Me.InvokeAsync("EzopLogonP", New Object() {uzivatel, heslo, agenda, utvar, Session}, Me.EzopLogonPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopLogonPCompleted only when someone is subscribed.
        ''' </summary>
        Private Sub OnEzopLogonPOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopLogonPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopLogonPCompleted(Me, New EzopLogonPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopLogon", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopLogon(ByVal uzivatel As String, ByVal heslo As String, ByVal agenda As String, ByVal utvar As String, ByRef Session As CEzopSession) As cResult
            ' Takes exactly the same argument list as EzopLogonP. Only the operation name, and
            ' therefore the SOAP action from its attribute, differs, so the two are not
            ' interchangeable on the wire.
            Dim results() As Object = Me.Invoke("EzopLogon", New Object() {uzivatel, heslo, agenda, utvar, Session})
            ' Overwrites the caller's Session from results(1), as in the other logon variants.
            Session = CType(results(1),CEzopSession)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopLogonAsync(ByVal uzivatel As String, ByVal heslo As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession)
            ' Supplies Nothing as userState.
            Me.EzopLogonAsync(uzivatel, heslo, agenda, utvar, Session, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopLogonAsync(ByVal uzivatel As String, ByVal heslo As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession, ByVal userState As Object)
            ' Stores the EzopLogon callback on first use.
            If (Me.EzopLogonOperationCompleted Is Nothing) Then
                Me.EzopLogonOperationCompleted = AddressOf Me.OnEzopLogonOperationCompleted
            End If
            ' The returned session reaches the caller only through the Results of
            ' EzopLogonCompleted.
            Me.InvokeAsync("EzopLogon", New Object() {uzivatel, heslo, agenda, utvar, Session}, Me.EzopLogonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the protocol callback into EzopLogonCompleted, or drops the result when no
        ''' handler is attached.
        ''' </summary>
        Private Sub OnEzopLogonOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopLogonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopLogonCompleted(Me, New EzopLogonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopProxyLogon", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopProxyLogon(ByVal MasterUzivatel As String, ByVal MasterHeslo As String, ByVal uzivatel As String, ByVal agenda As String, ByVal utvar As String, ByRef Session As CEzopSession) As cResult
            ' Sends six values in this fixed order: MasterUzivatel, MasterHeslo, uzivatel, agenda,
            ' utvar and Session. No heslo is sent for uzivatel itself.
            Dim results() As Object = Me.Invoke("EzopProxyLogon", New Object() {MasterUzivatel, MasterHeslo, uzivatel, agenda, utvar, Session})
            ' Session is the only ByRef parameter, so it is again at results(1) despite the longer
            ' argument list.
            Session = CType(results(1),CEzopSession)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopProxyLogonAsync(ByVal MasterUzivatel As String, ByVal MasterHeslo As String, ByVal uzivatel As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession)
            ' Forwards all six operation arguments plus a Nothing userState.
            Me.EzopProxyLogonAsync(MasterUzivatel, MasterHeslo, uzivatel, agenda, utvar, Session, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopProxyLogonAsync(ByVal MasterUzivatel As String, ByVal MasterHeslo As String, ByVal uzivatel As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession, ByVal userState As Object)
            ' Creates and caches the EzopProxyLogon callback on the first asynchronous call.
            If (Me.EzopProxyLogonOperationCompleted Is Nothing) Then
                Me.EzopProxyLogonOperationCompleted = AddressOf Me.OnEzopProxyLogonOperationCompleted
            End If
            ' The argument array must keep the same order as the blocking function's signature,
            ' because the shared metadata maps values by position.
            Me.InvokeAsync("EzopProxyLogon", New Object() {MasterUzivatel, MasterHeslo, uzivatel, agenda, utvar, Session}, Me.EzopProxyLogonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopProxyLogonCompleted with the raw Results, error, cancellation flag and state,
        ''' if a handler is attached.
        ''' </summary>
        Private Sub OnEzopProxyLogonOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopProxyLogonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopProxyLogonCompleted(Me, New EzopProxyLogonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopLogonAD", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopLogonAD(ByVal agenda As String, ByVal utvar As String, ByRef Session As CEzopSession) As cResult
            ' This logon sends no uzivatel or heslo at all, only agenda, utvar and the ByRef
            ' Session.
            Dim results() As Object = Me.Invoke("EzopLogonAD", New Object() {agenda, utvar, Session})
            ' Replaces the caller's Session with the one from the response.
            Session = CType(results(1),CEzopSession)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopLogonADAsync(ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession)
            ' Forwards with Nothing as userState.
            Me.EzopLogonADAsync(agenda, utvar, Session, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopLogonADAsync(ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession, ByVal userState As Object)
            ' Caches the EzopLogonAD callback after the first call.
            If (Me.EzopLogonADOperationCompleted Is Nothing) Then
                Me.EzopLogonADOperationCompleted = AddressOf Me.OnEzopLogonADOperationCompleted
            End If
            ' Three request values here, against five in EzopLogon. Session is request-only in
            ' this overload.
            Me.InvokeAsync("EzopLogonAD", New Object() {agenda, utvar, Session}, Me.EzopLogonADOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for EzopLogonAD. Without a subscriber, the returned session is lost.
        ''' </summary>
        Private Sub OnEzopLogonADOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopLogonADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopLogonADCompleted(Me, New EzopLogonADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopLogonADLogon", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopLogonADLogon(ByVal uzivatel As String, ByVal agenda As String, ByVal utvar As String, ByRef Session As CEzopSession) As cResult
            ' Sends uzivatel but no heslo, together with agenda, utvar and the ByRef Session.
            Dim results() As Object = Me.Invoke("EzopLogonADLogon", New Object() {uzivatel, agenda, utvar, Session})
            ' Session comes back at results(1), as in every logon variant in this class.
            Session = CType(results(1),CEzopSession)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopLogonADLogonAsync(ByVal uzivatel As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession)
            ' Forwards with a Nothing userState.
            Me.EzopLogonADLogonAsync(uzivatel, agenda, utvar, Session, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopLogonADLogonAsync(ByVal uzivatel As String, ByVal agenda As String, ByVal utvar As String, ByVal Session As CEzopSession, ByVal userState As Object)
            ' Lazily creates the EzopLogonADLogon callback.
            If (Me.EzopLogonADLogonOperationCompleted Is Nothing) Then
                Me.EzopLogonADLogonOperationCompleted = AddressOf Me.OnEzopLogonADLogonOperationCompleted
            End If
            ' Session is ByVal here; the resulting session is delivered through
            ' EzopLogonADLogonCompleted.
            Me.InvokeAsync("EzopLogonADLogon", New Object() {uzivatel, agenda, utvar, Session}, Me.EzopLogonADLogonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopLogonADLogonCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnEzopLogonADLogonOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopLogonADLogonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopLogonADLogonCompleted(Me, New EzopLogonADLogonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopLogout", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopLogout(ByVal Session As CEzopSession) As cResult
            ' Session is ByVal and there are no ByRef parameters, so the results array carries
            ' only the cResult at index 0.
            Dim results() As Object = Me.Invoke("EzopLogout", New Object() {Session})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopLogoutAsync(ByVal Session As CEzopSession)
            ' Forwards with Nothing as userState.
            Me.EzopLogoutAsync(Session, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopLogoutAsync(ByVal Session As CEzopSession, ByVal userState As Object)
            ' Stores the EzopLogout callback on first use.
            If (Me.EzopLogoutOperationCompleted Is Nothing) Then
                Me.EzopLogoutOperationCompleted = AddressOf Me.OnEzopLogoutOperationCompleted
            End If
            ' Sends the session object as the only request value.
            Me.InvokeAsync("EzopLogout", New Object() {Session}, Me.EzopLogoutOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopLogoutCompleted, whose Results holds just the cResult.
        ''' </summary>
        Private Sub OnEzopLogoutOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopLogoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopLogoutCompleted(Me, New EzopLogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozSpis", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozSpis(ByVal Session As CEzopSession, ByVal vec As String, ByVal typ As Integer, ByVal idZakladajiciDokument As Integer, ByRef cj As String, ByRef cevid As String, ByRef idSlozka As Integer, ByRef uidSlozka As String) As cResult
            ' vec, typ and idZakladajiciDokument are ByVal and do not come back. Worked mapping:
            ' results(1) is cj, results(2) cevid, results(3) idSlozka and results(4) uidSlozka, in
            ' declaration order. The four ByRef values are also sent in the request with whatever
            ' the caller put in them.
            Dim results() As Object = Me.Invoke("EzopZalozSpis", New Object() {Session, vec, typ, idZakladajiciDokument, cj, cevid, idSlozka, uidSlozka})
            cj = CType(results(1),String)
            cevid = CType(results(2),String)
            ' CType converts the boxed value to Integer. A Nothing in this slot would become 0
            ' rather than throwing.
            idSlozka = CType(results(3),Integer)
            uidSlozka = CType(results(4),String)
            ' The cResult is returned last, after all four ByRef variables have been overwritten.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozSpisAsync(ByVal Session As CEzopSession, ByVal vec As String, ByVal typ As Integer, ByVal idZakladajiciDokument As Integer, ByVal cj As String, ByVal cevid As String, ByVal idSlozka As Integer, ByVal uidSlozka As String)
            ' Forwards all eight operation arguments with a Nothing userState.
            Me.EzopZalozSpisAsync(Session, vec, typ, idZakladajiciDokument, cj, cevid, idSlozka, uidSlozka, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozSpisAsync(ByVal Session As CEzopSession, ByVal vec As String, ByVal typ As Integer, ByVal idZakladajiciDokument As Integer, ByVal cj As String, ByVal cevid As String, ByVal idSlozka As Integer, ByVal uidSlozka As String, ByVal userState As Object)
            ' Creates the EzopZalozSpis callback once per instance.
            If (Me.EzopZalozSpisOperationCompleted Is Nothing) Then
                Me.EzopZalozSpisOperationCompleted = AddressOf Me.OnEzopZalozSpisOperationCompleted
            End If
            ' cj, cevid, idSlozka and uidSlozka are ByVal here and only travel in the request. The
            ' values the server assigns are found at the same indexes 1 to 4 in the completed
            ' event's Results.
            Me.InvokeAsync("EzopZalozSpis", New Object() {Session, vec, typ, idZakladajiciDokument, cj, cevid, idSlozka, uidSlozka}, Me.EzopZalozSpisOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopZalozSpisCompleted, or discards the result when nobody listens.
        ''' </summary>
        Private Sub OnEzopZalozSpisOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozSpisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZalozSpisCompleted(Me, New EzopZalozSpisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopRezervace", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopRezervace(ByVal Session As CEzopSession, ByRef cj As String, ByRef cevid As String, ByRef idDokument As Integer, ByRef uidDokument As String) As cResult
            ' Session is the only ByVal value. cj, cevid, idDokument and uidDokument are all
            ' ByRef, so they are sent and then replaced from results(1) through results(4) in that
            ' order.
            Dim results() As Object = Me.Invoke("EzopRezervace", New Object() {Session, cj, cevid, idDokument, uidDokument})
            cj = CType(results(1),String)
            cevid = CType(results(2),String)
            ' Integer conversion of the returned idDokument. A Nothing slot would yield 0.
            idDokument = CType(results(3),Integer)
            uidDokument = CType(results(4),String)
            ' Returns the cResult after all four outputs are written.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopRezervaceAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal cevid As String, ByVal idDokument As Integer, ByVal uidDokument As String)
            ' Forwards with Nothing as userState.
            Me.EzopRezervaceAsync(Session, cj, cevid, idDokument, uidDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopRezervaceAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal cevid As String, ByVal idDokument As Integer, ByVal uidDokument As String, ByVal userState As Object)
            ' Caches the EzopRezervace callback after first use.
            If (Me.EzopRezervaceOperationCompleted Is Nothing) Then
                Me.EzopRezervaceOperationCompleted = AddressOf Me.OnEzopRezervaceOperationCompleted
            End If
            ' The four output values are request-only here; their returned values arrive in the
            ' Results of EzopRezervaceCompleted.
            Me.InvokeAsync("EzopRezervace", New Object() {Session, cj, cevid, idDokument, uidDokument}, Me.EzopRezervaceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopRezervaceCompleted when at least one handler is attached.
        ''' </summary>
        Private Sub OnEzopRezervaceOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopRezervaceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopRezervaceCompleted(Me, New EzopRezervaceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopRezervaceCJ", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopRezervaceCJ(ByVal Session As CEzopSession, ByRef cj As String, ByRef cevid As String, ByRef idDokument As Integer, ByRef uidDokument As String) As cResult
            ' Has the same parameters and result layout as EzopRezervace. Only the operation name
            ' and its SOAP action differ, so indexes 1 to 4 map to cj, cevid, idDokument and
            ' uidDokument exactly as there.
            Dim results() As Object = Me.Invoke("EzopRezervaceCJ", New Object() {Session, cj, cevid, idDokument, uidDokument})
            cj = CType(results(1),String)
            cevid = CType(results(2),String)
            idDokument = CType(results(3),Integer)
            uidDokument = CType(results(4),String)
            ' Returns the cResult from index 0.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopRezervaceCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal cevid As String, ByVal idDokument As Integer, ByVal uidDokument As String)
            ' Forwards with Nothing as userState.
            Me.EzopRezervaceCJAsync(Session, cj, cevid, idDokument, uidDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopRezervaceCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal cevid As String, ByVal idDokument As Integer, ByVal uidDokument As String, ByVal userState As Object)
            ' Creates the EzopRezervaceCJ callback on first use.
            If (Me.EzopRezervaceCJOperationCompleted Is Nothing) Then
                Me.EzopRezervaceCJOperationCompleted = AddressOf Me.OnEzopRezervaceCJOperationCompleted
            End If
            ' Output values are sent only; the returned ones come through
            ' EzopRezervaceCJCompleted.
            Me.InvokeAsync("EzopRezervaceCJ", New Object() {Session, cj, cevid, idDokument, uidDokument}, Me.EzopRezervaceCJOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopRezervaceCJCompleted, or drops the outcome when no handler is subscribed.
        ''' </summary>
        Private Sub OnEzopRezervaceCJOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopRezervaceCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopRezervaceCJCompleted(Me, New EzopRezervaceCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopStorno", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopStorno(ByVal Session As CEzopSession, ByVal idDokument As Integer) As cResult
            ' Both arguments are ByVal, so only the cResult at index 0 comes back.
            Dim results() As Object = Me.Invoke("EzopStorno", New Object() {Session, idDokument})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopStornoAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer)
            ' Forwards with Nothing as userState.
            Me.EzopStornoAsync(Session, idDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopStornoAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal userState As Object)
            ' Stores the EzopStorno callback on first use.
            If (Me.EzopStornoOperationCompleted Is Nothing) Then
                Me.EzopStornoOperationCompleted = AddressOf Me.OnEzopStornoOperationCompleted
            End If
            ' Sends the session and idDokument in that order.
            Me.InvokeAsync("EzopStorno", New Object() {Session, idDokument}, Me.EzopStornoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopStornoCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnEzopStornoOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopStornoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopStornoCompleted(Me, New EzopStornoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopMaPohyb", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopMaPohyb(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByRef MaPohyb As Boolean) As cResult
            ' MaPohyb is ByRef, so the caller's current Boolean is sent as well, and it is then
            ' replaced by the server's answer.
            Dim results() As Object = Me.Invoke("EzopMaPohyb", New Object() {Session, idDokument, MaPohyb})
            ' CType to Boolean. A Nothing in results(1) would become False, which cannot be told
            ' apart from a real False answer.
            MaPohyb = CType(results(1),Boolean)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopMaPohybAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal MaPohyb As Boolean)
            ' Forwards with Nothing as userState.
            Me.EzopMaPohybAsync(Session, idDokument, MaPohyb, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopMaPohybAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal MaPohyb As Boolean, ByVal userState As Object)
            ' Creates the EzopMaPohyb callback once and reuses it.
            If (Me.EzopMaPohybOperationCompleted Is Nothing) Then
                Me.EzopMaPohybOperationCompleted = AddressOf Me.OnEzopMaPohybOperationCompleted
            End If
            ' The MaPohyb value is only sent here; the answer is at index 1 of the Results in
            ' EzopMaPohybCompleted.
            Me.InvokeAsync("EzopMaPohyb", New Object() {Session, idDokument, MaPohyb}, Me.EzopMaPohybOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Last completion handler in the class: it raises EzopMaPohybCompleted when subscribed,
        ''' and otherwise discards the answer and any error.
        ''' </summary>
        Private Sub OnEzopMaPohybOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopMaPohybCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopMaPohybCompleted(Me, New EzopMaPohybCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
