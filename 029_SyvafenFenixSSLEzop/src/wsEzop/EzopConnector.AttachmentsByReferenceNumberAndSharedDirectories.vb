' Wraps a remote SOAP service's operations as methods on the partial proxy class EzopConnector,
' mostly as pairs of a blocking call and an event-based asynchronous call. A blocking method packs
' its parameters into an object array in declared order and passes it to Invoke. Invoke sends a
' document/literal wrapped request and returns an array whose element 0 is the return value,
' followed by the ByRef outputs in order. The async overloads cache a completion delegate in a
' per-operation field and start InvokeAsync. That delegate's handler then raises the matching
' Completed event. The delegate fields and events it uses come from other parts of this partial
' class.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion handler for the EzopCtiObsahSpisudleID2 asynchronous call, passed to
        ''' InvokeAsync as a callback. It turns the untyped argument into the operation's own event
        ''' args so subscribers get typed results. Like the other handlers here, InvokeAsync posts
        ''' it back through the synchronization context that was current when the call started, so
        ''' UI subscribers can touch controls directly.
        ''' </summary>
        Private Sub OnEzopCtiObsahSpisudleID2OperationCompleted(ByVal arg As Object)
            ' EzopCtiObsahSpisudleID2CompletedEvent is the hidden delegate field Visual Basic
            ' creates for the event. When it is Nothing, no handler is attached, and the check
            ' skips building event args that nobody would read.
            If (Not (Me.EzopCtiObsahSpisudleID2CompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs. The parameter is
                ' typed Object only because the callback delegate requires it, so this cast is not
                ' expected to fail.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. When Error is
                ' set, subscribers must check it before reading any result, because Results then
                ' carries no usable data.
                RaiseEvent EzopCtiObsahSpisudleID2Completed(Me, New EzopCtiObsahSpisudleID2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute fixes the SOAPAction header and the wrapper namespaces for this
        ''' operation. Wrapped literal style puts all parameters inside one element named after the
        ''' method. Renaming a parameter therefore changes the XML element name, and the server will
        ''' no longer match it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiHlavniDokumentdleCJsNazvem", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiHlavniDokumentdleCJsNazvem(ByVal Session As CEzopSession, ByVal cj As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String) As cResult
            ' datax and nazev are ByRef, so their current values also go into the request. Only
            ' session and cj are pure inputs. If the server returns a SOAP fault, Invoke throws
            ' instead of returning, so the assignments below do not run and the caller's variables
            ' keep their old values.
            Dim results() As Object = Me.Invoke("EzopCtiHlavniDokumentdleCJsNazvem", New Object() {Session, cj, datax, nazev})
            ' results(0) holds the return value, and the outputs follow in parameter order. Here
            ' datax is index 1 and nazev is index 2. Reordering the parameters of this method
            ' without changing these indices would assign the wrong values.
            datax = CType(results(1),Byte())
            nazev = CType(results(2),String)
            ' The cResult is returned last, after the ByRef outputs are written back. A caller
            ' that only checks the return value still has its datax and nazev updated.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. It suits callers that run at most
        ''' one such request at a time and do not need to tell completions apart.
        ''' </summary>
        Public Overloads Sub EzopCtiHlavniDokumentdleCJsNazvemAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal datax() As Byte, ByVal nazev As String)
            Me.EzopCtiHlavniDokumentdleCJsNazvemAsync(Session, cj, datax, nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' Unlike the blocking form, datax and nazev are ByVal here. The caller's variables are
        ''' never updated, and the returned values arrive only inside the Results handed to the
        ''' completion event args.
        ''' </summary>
        Public Overloads Sub EzopCtiHlavniDokumentdleCJsNazvemAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal datax() As Byte, ByVal nazev As String, ByVal userState As Object)
            ' The delegate is created on first use and reused for every later call on this
            ' instance. That avoids allocating a new callback for each request.
            If (Me.EzopCtiHlavniDokumentdleCJsNazvemOperationCompleted Is Nothing) Then
                Me.EzopCtiHlavniDokumentdleCJsNazvemOperationCompleted = AddressOf Me.OnEzopCtiHlavniDokumentdleCJsNazvemOperationCompleted
            End If
            ' The call returns at once. Completion, including failures and cancellations, is
            ' reported only through OnEzopCtiHlavniDokumentdleCJsNazvemOperationCompleted, and
            ' userState is passed back unchanged so callers can pair a completion with its
            ' request.
            Me.InvokeAsync("EzopCtiHlavniDokumentdleCJsNazvem", New Object() {Session, cj, datax, nazev}, Me.EzopCtiHlavniDokumentdleCJsNazvemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports completion of EzopCtiHlavniDokumentdleCJsNazvemAsync. It follows the same
        ''' check-cast-raise steps as the other completion handlers in this class.
        ''' </summary>
        Private Sub OnEzopCtiHlavniDokumentdleCJsNazvemOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiHlavniDokumentdleCJsNazvemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiHlavniDokumentdleCJsNazvemCompleted(Me, New EzopCtiHlavniDokumentdleCJsNazvemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAP binding for EzopCtiPocetDalsichPrilohdleCJ, which takes one text input and returns
        ''' a single integer through a ByRef parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiPocetDalsichPrilohdleCJ", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiPocetDalsichPrilohdleCJ(ByVal Session As CEzopSession, ByVal cj As String, ByRef PocetPriloh As Integer) As cResult
            ' The incoming value of PocetPriloh is sent to the server as well, because ByRef
            ' parameters are serialized in both directions.
            Dim results() As Object = Me.Invoke("EzopCtiPocetDalsichPrilohdleCJ", New Object() {Session, cj, PocetPriloh})
            ' CType of a Nothing element to Integer gives 0 in Visual Basic. If the response
            ' leaves the count empty, for example, PocetPriloh becomes 0 rather than keeping the
            ' caller's earlier value.
            PocetPriloh = CType(results(1),Integer)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiPocetDalsichPrilohdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal PocetPriloh As Integer)
            Me.EzopCtiPocetDalsichPrilohdleCJAsync(Session, cj, PocetPriloh, Nothing)
        End Sub
        
        ''' <summary>
        ''' The PocetPriloh argument only seeds the request. The count the server reports is read
        ''' from the completion event args, not from this parameter.
        ''' </summary>
        Public Overloads Sub EzopCtiPocetDalsichPrilohdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal PocetPriloh As Integer, ByVal userState As Object)
            If (Me.EzopCtiPocetDalsichPrilohdleCJOperationCompleted Is Nothing) Then
                Me.EzopCtiPocetDalsichPrilohdleCJOperationCompleted = AddressOf Me.OnEzopCtiPocetDalsichPrilohdleCJOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiPocetDalsichPrilohdleCJ", New Object() {Session, cj, PocetPriloh}, Me.EzopCtiPocetDalsichPrilohdleCJOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopCtiPocetDalsichPrilohdleCJCompleted when handlers are attached, carrying the
        ''' raw results array.
        ''' </summary>
        Private Sub OnEzopCtiPocetDalsichPrilohdleCJOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiPocetDalsichPrilohdleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiPocetDalsichPrilohdleCJCompleted(Me, New EzopCtiPocetDalsichPrilohdleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAP binding for EzopCtiDalsiPrilohudleCJ. Compared with
        ''' EzopCtiHlavniDokumentdleCJsNazvem, it adds the ByVal integer CisloPrilohy between cj and
        ''' the outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiDalsiPrilohudleCJ", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohudleCJ(ByVal Session As CEzopSession, ByVal cj As String, ByVal CisloPrilohy As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String) As cResult
            ' CisloPrilohy sits at position 2 of the request array but takes no place in results,
            ' because only ByRef parameters come back. That is why datax is still read from index
            ' 1.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohudleCJ", New Object() {Session, cj, CisloPrilohy, datax, nazev})
            datax = CType(results(1),Byte())
            ' nazev comes from index 2. The same index order as the main-document call lets
            ' callers treat both responses alike.
            nazev = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiDalsiPrilohudleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String)
            Me.EzopCtiDalsiPrilohudleCJAsync(Session, cj, CisloPrilohy, datax, nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' CisloPrilohy and the two output placeholders are all sent by value. The caller learns
        ''' the attachment bytes and name only from the completion event.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohudleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohudleCJOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohudleCJOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohudleCJOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiDalsiPrilohudleCJ", New Object() {Session, cj, CisloPrilohy, datax, nazev}, Me.EzopCtiDalsiPrilohudleCJOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopCtiDalsiPrilohudleCJAsync. It raises its event only when a
        ''' subscriber exists.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohudleCJOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohudleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohudleCJCompleted(Me, New EzopCtiDalsiPrilohudleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as EzopCtiDalsiPrilohudleCJ, plus a third ByRef string output,
        ''' nazevdokumentu.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiDalsiPrilohuSNazvemdleCJ", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohuSNazvemdleCJ(ByVal Session As CEzopSession, ByVal cj As String, ByVal CisloPrilohy As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String, ByRef nazevdokumentu As String) As cResult
            ' Six values are sent. Session, cj and CisloPrilohy are inputs, and the three ByRef
            ' outputs are sent with whatever the caller passed in.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohuSNazvemdleCJ", New Object() {Session, cj, CisloPrilohy, datax, nazev, nazevdokumentu})
            datax = CType(results(1),Byte())
            nazev = CType(results(2),String)
            ' The third output sits at index 3. The order here is return value, then datax, then
            ' nazev, then nazevdokumentu, matching the declared ByRef order.
            nazevdokumentu = CType(results(3),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiDalsiPrilohuSNazvemdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String, ByVal nazevdokumentu As String)
            Me.EzopCtiDalsiPrilohuSNazvemdleCJAsync(Session, cj, CisloPrilohy, datax, nazev, nazevdokumentu, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form takes the three outputs ByVal, so the caller's variables stay unchanged
        ''' and the results come only through the completion event.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuSNazvemdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String, ByVal nazevdokumentu As String, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohuSNazvemdleCJOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohuSNazvemdleCJOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohuSNazvemdleCJOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiDalsiPrilohuSNazvemdleCJ", New Object() {Session, cj, CisloPrilohy, datax, nazev, nazevdokumentu}, Me.EzopCtiDalsiPrilohuSNazvemdleCJOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopCtiDalsiPrilohuSNazvemdleCJAsync.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohuSNazvemdleCJOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohuSNazvemdleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohuSNazvemdleCJCompleted(Me, New EzopCtiDalsiPrilohuSNazvemdleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAP binding for EzopGetIDdleCJ. It has two string inputs, cj and jid, and two integer
        ''' outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopGetIDdleCJ", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetIDdleCJ(ByVal Session As CEzopSession, ByVal cj As String, ByVal jid As String, ByRef id_dokument As Integer, ByRef id_spis As Integer) As cResult
            ' id_dokument and id_spis are ByRef, so their incoming values travel in the request
            ' alongside the two strings.
            Dim results() As Object = Me.Invoke("EzopGetIDdleCJ", New Object() {Session, cj, jid, id_dokument, id_spis})
            id_dokument = CType(results(1),Integer)
            ' id_spis is read from index 2, after id_dokument at index 1. Empty elements become 0,
            ' so a 0 here cannot be told apart from a missing value.
            id_spis = CType(results(2),Integer)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetIDdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal jid As String, ByVal id_dokument As Integer, ByVal id_spis As Integer)
            Me.EzopGetIDdleCJAsync(Session, cj, jid, id_dokument, id_spis, Nothing)
        End Sub
        
        ''' <summary>
        ''' The two integer arguments only seed the request. The server's values arrive later,
        ''' through the completion event args.
        ''' </summary>
        Public Overloads Sub EzopGetIDdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal jid As String, ByVal id_dokument As Integer, ByVal id_spis As Integer, ByVal userState As Object)
            If (Me.EzopGetIDdleCJOperationCompleted Is Nothing) Then
                Me.EzopGetIDdleCJOperationCompleted = AddressOf Me.OnEzopGetIDdleCJOperationCompleted
            End If
            Me.InvokeAsync("EzopGetIDdleCJ", New Object() {Session, cj, jid, id_dokument, id_spis}, Me.EzopGetIDdleCJOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopGetIDdleCJCompleted with the results array for subscribers to unpack.
        ''' </summary>
        Private Sub OnEzopGetIDdleCJOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetIDdleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetIDdleCJCompleted(Me, New EzopGetIDdleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAP binding for EzopCtiSeznamSdruzenychAdresaru. Its only output is an array of
        ''' cSdruzenyAdresar, passed ByRef.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiSeznamSdruzenychAdresaru", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiSeznamSdruzenychAdresaru(ByVal Session As CEzopSession, ByRef adresare() As cSdruzenyAdresar) As cResult
            ' Whatever array the caller passes is serialized into the request, so passing Nothing
            ' keeps the request smaller.
            Dim results() As Object = Me.Invoke("EzopCtiSeznamSdruzenychAdresaru", New Object() {Session, adresare})
            ' The array is replaced with the deserialized one. A Nothing entry in results casts to
            ' Nothing, so callers should check the array before iterating it.
            adresare = CType(results(1),cSdruzenyAdresar())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiSeznamSdruzenychAdresaruAsync(ByVal Session As CEzopSession, ByVal adresare() As cSdruzenyAdresar)
            Me.EzopCtiSeznamSdruzenychAdresaruAsync(Session, adresare, Nothing)
        End Sub
        
        ''' <summary>
        ''' The adresare argument is sent by value and is not filled in. The returned list is
        ''' available only through the completion event.
        ''' </summary>
        Public Overloads Sub EzopCtiSeznamSdruzenychAdresaruAsync(ByVal Session As CEzopSession, ByVal adresare() As cSdruzenyAdresar, ByVal userState As Object)
            If (Me.EzopCtiSeznamSdruzenychAdresaruOperationCompleted Is Nothing) Then
                Me.EzopCtiSeznamSdruzenychAdresaruOperationCompleted = AddressOf Me.OnEzopCtiSeznamSdruzenychAdresaruOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiSeznamSdruzenychAdresaru", New Object() {Session, adresare}, Me.EzopCtiSeznamSdruzenychAdresaruOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopCtiSeznamSdruzenychAdresaruAsync.
        ''' </summary>
        Private Sub OnEzopCtiSeznamSdruzenychAdresaruOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiSeznamSdruzenychAdresaruCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiSeznamSdruzenychAdresaruCompleted(Me, New EzopCtiSeznamSdruzenychAdresaruCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature and result layout as EzopCtiSeznamSdruzenychAdresaru. It differs only in
        ''' operation name and SOAPAction, so the two cannot be merged without changing what the
        ''' server runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiSeznamSdruzenychAdresaruBezObsahu", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiSeznamSdruzenychAdresaruBezObsahu(ByVal Session As CEzopSession, ByRef adresare() As cSdruzenyAdresar) As cResult
            Dim results() As Object = Me.Invoke("EzopCtiSeznamSdruzenychAdresaruBezObsahu", New Object() {Session, adresare})
            ' Index 1 again holds the array of cSdruzenyAdresar, as in the sibling operation.
            adresare = CType(results(1),cSdruzenyAdresar())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiSeznamSdruzenychAdresaruBezObsahuAsync(ByVal Session As CEzopSession, ByVal adresare() As cSdruzenyAdresar)
            Me.EzopCtiSeznamSdruzenychAdresaruBezObsahuAsync(Session, adresare, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. The cached delegate and the event are separate from
        ''' those of EzopCtiSeznamSdruzenychAdresaruAsync, so their completions never cross.
        ''' </summary>
        Public Overloads Sub EzopCtiSeznamSdruzenychAdresaruBezObsahuAsync(ByVal Session As CEzopSession, ByVal adresare() As cSdruzenyAdresar, ByVal userState As Object)
            If (Me.EzopCtiSeznamSdruzenychAdresaruBezObsahuOperationCompleted Is Nothing) Then
                Me.EzopCtiSeznamSdruzenychAdresaruBezObsahuOperationCompleted = AddressOf Me.OnEzopCtiSeznamSdruzenychAdresaruBezObsahuOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiSeznamSdruzenychAdresaruBezObsahu", New Object() {Session, adresare}, Me.EzopCtiSeznamSdruzenychAdresaruBezObsahuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopCtiSeznamSdruzenychAdresaruBezObsahuCompleted when subscribed.
        ''' </summary>
        Private Sub OnEzopCtiSeznamSdruzenychAdresaruBezObsahuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiSeznamSdruzenychAdresaruBezObsahuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiSeznamSdruzenychAdresaruBezObsahuCompleted(Me, New EzopCtiSeznamSdruzenychAdresaruBezObsahuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAP binding for EzopCtiObsahSdruzenehoAdresare. It takes a string uid and returns one
        ''' cSdruzenyAdresar through ByRef.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopCtiObsahSdruzenehoAdresare", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiObsahSdruzenehoAdresare(ByVal Session As CEzopSession, ByVal uid As String, ByRef adresar As cSdruzenyAdresar) As cResult
            Dim results() As Object = Me.Invoke("EzopCtiObsahSdruzenehoAdresare", New Object() {Session, uid, adresar})
            ' A single object is cast here, not an array. Result index 1 must therefore hold one
            ' cSdruzenyAdresar, or the cast throws InvalidCastException.
            adresar = CType(results(1),cSdruzenyAdresar)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiObsahSdruzenehoAdresareAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal adresar As cSdruzenyAdresar)
            Me.EzopCtiObsahSdruzenehoAdresareAsync(Session, uid, adresar, Nothing)
        End Sub
        
        ''' <summary>
        ''' adresar is passed by value, and the filled object comes back through the completion
        ''' event args.
        ''' </summary>
        Public Overloads Sub EzopCtiObsahSdruzenehoAdresareAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal adresar As cSdruzenyAdresar, ByVal userState As Object)
            If (Me.EzopCtiObsahSdruzenehoAdresareOperationCompleted Is Nothing) Then
                Me.EzopCtiObsahSdruzenehoAdresareOperationCompleted = AddressOf Me.OnEzopCtiObsahSdruzenehoAdresareOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiObsahSdruzenehoAdresare", New Object() {Session, uid, adresar}, Me.EzopCtiObsahSdruzenehoAdresareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopCtiObsahSdruzenehoAdresareAsync.
        ''' </summary>
        Private Sub OnEzopCtiObsahSdruzenehoAdresareOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiObsahSdruzenehoAdresareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiObsahSdruzenehoAdresareCompleted(Me, New EzopCtiObsahSdruzenehoAdresareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SendMSG differs from its siblings. It takes no session, has no ByRef outputs, and
        ''' returns a plain Integer instead of a cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/SendMSG", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMSG(ByVal Zprava As String) As Integer
            Dim results() As Object = Me.Invoke("SendMSG", New Object() {Zprava})
            ' With no outputs, results holds only the return value at index 0. An empty element
            ' casts to 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SendMSGAsync(ByVal Zprava As String)
            Me.SendMSGAsync(Zprava, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only the message text and userState are passed. The integer result reaches subscribers
        ''' through SendMSGCompleted.
        ''' </summary>
        Public Overloads Sub SendMSGAsync(ByVal Zprava As String, ByVal userState As Object)
            If (Me.SendMSGOperationCompleted Is Nothing) Then
                Me.SendMSGOperationCompleted = AddressOf Me.OnSendMSGOperationCompleted
            End If
            Me.InvokeAsync("SendMSG", New Object() {Zprava}, Me.SendMSGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SendMSGAsync.
        ''' </summary>
        Private Sub OnSendMSGOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMSGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendMSGCompleted(Me, New SendMSGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TestIn1 sends one Input1 object and gets only a cResult back. It uses no session.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/TestIn1", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestIn1(ByVal in1 As Input1) As cResult
            ' There are no ByRef parameters, so only results(0) is read.
            Dim results() As Object = Me.Invoke("TestIn1", New Object() {in1})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub TestIn1Async(ByVal in1 As Input1)
            Me.TestIn1Async(in1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts TestIn1 without blocking. Completion goes through OnTestIn1OperationCompleted.
        ''' </summary>
        Public Overloads Sub TestIn1Async(ByVal in1 As Input1, ByVal userState As Object)
            If (Me.TestIn1OperationCompleted Is Nothing) Then
                Me.TestIn1OperationCompleted = AddressOf Me.OnTestIn1OperationCompleted
            End If
            Me.InvokeAsync("TestIn1", New Object() {in1}, Me.TestIn1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises TestIn1Completed when a subscriber exists.
        ''' </summary>
        Private Sub OnTestIn1OperationCompleted(ByVal arg As Object)
            If (Not (Me.TestIn1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestIn1Completed(Me, New TestIn1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TestInOUt1 pairs an Input1 input with a ByRef Output1 that is both sent and replaced by
        ''' the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/TestInOUt1", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestInOUt1(ByVal in1 As Input1, ByRef out1 As Output1) As cResult
            Dim results() As Object = Me.Invoke("TestInOUt1", New Object() {in1, out1})
            ' out1 is replaced with the deserialized Output1 from index 1. The object the caller
            ' passed in is not updated field by field.
            out1 = CType(results(1),Output1)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub TestInOUt1Async(ByVal in1 As Input1, ByVal out1 As Output1)
            Me.TestInOUt1Async(in1, out1, Nothing)
        End Sub
        
        ''' <summary>
        ''' out1 is ByVal here, so the server's Output1 appears only in the completion event args.
        ''' </summary>
        Public Overloads Sub TestInOUt1Async(ByVal in1 As Input1, ByVal out1 As Output1, ByVal userState As Object)
            If (Me.TestInOUt1OperationCompleted Is Nothing) Then
                Me.TestInOUt1OperationCompleted = AddressOf Me.OnTestInOUt1OperationCompleted
            End If
            Me.InvokeAsync("TestInOUt1", New Object() {in1, out1}, Me.TestInOUt1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for TestInOUt1Async.
        ''' </summary>
        Private Sub OnTestInOUt1OperationCompleted(ByVal arg As Object)
            If (Not (Me.TestInOUt1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestInOUt1Completed(Me, New TestInOUt1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetSezDoslaPocta takes an application string instead of a session. Its output array is
        ''' typed Object, so elements come back as whatever the serializer maps them to.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/GetSezDoslaPocta", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSezDoslaPocta(ByVal Aplikace As String, ByRef SezDokument() As Object) As cResult
            Dim results() As Object = Me.Invoke("GetSezDoslaPocta", New Object() {Aplikace, SezDokument})
            ' Elements of this Object array are not typed documents. Callers must test each
            ' element's runtime type before casting it.
            SezDokument = CType(results(1),Object())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub GetSezDoslaPoctaAsync(ByVal Aplikace As String, ByVal SezDokument() As Object)
            Me.GetSezDoslaPoctaAsync(Aplikace, SezDokument, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the SezDokument argument by value. The server's list is read from the completion
        ''' event.
        ''' </summary>
        Public Overloads Sub GetSezDoslaPoctaAsync(ByVal Aplikace As String, ByVal SezDokument() As Object, ByVal userState As Object)
            If (Me.GetSezDoslaPoctaOperationCompleted Is Nothing) Then
                Me.GetSezDoslaPoctaOperationCompleted = AddressOf Me.OnGetSezDoslaPoctaOperationCompleted
            End If
            Me.InvokeAsync("GetSezDoslaPocta", New Object() {Aplikace, SezDokument}, Me.GetSezDoslaPoctaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSezDoslaPoctaAsync.
        ''' </summary>
        Private Sub OnGetSezDoslaPoctaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSezDoslaPoctaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSezDoslaPoctaCompleted(Me, New GetSezDoslaPoctaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetSezDoslaPostaProSU returns its list through a ByRef array of cEvidKarta4 typed to the
        ''' document class, unlike the Object array of GetSezDoslaPocta.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/GetSezDoslaPostaProSU", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSezDoslaPostaProSU(ByVal Session As CEzopSession, ByRef SezDokument() As cEvidKarta4) As cResult
            Dim results() As Object = Me.Invoke("GetSezDoslaPostaProSU", New Object() {Session, SezDokument})
            ' The cast to cEvidKarta4() fails with InvalidCastException if index 1 holds an array
            ' of another element type. A Nothing entry yields Nothing.
            SezDokument = CType(results(1),cEvidKarta4())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub GetSezDoslaPostaProSUAsync(ByVal Session As CEzopSession, ByVal SezDokument() As cEvidKarta4)
            Me.GetSezDoslaPostaProSUAsync(Session, SezDokument, Nothing)
        End Sub
        
        ''' <summary>
        ''' The placeholder array is sent by value and left unchanged. Results arrive through
        ''' GetSezDoslaPostaProSUCompleted.
        ''' </summary>
        Public Overloads Sub GetSezDoslaPostaProSUAsync(ByVal Session As CEzopSession, ByVal SezDokument() As cEvidKarta4, ByVal userState As Object)
            If (Me.GetSezDoslaPostaProSUOperationCompleted Is Nothing) Then
                Me.GetSezDoslaPostaProSUOperationCompleted = AddressOf Me.OnGetSezDoslaPostaProSUOperationCompleted
            End If
            Me.InvokeAsync("GetSezDoslaPostaProSU", New Object() {Session, SezDokument}, Me.GetSezDoslaPostaProSUOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSezDoslaPostaProSUAsync. It uses the same check-cast-raise
        ''' steps as the other handlers.
        ''' </summary>
        Private Sub OnGetSezDoslaPostaProSUOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSezDoslaPostaProSUCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new event args get the raw results array. Any typed unpacking of index 0 and
                ' index 1 happens inside GetSezDoslaPostaProSUCompletedEventArgs.
                RaiseEvent GetSezDoslaPostaProSUCompleted(Me, New GetSezDoslaPostaProSUCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
