' Exposes a remote document service's SOAP operations as methods of the EzopConnector client, each
' in a blocking form and an event-based asynchronous form. The blocking form packs its arguments,
' in declaration order, into an object array and sends them through the inherited Invoke. It then
' unpacks the reply: element 0 becomes the cResult return value, and later elements overwrite
' ByRef parameters in order. The asynchronous pair forwards to InvokeAsync with a callback
' delegate that is created once and kept in a per-operation field; that callback turns the generic
' completion arguments into an operation-specific event. The string passed to Invoke or
' InvokeAsync must match the name of the attributed synchronous method, because the base class
' builds the message from that method's metadata.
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
        ''' With literal use and wrapped parameter style, the request body is one element named
        ''' after the operation in RequestNamespace, with one child element per parameter named
        ''' after that parameter. Renaming Session, idDokument or vec therefore changes the XML the
        ''' server receives. The first string is the SOAPAction value sent with the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopAktivaceDokumentu", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopAktivaceDokumentu(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal vec As String) As cResult
            ' Invoke blocks the calling thread until the reply arrives or the request fails. A
            ' SOAP fault or transport error surfaces here as an exception, and nothing in this
            ' method catches it.
            Dim results() As Object = Me.Invoke("EzopAktivaceDokumentu", New Object() {Session, idDokument, vec})
            ' Index 0 of the reply array holds the operation's return element; this operation has
            ' no ByRef parameters, so nothing else is read from the array.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState lets several calls of this operation run at the same time
        ''' without a unique token, but they then cannot be told apart or cancelled one by one by
        ''' state.
        ''' </summary>
        Public Overloads Sub EzopAktivaceDokumentuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal vec As String)
            Me.EzopAktivaceDokumentuAsync(Session, idDokument, vec, Nothing)
        End Sub
        
        ''' <summary>
        ''' When userState is given, it identifies this call to the base class, for example for
        ''' CancelAsync, and it comes back unchanged in the completed event's arguments.
        ''' </summary>
        Public Overloads Sub EzopAktivaceDokumentuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal vec As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and reused by later
            ' calls on the same instance, so repeated calls do not allocate a new delegate.
            If (Me.EzopAktivaceDokumentuOperationCompleted Is Nothing) Then
                Me.EzopAktivaceDokumentuOperationCompleted = AddressOf Me.OnEzopAktivaceDokumentuOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback is later posted through the
            ' synchronization context captured when the call started, so a UI caller receives the
            ' completion on its own thread.
            Me.InvokeAsync("EzopAktivaceDokumentu", New Object() {Session, idDokument, vec}, Me.EzopAktivaceDokumentuOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopAktivaceDokumentuOperationCompleted(ByVal arg As Object)
            ' EzopAktivaceDokumentuCompletedEvent is the backing field Visual Basic generates for
            ' the event; it is Nothing while no handler is attached, and then the event arguments
            ' are not built at all.
            If (Not (Me.EzopAktivaceDokumentuCompletedEvent) Is Nothing) Then
                ' The base class hands the callback an InvokeCompletedEventArgs boxed as Object,
                ' so this cast does not fail for callbacks coming from InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error and Cancelled are passed through unchanged, so a failed call
                ' arrives as an event with Error set rather than as an exception on the calling
                ' thread.
                RaiseEvent EzopAktivaceDokumentuCompleted(Me, New EzopAktivaceDokumentuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding as the other operations; the request carries the session and two document
        ''' identifiers as separate child elements named after the parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopPridejSouvisejici", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejSouvisejici(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal IDDokumentSouvisejici As Integer) As cResult
            ' Both Integer identifiers are boxed into the argument array in parameter order, which
            ' fixes the order of their child elements in the request.
            Dim results() As Object = Me.Invoke("EzopPridejSouvisejici", New Object() {Session, idDokument, IDDokumentSouvisejici})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with no user state, so concurrent calls of this operation
        ''' are not tracked individually.
        ''' </summary>
        Public Overloads Sub EzopPridejSouvisejiciAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal IDDokumentSouvisejici As Integer)
            Me.EzopPridejSouvisejiciAsync(Session, idDokument, IDDokumentSouvisejici, Nothing)
        End Sub
        
        Public Overloads Sub EzopPridejSouvisejiciAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal IDDokumentSouvisejici As Integer, ByVal userState As Object)
            ' The callback field for this operation is separate from the other operations' fields,
            ' so each operation raises only its own completed event.
            If (Me.EzopPridejSouvisejiciOperationCompleted Is Nothing) Then
                Me.EzopPridejSouvisejiciOperationCompleted = AddressOf Me.OnEzopPridejSouvisejiciOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejSouvisejici", New Object() {Session, idDokument, IDDokumentSouvisejici}, Me.EzopPridejSouvisejiciOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPridejSouvisejiciOperationCompleted(ByVal arg As Object)
            ' Checking the event's backing field avoids casting and wrapping the result when
            ' nobody listens.
            If (Not (Me.EzopPridejSouvisejiciCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejSouvisejiciCompleted(Me, New EzopPridejSouvisejiciCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The session parameter here is named SessionX, unlike Session in the two operations
        ''' above, so the request element for it is SessionX; the parameter names must stay as the
        ''' service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti1", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti1(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String) As cResult
            ' The argument array has three elements: session, odbor and Pracovnik, in that order.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti1", New Object() {SessionX, odbor, Pracovnik})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti1Async(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String)
            Me.EzopGetDoslaCti1Async(SessionX, odbor, Pracovnik, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the earlier asynchronous operations: lazily create the callback, then
        ''' start the call with the caller's state.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti1Async(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti1OperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti1OperationCompleted = AddressOf Me.OnEzopGetDoslaCti1OperationCompleted
            End If
            Me.InvokeAsync("EzopGetDoslaCti1", New Object() {SessionX, odbor, Pracovnik}, Me.EzopGetDoslaCti1OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti1OperationCompleted(ByVal arg As Object)
            ' No handler attached means the completion is dropped silently; the result is then
            ' reachable only through nothing else in this class.
            If (Not (Me.EzopGetDoslaCti1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti1Completed(Me, New EzopGetDoslaCti1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same three inputs as EzopGetDoslaCti1 and differs only in the operation name,
        ''' which selects a different SOAPAction and wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti1Neprevzata", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti1Neprevzata(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String) As cResult
            ' Results are read only from index 0; this operation returns everything through its
            ' cResult.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti1Neprevzata", New Object() {SessionX, odbor, Pracovnik})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti1NeprevzataAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String)
            Me.EzopGetDoslaCti1NeprevzataAsync(SessionX, odbor, Pracovnik, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState follows the same rules as the other asynchronous operations; a non-Nothing
        ''' value marks this particular call.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti1NeprevzataAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti1NeprevzataOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti1NeprevzataOperationCompleted = AddressOf Me.OnEzopGetDoslaCti1NeprevzataOperationCompleted
            End If
            Me.InvokeAsync("EzopGetDoslaCti1Neprevzata", New Object() {SessionX, odbor, Pracovnik}, Me.EzopGetDoslaCti1NeprevzataOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti1NeprevzataOperationCompleted(ByVal arg As Object)
            ' Builds the operation-specific arguments only when a handler exists.
            If (Not (Me.EzopGetDoslaCti1NeprevzataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti1NeprevzataCompleted(Me, New EzopGetDoslaCti1NeprevzataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This variant sends no worker parameter, so the request has just the session and odbor
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti1NeprevzataVse", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti1NeprevzataVse(ByVal SessionX As CEzopSession, ByVal odbor As String) As cResult
            ' A two-element argument array; adding a parameter later requires updating this array,
            ' the asynchronous array and both asynchronous signatures together.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti1NeprevzataVse", New Object() {SessionX, odbor})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti1NeprevzataVseAsync(ByVal SessionX As CEzopSession, ByVal odbor As String)
            Me.EzopGetDoslaCti1NeprevzataVseAsync(SessionX, odbor, Nothing)
        End Sub
        
        ''' <summary>
        ''' The four-argument overload of this operation reduces to three arguments here because
        ''' there is no worker parameter.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti1NeprevzataVseAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti1NeprevzataVseOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti1NeprevzataVseOperationCompleted = AddressOf Me.OnEzopGetDoslaCti1NeprevzataVseOperationCompleted
            End If
            Me.InvokeAsync("EzopGetDoslaCti1NeprevzataVse", New Object() {SessionX, odbor}, Me.EzopGetDoslaCti1NeprevzataVseOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti1NeprevzataVseOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetDoslaCti1NeprevzataVseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti1NeprevzataVseCompleted(Me, New EzopGetDoslaCti1NeprevzataVseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same input shape as the previous operation, with session and odbor only, but a different
        ''' operation name and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti1UredniDeska", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti1UredniDeska(ByVal SessionX As CEzopSession, ByVal odbor As String) As cResult
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti1UredniDeska", New Object() {SessionX, odbor})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti1UredniDeskaAsync(ByVal SessionX As CEzopSession, ByVal odbor As String)
            Me.EzopGetDoslaCti1UredniDeskaAsync(SessionX, odbor, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns immediately; the reply arrives through
        ''' EzopGetDoslaCti1UredniDeskaCompleted.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti1UredniDeskaAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti1UredniDeskaOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti1UredniDeskaOperationCompleted = AddressOf Me.OnEzopGetDoslaCti1UredniDeskaOperationCompleted
            End If
            Me.InvokeAsync("EzopGetDoslaCti1UredniDeska", New Object() {SessionX, odbor}, Me.EzopGetDoslaCti1UredniDeskaOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti1UredniDeskaOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetDoslaCti1UredniDeskaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti1UredniDeskaCompleted(Me, New EzopGetDoslaCti1UredniDeskaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The search operation sends six inputs; spis is a Boolean and is serialized as an XML
        ''' boolean element, not as text chosen by this code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti1Hledani", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti1Hledani(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal cj As String, ByVal vec As String, ByVal spis As Boolean) As cResult
            ' Argument order here must match the method signature exactly, because the base class
            ' pairs array elements with parameters by position.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti1Hledani", New Object() {SessionX, odbor, Pracovnik, cj, vec, spis})
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti1HledaniAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal cj As String, ByVal vec As String, ByVal spis As Boolean)
            Me.EzopGetDoslaCti1HledaniAsync(SessionX, odbor, Pracovnik, cj, vec, spis, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same six inputs as the blocking call, plus userState, are forwarded unchanged to
        ''' InvokeAsync.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti1HledaniAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal cj As String, ByVal vec As String, ByVal spis As Boolean, ByVal userState As Object)
            If (Me.EzopGetDoslaCti1HledaniOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti1HledaniOperationCompleted = AddressOf Me.OnEzopGetDoslaCti1HledaniOperationCompleted
            End If
            Me.InvokeAsync("EzopGetDoslaCti1Hledani", New Object() {SessionX, odbor, Pracovnik, cj, vec, spis}, Me.EzopGetDoslaCti1HledaniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti1HledaniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetDoslaCti1HledaniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti1HledaniCompleted(Me, New EzopGetDoslaCti1HledaniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Spisy is ByRef, so it is sent as an input element and also expected back in the reply;
        ''' the server's version replaces the caller's array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetSpisy", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSpisy(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByRef Spisy() As cSpis) As cResult
            ' Whatever array the caller passes, including Nothing, is serialized as the fourth
            ' request element.
            Dim results() As Object = Me.Invoke("EzopGetSpisy", New Object() {SessionX, odbor, Pracovnik, Spisy})
            ' Index 1 is the first ByRef value in the reply. For example, if the reply contains
            ' two cSpis items, the caller's Spisy variable now refers to a new two-element array.
            ' If the reply omits it, Spisy becomes Nothing.
            Spisy = CType(results(1),cSpis())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' In the asynchronous form Spisy is ByVal, so the caller's variable is never replaced. The
        ''' returned array reaches the caller only through the Results handed to the completed
        ''' event.
        ''' </summary>
        Public Overloads Sub EzopGetSpisyAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal Spisy() As cSpis)
            Me.EzopGetSpisyAsync(SessionX, odbor, Pracovnik, Spisy, Nothing)
        End Sub
        
        Public Overloads Sub EzopGetSpisyAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal Pracovnik As String, ByVal Spisy() As cSpis, ByVal userState As Object)
            If (Me.EzopGetSpisyOperationCompleted Is Nothing) Then
                Me.EzopGetSpisyOperationCompleted = AddressOf Me.OnEzopGetSpisyOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSpisy", New Object() {SessionX, odbor, Pracovnik, Spisy}, Me.EzopGetSpisyOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetSpisyOperationCompleted(ByVal arg As Object)
            ' Raises EzopGetSpisyCompleted with the full Results array, which holds the cResult at
            ' index 0 and the returned cSpis array at index 1.
            If (Not (Me.EzopGetSpisyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetSpisyCompleted(Me, New EzopGetSpisyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three filter strings are sent alongside the session and odbor, and Spisy is again both
        ''' sent and replaced by the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetSpisyFiltr", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSpisyFiltr(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal FiltrPracovnik As String, ByVal FiltrCJ As String, ByVal FiltrVec As String, ByRef Spisy() As cSpis) As cResult
            ' Spisy is the sixth request element here, but it is still the first ByRef value, so
            ' it comes back at index 1 of the reply.
            Dim results() As Object = Me.Invoke("EzopGetSpisyFiltr", New Object() {SessionX, odbor, FiltrPracovnik, FiltrCJ, FiltrVec, Spisy})
            ' Replaces the caller's array with the reply's array before the return value is read;
            ' if this cast throws, the method exits without returning a cResult.
            Spisy = CType(results(1),cSpis())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetSpisyFiltrAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal FiltrPracovnik As String, ByVal FiltrCJ As String, ByVal FiltrVec As String, ByVal Spisy() As cSpis)
            Me.EzopGetSpisyFiltrAsync(SessionX, odbor, FiltrPracovnik, FiltrCJ, FiltrVec, Spisy, Nothing)
        End Sub
        
        ''' <summary>
        ''' As with EzopGetSpisyAsync, the Spisy passed here is only input; the filtered list comes
        ''' back in the completed event's Results.
        ''' </summary>
        Public Overloads Sub EzopGetSpisyFiltrAsync(ByVal SessionX As CEzopSession, ByVal odbor As String, ByVal FiltrPracovnik As String, ByVal FiltrCJ As String, ByVal FiltrVec As String, ByVal Spisy() As cSpis, ByVal userState As Object)
            If (Me.EzopGetSpisyFiltrOperationCompleted Is Nothing) Then
                Me.EzopGetSpisyFiltrOperationCompleted = AddressOf Me.OnEzopGetSpisyFiltrOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSpisyFiltr", New Object() {SessionX, odbor, FiltrPracovnik, FiltrCJ, FiltrVec, Spisy}, Me.EzopGetSpisyFiltrOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetSpisyFiltrOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetSpisyFiltrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetSpisyFiltrCompleted(Me, New EzopGetSpisyFiltrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Every parameter after SessionX is ByRef, so the request carries their current values and
        ''' the reply's values overwrite all eighteen of them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti2(ByVal SessionX As CEzopSession, ByRef idPisemnost As Integer, ByRef CJ As String, ByRef Rok As String, ByRef ZeDne As String, ByRef Pracovnik As String, ByRef Vec As String, ByRef Odesilatel As String, ByRef Prijobyv As String, ByRef Jmobyv As String, ByRef Obchjm As String, ByRef RrIc As String, ByRef Cobce As String, ByRef Cd As String, ByRef Uvp As String, ByRef Cor As String, ByRef Obec As String, ByRef b_Psc As String, ByRef Stav As String) As cResult
            ' The request array has nineteen elements: the session followed by the eighteen ByRef
            ' values in declaration order.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti2", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav})
            ' Reply indices start at 1 for ByRef values because index 0 is the return value. For
            ' example, idPisemnost is the first ByRef parameter, so it reads index 1; Stav is the
            ' eighteenth, so it reads index 18. If the reply element is Nothing, CType yields 0
            ' for the Integer.
            idPisemnost = CType(results(1),Integer)
            ' String ByRef values that come back as Nothing leave the caller's variable as
            ' Nothing, not as an empty string.
            CJ = CType(results(2),String)
            Rok = CType(results(3),String)
            ZeDne = CType(results(4),String)
            Pracovnik = CType(results(5),String)
            Vec = CType(results(6),String)
            Odesilatel = CType(results(7),String)
            Prijobyv = CType(results(8),String)
            Jmobyv = CType(results(9),String)
            Obchjm = CType(results(10),String)
            RrIc = CType(results(11),String)
            Cobce = CType(results(12),String)
            Cd = CType(results(13),String)
            Uvp = CType(results(14),String)
            Cor = CType(results(15),String)
            Obec = CType(results(16),String)
            b_Psc = CType(results(17),String)
            Stav = CType(results(18),String)
            ' The return value is read only after all ByRef assignments. If one of the casts above
            ' throws, earlier ByRef variables passed as plain variables have already been
            ' overwritten.
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti2Async(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String)
            Me.EzopGetDoslaCti2Async(SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, Nothing)
        End Sub
        
        ''' <summary>
        ''' In the asynchronous form all eighteen values are ByVal and are sent only as input; their
        ''' server-updated values appear in the completed event's Results at indices 1 to 18.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti2Async(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti2OperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti2OperationCompleted = AddressOf Me.OnEzopGetDoslaCti2OperationCompleted
            End If
            ' The argument array must list the same nineteen values in the same order as the
            ' blocking call, because the reply positions depend on it.
            Me.InvokeAsync("EzopGetDoslaCti2", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav}, Me.EzopGetDoslaCti2OperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetDoslaCti2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti2Completed(Me, New EzopGetDoslaCti2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical to EzopGetDoslaCti2 apart from the operation name and an extra ByRef ID_DS
        ''' parameter at the end.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopGetDoslaCti2ISDS", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetDoslaCti2ISDS(ByVal SessionX As CEzopSession, ByRef idPisemnost As Integer, ByRef CJ As String, ByRef Rok As String, ByRef ZeDne As String, ByRef Pracovnik As String, ByRef Vec As String, ByRef Odesilatel As String, ByRef Prijobyv As String, ByRef Jmobyv As String, ByRef Obchjm As String, ByRef RrIc As String, ByRef Cobce As String, ByRef Cd As String, ByRef Uvp As String, ByRef Cor As String, ByRef Obec As String, ByRef b_Psc As String, ByRef Stav As String, ByRef ID_DS As String) As cResult
            ' The request array has twenty elements, with ID_DS last.
            Dim results() As Object = Me.Invoke("EzopGetDoslaCti2ISDS", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS})
            idPisemnost = CType(results(1),Integer)
            CJ = CType(results(2),String)
            Rok = CType(results(3),String)
            ZeDne = CType(results(4),String)
            Pracovnik = CType(results(5),String)
            Vec = CType(results(6),String)
            Odesilatel = CType(results(7),String)
            Prijobyv = CType(results(8),String)
            Jmobyv = CType(results(9),String)
            Obchjm = CType(results(10),String)
            RrIc = CType(results(11),String)
            Cobce = CType(results(12),String)
            Cd = CType(results(13),String)
            Uvp = CType(results(14),String)
            Cor = CType(results(15),String)
            Obec = CType(results(16),String)
            b_Psc = CType(results(17),String)
            Stav = CType(results(18),String)
            ' ID_DS is the nineteenth ByRef parameter, so it reads index 19. The other indices
            ' stay as in EzopGetDoslaCti2 because ID_DS was appended after Stav.
            ID_DS = CType(results(19),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetDoslaCti2ISDSAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String)
            Me.EzopGetDoslaCti2ISDSAsync(SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes ID_DS ByVal like the other eighteen values; the updated values are found only in
        ''' the completed event's Results, at indices 1 to 19.
        ''' </summary>
        Public Overloads Sub EzopGetDoslaCti2ISDSAsync(ByVal SessionX As CEzopSession, ByVal idPisemnost As Integer, ByVal CJ As String, ByVal Rok As String, ByVal ZeDne As String, ByVal Pracovnik As String, ByVal Vec As String, ByVal Odesilatel As String, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RrIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal b_Psc As String, ByVal Stav As String, ByVal ID_DS As String, ByVal userState As Object)
            If (Me.EzopGetDoslaCti2ISDSOperationCompleted Is Nothing) Then
                Me.EzopGetDoslaCti2ISDSOperationCompleted = AddressOf Me.OnEzopGetDoslaCti2ISDSOperationCompleted
            End If
            Me.InvokeAsync("EzopGetDoslaCti2ISDS", New Object() {SessionX, idPisemnost, CJ, Rok, ZeDne, Pracovnik, Vec, Odesilatel, Prijobyv, Jmobyv, Obchjm, RrIc, Cobce, Cd, Uvp, Cor, Obec, b_Psc, Stav, ID_DS}, Me.EzopGetDoslaCti2ISDSOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetDoslaCti2ISDSOperationCompleted(ByVal arg As Object)
            ' Raises EzopGetDoslaCti2ISDSCompleted only when a handler is attached, passing
            ' through the twenty-element Results, the error, the cancellation flag and the
            ' caller's state.
            If (Not (Me.EzopGetDoslaCti2ISDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopGetDoslaCti2ISDSCompleted(Me, New EzopGetDoslaCti2ISDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
