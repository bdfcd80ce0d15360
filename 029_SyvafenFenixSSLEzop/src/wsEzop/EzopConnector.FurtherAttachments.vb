' Wraps a set of remote SOAP operations as methods of the proxy class. Each method passes its
' arguments to the base class's Invoke or InvokeAsync and maps the reply back onto a return value
' and ByRef arguments. Every operation follows the same pattern: a blocking method that returns a
' cResult, two Async overloads that start the call without waiting, and a private callback that
' turns the finished call into a public Completed event. Byte arrays travel in both directions as
' base64 text inside the XML body. The Async overloads for each operation share one delegate field
' on the instance, created on first use and reused afterwards.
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
        ''' Completion callback handed to InvokeAsync. The base class calls it with an Object that
        ''' is really an InvokeCompletedEventArgs, which is why the cast below is needed before any
        ''' field can be read.
        ''' </summary>
        Private Sub OnEzopPridejDalsiPrilohu4OperationCompleted(ByVal arg As Object)
            ' EzopPridejDalsiPrilohu4CompletedEvent is the hidden delegate field Visual Basic
            ' creates for the Completed event, and it stays Nothing until a handler is added. This
            ' test skips building event arguments when no one is listening.
            If (Not (Me.EzopPridejDalsiPrilohu4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied over unchanged. A handler
                ' must therefore check Error and Cancelled before reading results, because a
                ' failed or cancelled call carries no usable reply.
                RaiseEvent EzopPridejDalsiPrilohu4Completed(Me, New EzopPridejDalsiPrilohu4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The call uses the document/literal wrapped style. The request is one element named after
        ''' the operation, with child elements named after the parameters in declaration order.
        ''' Renaming or reordering these parameters therefore changes what is sent over the wire.
        ''' The first string becomes the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopPridejDalsiPrilohu2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu2(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String, ByVal jePublikovatelny As Boolean) As cResult
            ' Invoke looks up this method's SOAP metadata by the name string, so the string must
            ' equal the method name exactly. The array must list the arguments in parameter order.
            ' Because uid is ByRef, its current value is sent as well as received.
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu2", New Object() {Session, idDokument, nazev, dataX, uid, jePublikovatelny})
            ' The reply array holds the return value at index 0, followed by the ByRef parameters
            ' in declaration order. Here uid is the only ByRef parameter, so it sits at index 1.
            ' If the server answers with a fault, Invoke throws before this line and the caller's
            ' uid keeps its old value.
            uid = CType(results(1),String)
            ' The cResult is the server's own outcome report. It arrives only when the transport
            ' succeeded; transport failures surface as exceptions instead.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state. Every call made through this overload therefore
        ''' carries the same state, and a Completed handler cannot tell two concurrent calls apart.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu2Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean)
            Me.EzopPridejDalsiPrilohu2Async(Session, idDokument, nazev, dataX, uid, jePublikovatelny, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is started. Because uid is ByVal here, the server's new
        ''' uid never reaches the caller's variable; it is available only through the Completed
        ''' event arguments.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu2Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and cached in this
            ' field. Later calls on the same proxy instance reuse it rather than building a new
            ' delegate.
            If (Me.EzopPridejDalsiPrilohu2OperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohu2OperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohu2OperationCompleted
            End If
            ' userState is handed back untouched with the Completed event. It can also be passed
            ' to the base class's CancelAsync to cancel this particular pending call.
            Me.InvokeAsync("EzopPridejDalsiPrilohu2", New Object() {Session, idDokument, nazev, dataX, uid, jePublikovatelny}, Me.EzopPridejDalsiPrilohu2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync posts this callback through the synchronization context that was current
        ''' when the call started. In a UI application, the event therefore fires on the thread that
        ''' began the call.
        ''' </summary>
        Private Sub OnEzopPridejDalsiPrilohu2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDalsiPrilohu2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohu2Completed(Me, New EzopPridejDalsiPrilohu2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request has the same shape as EzopPridejDalsiPrilohu2, with two extra strings,
        ''' Poznamka and NazevSouboru, sent after jePublikovatelny. Their place in the argument
        ''' array below must match this signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopPridejDalsiPrilohu2SPoznamkou", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu2SPoznamkou(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String) As cResult
            ' The base64Binary attribute turns each 3 bytes of dataX into 4 characters of text. A
            ' 3000-byte array therefore travels as 4000 characters in the request body.
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu2SPoznamkou", New Object() {Session, idDokument, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru})
            ' As in the shorter upload method, uid is the only ByRef parameter, so the reply
            ' carries it at index 1. The extra string inputs add nothing to the reply.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Convenience form with no user state; it forwards all eight arguments unchanged to the
        ''' full overload.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu2SPoznamkouAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String)
            Me.EzopPridejDalsiPrilohu2SPoznamkouAsync(Session, idDokument, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, Nothing)
        End Sub
        
        ''' <summary>
        ''' Argument order must mirror the blocking method exactly. InvokeAsync serializes the array
        ''' positionally against that method's parameter list, not against this overload's names.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu2SPoznamkouAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal userState As Object)
            ' Lazy setup of the cached callback, the same as for the other operations.
            If (Me.EzopPridejDalsiPrilohu2SPoznamkouOperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohu2SPoznamkouOperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohu2SPoznamkouOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDalsiPrilohu2SPoznamkou", New Object() {Session, idDokument, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru}, Me.EzopPridejDalsiPrilohu2SPoznamkouOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the Completed event only when a handler is attached, wrapping the base class's
        ''' results in this operation's own event-args type.
        ''' </summary>
        Private Sub OnEzopPridejDalsiPrilohu2SPoznamkouOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDalsiPrilohu2SPoznamkouCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohu2SPoznamkouCompleted(Me, New EzopPridejDalsiPrilohu2SPoznamkouCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other upload operations, this one takes no document id. Only the name, the
        ''' bytes and uid are sent, and the reply again returns uid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopUlozElektronickyDokument", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozElektronickyDokument(ByVal Session As CEzopSession, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String) As cResult
            ' Four arguments in signature order. Session comes first here as everywhere else, so
            ' it is serialized as the first child element of the request.
            Dim results() As Object = Me.Invoke("EzopUlozElektronickyDokument", New Object() {Session, nazev, dataX, uid})
            ' Index 1 is uid, the single ByRef parameter, just as in the upload methods above.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopUlozElektronickyDokumentAsync(ByVal Session As CEzopSession, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String)
            Me.EzopUlozElektronickyDokumentAsync(Session, nazev, dataX, uid, Nothing)
        End Sub
        
        ''' <summary>
        ''' The document bytes are captured in the argument array now. Changing the caller's array
        ''' after this returns but before the request is written could alter what gets sent.
        ''' </summary>
        Public Overloads Sub EzopUlozElektronickyDokumentAsync(ByVal Session As CEzopSession, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal userState As Object)
            If (Me.EzopUlozElektronickyDokumentOperationCompleted Is Nothing) Then
                Me.EzopUlozElektronickyDokumentOperationCompleted = AddressOf Me.OnEzopUlozElektronickyDokumentOperationCompleted
            End If
            Me.InvokeAsync("EzopUlozElektronickyDokument", New Object() {Session, nazev, dataX, uid}, Me.EzopUlozElektronickyDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the finished call to EzopUlozElektronickyDokumentCompleted subscribers, if
        ''' there are any.
        ''' </summary>
        Private Sub OnEzopUlozElektronickyDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozElektronickyDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUlozElektronickyDokumentCompleted(Me, New EzopUlozElektronickyDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This method takes no idDokument but adds poradi as the last parameter. Its argument list
        ''' is therefore not simply EzopPridejDalsiPrilohu2SPoznamkouPoradi with one argument
        ''' removed, and callers cannot swap the two by dropping an argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEK", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEK(ByVal Session As CEzopSession, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal poradi As Integer) As cResult
            ' This array has eight elements with poradi last. Its layout differs from the method
            ' further down that also sends idDokument, so the two arrays are not interchangeable.
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEK", New Object() {Session, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, poradi})
            ' The reply carries uid at index 1, as in the other upload methods.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKAsync(ByVal Session As CEzopSession, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal poradi As Integer)
            Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKAsync(Session, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, poradi, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without idDokument, mirroring the blocking form exactly, including the
        ''' trailing poradi.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKAsync(ByVal Session As CEzopSession, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal poradi As Integer, ByVal userState As Object)
            If (Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKOperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKOperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEK", New Object() {Session, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, poradi}, Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the operation without a document id; same null-handler guard as the
        ''' others.
        ''' </summary>
        Private Sub OnEzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompleted(Me, New EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Read operation selected by uid alone. Both datax and nazev are ByRef and are overwritten
        ''' from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopCtiDalsiPrilohuDleUIDsNazvemBezEK", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohuDleUIDsNazvemBezEK(ByVal Session As CEzopSession, ByVal uid As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String) As cResult
            ' Whatever datax and nazev hold at this point is serialized into the request too. An
            ' array passed in is therefore uploaded in full before being replaced by the
            ' downloaded one.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohuDleUIDsNazvemBezEK", New Object() {Session, uid, datax, nazev})
            ' Example reply: {cResult, bytes, name}. Index 1 goes to datax and index 2 to nazev,
            ' which matches the order of the ByRef parameters in the signature.
            datax = CType(results(1),Byte())
            nazev = CType(results(2),String)
            ' The outputs are assigned before the return, so the caller sees them whenever no
            ' exception is thrown.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' In the Async forms, datax and nazev are ByVal. The downloaded bytes and name never reach
        ''' the caller's variables and arrive only with the Completed event.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuDleUIDsNazvemBezEKAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal datax() As Byte, ByVal nazev As String)
            Me.EzopCtiDalsiPrilohuDleUIDsNazvemBezEKAsync(Session, uid, datax, nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller's datax is still sent in the request, just as in the blocking form, so
        ''' passing a large array here also adds to the request size.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuDleUIDsNazvemBezEKAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal datax() As Byte, ByVal nazev As String, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohuDleUIDsNazvemBezEKOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohuDleUIDsNazvemBezEKOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohuDleUIDsNazvemBezEKOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiDalsiPrilohuDleUIDsNazvemBezEK", New Object() {Session, uid, datax, nazev}, Me.EzopCtiDalsiPrilohuDleUIDsNazvemBezEKOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohuDleUIDsNazvemBezEKOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompleted(Me, New EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up data by uid only and returns the bytes through the ByRef dataX. There is no
        ''' name output.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopVratElektronickyDokument", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopVratElektronickyDokument(ByVal Session As CEzopSession, ByVal uid As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef dataX() As Byte) As cResult
            ' dataX is sent with its current contents and then replaced by the server's copy.
            Dim results() As Object = Me.Invoke("EzopVratElektronickyDokument", New Object() {Session, uid, dataX})
            ' The reply has one ByRef value, so dataX is read from index 1.
            dataX = CType(results(1),Byte())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopVratElektronickyDokumentAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal dataX() As Byte)
            Me.EzopVratElektronickyDokumentAsync(Session, uid, dataX, Nothing)
        End Sub
        
        ''' <summary>
        ''' dataX is ByVal in this form, so the returned document is reachable only through the
        ''' Completed event.
        ''' </summary>
        Public Overloads Sub EzopVratElektronickyDokumentAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal dataX() As Byte, ByVal userState As Object)
            If (Me.EzopVratElektronickyDokumentOperationCompleted Is Nothing) Then
                Me.EzopVratElektronickyDokumentOperationCompleted = AddressOf Me.OnEzopVratElektronickyDokumentOperationCompleted
            End If
            Me.InvokeAsync("EzopVratElektronickyDokument", New Object() {Session, uid, dataX}, Me.EzopVratElektronickyDokumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Standard completion relay for EzopVratElektronickyDokument.
        ''' </summary>
        Private Sub OnEzopVratElektronickyDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopVratElektronickyDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopVratElektronickyDokumentCompleted(Me, New EzopVratElektronickyDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This signature is the longest upload variant, with nine parameters: idDokument, data,
        ''' flags, note, file name and poradi. It must stay in sync with the nine-element array
        ''' below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopPridejDalsiPrilohu2SPoznamkouPoradi", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejDalsiPrilohu2SPoznamkouPoradi(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByRef uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal poradi As Integer) As cResult
            ' poradi is the last element, after NazevSouboru. Its position must match its place in
            ' the signature, because the wrapped request is ordered by parameter.
            Dim results() As Object = Me.Invoke("EzopPridejDalsiPrilohu2SPoznamkouPoradi", New Object() {Session, idDokument, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, poradi})
            ' Only uid comes back at index 1; poradi and the other inputs are not echoed in the
            ' reply.
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopPridejDalsiPrilohu2SPoznamkouPoradiAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal poradi As Integer)
            Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiAsync(Session, idDokument, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, poradi, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the nine-argument upload asynchronously, with the user state appended as the
        ''' tenth argument.
        ''' </summary>
        Public Overloads Sub EzopPridejDalsiPrilohu2SPoznamkouPoradiAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal nazev As String, ByVal dataX() As Byte, ByVal uid As String, ByVal jePublikovatelny As Boolean, ByVal Poznamka As String, ByVal NazevSouboru As String, ByVal poradi As Integer, ByVal userState As Object)
            If (Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiOperationCompleted Is Nothing) Then
                Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiOperationCompleted = AddressOf Me.OnEzopPridejDalsiPrilohu2SPoznamkouPoradiOperationCompleted
            End If
            Me.InvokeAsync("EzopPridejDalsiPrilohu2SPoznamkouPoradi", New Object() {Session, idDokument, nazev, dataX, uid, jePublikovatelny, Poznamka, NazevSouboru, poradi}, Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion relay for the variant that carries both idDokument and poradi.
        ''' </summary>
        Private Sub OnEzopPridejDalsiPrilohu2SPoznamkouPoradiOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejDalsiPrilohu2SPoznamkouPoradiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPridejDalsiPrilohu2SPoznamkouPoradiCompleted(Me, New EzopPridejDalsiPrilohu2SPoznamkouPoradiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads data chosen by document id and the integer CisloPrilohy. Only datax comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopCtiDalsiPrilohu", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohu(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte) As cResult
            ' datax is sent in its current state as well as received, because every ByRef
            ' parameter is also an input in the wrapped request.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohu", New Object() {Session, idDokument, CisloPrilohy, datax})
            ' The reply holds a single ByRef value at index 1, which becomes the new datax.
            datax = CType(results(1),Byte())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiDalsiPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, ByVal datax() As Byte)
            Me.EzopCtiDalsiPrilohuAsync(Session, idDokument, CisloPrilohy, datax, Nothing)
        End Sub
        
        ''' <summary>
        ''' datax is ByVal in this form, so the bytes read by the server are delivered only through
        ''' the Completed event.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohuOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohuOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohuOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiDalsiPrilohu", New Object() {Session, idDokument, CisloPrilohy, datax}, Me.EzopCtiDalsiPrilohuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopCtiDalsiPrilohuCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohuCompleted(Me, New EzopCtiDalsiPrilohuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same selection as EzopCtiDalsiPrilohu by idDokument and CisloPrilohy, but the reply also
        ''' returns nazev.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopCtiDalsiPrilohusNazvem", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohusNazvem(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String) As cResult
            ' Both ByRef outputs are sent with their current values and then replaced from the
            ' reply.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohusNazvem", New Object() {Session, idDokument, CisloPrilohy, datax, nazev})
            ' Example reply: {cResult, bytes, name}. Index 1 becomes datax and index 2 becomes
            ' nazev, following the order of the ByRef parameters.
            datax = CType(results(1),Byte())
            nazev = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiDalsiPrilohusNazvemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String)
            Me.EzopCtiDalsiPrilohusNazvemAsync(Session, idDokument, CisloPrilohy, datax, nazev, Nothing)
        End Sub
        
        ''' <summary>
        ''' Neither datax nor nazev is written back to the caller in this form.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohusNazvemAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohusNazvemOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohusNazvemOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohusNazvemOperationCompleted
            End If
            Me.InvokeAsync("EzopCtiDalsiPrilohusNazvem", New Object() {Session, idDokument, CisloPrilohy, datax, nazev}, Me.EzopCtiDalsiPrilohusNazvemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion relay for EzopCtiDalsiPrilohusNazvem.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohusNazvemOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohusNazvemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohusNazvemCompleted(Me, New EzopCtiDalsiPrilohusNazvemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This read returns three outputs: datax, nazev and the JePublikovatelny flag, all ByRef.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopCtiDalsiPrilohusNazvem2", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohusNazvem2(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte, ByRef nazev As String, ByRef JePublikovatelny As Boolean) As cResult
            ' Six-element array. The flag's current value is sent too, even though it serves as an
            ' output.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohusNazvem2", New Object() {Session, idDokument, CisloPrilohy, datax, nazev, JePublikovatelny})
            ' Example reply: {cResult, bytes, name, flag}. Indexes 1, 2 and 3 map in turn to
            ' datax, nazev and JePublikovatelny.
            datax = CType(results(1),Byte())
            nazev = CType(results(2),String)
            ' The CType to Boolean converts the reply's flag element. If the order of ByRef
            ' parameters changes, these indexes must change with it.
            JePublikovatelny = CType(results(3),Boolean)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiDalsiPrilohusNazvem2Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String, ByVal JePublikovatelny As Boolean)
            Me.EzopCtiDalsiPrilohusNazvem2Async(Session, idDokument, CisloPrilohy, datax, nazev, JePublikovatelny, Nothing)
        End Sub
        
        ''' <summary>
        ''' In this form the flag, name and bytes go out only as inputs; the returned values are
        ''' available only in the Completed event.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohusNazvem2Async(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal CisloPrilohy As Integer, ByVal datax() As Byte, ByVal nazev As String, ByVal JePublikovatelny As Boolean, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohusNazvem2OperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohusNazvem2OperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohusNazvem2OperationCompleted
            End If
            Me.InvokeAsync("EzopCtiDalsiPrilohusNazvem2", New Object() {Session, idDokument, CisloPrilohy, datax, nazev, JePublikovatelny}, Me.EzopCtiDalsiPrilohusNazvem2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopCtiDalsiPrilohusNazvem2Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnEzopCtiDalsiPrilohusNazvem2OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopCtiDalsiPrilohusNazvem2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopCtiDalsiPrilohusNazvem2Completed(Me, New EzopCtiDalsiPrilohusNazvem2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads data chosen by both idDokument and uid, returning only datax.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.docservice.example/EzopCtiDalsiPrilohuDleUID", RequestNamespace:="http://www.docservice.example/", ResponseNamespace:="http://www.docservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopCtiDalsiPrilohuDleUID(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef datax() As Byte) As cResult
            ' Argument order is Session, idDokument, uid, then datax, matching the signature.
            Dim results() As Object = Me.Invoke("EzopCtiDalsiPrilohuDleUID", New Object() {Session, idDokument, uid, datax})
            ' The reply holds one ByRef value, so datax comes from index 1.
            datax = CType(results(1),Byte())
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopCtiDalsiPrilohuDleUIDAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, ByVal datax() As Byte)
            Me.EzopCtiDalsiPrilohuDleUIDAsync(Session, idDokument, uid, datax, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of the id-plus-uid read. datax is ByVal, so the caller's array is sent
        ''' but never replaced.
        ''' </summary>
        Public Overloads Sub EzopCtiDalsiPrilohuDleUIDAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal uid As String, ByVal datax() As Byte, ByVal userState As Object)
            If (Me.EzopCtiDalsiPrilohuDleUIDOperationCompleted Is Nothing) Then
                Me.EzopCtiDalsiPrilohuDleUIDOperationCompleted = AddressOf Me.OnEzopCtiDalsiPrilohuDleUIDOperationCompleted
            End If
            ' Reuses the callback cached in EzopCtiDalsiPrilohuDleUIDOperationCompleted and passes
            ' userState through to the completion notification.
            Me.InvokeAsync("EzopCtiDalsiPrilohuDleUID", New Object() {Session, idDokument, uid, datax}, Me.EzopCtiDalsiPrilohuDleUIDOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
