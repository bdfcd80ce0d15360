' Exposes a set of remote SOAP operations as methods on the client proxy, and gives each operation
' a blocking method, two asynchronous starters and a completion handler. The blocking method
' passes its arguments to the base class's Invoke as an Object array in signature order. It then
' unpacks the returned array, where slot 0 holds the return value and slot 1 holds the ByRef
' parameter, if there is one. Each asynchronous starter creates its callback delegate once, keeps
' it in a per-operation field and hands it to InvokeAsync with the same argument array. When the
' call ends, that callback wraps the InvokeCompletedEventArgs in an operation-specific event
' argument object and raises the matching event, but only if a handler is attached. Failures reach
' synchronous callers as exceptions thrown by Invoke, and reach asynchronous callers through the
' Error value carried into the event arguments.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the EzopGetDokument asynchronous call. The base class passes an
        ''' InvokeCompletedEventArgs typed as plain Object, which is why the cast below is needed.
        ''' </summary>
        Private Sub OnEzopGetDokumentOperationCompleted(ByVal arg As Object)
            ' EzopGetDokumentCompletedEvent is the hidden backing field VB generates for the
            ' EzopGetDokumentCompleted event. Testing it avoids building event arguments when
            ' nobody listens, so a finished call with no handler is simply dropped.
            If (Not (Me.EzopGetDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the whole returned array, so the event argument class receives
                ' slot 0 and any output slots. Error is filled instead when the call failed, and
                ' UserState is the object the caller gave to the Async starter.
                RaiseEvent EzopGetDokumentCompleted(Me, New EzopGetDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute sets the SOAP action and the request and response namespaces. Wrapped
        ''' literal style makes each parameter below a child element of one wrapper element named
        ''' after the operation, in the order declared.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDokumentAbra", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDokumentAbra(ByVal Session As CEzopSession, ByVal JID As String, ByRef EK As cEvidKartaAbra) As cResult
            ' Invoke looks up this method's metadata by the string name, so the string must match
            ' the method name exactly. The current EK is also sent, because a ByRef parameter is
            ' both serialized into the request and read back from the response.
            Dim results() As Object = Me.Invoke("EzopGetDokumentAbra", New Object() {Session, JID, EK})
            ' Slot 1 holds the EK returned by the server and overwrites the caller's variable. If
            ' the response carries no value for it, the caller is left holding Nothing.
            EK = CType(results(1),cEvidKartaAbra)
            ' Slot 0 is the operation's own return value. A SOAP fault never reaches this line,
            ' because Invoke throws instead of returning.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state. EK is ByVal here, so the EK sent back by the server
        ''' travels only in the Results array handed to the completion event.
        ''' </summary>
        Public Overloads Sub EzopGetDokumentAbraAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKartaAbra)
            Me.EzopGetDokumentAbraAsync(Session, JID, EK, Nothing)
        End Sub
        
        Public Overloads Sub EzopGetDokumentAbraAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKartaAbra, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and cached in the
            ' field, so later calls reuse the same instance for the life of this proxy.
            If (Me.EzopGetDokumentAbraOperationCompleted Is Nothing) Then
                Me.EzopGetDokumentAbraOperationCompleted = AddressOf Me.OnEzopGetDokumentAbraOperationCompleted
            End If
            ' InvokeAsync returns at once. The argument array must mirror the order used by the
            ' synchronous method, because both are serialized against the same method metadata.
            Me.InvokeAsync("EzopGetDokumentAbra", New Object() {Session, JID, EK}, Me.EzopGetDokumentAbraOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopGetDokumentAbra; it is wired in by EzopGetDokumentAbraAsync.
        ''' </summary>
        Private Sub OnEzopGetDokumentAbraOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetDokumentAbraCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here has two slots: the cResult in slot 0 and the returned EK in slot 1,
                ' the same layout the synchronous method unpacks.
                RaiseEvent EzopGetDokumentAbraCompleted(Me, New EzopGetDokumentAbraCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopVypravDokument sends the record EK, the recipient prijemce and the current UIDPohyb.
        ''' It gets back a UIDPohyb value together with the cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopVypravDokument", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopVypravDokument(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKarta3, ByVal prijemce As cPodnik2, ByRef UIDPohyb As String) As cResult
            ' UIDPohyb sits last in the array, matching its position in the signature. Reordering
            ' entries here without changing the signature would put values under the wrong element
            ' names or fail the serializer's type checks.
            Dim results() As Object = Me.Invoke("EzopVypravDokument", New Object() {Session, JID, EK, prijemce, UIDPohyb})
            ' The string returned in slot 1 replaces the caller's UIDPohyb. A missing value comes
            ' back as Nothing, not as an empty string.
            UIDPohyb = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' UIDPohyb is ByVal in this overload, so the value passed is only sent. The server's
        ''' answer reaches the caller through the Results given to EzopVypravDokumentCompleted.
        ''' </summary>
        Public Overloads Sub EzopVypravDokumentAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKarta3, ByVal prijemce As cPodnik2, ByVal UIDPohyb As String)
            Me.EzopVypravDokumentAsync(Session, JID, EK, prijemce, UIDPohyb, Nothing)
        End Sub
        
        Public Overloads Sub EzopVypravDokumentAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKarta3, ByVal prijemce As cPodnik2, ByVal UIDPohyb As String, ByVal userState As Object)
            ' Same lazy delegate setup as the other operations. Once set, the field is not cleared
            ' again by the code shown.
            If (Me.EzopVypravDokumentOperationCompleted Is Nothing) Then
                Me.EzopVypravDokumentOperationCompleted = AddressOf Me.OnEzopVypravDokumentOperationCompleted
            End If
            ' userState comes back unchanged in the completion event. This is how a caller tells
            ' apart several EzopVypravDokument calls running at once on one proxy.
            Me.InvokeAsync("EzopVypravDokument", New Object() {Session, JID, EK, prijemce, UIDPohyb}, Me.EzopVypravDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class posts this handler through the SynchronizationContext captured when
        ''' InvokeAsync ran. In a UI application, the event therefore arrives on the thread that
        ''' started the call.
        ''' </summary>
        Private Sub OnEzopVypravDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopVypravDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopVypravDokumentCompleted(Me, New EzopVypravDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopISDSHledejOsobu sends person search fields and returns the matches as a single XML
        ''' string in vysledekhledaniXML. Parsing that string is left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopISDSHledejOsobu", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopISDSHledejOsobu(ByVal Session As CEzopSession, ByVal Prijmeni As String, ByVal rodneprijmeni As String, ByVal Jmeno As String, ByVal ulice As String, ByVal obec As String, ByVal datumnarozeni As Date, ByRef vysledekhledaniXML As String) As cResult
            ' datumnarozeni is a Date value type, so it is always serialized. An unset Date goes
            ' out as DateTime.MinValue instead of being left out.
            Dim results() As Object = Me.Invoke("EzopISDSHledejOsobu", New Object() {Session, Prijmeni, rodneprijmeni, Jmeno, ulice, obec, datumnarozeni, vysledekhledaniXML})
            ' The XML text comes back in slot 1 and replaces whatever string the caller passed in.
            vysledekhledaniXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with a Nothing user state. vysledekhledaniXML is only sent
        ''' here, never written back.
        ''' </summary>
        Public Overloads Sub EzopISDSHledejOsobuAsync(ByVal Session As CEzopSession, ByVal Prijmeni As String, ByVal rodneprijmeni As String, ByVal Jmeno As String, ByVal ulice As String, ByVal obec As String, ByVal datumnarozeni As Date, ByVal vysledekhledaniXML As String)
            Me.EzopISDSHledejOsobuAsync(Session, Prijmeni, rodneprijmeni, Jmeno, ulice, obec, datumnarozeni, vysledekhledaniXML, Nothing)
        End Sub
        
        Public Overloads Sub EzopISDSHledejOsobuAsync(ByVal Session As CEzopSession, ByVal Prijmeni As String, ByVal rodneprijmeni As String, ByVal Jmeno As String, ByVal ulice As String, ByVal obec As String, ByVal datumnarozeni As Date, ByVal vysledekhledaniXML As String, ByVal userState As Object)
            If (Me.EzopISDSHledejOsobuOperationCompleted Is Nothing) Then
                Me.EzopISDSHledejOsobuOperationCompleted = AddressOf Me.OnEzopISDSHledejOsobuOperationCompleted
            End If
            ' Eight arguments go out in the same order as the synchronous call. The returned XML
            ' string can only be read from the Results the completion event receives.
            Me.InvokeAsync("EzopISDSHledejOsobu", New Object() {Session, Prijmeni, rodneprijmeni, Jmeno, ulice, obec, datumnarozeni, vysledekhledaniXML}, Me.EzopISDSHledejOsobuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopISDSHledejOsobuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopISDSHledejOsobuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the cResult in slot 0 and the XML string in slot 1.
                RaiseEvent EzopISDSHledejOsobuCompleted(Me, New EzopISDSHledejOsobuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopISDSHledejOsobu2 takes the same inputs as EzopISDSHledejOsobu. It returns the
        ''' matches as an ISDSHledani array built by the XML serializer instead of one XML string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopISDSHledejOsobu2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopISDSHledejOsobu2(ByVal Session As CEzopSession, ByVal Prijmeni As String, ByVal rodneprijmeni As String, ByVal Jmeno As String, ByVal ulice As String, ByVal obec As String, ByVal datumnarozeni As Date, ByRef vysledekhledani() As ISDSHledani) As cResult
            ' Any array already held in vysledekhledani is sent along with the request, since
            ' ByRef parameters travel both ways.
            Dim results() As Object = Me.Invoke("EzopISDSHledejOsobu2", New Object() {Session, Prijmeni, rodneprijmeni, Jmeno, ulice, obec, datumnarozeni, vysledekhledani})
            ' Slot 1 is cast to an ISDSHledani array. An empty answer may arrive as Nothing or as
            ' a zero-length array depending on the response, so callers should check for both.
            vysledekhledani = CType(results(1),ISDSHledani())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The array is ByVal here. The ISDSHledani array sent back is reached through the
        ''' completion event's Results, not through this parameter.
        ''' </summary>
        Public Overloads Sub EzopISDSHledejOsobu2Async(ByVal Session As CEzopSession, ByVal Prijmeni As String, ByVal rodneprijmeni As String, ByVal Jmeno As String, ByVal ulice As String, ByVal obec As String, ByVal datumnarozeni As Date, ByVal vysledekhledani() As ISDSHledani)
            Me.EzopISDSHledejOsobu2Async(Session, Prijmeni, rodneprijmeni, Jmeno, ulice, obec, datumnarozeni, vysledekhledani, Nothing)
        End Sub
        
        Public Overloads Sub EzopISDSHledejOsobu2Async(ByVal Session As CEzopSession, ByVal Prijmeni As String, ByVal rodneprijmeni As String, ByVal Jmeno As String, ByVal ulice As String, ByVal obec As String, ByVal datumnarozeni As Date, ByVal vysledekhledani() As ISDSHledani, ByVal userState As Object)
            If (Me.EzopISDSHledejOsobu2OperationCompleted Is Nothing) Then
                Me.EzopISDSHledejOsobu2OperationCompleted = AddressOf Me.OnEzopISDSHledejOsobu2OperationCompleted
            End If
            ' Uses the operation name EzopISDSHledejOsobu2, so the typed-array response layout is
            ' applied rather than the string one.
            Me.InvokeAsync("EzopISDSHledejOsobu2", New Object() {Session, Prijmeni, rodneprijmeni, Jmeno, ulice, obec, datumnarozeni, vysledekhledani}, Me.EzopISDSHledejOsobu2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopISDSHledejOsobu2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopISDSHledejOsobu2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 1 of Results is the ISDSHledani array, matching the synchronous method's
                ' unpacking.
                RaiseEvent EzopISDSHledejOsobu2Completed(Me, New EzopISDSHledejOsobu2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopISDSHledejSubjekt searches by nazev, ulice, obec and ico and, like
        ''' EzopISDSHledejOsobu, returns its matches as an XML string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopISDSHledejSubjekt", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopISDSHledejSubjekt(ByVal Session As CEzopSession, ByVal nazev As String, ByVal ulice As String, ByVal obec As String, ByVal ico As String, ByRef vysledekhledaniXML As String) As cResult
            ' ico is passed as a String, so any leading zeros or formatting in it are sent exactly
            ' as given.
            Dim results() As Object = Me.Invoke("EzopISDSHledejSubjekt", New Object() {Session, nazev, ulice, obec, ico, vysledekhledaniXML})
            ' The XML string in slot 1 overwrites the caller's vysledekhledaniXML.
            vysledekhledaniXML = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with no user state.
        ''' </summary>
        Public Overloads Sub EzopISDSHledejSubjektAsync(ByVal Session As CEzopSession, ByVal nazev As String, ByVal ulice As String, ByVal obec As String, ByVal ico As String, ByVal vysledekhledaniXML As String)
            Me.EzopISDSHledejSubjektAsync(Session, nazev, ulice, obec, ico, vysledekhledaniXML, Nothing)
        End Sub
        
        Public Overloads Sub EzopISDSHledejSubjektAsync(ByVal Session As CEzopSession, ByVal nazev As String, ByVal ulice As String, ByVal obec As String, ByVal ico As String, ByVal vysledekhledaniXML As String, ByVal userState As Object)
            If (Me.EzopISDSHledejSubjektOperationCompleted Is Nothing) Then
                Me.EzopISDSHledejSubjektOperationCompleted = AddressOf Me.OnEzopISDSHledejSubjektOperationCompleted
            End If
            ' Six arguments go out, with vysledekhledaniXML last, in the same order as the
            ' synchronous call.
            Me.InvokeAsync("EzopISDSHledejSubjekt", New Object() {Session, nazev, ulice, obec, ico, vysledekhledaniXML}, Me.EzopISDSHledejSubjektOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopISDSHledejSubjektOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopISDSHledejSubjektCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the cResult and the XML string through Results.
                RaiseEvent EzopISDSHledejSubjektCompleted(Me, New EzopISDSHledejSubjektCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed variant of EzopISDSHledejSubjekt: it takes the same four search fields and returns
        ''' the results as an ISDSHledani array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopISDSHledejSubjekt2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopISDSHledejSubjekt2(ByVal Session As CEzopSession, ByVal nazev As String, ByVal ulice As String, ByVal obec As String, ByVal ico As String, ByRef vysledekhledani() As ISDSHledani) As cResult
            Dim results() As Object = Me.Invoke("EzopISDSHledejSubjekt2", New Object() {Session, nazev, ulice, obec, ico, vysledekhledani})
            ' Replaces the caller's array with the one built from the response, following the same
            ' Nothing or empty-array rule as EzopISDSHledejOsobu2.
            vysledekhledani = CType(results(1),ISDSHledani())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The returned array is not written back here; it appears only in the completion event's
        ''' Results.
        ''' </summary>
        Public Overloads Sub EzopISDSHledejSubjekt2Async(ByVal Session As CEzopSession, ByVal nazev As String, ByVal ulice As String, ByVal obec As String, ByVal ico As String, ByVal vysledekhledani() As ISDSHledani)
            Me.EzopISDSHledejSubjekt2Async(Session, nazev, ulice, obec, ico, vysledekhledani, Nothing)
        End Sub
        
        Public Overloads Sub EzopISDSHledejSubjekt2Async(ByVal Session As CEzopSession, ByVal nazev As String, ByVal ulice As String, ByVal obec As String, ByVal ico As String, ByVal vysledekhledani() As ISDSHledani, ByVal userState As Object)
            If (Me.EzopISDSHledejSubjekt2OperationCompleted Is Nothing) Then
                Me.EzopISDSHledejSubjekt2OperationCompleted = AddressOf Me.OnEzopISDSHledejSubjekt2OperationCompleted
            End If
            ' Caches the callback on first use and starts the call with the six arguments in
            ' signature order.
            Me.InvokeAsync("EzopISDSHledejSubjekt2", New Object() {Session, nazev, ulice, obec, ico, vysledekhledani}, Me.EzopISDSHledejSubjekt2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopISDSHledejSubjekt2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopISDSHledejSubjekt2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results slot 1 holds the ISDSHledani array for this operation.
                RaiseEvent EzopISDSHledejSubjekt2Completed(Me, New EzopISDSHledejSubjekt2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopISDSJePlatnaSchranka is the only operation in this class that returns Boolean
        ''' instead of cResult, and it has no ByRef output.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopISDSJePlatnaSchranka", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopISDSJePlatnaSchranka(ByVal Session As CEzopSession, ByVal ID_DS As String) As Boolean
            Dim results() As Object = Me.Invoke("EzopISDSJePlatnaSchranka", New Object() {Session, ID_DS})
            ' CType turns a Nothing in slot 0 into False, so a missing value cannot be told apart
            ' from a negative answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the check for ID_DS with no user state.
        ''' </summary>
        Public Overloads Sub EzopISDSJePlatnaSchrankaAsync(ByVal Session As CEzopSession, ByVal ID_DS As String)
            Me.EzopISDSJePlatnaSchrankaAsync(Session, ID_DS, Nothing)
        End Sub
        
        Public Overloads Sub EzopISDSJePlatnaSchrankaAsync(ByVal Session As CEzopSession, ByVal ID_DS As String, ByVal userState As Object)
            If (Me.EzopISDSJePlatnaSchrankaOperationCompleted Is Nothing) Then
                Me.EzopISDSJePlatnaSchrankaOperationCompleted = AddressOf Me.OnEzopISDSJePlatnaSchrankaOperationCompleted
            End If
            ' Only the session and ID_DS are sent, so the Results array for this call has a single
            ' slot.
            Me.InvokeAsync("EzopISDSJePlatnaSchranka", New Object() {Session, ID_DS}, Me.EzopISDSJePlatnaSchrankaOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopISDSJePlatnaSchrankaOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopISDSJePlatnaSchrankaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer reaches the event arguments in Results slot 0.
                RaiseEvent EzopISDSJePlatnaSchrankaCompleted(Me, New EzopISDSJePlatnaSchrankaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopZalozUzivatele and the other user operations below take no CEzopSession, unlike the
        ''' document and search operations above. They send only the fields listed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopZalozUzivatele", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozUzivatele(ByVal Prijmeni As String, ByVal Jmeno As String, ByVal titulpred As String, ByVal titulza As String, ByVal OsobniCislo As String, ByVal email As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String) As cResult
            ' Nine strings go out in signature order. Nothing comes back besides the cResult, so
            ' only slot 0 is read.
            Dim results() As Object = Me.Invoke("EzopZalozUzivatele", New Object() {Prijmeni, Jmeno, titulpred, titulza, OsobniCislo, email, PrihlasovaciJmeno, heslo, utvar})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards all nine strings with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopZalozUzivateleAsync(ByVal Prijmeni As String, ByVal Jmeno As String, ByVal titulpred As String, ByVal titulza As String, ByVal OsobniCislo As String, ByVal email As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String)
            Me.EzopZalozUzivateleAsync(Prijmeni, Jmeno, titulpred, titulza, OsobniCislo, email, PrihlasovaciJmeno, heslo, utvar, Nothing)
        End Sub
        
        Public Overloads Sub EzopZalozUzivateleAsync(ByVal Prijmeni As String, ByVal Jmeno As String, ByVal titulpred As String, ByVal titulza As String, ByVal OsobniCislo As String, ByVal email As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal userState As Object)
            If (Me.EzopZalozUzivateleOperationCompleted Is Nothing) Then
                Me.EzopZalozUzivateleOperationCompleted = AddressOf Me.OnEzopZalozUzivateleOperationCompleted
            End If
            ' The array order here must stay identical to the synchronous EzopZalozUzivatele, from
            ' Prijmeni through utvar.
            Me.InvokeAsync("EzopZalozUzivatele", New Object() {Prijmeni, Jmeno, titulpred, titulza, OsobniCislo, email, PrihlasovaciJmeno, heslo, utvar}, Me.EzopZalozUzivateleOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozUzivateleOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozUzivateleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries only the cResult for this operation.
                RaiseEvent EzopZalozUzivateleCompleted(Me, New EzopZalozUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopZalozUzivatele2 orders its parameters differently from EzopZalozUzivatele, starting
        ''' with OsobniCislo, and adds uzivatel, VychoziSU and the Boolean JeStop. Code switching
        ''' between the two must not reuse argument order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopZalozUzivatele2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozUzivatele2(ByVal OsobniCislo As String, ByVal titulpred As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal titulza As String, ByVal email As String, ByVal uzivatel As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal VychoziSU As String, ByVal JeStop As Boolean) As cResult
            ' JeStop is a Boolean value type and is always sent, as False when not set.
            Dim results() As Object = Me.Invoke("EzopZalozUzivatele2", New Object() {OsobniCislo, titulpred, Jmeno, Prijmeni, titulza, email, uzivatel, PrihlasovaciJmeno, heslo, utvar, VychoziSU, JeStop})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards all twelve arguments with no user state.
        ''' </summary>
        Public Overloads Sub EzopZalozUzivatele2Async(ByVal OsobniCislo As String, ByVal titulpred As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal titulza As String, ByVal email As String, ByVal uzivatel As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal VychoziSU As String, ByVal JeStop As Boolean)
            Me.EzopZalozUzivatele2Async(OsobniCislo, titulpred, Jmeno, Prijmeni, titulza, email, uzivatel, PrihlasovaciJmeno, heslo, utvar, VychoziSU, JeStop, Nothing)
        End Sub
        
        Public Overloads Sub EzopZalozUzivatele2Async(ByVal OsobniCislo As String, ByVal titulpred As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal titulza As String, ByVal email As String, ByVal uzivatel As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal VychoziSU As String, ByVal JeStop As Boolean, ByVal userState As Object)
            If (Me.EzopZalozUzivatele2OperationCompleted Is Nothing) Then
                Me.EzopZalozUzivatele2OperationCompleted = AddressOf Me.OnEzopZalozUzivatele2OperationCompleted
            End If
            ' Twelve arguments go out in the order of EzopZalozUzivatele2's signature, not the
            ' order of EzopZalozUzivatele.
            Me.InvokeAsync("EzopZalozUzivatele2", New Object() {OsobniCislo, titulpred, Jmeno, Prijmeni, titulza, email, uzivatel, PrihlasovaciJmeno, heslo, utvar, VychoziSU, JeStop}, Me.EzopZalozUzivatele2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozUzivatele2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozUzivatele2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the cResult in slot 0 for the event arguments.
                RaiseEvent EzopZalozUzivatele2Completed(Me, New EzopZalozUzivatele2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopZmenUzivatele2 has exactly the same parameter list as EzopZalozUzivatele2, so the
        ''' same set of values can be passed to either. Only the operation name and SOAP action
        ''' differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopZmenUzivatele2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZmenUzivatele2(ByVal OsobniCislo As String, ByVal titulpred As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal titulza As String, ByVal email As String, ByVal uzivatel As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal VychoziSU As String, ByVal JeStop As Boolean) As cResult
            ' The operation name string decides which remote operation runs. Copying this line
            ' from EzopZalozUzivatele2 without changing the name would call the wrong one.
            Dim results() As Object = Me.Invoke("EzopZmenUzivatele2", New Object() {OsobniCislo, titulpred, Jmeno, Prijmeni, titulza, email, uzivatel, PrihlasovaciJmeno, heslo, utvar, VychoziSU, JeStop})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards the twelve arguments with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopZmenUzivatele2Async(ByVal OsobniCislo As String, ByVal titulpred As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal titulza As String, ByVal email As String, ByVal uzivatel As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal VychoziSU As String, ByVal JeStop As Boolean)
            Me.EzopZmenUzivatele2Async(OsobniCislo, titulpred, Jmeno, Prijmeni, titulza, email, uzivatel, PrihlasovaciJmeno, heslo, utvar, VychoziSU, JeStop, Nothing)
        End Sub
        
        Public Overloads Sub EzopZmenUzivatele2Async(ByVal OsobniCislo As String, ByVal titulpred As String, ByVal Jmeno As String, ByVal Prijmeni As String, ByVal titulza As String, ByVal email As String, ByVal uzivatel As String, ByVal PrihlasovaciJmeno As String, ByVal heslo As String, ByVal utvar As String, ByVal VychoziSU As String, ByVal JeStop As Boolean, ByVal userState As Object)
            If (Me.EzopZmenUzivatele2OperationCompleted Is Nothing) Then
                Me.EzopZmenUzivatele2OperationCompleted = AddressOf Me.OnEzopZmenUzivatele2OperationCompleted
            End If
            ' Same argument order as EzopZalozUzivatele2Async, sent under the EzopZmenUzivatele2
            ' name.
            Me.InvokeAsync("EzopZmenUzivatele2", New Object() {OsobniCislo, titulpred, Jmeno, Prijmeni, titulza, email, uzivatel, PrihlasovaciJmeno, heslo, utvar, VychoziSU, JeStop}, Me.EzopZmenUzivatele2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZmenUzivatele2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZmenUzivatele2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the cResult is carried in Results for this operation.
                RaiseEvent EzopZmenUzivatele2Completed(Me, New EzopZmenUzivatele2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopPovolUzivatele, EzopZakazUzivatele and EzopZrusUzivatele each take only OsobniCislo
        ''' and return a cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopPovolUzivatele", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPovolUzivatele(ByVal OsobniCislo As String) As cResult
            ' The single argument is still wrapped in an array, because Invoke always takes the
            ' parameters as Object().
            Dim results() As Object = Me.Invoke("EzopPovolUzivatele", New Object() {OsobniCislo})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Starts EzopPovolUzivatele with no user state.
        ''' </summary>
        Public Overloads Sub EzopPovolUzivateleAsync(ByVal OsobniCislo As String)
            Me.EzopPovolUzivateleAsync(OsobniCislo, Nothing)
        End Sub
        
        Public Overloads Sub EzopPovolUzivateleAsync(ByVal OsobniCislo As String, ByVal userState As Object)
            If (Me.EzopPovolUzivateleOperationCompleted Is Nothing) Then
                Me.EzopPovolUzivateleOperationCompleted = AddressOf Me.OnEzopPovolUzivateleOperationCompleted
            End If
            ' The one-element array matches the synchronous call.
            Me.InvokeAsync("EzopPovolUzivatele", New Object() {OsobniCislo}, Me.EzopPovolUzivateleOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPovolUzivateleOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPovolUzivateleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event gets the cResult through Results slot 0.
                RaiseEvent EzopPovolUzivateleCompleted(Me, New EzopPovolUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as EzopPovolUzivatele, sent under the EzopZakazUzivatele operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopZakazUzivatele", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZakazUzivatele(ByVal OsobniCislo As String) As cResult
            ' Returns the cResult from slot 0, or throws if the server reports a fault.
            Dim results() As Object = Me.Invoke("EzopZakazUzivatele", New Object() {OsobniCislo})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Starts EzopZakazUzivatele with no user state.
        ''' </summary>
        Public Overloads Sub EzopZakazUzivateleAsync(ByVal OsobniCislo As String)
            Me.EzopZakazUzivateleAsync(OsobniCislo, Nothing)
        End Sub
        
        Public Overloads Sub EzopZakazUzivateleAsync(ByVal OsobniCislo As String, ByVal userState As Object)
            If (Me.EzopZakazUzivateleOperationCompleted Is Nothing) Then
                Me.EzopZakazUzivateleOperationCompleted = AddressOf Me.OnEzopZakazUzivateleOperationCompleted
            End If
            ' Reuses the cached callback; the result comes back through
            ' EzopZakazUzivateleCompleted.
            Me.InvokeAsync("EzopZakazUzivatele", New Object() {OsobniCislo}, Me.EzopZakazUzivateleOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZakazUzivateleOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZakazUzivateleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results slot 0 holds the cResult passed to the event arguments.
                RaiseEvent EzopZakazUzivateleCompleted(Me, New EzopZakazUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as the two operations above, sent under the EzopZrusUzivatele operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopZrusUzivatele", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZrusUzivatele(ByVal OsobniCislo As String) As cResult
            ' Only slot 0 is read, because this operation has no ByRef output.
            Dim results() As Object = Me.Invoke("EzopZrusUzivatele", New Object() {OsobniCislo})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Starts EzopZrusUzivatele with no user state.
        ''' </summary>
        Public Overloads Sub EzopZrusUzivateleAsync(ByVal OsobniCislo As String)
            Me.EzopZrusUzivateleAsync(OsobniCislo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback that points at OnEzopZrusUzivateleOperationCompleted, then starts
        ''' the call with OsobniCislo as its only argument.
        ''' </summary>
        Public Overloads Sub EzopZrusUzivateleAsync(ByVal OsobniCislo As String, ByVal userState As Object)
            If (Me.EzopZrusUzivateleOperationCompleted Is Nothing) Then
                Me.EzopZrusUzivateleOperationCompleted = AddressOf Me.OnEzopZrusUzivateleOperationCompleted
            End If
            Me.InvokeAsync("EzopZrusUzivatele", New Object() {OsobniCislo}, Me.EzopZrusUzivateleOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
