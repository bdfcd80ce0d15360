Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EzopConnectorSoap", [Namespace]:="http://www.veldero.cz/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Partial Public Class EzopConnector
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each field ending in OperationCompleted holds a System.Threading.SendOrPostCallback, a
        ''' delegate that takes a single Object and returns nothing. A field of delegate type starts
        ''' as Nothing, and calling a delegate that is Nothing throws NullReferenceException, so
        ''' assign the field or check it with Is Nothing before invoking it.
        ''' </summary>
        Private EzopSezTypDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' An operation whose name carries a trailing number gets its own field and event, separate
        ''' from the unnumbered one. Results of EzopSezTypDokument and EzopSezTypDokument2 therefore
        ''' arrive through different events.
        ''' </summary>
        Private EzopSezTypDokument2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The XML suffix also names a separate operation, with its own field, not a format switch
        ''' on EzopSezTypDokument.
        ''' </summary>
        Private EzopSezTypDokumentXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' No field named EzopSezSpisovyPlan sits beside this one, so the XML suffix has no plain
        ''' partner here; the matching event is EzopSezSpisovyPlanXMLCompleted, typed by
        ''' EzopSezSpisovyPlanXMLCompletedEventHandler.
        ''' </summary>
        Private EzopSezSpisovyPlanXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Removing the 18-character OperationCompleted suffix from a field name gives its
        ''' operation stem: this 37-character name leaves the 19-character EzopSezSpisovyPlan2, and
        ''' appending Completed to that stem gives the event's name.
        ''' </summary>
        Private EzopSezSpisovyPlan2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopTestDostupnosti is one operation among the rest. Its field carries no special
        ''' behaviour in the shown code.
        ''' </summary>
        Private EzopTestDostupnostiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetVerzeRozhrani and GetConnectorVersion, further down, are two separate fields with
        ''' two separate events, so a handler attached to one event is not attached to the other.
        ''' </summary>
        Private EzopGetVerzeRozhraniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Because the field is Private, only code inside EzopConnector can read or assign it; code
        ''' outside the class that wants this operation's result subscribes to the public
        ''' EzopGetNewDocumentsCompleted event instead.
        ''' </summary>
        Private EzopGetNewDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Visual Basic gives each event a hidden backing field named after the event plus Event,
        ''' here EzopConfirmedDocumentCompletedEvent, so this OperationCompleted field never
        ''' collides with it.
        ''' </summary>
        Private EzopConfirmedDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSetNavDocument and EzopSetNavDocumentRS share a prefix only; each has its own
        ''' callback field and its own event, and the RS field follows on the next declaration.
        ''' </summary>
        Private EzopSetNavDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The field is not Shared, so each EzopConnector instance holds its own callback;
        ''' assigning it on one instance leaves the copy on every other instance unchanged.
        ''' </summary>
        Private EzopSetNavDocumentRSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Not every field starts with Ezop. GetUIDproID, MsgSent, SubmitMsg, SendMSG, TestIn1,
        ''' TestInOUt1, the GetSez group, GetIDDZProuidPohyb, GetConnectorVersion and GetIP follow
        ''' the same one-field-per-operation rule.
        ''' </summary>
        Private GetUIDproIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' MsgSent and SubmitMsg both contain Msg, but nothing in the class groups them; each has a
        ''' field and an event of its own.
        ''' </summary>
        Private MsgSentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The field is not ReadOnly, so it can be assigned after construction and reassigned
        ''' later; a second plain assignment replaces the first delegate rather than adding to it.
        ''' </summary>
        Private SubmitMsgOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A SendOrPostCallback can be made with AddressOf from any Sub taking one Object
        ''' parameter, or from a one-parameter Sub lambda; a Function, or a Sub with another
        ''' parameter list, will not convert to it.
        ''' </summary>
        Private EzopCtiHlavniDokumentdleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The one argument of SendOrPostCallback is typed Object, so the code it calls must cast
        ''' it to the type it expects; a DirectCast to the wrong type fails with
        ''' InvalidCastException at run time, not at compile time.
        ''' </summary>
        Private EzopCtiVecdleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiObsahSpisudleCJ and EzopCtiObsahSpisudleID, on the next declaration, differ only
        ''' in the trailing CJ or ID, and each has its own completion event.
        ''' </summary>
        Private EzopCtiObsahSpisudleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The numbered EzopCtiObsahSpisudleID2 is declared several fields further down, after
        ''' EzopCtiStavEKdleID, so related fields are found by searching for the stem rather than by
        ''' looking at neighbours.
        ''' </summary>
        Private EzopCtiObsahSpisudleIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lowercase dle is written as it stands; because identifiers ignore case, code that
        ''' spells it Dle or DLE still binds to this same field.
        ''' </summary>
        Private EzopCtiEKdleIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiEKdleID, EzopCtiEKdleID2 and EzopCtiEKdleID4 each have their own field. No field
        ''' ends in ID3, so a new operation with that name would need its own field, event and
        ''' handler type.
        ''' </summary>
        Private EzopCtiEKdleID2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The trailing 4 is part of the identifier, not an index; no array or loop in the class
        ''' links this field to EzopCtiEKdleID or EzopCtiEKdleID2.
        ''' </summary>
        Private EzopCtiEKdleID4OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiStavEKdleID differs from EzopCtiEKdleID by the inserted Stav, so it is another
        ''' operation, and EzopCtiStavEKdleIDCompleted is its own event.
        ''' </summary>
        Private EzopCtiStavEKdleIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This field is separated from the EzopCtiObsahSpisudleID field by several others, and the
        ''' event list keeps the same relative order, so a field added or removed here needs the
        ''' matching change in the event list.
        ''' </summary>
        Private EzopCtiObsahSpisudleID2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiHlavniDokumentdleCJsNazvem adds sNazvem to the stem EzopCtiHlavniDokumentdleCJ;
        ''' the longer name is a separate field and event, not an option of the shorter one.
        ''' </summary>
        Private EzopCtiHlavniDokumentdleCJsNazvemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiPocetDalsichPrilohdleCJ and EzopCtiPocetDalsichPriloh, further down, differ by
        ''' the dleCJ ending, so their completions belong to EzopCtiPocetDalsichPrilohdleCJCompleted
        ''' and EzopCtiPocetDalsichPrilohCompleted respectively.
        ''' </summary>
        Private EzopCtiPocetDalsichPrilohdleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Here dleCJ follows Prilohu directly, while the next field puts SNazvem between them;
        ''' names built from the same parts in a different order are still different identifiers.
        ''' </summary>
        Private EzopCtiDalsiPrilohudleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This name uses a capital S in SNazvem, while EzopCtiDalsiPrilohusNazvem and similar
        ''' names use a lowercase s. Visual Basic ignores case in identifiers, so a new member whose
        ''' name differs from an existing one only by letter case is a duplicate declaration and
        ''' will not compile.
        ''' </summary>
        Private EzopCtiDalsiPrilohuSNazvemdleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetIDdleCJ runs ID and dle together; since case is ignored, EzopGetIdDleCj names
        ''' this same member and cannot be used for a new one.
        ''' </summary>
        Private EzopGetIDdleCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiSeznamSdruzenychAdresaru is a prefix of the next field's name, so a text search
        ''' for the shorter name also finds the longer one; rename or edit by whole identifier.
        ''' </summary>
        Private EzopCtiSeznamSdruzenychAdresaruOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The BezObsahu suffix makes this a separate operation, whose event
        ''' EzopCtiSeznamSdruzenychAdresaruBezObsahuCompleted is separate from the one for the
        ''' shorter name.
        ''' </summary>
        Private EzopCtiSeznamSdruzenychAdresaruBezObsahuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiObsahSdruzenehoAdresare ends in Adresare, not Adresaru, so a search for Adresaru
        ''' that finds the two fields above does not find this one.
        ''' </summary>
        Private EzopCtiObsahSdruzenehoAdresareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SendMSG and MsgSent differ in more than letter case, so they do not collide. A name such
        ''' as SendMsg would collide with SendMSG.
        ''' </summary>
        Private SendMSGOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TestIn1 and TestInOUt1 both begin with TestIn, but the 1 ends this stem, so
        ''' TestIn1Completed and TestInOUt1Completed are two separate events.
        ''' </summary>
        Private TestIn1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TestInOUt1 keeps its mixed casing. Since case is ignored, code that refers to it as
        ''' TestInOut1 still resolves to this same field.
        ''' </summary>
        Private TestInOUt1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetSezDoslaPocta and GetSezDoslaPostaProSU differ in more than their endings, since
        ''' Pocta has a c where Posta has an s; a one-letter slip in a reference points to another
        ''' member or to none.
        ''' </summary>
        Private GetSezDoslaPoctaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SU ends this stem in capitals; because case is ignored, GetSezDoslaPostaProSu refers to
        ''' this same field.
        ''' </summary>
        Private GetSezDoslaPostaProSUOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetSezDoslaPostaProSU and GetSezDoslaPostaProUzivatele share the 19-character prefix
        ''' GetSezDoslaPostaPro and then diverge, and each has its own event.
        ''' </summary>
        Private GetSezDoslaPostaProUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetSezPostaFiltr is also the start of the next field's name; the longer
        ''' GetSezPostaFiltrsOddilemSpisu completes through its own event, not through
        ''' GetSezPostaFiltrCompleted.
        ''' </summary>
        Private GetSezPostaFiltrOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lowercase s after Filtr is part of the name; with case ignored,
        ''' GetSezPostaFiltrSOddilemSpisu still resolves to this field.
        ''' </summary>
        Private GetSezPostaFiltrsOddilemSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopOdeslat sits among the GetSez fields; the order of field declarations has no effect
        ''' at run time and only keeps this list in step with the event list.
        ''' </summary>
        Private EzopOdeslatOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the other GetSez fields, GetSezPocetNevyrizeneDokumenty has no Ezop prefix, so a
        ''' search for Ezop does not list it.
        ''' </summary>
        Private GetSezPocetNevyrizeneDokumentyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EzopUlozAdresu group has many suffixed variants: 2ISDS, 2ISDSsTituly, 3, 3ISDSMA,
        ''' 3ISDS, 3ISDSsTituly, DleUID, plain and 2. Each is its own operation with its own field,
        ''' so a completion for one never reaches another's event.
        ''' </summary>
        Private EzopUlozAdresu2ISDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The sTituly ending sets EzopUlozAdresu2ISDSsTituly apart from EzopUlozAdresu2ISDS;
        ''' because case is ignored, the same name spelled with a capital S would duplicate this
        ''' one.
        ''' </summary>
        Private EzopUlozAdresu2ISDSsTitulyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUlozAdresu3 has no ISDS part, unlike the three 3ISDS fields after it; its completion
        ''' event is EzopUlozAdresu3Completed.
        ''' </summary>
        Private EzopUlozAdresu3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' 3ISDSMA and 3ISDS differ only by the trailing MA; here the MA field is declared first,
        ''' and the event list keeps that order.
        ''' </summary>
        Private EzopUlozAdresu3ISDSMAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUlozAdresu3ISDS is a prefix of both its neighbours, 3ISDSMA and 3ISDSsTituly, so a
        ''' search for this stem matches three fields at once.
        ''' </summary>
        Private EzopUlozAdresu3ISDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUlozAdresu3ISDSsTituly repeats EzopUlozAdresu2ISDSsTituly with 3 in place of 2, and
        ''' that one digit makes them different identifiers with different events.
        ''' </summary>
        Private EzopUlozAdresu3ISDSsTitulyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetIDDZProuidPohyb writes uid in lowercase between Pro and Pohyb; since case is ignored,
        ''' GetIDDZProUIDPohyb is the same name.
        ''' </summary>
        Private GetIDDZProuidPohybOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetConnectorVersion has no Ezop prefix and no numbered variant; its completion event is
        ''' GetConnectorVersionCompleted.
        ''' </summary>
        Private GetConnectorVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' MA also ends EzopPridejPrilohuMA, EzopPridejDalsiPrilohuMA and EzopUlozAdresu3ISDSMA,
        ''' but the shared ending creates no link between these fields in code.
        ''' </summary>
        Private EzopPripravPostuMAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUlozAdresuDleUID belongs to the EzopUlozAdresu group by name but is declared away
        ''' from it, and the plain EzopUlozAdresu and EzopUlozAdresu2 fields come much later in the
        ''' list.
        ''' </summary>
        Private EzopUlozAdresuDleUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopDoplnDatumDoruceni and EzopVratDatumDoruceni share DatumDoruceni but begin with
        ''' different words, so to the compiler they are two unrelated fields.
        ''' </summary>
        Private EzopDoplnDatumDoruceniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopVratDatumDoruceni and EzopVratDatumVypraveni share EzopVratDatum and differ after
        ''' it; each has its own event.
        ''' </summary>
        Private EzopVratDatumDoruceniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A handler attached to EzopVratDatumDoruceniCompleted is not attached to
        ''' EzopVratDatumVypraveniCompleted; each event needs its own AddHandler or Handles clause.
        ''' </summary>
        Private EzopVratDatumVypraveniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetSpisovyUzel and EzopSezSpisovyUzel, further down, differ in Get against Sez; both
        ''' exist, each with its own field and event.
        ''' </summary>
        Private EzopGetSpisovyUzelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cislo lengthens the previous stem, so EzopGetSpisovyUzelCisloCompleted is another event,
        ''' not an overload of EzopGetSpisovyUzelCompleted.
        ''' </summary>
        Private EzopGetSpisovyUzelCisloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejAdresu is the shortest of four stems that begin with it; IDDS, ISDS and
        ''' ISDSZahranicni follow after a few other fields.
        ''' </summary>
        Private EzopPridejAdresuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IDDS and ISDS differ in one letter, D against S, so EzopPridejAdresuIDDS and
        ''' EzopPridejAdresuISDS are two fields, and a reference mistyped by that letter still
        ''' compiles against the other.
        ''' </summary>
        Private EzopPridejAdresuIDDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetPodnikDleUID has Dle with a capital D, where several stems above have lowercase
        ''' dle; since case is ignored, both spellings look up the same way.
        ''' </summary>
        Private EzopGetPodnikDleUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopHledejFyzickouOsobu and EzopHledejPravnickouOsobu share EzopHledej and Osobu but
        ''' differ in the middle, so they are separate fields with separate events.
        ''' </summary>
        Private EzopHledejFyzickouOsobuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Both EzopHledej fields keep separate handler types,
        ''' EzopHledejFyzickouOsobuCompletedEventHandler and
        ''' EzopHledejPravnickouOsobuCompletedEventHandler, so a method written for one does not
        ''' need to fit the other.
        ''' </summary>
        Private EzopHledejPravnickouOsobuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejAdresuISDS is a prefix of EzopPridejAdresuISDSZahranicni on the next
        ''' declaration, so a search for this stem matches both.
        ''' </summary>
        Private EzopPridejAdresuISDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Zahranicni ending makes this a separate operation; its event is
        ''' EzopPridejAdresuISDSZahranicniCompleted, not EzopPridejAdresuISDSCompleted.
        ''' </summary>
        Private EzopPridejAdresuISDSZahranicniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZiskejAdresu and EzopZiskejAdresuISDS follow the same plain-then-ISDS pattern as the
        ''' EzopPridejAdresu fields above, with one field each.
        ''' </summary>
        Private EzopZiskejAdresuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each operation's field can hold its own SendOrPostCallback; nothing in the shown
        ''' declarations shares one delegate instance between EzopZiskejAdresu and
        ''' EzopZiskejAdresuISDS.
        ''' </summary>
        Private EzopZiskejAdresuISDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopVypravit and EzopVypravDokument, further down, share the letters Vyprav but are
        ''' different stems, each with its own event.
        ''' </summary>
        Private EzopVypravitOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejPrilohuMA is declared before the plain EzopPridejPrilohu; both are separate
        ''' fields, and their order has no effect on behaviour.
        ''' </summary>
        Private EzopPridejPrilohuMAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejPrilohu is also the start of EzopPridejPrilohuMA and
        ''' EzopPridejPrilohuDleUIDDokument, so editing by text search needs the whole identifier.
        ''' </summary>
        Private EzopPridejPrilohuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejNeboNahradPrilohu is a separate operation from EzopPridejPrilohu, with its own
        ''' event, EzopPridejNeboNahradPrilohuCompleted.
        ''' </summary>
        Private EzopPridejNeboNahradPrilohuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A name this long still pairs the same way: dropping OperationCompleted and adding
        ''' Completed gives the event EzopNastavPrilohuJakoHlavniElektronickyDokumentCompleted.
        ''' </summary>
        Private EzopNastavPrilohuJakoHlavniElektronickyDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiPrilohu is a prefix of the EzopCtiPrilohusNazvem field that follows and of no
        ''' EzopCtiDalsiPrilohu field, because those insert Dalsi after Cti.
        ''' </summary>
        Private EzopCtiPrilohuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiPrilohusNazvem and EzopCtiPrilohu are two operations with two fields. The
        ''' lowercase s is part of the name as written.
        ''' </summary>
        Private EzopCtiPrilohusNazvemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezNazevPriloha has Nazev, not Nazvem, so searches for the sNazvem fields do not
        ''' find it.
        ''' </summary>
        Private EzopSezNazevPrilohaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SUID starts with a capital S; because case is ignored, EzopSezNazevPrilohasUID would
        ''' name this same field.
        ''' </summary>
        Private EzopSezNazevPrilohaSUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohuMA is one of several EzopPridejDalsiPrilohu variants; each suffix
        ''' has its own field, and MA is declared apart from the numbered ones.
        ''' </summary>
        Private EzopPridejDalsiPrilohuMAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDokumentDleBarCode is a prefix of the next field's name, so the two share a
        ''' search match but not an event.
        ''' </summary>
        Private EzopPridejDokumentDleBarCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The sNazvem ending makes EzopPridejDokumentDleBarCodesNazvem a separate operation with
        ''' its own event and handler type.
        ''' </summary>
        Private EzopPridejDokumentDleBarCodesNazvemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The plain EzopPridejDalsiPrilohu field comes first in a run that continues with 3, 4, 2
        ''' and then 2SPoznamkou; the digits are not in ascending order, and the event list uses the
        ''' same order.
        ''' </summary>
        Private EzopPridejDalsiPrilohuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The 3 variant is declared before the 2 variant; because declaration order has no meaning
        ''' at run time, that order only has to match the events below.
        ''' </summary>
        Private EzopPridejDalsiPrilohu3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohu4 has no relation to 3 or 2 in code; each digit is simply part of
        ''' a separate identifier.
        ''' </summary>
        Private EzopPridejDalsiPrilohu4OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohu2 is the stem of three longer names, SPoznamkou, SPoznamkouPoradi
        ''' and SPoznamkouPoradiBezEK, each of which has its own field.
        ''' </summary>
        Private EzopPridejDalsiPrilohu2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohu2SPoznamkou is itself a prefix of two later fields, so its event
        ''' is just one of three with the same start.
        ''' </summary>
        Private EzopPridejDalsiPrilohu2SPoznamkouOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUlozElektronickyDokument and EzopUlozElektronickyDokumentJID, near the end of the
        ''' list, are separate fields; the JID ending creates a new event.
        ''' </summary>
        Private EzopUlozElektronickyDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEK and EzopPridejDalsiPrilohu2SPoznamkouPoradi
        ''' (further down) differ only by the trailing BezEK. Both fields must exist for both events
        ''' to be told apart.
        ''' </summary>
        Private EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiDalsiPrilohuDleUIDsNazvemBezEK and EzopCtiDalsiPrilohuDleUIDsNazvem differ only
        ''' by BezEK, and the shorter field is declared later in the list.
        ''' </summary>
        Private EzopCtiDalsiPrilohuDleUIDsNazvemBezEKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopVratElektronickyDokument pairs with EzopVratElektronickyDokumentCompleted and
        ''' EzopVratElektronickyDokumentCompletedEventHandler, following the same stem rule as every
        ''' other field here.
        ''' </summary>
        Private EzopVratElektronickyDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohu2SPoznamkouPoradi is declared after its BezEK form, which sits a
        ''' few fields earlier; both are needed so their two events stay apart.
        ''' </summary>
        Private EzopPridejDalsiPrilohu2SPoznamkouPoradiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiDalsiPrilohu begins seven other field names, the dleCJ, SNazvemdleCJ, sNazvem,
        ''' sNazvem2, DleUID, DleUIDsNazvem and DleUIDsNazvemBezEK forms, so it is the most widely
        ''' shared stem of the attachment fields.
        ''' </summary>
        Private EzopCtiDalsiPrilohuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Compared without case, EzopCtiDalsiPrilohusNazvem matches the start of
        ''' EzopCtiDalsiPrilohuSNazvemdleCJ, and only the trailing dleCJ keeps the two names
        ''' distinct.
        ''' </summary>
        Private EzopCtiDalsiPrilohusNazvemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The 2 after sNazvem makes this another identifier; EzopCtiDalsiPrilohusNazvem2Completed
        ''' is its event, separate from EzopCtiDalsiPrilohusNazvemCompleted.
        ''' </summary>
        Private EzopCtiDalsiPrilohusNazvem2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiDalsiPrilohuDleUID is a prefix of both DleUIDsNazvem forms, so a search by this
        ''' stem finds three fields.
        ''' </summary>
        Private EzopCtiDalsiPrilohuDleUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The plain DleUIDsNazvem form completes through
        ''' EzopCtiDalsiPrilohuDleUIDsNazvemCompleted; the BezEK form declared earlier has its own
        ''' event.
        ''' </summary>
        Private EzopCtiDalsiPrilohuDleUIDsNazvemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSmazPrilohuDleUID and EzopSmazPrilohy differ in the Prilohu/Prilohy ending and in
        ''' DleUID, so each is a separate field and event.
        ''' </summary>
        Private EzopSmazPrilohuDleUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSmazPrilohy ends in y where the previous field has u after Priloh, so searching for
        ''' one spelling does not find the other.
        ''' </summary>
        Private EzopSmazPrilohyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiPocetDalsichPriloh is the shorter partner of EzopCtiPocetDalsichPrilohdleCJ,
        ''' which is declared much earlier, and each has its own event.
        ''' </summary>
        Private EzopCtiPocetDalsichPrilohOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiPocetPrilohSNazevem is spelled with Nazevem, unlike the Nazvem used elsewhere.
        ''' Refer to it exactly as written, since it pairs with the event and handler type of the
        ''' same stem.
        ''' </summary>
        Private EzopCtiPocetPrilohSNazevemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZrusVyrizujiciho and EzopNastavVyrizujiciho, further down, share Vyrizujiciho but
        ''' are different stems with different events.
        ''' </summary>
        Private EzopZrusVyrizujicihoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopDokumentVyjmoutZeSpisu and EzopDokumentDoSpisu are separate fields; their
        ''' counterparts with Oddilu, declared later, are separate fields too.
        ''' </summary>
        Private EzopDokumentVyjmoutZeSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopDokumentDoSpisu is a prefix of no other field name, because
        ''' EzopDokumentDoOddiluSpisu puts Oddilu between Do and Spisu.
        ''' </summary>
        Private EzopDokumentDoSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopEditSlozkaVec and EzopEditSlozkaPoznamka share EzopEditSlozka but are declared
        ''' apart, with the two EK fields between them.
        ''' </summary>
        Private EzopEditSlozkaVecOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZamknoutEK and EzopOdemknoutEK are two operations with two fields; no member in the
        ''' class pairs them, so any required order between them is kept by calling code.
        ''' </summary>
        Private EzopZamknoutEKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EK ending here matches the EK in EzopPridejPravoEK and in the BezEK fields, but the
        ''' shared letters do not link these fields in code.
        ''' </summary>
        Private EzopOdemknoutEKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopEditSlozkaPoznamka completes through EzopEditSlozkaPoznamkaCompleted, which is a
        ''' separate event from EzopEditSlozkaVecCompleted.
        ''' </summary>
        Private EzopEditSlozkaPoznamkaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The A inside EzopEditPocetListuAPriloh is part of the identifier, and capital or
        ''' lowercase spellings of it resolve to the same field.
        ''' </summary>
        Private EzopEditPocetListuAPrilohOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopEditTypDokumentu is a prefix of the next field's name,
        ''' EzopEditTypDokumentuNastavSpisZnak, so a search matches both.
        ''' </summary>
        Private EzopEditTypDokumentuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' NastavSpisZnak lengthens the previous stem into another operation, and its event
        ''' EzopEditTypDokumentuNastavSpisZnakCompleted is separate.
        ''' </summary>
        Private EzopEditTypDokumentuNastavSpisZnakOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EzopSezUzivatele group has five fields, the plain, 2, XML, 2XML and 3XML forms;
        ''' there is no 3 form without XML.
        ''' </summary>
        Private EzopSezUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezUzivatele2 and EzopSezUzivatele2XML are separate fields, and the XML suffix names
        ''' a separate operation rather than a format switch.
        ''' </summary>
        Private EzopSezUzivatele2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezSpisovyUzel and EzopSezSpisovyUzelXML, further down, follow the same
        ''' plain-and-XML pattern, with a field each.
        ''' </summary>
        Private EzopSezSpisovyUzelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezZpusobDoruceni has an XML partner later in the list; each completes through its
        ''' own event.
        ''' </summary>
        Private EzopSezZpusobDoruceniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezUzivateleXML differs from EzopSezUzivatele only by XML, and that is enough to
        ''' make it a separate field, event and handler type.
        ''' </summary>
        Private EzopSezUzivateleXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The digit goes before XML in EzopSezUzivatele2XML, so EzopSezUzivateleXML2 would be a
        ''' new, unrelated identifier.
        ''' </summary>
        Private EzopSezUzivatele2XMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezUzivatele3XML has no plain EzopSezUzivatele3 counterpart in this class; its only
        ''' completion event is EzopSezUzivatele3XMLCompleted.
        ''' </summary>
        Private EzopSezUzivatele3XMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZiskejUzivatele3XML starts with Ziskej, not Sez, and there is no EzopZiskejUzivatele
        ''' field without the 3XML ending.
        ''' </summary>
        Private EzopZiskejUzivatele3XMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezPostovniSluzby and EzopSezPostovniSluzbyXML, on the next declaration, are
        ''' separate operations with separate events.
        ''' </summary>
        Private EzopSezPostovniSluzbyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the other XML fields, EzopSezPostovniSluzbyXML gets its own SendOrPostCallback, so
        ''' setting it has no effect on the plain EzopSezPostovniSluzby field.
        ''' </summary>
        Private EzopSezPostovniSluzbyXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezSpisovyUzelXML is declared well after the plain EzopSezSpisovyUzel field; the
        ''' event list keeps the same separation.
        ''' </summary>
        Private EzopSezSpisovyUzelXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' No plain EzopSezUtvar field exists; the XML form here and EzopSezUtvar2 and
        ''' EzopSezUtvar2XML, further down, are the three Utvar list fields.
        ''' </summary>
        Private EzopSezUtvarXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezZpusobDoruceniXML closes this run of XML fields; the next fields switch to
        ''' EzopZaloz stems.
        ''' </summary>
        Private EzopSezZpusobDoruceniXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozKompletniDokument is a prefix of EzopZalozKompletniDokument2, so the two share
        ''' a search match but have separate events.
        ''' </summary>
        Private EzopZalozKompletniDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The trailing 2 makes this a separate operation, and EzopZalozKompletniDokument2Completed
        ''' fires apart from EzopZalozKompletniDokumentCompleted.
        ''' </summary>
        Private EzopZalozKompletniDokument2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZiskejCJ and EzopZiskejCJ2 are two fields; CJ here also ends EzopRezervaceCJ and
        ''' EzopKontrolaCJ, but the shared letters do not link them.
        ''' </summary>
        Private EzopZiskejCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZiskejCJ2 completes through EzopZiskejCJ2Completed, a separate event from
        ''' EzopZiskejCJCompleted.
        ''' </summary>
        Private EzopZiskejCJ2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDokument begins the names of EzopPridejDokumentZpracovani,
        ''' EzopPridejDokumentZpracovani2 and both EzopPridejDokumentDleBarCode fields.
        ''' </summary>
        Private EzopPridejDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDokumentZpracovani is a prefix of the next field's name; the trailing 2 there
        ''' creates another event.
        ''' </summary>
        Private EzopPridejDokumentZpracovaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each of the three EzopPridejDokument fields in this run holds its own delegate, so
        ''' assigning one leaves the other two unchanged.
        ''' </summary>
        Private EzopPridejDokumentZpracovani2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetSezDokument is a prefix of EzopGetSezDokumentSouvisejici and
        ''' EzopGetSezDokumentSpisu, so a search for it finds all three.
        ''' </summary>
        Private EzopGetSezDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Souvisejici also appears in EzopPridejSouvisejici and
        ''' EzopZalozDokumentvcetneSouvisejicich, but those are unrelated fields with their own
        ''' events.
        ''' </summary>
        Private EzopGetSezDokumentSouvisejiciOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetSezDokumentSpisu differs from EzopGetSezDokument by Spisu only and still has its
        ''' own event, EzopGetSezDokumentSpisuCompleted.
        ''' </summary>
        Private EzopGetSezDokumentSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetSezDoslyDokumentZaObdobi has Dosly between Sez and Dokument, so it does not share
        ''' the EzopGetSezDokument prefix of the three fields above.
        ''' </summary>
        Private EzopGetSezDoslyDokumentZaObdobiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDokument and EzopGetDokumentAbra, on the next declaration, are two operations;
        ''' the Abra ending recurs in EzopZalozSpisAbra and EzopZmenaSpisAbra.
        ''' </summary>
        Private EzopGetDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDokumentAbra completes through EzopGetDokumentAbraCompleted, separately from
        ''' EzopGetDokumentCompleted.
        ''' </summary>
        Private EzopGetDokumentAbraOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopVypravDokument is a different stem from EzopVypravit, declared much earlier; each
        ''' has its own field and event.
        ''' </summary>
        Private EzopVypravDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopISDSHledejOsobu and EzopISDSHledejOsobu2 are separate fields; the digit ends the
        ''' name and no array links them.
        ''' </summary>
        Private EzopISDSHledejOsobuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The 2 form of EzopISDSHledejOsobu has its own handler type,
        ''' EzopISDSHledejOsobu2CompletedEventHandler.
        ''' </summary>
        Private EzopISDSHledejOsobu2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopISDSHledejSubjekt follows the same plain-and-2 pattern as the Osobu pair above, with
        ''' one field per form.
        ''' </summary>
        Private EzopISDSHledejSubjektOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopISDSHledejSubjekt2Completed is a separate event from EzopISDSHledejSubjektCompleted,
        ''' so a handler attached to one event is not attached to the other.
        ''' </summary>
        Private EzopISDSHledejSubjekt2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopISDSJePlatnaSchranka shares the EzopISDS prefix with the four Hledej fields but has
        ''' no numbered variant.
        ''' </summary>
        Private EzopISDSJePlatnaSchrankaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozUzivatele is a prefix of EzopZalozUzivatele2 on the next declaration, and each
        ''' has its own event.
        ''' </summary>
        Private EzopZalozUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozUzivatele2 and EzopZmenUzivatele2, next, both end in 2, but only the Zaloz stem
        ''' also has a plain form here.
        ''' </summary>
        Private EzopZalozUzivatele2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' There is no EzopZmenUzivatele field without the 2; this field is the only one with the
        ''' EzopZmenUzivatele stem.
        ''' </summary>
        Private EzopZmenUzivatele2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPovolUzivatele, EzopZakazUzivatele and EzopZrusUzivatele share Uzivatele but are
        ''' three separate fields; none is declared as a flag of another.
        ''' </summary>
        Private EzopPovolUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZakazUzivatele has its own event, EzopZakazUzivateleCompleted, separate from the one
        ''' for EzopPovolUzivatele.
        ''' </summary>
        Private EzopZakazUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZrusUzivatele and EzopZrusVyrizujiciho share EzopZrus but differ after it, so they
        ''' are unrelated members.
        ''' </summary>
        Private EzopZrusUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozUtvar shares Utvar with the EzopSezUtvar fields but is a separate stem with its
        ''' own event.
        ''' </summary>
        Private EzopZalozUtvarOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezUtvar2 has no plain EzopSezUtvar partner; the XML form declared earlier and the
        ''' 2XML form next are its only relatives by name.
        ''' </summary>
        Private EzopSezUtvar2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSezUtvar2XML puts the digit before XML, the same order as EzopSezUzivatele2XML, so
        ''' EzopSezUtvarXML2 would be a new identifier.
        ''' </summary>
        Private EzopSezUtvar2XMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The logon operations EzopLogonP, EzopLogon, EzopProxyLogon, EzopLogonAD and
        ''' EzopLogonADLogon, and EzopLogout, each have a separate field. Nothing in this class ties
        ''' their order together, so any required call order must be kept by the calling code.
        ''' </summary>
        Private EzopLogonPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopLogon is a prefix of EzopLogonP, EzopLogonAD and EzopLogonADLogon, so a text search
        ''' for it finds four fields.
        ''' </summary>
        Private EzopLogonOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopProxyLogon puts Proxy between Ezop and Logon, so it does not share the EzopLogon
        ''' prefix of the other logon fields.
        ''' </summary>
        Private EzopProxyLogonOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopLogonAD is a prefix of EzopLogonADLogon, next, and each has its own event,
        ''' EzopLogonADCompleted and EzopLogonADLogonCompleted.
        ''' </summary>
        Private EzopLogonADOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopLogonADLogon contains Logon twice; with its event it pairs as
        ''' EzopLogonADLogonCompleted, following the same stem rule.
        ''' </summary>
        Private EzopLogonADLogonOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopLogout differs from EzopLogon by one letter and an extra t, so a slip in a reference
        ''' can still compile against the other member.
        ''' </summary>
        Private EzopLogoutOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozSpis is a prefix of many later fields, the SpisKlient, SpisOP and SpisAbra
        ''' forms among them, so it is the shortest stem of that family.
        ''' </summary>
        Private EzopZalozSpisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopRezervace is a prefix of EzopRezervaceCJ, next, and each completes through its own
        ''' event.
        ''' </summary>
        Private EzopRezervaceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopRezervaceCJ has its own field, so the plain EzopRezervace field is left unchanged
        ''' when this one is assigned.
        ''' </summary>
        Private EzopRezervaceCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopStorno has no variants in the class; its event is EzopStornoCompleted, with handler
        ''' type EzopStornoCompletedEventHandler.
        ''' </summary>
        Private EzopStornoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopMaPohyb and GetIDDZProuidPohyb both contain Pohyb, but they are unrelated fields
        ''' with their own events.
        ''' </summary>
        Private EzopMaPohybOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopAktivaceDokumentu has a single field and event; the name follows the stem rule with
        ''' no suffix variant.
        ''' </summary>
        Private EzopAktivaceDokumentuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejSouvisejici is a separate stem from EzopPridejDokument and
        ''' EzopPridejDalsiPrilohu, even though all start with EzopPridej.
        ''' </summary>
        Private EzopPridejSouvisejiciOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EzopGetDoslaCti1 family has five fields, the plain, Neprevzata, NeprevzataVse,
        ''' UredniDeska and Hledani forms, and the 1 stays inside each name.
        ''' </summary>
        Private EzopGetDoslaCti1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDoslaCti1Neprevzata is a prefix of EzopGetDoslaCti1NeprevzataVse, so a search for
        ''' it matches both.
        ''' </summary>
        Private EzopGetDoslaCti1NeprevzataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Vse ending creates a separate operation, with the event
        ''' EzopGetDoslaCti1NeprevzataVseCompleted.
        ''' </summary>
        Private EzopGetDoslaCti1NeprevzataVseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDoslaCti1UredniDeska completes separately from the other Cti1 forms, since each
        ''' has its own field and event.
        ''' </summary>
        Private EzopGetDoslaCti1UredniDeskaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDoslaCti1Hledani is the last Cti1 field; the Spisy fields come before the Cti2
        ''' family starts.
        ''' </summary>
        Private EzopGetDoslaCti1HledaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetSpisy is a prefix of EzopGetSpisyFiltr, next, and each has its own event.
        ''' </summary>
        Private EzopGetSpisyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filtr also ends GetSezPostaFiltr, but that field lacks the Ezop prefix and belongs to
        ''' another stem.
        ''' </summary>
        Private EzopGetSpisyFiltrOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EzopGetDoslaCti2 family has six fields, the plain, ISDS, ISDSsUID, rozsirena,
        ''' rozsirenaStavZpracovani and rozsirenaStavZpracovaniSDatemZverejneni forms.
        ''' </summary>
        Private EzopGetDoslaCti2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDoslaCti2ISDS is a prefix of EzopGetDoslaCti2ISDSsUID, next, so the two share a
        ''' search match but not an event.
        ''' </summary>
        Private EzopGetDoslaCti2ISDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lowercase s before UID is part of the name, and because case is ignored,
        ''' EzopGetDoslaCti2ISDSSUID would be the same identifier.
        ''' </summary>
        Private EzopGetDoslaCti2ISDSsUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' rozsirena starts with a lowercase r; with case ignored, EzopGetDoslaCti2Rozsirena
        ''' resolves to this same field, and it is a prefix of the next two fields.
        ''' </summary>
        Private EzopGetDoslaCti2rozsirenaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' StavZpracovani lengthens the rozsirena stem into another operation, which itself begins
        ''' the name of the following field.
        ''' </summary>
        Private EzopGetDoslaCti2rozsirenaStavZpracovaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The SDatemZverejneni ending makes this the longest of the Cti2 forms, and it still pairs
        ''' with an event of the same stem plus Completed.
        ''' </summary>
        Private EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopGetDoslaCti3 has no suffixed variants, unlike the Cti1 and Cti2 families, and has
        ''' one field and one event.
        ''' </summary>
        Private EzopGetDoslaCti3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPrevzit begins the names of EzopPrevzitNepravzata, EzopPrevzitUID, EzopPrevzitUID2
        ''' and EzopPrevzitPredaniSpis, so a search for it matches five fields.
        ''' </summary>
        Private EzopPrevzitOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPrevzitNepravzata is spelled as it stands and pairs with
        ''' EzopPrevzitNepravzataCompleted and its handler type. A name spelled differently would be
        ''' a new, unrelated member.
        ''' </summary>
        Private EzopPrevzitNepravzataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopOdmitnout is a prefix of EzopOdmitnoutNeprevzata, EzopOdmitnoutUID and
        ''' EzopOdmitnoutPrevzetiSpis, and each of these has its own event.
        ''' </summary>
        Private EzopOdmitnoutOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This stem has Neprevzata with an e, while EzopPrevzitNepravzata has an a, so code has to
        ''' use each spelling exactly as its own field and event have it.
        ''' </summary>
        Private EzopOdmitnoutNeprevzataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNastavVyrizujiciho and EzopZrusVyrizujiciho are separate fields; nothing in the
        ''' class makes one depend on the other.
        ''' </summary>
        Private EzopNastavVyrizujicihoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNastavDatumVyrizeni is a prefix of SUP, DleUID and DleUIDWebPodani forms, so four
        ''' fields share this start.
        ''' </summary>
        Private EzopNastavDatumVyrizeniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SUP ends this stem in capitals, and because case is ignored, EzopNastavDatumVyrizeniSup
        ''' is the same identifier.
        ''' </summary>
        Private EzopNastavDatumVyrizeniSUPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNastavDatumSpisovyZnak shares EzopNastavDatum with the Vyrizeni fields but is not
        ''' one of them.
        ''' </summary>
        Private EzopNastavDatumSpisovyZnakOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUpdateCisloDokument mixes an English Update with the other words in the name; it
        ''' follows the same field-per-operation rule as every other name.
        ''' </summary>
        Private EzopUpdateCisloDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokument is a prefix of nine other field names here, from vcetneSouvisejicich
        ''' to the DleUIDSpis forms, so search by whole identifier.
        ''' </summary>
        Private EzopZalozDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUkoncitSmlouva and EzopZalozSmlouvaFinal share Smlouva but are separate stems, each
        ''' with its own event.
        ''' </summary>
        Private EzopUkoncitSmlouvaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Final ending is part of the identifier; there is no EzopZalozSmlouva field without
        ''' it.
        ''' </summary>
        Private EzopZalozSmlouvaFinalOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lowercase v in vcetneSouvisejicich is kept as written, and since case is ignored,
        ''' VcetneSouvisejicich would name the same field.
        ''' </summary>
        Private EzopZalozDokumentvcetneSouvisejicichOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokumentsTypemDokumentu is a prefix of
        ''' EzopZalozDokumentsTypemDokumentuDoOddilu, declared later, and each has its own event.
        ''' </summary>
        Private EzopZalozDokumentsTypemDokumentuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lowercase s in VzdysCJ is part of the name, and EzopZalozDokumentVzdySCJ would
        ''' resolve to this same field.
        ''' </summary>
        Private EzopZalozDokumentVzdysCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokumentExterni is a prefix of EzopZalozDokumentExterniSTypemDokumentu, next,
        ''' so the two share a search match.
        ''' </summary>
        Private EzopZalozDokumentExterniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This name has STypemDokumentu with a capital S, while EzopZalozDokumentsTypemDokumentu
        ''' has a lowercase s; case is ignored, but the Externi part still keeps the two distinct.
        ''' </summary>
        Private EzopZalozDokumentExterniSTypemDokumentuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokumentSCarovymKodem and EzopNovyCarovyKod, further down, share CarovyKod
        ''' letters but are separate fields.
        ''' </summary>
        Private EzopZalozDokumentSCarovymKodemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The plain EzopUlozAdresu field sits far from its 2ISDS and 3 relatives declared near the
        ''' top, and only the name ties them together.
        ''' </summary>
        Private EzopUlozAdresuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopUlozAdresu2 is a prefix of EzopUlozAdresu2ISDS and EzopUlozAdresu2ISDSsTituly, so a
        ''' search for it matches three fields.
        ''' </summary>
        Private EzopUlozAdresu2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The workflow group has five fields, Prirad, Odeber, DotazNa, Ziskej and ZiskejVsechna,
        ''' each with its own event.
        ''' </summary>
        Private EzopPriradWorkflowUzivateliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopOdeberWorkflowUzivateli and EzopPriradWorkflowUzivateli end in Uzivateli, while the
        ''' next two end in Uzivatele; the endings differ by one letter.
        ''' </summary>
        Private EzopOdeberWorkflowUzivateliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopDotazNaWorkflowUzivatele and EzopZiskejWorkflowUzivatele share WorkflowUzivatele but
        ''' start differently, so they are unrelated identifiers.
        ''' </summary>
        Private EzopDotazNaWorkflowUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZiskejWorkflowUzivatele and EzopZiskejVsechnaWorkflow share EzopZiskej, but Vsechna
        ''' comes before Workflow in the second name.
        ''' </summary>
        Private EzopZiskejWorkflowUzivateleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZiskejVsechnaWorkflow is the last workflow field; its event is
        ''' EzopZiskejVsechnaWorkflowCompleted.
        ''' </summary>
        Private EzopZiskejVsechnaWorkflowOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiOddilySpisuDef lengthens EzopCtiOddilySpisu on the next declaration, yet it is
        ''' declared first.
        ''' </summary>
        Private EzopCtiOddilySpisuDefOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiOddilySpisu is a prefix of the previous field's name, so a search for it finds
        ''' both.
        ''' </summary>
        Private EzopCtiOddilySpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiObsahSpisuVcetneOddilu has Spisu where EzopCtiObsahSpisudleCJ and
        ''' EzopCtiObsahSpisudleID have Spisudle, so it is separate from those fields.
        ''' </summary>
        Private EzopCtiObsahSpisuVcetneOddiluOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This field lengthens EzopZalozDokumentsTypemDokumentu with DoOddilu, and its event is
        ''' separate from the shorter one's.
        ''' </summary>
        Private EzopZalozDokumentsTypemDokumentuDoOddiluOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopDokumentVyjmoutZOddiluSpisu and EzopDokumentVyjmoutZeSpisu differ after Vyjmout, in
        ''' ZOddilu against Ze, so they are two fields.
        ''' </summary>
        Private EzopDokumentVyjmoutZOddiluSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopDokumentDoOddiluSpisu and EzopDokumentDoSpisu differ by the inserted Oddilu, and
        ''' each has its own event.
        ''' </summary>
        Private EzopDokumentDoOddiluSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPredatSpis begins the Predani run, which continues with EzopZrusPredaniSpis,
        ''' EzopPrevzitPredaniSpis and EzopOdmitnoutPrevzetiSpis.
        ''' </summary>
        Private EzopPredatSpisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZrusPredaniSpis is a separate field from EzopPredatSpis; nothing in the class
        ''' requires them to be called in a particular order.
        ''' </summary>
        Private EzopZrusPredaniSpisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPrevzitPredaniSpis starts with EzopPrevzit, so a search for that shorter stem finds
        ''' it along with the other Prevzit fields.
        ''' </summary>
        Private EzopPrevzitPredaniSpisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopOdmitnoutPrevzetiSpis has Prevzeti, not Predani, so a search for Predani does not
        ''' find it.
        ''' </summary>
        Private EzopOdmitnoutPrevzetiSpisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSeznamDokumentuKPredani starts with Seznam, not Sez, so a search for EzopSez does
        ''' not find it.
        ''' </summary>
        Private EzopSeznamDokumentuKPredaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Vyrizeni pair, EzopSeznamZmenVyrizeni and EzopPotvrzeniZmenyVyrizeni, mirrors the
        ''' Skartace pair that follows, with one field per name.
        ''' </summary>
        Private EzopSeznamZmenVyrizeniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPotvrzeniZmenyVyrizeni has Zmeny where the Seznam field has Zmen, so the two endings
        ''' differ by the final y as well.
        ''' </summary>
        Private EzopPotvrzeniZmenyVyrizeniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopSeznamZmenSkartace and EzopSeznamZmenVyrizeni share EzopSeznamZmen, so a search for
        ''' that prefix matches both.
        ''' </summary>
        Private EzopSeznamZmenSkartaceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPotvrzeniZmenySkartace completes through its own event, separate from the Vyrizeni
        ''' confirmation field.
        ''' </summary>
        Private EzopPotvrzeniZmenySkartaceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopKontrolaCK and EzopKontrolaCJ, further down, differ only in the last letter, so a
        ''' reference mistyped by that letter compiles against the other field.
        ''' </summary>
        Private EzopKontrolaCKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozSpisKlient is a prefix of three longer SNazvem forms, so four fields share this
        ''' start.
        ''' </summary>
        Private EzopZalozSpisKlientOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozSpisKlientSNazvem is a prefix of the IBIS form next, which is in turn a prefix
        ''' of the IBISSAutorizaci form.
        ''' </summary>
        Private EzopZalozSpisKlientSNazvemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IBIS ends this stem in capitals, and because case is ignored,
        ''' EzopZalozSpisKlientSNazvemIbis is the same identifier.
        ''' </summary>
        Private EzopZalozSpisKlientSNazvemIBISOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' In IBISSAutorizaci the double S is the end of IBIS followed by the S of SAutorizaci, so
        ''' the name must be typed with both.
        ''' </summary>
        Private EzopZalozSpisKlientSNazvemIBISSAutorizaciOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZmenaSpisKlient mirrors EzopZalozSpisKlient with Zmena in place of Zaloz, and has
        ''' its own group of longer forms.
        ''' </summary>
        Private EzopZmenaSpisKlientOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SeSpravcem makes this a separate stem, which itself begins the names of the two IBIS
        ''' fields that follow.
        ''' </summary>
        Private EzopZmenaSpisKlientSeSpravcemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZmenaSpisKlientSeSpravcemIBIS is a prefix of the IBISSAutorizaci form next, so the
        ''' two share a search match.
        ''' </summary>
        Private EzopZmenaSpisKlientSeSpravcemIBISOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This name ends in the same IBISSAutorizaci suffix as the matching EzopZalozSpisKlient
        ''' field, but the different start keeps the two fields apart.
        ''' </summary>
        Private EzopZmenaSpisKlientSeSpravcemIBISSAutorizaciOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozSpisOP is a prefix of EzopZalozSpisOPWebPodani, and each has its own event.
        ''' </summary>
        Private EzopZalozSpisOPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPresunSpisOP and EzopZalozSpisOP share SpisOP but start differently, so they are
        ''' separate identifiers.
        ''' </summary>
        Private EzopPresunSpisOPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The WebPodani ending makes this another operation; it also ends
        ''' EzopPresunSpisOPWebPodani and EzopNastavDatumVyrizeniDleUIDWebPodani.
        ''' </summary>
        Private EzopZalozSpisOPWebPodaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPresunSpisOPWebPodani completes through its own event, not through
        ''' EzopPresunSpisOPCompleted.
        ''' </summary>
        Private EzopPresunSpisOPWebPodaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNastavDatumVyrizeniDleUID is a prefix of its WebPodani form, next, and each has its
        ''' own field.
        ''' </summary>
        Private EzopNastavDatumVyrizeniDleUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This field pairs with EzopNastavDatumVyrizeniDleUIDWebPodaniCompleted and its handler
        ''' type, which share its stem.
        ''' </summary>
        Private EzopNastavDatumVyrizeniDleUIDWebPodaniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPrevzitUID is a prefix of EzopPrevzitUID2, next, so a search for it matches both
        ''' fields.
        ''' </summary>
        Private EzopPrevzitUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The trailing 2 creates a separate event, EzopPrevzitUID2Completed.
        ''' </summary>
        Private EzopPrevzitUID2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopOdmitnoutUID mirrors EzopPrevzitUID but has no numbered variant.
        ''' </summary>
        Private EzopOdmitnoutUIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokumentDleUIDSpis is a prefix of the 2 and 3 forms that follow, so three
        ''' fields share this stem.
        ''' </summary>
        Private EzopZalozDokumentDleUIDSpisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokumentDleUIDSpis2 and 3 are separate fields; the digits are not indexes, and
        ''' there is no array that groups them.
        ''' </summary>
        Private EzopZalozDokumentDleUIDSpis2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozDokumentDleUIDSpis3 completes through its own event,
        ''' EzopZalozDokumentDleUIDSpis3Completed.
        ''' </summary>
        Private EzopZalozDokumentDleUIDSpis3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopKontrolaCJ differs from EzopKontrolaCK by one letter, and each has its own event.
        ''' </summary>
        Private EzopKontrolaCJOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNovyCarovyKod has a single field and event with no suffixed variants.
        ''' </summary>
        Private EzopNovyCarovyKodOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopAktualizovatCiselnikTypDokumentu shares TypDokument letters with EzopSezTypDokument
        ''' and EzopEditTypDokumentu, but no code links those fields.
        ''' </summary>
        Private EzopAktualizovatCiselnikTypDokumentuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejPrilohuDleUIDDokument and EzopPridejDalsiPrilohuDleUIDDokument, next, differ
        ''' by Dalsi, so they are separate fields.
        ''' </summary>
        Private EzopPridejPrilohuDleUIDDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejDalsiPrilohuDleUIDDokument starts with EzopPridejDalsiPrilohu, so it is found
        ''' along with the numbered variants declared much earlier.
        ''' </summary>
        Private EzopPridejDalsiPrilohuDleUIDDokumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNactiObsahKarty and EzopNactiObsahSpisu share EzopNactiObsah and then differ, and
        ''' each has its own event.
        ''' </summary>
        Private EzopNactiObsahKartyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopNactiObsahSpisu starts with Nacti, not Cti, so a search for EzopCtiObsahSpisu does
        ''' not find it.
        ''' </summary>
        Private EzopNactiObsahSpisuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopCtiObsahDokumentu differs from the EzopCtiObsahSpisu fields after Obsah, so it is a
        ''' separate operation.
        ''' </summary>
        Private EzopCtiObsahDokumentuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozEvidKarta shares the EzopZaloz prefix with many fields but has no variants of
        ''' its own.
        ''' </summary>
        Private EzopZalozEvidKartaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The JID ending makes this a separate operation from EzopUlozElektronickyDokument, with
        ''' its own handler type.
        ''' </summary>
        Private EzopUlozElektronickyDokumentJIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopPridejPravoEK has a single field; EK here matches the letters in EzopZamknoutEK but
        ''' does not link the two.
        ''' </summary>
        Private EzopPridejPravoEKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZalozSpisAbra and EzopZmenaSpisAbra, next, share SpisAbra and differ in Zaloz
        ''' against Zmena.
        ''' </summary>
        Private EzopZalozSpisAbraOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZmenaSpisAbra is separate from the EzopZmenaSpisKlient fields because Abra replaces
        ''' Klient after Spis.
        ''' </summary>
        Private EzopZmenaSpisAbraOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EzopZverejneniSmlouvy group ends in long suffix chains such as
        ''' VicePrilohsIDPublikujicihosIC2sCiziMenouSEmailem. Each suffix combination is a distinct
        ''' operation with its own field. Adding one more combination means adding one more field,
        ''' event and handler type, not reusing a near match.
        ''' </summary>
        Private EzopZverejneniSmlouvyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZverejneniSmlouvyPolozky is a prefix of nine other names in the group of twelve
        ''' EzopZverejneniSmlouvy fields.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Ico ending is written with lowercase c and o, and because case is ignored,
        ''' EzopZverejneniSmlouvyPolozkyICO resolves to this same field.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyIcoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZverejneniSmlouvyPolozkyIcoIDPublikujiciho lengthens the Ico stem, and its event is
        ''' separate from EzopZverejneniSmlouvyPolozkyIcoCompleted.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZverejneniSmlouvyPolozkyVicePriloh is the shortest of the five VicePriloh forms, all
        ''' of which begin with it.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyVicePrilohOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The sIC ending here is not the Ico of the fields above, since the letters differ after
        ''' I, so the two stems stay distinct.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZverejneniSmlouvyPridejPartnera and EzopZverejneniSmlouvyPridejPrilohu share PridejP
        ''' and then differ, so they are separate fields.
        ''' </summary>
        Private EzopZverejneniSmlouvyPridejPartneraOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The 2 after sIC makes this another operation, and it is a prefix of the three longer
        ''' sIC2 fields that follow.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The sEmailem ending here uses a lowercase s, while the longest field uses SEmailem; case
        ''' is ignored, but the CiziMenou part keeps the two names apart.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenou is a prefix of the
        ''' SEmailem form, so a search for it matches both fields.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the longest identifier in the class. It is well under the identifier length
        ''' limit of Visual Basic, so longer suffix chains of this kind still compile.
        ''' </summary>
        Private EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZverejneniSmlouvyPridejPrilohu is the twelfth and last EzopZverejneniSmlouvy field;
        ''' its event is EzopZverejneniSmlouvyPridejPrilohuCompleted.
        ''' </summary>
        Private EzopZverejneniSmlouvyPridejPrilohuOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZneplatniSmlouvyPolozky has Zneplatni in place of Zverejneni, so a search for
        ''' EzopZverejneni does not find it.
        ''' </summary>
        Private EzopZneplatniSmlouvyPolozkyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The sIDOdesilatelem ending makes this a separate operation from
        ''' EzopZneplatniSmlouvyPolozky, with its own event.
        ''' </summary>
        Private EzopZneplatniSmlouvyPolozkysIDOdesilatelemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The five EzopZjisti fields, from here to the end of the group, each begin with
        ''' EzopZjisti and each have their own event.
        ''' </summary>
        Private EzopZjistiZverejneniSmlouvyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZjistiZverejneniSmlouvyDleIDDSPublikujiciho lengthens the previous stem, so its
        ''' completion is separate from EzopZjistiZverejneniSmlouvyCompleted.
        ''' </summary>
        Private EzopZjistiZverejneniSmlouvyDleIDDSPublikujicihoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EzopZjistiDatumZverejneniSmlouvy is a prefix of the two SCislemRegistru fields that
        ''' follow.
        ''' </summary>
        Private EzopZjistiDatumZverejneniSmlouvyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SCislemRegistru lengthens the Datum stem, and this field is itself a prefix of the
        ''' DleIDDSPublikujiciho form next.
        ''' </summary>
        Private EzopZjistiDatumZverejneniSmlouvySCislemRegistruOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' At 85 characters this name is shorter than the SEmailem field, and it ends in the same
        ''' DleIDDSPublikujiciho suffix as an earlier EzopZjisti field.
        ''' </summary>
        Private EzopZjistiDatumZverejneniSmlouvySCislemRegistruDleIDDSPublikujicihoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetIP is the last operation field. Fields are listed in the same order as the events
        ''' below, which makes a missing partner easy to spot when the two lists are compared.
        ''' </summary>
        Private GetIPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This Boolean starts as False, the default for a Boolean field, and is separate from the
        ''' UseDefaultCredentials property inherited through SoapHttpClientProtocol. It can
        ''' therefore record whether a value was chosen on purpose, apart from what that value is.
        ''' It is per instance, so each EzopConnector tracks its own setting.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Event EzopSezTypDokumentCompleted As EzopSezTypDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezTypDokument2Completed As EzopSezTypDokument2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezTypDokumentXMLCompleted As EzopSezTypDokumentXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezSpisovyPlanXMLCompleted As EzopSezSpisovyPlanXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezSpisovyPlan2Completed As EzopSezSpisovyPlan2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopTestDostupnostiCompleted As EzopTestDostupnostiCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetVerzeRozhraniCompleted As EzopGetVerzeRozhraniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetNewDocumentsCompleted As EzopGetNewDocumentsCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopConfirmedDocumentCompleted As EzopConfirmedDocumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSetNavDocumentCompleted As EzopSetNavDocumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSetNavDocumentRSCompleted As EzopSetNavDocumentRSCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUIDproIDCompleted As GetUIDproIDCompletedEventHandler
        
        '''<remarks/>
        Public Event MsgSentCompleted As MsgSentCompletedEventHandler
        
        '''<remarks/>
        Public Event SubmitMsgCompleted As SubmitMsgCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiHlavniDokumentdleCJCompleted As EzopCtiHlavniDokumentdleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiVecdleCJCompleted As EzopCtiVecdleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiObsahSpisudleCJCompleted As EzopCtiObsahSpisudleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiObsahSpisudleIDCompleted As EzopCtiObsahSpisudleIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiEKdleIDCompleted As EzopCtiEKdleIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiEKdleID2Completed As EzopCtiEKdleID2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiEKdleID4Completed As EzopCtiEKdleID4CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiStavEKdleIDCompleted As EzopCtiStavEKdleIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiObsahSpisudleID2Completed As EzopCtiObsahSpisudleID2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiHlavniDokumentdleCJsNazvemCompleted As EzopCtiHlavniDokumentdleCJsNazvemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiPocetDalsichPrilohdleCJCompleted As EzopCtiPocetDalsichPrilohdleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohudleCJCompleted As EzopCtiDalsiPrilohudleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohuSNazvemdleCJCompleted As EzopCtiDalsiPrilohuSNazvemdleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetIDdleCJCompleted As EzopGetIDdleCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiSeznamSdruzenychAdresaruCompleted As EzopCtiSeznamSdruzenychAdresaruCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiSeznamSdruzenychAdresaruBezObsahuCompleted As EzopCtiSeznamSdruzenychAdresaruBezObsahuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiObsahSdruzenehoAdresareCompleted As EzopCtiObsahSdruzenehoAdresareCompletedEventHandler
        
        '''<remarks/>
        Public Event SendMSGCompleted As SendMSGCompletedEventHandler
        
        '''<remarks/>
        Public Event TestIn1Completed As TestIn1CompletedEventHandler
        
        '''<remarks/>
        Public Event TestInOUt1Completed As TestInOUt1CompletedEventHandler
        
        '''<remarks/>
        Public Event GetSezDoslaPoctaCompleted As GetSezDoslaPoctaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSezDoslaPostaProSUCompleted As GetSezDoslaPostaProSUCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSezDoslaPostaProUzivateleCompleted As GetSezDoslaPostaProUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSezPostaFiltrCompleted As GetSezPostaFiltrCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSezPostaFiltrsOddilemSpisuCompleted As GetSezPostaFiltrsOddilemSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdeslatCompleted As EzopOdeslatCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSezPocetNevyrizeneDokumentyCompleted As GetSezPocetNevyrizeneDokumentyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu2ISDSCompleted As EzopUlozAdresu2ISDSCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu2ISDSsTitulyCompleted As EzopUlozAdresu2ISDSsTitulyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu3Completed As EzopUlozAdresu3CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu3ISDSMACompleted As EzopUlozAdresu3ISDSMACompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu3ISDSCompleted As EzopUlozAdresu3ISDSCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu3ISDSsTitulyCompleted As EzopUlozAdresu3ISDSsTitulyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIDDZProuidPohybCompleted As GetIDDZProuidPohybCompletedEventHandler
        
        '''<remarks/>
        Public Event GetConnectorVersionCompleted As GetConnectorVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPripravPostuMACompleted As EzopPripravPostuMACompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresuDleUIDCompleted As EzopUlozAdresuDleUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopDoplnDatumDoruceniCompleted As EzopDoplnDatumDoruceniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopVratDatumDoruceniCompleted As EzopVratDatumDoruceniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopVratDatumVypraveniCompleted As EzopVratDatumVypraveniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSpisovyUzelCompleted As EzopGetSpisovyUzelCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSpisovyUzelCisloCompleted As EzopGetSpisovyUzelCisloCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejAdresuCompleted As EzopPridejAdresuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejAdresuIDDSCompleted As EzopPridejAdresuIDDSCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetPodnikDleUIDCompleted As EzopGetPodnikDleUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopHledejFyzickouOsobuCompleted As EzopHledejFyzickouOsobuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopHledejPravnickouOsobuCompleted As EzopHledejPravnickouOsobuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejAdresuISDSCompleted As EzopPridejAdresuISDSCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejAdresuISDSZahranicniCompleted As EzopPridejAdresuISDSZahranicniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejAdresuCompleted As EzopZiskejAdresuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejAdresuISDSCompleted As EzopZiskejAdresuISDSCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopVypravitCompleted As EzopVypravitCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejPrilohuMACompleted As EzopPridejPrilohuMACompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejPrilohuCompleted As EzopPridejPrilohuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejNeboNahradPrilohuCompleted As EzopPridejNeboNahradPrilohuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavPrilohuJakoHlavniElektronickyDokumentCompleted As EzopNastavPrilohuJakoHlavniElektronickyDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiPrilohuCompleted As EzopCtiPrilohuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiPrilohusNazvemCompleted As EzopCtiPrilohusNazvemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezNazevPrilohaCompleted As EzopSezNazevPrilohaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezNazevPrilohaSUIDCompleted As EzopSezNazevPrilohaSUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohuMACompleted As EzopPridejDalsiPrilohuMACompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDokumentDleBarCodeCompleted As EzopPridejDokumentDleBarCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDokumentDleBarCodesNazvemCompleted As EzopPridejDokumentDleBarCodesNazvemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohuCompleted As EzopPridejDalsiPrilohuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohu3Completed As EzopPridejDalsiPrilohu3CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohu4Completed As EzopPridejDalsiPrilohu4CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohu2Completed As EzopPridejDalsiPrilohu2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohu2SPoznamkouCompleted As EzopPridejDalsiPrilohu2SPoznamkouCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozElektronickyDokumentCompleted As EzopUlozElektronickyDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompleted As EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompleted As EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopVratElektronickyDokumentCompleted As EzopVratElektronickyDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohu2SPoznamkouPoradiCompleted As EzopPridejDalsiPrilohu2SPoznamkouPoradiCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohuCompleted As EzopCtiDalsiPrilohuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohusNazvemCompleted As EzopCtiDalsiPrilohusNazvemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohusNazvem2Completed As EzopCtiDalsiPrilohusNazvem2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohuDleUIDCompleted As EzopCtiDalsiPrilohuDleUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiDalsiPrilohuDleUIDsNazvemCompleted As EzopCtiDalsiPrilohuDleUIDsNazvemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSmazPrilohuDleUIDCompleted As EzopSmazPrilohuDleUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSmazPrilohyCompleted As EzopSmazPrilohyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiPocetDalsichPrilohCompleted As EzopCtiPocetDalsichPrilohCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiPocetPrilohSNazevemCompleted As EzopCtiPocetPrilohSNazevemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZrusVyrizujicihoCompleted As EzopZrusVyrizujicihoCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopDokumentVyjmoutZeSpisuCompleted As EzopDokumentVyjmoutZeSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopDokumentDoSpisuCompleted As EzopDokumentDoSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopEditSlozkaVecCompleted As EzopEditSlozkaVecCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZamknoutEKCompleted As EzopZamknoutEKCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdemknoutEKCompleted As EzopOdemknoutEKCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopEditSlozkaPoznamkaCompleted As EzopEditSlozkaPoznamkaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopEditPocetListuAPrilohCompleted As EzopEditPocetListuAPrilohCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopEditTypDokumentuCompleted As EzopEditTypDokumentuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopEditTypDokumentuNastavSpisZnakCompleted As EzopEditTypDokumentuNastavSpisZnakCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUzivateleCompleted As EzopSezUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUzivatele2Completed As EzopSezUzivatele2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezSpisovyUzelCompleted As EzopSezSpisovyUzelCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezZpusobDoruceniCompleted As EzopSezZpusobDoruceniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUzivateleXMLCompleted As EzopSezUzivateleXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUzivatele2XMLCompleted As EzopSezUzivatele2XMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUzivatele3XMLCompleted As EzopSezUzivatele3XMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejUzivatele3XMLCompleted As EzopZiskejUzivatele3XMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezPostovniSluzbyCompleted As EzopSezPostovniSluzbyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezPostovniSluzbyXMLCompleted As EzopSezPostovniSluzbyXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezSpisovyUzelXMLCompleted As EzopSezSpisovyUzelXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUtvarXMLCompleted As EzopSezUtvarXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezZpusobDoruceniXMLCompleted As EzopSezZpusobDoruceniXMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozKompletniDokumentCompleted As EzopZalozKompletniDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozKompletniDokument2Completed As EzopZalozKompletniDokument2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejCJCompleted As EzopZiskejCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejCJ2Completed As EzopZiskejCJ2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDokumentCompleted As EzopPridejDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDokumentZpracovaniCompleted As EzopPridejDokumentZpracovaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDokumentZpracovani2Completed As EzopPridejDokumentZpracovani2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSezDokumentCompleted As EzopGetSezDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSezDokumentSouvisejiciCompleted As EzopGetSezDokumentSouvisejiciCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSezDokumentSpisuCompleted As EzopGetSezDokumentSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSezDoslyDokumentZaObdobiCompleted As EzopGetSezDoslyDokumentZaObdobiCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDokumentCompleted As EzopGetDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDokumentAbraCompleted As EzopGetDokumentAbraCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopVypravDokumentCompleted As EzopVypravDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopISDSHledejOsobuCompleted As EzopISDSHledejOsobuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopISDSHledejOsobu2Completed As EzopISDSHledejOsobu2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopISDSHledejSubjektCompleted As EzopISDSHledejSubjektCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopISDSHledejSubjekt2Completed As EzopISDSHledejSubjekt2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopISDSJePlatnaSchrankaCompleted As EzopISDSJePlatnaSchrankaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozUzivateleCompleted As EzopZalozUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozUzivatele2Completed As EzopZalozUzivatele2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZmenUzivatele2Completed As EzopZmenUzivatele2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPovolUzivateleCompleted As EzopPovolUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZakazUzivateleCompleted As EzopZakazUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZrusUzivateleCompleted As EzopZrusUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozUtvarCompleted As EzopZalozUtvarCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUtvar2Completed As EzopSezUtvar2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSezUtvar2XMLCompleted As EzopSezUtvar2XMLCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopLogonPCompleted As EzopLogonPCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopLogonCompleted As EzopLogonCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopProxyLogonCompleted As EzopProxyLogonCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopLogonADCompleted As EzopLogonADCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopLogonADLogonCompleted As EzopLogonADLogonCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopLogoutCompleted As EzopLogoutCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisCompleted As EzopZalozSpisCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopRezervaceCompleted As EzopRezervaceCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopRezervaceCJCompleted As EzopRezervaceCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopStornoCompleted As EzopStornoCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopMaPohybCompleted As EzopMaPohybCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopAktivaceDokumentuCompleted As EzopAktivaceDokumentuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejSouvisejiciCompleted As EzopPridejSouvisejiciCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti1Completed As EzopGetDoslaCti1CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti1NeprevzataCompleted As EzopGetDoslaCti1NeprevzataCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti1NeprevzataVseCompleted As EzopGetDoslaCti1NeprevzataVseCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti1UredniDeskaCompleted As EzopGetDoslaCti1UredniDeskaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti1HledaniCompleted As EzopGetDoslaCti1HledaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSpisyCompleted As EzopGetSpisyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetSpisyFiltrCompleted As EzopGetSpisyFiltrCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti2Completed As EzopGetDoslaCti2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti2ISDSCompleted As EzopGetDoslaCti2ISDSCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti2ISDSsUIDCompleted As EzopGetDoslaCti2ISDSsUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti2rozsirenaCompleted As EzopGetDoslaCti2rozsirenaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti2rozsirenaStavZpracovaniCompleted As EzopGetDoslaCti2rozsirenaStavZpracovaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompleted As EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopGetDoslaCti3Completed As EzopGetDoslaCti3CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPrevzitCompleted As EzopPrevzitCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPrevzitNepravzataCompleted As EzopPrevzitNepravzataCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdmitnoutCompleted As EzopOdmitnoutCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdmitnoutNeprevzataCompleted As EzopOdmitnoutNeprevzataCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavVyrizujicihoCompleted As EzopNastavVyrizujicihoCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavDatumVyrizeniCompleted As EzopNastavDatumVyrizeniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavDatumVyrizeniSUPCompleted As EzopNastavDatumVyrizeniSUPCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavDatumSpisovyZnakCompleted As EzopNastavDatumSpisovyZnakCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUpdateCisloDokumentCompleted As EzopUpdateCisloDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentCompleted As EzopZalozDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUkoncitSmlouvaCompleted As EzopUkoncitSmlouvaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSmlouvaFinalCompleted As EzopZalozSmlouvaFinalCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentvcetneSouvisejicichCompleted As EzopZalozDokumentvcetneSouvisejicichCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentsTypemDokumentuCompleted As EzopZalozDokumentsTypemDokumentuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentVzdysCJCompleted As EzopZalozDokumentVzdysCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentExterniCompleted As EzopZalozDokumentExterniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentExterniSTypemDokumentuCompleted As EzopZalozDokumentExterniSTypemDokumentuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentSCarovymKodemCompleted As EzopZalozDokumentSCarovymKodemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresuCompleted As EzopUlozAdresuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozAdresu2Completed As EzopUlozAdresu2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPriradWorkflowUzivateliCompleted As EzopPriradWorkflowUzivateliCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdeberWorkflowUzivateliCompleted As EzopOdeberWorkflowUzivateliCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopDotazNaWorkflowUzivateleCompleted As EzopDotazNaWorkflowUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejWorkflowUzivateleCompleted As EzopZiskejWorkflowUzivateleCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZiskejVsechnaWorkflowCompleted As EzopZiskejVsechnaWorkflowCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiOddilySpisuDefCompleted As EzopCtiOddilySpisuDefCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiOddilySpisuCompleted As EzopCtiOddilySpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiObsahSpisuVcetneOddiluCompleted As EzopCtiObsahSpisuVcetneOddiluCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentsTypemDokumentuDoOddiluCompleted As EzopZalozDokumentsTypemDokumentuDoOddiluCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopDokumentVyjmoutZOddiluSpisuCompleted As EzopDokumentVyjmoutZOddiluSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopDokumentDoOddiluSpisuCompleted As EzopDokumentDoOddiluSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPredatSpisCompleted As EzopPredatSpisCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZrusPredaniSpisCompleted As EzopZrusPredaniSpisCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPrevzitPredaniSpisCompleted As EzopPrevzitPredaniSpisCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdmitnoutPrevzetiSpisCompleted As EzopOdmitnoutPrevzetiSpisCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSeznamDokumentuKPredaniCompleted As EzopSeznamDokumentuKPredaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSeznamZmenVyrizeniCompleted As EzopSeznamZmenVyrizeniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPotvrzeniZmenyVyrizeniCompleted As EzopPotvrzeniZmenyVyrizeniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopSeznamZmenSkartaceCompleted As EzopSeznamZmenSkartaceCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPotvrzeniZmenySkartaceCompleted As EzopPotvrzeniZmenySkartaceCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopKontrolaCKCompleted As EzopKontrolaCKCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisKlientCompleted As EzopZalozSpisKlientCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisKlientSNazvemCompleted As EzopZalozSpisKlientSNazvemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisKlientSNazvemIBISCompleted As EzopZalozSpisKlientSNazvemIBISCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisKlientSNazvemIBISSAutorizaciCompleted As EzopZalozSpisKlientSNazvemIBISSAutorizaciCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZmenaSpisKlientCompleted As EzopZmenaSpisKlientCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZmenaSpisKlientSeSpravcemCompleted As EzopZmenaSpisKlientSeSpravcemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZmenaSpisKlientSeSpravcemIBISCompleted As EzopZmenaSpisKlientSeSpravcemIBISCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZmenaSpisKlientSeSpravcemIBISSAutorizaciCompleted As EzopZmenaSpisKlientSeSpravcemIBISSAutorizaciCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisOPCompleted As EzopZalozSpisOPCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPresunSpisOPCompleted As EzopPresunSpisOPCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisOPWebPodaniCompleted As EzopZalozSpisOPWebPodaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPresunSpisOPWebPodaniCompleted As EzopPresunSpisOPWebPodaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavDatumVyrizeniDleUIDCompleted As EzopNastavDatumVyrizeniDleUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNastavDatumVyrizeniDleUIDWebPodaniCompleted As EzopNastavDatumVyrizeniDleUIDWebPodaniCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPrevzitUIDCompleted As EzopPrevzitUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPrevzitUID2Completed As EzopPrevzitUID2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopOdmitnoutUIDCompleted As EzopOdmitnoutUIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentDleUIDSpisCompleted As EzopZalozDokumentDleUIDSpisCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentDleUIDSpis2Completed As EzopZalozDokumentDleUIDSpis2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozDokumentDleUIDSpis3Completed As EzopZalozDokumentDleUIDSpis3CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopKontrolaCJCompleted As EzopKontrolaCJCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNovyCarovyKodCompleted As EzopNovyCarovyKodCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopAktualizovatCiselnikTypDokumentuCompleted As EzopAktualizovatCiselnikTypDokumentuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejPrilohuDleUIDDokumentCompleted As EzopPridejPrilohuDleUIDDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejDalsiPrilohuDleUIDDokumentCompleted As EzopPridejDalsiPrilohuDleUIDDokumentCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNactiObsahKartyCompleted As EzopNactiObsahKartyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopNactiObsahSpisuCompleted As EzopNactiObsahSpisuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopCtiObsahDokumentuCompleted As EzopCtiObsahDokumentuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozEvidKartaCompleted As EzopZalozEvidKartaCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopUlozElektronickyDokumentJIDCompleted As EzopUlozElektronickyDokumentJIDCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopPridejPravoEKCompleted As EzopPridejPravoEKCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZalozSpisAbraCompleted As EzopZalozSpisAbraCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZmenaSpisAbraCompleted As EzopZmenaSpisAbraCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyCompleted As EzopZverejneniSmlouvyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyCompleted As EzopZverejneniSmlouvyPolozkyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyIcoCompleted As EzopZverejneniSmlouvyPolozkyIcoCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompleted As EzopZverejneniSmlouvyPolozkyIcoIDPublikujicihoCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyVicePrilohCompleted As EzopZverejneniSmlouvyPolozkyVicePrilohCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompleted As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosICCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPridejPartneraCompleted As EzopZverejneniSmlouvyPridejPartneraCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2Completed As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2CompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompleted As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sEmailemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompleted As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompleted As EzopZverejneniSmlouvyPolozkyVicePrilohsIDPublikujicihosIC2sCiziMenouSEmailemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZverejneniSmlouvyPridejPrilohuCompleted As EzopZverejneniSmlouvyPridejPrilohuCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZneplatniSmlouvyPolozkyCompleted As EzopZneplatniSmlouvyPolozkyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZneplatniSmlouvyPolozkysIDOdesilatelemCompleted As EzopZneplatniSmlouvyPolozkysIDOdesilatelemCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZjistiZverejneniSmlouvyCompleted As EzopZjistiZverejneniSmlouvyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZjistiZverejneniSmlouvyDleIDDSPublikujicihoCompleted As EzopZjistiZverejneniSmlouvyDleIDDSPublikujicihoCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZjistiDatumZverejneniSmlouvyCompleted As EzopZjistiDatumZverejneniSmlouvyCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZjistiDatumZverejneniSmlouvySCislemRegistruCompleted As EzopZjistiDatumZverejneniSmlouvySCislemRegistruCompletedEventHandler
        
        '''<remarks/>
        Public Event EzopZjistiDatumZverejneniSmlouvySCislemRegistruDleIDDSPublikujicihoCompleted As EzopZjistiDatumZverejneniSmlouvySCislemRegistruDleIDDSPublikujicihoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIPCompleted As GetIPCompletedEventHandler
        
    End Class
    
End Namespace
