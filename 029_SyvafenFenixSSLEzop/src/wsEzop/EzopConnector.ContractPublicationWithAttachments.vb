' Sends contract-publication and partner requests to a SOAP service over HTTP, and turns each
' reply into a cResult. For the publishing operations, the reply also carries two values that are
' written back into the caller's ByRef arguments. Every operation has a blocking function that
' calls Invoke, and a pair of Async subs in which the shorter one forwards with a Nothing user
' state. Private callbacks turn a finished async call into a typed Completed event, and each
' completion delegate is created on first use and kept on the instance. The operation name string
' passed to Invoke or InvokeAsync must match the blocking function, because the SOAP action,
' namespaces and parameter order are read from that function's attribute and signature.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihos"& _ 
            "IC", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:= _
            System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal prilohy() As cPrilohaSmlouva, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String) As cResult
            ' Invoke writes this array as the wrapped request element, so its entries must keep
            ' the same order and count as the function's parameters, 18 here. idPisemnost and cj
            ' are sent with their current values as well as being read back. A SOAP fault is
            ' raised as a SoapException and a transport failure as a WebException. In either case
            ' the lines below never run and both ByRef arguments keep the values the caller passed
            ' in.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, prilohy, IDDSPublikujici, icSmluvniStrany})
            ' The reply array holds the return value first, then the ByRef parameters in
            ' declaration order, so slot 1 is idPisemnost and slot 2 is cj. For example, a reply
            ' of {result, 1234, "x"} leaves the caller's idPisemnost at 1234. A Nothing in this
            ' slot converts to 0.
            idPisemnost = CType(results(1),Integer)
            ' A Nothing in slot 2 leaves cj as Nothing, not an empty string.
            cj = CType(results(2),String)
            ' Slot 0 is returned as it arrives; a Nothing there reaches the caller unchecked,
            ' after both ByRef arguments have already been overwritten.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal prilohy() As cPrilohaSmlouva, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String)
            ' Forwards with a Nothing user state, so a Completed handler cannot tell apart calls
            ' started through this overload. In the async forms idPisemnost and cj are ByVal: they
            ' are only sent, and the values the service returns arrive in the event arguments, not
            ' in the caller's variables.
            Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, prilohy, IDDSPublikujici, icSmluvniStrany, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal prilohy() As cPrilohaSmlouva, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal userState As Object)
            ' The delegate field is set once per instance and reused by every later async call of
            ' this operation, so all completions go through the same private callback.
            If (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so the callback raises the event on the same
                ' proxy object that started the call.
                Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICOperationCompleted
            End If
            ' InvokeAsync returns at once and reports back through the delegate. The name string
            ' ties this call to the blocking function's SOAP attribute, and the array must follow
            ' that function's parameter order even though these parameters are ByVal here.
            ' userState is handed back unchanged in the completion arguments.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, prilohy, IDDSPublikujici, icSmluvniStrany}, Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion object that the base class builds when InvokeAsync finishes. It
        ''' is reached only through the delegate stored above.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICOperationCompleted(ByVal arg As Object)
            ' With no handler attached the finished call is dropped, including any error it
            ' carried, and nothing is reported.
            If (Not (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompletedEvent) Is Nothing) Then
                ' The cast holds because the base class always passes InvokeCompletedEventArgs to
                ' the callback given to InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on, so the event-args type finds the return
                ' value and the two returned values in slots 0, 1 and 2, as the blocking function
                ' does. Error and Cancelled are copied as well, and handlers need to check them
                ' before relying on the results.
                RaiseEvent EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompleted(Me, New EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPridejPartnera", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPridejPartnera(ByVal Session As CEzopSession, ByVal IdentifikatorSmlouvy As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal icSmluvniStrany As String, ByVal IDDSPublikujici As String) As cResult
            ' This request has six elements and no ByRef parameters, so only slot 0 of the reply
            ' is used. Faults and transport errors propagate from Invoke as exceptions.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPridejPartnera", New Object() {Session, IdentifikatorSmlouvy, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, icSmluvniStrany, IDDSPublikujici})
            ' The result is returned without a check for Nothing.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPridejPartneraAsync(ByVal Session As CEzopSession, ByVal IdentifikatorSmlouvy As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal icSmluvniStrany As String, ByVal IDDSPublikujici As String)
            ' Forwards with a Nothing user state to the overload below.
            Me.EzopZverejneniSmlouvyPridejPartneraAsync(Session, IdentifikatorSmlouvy, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, icSmluvniStrany, IDDSPublikujici, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPridejPartneraAsync(ByVal Session As CEzopSession, ByVal IdentifikatorSmlouvy As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal icSmluvniStrany As String, ByVal IDDSPublikujici As String, ByVal userState As Object)
            ' The delegate is created lazily and shared by all partner-add async calls on this
            ' instance.
            If (Me.EzopZverejneniSmlouvyPridejPartneraOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPridejPartneraOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPridejPartneraOperationCompleted
            End If
            ' The element order must match the blocking function
            ' EzopZverejneniSmlouvyPridejPartnera, since InvokeAsync takes its SOAP metadata from
            ' that method by name.
            Me.InvokeAsync("EzopZverejneniSmlouvyPridejPartnera", New Object() {Session, IdentifikatorSmlouvy, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, icSmluvniStrany, IDDSPublikujici}, Me.EzopZverejneniSmlouvyPridejPartneraOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the partner-add async call, invoked by the base class with the
        ''' finished call's arguments.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPridejPartneraOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completion, and any error in it, is discarded.
            If (Not (Me.EzopZverejneniSmlouvyPridejPartneraCompletedEvent) Is Nothing) Then
                ' The base class supplies InvokeCompletedEventArgs to every InvokeAsync callback,
                ' which makes this cast valid.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only slot 0 of Results is meaningful for this operation, because it has no ByRef
                ' parameters.
                RaiseEvent EzopZverejneniSmlouvyPridejPartneraCompleted(Me, New EzopZverejneniSmlouvyPridejPartneraCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihos"& _ 
            "IC2", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String) As cResult
            ' Same shape as the first publishing call, except that the 16th element is the string
            ' SeznamPriloh instead of an array of cPrilohaSmlouva. The attachments therefore
            ' travel as one string element, and its format is whatever the service expects.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany})
            ' Slot 1 is idPisemnost, as in the other publishing calls; a Nothing here becomes 0.
            idPisemnost = CType(results(1),Integer)
            ' Slot 2 is cj and stays Nothing if the reply carries no value.
            cj = CType(results(2),String)
            ' Both ByRef arguments are already updated when the result is returned.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2Async(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String)
            ' Forwards with a Nothing user state; returned idPisemnost and cj values reach only
            ' the Completed event.
            Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2Async(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2Async(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal userState As Object)
            ' Lazily creates this operation's own delegate, separate from the first publishing
            ' call's delegate, so the two operations' completions never mix.
            If (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2OperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2OperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2OperationCompleted
            End If
            ' The 18 elements mirror the blocking IC2 function's parameters, including the ByVal
            ' copies of idPisemnost and cj.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany}, Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the IC2 async call, invoked by the base class with the finished
        ''' call's arguments.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2OperationCompleted(ByVal arg As Object)
            ' Nothing is raised and the outcome is lost when no handler is attached.
            If (Not (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2CompletedEvent) Is Nothing) Then
                ' The cast is valid because the base class always delivers
                ' InvokeCompletedEventArgs to this callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. The typed event
                ' arguments read the same three result slots as the blocking function.
                RaiseEvent EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2Completed(Me, New EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihos"& _ 
            "IC2sEmailem", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailem(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal EmailProPotvrzeni As String) As cResult
            ' Adds EmailProPotvrzeni as the 19th element, right after icSmluvniStrany. Its
            ' position must match the function's parameter list, or the service would receive the
            ' elements in a different order.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailem", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, EmailProPotvrzeni})
            ' Reads idPisemnost from slot 1, as the shorter variants do; the extra input parameter
            ' does not move the reply slots.
            idPisemnost = CType(results(1),Integer)
            ' Slot 2 is cj; a Nothing leaves it Nothing.
            cj = CType(results(2),String)
            ' The returned cResult is not inspected here, and interpreting success or failure is
            ' left to the caller.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal EmailProPotvrzeni As String)
            ' Forwards with a Nothing user state, so concurrent calls through this overload look
            ' the same to the Completed handler.
            Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, EmailProPotvrzeni, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal EmailProPotvrzeni As String, ByVal userState As Object)
            ' This operation's delegate is created once and reused by every later call of it on
            ' this instance.
            If (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemOperationCompleted
            End If
            ' The array has 19 elements in the same order as the blocking function.
            ' EmailProPotvrzeni is the last element, and userState stays outside the array.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailem", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, EmailProPotvrzeni}, Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the e-mail variant, invoked by the base class when InvokeAsync
        ''' finishes.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemOperationCompleted(ByVal arg As Object)
            ' When no subscriber is attached, errors from the call are silently dropped.
            If (Not (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class passing InvokeCompletedEventArgs to every
                ' InvokeAsync callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is shared as is, so slots 0, 1 and 2 mean the same here as in
                ' the blocking call.
                RaiseEvent EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompleted(Me, New EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihos"& _ 
            "IC2sCiziMenou", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenou(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal CastkaCizi As Decimal, ByVal Mena As String) As cResult
            ' Adds CastkaCizi and Mena after icSmluvniStrany, giving 20 elements. Both are sent as
            ' given, and no relation between CastkaCizi and the other two amounts is checked
            ' before sending.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenou", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, CastkaCizi, Mena})
            ' The two added inputs do not shift the reply: idPisemnost is still slot 1.
            idPisemnost = CType(results(1),Integer)
            ' cj is still slot 2.
            cj = CType(results(2),String)
            ' The result is returned after both ByRef updates.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal CastkaCizi As Decimal, ByVal Mena As String)
            ' Forwards with a Nothing user state to the full overload.
            Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, CastkaCizi, Mena, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal CastkaCizi As Decimal, ByVal Mena As String, ByVal userState As Object)
            ' Lazily creates the delegate for this variant and keeps it for later calls on this
            ' instance.
            If (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouOperationCompleted
            End If
            ' The 20 elements follow the blocking function's order, with CastkaCizi before Mena.
            ' Swapping them would put a decimal where the service expects Mena.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenou", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, CastkaCizi, Mena}, Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for this variant, invoked by the base class with the finished call's
        ''' arguments.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completion is ignored.
            If (Not (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, which makes the cast
                ' valid.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the raw results plus the error, cancellation flag
                ' and user state from the finished call.
                RaiseEvent EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompleted(Me, New EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihos"& _ 
            "IC2sCiziMenouSEmailem", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailem(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal CastkaCizi As Decimal, ByVal Mena As String, ByVal EmailProPotvrzeni As String) As cResult
            ' Combines both extensions into 21 elements: CastkaCizi and Mena follow
            ' icSmluvniStrany, and EmailProPotvrzeni comes last, matching the function's parameter
            ' order.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailem", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, CastkaCizi, Mena, EmailProPotvrzeni})
            ' The reply layout is unchanged, with idPisemnost in slot 1.
            idPisemnost = CType(results(1),Integer)
            ' cj is taken from slot 2.
            cj = CType(results(2),String)
            ' Slot 0 is returned as it arrives, after both ByRef arguments are updated.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal CastkaCizi As Decimal, ByVal Mena As String, ByVal EmailProPotvrzeni As String)
            ' Forwards with a Nothing user state; the returned idPisemnost and cj only reach
            ' handlers of the Completed event.
            Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, CastkaCizi, Mena, EmailProPotvrzeni, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal SeznamPriloh As String, ByVal IDDSPublikujici As String, ByVal icSmluvniStrany As String, ByVal CastkaCizi As Decimal, ByVal Mena As String, ByVal EmailProPotvrzeni As String, ByVal userState As Object)
            ' The delegate is created on the first async call of this variant and reused
            ' afterwards.
            If (Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemOperationCompleted Is Nothing) Then
                ' AddressOf binds the callback to this instance, so each completion is handled by
                ' the proxy that started the call.
                Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemOperationCompleted
            End If
            ' InvokeAsync returns immediately. The 21 elements must stay in the blocking
            ' function's order because the name string ties this call to that function's SOAP
            ' metadata.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailem", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, SeznamPriloh, IDDSPublikujici, icSmluvniStrany, CastkaCizi, Mena, EmailProPotvrzeni}, Me.EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemOperationCompleted, userState)
        End Sub
    End Class
    
End Namespace
