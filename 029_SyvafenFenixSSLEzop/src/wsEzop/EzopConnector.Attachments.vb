' Calls remote SOAP operations over HTTP through the inherited client protocol, and offers each
' operation in a blocking form and a non-blocking form that share one wire contract. The blocking
' form passes its arguments, in declaration order, to Invoke and unpacks the object array that
' comes back: element 0 is the cResult reply, and any later elements are the ByRef values in
' parameter order. The non-blocking form hands the same argument array to InvokeAsync along with a
' completion delegate, which is created once per client instance and kept in a field. When the
' reply arrives, that delegate raises the matching Completed event with the results, error,
' cancellation flag and caller state.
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
        ''' Document/literal, wrapped style: the request body is one element named after the
        ''' operation, with each argument as a child element in the given namespace, and the reply
        ''' is unwrapped the same way. The action string goes into the SOAP header and must match
        ''' what the service expects, so it cannot be renamed on this side alone. The byte array is
        ''' marked base64Binary, so its content travels as base64 text inside the element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejPrilohu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejPrilohu(ByVal Session As CEzopSession, ByVal idDokument As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByVal soubor As String) As cResult
            ' Invoke finds this method's metadata by the name string, so the literal must stay
            ' identical to the method name. A mismatch fails only at run time. A SOAP fault or a
            ' transport error is thrown here as an exception rather than being returned inside
            ' cResult.
            Dim results() As Object = Me.Invoke("EzopPridejPrilohu", New Object() {Session, idDokument, dataX, soubor})
            ' There are no ByRef parameters, so the reply array carries only the return value. It
            ' is already deserialized as cResult, and CType only narrows Object to that declared
            ' type.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion event cannot tell this call apart from
        ''' other calls to the same operation.
        ''' </summary>
        Public Overloads Sub EzopPridejPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal dataX() As Byte, ByVal soubor As String)
            Me.EzopPridejPrilohuAsync(Session, idDokument, dataX, soubor, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives only through the EzopPridejPrilohuCompleted event.
        ''' The base class tracks pending calls by userState. Overlapping calls need distinct
        ''' non-Nothing states to be told apart, and a non-Nothing state that is still in use by a
        ''' pending call is rejected.
        ''' </summary>
        Public Overloads Sub EzopPridejPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal dataX() As Byte, ByVal soubor As String, ByVal userState As Object)
            ' The delegate is created on first use and cached in the field, so later calls reuse
            ' one instance instead of allocating a new one each time.
            If (Me.EzopPridejPrilohuOperationCompleted Is Nothing) Then
                Me.EzopPridejPrilohuOperationCompleted = AddressOf Me.OnEzopPridejPrilohuOperationCompleted
            End If
            ' The base class serializes the argument array against the synchronous method's
            ' signature, looked up by this name, so the order must match EzopPridejPrilohu's
            ' parameters. The callback is posted through the synchronization context captured at
            ' this call, so in a UI application it runs on the thread that started the call.
            Me.InvokeAsync("EzopPridejPrilohu", New Object() {Session, idDokument, dataX, soubor}, Me.EzopPridejPrilohuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Only InvokeAsync is given this delegate, so arg is always the base class's
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnEzopPridejPrilohuOperationCompleted(ByVal arg As Object)
            ' EzopPridejPrilohuCompletedEvent is the hidden backing field VB creates for the
            ' event, and it is Nothing when no handler is attached. In that case no event args are
            ' built, and the reply, including any error, is dropped silently.
            If (Not (Me.EzopPridejPrilohuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged, so a failed or
                ' cancelled call still raises the event, with Error or Cancelled set.
                RaiseEvent EzopPridejPrilohuCompleted(Me, New EzopPridejPrilohuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same four arguments in the same order as EzopPridejPrilohu and returns only a
        ''' cResult. On the wire the two differ only in operation name and action, so any difference
        ''' in effect is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejNeboNahradPrilohu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejNeboNahradPrilohu(ByVal Session As CEzopSession, ByVal idDokument As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByVal soubor As String) As cResult
            ' Exceptions from Invoke reach the caller unchanged; nothing here retries or wraps
            ' them.
            Dim results() As Object = Me.Invoke("EzopPridejNeboNahradPrilohu", New Object() {Session, idDokument, dataX, soubor})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopPridejNeboNahradPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal dataX() As Byte, ByVal soubor As String)
            ' Forwards with a Nothing state; handlers then see Nothing in UserState.
            Me.EzopPridejNeboNahradPrilohuAsync(Session, idDokument, dataX, soubor, Nothing)
        End Sub
        
        ''' <summary>
        ''' The array built here must list the arguments in the same order as the synchronous
        ''' signature, because the base class pairs them by position with that method's parameters.
        ''' </summary>
        Public Overloads Sub EzopPridejNeboNahradPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal dataX() As Byte, ByVal soubor As String, ByVal userState As Object)
            If (Me.EzopPridejNeboNahradPrilohuOperationCompleted Is Nothing) Then
                Me.EzopPridejNeboNahradPrilohuOperationCompleted = AddressOf Me.OnEzopPridejNeboNahradPrilohuOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejNeboNahradPrilohu", New Object() {Session, idDokument, dataX, soubor}, Me.EzopPridejNeboNahradPrilohuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejNeboNahradPrilohuOperationCompleted(ByVal arg As Object)
            ' Without a subscribed handler the call still runs on the service, but its cResult is
            ' never seen.
            If (Not (Me.EzopPridejNeboNahradPrilohuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejNeboNahradPrilohuCompleted(Me, New EzopPridejNeboNahradPrilohuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' uidPrilohaNova is ByRef, so wrapped style treats it as in/out. The caller's current
        ''' value is sent in the request, and the service's value replaces it from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopNastavPrilohuJakoHlavniElektronickyDokument", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopNastavPrilohuJakoHlavniElektronickyDokument(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uidPriloha As String, ByRef uidPrilohaNova As String) As cResult
            Dim results() As Object = Me.Invoke("EzopNastavPrilohuJakoHlavniElektronickyDokument", New Object() {Session, idDokument, uidPriloha, uidPrilohaNova})
            ' Only ByRef parameters come back after the return value. Here that is one string, so
            ' the reply array is {cResult, String} and the string sits at index 1.
            uidPrilohaNova = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Takes uidPrilohaNova ByVal: the value is only sent, and the new one is available only
        ''' from the completed event's results.
        ''' </summary>
        Public Overloads Sub EzopNastavPrilohuJakoHlavniElektronickyDokumentAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uidPriloha As String, ByVal uidPrilohaNova As String)
            Me.EzopNastavPrilohuJakoHlavniElektronickyDokumentAsync(Session, idDokument, uidPriloha, uidPrilohaNova, Nothing)
        End Sub
        
        Public Overloads Sub EzopNastavPrilohuJakoHlavniElektronickyDokumentAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uidPriloha As String, ByVal uidPrilohaNova As String, ByVal userState As Object)
            If (Me.EzopNastavPrilohuJakoHlavniElektronickyDokumentOperationCompleted Is Nothing) Then
                Me.EzopNastavPrilohuJakoHlavniElektronickyDokumentOperationCompleted = AddressOf Me.OnEzopNastavPrilohuJakoHlavniElektronickyDokumentOperationCompleted
            End If
            ' The four-element array mirrors the synchronous call, including the in/out string,
            ' which the request needs even when its value is Nothing.
            Me.InvokeAsync("EzopNastavPrilohuJakoHlavniElektronickyDokument", New Object() {Session, idDokument, uidPriloha, uidPrilohaNova}, Me.EzopNastavPrilohuJakoHlavniElektronickyDokumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopNastavPrilohuJakoHlavniElektronickyDokumentOperationCompleted(ByVal arg As Object)
            ' Checking the backing field avoids the cast and allocation when nobody listens.
            If (Not (Me.EzopNastavPrilohuJakoHlavniElektronickyDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopNastavPrilohuJakoHlavniElektronickyDokumentCompleted(Me, New EzopNastavPrilohuJakoHlavniElektronickyDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' datax is ByRef, so the caller's array is also serialized into the request as base64
        ''' before the reply replaces it. A large buffer passed in therefore enlarges the request as
        ''' well.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiPrilohu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiPrilohu(ByVal Session As CEzopSession, ByVal idDokument As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte) As cResult
            Dim results() As Object = Me.Invoke("EzopCtiPrilohu", New Object() {Session, idDokument, datax})
            ' The reference is replaced, not filled in place. Other variables that still point to
            ' the caller's original array keep its old content.
            datax = CType(results(1),Byte())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The array passed here is only uploaded; the downloaded bytes come back through the
        ''' event's results.
        ''' </summary>
        Public Overloads Sub EzopCtiPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal datax() As Byte)
            Me.EzopCtiPrilohuAsync(Session, idDokument, datax, Nothing)
        End Sub
        
        ''' <summary>
        ''' Three arguments, matching the synchronous call's order: session, document id, byte
        ''' array.
        ''' </summary>
        Public Overloads Sub EzopCtiPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal datax() As Byte, ByVal userState As Object)
            If (Me.EzopCtiPrilohuOperationCompleted Is Nothing) Then
                Me.EzopCtiPrilohuOperationCompleted = AddressOf Me.OnEzopCtiPrilohuOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiPrilohu", New Object() {Session, idDokument, datax}, Me.EzopCtiPrilohuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiPrilohuOperationCompleted(ByVal arg As Object)
            ' Handlers receive the raw result objects, so any unpacking of the byte array happens
            ' in the event args type.
            If (Not (Me.EzopCtiPrilohuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiPrilohuCompleted(Me, New EzopCtiPrilohuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two ByRef parameters: the reply array is {cResult, Byte(), String}. For example,
        ''' results(1) goes to datax and results(2) to Nazev. Adding another ByRef parameter before
        ''' Nazev would shift Nazev to index 3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiPrilohusNazvem", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiPrilohusNazvem(ByVal Session As CEzopSession, ByVal idDokument As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef Nazev As String) As cResult
            Dim results() As Object = Me.Invoke("EzopCtiPrilohusNazvem", New Object() {Session, idDokument, datax, Nazev})
            ' The byte array is assigned before the name. Both come from the same reply, so the
            ' order of these two lines does not change the outcome.
            datax = CType(results(1),Byte())
            Nazev = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Both datax and Nazev are sent as given, and the returned values appear only in the
        ''' event.
        ''' </summary>
        Public Overloads Sub EzopCtiPrilohusNazvemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal datax() As Byte, ByVal Nazev As String)
            Me.EzopCtiPrilohusNazvemAsync(Session, idDokument, datax, Nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passes datax and Nazev in the order Invoke expects, so that index 1 and index 2 of the
        ''' reply line up with them in the event args.
        ''' </summary>
        Public Overloads Sub EzopCtiPrilohusNazvemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal datax() As Byte, ByVal Nazev As String, ByVal userState As Object)
            If (Me.EzopCtiPrilohusNazvemOperationCompleted Is Nothing) Then
                Me.EzopCtiPrilohusNazvemOperationCompleted = AddressOf Me.OnEzopCtiPrilohusNazvemOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiPrilohusNazvem", New Object() {Session, idDokument, datax, Nazev}, Me.EzopCtiPrilohusNazvemOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiPrilohusNazvemOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiPrilohusNazvemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiPrilohusNazvemCompleted(Me, New EzopCtiPrilohusNazvemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends prilohy with the request and overwrites it with the reply. The string is copied as
        ''' received, with no parsing or splitting here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezNazevPriloha", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezNazevPriloha(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByRef prilohy As String) As cResult
            Dim results() As Object = Me.Invoke("EzopSezNazevPriloha", New Object() {Session, idDokument, prilohy})
            ' results(1) is the only ByRef value; a Nothing reply element leaves prilohy as
            ' Nothing.
            prilohy = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' prilohy is ByVal here, so the caller's variable is never updated; read the value from
        ''' the event's results.
        ''' </summary>
        Public Overloads Sub EzopSezNazevPrilohaAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal prilohy As String)
            Me.EzopSezNazevPrilohaAsync(Session, idDokument, prilohy, Nothing)
        End Sub
        
        Public Overloads Sub EzopSezNazevPrilohaAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal prilohy As String, ByVal userState As Object)
            If (Me.EzopSezNazevPrilohaOperationCompleted Is Nothing) Then
                Me.EzopSezNazevPrilohaOperationCompleted = AddressOf Me.OnEzopSezNazevPrilohaOperationCompleted
            End If
            ' Three arguments, in the synchronous order.
            Me.InvokeAsync("EzopSezNazevPriloha", New Object() {Session, idDokument, prilohy}, Me.EzopSezNazevPrilohaOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezNazevPrilohaOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSezNazevPrilohaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezNazevPrilohaCompleted(Me, New EzopSezNazevPrilohaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature and reply shape as EzopSezNazevPriloha. Only the operation name and
        ''' action differ, so the format of the returned string is defined by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSezNazevPrilohaSUID", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSezNazevPrilohaSUID(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByRef prilohy As String) As cResult
            Dim results() As Object = Me.Invoke("EzopSezNazevPrilohaSUID", New Object() {Session, idDokument, prilohy})
            ' Index 1 again holds the single ByRef string.
            prilohy = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopSezNazevPrilohaSUIDAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal prilohy As String)
            Me.EzopSezNazevPrilohaSUIDAsync(Session, idDokument, prilohy, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares no state with the EzopSezNazevPriloha pair: each operation has its own cached
        ''' delegate and its own event.
        ''' </summary>
        Public Overloads Sub EzopSezNazevPrilohaSUIDAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal prilohy As String, ByVal userState As Object)
            If (Me.EzopSezNazevPrilohaSUIDOperationCompleted Is Nothing) Then
                Me.EzopSezNazevPrilohaSUIDOperationCompleted = AddressOf Me.OnEzopSezNazevPrilohaSUIDOperationCompleted
            End If
            Me.InvokeAsync("EzopSezNazevPrilohaSUID", New Object() {Session, idDokument, prilohy}, Me.EzopSezNazevPrilohaSUIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSezNazevPrilohaSUIDOperationCompleted(ByVal arg As Object)
            ' A handler attached only to EzopSezNazevPrilohaCompleted does not see this
            ' operation's replies.
            If (Not (Me.EzopSezNazevPrilohaSUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopSezNazevPrilohaSUIDCompleted(Me, New EzopSezNazevPrilohaSUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six arguments. uid is ByRef, while typdokumentu, which follows it, is only sent. The
        ''' reply therefore has two elements: cResult at 0 and uid at 1, even though uid is the
        ''' fifth parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDalsiPrilohuMA", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohuMA(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String, ByVal typdokumentu As String) As cResult
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohuMA", New Object() {Session, idDokument, nazev, dataX, uid, typdokumentu})
            ' The index counts only ByRef parameters, not their position in the parameter list:
            ' uid is parameter five but result one.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' uid is passed ByVal, so a value supplied here is only sent; the assigned value arrives
        ''' through the event.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohuMAAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal typdokumentu As String)
            Me.EzopPridejDalsiPrilohuMAAsync(Session, idDokument, nazev, dataX, uid, typdokumentu, Nothing)
        End Sub
        
        Public Overloads Sub EzopPridejDalsiPrilohuMAAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal typdokumentu As String, ByVal userState As Object)
            If (Me.EzopPridejDalsiPrilohuMAOperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohuMAOperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohuMAOperationCompleted
            End If
            ' The order session, id, name, bytes, uid, type must match the synchronous signature
            ' exactly, or the values are serialized under the wrong element names.
            Me.InvokeAsync("EzopPridejDalsiPrilohuMA", New Object() {Session, idDokument, nazev, dataX, uid, typdokumentu}, Me.EzopPridejDalsiPrilohuMAOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejDalsiPrilohuMAOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDalsiPrilohuMACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohuMACompleted(Me, New EzopPridejDalsiPrilohuMACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identifies the target by a barcode string instead of an Integer id. iddokumentELO is a
        ''' Long, so it is serialized as a 64-bit integer, unlike the Integer idDokument used by the
        ''' other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDokumentDleBarCode", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDokumentDleBarCode(ByVal Session As CEzopSession, ByVal Barcode As String, ByVal iddokumentELO As Long) As cResult
            ' Nothing is ByRef, so only results(0) is read.
            Dim results() As Object = Me.Invoke("EzopPridejDokumentDleBarCode", New Object() {Session, Barcode, iddokumentELO})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing state, like the other short overloads.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentDleBarCodeAsync(ByVal Session As CEzopSession, ByVal Barcode As String, ByVal iddokumentELO As Long)
            Me.EzopPridejDokumentDleBarCodeAsync(Session, Barcode, iddokumentELO, Nothing)
        End Sub
        
        Public Overloads Sub EzopPridejDokumentDleBarCodeAsync(ByVal Session As CEzopSession, ByVal Barcode As String, ByVal iddokumentELO As Long, ByVal userState As Object)
            If (Me.EzopPridejDokumentDleBarCodeOperationCompleted Is Nothing) Then
                Me.EzopPridejDokumentDleBarCodeOperationCompleted = AddressOf Me.OnEzopPridejDokumentDleBarCodeOperationCompleted
            End If
            ' The Long is boxed into the object array; changing it to Integer would change the
            ' serialized schema type.
            Me.InvokeAsync("EzopPridejDokumentDleBarCode", New Object() {Session, Barcode, iddokumentELO}, Me.EzopPridejDokumentDleBarCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejDokumentDleBarCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDokumentDleBarCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDokumentDleBarCodeCompleted(Me, New EzopPridejDokumentDleBarCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as EzopPridejDokumentDleBarCode with a trailing nazev string, sent as its own
        ''' element after iddokumentELO.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDokumentDleBarCodesNazvem", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDokumentDleBarCodesNazvem(ByVal Session As CEzopSession, ByVal Barcode As String, ByVal iddokumentELO As Long, ByVal nazev As String) As cResult
            ' Four arguments in declaration order; the reply has only the cResult.
            Dim results() As Object = Me.Invoke("EzopPridejDokumentDleBarCodesNazvem", New Object() {Session, Barcode, iddokumentELO, nazev})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopPridejDokumentDleBarCodesNazvemAsync(ByVal Session As CEzopSession, ByVal Barcode As String, ByVal iddokumentELO As Long, ByVal nazev As String)
            Me.EzopPridejDokumentDleBarCodesNazvemAsync(Session, Barcode, iddokumentELO, nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps nazev last in the array so that it matches the synchronous signature.
        ''' </summary>
        Public Overloads Sub EzopPridejDokumentDleBarCodesNazvemAsync(ByVal Session As CEzopSession, ByVal Barcode As String, ByVal iddokumentELO As Long, ByVal nazev As String, ByVal userState As Object)
            If (Me.EzopPridejDokumentDleBarCodesNazvemOperationCompleted Is Nothing) Then
                Me.EzopPridejDokumentDleBarCodesNazvemOperationCompleted = AddressOf Me.OnEzopPridejDokumentDleBarCodesNazvemOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDokumentDleBarCodesNazvem", New Object() {Session, Barcode, iddokumentELO, nazev}, Me.EzopPridejDokumentDleBarCodesNazvemOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejDokumentDleBarCodesNazvemOperationCompleted(ByVal arg As Object)
            ' Each operation has its own backing field, so subscribing here does not affect the
            ' other barcode operation.
            If (Not (Me.EzopPridejDokumentDleBarCodesNazvemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDokumentDleBarCodesNazvemCompleted(Me, New EzopPridejDokumentDleBarCodesNazvemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends name and bytes, and receives the uid assigned by the service through the ByRef
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDalsiPrilohu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String) As cResult
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu", New Object() {Session, idDokument, nazev, dataX, uid})
            ' The caller's uid value is also sent in the request, so a stale value from an earlier
            ' call travels with this one.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' uid is ByVal here; the returned identifier is only in the event's results at index 1.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String)
            Me.EzopPridejDalsiPrilohuAsync(Session, idDokument, nazev, dataX, uid, Nothing)
        End Sub
        
        Public Overloads Sub EzopPridejDalsiPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal userState As Object)
            If (Me.EzopPridejDalsiPrilohuOperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohuOperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohuOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDalsiPrilohu", New Object() {Session, idDokument, nazev, dataX, uid}, Me.EzopPridejDalsiPrilohuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejDalsiPrilohuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDalsiPrilohuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohuCompleted(Me, New EzopPridejDalsiPrilohuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical signature and reply shape to EzopPridejDalsiPrilohu. The digit is part of the
        ''' operation name and action, so switching between the two only changes which service
        ''' operation runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDalsiPrilohu3", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu3(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String) As cResult
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu3", New Object() {Session, idDokument, nazev, dataX, uid})
            ' results(1) holds uid, as in EzopPridejDalsiPrilohu.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopPridejDalsiPrilohu3Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String)
            Me.EzopPridejDalsiPrilohu3Async(Session, idDokument, nazev, dataX, uid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has its own cached delegate and event, separate from the unnumbered variant's.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu3Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal userState As Object)
            If (Me.EzopPridejDalsiPrilohu3OperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohu3OperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohu3OperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDalsiPrilohu3", New Object() {Session, idDokument, nazev, dataX, uid}, Me.EzopPridejDalsiPrilohu3OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejDalsiPrilohu3OperationCompleted(ByVal arg As Object)
            ' Replies are raised only on EzopPridejDalsiPrilohu3Completed, never on the unnumbered
            ' variant's event.
            If (Not (Me.EzopPridejDalsiPrilohu3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohu3Completed(Me, New EzopPridejDalsiPrilohu3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds JakoHlavniDokument, a Boolean sent after uid as true or false text. It is
        ''' request-only, so the reply still has two elements, with uid at index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopPridejDalsiPrilohu4", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu4(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String, ByVal JakoHlavniDokument As Boolean) As cResult
            ' Six arguments, with the Boolean boxed last.
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu4", New Object() {Session, idDokument, nazev, dataX, uid, JakoHlavniDokument})
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards a Nothing state; both uid and the Boolean are only sent.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu4Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal JakoHlavniDokument As Boolean)
            Me.EzopPridejDalsiPrilohu4Async(Session, idDokument, nazev, dataX, uid, JakoHlavniDokument, Nothing)
        End Sub
        
        ''' <summary>
        ''' Stores the completion delegate in this operation's field and starts the call. The reply
        ''' is then raised through whatever that delegate points to.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu4Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal JakoHlavniDokument As Boolean, ByVal userState As Object)
            If (Me.EzopPridejDalsiPrilohu4OperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohu4OperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohu4OperationCompleted
            End If
            ' The argument order must match EzopPridejDalsiPrilohu4's parameters, with
            ' JakoHlavniDokument after uid, since the base class pairs the values by position.
            Me.InvokeAsync("EzopPridejDalsiPrilohu4", New Object() {Session, idDokument, nazev, dataX, uid, JakoHlavniDokument}, Me.EzopPridejDalsiPrilohu4OperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
