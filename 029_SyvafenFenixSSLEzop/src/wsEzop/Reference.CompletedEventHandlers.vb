' Declares the callback signatures for the wsEzop operations, one Public delegate per operation.
' Each is a Sub that takes the sender as Object and an event-arguments object whose type belongs
' to that one operation. A caller wraps its own method in the matching delegate and attaches it as
' the handler of the corresponding event. Because the delegates return nothing, a handler reads
' the outcome from its e argument. The types share no state and depend only on their own args
' classes, so the order in which they are declared has no effect. A handler written for one
' operation cannot be bound to another operation's delegate, because the args types differ, even
' where the operation names differ only by a digit or an XML suffix.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace wsEzop

    ''' <summary>
    ''' A handler must have exactly this parameter list or be convertible under VB relaxed delegate
    ''' rules. A Sub with no parameters also converts through AddressOf, but it then cannot read the
    ''' result carried in e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetDoslaCti2rozsirenaStavZpracovaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti2rozsirenaStavZpracovaniCompletedEventArgs)

    ''' <summary>
    ''' This is a separate type from the handler above, because the SDatemZverejneni variant has its
    ''' own args class. Moving a caller from one of the two operations to the other therefore also
    ''' means changing the type of the handler's e parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompletedEventArgs)

    ''' <summary>
    ''' Because the delegate is a Sub, a handler cannot hand a value back to whatever invokes it.
    ''' Anything it needs to pass on must go through the caller's own fields or through members of
    ''' e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetDoslaCti3CompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetDoslaCti3CompletedEventArgs)

    ''' <summary>
    ''' e is passed ByVal, so assigning a new object to e inside the handler has no effect outside
    ''' it. Changing members of the object e refers to is different: every later handler in the same
    ''' invocation list sees those changes, since all of them receive the same instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetIDdleCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetIDdleCJCompletedEventArgs)

    ''' <summary>
    ''' Like every .NET delegate, this one is multicast. Handlers added with AddHandler or
    ''' Delegate.Combine run in the order they were added, and an exception thrown by one of them
    ''' stops the rest from running.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetNewDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetNewDocumentsCompletedEventArgs)

    ''' <summary>
    ''' sender is typed Object, so a handler that needs the object that raised the event must cast
    ''' it, for example with DirectCast. That cast throws InvalidCastException at run time if sender
    ''' is of any other type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetPodnikDleUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetPodnikDleUIDCompletedEventArgs)

    ''' <summary>
    ''' The delegate is declared at namespace level, not nested in a class. Code outside the
    ''' namespace names it through the wsEzop namespace unless it imports that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSezDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSezDokumentCompletedEventArgs)

    ''' <summary>
    ''' The Souvisejici variant has its own args type, so a method written for
    ''' EzopGetSezDokumentCompletedEventHandler cannot be wrapped in this delegate without changing
    ''' its e parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSezDokumentSouvisejiciCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSezDokumentSouvisejiciCompletedEventArgs)

    ''' <summary>
    ''' The same rule applies to the Spisu variant: each of the three GetSezDokument handler types
    ''' needs a method whose second parameter matches that type's own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSezDokumentSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSezDokumentSpisuCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSezDoslyDokumentZaObdobiCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSezDoslyDokumentZaObdobiCompletedEventArgs)

    ''' <summary>
    ''' The Cislo and plain GetSpisovyUzel handlers are unrelated types despite the shared stem. A
    ''' delegate instance of one cannot be assigned to a variable of the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSpisovyUzelCisloCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSpisovyUzelCisloCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSpisovyUzelCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSpisovyUzelCompletedEventArgs)

    ''' <summary>
    ''' A plain Sub(sender As Object, e As Object) also converts to this delegate, because VB
    ''' relaxed delegates accept parameters of wider types. Such a handler has to cast e before it
    ''' can read anything specific to the operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSpisyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSpisyCompletedEventArgs)

    ''' <summary>
    ''' EzopGetSpisyFiltr gets its own handler type rather than reusing the one for EzopGetSpisy.
    ''' Code that switches between the two calls must keep the handler type in step with the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetSpisyFiltrCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetSpisyFiltrCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopGetVerzeRozhraniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopGetVerzeRozhraniCompletedEventArgs)

    ''' <summary>
    ''' Attaching a handler keeps the handler's target object reachable for as long as the event
    ''' source holds the delegate. A form or page that subscribes should remove its handler when it
    ''' is finished, or it will not be collected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopHledejFyzickouOsobuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopHledejFyzickouOsobuCompletedEventArgs)

    ''' <summary>
    ''' RemoveHandler detaches only a delegate equal to the one that was added, meaning the same
    ''' method on the same target. Passing a different instance removes nothing and raises no error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopHledejPravnickouOsobuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopHledejPravnickouOsobuCompletedEventArgs)

    ''' <summary>
    ''' Both the Osobu2 and Osobu handler types exist side by side in the ISDS group. A handler for
    ''' the numbered variant needs the args class that carries the 2 in its name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopISDSHledejOsobu2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopISDSHledejOsobu2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopISDSHledejOsobuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopISDSHledejOsobuCompletedEventArgs)

    ''' <summary>
    ''' The same numbered-versus-plain split applies to the ISDSHledejSubjekt pair. Each delegate
    ''' accepts only its own args type as e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopISDSHledejSubjekt2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopISDSHledejSubjekt2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopISDSHledejSubjektCompletedEventHandler(ByVal sender As Object, ByVal e As EzopISDSHledejSubjektCompletedEventArgs)

    ''' <summary>
    ''' A handler attached with an inline lambda cannot be detached later unless that delegate
    ''' instance was stored first. Each lambda expression yields a new delegate that is not equal to
    ''' the attached one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopISDSJePlatnaSchrankaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopISDSJePlatnaSchrankaCompletedEventArgs)

    ''' <summary>
    ''' The two Kontrola handlers differ only in the suffix of the operation name. Their args
    ''' classes are still distinct types, so one method cannot serve both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopKontrolaCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopKontrolaCJCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopKontrolaCKCompletedEventHandler(ByVal sender As Object, ByVal e As EzopKontrolaCKCompletedEventArgs)

    ''' <summary>
    ''' The Logon group holds five separate handler types: LogonAD, LogonADLogon, Logon, LogonP and
    ''' ProxyLogon. Each one is tied to the args class of its own operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopLogonADCompletedEventHandler(ByVal sender As Object, ByVal e As EzopLogonADCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopLogonADLogonCompletedEventHandler(ByVal sender As Object, ByVal e As EzopLogonADLogonCompletedEventArgs)

    ''' <summary>
    ''' A variable of this delegate type that holds Nothing throws NullReferenceException if it is
    ''' invoked directly. VB RaiseEvent, by contrast, does nothing when no handler is attached.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopLogonCompletedEventHandler(ByVal sender As Object, ByVal e As EzopLogonCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopLogonPCompletedEventHandler(ByVal sender As Object, ByVal e As EzopLogonPCompletedEventArgs)

    ''' <summary>
    ''' Calling Invoke on an instance runs every attached handler synchronously on the calling
    ''' thread, one after another. Control returns only after the last handler finishes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopLogoutCompletedEventHandler(ByVal sender As Object, ByVal e As EzopLogoutCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopMaPohybCompletedEventHandler(ByVal sender As Object, ByVal e As EzopMaPohybCompletedEventArgs)

    ''' <summary>
    ''' The NactiObsahKarty and NactiObsahSpisu handler types are independent of each other. Each
    ''' must be given a method whose e parameter is its own args type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNactiObsahKartyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNactiObsahKartyCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNactiObsahSpisuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNactiObsahSpisuCompletedEventArgs)

    ''' <summary>
    ''' Two delegates of this type compare equal when their invocation lists hold the same methods
    ''' on the same targets in the same order. That comparison is what RemoveHandler and
    ''' Delegate.Remove rely on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavDatumSpisovyZnakCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavDatumSpisovyZnakCompletedEventArgs)

    ''' <summary>
    ''' The NastavDatumVyrizeni group has four handler types: plain, DleUID, DleUIDWebPodani and
    ''' SUP. None of them converts to another, because each carries a different args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavDatumVyrizeniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavDatumVyrizeniCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavDatumVyrizeniDleUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavDatumVyrizeniDleUIDCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavDatumVyrizeniDleUIDWebPodaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavDatumVyrizeniDleUIDWebPodaniCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavDatumVyrizeniSUPCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavDatumVyrizeniSUPCompletedEventArgs)

    ''' <summary>
    ''' This delegate is a class type like any other, so it can be stored in a field, passed as a
    ''' parameter or held in a collection before it is attached.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavPrilohuJakoHlavniElektronickyDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavPrilohuJakoHlavniElektronickyDokumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNastavVyrizujicihoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNastavVyrizujicihoCompletedEventArgs)

    ''' <summary>
    ''' With relaxed conversion, a Sub that omits both parameters can still be attached here. That
    ''' suits a handler that only needs to know the call finished, because it never sees e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopNovyCarovyKodCompletedEventHandler(ByVal sender As Object, ByVal e As EzopNovyCarovyKodCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdeberWorkflowUzivateliCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdeberWorkflowUzivateliCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdemknoutEKCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdemknoutEKCompletedEventArgs)

    ''' <summary>
    ''' The Odeslat and Odmitnout handler types have nothing in common beyond their shape. A handler
    ''' written for one cannot be reused for the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdeslatCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdeslatCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdmitnoutCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdmitnoutCompletedEventArgs)

    ''' <summary>
    ''' The Odmitnout family (Neprevzata, PrevzetiSpis, UID) has a separate handler type per
    ''' variant. Each variant has its own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdmitnoutNeprevzataCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdmitnoutNeprevzataCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdmitnoutPrevzetiSpisCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdmitnoutPrevzetiSpisCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopOdmitnoutUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopOdmitnoutUIDCompletedEventArgs)

    ''' <summary>
    ''' The PotvrzeniZmeny pair, Skartace and Vyrizeni, do not share a handler type. Each has its
    ''' own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPotvrzeniZmenySkartaceCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPotvrzeniZmenySkartaceCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPotvrzeniZmenyVyrizeniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPotvrzeniZmenyVyrizeniCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPovolUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPovolUzivateleCompletedEventArgs)

    ''' <summary>
    ''' A handler that throws does not undo earlier handlers in the same invocation list. Any work
    ''' they already did stays done when the exception propagates to the invoker.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPredatSpisCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPredatSpisCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPresunSpisOPCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPresunSpisOPCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPresunSpisOPWebPodaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPresunSpisOPWebPodaniCompletedEventArgs)

    ''' <summary>
    ''' The Prevzit group has five separate handler types: plain, Nepravzata, PredaniSpis, UID2 and
    ''' UID. Each is paired with the args class of the same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPrevzitCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPrevzitCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPrevzitNepravzataCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPrevzitNepravzataCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPrevzitPredaniSpisCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPrevzitPredaniSpisCompletedEventArgs)

    ''' <summary>
    ''' The handler types for UID2 and UID are not interchangeable. Upgrading a caller to the
    ''' numbered call also means changing the handler's e parameter type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPrevzitUID2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopPrevzitUID2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPrevzitUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPrevzitUIDCompletedEventArgs)

    ''' <summary>
    ''' The PridejAdresu group splits into plain, IDDS, ISDS and ISDSZahranicni handler types. Each
    ''' is bound to its own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejAdresuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejAdresuCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejAdresuIDDSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejAdresuIDDSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejAdresuISDSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejAdresuISDSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejAdresuISDSZahranicniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejAdresuISDSZahranicniCompletedEventArgs)

    ''' <summary>
    ''' The PridejDalsiPrilohu family has nine distinct handler types among the 2, 3, 4, SPoznamkou,
    ''' Poradi, BezEK, DleUIDDokument and MA variants. Each demands a matching e type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohu2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohu2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohu2SPoznamkouCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohu2SPoznamkouCompletedEventArgs)

    ''' <summary>
    ''' The BezEK variant is distinct from the Poradi handler declared just below it. A method
    ''' written for one of them does not convert to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohu2SPoznamkouPoradiCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohu2SPoznamkouPoradiCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohu3CompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohu3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohu4CompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohu4CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohuCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohuDleUIDDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohuDleUIDDokumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDalsiPrilohuMACompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDalsiPrilohuMACompletedEventArgs)

    ''' <summary>
    ''' The PridejDokument group covers plain, DleBarCode, DleBarCodesNazvem, Zpracovani2 and
    ''' Zpracovani, each with its own handler type. Switching calls means switching the handler's e
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDokumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDokumentDleBarCodeCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDokumentDleBarCodeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDokumentDleBarCodesNazvemCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDokumentDleBarCodesNazvemCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDokumentZpracovani2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDokumentZpracovani2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejDokumentZpracovaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejDokumentZpracovaniCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejNeboNahradPrilohuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejNeboNahradPrilohuCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejPravoEKCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejPravoEKCompletedEventArgs)

    ''' <summary>
    ''' The PridejPrilohu group has plain, DleUIDDokument and MA handler types. None of them is
    ''' compatible with the PridejDalsiPrilohu handlers above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejPrilohuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejPrilohuCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejPrilohuDleUIDDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejPrilohuDleUIDDokumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejPrilohuMACompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejPrilohuMACompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPridejSouvisejiciCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPridejSouvisejiciCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPripravPostuMACompletedEventHandler(ByVal sender As Object, ByVal e As EzopPripravPostuMACompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopPriradWorkflowUzivateliCompletedEventHandler(ByVal sender As Object, ByVal e As EzopPriradWorkflowUzivateliCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopProxyLogonCompletedEventHandler(ByVal sender As Object, ByVal e As EzopProxyLogonCompletedEventArgs)

    ''' <summary>
    ''' The Rezervace and RezervaceCJ handler types are separate. Each takes only the args class
    ''' named after its own operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopRezervaceCJCompletedEventHandler(ByVal sender As Object, ByVal e As EzopRezervaceCJCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopRezervaceCompletedEventHandler(ByVal sender As Object, ByVal e As EzopRezervaceCompletedEventArgs)

    ''' <summary>
    ''' The SetNavDocument and SetNavDocumentRS handler types differ only in their args class. A
    ''' method with the wrong e type fails to convert when AddressOf is applied.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSetNavDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSetNavDocumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSetNavDocumentRSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSetNavDocumentRSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezNazevPrilohaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezNazevPrilohaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezNazevPrilohaSUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezNazevPrilohaSUIDCompletedEventArgs)

    ''' <summary>
    ''' Where an operation has an XML counterpart, such as SezPostovniSluzby and
    ''' SezPostovniSluzbyXML, each gets its own handler type. A caller moving between them must
    ''' change the handler's e type too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezPostovniSluzbyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezPostovniSluzbyCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezPostovniSluzbyXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezPostovniSluzbyXMLCompletedEventArgs)

    ''' <summary>
    ''' The SezSpisovyPlan2 and SezSpisovyPlanXML handler types are separate, and neither accepts
    ''' the other's args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezSpisovyPlan2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezSpisovyPlan2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezSpisovyPlanXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezSpisovyPlanXMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezSpisovyUzelCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezSpisovyUzelCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezSpisovyUzelXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezSpisovyUzelXMLCompletedEventArgs)

    ''' <summary>
    ''' The SezTypDokument group has the 2, plain and XML variants, three handler types in all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezTypDokument2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezTypDokument2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezTypDokumentCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezTypDokumentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezTypDokumentXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezTypDokumentXMLCompletedEventArgs)

    ''' <summary>
    ''' The SezUtvar group has the 2, 2XML and XML handler types. Each is bound to its own args
    ''' class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUtvar2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUtvar2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUtvar2XMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUtvar2XMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUtvarXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUtvarXMLCompletedEventArgs)

    ''' <summary>
    ''' The SezUzivatele group has five handler types: 2, 2XML, 3XML, plain and XML. Each needs its
    ''' matching e type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUzivatele2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUzivatele2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUzivatele2XMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUzivatele2XMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUzivatele3XMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUzivatele3XMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUzivateleCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUzivateleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezUzivateleXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezUzivateleXMLCompletedEventArgs)

    ''' <summary>
    ''' The SezZpusobDoruceni plain and XML handler types follow the same pattern: one delegate and
    ''' one args class per call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezZpusobDoruceniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezZpusobDoruceniCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSezZpusobDoruceniXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSezZpusobDoruceniXMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSeznamDokumentuKPredaniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSeznamDokumentuKPredaniCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSeznamZmenSkartaceCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSeznamZmenSkartaceCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSeznamZmenVyrizeniCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSeznamZmenVyrizeniCompletedEventArgs)

    ''' <summary>
    ''' SmazPrilohuDleUID and SmazPrilohy are separate handler types. A method attached to one
    ''' cannot be attached to the other unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSmazPrilohuDleUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSmazPrilohuDleUIDCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopSmazPrilohyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopSmazPrilohyCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopStornoCompletedEventHandler(ByVal sender As Object, ByVal e As EzopStornoCompletedEventArgs)

    ''' <summary>
    ''' A handler for this type can be attached and then detached again with RemoveHandler. That
    ''' suits a check run once, where the handler should not stay attached for later calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopTestDostupnostiCompletedEventHandler(ByVal sender As Object, ByVal e As EzopTestDostupnostiCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUkoncitSmlouvaCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUkoncitSmlouvaCompletedEventArgs)

    ''' <summary>
    ''' The UlozAdresu group is the largest address set, with nine handler types spread over the 2,
    ''' 3, ISDS, ISDSMA, sTituly and DleUID variants.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu2CompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu2CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu2ISDSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu2ISDSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu2ISDSsTitulyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu2ISDSsTitulyCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu3CompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu3ISDSCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu3ISDSCompletedEventArgs)

    ''' <summary>
    ''' The ISDSMA variant is distinct from the plain ISDS variant above it, so each needs a handler
    ''' whose e parameter matches its own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu3ISDSMACompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu3ISDSMACompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresu3ISDSsTitulyCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresu3ISDSsTitulyCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresuCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresuCompletedEventArgs)

    ''' <summary>
    ''' This is the last handler type in the namespace. Like the others, it adds no members of its
    ''' own beyond the Invoke signature that every delegate has.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.8.9037.0")>
    Public Delegate Sub EzopUlozAdresuDleUIDCompletedEventHandler(ByVal sender As Object, ByVal e As EzopUlozAdresuDleUIDCompletedEventArgs)

End Namespace
