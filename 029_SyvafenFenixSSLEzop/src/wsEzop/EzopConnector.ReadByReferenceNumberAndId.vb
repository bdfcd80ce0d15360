' Exposes a set of SOAP operations as methods on a client proxy derived from
' SoapHttpClientProtocol, each offered in a blocking form and an event-based asynchronous form.
' The blocking form packs its arguments into an object array, passes it to Invoke under the
' operation's name, and unpacks the reply array: element 0 is the return value and later elements
' are the ByRef parameters in declaration order. The asynchronous form binds a per-operation
' callback field once, starts InvokeAsync, and its callback turns the reply into a typed completed
' event. Most operations take a CEzopSession first and return a cResult; MsgSent and SubmitMsg
' take neither.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute sets the SOAPAction and the request and response namespaces; Literal with
        ''' Wrapped serializes the arguments as child elements of one wrapper element named after
        ''' the operation, so parameter names and order here define the wire format and must match
        ''' the service contract.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSetNavDocumentRS", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSetNavDocumentRS(ByVal sess As CEzopSession, ByVal idDokument As Integer, ByVal NavHyperlink As String, ByVal PredatNa As String, ByVal Priloha As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal PrilohaData() As Byte, ByVal ZverejnitVRS As Boolean, ByVal PredmetSmlouvy As String, ByVal SubjectName As String, ByVal SubjectEmail As String, ByVal SubjectIco As String, ByVal SubjectDatNar As Date, ByVal SubjektIDDS As String, ByVal SubjektAdresa As String, ByVal HodnotaBezDPH As Decimal, ByVal HodnotaVcDPH As Decimal, ByVal Schvalil As String, ByVal DatumUzavreniSmlouvy As Date, ByVal CisloDokladu As String, ByVal NadrizeneCisloSmlouvy As String, ByRef idDokumentResponse As Integer, ByVal Uzivatel As String, ByRef uid As String, ByVal TypDokumentu As String, ByRef JID As String, ByRef IDSmlouvyRS As Integer, ByRef DatumZverejneniVRS As Date) As cResult
            ' Invoke finds this method's serialization metadata by the name passed in, so the
            ' string must equal the method name, and the array must list every parameter in
            ' signature order, ByRef ones included, because those are also written into the
            ' request.
            Dim results() As Object = Me.Invoke("EzopSetNavDocumentRS", New Object() {sess, idDokument, NavHyperlink, PredatNa, Priloha, PrilohaData, ZverejnitVRS, PredmetSmlouvy, SubjectName, SubjectEmail, SubjectIco, SubjectDatNar, SubjektIDDS, SubjektAdresa, HodnotaBezDPH, HodnotaVcDPH, Schvalil, DatumUzavreniSmlouvy, CisloDokladu, NadrizeneCisloSmlouvy, idDokumentResponse, Uzivatel, uid, TypDokumentu, JID, IDSmlouvyRS, DatumZverejneniVRS})
            ' The reply array has the return value at index 0, then the five ByRef parameters in
            ' declaration order: idDokumentResponse at 1, uid at 2, JID at 3, IDSmlouvyRS at 4 and
            ' DatumZverejneniVRS at 5, six elements in all; adding or reordering a ByRef parameter
            ' shifts every index after it.
            idDokumentResponse = CType(results(1),Integer)
            uid = CType(results(2),String)
            JID = CType(results(3),String)
            IDSmlouvyRS = CType(results(4),Integer)
            ' Should an element be Nothing, CType to a value type yields that type's default, so
            ' an Integer would read 0 and a Date would read Date.MinValue instead of raising an
            ' error.
            DatumZverejneniVRS = CType(results(5),Date)
            ' The function value is the cResult at index 0; the other returned data reaches the
            ' caller only through the ByRef arguments assigned above.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards every argument with a Nothing user state. The ByRef parameters of the blocking
        ''' form are ByVal here, so the values the service returns never reach the caller's
        ''' variables and are available only through the completed event.
        ''' </summary>
        Public Overloads Sub EzopSetNavDocumentRSAsync(ByVal sess As CEzopSession, ByVal idDokument As Integer, ByVal NavHyperlink As String, ByVal PredatNa As String, ByVal Priloha As String, ByVal PrilohaData() As Byte, ByVal ZverejnitVRS As Boolean, ByVal PredmetSmlouvy As String, ByVal SubjectName As String, ByVal SubjectEmail As String, ByVal SubjectIco As String, ByVal SubjectDatNar As Date, ByVal SubjektIDDS As String, ByVal SubjektAdresa As String, ByVal HodnotaBezDPH As Decimal, ByVal HodnotaVcDPH As Decimal, ByVal Schvalil As String, ByVal DatumUzavreniSmlouvy As Date, ByVal CisloDokladu As String, ByVal NadrizeneCisloSmlouvy As String, ByVal idDokumentResponse As Integer, ByVal Uzivatel As String, ByVal uid As String, ByVal TypDokumentu As String, ByVal JID As String, ByVal IDSmlouvyRS As Integer, ByVal DatumZverejneniVRS As Date)
            Me.EzopSetNavDocumentRSAsync(sess, idDokument, NavHyperlink, PredatNa, Priloha, PrilohaData, ZverejnitVRS, PredmetSmlouvy, SubjectName, SubjectEmail, SubjectIco, SubjectDatNar, SubjektIDDS, SubjektAdresa, HodnotaBezDPH, HodnotaVcDPH, Schvalil, DatumUzavreniSmlouvy, CisloDokladu, NadrizeneCisloSmlouvy, idDokumentResponse, Uzivatel, uid, TypDokumentu, JID, IDSmlouvyRS, DatumZverejneniVRS, Nothing)
        End Sub
        
        Public Overloads Sub EzopSetNavDocumentRSAsync(ByVal sess As CEzopSession, ByVal idDokument As Integer, ByVal NavHyperlink As String, ByVal PredatNa As String, ByVal Priloha As String, ByVal PrilohaData() As Byte, ByVal ZverejnitVRS As Boolean, ByVal PredmetSmlouvy As String, ByVal SubjectName As String, ByVal SubjectEmail As String, ByVal SubjectIco As String, ByVal SubjectDatNar As Date, ByVal SubjektIDDS As String, ByVal SubjektAdresa As String, ByVal HodnotaBezDPH As Decimal, ByVal HodnotaVcDPH As Decimal, ByVal Schvalil As String, ByVal DatumUzavreniSmlouvy As Date, ByVal CisloDokladu As String, ByVal NadrizeneCisloSmlouvy As String, ByVal idDokumentResponse As Integer, ByVal Uzivatel As String, ByVal uid As String, ByVal TypDokumentu As String, ByVal JID As String, ByVal IDSmlouvyRS As Integer, ByVal DatumZverejneniVRS As Date, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and kept in the
            ' field, so later calls reuse it instead of allocating a new one.
            If (Me.EzopSetNavDocumentRSOperationCompleted Is Nothing) Then
                Me.EzopSetNavDocumentRSOperationCompleted = AddressOf Me.OnEzopSetNavDocumentRSOperationCompleted
            End If
            ' InvokeAsync returns at once; when the call ends it invokes the bound callback with
            ' an InvokeCompletedEventArgs holding the reply array, any error, the cancelled flag
            ' and this userState, which is also the key accepted by CancelAsync on the base
            ' protocol.
            Me.InvokeAsync("EzopSetNavDocumentRS", New Object() {sess, idDokument, NavHyperlink, PredatNa, Priloha, PrilohaData, ZverejnitVRS, PredmetSmlouvy, SubjectName, SubjectEmail, SubjectIco, SubjectDatNar, SubjektIDDS, SubjektAdresa, HodnotaBezDPH, HodnotaVcDPH, Schvalil, DatumUzavreniSmlouvy, CisloDokladu, NadrizeneCisloSmlouvy, idDokumentResponse, Uzivatel, uid, TypDokumentu, JID, IDSmlouvyRS, DatumZverejneniVRS}, Me.EzopSetNavDocumentRSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for the asynchronous form; it runs once per call when the call ends, whether
        ''' with a reply, an error or a cancellation.
        ''' </summary>
        Private Sub OnEzopSetNavDocumentRSOperationCompleted(ByVal arg As Object)
            ' EzopSetNavDocumentRSCompletedEvent is the backing field Visual Basic generates for
            ' the event and is Nothing while no handler is attached; in that case the outcome is
            ' dropped silently and no event args are built.
            If (Not (Me.EzopSetNavDocumentRSCompletedEvent) Is Nothing) Then
                ' The callback receives its argument as Object, so it is cast back; Results uses
                ' the same layout the blocking form unpacks, with the cResult at index 0 and the
                ' five outputs at indexes 1 to 5.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged, so a handler must check them
                ' before reading any result out of the args.
                RaiseEvent EzopSetNavDocumentRSCompleted(Me, New EzopSetNavDocumentRSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same document/literal wrapped binding as the other operations, under this operation's
        ''' own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/GetUIDproID", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUIDproID(ByVal sess As CEzopSession, ByRef uid As String, ByVal id As Integer) As cResult
            ' uid is both sent and received, so whatever the caller holds is serialized into the
            ' request before being overwritten from the reply.
            Dim results() As Object = Me.Invoke("GetUIDproID", New Object() {sess, uid, id})
            ' Index 1 is the only ByRef output; a reply array of two elements, the cResult
            ' followed by a string, sets the caller's uid to the string and returns the cResult.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state, which gives handlers no value to tell overlapping
        ''' calls apart.
        ''' </summary>
        Public Overloads Sub GetUIDproIDAsync(ByVal sess As CEzopSession, ByVal uid As String, ByVal id As Integer)
            Me.GetUIDproIDAsync(sess, uid, id, Nothing)
        End Sub
        
        Public Overloads Sub GetUIDproIDAsync(ByVal sess As CEzopSession, ByVal uid As String, ByVal id As Integer, ByVal userState As Object)
            ' Binds the callback once and reuses it for every later asynchronous GetUIDproID call
            ' on this instance.
            If (Me.GetUIDproIDOperationCompleted Is Nothing) Then
                Me.GetUIDproIDOperationCompleted = AddressOf Me.OnGetUIDproIDOperationCompleted
            End If
            ' uid travels here only as input; the value the service sends back reaches handlers
            ' through GetUIDproIDCompleted, never through the caller's variable.
            Me.InvokeAsync("GetUIDproID", New Object() {sess, uid, id}, Me.GetUIDproIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUIDproIDOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no handler is attached, so a call started without a
            ' subscriber completes unobserved.
            If (Not (Me.GetUIDproIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUIDproIDCompleted(Me, New GetUIDproIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MsgSent takes only a message id and no session, and answers with a bare Integer rather
        ''' than a cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/MsgSent", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MsgSent(ByVal msg_id As Integer) As Integer
            ' With no ByRef parameters the reply array holds just the return value, so index 0 is
            ' the whole answer.
            Dim results() As Object = Me.Invoke("MsgSent", New Object() {msg_id})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub MsgSentAsync(ByVal msg_id As Integer)
            Me.MsgSentAsync(msg_id, Nothing)
        End Sub
        
        Public Overloads Sub MsgSentAsync(ByVal msg_id As Integer, ByVal userState As Object)
            ' Binds the callback on first use, so the event wiring for MsgSent costs nothing until
            ' the asynchronous form is first called.
            If (Me.MsgSentOperationCompleted Is Nothing) Then
                Me.MsgSentOperationCompleted = AddressOf Me.OnMsgSentOperationCompleted
            End If
            ' The single msg_id is sent; the Integer reply reaches handlers through
            ' MsgSentCompleted.
            Me.InvokeAsync("MsgSent", New Object() {msg_id}, Me.MsgSentOperationCompleted, userState)
        End Sub
        
        Private Sub OnMsgSentOperationCompleted(ByVal arg As Object)
            ' Raises MsgSentCompleted only when a handler is attached.
            If (Not (Me.MsgSentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MsgSentCompleted(Me, New MsgSentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SubmitMsg carries one string argument and one string reply, with no session and no
        ''' cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/SubmitMsg", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubmitMsg(ByVal xml_msg As String) As String
            ' The message is a plain string element, so the serializer escapes any markup in it;
            ' callers pass the raw XML text, not text that is already escaped.
            Dim results() As Object = Me.Invoke("SubmitMsg", New Object() {xml_msg})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub SubmitMsgAsync(ByVal xml_msg As String)
            Me.SubmitMsgAsync(xml_msg, Nothing)
        End Sub
        
        Public Overloads Sub SubmitMsgAsync(ByVal xml_msg As String, ByVal userState As Object)
            If (Me.SubmitMsgOperationCompleted Is Nothing) Then
                Me.SubmitMsgOperationCompleted = AddressOf Me.OnSubmitMsgOperationCompleted
            End If
            ' The XML string is sent as is; the string reply reaches handlers through
            ' SubmitMsgCompleted.
            Me.InvokeAsync("SubmitMsg", New Object() {xml_msg}, Me.SubmitMsgOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmitMsgOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the reply from SubmitMsg is discarded.
            If (Not (Me.SubmitMsgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SubmitMsgCompleted(Me, New SubmitMsgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base64Binary data type on datax encodes the byte array as base64 text in both
        ''' directions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiHlavniDokumentdleCJ", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiHlavniDokumentdleCJ(ByVal Session As CEzopSession, ByVal cj As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte) As cResult
            ' datax is ByRef, so any array the caller passes is also encoded into the request
            ' alongside cj, enlarging it by the size of that array.
            Dim results() As Object = Me.Invoke("EzopCtiHlavniDokumentdleCJ", New Object() {Session, cj, datax})
            ' The returned bytes replace the caller's array reference instead of filling the old
            ' array in place; a Nothing element leaves datax as Nothing.
            datax = CType(results(1),Byte())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state; the passed datax is only sent, never updated.
        ''' </summary>
        Public Overloads Sub EzopCtiHlavniDokumentdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal datax() As Byte)
            Me.EzopCtiHlavniDokumentdleCJAsync(Session, cj, datax, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiHlavniDokumentdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal datax() As Byte, ByVal userState As Object)
            If (Me.EzopCtiHlavniDokumentdleCJOperationCompleted Is Nothing) Then
                Me.EzopCtiHlavniDokumentdleCJOperationCompleted = AddressOf Me.OnEzopCtiHlavniDokumentdleCJOperationCompleted
            End If
            ' The document bytes from the reply reach handlers through
            ' EzopCtiHlavniDokumentdleCJCompleted, not through the datax argument.
            Me.InvokeAsync("EzopCtiHlavniDokumentdleCJ", New Object() {Session, cj, datax}, Me.EzopCtiHlavniDokumentdleCJOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiHlavniDokumentdleCJOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.EzopCtiHlavniDokumentdleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiHlavniDokumentdleCJCompleted(Me, New EzopCtiHlavniDokumentdleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiVecdleCJ", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiVecdleCJ(ByVal Session As CEzopSession, ByVal cj As String, ByRef vec As String, ByRef popis As String) As cResult
            ' vec and popis are sent along with cj, then replaced from the reply.
            Dim results() As Object = Me.Invoke("EzopCtiVecdleCJ", New Object() {Session, cj, vec, popis})
            ' results(1) goes to vec and results(2) to popis, matching their declaration order;
            ' swapping the two parameters in the signature would swap these values as well.
            vec = CType(results(1),String)
            popis = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state; vec and popis are request inputs only in this form.
        ''' </summary>
        Public Overloads Sub EzopCtiVecdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal vec As String, ByVal popis As String)
            Me.EzopCtiVecdleCJAsync(Session, cj, vec, popis, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiVecdleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal vec As String, ByVal popis As String, ByVal userState As Object)
            If (Me.EzopCtiVecdleCJOperationCompleted Is Nothing) Then
                Me.EzopCtiVecdleCJOperationCompleted = AddressOf Me.OnEzopCtiVecdleCJOperationCompleted
            End If
            ' Both string outputs arrive only in the Results of the completed event.
            Me.InvokeAsync("EzopCtiVecdleCJ", New Object() {Session, cj, vec, popis}, Me.EzopCtiVecdleCJOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiVecdleCJOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.EzopCtiVecdleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiVecdleCJCompleted(Me, New EzopCtiVecdleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiObsahSpisudleCJ", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiObsahSpisudleCJ(ByVal Session As CEzopSession, ByVal cj As String, ByRef Cjs As String) As cResult
            ' Cjs is sent and then replaced by one string from the reply; any splitting into
            ' separate values is left to the caller.
            Dim results() As Object = Me.Invoke("EzopCtiObsahSpisudleCJ", New Object() {Session, cj, Cjs})
            Cjs = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopCtiObsahSpisudleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal Cjs As String)
            Me.EzopCtiObsahSpisudleCJAsync(Session, cj, Cjs, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiObsahSpisudleCJAsync(ByVal Session As CEzopSession, ByVal cj As String, ByVal Cjs As String, ByVal userState As Object)
            If (Me.EzopCtiObsahSpisudleCJOperationCompleted Is Nothing) Then
                Me.EzopCtiObsahSpisudleCJOperationCompleted = AddressOf Me.OnEzopCtiObsahSpisudleCJOperationCompleted
            End If
            ' The Cjs string from the reply reaches handlers through
            ' EzopCtiObsahSpisudleCJCompleted.
            Me.InvokeAsync("EzopCtiObsahSpisudleCJ", New Object() {Session, cj, Cjs}, Me.EzopCtiObsahSpisudleCJOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiObsahSpisudleCJOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.EzopCtiObsahSpisudleCJCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiObsahSpisudleCJCompleted(Me, New EzopCtiObsahSpisudleCJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiObsahSpisudleID", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiObsahSpisudleID(ByVal Session As CEzopSession, ByVal id As Integer, ByRef IDs As String) As cResult
            ' Takes an Integer id instead of the cj string used by EzopCtiObsahSpisudleCJ; IDs is
            ' sent and then replaced from index 1 of the reply.
            Dim results() As Object = Me.Invoke("EzopCtiObsahSpisudleID", New Object() {Session, id, IDs})
            IDs = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopCtiObsahSpisudleIDAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal IDs As String)
            Me.EzopCtiObsahSpisudleIDAsync(Session, id, IDs, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiObsahSpisudleIDAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal IDs As String, ByVal userState As Object)
            If (Me.EzopCtiObsahSpisudleIDOperationCompleted Is Nothing) Then
                Me.EzopCtiObsahSpisudleIDOperationCompleted = AddressOf Me.OnEzopCtiObsahSpisudleIDOperationCompleted
            End If
            ' The IDs string from the reply reaches handlers through
            ' EzopCtiObsahSpisudleIDCompleted.
            Me.InvokeAsync("EzopCtiObsahSpisudleID", New Object() {Session, id, IDs}, Me.EzopCtiObsahSpisudleIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiObsahSpisudleIDOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.EzopCtiObsahSpisudleIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiObsahSpisudleIDCompleted(Me, New EzopCtiObsahSpisudleIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiEKdleID", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiEKdleID(ByVal Session As CEzopSession, ByVal id As Integer, ByRef vec As String, ByRef popis As String, ByRef cislo_evid As String, ByRef cislo_jednaci As String) As cResult
            ' The four string outputs are all sent in the request and then replaced from indexes 1
            ' to 4 in declaration order: vec, popis, cislo_evid, cislo_jednaci.
            Dim results() As Object = Me.Invoke("EzopCtiEKdleID", New Object() {Session, id, vec, popis, cislo_evid, cislo_jednaci})
            vec = CType(results(1),String)
            popis = CType(results(2),String)
            cislo_evid = CType(results(3),String)
            cislo_jednaci = CType(results(4),String)
            ' The cResult at index 0 is returned after all four outputs have been assigned.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state; the four strings are request inputs only here.
        ''' </summary>
        Public Overloads Sub EzopCtiEKdleIDAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal vec As String, ByVal popis As String, ByVal cislo_evid As String, ByVal cislo_jednaci As String)
            Me.EzopCtiEKdleIDAsync(Session, id, vec, popis, cislo_evid, cislo_jednaci, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiEKdleIDAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal vec As String, ByVal popis As String, ByVal cislo_evid As String, ByVal cislo_jednaci As String, ByVal userState As Object)
            If (Me.EzopCtiEKdleIDOperationCompleted Is Nothing) Then
                Me.EzopCtiEKdleIDOperationCompleted = AddressOf Me.OnEzopCtiEKdleIDOperationCompleted
            End If
            ' The four strings returned by the service arrive only in the Results of the completed
            ' event.
            Me.InvokeAsync("EzopCtiEKdleID", New Object() {Session, id, vec, popis, cislo_evid, cislo_jednaci}, Me.EzopCtiEKdleIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiEKdleIDOperationCompleted(ByVal arg As Object)
            ' Raises EzopCtiEKdleIDCompleted only when a handler is attached.
            If (Not (Me.EzopCtiEKdleIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiEKdleIDCompleted(Me, New EzopCtiEKdleIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiEKdleID2", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiEKdleID2(ByVal Session As CEzopSession, ByVal id As Integer, ByRef ek As cEvidKarta) As cResult
            ' The ek object passed in is serialized into the request like any other argument.
            Dim results() As Object = Me.Invoke("EzopCtiEKdleID2", New Object() {Session, id, ek})
            ' The caller's reference is replaced by a newly deserialized cEvidKarta, not updated
            ' field by field, so other references to the old instance keep the old data.
            ek = CType(results(1),cEvidKarta)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopCtiEKdleID2Async(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ek As cEvidKarta)
            Me.EzopCtiEKdleID2Async(Session, id, ek, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiEKdleID2Async(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ek As cEvidKarta, ByVal userState As Object)
            If (Me.EzopCtiEKdleID2OperationCompleted Is Nothing) Then
                Me.EzopCtiEKdleID2OperationCompleted = AddressOf Me.OnEzopCtiEKdleID2OperationCompleted
            End If
            ' The cEvidKarta from the reply reaches handlers through EzopCtiEKdleID2Completed,
            ' never through the ek argument.
            Me.InvokeAsync("EzopCtiEKdleID2", New Object() {Session, id, ek}, Me.EzopCtiEKdleID2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiEKdleID2OperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.EzopCtiEKdleID2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiEKdleID2Completed(Me, New EzopCtiEKdleID2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiEKdleID4", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiEKdleID4(ByVal Session As CEzopSession, ByVal id As Integer, ByRef ek As cEvidKarta4) As cResult
            ' Same shape as EzopCtiEKdleID2, but the ByRef argument is typed cEvidKarta4.
            Dim results() As Object = Me.Invoke("EzopCtiEKdleID4", New Object() {Session, id, ek})
            ' The cast must use cEvidKarta4, the type the serializer reads from this method's
            ' signature; casting to any other type here would fail at run time.
            ek = CType(results(1),cEvidKarta4)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopCtiEKdleID4Async(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ek As cEvidKarta4)
            Me.EzopCtiEKdleID4Async(Session, id, ek, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiEKdleID4Async(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ek As cEvidKarta4, ByVal userState As Object)
            If (Me.EzopCtiEKdleID4OperationCompleted Is Nothing) Then
                Me.EzopCtiEKdleID4OperationCompleted = AddressOf Me.OnEzopCtiEKdleID4OperationCompleted
            End If
            ' The cEvidKarta4 from the reply reaches handlers through EzopCtiEKdleID4Completed.
            Me.InvokeAsync("EzopCtiEKdleID4", New Object() {Session, id, ek}, Me.EzopCtiEKdleID4OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiEKdleID4OperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.EzopCtiEKdleID4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiEKdleID4Completed(Me, New EzopCtiEKdleID4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiStavEKdleID", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiStavEKdleID(ByVal Session As CEzopSession, ByVal id As Integer, ByRef ek As cEvidKartaStav) As cResult
            ' Same shape again, with the ByRef argument typed cEvidKartaStav.
            Dim results() As Object = Me.Invoke("EzopCtiStavEKdleID", New Object() {Session, id, ek})
            ' Replaces the caller's reference with the deserialized cEvidKartaStav from index 1.
            ek = CType(results(1),cEvidKartaStav)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopCtiStavEKdleIDAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ek As cEvidKartaStav)
            Me.EzopCtiStavEKdleIDAsync(Session, id, ek, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiStavEKdleIDAsync(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ek As cEvidKartaStav, ByVal userState As Object)
            If (Me.EzopCtiStavEKdleIDOperationCompleted Is Nothing) Then
                Me.EzopCtiStavEKdleIDOperationCompleted = AddressOf Me.OnEzopCtiStavEKdleIDOperationCompleted
            End If
            ' The cEvidKartaStav from the reply reaches handlers through
            ' EzopCtiStavEKdleIDCompleted.
            Me.InvokeAsync("EzopCtiStavEKdleID", New Object() {Session, id, ek}, Me.EzopCtiStavEKdleIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiStavEKdleIDOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.EzopCtiStavEKdleIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiStavEKdleIDCompleted(Me, New EzopCtiStavEKdleIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiObsahSpisudleID2", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiObsahSpisudleID2(ByVal Session As CEzopSession, ByVal id As Integer, ByRef ObsahSpisu() As cEvidKarta) As cResult
            ' The ByRef argument is an array of cEvidKarta, so any array the caller passes in is
            ' serialized into the request element by element.
            Dim results() As Object = Me.Invoke("EzopCtiObsahSpisudleID2", New Object() {Session, id, ObsahSpisu})
            ' The caller's array is replaced by the one from the reply, whatever its length; if
            ' that element is Nothing the cast gives Nothing, so check before iterating.
            ObsahSpisu = CType(results(1),cEvidKarta())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state; the array passed in is only sent.
        ''' </summary>
        Public Overloads Sub EzopCtiObsahSpisudleID2Async(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ObsahSpisu() As cEvidKarta)
            Me.EzopCtiObsahSpisudleID2Async(Session, id, ObsahSpisu, Nothing)
        End Sub
        
        Public Overloads Sub EzopCtiObsahSpisudleID2Async(ByVal Session As CEzopSession, ByVal id As Integer, ByVal ObsahSpisu() As cEvidKarta, ByVal userState As Object)
            ' Binds the callback once and reuses it for later asynchronous calls of this
            ' operation.
            If (Me.EzopCtiObsahSpisudleID2OperationCompleted Is Nothing) Then
                Me.EzopCtiObsahSpisudleID2OperationCompleted = AddressOf Me.OnEzopCtiObsahSpisudleID2OperationCompleted
            End If
            ' As with the other operations, the reply array and this userState are handed to the
            ' bound callback once the call ends.
            Me.InvokeAsync("EzopCtiObsahSpisudleID2", New Object() {Session, id, ObsahSpisu}, Me.EzopCtiObsahSpisudleID2OperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
