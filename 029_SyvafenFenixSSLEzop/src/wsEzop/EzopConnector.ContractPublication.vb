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
        Public Overloads Sub EzopUlozElektronickyDokumentJIDAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal NazevSouboru As String, ByVal datax() As Byte, ByVal uidDokument As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and then reused by
            ' every later call of this operation, so repeated calls allocate no new delegate.
            If (Me.EzopUlozElektronickyDokumentJIDOperationCompleted Is Nothing) Then
                ' The field keeps the delegate between calls and binds it to this instance. Every
                ' finished upload, whatever its userState, is routed through
                ' OnEzopUlozElektronickyDokumentJIDOperationCompleted below. The field stores
                ' nothing about any single call, so calls can be told apart only by the userState
                ' passed in.
                Me.EzopUlozElektronickyDokumentJIDOperationCompleted = AddressOf Me.OnEzopUlozElektronickyDokumentJIDOperationCompleted
            End If
            ' InvokeAsync returns at once, and the callback runs later on the synchronization
            ' context captured here. In a Windows Forms app started from the UI thread, that means
            ' the UI thread, so handlers may touch controls directly. Started from a worker
            ' thread, the callback runs on a pool thread instead.
            Me.InvokeAsync("EzopUlozElektronickyDokumentJID", New Object() {Session, JID, NazevSouboru, datax, uidDokument}, Me.EzopUlozElektronickyDokumentJIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the JID upload. The base class calls this method once for each
        ''' InvokeAsync, after the reply or the fault has come in. The method takes no further
        ''' action on the request; it only repackages what it receives into the typed event
        ''' arguments for subscribers.
        ''' </summary>
        Private Sub OnEzopUlozElektronickyDokumentJIDOperationCompleted(ByVal arg As Object)
            ' The check reads the backing field of the event rather than the event itself. With no
            ' handler attached, the completed call is dropped without notice, including any fault
            ' in invokeArgs.Error, so a caller must subscribe before starting the call to learn
            ' its outcome.
            If (Not (Me.EzopUlozElektronickyDokumentJIDCompletedEvent) Is Nothing) Then
                ' The base class always hands an InvokeCompletedEventArgs to this callback, so the
                ' cast holds. Results, Error, Cancelled and UserState are passed on unchanged so
                ' the handler can match the call by UserState and check Error first.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised on whatever thread the callback runs on. See the note on
                ' InvokeAsync about which thread that is.
                RaiseEvent EzopUlozElektronickyDokumentJIDCompleted(Me, New EzopUlozElektronickyDokumentJIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopPridejPravoEK", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejPravoEK(ByVal Session As CEzopSession, ByVal JID As String, ByVal UserLogin As String) As cResult
            ' The string passed to Invoke must equal the name of a method on this class that
            ' carries the SOAP attribute. The base class finds the action, namespaces and
            ' parameter layout by that name, so renaming this method without the string, or the
            ' reverse, breaks the call at run time.
            Dim results() As Object = Me.Invoke("EzopPridejPravoEK", New Object() {Session, JID, UserLogin})
            ' results(0) is the service's cResult. With no ByRef parameters, that is the only
            ' element this method reads.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopPridejPravoEKAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal UserLogin As String)
            ' Passing Nothing as userState means this call cannot be singled out later by its
            ' state, either in the handler or for cancellation.
            Me.EzopPridejPravoEKAsync(Session, JID, UserLogin, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopPridejPravoEKAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal UserLogin As String, ByVal userState As Object)
            ' This is the same first-use setup as the upload operation. The test and the
            ' assignment are not locked, so two threads starting their first call together could
            ' each build a delegate. Both delegates bind the same method, so whichever one is kept
            ' routes results the same way.
            If (Me.EzopPridejPravoEKOperationCompleted Is Nothing) Then
                ' This field belongs to EzopPridejPravoEK alone. Each operation has its own field
                ' and its own callback, so a completion is never raised on another operation's
                ' event, even when several different operations are running at the same time.
                Me.EzopPridejPravoEKOperationCompleted = AddressOf Me.OnEzopPridejPravoEKOperationCompleted
            End If
            ' The arguments go out in the same order as in the blocking form, so the asynchronous
            ' and blocking calls produce the same request.
            Me.InvokeAsync("EzopPridejPravoEK", New Object() {Session, JID, UserLogin}, Me.EzopPridejPravoEKOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome of EzopPridejPravoEKAsync. That operation has no ByRef parameters,
        ''' so the Results array forwarded from here holds a single element: the cResult at index 0,
        ''' the same value the blocking form returns.
        ''' </summary>
        Private Sub OnEzopPridejPravoEKOperationCompleted(ByVal arg As Object)
            ' The field is read when the reply arrives, not when the call starts. A handler added
            ' after InvokeAsync but before completion therefore still receives this outcome.
            If (Not (Me.EzopPridejPravoEKCompletedEvent) Is Nothing) Then
                ' The object is cast rather than forwarded because the event carries its own typed
                ' argument class, built below from the four values taken out of invokeArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passing Me as the sender lets one handler serve several EzopConnector instances
                ' and tell them apart by the sender argument, while UserState tells calls on the
                ' same instance apart.
                RaiseEvent EzopPridejPravoEKCompleted(Me, New EzopPridejPravoEKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozSpisAbra", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozSpisAbra(ByVal Session As CEzopSession, ByVal ic As String, ByVal NazevFirmy As String, ByVal popis As String, ByRef JID As String) As cResult
            ' JID is ByRef and is also sent in the request, so whatever the caller holds goes out
            ' on the wire before being replaced by the value the service returns.
            Dim results() As Object = Me.Invoke("EzopZalozSpisAbra", New Object() {Session, ic, NazevFirmy, popis, JID})
            ' results(0) is always the return value and the ByRef parameters follow in declaration
            ' order. Here results(1) is the returned JID. If Invoke throws, this line never runs
            ' and the caller's JID keeps its old value.
            JID = CType(results(1),String)
            ' CType passes Nothing through unchanged for a reference type. If results(0) is
            ' Nothing, the caller gets Nothing rather than an exception and must test the cResult
            ' before reading its members.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozSpisAbraAsync(ByVal Session As CEzopSession, ByVal ic As String, ByVal NazevFirmy As String, ByVal popis As String, ByVal JID As String)
            ' This overload takes JID ByVal, so the caller's variable is never updated. The JID
            ' the service creates arrives only in the Results array handed to
            ' EzopZalozSpisAbraCompleted, at index 1, the same position the blocking form reads.
            Me.EzopZalozSpisAbraAsync(Session, ic, NazevFirmy, popis, JID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozSpisAbraAsync(ByVal Session As CEzopSession, ByVal ic As String, ByVal NazevFirmy As String, ByVal popis As String, ByVal JID As String, ByVal userState As Object)
            ' The delegate for creating a file is set once here and kept, following the same
            ' pattern as every other operation in this class.
            If (Me.EzopZalozSpisAbraOperationCompleted Is Nothing) Then
                Me.EzopZalozSpisAbraOperationCompleted = AddressOf Me.OnEzopZalozSpisAbraOperationCompleted
            End If
            ' JID goes out as the fifth element (index 4), as in the blocking call's array. The
            ' service sees the same request whichever form is used, including whatever JID value
            ' the caller passes in.
            Me.InvokeAsync("EzopZalozSpisAbra", New Object() {Session, ic, NazevFirmy, popis, JID}, Me.EzopZalozSpisAbraOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for EzopZalozSpisAbraAsync. For this operation the forwarded Results array has
        ''' two elements: the cResult at index 0 and the returned JID at index 1, because JID is the
        ''' only ByRef parameter of the blocking form.
        ''' </summary>
        Private Sub OnEzopZalozSpisAbraOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the newly created JID is lost along with the cResult. A caller
            ' that needs the JID must attach its handler first.
            If (Not (Me.EzopZalozSpisAbraCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments carry the raw Results array, so the JID is read from that
                ' array by position, not by any name.
                RaiseEvent EzopZalozSpisAbraCompleted(Me, New EzopZalozSpisAbraCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZmenaSpisAbra", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZmenaSpisAbra(ByVal Session As CEzopSession, ByVal JID As String, ByVal ic As String, ByVal NazevFirmy As String, ByVal popis As String) As cResult
            ' JID is a plain input here, unlike in EzopZalozSpisAbra, so the blocking call returns
            ' only the cResult.
            Dim results() As Object = Me.Invoke("EzopZmenaSpisAbra", New Object() {Session, JID, ic, NazevFirmy, popis})
            ' The method has no ByRef parameters, so results holds only the return value. Index 0
            ' is the only valid position here, and reading results(1) would throw
            ' IndexOutOfRangeException.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZmenaSpisAbraAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal ic As String, ByVal NazevFirmy As String, ByVal popis As String)
            ' Forwards all five inputs in their original order and adds Nothing for userState.
            ' Calls started through this overload cannot be picked out later by their state.
            Me.EzopZmenaSpisAbraAsync(Session, JID, ic, NazevFirmy, popis, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZmenaSpisAbraAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal ic As String, ByVal NazevFirmy As String, ByVal popis As String, ByVal userState As Object)
            ' Delegate setup for the change operation, created on the first asynchronous call
            ' only.
            If (Me.EzopZmenaSpisAbraOperationCompleted Is Nothing) Then
                Me.EzopZmenaSpisAbraOperationCompleted = AddressOf Me.OnEzopZmenaSpisAbraOperationCompleted
            End If
            ' The order here is JID first, then ic, NazevFirmy and popis. That differs from
            ' EzopZalozSpisAbra, where JID comes last, so the two argument lists cannot be copied
            ' between operations without reordering.
            Me.InvokeAsync("EzopZmenaSpisAbra", New Object() {Session, JID, ic, NazevFirmy, popis}, Me.EzopZmenaSpisAbraOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for EzopZmenaSpisAbraAsync. With no ByRef parameters in the blocking form, the
        ''' forwarded Results array holds only the cResult.
        ''' </summary>
        Private Sub OnEzopZmenaSpisAbraOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZmenaSpisAbraCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The cResult reaches the handler only through this event. Nothing is returned to
                ' the code that started the call.
                RaiseEvent EzopZmenaSpisAbraCompleted(Me, New EzopZmenaSpisAbraCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvy", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvy(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String) As cResult
            ' The order of this array must match the parameter order of the method, since the
            ' serializer maps items to message parts by position. Swapping two String parameters
            ' here would still compile and silently send each value under the other's element
            ' name.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvy", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj})
            ' idPisemnost and cj come back as results(1) and results(2). A fault raised by Invoke
            ' leaves both ByRef arguments as the caller passed them, so their values cannot signal
            ' success on their own.
            idPisemnost = CType(results(1),Integer)
            ' results(2) holds cj, the second ByRef parameter. For a String, CType turns Nothing
            ' into Nothing, and for the Integer above, it turns Nothing into 0. A reply missing
            ' these values would leave idPisemnost at 0 and cj at Nothing rather than fail.
            cj = CType(results(2),String)
            ' The cResult is returned only after both ByRef arguments have been written. A caller
            ' who reads idPisemnost and cj after a normal return sees values from this reply.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String)
            ' The Async overloads take idPisemnost and cj ByVal, so their values are only sent.
            ' The values the service returns come back as Results(1) and Results(2) in the
            ' completed event, never in the caller's variables.
            Me.EzopZverejneniSmlouvyAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal userState As Object)
            ' Delegate for contract publication without items, set up once on first use.
            If (Me.EzopZverejneniSmlouvyOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyOperationCompleted
            End If
            ' The array has eight arguments, indexes 0 to 7, in the same order as the blocking
            ' form. idPisemnost and cj sit at indexes 6 and 7 and are sent as plain inputs.
            Me.InvokeAsync("EzopZverejneniSmlouvy", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj}, Me.EzopZverejneniSmlouvyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for EzopZverejneniSmlouvyAsync. The forwarded Results array has three elements
        ''' in this order: cResult, idPisemnost and cj.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZverejneniSmlouvyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers take idPisemnost and cj from positions 1 and 2 of the Results array in
                ' the event arguments.
                RaiseEvent EzopZverejneniSmlouvyCompleted(Me, New EzopZverejneniSmlouvyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozky", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozky(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal soubordat() As Byte) As cResult
            ' This call blocks the calling thread until the whole request, attachment included,
            ' has been sent and answered. On the UI thread the form stops responding for that
            ' time, which is what the Async overloads avoid.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozky", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat})
            ' The request carries seventeen values, yet the reply has the same layout as
            ' EzopZverejneniSmlouvy: cResult, then idPisemnost, then cj. These two are still the
            ' only ByRef parameters.
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            ' castkaBezDPH and castkaVcDPH were sent exactly as given. Neither amount is worked
            ' out from the other in this class, so the caller supplies both.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, ByVal soubordat() As Byte)
            ' All seventeen arguments are forwarded, and Nothing is appended. Neighbouring
            ' parameters of the same type, such as the three Strings SmlouvaPartnerNazev,
            ' SmlouvaPartnerAdresa and SmlouvaPredmet, or the two Decimals, would still compile if
            ' swapped. Their order has to be checked by eye.
            Me.EzopZverejneniSmlouvyPolozkyAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, ByVal soubordat() As Byte, ByVal userState As Object)
            ' Delegate for publication with items and a single attachment, created on first use.
            If (Me.EzopZverejneniSmlouvyPolozkyOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyOperationCompleted
            End If
            ' soubordat is the last element, at index 16, with souborNazev at 15. InvokeAsync
            ' finds the blocking method by this same name, so the base64Binary mapping declared
            ' there also applies here, and this overload needs no attribute of its own.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozky", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat}, Me.EzopZverejneniSmlouvyPolozkyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for the single-attachment publication. The forwarded Results array has three
        ''' elements, the same as for EzopZverejneniSmlouvy.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZverejneniSmlouvyPolozkyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the cResult and the two returned identifiers come back in the reply. The
                ' attachment bytes are not returned.
                RaiseEvent EzopZverejneniSmlouvyPolozkyCompleted(Me, New EzopZverejneniSmlouvyPolozkyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyIco", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyIco(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal soubordat() As Byte, ByVal IcoPartner As String) As cResult
            ' The request is EzopZverejneniSmlouvyPolozky's seventeen values with IcoPartner added
            ' as element 17, giving eighteen in all. Positions 0 to 16 line up exactly with that
            ' operation.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyIco", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, IcoPartner})
            ' The reply layout is unchanged from the earlier publication calls: index 1 is
            ' idPisemnost.
            idPisemnost = CType(results(1),Integer)
            ' Index 2 is cj, converted the same way as in the other publication methods.
            cj = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyIcoAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, ByVal soubordat() As Byte, ByVal IcoPartner As String)
            ' Forwards all eighteen arguments, with IcoPartner last before Nothing, so a call
            ' built for the plain Polozky form needs only the extra value added.
            Me.EzopZverejneniSmlouvyPolozkyIcoAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, IcoPartner, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyIcoAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, ByVal soubordat() As Byte, ByVal IcoPartner As String, ByVal userState As Object)
            ' Delegate for the IcoPartner variant, created on first use.
            If (Me.EzopZverejneniSmlouvyPolozkyIcoOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyIcoOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyIcoOperationCompleted
            End If
            ' IcoPartner sits at index 17, after soubordat. The base64Binary mapping for soubordat
            ' is again taken from the attributed blocking method that has this name.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyIco", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, IcoPartner}, Me.EzopZverejneniSmlouvyPolozkyIcoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for the IcoPartner variant. The forwarded Results array holds cResult,
        ''' idPisemnost and cj.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyIcoOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZverejneniSmlouvyPolozkyIcoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The argument type is specific to this operation. Handlers written for the other
                ' publication events cannot be attached here without changing their signature.
                RaiseEvent EzopZverejneniSmlouvyPolozkyIcoCompleted(Me, New EzopZverejneniSmlouvyPolozkyIcoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyIcoIDPublikujiciho", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyIcoIDPublikujiciho(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal soubordat() As Byte, ByVal IcoPartner As String, ByVal IDDSPublikujici As String) As cResult
            ' IDDSPublikujici is added after IcoPartner as element 18, giving nineteen values.
            ' Every earlier position matches EzopZverejneniSmlouvyPolozkyIco.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyIcoIDPublikujiciho", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, IcoPartner, IDDSPublikujici})
            ' The result handling is unchanged: each added input leaves the reply with the same
            ' three elements.
            idPisemnost = CType(results(1),Integer)
            ' cj is taken from index 2, as in every publication method in this class.
            cj = CType(results(2),String)
            ' The cResult comes back last, after the ByRef arguments have been set.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, ByVal soubordat() As Byte, ByVal IcoPartner As String, ByVal IDDSPublikujici As String)
            ' Forwards all nineteen arguments and appends Nothing for userState.
            Me.EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, IcoPartner, IDDSPublikujici, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal souborNazev As String, ByVal soubordat() As Byte, ByVal IcoPartner As String, ByVal IDDSPublikujici As String, ByVal userState As Object)
            ' Delegate for the variant with IDDSPublikujici, created once on first use.
            If (Me.EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoOperationCompleted
            End If
            ' The argument array is the same nineteen-value layout the blocking form builds, so
            ' both forms send the same request.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyIcoIDPublikujiciho", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, souborNazev, soubordat, IcoPartner, IDDSPublikujici}, Me.EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for the variant with IDDSPublikujici. The forwarded Results array is again
        ''' cResult, idPisemnost and cj.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This event is raised only for this operation. Subscribing to the plain Polozky
                ' event does not report these calls.
                RaiseEvent EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompleted(Me, New EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZverejneniSmlouvyPolozkyVicePriloh", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZverejneniSmlouvyPolozkyVicePriloh(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal prilohy() As cPrilohaSmlouva) As cResult
            ' In place of the souborNazev and soubordat pair, the attachments go out as one
            ' prilohy array argument at index 15, so the request has sixteen values. Positions 0
            ' to 14 match EzopZverejneniSmlouvyPolozky.
            Dim results() As Object = Me.Invoke("EzopZverejneniSmlouvyPolozkyVicePriloh", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, prilohy})
            ' The reply layout does not depend on how many attachments were sent. idPisemnost is
            ' still at index 1.
            idPisemnost = CType(results(1),Integer)
            ' cj is still at index 2.
            cj = CType(results(2),String)
            ' A single cResult covers the whole request, whatever the number of attachments.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal prilohy() As cPrilohaSmlouva)
            ' Forwards the sixteen arguments, with prilohy last, and appends Nothing for
            ' userState.
            Me.EzopZverejneniSmlouvyPolozkyVicePrilohAsync(Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, prilohy, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZverejneniSmlouvyPolozkyVicePrilohAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal IdentifikatorSmlouvy As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal SmlouvaPartnerNazev As String, ByVal SmlouvaPartnerAdresa As String, ByVal SmlouvaPredmet As String, ByVal DatumVystaveni As Date, ByVal schvalil As String, ByVal castkaBezDPH As Decimal, ByVal castkaVcDPH As Decimal, ByVal prilohy() As cPrilohaSmlouva, ByVal userState As Object)
            ' Delegate for the multi-attachment publication, created on first use.
            If (Me.EzopZverejneniSmlouvyPolozkyVicePrilohOperationCompleted Is Nothing) Then
                Me.EzopZverejneniSmlouvyPolozkyVicePrilohOperationCompleted = AddressOf Me.OnEzopZverejneniSmlouvyPolozkyVicePrilohOperationCompleted
            End If
            ' prilohy travels as the last element, at index 15, as one argument, the same position
            ' the blocking form uses.
            Me.InvokeAsync("EzopZverejneniSmlouvyPolozkyVicePriloh", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, IdentifikatorSmlouvy, idPisemnost, cj, SmlouvaPartnerNazev, SmlouvaPartnerAdresa, SmlouvaPredmet, DatumVystaveni, schvalil, castkaBezDPH, castkaVcDPH, prilohy}, Me.EzopZverejneniSmlouvyPolozkyVicePrilohOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Like the other completion callbacks, this one drops the outcome when the matching event
        ''' has no handler.
        ''' </summary>
        Private Sub OnEzopZverejneniSmlouvyPolozkyVicePrilohOperationCompleted(ByVal arg As Object)
            ' As with the others, the check happens at completion time, so a handler must be
            ' attached by then.
            If (Not (Me.EzopZverejneniSmlouvyPolozkyVicePrilohCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The forwarded Results array holds cResult, idPisemnost and cj, the same
                ' three-element layout as every other publication call.
                RaiseEvent EzopZverejneniSmlouvyPolozkyVicePrilohCompleted(Me, New EzopZverejneniSmlouvyPolozkyVicePrilohCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
