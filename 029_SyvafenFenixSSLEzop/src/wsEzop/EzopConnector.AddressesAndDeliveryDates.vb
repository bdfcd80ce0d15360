' Adds SOAP operations to the EzopConnector web service client, each offered as a blocking call
' and as a pair of event-based asynchronous overloads. A blocking call puts its arguments, in
' signature order, into an object array for Invoke. It then takes its return value from results(0)
' and fills its ByRef parameters from results(1) onward. An asynchronous call stores a callback in
' a per-operation field the first time it runs and passes it to InvokeAsync with the same argument
' array. That callback raises the operation's Completed event with the raw result array, error,
' cancellation flag and userState. Every operation except GetConnectorVersion returns a cResult,
' and all but that one and EzopPripravPostuMA take a CEzopSession first.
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
        ''' The attribute gives the SOAPAction header and the namespace of the wrapper elements
        ''' named after the operation, with literal serialization. Invoke finds this method's
        ''' parameter metadata by the name string and maps the object array to it by position. The
        ''' array must therefore list all 23 arguments in exactly the signature order, or values are
        ''' serialized under the wrong element names. The incoming values of the ByRef CarovyKod and
        ''' uidpohyb are sent as well, because ByRef parameters travel both ways.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopUlozAdresu3ISDS", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu3ISDS(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String, ByRef uidpohyb As String, ByVal id_DS As String) As cResult
            Dim results() As Object = Me.Invoke("EzopUlozAdresu3ISDS", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS})
            ' The response array holds the return value first, then the ByRef parameters in
            ' signature order. CarovyKod comes before uidpohyb in the parameter list, so CarovyKod
            ' is results(1) and uidpohyb is results(2).
            CarovyKod = CType(results(1),String)
            uidpohyb = CType(results(2),String)
            ' If results(0) is Nothing, CType yields Nothing for this reference type rather than
            ' throwing, so callers must handle a Nothing cResult.
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. CarovyKod and uidpohyb are ByVal here because the call
        ''' returns before the service answers, so their new values arrive only in the completion
        ''' event's result array.
        ''' </summary>
        Public Overloads Sub EzopUlozAdresu3ISDSAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal id_DS As String)
            Me.EzopUlozAdresu3ISDSAsync(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, Nothing)
        End Sub
        
        Public Overloads Sub EzopUlozAdresu3ISDSAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal id_DS As String, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in the field, and every later
            ' call of this operation reuses it. The userState passed with each call is what tells
            ' concurrent calls apart. The base class rejects a second pending call that uses the
            ' same non-Nothing userState.
            If (Me.EzopUlozAdresu3ISDSOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu3ISDSOperationCompleted = AddressOf Me.OnEzopUlozAdresu3ISDSOperationCompleted
            End If
            ' The argument array has to match the synchronous method's signature, because
            ' InvokeAsync resolves parameter metadata from the same operation name string.
            Me.InvokeAsync("EzopUlozAdresu3ISDS", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS}, Me.EzopUlozAdresu3ISDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes and receives an InvokeCompletedEventArgs typed as Object.
        ''' If no handler is attached to EzopUlozAdresu3ISDSCompleted, the outcome is dropped
        ''' without notice, including any error.
        ''' </summary>
        Private Sub OnEzopUlozAdresu3ISDSOperationCompleted(ByVal arg As Object)
            ' EzopUlozAdresu3ISDSCompletedEvent is the backing delegate field that Visual Basic
            ' creates for the event. Testing it avoids building event arguments that nobody reads.
            If (Not (Me.EzopUlozAdresu3ISDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed through unchanged, so for this operation index 0 is the
                ' cResult, 1 the CarovyKod value and 2 the uidpohyb value, the same as in the
                ' synchronous method.
                RaiseEvent EzopUlozAdresu3ISDSCompleted(Me, New EzopUlozAdresu3ISDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same contract as EzopUlozAdresu3ISDS, with titulPredJmenem and titulZaJmenem appended as
        ''' the last of 25 arguments. Both new parameters are ByVal and come last, so the ByRef
        ''' values keep their positions in the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopUlozAdresu3ISDSsTituly", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu3ISDSsTituly(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String, ByRef uidpohyb As String, ByVal id_DS As String, ByVal titulPredJmenem As String, ByVal titulZaJmenem As String) As cResult
            Dim results() As Object = Me.Invoke("EzopUlozAdresu3ISDSsTituly", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, titulPredJmenem, titulZaJmenem})
            ' Because the added parameters are not ByRef, results(1) and results(2) are still
            ' CarovyKod and uidpohyb, exactly as in the shorter operation.
            CarovyKod = CType(results(1),String)
            uidpohyb = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the Completed event cannot tell apart several
        ''' outstanding calls made through this overload.
        ''' </summary>
        Public Overloads Sub EzopUlozAdresu3ISDSsTitulyAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal id_DS As String, ByVal titulPredJmenem As String, ByVal titulZaJmenem As String)
            Me.EzopUlozAdresu3ISDSsTitulyAsync(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, titulPredJmenem, titulZaJmenem, Nothing)
        End Sub
        
        Public Overloads Sub EzopUlozAdresu3ISDSsTitulyAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal id_DS As String, ByVal titulPredJmenem As String, ByVal titulZaJmenem As String, ByVal userState As Object)
            ' This callback field is separate from the shorter operation's field, so each
            ' operation raises only its own Completed event.
            If (Me.EzopUlozAdresu3ISDSsTitulyOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu3ISDSsTitulyOperationCompleted = AddressOf Me.OnEzopUlozAdresu3ISDSsTitulyOperationCompleted
            End If
            Me.InvokeAsync("EzopUlozAdresu3ISDSsTituly", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, titulPredJmenem, titulZaJmenem}, Me.EzopUlozAdresu3ISDSsTitulyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Error and Cancelled are forwarded as they are, so a failed or cancelled call still
        ''' raises the event here instead of throwing.
        ''' </summary>
        Private Sub OnEzopUlozAdresu3ISDSsTitulyOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozAdresu3ISDSsTitulyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUlozAdresu3ISDSsTitulyCompleted(Me, New EzopUlozAdresu3ISDSsTitulyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends uidPohyb and returns ID_DZ as a ByRef string. The caller's current ID_DZ value is
        ''' also serialized into the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/GetIDDZProuidPohyb", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIDDZProuidPohyb(ByVal Session As CEzopSession, ByVal uidPohyb As String, ByRef ID_DZ As String) As cResult
            Dim results() As Object = Me.Invoke("GetIDDZProuidPohyb", New Object() {Session, uidPohyb, ID_DZ})
            ' With only one ByRef parameter the response array has two entries, and results(1) is
            ' ID_DZ.
            ID_DZ = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' ID_DZ is ByVal in the asynchronous forms, and its returned value is available only as
        ''' element 1 of the completion event's Results.
        ''' </summary>
        Public Overloads Sub GetIDDZProuidPohybAsync(ByVal Session As CEzopSession, ByVal uidPohyb As String, ByVal ID_DZ As String)
            Me.GetIDDZProuidPohybAsync(Session, uidPohyb, ID_DZ, Nothing)
        End Sub
        
        Public Overloads Sub GetIDDZProuidPohybAsync(ByVal Session As CEzopSession, ByVal uidPohyb As String, ByVal ID_DZ As String, ByVal userState As Object)
            ' The lazy assignment takes no lock. Two threads racing here would each store a
            ' delegate to the same method on the same instance, so either stored delegate works.
            If (Me.GetIDDZProuidPohybOperationCompleted Is Nothing) Then
                Me.GetIDDZProuidPohybOperationCompleted = AddressOf Me.OnGetIDDZProuidPohybOperationCompleted
            End If
            Me.InvokeAsync("GetIDDZProuidPohyb", New Object() {Session, uidPohyb, ID_DZ}, Me.GetIDDZProuidPohybOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIDDZProuidPohybOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIDDZProuidPohybCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the two-element result array, with the cResult at 0
                ' and ID_DZ at 1.
                RaiseEvent GetIDDZProuidPohybCompleted(Me, New GetIDDZProuidPohybCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns a plain Integer instead of a cResult. With no status
        ''' object, a SOAP fault or transport failure surfaces as an exception thrown from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/GetConnectorVersion", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConnectorVersion() As Integer
            ' New Object(-1) {} declares an array with upper bound -1, which is a zero-length
            ' array, so the request wrapper element has no children.
            Dim results() As Object = Me.Invoke("GetConnectorVersion", New Object(-1) {})
            ' CType unboxes the Integer. If results(0) were Nothing, the conversion would give 0,
            ' which cannot be told apart from a real version 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The version value arrives later through the GetConnectorVersionCompleted event, not as a
        ''' return value.
        ''' </summary>
        Public Overloads Sub GetConnectorVersionAsync()
            Me.GetConnectorVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetConnectorVersionAsync(ByVal userState As Object)
            If (Me.GetConnectorVersionOperationCompleted Is Nothing) Then
                Me.GetConnectorVersionOperationCompleted = AddressOf Me.OnGetConnectorVersionOperationCompleted
            End If
            ' Uses the same zero-length argument array as the synchronous call.
            Me.InvokeAsync("GetConnectorVersion", New Object(-1) {}, Me.GetConnectorVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetConnectorVersionCompleted with a one-element Results array that holds the
        ''' boxed Integer.
        ''' </summary>
        Private Sub OnGetConnectorVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConnectorVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConnectorVersionCompleted(Me, New GetConnectorVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes Uzivatel and Odbor strings instead of a CEzopSession and ends with a cDokument
        ''' array, 26 arguments in all. Its parameter order differs from EzopUlozAdresu3ISDS:
        ''' Pobocka is eighth, and id_DS sits between the two ByRef values. Argument arrays
        ''' therefore cannot be copied between the two operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopPripravPostuMA", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopPripravPostuMA(ByVal Uzivatel As String, ByVal Odbor As String, ByVal Vec As String, ByVal DatumEvidence As Date, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal Pobocka As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal id_DS As String, ByRef uidpohyb As String, ByVal dokumenty() As cDokument) As cResult
            Dim results() As Object = Me.Invoke("EzopPripravPostuMA", New Object() {Uzivatel, Odbor, Vec, DatumEvidence, Prijobyv, Jmobyv, Obchjm, Pobocka, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, id_DS, uidpohyb, dokumenty})
            ' CarovyKod is the 23rd and uidpohyb the 25th parameter, and both are ByRef, so they
            ' come back as results(1) and results(2). The ByVal id_DS between them takes no slot
            ' in the response.
            CarovyKod = CType(results(1),String)
            uidpohyb = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. The CarovyKod and uidpohyb values produced by the service
        ''' reach the caller only through EzopPripravPostuMACompleted.
        ''' </summary>
        Public Overloads Sub EzopPripravPostuMAAsync(ByVal Uzivatel As String, ByVal Odbor As String, ByVal Vec As String, ByVal DatumEvidence As Date, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal Pobocka As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal id_DS As String, ByVal uidpohyb As String, ByVal dokumenty() As cDokument)
            Me.EzopPripravPostuMAAsync(Uzivatel, Odbor, Vec, DatumEvidence, Prijobyv, Jmobyv, Obchjm, Pobocka, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, id_DS, uidpohyb, dokumenty, Nothing)
        End Sub
        
        Public Overloads Sub EzopPripravPostuMAAsync(ByVal Uzivatel As String, ByVal Odbor As String, ByVal Vec As String, ByVal DatumEvidence As Date, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal Pobocka As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal id_DS As String, ByVal uidpohyb As String, ByVal dokumenty() As cDokument, ByVal userState As Object)
            ' This operation keeps its own callback field, so its completions are raised only
            ' through EzopPripravPostuMACompleted.
            If (Me.EzopPripravPostuMAOperationCompleted Is Nothing) Then
                Me.EzopPripravPostuMAOperationCompleted = AddressOf Me.OnEzopPripravPostuMAOperationCompleted
            End If
            Me.InvokeAsync("EzopPripravPostuMA", New Object() {Uzivatel, Odbor, Vec, DatumEvidence, Prijobyv, Jmobyv, Obchjm, Pobocka, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, id_DS, uidpohyb, dokumenty}, Me.EzopPripravPostuMAOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopPripravPostuMAOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopPripravPostuMACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keeps the synchronous layout: cResult at 0, CarovyKod at 1 and uidpohyb
                ' at 2.
                RaiseEvent EzopPripravPostuMACompleted(Me, New EzopPripravPostuMACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the uidAdresa string and three further strings in place of the long field list of
        ''' EzopUlozAdresu3ISDS, seven arguments in all. It returns one ByRef value, uid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopUlozAdresuDleUID", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresuDleUID(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidAdresa As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByRef uid As String) As cResult
            Dim results() As Object = Me.Invoke("EzopUlozAdresuDleUID", New Object() {Session, idPisemnost, uidAdresa, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, uid})
            ' uid is the only ByRef parameter, so it is results(1).
            uid = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' uid is ByVal here. Its incoming value is still sent, and the value the service returns
        ''' appears only in the completion event's Results.
        ''' </summary>
        Public Overloads Sub EzopUlozAdresuDleUIDAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidAdresa As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal uid As String)
            Me.EzopUlozAdresuDleUIDAsync(Session, idPisemnost, uidAdresa, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, uid, Nothing)
        End Sub
        
        Public Overloads Sub EzopUlozAdresuDleUIDAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidAdresa As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal uid As String, ByVal userState As Object)
            If (Me.EzopUlozAdresuDleUIDOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresuDleUIDOperationCompleted = AddressOf Me.OnEzopUlozAdresuDleUIDOperationCompleted
            End If
            ' The array order Session, idPisemnost, uidAdresa, SpisovyUzel, PostovniSluzby,
            ' ZpusobDoruceni, uid must stay aligned with the synchronous signature.
            Me.InvokeAsync("EzopUlozAdresuDleUID", New Object() {Session, idPisemnost, uidAdresa, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, uid}, Me.EzopUlozAdresuDleUIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopUlozAdresuDleUIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozAdresuDleUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards a two-element Results array: cResult at 0 and uid at 1.
                RaiseEvent EzopUlozAdresuDleUIDCompleted(Me, New EzopUlozAdresuDleUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no ByRef parameters, so the response carries only the cResult. DatumDoruceni is a
        ''' value type and cannot be Nothing, so a date is always serialized even if the caller
        ''' never set one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopDoplnDatumDoruceni", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopDoplnDatumDoruceni(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumDoruceni As Date, ByVal TypDoruceni As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopDoplnDatumDoruceni", New Object() {Session, idPisemnost, uidPohyb, DatumDoruceni, TypDoruceni})
            ' The Date and Integer arguments are only sent and never read back, so only index 0 is
            ' used.
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopDoplnDatumDoruceniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumDoruceni As Date, ByVal TypDoruceni As Integer)
            ' Passes Nothing as userState, and the cResult arrives through
            ' EzopDoplnDatumDoruceniCompleted.
            Me.EzopDoplnDatumDoruceniAsync(Session, idPisemnost, uidPohyb, DatumDoruceni, TypDoruceni, Nothing)
        End Sub
        
        Public Overloads Sub EzopDoplnDatumDoruceniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumDoruceni As Date, ByVal TypDoruceni As Integer, ByVal userState As Object)
            If (Me.EzopDoplnDatumDoruceniOperationCompleted Is Nothing) Then
                Me.EzopDoplnDatumDoruceniOperationCompleted = AddressOf Me.OnEzopDoplnDatumDoruceniOperationCompleted
            End If
            Me.InvokeAsync("EzopDoplnDatumDoruceni", New Object() {Session, idPisemnost, uidPohyb, DatumDoruceni, TypDoruceni}, Me.EzopDoplnDatumDoruceniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopDoplnDatumDoruceniOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the cResult of an asynchronous call is lost, and so is any
            ' error.
            If (Not (Me.EzopDoplnDatumDoruceniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopDoplnDatumDoruceniCompleted(Me, New EzopDoplnDatumDoruceniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors EzopDoplnDatumDoruceni, but DatumDoruceni and TypDoruceni are ByRef, so both are
        ''' sent and then overwritten from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopVratDatumDoruceni", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopVratDatumDoruceni(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByRef DatumDoruceni As Date, ByRef TypDoruceni As Integer) As cResult
            Dim results() As Object = Me.Invoke("EzopVratDatumDoruceni", New Object() {Session, idPisemnost, uidPohyb, DatumDoruceni, TypDoruceni})
            ' DatumDoruceni is results(1) and TypDoruceni results(2), following signature order.
            ' If a slot is Nothing, CType yields the type's default value (the default Date, or 0)
            ' without an error, so a missing value looks like a real one.
            DatumDoruceni = CType(results(1),Date)
            TypDoruceni = CType(results(2),Integer)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' The two values are ByVal here. They are still sent in the request, and the values the
        ''' service returns reach the caller only through the completion event's result array.
        ''' </summary>
        Public Overloads Sub EzopVratDatumDoruceniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumDoruceni As Date, ByVal TypDoruceni As Integer)
            Me.EzopVratDatumDoruceniAsync(Session, idPisemnost, uidPohyb, DatumDoruceni, TypDoruceni, Nothing)
        End Sub
        
        Public Overloads Sub EzopVratDatumDoruceniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumDoruceni As Date, ByVal TypDoruceni As Integer, ByVal userState As Object)
            If (Me.EzopVratDatumDoruceniOperationCompleted Is Nothing) Then
                Me.EzopVratDatumDoruceniOperationCompleted = AddressOf Me.OnEzopVratDatumDoruceniOperationCompleted
            End If
            ' Uses the same five-element argument order as the synchronous call, so the Completed
            ' event sees the Date at 1 and the Integer at 2.
            Me.InvokeAsync("EzopVratDatumDoruceni", New Object() {Session, idPisemnost, uidPohyb, DatumDoruceni, TypDoruceni}, Me.EzopVratDatumDoruceniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopVratDatumDoruceniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopVratDatumDoruceniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopVratDatumDoruceniCompleted(Me, New EzopVratDatumDoruceniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads back a single Date through the ByRef DatumVypraveni, after sending the caller's
        ''' current value of it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopVratDatumVypraveni", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopVratDatumVypraveni(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByRef DatumVypraveni As Date) As cResult
            Dim results() As Object = Me.Invoke("EzopVratDatumVypraveni", New Object() {Session, idPisemnost, uidPohyb, DatumVypraveni})
            ' The only ByRef value is results(1). A Nothing there becomes the default Date, as in
            ' EzopVratDatumDoruceni.
            DatumVypraveni = CType(results(1),Date)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopVratDatumVypraveniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumVypraveni As Date)
            ' Passes Nothing as userState. DatumVypraveni is ByVal and only its outgoing value
            ' matters here.
            Me.EzopVratDatumVypraveniAsync(Session, idPisemnost, uidPohyb, DatumVypraveni, Nothing)
        End Sub
        
        Public Overloads Sub EzopVratDatumVypraveniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal uidPohyb As String, ByVal DatumVypraveni As Date, ByVal userState As Object)
            If (Me.EzopVratDatumVypraveniOperationCompleted Is Nothing) Then
                Me.EzopVratDatumVypraveniOperationCompleted = AddressOf Me.OnEzopVratDatumVypraveniOperationCompleted
            End If
            Me.InvokeAsync("EzopVratDatumVypraveni", New Object() {Session, idPisemnost, uidPohyb, DatumVypraveni}, Me.EzopVratDatumVypraveniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopVratDatumVypraveniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopVratDatumVypraveniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the cResult at 0 and the Date at 1.
                RaiseEvent EzopVratDatumVypraveniCompleted(Me, New EzopVratDatumVypraveniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only the session and the current spisUzel, then replaces spisUzel with the value
        ''' the service returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopGetSpisovyUzel", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSpisovyUzel(ByVal Session As CEzopSession, ByRef spisUzel As String) As cResult
            Dim results() As Object = Me.Invoke("EzopGetSpisovyUzel", New Object() {Session, spisUzel})
            ' spisUzel is the only ByRef value, so it comes back as results(1). A Nothing there
            ' stays Nothing in the caller's variable.
            spisUzel = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        Public Overloads Sub EzopGetSpisovyUzelAsync(ByVal Session As CEzopSession, ByVal spisUzel As String)
            ' The returned string arrives only through EzopGetSpisovyUzelCompleted, because
            ' spisUzel is ByVal here.
            Me.EzopGetSpisovyUzelAsync(Session, spisUzel, Nothing)
        End Sub
        
        Public Overloads Sub EzopGetSpisovyUzelAsync(ByVal Session As CEzopSession, ByVal spisUzel As String, ByVal userState As Object)
            If (Me.EzopGetSpisovyUzelOperationCompleted Is Nothing) Then
                Me.EzopGetSpisovyUzelOperationCompleted = AddressOf Me.OnEzopGetSpisovyUzelOperationCompleted
            End If
            Me.InvokeAsync("EzopGetSpisovyUzel", New Object() {Session, spisUzel}, Me.EzopGetSpisovyUzelOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopGetSpisovyUzelOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopGetSpisovyUzelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the cResult at 0 and the string at 1.
                RaiseEvent EzopGetSpisovyUzelCompleted(Me, New EzopGetSpisovyUzelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as EzopGetSpisovyUzel but uses a separate SOAP action and the
        ''' response field cislo_spisUzel. The two calls are not interchangeable even though each
        ''' returns one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ezop.example/EzopGetSpisovyUzelCislo", RequestNamespace:="http://ezop.example/", ResponseNamespace:="http://ezop.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopGetSpisovyUzelCislo(ByVal Session As CEzopSession, ByRef cislo_spisUzel As String) As cResult
            Dim results() As Object = Me.Invoke("EzopGetSpisovyUzelCislo", New Object() {Session, cislo_spisUzel})
            ' cislo_spisUzel is the only ByRef parameter, so it is results(1).
            cislo_spisUzel = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload that takes a userState, passing Nothing. The returned string
        ''' therefore reaches the caller only through that operation's completion event.
        ''' </summary>
        Public Overloads Sub EzopGetSpisovyUzelCisloAsync(ByVal Session As CEzopSession, ByVal cislo_spisUzel As String)
            Me.EzopGetSpisovyUzelCisloAsync(Session, cislo_spisUzel, Nothing)
        End Sub
        
    End Class
    
End Namespace
