' Client-side SOAP proxy members for a set of remote operations, each offered as a blocking call,
' two asynchronous starters and a private completion handler. The blocking functions hand their
' arguments to the inherited Invoke, which serializes them in the order given into a wrapped,
' literal SOAP request and returns the response as an object array with the return value in slot 0
' and any ByRef outputs after it. The asynchronous starters pass the same argument array to
' InvokeAsync and lazily store one reusable callback per operation. That callback converts the
' framework's completion data into the operation's own event. Every path relies on the operation
' name string matching a method of this class that carries the SOAP attribute, because the base
' class reads that method's metadata by name.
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
        ''' Starts the call without blocking. The two values must stay in the same order as the
        ''' parameters of the method named EzopGetSpisovyUzelCislo, because the base class maps them
        ''' onto that method's SOAP parameters by position. userState comes back unchanged in the
        ''' completion event args, so a caller can match a completion to its request.
        ''' </summary>
        Public Overloads Sub EzopGetSpisovyUzelCisloAsync(ByVal Session As CEzopSession, ByVal cislo_spisUzel As String, ByVal userState As Object)
            ' The callback delegate is created on first use and then kept in its field, so later
            ' calls on this instance reuse it instead of allocating a new one.
            If (Me.EzopGetSpisovyUzelCisloOperationCompleted Is Nothing) Then
                Me.EzopGetSpisovyUzelCisloOperationCompleted = AddressOf Me.OnEzopGetSpisovyUzelCisloOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response or a failure arrives, the framework
            ' calls the stored callback with an InvokeCompletedEventArgs, posted through the
            ' synchronization context that was current when the call started.
            Me.InvokeAsync("EzopGetSpisovyUzelCislo", New Object() {Session, cislo_spisUzel}, Me.EzopGetSpisovyUzelCisloOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Republishes the framework's completion as the operation's own event. Errors and
        ''' cancellation travel inside the args rather than being thrown here.
        ''' </summary>
        Private Sub OnEzopGetSpisovyUzelCisloOperationCompleted(ByVal arg As Object)
            ' The implicit backing field of the event is Nothing when no handler is subscribed. In
            ' that case the completion is dropped, so a handler attached only after the call
            ' started can miss it.
            If (Not (Me.EzopGetSpisovyUzelCisloCompletedEvent) Is Nothing) Then
                ' InvokeAsync always hands this callback an InvokeCompletedEventArgs, which is why
                ' the cast holds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keeps the same ordering as a blocking Invoke, with the return value
                ' first and ByRef outputs after it. It is passed whole, together with the error,
                ' the cancelled flag and the caller's state.
                RaiseEvent EzopGetSpisovyUzelCisloCompleted(Me, New EzopGetSpisovyUzelCisloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute supplies the SOAP action and the namespaces of the request and response
        ''' elements. Wrapped places the arguments as child elements of one element named after the
        ''' operation, and Literal adds no SOAP encoding type annotations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopPridejAdresu", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejAdresu(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String) As String
            ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
            ' error, so a caller never receives a partial string. All twelve values are sent in
            ' signature order.
            Dim results() As Object = Me.Invoke("EzopPridejAdresu", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy})
            ' This operation declares no ByRef parameters, so only slot 0 is read. If slot 0 is
            ' Nothing, the cast yields Nothing rather than failing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so UserState in the completion args will be Nothing.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String)
            Me.EzopPridejAdresuAsync(Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument order must mirror EzopPridejAdresu exactly, because the base class finds
        ''' that method by name and maps these values onto its parameters by position. For example,
        ''' swapping Obec and Psc here would send each value under the other's element name.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal userState As Object)
            ' Same lazy, once-per-instance creation of the callback as for the other operations.
            If (Me.EzopPridejAdresuOperationCompleted Is Nothing) Then
                Me.EzopPridejAdresuOperationCompleted = AddressOf Me.OnEzopPridejAdresuOperationCompleted
            End If
            ' The operation name string here must equal the blocking method's name; renaming one
            ' without the other breaks the asynchronous path.
            Me.InvokeAsync("EzopPridejAdresu", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy}, Me.EzopPridejAdresuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of EzopPridejAdresu; the string result sits in slot 0 of Results.
        ''' </summary>
        Private Sub OnEzopPridejAdresuOperationCompleted(ByVal arg As Object)
            ' With no subscriber to EzopPridejAdresuCompleted, the returned string is discarded.
            If (Not (Me.EzopPridejAdresuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The wrapping args object receives the whole Results array, not just the string,
                ' together with any error.
                RaiseEvent EzopPridejAdresuCompleted(Me, New EzopPridejAdresuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same twelve values as EzopPridejAdresu with id_ds appended last, and is routed
        ''' to its own SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopPridejAdresuIDDS", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejAdresuIDDS(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal id_ds As String) As String
            ' id_ds sits thirteenth in the array, matching its place in the signature. Because
            ' there is no ByRef parameter, the string result is read from slot 0 only.
            Dim results() As Object = Me.Invoke("EzopPridejAdresuIDDS", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, id_ds})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuIDDSAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal id_ds As String)
            Me.EzopPridejAdresuIDDSAsync(Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, id_ds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Thirteen values plus userState. Their order must match EzopPridejAdresuIDDS parameter
        ''' for parameter.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuIDDSAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal id_ds As String, ByVal userState As Object)
            If (Me.EzopPridejAdresuIDDSOperationCompleted Is Nothing) Then
                Me.EzopPridejAdresuIDDSOperationCompleted = AddressOf Me.OnEzopPridejAdresuIDDSOperationCompleted
            End If
            ' InvokeAsync serializes against the metadata of the method named
            ' EzopPridejAdresuIDDS, so this array and that signature must change together.
            Me.InvokeAsync("EzopPridejAdresuIDDS", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, id_ds}, Me.EzopPridejAdresuIDDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per completed EzopPridejAdresuIDDS call, on the context captured when the call
        ''' started.
        ''' </summary>
        Private Sub OnEzopPridejAdresuIDDSOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejAdresuIDDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, cancellation and user state are forwarded as received; nothing is
                ' inspected or thrown at this point.
                RaiseEvent EzopPridejAdresuIDDSCompleted(Me, New EzopPridejAdresuIDDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' podnik is ByRef: its incoming value is sent in the request and then replaced by the
        ''' value the service returns. The cResult comes back separately as the function value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopGetPodnikDleUID", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetPodnikDleUID(ByVal Session As CEzopSession, ByVal uid As String, ByRef podnik As cPodnik) As cResult
            ' For this signature the response array holds the cResult in slot 0 and the returned
            ' podnik in slot 1, following declaration order.
            Dim results() As Object = Me.Invoke("EzopGetPodnikDleUID", New Object() {Session, uid, podnik})
            ' The assignment happens before the return. If slot 1 is Nothing, the caller's
            ' variable is overwritten with Nothing rather than keeping its old value.
            podnik = CType(results(1),cPodnik)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The asynchronous form takes podnik ByVal, so the caller's variable is never updated
        ''' here. The returned podnik is available only through the completion args, at Results
        ''' index 1.
        ''' </summary>
        Public Overloads Sub EzopGetPodnikDleUIDAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal podnik As cPodnik)
            Me.EzopGetPodnikDleUIDAsync(Session, uid, podnik, Nothing)
        End Sub
        
        ''' <summary>
        ''' Three values in the order Session, uid, podnik; podnik is still sent as input.
        ''' </summary>
        Public Overloads Sub EzopGetPodnikDleUIDAsync(ByVal Session As CEzopSession, ByVal uid As String, ByVal podnik As cPodnik, ByVal userState As Object)
            If (Me.EzopGetPodnikDleUIDOperationCompleted Is Nothing) Then
                Me.EzopGetPodnikDleUIDOperationCompleted = AddressOf Me.OnEzopGetPodnikDleUIDOperationCompleted
            End If
            ' podnik is included in the request because the blocking signature lists it as a
            ' parameter, even though it is also an output.
            Me.InvokeAsync("EzopGetPodnikDleUID", New Object() {Session, uid, podnik}, Me.EzopGetPodnikDleUIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopGetPodnikDleUID; both the cResult and the podnik output reach
        ''' subscribers only through Results.
        ''' </summary>
        Private Sub OnEzopGetPodnikDleUIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetPodnikDleUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed with both slots intact, so handlers can read the cResult from
                ' slot 0 and the podnik from slot 1.
                RaiseEvent EzopGetPodnikDleUIDCompleted(Me, New EzopGetPodnikDleUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' podniky is a ByRef array: its current contents are sent and then replaced by the array
        ''' the service returns. datumnarozeni is a Date value type, so it is always serialized, and
        ''' passing Nothing sends the minimum Date value rather than leaving the element out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopHledejFyzickouOsobu", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopHledejFyzickouOsobu(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Uvp As String, ByVal cd As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByRef podniky() As cPodnik, ByVal stat As String, ByVal datumnarozeni As Date) As cResult
            ' podniky stays ninth in the array, between Psc and stat, because positions must
            ' follow the signature even for outputs.
            Dim results() As Object = Me.Invoke("EzopHledejFyzickouOsobu", New Object() {Session, Prijobyv, Jmobyv, Uvp, cd, Cor, Obec, Psc, podniky, stat, datumnarozeni})
            ' If slot 1 is Nothing, podniky becomes Nothing, so code that iterates it needs a
            ' Nothing check as well as an empty-array check.
            podniky = CType(results(1),cPodnik())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' podniky is ByVal here, so the returned array appears only in the completion args and
        ''' never in the caller's variable.
        ''' </summary>
        Public Overloads Sub EzopHledejFyzickouOsobuAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Uvp As String, ByVal cd As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal podniky() As cPodnik, ByVal stat As String, ByVal datumnarozeni As Date)
            Me.EzopHledejFyzickouOsobuAsync(Session, Prijobyv, Jmobyv, Uvp, cd, Cor, Obec, Psc, podniky, stat, datumnarozeni, Nothing)
        End Sub
        
        ''' <summary>
        ''' Eleven values plus userState. The Date argument again cannot be omitted.
        ''' </summary>
        Public Overloads Sub EzopHledejFyzickouOsobuAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Uvp As String, ByVal cd As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal podniky() As cPodnik, ByVal stat As String, ByVal datumnarozeni As Date, ByVal userState As Object)
            If (Me.EzopHledejFyzickouOsobuOperationCompleted Is Nothing) Then
                Me.EzopHledejFyzickouOsobuOperationCompleted = AddressOf Me.OnEzopHledejFyzickouOsobuOperationCompleted
            End If
            ' The array order matches EzopHledejFyzickouOsobu, so the serializer can pair each
            ' value with its parameter metadata.
            Me.InvokeAsync("EzopHledejFyzickouOsobu", New Object() {Session, Prijobyv, Jmobyv, Uvp, cd, Cor, Obec, Psc, podniky, stat, datumnarozeni}, Me.EzopHledejFyzickouOsobuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopHledejFyzickouOsobu; the podniky array arrives in Results
        ''' slot 1.
        ''' </summary>
        Private Sub OnEzopHledejFyzickouOsobuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopHledejFyzickouOsobuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded whole, so any change to the output position in the blocking
                ' signature also moves it here.
                RaiseEvent EzopHledejFyzickouOsobuCompleted(Me, New EzopHledejFyzickouOsobuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Follows the output convention of EzopHledejFyzickouOsobu, but takes ObchNazev and ICO in
        ''' place of the two name values and has no date argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopHledejPravnickouOsobu", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopHledejPravnickouOsobu(ByVal Session As CEzopSession, ByVal ObchNazev As String, ByVal ICO As String, ByVal Uvp As String, ByVal cd As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByRef podniky() As cPodnik, ByVal stat As String) As cResult
            Dim results() As Object = Me.Invoke("EzopHledejPravnickouOsobu", New Object() {Session, ObchNazev, ICO, Uvp, cd, Cor, Obec, Psc, podniky, stat})
            ' podniky is taken from slot 1, replacing whatever array the caller passed in; a
            ' Nothing there makes it Nothing.
            podniky = CType(results(1),cPodnik())
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Ten values and no user state; the podniky passed here is only sent and never written
        ''' back.
        ''' </summary>
        Public Overloads Sub EzopHledejPravnickouOsobuAsync(ByVal Session As CEzopSession, ByVal ObchNazev As String, ByVal ICO As String, ByVal Uvp As String, ByVal cd As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal podniky() As cPodnik, ByVal stat As String)
            Me.EzopHledejPravnickouOsobuAsync(Session, ObchNazev, ICO, Uvp, cd, Cor, Obec, Psc, podniky, stat, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps podniky in ninth position, as in the blocking signature.
        ''' </summary>
        Public Overloads Sub EzopHledejPravnickouOsobuAsync(ByVal Session As CEzopSession, ByVal ObchNazev As String, ByVal ICO As String, ByVal Uvp As String, ByVal cd As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal podniky() As cPodnik, ByVal stat As String, ByVal userState As Object)
            If (Me.EzopHledejPravnickouOsobuOperationCompleted Is Nothing) Then
                Me.EzopHledejPravnickouOsobuOperationCompleted = AddressOf Me.OnEzopHledejPravnickouOsobuOperationCompleted
            End If
            ' The operation name must match EzopHledejPravnickouOsobu, whose attribute defines the
            ' SOAP action and namespaces used.
            Me.InvokeAsync("EzopHledejPravnickouOsobu", New Object() {Session, ObchNazev, ICO, Uvp, cd, Cor, Obec, Psc, podniky, stat}, Me.EzopHledejPravnickouOsobuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopHledejPravnickouOsobu.
        ''' </summary>
        Private Sub OnEzopHledejPravnickouOsobuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopHledejPravnickouOsobuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers read the cResult from slot 0 and the podniky array from slot 1 of
                ' Results.
                RaiseEvent EzopHledejPravnickouOsobuCompleted(Me, New EzopHledejPravnickouOsobuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter shape as EzopPridejAdresuIDDS, but the last value is named IDDS instead
        ''' of id_ds. In wrapped literal style the parameter names become element names, so the two
        ''' requests differ in that element as well as in the action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopPridejAdresuISDS", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejAdresuISDS(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String) As String
            ' Thirteen values in signature order; the string result is read from slot 0.
            Dim results() As Object = Me.Invoke("EzopPridejAdresuISDS", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuISDSAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String)
            Me.EzopPridejAdresuISDSAsync(Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order of the thirteen values must mirror EzopPridejAdresuISDS.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuISDSAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String, ByVal userState As Object)
            If (Me.EzopPridejAdresuISDSOperationCompleted Is Nothing) Then
                Me.EzopPridejAdresuISDSOperationCompleted = AddressOf Me.OnEzopPridejAdresuISDSOperationCompleted
            End If
            ' Uses the callback stored for this operation alone, so its completions cannot be
            ' confused with those of EzopPridejAdresuIDDS.
            Me.InvokeAsync("EzopPridejAdresuISDS", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS}, Me.EzopPridejAdresuISDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopPridejAdresuISDS.
        ''' </summary>
        Private Sub OnEzopPridejAdresuISDSOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejAdresuISDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises only when a handler is attached; otherwise the result is dropped.
                RaiseEvent EzopPridejAdresuISDSCompleted(Me, New EzopPridejAdresuISDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the EzopPridejAdresuISDS arguments with Stat and DatumNarozeni at the end. As
        ''' with the other Date argument, DatumNarozeni is always sent, and Nothing becomes the
        ''' minimum Date value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopPridejAdresuISDSZahranicni", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejAdresuISDSZahranicni(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String, ByVal Stat As String, ByVal DatumNarozeni As Date) As String
            ' Fifteen values, the largest request here, kept in exactly the order of the
            ' signature.
            Dim results() As Object = Me.Invoke("EzopPridejAdresuISDSZahranicni", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS, Stat, DatumNarozeni})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuISDSZahranicniAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String, ByVal Stat As String, ByVal DatumNarozeni As Date)
            Me.EzopPridejAdresuISDSZahranicniAsync(Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS, Stat, DatumNarozeni, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fifteen values plus userState; Stat and DatumNarozeni must stay last to match the
        ''' blocking signature.
        ''' </summary>
        Public Overloads Sub EzopPridejAdresuISDSZahranicniAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String, ByVal Stat As String, ByVal DatumNarozeni As Date, ByVal userState As Object)
            If (Me.EzopPridejAdresuISDSZahranicniOperationCompleted Is Nothing) Then
                Me.EzopPridejAdresuISDSZahranicniOperationCompleted = AddressOf Me.OnEzopPridejAdresuISDSZahranicniOperationCompleted
            End If
            ' The array is built anew on each call, so the caller's later changes to its own
            ' variables do not affect a request already started.
            Me.InvokeAsync("EzopPridejAdresuISDSZahranicni", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS, Stat, DatumNarozeni}, Me.EzopPridejAdresuISDSZahranicniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopPridejAdresuISDSZahranicni.
        ''' </summary>
        Private Sub OnEzopPridejAdresuISDSZahranicniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejAdresuISDSZahranicniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result reaches subscribers in Results slot 0.
                RaiseEvent EzopPridejAdresuISDSZahranicniCompleted(Me, New EzopPridejAdresuISDSZahranicniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same twelve arguments and string return as EzopPridejAdresu, sent to a separate
        ''' operation name and SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopZiskejAdresu", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejAdresu(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String) As String
            Dim results() As Object = Me.Invoke("EzopZiskejAdresu", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy})
            ' Only slot 0 is read because there are no ByRef parameters.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopZiskejAdresuAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String)
            Me.EzopZiskejAdresuAsync(Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, Nothing)
        End Sub
        
        ''' <summary>
        ''' Argument order must match EzopZiskejAdresu exactly.
        ''' </summary>
        Public Overloads Sub EzopZiskejAdresuAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal userState As Object)
            If (Me.EzopZiskejAdresuOperationCompleted Is Nothing) Then
                Me.EzopZiskejAdresuOperationCompleted = AddressOf Me.OnEzopZiskejAdresuOperationCompleted
            End If
            ' Reuses the lazily created callback for this operation on each later call.
            Me.InvokeAsync("EzopZiskejAdresu", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy}, Me.EzopZiskejAdresuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopZiskejAdresu.
        ''' </summary>
        Private Sub OnEzopZiskejAdresuOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZiskejAdresuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results, error, cancellation and user state unchanged.
                RaiseEvent EzopZiskejAdresuCompleted(Me, New EzopZiskejAdresuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as EzopPridejAdresuISDS, including the IDDS element name, but sent under its
        ''' own operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopZiskejAdresuISDS", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZiskejAdresuISDS(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String) As String
            Dim results() As Object = Me.Invoke("EzopZiskejAdresuISDS", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS})
            ' The string result comes from slot 0; a Nothing there is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopZiskejAdresuISDSAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String)
            Me.EzopZiskejAdresuISDSAsync(Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Thirteen values plus userState, in the same order as EzopZiskejAdresuISDS.
        ''' </summary>
        Public Overloads Sub EzopZiskejAdresuISDSAsync(ByVal Session As CEzopSession, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal IDDS As String, ByVal userState As Object)
            If (Me.EzopZiskejAdresuISDSOperationCompleted Is Nothing) Then
                Me.EzopZiskejAdresuISDSOperationCompleted = AddressOf Me.OnEzopZiskejAdresuISDSOperationCompleted
            End If
            ' Name and array order tie this call to the metadata of EzopZiskejAdresuISDS.
            Me.InvokeAsync("EzopZiskejAdresuISDS", New Object() {Session, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, IDDS}, Me.EzopZiskejAdresuISDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopZiskejAdresuISDS.
        ''' </summary>
        Private Sub OnEzopZiskejAdresuISDSOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZiskejAdresuISDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No handler means no event and a discarded result.
                RaiseEvent EzopZiskejAdresuISDSCompleted(Me, New EzopZiskejAdresuISDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Smallest request here: the session plus an Integer identifier, returning a cResult.
        ''' Integer cannot be Nothing, so passing Nothing sends 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopVypravit", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopVypravit(ByVal Session As CEzopSession, ByVal idPisemnost As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopVypravit", New Object() {Session, idPisemnost})
            ' The cResult is read from slot 0; there is no ByRef output.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopVypravitAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer)
            Me.EzopVypravitAsync(Session, idPisemnost, Nothing)
        End Sub
        
        ''' <summary>
        ''' Two values plus userState, in the order Session, idPisemnost.
        ''' </summary>
        Public Overloads Sub EzopVypravitAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal userState As Object)
            If (Me.EzopVypravitOperationCompleted Is Nothing) Then
                Me.EzopVypravitOperationCompleted = AddressOf Me.OnEzopVypravitOperationCompleted
            End If
            ' The Integer is boxed into the object array and serialized as an integer element.
            Me.InvokeAsync("EzopVypravit", New Object() {Session, idPisemnost}, Me.EzopVypravitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopVypravit.
        ''' </summary>
        Private Sub OnEzopVypravitOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopVypravitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers get the cResult through Results slot 0.
                RaiseEvent EzopVypravitCompleted(Me, New EzopVypravitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' dataX is marked base64Binary, so the byte array travels as base64 text inside one XML
        ''' element. Every 3 bytes become 4 characters, so a 300-byte attachment adds 400 characters
        ''' to the request body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.service.example/EzopPridejPrilohuMA", RequestNamespace:="http://www.service.example/", ResponseNamespace:="http://www.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPridejPrilohuMA(ByVal Session As CEzopSession, ByVal idDokument As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal dataX() As Byte, ByVal soubor As String, ByVal typdokumentu As String) As cResult
            ' The base64 attribute sits only on this method's parameter, yet the asynchronous
            ' overloads encode dataX the same way, because the base class reads the serialization
            ' metadata from this method by name.
            Dim results() As Object = Me.Invoke("EzopPridejPrilohuMA", New Object() {Session, idDokument, dataX, soubor, typdokumentu})
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state.
        ''' </summary>
        Public Overloads Sub EzopPridejPrilohuMAAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal dataX() As Byte, ByVal soubor As String, ByVal typdokumentu As String)
            Me.EzopPridejPrilohuMAAsync(Session, idDokument, dataX, soubor, typdokumentu, Nothing)
        End Sub
        
        ''' <summary>
        ''' Five values plus userState; dataX must stay third to line up with the base64-marked
        ''' parameter.
        ''' </summary>
        Public Overloads Sub EzopPridejPrilohuMAAsync(ByVal Session As CEzopSession, ByVal idDokument As Integer, ByVal dataX() As Byte, ByVal soubor As String, ByVal typdokumentu As String, ByVal userState As Object)
            If (Me.EzopPridejPrilohuMAOperationCompleted Is Nothing) Then
                Me.EzopPridejPrilohuMAOperationCompleted = AddressOf Me.OnEzopPridejPrilohuMAOperationCompleted
            End If
            ' The entire byte array is placed in this one request, so its size sets the size of
            ' the message.
            Me.InvokeAsync("EzopPridejPrilohuMA", New Object() {Session, idDokument, dataX, soubor, typdokumentu}, Me.EzopPridejPrilohuMAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for EzopPridejPrilohuMA.
        ''' </summary>
        Private Sub OnEzopPridejPrilohuMAOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPridejPrilohuMACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The cResult reaches subscribers in Results slot 0, along with any error from
                ' sending the attachment.
                RaiseEvent EzopPridejPrilohuMACompleted(Me, New EzopPridejPrilohuMACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
