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
        
        '''<remarks/>
        Public Overloads Sub EzopPrevzitNepravzataAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer)
            ' Passing Nothing as userState leaves the completed handler no token to tell this call
            ' from any other pending one, and nothing to hand to CancelAsync.
            Me.EzopPrevzitNepravzataAsync(Session, idPisemnost, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopPrevzitNepravzataAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal userState As Object)
            ' The callback delegate is created once per proxy instance and reused by every later
            ' asynchronous call of this operation.
            If (Me.EzopPrevzitNepravzataOperationCompleted Is Nothing) Then
                Me.EzopPrevzitNepravzataOperationCompleted = AddressOf Me.OnEzopPrevzitNepravzataOperationCompleted
            End If
            ' The string must match the name of the synchronous proxy method that carries
            ' SoapDocumentMethodAttribute. Invoke and InvokeAsync find that method by reflection,
            ' so renaming it without updating this string fails only at run time. The array must
            ' follow that method's parameter order.
            Me.InvokeAsync("EzopPrevzitNepravzata", New Object() {Session, idPisemnost}, Me.EzopPrevzitNepravzataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes. In the event-based pattern the completion is posted
        ''' through the synchronization context captured at the call, so in a UI application the
        ''' handlers run on that thread.
        ''' </summary>
        Private Sub OnEzopPrevzitNepravzataOperationCompleted(ByVal arg As Object)
            ' With no subscriber nothing is raised, and the reply and any error, including a SOAP
            ' fault, are dropped without a trace.
            If (Not (Me.EzopPrevzitNepravzataCompletedEvent) Is Nothing) Then
                ' InvokeAsync always hands this callback an InvokeCompletedEventArgs, so the cast
                ' holds. A failure arrives in Error instead of being thrown, and Results carries
                ' the return value at index 0.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopPrevzitNepravzataCompleted(Me, New EzopPrevzitNepravzataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopOdmitnout", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopOdmitnout(ByVal Session As CEzopSession, ByVal idPisemnost As Integer) As cResult
            ' Invoke blocks until the reply arrives and throws on transport errors or a SOAP fault
            ' (SoapException). Callers therefore see such failures as exceptions here, not inside
            ' a cResult.
            Dim results() As Object = Me.Invoke("EzopOdmitnout", New Object() {Session, idPisemnost})
            ' results(0) is always the operation's return value. ByRef values, if any, follow it
            ' in parameter order.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopOdmitnoutAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer)
            Me.EzopOdmitnoutAsync(Session, idPisemnost, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopOdmitnoutAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal userState As Object)
            If (Me.EzopOdmitnoutOperationCompleted Is Nothing) Then
                Me.EzopOdmitnoutOperationCompleted = AddressOf Me.OnEzopOdmitnoutOperationCompleted
            End If
            Me.InvokeAsync("EzopOdmitnout", New Object() {Session, idPisemnost}, Me.EzopOdmitnoutOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopOdmitnoutOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopOdmitnoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopOdmitnoutCompleted(Me, New EzopOdmitnoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopOdmitnoutNeprevzata", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopOdmitnoutNeprevzata(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal DuvodOdmitnuti As String) As cResult
            ' With ParameterStyle Wrapped, the parameters travel inside one element named after
            ' the operation, each under its own parameter name. Renaming a parameter of this
            ' method changes the request the service receives, even though callers compile
            ' unchanged.
            Dim results() As Object = Me.Invoke("EzopOdmitnoutNeprevzata", New Object() {Session, idPisemnost, DuvodOdmitnuti})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopOdmitnoutNeprevzataAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal DuvodOdmitnuti As String)
            Me.EzopOdmitnoutNeprevzataAsync(Session, idPisemnost, DuvodOdmitnuti, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopOdmitnoutNeprevzataAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal DuvodOdmitnuti As String, ByVal userState As Object)
            If (Me.EzopOdmitnoutNeprevzataOperationCompleted Is Nothing) Then
                Me.EzopOdmitnoutNeprevzataOperationCompleted = AddressOf Me.OnEzopOdmitnoutNeprevzataOperationCompleted
            End If
            Me.InvokeAsync("EzopOdmitnoutNeprevzata", New Object() {Session, idPisemnost, DuvodOdmitnuti}, Me.EzopOdmitnoutNeprevzataOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopOdmitnoutNeprevzataOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopOdmitnoutNeprevzataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopOdmitnoutNeprevzataCompleted(Me, New EzopOdmitnoutNeprevzataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopNastavVyrizujiciho", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopNastavVyrizujiciho(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal pracovnik As String) As cResult
            Dim results() As Object = Me.Invoke("EzopNastavVyrizujiciho", New Object() {Session, idPisemnost, pracovnik})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopNastavVyrizujicihoAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal pracovnik As String)
            Me.EzopNastavVyrizujicihoAsync(Session, idPisemnost, pracovnik, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopNastavVyrizujicihoAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal pracovnik As String, ByVal userState As Object)
            If (Me.EzopNastavVyrizujicihoOperationCompleted Is Nothing) Then
                Me.EzopNastavVyrizujicihoOperationCompleted = AddressOf Me.OnEzopNastavVyrizujicihoOperationCompleted
            End If
            Me.InvokeAsync("EzopNastavVyrizujiciho", New Object() {Session, idPisemnost, pracovnik}, Me.EzopNastavVyrizujicihoOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopNastavVyrizujicihoOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopNastavVyrizujicihoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopNastavVyrizujicihoCompleted(Me, New EzopNastavVyrizujicihoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopNastavDatumVyrizeni", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopNastavDatumVyrizeni(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal datum As Date, ByVal pozn As String, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String) As cResult
            ' datum is a Date value, so it cannot be left out. An unassigned Date is 1 January
            ' 0001 and is sent as that. All three marks, including SkartacniLhuta, go out as text.
            Dim results() As Object = Me.Invoke("EzopNastavDatumVyrizeni", New Object() {Session, idPisemnost, datum, pozn, SpisovyZnak, SkartacniZnak, SkartacniLhuta})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopNastavDatumVyrizeniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal datum As Date, ByVal pozn As String, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String)
            Me.EzopNastavDatumVyrizeniAsync(Session, idPisemnost, datum, pozn, SpisovyZnak, SkartacniZnak, SkartacniLhuta, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopNastavDatumVyrizeniAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal datum As Date, ByVal pozn As String, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String, ByVal userState As Object)
            If (Me.EzopNastavDatumVyrizeniOperationCompleted Is Nothing) Then
                Me.EzopNastavDatumVyrizeniOperationCompleted = AddressOf Me.OnEzopNastavDatumVyrizeniOperationCompleted
            End If
            ' This array must mirror the synchronous call's array item for item. Adding or moving
            ' a parameter in only one of them sends values under the wrong element names.
            Me.InvokeAsync("EzopNastavDatumVyrizeni", New Object() {Session, idPisemnost, datum, pozn, SpisovyZnak, SkartacniZnak, SkartacniLhuta}, Me.EzopNastavDatumVyrizeniOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopNastavDatumVyrizeniOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopNastavDatumVyrizeniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopNastavDatumVyrizeniCompleted(Me, New EzopNastavDatumVyrizeniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopNastavDatumVyrizeniSUP", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopNastavDatumVyrizeniSUP(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal datum As Date, ByVal pozn As String, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String) As cResult
            ' The parameters are identical to those of EzopNastavDatumVyrizeni. Only the operation
            ' name and SOAPAction differ, so swapping the two calls still compiles and sends a
            ' well-formed request to the other operation.
            Dim results() As Object = Me.Invoke("EzopNastavDatumVyrizeniSUP", New Object() {Session, idPisemnost, datum, pozn, SpisovyZnak, SkartacniZnak, SkartacniLhuta})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopNastavDatumVyrizeniSUPAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal datum As Date, ByVal pozn As String, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String)
            Me.EzopNastavDatumVyrizeniSUPAsync(Session, idPisemnost, datum, pozn, SpisovyZnak, SkartacniZnak, SkartacniLhuta, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopNastavDatumVyrizeniSUPAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal datum As Date, ByVal pozn As String, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String, ByVal userState As Object)
            If (Me.EzopNastavDatumVyrizeniSUPOperationCompleted Is Nothing) Then
                Me.EzopNastavDatumVyrizeniSUPOperationCompleted = AddressOf Me.OnEzopNastavDatumVyrizeniSUPOperationCompleted
            End If
            Me.InvokeAsync("EzopNastavDatumVyrizeniSUP", New Object() {Session, idPisemnost, datum, pozn, SpisovyZnak, SkartacniZnak, SkartacniLhuta}, Me.EzopNastavDatumVyrizeniSUPOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopNastavDatumVyrizeniSUPOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopNastavDatumVyrizeniSUPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopNastavDatumVyrizeniSUPCompleted(Me, New EzopNastavDatumVyrizeniSUPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopNastavDatumSpisovyZnak", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopNastavDatumSpisovyZnak(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String) As cResult
            ' Despite the operation name, no date travels here. Only the document id and the three
            ' marks are sent.
            Dim results() As Object = Me.Invoke("EzopNastavDatumSpisovyZnak", New Object() {Session, idPisemnost, SpisovyZnak, SkartacniZnak, SkartacniLhuta})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopNastavDatumSpisovyZnakAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String)
            Me.EzopNastavDatumSpisovyZnakAsync(Session, idPisemnost, SpisovyZnak, SkartacniZnak, SkartacniLhuta, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopNastavDatumSpisovyZnakAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal SpisovyZnak As String, ByVal SkartacniZnak As String, ByVal SkartacniLhuta As String, ByVal userState As Object)
            If (Me.EzopNastavDatumSpisovyZnakOperationCompleted Is Nothing) Then
                Me.EzopNastavDatumSpisovyZnakOperationCompleted = AddressOf Me.OnEzopNastavDatumSpisovyZnakOperationCompleted
            End If
            Me.InvokeAsync("EzopNastavDatumSpisovyZnak", New Object() {Session, idPisemnost, SpisovyZnak, SkartacniZnak, SkartacniLhuta}, Me.EzopNastavDatumSpisovyZnakOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopNastavDatumSpisovyZnakOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopNastavDatumSpisovyZnakCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopNastavDatumSpisovyZnakCompleted(Me, New EzopNastavDatumSpisovyZnakCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopUpdateCisloDokument", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUpdateCisloDokument(ByVal Session As CEzopSession, ByVal jid As String, ByVal pozn As String) As cResult
            ' This operation identifies the document by the string jid, not by the integer
            ' idPisemnost that the other operations take.
            Dim results() As Object = Me.Invoke("EzopUpdateCisloDokument", New Object() {Session, jid, pozn})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUpdateCisloDokumentAsync(ByVal Session As CEzopSession, ByVal jid As String, ByVal pozn As String)
            Me.EzopUpdateCisloDokumentAsync(Session, jid, pozn, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUpdateCisloDokumentAsync(ByVal Session As CEzopSession, ByVal jid As String, ByVal pozn As String, ByVal userState As Object)
            If (Me.EzopUpdateCisloDokumentOperationCompleted Is Nothing) Then
                Me.EzopUpdateCisloDokumentOperationCompleted = AddressOf Me.OnEzopUpdateCisloDokumentOperationCompleted
            End If
            Me.InvokeAsync("EzopUpdateCisloDokument", New Object() {Session, jid, pozn}, Me.EzopUpdateCisloDokumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopUpdateCisloDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUpdateCisloDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUpdateCisloDokumentCompleted(Me, New EzopUpdateCisloDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokument", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokument(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String) As cResult
            ' idPisemnost and cj are ByRef, so whatever they hold on entry is also sent in the
            ' request before being replaced by the reply.
            Dim results() As Object = Me.Invoke("EzopZalozDokument", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj})
            ' Reply layout: results(0) is the cResult, results(1) is idPisemnost and results(2) is
            ' cj. Both ByRef arguments are overwritten whenever Invoke returns, whatever the
            ' cResult reports.
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String)
            ' The asynchronous form takes idPisemnost and cj ByVal, so they are only sent. The
            ' values the service returns reach the caller through the completed event's Results,
            ' never through these variables.
            Me.EzopZalozDokumentAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal userState As Object)
            If (Me.EzopZalozDokumentOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentOperationCompleted = AddressOf Me.OnEzopZalozDokumentOperationCompleted
            End If
            ' Order matches the synchronous request: idSpis, DatumVytvoreni, vec, pozn, then the
            ' two values that the synchronous form treats as ByRef.
            Me.InvokeAsync("EzopZalozDokument", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj}, Me.EzopZalozDokumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozDokumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZalozDokumentCompleted(Me, New EzopZalozDokumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopUkoncitSmlouva", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUkoncitSmlouva(ByVal Session As CEzopSession, ByVal idPisemnost As String, ByVal DatumUkonceni As Date) As cResult
            ' idPisemnost is a String here, so it is serialized as text rather than as the integer
            ' the other operations send.
            Dim results() As Object = Me.Invoke("EzopUkoncitSmlouva", New Object() {Session, idPisemnost, DatumUkonceni})
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUkoncitSmlouvaAsync(ByVal Session As CEzopSession, ByVal idPisemnost As String, ByVal DatumUkonceni As Date)
            Me.EzopUkoncitSmlouvaAsync(Session, idPisemnost, DatumUkonceni, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUkoncitSmlouvaAsync(ByVal Session As CEzopSession, ByVal idPisemnost As String, ByVal DatumUkonceni As Date, ByVal userState As Object)
            If (Me.EzopUkoncitSmlouvaOperationCompleted Is Nothing) Then
                Me.EzopUkoncitSmlouvaOperationCompleted = AddressOf Me.OnEzopUkoncitSmlouvaOperationCompleted
            End If
            Me.InvokeAsync("EzopUkoncitSmlouva", New Object() {Session, idPisemnost, DatumUkonceni}, Me.EzopUkoncitSmlouvaOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopUkoncitSmlouvaOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUkoncitSmlouvaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUkoncitSmlouvaCompleted(Me, New EzopUkoncitSmlouvaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozSmlouvaFinal", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozSmlouvaFinal(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String) As cResult
            ' The reply layout matches EzopZalozDokument: index 1 is idPisemnost and index 2 is
            ' cj, both assigned before the cResult is returned.
            Dim results() As Object = Me.Invoke("EzopZalozSmlouvaFinal", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj})
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozSmlouvaFinalAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String)
            Me.EzopZalozSmlouvaFinalAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozSmlouvaFinalAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal userState As Object)
            If (Me.EzopZalozSmlouvaFinalOperationCompleted Is Nothing) Then
                Me.EzopZalozSmlouvaFinalOperationCompleted = AddressOf Me.OnEzopZalozSmlouvaFinalOperationCompleted
            End If
            Me.InvokeAsync("EzopZalozSmlouvaFinal", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj}, Me.EzopZalozSmlouvaFinalOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozSmlouvaFinalOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozSmlouvaFinalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZalozSmlouvaFinalCompleted(Me, New EzopZalozSmlouvaFinalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokumentvcetneSouvisejicich", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentvcetneSouvisejicich(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal ZalozilUzivatel As String, ByVal SezSouvisejici As String, ByRef JID As String) As cResult
            ' Ten values are sent, but only the ByRef ones come back. ZalozilUzivatel and
            ' SezSouvisejici are input only, so the reply indexes skip them.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentvcetneSouvisejicich", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, ZalozilUzivatel, SezSouvisejici, JID})
            ' Example: the reply is {cResult, idPisemnost, cj, JID}, so JID is results(3), not the
            ' tenth slot its request position would suggest. Inserting another ByRef parameter
            ' before JID shifts these indexes.
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            JID = CType(results(3),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentvcetneSouvisejicichAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal ZalozilUzivatel As String, ByVal SezSouvisejici As String, ByVal JID As String)
            ' JID is ByVal in the asynchronous form. Like idPisemnost and cj, its returned value
            ' is available only through the completed event's Results.
            Me.EzopZalozDokumentvcetneSouvisejicichAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, ZalozilUzivatel, SezSouvisejici, JID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentvcetneSouvisejicichAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal ZalozilUzivatel As String, ByVal SezSouvisejici As String, ByVal JID As String, ByVal userState As Object)
            If (Me.EzopZalozDokumentvcetneSouvisejicichOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentvcetneSouvisejicichOperationCompleted = AddressOf Me.OnEzopZalozDokumentvcetneSouvisejicichOperationCompleted
            End If
            Me.InvokeAsync("EzopZalozDokumentvcetneSouvisejicich", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, ZalozilUzivatel, SezSouvisejici, JID}, Me.EzopZalozDokumentvcetneSouvisejicichOperationCompleted, userState)
        End Sub
        
        Private Sub OnEzopZalozDokumentvcetneSouvisejicichOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopZalozDokumentvcetneSouvisejicichCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopZalozDokumentvcetneSouvisejicichCompleted(Me, New EzopZalozDokumentvcetneSouvisejicichCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softhouse.cz/EzopZalozDokumentsTypemDokumentu", RequestNamespace:="http://www.softhouse.cz/", ResponseNamespace:="http://www.softhouse.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopZalozDokumentsTypemDokumentu(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByRef idPisemnost As Integer, ByRef cj As String, ByVal typdokumentu As String) As cResult
            ' typdokumentu follows the ByRef pair in the request, yet the reply holds only
            ' cResult, idPisemnost and cj, at indexes 0 to 2.
            Dim results() As Object = Me.Invoke("EzopZalozDokumentsTypemDokumentu", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, typdokumentu})
            idPisemnost = CType(results(1),Integer)
            cj = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentsTypemDokumentuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal typdokumentu As String)
            ' idPisemnost and cj are passed by value here and are sent as request content only.
            Me.EzopZalozDokumentsTypemDokumentuAsync(Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, typdokumentu, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopZalozDokumentsTypemDokumentuAsync(ByVal Session As CEzopSession, ByVal idSpis As Integer, ByVal DatumVytvoreni As Date, ByVal vec As String, ByVal pozn As String, ByVal idPisemnost As Integer, ByVal cj As String, ByVal typdokumentu As String, ByVal userState As Object)
            If (Me.EzopZalozDokumentsTypemDokumentuOperationCompleted Is Nothing) Then
                Me.EzopZalozDokumentsTypemDokumentuOperationCompleted = AddressOf Me.OnEzopZalozDokumentsTypemDokumentuOperationCompleted
            End If
            Me.InvokeAsync("EzopZalozDokumentsTypemDokumentu", New Object() {Session, idSpis, DatumVytvoreni, vec, pozn, idPisemnost, cj, typdokumentu}, Me.EzopZalozDokumentsTypemDokumentuOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
