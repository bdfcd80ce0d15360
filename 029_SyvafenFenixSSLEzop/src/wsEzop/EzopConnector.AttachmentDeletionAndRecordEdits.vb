' Exposes remote SOAP operations as typed client calls on a SoapHttpClientProtocol subclass, most
' of them in both a blocking form and an event-based asynchronous form. A blocking method packs
' its arguments into an object array in signature order, calls Invoke with its own method name,
' and unpacks the returned array: slot 0 is the cResult, and any later slots hold ByRef values in
' parameter order, which overwrite the caller's variables. Each asynchronous pair has a short
' overload that passes Nothing as user state to a full overload. The full overload creates its
' completion callback once, keeps it in a field and hands it to InvokeAsync. When the call
' finishes, the matching On...OperationCompleted handler wraps the library's
' InvokeCompletedEventArgs in an operation-specific args object and raises the event only if a
' handler is attached.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for an asynchronous call. InvokeAsync passes the outcome as a plain
        ''' Object, so it is cast back to InvokeCompletedEventArgs before use.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohuDleUIDOperationCompleted(ByVal arg As Object)
            ' Visual Basic keeps an event's handlers in a hidden ...Event field, which is Nothing
            ' while no handler is attached, so this check skips building args that no one would
            ' receive.
            If (Not (Me.EzopCtiDalsiPrilohuDleUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. After a fault or
                ' a cancellation, Error or Cancelled is set, so a handler should check them before
                ' trusting any result.
                RaiseEvent EzopCtiDalsiPrilohuDleUIDCompleted(Me, New EzopCtiDalsiPrilohuDleUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped: the request body is one element named after the operation,
        ''' with a child element per parameter, and the first string is sent as the SOAPAction
        ''' header. Invoke finds this attribute by the method name, so renaming the function breaks
        ''' every Invoke or InvokeAsync call that still passes the old name. The base64Binary
        ''' DataType on datax makes the byte array travel as base64 text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiDalsiPrilohuDleUIDsNazvem", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohuDleUIDsNazvem(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String) As cResult
            ' Invoke maps the array onto this method's parameters by position, so the order must
            ' match the signature. datax and nazev are ByRef, so their current values are sent as
            ' well.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohuDleUIDsNazvem", New Object() {Session, idDokument, uid, datax, nazev})
            ' The ByRef values follow the return value in signature order, so datax comes back in
            ' slot 1 and replaces the caller's array.
            datax = CType(results(1),Byte())
            nazev = CType(results(2),String)
            ' The cResult is read last, after both ByRef outputs have been written back, although
            ' it sits first in the array.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so completion events for calls started through this
        ''' overload cannot be told apart by their state.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuDleUIDsNazvemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, ByVal datax() As Byte, ByVal nazev As String)
            Me.EzopCtiDalsiPrilohuDleUIDsNazvemAsync(Session, idDokument, uid, datax, nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' Here datax and nazev are ByVal. The returned data and name are never written back to the
        ''' caller's variables; they arrive only in the completed event's results, in the same slot
        ''' order as the blocking call.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuDleUIDsNazvemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, ByVal datax() As Byte, ByVal nazev As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and reused for every
            ' later one, so one handler method serves all calls of this operation.
            If (Me.EzopCtiDalsiPrilohuDleUIDsNazvemOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohuDleUIDsNazvemOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohuDleUIDsNazvemOperationCompleted
            End If
            ' Uses the same name string and argument order as the blocking call, because
            ' InvokeAsync looks up the same attributed method. It returns at once, and the outcome
            ' reaches the handler through the synchronization context captured when the call
            ' started.
            Me.InvokeAsync("EzopCtiDalsiPrilohuDleUIDsNazvem", New Object() {Session, idDokument, uid, datax, nazev}, Me.EzopCtiDalsiPrilohuDleUIDsNazvemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the completed event for this operation. Its Results array has the cResult, then
        ''' the data, then the name, matching the slots that the blocking call reads.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohuDleUIDsNazvemOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohuDleUIDsNazvemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohuDleUIDsNazvemCompleted(Me, New EzopCtiDalsiPrilohuDleUIDsNazvemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' There are no ByRef parameters, so the response array has only the cResult, in slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSmazPrilohuDleUID", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSmazPrilohuDleUID(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String) As cResult
            ' idDokument and uid go out in this order after the session. Swapping them in the
            ' array would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("EzopSmazPrilohuDleUID", New Object() {Session, idDokument, uid})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopSmazPrilohuDleUIDAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String)
            Me.EzopSmazPrilohuDleUIDAsync(Session, idDokument, uid, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the event args, so one handler can match each result
        ''' to the call that started it.
        ''' </summary>
        Public Overloads Sub EzopSmazPrilohuDleUIDAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, ByVal userState As Object)
            ' This is the same lazy set-up as the other operations: the field stays Nothing until
            ' the first asynchronous call of this operation.
            If (Me.EzopSmazPrilohuDleUIDOperationCompleted Is Nothing) Then
                Me.EzopSmazPrilohuDleUIDOperationCompleted = AddressOf Me.OnEzopSmazPrilohuDleUIDOperationCompleted
            End If
            ' If the server faults, no exception is thrown here; the fault is carried into the
            ' completed event's Error property instead.
            Me.InvokeAsync("EzopSmazPrilohuDleUID", New Object() {Session, idDokument, uid}, Me.EzopSmazPrilohuDleUIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSmazPrilohuDleUIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSmazPrilohuDleUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args are built from the raw invoke outcome. Slot 0 of Results holds
                ' the cResult, as in the blocking form.
                RaiseEvent EzopSmazPrilohuDleUIDCompleted(Me, New EzopSmazPrilohuDleUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session and a document id. Invoke throws on a transport failure or a SOAP
        ''' fault, so in those cases a blocking caller gets an exception, not a cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopSmazPrilohy", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopSmazPrilohy(ByVal Session As CEzopSession, ByVal idDokument As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopSmazPrilohy", New Object() {Session, idDokument})
            ' CType converts the deserialized object to cResult. If the response element was
            ' empty, the slot is Nothing and so is the return value.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Short form of the asynchronous call. It relies on the full overload for delegate set-up.
        ''' </summary>
        Public Overloads Sub EzopSmazPrilohyAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer)
            Me.EzopSmazPrilohyAsync(Session, idDokument, Nothing)
        End Sub
        
        Public Overloads Sub EzopSmazPrilohyAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal userState As Object)
            ' If several calls start before any completes, they share this one delegate. Each
            ' completion is told apart only by the user state carried in its args.
            If (Me.EzopSmazPrilohyOperationCompleted Is Nothing) Then
                Me.EzopSmazPrilohyOperationCompleted = AddressOf Me.OnEzopSmazPrilohyOperationCompleted
            End If
            ' The argument array must list the session and idDokument in the same order as the
            ' blocking EzopSmazPrilohy signature.
            Me.InvokeAsync("EzopSmazPrilohy", New Object() {Session, idDokument}, Me.EzopSmazPrilohyOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopSmazPrilohyOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopSmazPrilohyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Cancelled flag from the invoke outcome is passed on, so a handler can tell a
                ' call cancelled through the protocol's cancel mechanism from a finished one.
                RaiseEvent EzopSmazPrilohyCompleted(Me, New EzopSmazPrilohyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PocetPriloh is ByRef: the caller's current value is sent with the request and replaced
        ''' by the server's value. For example, a caller holding 0 whose response carries 3 ends
        ''' with PocetPriloh = 3, and the cResult is then returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiPocetDalsichPriloh", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiPocetDalsichPriloh(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByRef PocetPriloh As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopCtiPocetDalsichPriloh", New Object() {Session, idDokument, PocetPriloh})
            ' The count is slot 1, the only ByRef value. It is written back before the return so
            ' the caller sees it together with the cResult.
            PocetPriloh = CType(results(1),Integer)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' PocetPriloh is ByVal here, so the value passed in is only sent with the request. The
        ''' returned count reaches the caller only through the completed event's results.
        ''' </summary>
        Public Overloads Sub EzopCtiPocetDalsichPrilohAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal PocetPriloh As Integer)
            Me.EzopCtiPocetDalsichPrilohAsync(Session, idDokument, PocetPriloh, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is set up once and then reused, as in every other full asynchronous
        ''' overload of this class.
        ''' </summary>
        Public Overloads Sub EzopCtiPocetDalsichPrilohAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal PocetPriloh As Integer, ByVal userState As Object)
            If (Me.EzopCtiPocetDalsichPrilohOperationCompleted Is Nothing) Then
                Me.EzopCtiPocetDalsichPrilohOperationCompleted = AddressOf Me.OnEzopCtiPocetDalsichPrilohOperationCompleted
            End If
            ' Sends the session, idDokument and the given PocetPriloh, in signature order, so the
            ' server sees the same element layout as in the blocking call.
            Me.InvokeAsync("EzopCtiPocetDalsichPriloh", New Object() {Session, idDokument, PocetPriloh}, Me.EzopCtiPocetDalsichPrilohOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiPocetDalsichPrilohOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiPocetDalsichPrilohCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The count the server returns sits in Results slot 1, after the cResult.
                RaiseEvent EzopCtiPocetDalsichPrilohCompleted(Me, New EzopCtiPocetDalsichPrilohCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two ByRef outputs come back: an Integer count in slot 1 and a cPriloha array in slot 2.
        ''' The two are returned as separate values, and nothing here ties the count to the array's
        ''' length.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopCtiPocetPrilohSNazevem", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiPocetPrilohSNazevem(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByRef PocetPriloh As Integer, ByRef Prilohy() As cPriloha) As cResult
            ' Both the count and the caller's current array are sent with the request, because
            ' ByRef parameters are serialized as inputs too.
            Dim results() As Object = Me.Invoke("EzopCtiPocetPrilohSNazevem", New Object() {Session, idDokument, PocetPriloh, Prilohy})
            PocetPriloh = CType(results(1),Integer)
            ' The caller's array reference is replaced by the deserialized array; the original
            ' array object is not modified in place.
            Prilohy = CType(results(2),cPriloha())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The count and the array are ByVal in this form, so neither is written back. Both results
        ''' come only through the completed event.
        ''' </summary>
        Public Overloads Sub EzopCtiPocetPrilohSNazevemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal PocetPriloh As Integer, ByVal Prilohy() As cPriloha)
            Me.EzopCtiPocetPrilohSNazevemAsync(Session, idDokument, PocetPriloh, Prilohy, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument array holds four values, so Results in the completion handler has three
        ''' slots: the cResult, the count and the array.
        ''' </summary>
        Public Overloads Sub EzopCtiPocetPrilohSNazevemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal PocetPriloh As Integer, ByVal Prilohy() As cPriloha, ByVal userState As Object)
            If (Me.EzopCtiPocetPrilohSNazevemOperationCompleted Is Nothing) Then
                Me.EzopCtiPocetPrilohSNazevemOperationCompleted = AddressOf Me.OnEzopCtiPocetPrilohSNazevemOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiPocetPrilohSNazevem", New Object() {Session, idDokument, PocetPriloh, Prilohy}, Me.EzopCtiPocetPrilohSNazevemOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopCtiPocetPrilohSNazevemOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiPocetPrilohSNazevemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the count and the array exactly as the response carried
                ' them; no extra conversion happens before the event is raised.
                RaiseEvent EzopCtiPocetPrilohSNazevemCompleted(Me, New EzopCtiPocetPrilohSNazevemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an Integer id and a string after the session. There are no ByRef parameters, so
        ''' only the cResult comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZrusVyrizujiciho", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZrusVyrizujiciho(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal pracovnik As String) As cResult
            ' pracovnik is sent as given. A blocking call that faults throws instead of returning.
            Dim results() As Object = Me.Invoke("EzopZrusVyrizujiciho", New Object() {Session, idPisemnost, pracovnik})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Calls started here pass Nothing as user state. Use the longer overload when results must
        ''' be matched to callers.
        ''' </summary>
        Public Overloads Sub EzopZrusVyrizujicihoAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal pracovnik As String)
            Me.EzopZrusVyrizujicihoAsync(Session, idPisemnost, pracovnik, Nothing)
        End Sub
        
        Public Overloads Sub EzopZrusVyrizujicihoAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal pracovnik As String, ByVal userState As Object)
            If (Me.EzopZrusVyrizujicihoOperationCompleted Is Nothing) Then
                Me.EzopZrusVyrizujicihoOperationCompleted = AddressOf Me.OnEzopZrusVyrizujicihoOperationCompleted
            End If
            ' The name string must equal the blocking method's name, or InvokeAsync cannot find
            ' its SOAP metadata.
            Me.InvokeAsync("EzopZrusVyrizujiciho", New Object() {Session, idPisemnost, pracovnik}, Me.EzopZrusVyrizujicihoOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZrusVyrizujicihoOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZrusVyrizujicihoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the completed event only when a subscriber exists. Otherwise the outcome
                ' is discarded.
                RaiseEvent EzopZrusVyrizujicihoCompleted(Me, New EzopZrusVyrizujicihoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session and idPisemnost, and returns the cResult from slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopDokumentVyjmoutZeSpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopDokumentVyjmoutZeSpisu(ByVal Session As CEzopSession, ByVal idPisemnost As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopDokumentVyjmoutZeSpisu", New Object() {Session, idPisemnost})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopDokumentVyjmoutZeSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer)
            ' Forwards to the full overload with a Nothing user state.
            Me.EzopDokumentVyjmoutZeSpisuAsync(Session, idPisemnost, Nothing)
        End Sub
        
        Public Overloads Sub EzopDokumentVyjmoutZeSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal userState As Object)
            If (Me.EzopDokumentVyjmoutZeSpisuOperationCompleted Is Nothing) Then
                Me.EzopDokumentVyjmoutZeSpisuOperationCompleted = AddressOf Me.OnEzopDokumentVyjmoutZeSpisuOperationCompleted
            End If
            ' The outcome is posted to OnEzopDokumentVyjmoutZeSpisuOperationCompleted through the
            ' stored delegate.
            Me.InvokeAsync("EzopDokumentVyjmoutZeSpisu", New Object() {Session, idPisemnost}, Me.EzopDokumentVyjmoutZeSpisuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopDokumentVyjmoutZeSpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopDokumentVyjmoutZeSpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopDokumentVyjmoutZeSpisuCompleted(Me, New EzopDokumentVyjmoutZeSpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' idPisemnost and idSpis are both Integer, so swapping them at a call site compiles and
        ''' sends without error. The server then receives each value under the other's element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopDokumentDoSpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopDokumentDoSpisu(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal idSpis As Integer) As cResult
            ' The array order idPisemnost, idSpis must stay aligned with the signature, or Invoke
            ' serializes the values against the wrong parameters.
            Dim results() As Object = Me.Invoke("EzopDokumentDoSpisu", New Object() {Session, idPisemnost, idSpis})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopDokumentDoSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal idSpis As Integer)
            Me.EzopDokumentDoSpisuAsync(Session, idPisemnost, idSpis, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload carries the same two ids plus userState, which is handed back in the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub EzopDokumentDoSpisuAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal idSpis As Integer, ByVal userState As Object)
            If (Me.EzopDokumentDoSpisuOperationCompleted Is Nothing) Then
                Me.EzopDokumentDoSpisuOperationCompleted = AddressOf Me.OnEzopDokumentDoSpisuOperationCompleted
            End If
            ' It returns before the server replies. Any failure appears later in the event args'
            ' Error, not as an exception here.
            Me.InvokeAsync("EzopDokumentDoSpisu", New Object() {Session, idPisemnost, idSpis}, Me.EzopDokumentDoSpisuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopDokumentDoSpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopDokumentDoSpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopDokumentDoSpisuCompleted(Me, New EzopDokumentDoSpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the folder id and the Vec string. No ByRef values come back, only the cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopEditSlozkaVec", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopEditSlozkaVec(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal Vec As String) As cResult
            Dim results() As Object = Me.Invoke("EzopEditSlozkaVec", New Object() {Session, idSpis, Vec})
            ' Results slot 0 is the only slot for this operation.
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopEditSlozkaVecAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal Vec As String)
            Me.EzopEditSlozkaVecAsync(Session, idSpis, Vec, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate field is tested for Nothing before assignment so it is created only once
        ''' per client instance.
        ''' </summary>
        Public Overloads Sub EzopEditSlozkaVecAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal Vec As String, ByVal userState As Object)
            If (Me.EzopEditSlozkaVecOperationCompleted Is Nothing) Then
                Me.EzopEditSlozkaVecOperationCompleted = AddressOf Me.OnEzopEditSlozkaVecOperationCompleted
            End If
            ' Uses the same name string as the blocking EzopEditSlozkaVec so both forms share one
            ' SOAP definition.
            Me.InvokeAsync("EzopEditSlozkaVec", New Object() {Session, idSpis, Vec}, Me.EzopEditSlozkaVecOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopEditSlozkaVecOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopEditSlozkaVecCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopEditSlozkaVecCompleted(Me, New EzopEditSlozkaVecCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EzopZamknoutEK and EzopOdemknoutEK differ only in action and name. Nothing in this
        ''' client enforces calling them in pairs or in any particular order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopZamknoutEK", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZamknoutEK(ByVal Session As CEzopSession, ByVal idSpis As Integer) As cResult
            ' Sends the session and idSpis, and returns the server's cResult unchanged.
            Dim results() As Object = Me.Invoke("EzopZamknoutEK", New Object() {Session, idSpis})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopZamknoutEKAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer)
            Me.EzopZamknoutEKAsync(Session, idSpis, Nothing)
        End Sub
        
        Public Overloads Sub EzopZamknoutEKAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal userState As Object)
            ' The delegate is created once, on the first asynchronous call of this operation.
            If (Me.EzopZamknoutEKOperationCompleted Is Nothing) Then
                Me.EzopZamknoutEKOperationCompleted = AddressOf Me.OnEzopZamknoutEKOperationCompleted
            End If
            Me.InvokeAsync("EzopZamknoutEK", New Object() {Session, idSpis}, Me.EzopZamknoutEKOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZamknoutEKOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZamknoutEKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args for this operation are built from the raw invoke outcome and
                ' raised only when a handler is attached.
                RaiseEvent EzopZamknoutEKCompleted(Me, New EzopZamknoutEKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as EzopZamknoutEK: a session and a folder id in, a cResult out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopOdemknoutEK", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopOdemknoutEK(ByVal Session As CEzopSession, ByVal idSpis As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopOdemknoutEK", New Object() {Session, idSpis})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopOdemknoutEKAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer)
            Me.EzopOdemknoutEKAsync(Session, idSpis, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same two inputs as the blocking call, plus userState for matching the
        ''' completion to this call.
        ''' </summary>
        Public Overloads Sub EzopOdemknoutEKAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal userState As Object)
            If (Me.EzopOdemknoutEKOperationCompleted Is Nothing) Then
                Me.EzopOdemknoutEKOperationCompleted = AddressOf Me.OnEzopOdemknoutEKOperationCompleted
            End If
            Me.InvokeAsync("EzopOdemknoutEK", New Object() {Session, idSpis}, Me.EzopOdemknoutEKOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopOdemknoutEKOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopOdemknoutEKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion for this operation is raised only when a handler is attached;
                ' otherwise the outcome is dropped.
                RaiseEvent EzopOdemknoutEKCompleted(Me, New EzopOdemknoutEKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the folder id and the Poznamka text, and returns only the cResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopEditSlozkaPoznamka", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopEditSlozkaPoznamka(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal Poznamka As String) As cResult
            Dim results() As Object = Me.Invoke("EzopEditSlozkaPoznamka", New Object() {Session, idSpis, Poznamka})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopEditSlozkaPoznamkaAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal Poznamka As String)
            Me.EzopEditSlozkaPoznamkaAsync(Session, idSpis, Poznamka, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sets up the shared completion delegate if needed, then starts the call without waiting.
        ''' </summary>
        Public Overloads Sub EzopEditSlozkaPoznamkaAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal Poznamka As String, ByVal userState As Object)
            If (Me.EzopEditSlozkaPoznamkaOperationCompleted Is Nothing) Then
                Me.EzopEditSlozkaPoznamkaOperationCompleted = AddressOf Me.OnEzopEditSlozkaPoznamkaOperationCompleted
            End If
            ' Passes the three values in signature order so the request elements match the
            ' blocking form.
            Me.InvokeAsync("EzopEditSlozkaPoznamka", New Object() {Session, idSpis, Poznamka}, Me.EzopEditSlozkaPoznamkaOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopEditSlozkaPoznamkaOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopEditSlozkaPoznamkaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopEditSlozkaPoznamkaCompleted(Me, New EzopEditSlozkaPoznamkaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five Integers follow the session, and Invoke maps them by position. For example, (s, 7,
        ''' 12, 3, 20, 1) sends idSpis 7, PocetListu 12, Pocetpriloh 3, PocetListuPriloh 20 and
        ''' PocetSvazku 1, while swapping any two in the array would send each value under the
        ''' other's element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopEditPocetListuAPriloh", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopEditPocetListuAPriloh(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal PocetListu As Integer, ByVal Pocetpriloh As Integer, ByVal PocetListuPriloh As Integer, ByVal PocetSvazku As Integer) As cResult
            ' The argument array must list all six values in exactly the order of the parameter
            ' list above.
            Dim results() As Object = Me.Invoke("EzopEditPocetListuAPriloh", New Object() {Session, idSpis, PocetListu, Pocetpriloh, PocetListuPriloh, PocetSvazku})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards all five Integers unchanged, with a Nothing user state.
        ''' </summary>
        Public Overloads Sub EzopEditPocetListuAPrilohAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal PocetListu As Integer, ByVal Pocetpriloh As Integer, ByVal PocetListuPriloh As Integer, ByVal PocetSvazku As Integer)
            Me.EzopEditPocetListuAPrilohAsync(Session, idSpis, PocetListu, Pocetpriloh, PocetListuPriloh, PocetSvazku, Nothing)
        End Sub
        
        Public Overloads Sub EzopEditPocetListuAPrilohAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal PocetListu As Integer, ByVal Pocetpriloh As Integer, ByVal PocetListuPriloh As Integer, ByVal PocetSvazku As Integer, ByVal userState As Object)
            If (Me.EzopEditPocetListuAPrilohOperationCompleted Is Nothing) Then
                Me.EzopEditPocetListuAPrilohOperationCompleted = AddressOf Me.OnEzopEditPocetListuAPrilohOperationCompleted
            End If
            ' This array must stay in the same order as the blocking call's array, since both
            ' resolve to the same SOAP definition.
            Me.InvokeAsync("EzopEditPocetListuAPriloh", New Object() {Session, idSpis, PocetListu, Pocetpriloh, PocetListuPriloh, PocetSvazku}, Me.EzopEditPocetListuAPrilohOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopEditPocetListuAPrilohOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopEditPocetListuAPrilohCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The cResult for this operation sits in Results slot 0; no other values come
                ' back.
                RaiseEvent EzopEditPocetListuAPrilohCompleted(Me, New EzopEditPocetListuAPrilohCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the folder id and the TypDokumentu string, and returns the cResult from slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopEditTypDokumentu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopEditTypDokumentu(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal TypDokumentu As String) As cResult
            Dim results() As Object = Me.Invoke("EzopEditTypDokumentu", New Object() {Session, idSpis, TypDokumentu})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Short overload with no user state; completions from it carry Nothing as UserState.
        ''' </summary>
        Public Overloads Sub EzopEditTypDokumentuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal TypDokumentu As String)
            Me.EzopEditTypDokumentuAsync(Session, idSpis, TypDokumentu, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the completion delegate on first use, then reuses it for later calls of this
        ''' operation.
        ''' </summary>
        Public Overloads Sub EzopEditTypDokumentuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal TypDokumentu As String, ByVal userState As Object)
            If (Me.EzopEditTypDokumentuOperationCompleted Is Nothing) Then
                Me.EzopEditTypDokumentuOperationCompleted = AddressOf Me.OnEzopEditTypDokumentuOperationCompleted
            End If
            ' Starts the call and returns at once. The outcome, including any fault in Error,
            ' reaches OnEzopEditTypDokumentuOperationCompleted through the stored delegate.
            Me.InvokeAsync("EzopEditTypDokumentu", New Object() {Session, idSpis, TypDokumentu}, Me.EzopEditTypDokumentuOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
