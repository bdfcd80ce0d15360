' Exposes a set of remote SOAP operations as methods on the partial EzopConnector client. Each
' operation follows the same four-part pattern: a blocking function that sends its arguments
' through the base class's Invoke and unpacks the returned object array, a short async overload
' that forwards with a Nothing userState, a full async overload that starts InvokeAsync with a
' lazily created callback, and a private completion handler that turns the base class's
' InvokeCompletedEventArgs into an operation-specific event. The only state the methods share is
' the per-operation callback delegate fields and the event backing fields. Async callers receive
' results only through those events, so handlers must be attached before any Async method is
' called.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/GetSezDoslaPostaProUzivatele", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSezDoslaPostaProUzivatele(ByVal Session As CEzopSession, ByRef SezDokument() As cEvidKarta) As cResult
            ' Invoke locates this proxy method by the name string, so the string must match the
            ' .NET method name exactly. It serializes the array in wrapped literal form, one child
            ' element per entry, sends it with the SOAPAction from the attribute above, and blocks
            ' until the reply is parsed. A SOAP fault is raised here as an exception rather than
            ' returned.
            Dim results() As Object = Me.Invoke("GetSezDoslaPostaProUzivatele", New Object() {Session, SezDokument})
            ' Invoke returns the return value at index 0, followed by each ByRef parameter in
            ' declaration order, so index 1 is the list sent back for SezDokument. The caller's
            ' variable is replaced, not filled in place, and a Nothing entry leaves SezDokument as
            ' Nothing, so callers should check it before looping.
            SezDokument = CType(results(1),cEvidKarta())
            ' The ByRef assignment above runs before this return, so the caller's array is updated
            ' whatever the cResult contains.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSezDoslaPostaProUzivateleAsync(ByVal Session As CEzopSession, ByVal SezDokument() As cEvidKarta)
            ' With Nothing as userState, completion handlers cannot tell overlapping calls of this
            ' operation apart by their state; use the other overload to tag each call.
            Me.GetSezDoslaPostaProUzivateleAsync(Session, SezDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSezDoslaPostaProUzivateleAsync(ByVal Session As CEzopSession, ByVal SezDokument() As cEvidKarta, ByVal userState As Object)
            ' The callback delegate is built on first use and kept in a field, so every later
            ' async call of this operation reuses the same SendOrPostCallback instead of creating
            ' a new one.
            If (Me.GetSezDoslaPostaProUzivateleOperationCompleted Is Nothing) Then
                Me.GetSezDoslaPostaProUzivateleOperationCompleted = AddressOf Me.OnGetSezDoslaPostaProUzivateleOperationCompleted
            End If
            ' InvokeAsync returns at once. SezDokument is sent here only as input, because this
            ' ByVal parameter cannot carry the updated list back; the reply reaches the caller
            ' only through the completed event's arguments.
            Me.InvokeAsync("GetSezDoslaPostaProUzivatele", New Object() {Session, SezDokument}, Me.GetSezDoslaPostaProUzivateleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous request finishes, with arg holding the base class's
        ''' InvokeCompletedEventArgs. InvokeAsync posts it through the async operation it created,
        ''' so it runs in the synchronization context that was current when the call started.
        ''' </summary>
        Private Sub OnGetSezDoslaPostaProUzivateleOperationCompleted(ByVal arg As Object)
            ' VB keeps the handler list of the GetSezDoslaPostaProUzivateleCompleted event in the
            ' implicit CompletedEvent field. When no handler is attached, the outcome, including
            ' any error, is dropped without notice.
            If (Not (Me.GetSezDoslaPostaProUzivateleCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands this callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results has the same layout the blocking call unpacks: index 0 is the cResult
                ' and index 1 is the list. A fault during the call arrives in Error instead of
                ' being thrown.
                RaiseEvent GetSezDoslaPostaProUzivateleCompleted(Me, New GetSezDoslaPostaProUzivateleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/GetSezPostaFiltr", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSezPostaFiltr(ByVal Session As CEzopSession, ByVal BezSpisu As Boolean, ByVal Dorucene As Boolean, ByVal vlastni As Boolean, ByVal kPrevzeti As Boolean, ByVal cj As String, ByVal vec As String, ByVal datumdoruceniod As Date, ByVal datumdorucenido As Date, ByRef SezDokument() As cEvidKarta) As cResult
            ' Ten arguments go out in signature order. The four Booleans and two Dates are value
            ' types, so they are always sent; an unassigned date goes out as the default Date
            ' value, midnight on 1 January of year 1, rather than being omitted.
            Dim results() As Object = Me.Invoke("GetSezPostaFiltr", New Object() {Session, BezSpisu, Dorucene, vlastni, kPrevzeti, cj, vec, datumdoruceniod, datumdorucenido, SezDokument})
            ' SezDokument is the only ByRef parameter, so the reply array has two entries: the
            ' cResult at 0 and the list at 1.
            SezDokument = CType(results(1),cEvidKarta())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSezPostaFiltrAsync(ByVal Session As CEzopSession, ByVal BezSpisu As Boolean, ByVal Dorucene As Boolean, ByVal vlastni As Boolean, ByVal kPrevzeti As Boolean, ByVal cj As String, ByVal vec As String, ByVal datumdoruceniod As Date, ByVal datumdorucenido As Date, ByVal SezDokument() As cEvidKarta)
            ' Forwards all ten values unchanged and adds Nothing as userState.
            Me.GetSezPostaFiltrAsync(Session, BezSpisu, Dorucene, vlastni, kPrevzeti, cj, vec, datumdoruceniod, datumdorucenido, SezDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSezPostaFiltrAsync(ByVal Session As CEzopSession, ByVal BezSpisu As Boolean, ByVal Dorucene As Boolean, ByVal vlastni As Boolean, ByVal kPrevzeti As Boolean, ByVal cj As String, ByVal vec As String, ByVal datumdoruceniod As Date, ByVal datumdorucenido As Date, ByVal SezDokument() As cEvidKarta, ByVal userState As Object)
            ' Uses the same lazy creation as the other operations but with its own field, so
            ' completions of this operation never reach another operation's handler.
            If (Me.GetSezPostaFiltrOperationCompleted Is Nothing) Then
                Me.GetSezPostaFiltrOperationCompleted = AddressOf Me.OnGetSezPostaFiltrOperationCompleted
            End If
            ' This array must match the one in GetSezPostaFiltr element for element, because
            ' InvokeAsync also resolves the method by name and serializes against the same
            ' signature.
            Me.InvokeAsync("GetSezPostaFiltr", New Object() {Session, BezSpisu, Dorucene, vlastni, kPrevzeti, cj, vec, datumdoruceniod, datumdorucenido, SezDokument}, Me.GetSezPostaFiltrOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetSezPostaFiltr. If nothing is attached to
        ''' GetSezPostaFiltrCompleted, the outcome is discarded.
        ''' </summary>
        Private Sub OnGetSezPostaFiltrOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSezPostaFiltrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The filtered list appears at Results index 1, as in the blocking call.
                RaiseEvent GetSezPostaFiltrCompleted(Me, New GetSezPostaFiltrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/GetSezPostaFiltrsOddilemSpisu", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSezPostaFiltrsOddilemSpisu(ByVal Session As CEzopSession, ByVal BezSpisu As Boolean, ByVal Dorucene As Boolean, ByVal vlastni As Boolean, ByVal kPrevzeti As Boolean, ByVal cj As String, ByVal vec As String, ByVal datumdoruceniod As Date, ByVal datumdorucenido As Date, ByRef SezDokument() As cEvidKartaOddil) As cResult
            ' Takes the same filter arguments as GetSezPostaFiltr but calls a separate remote
            ' operation with its own action. The ByRef list is typed cEvidKartaOddil, so the two
            ' methods cannot share an array variable.
            Dim results() As Object = Me.Invoke("GetSezPostaFiltrsOddilemSpisu", New Object() {Session, BezSpisu, Dorucene, vlastni, kPrevzeti, cj, vec, datumdoruceniod, datumdorucenido, SezDokument})
            ' Only the caller's variable is reassigned; any other reference to the array that was
            ' sent still points to that original array.
            SezDokument = CType(results(1),cEvidKartaOddil())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSezPostaFiltrsOddilemSpisuAsync(ByVal Session As CEzopSession, ByVal BezSpisu As Boolean, ByVal Dorucene As Boolean, ByVal vlastni As Boolean, ByVal kPrevzeti As Boolean, ByVal cj As String, ByVal vec As String, ByVal datumdoruceniod As Date, ByVal datumdorucenido As Date, ByVal SezDokument() As cEvidKartaOddil)
            ' Adds Nothing as userState and forwards the rest unchanged.
            Me.GetSezPostaFiltrsOddilemSpisuAsync(Session, BezSpisu, Dorucene, vlastni, kPrevzeti, cj, vec, datumdoruceniod, datumdorucenido, SezDokument, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSezPostaFiltrsOddilemSpisuAsync(ByVal Session As CEzopSession, ByVal BezSpisu As Boolean, ByVal Dorucene As Boolean, ByVal vlastni As Boolean, ByVal kPrevzeti As Boolean, ByVal cj As String, ByVal vec As String, ByVal datumdoruceniod As Date, ByVal datumdorucenido As Date, ByVal SezDokument() As cEvidKartaOddil, ByVal userState As Object)
            ' Sets up this operation's own callback field once, on first use.
            If (Me.GetSezPostaFiltrsOddilemSpisuOperationCompleted Is Nothing) Then
                Me.GetSezPostaFiltrsOddilemSpisuOperationCompleted = AddressOf Me.OnGetSezPostaFiltrsOddilemSpisuOperationCompleted
            End If
            ' The arguments repeat the blocking call's array in the same order, and the
            ' cEvidKartaOddil list is sent only as input.
            Me.InvokeAsync("GetSezPostaFiltrsOddilemSpisu", New Object() {Session, BezSpisu, Dorucene, vlastni, kPrevzeti, cj, vec, datumdoruceniod, datumdorucenido, SezDokument}, Me.GetSezPostaFiltrsOddilemSpisuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetSezPostaFiltrsOddilemSpisuCompleted only when a handler is attached; otherwise
        ''' the result is lost.
        ''' </summary>
        Private Sub OnGetSezPostaFiltrsOddilemSpisuOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSezPostaFiltrsOddilemSpisuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSezPostaFiltrsOddilemSpisuCompleted(Me, New GetSezPostaFiltrsOddilemSpisuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopOdeslat", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopOdeslat(ByVal Session As CEzopSession, ByVal idevidkarta As Integer, ByVal spisuzel As String, ByVal uzivatel As String) As String
            ' No parameter is ByRef, so the reply array holds only the return value at index 0.
            Dim results() As Object = Me.Invoke("EzopOdeslat", New Object() {Session, idevidkarta, spisuzel, uzivatel})
            ' Unlike the other operations in this class part, the return is a String rather than a
            ' cResult.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopOdeslatAsync(ByVal Session As CEzopSession, ByVal idevidkarta As Integer, ByVal spisuzel As String, ByVal uzivatel As String)
            ' Passes Nothing as userState so the full overload below does the work.
            Me.EzopOdeslatAsync(Session, idevidkarta, spisuzel, uzivatel, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopOdeslatAsync(ByVal Session As CEzopSession, ByVal idevidkarta As Integer, ByVal spisuzel As String, ByVal uzivatel As String, ByVal userState As Object)
            ' The delegate is created once and then reused by every EzopOdeslatAsync call.
            If (Me.EzopOdeslatOperationCompleted Is Nothing) Then
                Me.EzopOdeslatOperationCompleted = AddressOf Me.OnEzopOdeslatOperationCompleted
            End If
            ' Sends the same four values as the blocking EzopOdeslat, in the same order.
            Me.InvokeAsync("EzopOdeslat", New Object() {Session, idevidkarta, spisuzel, uzivatel}, Me.EzopOdeslatOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw completion into an EzopOdeslatCompleted event whose Results index 0 holds
        ''' the String.
        ''' </summary>
        Private Sub OnEzopOdeslatOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopOdeslatCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopOdeslatCompleted(Me, New EzopOdeslatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/GetSezPocetNevyrizeneDokumenty", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSezPocetNevyrizeneDokumenty(ByVal Session As CEzopSession, ByRef SezNevyrizene() As cPocetNevyrizene) As cResult
            ' Besides the session, the current contents of SezNevyrizene are also serialized into
            ' the request, even though the reply replaces them.
            Dim results() As Object = Me.Invoke("GetSezPocetNevyrizeneDokumenty", New Object() {Session, SezNevyrizene})
            ' Index 1 holds the cPocetNevyrizene list from the reply; a Nothing entry leaves the
            ' caller's variable as Nothing.
            SezNevyrizene = CType(results(1),cPocetNevyrizene())
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSezPocetNevyrizeneDokumentyAsync(ByVal Session As CEzopSession, ByVal SezNevyrizene() As cPocetNevyrizene)
            ' Forwards with Nothing as userState.
            Me.GetSezPocetNevyrizeneDokumentyAsync(Session, SezNevyrizene, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSezPocetNevyrizeneDokumentyAsync(ByVal Session As CEzopSession, ByVal SezNevyrizene() As cPocetNevyrizene, ByVal userState As Object)
            ' Creates the callback field on first use so later calls skip the allocation.
            If (Me.GetSezPocetNevyrizeneDokumentyOperationCompleted Is Nothing) Then
                Me.GetSezPocetNevyrizeneDokumentyOperationCompleted = AddressOf Me.OnGetSezPocetNevyrizeneDokumentyOperationCompleted
            End If
            ' SezNevyrizene is ByVal here, so the returned counts are available only through
            ' GetSezPocetNevyrizeneDokumentyCompleted.
            Me.InvokeAsync("GetSezPocetNevyrizeneDokumenty", New Object() {Session, SezNevyrizene}, Me.GetSezPocetNevyrizeneDokumentyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the completed event only when a handler is attached.
        ''' </summary>
        Private Sub OnGetSezPocetNevyrizeneDokumentyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSezPocetNevyrizeneDokumentyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSezPocetNevyrizeneDokumentyCompleted(Me, New GetSezPocetNevyrizeneDokumentyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopUlozAdresu2ISDS", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu2ISDS(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String, ByVal ID_DS As String) As cResult
            ' Twenty-two values go out by position, and serialization names each one after the
            ' parameter at the same place in the signature. Swapping two String entries such as
            ' Obec and Psc still compiles but sends each value under the other's element, so keep
            ' this array in signature order.
            Dim results() As Object = Me.Invoke("EzopUlozAdresu2ISDS", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, ID_DS})
            ' CarovyKod is the only ByRef parameter, so it is sent with its current value and then
            ' overwritten from index 1 of the reply.
            CarovyKod = CType(results(1),String)
            ' The cResult is read after CarovyKod has already been updated.
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu2ISDSAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal ID_DS As String)
            ' The async form takes CarovyKod ByVal, so the returned code is available only from
            ' the completed event's results.
            Me.EzopUlozAdresu2ISDSAsync(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, ID_DS, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu2ISDSAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal ID_DS As String, ByVal userState As Object)
            ' Uses a dedicated callback field, created once.
            If (Me.EzopUlozAdresu2ISDSOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu2ISDSOperationCompleted = AddressOf Me.OnEzopUlozAdresu2ISDSOperationCompleted
            End If
            ' The array must keep the same 22 positions as the blocking EzopUlozAdresu2ISDS.
            Me.InvokeAsync("EzopUlozAdresu2ISDS", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, ID_DS}, Me.EzopUlozAdresu2ISDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome in EzopUlozAdresu2ISDSCompletedEventArgs; the code sits at Results
        ''' index 1.
        ''' </summary>
        Private Sub OnEzopUlozAdresu2ISDSOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozAdresu2ISDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUlozAdresu2ISDSCompleted(Me, New EzopUlozAdresu2ISDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopUlozAdresu2ISDSsTituly", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu2ISDSsTituly(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String, ByVal ID_DS As String, ByVal titulPredJmenem As String, ByVal titulZaJmenem As String) As cResult
            ' Sends the same 22 values as EzopUlozAdresu2ISDS, in the same order, followed by
            ' titulPredJmenem and titulZaJmenem, for 24 in all. Because the two extra values come
            ' last, every earlier position is unchanged.
            Dim results() As Object = Me.Invoke("EzopUlozAdresu2ISDSsTituly", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, ID_DS, titulPredJmenem, titulZaJmenem})
            ' The two extra trailing ByVal parameters do not change the reply layout, so CarovyKod
            ' is still at index 1.
            CarovyKod = CType(results(1),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu2ISDSsTitulyAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal ID_DS As String, ByVal titulPredJmenem As String, ByVal titulZaJmenem As String)
            ' Adds Nothing as userState after the 24 forwarded values.
            Me.EzopUlozAdresu2ISDSsTitulyAsync(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, ID_DS, titulPredJmenem, titulZaJmenem, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu2ISDSsTitulyAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal ID_DS As String, ByVal titulPredJmenem As String, ByVal titulZaJmenem As String, ByVal userState As Object)
            ' Creates this operation's callback once and reuses it.
            If (Me.EzopUlozAdresu2ISDSsTitulyOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu2ISDSsTitulyOperationCompleted = AddressOf Me.OnEzopUlozAdresu2ISDSsTitulyOperationCompleted
            End If
            ' Keeps the 24 arguments in the same order as the blocking call.
            Me.InvokeAsync("EzopUlozAdresu2ISDSsTituly", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, ID_DS, titulPredJmenem, titulZaJmenem}, Me.EzopUlozAdresu2ISDSsTitulyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopUlozAdresu2ISDSsTitulyCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnEzopUlozAdresu2ISDSsTitulyOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozAdresu2ISDSsTitulyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUlozAdresu2ISDSsTitulyCompleted(Me, New EzopUlozAdresu2ISDSsTitulyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopUlozAdresu3", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu3(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String, ByRef uidpohyb As String) As cResult
            ' Ends with uidpohyb where EzopUlozAdresu2ISDS has ID_DS. Both arrays have 22 entries,
            ' and they differ only in that last element and in the operation name.
            Dim results() As Object = Me.Invoke("EzopUlozAdresu3", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb})
            ' With two ByRef parameters the reply has three entries, for example [cResult,
            ' CarovyKod, uidpohyb], so index 1 is the code.
            CarovyKod = CType(results(1),String)
            ' uidpohyb is read from index 2 because it follows CarovyKod in the signature;
            ' reordering those parameters would swap these two indexes.
            uidpohyb = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu3Async(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String)
            ' Forwards the 22 values with Nothing as userState.
            Me.EzopUlozAdresu3Async(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu3Async(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal userState As Object)
            ' Builds the callback for this operation on its first async call.
            If (Me.EzopUlozAdresu3OperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu3OperationCompleted = AddressOf Me.OnEzopUlozAdresu3OperationCompleted
            End If
            ' Both CarovyKod and uidpohyb are sent only as input here; their returned values come
            ' back at Results indexes 1 and 2 of the completed event.
            Me.InvokeAsync("EzopUlozAdresu3", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb}, Me.EzopUlozAdresu3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopUlozAdresu3Completed with the raw results, error, cancel flag and userState.
        ''' </summary>
        Private Sub OnEzopUlozAdresu3OperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozAdresu3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUlozAdresu3Completed(Me, New EzopUlozAdresu3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.veldero.cz/EzopUlozAdresu3ISDSMA", RequestNamespace:="http://www.veldero.cz/", ResponseNamespace:="http://www.veldero.cz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EzopUlozAdresu3ISDSMA(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByRef CarovyKod As String, ByVal Pobocka As String, ByRef uidpohyb As String, ByVal id_DS As String, ByVal osobniodber As Integer) As cResult
            ' Extends the EzopUlozAdresu3 arguments with id_DS and the Integer osobniodber at the
            ' end, for 24 values. osobniodber is a value type, so it is always sent, as 0 when not
            ' set.
            Dim results() As Object = Me.Invoke("EzopUlozAdresu3ISDSMA", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, osobniodber})
            ' The reply layout is the same as in EzopUlozAdresu3, so the code is at index 1.
            CarovyKod = CType(results(1),String)
            ' The trailing ByVal id_DS and osobniodber add nothing to the reply, so uidpohyb stays
            ' at index 2.
            uidpohyb = CType(results(2),String)
            Return CType(results(0),cResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu3ISDSMAAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal id_DS As String, ByVal osobniodber As Integer)
            ' Forwards all 24 values with Nothing as userState.
            Me.EzopUlozAdresu3ISDSMAAsync(Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, osobniodber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EzopUlozAdresu3ISDSMAAsync(ByVal Session As CEzopSession, ByVal idPisemnost As Integer, ByVal Prijobyv As String, ByVal Jmobyv As String, ByVal Obchjm As String, ByVal RcIc As String, ByVal Cobce As String, ByVal Cd As String, ByVal Uvp As String, ByVal Cor As String, ByVal Obec As String, ByVal Psc As String, ByVal TypAdresy As String, ByVal SpisovyUzel As String, ByVal PostovniSluzby As String, ByVal ZpusobDoruceni As String, ByVal datumnarozeni As Date, ByVal stat As String, ByVal Posta As String, ByVal CarovyKod As String, ByVal Pobocka As String, ByVal uidpohyb As String, ByVal id_DS As String, ByVal osobniodber As Integer, ByVal userState As Object)
            ' Uses a callback field separate from EzopUlozAdresu3's, so the two operations'
            ' completions stay apart.
            If (Me.EzopUlozAdresu3ISDSMAOperationCompleted Is Nothing) Then
                Me.EzopUlozAdresu3ISDSMAOperationCompleted = AddressOf Me.OnEzopUlozAdresu3ISDSMAOperationCompleted
            End If
            ' Keeps the 24 arguments in the blocking call's order; the returned CarovyKod and
            ' uidpohyb reach the caller only through the completed event.
            Me.InvokeAsync("EzopUlozAdresu3ISDSMA", New Object() {Session, idPisemnost, Prijobyv, Jmobyv, Obchjm, RcIc, Cobce, Cd, Uvp, Cor, Obec, Psc, TypAdresy, SpisovyUzel, PostovniSluzby, ZpusobDoruceni, datumnarozeni, stat, Posta, CarovyKod, Pobocka, uidpohyb, id_DS, osobniodber}, Me.EzopUlozAdresu3ISDSMAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EzopUlozAdresu3ISDSMACompleted when a handler is attached and otherwise drops the
        ''' outcome.
        ''' </summary>
        Private Sub OnEzopUlozAdresu3ISDSMAOperationCompleted(ByVal arg As Object)
            If (Not (Me.EzopUlozAdresu3ISDSMACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EzopUlozAdresu3ISDSMACompleted(Me, New EzopUlozAdresu3ISDSMACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
