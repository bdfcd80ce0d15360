' Client-side proxy calls that send document-related SOAP operations to a remote web service
' through the SoapHttpClientProtocol base class. Each operation has a blocking function and Async
' overloads. The blocking function calls Invoke and copies the response back into its ByRef
' arguments. The Async path builds a per-operation callback delegate once and caches it in a
' field. InvokeAsync then runs the request and hands an InvokeCompletedEventArgs to that callback,
' which wraps it in an operation-specific event args object and raises the matching Completed
' event. Option Strict Off lets every Object entry of a response be converted with CType, so a
' type mismatch fails only at run time.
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
        ''' Starts the operation without blocking. The userState travels with the call and comes
        ''' back unchanged as UserState in the completed event, so a caller can tell overlapping
        ''' requests apart.
        ''' </summary>
        Public Overloads Sub EzopSezZpusobDoruceniXMLAsync(ByVal Session As CEzopSession, ByVal SezZpusobDoruceniXML As String, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and reused after that.
            ' The field stays Nothing until then, and this check keeps later calls from allocating
            ' a new delegate.
            If (Me.EzopSezZpusobDoruceniXMLOperationCompleted Is Nothing) Then
                Me.EzopSezZpusobDoruceniXMLOperationCompleted = AddressOf Me.OnEzopSezZpusobDoruceniXMLOperationCompleted
            End If
            ' The operation name must match a method of this class that carries the SOAP method
            ' attribute, because the base class looks up the request layout by that name. The
            ' arguments are matched by position, so their order must follow that method's
            ' parameters. InvokeAsync returns at once. The callback runs later, posted through the
            ' synchronization context that was current at this call.
            Me.InvokeAsync("EzopSezZpusobDoruceniXML", New Object() {Session, SezZpusobDoruceniXML}, Me.EzopSezZpusobDoruceniXMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class completion data for every call that finished, failed or was
        ''' cancelled. When no handler is attached, the whole result, including any error, is
        ''' dropped without notice.
        ''' </summary>
        Private Sub OnEzopSezZpusobDoruceniXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezZpusobDoruceniXMLCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync passes an InvokeCompletedEventArgs to its
                ' callback. Results, Error, Cancelled and UserState are forwarded into the event
                ' args unchanged.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezZpusobDoruceniXMLCompleted(Me, New EzopSezZpusobDoruceniXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document-literal and wrapped: the arguments become child elements of one request element
        ''' named after the operation, each named after its parameter, and the reply is unwrapped
        ''' the same way. The two byte array parameters are marked base64Binary, so their bytes
        ''' travel as Base64 text inside the XML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZalozKompletniDokument", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozKompletniDokument(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DataDokumentu() As Byte, ByRef JID As String, ByVal JIDSouvisejiciDokument As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BK() As Byte) As cResult
            ' Invoke blocks until the reply arrives and throws on a SOAP fault or a transport
            ' error, so the assignments below run only on success. The returned array holds the
            ' return value first, then the ByRef parameters in signature order. Here that is
            ' results(0) for cResult, results(1) for JID and results(2) for BK, three entries in
            ' all.
            Dim results() As Object = Me.Invoke("EzopZalozKompletniDokument", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, DataDokumentu, JID, JIDSouvisejiciDokument, BK})
            ' JID and BK go out with their current values and are then overwritten from the
            ' response. The caller's variables therefore change after every successful call, even
            ' when they were Nothing on entry.
            JID = CType(results(1),String)
            BK = CType(results(2),Byte())
            ' If this entry is Nothing, the function returns Nothing, since CType of Nothing to a
            ' class type gives Nothing rather than throwing.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state. It forwards Nothing, so UserState in the completed event
        ''' will be Nothing.
        ''' </summary>
        Public Overloads Sub EzopZalozKompletniDokumentAsync(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal DataDokumentu() As Byte, ByVal JID As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte)
            Me.EzopZalozKompletniDokumentAsync(Session, IcRc, NazevDokumentu, TypDokumentu, DataDokumentu, JID, JIDSouvisejiciDokument, BK, Nothing)
        End Sub
        
        ''' <summary>
        ''' JID and BK are taken ByVal here. Their values are still sent in the request, but the
        ''' updated values come back only through the Results array of the completed event and never
        ''' into the caller's variables.
        ''' </summary>
        Public Overloads Sub EzopZalozKompletniDokumentAsync(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal DataDokumentu() As Byte, ByVal JID As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte, ByVal userState As Object)
            If (Me.EzopZalozKompletniDokumentOperationCompleted Is Nothing) Then
                Me.EzopZalozKompletniDokumentOperationCompleted = AddressOf Me.OnEzopZalozKompletniDokumentOperationCompleted
            End If
            ' Because the arguments follow the synchronous signature, Results in the completed
            ' event has the same layout as the blocking call: index 0 cResult, 1 JID, 2 BK.
            Me.InvokeAsync("EzopZalozKompletniDokument", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, DataDokumentu, JID, JIDSouvisejiciDokument, BK}, Me.EzopZalozKompletniDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Checking the event field first means a call that finishes with no subscribers allocates
        ''' no event args at all.
        ''' </summary>
        Private Sub OnEzopZalozKompletniDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozKompletniDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZalozKompletniDokumentCompleted(Me, New EzopZalozKompletniDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request as EzopZalozKompletniDokument with kodPobocky appended as the last element.
        ''' Since kodPobocky is ByVal, the response layout stays cResult, JID, BK.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZalozKompletniDokument2", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozKompletniDokument2(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DataDokumentu() As Byte, ByRef JID As String, ByVal JIDSouvisejiciDokument As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BK() As Byte, ByVal kodPobocky As String) As cResult
            ' The Results indexes read below follow the order of the ByRef parameters only. Adding
            ' another ByRef parameter before JID or BK would shift those indexes, while a new
            ' ByVal parameter would not.
            Dim results() As Object = Me.Invoke("EzopZalozKompletniDokument2", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, DataDokumentu, JID, JIDSouvisejiciDokument, BK, kodPobocky})
            JID = CType(results(1),String)
            BK = CType(results(2),Byte())
            ' Same Nothing rule as the other blocking calls: a missing result entry gives Nothing
            ' instead of an exception.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards to the userState overload with Nothing, keeping both overloads on one code
        ''' path.
        ''' </summary>
        Public Overloads Sub EzopZalozKompletniDokument2Async(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal DataDokumentu() As Byte, ByVal JID As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte, ByVal kodPobocky As String)
            Me.EzopZalozKompletniDokument2Async(Session, IcRc, NazevDokumentu, TypDokumentu, DataDokumentu, JID, JIDSouvisejiciDokument, BK, kodPobocky, Nothing)
        End Sub
        
        ''' <summary>
        ''' kodPobocky is sent as the ninth element. JID and BK are ByVal, so their returned values
        ''' appear only in the event's Results.
        ''' </summary>
        Public Overloads Sub EzopZalozKompletniDokument2Async(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal DataDokumentu() As Byte, ByVal JID As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte, ByVal kodPobocky As String, ByVal userState As Object)
            If (Me.EzopZalozKompletniDokument2OperationCompleted Is Nothing) Then
                Me.EzopZalozKompletniDokument2OperationCompleted = AddressOf Me.OnEzopZalozKompletniDokument2OperationCompleted
            End If
            ' Uses its own cached delegate and event, separate from EzopZalozKompletniDokument, so
            ' handlers for one operation never fire for the other.
            Me.InvokeAsync("EzopZalozKompletniDokument2", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, DataDokumentu, JID, JIDSouvisejiciDokument, BK, kodPobocky}, Me.EzopZalozKompletniDokument2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The cast and forwarding match the other completion callbacks; only the event and args
        ''' type differ.
        ''' </summary>
        Private Sub OnEzopZalozKompletniDokument2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozKompletniDokument2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZalozKompletniDokument2Completed(Me, New EzopZalozKompletniDokument2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No document bytes are sent here. JID, CJ and BK are all ByRef, so the response carries
        ''' four values: the cResult plus these three.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZiskejCJ", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejCJ(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByRef JID As String, ByRef CJ As String, ByVal JIDSouvisejiciDokument As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BK() As Byte) As cResult
            ' Trace: with JID and CJ going out as Nothing and a reply holding a cResult and three
            ' out values, results is {cResult, JID, CJ, BK}, indexes 0 to 3.
            Dim results() As Object = Me.Invoke("EzopZiskejCJ", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, JID, CJ, JIDSouvisejiciDokument, BK})
            JID = CType(results(1),String)
            CJ = CType(results(2),String)
            ' BK is read at index 3 here, not 2 as in the document-creating calls, because CJ
            ' comes before it among the ByRef parameters.
            BK = CType(results(3),Byte())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing to the full overload.
        ''' </summary>
        Public Overloads Sub EzopZiskejCJAsync(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal JID As String, ByVal CJ As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte)
            Me.EzopZiskejCJAsync(Session, IcRc, NazevDokumentu, TypDokumentu, JID, CJ, JIDSouvisejiciDokument, BK, Nothing)
        End Sub
        
        ''' <summary>
        ''' The ByRef values of the blocking call are plain ByVal inputs here. The caller reads the
        ''' returned JID, CJ and BK from the event's Results at indexes 1, 2 and 3.
        ''' </summary>
        Public Overloads Sub EzopZiskejCJAsync(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal JID As String, ByVal CJ As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte, ByVal userState As Object)
            If (Me.EzopZiskejCJOperationCompleted Is Nothing) Then
                Me.EzopZiskejCJOperationCompleted = AddressOf Me.OnEzopZiskejCJOperationCompleted
            End If
            ' The argument order matches EzopZiskejCJ exactly, which keeps the Results layout
            ' identical to the blocking call.
            Me.InvokeAsync("EzopZiskejCJ", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, JID, CJ, JIDSouvisejiciDokument, BK}, Me.EzopZiskejCJOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion data only when a handler is subscribed to EzopZiskejCJCompleted.
        ''' </summary>
        Private Sub OnEzopZiskejCJOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZiskejCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZiskejCJCompleted(Me, New EzopZiskejCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as EzopZiskejCJ with kodpobocky appended. In wrapped literal style the element name
        ''' comes from the parameter name, so it is sent as kodpobocky in lower case, unlike
        ''' kodPobocky in EzopZalozKompletniDokument2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZiskejCJ2", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejCJ2(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByRef JID As String, ByRef CJ As String, ByVal JIDSouvisejiciDokument As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BK() As Byte, ByVal kodpobocky As String) As cResult
            ' kodpobocky is ByVal, so the four-entry response layout of EzopZiskejCJ is unchanged.
            Dim results() As Object = Me.Invoke("EzopZiskejCJ2", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, JID, CJ, JIDSouvisejiciDokument, BK, kodpobocky})
            JID = CType(results(1),String)
            CJ = CType(results(2),String)
            ' As in EzopZiskejCJ, BK sits at index 3 behind JID and CJ.
            BK = CType(results(3),Byte())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopZiskejCJ2Async(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal JID As String, ByVal CJ As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte, ByVal kodpobocky As String)
            Me.EzopZiskejCJ2Async(Session, IcRc, NazevDokumentu, TypDokumentu, JID, CJ, JIDSouvisejiciDokument, BK, kodpobocky, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results in the completed event has the same cResult, JID, CJ, BK layout as the blocking
        ''' call.
        ''' </summary>
        Public Overloads Sub EzopZiskejCJ2Async(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal NazevDokumentu As String, ByVal TypDokumentu As String, ByVal JID As String, ByVal CJ As String, ByVal JIDSouvisejiciDokument As String, ByVal BK() As Byte, ByVal kodpobocky As String, ByVal userState As Object)
            If (Me.EzopZiskejCJ2OperationCompleted Is Nothing) Then
                Me.EzopZiskejCJ2OperationCompleted = AddressOf Me.OnEzopZiskejCJ2OperationCompleted
            End If
            ' Has its own delegate field, separate from EzopZiskejCJ, so completions of the two
            ' operations reach different events.
            Me.InvokeAsync("EzopZiskejCJ2", New Object() {Session, IcRc, NazevDokumentu, TypDokumentu, JID, CJ, JIDSouvisejiciDokument, BK, kodpobocky}, Me.EzopZiskejCJ2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopZiskejCJ2Completed only when someone listens; otherwise the reply is
        ''' discarded.
        ''' </summary>
        Private Sub OnEzopZiskejCJ2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZiskejCJ2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZiskejCJ2Completed(Me, New EzopZiskejCJ2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' JID and DataDokumentu are in-only. The response therefore holds a single entry, and the
        ''' caller's JID is never changed by this call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDokument", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDokument(ByVal Session As CEzopSession, ByVal JID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DataDokumentu() As Byte) As cResult
            ' DataDokumentu is Base64-encoded into the request, so the XML grows to about four
            ' thirds of the byte count. For example, 3,000 bytes become 4,000 characters of text.
            Dim results() As Object = Me.Invoke("EzopPridejDokument", New Object() {Session, JID, DataDokumentu})
            ' Only index 0 exists in this response; reading any other index would be out of range.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal DataDokumentu() As Byte)
            Me.EzopPridejDokumentAsync(Session, JID, DataDokumentu, Nothing)
        End Sub
        
        ''' <summary>
        ''' The event's Results holds only the cResult at index 0, because no parameter is ByRef.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal DataDokumentu() As Byte, ByVal userState As Object)
            If (Me.EzopPridejDokumentOperationCompleted Is Nothing) Then
                Me.EzopPridejDokumentOperationCompleted = AddressOf Me.OnEzopPridejDokumentOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDokument", New Object() {Session, JID, DataDokumentu}, Me.EzopPridejDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion is forwarded only when EzopPridejDokumentCompleted has a handler.
        ''' </summary>
        Private Sub OnEzopPridejDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDokumentCompleted(Me, New EzopPridejDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters and response shape as EzopPridejDokument; only the operation name and
        ''' SOAP action differ, which is what selects the server-side operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDokumentZpracovani", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDokumentZpracovani(ByVal Session As CEzopSession, ByVal JID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DataDokumentu() As Byte) As cResult
            ' Sends three elements and gets back one entry, the cResult.
            Dim results() As Object = Me.Invoke("EzopPridejDokumentZpracovani", New Object() {Session, JID, DataDokumentu})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentZpracovaniAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal DataDokumentu() As Byte)
            Me.EzopPridejDokumentZpracovaniAsync(Session, JID, DataDokumentu, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached delegate, so completions never mix with those of EzopPridejDokument.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentZpracovaniAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal DataDokumentu() As Byte, ByVal userState As Object)
            If (Me.EzopPridejDokumentZpracovaniOperationCompleted Is Nothing) Then
                Me.EzopPridejDokumentZpracovaniOperationCompleted = AddressOf Me.OnEzopPridejDokumentZpracovaniOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDokumentZpracovani", New Object() {Session, JID, DataDokumentu}, Me.EzopPridejDokumentZpracovaniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same forwarding pattern as the other callbacks, raising
        ''' EzopPridejDokumentZpracovaniCompleted.
        ''' </summary>
        Private Sub OnEzopPridejDokumentZpracovaniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDokumentZpracovaniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDokumentZpracovaniCompleted(Me, New EzopPridejDokumentZpracovaniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds NazevSoubor after the data bytes. It is ByVal, so the response still carries only
        ''' the cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDokumentZpracovani2", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDokumentZpracovani2(ByVal Session As CEzopSession, ByVal JID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DataDokumentu() As Byte, ByVal NazevSoubor As String) As cResult
            ' The order Session, JID, DataDokumentu, NazevSoubor must match the signature, since
            ' the base class pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("EzopPridejDokumentZpracovani2", New Object() {Session, JID, DataDokumentu, NazevSoubor})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentZpracovani2Async(ByVal Session As CEzopSession, ByVal JID As String, ByVal DataDokumentu() As Byte, ByVal NazevSoubor As String)
            Me.EzopPridejDokumentZpracovani2Async(Session, JID, DataDokumentu, NazevSoubor, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only the cResult comes back in Results; nothing is written back to the arguments.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentZpracovani2Async(ByVal Session As CEzopSession, ByVal JID As String, ByVal DataDokumentu() As Byte, ByVal NazevSoubor As String, ByVal userState As Object)
            If (Me.EzopPridejDokumentZpracovani2OperationCompleted Is Nothing) Then
                Me.EzopPridejDokumentZpracovani2OperationCompleted = AddressOf Me.OnEzopPridejDokumentZpracovani2OperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDokumentZpracovani2", New Object() {Session, JID, DataDokumentu, NazevSoubor}, Me.EzopPridejDokumentZpracovani2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopPridejDokumentZpracovani2Completed when a handler is attached.
        ''' </summary>
        Private Sub OnEzopPridejDokumentZpracovani2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDokumentZpracovani2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDokumentZpracovani2Completed(Me, New EzopPridejDokumentZpracovani2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' dokumenty is ByRef. Whatever array the caller passes is serialized into the request as
        ''' well, then replaced by the array from the response. Passing a filled array only makes
        ''' the request larger.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopGetSezDokument", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSezDokument(ByVal Session As CEzopSession, ByVal IcRc As String, ByRef dokumenty() As cEvidKarta2) As cResult
            ' The response has two entries: the cResult at index 0 and the array at index 1.
            Dim results() As Object = Me.Invoke("EzopGetSezDokument", New Object() {Session, IcRc, dokumenty})
            ' When results(1) is Nothing, the cast gives Nothing, so callers that loop over
            ' dokumenty should check for Nothing first.
            dokumenty = CType(results(1),cEvidKarta2())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopGetSezDokumentAsync(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal dokumenty() As cEvidKarta2)
            Me.EzopGetSezDokumentAsync(Session, IcRc, dokumenty, Nothing)
        End Sub
        
        ''' <summary>
        ''' The dokumenty argument is sent but never replaced here. The returned array is at index 1
        ''' of the event's Results.
        ''' </summary>
        Public Overloads Sub EzopGetSezDokumentAsync(ByVal Session As CEzopSession, ByVal IcRc As String, ByVal dokumenty() As cEvidKarta2, ByVal userState As Object)
            If (Me.EzopGetSezDokumentOperationCompleted Is Nothing) Then
                Me.EzopGetSezDokumentOperationCompleted = AddressOf Me.OnEzopGetSezDokumentOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSezDokument", New Object() {Session, IcRc, dokumenty}, Me.EzopGetSezDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards Results, which holds the cResult and the array, to EzopGetSezDokumentCompleted.
        ''' </summary>
        Private Sub OnEzopGetSezDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetSezDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetSezDokumentCompleted(Me, New EzopGetSezDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same response shape as EzopGetSezDokument, but the request is keyed by JID instead of
        ''' IcRc.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopGetSezDokumentSouvisejici", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSezDokumentSouvisejici(ByVal Session As CEzopSession, ByVal JID As String, ByRef dokumenty() As cEvidKarta2) As cResult
            Dim results() As Object = Me.Invoke("EzopGetSezDokumentSouvisejici", New Object() {Session, JID, dokumenty})
            ' The caller's array is replaced by results(1) here as well, or by Nothing if the
            ' reply holds no array.
            dokumenty = CType(results(1),cEvidKarta2())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopGetSezDokumentSouvisejiciAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal dokumenty() As cEvidKarta2)
            Me.EzopGetSezDokumentSouvisejiciAsync(Session, JID, dokumenty, Nothing)
        End Sub
        
        ''' <summary>
        ''' The list arrives only through the completed event's Results at index 1.
        ''' </summary>
        Public Overloads Sub EzopGetSezDokumentSouvisejiciAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal dokumenty() As cEvidKarta2, ByVal userState As Object)
            If (Me.EzopGetSezDokumentSouvisejiciOperationCompleted Is Nothing) Then
                Me.EzopGetSezDokumentSouvisejiciOperationCompleted = AddressOf Me.OnEzopGetSezDokumentSouvisejiciOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSezDokumentSouvisejici", New Object() {Session, JID, dokumenty}, Me.EzopGetSezDokumentSouvisejiciOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopGetSezDokumentSouvisejiciCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnEzopGetSezDokumentSouvisejiciOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetSezDokumentSouvisejiciCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetSezDokumentSouvisejiciCompleted(Me, New EzopGetSezDokumentSouvisejiciCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same JID and ByRef array as EzopGetSezDokumentSouvisejici; the operation name
        ''' alone selects the different server-side query.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopGetSezDokumentSpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSezDokumentSpisu(ByVal Session As CEzopSession, ByVal JID As String, ByRef dokumenty() As cEvidKarta2) As cResult
            Dim results() As Object = Me.Invoke("EzopGetSezDokumentSpisu", New Object() {Session, JID, dokumenty})
            ' Replaces the caller's array with the one in the response, at index 1.
            dokumenty = CType(results(1),cEvidKarta2())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopGetSezDokumentSpisuAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal dokumenty() As cEvidKarta2)
            Me.EzopGetSezDokumentSpisuAsync(Session, JID, dokumenty, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own delegate field, so its completions reach EzopGetSezDokumentSpisuCompleted
        ''' only.
        ''' </summary>
        Public Overloads Sub EzopGetSezDokumentSpisuAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal dokumenty() As cEvidKarta2, ByVal userState As Object)
            If (Me.EzopGetSezDokumentSpisuOperationCompleted Is Nothing) Then
                Me.EzopGetSezDokumentSpisuOperationCompleted = AddressOf Me.OnEzopGetSezDokumentSpisuOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSezDokumentSpisu", New Object() {Session, JID, dokumenty}, Me.EzopGetSezDokumentSpisuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same forwarding pattern, raising EzopGetSezDokumentSpisuCompleted.
        ''' </summary>
        Private Sub OnEzopGetSezDokumentSpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetSezDokumentSpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetSezDokumentSpisuCompleted(Me, New EzopGetSezDokumentSpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' OdData and DoData are serialized as XML dateTime values. Nothing here checks that OdData
        ''' is before DoData; both are sent exactly as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopGetSezDoslyDokumentZaObdobi", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSezDoslyDokumentZaObdobi(ByVal Session As CEzopSession, ByVal OdData As Date, ByVal DoData As Date, ByRef dokumenty() As cEvidKarta2) As cResult
            ' The two dates sit between Session and dokumenty, so their position in this array
            ' must match the signature.
            Dim results() As Object = Me.Invoke("EzopGetSezDoslyDokumentZaObdobi", New Object() {Session, OdData, DoData, dokumenty})
            ' As in the other list calls, a reply without an array leaves dokumenty as Nothing.
            dokumenty = CType(results(1),cEvidKarta2())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopGetSezDoslyDokumentZaObdobiAsync(ByVal Session As CEzopSession, ByVal OdData As Date, ByVal DoData As Date, ByVal dokumenty() As cEvidKarta2)
            Me.EzopGetSezDoslyDokumentZaObdobiAsync(Session, OdData, DoData, dokumenty, Nothing)
        End Sub
        
        ''' <summary>
        ''' The dates are sent as given; the returned array appears only in the event's Results at
        ''' index 1.
        ''' </summary>
        Public Overloads Sub EzopGetSezDoslyDokumentZaObdobiAsync(ByVal Session As CEzopSession, ByVal OdData As Date, ByVal DoData As Date, ByVal dokumenty() As cEvidKarta2, ByVal userState As Object)
            If (Me.EzopGetSezDoslyDokumentZaObdobiOperationCompleted Is Nothing) Then
                Me.EzopGetSezDoslyDokumentZaObdobiOperationCompleted = AddressOf Me.OnEzopGetSezDoslyDokumentZaObdobiOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSezDoslyDokumentZaObdobi", New Object() {Session, OdData, DoData, dokumenty}, Me.EzopGetSezDoslyDokumentZaObdobiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopGetSezDoslyDokumentZaObdobiCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnEzopGetSezDoslyDokumentZaObdobiOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetSezDoslyDokumentZaObdobiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetSezDoslyDokumentZaObdobiCompleted(Me, New EzopGetSezDoslyDokumentZaObdobiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EK is a single cEvidKarta3 rather than an array. It is sent with its current value and
        ''' replaced from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopGetDokument", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDokument(ByVal Session As CEzopSession, ByVal JID As String, ByRef EK As cEvidKarta3) As cResult
            Dim results() As Object = Me.Invoke("EzopGetDokument", New Object() {Session, JID, EK})
            ' Overwrites the caller's EK with results(1), which is Nothing if the reply holds no
            ' such element.
            EK = CType(results(1),cEvidKarta3)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Overload without user state that forwards Nothing.
        ''' </summary>
        Public Overloads Sub EzopGetDokumentAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKarta3)
            Me.EzopGetDokumentAsync(Session, JID, EK, Nothing)
        End Sub
        
        ''' <summary>
        ''' EK is passed ByVal here, so the returned value is read from the event's Results at index
        ''' 1.
        ''' </summary>
        Public Overloads Sub EzopGetDokumentAsync(ByVal Session As CEzopSession, ByVal JID As String, ByVal EK As cEvidKarta3, ByVal userState As Object)
            If (Me.EzopGetDokumentOperationCompleted Is Nothing) Then
                Me.EzopGetDokumentOperationCompleted = AddressOf Me.OnEzopGetDokumentOperationCompleted
            End If
            ' Completion goes to OnEzopGetDokumentOperationCompleted through the delegate cached
            ' just above, the same way as for the other operations.
            Me.InvokeAsync("EzopGetDokument", New Object() {Session, JID, EK}, Me.EzopGetDokumentOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
