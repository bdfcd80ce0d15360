' Client-side SOAP proxy members for one group of operations on a remote web service, with every
' call going through the SoapHttpClientProtocol base class. Each operation follows the same
' pattern. A synchronous method packs its arguments into an object array for Invoke and unpacks
' the returned array, where index 0 is the cResult and later indices hold the ByRef values in
' signature order. A short async overload forwards to a longer one with a Nothing user state, and
' the longer one creates the operation's completion delegate once, reuses it, and calls
' InvokeAsync. A private callback then turns the finished call into a typed Completed event.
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
        ''' Completion callback for the EzopZalozDokumentsTypemDokumentu operation; the base class
        ''' calls it after the asynchronous request ends, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnEzopZalozDokumentsTypemDokumentuOperationCompleted(ByVal arg As Object)
            ' The hidden EzopZalozDokumentsTypemDokumentuCompletedEvent field is Nothing while no
            ' handler is attached; in that case the result, any server or transport error and the
            ' cancellation flag are all dropped without notice.
            If (Not (Me.EzopZalozDokumentsTypemDokumentuCompletedEvent) Is Nothing) Then
                ' The base class hands its completion data over as Object, so it is cast back to
                ' InvokeCompletedEventArgs; any other argument type would make this line throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass unchanged into the typed event
                ' arguments, so the handler gets the same result array the synchronous form would
                ' unpack, with the cResult at index 0.
                RaiseEvent EzopZalozDokumentsTypemDokumentuCompleted(Me, New EzopZalozDokumentsTypemDokumentuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokumentVzdysCJ", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentVzdysCJ(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String) As cResult
            ' Invoke finds the operation by this name among the proxy's methods marked with
            ' SoapDocumentMethodAttribute, so the string must keep matching the method name. The
            ' array order must match the parameter order, because arguments are written by
            ' position into the wrapped request element. The ByRef idPisemnost and cj are sent
            ' with their current contents too.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentVzdysCJ", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj})
            ' The response array holds only the return value and the ByRef parameters: index 0 is
            ' the cResult, 1 is idPisemnost and 2 is cj. If Invoke throws, none of these
            ' assignments run and the caller's variables keep their old values.
            idPisemnost = CType(results(1),Integer)
            ' A Nothing element leaves cj as Nothing, while the Integer conversion above turns a
            ' Nothing element into 0.
            cj = CType(results(2),String)
            ' The cResult is returned only after both ByRef values are written back; an element of
            ' another type makes CType throw before anything is returned.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentVzdysCJAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String)
            ' With a Nothing user state, this call has no token of its own, so a handler or a
            ' CancelAsync call cannot single it out from other pending calls; use the longer
            ' overload when calls must be told apart.
            Me.EzopZalozDokumentVzdysCJAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentVzdysCJAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal userState As Object)
            ' The completion delegate is built on the first async call for this operation and kept
            ' afterwards, so every later EzopZalozDokumentVzdysCJAsync call reports through the
            ' same callback instead of allocating a new delegate.
            If (Me.EzopZalozDokumentVzdysCJOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentVzdysCJOperationCompleted = AddressOf Me.OnEzopZalozDokumentVzdysCJOperationCompleted
            End If
            ' Unlike the synchronous form, idPisemnost and cj arrive ByVal and are only sent as
            ' request values; what the server returns for them reaches the caller through the
            ' Completed event's results, not these parameters. InvokeAsync returns at once.
            Me.InvokeAsync("EzopZalozDokumentVzdysCJ", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj}, Me.EzopZalozDokumentVzdysCJOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentVzdysCJOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to EzopZalozDokumentVzdysCJCompleted, the outcome of the call
            ' is never seen by anyone.
            If (Not (Me.EzopZalozDokumentVzdysCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results forwarded here keep the synchronous layout: index 0 the cResult, 1
                ' idPisemnost, 2 cj.
                RaiseEvent EzopZalozDokumentVzdysCJCompleted(Me, New EzopZalozDokumentVzdysCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokumentExterni", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentExterni(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String) As cResult
            ' Eighteen values go out in signature order. idPisemnost and cj sit at request
            ' positions 5 and 6, between pozn and Prijobyv, yet come back at response indices 1
            ' and 2 because inputs are not echoed.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentExterni", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy})
            ' Only indices 0 to 2 are read, so the eleven address strings from Prijobyv to
            ' TypAdresy affect the request but never the unpacking.
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentExterniAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String)
            ' Forwards all eighteen operation arguments plus a Nothing user state; their order
            ' must stay the same as in the longer overload, since everything is positional.
            Me.EzopZalozDokumentExterniAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentExterniAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal userState As Object)
            ' This once-only delegate setup is the link between InvokeAsync's completion and the
            ' EzopZalozDokumentExterniCompleted event.
            If (Me.EzopZalozDokumentExterniOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentExterniOperationCompleted = AddressOf Me.OnEzopZalozDokumentExterniOperationCompleted
            End If
            ' The userState is not part of the SOAP request; it travels beside it and returns as
            ' InvokeCompletedEventArgs.UserState, so a handler can tell which call finished.
            Me.InvokeAsync("EzopZalozDokumentExterni", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy}, Me.EzopZalozDokumentExterniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentExterniOperationCompleted(ByVal arg As Object)
            ' Handlers of this event should check Error and Cancelled before reading results, as
            ' in the usual async completed-event pattern.
            If (Not (Me.EzopZalozDokumentExterniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array passed on has the cResult at 0, idPisemnost at 1 and cj at 2.
                RaiseEvent EzopZalozDokumentExterniCompleted(Me, New EzopZalozDokumentExterniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokumentExterniSTypemDokumentu", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentExterniSTypemDokumentu(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal TypDokumentu As String) As cResult
            ' Same request as EzopZalozDokumentExterni with TypDokumentu appended as the
            ' nineteenth element, so the response layout does not change.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentExterniSTypemDokumentu", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, TypDokumentu})
            ' idPisemnost and cj are still read from indices 1 and 2, because the extra input adds
            ' nothing to the response array.
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentExterniSTypemDokumentuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal TypDokumentu As String)
            ' Nothing is appended as the user state after TypDokumentu, making this the
            ' twenty-argument call of the longer overload.
            Me.EzopZalozDokumentExterniSTypemDokumentuAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, TypDokumentu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentExterniSTypemDokumentuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal TypDokumentu As String, ByVal userState As Object)
            ' Created once and then reused for every async call of this operation.
            If (Me.EzopZalozDokumentExterniSTypemDokumentuOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentExterniSTypemDokumentuOperationCompleted = AddressOf Me.OnEzopZalozDokumentExterniSTypemDokumentuOperationCompleted
            End If
            ' Nineteen request values are sent. The server's idPisemnost and cj come back only
            ' through the Completed event.
            Me.InvokeAsync("EzopZalozDokumentExterniSTypemDokumentu", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, TypDokumentu}, Me.EzopZalozDokumentExterniSTypemDokumentuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentExterniSTypemDokumentuOperationCompleted(ByVal arg As Object)
            ' No subscriber means errors from this operation go unnoticed.
            If (Not (Me.EzopZalozDokumentExterniSTypemDokumentuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the base class's completion data unchanged.
                RaiseEvent EzopZalozDokumentExterniSTypemDokumentuCompleted(Me, New EzopZalozDokumentExterniSTypemDokumentuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokumentSCarovymKodem", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentSCarovymKodem(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String, ByRef CarovyKod As String) As cResult
            ' Three parameters are ByRef here: idPisemnost, cj and CarovyKod. All three are sent
            ' in the request and all three are replaced from the response.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentSCarovymKodem", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, CarovyKod})
            ' Response layout: 0 cResult, 1 idPisemnost, 2 cj, 3 CarovyKod, in the order the ByRef
            ' parameters appear in the signature. Reordering those parameters would shift these
            ' indices.
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            ' CarovyKod is read from index 3, the last slot read; a Nothing element leaves it
            ' Nothing.
            CarovyKod = CType(results(3),String)
            ' Returned after all three ByRef values are written back.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentSCarovymKodemAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal CarovyKod As String)
            ' Short form with a Nothing user state.
            Me.EzopZalozDokumentSCarovymKodemAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, CarovyKod, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentSCarovymKodemAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal CarovyKod As String, ByVal userState As Object)
            ' Lazily created shared callback for EzopZalozDokumentSCarovymKodemAsync.
            If (Me.EzopZalozDokumentSCarovymKodemOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentSCarovymKodemOperationCompleted = AddressOf Me.OnEzopZalozDokumentSCarovymKodemOperationCompleted
            End If
            ' CarovyKod goes out ByVal as a request value; the server's value for it is element 3
            ' of the Completed event's results.
            Me.InvokeAsync("EzopZalozDokumentSCarovymKodem", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, CarovyKod}, Me.EzopZalozDokumentSCarovymKodemOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentSCarovymKodemOperationCompleted(ByVal arg As Object)
            ' Skips raising the event while nobody is subscribed.
            If (Not (Me.EzopZalozDokumentSCarovymKodemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four-slot result layout of the synchronous form is preserved in the event
                ' arguments.
                RaiseEvent EzopZalozDokumentSCarovymKodemCompleted(Me, New EzopZalozDokumentSCarovymKodemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopUlozAdresu", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String) As cResult
            ' No parameter is ByRef, so nothing the caller passed is changed. The sixteen request
            ' values are the session, idPisemnost, the eleven address strings, then SpisovyUzel,
            ' PostovniSluzby and ZpusobDoruceni, in that order.
            Dim results() As Object = Me.Invoke("EzopUlozAdresu", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni})
            ' Only the cResult at index 0 is read.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String)
            ' Short form with a Nothing user state, forwarding all sixteen values.
            Me.EzopUlozAdresuAsync(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal userState As Object)
            ' Created on first use and reused afterwards.
            If (Me.EzopUlozAdresuOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresuOperationCompleted = AddressOf Me.OnEzopUlozAdresuOperationCompleted
            End If
            ' Fire-and-return: the outcome comes only through EzopUlozAdresuCompleted.
            Me.InvokeAsync("EzopUlozAdresu", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni}, Me.EzopUlozAdresuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopUlozAdresuOperationCompleted(ByVal arg As Object)
            ' The result is dropped when no handler is attached.
            If (Not (Me.EzopUlozAdresuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the one-element-meaningful result layout, with the cResult
                ' at index 0.
                RaiseEvent EzopUlozAdresuCompleted(Me, New EzopUlozAdresuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopUlozAdresu2", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu2(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String) As cResult
            ' Twenty-one request values: the sixteen of EzopUlozAdresu, then datumnarozeni, stat,
            ' Posta, CarovyKod and Pobocka. CarovyKod is request element 19, counting from 0, yet
            ' it is the only ByRef parameter.
            Dim results() As Object = Me.Invoke("EzopUlozAdresu2", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka})
            ' CarovyKod comes back at response index 1, because the cResult takes index 0 and no
            ' other parameter is ByRef.
            CarovyKod = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu2Async(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String)
            ' Forwards the twenty-one arguments plus a Nothing user state.
            Me.EzopUlozAdresu2Async(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu2Async(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal userState As Object)
            ' Same once-only delegate setup as the other operations.
            If (Me.EzopUlozAdresu2OperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu2OperationCompleted = AddressOf Me.OnEzopUlozAdresu2OperationCompleted
            End If
            ' CarovyKod is sent ByVal here. The server's value for it is element 1 of the
            ' Completed event's results, not at its request position.
            Me.InvokeAsync("EzopUlozAdresu2", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka}, Me.EzopUlozAdresu2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopUlozAdresu2OperationCompleted(ByVal arg As Object)
            ' No subscriber, no notification.
            If (Not (Me.EzopUlozAdresu2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result layout is cResult at 0 and CarovyKod at 1.
                RaiseEvent EzopUlozAdresu2Completed(Me, New EzopUlozAdresu2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopPriradWorkflowUzivateli", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPriradWorkflowUzivateli(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String) As cResult
            ' Unlike the document and address operations, this one sends no session object, only
            ' OsobniCislo and ID_WorkFlow, in that order.
            Dim results() As Object = Me.Invoke("EzopPriradWorkflowUzivateli", New Object() {OsobniCislo, ID_WorkFlow})
            ' With no ByRef parameters, the cResult at index 0 is the whole outcome.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopPriradWorkflowUzivateliAsync(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String)
            ' Short form with a Nothing user state.
            Me.EzopPriradWorkflowUzivateliAsync(OsobniCislo, ID_WorkFlow, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopPriradWorkflowUzivateliAsync(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String, ByVal userState As Object)
            ' The cached delegate is created once for this operation.
            If (Me.EzopPriradWorkflowUzivateliOperationCompleted Is Nothing) Then
                Me.EzopPriradWorkflowUzivateliOperationCompleted = AddressOf Me.OnEzopPriradWorkflowUzivateliOperationCompleted
            End If
            ' Two-element request; the outcome arrives through
            ' EzopPriradWorkflowUzivateliCompleted.
            Me.InvokeAsync("EzopPriradWorkflowUzivateli", New Object() {OsobniCislo, ID_WorkFlow}, Me.EzopPriradWorkflowUzivateliOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPriradWorkflowUzivateliOperationCompleted(ByVal arg As Object)
            ' Dropped silently without a subscriber.
            If (Not (Me.EzopPriradWorkflowUzivateliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPriradWorkflowUzivateliCompleted(Me, New EzopPriradWorkflowUzivateliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopOdeberWorkflowUzivateli", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopOdeberWorkflowUzivateli(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String) As cResult
            ' Same two inputs as EzopPriradWorkflowUzivateli but a different operation name and
            ' SOAP action. Swapping the two strings would call the other operation with identical
            ' arguments and no error on the client side.
            Dim results() As Object = Me.Invoke("EzopOdeberWorkflowUzivateli", New Object() {OsobniCislo, ID_WorkFlow})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopOdeberWorkflowUzivateliAsync(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String)
            ' Short form with a Nothing user state.
            Me.EzopOdeberWorkflowUzivateliAsync(OsobniCislo, ID_WorkFlow, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopOdeberWorkflowUzivateliAsync(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String, ByVal userState As Object)
            ' Created on first use and shared by later calls.
            If (Me.EzopOdeberWorkflowUzivateliOperationCompleted Is Nothing) Then
                Me.EzopOdeberWorkflowUzivateliOperationCompleted = AddressOf Me.OnEzopOdeberWorkflowUzivateliOperationCompleted
            End If
            ' The outcome arrives through EzopOdeberWorkflowUzivateliCompleted.
            Me.InvokeAsync("EzopOdeberWorkflowUzivateli", New Object() {OsobniCislo, ID_WorkFlow}, Me.EzopOdeberWorkflowUzivateliOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopOdeberWorkflowUzivateliOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopOdeberWorkflowUzivateliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the cResult at index 0 is meaningful in the forwarded results.
                RaiseEvent EzopOdeberWorkflowUzivateliCompleted(Me, New EzopOdeberWorkflowUzivateliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopDotazNaWorkflowUzivatele", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopDotazNaWorkflowUzivatele(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String, ByRef Status As Boolean, ByRef NastavanoPresWS As Boolean) As cResult
            ' Status and NastavanoPresWS are ByRef. They are sent with the caller's current
            ' values, then overwritten from response indices 1 and 2.
            Dim results() As Object = Me.Invoke("EzopDotazNaWorkflowUzivatele", New Object() {OsobniCislo, ID_WorkFlow, Status, NastavanoPresWS})
            ' CType turns a Nothing element into False, so a missing value reads the same as a
            ' false one.
            Status = CType(results(1),Boolean)
            NastavanoPresWS = CType(results(2),Boolean)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopDotazNaWorkflowUzivateleAsync(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String, ByVal Status As Boolean, ByVal NastavanoPresWS As Boolean)
            ' Short form that passes the two Boolean values on as request inputs.
            Me.EzopDotazNaWorkflowUzivateleAsync(OsobniCislo, ID_WorkFlow, Status, NastavanoPresWS, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopDotazNaWorkflowUzivateleAsync(ByVal OsobniCislo As String, ByVal ID_WorkFlow As String, ByVal Status As Boolean, ByVal NastavanoPresWS As Boolean, ByVal userState As Object)
            ' Created once, reused afterwards.
            If (Me.EzopDotazNaWorkflowUzivateleOperationCompleted Is Nothing) Then
                Me.EzopDotazNaWorkflowUzivateleOperationCompleted = AddressOf Me.OnEzopDotazNaWorkflowUzivateleOperationCompleted
            End If
            ' The Booleans go out as request values. The server's answers for them are elements 1
            ' and 2 of the Completed event's results.
            Me.InvokeAsync("EzopDotazNaWorkflowUzivatele", New Object() {OsobniCislo, ID_WorkFlow, Status, NastavanoPresWS}, Me.EzopDotazNaWorkflowUzivateleOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopDotazNaWorkflowUzivateleOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopDotazNaWorkflowUzivateleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwarded layout: 0 cResult, 1 Status, 2 NastavanoPresWS.
                RaiseEvent EzopDotazNaWorkflowUzivateleCompleted(Me, New EzopDotazNaWorkflowUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZiskejWorkflowUzivatele", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejWorkflowUzivatele(ByVal OsobniCislo As String, ByRef WorkFlowXML As String) As cResult
            ' WorkFlowXML is ByRef: the caller's text is sent in the request, and response index 1
            ' replaces it.
            Dim results() As Object = Me.Invoke("EzopZiskejWorkflowUzivatele", New Object() {OsobniCislo, WorkFlowXML})
            ' The string is taken as received; nothing here parses or checks it as XML.
            WorkFlowXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZiskejWorkflowUzivateleAsync(ByVal OsobniCislo As String, ByVal WorkFlowXML As String)
            ' Short form with a Nothing user state.
            Me.EzopZiskejWorkflowUzivateleAsync(OsobniCislo, WorkFlowXML, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZiskejWorkflowUzivateleAsync(ByVal OsobniCislo As String, ByVal WorkFlowXML As String, ByVal userState As Object)
            ' Created on the first async call and kept for the rest.
            If (Me.EzopZiskejWorkflowUzivateleOperationCompleted Is Nothing) Then
                Me.EzopZiskejWorkflowUzivateleOperationCompleted = AddressOf Me.OnEzopZiskejWorkflowUzivateleOperationCompleted
            End If
            ' The returned text appears only as element 1 of the Completed event's results.
            Me.InvokeAsync("EzopZiskejWorkflowUzivatele", New Object() {OsobniCislo, WorkFlowXML}, Me.EzopZiskejWorkflowUzivateleOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZiskejWorkflowUzivateleOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZiskejWorkflowUzivateleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwarded layout: cResult at 0 and the returned text at 1.
                RaiseEvent EzopZiskejWorkflowUzivateleCompleted(Me, New EzopZiskejWorkflowUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
